Partial Class About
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

    'Required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents panTop As System.Windows.Forms.Panel
    Friend WithEvents pabIcon As System.Windows.Forms.PictureBox
    Friend WithEvents panMiddle As System.Windows.Forms.Panel
    Friend WithEvents labCopyright As System.Windows.Forms.Label
    Friend WithEvents labVersion As System.Windows.Forms.Label
    Friend WithEvents labDescription As System.Windows.Forms.Label
    Friend WithEvents labTitle As System.Windows.Forms.Label
    Friend WithEvents LabelCLRVersion As System.Windows.Forms.Label
    Friend WithEvents LabelProcessArchitecture As System.Windows.Forms.Label
    Friend WithEvents LabelFramework As System.Windows.Forms.Label
    Friend WithEvents labWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents butOk As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panTop = New System.Windows.Forms.Panel
        Me.labDescription = New System.Windows.Forms.Label
        Me.labTitle = New System.Windows.Forms.Label
        Me.pabIcon = New System.Windows.Forms.PictureBox
        Me.panMiddle = New System.Windows.Forms.Panel
        Me.LabelCLRVersion = New System.Windows.Forms.Label
        Me.labWebsite = New System.Windows.Forms.LinkLabel
        Me.labVersion = New System.Windows.Forms.Label
        Me.labCopyright = New System.Windows.Forms.Label
        Me.LabelProcessArchitecture = New System.Windows.Forms.Label
        Me.LabelFramework = New System.Windows.Forms.Label
        Me.panTop.SuspendLayout()
        CType(Me.pabIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panMiddle.SuspendLayout()
        Me.SuspendLayout()
        '
        'panTop
        '
        Me.panTop.AutoScroll = True
        Me.panTop.Controls.Add(Me.labDescription)
        Me.panTop.Controls.Add(Me.labTitle)
        Me.panTop.Controls.Add(Me.pabIcon)
        Me.panTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.panTop.Location = New System.Drawing.Point(0, 0)
        Me.panTop.Name = "panTop"
        Me.panTop.Size = New System.Drawing.Size(411, 64)
        Me.panTop.TabIndex = 0
        '
        'labDescription
        '
        Me.labDescription.AutoSize = True
        Me.labDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.labDescription.Location = New System.Drawing.Point(64, 34)
        Me.labDescription.Name = "labDescription"
        Me.labDescription.Size = New System.Drawing.Size(115, 13)
        Me.labDescription.TabIndex = 1
        Me.labDescription.Text = "Application Description"
        '
        'labTitle
        '
        Me.labTitle.AutoSize = True
        Me.labTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.labTitle.Location = New System.Drawing.Point(64, 18)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(99, 13)
        Me.labTitle.TabIndex = 0
        Me.labTitle.Text = "Application Title"
        '
        'pabIcon
        '
        Me.pabIcon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pabIcon.Location = New System.Drawing.Point(16, 16)
        Me.pabIcon.Name = "pabIcon"
        Me.pabIcon.Size = New System.Drawing.Size(32, 32)
        Me.pabIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pabIcon.TabIndex = 8
        Me.pabIcon.TabStop = False
        '
        'panMiddle
        '
        Me.butOk = New System.Windows.Forms.Button
        Me.butOk.Location = New System.Drawing.Point(320, 140)
        Me.butOk.Name = "butOk"
        Me.butOk.Size = New System.Drawing.Size(75, 23)
        Me.butOk.Text = "OK"
        Me.panMiddle.Controls.Add(Me.butOk)
        Me.panMiddle.Controls.Add(Me.LabelFramework)
        Me.panMiddle.Controls.Add(Me.LabelProcessArchitecture)
        Me.panMiddle.Controls.Add(Me.LabelCLRVersion)
        Me.panMiddle.Controls.Add(Me.labWebsite)
        Me.panMiddle.Controls.Add(Me.labVersion)
        Me.panMiddle.Controls.Add(Me.labCopyright)
        Me.panMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panMiddle.Location = New System.Drawing.Point(0, 64)
        Me.panMiddle.Name = "panMiddle"
        Me.panMiddle.Size = New System.Drawing.Size(411, 173)
        Me.panMiddle.TabIndex = 1
        '
        'LabelCLRVersion
        '
        Me.LabelCLRVersion.AutoSize = True
        Me.LabelCLRVersion.Location = New System.Drawing.Point(64, 87)
        Me.LabelCLRVersion.Name = "LabelCLRVersion"
        Me.LabelCLRVersion.Size = New System.Drawing.Size(66, 13)
        Me.LabelCLRVersion.TabIndex = 3
        Me.LabelCLRVersion.Text = "CLR Version"
        '
        'labWebsite
        '
        Me.labWebsite.AutoSize = True
        Me.labWebsite.Location = New System.Drawing.Point(64, 62)
        Me.labWebsite.Name = "labWebsite"
        Me.labWebsite.Size = New System.Drawing.Size(80, 13)
        Me.labWebsite.TabIndex = 2
        Me.labWebsite.TabStop = True
        Me.labWebsite.Text = "www.vendor.example"
        '
        'labVersion
        '
        Me.labVersion.AutoSize = True
        Me.labVersion.Location = New System.Drawing.Point(64, 12)
        Me.labVersion.Name = "labVersion"
        Me.labVersion.Size = New System.Drawing.Size(42, 13)
        Me.labVersion.TabIndex = 0
        Me.labVersion.Text = "Version"
        '
        'labCopyright
        '
        Me.labCopyright.AutoSize = True
        Me.labCopyright.Location = New System.Drawing.Point(64, 37)
        Me.labCopyright.Name = "labCopyright"
        Me.labCopyright.Size = New System.Drawing.Size(51, 13)
        Me.labCopyright.TabIndex = 1
        Me.labCopyright.Text = "Copyright"
        '
        'LabelProcessArchitecture
        '
        Me.LabelProcessArchitecture.AutoSize = True
        Me.LabelProcessArchitecture.Location = New System.Drawing.Point(64, 137)
        Me.LabelProcessArchitecture.Name = "LabelProcessArchitecture"
        Me.LabelProcessArchitecture.Size = New System.Drawing.Size(105, 13)
        Me.LabelProcessArchitecture.TabIndex = 5
        Me.LabelProcessArchitecture.Text = "Process Architecture"
        '
        'LabelFramework
        '
        Me.LabelFramework.AutoSize = True
        Me.LabelFramework.Location = New System.Drawing.Point(64, 112)
        Me.LabelFramework.Name = "LabelFramework"
        Me.LabelFramework.Size = New System.Drawing.Size(97, 13)
        Me.LabelFramework.TabIndex = 7
        Me.LabelFramework.Text = "Framework Version"
        '
        'About
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(411, 237)
        Me.Controls.Add(Me.panMiddle)
        Me.Controls.Add(Me.panTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.butOk
        Me.Name = "About"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.panTop.ResumeLayout(False)
        Me.panTop.PerformLayout()
        CType(Me.pabIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panMiddle.ResumeLayout(False)
        Me.panMiddle.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
