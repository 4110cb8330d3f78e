<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Basisformular
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowInstructionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemLine1 = New System.Windows.Forms.ToolStripSeparator()
        Me.StayOnTopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelConfiguration = New System.Windows.Forms.Panel()
        Me.GroupBoxConfiguration = New System.Windows.Forms.GroupBox()
        Me.PanelValues = New System.Windows.Forms.Panel()
        Me.PanelInstructions = New System.Windows.Forms.Panel()
        Me.GroupBoxInstructions = New System.Windows.Forms.GroupBox()
        Me.PanelAbstandhalterUnten = New System.Windows.Forms.Panel()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.PanelConfiguration.SuspendLayout()
        Me.PanelInstructions.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 326)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(611, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(93, 17)
        Me.ToolStripStatusLabel1.Text = "Connection Info"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ViewToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(611, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.ToolStripMenuItem1.Text = "&File"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.CloseToolStripMenuItem.Text = "&Close"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowConfigurationToolStripMenuItem, Me.ShowInstructionsToolStripMenuItem, Me.ToolStripMenuItemLine1, Me.StayOnTopToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'ShowConfigurationToolStripMenuItem
        '
        Me.ShowConfigurationToolStripMenuItem.Name = "ShowConfigurationToolStripMenuItem"
        Me.ShowConfigurationToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ShowConfigurationToolStripMenuItem.Text = "Show &Configuration"
        '
        'ShowInstructionsToolStripMenuItem
        '
        Me.ShowInstructionsToolStripMenuItem.Name = "ShowInstructionsToolStripMenuItem"
        Me.ShowInstructionsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ShowInstructionsToolStripMenuItem.Text = "Show &Instructions"
        '
        'ToolStripMenuItemLine1
        '
        Me.ToolStripMenuItemLine1.Name = "ToolStripMenuItemLine1"
        Me.ToolStripMenuItemLine1.Size = New System.Drawing.Size(177, 6)
        '
        'StayOnTopToolStripMenuItem
        '
        Me.StayOnTopToolStripMenuItem.Name = "StayOnTopToolStripMenuItem"
        Me.StayOnTopToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.StayOnTopToolStripMenuItem.Text = "Stay On &Top"
        '
        'PanelConfiguration
        '
        Me.PanelConfiguration.Controls.Add(Me.GroupBoxConfiguration)
        Me.PanelConfiguration.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelConfiguration.Location = New System.Drawing.Point(0, 24)
        Me.PanelConfiguration.Name = "PanelConfiguration"
        Me.PanelConfiguration.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.PanelConfiguration.Size = New System.Drawing.Size(611, 55)
        Me.PanelConfiguration.TabIndex = 2
        '
        'GroupBoxConfiguration
        '
        Me.GroupBoxConfiguration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxConfiguration.Location = New System.Drawing.Point(5, 0)
        Me.GroupBoxConfiguration.Name = "GroupBoxConfiguration"
        Me.GroupBoxConfiguration.Size = New System.Drawing.Size(601, 55)
        Me.GroupBoxConfiguration.TabIndex = 0
        Me.GroupBoxConfiguration.TabStop = False
        Me.GroupBoxConfiguration.Text = "Configuration"
        '
        'PanelValues
        '
        Me.PanelValues.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelValues.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelValues.Location = New System.Drawing.Point(0, 79)
        Me.PanelValues.Name = "PanelValues"
        Me.PanelValues.Padding = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.PanelValues.Size = New System.Drawing.Size(611, 42)
        Me.PanelValues.TabIndex = 3
        '
        'PanelInstructions
        '
        Me.PanelInstructions.Controls.Add(Me.GroupBoxInstructions)
        Me.PanelInstructions.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelInstructions.Location = New System.Drawing.Point(0, 121)
        Me.PanelInstructions.Name = "PanelInstructions"
        Me.PanelInstructions.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.PanelInstructions.Size = New System.Drawing.Size(611, 55)
        Me.PanelInstructions.TabIndex = 4
        '
        'GroupBoxInstructions
        '
        Me.GroupBoxInstructions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxInstructions.Location = New System.Drawing.Point(5, 0)
        Me.GroupBoxInstructions.Name = "GroupBoxInstructions"
        Me.GroupBoxInstructions.Size = New System.Drawing.Size(601, 55)
        Me.GroupBoxInstructions.TabIndex = 0
        Me.GroupBoxInstructions.TabStop = False
        Me.GroupBoxInstructions.Text = "Instructions"
        '
        'PanelAbstandhalterUnten
        '
        Me.PanelAbstandhalterUnten.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelAbstandhalterUnten.Location = New System.Drawing.Point(0, 321)
        Me.PanelAbstandhalterUnten.MinimumSize = New System.Drawing.Size(5, 5)
        Me.PanelAbstandhalterUnten.Name = "PanelAbstandhalterUnten"
        Me.PanelAbstandhalterUnten.Size = New System.Drawing.Size(611, 5)
        Me.PanelAbstandhalterUnten.TabIndex = 5
        '
        'Basisformular
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(611, 348)
        Me.Controls.Add(Me.PanelAbstandhalterUnten)
        Me.Controls.Add(Me.PanelInstructions)
        Me.Controls.Add(Me.PanelValues)
        Me.Controls.Add(Me.PanelConfiguration)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(200, 34)
        Me.Name = "Basisformular"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Basisformular"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.PanelConfiguration.ResumeLayout(False)
        Me.PanelInstructions.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Protected Friend WithEvents GroupBoxConfiguration As System.Windows.Forms.GroupBox
    Protected Friend WithEvents PanelConfiguration As System.Windows.Forms.Panel
    Protected Friend WithEvents PanelValues As System.Windows.Forms.Panel
    Protected Friend WithEvents PanelInstructions As System.Windows.Forms.Panel
    Protected Friend WithEvents ShowConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Protected Friend WithEvents ShowInstructionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Protected Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Protected Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Protected Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Protected Friend WithEvents ToolStripMenuItemLine1 As System.Windows.Forms.ToolStripSeparator
    Protected Friend WithEvents StayOnTopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Protected Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Protected Friend WithEvents GroupBoxInstructions As System.Windows.Forms.GroupBox
    Public WithEvents PanelAbstandhalterUnten As System.Windows.Forms.Panel
End Class
