''' <summary>
''' Declares class CntLeft, adding no fields, methods or properties of its own.
''' </summary>
Public Class CntLeft

End Class
