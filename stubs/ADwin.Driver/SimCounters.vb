' Stand-in for the counter part of the device's own process: a clear request sets the counter word
' of the requested channels to 0. CO4 (DIO 11-13): channel mask in +34, four words per channel;
' CNT (PRO II 2-4): mask in +38, four words per channel; CNT-16/32 (DIO 14, 16): 1 in +48+channel,
' two words per channel. The counters start at +81.
Namespace Global.ADwin.Driver

    Partial Friend Class SimulatedDevice

        Private Sub ClearCounters(ByVal w As Write)
            For s = 1 To 16
                If Slots(s) Is Nothing Then Continue For
                Dim i = (s - 1) * 128, d = Datas(5), Maske = 0, Breite = 4
                Select Case If(Slots(s).Type = &HB, 1000, 0) + Slots(s).Code
                    Case 11 To 13
                        If w.Hits(MemoryKind.Data, 5, i + 34) Then Maske = d(i + 34)
                    Case 1002 To 1004
                        If w.Hits(MemoryKind.Data, 5, i + 38) Then Maske = d(i + 38)
                    Case 14, 16
                        Breite = 2
                        For k = 0 To 15
                            If w.Hits(MemoryKind.Data, 5, i + 49 + k) AndAlso d(i + 49 + k) = 1 Then Maske = Maske Or (1 << k)
                        Next
                End Select
                For k = 0 To 15
                    If (Maske >> k And 1) = 1 Then d(i + 81 + Breite * k) = 0
                Next
            Next
        End Sub

    End Class

End Namespace
