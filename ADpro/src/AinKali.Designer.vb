Partial Class AinKali
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents butUndo As System.Windows.Forms.Button
    Friend WithEvents butBeenden As System.Windows.Forms.Button
    Friend WithEvents gbxAnweisungen As System.Windows.Forms.GroupBox
    Friend WithEvents labAnweisungen As System.Windows.Forms.Label
    Friend WithEvents panBottom As System.Windows.Forms.Panel
    Friend WithEvents panMiddle As System.Windows.Forms.Panel
    Friend WithEvents gbxKanaele As System.Windows.Forms.GroupBox
    Friend WithEvents panTop1 As System.Windows.Forms.Panel
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.panBottom = New System.Windows.Forms.Panel()
        Me.butUndo = New System.Windows.Forms.Button()
        Me.butBeenden = New System.Windows.Forms.Button()
        Me.panTop1 = New System.Windows.Forms.Panel()
        Me.gbxAnweisungen = New System.Windows.Forms.GroupBox()
        Me.labAnweisungen = New System.Windows.Forms.Label()
        Me.panMiddle = New System.Windows.Forms.Panel()
        Me.gbxKanaele = New System.Windows.Forms.GroupBox()
        Me.StatusBar = New System.Windows.Forms.StatusBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.panBottom.SuspendLayout()
        Me.panTop1.SuspendLayout()
        Me.gbxAnweisungen.SuspendLayout()
        Me.panMiddle.SuspendLayout()
        Me.SuspendLayout()
        '
        'panBottom
        '
        Me.panBottom.Controls.Add(Me.butUndo)
        Me.panBottom.Controls.Add(Me.butBeenden)
        Me.panBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panBottom.Name = "panBottom"
        Me.panBottom.Size = New System.Drawing.Size(466, 30)
        Me.panBottom.TabIndex = 2
        '
        'butUndo
        '
        Me.butUndo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butUndo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.butUndo.Location = New System.Drawing.Point(309, 4)
        Me.butUndo.Name = "butUndo"
        Me.butUndo.TabIndex = 0
        Me.butUndo.Text = "Undo"
        '
        'butBeenden
        '
        Me.butBeenden.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butBeenden.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.butBeenden.Location = New System.Drawing.Point(388, 4)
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
        Me.panTop1.Name = "panTop1"
        Me.panTop1.Size = New System.Drawing.Size(466, 96)
        Me.panTop1.TabIndex = 0
        '
        'gbxAnweisungen
        '
        Me.gbxAnweisungen.Controls.Add(Me.labAnweisungen)
        Me.gbxAnweisungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxAnweisungen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbxAnweisungen.Name = "gbxAnweisungen"
        Me.gbxAnweisungen.TabIndex = 0
        Me.gbxAnweisungen.TabStop = False
        Me.gbxAnweisungen.Text = " Instructions"
        '
        'labAnweisungen
        '
        Me.labAnweisungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labAnweisungen.Name = "labAnweisungen"
        Me.labAnweisungen.TabIndex = 0
        Me.labAnweisungen.Text = "Step 1:  Apply 0 V to the input and adjust ""Offset"" until the ""Measured Input"" shows 0 V." & vbCrLf & _
            "Step 2:  Apply +9 V and adjust ""Gain"" until the ""Measured Input"" shows 9 V." & vbCrLf & _
            "Step 3:  Repeat step 1 and step 2 two times."
        '
        'panMiddle
        '
        Me.panMiddle.Controls.Add(Me.gbxKanaele)
        Me.panMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panMiddle.DockPadding.Left = 3
        Me.panMiddle.DockPadding.Right = 3
        Me.panMiddle.Name = "panMiddle"
        Me.panMiddle.TabIndex = 1
        '
        'gbxKanaele
        '
        Me.gbxKanaele.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxKanaele.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbxKanaele.Name = "gbxKanaele"
        Me.gbxKanaele.TabIndex = 0
        Me.gbxKanaele.TabStop = False
        Me.gbxKanaele.Text = " Channels"
        '
        'StatusBar
        '
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Text = "Connection discontinued"
        Me.StatusBar.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'AinKali
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(466, 240)
        Me.Controls.Add(Me.panMiddle)
        Me.Controls.Add(Me.panTop1)
        Me.Controls.Add(Me.panBottom)
        Me.Controls.Add(Me.StatusBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AinKali"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        Me.panBottom.ResumeLayout(False)
        Me.panTop1.ResumeLayout(False)
        Me.gbxAnweisungen.ResumeLayout(False)
        Me.panMiddle.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
