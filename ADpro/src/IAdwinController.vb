''' <summary>
''' Stops MelvaDex for the module in the given slot.
''' </summary>
Public Interface IAdwinController
    Sub StopMelvaDex(ByVal slot As Integer)
End Interface
