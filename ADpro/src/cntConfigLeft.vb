''' <summary>
''' Declares class CntConfigLeft, adding no fields, methods or properties of its own.
''' </summary>
Public Class CntConfigLeft

End Class
