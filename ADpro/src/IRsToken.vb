''' <summary>
''' Pair of members: GetRsToken answers with a Boolean, ReturnRsToken takes nothing.
''' </summary>
Public Interface IRsToken
    Function GetRsToken() As Boolean
    Sub ReturnRsToken()
End Interface
