''' <summary>
''' SKELETON - to be written.
''' </summary>
Public Class Dio32
    Inherits Basisformular

    Public Event SubFormClosing(ByVal sender As Object)
End Class
