' A user control that shows one analog input channel of an ADwin system as a bar, a physical value
' and a digit count. A raw digit value is clamped to the converter range and converted into volts
' or milliamps from the input range and the PGA gain. Choosing a gain writes its code into the
' system's data array, but only while the connection state is OK. Load sets defaults, fills the
' gain list, sends the initial gain and only then attaches the change handler; the layout depends
' on whether gain and bar are shown. Connection changes resend the gain on recovery or raise
' VerbindungGestoert on a fault.
Imports ADwin.Driver

Public Class AinKanal
    Inherits System.Windows.Forms.UserControl
    Implements IVerbindung

    Private myValue As Double
    Private myDigits As Double
    Private myShowBalken As Boolean
    Private myShowGain As Boolean
    Private myAdwin As ADwinSystem
    Private myKanalnummer As Integer
    Private mySlot As Integer
    Private myLocation As Point
    Private myModulCode As Integer
    Private myPgaGainArray As New ArrayList(1)
    Private myPgaGain As Integer
    Private myInputRange As Integer
    ''' <summary>
    ''' Holds a copy of the enum value; the constructor's ByRef argument creates no lasting link to
    ''' the caller's variable.
    ''' </summary>
    Private myVerbindungszustand As Parameter.VerbindungsZustaende
    Private myAnzahlBits As Integer
    Private myCustomValue As Double
    Private myDigitsResolutionDisplay As Integer

    Public Sub New(ByVal Slot As Integer, _
                   ByVal Kanalnummer As Integer, _
                   ByVal Location As Point, _
                   ByVal ModulCode As Integer, _
                   ByRef Adwin As ADwinSystem, _
                   ByRef Verbindungszustand As Parameter.VerbindungsZustaende, _
                   ByVal AnzahlBits As Integer, _
                   ByVal DigitsResolutionForDisplay As Integer)

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Initialisierungen nach dem Aufruf InitializeComponent() hinzufügen
        mySlot = Slot
        myKanalnummer = Kanalnummer
        myLocation = Location
        myModulCode = ModulCode
        myAdwin = Adwin
        myVerbindungszustand = Verbindungszustand
        ' 12 and 14 bit inputs are scaled as 16 bits, so for these the bar maximum, the clamp and
        ' the value conversion all use 65535.
        If AnzahlBits = 12 OrElse AnzahlBits = 14 Then
            myAnzahlBits = 16
        Else
            myAnzahlBits = AnzahlBits
        End If
        ' Set through the property because the field starts at 0: an unsupported resolution then
        ' falls back to 16.
        Me.DigitsResolutionDisplay = DigitsResolutionForDisplay
    End Sub
    Private Sub ShowErrorMessage(ByVal Headline As String, ByVal Message As String)
        MessageBox.Show("The following error occured:" & vbCr & vbCr & Message, _
                        Headline, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
    Friend Sub cbxPgaGain_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Skipped while not connected; the Verbindungszustand setter calls this method again
            ' when the state returns to OK, so the selected gain is sent then.
            If (Not cbxPgaGain.SelectedIndex = -1) And (Verbindungszustand = Parameter.VerbindungsZustaende.OK) Then

                ' PgaGain divides the full range in showOutput, while SelectedValue (the Wert
                ' member) is the code written to the hardware.
                myPgaGain = CType(cbxPgaGain.SelectedItem, BeschreibungIntWert).PgaGain
                Dim WertArray() As Integer = {Convert.ToInt32(cbxPgaGain.SelectedValue)}
                ' Writes one integer at index slot * DSL + PgaGainOffset + channel, so each slot
                ' owns a block of DSL entries and each channel one cell within it.
                myAdwin.Datas(Parameter.Data.ModData).SetAsInteger((mySlot * Parameter.DSL) + Parameter.PgaGainOffset + myKanalnummer, WertArray.Length, WertArray)
                showOutput()
            End If
        Catch ErrADwinSystem As ADwinSystemException
            ' Set through the property, not the field, so VerbindungGestoert is raised and the
            ' display is refreshed.
            Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("AIN - Adwin Error", ErrADwinSystem.Message)
        Catch AnyException As Exception
            ShowErrorMessage("AIN - Error", AnyException.Message)
        End Try
    End Sub
    Private Sub AinKanal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myDigits = 0.0
        myValue = 0.0
        myInputRange = 0
        myShowBalken = True
        labKanal.Text = myKanalnummer.ToString
        Me.Location = myLocation
        balWert.Min = 0
        ' For 16 bits the bar spans 0 to 65535.
        balWert.Max = CInt(2 ^ myAnzahlBits - 1)
        Select Case myModulCode
            ' Only these module codes show the gain selector; for all others it is hidden and the
            ' control is laid out shorter.
            Case 2, 8 To 11, 15 To 16, 21 To 24, 100 To 101, 4098 To 4099, 4102 To 4105
                myShowGain = True
            Case Else
                myShowGain = False
        End Select
        myPgaGainArray.Clear()
        myPgaGainArray.Add(New BeschreibungIntWert("1", 0, 1))
        myPgaGainArray.Add(New BeschreibungIntWert("2", 1, 2))
        myPgaGainArray.Add(New BeschreibungIntWert("4", 2, 4))
        myPgaGainArray.Add(New BeschreibungIntWert("8", 3, 8))
        Me.cbxPgaGain.DataSource = myPgaGainArray
        Me.cbxPgaGain.DisplayMember = "Beschreibung"
        Me.cbxPgaGain.ValueMember = "Wert"
        ' Selects code 0, the gain-1 entry, so SelectedItem is valid when it is read next.
        Me.cbxPgaGain.SelectedValue = 0
        myPgaGain = CType(cbxPgaGain.SelectedItem, BeschreibungIntWert).PgaGain
        ' Sends the initial gain explicitly. The handler is attached only afterwards, so binding
        ' the DataSource and setting SelectedValue do not trigger writes of their own.
        cbxPgaGain_SelectedValueChanged(Nothing, Nothing)
        'Jetzt erst, weil beim Laden der Formular ist ALLES gut!!!
        AddHandler cbxPgaGain.SelectedValueChanged, AddressOf cbxPgaGain_SelectedValueChanged
        setControlsPosition()
    End Sub
    ''' <summary>
    ''' Computes myValue from Digits, the input range and the gain, updates the range labels and
    ''' makes the two value labels repaint.
    ''' </summary>
    Private Sub showOutput()
        'Darstellung des Kanals
        balWert.Wert = CInt(myDigits)
        ' The labels' own Text stays empty because the Paint handlers draw the numbers; "-" is set
        ' only on an error.
        labDigits.Text = ""
        labWert.Text = ""
        Try
            Dim Faktor As Double  'unabhängig vom PgaGain
            ' myInputRange starts at 0 from Load; a code matching no case leaves myValue and the
            ' range labels unchanged.
            Select Case myInputRange
                Case Parameter.InOutputRange.Unipolar_10V
                    Faktor = 10.0 / myPgaGain
                    ' Example with gain 1 and 16 bits: 32768 digits give 10 * 32768/65536 = 5 V.
                    ' The divisor is 2^bits, so 65535 gives just under 10 V.
                    myValue = Faktor * (Digits / 2 ^ myAnzahlBits)
                    labOg.Text = String.Format("+{0:0.##}V", Faktor)   'Vergleich Plus schnell und einfach
                    labUg.Text = "0V"
                Case Parameter.InOutputRange.Bipolar_5V
                    Faktor = 5.0 / myPgaGain
                    ' Example with gain 2 and 16 bits: Faktor is 2.5, and 49152 digits give 2 *
                    ' 2.5 * 0.75 - 2.5 = 1.25 V, with 0 digits at -2.5 V.
                    myValue = 2 * Faktor * (Digits / 2 ^ myAnzahlBits) - Faktor
                    labOg.Text = String.Format("+{0:0.##V}", Faktor)
                    labUg.Text = String.Format("-{0:0.##V}", Faktor)
                Case Parameter.InOutputRange.Bipolar_20mA
                    Faktor = 20.0 / myPgaGain
                    myValue = 2 * Faktor * (Digits / 2 ^ myAnzahlBits) - Faktor
                    labOg.Text = String.Format("+{0:0.##mA}", Faktor)   'Vergleich Plus schnell und einfach
                    labUg.Text = String.Format("-{0:0.##mA}", Faktor)
                Case Parameter.InOutputRange.Bipolar_10V
                    Faktor = 10.0 / myPgaGain
                    myValue = 2 * Faktor * (Digits / 2 ^ myAnzahlBits) - Faktor
                    labOg.Text = String.Format("+{0:0.##V}", Faktor)
                    labUg.Text = String.Format("-{0:0.##V}", Faktor)
                Case Parameter.InOutputRange.Bipolar_Custom
                    ' The custom range is treated as bipolar and shown with one decimal;
                    ' CustomValue must be set before this range gives a nonzero scale.
                    Faktor = myCustomValue / myPgaGain
                    myValue = 2 * Faktor * (Digits / 2 ^ myAnzahlBits) - Faktor
                    labOg.Text = String.Format("+{0:0.0V}", Faktor)
                    labUg.Text = String.Format("-{0:0.0V}", Faktor)
            End Select
            labWert.Invalidate() 'löst OnPaint aus
            labDigits.Invalidate()
        Catch AnyException As Exception
            labWert.Text = "-"
            labDigits.Text = "-"
        End Try
    End Sub
    ''' <summary>
    ''' Draws the value right-aligned and vertically centred in white; 18-bit channels get four
    ''' decimals, all others three.
    ''' </summary>
    Private Sub labWert_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles labWert.Paint
        labWert.Text = ""
        Try
            Dim StrValue As String
            Select Case myAnzahlBits
                Case 18
                    StrValue = String.Format("{0:0.0000}", myValue)
                Case Else
                    StrValue = String.Format("{0:0.000}", myValue)
            End Select
            Dim Font As Font = CType(sender, Control).Font
            Dim VorzeichenZeichensatzabstand As Integer = 0
            ' A non-negative value has no minus sign, so it is moved one pixel further left to
            ' line up with negative values.
            If myValue >= 0 Then VorzeichenZeichensatzabstand = 1
            Dim xPos As Integer = (labWert.ClientSize.Width - e.Graphics.MeasureString(StrValue, Font).Width - VorzeichenZeichensatzabstand)
            Dim yPos As Integer = (labWert.ClientSize.Height - e.Graphics.MeasureString(StrValue, Font).Height) / 2
            e.Graphics.DrawString(StrValue, labWert.Font, Brushes.White, xPos, yPos)
        Catch ErrException As Exception
            labWert.Text = "-"
        End Try
    End Sub
    ''' <summary>
    ''' Draws the digit count right-aligned, rescaled from the channel's bit width to the display
    ''' resolution.
    ''' </summary>
    Private Sub labDigits_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles labDigits.Paint
        labDigits.Text = ""
        Try
            Dim StrDigits As String
            ' Rescales the raw digits to the display resolution. For example, 32768 digits at 16
            ' bits shown at 12 bits gives 32768 * 2^-4 = 2048. Truncated, so 65535 gives 4095.
            Dim i As Integer = Fix(Digits * 2 ^ (DigitsResolutionDisplay - myAnzahlBits))
            StrDigits = i.ToString
            Dim Font As Font = CType(sender, Control).Font
            Dim ZeichensatzabstandKorrektur As Integer = 1
            ' A zero reading gets a 2-pixel margin instead of 1.
            If myDigits = 0 Then ZeichensatzabstandKorrektur = 2
            Dim xPos As Integer = labDigits.ClientSize.Width - e.Graphics.MeasureString(StrDigits, Font).Width - ZeichensatzabstandKorrektur
            Dim yPos As Integer = (labDigits.ClientSize.Height - e.Graphics.MeasureString(StrDigits, Font).Height) / 2
            e.Graphics.DrawString(StrDigits, labDigits.Font, Brushes.White, xPos, yPos)
        Catch ErrException As Exception
            labDigits.Text = "-"
        End Try
    End Sub
    ''' <summary>
    ''' Places the child controls in one of two fixed layouts, with or without the gain selector,
    ''' and then shrinks the control if the bar is hidden.
    ''' </summary>
    Private Sub setControlsPosition()
        Dim OffsetCbxPgaBeschriftung As Integer = 0
        cbxPgaGain.Visible = myShowGain
        If myShowGain Then
            cbxPgaGain.Location = New Point(4, 25)
            panBalken.Location = New Point(4, 51)
            labWert.Location = New Point(4, 205)
            labDigits.Location = New Point(4, 228)
            Me.Size = New Size(60, 253)
            OffsetCbxPgaBeschriftung = 8
        Else
            cbxPgaGain.Location = New Point(4, -2)
            panBalken.Location = New Point(4, 24)
            labWert.Location = New Point(4, 178)
            labDigits.Location = New Point(4, 201)
            Me.Size = New Size(60, 226)
            OffsetCbxPgaBeschriftung = 5
        End If
        panBalken.Visible = myShowBalken
        ' Without the bar the labels and the height move up by 149 plus the layout offset; with
        ' the gain shown, labWert goes from 205 to 48 and the height from 253 to 96.
        If Not myShowBalken Then
            labWert.Location = New Point(4, labWert.Location.Y - 149 - OffsetCbxPgaBeschriftung)
            labDigits.Location = New Point(4, labDigits.Location.Y - 149 - OffsetCbxPgaBeschriftung)
            Me.Size = New Size(60, Me.Height - 149 - OffsetCbxPgaBeschriftung)
        End If
        Me.Invalidate()
    End Sub
    ''' <summary>
    ''' Draws only a raised 3D border around the whole control area.
    ''' </summary>
    Protected Overloads Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim rcSelect As New Rectangle(0, 0, Me.Width, Me.Height)
        ControlPaint.DrawBorder3D(e.Graphics, rcSelect, Border3DStyle.RaisedInner)
    End Sub

    Event VerbindungGestoert(ByVal sender As Object, ByVal e As System.EventArgs) Implements IVerbindung.VerbindungGestoert

#Region "Propertys"
    ReadOnly Property Kanalnummer() As Integer
        Get
            Return myKanalnummer
        End Get
    End Property
    Property InputRange() As Integer
        Get
            Return myInputRange
        End Get
        Set(ByVal Value As Integer)
            myInputRange = Value
            ' Changing the range redraws at once with the current digits.
            showOutput()
        End Set
    End Property
    Property CustomValue() As Double
        'gibt den benutzerdefinierten Wert auch bei InputRange.Custom zurück. Vorsicht: wird DigitsAusgabe zu groß, daß ist OFL
        Get
            Return myCustomValue
        End Get
        Set(ByVal Value As Double)
            ' Does not redraw; the new scale shows on the next Digits or InputRange change.
            myCustomValue = Value
        End Set
    End Property
    Property Digits() As Double
        'Setzen der DigitsAusgabe ohne Messbereichsüberprüfung
        Get
            Return myDigits
        End Get
        Set(ByVal Value As Double)
            ' Clamps to the converter range: at 16 bits, -5 becomes 0 and 70000 becomes 65535.
            If Value < 0 Then
                myDigits = 0
            ElseIf Value > 2 ^ myAnzahlBits - 1 Then
                myDigits = CInt(2 ^ myAnzahlBits - 1)
            Else
                myDigits = Value
            End If
            showOutput()
        End Set
    End Property
    Property DigitsResolutionDisplay() As Integer
        Get
            Return myDigitsResolutionDisplay
        End Get
        Set(ByVal Value As Integer)
            ' Only these resolutions are accepted; any other value keeps the previous one, or sets
            ' 16 if none was set yet.
            Select Case Value
                Case 12, 14, 16, 18, 24
                    myDigitsResolutionDisplay = Value
                Case Else
                    If myDigitsResolutionDisplay = 0 Then myDigitsResolutionDisplay = 16
            End Select
        End Set
    End Property

    Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return myVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            ' Acts only on a real change, so setting the same state again sends nothing and raises
            ' no event.
            If Not Value = myVerbindungszustand Then
                myVerbindungszustand = Value
                Select Case Value
                    Case Parameter.VerbindungsZustaende.OK
                        ' On reconnecting, the currently selected gain is written to the hardware
                        ' again.
                        cbxPgaGain_SelectedValueChanged(Nothing, Nothing)
                    Case Parameter.VerbindungsZustaende.Gestoert
                        RaiseEvent VerbindungGestoert(Me, Nothing)
                    Case Parameter.VerbindungsZustaende.Unbekannt
                End Select
                ' Redraws in every state, including Unbekannt, which has no further action.
                showOutput()
            End If
        End Set
    End Property
    Friend Property ShowBalken() As Boolean
        Get
            Return myShowBalken
        End Get
        Set(ByVal Value As Boolean)
            ' Relayouts only when the flag actually changes.
            If Not Value = myShowBalken Then
                myShowBalken = Value
                panBalken.Visible = myShowBalken
                setControlsPosition()
            End If
        End Set
    End Property
#End Region
End Class
