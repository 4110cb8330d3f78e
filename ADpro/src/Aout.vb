''' <summary>
''' Window for one analog-output module: it lays out a shared AoutLinks panel on the left and then
''' one AoutKanal control per channel in a row to its right, sizing itself to fit. The module code
''' picks the channel count, and changeModuleCode rebuilds the row. The connection state is shared:
''' setting Verbindungszustand pushes it to every channel, and a channel reporting a fault sets the
''' form to Gestoert. Closing by the user only hides the window; Aout_Destroy is the way to really
''' close it.
''' </summary>
Public Class Aout
	Implements IVerbindung

    ''' <summary>
    ''' Holds the AoutKanal controls in order, channel 1 first; setModule disposes and refills it.
    ''' </summary>
    Private myKanaele As New ArrayList(1)
    Private myLinks As AoutLinks
    ''' <summary>
    ''' Only the most recently created channel stays in this field; the others are reached through
    ''' myKanaele.
    ''' </summary>
    Private WithEvents myKanal As AoutKanal
    Private WithEvents myAdwin As ADwin.Driver.ADwinSystem

    Private myInstructions As Boolean
    Private myStayOnTop As Boolean
    ''' <summary>
    ''' Extra form height for the instructions box, set in setModule as 61 for eight or more
    ''' channels and 100 otherwise.
    ''' </summary>
    Private InstructionsHeight As Integer
    Private myAnzahlKanaele As Integer
    Private myModuladresse As Integer
    Private myModulcode As Integer
    Private mySteckplatz As Integer
    Private myModultext As String

    Private myVerbindungszustand As Parameter.VerbindungsZustaende
    Public Event ModulAusgewaehlt(ByVal Sender As Object, ByVal e As EventArgs)
    Public Event VerbindungGestoert(ByVal sender As Object, ByVal e As System.EventArgs) Implements IVerbindung.VerbindungGestoert
    Public Event SubFormClosing(ByVal sender As Object)

    Public Sub New(ByVal AnzahlKanaele As Integer, ByVal Moduladresse As Integer, ByVal Steckplatz As Integer, ByVal Modultext As String, ByVal Modulcode As Integer, ByRef Adwin As ADwin.Driver.ADwinSystem)

        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        myAnzahlKanaele = AnzahlKanaele
        myModuladresse = Moduladresse
        mySteckplatz = Steckplatz
        myModultext = Modultext
        myModulcode = Modulcode
        myAdwin = Adwin
    End Sub

    Private Sub ButExit_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    'Checks whether userinterface controls (sliders, instructions groupboxes) are visible or not
    Private Sub ShowSliders_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowSliders.Click
        ShowSliders.Checked = Not ShowSliders.Checked
        DoSliders()
    End Sub
    Private Sub DoSliders()
        'Does the work for menu item "Show Sliders" 
        myLinks.ShowSlider = ShowSliders.Checked
        For Kanal As Integer = 0 To myKanaele.Count - 1
            CType(myKanaele.Item(Kanal), AoutKanal).ShowSlider = ShowSliders.Checked
        Next
        setHeight()
    End Sub

    Private Sub Aout_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
        ' Raised on every close attempt, including one that is turned into a hide.
        RaiseEvent SubFormClosing(Me)
    End Sub
    Public Sub Aout_Destroy()
        ' Detaching the handler lets the close go through instead of being cancelled and turned
        ' into a hide.
        RemoveHandler FormClosing, AddressOf Aout_FormClosing
        Close()
    End Sub

    'resume control to ADpro
    Private Sub Aout_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        RaiseEvent ModulAusgewaehlt(Nothing, Nothing)
    End Sub

    'Sets window to stay always ontop or not
    Private Sub StayOnTop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StayOnTop.Click
        StayOnTop.Checked = Not StayOnTop.Checked
        myStayOnTop = StayOnTop.Checked
        TopMost = myStayOnTop
    End Sub

    'Make instructions visible or not
    Private Sub ShowInstructions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShowInstructions.Click
        ShowInstructions.Checked = Not ShowInstructions.Checked
        DoInstructions()
    End Sub
    Private Sub DoInstructions()
        'Does the work for menu item "Show Instructions" 
        myInstructions = ShowInstructions.Checked
        gbxInstructions.Visible = myInstructions
        setHeight()
    End Sub

    Private Sub setHeight()
        ' Height is the bottom edge of the links panel plus 47; with the panel at Y=3 and 300 high
        ' that gives 350, or 411 with eight channels' instructions shown.
        Height = myLinks.Location.Y + myLinks.Height + 44 + 3
        If myInstructions Then
            Height += InstructionsHeight
            gbxInstructions.Location = New Point(3, myLinks.Location.Y + myLinks.Height)
        End If
    End Sub

    Private Sub InitForm()
        ' The slot is shown one-based, so Steckplatz 0 appears as "Slot: 1"; line feeds in the
        ' module text are removed to keep the title on one line.
        Text = String.Format("{0} (Slot: {1:d}, Address: {2:d})", myModultext.Replace(vbLf, ""), mySteckplatz + 1, myModuladresse)
        Dim Location As New Point(3, 3)

        'Sets topmost behaviour
        myStayOnTop = False
        StayOnTop.Checked = myStayOnTop
        TopMost = myStayOnTop

        'Setup general links (adc selection, adc calibrated.....)
        myLinks = New AoutLinks(Location, myModulcode)
        myLinks.Parent = Me

        'Show instructions
        myInstructions = True
        ShowInstructions.Checked = myInstructions
        gbxInstructions.Visible = myInstructions
        With Me.Instructions
            'Add text to rtb
            .Clear()
            .BulletIndent = 10
            .SelectionBullet = True
            .SelectedText = "Set the ""Output Range"" of each channel to the corresponding dip switches on the module" & vbCr
            .SelectedText = "Set the output voltage in digits (0..65535) or Volts (limited by the selected output voltage range)" & vbCr
            .SelectedText = "The output will be set by moving the slider OR if voltage or digits lost focus OR by pushing Enter" & vbCr
            .SelectionBullet = False
        End With

        'Setup analogs
        setModule()

        ' Each click handler flips its menu check before applying it, so these calls invert the
        ' check states set above; setModule has already applied the states once.
        ShowInstructions_Click(Nothing, Nothing)
        ShowSliders_Click(Nothing, Nothing)
        setHeight()
    End Sub

    Private Sub Aout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitForm()
        CenterToParent()
    End Sub
    Private Sub mitExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitExit.Click
        Me.Close()
    End Sub

    Private Sub Instructions_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Instructions.GotFocus
        ' Moves focus off the read-only instructions text back to the form.
        Me.Focus()
    End Sub

    Private Sub Aout_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate

    End Sub

    Private Sub VerbindungGestoertHandler(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Goes through the property, so the fault is pushed to all channels and VerbindungGestoert
        ' is raised only once, even if several channels report it.
        Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert

    End Sub

    Private Sub setModule()
        'Kanalanzahl ermitteln
        Select Case myModulcode
            ' Other module codes keep the channel count passed to the constructor.
            Case 100 : myAnzahlKanaele = 4
            Case 101 : myAnzahlKanaele = 8
        End Select

        'clear existing channels
        For Kanal As Integer = 0 To myKanaele.Count - 1
            Dim KanalObjekt As AoutKanal
            KanalObjekt = CType(myKanaele(Kanal), AoutKanal)
            ' Each old channel is detached from the form before it is disposed, so it leaves the
            ' layout before the new row is built.
            KanalObjekt.Parent = Nothing
            KanalObjekt.Dispose()
        Next
        'clear array
        myKanaele.Clear()

        Dim myLocation As Point = myLinks.Location

        'Alle vorhanden Kanäle erzeugen und anzeigen
        myLocation.X += myLinks.Width
        ' Channels start right of the links panel and each one starts where the previous one
        ' ended.
        For Counter As Integer = 0 To myAnzahlKanaele - 1
            ' Each new channel receives the form's current connection state, so a rebuilt row
            ' matches the existing state.
            myKanal = New AoutKanal(mySteckplatz, Counter + 1, myLocation, myModulcode, myAdwin, Verbindungszustand)
            AddHandler myKanal.VerbindungGestoert, AddressOf VerbindungGestoertHandler
            myKanal.Parent = Me
            myLocation.X += myKanal.Width
            myKanaele.Add(myKanal)
        Next

        'Größe für Instructions einstellen
        If myAnzahlKanaele >= 8 Then
            InstructionsHeight = 61
        Else
            InstructionsHeight = 100
        End If

        'Instruktions-Groupbox ausrichten
        gbxInstructions.Width = myLinks.Width * (myAnzahlKanaele + 1)
        ' The box width set just above assumes every channel is as wide as the links panel: n
        ' channels plus the panel gives n+1 widths.
        gbxInstructions.Height = InstructionsHeight
        gbxInstructions.Location = New Point(myLinks.Location.X, myLinks.Location.Y + myLinks.Height)
        ' DoInstructions and DoSliders reapply the current menu states to the new channels and
        ' recompute the height.
        DoInstructions()
        DoSliders()
        ' With the panel at X=3 and 100 wide and four channels 100 wide, myLocation.X ends at 503,
        ' so Width is 512.
        Width = myLocation.X + myLinks.Location.X + 6
    End Sub

    Friend Sub changeModuleCode(ByVal Modulcode As Integer, ByVal Modultext As String)
        myModulcode = Modulcode
        myModultext = Modultext
        ' Rebuilds the title the same way as InitForm, then setModule replaces the channel row to
        ' match the new code.
        Me.Text = String.Format("{0} (Slot: {1:}, Address: {2})", myModultext.Replace(vbLf, ""), mySteckplatz + 1, myModuladresse)
        setModule()
        setHeight()
    End Sub


    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return myVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            ' Setting the same state again does nothing, so no event is raised and no channel is
            ' updated.
            If Value = myVerbindungszustand Then Exit Property
            myVerbindungszustand = Value

            For Kanal As Integer = 0 To myKanaele.Count - 1
                CType(myKanaele(Kanal), IVerbindung).Verbindungszustand = Verbindungszustand
            Next

            ' Only a change to Gestoert raises VerbindungGestoert; other states are only passed on
            ' to the channels.
            Select Case myVerbindungszustand
                Case Parameter.VerbindungsZustaende.Gestoert
                    RaiseEvent VerbindungGestoert(Me, Nothing)
            End Select
        End Set
    End Property

End Class
