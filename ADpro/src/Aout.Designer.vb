Partial Class Aout
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then

            For i As Integer = 0 To myKanaele.Count - 1
                If TypeOf myKanaele.Item(i) Is AoutKanal Then
                    CType(myKanaele.Item(i), AoutKanal).myRemoveHandler()
                End If
            Next

            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
    Friend WithEvents myMenu As System.Windows.Forms.MainMenu
    Friend WithEvents File As System.Windows.Forms.MenuItem
    Friend WithEvents View As System.Windows.Forms.MenuItem
    Friend WithEvents ShowSliders As System.Windows.Forms.MenuItem
    Friend WithEvents ShowInstructions As System.Windows.Forms.MenuItem
    Friend WithEvents StayOnTop As System.Windows.Forms.MenuItem
    Friend WithEvents gbxInstructions As System.Windows.Forms.GroupBox
    Friend WithEvents Instructions As System.Windows.Forms.RichTextBox
    Friend WithEvents mitExit As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.myMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.File = New System.Windows.Forms.MenuItem
        Me.mitExit = New System.Windows.Forms.MenuItem
        Me.View = New System.Windows.Forms.MenuItem
        Me.ShowSliders = New System.Windows.Forms.MenuItem
        Me.ShowInstructions = New System.Windows.Forms.MenuItem
        Me.StayOnTop = New System.Windows.Forms.MenuItem
        Me.gbxInstructions = New System.Windows.Forms.GroupBox
        Me.Instructions = New System.Windows.Forms.RichTextBox
        Me.gbxInstructions.SuspendLayout()
        Me.SuspendLayout()
        '
        'myMenu
        '
        Me.myMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.File, Me.View})
        '
        'File
        '
        Me.File.Index = 0
        Me.File.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mitExit})
        Me.File.ShowShortcut = False
        Me.File.Text = "&File"
        '
        'mitExit
        '
        Me.mitExit.Index = 0
        Me.mitExit.ShowShortcut = False
        Me.mitExit.Text = "&Close"
        '
        'View
        '
        Me.View.Index = 1
        Me.View.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ShowSliders, Me.ShowInstructions, Me.StayOnTop})
        Me.View.ShowShortcut = False
        Me.View.Text = "&View"
        '
        'ShowSliders
        '
        Me.ShowSliders.Checked = True
        Me.ShowSliders.Index = 0
        Me.ShowSliders.ShowShortcut = False
        Me.ShowSliders.Text = "Show &sliders"
        '
        'ShowInstructions
        '
        Me.ShowInstructions.Checked = True
        Me.ShowInstructions.Index = 1
        Me.ShowInstructions.ShowShortcut = False
        Me.ShowInstructions.Text = "Show &instructions"
        '
        'StayOnTop
        '
        Me.StayOnTop.Checked = True
        Me.StayOnTop.Index = 2
        Me.StayOnTop.ShowShortcut = False
        Me.StayOnTop.Text = "Stay on &top"
        '
        'gbxInstructions
        '
        Me.gbxInstructions.Controls.Add(Me.Instructions)
        Me.gbxInstructions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbxInstructions.Location = New System.Drawing.Point(24, 176)
        Me.gbxInstructions.Name = "gbxInstructions"
        Me.gbxInstructions.Size = New System.Drawing.Size(200, 100)
        Me.gbxInstructions.TabIndex = 0
        Me.gbxInstructions.TabStop = False
        Me.gbxInstructions.Text = " Instructions"
        '
        'Instructions
        '
        Me.Instructions.BackColor = System.Drawing.SystemColors.Control
        Me.Instructions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Instructions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Instructions.Location = New System.Drawing.Point(3, 16)
        Me.Instructions.Name = "Instructions"
        Me.Instructions.ReadOnly = True
        Me.Instructions.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.Instructions.Size = New System.Drawing.Size(194, 81)
        Me.Instructions.TabIndex = 0
        Me.Instructions.TabStop = False
        Me.Instructions.Text = "Noch leer :-)"
        '
        'Aout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(234, 294)
        Me.Controls.Add(Me.gbxInstructions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Menu = Me.myMenu
        Me.MinimizeBox = False
        Me.Name = "Aout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Aout"
        Me.gbxInstructions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
