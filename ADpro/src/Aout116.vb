' Drives one analog output channel and a block of digital inputs and outputs on one module of an
' ADwin system, exchanging single 32-bit words with the ModData array at the offset
' Modulsteckplatz * Parameter.DSL plus a per-function position. Control changes push values
' through SendDataToADwin, while Timer1 polls the digital inputs through GetDataFromADwin. The
' Verbindungszustand setter is the central switch: entering Gestoert shows a warning and raises
' VerbindungGestoert, and entering OK resends both outputs and hides the status bar. A user close
' only hides the form, so its controls keep their state.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Reflection

Public Class Aout116
    Implements IVerbindung

    Public Event VerbindungGestoert(ByVal Sender As Object, ByVal e As _
        System.EventArgs) Implements IVerbindung.VerbindungGestoert
    Public Event ModulAusgewaehlt(ByVal Sender As Object, ByVal e As System.EventArgs)
    Public Event SubFormClosing(ByVal sender As Object)

    ''' <summary>
    ''' modul must be usable before Load, because InitForm and SetFormTitle read it there.
    ''' </summary>
    Public Sub New(ByVal modul As IBasismodulDaten)
        MyBase.New()
        Me.InitializeComponent()
        Me.modul = modul
    End Sub

    Private _Verbindungszustand As Parameter.VerbindungsZustaende
    Private modul As IBasismodulDaten

    ''' <summary>
    ''' Assigning the current value again does nothing, so the resend and the event happen only on a
    ''' real transition, and Timer1 runs only while the state is OK.
    ''' </summary>
    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return _Verbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            'Wert zuweisen, falls er sich geändert hat
            If Value <> _Verbindungszustand Then
                _Verbindungszustand = Value

                'Timer aktivieren und deaktivieren
                Timer1.Enabled = _Verbindungszustand = Parameter.VerbindungsZustaende.OK

                'Was tun bei Änderung der Verbindung?
                Select Case _Verbindungszustand
                    Case Parameter.VerbindungsZustaende.Gestoert
                        'Verbindung unterbrochen
                        'Statusleiste anzeigen
                        If Me.TableLayoutPanel1.ColumnStyles(1).SizeType = Windows.Forms.SizeType.Absolute Then
                            ' Column 1 has Absolute sizing only after HideDigitalIOs has collapsed
                            ' it, so the shorter text fits the narrower compact window.
                            SetPanelInfo("Connection discon...", True)
                        Else
                            SetPanelInfo("Connection discontinued", True)
                        End If

                        'Ereignis auslösen
                        RaiseEvent VerbindungGestoert(Me, Nothing)

                    Case Parameter.VerbindungsZustaende.OK
                        ' After reconnecting, both output values are written again so the module
                        ' matches what the controls show.
                        AoutKanal1_DigitsChanged(Me, New System.EventArgs())
                        DigitalOutputs_WertHatSichGeaendert(Me, DigitalOutputs.Wert)
                        Me.StatusBar.Hide()
                End Select
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shared so the message can be shown without a form instance.
    ''' </summary>
    Public Shared Sub ShowErrorMessage(ByVal Headline As String, ByVal Message As String)
        MessageBox.Show("The following error occured:" & vbCr & vbCr & Message, Headline, MessageBoxButtons.OK, MessageBoxIcon.Hand)
    End Sub

    Private Sub ShowDigitalIOs()
        Me.TableLayoutPanel1.ColumnStyles(1).SizeType = Windows.Forms.SizeType.AutoSize
        Me.TableLayoutPanel1.RowStyles(1).SizeType = Windows.Forms.SizeType.AutoSize
        Me.ShowDigitalIOsMenuItem.Checked = True
        Me.SetFormTitle(False)
    End Sub

    Private Sub HideDigitalIOs()
        ' Width and height 0 collapse the digital block; the Absolute SizeType is also what the
        ' Verbindungszustand setter tests to choose its shorter text.
        Me.TableLayoutPanel1.ColumnStyles(1).SizeType = Windows.Forms.SizeType.Absolute
        Me.TableLayoutPanel1.ColumnStyles(1).Width = 0
        Me.TableLayoutPanel1.RowStyles(1).SizeType = Windows.Forms.SizeType.Absolute
        Me.TableLayoutPanel1.RowStyles(1).Height = 0
        Me.ShowDigitalIOsMenuItem.Checked = False
        Me.SetFormTitle(True)
    End Sub

    ''' <summary>
    ''' The timer is enabled here whatever the state; if the state is not OK, the first tick's
    ''' GetDataFromADwin turns it off again without reading.
    ''' </summary>
    Private Sub Aout116_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        RaiseEvent ModulAusgewaehlt(Nothing, Nothing)
        Timer1.Enabled = True
    End Sub

    Private Sub Aout116_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The timer stops for every close reason; only a user close is cancelled and turned into a
        ' hide, and SubFormClosing is raised in both cases.
        Me.Timer1.Enabled = False
        'Das Formular soll nicht wirklich geschlossen werden -> es wird versteckt
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
        'Es wird ein Ereignis gefeuert, an das sich der übergeordnete 
        'Workbench anhängen kann
        RaiseEvent SubFormClosing(Me)
    End Sub

    Private Sub InitForm()
        SetFormTitle(False)
        ' The topmost setting follows whatever check state the menu item starts with.
        Me.TopMost = Me.StayOnTopMenuItem.Checked
        Me.AoutKanal1.ModuleCode = Me.modul.Modulcode
        Me.AoutKanal1.Digits = &H8000
        ' Sized by Aout116_Layout from now on.
        Me.AutoSize = False
        ' With AutoSize off, this layout pass runs Aout116_Layout, which sets the window size.
        Me.PerformLayout()
    End Sub

    Private Sub Aout116_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.InitForm()
        Me.CenterToParent()
    End Sub

    Private Sub SetFormTitle(ByVal compact As Boolean)
        Dim FormTitleFormat As String
        If compact Then
            ' The compact format uses short labels for the narrow window.
            FormTitleFormat = "{0} (S: {1:}, A: {2})"
        Else
            FormTitleFormat = "{0} (Slot: {1:}, Address: {2})"
        End If
        'Modulbezeichner kann Fehler beinhalten, vorher reinigen
        Me.Text = String.Format(FormTitleFormat, Me.modul.Modulbezeichner.Replace(vbLf, ""), Me.modul.Modulsteckplatz + 1, Me.modul.Moduladresse)
    End Sub

    Private Sub StayOnTopMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StayOnTopMenuItem.Click
        Me.StayOnTopMenuItem.Checked = Not Me.StayOnTopMenuItem.Checked
        Me.TopMost = Me.StayOnTopMenuItem.Checked
    End Sub

    Private Sub MenuItemExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemExit.Click
        Me.Close()
    End Sub

    Private Sub SetPanelInfo(ByVal PanelText As String, ByVal PanelIcon As Boolean)
        If PanelIcon Then
            ' When PanelIcon is False, whatever icon was set earlier stays.
            Me.StatusBarPanel.Icon = Parameter.Warnsymbol
        End If
        Me.StatusBarPanel.Text = PanelText
        Me.StatusBar.Show()
    End Sub

    Private Sub ShowSliderMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowSliderMenuItem.Click
        ' Invert Checked Status
        Me.ShowSliderMenuItem.Checked = Not Me.ShowSliderMenuItem.Checked
        Me.AoutKanal1.SliderVisible = Me.ShowSliderMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Mono sizes an auto-sized window without its menu, and the table without the analog box, which
    ''' spans both rows; the window is sized to the table here instead, as Windows sizes it.
    ''' </summary>
    Private Sub Aout116_Layout(ByVal sender As Object, ByVal e As LayoutEventArgs) Handles MyBase.Layout
        ' The height is the larger of the table height and the analog box plus padding, plus the
        ' status bar when shown; e.g. table 200, box 220, padding 6 and status bar 22 give 248.
        Me.ClientSize = New Size(Me.TableLayoutPanel1.PreferredSize.Width, Math.Max(Me.TableLayoutPanel1.PreferredSize.Height, _
            Me.GroupBox3.PreferredSize.Height + Me.TableLayoutPanel1.Padding.Vertical) + If(Me.StatusBar.Visible, Me.StatusBar.Height, 0))
    End Sub

    Private Sub ShowDigitalIOsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowDigitalIOsMenuItem.Click
        Me.ShowDigitalIOsMenuItem.Checked = Not Me.ShowDigitalIOsMenuItem.Checked
        If Me.ShowDigitalIOsMenuItem.Checked Then
            Me.ShowDigitalIOs()
        Else
            Me.HideDigitalIOs()
        End If
    End Sub

    ''' <summary>
    ''' Writes one element, and only while the state is OK; otherwise the value is silently dropped.
    ''' </summary>
    Private Sub SendDataToADwin(ByVal value As Int32, ByVal position As Int32)
        Try
            If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                Dim TmpArray(0) As Int32
                Dim index As Int32
                TmpArray(0) = value

                ' Each slot owns a block of Parameter.DSL elements, so slot 2 writes to 2 * DSL +
                ' position.
                index = Me.modul.Modulsteckplatz * Parameter.DSL + position

                modul.Adwin.Datas(Parameter.Data.ModData).SetAsInteger(index, TmpArray.Length, TmpArray)
            End If
        Catch aex As ADwin.Driver.ADwinSystemException
            ' Only driver exceptions switch the state to Gestoert; other exceptions just show a
            ' message and leave the state unchanged.
            Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("AOUT1/16 - Adwin Error", aex.Message)
        Catch ex As Exception
            ShowErrorMessage("AOUT1/16 - Error", ex.Message)
        End Try
    End Sub

#Region "DigitalUserControls"

    Private Sub DigitalOutputs_WertHatSichGeaendert(ByVal sender As Object, ByVal Wert As Long) Handles DigitalOutputs.WertHatSichGeaendert
        ' The output bits go into the upper 16 bits of the word, so Wert 3 is sent as &H30000.
        SendDataToADwin(CType(Wert, Int32) << 16, Parameter.AOUT116.DigOut16)
    End Sub

    Private Sub AoutKanal1_DigitsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AoutKanal1.DigitsChanged
        SendDataToADwin(AoutKanal1.Digits, Parameter.AOUT116.AoutKanal1)
    End Sub

#End Region

    Private Sub GetDataFromADwin(ByRef value As Int32, ByVal position As Int32)

        ' The timer stays off during the read and is turned back on only after a successful read
        ' in state OK, so any failure stops polling until the state turns OK again or the form is
        ' activated.
        Me.Timer1.Enabled = False

        Try
            If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                Dim index As Int32
                Dim TmpArray As Int32()
                index = Me.modul.Modulsteckplatz * Parameter.DSL + position

                TmpArray = modul.Adwin.Datas(Parameter.Data.ModData).GetAsInteger(index, 1)
                ' value changes only on a successful read; otherwise the caller keeps what it
                ' passed in.
                value = TmpArray(0)

                Me.Timer1.Enabled = True
            End If
        Catch aex As ADwin.Driver.ADwinSystemException
            Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("AOUT1/16 - Adwin Error", aex.Message)
        Catch ex As Exception
            ShowErrorMessage("AOUT1/16 - Error", ex.Message)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim val As Int32
        ' val is seeded with the current input value, so a failed or skipped read writes back the
        ' same value.
        val = Convert.ToInt32(DigitalInputs.Wert)
        GetDataFromADwin(val, Parameter.AOUT116.DigIn16)
        DigitalInputs.Wert = val
    End Sub

End Class
