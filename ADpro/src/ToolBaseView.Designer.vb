<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ToolBaseView
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StatusStripBottom = New System.Windows.Forms.StatusStrip
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.AddressStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.SlotStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.MenuStripTop = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StayOnTopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStripBottom.SuspendLayout()
        Me.MenuStripTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStripBottom
        '
        Me.StatusStripBottom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel, Me.AddressStatusLabel, Me.SlotStatusLabel})
        Me.StatusStripBottom.Location = New System.Drawing.Point(0, 263)
        Me.StatusStripBottom.Name = "StatusStripBottom"
        Me.StatusStripBottom.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStripBottom.Size = New System.Drawing.Size(443, 22)
        Me.StatusStripBottom.SizingGrip = False
        Me.StatusStripBottom.TabIndex = 0
        Me.StatusStripBottom.Text = "Status"
        '
        'StatusLabel
        '
        Me.StatusLabel.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.StatusLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(352, 17)
        Me.StatusLabel.Spring = True
        Me.StatusLabel.Text = "Status"
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AddressStatusLabel
        '
        Me.AddressStatusLabel.Name = "AddressStatusLabel"
        Me.AddressStatusLabel.Size = New System.Drawing.Size(49, 17)
        Me.AddressStatusLabel.Text = "Address"
        '
        'SlotStatusLabel
        '
        Me.SlotStatusLabel.Name = "SlotStatusLabel"
        Me.SlotStatusLabel.Size = New System.Drawing.Size(27, 17)
        Me.SlotStatusLabel.Text = "Slot"
        '
        'MenuStripTop
        '
        Me.MenuStripTop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ViewToolStripMenuItem})
        Me.MenuStripTop.Location = New System.Drawing.Point(0, 0)
        Me.MenuStripTop.Name = "MenuStripTop"
        Me.MenuStripTop.Size = New System.Drawing.Size(443, 24)
        Me.MenuStripTop.TabIndex = 1
        Me.MenuStripTop.Text = "MenuStripTop"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.CloseToolStripMenuItem.Text = "&Close"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StayOnTopToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'StayOnTopToolStripMenuItem
        '
        Me.StayOnTopToolStripMenuItem.Name = "StayOnTopToolStripMenuItem"
        Me.StayOnTopToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.StayOnTopToolStripMenuItem.Text = "&Stay on top"
        '
        'ToolBaseView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 285)
        Me.Controls.Add(Me.StatusStripBottom)
        Me.Controls.Add(Me.MenuStripTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MainMenuStrip = Me.MenuStripTop
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ToolBaseView"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "ToolFormBase"
        Me.StatusStripBottom.ResumeLayout(False)
        Me.StatusStripBottom.PerformLayout()
        Me.MenuStripTop.ResumeLayout(False)
        Me.MenuStripTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents StatusStripBottom As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStripTop As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StayOnTopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents AddressStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SlotStatusLabel As System.Windows.Forms.ToolStripStatusLabel
End Class
