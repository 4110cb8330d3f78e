' Base window for a module tile's sub-windows. On load it reads the module data from Tag, sets the
' title and takes over the module's connection state. Each connection-state change drives the
' status bar and raises VerbindungGestoert, and the same state gates every write that Schreiben
' sends to the ADwin. The View menu items and the Show… properties keep each other in step,
' because every setter also updates its menu item's check mark.
Imports System.ComponentModel

Public Class Basisformular
    Implements IVerbindung

#Region "Eigenschaften"
    Private _ShowConfiguration As Boolean
    Private _ShowInstructions As Boolean
    Private _ShowStatusbar As Boolean
    Private _Verbindungszustand As Parameter.VerbindungsZustaende
    Private _Size As Size
    ''' <summary>
    ''' True only while Basisformular_Load runs, so that the connection states set there do not call
    ''' the VerbindungszustandGeaendert hook.
    ''' </summary>
    Private _Start As Boolean

    <DefaultValue(True)> _
    <Browsable(False)> _
    Protected Property ShowConfiguration() As Boolean
        Get
            Return Me._ShowConfiguration
        End Get
        Set(ByVal Value as Boolean)
            Me._ShowConfiguration = Value

            ' The panel and the menu check mark are both set from the one field, so menu and view
            ' cannot drift apart whichever side changes the value.
            Me.PanelConfiguration.Visible = Me._ShowConfiguration
            Me.ShowConfigurationToolStripMenuItem.Checked = Me._ShowConfiguration
        End Set
    End Property

    <DefaultValue(True)> _
    <Browsable(False)> _
    Protected Property ShowInstructions() As Boolean
        Get
            Return Me._ShowInstructions
        End Get
        Set(ByVal Value As Boolean)
            Me._ShowInstructions = Value

            Me.PanelInstructions.Visible = Me._ShowInstructions
            Me.ShowInstructionsToolStripMenuItem.Checked = Me._ShowInstructions
        End Set
    End Property

    <DefaultValue(False)> _
    <Browsable(False)> _
    Protected Property ShowStatusbar() As Boolean
        Get

            Return Me._ShowStatusbar
        End Get
        Set(ByVal Value as Boolean)
            Me._ShowStatusbar = Value

            Me.StatusStrip1.Visible = Me._ShowStatusbar
        End Set
    End Property

    <DefaultValue(False)> _
    <Browsable(False)> _
    Protected Property StayOnTop() As Boolean
        Get
            Return Me.TopMost
        End Get
        Set(ByVal value As Boolean)
            ' StayOnTop has no field of its own; the form's TopMost holds the value.
            Me.TopMost = Value

            Me.StayOnTopToolStripMenuItem.Checked = Me.TopMost
        End Set
    End Property
#End Region

#Region "Ansichtsbefehle"
    Private Sub ShowConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowConfigurationToolStripMenuItem.Click
        ' The new value is the inverse of the current check mark, and the setter then writes it
        ' back to Checked, so each click flips both the panel and the tick once.
        Me.ShowConfiguration = Not Me.ShowConfigurationToolStripMenuItem.Checked
    End Sub
    Private Sub ShowInstructionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowInstructionsToolStripMenuItem.Click
        Me.ShowInstructions = Not Me.ShowInstructionsToolStripMenuItem.Checked
    End Sub
    Private Sub StayOnTopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StayOnTopToolStripMenuItem.Click
        Me.StayOnTop = Not Me.StayOnTopToolStripMenuItem.Checked
    End Sub
#End Region

#Region "Eventdefintitionen und Deklarationen"
    Public Delegate Sub ModulAusgewaehltEventHandler(ByVal Sender As Object, ByVal e As System.EventArgs)

    Public Event VerbindungGestoert As IVerbindung.VerbindungGestoertEventHandler Implements IVerbindung.VerbindungGestoert
    Public Event ModulAusgewaehlt As ModulAusgewaehltEventHandler
    Public Event SubFormClosing(ByVal sender As Object)
