''' <summary>
''' SKELETON - to be written.
''' </summary>
Public Class CAN
    Inherits Basisformular

    Public Event SubFormClosing(ByVal sender As Object)
End Class
