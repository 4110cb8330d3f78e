Imports System.ComponentModel

Partial Class BasisFenster2
    Inherits basisfenster1

#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PanelTop = New System.Windows.Forms.Panel
        Me.GroupBoxKanalKonfiguration = New System.Windows.Forms.GroupBox
        Me.PanelBottom = New System.Windows.Forms.Panel
        Me.GroupBoxInstructions = New System.Windows.Forms.GroupBox
        Me.RichTextBoxInstructions = New System.Windows.Forms.RichTextBox
        Me.PanelMiddle = New System.Windows.Forms.Panel
        Me.MenuItemShowInstructions = New System.Windows.Forms.MenuItem
        Me.MenuItemShowChannelConfiguration = New System.Windows.Forms.MenuItem
        Me.PanelTop.SuspendLayout()
        Me.PanelBottom.SuspendLayout()
        Me.GroupBoxInstructions.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 123)
        Me.StatusBar.Size = New System.Drawing.Size(346, 23)
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.GroupBoxKanalKonfiguration)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PanelTop.Size = New System.Drawing.Size(346, 56)
        Me.PanelTop.TabIndex = 1
        '
        'GroupBoxKanalKonfiguration
        '
        Me.GroupBoxKanalKonfiguration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxKanalKonfiguration.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBoxKanalKonfiguration.Location = New System.Drawing.Point(4, 0)
        Me.GroupBoxKanalKonfiguration.Name = "GroupBoxKanalKonfiguration"
        Me.GroupBoxKanalKonfiguration.Size = New System.Drawing.Size(338, 56)
        Me.GroupBoxKanalKonfiguration.TabIndex = 0
        Me.GroupBoxKanalKonfiguration.TabStop = False
        Me.GroupBoxKanalKonfiguration.Text = " Channel Configuration"
        '
        'PanelBottom
        '
        Me.PanelBottom.Controls.Add(Me.GroupBoxInstructions)
        Me.PanelBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBottom.Location = New System.Drawing.Point(0, 73)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Padding = New System.Windows.Forms.Padding(4, 0, 4, 4)
        Me.PanelBottom.Size = New System.Drawing.Size(346, 50)
        Me.PanelBottom.TabIndex = 2
        '
        'GroupBoxInstructions
        '
        Me.GroupBoxInstructions.Controls.Add(Me.RichTextBoxInstructions)
        Me.GroupBoxInstructions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxInstructions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBoxInstructions.Location = New System.Drawing.Point(4, 0)
        Me.GroupBoxInstructions.Name = "GroupBoxInstructions"
        Me.GroupBoxInstructions.Size = New System.Drawing.Size(338, 46)
        Me.GroupBoxInstructions.TabIndex = 0
        Me.GroupBoxInstructions.TabStop = False
        Me.GroupBoxInstructions.Text = " Instructions"
        '
        'RichTextBoxInstructions
        '
        Me.RichTextBoxInstructions.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBoxInstructions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBoxInstructions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBoxInstructions.Location = New System.Drawing.Point(3, 16)
        Me.RichTextBoxInstructions.Name = "RichTextBoxInstructions"
        Me.RichTextBoxInstructions.ReadOnly = True
        Me.RichTextBoxInstructions.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBoxInstructions.Size = New System.Drawing.Size(332, 27)
        Me.RichTextBoxInstructions.TabIndex = 0
        Me.RichTextBoxInstructions.TabStop = False
        Me.RichTextBoxInstructions.Text = ""
        '
        'PanelMiddle
        '
        Me.PanelMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMiddle.Location = New System.Drawing.Point(0, 56)
        Me.PanelMiddle.Name = "PanelMiddle"
        Me.PanelMiddle.Padding = New System.Windows.Forms.Padding(4)
        Me.PanelMiddle.Size = New System.Drawing.Size(346, 17)
        Me.PanelMiddle.TabIndex = 3
        '
        'MenuItemShowInstructions
        '
        Me.MenuItemShowInstructions.Checked = True
        Me.MenuItemShowInstructions.Index = -1
        Me.MenuItemShowInstructions.Text = "Show instructions"
        '
        'MenuItemShowChannelConfiguration
        '
        Me.MenuItemShowChannelConfiguration.Checked = True
        Me.MenuItemShowChannelConfiguration.Index = -1
        Me.MenuItemShowChannelConfiguration.Text = "Show channel configuration"
        '
        'BasisFenster2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(346, 146)
        Me.Controls.Add(Me.PanelMiddle)
        Me.Controls.Add(Me.PanelBottom)
        Me.Controls.Add(Me.PanelTop)
        Me.Name = "BasisFenster2"
        Me.Text = "BasisFenster2"
        Me.Controls.SetChildIndex(Me.StatusBar, 0)
        Me.Controls.SetChildIndex(Me.PanelTop, 0)
        Me.Controls.SetChildIndex(Me.PanelBottom, 0)
        Me.Controls.SetChildIndex(Me.PanelMiddle, 0)
        Me.PanelTop.ResumeLayout(False)
        Me.PanelBottom.ResumeLayout(False)
        Me.GroupBoxInstructions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Eigenschaften"
    Friend WithEvents GroupBoxInstructions As System.Windows.Forms.GroupBox

    Friend WithEvents RichTextBoxInstructions As System.Windows.Forms.RichTextBox

    Protected Friend WithEvents PanelBottom As System.Windows.Forms.Panel

    Protected Friend WithEvents PanelTop As System.Windows.Forms.Panel

    Protected Friend WithEvents GroupBoxKanalKonfiguration As System.Windows.Forms.GroupBox

    Protected Friend WithEvents PanelMiddle As System.Windows.Forms.Panel

    Public WithEvents MenuItemShowChannelConfiguration As System.Windows.Forms.MenuItem

    Public WithEvents MenuItemShowInstructions As System.Windows.Forms.MenuItem

#End Region

End Class
