''' <summary>
''' User control for one analog output channel, in which a slider, a voltage box and a digit box all
''' show the same 16-bit output value and a range list picks the voltage span. handle_ValueChanged
''' is the single path for all input. It turns the changed control's value into a count of 0 to
''' 65535 and writes it to one entry of the ADwin data array when the connection state is OK. It
''' then rewrites all three displays from that count. The constructor only stores its arguments,
''' while Load builds the range list, attaches the handlers and lays out the controls. The
''' Verbindungszustand setter reports a failed state through VerbindungGestoert and resends the
''' current count when the state becomes OK.
''' </summary>
Public Class AoutKanal
    Implements IVerbindung

    ''' <summary>
    ''' Only stores the arguments. Verbindungszustand is copied into the field directly, so no event
    ''' or resend happens here.
    ''' </summary>
    Public Sub New(ByVal Slot As Integer, _
                   ByVal Kanalnummer As Integer, _
                   ByVal Location As Point, _
                   ByVal ModulCode As Integer, _
                   ByRef Adwin As ADwin.Driver.ADwinSystem, _
                   ByRef Verbindungszustand As Parameter.VerbindungsZustaende)
        MyBase.New()

        InitializeComponent()

        mySlot = Slot
        myKanalnummer = Kanalnummer
        myLocation = Location
        myModulCode = ModulCode
        myAdwin = Adwin
        myVerbindungszustand = Verbindungszustand
    End Sub

