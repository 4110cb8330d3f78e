' Lets the user pick a colour from a list of the system colours or from a colour dialog, with the
' panel PFarbe as a live preview. The public Color field seeds the preview and list selection on
' Load and is overwritten only when OK is clicked, so the caller sets it before showing the form
' and reads it afterwards. The list items are colour names that are parsed back into KnownColor
' values wherever a colour is needed.
Option Strict On
Option Explicit On

Public Class FormFarbe
    ''' <summary>
    ''' Stays unchanged unless BOK_Click runs, so closing any other way keeps the caller's value.
    ''' </summary>
    Public Color As Color = color.White

    Private Sub FormFarbe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LB.Items.Clear()
        Dim BekannteFarben() As KnownColor = CType(System.Enum.GetValues(GetType(KnownColor)), KnownColor())
        Dim i As Integer
        Dim AColor As Color
        For i = 0 To BekannteFarben.GetLength(0) - 1
            AColor = color.FromKnownColor(BekannteFarben(i))
            ' Only system colours are listed, so a known colour such as Red has no entry.
            If AColor.IsSystemColor Then LB.Items.Add(AColor.Name)
        Next

        PFarbe.BackColor = Color

        If Color.IsKnownColor Then ' wenn Farbe echte Farbe ist
            ' For a known but unlisted colour IndexOf returns -1, and setting that leaves nothing
            ' selected.
            LB.SelectedIndex = LB.Items.IndexOf(Color.Name)
        Else
            LB.ClearSelected()
        End If
    End Sub

    Private Sub LB_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles LB.DrawItem
        ' The 40-pixel swatch sits 2 pixels from the left edge, and the text starts at x = 50,
        ' just past it.
        Dim rectColor As New Rectangle(e.Bounds.Left + 2, e.Bounds.Top + 1, 40, e.Bounds.Height - 3)
        Dim colorname As String = CType(LB.Items(e.Index), String)
        Dim AColor As Color = color.FromKnownColor(CType(System.Enum.Parse(GetType(KnownColor), colorname), KnownColor))

        Dim FillBrush As Brush
        Dim StrBrush As Brush
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            FillBrush = SystemBrushes.Highlight
            StrBrush = SystemBrushes.HighlightText
        Else
            FillBrush = New SolidBrush(LB.BackColor)
            StrBrush = New SolidBrush(Color.Black)
        End If
        e.Graphics.FillRectangle(FillBrush, e.Bounds)
        Using ColorBrush As New SolidBrush(AColor), BorderPen As New Pen(color.Black)
            e.Graphics.FillRectangle(ColorBrush, rectColor)
            e.Graphics.DrawRectangle(BorderPen, rectColor)
        End Using
        e.Graphics.DrawString(colorname, LB.Font, StrBrush, 50, e.Bounds.Y)
        ' The Highlight brushes are shared SystemBrushes and must not be disposed, so only the
        ' brushes created here are released.
        If (e.State And DrawItemState.Selected) <> DrawItemState.Selected Then
            FillBrush.Dispose()
            StrBrush.Dispose()
        End If
    End Sub

    Private Sub LB_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LB.SelectedValueChanged
        ' ClearSelected raises this event with no item, and exiting keeps a custom colour in the
        ' preview.
        If LB.SelectedItem Is Nothing Then Exit Sub
        Dim colorname As String = CStr(LB.SelectedItem)
        Dim AColor As color = color.FromKnownColor(CType(System.Enum.Parse(GetType(KnownColor), colorname), KnownColor))
        PFarbe.BackColor = AColor
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ColorDialog.Color = PFarbe.BackColor
        If ColorDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            PFarbe.BackColor = ColorDialog.Color
            ' Dialog colours built from RGB values are not known colours, so they clear the list
            ' selection.
            If PFarbe.BackColor.IsKnownColor Then ' wenn Farbe echte Farbe ist
                LB.SelectedIndex = LB.Items.IndexOf(PFarbe.BackColor.Name)
            Else
                LB.ClearSelected()
            End If
        End If
    End Sub

    Private Sub BOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOK.Click
        Color = PFarbe.BackColor
    End Sub

    Private Sub LB_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LB.DoubleClick
        BOK.PerformClick()
    End Sub

    Private Sub BAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAbbruch.Click
    End Sub
End Class
