<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CANKonfiguration
    Inherits System.Windows.Forms.Form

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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBoxInterface = New System.Windows.Forms.GroupBox
        Me.ComboBoxBaudrate = New System.Windows.Forms.ComboBox
        Me.LabelBaudrate = New System.Windows.Forms.Label
        Me.GroupBoxMessageObjects = New System.Windows.Forms.GroupBox
        Me.TabControlMessageObjects = New System.Windows.Forms.TabControl
        Me.ButtonOpenInterface = New System.Windows.Forms.Button
        Me.ButtonCloseInterface = New System.Windows.Forms.Button
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.GroupBoxInterface.SuspendLayout()
        Me.GroupBoxMessageObjects.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxInterface
        '
        Me.GroupBoxInterface.Controls.Add(Me.ComboBoxBaudrate)
        Me.GroupBoxInterface.Controls.Add(Me.LabelBaudrate)
        Me.GroupBoxInterface.Location = New System.Drawing.Point(4, 2)
        Me.GroupBoxInterface.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBoxInterface.Name = "GroupBoxInterface"
        Me.GroupBoxInterface.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBoxInterface.Size = New System.Drawing.Size(284, 56)
        Me.GroupBoxInterface.TabIndex = 0
        Me.GroupBoxInterface.TabStop = False
        Me.GroupBoxInterface.Text = "Interface"
        '
        'ComboBoxBaudrate
        '
        Me.ComboBoxBaudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBaudrate.FormattingEnabled = True
        Me.ComboBoxBaudrate.Location = New System.Drawing.Point(88, 21)
        Me.ComboBoxBaudrate.Name = "ComboBoxBaudrate"
        Me.ComboBoxBaudrate.Size = New System.Drawing.Size(75, 21)
        Me.ComboBoxBaudrate.TabIndex = 1
        '
        'LabelBaudrate
        '
        Me.LabelBaudrate.AutoSize = True
        Me.LabelBaudrate.Location = New System.Drawing.Point(16, 24)
        Me.LabelBaudrate.Name = "LabelBaudrate"
        Me.LabelBaudrate.Size = New System.Drawing.Size(50, 13)
        Me.LabelBaudrate.TabIndex = 0
        Me.LabelBaudrate.Text = "Baudrate"
        '
        'GroupBoxMessageObjects
        '
        Me.GroupBoxMessageObjects.Controls.Add(Me.TabControlMessageObjects)
        Me.GroupBoxMessageObjects.Location = New System.Drawing.Point(4, 61)
        Me.GroupBoxMessageObjects.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBoxMessageObjects.Name = "GroupBoxMessageObjects"
        Me.GroupBoxMessageObjects.Padding = New System.Windows.Forms.Padding(6)
        Me.GroupBoxMessageObjects.Size = New System.Drawing.Size(284, 217)
        Me.GroupBoxMessageObjects.TabIndex = 1
        Me.GroupBoxMessageObjects.TabStop = False
        Me.GroupBoxMessageObjects.Text = "Message Objects"
        '
        'TabControlMessageObjects
        '
        Me.TabControlMessageObjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlMessageObjects.Location = New System.Drawing.Point(6, 19)
        Me.TabControlMessageObjects.Margin = New System.Windows.Forms.Padding(6)
        Me.TabControlMessageObjects.Name = "TabControlMessageObjects"
        Me.TabControlMessageObjects.SelectedIndex = 0
        Me.TabControlMessageObjects.Size = New System.Drawing.Size(272, 192)
        Me.TabControlMessageObjects.TabIndex = 0
        '
        'ButtonOpenInterface
        '
        Me.ButtonOpenInterface.Location = New System.Drawing.Point(4, 285)
        Me.ButtonOpenInterface.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ButtonOpenInterface.Name = "ButtonOpenInterface"
        Me.ButtonOpenInterface.Size = New System.Drawing.Size(139, 23)
        Me.ButtonOpenInterface.TabIndex = 2
        Me.ButtonOpenInterface.Text = "&Open Interface"
        Me.ButtonOpenInterface.UseVisualStyleBackColor = True
        '
        'ButtonCloseInterface
        '
        Me.ButtonCloseInterface.Location = New System.Drawing.Point(149, 285)
        Me.ButtonCloseInterface.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.ButtonCloseInterface.Name = "ButtonCloseInterface"
        Me.ButtonCloseInterface.Size = New System.Drawing.Size(139, 23)
        Me.ButtonCloseInterface.TabIndex = 3
        Me.ButtonCloseInterface.Text = "C&lose Interface"
        Me.ButtonCloseInterface.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(4, 314)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(284, 23)
        Me.ButtonClose.TabIndex = 4
        Me.ButtonClose.Text = "&Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'CANKonfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(293, 342)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonCloseInterface)
        Me.Controls.Add(Me.ButtonOpenInterface)
        Me.Controls.Add(Me.GroupBoxMessageObjects)
        Me.Controls.Add(Me.GroupBoxInterface)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CANKonfiguration"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "CANKonfiguration"
        Me.TopMost = True
        Me.GroupBoxInterface.ResumeLayout(False)
        Me.GroupBoxInterface.PerformLayout()
        Me.GroupBoxMessageObjects.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxInterface As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxMessageObjects As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxBaudrate As System.Windows.Forms.ComboBox
    Friend WithEvents LabelBaudrate As System.Windows.Forms.Label
    Friend WithEvents TabControlMessageObjects As System.Windows.Forms.TabControl
    Friend WithEvents ButtonOpenInterface As System.Windows.Forms.Button
    Friend WithEvents ButtonCloseInterface As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
End Class
