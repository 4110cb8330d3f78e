' Stand-in for the calibration parts of the device's own processes (see SimulatedProcesses.vb):
' the PRO II calibration wizards hand a step to the device by writing its state word, and the
' device's process does the step and answers with the next state. The AIN F module's process
' also keeps the calibration values in the module's EEPROM and reads it out into Data_23.
Namespace Global.ADwin.Driver

    Partial Friend Class SimulatedDevice

        Private ReadOnly Eeprom As New Dictionary(Of Integer, Integer)     ' by slot * 100000 + address (kept over a boot)

        ''' <summary>
        ''' State word in the slot's Data_5 block: AIN F (+68) offset/gain steps 3, 6, 9 and EEPROM
        ''' export 81, 84, 86; AOUT C2 (+80) and AOUT 1/16 (+66) steps the device carries out.
        ''' </summary>
        Private Sub CalibrationSteps(ByVal w As Write)
            For s = 1 To 16
                If Slots(s) Is Nothing OrElse Slots(s).Type <> &HB Then Continue For
                Dim Offset As Integer, Von, Nach As Integer()
                Select Case Slots(s).Code
                    Case 4096 To 4105 : Offset = 68 : Von = {3, 6, 9, 81, 84, 86} : Nach = {4, 7, 10, 83, 85, 87}
                    Case 8196, 8197 : Offset = 80 : Von = {2, 4, 6, 8, 11} : Nach = {3, 5, 7, 9, 12}
                    Case 8194 : Offset = 66 : Von = {1, 3, 5, 7, 9, 11, 14} : Nach = {2, 4, 6, 8, 10, 12, 15}
                    Case Else : Continue For
                End Select
                Dim d5 = Datas(5), Basis = (s - 1) * 128, i = Array.IndexOf(Von, d5(Basis + Offset))
                If Not w.Hits(MemoryKind.Data, 5, Basis + Offset) OrElse i < 0 Then Continue For
                Select Case d5(Basis + Offset)
                    Case 3, 6, 9   ' the channel's input (Data_5 +80 + channel) becomes its offset/gain value
                        Dim Kanal = d5(Basis + 67)
                        Eeprom(s * 100000 + 4096 + (Kanal - 1) * 30 + (i * 6)) = d5(Basis + 80 + Kanal)
                    Case 84        ' Data_23 holds address/value pairs up to -1, -1: fill in the values
                        Dim d23 = Datas(23)
                        For k = 1 To d23.Length - 2 Step 2
                            If d23(k) = -1 Then Exit For
                            Dim v = 0
                            Eeprom.TryGetValue(s * 100000 + d23(k), v)
                            d23(k + 1) = v
                        Next
                End Select
                d5(Basis + Offset) = Nach(i)
            Next
        End Sub

    End Class

End Namespace