#Region "Ereignisse"
    ''' <summary>
    ''' Shows a modal error box with the headline as caption and the message after a fixed lead-in
    ''' line.
    ''' </summary>
    Private Sub ShowErrorMessage(ByVal Headline As String, ByVal Message As String)
        MessageBox.Show("The following error occured:" + ControlChars.Cr _
                + ControlChars.Cr + Message, Headline, _
        MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
    ''' <summary>
    ''' Converts the value of whichever control raised the event into a count, clamps it and sends
    ''' it to the ADwin system, then rewrites the slider, voltage box and digit box from that count
    ''' so all three agree.
    ''' </summary>
    Private Sub handle_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Setting mySlider.Wert below would raise WertHatSichGeaendert and re-enter this method,
        ' so the handlers are detached until myAddHandler at the end, which runs even after an
        ' error.
        myRemoveHandler()
        Try
            Dim SliderValue As Double = 0
            If sender Is mySlider Then
                ' Maps the span Min..Max onto 0..65536. For ±10V, Wert 5 gives (10 + 5) * 65536 /
                ' 20 = 49152 and Wert 0 gives 32768.
                SliderValue = (Math.Abs(mySlider.Min) _
                                   + mySlider.Wert) * 65536 _
                                  / (Math.Abs(mySlider.Max) + Math.Abs(mySlider.Min))
            ElseIf sender Is TbxVoltage Then
                ' Same mapping for the typed voltage; text that does not parse throws into the
                ' general Catch below.
                SliderValue = (Math.Abs(mySlider.Min) _
                                  + Double.Parse(TbxVoltage.Text)) * 65536 _
                                  / (Math.Abs(mySlider.Max) + Math.Abs(mySlider.Min))
            ElseIf sender Is tbxDigits Then
                ' The digit box holds the count itself, so no scaling is applied.
                SliderValue = Convert.ToDouble(Integer.Parse(tbxDigits.Text))
            ElseIf sender Is CbxOutputRange Then
                If CbxOutputRange.SelectedIndex <> -1 Then
                    ' SelectedValue is the Wert of the chosen BeschreibungIntWert: 1 is +10V, 2 is
                    ' ±5V, 3 is +5V, and 0 or any other value gives ±10V.
                    Select Case Convert.ToInt32(CbxOutputRange.SelectedValue)
                        Case 1
                            mySlider.Beschriftung.Format = "0"
                            mySlider.SetzeMinMax(0, 10)
                        Case 2
                            mySlider.Beschriftung.Format = "0"
                            mySlider.SetzeMinMax(-5, 5)
                        Case 3
                            mySlider.Beschriftung.Format = "0.0"
                            mySlider.SetzeMinMax(0, 5)
                        Case Else
                            mySlider.Beschriftung.Format = "0"
                            mySlider.SetzeMinMax(-10, 10)
                    End Select
                End If
                ' A range change keeps the output count and only reinterprets it, so 32768 reads
                ' as 0 V under ±10V but as 5 V under +10V.
                SliderValue = myDigits
            End If
            myOldDigits = myDigits
            ' Convert.ToInt32 rounds to the nearest integer, with halves going to the even
            ' neighbour.
            myDigits = Convert.ToInt32(SliderValue)
            '- Check Values
            If myDigits >= 65536 Then
                myDigits = 65535
            End If
            If myDigits < 0 Then
                myDigits = 0
            End If
            ' - Werte an Adwin übertragen
            If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then

                Dim myArray(0) As Integer
                myArray(0) = myDigits
                ' The index steps by Parameter.DSL per slot and by one per channel, offset by
                ' DataOutOffset.
                Dim Stelle As Integer = mySlot * Parameter.DSL + Parameter.DataOutOffset + myKanalnummer

                ' Writes a single integer starting at that index.
                myAdwin.Datas(Parameter.Data.ModData).SetAsInteger(Stelle, myArray.Length, myArray)
            End If
        Catch tmpADwinException As ADwin.Driver.ADwinSystemException
            ' Setting the property raises VerbindungGestoert if the state was not already
            ' Gestoert.
            Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("Show Thermo - Adwin Error", tmpADwinException.Message)
            ' Falls back to myOldDigits, which the display code below then shows.
            myDigits = myOldDigits
        Catch tmpException As Exception
            ShowErrorMessage("Show Thermo - Error", tmpException.Message)
            myDigits = myOldDigits
        End Try
        ' - Oberfläche aktualisieren
        tbxDigits.Text = myDigits.ToString
        ' Converts the count back to volts: 65535 in ±10V gives 65535 * 20 / 65536 - 10, shown as
        ' 9.99969 by the 0.0#### format.
        TbxVoltage.Text = String.Format _
            ("{0:0.0####}", myDigits * (System.Math.Abs(mySlider.Max) + System.Math.Abs(mySlider.Min)) / 65536 - System.Math.Abs(mySlider.Min))
        ' Kept so TbxVoltage_Validating can restore this text when the user cancels a bad entry.
        myOldVoltageString = TbxVoltage.Text
        ' Set while the handlers are still detached, so this does not start another conversion.
        mySlider.Wert = myDigits * (System.Math.Abs(mySlider.Max) + System.Math.Abs(mySlider.Min)) / 65536 - System.Math.Abs(mySlider.Min)

        myAddHandler()
    End Sub

    ''' <summary>
    ''' Accepts only whole numbers 0 to 65535, and parse failures and out-of-range values reach the
    ''' same Catch. OK keeps focus in the box through e.Cancel, while Cancel restores the last
    ''' applied count, after which Validated fires and calls handle_ValueChanged.
    ''' </summary>
    Private Sub tbxDigits_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbxDigits.Validating
        Try
            Dim tmpValue As Integer = Integer.Parse(tbxDigits.Text)
            If tmpValue < 0 Or tmpValue > 65535 Then
                Throw New Exception
            End If
        Catch tmpException As Exception
            Select Case MessageBox.Show("Please enter a integer value beetween 0 an 65535.", "Error Digtits", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
                Case DialogResult.OK
                    e.Cancel = True
                Case DialogResult.Cancel
                    tbxDigits.Text = myDigits.ToString
            End Select
        End Try
    End Sub

    ''' <summary>
    ''' Same check for the voltage box against the slider's current Min and Max; Cancel restores the
    ''' text shown after the last update.
    ''' </summary>
    Private Sub TbxVoltage_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TbxVoltage.Validating
        Try
            Dim tmpValue As Double = Double.Parse(TbxVoltage.Text)
            If tmpValue < mySlider.Min Or tmpValue > mySlider.Max Then
                Throw New Exception
            End If
        Catch tmpException As Exception
            Select Case MessageBox.Show(String.Format("Please enter a float value beetween {0:0.0} an {1:0.0}.", mySlider.Min, mySlider.Max), "Error Digtits", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
                Case DialogResult.OK
                    e.Cancel = True
                Case DialogResult.Cancel
                    TbxVoltage.Text = myOldVoltageString
            End Select
        End Try
    End Sub
    ''' <summary>
    ''' Each call attaches another copy of every handler, so calls must alternate with
    ''' myRemoveHandler or one change would run handle_ValueChanged several times.
    ''' </summary>
    Private Sub myAddHandler()
        AddHandler CbxOutputRange.SelectedValueChanged, AddressOf handle_ValueChanged
        AddHandler mySlider.WertHatSichGeaendert, AddressOf handle_ValueChanged
        AddHandler tbxDigits.Validated, AddressOf handle_ValueChanged
        AddHandler TbxVoltage.Validated, AddressOf handle_ValueChanged
    End Sub
    Friend Sub myRemoveHandler()
        RemoveHandler CbxOutputRange.SelectedValueChanged, AddressOf handle_ValueChanged
        RemoveHandler mySlider.WertHatSichGeaendert, AddressOf handle_ValueChanged
        RemoveHandler tbxDigits.Validated, AddressOf handle_ValueChanged
        RemoveHandler TbxVoltage.Validated, AddressOf handle_ValueChanged
    End Sub
    Private Sub textBox_KeyPress(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                 Handles tbxDigits.KeyPress, TbxVoltage.KeyPress
        ' Enter runs the focused box's check at once and, when it passes, applies the value as
        ' leaving the box does; the focus stays in the box.
        If e.KeyChar = ChrW(&HD) Then
            ' A new CancelEventArgs starts with Cancel False, so it only turns True when the user
            ' chooses OK on the error box.
            Dim tmpCheck As New System.ComponentModel.CancelEventArgs
            If sender Is tbxDigits Then tbxDigits_Validating(sender, tmpCheck) Else TbxVoltage_Validating(sender, tmpCheck)
            ' The KeyPressEventArgs is passed through unused.
            If Not tmpCheck.Cancel Then handle_ValueChanged(sender, e)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Places the controls at fixed pixel positions. A visible range list pushes everything down by
    ''' 31 pixels, and a hidden slider pulls the two boxes up by 149, plus 7 when the list is shown.
    ''' With the list shown and no slider, the voltage box lands at 206 - 156 = 50 and the control
    ''' is 97 high.
    ''' </summary>
    Private Sub setControlsPosition()
        Dim tmpHeightOfRangeList As Integer = 0
        If CbxOutputRange.Visible = True Then
            CbxOutputRange.Location = New Point(4, 26)
            mySlider.Location = New Point(4, 50)
            TbxVoltage.Location = New Point(4, 206)
            tbxDigits.Location = New Point(4, 229)
            Me.Size = New Size(58, 253)
            tmpHeightOfRangeList = 7
        Else
            ' The hidden list is parked above the top edge.
            CbxOutputRange.Location = New Point(4, -5)
            mySlider.Location = New Point(4, 19)
            TbxVoltage.Location = New Point(4, 175)
            tbxDigits.Location = New Point(4, 198)
            Me.Size = New Size(58, 222)
            tmpHeightOfRangeList = 0
        End If
        If mySlider.Visible = False Then
            TbxVoltage.Location = New Point(4, TbxVoltage.Location.Y - 149 - tmpHeightOfRangeList)
            tbxDigits.Location = New Point(4, tbxDigits.Location.Y - 149 - tmpHeightOfRangeList)
            Me.Size = New Size(58, Me.Height - 149 - tmpHeightOfRangeList)
        End If
        ' Repaints so OnPaint redraws the border at the new size.
        Invalidate()
    End Sub

#Region "Eigenschaften"
    ''' <summary>
    ''' Range entries bound to CbxOutputRange, rebuilt on each Load.
    ''' </summary>
    Private mySpannungsbereiche As New ArrayList(1)
    Private myDigits As Integer
    ''' <summary>
    ''' Count before the last update, restored after an error.
    ''' </summary>
    Private myOldDigits As Integer
    Private myOldVoltageString As String
    ''' <summary>
    ''' Only mirrors ShowSlider; the layout reads mySlider.Visible.
    ''' </summary>
    Private myShowSlider As Boolean
    Private myAdwin As ADwin.Driver.ADwinSystem
    Private myKanalnummer As Integer
    Private mySlot As Integer
    Private myLocation As Point
    Private myModulCode As Integer

    ''' <summary>
    ''' Codes 1, 2, 100 and 101 offer three ranges and codes 4 and 5 offer four; any other code gets
    ''' only ±10V and hides the list. Handlers are attached before the initial selection and slider
    ''' value are set, so any events these raise go through handle_ValueChanged; 32768 is the count
    ''' for 0 V in ±10V.
    ''' </summary>
    Private Sub AoutKanal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabDac.Text = "DAC " + myKanalnummer.ToString
        Me.Location = myLocation

        mySpannungsbereiche.Clear()
        Select Case myModulCode
            Case 1, 2 ' - 12 Bit
                mySpannungsbereiche.Add(New BeschreibungIntWert("±10V", 0))
                mySpannungsbereiche.Add(New BeschreibungIntWert("+10V", 1))
                mySpannungsbereiche.Add(New BeschreibungIntWert("±5V", 2))
            Case 4, 5 ' - 16 Bit
                mySpannungsbereiche.Add(New BeschreibungIntWert("±10V", 0))
                mySpannungsbereiche.Add(New BeschreibungIntWert("+10V", 1))
                mySpannungsbereiche.Add(New BeschreibungIntWert("±5V", 2))
                mySpannungsbereiche.Add(New BeschreibungIntWert("+5V", 3))
            Case 100, 101 ' 18 Bit
                mySpannungsbereiche.Add(New BeschreibungIntWert("±10V", 0))
                mySpannungsbereiche.Add(New BeschreibungIntWert("+10V", 1))
                mySpannungsbereiche.Add(New BeschreibungIntWert("±5V", 2))
            Case Else
                mySpannungsbereiche.Add(New BeschreibungIntWert("±10V", 0))
                CbxOutputRange.Visible = False
        End Select
        ' The list shows each Beschreibung and returns its Wert as SelectedValue.
        CbxOutputRange.DataSource = mySpannungsbereiche
        CbxOutputRange.DisplayMember = "Beschreibung"
        CbxOutputRange.ValueMember = "Wert"


        myAddHandler()
        myDigits = 32768
        myOldDigits = 32768
        CbxOutputRange.SelectedValue = 0
        myShowSlider = True
        mySlider.Wert = 0
        setControlsPosition()
    End Sub

    ''' <summary>
    ''' Draws a raised 3D border around the whole control area.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim RechteckAussen As Rectangle
        RechteckAussen = New Rectangle(0, 0, Me.Width, Me.Height)
        System.Windows.Forms.ControlPaint.DrawBorder3D(e.Graphics, RechteckAussen, Windows.Forms.Border3DStyle.RaisedInner)
    End Sub

    ''' <summary>
    ''' Setting it always relayouts the control, even when the value is unchanged.
    ''' </summary>
    Friend Property ShowSlider() As Boolean
        Get
            ShowSlider = myShowSlider
        End Get
        Set(ByVal Value As Boolean)
            myShowSlider = Value
            mySlider.Visible = myShowSlider
            setControlsPosition()
        End Set
    End Property

#End Region

#Region "Implementierung Interface IVerbindung"
    Private myVerbindungszustand As Parameter.VerbindungsZustaende
    Public Event VerbindungGestoert As IVerbindung.VerbindungGestoertEventHandler Implements IVerbindung.VerbindungGestoert

    ''' <summary>
    ''' Acts only on a change of state: Unbekannt does nothing, OK resends the current digit box
    ''' value to the hardware, and Gestoert raises VerbindungGestoert.
    ''' </summary>
    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return myVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            If Value <> myVerbindungszustand Then
                myVerbindungszustand = Value
                Select Case Value
                    Case Parameter.VerbindungsZustaende.Unbekannt
                    Case Parameter.VerbindungsZustaende.OK
                        ' -- Reload the Form
                        handle_ValueChanged(tbxDigits, Nothing)
                    Case Parameter.VerbindungsZustaende.Gestoert
                        RaiseEvent VerbindungGestoert(Me, Nothing)
                End Select
            End If
        End Set
    End Property

#End Region

End Class
