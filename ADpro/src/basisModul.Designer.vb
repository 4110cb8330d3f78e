Partial Class basisModul

    Friend WithEvents labBezeichner As System.Windows.Forms.Label
    Friend WithEvents pbxLed As System.Windows.Forms.PictureBox
    Friend WithEvents labRevision As System.Windows.Forms.Label
    Friend WithEvents ModulTimer As System.Windows.Forms.Timer
    Friend WithEvents pbxLed3 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxLed2 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    Private components As System.ComponentModel.IContainer
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Me.labBezeichner = New System.Windows.Forms.Label
        Me.pbxLed = New System.Windows.Forms.PictureBox
        Me.labRevision = New System.Windows.Forms.Label
        Me.ModulTimer = New System.Windows.Forms.Timer(components)
        Me.pbxLed3 = New System.Windows.Forms.PictureBox
        Me.pbxLed2 = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.SuspendLayout()
        '
        'labBezeichner
        '
        Me.labBezeichner.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!)
        Me.labBezeichner.Location = New System.Drawing.Point(1, 1)
        Me.labBezeichner.Name = "labBezeichner"
        Me.labBezeichner.Size = New System.Drawing.Size(48, 30)
        Me.labBezeichner.TabIndex = 0
        Me.labBezeichner.Text = "Bezeichner"
        Me.labBezeichner.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbxLed
        '
        Me.pbxLed.Location = New System.Drawing.Point(20, 32)
        Me.pbxLed.Name = "pbxLed"
        Me.pbxLed.Size = New System.Drawing.Size(11, 11)
        Me.pbxLed.TabIndex = 1
        Me.pbxLed.TabStop = False
        '
        'labRevision
        '
        Me.labRevision.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRevision.Location = New System.Drawing.Point(1, 136)
        Me.labRevision.Name = "labRevision"
        Me.labRevision.Size = New System.Drawing.Size(48, 15)
        Me.labRevision.TabIndex = 2
        Me.labRevision.Text = "rev"
        Me.labRevision.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbxLed3
        '
        Me.pbxLed3.Location = New System.Drawing.Point(20, 50)
        Me.pbxLed3.Name = "pbxLed3"
        Me.pbxLed3.Size = New System.Drawing.Size(11, 11)
        Me.pbxLed3.TabIndex = 3
        Me.pbxLed3.TabStop = False
        '
        'pbxLed2
        '
        Me.pbxLed2.Location = New System.Drawing.Point(34, 50)
        Me.pbxLed2.Name = "pbxLed2"
        Me.pbxLed2.Size = New System.Drawing.Size(11, 11)
        Me.pbxLed2.TabIndex = 4
        Me.pbxLed2.TabStop = False
        '
        'basisModul
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Controls.Add(Me.pbxLed2)
        Me.Controls.Add(Me.pbxLed3)
        Me.Controls.Add(Me.labRevision)
        Me.Controls.Add(Me.pbxLed)
        Me.Controls.Add(Me.labBezeichner)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "basisModul"
        Me.Size = New System.Drawing.Size(50, 200)
        Me.ResumeLayout(False)

    End Sub

End Class
