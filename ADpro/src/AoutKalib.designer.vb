Partial Class AoutKalib
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents AK As AoutKalibrierkanal
    Friend WithEvents butUndo As System.Windows.Forms.Button
    Friend WithEvents butBeenden As System.Windows.Forms.Button
    Friend WithEvents gbxAnweisungen As System.Windows.Forms.GroupBox
    Friend WithEvents tbxSchritt3 As System.Windows.Forms.TextBox
    Friend WithEvents tbxSchritt2 As System.Windows.Forms.TextBox
    Friend WithEvents labSchritt3 As System.Windows.Forms.Label
    Friend WithEvents labSchritt2 As System.Windows.Forms.Label
    Friend WithEvents labSchritt1 As System.Windows.Forms.Label
    Friend WithEvents tbxSchritt1 As System.Windows.Forms.TextBox
    Friend WithEvents panBottom As System.Windows.Forms.Panel
    Friend WithEvents panMiddle As System.Windows.Forms.Panel
    Friend WithEvents gbxKanaele As System.Windows.Forms.GroupBox
    Friend WithEvents panTop1 As System.Windows.Forms.Panel
    Friend WithEvents panTop2 As System.Windows.Forms.Panel
    Friend WithEvents gbxDigits As System.Windows.Forms.GroupBox
    Friend WithEvents rbuLow As System.Windows.Forms.RadioButton
    Friend WithEvents rbuNull As System.Windows.Forms.RadioButton
    Friend WithEvents rbuHigh As System.Windows.Forms.RadioButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panBottom = New System.Windows.Forms.Panel()
        Me.butUndo = New System.Windows.Forms.Button()
        Me.butBeenden = New System.Windows.Forms.Button()
        Me.panTop1 = New System.Windows.Forms.Panel()
        Me.gbxAnweisungen = New System.Windows.Forms.GroupBox()
        Me.tbxSchritt3 = New System.Windows.Forms.TextBox()
        Me.tbxSchritt2 = New System.Windows.Forms.TextBox()
        Me.labSchritt3 = New System.Windows.Forms.Label()
        Me.labSchritt2 = New System.Windows.Forms.Label()
        Me.labSchritt1 = New System.Windows.Forms.Label()
        Me.tbxSchritt1 = New System.Windows.Forms.TextBox()
        Me.panMiddle = New System.Windows.Forms.Panel()
        Me.gbxKanaele = New System.Windows.Forms.GroupBox()
        Me.panTop2 = New System.Windows.Forms.Panel()
        Me.gbxDigits = New System.Windows.Forms.GroupBox()
        Me.rbuLow = New System.Windows.Forms.RadioButton()
        Me.rbuNull = New System.Windows.Forms.RadioButton()
        Me.rbuHigh = New System.Windows.Forms.RadioButton()
        Me.panBottom.SuspendLayout()
        Me.panTop1.SuspendLayout()
        Me.gbxAnweisungen.SuspendLayout()
        Me.panMiddle.SuspendLayout()
        Me.panTop2.SuspendLayout()
        Me.gbxDigits.SuspendLayout()
        Me.SuspendLayout()
        '
        'panBottom
        '
        Me.panBottom.Controls.Add(Me.butUndo)
        Me.panBottom.Controls.Add(Me.butBeenden)
        Me.panBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panBottom.DockPadding.Bottom = 3
        Me.panBottom.DockPadding.Left = 3
        Me.panBottom.DockPadding.Right = 3
        Me.panBottom.DockPadding.Top = 4
        Me.panBottom.Location = New System.Drawing.Point(0, 261)
        Me.panBottom.Name = "panBottom"
        Me.panBottom.Size = New System.Drawing.Size(309, 30)
        Me.panBottom.TabIndex = 3
        '
        'butUndo
        '
        Me.butUndo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butUndo.CausesValidation = False
        Me.butUndo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.butUndo.Location = New System.Drawing.Point(152, 4)
        Me.butUndo.Name = "butUndo"
        Me.butUndo.TabIndex = 0
        Me.butUndo.Text = "Undo"
        '
        'butBeenden
        '
        Me.butBeenden.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butBeenden.CausesValidation = False
        Me.butBeenden.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.butBeenden.Location = New System.Drawing.Point(231, 4)
        Me.butBeenden.Name = "butBeenden"
        Me.butBeenden.TabIndex = 1
        Me.butBeenden.Text = "Close"
        '
        'panTop1
        '
        Me.panTop1.Controls.Add(Me.gbxAnweisungen)
        Me.panTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.panTop1.DockPadding.Left = 3
        Me.panTop1.DockPadding.Right = 3
        Me.panTop1.Location = New System.Drawing.Point(0, 0)
        Me.panTop1.Name = "panTop1"
        Me.panTop1.Size = New System.Drawing.Size(309, 112)
        Me.panTop1.TabIndex = 0
        '
        'gbxAnweisungen
        '
        Me.gbxAnweisungen.Controls.Add(Me.tbxSchritt3)
        Me.gbxAnweisungen.Controls.Add(Me.tbxSchritt2)
        Me.gbxAnweisungen.Controls.Add(Me.labSchritt3)
        Me.gbxAnweisungen.Controls.Add(Me.labSchritt2)
        Me.gbxAnweisungen.Controls.Add(Me.labSchritt1)
        Me.gbxAnweisungen.Controls.Add(Me.tbxSchritt1)
        Me.gbxAnweisungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxAnweisungen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbxAnweisungen.Location = New System.Drawing.Point(3, 0)
        Me.gbxAnweisungen.Name = "gbxAnweisungen"
        Me.gbxAnweisungen.Size = New System.Drawing.Size(303, 112)
        Me.gbxAnweisungen.TabIndex = 0
        Me.gbxAnweisungen.TabStop = False
        Me.gbxAnweisungen.Text = " Instructions"
        '
        'tbxSchritt3
        '
        Me.tbxSchritt3.AutoSize = False
        Me.tbxSchritt3.BackColor = System.Drawing.SystemColors.Control
        Me.tbxSchritt3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbxSchritt3.Location = New System.Drawing.Point(56, 84)
        Me.tbxSchritt3.Multiline = True
        Me.tbxSchritt3.Name = "tbxSchritt3"
        Me.tbxSchritt3.ReadOnly = True
        Me.tbxSchritt3.Size = New System.Drawing.Size(224, 16)
        Me.tbxSchritt3.TabIndex = 5
        Me.tbxSchritt3.TabStop = False
        Me.tbxSchritt3.Text = "Repeat step 1 and step 2 two times"
        '
        'tbxSchritt2
        '
        Me.tbxSchritt2.AutoSize = False
        Me.tbxSchritt2.BackColor = System.Drawing.SystemColors.Control
        Me.tbxSchritt2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbxSchritt2.Location = New System.Drawing.Point(56, 52)
        Me.tbxSchritt2.Multiline = True
        Me.tbxSchritt2.Name = "tbxSchritt2"
        Me.tbxSchritt2.ReadOnly = True
        Me.tbxSchritt2.Size = New System.Drawing.Size(224, 32)
        Me.tbxSchritt2.TabIndex = 3
        Me.tbxSchritt2.TabStop = False
        Me.tbxSchritt2.Text = "Set ""Output Digits"" to 64080 and adjust ""Gain"" until you get the ""Expected Output" & _
            """ voltage"
        '
        'labSchritt3
        '
        Me.labSchritt3.Location = New System.Drawing.Point(8, 84)
        Me.labSchritt3.Name = "labSchritt3"
        Me.labSchritt3.Size = New System.Drawing.Size(40, 16)
        Me.labSchritt3.TabIndex = 4
        Me.labSchritt3.Text = "Step 3:"
        '
        'labSchritt2
        '
        Me.labSchritt2.Location = New System.Drawing.Point(8, 52)
        Me.labSchritt2.Name = "labSchritt2"
        Me.labSchritt2.Size = New System.Drawing.Size(40, 16)
        Me.labSchritt2.TabIndex = 2
        Me.labSchritt2.Text = "Step 2:"
        '
        'labSchritt1
        '
        Me.labSchritt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSchritt1.Location = New System.Drawing.Point(8, 20)
        Me.labSchritt1.Name = "labSchritt1"
        Me.labSchritt1.Size = New System.Drawing.Size(40, 16)
        Me.labSchritt1.TabIndex = 0
        Me.labSchritt1.Text = "Step 1:"
        '
        'tbxSchritt1
        '
        Me.tbxSchritt1.AutoSize = False
        Me.tbxSchritt1.BackColor = System.Drawing.SystemColors.Control
        Me.tbxSchritt1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbxSchritt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxSchritt1.Location = New System.Drawing.Point(56, 20)
        Me.tbxSchritt1.Multiline = True
        Me.tbxSchritt1.Name = "tbxSchritt1"
        Me.tbxSchritt1.ReadOnly = True
        Me.tbxSchritt1.Size = New System.Drawing.Size(224, 32)
        Me.tbxSchritt1.TabIndex = 1
        Me.tbxSchritt1.TabStop = False
        Me.tbxSchritt1.Text = "Set ""Output Digits"" to 1456 and adjust ""Offset"" until you get the ""Expected Outpu" & _
            "t"" voltage"
        '
        'panMiddle
        '
        Me.panMiddle.Controls.Add(Me.gbxKanaele)
        Me.panMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panMiddle.DockPadding.Left = 3
        Me.panMiddle.DockPadding.Right = 3
        Me.panMiddle.Location = New System.Drawing.Point(0, 160)
        Me.panMiddle.Name = "panMiddle"
        Me.panMiddle.Size = New System.Drawing.Size(309, 101)
        Me.panMiddle.TabIndex = 2
        '
        'gbxKanaele
        '
        Me.gbxKanaele.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxKanaele.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbxKanaele.Location = New System.Drawing.Point(3, 0)
        Me.gbxKanaele.Name = "gbxKanaele"
        Me.gbxKanaele.Size = New System.Drawing.Size(303, 101)
        Me.gbxKanaele.TabIndex = 0
        Me.gbxKanaele.TabStop = False
        Me.gbxKanaele.Text = " Channels"
        '
        'panTop2
        '
        Me.panTop2.Controls.Add(Me.gbxDigits)
        Me.panTop2.Dock = System.Windows.Forms.DockStyle.Top
        Me.panTop2.DockPadding.Left = 3
        Me.panTop2.DockPadding.Right = 3
        Me.panTop2.Location = New System.Drawing.Point(0, 112)
        Me.panTop2.Name = "panTop2"
        Me.panTop2.Size = New System.Drawing.Size(309, 48)
        Me.panTop2.TabIndex = 1
        '
        'gbxDigits
        '
        Me.gbxDigits.Controls.Add(Me.rbuLow)
        Me.gbxDigits.Controls.Add(Me.rbuNull)
        Me.gbxDigits.Controls.Add(Me.rbuHigh)
        Me.gbxDigits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxDigits.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbxDigits.Location = New System.Drawing.Point(3, 0)
        Me.gbxDigits.Name = "gbxDigits"
        Me.gbxDigits.Size = New System.Drawing.Size(303, 48)
        Me.gbxDigits.TabIndex = 0
        Me.gbxDigits.TabStop = False
        Me.gbxDigits.Text = " Output Digits"
        '
        'rbuLow
        '
        Me.rbuLow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbuLow.Location = New System.Drawing.Point(220, 20)
        Me.rbuLow.Name = "rbuLow"
        Me.rbuLow.Size = New System.Drawing.Size(56, 16)
        Me.rbuLow.TabIndex = 2
        Me.rbuLow.Text = "1456"
        '
        'rbuNull
        '
        Me.rbuNull.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbuNull.Location = New System.Drawing.Point(124, 20)
        Me.rbuNull.Name = "rbuNull"
        Me.rbuNull.Size = New System.Drawing.Size(56, 16)
        Me.rbuNull.TabIndex = 1
        Me.rbuNull.Text = "32768"
        '
        'rbuHigh
        '
        Me.rbuHigh.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbuHigh.Location = New System.Drawing.Point(28, 20)
        Me.rbuHigh.Name = "rbuHigh"
        Me.rbuHigh.Size = New System.Drawing.Size(56, 16)
        Me.rbuHigh.TabIndex = 0
        Me.rbuHigh.Text = "64080"
        '
        'AoutKalib
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(309, 291)
        Me.Controls.Add(Me.panMiddle)
        Me.Controls.Add(Me.panTop2)
        Me.Controls.Add(Me.panTop1)
        Me.Controls.Add(Me.panBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AoutKalib"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Exit"
        Me.TopMost = True
        Me.panBottom.ResumeLayout(False)
        Me.panTop1.ResumeLayout(False)
        Me.gbxAnweisungen.ResumeLayout(False)
        Me.panMiddle.ResumeLayout(False)
        Me.panTop2.ResumeLayout(False)
        Me.gbxDigits.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
