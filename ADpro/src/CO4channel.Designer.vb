<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO4channel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBoxChannel As System.Windows.Forms.GroupBox
    Friend WithEvents LabelMode As System.Windows.Forms.Label
    Friend WithEvents ComboBoxMode As System.Windows.Forms.ComboBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBoxChannel = New System.Windows.Forms.GroupBox
        Me.LabelMode = New System.Windows.Forms.Label
        Me.ComboBoxMode = New System.Windows.Forms.ComboBox
        Me.GroupBoxChannel.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxChannel
        '
        Me.GroupBoxChannel.Controls.Add(Me.LabelMode)
        Me.GroupBoxChannel.Controls.Add(Me.ComboBoxMode)
        Me.GroupBoxChannel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxChannel.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxChannel.Name = "GroupBoxChannel"
        Me.GroupBoxChannel.Size = New System.Drawing.Size(200, 139)
        Me.GroupBoxChannel.TabIndex = 3
        Me.GroupBoxChannel.TabStop = False
        Me.GroupBoxChannel.Text = " Channel"
        '
        'LabelMode
        '
        Me.LabelMode.AutoSize = True
        Me.LabelMode.Location = New System.Drawing.Point(12, 24)
        Me.LabelMode.Name = "LabelMode"
        Me.LabelMode.Size = New System.Drawing.Size(33, 16)
        Me.LabelMode.TabIndex = 4
        Me.LabelMode.Text = "Mode"
        Me.LabelMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxMode
        '
        Me.ComboBoxMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMode.Location = New System.Drawing.Point(92, 22)
        Me.ComboBoxMode.Name = "ComboBoxMode"
        Me.ComboBoxMode.Size = New System.Drawing.Size(96, 21)
        Me.ComboBoxMode.TabIndex = 3
        '
        'CO4channel
        '
        Me.Controls.Add(Me.GroupBoxChannel)
        Me.Name = "CO4channel"
        Me.Size = New System.Drawing.Size(200, 139)
        Me.GroupBoxChannel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
