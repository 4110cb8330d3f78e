<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RSxxx
    Inherits BasisFenster2

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabControlChannels As System.Windows.Forms.TabControl
    
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControlChannels = New System.Windows.Forms.TabControl()
        Me.PanelTop.SuspendLayout()
        Me.PanelMiddle.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelBottom
        '
        Me.PanelBottom.Location = New System.Drawing.Point(0, 446)
        Me.PanelBottom.Size = New System.Drawing.Size(387, 110)
        '
        'PanelTop
        '
        Me.PanelTop.MinimumSize = New System.Drawing.Size(250, 30)
        Me.PanelTop.Size = New System.Drawing.Size(387, 80)
        Me.PanelTop.Visible = False
        '
        'GroupBoxKanalKonfiguration
        '
        Me.GroupBoxKanalKonfiguration.Size = New System.Drawing.Size(379, 80)
        '
        'PanelMiddle
        '
        Me.PanelMiddle.AutoSize = True
        Me.PanelMiddle.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelMiddle.Controls.Add(Me.TabControlChannels)
        Me.PanelMiddle.Location = New System.Drawing.Point(0, 80)
        Me.PanelMiddle.Size = New System.Drawing.Size(387, 366)
        '
        'MenuItemShowChannelConfiguration
        '
        Me.MenuItemShowChannelConfiguration.Visible = False
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 556)
        Me.StatusBar.Size = New System.Drawing.Size(387, 23)
        '
        'TabControlChannels
        '
        Me.TabControlChannels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlChannels.Location = New System.Drawing.Point(4, 4)
        Me.TabControlChannels.Name = "TabControlChannels"
        Me.TabControlChannels.Padding = New System.Drawing.Point(0, 0)
        Me.TabControlChannels.SelectedIndex = 0
        Me.TabControlChannels.Size = New System.Drawing.Size(379, 358)
        Me.TabControlChannels.TabIndex = 0
        '
        'RSxxx
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(387, 579)
        Me.MinimumSize = New System.Drawing.Size(403, 435)
        Me.Name = "RSxxx"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Vorlage (Slot: 1, Address: 0)"
        Me.PanelTop.ResumeLayout(False)
        Me.PanelMiddle.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
