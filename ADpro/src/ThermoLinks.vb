' User control framed by a painted 3D border and showing a unit label; Einheit wraps the unit in
' brackets.
Option Explicit On 

Public Class ThermoLinks
    Inherits System.Windows.Forms.UserControl

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim objRect As New Rectangle(0, 0, Me.Width, Me.Height)
        ControlPaint.DrawBorder3D(e.Graphics, objRect, Border3DStyle.RaisedInner)
    End Sub


    Friend Property Einheit() As String
        Get
            Return LabelEinheit.Text
        End Get
        Set(ByVal Value As String)
            ' The getter returns the bracketed text, so setting "V" reads back as "[V]".
            LabelEinheit.Text = "[" & Value & "]"
        End Set
    End Property


End Class
