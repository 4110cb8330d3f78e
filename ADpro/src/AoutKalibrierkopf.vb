Partial Public Class AoutKalibrierkopf

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim mycolor As Color = Color.Black
        Dim g As Graphics = e.Graphics
        ' These x positions match the column lines of AoutKalibrierkanal. The line at y 21
        ' separates the header from the rows.
        Using p As New Pen(mycolor)
            g.DrawLine(p, 27, 0, 27, 21)
            g.DrawLine(p, 84, 0, 84, 21)
            g.DrawLine(p, 181, 0, 181, 21)
            g.DrawLine(p, 0, 21, 286, 21)
        End Using
    End Sub

End Class
