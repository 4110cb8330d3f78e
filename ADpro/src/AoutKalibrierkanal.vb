' Manages calibration of one analog output channel: it edits gain and offset potentiometer values
' from 0 to 255, writes changes to the ADwin system, and shows a digit value as a voltage for the
' chosen output range. OnLoad builds the range list and fills the boxes before attaching the
' ValueChanged handlers, so loading causes no device writes. Each write sends the poti
' configuration and the value, then sets the Scan parameter. oldGain and oldOffset hold the last
' written or restored value, and Leave reverts the box to it. A driver error marks the connection
' as disturbed, and a return to OK re-sends both values.
Imports ADwin.Driver

Partial Public Class AoutKalibrierkanal
    Implements IVerbindung

    ''' <summary>
    ''' Only stores its arguments; event handlers are attached later in OnLoad. Modultyp later
    ''' decides whether Steckplatz or Moduladresse addresses the poti.
    ''' </summary>
    Public Sub New(ByVal Moduladresse As Integer, ByVal Steckplatz As Integer, ByVal Kanalnummer As Integer, ByVal Modulcode As Integer, ByRef Adwin As ADwinSystem, ByVal Gain As Integer, ByVal Offset As Integer, ByVal Modultyp As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Me.myModuladresse = Moduladresse
        Me.mySteckplatz = Steckplatz
        Me.myKanalnummer = Kanalnummer
        Me.myModulcode = Modulcode
        Me.myAdwin = Adwin
        Me.myGain = Gain
        Me.myOffset = Offset
        Me.myModultyp = Modultyp
    End Sub

    'Gefahr von Endlosschleifen! Setter von myAdwin nicht nutzen, wenn veränderung der eigenenschaft Adwin selbst schon ausgelöst wurde.
    Private WithEvents myAdwin As ADwinSystem

    Public Event valueChanged(ByVal Sender As Object, ByVal e As System.EventArgs)

    Private myGain As Integer 'letztes Gain aus der ini, aktuelles aus myAdwin
    Private myOffset As Integer 'letztes Offset aus der ini, aktuelles aus myAdwin
    Private myKanalnummer As Integer
    Private myModuladresse As Integer
    Private myModulcode As Integer
    Private myModultyp As Integer
    Private mySteckplatz As Integer
    ''' <summary>
    ''' Raw 16-bit DAC value, kept within 0 to 65535 by the Digits setter and converted to volts for
    ''' display.
    ''' </summary>
    Private myDigits As Integer
    ''' <summary>
    ''' Last gain and offset sent to the device or restored by setBack; Leave reverts unsent edits
    ''' to these.
    ''' </summary>
    Private oldGain As Integer
    Private oldOffset As Integer
    ''' <summary>
    ''' Rebuilt on every OnLoad and bound as the combo box DataSource, so its order sets the list
    ''' order.
    ''' </summary>
    Private mySpannungsbereiche As New ArrayList(1)

    Private myVerbindungszustand As Parameter.VerbindungsZustaende
    Public Event VerbindungGestoert As IVerbindung.VerbindungGestoertEventHandler Implements IVerbindung.VerbindungGestoert
    Private Sub ShowErrorMessage(ByVal Headline As String, ByVal Message As String)
        MessageBox.Show("The following error occured:" & Chr(13) & Chr(13) & Message, Headline, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
    ''' <summary>
    ''' Maps myDigits over 2^16 steps onto the span of the selected range. For example, 32768 digits
    ''' give 20*32768/65536-10 = 0 V in range 0 and 5 V in range 1. The Digits setter also calls it
    ''' directly with Nothing arguments.
    ''' </summary>
    Private Sub cbxOutputRange_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.cbxOutputRange.SelectedIndex <> -1 Then
            Dim myspannung As Double
            Select Case Convert.ToInt32(Me.cbxOutputRange.SelectedValue)
                Case 0
                    myspannung = ((20 * myDigits) / (2 ^ 16)) - 10
                Case 1
                    myspannung = ((10 * myDigits) / (2 ^ 16))
                Case 2
                    myspannung = ((10 * myDigits) / (2 ^ 16)) - 5
                Case Else
                    myspannung = ((5 * myDigits) / (2 ^ 16))
            End Select
            labSpannung.Text = String.Format("{0:0.00000} V", myspannung)
        Else
            labSpannung.Text = "??? V"
        End If
    End Sub

    Private Sub GainOffset_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Gain.KeyPress, Offset.KeyPress
        Try
            Dim Key As Integer = Asc(e.KeyChar)
            ' Swallows ASCII 44 to 46 (comma, minus, period), so only whole non-negative numbers
            ' can be typed.
            If Key >= 44 And Key <= 46 Then
                e.Handled = True
            End If
        Catch ex As Exception
            e.Handled = True
        End Try
    End Sub

    Private Sub GainOffset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim myNum As NumericUpDown = CType(sender, NumericUpDown)
            'max 255
            If myNum.Value > 255 Then
                myNum.Value = 255
            End If
            'Min 0
            If myNum.Value < 0 Then
                myNum.Value = 0
            End If
            ' Channel n uses poti 2n-1 for gain and 2n for offset, so channel 3 gives gain 5 and
            ' offset 6.
            Dim Poti As Integer = (Me.myKanalnummer - 1) * 2 + 1
            If StrComp(myNum.Name, "Offset") = 0 Then Poti += 1
            ' When not connected, the value stays on screen but oldGain and oldOffset stay
            ' unchanged, so leaving the box reverts it.
            If Me.Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                'Poti an ADwin setzen
                Dim PotiKonfig() As Integer = {-1, myModultyp, Parameter.PotiAufgabe.EinPotiSchreiben, Poti}
                ' PRO2 modules are addressed by slot and other module types by module address.
                If myModultyp = Parameter.Modultypen.PRO2 Then
                    PotiKonfig(0) = mySteckplatz
                Else
                    PotiKonfig(0) = myModuladresse
                End If

                ' Keep this order: both data arrays are written before Par 1 is set to 5.
                Me.myAdwin.Datas.Item(Parameter.Data.PotiKonfig).SetAsInteger(PotiKonfig)
                'Wert an ADwin setzen
                Dim PotiWert() As Integer = {CInt(myNum.Value)}
                Me.myAdwin.Datas.Item(Parameter.Data.PotiSoll).SetAsInteger(PotiWert)

                ' Setting Scan to Potis hands the request to the ADwin side, so the data arrays
                ' must already hold the new values.
                Me.myAdwin.Pars(Parameter.Par.Scan).Value = Parameter.ScanState.Potis
                Select Case myNum.Name
                    Case "Gain"
                        oldGain = CInt(myNum.Value)
                    Case "Offset"
                        oldOffset = CInt(myNum.Value)
                End Select
            End If
            ' Raised even when nothing was sent because the connection is not OK.
            RaiseEvent valueChanged(Me, Nothing)
        Catch ex As ADwin.Driver.ADwinSystemException
            ' Goes through the property setter, which raises VerbindungGestoert only if the state
            ' actually changes.
            Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("AOUT Calibration - Adwin Error", ex.Message)
        Catch ex As System.Exception
            ShowErrorMessage("AOUT Calibration - Error", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Setting Value here fires ValueChanged again, which writes the restored value if connected.
    ''' </summary>
    Private Sub GainOffset_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Gain.Leave, Offset.Leave
        Dim myNum As NumericUpDown = CType(sender, NumericUpDown)
        Select Case myNum.Name
            Case "Gain"
                If myNum.Value <> oldGain Then
                    myNum.Value = oldGain
                End If
            Case "Offset"
                If myNum.Value <> oldOffset Then
                    myNum.Value = oldOffset
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Detaching the handlers lets Value be assigned without writing to the device. A value outside
    ''' 0 to 255 is ignored, and the box keeps its current value.
    ''' </summary>
    Friend Sub setBack(ByVal Gain As Integer, ByVal Offset As Integer)
        RemoveHandler Me.Gain.ValueChanged, AddressOf GainOffset_ValueChanged
        RemoveHandler Me.Offset.ValueChanged, AddressOf GainOffset_ValueChanged
        If Offset >= 0 And Offset <= 255 Then
            oldOffset = Offset
            myOffset = Offset
            Me.Offset.Value = myOffset
        End If
        If Gain >= 0 And Gain <= 255 Then
            oldGain = Gain
            myGain = Gain
            Me.Gain.Value = myGain
        End If
        AddHandler Me.Gain.ValueChanged, AddressOf GainOffset_ValueChanged
        AddHandler Me.Offset.ValueChanged, AddressOf GainOffset_ValueChanged
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        myDigits = 0 'API hat von sich aus zur Sicherheit den Wert 0 gesetzt. ist so auch gewünscht
        labDAC.Text = Me.myKanalnummer.ToString
        labOutputRange.Text = "±10V"
        labOutputRange.Visible = False
        cbxOutputRange.Visible = True
        mySpannungsbereiche.Clear()
        ' Codes 1 and 2 offer three ranges and codes 4 and 5 offer four. Any other code offers
        ' only ±10V and shows the fixed label instead of the combo box.
        Select Case myModulcode
            Case 1, 2 '5010xx
                mySpannungsbereiche.Add(New BeschreibungIntWert("±10V", 0))
                mySpannungsbereiche.Add(New BeschreibungIntWert("+10V", 1))
                mySpannungsbereiche.Add(New BeschreibungIntWert("±5V", 2))
            Case 4, 5 '5020xx
                mySpannungsbereiche.Add(New BeschreibungIntWert("±10V", 0))
                mySpannungsbereiche.Add(New BeschreibungIntWert("+10V", 1))
                mySpannungsbereiche.Add(New BeschreibungIntWert("±5V", 2))
                mySpannungsbereiche.Add(New BeschreibungIntWert("+5V", 3))
            Case Else '5110xx
                mySpannungsbereiche.Add(New BeschreibungIntWert("±10V", 0))
                cbxOutputRange.Visible = False
                labOutputRange.Visible = True
        End Select
        Me.cbxOutputRange.DataSource = mySpannungsbereiche
        Me.cbxOutputRange.DisplayMember = "Beschreibung"
        Me.cbxOutputRange.ValueMember = "Wert"
        ' Gain and offset are filled while no ValueChanged handler is attached, so the initial
        ' values are not sent to the device.
        oldGain = Me.myGain
        oldOffset = Me.myOffset
        Me.Gain.Text = Me.myGain.ToString
        Me.Offset.Text = Me.myOffset.ToString
        ' Handlers are attached only after the data source is bound, so binding the list does not
        ' refresh the label.
        AddHandler Me.cbxOutputRange.SelectedValueChanged, AddressOf Me.cbxOutputRange_SelectedValueChanged
        AddHandler Me.Gain.ValueChanged, AddressOf GainOffset_ValueChanged
        AddHandler Me.Offset.ValueChanged, AddressOf GainOffset_ValueChanged
        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim mycolor As Color = Color.Black
        Dim g As Graphics = e.Graphics
        Using myPen As New Pen(mycolor)
            ' Column separators at x 27, 84 and 181, the same positions the AoutKalibrierkopf
            ' header draws.
            g.DrawLine(myPen, 27, 0, 27, 23)
            g.DrawLine(myPen, 84, 0, 84, 23)
            g.DrawLine(myPen, 181, 0, 181, 23)
        End Using
    End Sub

    Public ReadOnly Property Kanalnummer() As Integer
        Get
            Return myKanalnummer
        End Get
    End Property

    Public Property Digits() As Integer
        Get
            Return myDigits
        End Get
        Set(ByVal Value As Integer)
            ' For example, 70000 becomes 65535 and -5 becomes 0. The voltage label is refreshed
            ' afterward.
            If Value < 0 Then 'Wertebereichskontrolle
                myDigits = 0
            ElseIf Value > 65535 Then
                myDigits = 65535
            Else
                myDigits = Value
            End If
            cbxOutputRange_SelectedValueChanged(Nothing, Nothing)
        End Set
    End Property

    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return Me.myVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            ' Acts only on a real change, so repeated assignments of Gestoert raise the event only
            ' once.
            If Value <> Me.myVerbindungszustand Then
                Me.myVerbindungszustand = Value
                Select Case Value
                    Case Parameter.VerbindungsZustaende.Gestoert
                        RaiseEvent VerbindungGestoert(Me, Nothing)
                    Case Parameter.VerbindungsZustaende.OK
                        ' After reconnecting, offset and then gain are re-sent so the device
                        ' matches the on-screen values.
                        GainOffset_ValueChanged(Me.Offset, Nothing)
                        GainOffset_ValueChanged(Me.Gain, Nothing)
                End Select
            End If
        End Set
    End Property
End Class
