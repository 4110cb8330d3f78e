' Stand-in for the IO-level part of a DIO-32V2's own process (PRO II code 10): a write of
' ((block + 1) << 8) Or level to +35 sets that block's byte (block 0 = lowest) in the levels word +3.
Namespace Global.ADwin.Driver

    Partial Friend Class SimulatedDevice

        Private Sub IoLevel(ByVal w As Write)
            For s = 1 To 16
                Dim i = (s - 1) * 128
                If Slots(s) Is Nothing OrElse Slots(s).Type <> &HB OrElse Slots(s).Code <> 10 OrElse Not w.Hits(MemoryKind.Data, 5, i + 35) Then Continue For
                Dim d = Datas(5), Block = (d(i + 35) >> 8) - 1
                If Block >= 0 AndAlso Block <= 3 Then d(i + 3) = (d(i + 3) And Not (&HFF << 8 * Block)) Or ((d(i + 35) And &HFF) << 8 * Block)
            Next
        End Sub

    End Class

End Namespace
