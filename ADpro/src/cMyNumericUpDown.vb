Imports System.Windows.Forms

Public Class cMyNumericUpDown
    Inherits NumericUpDown

    ' Steigerungslaufzeit begrenzen
    Const bremse As Integer = 100 ' 100ms ; maximal 10 Steigerungen/s

    Public Sub New()
        ' Mono raises KeyUp on the inner text box only, not on the control itself.
        AddHandler Controls.OfType(Of TextBox)().First().KeyUp, AddressOf cMyNumericUpDown_KeyUp
    End Sub

    Public Overrides Sub DownButton()
        If (MyBase.Value > MyBase.Minimum) Then
            MyBase.Value = Math.Max(MyBase.Value - MyBase.Increment, MyBase.Minimum)
            ' Blocks the calling thread 100 ms per change: at most ten steps per second.
            System.Threading.Thread.Sleep(bremse)
        End If
        ' Further steps add zero until MouseUp or KeyUp restores 1.
        MyBase.Increment = 0
    End Sub

    Public Overrides Sub UpButton()
        If (MyBase.Value < (MyBase.Maximum)) Then
            MyBase.Value = Math.Min(MyBase.Value + MyBase.Increment, MyBase.Maximum)
            System.Threading.Thread.Sleep(bremse)
        End If
        MyBase.Increment = 0
    End Sub

    Protected Overrides Sub UpdateEditText()
        MyBase.Text = MyBase.Value.ToString
        ' Repaints now, before the Sleep that follows a change.
        MyBase.Update() ' das Eingabefeld sofort aktualisieren
    End Sub

    Private Sub cMyNumericUpDown_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        MyBase.Increment = 1 ' nach der Sideffekt-Benutzung von den Ups und Downs, bei Klick moeglichst auf 1 setzen
    End Sub

    Private Sub cMyNumericUpDown_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        MyBase.Increment = 1
    End Sub
End Class
