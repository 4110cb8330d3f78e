Public Class Ssi

    Public Sub New()
        ' Base constructor runs first; InitializeComponent fills the inherited panels.
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

End Class
