Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Aout116
#Region "Windows-Formular-Designer generierter Code "
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Aout116))
        Me.myMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItemFile = New System.Windows.Forms.MenuItem
        Me.MenuItemExit = New System.Windows.Forms.MenuItem
        Me.MenuItemView = New System.Windows.Forms.MenuItem
        Me.ShowDigitalIOsMenuItem = New System.Windows.Forms.MenuItem
        Me.ShowSliderMenuItem = New System.Windows.Forms.MenuItem
        Me.StayOnTopMenuItem = New System.Windows.Forms.MenuItem
        Me.StatusBar = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel = New System.Windows.Forms.StatusBarPanel
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.AoutKanal1 = New ADpro.AoutKanal2
        Me.DigitalOutputs = New ADpro.UCDIL
        Me.DigitalInputs = New ADpro.UCDIL
        CType(Me.StatusBarPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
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
        Me.MenuItemView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ShowDigitalIOsMenuItem, Me.ShowSliderMenuItem, Me.StayOnTopMenuItem})
        Me.MenuItemView.ShowShortcut = False
        Me.MenuItemView.Text = "&View"
        '
        'ShowDigitalIOsMenuItem
        '
        Me.ShowDigitalIOsMenuItem.Checked = True
        Me.ShowDigitalIOsMenuItem.Index = 0
        Me.ShowDigitalIOsMenuItem.Text = "Show &Digital IOs"
        '
        'ShowSliderMenuItem
        '
        Me.ShowSliderMenuItem.Index = 1
        Me.ShowSliderMenuItem.Text = "Show &Slider"
        '
        'StayOnTopMenuItem
        '
        Me.StayOnTopMenuItem.Checked = True
        Me.StayOnTopMenuItem.Index = 2
        Me.StayOnTopMenuItem.ShowShortcut = False
        Me.StayOnTopMenuItem.Text = "Stay on &top"
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 176)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(439, 21)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 1
        Me.StatusBar.Text = "StatusBar1"
        Me.StatusBar.Visible = False
        '
        'StatusBarPanel
        '
        Me.StatusBarPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised
        Me.StatusBarPanel.Name = "StatusBarPanel"
        Me.StatusBarPanel.Text = "Connection"
        Me.StatusBarPanel.Width = 439
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "")
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 4)
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(439, 176)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'GroupBox3
        '
        Me.GroupBox3.AutoSize = True
        Me.GroupBox3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox3.Controls.Add(Me.AoutKanal1)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.TableLayoutPanel1.SetRowSpan(Me.GroupBox3, 2)
        Me.GroupBox3.Size = New System.Drawing.Size(121, 175)
        Me.GroupBox3.TabIndex = 12
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Analog Output"
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Controls.Add(Me.DigitalOutputs)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Location = New System.Drawing.Point(131, 82)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.GroupBox1.Size = New System.Drawing.Size(303, 96)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Digital Outputs"
        '
        'GroupBox2
        '
        Me.GroupBox2.AutoSize = True
        Me.GroupBox2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox2.Controls.Add(Me.DigitalInputs)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(131, 3)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.GroupBox2.Size = New System.Drawing.Size(303, 79)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Digital Inputs"
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'AoutKanal1
        '
        Me.AoutKanal1.AutoSize = True
        Me.AoutKanal1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AoutKanal1.ChannelNumber = 1
        Me.AoutKanal1.ChannelNumberVisible = False
        Me.AoutKanal1.Location = New System.Drawing.Point(6, 22)
        Me.AoutKanal1.Margin = New System.Windows.Forms.Padding(3, 3, 5, 0)
        Me.AoutKanal1.Name = "AoutKanal1"
        Me.AoutKanal1.Size = New System.Drawing.Size(105, 75)
        Me.AoutKanal1.SliderVisible = False
        Me.AoutKanal1.TabIndex = 6
        '
        'DigitalOutputs
        '
        Me.DigitalOutputs.Beschriftung = ADpro.UCDIL.eBeschriftung.bDurchgehend
        Me.DigitalOutputs.EinAusgang = ADpro.UCDIL.eEinAusgang.eaAusgang
        Me.DigitalOutputs.Kanaele = ADpro.UCDIL.eKanaele.k16Kanaele
        Me.DigitalOutputs.KanalNrOffset = 16
        Me.DigitalOutputs.Location = New System.Drawing.Point(3, 16)
        Me.DigitalOutputs.Margin = New System.Windows.Forms.Padding(0)
        Me.DigitalOutputs.Name = "DigitalOutputs"
        Me.DigitalOutputs.Size = New System.Drawing.Size(268, 67)
        Me.DigitalOutputs.TabIndex = 5
        '
        'DigitalInputs
        '
        Me.DigitalInputs.Beschriftung = ADpro.UCDIL.eBeschriftung.bDurchgehend
        Me.DigitalInputs.EinAusgang = ADpro.UCDIL.eEinAusgang.eaEingang
        Me.DigitalInputs.Kanaele = ADpro.UCDIL.eKanaele.k16Kanaele
        Me.DigitalInputs.KanalNrOffset = 0
        Me.DigitalInputs.Location = New System.Drawing.Point(3, 19)
        Me.DigitalInputs.Margin = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.DigitalInputs.Name = "DigitalInputs"
        Me.DigitalInputs.Size = New System.Drawing.Size(268, 47)
        Me.DigitalInputs.TabIndex = 4
        '
        'Aout116
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(439, 197)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.StatusBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Menu = Me.myMenu
        Me.Name = "Aout116"
        Me.Text = "Aout116"
        CType(Me.StatusBarPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected Friend WithEvents myMenu As System.Windows.Forms.MainMenu
    Protected Friend WithEvents MenuItemFile As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuItemExit As System.Windows.Forms.MenuItem
    Protected Friend WithEvents MenuItemView As System.Windows.Forms.MenuItem
    Private WithEvents StayOnTopMenuItem As System.Windows.Forms.MenuItem
    Protected WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ShowSliderMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DigitalOutputs As UCDIL
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DigitalInputs As UCDIL
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents AoutKanal1 As AoutKanal2
    Friend WithEvents ShowDigitalIOsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
#End Region

End Class
