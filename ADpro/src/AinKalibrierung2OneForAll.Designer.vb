Partial Class AinKalibrierung2OneForAll
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CheckBoxApplyGainAndOffset As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxOneForAll As System.Windows.Forms.CheckBox

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.CheckBoxOneForAll = New System.Windows.Forms.CheckBox()
        Me.CheckBoxApplyGainAndOffset = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'CheckBoxOneForAll
        '
        Me.CheckBoxOneForAll.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBoxOneForAll.Location = New System.Drawing.Point(120, 4)
        Me.CheckBoxOneForAll.Name = "CheckBoxOneForAll"
        Me.CheckBoxOneForAll.Size = New System.Drawing.Size(180, 32)
        Me.CheckBoxOneForAll.TabIndex = 2
        Me.CheckBoxOneForAll.Text = "Apply Gain and Offset to all channels"
        Me.CheckBoxOneForAll.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'CheckBoxApplyGainAndOffset
        '
        Me.CheckBoxApplyGainAndOffset.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBoxApplyGainAndOffset.Enabled = False
        Me.CheckBoxApplyGainAndOffset.Location = New System.Drawing.Point(120, 37)
        Me.CheckBoxApplyGainAndOffset.Name = "CheckBoxApplyGainAndOffset"
        Me.CheckBoxApplyGainAndOffset.Size = New System.Drawing.Size(157, 31)
        Me.CheckBoxApplyGainAndOffset.TabIndex = 7
        Me.CheckBoxApplyGainAndOffset.Text = "Apply Gain and Offset" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "also to single ended"
        Me.CheckBoxApplyGainAndOffset.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'AinKalibrierung2OneForAll
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.CheckBoxApplyGainAndOffset)
        Me.Controls.Add(Me.CheckBoxOneForAll)
        Me.Name = "AinKalibrierung2OneForAll"
        Me.Size = New System.Drawing.Size(300, 75)
        Me.ResumeLayout(False)

    End Sub

End Class
