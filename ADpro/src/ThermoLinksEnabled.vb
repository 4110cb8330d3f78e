''' <summary>
''' Paints a raised inner 3D border around the control's whole area on each repaint.
''' </summary>
Public Class ThermoLinksEnabled

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim NeuesRec As New Rectangle(0, 0, Width, Height)
        ControlPaint.DrawBorder3D(e.Graphics, NeuesRec, Border3DStyle.RaisedInner)
    End Sub

End Class
