' Draws a decorative side piece, left or right, as a filled rounded outline with two mounting
' holes, placed at a position given at construction. The shape uses fixed coordinates of about 21
' by 200 pixels and does not scale with the control's size.
Option Explicit On 

Public Class Seitenteil
    Inherits System.Windows.Forms.UserControl

    Private mySeite As Seiten
    Private myPosition As Point

    Public Sub New(ByVal Seite As Seiten, ByVal Position As Point)
        MyBase.New()

        InitializeComponent()

        mySeite = Seite
        myPosition = Position

    End Sub

    Public Enum Seiten
        Rechts
        Links
    End Enum

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim Umriss As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath()

        ' The left piece rounds its left corners with positive arc sweeps; the right piece mirrors
        ' it with negative sweeps, so its right corners are rounded and its left edge stays
        ' straight.
        Select Case mySeite

            Case Seiten.Links
                Umriss.AddLine(10, 0, 20, 0)
                Umriss.AddLine(20, 1, 20, 199)
                Umriss.AddLine(19, 199, 10, 199)
                Umriss.AddArc(New Rectangle(0, 179, 20, 20), 90, 90)
                Umriss.AddLine(0, 178, 0, 10)
                Umriss.AddArc(New Rectangle(0, 0, 20, 20), 180, 90)
                e.Graphics.FillPath(Brushes.DarkTurquoise, Umriss)
                e.Graphics.DrawPath(Pens.CadetBlue, Umriss)
                'die "Löcher"
                e.Graphics.FillEllipse(Brushes.Gray, 4, 20, 13, 13)
                ' The darker 7-pixel disc sits centred in the 13-pixel gray one, both centres at x
                ' 10.5 (4+6.5 and 7+3.5); the right piece shifts its holes one pixel left.
                e.Graphics.FillEllipse(Brushes.DarkGray, 7, 23, 7, 7)
                e.Graphics.FillEllipse(Brushes.Gray, 4, 167, 13, 13)
                e.Graphics.FillEllipse(Brushes.DarkGray, 7, 170, 7, 7)

            Case Else 'Rechts
                Umriss.AddLine(10, 0, 0, 0)
                Umriss.AddLine(0, 1, 0, 199)
                Umriss.AddLine(1, 199, 10, 199)
                Umriss.AddArc(New Rectangle(0, 179, 20, 20), 90, -90)
                Umriss.AddLine(20, 178, 20, 10)
                Umriss.AddArc(New Rectangle(0, 0, 20, 20), 0, -90)
                e.Graphics.FillPath(Brushes.DarkTurquoise, Umriss)
                e.Graphics.DrawPath(Pens.CadetBlue, Umriss)
                'die "Löcher"
                e.Graphics.FillEllipse(Brushes.Gray, 3, 20, 13, 13)
                e.Graphics.FillEllipse(Brushes.DarkGray, 6, 23, 7, 7)
                e.Graphics.FillEllipse(Brushes.Gray, 3, 167, 13, 13)
                e.Graphics.FillEllipse(Brushes.DarkGray, 6, 170, 7, 7)

        End Select
        Umriss.Dispose()


    End Sub


    Private Sub Seitenteil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load applies the position passed to the constructor and then requests a repaint.
        Me.Location = myPosition
        mySeite = mySeite
        Me.Invalidate()
    End Sub
End Class
