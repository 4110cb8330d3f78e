Partial Class Ain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents myMenu As System.Windows.Forms.MainMenu
    Friend WithEvents File As System.Windows.Forms.MenuItem
    Friend WithEvents mitExit As System.Windows.Forms.MenuItem
    Friend WithEvents View As System.Windows.Forms.MenuItem
    Friend WithEvents ShowBars As System.Windows.Forms.MenuItem
    Friend WithEvents StayOnTop As System.Windows.Forms.MenuItem
    Friend WithEvents Range As System.Windows.Forms.MenuItem
    Friend WithEvents mitBipolar10V As System.Windows.Forms.MenuItem
    Friend WithEvents mitUnipolar10V As System.Windows.Forms.MenuItem
    Friend WithEvents mitBipolar5V As System.Windows.Forms.MenuItem
    Friend WithEvents mitBipolar20mA As System.Windows.Forms.MenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.myMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.File = New System.Windows.Forms.MenuItem
        Me.mitExit = New System.Windows.Forms.MenuItem
        Me.View = New System.Windows.Forms.MenuItem
        Me.ShowBars = New System.Windows.Forms.MenuItem
        Me.StayOnTop = New System.Windows.Forms.MenuItem
        Me.Range = New System.Windows.Forms.MenuItem
        Me.mitBipolar10V = New System.Windows.Forms.MenuItem
        Me.mitUnipolar10V = New System.Windows.Forms.MenuItem
        Me.mitBipolar5V = New System.Windows.Forms.MenuItem
        Me.mitBipolar20mA = New System.Windows.Forms.MenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusBar = New System.Windows.Forms.StatusBar
        Me.SuspendLayout()
        '
        'myMenu
        '
        Me.myMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.File, Me.View, Me.Range})
        '
        'File
        '
        Me.File.Index = 0
        Me.File.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mitExit})
        Me.File.Text = "&File"
        '
        'mitExit
        '
        Me.mitExit.Index = 0
        Me.mitExit.Text = "&Close"
        '
        'View
        '
        Me.View.Index = 1
        Me.View.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ShowBars, Me.StayOnTop})
        Me.View.Text = "&View"
        '
        'ShowBars
        '
        Me.ShowBars.Checked = True
        Me.ShowBars.Index = 0
        Me.ShowBars.Text = "Show &bars"
        '
        'StayOnTop
        '
        Me.StayOnTop.Index = 1
        Me.StayOnTop.Text = "Stay on &top"
        '
        'Range
        '
        Me.Range.Index = 2
        Me.Range.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mitBipolar10V, Me.mitUnipolar10V, Me.mitBipolar5V, Me.mitBipolar20mA})
        Me.Range.Text = "&Range"
        '
        'mitBipolar10V
        '
        Me.mitBipolar10V.Checked = True
        Me.mitBipolar10V.Index = 0
        Me.mitBipolar10V.RadioCheck = True
        Me.mitBipolar10V.Text = "±10 V"
        '
        'mitUnipolar10V
        '
        Me.mitUnipolar10V.Index = 1
        Me.mitUnipolar10V.RadioCheck = True
        Me.mitUnipolar10V.Text = "0..10 V"
        '
        'mitBipolar5V
        '
        Me.mitBipolar5V.Index = 2
        Me.mitBipolar5V.RadioCheck = True
        Me.mitBipolar5V.Text = "±5 V"
        '
        'mitBipolar20mA
        '
        Me.mitBipolar20mA.Index = 3
        Me.mitBipolar20mA.RadioCheck = True
        Me.mitBipolar20mA.Text = "±20 mA"
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'StatusBar
        '
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Text = "Connection discontinued"
        Me.StatusBar.Visible = False
        '
        'Ain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(234, 294)
        Me.Controls.Add(Me.StatusBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Menu = Me.myMenu
        Me.MinimizeBox = False
        Me.Name = "Ain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ain"
        Me.ResumeLayout(False)

    End Sub

End Class
