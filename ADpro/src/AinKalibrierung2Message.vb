''' <summary>
''' Shows a headline and a message text, both set only from code through write-only properties.
''' </summary>
Public Class AinKalibrierung2Message

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WriteOnly Property Headline() As String
        Set(ByVal value As String)
            LabelHeadline.Text = value
        End Set
    End Property

    Friend WriteOnly Property Message() As String
        Set(ByVal value As String)
            LabelMessage.Text = value
        End Set
    End Property

End Class
