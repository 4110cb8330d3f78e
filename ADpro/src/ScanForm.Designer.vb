<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScanForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents labProzessor As System.Windows.Forms.Label
    Friend WithEvents labDeviceNo As System.Windows.Forms.Label
    Friend WithEvents chbBtlFilePath As System.Windows.Forms.CheckBox
    Friend WithEvents gbxBtlFilePath As System.Windows.Forms.GroupBox
    Friend WithEvents gbxCpuModul As System.Windows.Forms.GroupBox
    Friend WithEvents tbxBtlFilePath As System.Windows.Forms.TextBox
    Friend WithEvents butOpen As System.Windows.Forms.Button
    Friend WithEvents gbxOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chbAppStart As System.Windows.Forms.CheckBox
    Friend WithEvents cbxProzessor As System.Windows.Forms.ComboBox
    Friend WithEvents fbdBtlFilePath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents butscan As System.Windows.Forms.Button
    Friend WithEvents LabelHex As System.Windows.Forms.Label
    Friend WithEvents DeviceNoBox1 As Valdavio.DeviceNoBox
    Friend WithEvents butCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScanForm))
        Me.labProzessor = New System.Windows.Forms.Label
        Me.labDeviceNo = New System.Windows.Forms.Label
        Me.chbBtlFilePath = New System.Windows.Forms.CheckBox
        Me.gbxBtlFilePath = New System.Windows.Forms.GroupBox
        Me.butOpen = New System.Windows.Forms.Button
        Me.tbxBtlFilePath = New System.Windows.Forms.TextBox
        Me.gbxCpuModul = New System.Windows.Forms.GroupBox
        Me.LabelHex = New System.Windows.Forms.Label
        Me.cbxProzessor = New System.Windows.Forms.ComboBox
        Me.gbxOptions = New System.Windows.Forms.GroupBox
        Me.chbAppStart = New System.Windows.Forms.CheckBox
        Me.fbdBtlFilePath = New System.Windows.Forms.FolderBrowserDialog
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.butCancel = New System.Windows.Forms.Button
        Me.butscan = New System.Windows.Forms.Button
        Me.DeviceNoBox1 = New Valdavio.DeviceNoBox
        Me.gbxBtlFilePath.SuspendLayout()
        Me.gbxCpuModul.SuspendLayout()
        Me.gbxOptions.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'labProzessor
        '
        Me.labProzessor.AutoSize = True
        Me.labProzessor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labProzessor.Location = New System.Drawing.Point(12, 22)
        Me.labProzessor.Name = "labProzessor"
        Me.labProzessor.Size = New System.Drawing.Size(54, 13)
        Me.labProzessor.TabIndex = 4
        Me.labProzessor.Text = "Processor"
        Me.labProzessor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labDeviceNo
        '
        Me.labDeviceNo.AutoSize = True
        Me.labDeviceNo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labDeviceNo.Location = New System.Drawing.Point(12, 52)
        Me.labDeviceNo.Name = "labDeviceNo"
        Me.labDeviceNo.Size = New System.Drawing.Size(61, 13)
        Me.labDeviceNo.TabIndex = 6
        Me.labDeviceNo.Text = "Device No."
        Me.labDeviceNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chbBtlFilePath
        '
        Me.chbBtlFilePath.CausesValidation = False
        Me.chbBtlFilePath.Checked = True
        Me.chbBtlFilePath.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbBtlFilePath.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chbBtlFilePath.Location = New System.Drawing.Point(12, 22)
        Me.chbBtlFilePath.Name = "chbBtlFilePath"
        Me.chbBtlFilePath.Size = New System.Drawing.Size(80, 16)
        Me.chbBtlFilePath.TabIndex = 9
        Me.chbBtlFilePath.Text = "Use default"
        '
        'gbxBtlFilePath
        '
        Me.gbxBtlFilePath.Controls.Add(Me.butOpen)
        Me.gbxBtlFilePath.Controls.Add(Me.tbxBtlFilePath)
        Me.gbxBtlFilePath.Controls.Add(Me.chbBtlFilePath)
        Me.gbxBtlFilePath.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxBtlFilePath.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbxBtlFilePath.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbxBtlFilePath.Location = New System.Drawing.Point(3, 84)
        Me.gbxBtlFilePath.Name = "gbxBtlFilePath"
        Me.gbxBtlFilePath.Size = New System.Drawing.Size(229, 74)
        Me.gbxBtlFilePath.TabIndex = 8
        Me.gbxBtlFilePath.TabStop = False
        Me.gbxBtlFilePath.Text = " BTL file path"
        '
        'butOpen
        '
        Me.butOpen.CausesValidation = False
        Me.butOpen.Enabled = False
        Me.butOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butOpen.ForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.butOpen.Image = CType(resources.GetObject("butOpen.Image"), System.Drawing.Image)
        Me.butOpen.Location = New System.Drawing.Point(199, 44)
        Me.butOpen.Name = "butOpen"
        Me.butOpen.Size = New System.Drawing.Size(20, 20)
        Me.butOpen.TabIndex = 11
        '
        'tbxBtlFilePath
        '
        Me.tbxBtlFilePath.Enabled = False
        Me.tbxBtlFilePath.Location = New System.Drawing.Point(12, 44)
        Me.tbxBtlFilePath.Name = "tbxBtlFilePath"
        Me.tbxBtlFilePath.Size = New System.Drawing.Size(181, 20)
        Me.tbxBtlFilePath.TabIndex = 10
        '
        'gbxCpuModul
        '
        Me.gbxCpuModul.Controls.Add(Me.DeviceNoBox1)
        Me.gbxCpuModul.Controls.Add(Me.LabelHex)
        Me.gbxCpuModul.Controls.Add(Me.cbxProzessor)
        Me.gbxCpuModul.Controls.Add(Me.labProzessor)
        Me.gbxCpuModul.Controls.Add(Me.labDeviceNo)
        Me.gbxCpuModul.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxCpuModul.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbxCpuModul.Location = New System.Drawing.Point(3, 2)
        Me.gbxCpuModul.Name = "gbxCpuModul"
        Me.gbxCpuModul.Size = New System.Drawing.Size(229, 82)
        Me.gbxCpuModul.TabIndex = 3
        Me.gbxCpuModul.TabStop = False
        Me.gbxCpuModul.Text = " CPU module"
        '
        'LabelHex
        '
        Me.LabelHex.AutoSize = True
        Me.LabelHex.Location = New System.Drawing.Point(196, 52)
        Me.LabelHex.Name = "LabelHex"
        Me.LabelHex.Size = New System.Drawing.Size(26, 13)
        Me.LabelHex.TabIndex = 8
        Me.LabelHex.Text = "Hex"
        '
        'cbxProzessor
        '
        Me.cbxProzessor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxProzessor.Location = New System.Drawing.Point(88, 20)
        Me.cbxProzessor.Name = "cbxProzessor"
        Me.cbxProzessor.Size = New System.Drawing.Size(56, 21)
        Me.cbxProzessor.TabIndex = 5
        '
        'gbxOptions
        '
        Me.gbxOptions.Controls.Add(Me.chbAppStart)
        Me.gbxOptions.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxOptions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbxOptions.Location = New System.Drawing.Point(3, 158)
        Me.gbxOptions.Name = "gbxOptions"
        Me.gbxOptions.Size = New System.Drawing.Size(229, 50)
        Me.gbxOptions.TabIndex = 12
        Me.gbxOptions.TabStop = False
        Me.gbxOptions.Text = " Options"
        '
        'chbAppStart
        '
        Me.chbAppStart.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chbAppStart.Location = New System.Drawing.Point(12, 22)
        Me.chbAppStart.Name = "chbAppStart"
        Me.chbAppStart.Size = New System.Drawing.Size(196, 16)
        Me.chbAppStart.TabIndex = 13
        Me.chbAppStart.Text = "Use as default on application start"
        '
        'fbdBtlFilePath
        '
        Me.fbdBtlFilePath.ShowNewFolderButton = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.butCancel)
        Me.Panel1.Controls.Add(Me.butscan)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 208)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(229, 32)
        Me.Panel1.TabIndex = 0
        '
        'butCancel
        '
        Me.butCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCancel.CausesValidation = False
        Me.butCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.butCancel.Location = New System.Drawing.Point(75, 5)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(75, 23)
        Me.butCancel.TabIndex = 1
        Me.butCancel.Text = "Cancel"
        '
        'butscan
        '
        Me.butscan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butscan.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.butscan.Location = New System.Drawing.Point(154, 5)
        Me.butscan.Name = "butscan"
        Me.butscan.Size = New System.Drawing.Size(75, 23)
        Me.butscan.TabIndex = 2
        Me.butscan.Text = "Scan"
        '
        'DeviceNoBox1
        '
        Me.DeviceNoBox1.FormattingEnabled = True
        Me.DeviceNoBox1.ItemHeight = 18
        Me.DeviceNoBox1.Location = New System.Drawing.Point(88, 47)
        Me.DeviceNoBox1.Name = "DeviceNoBox1"
        Me.DeviceNoBox1.Size = New System.Drawing.Size(105, 24)
        Me.DeviceNoBox1.TabIndex = 9
        '
        'ScanForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(235, 240)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.gbxOptions)
        Me.Controls.Add(Me.gbxBtlFilePath)
        Me.Controls.Add(Me.gbxCpuModul)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ScanForm"
        Me.Padding = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scan"
        Me.gbxBtlFilePath.ResumeLayout(False)
        Me.gbxBtlFilePath.PerformLayout()
        Me.gbxCpuModul.ResumeLayout(False)
        Me.gbxCpuModul.PerformLayout()
        Me.gbxOptions.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
