<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DIO8_D12
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DIO8_D12))
        Me.MainMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItemFile = New System.Windows.Forms.MenuItem
        Me.MenuItemExit = New System.Windows.Forms.MenuItem
        Me.MenuItemView = New System.Windows.Forms.MenuItem
        Me.StayOnTopMenuItem = New System.Windows.Forms.MenuItem
        Me.StatusBar = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel = New System.Windows.Forms.StatusBarPanel
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.AdwinTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.DiffGroupBox = New System.Windows.Forms.GroupBox
        Me.DiffDil = New ADpro.UCDIL
        Me.TtlGroupBox = New System.Windows.Forms.GroupBox
        Me.Ttl16Dil = New ADpro.UCDIL
        Me.Ttl24Dil = New ADpro.UCDIL
        CType(Me.StatusBarPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.DiffGroupBox.SuspendLayout()
        Me.TtlGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemFile, Me.MenuItemView})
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
        Me.MenuItemView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.StayOnTopMenuItem})
        Me.MenuItemView.ShowShortcut = False
        Me.MenuItemView.Text = "&View"
        '
        'StayOnTopMenuItem
        '
        Me.StayOnTopMenuItem.Index = 0
        Me.StayOnTopMenuItem.ShowShortcut = False
        Me.StayOnTopMenuItem.Text = "Stay on &top"
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 352)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(266, 21)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 2
        Me.StatusBar.Text = "StatusBar1"
        Me.StatusBar.Visible = False
        '
        'StatusBarPanel
        '
        Me.StatusBarPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised
        Me.StatusBarPanel.Name = "StatusBarPanel"
        Me.StatusBarPanel.Text = "Connection"
        Me.StatusBarPanel.Width = 266
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "")
        '
        'AdwinTimer
        '
        Me.AdwinTimer.Interval = 300
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DiffGroupBox, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TtlGroupBox, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 4)
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(266, 352)
        Me.TableLayoutPanel1.TabIndex = 10
        '
        'DiffGroupBox
        '
        Me.DiffGroupBox.AutoSize = True
        Me.DiffGroupBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DiffGroupBox.Controls.Add(Me.DiffDil)
        Me.DiffGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DiffGroupBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DiffGroupBox.Location = New System.Drawing.Point(5, 134)
        Me.DiffGroupBox.Margin = New System.Windows.Forms.Padding(5, 2, 5, 0)
        Me.DiffGroupBox.Name = "DiffGroupBox"
        Me.DiffGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.DiffGroupBox.Size = New System.Drawing.Size(256, 214)
        Me.DiffGroupBox.TabIndex = 9
        Me.DiffGroupBox.TabStop = False
        Me.DiffGroupBox.Text = "Differential IOs"
        '
        'DiffDil
        '
        Me.DiffDil.Beschriftung = ADpro.UCDIL.eBeschriftung.bDurchgehend
        Me.DiffDil.Border = 2
        Me.DiffDil.Gruppierung = ADpro.UCDIL.eGruppierung.k12
        Me.DiffDil.Kanaele = ADpro.UCDIL.eKanaele.k12Kanaele
        Me.DiffDil.KanalNrOffset = 0
        Me.DiffDil.Location = New System.Drawing.Point(14, 23)
        Me.DiffDil.Margin = New System.Windows.Forms.Padding(12, 10, 14, 0)
        Me.DiffDil.Name = "DiffDil"
        Me.DiffDil.Size = New System.Drawing.Size(182, 93)
        Me.DiffDil.TabIndex = 5
        '
        'TtlGroupBox
        '
        Me.TtlGroupBox.AutoSize = True
        Me.TtlGroupBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TtlGroupBox.Controls.Add(Me.Ttl16Dil)
        Me.TtlGroupBox.Controls.Add(Me.Ttl24Dil)
        Me.TtlGroupBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.TtlGroupBox.Location = New System.Drawing.Point(5, 3)
        Me.TtlGroupBox.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.TtlGroupBox.Name = "TtlGroupBox"
        Me.TtlGroupBox.Padding = New System.Windows.Forms.Padding(0)
        Me.TtlGroupBox.Size = New System.Drawing.Size(256, 129)
        Me.TtlGroupBox.TabIndex = 10
        Me.TtlGroupBox.TabStop = False
        Me.TtlGroupBox.Text = "TTL IOs"
        '
        'Ttl16Dil
        '
        Me.Ttl16Dil.Beschriftung = ADpro.UCDIL.eBeschriftung.bDurchgehend
        Me.Ttl16Dil.Border = 2
        Me.Ttl16Dil.Gruppierung = ADpro.UCDIL.eGruppierung.k4
        Me.Ttl16Dil.IoGruppe = ADpro.UCDIL.eIoGruppe.k4
        Me.Ttl16Dil.Kanaele = ADpro.UCDIL.eKanaele.k4Kanaele
        Me.Ttl16Dil.KanalNrOffset = 16
        Me.Ttl16Dil.Location = New System.Drawing.Point(86, 23)
        Me.Ttl16Dil.Margin = New System.Windows.Forms.Padding(10, 10, 10, 0)
        Me.Ttl16Dil.Name = "Ttl16Dil"
        Me.Ttl16Dil.Size = New System.Drawing.Size(62, 93)
        Me.Ttl16Dil.TabIndex = 5
        '
        'Ttl24Dil
        '
        Me.Ttl24Dil.Beschriftung = ADpro.UCDIL.eBeschriftung.bDurchgehend
        Me.Ttl24Dil.Border = 2
        Me.Ttl24Dil.Gruppierung = ADpro.UCDIL.eGruppierung.k4
        Me.Ttl24Dil.IoGruppe = ADpro.UCDIL.eIoGruppe.k4
        Me.Ttl24Dil.Kanaele = ADpro.UCDIL.eKanaele.k4Kanaele
        Me.Ttl24Dil.KanalNrOffset = 24
        Me.Ttl24Dil.Location = New System.Drawing.Point(14, 23)
        Me.Ttl24Dil.Margin = New System.Windows.Forms.Padding(10, 10, 0, 0)
        Me.Ttl24Dil.Name = "Ttl24Dil"
        Me.Ttl24Dil.Size = New System.Drawing.Size(62, 93)
        Me.Ttl24Dil.TabIndex = 4
        '
        'DIO8_D12
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(266, 373)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.StatusBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Menu = Me.MainMenu
        Me.Name = "DIO8_D12"
        Me.Text = "DIO8_D12"
        CType(Me.StatusBarPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.DiffGroupBox.ResumeLayout(False)
        Me.TtlGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Protected Friend WithEvents MenuItemFile As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuItemExit As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuItemView As System.Windows.Forms.MenuItem
    Private WithEvents StayOnTopMenuItem As System.Windows.Forms.MenuItem
    Protected WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents AdwinTimer As System.Windows.Forms.Timer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DiffGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DiffDil As ADpro.UCDIL
    Friend WithEvents TtlGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Ttl24Dil As ADpro.UCDIL
    Friend WithEvents Ttl16Dil As ADpro.UCDIL

End Class
