Imports ADwin.Driver

''' <summary>
''' One channel row of AinKali, in the columns of AinKalibrierkopf: input range and PGA gain of the
''' measurement, the input step of one LSB, the offset and gain potentiometers (written to the
''' module at once) and the measured input. Written the same way as AoutKalibrierkanal.
''' </summary>
Partial Public Class AinKalibrierkanal
    Implements IVerbindung

    Public Sub New(ByVal Moduladresse As Integer, ByVal Steckplatz As Integer, ByVal Kanalnummer As Integer, ByVal Modulcode As Integer, ByRef Adwin As ADwinSystem, ByVal Gain As Integer, ByVal Offset As Integer)
        MyBase.New()
        InitializeComponent()
        myModuladresse = Moduladresse
        mySteckplatz = Steckplatz
        myKanalnummer = Kanalnummer
        myModulcode = Modulcode
        myAdwin = Adwin
        myGain = Gain
        myOffset = Offset
    End Sub

    Private myAdwin As ADwinSystem
    Private myGain As Integer
    Private myOffset As Integer
    Private myKanalnummer As Integer
    Private myModuladresse As Integer
    Private myModulcode As Integer
    Private mySteckplatz As Integer
    Private myDigits As Integer
    Private myVerbindungszustand As Parameter.VerbindungsZustaende

    Public Event valueChanged(ByVal Sender As Object, ByVal e As System.EventArgs)
    Public Event VerbindungGestoert As IVerbindung.VerbindungGestoertEventHandler Implements IVerbindung.VerbindungGestoert

    ''' <summary>
    ''' Input of a 16-bit word of digits in a range, at a PGA gain. Example: 49152 digits at ±10V
    ''' and gain 1 are 20 * 49152 / 65536 - 10 = 5 V, at gain 2 they are 2.5 V.
    ''' </summary>
    Friend Shared Function Spannung(ByVal Digits As Integer, ByVal Bereich As Parameter.InOutputRange, ByVal PgaGain As Integer) As Double
        Select Case Bereich
            Case Parameter.InOutputRange.Unipolar_10V
                Return 10.0 * Digits / 65536 / PgaGain
            Case Parameter.InOutputRange.Bipolar_5V
                Return (10.0 * Digits / 65536 - 5) / PgaGain
            Case Else
                Return (20.0 * Digits / 65536 - 10) / PgaGain
        End Select
    End Function

    Private Sub ShowErrorMessage(ByVal Headline As String, ByVal Message As String)
        MessageBox.Show("The following error occured:" & Chr(13) & Chr(13) & Message, Headline, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        labKanal.Text = myKanalnummer.ToString
        cbxRange.DataSource = New ArrayList From {New BeschreibungIntWert("±10V", 0), New BeschreibungIntWert("0..10V", 1), New BeschreibungIntWert("±5V", 2)}
        cbxRange.DisplayMember = "Beschreibung"
        cbxRange.ValueMember = "Wert"
        cbxPgaGain.DataSource = New ArrayList From {New BeschreibungIntWert("1", 0, 1), New BeschreibungIntWert("2", 1, 2), New BeschreibungIntWert("4", 2, 4), New BeschreibungIntWert("8", 3, 8)}
        cbxPgaGain.DisplayMember = "Beschreibung"
        cbxPgaGain.ValueMember = "Wert"
        ' Set before the handlers are attached, so loading writes nothing to the pots.
        Offset.Value = Math.Max(0, Math.Min(255, myOffset))
        Gain.Value = Math.Max(0, Math.Min(255, myGain))
        AddHandler Offset.ValueChanged, AddressOf Poti_ValueChanged
        AddHandler Gain.ValueChanged, AddressOf Poti_ValueChanged
        AddHandler cbxRange.SelectedIndexChanged, AddressOf Anzeigen
        AddHandler cbxPgaGain.SelectedIndexChanged, AddressOf cbxPgaGain_SelectedIndexChanged
        ' As AinKanal, the gain shown is written once on loading.
        cbxPgaGain_SelectedIndexChanged(Nothing, Nothing)
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>Shows the measured input and the input step of one LSB of the module's ADC.</summary>
    Private Sub Anzeigen(ByVal sender As Object, ByVal e As System.EventArgs)
        If cbxRange.SelectedIndex = -1 OrElse cbxPgaGain.SelectedIndex = -1 Then Exit Sub
        Dim Bereich As Parameter.InOutputRange = CType(cbxRange.SelectedValue, Parameter.InOutputRange)
        Dim PgaGain As Integer = CType(cbxPgaGain.SelectedItem, BeschreibungIntWert).PgaGain
        ' A 12-bit ADC steps 2^4 digits of the 16-bit word at a time.
        Dim Lsb As Double = Spannung(CInt(2 ^ (16 - Ain.AnzahlBits(myModulcode))), Bereich, PgaGain) - Spannung(0, Bereich, PgaGain)
        labLsb.Text = String.Format("{0:0.0} µV", Lsb * 1000000.0)
        labMesswert.Text = String.Format("{0:0.0000} V", Spannung(myDigits, Bereich, PgaGain))
    End Sub

    ''' <summary>The PGA gain goes to the module as AinKanal writes it: Data 5 at slot * 128 + 32 + channel.</summary>
    Private Sub cbxPgaGain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                myAdwin.Datas(Parameter.Data.ModData).SetAsInteger(mySteckplatz * Parameter.DSL + Parameter.PgaGainOffset + myKanalnummer, 1, New Integer() {CInt(cbxPgaGain.SelectedValue)})
            End If
            Anzeigen(Nothing, Nothing)
        Catch ex As ADwinSystemException
            Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("AIN Calibration - Adwin Error", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gain and offset of a channel are odd/even neighbours, as in AoutKalibrierkanal: channel 1 has
    ''' pots 1 (gain) and 2 (offset). Data 8 = {address, type, task 3, pot}, Data 9 = value, Par 1 = 5.
    ''' </summary>
    Private Sub Poti_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim Poti As Integer = (myKanalnummer - 1) * 2 + If(sender Is Offset, 2, 1)
            If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                myAdwin.Datas(Parameter.Data.PotiKonfig).SetAsInteger(New Integer() {myModuladresse, Parameter.Modultypen.ADC, Parameter.PotiAufgabe.EinPotiSchreiben, Poti})
                myAdwin.Datas(Parameter.Data.PotiSoll).SetAsInteger(New Integer() {CInt(CType(sender, NumericUpDown).Value)})
                myAdwin.Pars(Parameter.Par.Scan).Value = Parameter.ScanState.Potis
            End If
            RaiseEvent valueChanged(Me, Nothing)
        Catch ex As ADwinSystemException
            Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("AIN Calibration - Adwin Error", ex.Message)
        End Try
    End Sub

    ''' <summary>Shows pot values without writing them (Undo has written them all).</summary>
    Friend Sub setBack(ByVal Gain As Integer, ByVal Offset As Integer)
        RemoveHandler Me.Offset.ValueChanged, AddressOf Poti_ValueChanged
        RemoveHandler Me.Gain.ValueChanged, AddressOf Poti_ValueChanged
        Me.Offset.Value = Offset
        Me.Gain.Value = Gain
        AddHandler Me.Offset.ValueChanged, AddressOf Poti_ValueChanged
        AddHandler Me.Gain.ValueChanged, AddressOf Poti_ValueChanged
    End Sub

    ''' <summary>
    ''' The column lines must match those of AinKalibrierkopf.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        For Each x As Integer In {27, 94, 133, 212, 318}
            e.Graphics.DrawLine(Pens.Black, x, 0, x, 23)
        Next
    End Sub

    ''' <summary>The measured input, a 16-bit word of digits.</summary>
    Public Property Digits() As Integer
        Get
            Return myDigits
        End Get
        Set(ByVal Value As Integer)
            myDigits = Value
            Anzeigen(Nothing, Nothing)
        End Set
    End Property

    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return myVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            If Value = myVerbindungszustand Then Exit Property
            myVerbindungszustand = Value
            Select Case Value
                Case Parameter.VerbindungsZustaende.Gestoert
                    RaiseEvent VerbindungGestoert(Me, Nothing)
                Case Parameter.VerbindungsZustaende.OK
                    ' After a reconnect the pots are written again, offset first, as in AoutKalibrierkanal.
                    Poti_ValueChanged(Offset, Nothing)
                    Poti_ValueChanged(Gain, Nothing)
            End Select
        End Set
    End Property
End Class
