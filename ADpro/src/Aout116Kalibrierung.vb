' Runs a step-by-step calibration wizard for an analog output module, with the current step
' mirrored in an integer state word in the ADwin system's data array. InitSteps fills the
' BindingSource BS with one Aout116CStep per state, and the code treats a step's list position and
' its state value as the same number. A button click runs the step's optional callback, moves BS
' and writes the new state to ADwin, while a timer polls ADwin and SyncState lets the higher of
' the two states win. The voltages typed in are stored in their steps and feed the gain and offset
' calculations, which write clamped 24-bit values next to the state word. The shared helpers take
' the connection state ByRef and set it to Gestoert on a driver exception, and the
' Verbindungszustand setter reacts to that change.
Imports ADwin.Driver


Public Class Aout116Kalibrierung
    Implements IVerbindung
#Region " Eventdeklarationen "
    Public Event VerbindungGestoert As IVerbindung.VerbindungGestoertEventHandler Implements IVerbindung.VerbindungGestoert
    Public Event ModulAusgewaehlt(ByVal Sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised from FormClosing with the form itself as sender, after polling has been stopped.
    ''' </summary>
    Public Event SubFormClosing(ByVal sender As Object)
#End Region

    ''' <summary>
    ''' Set once in the constructor; it supplies the slot used in every data-array address, the
    ''' ADwin system handle and the title text.
    ''' </summary>
    Private modul As IBasismodulDaten

#Region "Konstruktor"
    ''' <summary>
    ''' Only stores the module; nothing is read from or written to ADwin until Load runs InitForm.
    ''' </summary>
    Public Sub New(ByVal modul As IBasismodulDaten)
        MyBase.New()
        'Aufruf erforderlich für Windows Form-Designer.
        InitializeComponent()
        'Hinzugefügten Code nach InitializeComponent verschieben.
        Me.modul = modul
    End Sub
#End Region

#Region "Formularverhalten"
    ''' <summary>
    ''' The timer is disabled before the owner is notified, so no further tick runs SyncState
    ''' against this module.
    ''' </summary>
    Private Sub Aout116Kalibrierung_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.ADwinTimer.Enabled = False
        RaiseEvent SubFormClosing(Me)
    End Sub

    Private Sub InitForm()
        ' Slots are zero-based in modul, so slot 0 is shown as "Slot: 1"; line feeds in the
        ' identifier are removed to keep the title on one line.
        Me.Text = String.Format("{0} Calibration (Slot: {1:}, Address: {2})", _
            modul.Modulbezeichner.Replace(ChrW(10), ""), modul.Modulsteckplatz + 1, modul.Moduladresse)
        InitErrorProvider(Me.ValueTextBox, Me.ValueErrorProvider)
        ' Must come before the timer starts, because SyncState and GetState cast BS.Current, which
        ' has no step until InitSteps has added them.
        InitSteps(Me.BS, Me.modul, MyClass.Verbindungszustand)
        Me.ADwinTimer.Enabled = True
    End Sub

    Private Sub Aout116Kalibrierung_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono leaves the controls that span both columns out of the table's preferred size, so the
        ' window would shrink to the buttons; the table keeps the description's width. Mono's wider
        ' font also lets the value label reach the error icon, which is kept in front of it.
        Me.TableLayoutPanel1.MinimumSize = New Size(Me.DescriptionLabel.MinimumSize.Width + Me.DescriptionLabel.Margin.Horizontal + Me.TableLayoutPanel1.Padding.Horizontal, 0)
        Me.ValueLabel.SendToBack()
        Me.InitForm()
        ' Centering happens after InitForm, once the title and the table's minimum width are set.
        Me.CenterToParent()
    End Sub

#End Region

#Region " Steuerelemente beackern "
    ''' <summary>
    ''' A callback that returns False keeps the wizard on its current step and sends nothing to
    ''' ADwin. Otherwise ButtonLeftStep, a state value, is used directly as the list position.
    ''' </summary>
    Private Sub LeftButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeftButton.Click
        Dim Schritt As Aout116CStep = CType(Me.BS.Current(), Aout116CStep)
        If Not IsNothing(Schritt.PostTriggerLeft) Then
            If Not Schritt.PostTriggerLeft(Me.BS, Me.modul, MyClass.Verbindungszustand) Then
                Exit Sub
            End If
        End If
        Me.BS.Position = Schritt.ButtonLeftStep
        ' Repaints the new step before ButtonsToADwin, which can hold this thread for two seconds.
        Me.Update()
        ButtonsToADwin(Me.BS, Me.modul, MyClass.Verbindungszustand)
    End Sub

    ''' <summary>
    ''' Also reached by pressing Enter in the value box. Works like LeftButton_Click but follows
    ''' ButtonRightStep and the right-hand callback.
    ''' </summary>
    Private Sub RightButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RightButton.Click
        Dim Schritt As Aout116CStep = CType(Me.BS.Current(), Aout116CStep)
        If Not IsNothing(Schritt.PostTriggerRight) Then
            If Not Schritt.PostTriggerRight(Me.BS, Me.modul, MyClass.Verbindungszustand) Then
                Exit Sub
            End If
        End If
        Me.BS.Position = Schritt.ButtonRightStep
        Me.Update()
        ButtonsToADwin(Me.BS, Me.modul, MyClass.Verbindungszustand)
    End Sub

    Private Sub ValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ValueTextBox.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Pressing Enter does not move focus, so Validating would not run on its own. The value
            ' is checked and stored here as that handler does, and the next step only follows valid
            ' input.
            If ValueValid(Me.ValueTextBox, Me.ValueErrorProvider, Me.BS) Then
                RightButton_Click(Me.ValueTextBox, New System.EventArgs())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancelling keeps focus in the box until the text is numeric and within the current step's
    ''' bounds.
    ''' </summary>
    Private Sub ValueTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ValueTextBox.Validating
        e.Cancel = Not ValueValid(Me.ValueTextBox, Me.ValueErrorProvider, Me.BS)
    End Sub

    ''' <summary>
    ''' Reaching S17, whether by a button or through SyncState, closes the form.
    ''' </summary>
    Private Sub BS_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BS.CurrentChanged
        If CType(Me.BS.Current(), Aout116CStep).Aout116CStateMe = Aout116CStep.States.S17_U_Exit Then
            Me.Close()
        End If
    End Sub
#End Region

    Private Sub ADwinTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ADwinTimer.Tick
        Try
            ' The timer is stopped before the sync and restarted only if the connection was OK at
            ' the start of the tick and the sync did not reach S17, which closes the form.
            Me.ADwinTimer.Enabled = False
            If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                SyncState(Me.BS, Me.modul, MyClass.Verbindungszustand)
                Me.ADwinTimer.Enabled = GetState(Me.BS) <> Aout116CStep.States.S17_U_Exit
            End If
        Catch ex As ADwinSystemException
            ' Assigning through the property stops the timer, shows the status bar, raises
            ' VerbindungGestoert and moves the wizard to S13.
            Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
        End Try
    End Sub

    ''' <summary>
    ''' Whenever a step enables the box, focusing it and selecting its text let the user type the
    ''' next reading straight away.
    ''' </summary>
    Private Sub ValueTextBox_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValueTextBox.EnabledChanged
        If Me.ValueTextBox.Enabled Then
            Me.ValueTextBox.Focus()
            Me.ValueTextBox.SelectAll()
        End If
    End Sub

#Region " Private Schnittstellen "
    ''' <summary>
    ''' With PanelIcon False an icon set earlier is left in place, not cleared.
    ''' </summary>
    Private Sub SetPanelInfo(ByVal PanelText As String, ByVal PanelIcon As Boolean)
        'Bei Bedarf ein Warnssymbol anzeigen
        If PanelIcon Then
            Me.StatusBarPanel.Icon = Parameter.Warnsymbol
        End If
        Me.StatusBarPanel.Text = PanelText
        Me.StatusBar.Show()
    End Sub
    ''' <summary>
    ''' The setter acts only on a change, so repeated Gestoert assignments raise VerbindungGestoert
    ''' once. The shared helpers receive this property ByRef; Visual Basic writes the copy back
    ''' after the call, so a failure inside a helper reaches this setter when the helper returns.
    ''' </summary>
    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Verbindungszustand = _Verbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            If Value <> _Verbindungszustand Then
                _Verbindungszustand = Value
                ' Polling runs only while the connection is OK.
                Me.ADwinTimer.Enabled = (_Verbindungszustand = Parameter.VerbindungsZustaende.OK)
                Select Case _Verbindungszustand
                    Case Parameter.VerbindungsZustaende.OK
                        Me.StatusBar.Hide()
                    Case Parameter.VerbindungsZustaende.Gestoert
                        MyClass.SetPanelInfo("Connection discontinued", True)
                        RaiseEvent VerbindungGestoert(Me, Nothing)
                        ' Changing the position raises BS.CurrentChanged, which leaves the form
                        ' open because S13 is not S17.
                        MyClass.SetState(Me.BS, Aout116CStep.States.S13_U_Verbindungsfehler)
                End Select
            End If
        End Set
    End Property
    Private _Verbindungszustand As Parameter.VerbindungsZustaende
#End Region

#Region "Statische Funktionen"
    ''' <summary>
    ''' Writes the state of the step now shown to the module. For every state except S17 the calling
    ''' thread first waits 2000 ms; S17 is written at once.
    ''' </summary>
    Private Shared Sub ButtonsToADwin(ByVal bs As System.Windows.Forms.BindingSource, ByVal modul As IBasismodulDaten, _
            ByRef verbindungszustand As Parameter.VerbindungsZustaende)
        If CType(bs.Current(), Aout116CStep).Aout116CStateMe <> Aout116CStep.States.S17_U_Exit Then
            System.Threading.Thread.Sleep(2000)
        End If
        SetStateOnAdwin(CType(bs.Current(), Aout116CStep).Aout116CStateMe, modul, verbindungszustand)
    End Sub

    ''' <summary>
    ''' Each step is added at the list position equal to its state value. The click handlers and
    ''' both Calculate functions index BS by state, so this order must be kept. After the adds,
    ''' BS.Current is the first step, S0, and that state is written to ADwin.
    ''' </summary>
    Private Shared Sub InitSteps(ByVal bs As System.Windows.Forms.BindingSource, ByVal modul As IBasismodulDaten, _
            ByRef verbindungszustand As Parameter.VerbindungsZustaende)
        Dim Beschreibung As String
        Beschreibung = "This wizard will enable you to calibrate the analog output. " & _
                "You will measure different voltages that you have to enter." & vbCrLf & vbCrLf & _
                "To accomplish best results, do not remove the module from the system, but calibrate " & _
                "it implemented in your final test application." & vbCrLf & vbCrLf & _
                "Connect a suitable voltmeter with high input impedance as close as possible " & _
                "to the signal input, which is connected to the analog output. The impedance of the " & _
                "signal input must be 50 Ohm."
        ' Exit leads straight to S17; Start Calibration leads to S1.
        bs.Add(New Aout116CStep(Aout116CStep.States.S0_U_Start, _
                "Calibration Instructions", Beschreibung, False, _
                 False, True, "&Exit", Aout116CStep.States.S17_U_Exit, _
                 "&Start Calibration", True, Aout116CStep.States.S1_A_Offset_und_Gain_init_VPL_40959_ausgeben, Nothing, Nothing))

        bs.Add(New Aout116CStep(Aout116CStep.States.S1_A_Offset_und_Gain_init_VPL_40959_ausgeben, _
                "Step 1 - Positive Gain Low", "Setting ADwin AOUT Output to 0,5V.", False, _
                True, False, "&Cancel", Aout116CStep.States.S14_A_Abbruch, "&Next", False, Aout116CStep.States.S2_U_VPL_messen, Nothing, Nothing))

        ' The two trailing numbers on measuring steps are the bounds that ValueValid checks the
        ' entered voltage against.
        bs.Add(New Aout116CStep(Aout116CStep.States.S2_U_VPL_messen, "Step 1 - Positive Gain Low", _
                 "Now meassure the voltage and enter the value in the field below." & vbCrLf & _
                 "You should not measure a voltage above 0,75V. If so, " & _
                 "the terminating resistance may be wrong.", _
                True, True, True, "&Cancel", Aout116CStep.States.S14_A_Abbruch, "&Next", True, Aout116CStep.States.S3_A_VPH_57341_ausgeben, _
                Nothing, Nothing, 0.75, 0))

        bs.Add(New Aout116CStep(Aout116CStep.States.S3_A_VPH_57341_ausgeben, "Step 2 - Positive Gain High", _
                    "Setting ADwin AOUT Output to 1,5V.", False, True, False, "&Cancel", Aout116CStep.States.S14_A_Abbruch, "&Next", False, Aout116CStep.States.S4_U_VPH_messen, Nothing, Nothing))

        bs.Add(New Aout116CStep(Aout116CStep.States.S4_U_VPH_messen, "Step 2 - Positive Gain High", _
                "Now meassure the voltage and enter the value in the field below.", _
                True, True, True, "&Cancel", Aout116CStep.States.S14_A_Abbruch, "&Next", True, Aout116CStep.States.S5_A_VNL_24573_ausgeben, _
                Nothing, Nothing, 2, 0))

        bs.Add(New Aout116CStep(Aout116CStep.States.S5_A_VNL_24573_ausgeben, "Step 3 - Negative Gain Low", _
                "Setting ADwin AOUT Output to -0,5V.", False, True, False, "&Cancel", _
                Aout116CStep.States.S14_A_Abbruch, "&Next", False, Aout116CStep.States.S6_U_VNL_messen, Nothing, Nothing))

        bs.Add(New Aout116CStep(Aout116CStep.States.S6_U_VNL_messen, "Step 3 - Negative Gain Low", _
                "Now meassure the voltage and enter the value in the field below.", True, True, True, _
                "&Cancel", Aout116CStep.States.S14_A_Abbruch, "&Next", True, Aout116CStep.States.S7_A_VNH_8191_ausgeben, _
                Nothing, Nothing, 0, -1))

        bs.Add(New Aout116CStep(Aout116CStep.States.S7_A_VNH_8191_ausgeben, "Step 4 - Negative Gain High", _
                "Setting ADwin AOUT Output to -1,5V.", False, True, False, "&Cancel", Aout116CStep.States.S14_A_Abbruch, _
                    "&Next", False, Aout116CStep.States.S8_U_VNH_messen_Gain_berechnen, Nothing, Nothing))

        ' This step carries CalculateGainAndSendItToADwin as a callback, which reads the readings
        ' stored in S2, S4, S6 and this step.
        bs.Add(New Aout116CStep(Aout116CStep.States.S8_U_VNH_messen_Gain_berechnen, "Step 4 - Negative Gain High", _
                "Now meassure the voltage and enter the value in the field below.", True, True, True, "&Cancel", _
                Aout116CStep.States.S14_A_Abbruch, "&Next", True, Aout116CStep.States.S9_A_Gain_einstellen_Offset_32768_ausgeben, _
                Nothing, AddressOf CalculateGainAndSendItToADwin, 0, -2))

        bs.Add(New Aout116CStep(Aout116CStep.States.S9_A_Gain_einstellen_Offset_32768_ausgeben, "Step 5 - Offset", _
                "Setting ADwin AOUT Output to 0V.", False, True, False, "&Cancel", Aout116CStep.States.S14_A_Abbruch, _
                    "&Next", False, Aout116CStep.States.S10_U_Offset_messen_und_berechnen, Nothing, Nothing))

        ' This step's callback computes the offset from the reading entered here.
        bs.Add(New Aout116CStep(Aout116CStep.States.S10_U_Offset_messen_und_berechnen, "Step 5 - Offset", _
                "Now meassure the voltage and enter the value in the field below.", True, True, True, "&Cancel", _
                Aout116CStep.States.S14_A_Abbruch, "&Next", True, Aout116CStep.States.S11_A_Offset_einstellen_und_EEPROM_schreiben, _
                Nothing, AddressOf CalculateOffsetAndSendItToADwin, 1, -1))

        bs.Add(New Aout116CStep(Aout116CStep.States.S11_A_Offset_einstellen_und_EEPROM_schreiben, _
                    "Step 6 - Set values", "Applying calibration values to ADwin.", False, _
                    False, False, "&Cancel", Aout116CStep.States.S14_A_Abbruch, "&Next", False, Aout116CStep.States.S12_U_Fertig, Nothing, Nothing))

        ' Calibrate again returns to S0 for a fresh run; Exit leads to S17.
        bs.Add(New Aout116CStep(Aout116CStep.States.S12_U_Fertig, _
                    "Finish", "You succsseded in calibrating the analog output.", False, _
                    False, True, "&Calibrate again", Aout116CStep.States.S0_U_Start, "&Exit", True, Aout116CStep.States.S17_U_Exit, Nothing, Nothing))

        ' Entered from the Verbindungszustand setter; both buttons lead to S17.
        bs.Add(New Aout116CStep(Aout116CStep.States.S13_U_Verbindungsfehler, "Error", "Connection discontinued.", False, _
                    False, False, "&Cancel", Aout116CStep.States.S17_U_Exit, "&Exit", True, Aout116CStep.States.S17_U_Exit, Nothing, Nothing))

        bs.Add(New Aout116CStep(Aout116CStep.States.S14_A_Abbruch, "Cancel", "Restoring calibration values.", False, False, False, _
                "&Cancel", Aout116CStep.States.S17_U_Exit, "&Exit", False, Aout116CStep.States.S17_U_Exit, Nothing, Nothing))

        bs.Add(New Aout116CStep(Aout116CStep.States.S15_U_Abgebrochen, _
                    "Cancel", "Calibration values have been restored.", False, _
                    False, True, "&Calibrate again", Aout116CStep.States.S0_U_Start, "&Exit", True, Aout116CStep.States.S17_U_Exit, Nothing, Nothing))

        bs.Add(New Aout116CStep(Aout116CStep.States.S16_U_Error, _
                    "Exit", "EEPROM error.", False, False, False, _
                    "&Cancel", Aout116CStep.States.S17_U_Exit, "&Exit", False, Aout116CStep.States.S17_U_Exit, Nothing, Nothing))

        ' Every exit route ends here, and reaching this step closes the form.
        bs.Add(New Aout116CStep(Aout116CStep.States.S17_U_Exit, "Exit", "Closing Calibration window.", _
                    False, False, False, "&Cancel", Aout116CStep.States.S17_U_Exit, "&Exit", False, Aout116CStep.States.S17_U_Exit, Nothing, Nothing))
        ' Announces S0 to the module; this does nothing unless the connection state is already OK.
        SetStateOnAdwin(CType(bs.Current, Aout116CStep).Aout116CStateMe, modul, verbindungszustand)
    End Sub

    ''' <summary>
    ''' Lets the higher state number win. If ADwin reports S3 while the dialog shows S2, BS moves to
    ''' S3; if ADwin reports S1 while the dialog shows S2, S2 is written back to ADwin. Equal states
    ''' need no action.
    ''' </summary>
    Private Shared Sub SyncState(ByVal bs As System.Windows.Forms.BindingSource, ByVal modul As IBasismodulDaten, _
            ByRef verbindungszustand As Parameter.VerbindungsZustaende)
        ' A read that fails or is skipped returns S13 here, so the dialog jumps to S13 whenever
        ' that is higher than its own state.
        Dim zustand_adwin As Aout116CStep.States = GetStateFromAdwin(modul, verbindungszustand)
        Dim zustand_dialog As Aout116CStep.States = GetState(bs)

        Select Case zustand_adwin
            Case Is > zustand_dialog
                SetState(bs, zustand_adwin)
            Case Is < zustand_dialog
                SetStateOnAdwin(zustand_dialog, modul, verbindungszustand)
            Case Else 'Is = zustand_dialog
                'Nichts zu tun
        End Select
    End Sub

    ''' <summary>
    ''' Reads the state of the step now shown; BS must already hold steps.
    ''' </summary>
    Private Shared Function GetState(ByVal bs As System.Windows.Forms.BindingSource) As Aout116CStep.States
        'Wenn im Datenbingingsource Aout116CStep-Datensätze abgelegt sind, dann
        Return CType(bs.Current, Aout116CStep).Aout116CStateMe
    End Function

    ''' <summary>
    ''' Reads one integer at Modulsteckplatz * Parameter.DSL + AOUT116.Zustand, so each slot owns
    ''' its own block of the array. The array starts out holding S13, which is what the caller
    ''' receives when the read does not replace it.
    ''' </summary>
    Private Shared Function GetStateFromAdwin(ByVal modul As IBasismodulDaten, ByRef verbindungszustand As Parameter.VerbindungsZustaende) As Aout116CStep.States
        Dim index As Integer
        Dim aryState() As Integer = {Aout116CStep.States.S13_U_Verbindungsfehler}
        With modul
            index = .Modulsteckplatz * Parameter.DSL + Parameter.AOUT116.Zustand
        End With

        GetDataFromADwin(index, aryState, modul.Adwin, verbindungszustand)
        Return aryState(0)
    End Function

    ''' <summary>
    ''' Returns False without touching the driver when the connection is not OK, and marks it
    ''' Gestoert on a driver exception. Otherwise fills values with values.Length consecutive
    ''' integers starting at index.
    ''' </summary>
    Private Shared Function GetDataFromADwin(ByVal index As Integer, ByRef values() As Integer, _
            ByVal adwin As ADwin.Driver.ADwinSystem, ByRef verbindungszustand As Parameter.VerbindungsZustaende) As Boolean
        If verbindungszustand <> Parameter.VerbindungsZustaende.OK Then Return False
        Try
            adwin.Datas(Parameter.Data.ModData).GetAsInteger(index, values.Length, values)
        Catch ex As ADwin.Driver.ADwinSystemException
            verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Searches linearly and moves BS to the first step with that state; if none matches, the
    ''' position stays as it was.
    ''' </summary>
    Private Shared Sub SetState(ByVal bs As System.Windows.Forms.BindingSource, ByVal state As Aout116CStep.States)
        'Wenn im Datenbingingsource Aout116CStep-Datensätze abgelegt sind, dann
        For Each wizardStep As Aout116CStep In bs.List
            If wizardStep.Aout116CStateMe = state Then
                bs.Position = bs.IndexOf(wizardStep)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses the same address as GetStateFromAdwin, so reads and writes of the state meet in one
    ''' entry.
    ''' </summary>
    Private Shared Sub SetStateOnAdwin(ByVal state As Aout116CStep.States, ByVal modul As IBasismodulDaten, _
            ByRef verbindungszustand As Parameter.VerbindungsZustaende)
        Dim index As Integer
        Dim aryState(0) As Integer
        With modul
            index = .Modulsteckplatz * Parameter.DSL + Parameter.AOUT116.Zustand
        End With
        aryState(0) = state
        SendDataToADwin(index, aryState, modul.Adwin, verbindungszustand)
    End Sub

    ''' <summary>
    ''' Writes values.Length consecutive integers starting at index, with the same connection checks
    ''' and exception handling as GetDataFromADwin.
    ''' </summary>
    Private Shared Function SendDataToADwin(ByVal index As Integer, ByVal values() As Integer, _
            ByVal adwin As ADwin.Driver.ADwinSystem, ByRef verbindungszustand As Parameter.VerbindungsZustaende) As Boolean
        If verbindungszustand <> Parameter.VerbindungsZustaende.OK Then Return False
        Try
            adwin.Datas(Parameter.Data.ModData).SetAsInteger(index, values.Length, values)
        Catch ex As ADwin.Driver.ADwinSystemException
            verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Double.TryParse uses the current culture, so the decimal separator follows the system
    ''' settings. The bounds are inclusive, so a reading equal to either bound passes.
    ''' </summary>
    Private Shared Function ValueValid(ByVal tb As TextBox, ByVal ep As ErrorProvider, ByVal bs As BindingSource) As Boolean
        Dim i As Double
        Dim Schritt As Aout116CStep = CType(bs.Current, Aout116CStep)

        If Not Double.TryParse(tb.Text, i) Then
            ep.SetError(tb, "Not a numeric value.")
            Return False
        End If

        If i < (Schritt.ValueMin) OrElse i > (Schritt.ValueMax) Then
            ep.SetError(tb, String.Format("Value is out of bounds. Must be beetween {0} and {1}.", Schritt.ValueMin, Schritt.ValueMax))
            Return False
        End If

        ' The Calculate functions later read this stored value from the step; nothing is stored
        ' when validation fails.
        Schritt.Value = i
        ep.SetError(tb, "")
        Return True
    End Function

    Private Shared Sub InitErrorProvider(ByVal control As System.Windows.Forms.Control, ByVal ep As System.Windows.Forms.ErrorProvider)
        ep.SetIconAlignment(control, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        ep.SetIconPadding(control, 3)
    End Sub

    ''' <summary>
    ''' The positive gain comes from VPH - VPL and the negative gain from VNL - VNH. For example,
    ''' readings of 0.5 and 1.5 give a delta of 1.0 and a gain of 61440. Both values go out in one
    ''' write: the positive gain at SollGainPlus and the negative gain in the entry after it. A
    ''' False result from either calculation or from the write makes the click handler stay on the
    ''' current step.
    ''' </summary>
    Private Shared Function CalculateGainAndSendItToADwin(ByVal bs As System.Windows.Forms.BindingSource, ByVal modul As IBasismodulDaten, _
            ByRef verbindungszustand As Parameter.VerbindungsZustaende) As Boolean
        ' The state value serves as the list index, which holds only because InitSteps adds the
        ' steps in state order.
        Dim VPL As Double = CType(bs.List(Aout116CStep.States.S2_U_VPL_messen), Aout116CStep).Value
        Dim VPH As Double = CType(bs.List(Aout116CStep.States.S4_U_VPH_messen), Aout116CStep).Value
        Dim VNL As Double = CType(bs.List(Aout116CStep.States.S6_U_VNL_messen), Aout116CStep).Value
        Dim VNH As Double = CType(bs.List(Aout116CStep.States.S8_U_VNH_messen_Gain_berechnen), Aout116CStep).Value
        Dim Gain_positiv As Integer
        Dim Gain_negativ As Integer

        If Not CalculateGain(VPH - VPL, Gain_positiv) Then Return False
        If Not CalculateGain(VNL - VNH, Gain_negativ) Then Return False
        Dim gain(1) As Integer
        gain(0) = Gain_positiv
        gain(1) = Gain_negativ
        Return SendDataToADwin(modul.Modulsteckplatz * Parameter.DSL + Parameter.AOUT116.SollGainPlus, gain, modul.Adwin, verbindungszustand)
    End Function

    ''' <summary>
    ''' A delta of zero shows a message and returns False with gain unchanged. Otherwise 61440 /
    ''' delta is rounded by Convert.ToInt32 to the nearest integer, with halves going to the even
    ''' one, and then clamped. For example, a delta of 0.005 gives 12,288,000, which is clamped to
    ''' 8,388,607. A negative delta gives a negative gain.
    ''' </summary>
    Private Shared Function CalculateGain(ByVal delta As Double, ByRef gain As Integer) As Boolean
        If delta = 0 Then
            MessageBox.Show("Couldn't determine gain." & vbCrLf & _
                    "Maybe the entered values were wrong." & vbCrLf & _
                    "Please start again.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        gain = Convert.ToInt32(61440.0R / delta)
        LimitInt32ToInt24(gain)
        Return True
    End Function

    Private Shared Function CalculateOffsetAndSendItToADwin(ByVal bs As System.Windows.Forms.BindingSource, _
            ByVal modul As IBasismodulDaten, ByRef verbindungszustand As Parameter.VerbindungsZustaende) As Boolean
        Dim VoltageMeassured As Double = CType(bs.List(Aout116CStep.States.S10_U_Offset_messen_und_berechnen), Aout116CStep).Value
        'Vorzeichenwechsel, weil wir den ADwin auf Offset kalibrieren wollen. Wir kalibrieren also auf "0" hin.
        Dim offset(0) As Integer
        ' A reading of 0.01 gives -0.01 * 15.6 * 1000 = -156, which is written as a single integer
        ' at SollOffset.
        offset(0) = Convert.ToInt32(-VoltageMeassured * 15.6 * 1000.0R)
        LimitInt32ToInt24(offset(0))
        Return SendDataToADwin(modul.Modulsteckplatz * Parameter.DSL + Parameter.AOUT116.SollOffset, offset, modul.Adwin, verbindungszustand)
    End Function

    ''' <summary>
    ''' Values outside -&amp;H800000 to &amp;H7FFFFF are clamped rather than rejected, so the write
    ''' still happens.
    ''' </summary>
    Private Shared Sub LimitInt32ToInt24(ByRef value As Integer)
        ' Nötig, da der ADwin nur 24Bit aufnehmen kann.
        If value > &H7FFFFF Then value = &H7FFFFF
        ' For example, -9,000,000 becomes -8,388,608 and 9,000,000 becomes 8,388,607, while values
        ' in range pass unchanged.
        If value < -&H800000 Then value = -&H800000
    End Sub
#End Region
End Class
