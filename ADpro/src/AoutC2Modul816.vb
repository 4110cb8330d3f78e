''' <summary>
''' Builds the step table of a wizard that calibrates one chosen channel of an analog output module,
''' and turns the channel choice and the entered voltages into values written to the ADwin device.
''' InitSteps adds one AoutC2Step per State value to a BindingSource, in enum order, so each state
''' number is also its list index. Three methods are attached as right-button post triggers: channel
''' selection, offset and gain. Each reads the Channel or Value of an earlier step by state index.
''' The offset and gain methods show an error box and write nothing when their result falls outside
''' a fixed digit window. All three write through AoutC2Adwin.SendDataToADwin.
''' </summary>
Friend NotInheritable Class AoutC2Modul816
    Inherits AoutC2Modulbase
    ''' <summary>
    ''' Accepted window for the converted offset, in digits. A result outside it is rejected, not
    ''' clamped.
    ''' </summary>
    Private Const OFFSET_MAX_DIGITS As Integer = 200
    Private Const OFFSET_MIN_DIGITS As Integer = -200

    ''' <summary>
    ''' Accepted window for the averaged gain, in digits. These are declared UInt32 but are compared
    ''' against an Integer result.
    ''' </summary>
    Private Const GAIN_MAX_DIGITS As UInt32 = 34768
    Private Const GAIN_MIN_DIGITS As UInt32 = 30768

    ''' <summary>
    ''' Nominal output voltages of the two gain steps. Each is divided by the matching measured
    ''' voltage, so for correct entries both ratios come out positive.
    ''' </summary>
    Private Const GAIN_POS_REFERENCE_VOLTAGE As Double = 9.375
    Private Const GAIN_NEG_REFERENCE_VOLTAGE As Double = -9.375

    ''' <summary>
    ''' Shown by both calculation methods when a result falls outside its window.
    ''' </summary>
    Private Const CALIBRATION_ERROR_MESSAGE As String = "The entered measurement values resulted in an invalid " + _
            "calibration value. Please check yor measurement setup and start the calibration process again. " + _
            "Please contact Support if the calibration process won't succeed."

    ''' <summary>
    ''' Fills bs with the whole step table and returns the exit state and the connection-lost state
    ''' through the ByRef integers. bs must be empty on entry, because the post triggers index steps
    ''' by State value.
    ''' </summary>
    Friend Shared Sub InitSteps(ByVal bs As System.Windows.Forms.BindingSource, _
                                ByRef guiExitState As Integer, _
                                ByRef guiVerbindungGestoertState As Integer, _
                                ByVal modul As IBasismodulDaten, _
                                ByRef verbindungszustand As Parameter.VerbindungsZustaende)

        Dim msg1 As String = "This wizard will enable you to calibrate the analog outputs. You will measure " + _
        "different voltages that you have to enter." + Environment.NewLine + _
        "To accomplish best results, do not remove the module from the system, but calibrate it " + _
        "implemented in your final test application." + Environment.NewLine + Environment.NewLine + _
        "Connect a suitable voltmeter with high input impedance as close as possible to the " + _
        "signal input, which is connected to the analog output. "

        ' The caller gets S14 as the exit state and S10 as the connection-lost state.
        guiExitState = State.S14_U_Exit
        guiVerbindungGestoertState = State.S10_U_Verbindungsfehler

        bs.Add(New AoutC2Step(State.S0_U_Start, _
                                "Calibration Instructions", _
                                msg1, _
                                False, False, True, "&Exit", State.S14_U_Exit, _
                                "&Start Calibration", True, State.S1_U_Select_Channel, Nothing, Nothing, False, False))

        ' Channel step. Both channel flags are set and the value field is hidden. The values 8 and
        ' 1 are stored as ValueMax and ValueMin. The post trigger sends this step's Channel, which
        ' defaults to 1.
        bs.Add(New AoutC2Step(State.S1_U_Select_Channel, _
                            "Step 1 - Channel", _
                            "Select output channel you want to calibrate.", _
                            False, False, True, "&Cancel", State.S14_U_Exit, _
                            "&Next", True, State.S2_A_Offset_und_Gain_init_32768_ausgeben, _
                            Nothing, AddressOf AoutC2Modul816.GetChannelAndSendToAdwin, 8, 1, True, True))

        ' Output step, like S4 and S6. The value field is visible but read-only, and both buttons
        ' are passed disabled. Cancel targets S11.
        bs.Add(New AoutC2Step(State.S2_A_Offset_und_Gain_init_32768_ausgeben, _
                                    "Step 2 - Offset", _
                                    "Setting ADwin AOUT Output to 0V." _
                                    , False, True, False, "&Cancel", State.S11_A_Abbruch _
                                    , "&Next", False, State.S3_U_Offset_messen_und_berechnen, Nothing, Nothing, False, False))

        ' Offset measurement. The stored bounds are -0.07 to 0.07 V, but the post trigger also
        ' checks the converted result against ±200 digits.
        bs.Add(New AoutC2Step(State.S3_U_Offset_messen_und_berechnen, _
                                    "Step 2 - Offset", _
                                    "Now meassure the voltage and enter the value in the field below.", _
                                    True, True, True, "&Cancel", State.S11_A_Abbruch _
                                    , "&Next", True, State.S4_A_Offset_einstellen_GainP_63488_augeben, Nothing, AddressOf AoutC2Modul816.CalculateOffsetAndSendItToADwin, 0.07, -0.07, False, False))

        bs.Add(New AoutC2Step(State.S4_A_Offset_einstellen_GainP_63488_augeben, _
                                     "Step 3 - Gain", _
                                     "Setting ADwin AOUT Output to 9,375V." _
                                     , False, True, False, "&Cancel", State.S11_A_Abbruch _
                                     , "&Next", False, State.S5_U_GainP_messen_und_berechnen, Nothing, Nothing, False, False))

        ' Positive gain measurement, with bounds 8 to 11. It has no trigger of its own;
        ' CalculateGainAndSendItToADwin reads its Value later.
        bs.Add(New AoutC2Step(State.S5_U_GainP_messen_und_berechnen, _
                                    "Step 3 - Gain", _
                                    "Now meassure the voltage and enter the value in the field below.", _
                                    True, True, True, "&Cancel", State.S11_A_Abbruch _
                                    , "&Next", True, State.S6_A_GainN_2048_ausgeben, Nothing, Nothing, 11, 8, False, False))

        bs.Add(New AoutC2Step(State.S6_A_GainN_2048_ausgeben, _
                                     "Step 3 - Gain", _
                                     "Setting ADwin AOUT Output to -9,375V." _
                                     , False, True, False, "&Cancel", State.S11_A_Abbruch _
                                     , "&Next", False, State.S7_U_GainN_messen_und_berechnen_Gain_berechnen, Nothing, Nothing, False, False))

        ' Negative gain measurement, stored as max -8 and min -11. Its post trigger computes the
        ' gain from this step and S5 together.
        bs.Add(New AoutC2Step(State.S7_U_GainN_messen_und_berechnen_Gain_berechnen, _
                                    "Step 3 - Gain", _
                                    "Now meassure the voltage and enter the value in the field below.", _
                                    True, True, True, "&Cancel", State.S11_A_Abbruch _
                                    , "&Next", True, State.S8_A_Gain_einstellen_und_EEPROM_schreiben, Nothing, AddressOf AoutC2Modul816.CalculateGainAndSendItToADwin, -8, -11, False, False))

        ' Both buttons and the value field are passed disabled. The right target is S9.
        bs.Add(New AoutC2Step(State.S8_A_Gain_einstellen_und_EEPROM_schreiben, _
                                    "Step 3 - Gain", _
                                    "Applying calibration values to ADwin.", _
                                    False, False, False, "&Cancel", State.S11_A_Abbruch _
                                    , "&Next", False, State.S9_U_Fertig, Nothing, Nothing, False, False))


        ' Finish step. The left button targets S0 so the table can be run again, and the right
        ' button targets exit.
        bs.Add(New AoutC2Step(State.S9_U_Fertig, _
                                  "Finish", _
                                  "You succsseded in calibrating the analog output.", _
                                  False, False, True, "&Calibrate again", State.S0_U_Start, "&Exit", True, State.S14_U_Exit, Nothing, Nothing, False, False))

        ' Connection-lost state. Both buttons target S14.
        bs.Add(New AoutC2Step(State.S10_U_Verbindungsfehler, _
                                      "Error", _
                                      "Connection discontinued.", _
                                      False, False, False, "&Cancel", State.S14_U_Exit, _
                                      "&Exit", True, State.S14_U_Exit, Nothing, Nothing, False, False))

        ' Every Cancel button from S2 to S8 targets this state. Its right button is passed
        ' disabled.
        bs.Add(New AoutC2Step(State.S11_A_Abbruch, _
                                   "Cancel", _
                                   "Restoring calibration values.", _
                                   False, False, False, "&Cancel", State.S14_U_Exit, _
                                   "&Exit", False, State.S14_U_Exit, Nothing, Nothing, False, False))

        bs.Add(New AoutC2Step(State.S12_U_Abgebrochen, _
                                         "Cancel", _
                                         "Calibration values have been restored.", _
                                         False, False, True, "&Calibrate again", State.S0_U_Start, _
                                         "&Exit", True, State.S14_U_Exit, Nothing, Nothing, False, False))

        bs.Add(New AoutC2Step(State.S13_U_Error, _
                               "Exit", _
                               "EEPROM error.", _
                               False, False, False, "&Cancel", State.S14_U_Exit, _
                               "&Exit", False, State.S14_U_Exit, Nothing, Nothing, False, False))

        bs.Add(New AoutC2Step(State.S14_U_Exit, _
                        "Exit", _
                        "Closing Calibration window.", _
                        False, False, False, "&Cancel", State.S14_U_Exit, _
                        "&Exit", False, State.S14_U_Exit, Nothing, Nothing, False, False))
    End Sub


    ''' <summary>
    ''' Wraps the channel chosen at S1 in a one-element array and writes it at the AOUTC2.Channel
    ''' index of the module's slot. The channel's range is not checked here.
    ''' </summary>
    Private Shared Function GetChannelAndSendToAdwin(ByVal bs As System.Windows.Forms.BindingSource, _
                                     ByVal modul As IBasismodulDaten, _
                                     ByRef verbindungszustand As Parameter.VerbindungsZustaende) As Boolean

        Dim values() As Integer = New Integer() {CType(bs.List(State.S1_U_Select_Channel), _
                                               AoutC2Step).Channel}

        Return AoutC2Adwin.SendDataToADwin(modul.Modulsteckplatz * _
            Parameter.DSL + Parameter.AOUTC2.Channel, values, modul.Adwin, verbindungszustand)
    End Function

    ''' <summary>
    ''' Computes one gain per polarity and averages the two. If the average is outside 30768 to
    ''' 34768, it shows an error box and returns False. Otherwise it writes one entry at the
    ''' C2SollGain index.
    ''' </summary>
    Private Shared Function CalculateGainAndSendItToADwin(ByVal bs As System.Windows.Forms.BindingSource, _
                                     ByVal modul As IBasismodulDaten, _
                                     ByRef verbindungszustand As Parameter.VerbindungsZustaende) As Boolean
        Dim measuredVoltagePos As Double = CType(bs.List(State.S5_U_GainP_messen_und_berechnen), AoutC2Step).Value
        Dim measuredVoltageNeg As Double = CType(bs.List(State.S7_U_GainN_messen_und_berechnen_Gain_berechnen), AoutC2Step).Value

        ' Example: measuring 9.4 V gives 9.375 / 9.4 * 32768 ≈ 32680.9, and measuring -9.35 V
        ' gives about 32855.6.
        Dim gainPos As Double = AoutC2Modul816.CalculateGainHelper(GAIN_POS_REFERENCE_VOLTAGE, measuredVoltagePos)
        Dim gainNeg As Double = AoutC2Modul816.CalculateGainHelper(GAIN_NEG_REFERENCE_VOLTAGE, measuredVoltageNeg)

        ' Continuing the example: (32680.9 + 32855.6) / 2 ≈ 32768.2, which rounds to 32768 and
        ' lies inside the window.
        Dim tempValues() As Integer = New Integer() {Convert.ToInt32((gainPos + gainNeg) / 2)}

        ' A zero entry makes its helper return 0, which roughly halves the average and makes it
        ' fail this check.
        If tempValues(0) < GAIN_MIN_DIGITS OrElse tempValues(0) > GAIN_MAX_DIGITS Then
            MessageBox.Show(CALIBRATION_ERROR_MESSAGE, "Calibration", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Return AoutC2Adwin.SendDataToADwin(modul.Modulsteckplatz * _
                   Parameter.DSL + Parameter.AOUT816.C2SollGain, tempValues, modul.Adwin, verbindungszustand)
    End Function

    ''' <summary>
    ''' Scales the ratio of reference to measured voltage by 32768, so an exact match gives 32768. A
    ''' zero measurement returns 0 instead of dividing.
    ''' </summary>
    Private Shared Function CalculateGainHelper(ByVal referenceVoltage As Double, ByVal measuredVoltage As Double) As Double
        If measuredVoltage = 0 Then
            Return 0
        End If

        Return referenceVoltage / measuredVoltage * 32768
    End Function

    ''' <summary>
    ''' Converts the voltage measured at 0 V output into offset digits with the sign inverted. For
    ''' example, 0.01 V gives -32.768, which rounds to -33. The result is written as one entry at
    ''' C2SollOffset.
    ''' </summary>
    Private Shared Function CalculateOffsetAndSendItToADwin(ByVal bs As System.Windows.Forms.BindingSource, _
                                    ByVal modul As IBasismodulDaten, _
                                    ByRef verbindungszustand As Parameter.VerbindungsZustaende) As Boolean
        Dim measuredVoltage As Double = CType(bs.List(State.S3_U_Offset_messen_und_berechnen), AoutC2Step).Value

        Dim tempValues() As Integer = New Integer() {Convert.ToInt32(-measuredVoltage / 20 * 65536)}

        ' Only measurements up to about 0.061 V in magnitude pass this check. An entry of 0.07 V,
        ' although within the step's stored bounds, gives -229 and is rejected.
        If tempValues(0) < OFFSET_MIN_DIGITS OrElse tempValues(0) > OFFSET_MAX_DIGITS Then
            MessageBox.Show(CALIBRATION_ERROR_MESSAGE, "Calibration", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Return AoutC2Adwin.SendDataToADwin(modul.Modulsteckplatz * _
                Parameter.DSL + Parameter.AOUT816.C2SollOffset, tempValues, modul.Adwin, verbindungszustand)
    End Function

    ''' <summary>
    ''' State numbers double as list indexes in bs. These members must stay in the same order as the
    ''' bs.Add calls in InitSteps.
    ''' </summary>
    Public Enum State
        S0_U_Start = 0
        S1_U_Select_Channel
        S2_A_Offset_und_Gain_init_32768_ausgeben
        S3_U_Offset_messen_und_berechnen
        S4_A_Offset_einstellen_GainP_63488_augeben
        S5_U_GainP_messen_und_berechnen
        S6_A_GainN_2048_ausgeben
        S7_U_GainN_messen_und_berechnen_Gain_berechnen
        S8_A_Gain_einstellen_und_EEPROM_schreiben

        S9_U_Fertig
        S10_U_Verbindungsfehler
        S11_A_Abbruch
        S12_U_Abgebrochen
        S13_U_Error
        S14_U_Exit
    End Enum
End Class
