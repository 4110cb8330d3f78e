''' <summary>
''' SKELETON - to be written.
''' </summary>
Public Class CNT
    Inherits Basisformular

    Public Event SubFormClosing(ByVal sender As Object)
End Class
