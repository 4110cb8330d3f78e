Imports ADpro
Imports System.ComponentModel.Design
Imports System.IO

''' <summary>
''' The analog, calibration and thermo windows as the tiles open them, on the sample racks
''' (device 1: Pro I, device 2: PRO II); the calibration warning and the MelvaDex stop prompt are
''' answered Yes.
''' </summary>
Public Class AnalogTests

    ''' <summary>A pot as the device's pot task reads it: Data 8 = {address, type, 1, pot}, Par 1 = 5, Data 10.</summary>
    Private Shared Function Poti(ByVal Geraet As Integer, ByVal Adresse As Integer, ByVal Typ As Integer, ByVal Nummer As Integer) As Integer
        ' The order of steps matters: the request goes into Data 8 first, then Par 1 = 5 starts
        ' the device's pot task, and only after that is Data 10 read back for the answer.
        Dim Adwin As New ADwin.Driver.ADwinSystem(Geraet)
        ' The third element is always 1. The other three come from the arguments in the order
        ' address, type, pot number.
        Adwin.Datas(8).SetAsInteger({Adresse, Typ, 1, Nummer})
        Adwin.Pars(1).Value = 5
        ' GetAsInteger(1, 1) reads one value starting at index 1, and (0) takes that single value
        ' out of the returned array.
        Return Adwin.Datas(10).GetAsInteger(1, 1)(0)
    End Function

    ''' <summary>Types a value into a box and presses Enter, as the user does: key down, then the key's character.</summary>
    Private Shared Sub Eingeben(ByVal Feld As Control, ByVal Wert As String)
        ' The text is set before any key event is raised, so the Enter handlers already see the
        ' new value when they read the box.
        Feld.Text = Wert
        ' A test cannot raise key events through public members, so the protected On... methods of
        ' Control are called by reflection. Each call runs the control's overrides and handlers
        ' just as a real keystroke would.
        Dim Taste = Sub(Name As String, Args As EventArgs) GetType(Control).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Feld, {Args})
        ' These are the three steps in the order Windows delivers a key: preview, key down, and
        ' then the key press with ChrW(13), the carriage return that Enter produces. A handler
        ' that listens to only one of these steps still fires.
        Taste("OnPreviewKeyDown", New PreviewKeyDownEventArgs(Keys.Enter))
        Taste("OnKeyDown", New KeyEventArgs(Keys.Enter))
        Taste("OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>Whether the control lies wholly inside the window's client area.</summary>
    Private Shared Function Innen(ByVal w As Form, ByVal c As Control) As Boolean
        ' The control's client rectangle is mapped to screen coordinates and then into the
        ' window's client coordinates. Rectangle.Contains is true only for a rectangle wholly
        ' inside, so a control cut off at an edge, or pushed out of the window, fails.
        Return w.ClientRectangle.Contains(w.RectangleToClient(c.RectangleToScreen(c.ClientRectangle)))
    End Function

    <Fact>
    Public Sub AinZeigtEingaengeLiveMitBereichUndGain()
        Using h = Rack.Von(1)
            ' Tile 6's menu entry opens the window, which is then found among the rack window's
            ' owned forms.
            h.Menue(6, "Show Inputs...")
            Dim w As Ain = h.OwnedForms.OfType(Of Ain)().Single()
            Dim Kanaele As List(Of AinKanal) = w.Controls.OfType(Of AinKanal)().ToList()
            ' There is one AinKanal per input, eight on this module.
            Assert.Equal(8, Kanaele.Count)
            ' Data 5 from slot 7 * 128 + 81 on: 32768 ... 65535 (stubs/ADwinSystem.txt)
            Assert.True(Rack.Warten(Function() Kanaele(7).Digits = 65535))
            ' By the time channel 7 has caught up with the stub's ramp, channel 0 holds the ramp's
            ' first value.
            Assert.Equal(32768.0, Kanaele(0).Digits)
            ' The bar control carries the raw 16-bit value, not the 12-bit digits.
            Assert.Equal(65535, Kanaele(7).balWert.Wert)
            ' The 12-bit digits are drawn, not set as text: 65535 draws as 65520 does (4095, no 4096).
            Dim Gezeichnet = Function(d As Double)
                                 Kanaele(7).Digits = d
                                 Dim Bild As New Bitmap(Kanaele(7).labDigits.Width, Kanaele(7).labDigits.Height)
                                 GetType(Control).GetMethod("OnPaint", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Kanaele(7).labDigits, {New PaintEventArgs(Graphics.FromImage(Bild), New Rectangle(Point.Empty, Bild.Size))})
                                 ' Pixel i is read at x = i Mod width and y = i \ width, so the
                                 ' pixels are walked row by row.
                                 Return String.Concat(From i In Enumerable.Range(0, Bild.Width * Bild.Height) Select Bild.GetPixel(i Mod Bild.Width, i \ Bild.Width).ToArgb())
                             End Function
            ' 65535 \ 16 = 4095 and 65520 \ 16 = 4095, so both values fall on the same 12-bit
            ' digit and must give identical pixels.
            Assert.Equal(Gezeichnet(65520), Gezeichnet(65535))
            w.mitBipolar5V.PerformClick()
            Assert.Equal("+5V", Kanaele(0).labOg.Text)
            ' Each tile has a 128-slot block in Data 5, here tile 6's block. The second channel's
            ' gain goes to +32 + 2 and holds the selected combobox index, 3.
            Kanaele(1).cbxPgaGain.SelectedIndex = 3
            Assert.Equal(3, Rack.D5(1, 6 * 128 + 32 + 2))
            ' The bars were shown before, so this click hides them.
            w.ShowBars.PerformClick()
            Assert.False(Kanaele(0).panBalken.Visible)
            ' The current range is divided by the PGA gain.
            Kanaele(0).cbxPgaGain.SelectedIndex = 1
            ' With gain index 1 the 20 mA range shows +10mA, which is 20 mA divided by a gain of
            ' 2.
            w.mitBipolar20mA.PerformClick()
            Assert.Equal("+10mA", Kanaele(0).labOg.Text)
            ' The shared unit label follows the range over to current.
            Assert.Equal("Current [mA]", w.Controls.OfType(Of AinLinks)().Single().labUnit.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AinZeigtVerbindungsverlust()
        ' Using disposes its resources in reverse order, so the rack h is closed before Kopie.
        Using Kopie As New Systemkopie, h = Rack.Von(1)
            h.Menue(6, "Show Inputs...")
            Dim w As Ain = h.OwnedForms.OfType(Of Ain)().Single()
            ' Device 1 is cut off while the window is open and polling.
            Kopie.Abschalten(1)
            ' Warten's result is asserted, so a status bar that never appears fails the test.
            Assert.True(Rack.Warten(Function() w.StatusBar.Visible))
            ' The loss also shows on the tile itself, not only in the window.
            Assert.Equal(Parameter.VerbindungsZustaende.Gestoert, h.Tile(6).Verbindungszustand)
        End Using
    End Sub

    <Fact>
    Public Sub AinKaliStelltPotisUndMachtSieRueckgaengig()
        Using Kopie As New Systemkopie("melvadex stopped", "melvadex running"), h = Rack.Von(1)
            ' The warning, then the MelvaDex stop prompt: the MelvaDex does not run beside the calibration.
            h.Menue(6, "Calibration...", Rack.Ja, Rack.Ja)
            ' The lambda reads the status element of the MelvaDex data array again on every call,
            ' so each check sees the device's current value.
            Dim MelvaDex = Function() h.Scanner.Adwin.Datas(Parameter.Data.MelvaDex).GetAsInteger(Parameter.MelvaDex.Status, 1)(0)
            ' Answering Yes to the stop prompt has set the status to 0.
            Assert.Equal(0, MelvaDex())
            ' basisModul.AinCalibration: code 8 (one multiplexed ADC) has one channel.
            Using w As AinKali = h.OwnedForms.OfType(Of AinKali)().Single()
                Dim Kanal As AinKalibrierkanal = w.gbxKanaele.Controls.OfType(Of AinKalibrierkanal)().Single()
                ' Pot 2 of the ADC at address 7 is the offset pot that the channel's Offset
                ' control shows.
                Dim Vorher As Integer = Poti(1, 7, Parameter.Modultypen.ADC, 2)
                ' The control opens on the value the device holds.
                Assert.Equal(Vorher, CInt(Kanal.Offset.Value))
                ' A change in the control is written to the pot at once, not only when the window
                ' closes.
                Kanal.Offset.Value = Vorher + 10
                Assert.Equal(Vorher + 10, Poti(1, 7, Parameter.Modultypen.ADC, 2))
                ' Undo puts the pot back to the value it had when the window opened.
                w.butUndo.PerformClick()
                Assert.Equal(Vorher, Poti(1, 7, Parameter.Modultypen.ADC, 2))
                ' Input 32768 is 0 V at ±10 V; one LSB of the 12-bit ADC is 20 V / 4096.
                Assert.True(Rack.Warten(Function() Kanal.labMesswert.Text = String.Format("{0:0.0000} V", 0.0)))
                ' 20 V / 4096 = 0.0048828 V, which is 4882.8 µV. The expected text is formatted
                ' with the current culture, as the label is.
                Assert.Equal(String.Format("{0:0.0} µV", 4882.8), Kanal.labLsb.Text)
                ' Range index 1 and gain index 1 are set together on the same raw input.
                Kanal.cbxRange.SelectedIndex = 1
                Kanal.cbxPgaGain.SelectedIndex = 1
                ' The same input now reads 2.5 V, so both range and gain enter the conversion.
                Assert.Equal(String.Format("{0:0.0000} V", 2.5), Kanal.labMesswert.Text)
                w.Close()
            End Using
            ' Closing the calibration window sets the MelvaDex status back to 1.
            Assert.Equal(1, MelvaDex())
        End Using
    End Sub

    <Fact>
    Public Sub AinKalibrierung2KalibriertKanalUndExportiertEeprom()
        Using h = Rack.Von(2)
            h.Menue(7, "Calibration...", Rack.Ja, Rack.Ja)
            Dim w As AinKalibrierung2 = h.OwnedForms.OfType(Of AinKalibrierung2)().Single()
            ' The first OK starts the calibration before the three measuring steps.
            w.ButtonOK.PerformClick()
            ' OK at 0 V, +9.375 V and -9.375 V; the device answers each step (D5 +68: 3->4, 6->7, 9->10).
            For Each Schritt As String In {"Step 3:", "Step 4:", "Info:"}
                w.ButtonOK.PerformClick()
                ' The device answers each step on its own time, so the step label is polled rather
                ' than read at once.
                Assert.True(Rack.Warten(Function() w.LabelSchritt.Text = Schritt))
            Next
            Assert.Equal("Calibration successful", w.LabelStatus.Text)
            ' Cancel after a successful run ends the calibration, while the window stays open for
            ' the export.
            w.ButtonAbbrechen.PerformClick()
            Dim Datei As String = Path.Combine(Path.GetTempPath(), "AnalogTests.eep")
            ' File.Delete raises no error when the file is absent, so a leftover from an earlier
            ' run is cleared without failing.
            File.Delete(Datei)
            ' The preset file name is what the save dialog returns once it is accepted.
            w.SaveFileDialogExport.FileName = Datei
            ' The export click opens the save dialog, and the second action accepts it.
            Rack.Dialoge(Sub() w.MenuItemExport.PerformClick(), Sub(d) d.AcceptButton.PerformClick())
            Assert.True(Rack.Warten(Function() w.LabelAnweisung.Text = "EEPROM successfully saved to file."))
            ' The file is read back through the program's own XML deserializer, as an import would
            ' read it.
            Dim Export = CType(Serialisierung.xml_deserialize(GetType(AinKalibrierung2.ModulEEPROM), Datei), AinKalibrierung2.ModulEEPROM)
            ' 4 channels of 25 address/value pairs and -1, -1; channel 1's offset (its input) at 4096.
            Assert.Equal(4 * 50 + 2, Export.EEPROM.Length)
            Assert.Equal({4096, 131072}, Export.EEPROM.Take(2))
            w.Close()
            ' The temporary file is removed so the next run starts without it.
            File.Delete(Datei)
        End Using
    End Sub

    <Fact>
    Public Sub AoutSetztAusgaengeMitSchiebereglerVoltUndDigits()
        Using h = Rack.Von(1)
            h.Menue(8, "Set Outputs...")
            Dim Kanal As AoutKanal = h.OwnedForms.OfType(Of Aout)().Single().Controls.OfType(Of AoutKanal)().First()
            ' Slider value 5 gives 32768 + 5 / 10 × 32768 = 49152, with ±10 V spread over 16 bits.
            Kanal.mySlider.Wert = 5
            Assert.Equal(49152, Rack.D5(1, 8 * 128 + 1))
            ' Text typed into the digits box takes effect on validation, not while it is typed.
            Kanal.tbxDigits.Text = "16384"
            Kanal.ValidateChildren()
            Assert.Equal(16384, Rack.D5(1, 8 * 128 + 1))
            ' 16384 is (16384 − 32768) / 32768 × 10 = −5 V, and the voltage box follows the
            ' digits.
            Assert.Equal(String.Format("{0:0.0}", -5.0), Kanal.TbxVoltage.Text)
            ' 3.3 + Enter in the Voltage box goes out at once; 12 + Enter gets the range box, and OK writes nothing.
            Eingeben(Kanal.TbxVoltage, "3.3")
            ' 3.3 V gives 32768 + 3.3 × 3276.8 = 43581.44, which is written as 43581.
            Assert.Equal(43581, Rack.D5(1, 8 * 128 + 1))
            Rack.Dialoge(Sub() Eingeben(Kanal.TbxVoltage, "12"), Sub(d) d.AcceptButton.PerformClick())
            ' 12 V lies outside ±10 V, so the value on the device stays 43581.
            Assert.Equal(43581, Rack.D5(1, 8 * 128 + 1))
            ' 70000 + Enter in the Digits box, and Cancel puts back the value that is out.
            Rack.Dialoge(Sub() Eingeben(Kanal.tbxDigits, "70000"), Sub(d) d.CancelButton.PerformClick())
            ' Both the box and the device keep the value that was out before.
            Assert.Equal("43581", Kanal.tbxDigits.Text)
            Assert.Equal(43581, Rack.D5(1, 8 * 128 + 1))
        End Using
    End Sub

    <Fact>
    Public Sub AoutKalibStelltPotisMitTestdigitsUndUndo()
        Using h = Rack.Von(1)
            ' Only the calibration warning is answered here.
            h.Menue(8, "Calibration...", Rack.Ja)
            Dim t As basisModul = h.Tile(8)
            Using w As AoutKalib = h.OwnedForms.OfType(Of AoutKalib)().Single()
                w.rbuHigh.Checked = True
                ' Choosing High puts the high test digits, 64080, into +8 of tile 8's block.
                Assert.Equal(64080, Rack.D5(1, 8 * 128 + 8))
                Dim Kanal As AoutKalibrierkanal = w.gbxKanaele.Controls.OfType(Of AoutKalibrierkanal)().First()
                ' Pot 1 is the gain pot, read at address 9 with the tile's own module type.
                Dim Vorher As Integer = Poti(1, 9, t.Modultyp, 1)
                ' As with the offset pot in the Ain window, a change in the control goes to the
                ' device at once.
                Kanal.Gain.Value = Vorher + 20
                Assert.Equal(Vorher + 20, Poti(1, 9, t.Modultyp, 1))
                w.butUndo.PerformClick()
                ' Undo restores the gain pot to its starting value.
                Assert.Equal(Vorher, Poti(1, 9, t.Modultyp, 1))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AoutC2KalibriertOffsetUndGain()
        Using h = Rack.Von(2)
            ' Basis is tile 9's block in Data 5.
            Dim Basis As Integer = 9 * 128
            ' The window is modal: it is worked while the menu entry runs.
            h.Menue(9, "Calibration...", Rack.Ja, Rack.Ja,
                    Sub(d)
                        Dim w = CType(d, AoutC2)
                        ' Naechster waits until the current step accepts a value or a channel, or
                        ' until the header reads Finish.
                        Dim Naechster = Sub() Assert.True(Rack.Warten(Function() CType(w.BS.Current, AoutC2Step).ValueEnabled OrElse
                                                          CType(w.BS.Current, AoutC2Step).ChannelEnabled OrElse w.HeaderLabel.Text = "Finish"))
                        ' The first Next leaves the opening step.
                        w.RightButton.PerformClick()
                        Naechster()
                        ' Channel 3, taken as the list is left; Next sends it.
                        Assert.True(Innen(w, w.ChannelComboBox))
                        w.ChannelComboBox.SelectedIndex = 2
                        ' ValidateChildren commits the combobox selection as leaving it would.
                        w.ValidateChildren(ValidationConstraints.Visible)
                        w.RightButton.PerformClick()
                        ' Index 2 is channel 3, and it arrives at +78.
                        Assert.Equal(3, Rack.D5(2, Basis + 78))
                        Naechster()
                        ' The device outputs 0 V (state 2 -> 3); 0.5 V is outside ±0.07 V, and Enter stays.
                        Assert.True(Innen(w, w.ValueTextBox))
                        ' The step position is kept so the test can check that a rejected value
                        ' does not move the window on.
                        Dim Schritt As Integer = w.BS.Position
                        Eingeben(w.ValueTextBox, "0.5")
                        Assert.Equal(Schritt, w.BS.Position)
                        ' The rejection shows as an error text on the box.
                        Assert.NotEqual("", w.ValueErrorProvider.GetError(w.ValueTextBox))
                        ' Offset from +0.01 V; it outputs +9.375 V, then -9.375 V; the gain comes from 9.3 V
                        ' and -9.3 V.
                        For Each Wert As String In {"0.01", "9.3", "-9.3"}
                            Eingeben(w.ValueTextBox, Wert)
                            Naechster()
                        Next
                        Assert.Equal("Finish", w.HeaderLabel.Text)
                        ' 0.01 V × 3276.8 = 32.77, which rounds to 33 and is stored negated as the
                        ' offset, −33.
                        Assert.Equal(-33, Rack.D5(2, Basis + 69))
                        ' 9.375 / 9.3 × 32768 = 33032.26, and CInt rounds it to 33032.
                        Assert.Equal(CInt(9.375 / 9.3 * 32768), Rack.D5(2, Basis + 68))
                        ' The device reports the exit step: the window closes, and its timer stays off.
                        Call New ADwin.Driver.ADwinSystem(2).Datas(5).SetAsInteger(Basis + 80, 1, {AoutC2Modul816.State.S14_U_Exit})
                        Assert.True(Rack.Warten(Function() Not w.Visible))
                        ' A timer left on would go on polling a closed window.
                        Assert.False(w.ADwinTimer.Enabled)
                    End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Aout116SetztAnalogUndDigitalUndZeigtEingaenge()
        Using h = Rack.Von(2)
            ' Only the warning is answered when this window opens.
            h.Menue(11, "Show and set IOs...", Rack.Ja)
            Dim w As Aout116 = h.OwnedForms.OfType(Of Aout116)().Single()
            Rack.Aktivieren(w)
            w.AoutKanal1.Digits = 40000
            ' Setting Digits goes to +2 at once.
            Assert.Equal(40000, Rack.D5(2, 11 * 128 + 2))
            Eingeben(w.AoutKanal1.ValueTextBox, "-1.5")
            ' −1.5 V gives 32768 − 1.5 × 16384 = 8192, which is 16384 digits per volt.
            Assert.Equal(8192, Rack.D5(2, 11 * 128 + 2))
            w.DigitalOutputs.Wert = 5
            ' doWertSichGeaendert runs after the value is set. The outputs land in the upper 16
            ' bits of +1, and 5 << 16 = 327680.
            w.DigitalOutputs.doWertSichGeaendert()
            Assert.Equal(5 << 16, Rack.D5(2, 11 * 128 + 1))
            ' The inputs are polled until the stub's 43690 arrives.
            Assert.True(Rack.Warten(Function() w.DigitalInputs.Wert = 43690))
            ' View > Show Slider: the window grows with the analog box.
            w.ShowSliderMenuItem.PerformClick()
            Assert.True(Rack.Warten(Function() Innen(w, w.AoutKanal1.ValueSlider)))
        End Using
    End Sub

    <Fact>
    Public Sub Aout116KalibrierungBerechnetGainUndOffset()
        Using h = Rack.Von(2)
            Dim Basis As Integer = 11 * 128
            h.Menue(11, "Calibration...", Rack.Ja, Rack.Ja,
                    Sub(d)
                        Dim w = CType(d, Aout116Kalibrierung)
                        ' Naechster waits until the current step takes a value or the header reads
                        ' Finish.
                        Dim Naechster = Sub() Assert.True(Rack.Warten(Function() CType(w.BS.Current, Aout116CStep).ValueEnabled OrElse w.HeaderLabel.Text = "Finish"))
                        ' The first Next leaves the opening step.
                        w.RightButton.PerformClick()
                        Naechster()
                        ' 0.9 V is above the 0.75 V of step 1, and Enter stays.
                        Assert.True(Innen(w, w.ValueTextBox))
                        Dim Schritt As Integer = w.BS.Position
                        Eingeben(w.ValueTextBox, "0.9")
                        ' Out-of-range input leaves the position unchanged.
                        Assert.Equal(Schritt, w.BS.Position)
                        ' The device outputs 0.5, 1.5, -0.5, -1.5 and 0 V (states 1, 3, 5, 7, 9 -> +1), the
                        ' readings are entered after each.
                        For Each Wert As String In {"0.5", "1.48", "-0.5", "-1.5", "0.002"}
                            Eingeben(w.ValueTextBox, Wert)
                            Naechster()
                        Next
                        ' All five readings have passed and the run has reached Finish.
                        Assert.Equal("Finish", w.HeaderLabel.Text)
                        ' 61440 / (1.48 - 0.5) and 61440 / (-0.5 - -1.5); offset -0.002 V * 15600.
                        Assert.Equal({62694, 61440}, New ADwin.Driver.ADwinSystem(2).Datas(5).GetAsInteger(Basis + 71, 2))
                        ' −0.002 × 15600 = −31.2, which is stored as −31.
                        Assert.Equal(-31, Rack.D5(2, Basis + 73))
                        ' The device reports the exit step: the window closes, and its timer stays off.
                        Call New ADwin.Driver.ADwinSystem(2).Datas(5).SetAsInteger(Basis + 66, 1, {Aout116CStep.States.S17_U_Exit})
                        ' Writing the exit state at +66 closes the window.
                        Assert.True(Rack.Warten(Function() Not w.Visible))
                        ' A timer left on would go on polling a closed window.
                        Assert.False(w.ADwinTimer.Enabled)
                    End Sub)
            ' 61440 / (0.504 - 0.5) = 15360000 does not fit the device's 24 bits and is clamped.
            h.Menue(11, "Calibration...", Rack.Ja, Rack.Ja,
                    Sub(d)
                        Dim w = CType(d, Aout116Kalibrierung)
                        w.RightButton.PerformClick()
                        ' Each entry waits until the step takes a value, and there is no final 0 V
                        ' reading in this run.
                        For Each Wert As String In {"0.5", "0.504", "-0.5", "-1.5"}
                            Assert.True(Rack.Warten(Function() CType(w.BS.Current, Aout116CStep).ValueEnabled))
                            Eingeben(w.ValueTextBox, Wert)
                        Next
                        ' &H7FFFFF = 8388607 is the largest signed 24-bit value, the clamp for
                        ' 15360000.
                        Assert.Equal(&H7FFFFF, Rack.D5(2, Basis + 71))
                        ' The window is closed by hand here, without the exit state.
                        w.Close()
                    End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ThermoZeigtAlleAchtKanaeleMitTypUndEinheit()
        Using h = Rack.Von(2)
            ' Tile 8 on device 2 carries the Thermo module.
            h.Menue(8, "Show inputs...")
            Dim w As Thermo = h.OwnedForms.OfType(Of Thermo)().Single()
            Dim Kanaele As List(Of ThermoKanal) = w.PanelMiddle.Controls.OfType(Of ThermoKanal)().ToList()
            w.PanelMiddle.Controls.OfType(Of ThermoEnabled)().Last().CheckBoxAktiv.Checked = True
            ' The last checkbox is channel 8, so bit 7 is set at +33, and 1 << 7 = 128.
            Assert.Equal(1 << 7, Rack.D5(2, 8 * 128 + 33))
            ' The value is polled until channel 8 shows the stub's 24.0.
            Assert.True(Rack.Warten(Function() Kanaele(7).LabelWert.Text = String.Format("{0:0.0}", 24.0)))
            w.ComboBoxSensorTyp.SelectedIndex = 2
            ' Sensor index 2 arrives at +35 as PT1000.
            Assert.Equal(Parameter.ThermofuehlerTypen.PT1000, CType(Rack.D5(2, 8 * 128 + 35), Parameter.ThermofuehlerTypen))
            w.ComboBoxEinheit.SelectedIndex = 1
            ' Unit index 1 arrives at +66 as Fahrenheit.
            Assert.Equal(Parameter.ThermoelementEinheiten.GradFahrenheit, CType(Rack.D5(2, 8 * 128 + 66), Parameter.ThermoelementEinheiten))
            w.ComboBoxSensing.SelectedIndex = 1
            ' Sensing index 1 arrives at +34 as 1.
            Assert.Equal(1, Rack.D5(2, 8 * 128 + 34))
        End Using
    End Sub

    <Fact>
    Public Sub Thermo2ZeigtTemperaturenAusDemAinKanal()
        Using h = Rack.Von(1)
            h.Menue(10, "Show inputs...")
            Dim w As Thermo2 = h.OwnedForms.OfType(Of Thermo2)().Single()
            ' The window must be shown before it is activated and polled.
            Assert.True(w.Visible)
            Rack.Aktivieren(w)
            Dim Kanaele As List(Of ThermoKanal) = w.PanelMiddle.Controls.OfType(Of ThermoKanal)().ToList()
            ' The fourth channel is polled until it shows 300.0.
            Assert.True(Rack.Warten(Function() Kanaele(3).LabelWert.Text = String.Format("{0:0.0}", 300.0)))
            ' The AIN 8/12 in slot 7 is the only AIN module with channels.
            Assert.True(Rack.Warten(Function() w.ComboBoxAinModul.Items.Count = 1))
            ' The one module found is in slot 7, and its slot goes to +68.
            Assert.Equal(7, Rack.D5(1, 10 * 128 + 68))
            w.ComboBoxAinKanal.SelectedItem = 3
            ' The selected channel number, not its index, goes to +69.
            Assert.Equal(3, Rack.D5(1, 10 * 128 + 69))
            w.ComboBoxEinheit.SelectedIndex = 1
            ' The unit index is not sent as-is: index 1 goes out as 2.
            Assert.Equal(2, Rack.D5(1, 10 * 128 + 66))
        End Using
    End Sub

    <Fact>
    Public Sub Thermo2NummeriertDieKanaeleEines16KanalAins()
        Using h = Rack.Von(1)
            h.Menue(10, "Show inputs...")
            Dim w As Thermo2 = h.OwnedForms.OfType(Of Thermo2)().Single()
            Dim AinModule(15) As Integer
            ' Only slot 4, at index 3, has a module, and it reports 16 channels.
            AinModule(3) = 16
            w.SetAinModules(AinModule)
            ' The 16 channels are listed as 1–8 and 17–24.
            Assert.Equal({1, 2, 3, 4, 5, 6, 7, 8, 17, 18, 19, 20, 21, 22, 23, 24}, w.ComboBoxAinKanal.Items.Cast(Of Integer)())
            ' Index 3 goes out as slot 4.
            Assert.Equal(4, Rack.D5(1, 10 * 128 + 68))
        End Using
    End Sub

    ''' <summary>
    ''' The designer's part: a design surface makes the slider with its designer, whose verb opens
    ''' the settings dialog; a colour panel there opens FormFarbe.
    ''' </summary>
    <Fact>
    Public Sub SchiebereglerEinstellungenErreichenDenRegler()
        ' The design surface has a Form as its root, which holds the slider made by its designer.
        Using Oberflaeche As New DesignSurface(GetType(Form))
            Dim Host = CType(Oberflaeche.GetService(GetType(IDesignerHost)), IDesignerHost)
            Dim Regler = CType(Host.CreateComponent(GetType(Schieberegler)), Schieberegler)
            Dim Geaendert As Boolean = False
            ' The flag shows the dialog writes through the designer's change service, not straight
            ' into the control.
            AddHandler CType(Host.GetService(GetType(IComponentChangeService)), IComponentChangeService).ComponentChanged, Sub(s, e) Geaendert = True
            ' The starting value is kept so the checkbox can be set to its opposite.
            Dim Umgekehrt As Boolean = Regler.Umgekehrt
            ' The slider is wide and low, 200 × 30, which leaves room for a 20-pixel border.
            Regler.Size = New Size(200, 30)
            ' Verb 0 is the one that opens the settings dialog.
            Rack.Dialoge(Sub() Host.GetDesigner(Regler).Verbs(0).Invoke(),
                         Sub(d)
                             Dim Einstellungen = CType(d, cSchiebereglerEinstellungen)
                             Einstellungen.CBUmgekehrt.Checked = Not Regler.Umgekehrt
                             ' A wide, low slider turned horizontal takes a border that its width allows.
                             Einstellungen.RBHorizontal.Checked = True
                             Einstellungen.NRandbreite.Value = 20
                             ' The colour panel opens FormFarbe on a click, raised here through
                             ' the protected OnClick.
                             Rack.Dialoge(Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Einstellungen.PSFarbe, {EventArgs.Empty}),
                                          Sub(f)
                                              CType(f, FormFarbe).LB.SelectedItem = "Highlight"
                                              CType(f, FormFarbe).BOK.PerformClick()
                                          End Sub)
                             ' The dialog is only closed, and the asserts below show the changes
                             ' still reach the slider.
                             Einstellungen.Close()
                         End Sub)
            Assert.NotEqual(Umgekehrt, Regler.Umgekehrt)
            Assert.Equal(20, Regler.Randbreite)
            Assert.Equal(SystemColors.Highlight, Regler.Schieber.Farbe)
            ' At least one change passed through the change service.
            Assert.True(Geaendert)
        End Using
    End Sub

    <Fact>
    Public Sub AinKalibrierung2KalibriertAuchAin32()
        Using Kopie As New Systemkopie("PRO2 4096 7  20108", "PRO2 4099 7  20108"), h = Rack.Von(2)
            h.Menue(7, "Calibration...", Rack.Ja, Rack.Ja)
            Dim w As AinKalibrierung2 = h.OwnedForms.OfType(Of AinKalibrierung2)().Single()
            ' The 18-bit calibration outputs go to the device with the start state (+75, +76).
            Assert.Equal({253952, 8192}, New ADwin.Driver.ADwinSystem(2).Datas(5).GetAsInteger(7 * 128 + 75, 2))
            ' The window stays open after the start.
            Assert.True(w.Visible)
            w.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AinKalibrierung2ZeigtDenEingangUndBrichtAb()
        Using h = Rack.Von(2)
            h.Menue(7, "Calibration...", Rack.Ja, Rack.Ja)
            Dim w As AinKalibrierung2 = h.OwnedForms.OfType(Of AinKalibrierung2)().Single()
            ' Index 1 is channel 2.
            w.ComboBoxChannel.SelectedIndex = 1
            w.ButtonOK.PerformClick()
            ' Channel 2's input (Data 5 at slot 7 * 128 + 80 + 2), 18 bits over ±10 V.
            Call New ADwin.Driver.ADwinSystem(2).Datas(5).SetAsInteger(7 * 128 + 82, 1, {196608})
            Assert.True(Rack.Warten(Function() w.LabelMesswert.Text = String.Format("{0:0.0000}", 5.0)))
            ' Cancel goes back to channel selection and writes state 11 to +68.
            w.ButtonAbbrechen.PerformClick()
            Assert.Equal("Select channel to configure.", w.LabelAnweisung.Text)
            Assert.Equal(11, Rack.D5(2, 7 * 128 + 68))
            ' A new calibration: Start, OK at 0 V, the device answers the offset step (3 -> 4).
            w.ButtonOK.PerformClick()
            w.ButtonOK.PerformClick()
            ' The step label is polled because the device answers the offset step on its own time.
            Assert.True(Rack.Warten(Function() w.LabelSchritt.Text = "Step 3:"))
            w.Close()
        End Using
    End Sub

End Class
