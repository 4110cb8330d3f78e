' Per-channel checkbox control that reports whether its channel is enabled. It forwards checkbox
' changes as Aktiv_Changed with itself as sender, so a listener can read Kanalnummer and Aktiv
' from that sender.
Option Explicit On 

Public Class ThermoEnabled
    Inherits System.Windows.Forms.UserControl

    Public Sub New(ByVal KanalNummer As Integer)
        MyBase.New()

        InitializeComponent()

        myKanalNummer = KanalNummer

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim objRect As New Rectangle(0, 0, Me.Width, Me.Height)
        ' Draws a raised 3D border over the whole client area.
        ControlPaint.DrawBorder3D(e.Graphics, objRect, Border3DStyle.RaisedInner)
    End Sub

    Private myKanalNummer As Integer


    Friend ReadOnly Property Aktiv() As Boolean
        Get
            Return CheckBoxAktiv.Checked
        End Get
    End Property

    Friend ReadOnly Property Kanalnummer() As Integer
        Get
            Return myKanalNummer
        End Get
    End Property


    Public Event Aktiv_Changed(ByVal sender As Object, ByVal e As EventArgs)

    Private Sub CheckBoxAktiv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxAktiv.CheckedChanged
        RaiseEvent Aktiv_Changed(Me, e)
    End Sub
End Class
