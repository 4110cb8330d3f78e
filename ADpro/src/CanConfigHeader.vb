''' <summary>
''' Only builds its designer-defined controls; it holds no logic of its own.
''' </summary>
Public Class CanConfigHeader

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