#End Region

    ''' <summary>The module data of the tile, passed in Tag before the window loads.</summary>
    Protected ReadOnly Property Modul() As IBasismodulDaten
        Get
            ' Nothing in Tag gives Nothing here, and any other type in Tag makes CType throw.
            Return CType(Me.Tag, IBasismodulDaten)
        End Get
    End Property

    ''' <summary>
    ''' Writes the words to the module's part of Data_5 from Stelle on, only while the connection is
    ''' OK. A failing write sets the state through the property, so the status bar and the tile show
    ''' the lost connection, and the writes after it are skipped.
    ''' </summary>
    Protected Sub Schreiben(ByVal Stelle As Integer, ByVal ParamArray Werte() As Integer)
        If Me.Verbindungszustand <> Parameter.VerbindungsZustaende.OK Then Return
        Try
            ' The target index is slot times DSL plus Stelle. For example, slot 2 and Stelle 3
            ' start the block at 2·DSL+3, so each slot owns its own DSL-wide section of the shared
            ' array.
            Modul.Adwin.Datas(Parameter.Data.ModData).SetAsInteger(Modul.Modulsteckplatz * Parameter.DSL + Stelle, Werte.Length, Werte)
        Catch ex As ADwin.Driver.ADwinSystemException
            Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
        End Try
    End Sub

#Region "Konstruktor"
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

#Region "Schnittstellenrelevante Eigenschaften"
    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return Me._Verbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            ' Assigning the same state again does nothing: no hook call, no status-bar change and
            ' no second VerbindungGestoert event.
            If Value <> Me._Verbindungszustand Then
                Me._Verbindungszustand = Value
                If Me._Start = False Then
                    Me.VerbindungszustandGeaendert()
                End If

                Select Case Me._Verbindungszustand
                    ' Unbekannt leaves the status bar exactly as it was.
                    Case Is = Parameter.VerbindungsZustaende.Unbekannt
                    Case Is = Parameter.VerbindungsZustaende.OK
                        Me.StatusStrip1.Visible = False
                    Case Is = Parameter.VerbindungsZustaende.Gestoert
                        Me.StatusStrip1.Visible = True
                        Me.SetToolStripStatusLabel("Connection discontinued", True)
                        ' The event passes Nothing as its EventArgs, so handlers must not read e.
                        RaiseEvent VerbindungGestoert(Me, Nothing)
                End Select

            End If
        End Set
    End Property

#End Region

#Region "Weitere Methoden"
    Protected Overridable Sub VerbindungszustandGeaendert()

    End Sub

    Protected Sub SetToolStripStatusLabel(ByVal Text As String, ByVal ShowIcon As Boolean)
        ' The old image is kept until the new one is in place and only then disposed, so the label
        ' never shows a disposed image.
        Dim oldImage As Image = Me.ToolStripStatusLabel1.Image
        If ShowIcon Then
            Dim thisExe As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            Using file As System.IO.Stream = thisExe.GetManifestResourceStream("ADpro.AUSRUFEZEICHEN.ICO")
                Using img As Image = Image.FromStream(file)
                    ' GDI+ needs the stream of an image made by FromStream to stay open, so a
                    ' Bitmap copy is stored and the stream and the temporary image can both be
                    ' closed by the Using blocks.
                    Me.ToolStripStatusLabel1.Image = New Bitmap(img)
                End Using
            End Using
        Else
            Me.ToolStripStatusLabel1.Image = Nothing
        End If
        If oldImage IsNot Nothing Then
            oldImage.Dispose()
        End If

        Me.ToolStripStatusLabel1.Text = Text
    End Sub
#End Region

#Region "Fensterbefehle"
    Protected Overridable Sub Basisformular_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        RaiseEvent ModulAusgewaehlt(Me, New System.EventArgs)
    End Sub

    Protected Overridable Sub Basisformular_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me._Start = True

        If Me.DesignMode = False Then
            Dim Modul As IBasismodulDaten = Me.Tag

            ' Line feeds are removed from the identifier so the title stays on one line, and the
            ' slot is shown 1-based, so slot 0 appears as "Slot: 1".
            Me.Text = String.Format("{0} (Slot: {1:d}, Address: {2})", Modul.Modulbezeichner.Replace(vbLf, ""), Modul.Modulsteckplatz + 1, basisModul.GetStringAdresse(Modul.Modultyp, Modul.Modulcode, Modul.Moduladresse))

            ' Forcing Unbekannt first makes the next line a real change whenever the module is OK
            ' or Gestoert, so the status-bar handling runs for that state. If the module itself is
            ' Unbekannt, nothing further happens.
            Me.Verbindungszustand = Parameter.VerbindungsZustaende.Unbekannt

            Me.Verbindungszustand = Modul.Verbindungszustand
        End If

        Me._Start = False
    End Sub

    ''' <summary>
    ''' Raised on every close, also where a window only hides itself, so the tile can count its
    ''' open test windows for the MelvaDex.
    ''' </summary>
    Private Sub Basisformular_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Fires on every FormClosing, whatever the close reason, including closes through the
        ' Close menu item.
        RaiseEvent SubFormClosing(Me)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub
#End Region


End Class
