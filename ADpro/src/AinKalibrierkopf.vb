Public Class AinKalibrierkopf

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim clrColor As Color = System.Drawing.Color.Black

        Dim g As Graphics
        g = e.Graphics

        ' Each x sits in the gap after a header label, e.g. No. spans 0 to 27, so moving a label
        ' means moving its line.
        Using p As New Pen(clrColor)
            g.DrawLine(p, 27, 0, 27, 21) 'senkrechte Linie links
            g.DrawLine(p, 94, 0, 94, 21) 'senkrechte Linie PGAGain
            g.DrawLine(p, 133, 0, 133, 21) 'senkrechte Linie U/I LSB
            g.DrawLine(p, 212, 0, 212, 21) 'senkrechte Linie Offset
            g.DrawLine(p, 318, 0, 318, 21) 'senkrechte Linie eingangspg
            ' y 21 is the last pixel row of the 22-high control.
            g.DrawLine(p, 0, 21, 436, 21) 'waagrechte Linie unten
        End Using

    End Sub 'OnPaint
End Class
