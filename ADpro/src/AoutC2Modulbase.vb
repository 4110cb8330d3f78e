''' <summary>
''' Shared clamps for calibration values before they are sent to the device.
''' </summary>
Friend MustInherit Class AoutC2Modulbase

    ''' <summary>
    ''' Clamps value in place to the range -8388608 to 8388607. Values inside that range are left
    ''' unchanged.
    ''' </summary>
    Protected Shared Sub LimitInt32ToInt24(ByRef value As Integer)
        If value > 8388607 Then value = 8388607
        If value < -8388608 Then value = -8388608
    End Sub

    Protected Shared Sub LimitInt32ToInt16(ByRef value As Integer)
        If value > 32767 Then value = 32767
        If value < -32768 Then value = -32768
    End Sub

End Class
