''' <summary>
''' Results of the last scan that the tiles read: the CPU code the ADwin system reported
''' (4 = T9 ... 7 = T12).
''' </summary>
Public Interface IScanResults
    ReadOnly Property Prozessor() As Int32
End Interface
