Namespace Global.Valdavio
''' <summary>
''' Raised by AdwinClass when the ADwin driver reports an error or cannot be reached.
''' </summary>
Public Class AdwinException
  Inherits System.Exception

  Public Sub New(ByVal message As String)
    MyBase.New(message)
  End Sub
End Class
End Namespace
