<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BasisFenster1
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BasisFenster1))
        Me.myMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItemFile = New System.Windows.Forms.MenuItem
        Me.MenuItemExit = New System.Windows.Forms.MenuItem
        Me.MenuItemView = New System.Windows.Forms.MenuItem
        Me.MenuItemStayOnTop = New System.Windows.Forms.MenuItem
        Me.StatusBar = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel = New System.Windows.Forms.StatusBarPanel
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.StatusBarPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'myMenu
        '
        Me.myMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemFile, Me.MenuItemView})
        '
        'MenuItemFile
        '
        Me.MenuItemFile.Index = 0
        Me.MenuItemFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemExit})
        Me.MenuItemFile.ShowShortcut = False
        Me.MenuItemFile.Text = "&File"
        '
        'MenuItemExit
        '
        Me.MenuItemExit.Index = 0
        Me.MenuItemExit.ShowShortcut = False
        Me.MenuItemExit.Text = "&Close"
        '
        'MenuItemView
        '
        Me.MenuItemView.Index = 1
        Me.MenuItemView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemStayOnTop})
        Me.MenuItemView.ShowShortcut = False
        Me.MenuItemView.Text = "&View"
        '
        'MenuItemStayOnTop
        '
        Me.MenuItemStayOnTop.Index = 0
        Me.MenuItemStayOnTop.ShowShortcut = False
        Me.MenuItemStayOnTop.Text = "Stay on &top"
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 237)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(314, 22)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 0
        Me.StatusBar.Text = "StatusBar1"
        '
        'StatusBarPanel
        '
        Me.StatusBarPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised
        Me.StatusBarPanel.Name = "StatusBarPanel"
        Me.StatusBarPanel.Text = "Connection"
        Me.StatusBarPanel.Width = 314
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "")
        '
        'BasisFenster1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(314, 259)
        Me.Controls.Add(Me.StatusBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Menu = Me.myMenu
        Me.MinimizeBox = False
        Me.Name = "BasisFenster1"
        Me.ShowInTaskbar = False
        Me.Text = "BasisFenster1"
        Me.TopMost = True
        CType(Me.StatusBarPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Protected Friend WithEvents myMenu As System.Windows.Forms.MainMenu
    Protected Friend WithEvents MenuItemFile As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuItemView As System.Windows.Forms.MenuItem
    Private WithEvents MenuItemStayOnTop As System.Windows.Forms.MenuItem
    Protected WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Protected Friend WithEvents MenuItemExit As System.Windows.Forms.MenuItem

End Class
