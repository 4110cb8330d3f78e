' Stand-in for the CAN part of the device's own process, which is not to be had. It works on a CAN
' module's block in Data_5 (slot offset (slot - 1) * 128), laid out as the CAN window describes it
' (ADpro/src/CAN.vb): state words +1/+2, current channel +3, baud rate and identifiers +4..+19,
' object configuration +22/+23, transmit +27..+30, receive +31..+64 and +66..+99. As on a bus that
' joins the module's channels, a sent frame reaches every enabled receive object of an open channel
' whose identifier equals that of the sending object.
Namespace Global.ADwin.Driver

    Partial Friend Class SimulatedDevice

        Private ReadOnly CanObjekte As New Dictionary(Of Integer, Integer())  ' slot * 10 + channel: mask, identifiers 1..15

        Private Sub CanProcess(ByVal w As Write)
            For s = 1 To 16
                Dim m = Slots(s), b = (s - 1) * 128, d = Datas(5)
                If m Is Nothing OrElse Not ((m.Type = &HC0 AndAlso {10, 11, 18, 19}.Contains(m.Code)) OrElse (m.Type = &HB AndAlso {3634, 3635}.Contains(m.Code))) Then Continue For
                For k = 1 To 2
                    If Not w.Hits(MemoryKind.Data, 5, b + k) Then Continue For
                    Select Case d(b + k)
                        Case 0
                            CanObjekte.Remove(s * 10 + k)
                        Case 1
                            Dim o(15) As Integer
                            o(0) = d(b + 21 + k)
                            Array.Copy(d, b + 5, o, 1, 15)
                            CanObjekte(s * 10 + k) = o
                            Array.Clear(d, b + If(k = 1, 31, 66), 34)
                            d(b + k) = 2
                        Case 3
                            Dim sender As Integer() = Nothing, obj = d(b + 27)
                            For j = 1 To If(CanObjekte.TryGetValue(s * 10 + k, sender), 2, 0)
                                Dim o As Integer() = Nothing
                                If Not CanObjekte.TryGetValue(s * 10 + j, o) Then Continue For
                                For n = 1 To 15
                                    If (o(0) >> (n - 1) And 1) = 0 OrElse (o(0) >> (n + 15) And 1) = 1 OrElse o(n) <> sender(obj) Then Continue For
                                    Dim r = (b + If(j = 1, 31, 66)) * 4, empfang(135) As Byte
                                    Buffer.BlockCopy(d, r, empfang, 0, 136)
                                    Buffer.BlockCopy(d, (b + 29) * 4, empfang, (n - 1) * 8, 8)
                                    empfang(119 + n) = CByte(d(b + 28))
                                    Buffer.BlockCopy(empfang, 0, d, r, 136)
                                Next
                            Next
                            d(b + k) = 2
                    End Select
                Next
            Next
        End Sub

    End Class

End Namespace
