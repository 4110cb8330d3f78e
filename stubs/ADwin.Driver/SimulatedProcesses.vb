' Stand-in for the device's own ADbasic processes, which are not to be had: plain, deterministic
' reactions to the PC's writes, run synchronously right after each write, and only while the
' device is booted and process 1 runs (Par_1 = 99 or StopProcess(1) stops it).
'
' To add a behaviour: write a new file with
'     Partial Friend Class SimulatedDevice
'         Private Sub MyBehaviour(ByVal w As Write)   ' test w.Hits(...), then work on Datas/Pars/Fifos
'     End Class
' and add AddressOf MyBehaviour to Behaviours below. State that a boot resets goes into ClearState.
Namespace Global.ADwin.Driver

    Partial Friend Class SimulatedDevice

        Private Function Behaviours() As Action(Of Write)()
            Return {AddressOf ScanProcess, AddressOf PotiProcess, AddressOf RsProcess, AddressOf RsLoopback,
                    AddressOf MelvaDexFlags, AddressOf ProcessCheck, AddressOf EchoOutputs, AddressOf CanProcess,
                    AddressOf CalibrationSteps, AddressOf IoLevel, AddressOf ClearCounters}
        End Function

        ''' <summary>The one dispatch point: called after every write of the PC.</summary>
        Friend Sub AfterWrite(ByVal w As Write)
            If w.Hits(MemoryKind.Par, 1) AndAlso Pars(1) = 99 Then Running.Remove(1)
            If Not (Booted AndAlso Running.Contains(1)) Then Return
            For Each behaviour In Behaviours()
                behaviour(w)
            Next
        End Sub

        Private ReadOnly RsOpen(4) As Boolean                                  ' RS channels 1..4
        Private ReadOnly Potis As New Dictionary(Of Integer, Integer())       ' by module (kept over a boot)

        Private Sub ClearState()
            Array.Clear(RsOpen, 0, RsOpen.Length)
            CanObjekte.Clear()
        End Sub

        ''' <summary>Par_1 = 1: scan the rack into Data_1..4/25/26 and the inputs; Par_1 = 3: new addresses from Data_7.</summary>
        Private Sub ScanProcess(ByVal w As Write)
            If Not w.Hits(MemoryKind.Par, 1) Then Return
            Select Case Pars(1)
                Case 1
                    Datas(1)(1) = Cpu
                    Datas(1)(2) = If(BackplaneError, 1, 0)
                    For s = 1 To 16
                        Dim m = If(Slots(s), New Slot With {.Type = -1})
                        Datas(2)(s) = m.Address : Datas(3)(s) = m.Type : Datas(4)(s) = m.Code : Datas(25)(s) = m.Serial
                    Next
                    Datas(26)(1) = If(MelvaDex = "", 0, 1)
                    Datas(26)(2) = If(MelvaDex = "running", 1, 0)
                    Datas(26)(3) = Datas(26)(2)
                    For Each v In Inputs
                        Datas(5)(v.Key) = v.Value
                    Next
                    For Each v In Thermos
                        Datas(11)(v.Key) = ToWord(v.Value)
                    Next
                    Pars(1) = 2
                Case 3
                    For s = 1 To 16
                        If Slots(s) IsNot Nothing AndAlso Datas(7)(s) > 0 Then Slots(s).Address = Datas(7)(s)
                    Next
                    Pars(1) = 4
            End Select
        End Sub

        ''' <summary>Par_1 = 5: Data_8 = {address (slot for type 11), type, task, poti}; 16 pots per module.</summary>
        Private Sub PotiProcess(ByVal w As Write)
            If Not w.Hits(MemoryKind.Par, 1) OrElse Pars(1) <> 5 Then Return
            Dim d8 = Datas(8)
            Dim key = If(d8(2) = 11, 1000 + d8(1), d8(1))
            Dim pots As Integer() = Nothing
            If Not Potis.TryGetValue(key, pots) Then
                pots = Enumerable.Repeat(128, 17).ToArray()
                Potis(key) = pots
            End If
            Dim poti = d8(4)
            Select Case d8(3)
                Case 1 : If poti >= 1 AndAlso poti <= 16 Then Datas(10)(1) = pots(poti)
                Case 2 : Array.Copy(pots, 1, Datas(10), 1, 16)
                Case 3 : If poti >= 1 AndAlso poti <= 16 Then pots(poti) = Datas(9)(1)
                Case 4 : Array.Copy(Datas(9), 1, pots, 1, 16)
            End Select
            Pars(1) = 2
        End Sub

        ''' <summary>Par_2 = 1: Data_12 task 1 closes all channels and clears FIFOs 13..20, 2 opens, 3 closes channel Data_12[3].</summary>
        Private Sub RsProcess(ByVal w As Write)
            If Not w.Hits(MemoryKind.Par, 2) OrElse Pars(2) <> 1 Then Return
            Dim channel = Datas(12)(3)
            Select Case Datas(12)(1)
                Case 1
                    Array.Clear(RsOpen, 0, RsOpen.Length)
                    For Each q In Fifos.Values
                        q.Clear()
                    Next
                Case 2, 3
                    If channel >= 1 AndAlso channel <= 4 Then RsOpen(channel) = (Datas(12)(1) = 2)
            End Select
            Pars(2) = 2
        End Sub

        ''' <summary>Loopback plug: what is sent on an open channel k (FIFO 12+k) is received on FIFO 16+k.</summary>
        Private Sub RsLoopback(ByVal w As Write)
            If w.Kind <> MemoryKind.Fifo OrElse w.Number < 13 OrElse w.Number > 16 OrElse Not RsOpen(w.Number - 12) Then Return
            Dim sent = Fifos(w.Number), received = Fifos(w.Number + 4)
            While sent.Count > 0 AndAlso received.Count < FifoCapacity
                received.Enqueue(sent.Dequeue())
            End While
        End Sub

        ''' <summary>Data_26: [4] Starten sets [3] (running), [5] Stoppen clears it.</summary>
        Private Sub MelvaDexFlags(ByVal w As Write)
            If Not w.Hits(MemoryKind.Data, 26) Then Return
            Dim d = Datas(26)
            If d(4) = 1 Then d(3) = 1 : d(4) = 0
            If d(5) = 1 Then d(3) = 0 : d(5) = 0
        End Sub

        ''' <summary>Par_3/Par_4 written: the process answers in Par_5.</summary>
        Private Sub ProcessCheck(ByVal w As Write)
            If w.Hits(MemoryKind.Par, 3) OrElse w.Hits(MemoryKind.Par, 4) Then Pars(5) = Pars(3) + Pars(4)
        End Sub

        ''' <summary>Echo slots: the output word +1 shows on the input word +81.</summary>
        Private Sub EchoOutputs(ByVal w As Write)
            For s = 1 To 16
                Dim output = (s - 1) * 128 + 1
                If Slots(s) IsNot Nothing AndAlso Slots(s).Echo AndAlso w.Hits(MemoryKind.Data, 5, output) Then
                    Datas(5)(output + 80) = Datas(5)(output)
                End If
            Next
        End Sub

    End Class

End Namespace
