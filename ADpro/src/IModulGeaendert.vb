''' <summary>
''' Single callback that hands implementers an integer array through ModulGeaendert.
''' </summary>
Public Interface IModulGeaendert
    Sub ModulGeaendert(ByVal AinModule() As Integer)
End Interface
