''' <summary>
''' Builds the step table of a wizard that calibrates the analog output of a module, and turns the
''' voltages the user enters into gain and offset values written to the ADwin device. InitSteps adds
''' one AoutC2Step per State value to a BindingSource, in enum order, so each state's number is also
''' its list index. The two calculation methods are attached as right-button post triggers on the
''' last gain step and the offset step. They read the Value of earlier steps by state index and pass
''' their results to AoutC2Adwin.SendDataToADwin, which also updates the connection state the caller
''' passes in.
''' </summary>
Friend NotInheritable Class AoutC2Modul116
    Inherits AoutC2Modulbase

    ''' <summary>
    ''' Fills bs with the whole step table and returns the exit state and the connection-lost state
    ''' through the two ByRef integers. bs must be empty on entry, because the calculation methods
    ''' look steps up by a list index equal to their State value.
    ''' </summary>
    Friend Shared Sub InitSteps(ByVal bs As System.Windows.Forms.BindingSource, ByRef guiExitState As Integer _
                                , ByRef guiVerbindungGestoertState As Integer _
                                , ByVal modul As IBasismodulDaten, ByRef verbindungszustand As Parameter.VerbindungsZustaende)

        Dim msg1 As String = "This wizard will enable you to calibrate the analog output. You will measure " + _
                            "different voltages that you have to enter." + Environment.NewLine + Environment.NewLine + _
                            "To accomplish best results, do not remove the module from the system, but calibrate it " + _
                            "implemented in your final test application." + Environment.NewLine + Environment.NewLine + _
                            "Connect a suitable voltmeter with high input impedance as close as possible to the " + _
                            "signal input, which is connected to the analog output. The impedance of the signal " + _
                            "input must be 50 Ohm."
        ' The caller gets these as plain Integer state numbers. They must name steps that are
        ' added below: S17 for exit and S13 for a lost connection.
        guiExitState = State.S17_U_Exit
        guiVerbindungGestoertState = State.S13_U_Verbindungsfehler

        ' Start step. The left button targets exit and the right button starts at S1. The
        ' 15-argument constructor is used here, so ValueMax and ValueMin keep the full Double
        ' range.
        bs.Add(New AoutC2Step(State.S0_U_Start, _
                              "Calibration Instructions", _
                              msg1, _
                              False, False, True, "&Exit", State.S17_U_Exit, _
                              "&Start Calibration", True, State.S1_A_Offset_und_Gain_init_VPL_40959_ausgeben, _
                                Nothing, Nothing, False, False))

        ' Output step, like S3, S5, S7 and S9. The value field is visible but not editable, and
        ' both buttons are passed disabled. It records S14 as the Cancel target and the following
        ' measuring state as the Next target.
        bs.Add(New AoutC2Step(State.S1_A_Offset_und_Gain_init_VPL_40959_ausgeben, _
                              "Step 1 - Positive Gain Low", _
                              "Setting ADwin AOUT Output to 0,5V." _
                              , False, True, False, "&Cancel", State.S14_A_Abbruch _
                              , "&Next", False, State.S2_U_VPL_messen, Nothing, Nothing, False, False))

        ' Measuring step. The 17-argument constructor stores 0.75 as ValueMax and 0 as ValueMin,
        ' matching the warning text. The Value entered here is read back later as VPL.
        bs.Add(New AoutC2Step(State.S2_U_VPL_messen, _
                              "Step 1 - Positive Gain Low", _
                              "Now meassure the voltage and enter the value in the field below." + _
                              Environment.NewLine + _
                              "You should not measure a voltage above 0,75V. If so, the terminating resistance " + _
                              "may be wrong.", _
                              True, True, True, "&Cancel", State.S14_A_Abbruch _
                              , "&Next", True, State.S3_A_VPH_57341_ausgeben, Nothing, Nothing, 0.75, 0, False, False))

        bs.Add(New AoutC2Step(State.S3_A_VPH_57341_ausgeben, _
                              "Step 2 - Positive Gain High", _
                              "Setting ADwin AOUT Output to 1,5V." _
                              , False, True, False, "&Cancel", State.S14_A_Abbruch _
                              , "&Next", False, State.S4_U_VPH_messen, Nothing, Nothing, False, False))

        ' Bounds are stored as a maximum of 2 and a minimum of 0. This Value is read back later as
        ' VPH.
        bs.Add(New AoutC2Step(State.S4_U_VPH_messen, _
                              "Step 2 - Positive Gain High", _
                              "Now meassure the voltage and enter the value in the field below.", _
                              True, True, True, "&Cancel", State.S14_A_Abbruch _
                              , "&Next", True, State.S5_A_VNL_24573_ausgeben, Nothing, Nothing, 2, 0, False, False))

        bs.Add(New AoutC2Step(State.S5_A_VNL_24573_ausgeben, _
                              "Step 3 - Negative Gain Low", _
                              "Setting ADwin AOUT Output to -0,5V." _
                              , False, True, False, "&Cancel", State.S14_A_Abbruch _
                              , "&Next", False, State.S6_U_VNL_messen, Nothing, Nothing, False, False))

        ' The constructor takes the maximum first, so the negative range is stored as max 0 and
        ' min -1. This Value becomes VNL.
        bs.Add(New AoutC2Step(State.S6_U_VNL_messen, _
                              "Step 3 - Negative Gain Low", _
                               "Now meassure the voltage and enter the value in the field below.", _
                               True, True, True, "&Cancel", State.S14_A_Abbruch _
                              , "&Next", True, State.S7_A_VNH_8191_ausgeben, Nothing, Nothing, 0, -1, False, False))

        bs.Add(New AoutC2Step(State.S7_A_VNH_8191_ausgeben, _
                              "Step 4 - Negative Gain High", _
                              "Setting ADwin AOUT Output to -1,5V." _
                              , False, True, False, "&Cancel", State.S14_A_Abbruch _
                              , "&Next", False, State.S8_U_VNH_messen_Gain_berechnen, Nothing, Nothing, False, False))

        ' Last gain measurement, with bounds -2 to 0. CalculateGainAndSendItToADwin is attached
        ' here as the right post trigger, so the gain is computed only once all four voltages have
        ' been entered.
        bs.Add(New AoutC2Step(State.S8_U_VNH_messen_Gain_berechnen, _
                              "Step 4 - Negative Gain High", _
                              "Now meassure the voltage and enter the value in the field below.", _
                              True, True, True, "&Cancel", State.S14_A_Abbruch _
                              , "&Next", True, State.S9_A_Gain_einstellen_Offset_32768_ausgeben, Nothing, AddressOf AoutC2Modul116.CalculateGainAndSendItToADwin, 0, -2, False, False))

        bs.Add(New AoutC2Step(State.S9_A_Gain_einstellen_Offset_32768_ausgeben, _
                              "Step 5 - Offset", _
                              "Setting ADwin AOUT Output to 0V." _
                              , False, True, False, "&Cancel", State.S14_A_Abbruch _
                              , "&Next", False, State.S10_U_Offset_messen_und_berechnen, Nothing, Nothing, False, False))

        ' Offset measurement, with bounds -1 to 1. Its right post trigger computes the offset from
        ' this step's own Value and sends it.
        bs.Add(New AoutC2Step(State.S10_U_Offset_messen_und_berechnen, _
                              "Step 5 - Offset", _
                              "Now meassure the voltage and enter the value in the field below.", _
                              True, True, True, "&Cancel", State.S14_A_Abbruch _
                              , "&Next", True, State.S11_A_Offset_einstellen_und_EEPROM_schreiben, Nothing, AddressOf AoutC2Modul116.CalculateOffsetAndSendItToADwin, 1, -1, False, False))

        ' Both buttons and the value field are passed disabled. The right target is S12.
        bs.Add(New AoutC2Step(State.S11_A_Offset_einstellen_und_EEPROM_schreiben, _
                              "Step 6 - Set values", _
                              "Applying calibration values to ADwin.", _
                              False, False, False, "&Cancel", State.S14_A_Abbruch _
                              , "&Next", False, State.S12_U_Fertig, Nothing, Nothing, False, False))

        ' Finish step. The left button targets S0 so the same table can be run again, and the
        ' right button targets exit.
        bs.Add(New AoutC2Step(State.S12_U_Fertig, _
                              "Finish", _
                              "You succsseded in calibrating the analog output.", _
                              False, False, True, "&Calibrate again", State.S0_U_Start, "&Exit", True, State.S17_U_Exit, Nothing, Nothing, False, False))

        ' Connection-lost state, the one returned through guiVerbindungGestoertState. Both buttons
        ' target S17.
        bs.Add(New AoutC2Step(State.S13_U_Verbindungsfehler, _
                              "Error", _
                              "Connection discontinued.", _
                              False, False, False, "&Cancel", State.S17_U_Exit, _
                              "&Exit", True, State.S17_U_Exit, Nothing, Nothing, False, False))

        ' Every Cancel button from S1 to S11 targets this state. Its own right button is passed
        ' disabled.
        bs.Add(New AoutC2Step(State.S14_A_Abbruch, _
                              "Cancel", _
                              "Restoring calibration values.", _
                              False, False, False, "&Cancel", State.S17_U_Exit _
                              , "&Exit", False, State.S17_U_Exit, Nothing, Nothing, False, False))

        bs.Add(New AoutC2Step(State.S15_U_Abgebrochen, _
                              "Cancel", _
                              "Calibration values have been restored.", _
                              False, False, True, "&Calibrate again", State.S0_U_Start _
                              , "&Exit", True, State.S17_U_Exit, Nothing, Nothing, False, False))

        bs.Add(New AoutC2Step(State.S16_U_Error, _
                             "Exit", _
                             "EEPROM error.", _
                             False, False, False, "&Cancel", State.S17_U_Exit _
                             , "&Exit", False, State.S17_U_Exit, Nothing, Nothing, False, False))

        bs.Add(New AoutC2Step(State.S17_U_Exit, _
                             "Exit", _
                             "Closing Calibration window.", _
                             False, False, False, "&Cancel", State.S17_U_Exit _
                             , "&Exit", False, State.S17_U_Exit, Nothing, Nothing, False, False))
    End Sub

    ''' <summary>
    ''' Reads the four gain-step voltages and turns the positive pair and the negative pair each
    ''' into a gain. Both gains are written with one device call. Returns False without writing if
    ''' either voltage difference is zero, and also returns False if the write fails.
    ''' </summary>
    Private Shared Function CalculateGainAndSendItToADwin(ByVal bs As System.Windows.Forms.BindingSource, _
                                    ByVal modul As IBasismodulDaten, _
                                     ByRef verbindungszustand As Parameter.VerbindungsZustaende) As Boolean
        ' Indexing by State value only works while bs.List holds the steps in enum order.
        Dim voltageVPL As Double = CType(bs.List(State.S2_U_VPL_messen), AoutC2Step).Value
        Dim voltageVPH As Double = CType(bs.List(State.S4_U_VPH_messen), AoutC2Step).Value

        Dim voltageVNL As Double = CType(bs.List(State.S6_U_VNL_messen), AoutC2Step).Value
        Dim voltageVNH As Double = CType(bs.List(State.S8_U_VNH_messen_Gain_berechnen), AoutC2Step).Value


        Dim gainp As Integer, gainn As Integer

        ' The positive span is VPH - VPL. For example, entering 0.5 and 1.5 gives delta 1.0, so
        ' gainp = 61440.
        If CalculateGain(voltageVPH - voltageVPL, gainp) = False Then
            Return False
        End If

        ' The span is taken as VNL - VNH so that it is positive for the expected entries: -0.5 -
        ' (-1.5) = 1.0, giving gainn = 61440. If the first gain fails, this one is never computed.
        If CalculateGain(voltageVNL - voltageVNH, gainn) = False Then
            Return False
        End If

        ' Order matters here. SendDataToADwin writes consecutive entries, so gainp lands at the
        ' SollGainPlus index and gainn at the index after it.
        Dim tempValues() As Integer = New Integer() {(gainp), gainn}

        ' The target index is the module slot times Parameter.DSL plus SollGainPlus. A device
        ' error sets verbindungszustand to Gestoert and makes this return False.
        Return AoutC2Adwin.SendDataToADwin(modul.Modulsteckplatz * _
             Parameter.DSL + Parameter.AOUT116.SollGainPlus, tempValues, modul.Adwin, verbindungszustand)
    End Function

    ''' <summary>
    ''' Divides 61440 by delta, rounds the result and clamps it to the signed 24-bit range. It shows
    ''' an error box and returns False only when delta is exactly zero. A negative delta is accepted
    ''' and yields a negative gain.
    ''' </summary>
    Private Shared Function CalculateGain(ByVal delta As Double, ByRef gain As Integer) As Boolean

        If delta = 0 Then
            MessageBox.Show("Couldn't determine gain." + Environment.NewLine + _
                            "Maybe the entered values were wrong." + Environment.NewLine + _
                            "Please start again.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' Convert.ToInt32 rounds halves to the nearest even integer. If delta is small enough that
        ' the quotient leaves the Int32 range, it throws OverflowException before the clamp is
        ' reached.
        gain = Convert.ToInt32(61440 / delta)
        ' Example: delta 0.005 gives 12288000, which is stored as 8388607.
        AoutC2Modulbase.LimitInt32ToInt24(gain)

        Return True
    End Function


    ''' <summary>
    ''' Converts the voltage measured at S10 into a signed offset value and writes it as one entry
    ''' at the SollOffset index. There is no zero check, because a zero measurement simply gives 0.
    ''' </summary>
    Private Shared Function CalculateOffsetAndSendItToADwin(ByVal bs As System.Windows.Forms.BindingSource, _
                                ByVal modul As IBasismodulDaten, _
                                ByRef verbindungszustand As Parameter.VerbindungsZustaende) As Boolean
        Dim measuredOffset As Double = CType(bs.List(State.S10_U_Offset_messen_und_berechnen), AoutC2Step).Value

        ' The sign is inverted, so the value opposes the measured error. For example, 0.01 V gives
        ' -156 and -0.02 V gives 312.
        Dim tempValues() As Integer = New Integer() {Convert.ToInt32(-measuredOffset * 15.6 * 1000)}

        ' The result is clamped to the signed 24-bit range before sending, the same as the gains.
        AoutC2Modulbase.LimitInt32ToInt24(tempValues(0))

        Return AoutC2Adwin.SendDataToADwin(modul.Modulsteckplatz * _
                Parameter.DSL + Parameter.AOUT116.SollOffset, tempValues, modul.Adwin, verbindungszustand)
    End Function

    ''' <summary>
    ''' State numbers double as list indexes in bs. If members are reordered or inserted without
    ''' matching the order of the bs.Add calls, the calculation methods read the wrong steps.
    ''' </summary>
    Public Enum State
        S0_U_Start = 0
        S1_A_Offset_und_Gain_init_VPL_40959_ausgeben
        S2_U_VPL_messen
        S3_A_VPH_57341_ausgeben
        S4_U_VPH_messen
        S5_A_VNL_24573_ausgeben
        S6_U_VNL_messen
        S7_A_VNH_8191_ausgeben
        S8_U_VNH_messen_Gain_berechnen
        S9_A_Gain_einstellen_Offset_32768_ausgeben
        S10_U_Offset_messen_und_berechnen
        S11_A_Offset_einstellen_und_EEPROM_schreiben
        S12_U_Fertig
        S13_U_Verbindungsfehler
        S14_A_Abbruch
        S15_U_Abgebrochen
        S16_U_Error
        S17_U_Exit
    End Enum

End Class
