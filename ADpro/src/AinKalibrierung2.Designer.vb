Partial Public Class AinKalibrierung2
    Inherits BasisFenster1

  'Form overrides dispose to clean up the component list.
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  '   Erforderlich für den Windows Form Designer
  Private components As System.ComponentModel.IContainer

  Friend WithEvents PanelAnweisungen As System.Windows.Forms.Panel
  Friend WithEvents GroupBoxAnweisungen As System.Windows.Forms.GroupBox
  Friend WithEvents PanelButtons As System.Windows.Forms.Panel
  Friend WithEvents PanelStatus As System.Windows.Forms.Panel
  Friend WithEvents GroupBoxStatus As System.Windows.Forms.GroupBox
  Friend WithEvents ButtonOK As System.Windows.Forms.Button
  Friend WithEvents ButtonAbbrechen As System.Windows.Forms.Button
  Friend WithEvents LabelSchritt As System.Windows.Forms.Label
  Friend WithEvents LabelAnweisung As System.Windows.Forms.Label
  Friend WithEvents LabelStatus As System.Windows.Forms.Label
  Friend WithEvents LabelChannel As System.Windows.Forms.Label
  Friend WithEvents ComboBoxChannel As System.Windows.Forms.ComboBox
  Friend WithEvents Timer1 As System.Windows.Forms.Timer
  Friend WithEvents PanelCurrentValue As System.Windows.Forms.Panel
  Friend WithEvents LabelMesswertEinheit As System.Windows.Forms.Label
  Friend WithEvents LabelMesswert As System.Windows.Forms.Label
  Friend WithEvents LabelMesswertText As System.Windows.Forms.Label
  Friend WithEvents MenuItemExport As System.Windows.Forms.MenuItem
  Friend WithEvents MenuItemImport As System.Windows.Forms.MenuItem
  Friend WithEvents SaveFileDialogExport As System.Windows.Forms.SaveFileDialog
  Friend WithEvents OpenFileDialogImport As System.Windows.Forms.OpenFileDialog
  Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem

  ''' <summary>
  ''' Wird vom Windows Form-Designer benötigt.
  ''' Die Methode mit dem FormDesigner modifiziert werden.
  ''' </summary>
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.PanelAnweisungen = New System.Windows.Forms.Panel()
    Me.GroupBoxAnweisungen = New System.Windows.Forms.GroupBox()
    Me.ComboBoxChannel = New System.Windows.Forms.ComboBox()
    Me.LabelChannel = New System.Windows.Forms.Label()
    Me.LabelAnweisung = New System.Windows.Forms.Label()
    Me.LabelSchritt = New System.Windows.Forms.Label()
    Me.PanelButtons = New System.Windows.Forms.Panel()
    Me.ButtonAbbrechen = New System.Windows.Forms.Button()
    Me.ButtonOK = New System.Windows.Forms.Button()
    Me.PanelStatus = New System.Windows.Forms.Panel()
    Me.GroupBoxStatus = New System.Windows.Forms.GroupBox()
    Me.PanelCurrentValue = New System.Windows.Forms.Panel()
    Me.LabelMesswertEinheit = New System.Windows.Forms.Label()
    Me.LabelMesswert = New System.Windows.Forms.Label()
    Me.LabelMesswertText = New System.Windows.Forms.Label()
    Me.LabelStatus = New System.Windows.Forms.Label()
    Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
    Me.MenuItemExport = New System.Windows.Forms.MenuItem()
    Me.MenuItemImport = New System.Windows.Forms.MenuItem()
    Me.SaveFileDialogExport = New System.Windows.Forms.SaveFileDialog()
    Me.OpenFileDialogImport = New System.Windows.Forms.OpenFileDialog()
    Me.MenuItem1 = New System.Windows.Forms.MenuItem()
    Me.PanelAnweisungen.SuspendLayout()
    Me.GroupBoxAnweisungen.SuspendLayout()
    Me.PanelButtons.SuspendLayout()
    Me.PanelStatus.SuspendLayout()
    Me.GroupBoxStatus.SuspendLayout()
    Me.PanelCurrentValue.SuspendLayout()
    Me.SuspendLayout()
    '
    'MenuItemFile
    '
    Me.MenuItemFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemExport, Me.MenuItemImport, Me.MenuItem1})
    '
    'StatusBar
    '
    Me.StatusBar.Location = New System.Drawing.Point(0, 213)
    Me.StatusBar.Name = "StatusBar"
    Me.StatusBar.Size = New System.Drawing.Size(278, 22)
    '
    'PanelAnweisungen
    '
    Me.PanelAnweisungen.Controls.Add(Me.GroupBoxAnweisungen)
    Me.PanelAnweisungen.Dock = System.Windows.Forms.DockStyle.Top
    Me.PanelAnweisungen.DockPadding.All = 4
    Me.PanelAnweisungen.Location = New System.Drawing.Point(0, 0)
    Me.PanelAnweisungen.Name = "PanelAnweisungen"
    Me.PanelAnweisungen.Size = New System.Drawing.Size(278, 100)
    Me.PanelAnweisungen.TabIndex = 2
    '
    'GroupBoxAnweisungen
    '
    Me.GroupBoxAnweisungen.Controls.Add(Me.ComboBoxChannel)
    Me.GroupBoxAnweisungen.Controls.Add(Me.LabelChannel)
    Me.GroupBoxAnweisungen.Controls.Add(Me.LabelAnweisung)
    Me.GroupBoxAnweisungen.Controls.Add(Me.LabelSchritt)
    Me.GroupBoxAnweisungen.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GroupBoxAnweisungen.Location = New System.Drawing.Point(4, 4)
    Me.GroupBoxAnweisungen.Name = "GroupBoxAnweisungen"
    Me.GroupBoxAnweisungen.Size = New System.Drawing.Size(270, 92)
    Me.GroupBoxAnweisungen.TabIndex = 0
    Me.GroupBoxAnweisungen.TabStop = False
    Me.GroupBoxAnweisungen.Text = " Instructions"
    '
    'ComboBoxChannel
    '
    Me.ComboBoxChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboBoxChannel.Location = New System.Drawing.Point(72, 52)
    Me.ComboBoxChannel.Name = "ComboBoxChannel"
    Me.ComboBoxChannel.Size = New System.Drawing.Size(48, 21)
    Me.ComboBoxChannel.TabIndex = 3
    '
    'LabelChannel
    '
    Me.LabelChannel.AutoSize = True
    Me.LabelChannel.Location = New System.Drawing.Point(12, 54)
    Me.LabelChannel.Name = "LabelChannel"
    Me.LabelChannel.Size = New System.Drawing.Size(46, 16)
    Me.LabelChannel.TabIndex = 2
    Me.LabelChannel.Text = "Channel"
    Me.LabelChannel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelAnweisung
    '
    Me.LabelAnweisung.Location = New System.Drawing.Point(68, 24)
    Me.LabelAnweisung.Name = "LabelAnweisung"
    Me.LabelAnweisung.Size = New System.Drawing.Size(192, 60)
    Me.LabelAnweisung.TabIndex = 1
    Me.LabelAnweisung.Text = "Select channel to configure."
    '
    'LabelSchritt
    '
    Me.LabelSchritt.AutoSize = True
    Me.LabelSchritt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelSchritt.Location = New System.Drawing.Point(12, 24)
    Me.LabelSchritt.Name = "LabelSchritt"
    Me.LabelSchritt.Size = New System.Drawing.Size(41, 16)
    Me.LabelSchritt.TabIndex = 0
    Me.LabelSchritt.Text = "Step 1:"
    '
    'PanelButtons
    '
    Me.PanelButtons.Controls.Add(Me.ButtonAbbrechen)
    Me.PanelButtons.Controls.Add(Me.ButtonOK)
    Me.PanelButtons.Dock = System.Windows.Forms.DockStyle.Top
    Me.PanelButtons.Location = New System.Drawing.Point(0, 100)
    Me.PanelButtons.Name = "PanelButtons"
    Me.PanelButtons.Size = New System.Drawing.Size(278, 28)
    Me.PanelButtons.TabIndex = 3
    '
    'ButtonAbbrechen
    '
    Me.ButtonAbbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ButtonAbbrechen.Location = New System.Drawing.Point(119, 5)
    Me.ButtonAbbrechen.Name = "ButtonAbbrechen"
    Me.ButtonAbbrechen.TabIndex = 1
    Me.ButtonAbbrechen.Text = "&Cancel"
    '
    'ButtonOK
    '
    Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ButtonOK.Location = New System.Drawing.Point(198, 5)
    Me.ButtonOK.Name = "ButtonOK"
    Me.ButtonOK.TabIndex = 0
    Me.ButtonOK.Text = "&Start"
    '
    'PanelStatus
    '
    Me.PanelStatus.Controls.Add(Me.GroupBoxStatus)
    Me.PanelStatus.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PanelStatus.DockPadding.All = 4
    Me.PanelStatus.Location = New System.Drawing.Point(0, 128)
    Me.PanelStatus.Name = "PanelStatus"
    Me.PanelStatus.Size = New System.Drawing.Size(278, 85)
    Me.PanelStatus.TabIndex = 4
    '
    'GroupBoxStatus
    '
    Me.GroupBoxStatus.Controls.Add(Me.PanelCurrentValue)
    Me.GroupBoxStatus.Controls.Add(Me.LabelStatus)
    Me.GroupBoxStatus.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GroupBoxStatus.Location = New System.Drawing.Point(4, 4)
    Me.GroupBoxStatus.Name = "GroupBoxStatus"
    Me.GroupBoxStatus.Size = New System.Drawing.Size(270, 77)
    Me.GroupBoxStatus.TabIndex = 0
    Me.GroupBoxStatus.TabStop = False
    Me.GroupBoxStatus.Text = " Status"
    '
    'PanelCurrentValue
    '
    Me.PanelCurrentValue.Controls.Add(Me.LabelMesswertEinheit)
    Me.PanelCurrentValue.Controls.Add(Me.LabelMesswert)
    Me.PanelCurrentValue.Controls.Add(Me.LabelMesswertText)
    Me.PanelCurrentValue.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.PanelCurrentValue.Location = New System.Drawing.Point(3, 42)
    Me.PanelCurrentValue.Name = "PanelCurrentValue"
    Me.PanelCurrentValue.Size = New System.Drawing.Size(264, 32)
    Me.PanelCurrentValue.TabIndex = 1
    '
    'LabelMesswertEinheit
    '
    Me.LabelMesswertEinheit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.LabelMesswertEinheit.AutoSize = True
    Me.LabelMesswertEinheit.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
    Me.LabelMesswertEinheit.Location = New System.Drawing.Point(168, 8)
    Me.LabelMesswertEinheit.Name = "LabelMesswertEinheit"
    Me.LabelMesswertEinheit.Size = New System.Drawing.Size(12, 16)
    Me.LabelMesswertEinheit.TabIndex = 22
    Me.LabelMesswertEinheit.Text = "V"
    Me.LabelMesswertEinheit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelMesswert
    '
    Me.LabelMesswert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.LabelMesswert.BackColor = System.Drawing.Color.Teal
    Me.LabelMesswert.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LabelMesswert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelMesswert.ForeColor = System.Drawing.Color.White
    Me.LabelMesswert.Location = New System.Drawing.Point(112, 6)
    Me.LabelMesswert.Name = "LabelMesswert"
    Me.LabelMesswert.Size = New System.Drawing.Size(52, 20)
    Me.LabelMesswert.TabIndex = 21
    Me.LabelMesswert.Text = "-19,9231"
    Me.LabelMesswert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LabelMesswertText
    '
    Me.LabelMesswertText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.LabelMesswertText.AutoSize = True
    Me.LabelMesswertText.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LabelMesswertText.Location = New System.Drawing.Point(9, 8)
    Me.LabelMesswertText.Name = "LabelMesswertText"
    Me.LabelMesswertText.Size = New System.Drawing.Size(72, 16)
    Me.LabelMesswertText.TabIndex = 20
    Me.LabelMesswertText.Text = "Current value"
    Me.LabelMesswertText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabelStatus
    '
    Me.LabelStatus.Location = New System.Drawing.Point(12, 24)
    Me.LabelStatus.Name = "LabelStatus"
    Me.LabelStatus.Size = New System.Drawing.Size(248, 16)
    Me.LabelStatus.TabIndex = 0
    Me.LabelStatus.Text = "Hiphop schobbe in"
    '
    'Timer1
    '
    Me.Timer1.Interval = 300
    '
    'MenuItemExport
    '
    Me.MenuItemExport.Index = 0
    Me.MenuItemExport.Text = "E&xport EEPROM data to file"
    '
    'MenuItemImport
    '
    Me.MenuItemImport.Index = 1
    Me.MenuItemImport.Text = "&Import EEPROM data from file"
    '
    'SaveFileDialogExport
    '
    Me.SaveFileDialogExport.DefaultExt = "eep"
    Me.SaveFileDialogExport.Filter = "EEPROM data (*.epp)|*.eep"
    Me.SaveFileDialogExport.Title = "Export EEPROM data"
    '
    'OpenFileDialogImport
    '
    Me.OpenFileDialogImport.DefaultExt = "eep"
    Me.OpenFileDialogImport.Filter = "EEPROM data (*.epp)|*.eep"
    Me.OpenFileDialogImport.Title = "Import EEPROM data"
    '
    'MenuItem1
    '
    Me.MenuItem1.Index = 2
    Me.MenuItem1.Text = "-"
    '
    'AinKalibrierung2
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(278, 235)
    Me.Controls.Add(Me.PanelStatus)
    Me.Controls.Add(Me.PanelButtons)
    Me.Controls.Add(Me.PanelAnweisungen)
    Me.Name = "AinKalibrierung2"
    Me.Text = "Vorlage (Slot: 1, Address: 0)"
    Me.Controls.SetChildIndex(Me.PanelAnweisungen, 0)
    Me.Controls.SetChildIndex(Me.StatusBar, 0)
    Me.Controls.SetChildIndex(Me.PanelButtons, 0)
    Me.Controls.SetChildIndex(Me.PanelStatus, 0)
    Me.PanelAnweisungen.ResumeLayout(False)
    Me.GroupBoxAnweisungen.ResumeLayout(False)
    Me.PanelButtons.ResumeLayout(False)
    Me.PanelStatus.ResumeLayout(False)
    Me.GroupBoxStatus.ResumeLayout(False)
    Me.PanelCurrentValue.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class
