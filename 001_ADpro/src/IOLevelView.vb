''' <summary>
''' SKELETON - to be written.
''' </summary>
Public Class IOLevelView
    Inherits ToolBaseView
    Public Event SubFormClosing(ByVal sender As Object)
End Class
