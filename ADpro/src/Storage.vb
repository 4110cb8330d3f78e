''' <summary>
''' Info dialog of the removable mass storage module (DIO 21). It gets no module data: it tells
''' what the module is and closes.
''' </summary>
Public Class Storage
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Dim Schliessen As New Button With {.Text = "&Close", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
        Controls.Add(New Label With {.Dock = DockStyle.Fill, .Padding = New Padding(10), .Text = _
            "Storage: removable mass storage module." & vbCrLf & vbCrLf & "It has no inputs or outputs to test."})
        Controls.Add(Schliessen)
        AcceptButton = Schliessen
        CancelButton = Schliessen
        Text = "Storage - Info"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(280, 110)
    End Sub
End Class
