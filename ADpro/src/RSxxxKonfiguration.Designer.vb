Partial Public Class RSxxxKonfiguration
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBoxInterface As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxTransferRate As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxParity As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxDataBits As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxStopBits As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxHandshake As System.Windows.Forms.ComboBox
    Friend WithEvents LabelTransferRate As System.Windows.Forms.Label
    Friend WithEvents LabelParity As System.Windows.Forms.Label
    Friend WithEvents LabelDataBits As System.Windows.Forms.Label
    Friend WithEvents LabelStopBits As System.Windows.Forms.Label
    Friend WithEvents LabelHandshake As System.Windows.Forms.Label
    Friend WithEvents GroupBoxAsciiSending As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxCr As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLf As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonOpen As System.Windows.Forms.Button
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Protected WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel As System.Windows.Forms.StatusBarPanel

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBoxInterface = New System.Windows.Forms.GroupBox()
        Me.LabelHandshake = New System.Windows.Forms.Label()
        Me.LabelStopBits = New System.Windows.Forms.Label()
        Me.LabelDataBits = New System.Windows.Forms.Label()
        Me.LabelParity = New System.Windows.Forms.Label()
        Me.LabelTransferRate = New System.Windows.Forms.Label()
        Me.ComboBoxHandshake = New System.Windows.Forms.ComboBox()
        Me.ComboBoxStopBits = New System.Windows.Forms.ComboBox()
        Me.ComboBoxDataBits = New System.Windows.Forms.ComboBox()
        Me.ComboBoxParity = New System.Windows.Forms.ComboBox()
        Me.ComboBoxTransferRate = New System.Windows.Forms.ComboBox()
        Me.GroupBoxAsciiSending = New System.Windows.Forms.GroupBox()
        Me.CheckBoxLf = New System.Windows.Forms.CheckBox()
        Me.CheckBoxCr = New System.Windows.Forms.CheckBox()
        Me.ButtonOpen = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.StatusBar = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanel = New System.Windows.Forms.StatusBarPanel()
        Me.GroupBoxInterface.SuspendLayout()
        Me.GroupBoxAsciiSending.SuspendLayout()
        CType(Me.StatusBarPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxInterface
        '
        Me.GroupBoxInterface.Controls.Add(Me.LabelHandshake)
        Me.GroupBoxInterface.Controls.Add(Me.LabelStopBits)
        Me.GroupBoxInterface.Controls.Add(Me.LabelDataBits)
        Me.GroupBoxInterface.Controls.Add(Me.LabelParity)
        Me.GroupBoxInterface.Controls.Add(Me.LabelTransferRate)
        Me.GroupBoxInterface.Controls.Add(Me.ComboBoxHandshake)
        Me.GroupBoxInterface.Controls.Add(Me.ComboBoxStopBits)
        Me.GroupBoxInterface.Controls.Add(Me.ComboBoxDataBits)
        Me.GroupBoxInterface.Controls.Add(Me.ComboBoxParity)
        Me.GroupBoxInterface.Controls.Add(Me.ComboBoxTransferRate)
        Me.GroupBoxInterface.Location = New System.Drawing.Point(4, 4)
        Me.GroupBoxInterface.Name = "GroupBoxInterface"
        Me.GroupBoxInterface.Size = New System.Drawing.Size(228, 148)
        Me.GroupBoxInterface.TabIndex = 0
        Me.GroupBoxInterface.TabStop = False
        Me.GroupBoxInterface.Text = " Interface"
        '
        'LabelHandshake
        '
        Me.LabelHandshake.AutoSize = True
        Me.LabelHandshake.Location = New System.Drawing.Point(12, 118)
        Me.LabelHandshake.Name = "LabelHandshake"
        Me.LabelHandshake.Size = New System.Drawing.Size(61, 16)
        Me.LabelHandshake.TabIndex = 9
        Me.LabelHandshake.Text = "Handshake"
        '
        'LabelStopBits
        '
        Me.LabelStopBits.AutoSize = True
        Me.LabelStopBits.Location = New System.Drawing.Point(12, 94)
        Me.LabelStopBits.Name = "LabelStopBits"
        Me.LabelStopBits.Size = New System.Drawing.Size(48, 16)
        Me.LabelStopBits.TabIndex = 8
        Me.LabelStopBits.Text = "Stop bits"
        '
        'LabelDataBits
        '
        Me.LabelDataBits.AutoSize = True
        Me.LabelDataBits.Location = New System.Drawing.Point(12, 70)
        Me.LabelDataBits.Name = "LabelDataBits"
        Me.LabelDataBits.Size = New System.Drawing.Size(49, 16)
        Me.LabelDataBits.TabIndex = 7
        Me.LabelDataBits.Text = "Data bits"
        '
        'LabelParity
        '
        Me.LabelParity.AutoSize = True
        Me.LabelParity.Location = New System.Drawing.Point(12, 46)
        Me.LabelParity.Name = "LabelParity"
        Me.LabelParity.Size = New System.Drawing.Size(33, 16)
        Me.LabelParity.TabIndex = 6
        Me.LabelParity.Text = "Parity"
        '
        'LabelTransferRate
        '
        Me.LabelTransferRate.AutoSize = True
        Me.LabelTransferRate.Location = New System.Drawing.Point(12, 22)
        Me.LabelTransferRate.Name = "LabelTransferRate"
        Me.LabelTransferRate.TabIndex = 5
        Me.LabelTransferRate.Text = "Transfer rate (bit/s)"
        '
        'ComboBoxHandshake
        '
        Me.ComboBoxHandshake.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxHandshake.Location = New System.Drawing.Point(92, 116)
        Me.ComboBoxHandshake.Name = "ComboBoxHandshake"
        Me.ComboBoxHandshake.Size = New System.Drawing.Size(124, 21)
        Me.ComboBoxHandshake.TabIndex = 4
        '
        'ComboBoxStopBits
        '
        Me.ComboBoxStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStopBits.Location = New System.Drawing.Point(148, 92)
        Me.ComboBoxStopBits.Name = "ComboBoxStopBits"
        Me.ComboBoxStopBits.Size = New System.Drawing.Size(68, 21)
        Me.ComboBoxStopBits.TabIndex = 3
        '
        'ComboBoxDataBits
        '
        Me.ComboBoxDataBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDataBits.Location = New System.Drawing.Point(148, 68)
        Me.ComboBoxDataBits.Name = "ComboBoxDataBits"
        Me.ComboBoxDataBits.Size = New System.Drawing.Size(68, 21)
        Me.ComboBoxDataBits.TabIndex = 2
        '
        'ComboBoxParity
        '
        Me.ComboBoxParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxParity.Location = New System.Drawing.Point(148, 44)
        Me.ComboBoxParity.Name = "ComboBoxParity"
        Me.ComboBoxParity.Size = New System.Drawing.Size(68, 21)
        Me.ComboBoxParity.TabIndex = 1
        '
        'ComboBoxTransferRate
        '
        Me.ComboBoxTransferRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTransferRate.Location = New System.Drawing.Point(148, 20)
        Me.ComboBoxTransferRate.Name = "ComboBoxTransferRate"
        Me.ComboBoxTransferRate.Size = New System.Drawing.Size(68, 21)
        Me.ComboBoxTransferRate.TabIndex = 0
        '
        'GroupBoxAsciiSending
        '
        Me.GroupBoxAsciiSending.Controls.Add(Me.CheckBoxLf)
        Me.GroupBoxAsciiSending.Controls.Add(Me.CheckBoxCr)
        Me.GroupBoxAsciiSending.Location = New System.Drawing.Point(4, 156)
        Me.GroupBoxAsciiSending.Name = "GroupBoxAsciiSending"
        Me.GroupBoxAsciiSending.Size = New System.Drawing.Size(228, 76)
        Me.GroupBoxAsciiSending.TabIndex = 1
        Me.GroupBoxAsciiSending.TabStop = False
        Me.GroupBoxAsciiSending.Text = "ASCII Sending"
        '
        'CheckBoxLf
        '
        Me.CheckBoxLf.Location = New System.Drawing.Point(16, 44)
        Me.CheckBoxLf.Name = "CheckBoxLf"
        Me.CheckBoxLf.Size = New System.Drawing.Size(200, 24)
        Me.CheckBoxLf.TabIndex = 1
        Me.CheckBoxLf.Text = "Send line ends with line feeds"
        '
        'CheckBoxCr
        '
        Me.CheckBoxCr.Location = New System.Drawing.Point(16, 20)
        Me.CheckBoxCr.Name = "CheckBoxCr"
        Me.CheckBoxCr.Size = New System.Drawing.Size(200, 24)
        Me.CheckBoxCr.TabIndex = 0
        Me.CheckBoxCr.Text = "Send line ends with carriage return"
        '
        'ButtonOpen
        '
        Me.ButtonOpen.Location = New System.Drawing.Point(4, 236)
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.Size = New System.Drawing.Size(112, 23)
        Me.ButtonOpen.TabIndex = 2
        Me.ButtonOpen.Text = "&Open interface"
        '
        'ButtonClose
        '
        Me.ButtonClose.Enabled = False
        Me.ButtonClose.Location = New System.Drawing.Point(120, 236)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(112, 23)
        Me.ButtonClose.TabIndex = 3
        Me.ButtonClose.Text = "&Close interface"
        '
        'ButtonExit
        '
        Me.ButtonExit.Location = New System.Drawing.Point(4, 264)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(228, 23)
        Me.ButtonExit.TabIndex = 4
        Me.ButtonExit.Text = "&Close"
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 291)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(236, 22)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 5
        Me.StatusBar.Text = "StatusBar1"
        '
        'StatusBarPanel
        '
        Me.StatusBarPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.[Raised]
        Me.StatusBarPanel.Text = "Connection"
        Me.StatusBarPanel.Width = 236
        '
        'RSxxxKonfiguration
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(236, 313)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonOpen)
        Me.Controls.Add(Me.GroupBoxAsciiSending)
        Me.Controls.Add(Me.GroupBoxInterface)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "RSxxxKonfiguration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "RSxxxKonfiguration"
        Me.GroupBoxInterface.ResumeLayout(False)
        Me.GroupBoxAsciiSending.ResumeLayout(False)
        CType(Me.StatusBarPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
