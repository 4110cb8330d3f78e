Partial Class cSchiebereglerEinstellungen
  Inherits System.Windows.Forms.Form

  'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Wird vom Windows Form-Designer benötigt.
  Private components As System.ComponentModel.IContainer

  Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
  Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
  Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents SB1 As System.Windows.Forms.StatusBar
  Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
  Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
  Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
  Friend WithEvents RBHorizontal As System.Windows.Forms.RadioButton
  Friend WithEvents RBVertikal As System.Windows.Forms.RadioButton
  Friend WithEvents CBUmgekehrt As System.Windows.Forms.CheckBox
  Friend WithEvents TBMin As System.Windows.Forms.TextBox
  Friend WithEvents TBMax As System.Windows.Forms.TextBox
  Friend WithEvents NRandbreite As System.Windows.Forms.NumericUpDown
  Friend WithEvents CBRand As System.Windows.Forms.ComboBox
  Friend WithEvents TBFormat As System.Windows.Forms.TextBox
  Friend WithEvents TBEinheit As System.Windows.Forms.TextBox
  Friend WithEvents NAbstand As System.Windows.Forms.NumericUpDown
  Friend WithEvents PFarbe As System.Windows.Forms.Panel
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents CBSeiten As System.Windows.Forms.ComboBox
  Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents Label13 As System.Windows.Forms.Label
  Friend WithEvents Label14 As System.Windows.Forms.Label
  Friend WithEvents Label15 As System.Windows.Forms.Label
  Friend WithEvents NHLAbstand As System.Windows.Forms.NumericUpDown
  Friend WithEvents NHLLaenge As System.Windows.Forms.NumericUpDown
  Friend WithEvents NHLSchritte As System.Windows.Forms.NumericUpDown
  Friend WithEvents PHLFarbe As System.Windows.Forms.Panel
  Friend WithEvents NHLBreite As System.Windows.Forms.NumericUpDown
  Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
  Friend WithEvents Label16 As System.Windows.Forms.Label
  Friend WithEvents Label17 As System.Windows.Forms.Label
  Friend WithEvents NULLaenge As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label18 As System.Windows.Forms.Label
  Friend WithEvents NULBreite As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label19 As System.Windows.Forms.Label
  Friend WithEvents NULAbstand As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label20 As System.Windows.Forms.Label
  Friend WithEvents PULFarbe As System.Windows.Forms.Panel
  Friend WithEvents NULSChritte As System.Windows.Forms.NumericUpDown
  Friend WithEvents CBLinienSeiten As System.Windows.Forms.ComboBox
  Friend WithEvents Label21 As System.Windows.Forms.Label
  Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
  Friend WithEvents Label22 As System.Windows.Forms.Label
  Friend WithEvents PSFarbe As System.Windows.Forms.Panel
  Friend WithEvents Label23 As System.Windows.Forms.Label
  Friend WithEvents PSFocusFarbe As System.Windows.Forms.Panel
  Friend WithEvents Label27 As System.Windows.Forms.Label
  Friend WithEvents NSBreite As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label26 As System.Windows.Forms.Label
  Friend WithEvents NSHoehe As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label24 As System.Windows.Forms.Label
  Friend WithEvents CBSTyp As System.Windows.Forms.ComboBox
  Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
  Friend WithEvents NSchlPosition As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label25 As System.Windows.Forms.Label
  Friend WithEvents CBSchlRand As System.Windows.Forms.ComboBox
  Friend WithEvents Label28 As System.Windows.Forms.Label
  Friend WithEvents NSchlBreite As System.Windows.Forms.NumericUpDown
  Friend WithEvents PSchlFarbe As System.Windows.Forms.Panel
  Friend WithEvents Label29 As System.Windows.Forms.Label
  Friend WithEvents Label30 As System.Windows.Forms.Label
  Friend WithEvents CBSChlAutomatisch As System.Windows.Forms.CheckBox
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents TBWert As System.Windows.Forms.TextBox
  Friend WithEvents Label31 As System.Windows.Forms.Label
  Friend WithEvents TBSchrittweite As System.Windows.Forms.TextBox
  Friend WithEvents Label32 As System.Windows.Forms.Label
  Friend WithEvents Label33 As System.Windows.Forms.Label
  Friend WithEvents BFont As System.Windows.Forms.Button
  Friend WithEvents FontDialog As System.Windows.Forms.FontDialog

  'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
  'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
  'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.TabControl1 = New System.Windows.Forms.TabControl
    Me.TabPage1 = New System.Windows.Forms.TabPage
    Me.GroupBox3 = New System.Windows.Forms.GroupBox
    Me.NRandbreite = New System.Windows.Forms.NumericUpDown
    Me.CBRand = New System.Windows.Forms.ComboBox
    Me.Label5 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.CBUmgekehrt = New System.Windows.Forms.CheckBox
    Me.RBHorizontal = New System.Windows.Forms.RadioButton
    Me.RBVertikal = New System.Windows.Forms.RadioButton
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.Label32 = New System.Windows.Forms.Label
    Me.Label31 = New System.Windows.Forms.Label
    Me.TBSchrittweite = New System.Windows.Forms.TextBox
    Me.Label3 = New System.Windows.Forms.Label
    Me.TBWert = New System.Windows.Forms.TextBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.TBMin = New System.Windows.Forms.TextBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.TBMax = New System.Windows.Forms.TextBox
    Me.TabPage3 = New System.Windows.Forms.TabPage
    Me.CBLinienSeiten = New System.Windows.Forms.ComboBox
    Me.Label21 = New System.Windows.Forms.Label
    Me.GroupBox5 = New System.Windows.Forms.GroupBox
    Me.PULFarbe = New System.Windows.Forms.Panel
    Me.Label16 = New System.Windows.Forms.Label
    Me.NULSChritte = New System.Windows.Forms.NumericUpDown
    Me.Label17 = New System.Windows.Forms.Label
    Me.NULLaenge = New System.Windows.Forms.NumericUpDown
    Me.Label18 = New System.Windows.Forms.Label
    Me.NULBreite = New System.Windows.Forms.NumericUpDown
    Me.Label19 = New System.Windows.Forms.Label
    Me.NULAbstand = New System.Windows.Forms.NumericUpDown
    Me.Label20 = New System.Windows.Forms.Label
    Me.GroupBox4 = New System.Windows.Forms.GroupBox
    Me.PHLFarbe = New System.Windows.Forms.Panel
    Me.Label15 = New System.Windows.Forms.Label
    Me.NHLSchritte = New System.Windows.Forms.NumericUpDown
    Me.Label14 = New System.Windows.Forms.Label
    Me.NHLLaenge = New System.Windows.Forms.NumericUpDown
    Me.Label13 = New System.Windows.Forms.Label
    Me.NHLBreite = New System.Windows.Forms.NumericUpDown
    Me.Label12 = New System.Windows.Forms.Label
    Me.NHLAbstand = New System.Windows.Forms.NumericUpDown
    Me.Label11 = New System.Windows.Forms.Label
    Me.TabPage2 = New System.Windows.Forms.TabPage
    Me.CBSeiten = New System.Windows.Forms.ComboBox
    Me.Label10 = New System.Windows.Forms.Label
    Me.NAbstand = New System.Windows.Forms.NumericUpDown
    Me.PFarbe = New System.Windows.Forms.Panel
    Me.Label9 = New System.Windows.Forms.Label
    Me.Label8 = New System.Windows.Forms.Label
    Me.TBFormat = New System.Windows.Forms.TextBox
    Me.Label7 = New System.Windows.Forms.Label
    Me.TBEinheit = New System.Windows.Forms.TextBox
    Me.Label6 = New System.Windows.Forms.Label
    Me.TabPage4 = New System.Windows.Forms.TabPage
    Me.NSHoehe = New System.Windows.Forms.NumericUpDown
    Me.Label24 = New System.Windows.Forms.Label
    Me.PSFocusFarbe = New System.Windows.Forms.Panel
    Me.Label27 = New System.Windows.Forms.Label
    Me.CBSTyp = New System.Windows.Forms.ComboBox
    Me.Label22 = New System.Windows.Forms.Label
    Me.NSBreite = New System.Windows.Forms.NumericUpDown
    Me.PSFarbe = New System.Windows.Forms.Panel
    Me.Label23 = New System.Windows.Forms.Label
    Me.Label26 = New System.Windows.Forms.Label
    Me.TabPage5 = New System.Windows.Forms.TabPage
    Me.CBSChlAutomatisch = New System.Windows.Forms.CheckBox
    Me.NSchlPosition = New System.Windows.Forms.NumericUpDown
    Me.Label25 = New System.Windows.Forms.Label
    Me.CBSchlRand = New System.Windows.Forms.ComboBox
    Me.Label28 = New System.Windows.Forms.Label
    Me.NSchlBreite = New System.Windows.Forms.NumericUpDown
    Me.PSchlFarbe = New System.Windows.Forms.Panel
    Me.Label29 = New System.Windows.Forms.Label
    Me.Label30 = New System.Windows.Forms.Label
    Me.SB1 = New System.Windows.Forms.StatusBar
    Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
    Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
    Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
    Me.Button1 = New System.Windows.Forms.Button
    Me.Label33 = New System.Windows.Forms.Label
    Me.BFont = New System.Windows.Forms.Button
    Me.FontDialog = New System.Windows.Forms.FontDialog
    Me.TabControl1.SuspendLayout()
    Me.TabPage1.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    CType(Me.NRandbreite, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox1.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.TabPage3.SuspendLayout()
    Me.GroupBox5.SuspendLayout()
    CType(Me.NULSChritte, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.NULLaenge, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.NULBreite, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.NULAbstand, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox4.SuspendLayout()
    CType(Me.NHLSchritte, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.NHLLaenge, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.NHLBreite, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.NHLAbstand, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabPage2.SuspendLayout()
    CType(Me.NAbstand, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabPage4.SuspendLayout()
    CType(Me.NSHoehe, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.NSBreite, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabPage5.SuspendLayout()
    CType(Me.NSchlPosition, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.NSchlBreite, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'TabControl1
    '
    Me.TabControl1.Controls.Add(Me.TabPage1)
    Me.TabControl1.Controls.Add(Me.TabPage3)
    Me.TabControl1.Controls.Add(Me.TabPage2)
    Me.TabControl1.Controls.Add(Me.TabPage4)
    Me.TabControl1.Controls.Add(Me.TabPage5)
    Me.TabControl1.Location = New System.Drawing.Point(8, 8)
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.SelectedIndex = 0
    Me.TabControl1.Size = New System.Drawing.Size(384, 416)
    Me.TabControl1.TabIndex = 0
    '
    'TabPage1
    '
    Me.TabPage1.Controls.Add(Me.BFont)
    Me.TabPage1.Controls.Add(Me.Label33)
    Me.TabPage1.Controls.Add(Me.GroupBox3)
    Me.TabPage1.Controls.Add(Me.GroupBox1)
    Me.TabPage1.Controls.Add(Me.GroupBox2)
    Me.TabPage1.Location = New System.Drawing.Point(4, 22)
    Me.TabPage1.Name = "TabPage1"
    Me.TabPage1.Size = New System.Drawing.Size(376, 390)
    Me.TabPage1.TabIndex = 0
    Me.TabPage1.Text = "Allgemein"
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.NRandbreite)
    Me.GroupBox3.Controls.Add(Me.CBRand)
    Me.GroupBox3.Controls.Add(Me.Label5)
    Me.GroupBox3.Controls.Add(Me.Label4)
    Me.GroupBox3.Location = New System.Drawing.Point(8, 256)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(360, 72)
    Me.GroupBox3.TabIndex = 2
    Me.GroupBox3.TabStop = False
    '
    'NRandbreite
    '
    Me.NRandbreite.Location = New System.Drawing.Point(128, 16)
    Me.NRandbreite.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
    Me.NRandbreite.Name = "NRandbreite"
    Me.NRandbreite.Size = New System.Drawing.Size(104, 20)
    Me.NRandbreite.TabIndex = 6
    '
    'CBRand
    '
    Me.CBRand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CBRand.Location = New System.Drawing.Point(128, 40)
    Me.CBRand.MaxDropDownItems = 12
    Me.CBRand.Name = "CBRand"
    Me.CBRand.Size = New System.Drawing.Size(104, 21)
    Me.CBRand.TabIndex = 5
    '
    'Label5
    '
    Me.Label5.Location = New System.Drawing.Point(8, 42)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(100, 16)
    Me.Label5.TabIndex = 4
    Me.Label5.Text = "Rand"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label4
    '
    Me.Label4.Location = New System.Drawing.Point(8, 18)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(100, 16)
    Me.Label4.TabIndex = 3
    Me.Label4.Text = "Randbreite"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.CBUmgekehrt)
    Me.GroupBox1.Controls.Add(Me.RBHorizontal)
    Me.GroupBox1.Controls.Add(Me.RBVertikal)
    Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(360, 72)
    Me.GroupBox1.TabIndex = 0
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Ausrichtung"
    '
    'CBUmgekehrt
    '
    Me.CBUmgekehrt.Location = New System.Drawing.Point(16, 40)
    Me.CBUmgekehrt.Name = "CBUmgekehrt"
    Me.CBUmgekehrt.TabIndex = 2
    Me.CBUmgekehrt.Text = "umgekehrt"
    '
    'RBHorizontal
    '
    Me.RBHorizontal.Location = New System.Drawing.Point(128, 16)
    Me.RBHorizontal.Name = "RBHorizontal"
    Me.RBHorizontal.Size = New System.Drawing.Size(104, 16)
    Me.RBHorizontal.TabIndex = 1
    Me.RBHorizontal.Text = "horizontal"
    '
    'RBVertikal
    '
    Me.RBVertikal.Location = New System.Drawing.Point(16, 16)
    Me.RBVertikal.Name = "RBVertikal"
    Me.RBVertikal.Size = New System.Drawing.Size(104, 16)
    Me.RBVertikal.TabIndex = 0
    Me.RBVertikal.Text = "vertikal"
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.Label32)
    Me.GroupBox2.Controls.Add(Me.Label31)
    Me.GroupBox2.Controls.Add(Me.TBSchrittweite)
    Me.GroupBox2.Controls.Add(Me.Label3)
    Me.GroupBox2.Controls.Add(Me.TBWert)
    Me.GroupBox2.Controls.Add(Me.Label2)
    Me.GroupBox2.Controls.Add(Me.TBMin)
    Me.GroupBox2.Controls.Add(Me.Label1)
    Me.GroupBox2.Controls.Add(Me.TBMax)
    Me.GroupBox2.Location = New System.Drawing.Point(8, 88)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(360, 160)
    Me.GroupBox2.TabIndex = 1
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "Werte"
    '
    'Label32
    '
    Me.Label32.Location = New System.Drawing.Point(8, 128)
    Me.Label32.Name = "Label32"
    Me.Label32.Size = New System.Drawing.Size(344, 24)
    Me.Label32.TabIndex = 8
    Me.Label32.Text = "bei Schrittweite=0 ergeben sich die Schritte durch die Linienteilung"
    Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label31
    '
    Me.Label31.Location = New System.Drawing.Point(8, 106)
    Me.Label31.Name = "Label31"
    Me.Label31.Size = New System.Drawing.Size(100, 16)
    Me.Label31.TabIndex = 7
    Me.Label31.Text = "Schrittweite"
    Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'TBSchrittweite
    '
    Me.TBSchrittweite.Location = New System.Drawing.Point(128, 104)
    Me.TBSchrittweite.Name = "TBSchrittweite"
    Me.TBSchrittweite.TabIndex = 6
    Me.TBSchrittweite.Text = "TextBox3"
    '
    'Label3
    '
    Me.Label3.Location = New System.Drawing.Point(8, 74)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(100, 16)
    Me.Label3.TabIndex = 5
    Me.Label3.Text = "Wert"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'TBWert
    '
    Me.TBWert.Location = New System.Drawing.Point(128, 72)
    Me.TBWert.Name = "TBWert"
    Me.TBWert.TabIndex = 4
    Me.TBWert.Text = "TextBox3"
    '
    'Label2
    '
    Me.Label2.Location = New System.Drawing.Point(8, 42)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(100, 16)
    Me.Label2.TabIndex = 3
    Me.Label2.Text = "Min"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'TBMin
    '
    Me.TBMin.Location = New System.Drawing.Point(128, 40)
    Me.TBMin.Name = "TBMin"
    Me.TBMin.TabIndex = 2
    Me.TBMin.Text = "TextBox2"
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(8, 18)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(100, 16)
    Me.Label1.TabIndex = 1
    Me.Label1.Text = "Max"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'TBMax
    '
    Me.TBMax.Location = New System.Drawing.Point(128, 16)
    Me.TBMax.Name = "TBMax"
    Me.TBMax.TabIndex = 0
    Me.TBMax.Text = "TBMax"
    '
    'TabPage3
    '
    Me.TabPage3.Controls.Add(Me.CBLinienSeiten)
    Me.TabPage3.Controls.Add(Me.Label21)
    Me.TabPage3.Controls.Add(Me.GroupBox5)
    Me.TabPage3.Controls.Add(Me.GroupBox4)
    Me.TabPage3.Location = New System.Drawing.Point(4, 22)
    Me.TabPage3.Name = "TabPage3"
    Me.TabPage3.Size = New System.Drawing.Size(376, 374)
    Me.TabPage3.TabIndex = 2
    Me.TabPage3.Text = "Linien"
    '
    'CBLinienSeiten
    '
    Me.CBLinienSeiten.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CBLinienSeiten.Location = New System.Drawing.Point(136, 336)
    Me.CBLinienSeiten.MaxDropDownItems = 12
    Me.CBLinienSeiten.Name = "CBLinienSeiten"
    Me.CBLinienSeiten.Size = New System.Drawing.Size(104, 21)
    Me.CBLinienSeiten.TabIndex = 15
    '
    'Label21
    '
    Me.Label21.Location = New System.Drawing.Point(16, 338)
    Me.Label21.Name = "Label21"
    Me.Label21.Size = New System.Drawing.Size(100, 16)
    Me.Label21.TabIndex = 14
    Me.Label21.Text = "Seiten"
    Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'GroupBox5
    '
    Me.GroupBox5.Controls.Add(Me.PULFarbe)
    Me.GroupBox5.Controls.Add(Me.Label16)
    Me.GroupBox5.Controls.Add(Me.NULSChritte)
    Me.GroupBox5.Controls.Add(Me.Label17)
    Me.GroupBox5.Controls.Add(Me.NULLaenge)
    Me.GroupBox5.Controls.Add(Me.Label18)
    Me.GroupBox5.Controls.Add(Me.NULBreite)
    Me.GroupBox5.Controls.Add(Me.Label19)
    Me.GroupBox5.Controls.Add(Me.NULAbstand)
    Me.GroupBox5.Controls.Add(Me.Label20)
    Me.GroupBox5.Location = New System.Drawing.Point(8, 168)
    Me.GroupBox5.Name = "GroupBox5"
    Me.GroupBox5.Size = New System.Drawing.Size(360, 152)
    Me.GroupBox5.TabIndex = 1
    Me.GroupBox5.TabStop = False
    Me.GroupBox5.Text = "Unterlinien"
    '
    'PULFarbe
    '
    Me.PULFarbe.BackColor = System.Drawing.Color.Red
    Me.PULFarbe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PULFarbe.ForeColor = System.Drawing.Color.White
    Me.PULFarbe.Location = New System.Drawing.Point(128, 120)
    Me.PULFarbe.Name = "PULFarbe"
    Me.PULFarbe.Size = New System.Drawing.Size(40, 24)
    Me.PULFarbe.TabIndex = 21
    '
    'Label16
    '
    Me.Label16.Location = New System.Drawing.Point(8, 124)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(100, 16)
    Me.Label16.TabIndex = 20
    Me.Label16.Text = "Farbe"
    Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'NULSChritte
    '
    Me.NULSChritte.Location = New System.Drawing.Point(128, 96)
    Me.NULSChritte.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
    Me.NULSChritte.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
    Me.NULSChritte.Name = "NULSChritte"
    Me.NULSChritte.Size = New System.Drawing.Size(104, 20)
    Me.NULSChritte.TabIndex = 19
    '
    'Label17
    '
    Me.Label17.Location = New System.Drawing.Point(8, 98)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(100, 16)
    Me.Label17.TabIndex = 18
    Me.Label17.Text = "Schritte"
    Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'NULLaenge
    '
    Me.NULLaenge.Location = New System.Drawing.Point(128, 72)
    Me.NULLaenge.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
    Me.NULLaenge.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
    Me.NULLaenge.Name = "NULLaenge"
    Me.NULLaenge.Size = New System.Drawing.Size(104, 20)
    Me.NULLaenge.TabIndex = 17
    '
    'Label18
    '
    Me.Label18.Location = New System.Drawing.Point(8, 74)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(100, 16)
    Me.Label18.TabIndex = 16
    Me.Label18.Text = "Länge"
    Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'NULBreite
    '
    Me.NULBreite.Location = New System.Drawing.Point(128, 48)
    Me.NULBreite.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
    Me.NULBreite.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
    Me.NULBreite.Name = "NULBreite"
    Me.NULBreite.Size = New System.Drawing.Size(104, 20)
    Me.NULBreite.TabIndex = 15
    '
    'Label19
    '
    Me.Label19.Location = New System.Drawing.Point(8, 50)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(100, 16)
    Me.Label19.TabIndex = 14
    Me.Label19.Text = "Breite"
    Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'NULAbstand
    '
    Me.NULAbstand.Location = New System.Drawing.Point(128, 24)
    Me.NULAbstand.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
    Me.NULAbstand.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
    Me.NULAbstand.Name = "NULAbstand"
    Me.NULAbstand.Size = New System.Drawing.Size(104, 20)
    Me.NULAbstand.TabIndex = 13
    '
    'Label20
    '
    Me.Label20.Location = New System.Drawing.Point(8, 26)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(100, 16)
    Me.Label20.TabIndex = 12
    Me.Label20.Text = "Abstand"
    Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'GroupBox4
    '
    Me.GroupBox4.Controls.Add(Me.PHLFarbe)
    Me.GroupBox4.Controls.Add(Me.Label15)
    Me.GroupBox4.Controls.Add(Me.NHLSchritte)
    Me.GroupBox4.Controls.Add(Me.Label14)
    Me.GroupBox4.Controls.Add(Me.NHLLaenge)
    Me.GroupBox4.Controls.Add(Me.Label13)
    Me.GroupBox4.Controls.Add(Me.NHLBreite)
    Me.GroupBox4.Controls.Add(Me.Label12)
    Me.GroupBox4.Controls.Add(Me.NHLAbstand)
    Me.GroupBox4.Controls.Add(Me.Label11)
    Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(360, 152)
    Me.GroupBox4.TabIndex = 0
    Me.GroupBox4.TabStop = False
    Me.GroupBox4.Text = "Hauptlinien"
    '
    'PHLFarbe
    '
    Me.PHLFarbe.BackColor = System.Drawing.Color.Red
    Me.PHLFarbe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PHLFarbe.ForeColor = System.Drawing.Color.White
    Me.PHLFarbe.Location = New System.Drawing.Point(128, 120)
    Me.PHLFarbe.Name = "PHLFarbe"
    Me.PHLFarbe.Size = New System.Drawing.Size(40, 24)
    Me.PHLFarbe.TabIndex = 21
    '
    'Label15
    '
    Me.Label15.Location = New System.Drawing.Point(8, 124)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(100, 16)
    Me.Label15.TabIndex = 20
    Me.Label15.Text = "Farbe"
    Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'NHLSchritte
    '
    Me.NHLSchritte.Location = New System.Drawing.Point(128, 96)
    Me.NHLSchritte.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
    Me.NHLSchritte.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
    Me.NHLSchritte.Name = "NHLSchritte"
    Me.NHLSchritte.Size = New System.Drawing.Size(104, 20)
    Me.NHLSchritte.TabIndex = 19
    '
    'Label14
    '
    Me.Label14.Location = New System.Drawing.Point(8, 98)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(100, 16)
    Me.Label14.TabIndex = 18
    Me.Label14.Text = "Schritte"
    Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'NHLLaenge
    '
    Me.NHLLaenge.Location = New System.Drawing.Point(128, 72)
    Me.NHLLaenge.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
    Me.NHLLaenge.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
    Me.NHLLaenge.Name = "NHLLaenge"
    Me.NHLLaenge.Size = New System.Drawing.Size(104, 20)
    Me.NHLLaenge.TabIndex = 17
    '
    'Label13
    '
    Me.Label13.Location = New System.Drawing.Point(8, 74)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(100, 16)
    Me.Label13.TabIndex = 16
    Me.Label13.Text = "Länge"
    Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'NHLBreite
    '
    Me.NHLBreite.Location = New System.Drawing.Point(128, 48)
    Me.NHLBreite.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
    Me.NHLBreite.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
    Me.NHLBreite.Name = "NHLBreite"
    Me.NHLBreite.Size = New System.Drawing.Size(104, 20)
    Me.NHLBreite.TabIndex = 15
    '
    'Label12
    '
    Me.Label12.Location = New System.Drawing.Point(8, 50)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(100, 16)
    Me.Label12.TabIndex = 14
    Me.Label12.Text = "Breite"
    Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'NHLAbstand
    '
    Me.NHLAbstand.Location = New System.Drawing.Point(128, 24)
    Me.NHLAbstand.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
    Me.NHLAbstand.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
    Me.NHLAbstand.Name = "NHLAbstand"
    Me.NHLAbstand.Size = New System.Drawing.Size(104, 20)
    Me.NHLAbstand.TabIndex = 13
    '
    'Label11
    '
    Me.Label11.Location = New System.Drawing.Point(8, 26)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(100, 16)
    Me.Label11.TabIndex = 12
    Me.Label11.Text = "Abstand"
    Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'TabPage2
    '
    Me.TabPage2.Controls.Add(Me.CBSeiten)
    Me.TabPage2.Controls.Add(Me.Label10)
    Me.TabPage2.Controls.Add(Me.NAbstand)
    Me.TabPage2.Controls.Add(Me.PFarbe)
    Me.TabPage2.Controls.Add(Me.Label9)
    Me.TabPage2.Controls.Add(Me.Label8)
    Me.TabPage2.Controls.Add(Me.TBFormat)
    Me.TabPage2.Controls.Add(Me.Label7)
    Me.TabPage2.Controls.Add(Me.TBEinheit)
    Me.TabPage2.Controls.Add(Me.Label6)
    Me.TabPage2.Location = New System.Drawing.Point(4, 22)
    Me.TabPage2.Name = "TabPage2"
    Me.TabPage2.Size = New System.Drawing.Size(376, 374)
    Me.TabPage2.TabIndex = 1
    Me.TabPage2.Text = "Beschriftung"
    '
    'CBSeiten
    '
    Me.CBSeiten.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CBSeiten.Location = New System.Drawing.Point(136, 120)
    Me.CBSeiten.MaxDropDownItems = 12
    Me.CBSeiten.Name = "CBSeiten"
    Me.CBSeiten.Size = New System.Drawing.Size(104, 21)
    Me.CBSeiten.TabIndex = 13
    '
    'Label10
    '
    Me.Label10.Location = New System.Drawing.Point(16, 122)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(100, 16)
    Me.Label10.TabIndex = 12
    Me.Label10.Text = "Seiten"
    Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'NAbstand
    '
    Me.NAbstand.Location = New System.Drawing.Point(136, 16)
    Me.NAbstand.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
    Me.NAbstand.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
    Me.NAbstand.Name = "NAbstand"
    Me.NAbstand.Size = New System.Drawing.Size(104, 20)
    Me.NAbstand.TabIndex = 11
    '
    'PFarbe
    '
    Me.PFarbe.BackColor = System.Drawing.Color.Red
    Me.PFarbe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PFarbe.ForeColor = System.Drawing.Color.White
    Me.PFarbe.Location = New System.Drawing.Point(136, 88)
    Me.PFarbe.Name = "PFarbe"
    Me.PFarbe.Size = New System.Drawing.Size(40, 24)
    Me.PFarbe.TabIndex = 10
    '
    'Label9
    '
    Me.Label9.Location = New System.Drawing.Point(16, 92)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(100, 16)
    Me.Label9.TabIndex = 9
    Me.Label9.Text = "Farbe"
    Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label8
    '
    Me.Label8.Location = New System.Drawing.Point(16, 66)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(100, 16)
    Me.Label8.TabIndex = 7
    Me.Label8.Text = "Format"
    Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'TBFormat
    '
    Me.TBFormat.Location = New System.Drawing.Point(136, 64)
    Me.TBFormat.Name = "TBFormat"
    Me.TBFormat.TabIndex = 6
    Me.TBFormat.Text = "TBFormat"
    '
    'Label7
    '
    Me.Label7.Location = New System.Drawing.Point(16, 42)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(100, 16)
    Me.Label7.TabIndex = 5
    Me.Label7.Text = "Einheit"
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'TBEinheit
    '
    Me.TBEinheit.Location = New System.Drawing.Point(136, 40)
    Me.TBEinheit.Name = "TBEinheit"
    Me.TBEinheit.TabIndex = 4
    Me.TBEinheit.Text = "TBEinheit"
    '
    'Label6
    '
    Me.Label6.Location = New System.Drawing.Point(16, 18)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(100, 16)
    Me.Label6.TabIndex = 3
    Me.Label6.Text = "Abstand"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'TabPage4
    '
    Me.TabPage4.Controls.Add(Me.NSHoehe)
    Me.TabPage4.Controls.Add(Me.Label24)
    Me.TabPage4.Controls.Add(Me.PSFocusFarbe)
    Me.TabPage4.Controls.Add(Me.Label27)
    Me.TabPage4.Controls.Add(Me.CBSTyp)
    Me.TabPage4.Controls.Add(Me.Label22)
    Me.TabPage4.Controls.Add(Me.NSBreite)
    Me.TabPage4.Controls.Add(Me.PSFarbe)
    Me.TabPage4.Controls.Add(Me.Label23)
    Me.TabPage4.Controls.Add(Me.Label26)
    Me.TabPage4.Location = New System.Drawing.Point(4, 22)
    Me.TabPage4.Name = "TabPage4"
    Me.TabPage4.Size = New System.Drawing.Size(376, 374)
    Me.TabPage4.TabIndex = 3
    Me.TabPage4.Text = "Schieber"
    '
    'NSHoehe
    '
    Me.NSHoehe.Location = New System.Drawing.Point(136, 40)
    Me.NSHoehe.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
    Me.NSHoehe.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
    Me.NSHoehe.Name = "NSHoehe"
    Me.NSHoehe.Size = New System.Drawing.Size(104, 20)
    Me.NSHoehe.TabIndex = 27
    '
    'Label24
    '
    Me.Label24.Location = New System.Drawing.Point(16, 42)
    Me.Label24.Name = "Label24"
    Me.Label24.Size = New System.Drawing.Size(100, 16)
    Me.Label24.TabIndex = 26
    Me.Label24.Text = "Höhe"
    Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'PSFocusFarbe
    '
    Me.PSFocusFarbe.BackColor = System.Drawing.Color.Red
    Me.PSFocusFarbe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PSFocusFarbe.ForeColor = System.Drawing.Color.White
    Me.PSFocusFarbe.Location = New System.Drawing.Point(136, 88)
    Me.PSFocusFarbe.Name = "PSFocusFarbe"
    Me.PSFocusFarbe.Size = New System.Drawing.Size(40, 24)
    Me.PSFocusFarbe.TabIndex = 25
    '
    'Label27
    '
    Me.Label27.Location = New System.Drawing.Point(16, 92)
    Me.Label27.Name = "Label27"
    Me.Label27.Size = New System.Drawing.Size(100, 16)
    Me.Label27.TabIndex = 24
    Me.Label27.Text = "FocusFarbe"
    Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'CBSTyp
    '
    Me.CBSTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CBSTyp.Location = New System.Drawing.Point(136, 120)
    Me.CBSTyp.MaxDropDownItems = 12
    Me.CBSTyp.Name = "CBSTyp"
    Me.CBSTyp.Size = New System.Drawing.Size(104, 21)
    Me.CBSTyp.TabIndex = 23
    '
    'Label22
    '
    Me.Label22.Location = New System.Drawing.Point(16, 122)
    Me.Label22.Name = "Label22"
    Me.Label22.Size = New System.Drawing.Size(100, 16)
    Me.Label22.TabIndex = 22
    Me.Label22.Text = "Typ"
    Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'NSBreite
    '
    Me.NSBreite.Location = New System.Drawing.Point(136, 16)
    Me.NSBreite.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
    Me.NSBreite.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
    Me.NSBreite.Name = "NSBreite"
    Me.NSBreite.Size = New System.Drawing.Size(104, 20)
    Me.NSBreite.TabIndex = 21
    '
    'PSFarbe
    '
    Me.PSFarbe.BackColor = System.Drawing.Color.Red
    Me.PSFarbe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PSFarbe.ForeColor = System.Drawing.Color.White
    Me.PSFarbe.Location = New System.Drawing.Point(136, 64)
    Me.PSFarbe.Name = "PSFarbe"
    Me.PSFarbe.Size = New System.Drawing.Size(40, 24)
    Me.PSFarbe.TabIndex = 20
    '
    'Label23
    '
    Me.Label23.Location = New System.Drawing.Point(16, 68)
    Me.Label23.Name = "Label23"
    Me.Label23.Size = New System.Drawing.Size(100, 16)
    Me.Label23.TabIndex = 19
    Me.Label23.Text = "Farbe"
    Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label26
    '
    Me.Label26.Location = New System.Drawing.Point(16, 18)
    Me.Label26.Name = "Label26"
    Me.Label26.Size = New System.Drawing.Size(100, 16)
    Me.Label26.TabIndex = 14
    Me.Label26.Text = "Breite"
    Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'TabPage5
    '
    Me.TabPage5.Controls.Add(Me.CBSChlAutomatisch)
    Me.TabPage5.Controls.Add(Me.NSchlPosition)
    Me.TabPage5.Controls.Add(Me.Label25)
    Me.TabPage5.Controls.Add(Me.CBSchlRand)
    Me.TabPage5.Controls.Add(Me.Label28)
    Me.TabPage5.Controls.Add(Me.NSchlBreite)
    Me.TabPage5.Controls.Add(Me.PSchlFarbe)
    Me.TabPage5.Controls.Add(Me.Label29)
    Me.TabPage5.Controls.Add(Me.Label30)
    Me.TabPage5.Location = New System.Drawing.Point(4, 22)
    Me.TabPage5.Name = "TabPage5"
    Me.TabPage5.Size = New System.Drawing.Size(376, 374)
    Me.TabPage5.TabIndex = 4
    Me.TabPage5.Text = "Schlitz"
    '
    'CBSChlAutomatisch
    '
    Me.CBSChlAutomatisch.Location = New System.Drawing.Point(264, 70)
    Me.CBSChlAutomatisch.Name = "CBSChlAutomatisch"
    Me.CBSChlAutomatisch.Size = New System.Drawing.Size(88, 24)
    Me.CBSChlAutomatisch.TabIndex = 36
    Me.CBSChlAutomatisch.Text = "Automatisch"
    '
    'NSchlPosition
    '
    Me.NSchlPosition.Location = New System.Drawing.Point(136, 72)
    Me.NSchlPosition.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
    Me.NSchlPosition.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
    Me.NSchlPosition.Name = "NSchlPosition"
    Me.NSchlPosition.Size = New System.Drawing.Size(104, 20)
    Me.NSchlPosition.TabIndex = 35
    '
    'Label25
    '
    Me.Label25.Location = New System.Drawing.Point(16, 74)
    Me.Label25.Name = "Label25"
    Me.Label25.Size = New System.Drawing.Size(100, 16)
    Me.Label25.TabIndex = 34
    Me.Label25.Text = "Position"
    Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'CBSchlRand
    '
    Me.CBSchlRand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CBSchlRand.Location = New System.Drawing.Point(136, 96)
    Me.CBSchlRand.MaxDropDownItems = 12
    Me.CBSchlRand.Name = "CBSchlRand"
    Me.CBSchlRand.Size = New System.Drawing.Size(104, 21)
    Me.CBSchlRand.TabIndex = 33
    '
    'Label28
    '
    Me.Label28.Location = New System.Drawing.Point(16, 98)
    Me.Label28.Name = "Label28"
    Me.Label28.Size = New System.Drawing.Size(100, 16)
    Me.Label28.TabIndex = 32
    Me.Label28.Text = "Rand"
    Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'NSchlBreite
    '
    Me.NSchlBreite.Location = New System.Drawing.Point(136, 16)
    Me.NSchlBreite.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
    Me.NSchlBreite.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
    Me.NSchlBreite.Name = "NSchlBreite"
    Me.NSchlBreite.Size = New System.Drawing.Size(104, 20)
    Me.NSchlBreite.TabIndex = 31
    '
    'PSchlFarbe
    '
    Me.PSchlFarbe.BackColor = System.Drawing.Color.Red
    Me.PSchlFarbe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PSchlFarbe.ForeColor = System.Drawing.Color.White
    Me.PSchlFarbe.Location = New System.Drawing.Point(136, 40)
    Me.PSchlFarbe.Name = "PSchlFarbe"
    Me.PSchlFarbe.Size = New System.Drawing.Size(40, 24)
    Me.PSchlFarbe.TabIndex = 30
    '
    'Label29
    '
    Me.Label29.Location = New System.Drawing.Point(16, 44)
    Me.Label29.Name = "Label29"
    Me.Label29.Size = New System.Drawing.Size(100, 16)
    Me.Label29.TabIndex = 29
    Me.Label29.Text = "Farbe"
    Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label30
    '
    Me.Label30.Location = New System.Drawing.Point(16, 18)
    Me.Label30.Name = "Label30"
    Me.Label30.Size = New System.Drawing.Size(100, 16)
    Me.Label30.TabIndex = 28
    Me.Label30.Text = "Breite"
    Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'SB1
    '
    Me.SB1.Location = New System.Drawing.Point(0, 458)
    Me.SB1.Name = "SB1"
    Me.SB1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel3})
    Me.SB1.ShowPanels = True
    Me.SB1.Size = New System.Drawing.Size(400, 22)
    Me.SB1.SizingGrip = False
    Me.SB1.TabIndex = 4
    Me.SB1.Text = "StatusBar1"
    '
    'StatusBarPanel1
    '
    Me.StatusBarPanel1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
    Me.StatusBarPanel1.Text = "StatusBarPanel1"
    Me.StatusBarPanel1.Width = 80
    '
    'StatusBarPanel2
    '
    Me.StatusBarPanel2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
    Me.StatusBarPanel2.Text = "StatusBarPanel2"
    Me.StatusBarPanel2.Width = 150
    '
    'StatusBarPanel3
    '
    Me.StatusBarPanel3.Text = "StatusBarPanel3"
    Me.StatusBarPanel3.Width = 500
    '
    'Button1
    '
    Me.Button1.Location = New System.Drawing.Point(312, 432)
    Me.Button1.Name = "Button1"
    Me.Button1.TabIndex = 5
    Me.Button1.Text = "Schließen"
    '
    'Label33
    '
    Me.Label33.Location = New System.Drawing.Point(16, 336)
    Me.Label33.Name = "Label33"
    Me.Label33.Size = New System.Drawing.Size(100, 16)
    Me.Label33.TabIndex = 6
    Me.Label33.Text = "Font"
    Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'BFont
    '
    Me.BFont.Location = New System.Drawing.Point(136, 336)
    Me.BFont.Name = "BFont"
    Me.BFont.TabIndex = 7
    Me.BFont.Text = "Font..."
    '
    'cSchiebereglerEinstellungen
    '
    Me.AcceptButton = Me.Button1
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(400, 480)
    Me.Controls.Add(Me.Button1)
    Me.Controls.Add(Me.SB1)
    Me.Controls.Add(Me.TabControl1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "cSchiebereglerEinstellungen"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "VALDAVIO Schieberegler Einstellungen"
    Me.TabControl1.ResumeLayout(False)
    Me.TabPage1.ResumeLayout(False)
    Me.GroupBox3.ResumeLayout(False)
    CType(Me.NRandbreite, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox2.ResumeLayout(False)
    Me.TabPage3.ResumeLayout(False)
    Me.GroupBox5.ResumeLayout(False)
    CType(Me.NULSChritte, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NULLaenge, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NULBreite, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NULAbstand, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox4.ResumeLayout(False)
    CType(Me.NHLSchritte, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NHLLaenge, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NHLBreite, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NHLAbstand, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPage2.ResumeLayout(False)
    CType(Me.NAbstand, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPage4.ResumeLayout(False)
    CType(Me.NSHoehe, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NSBreite, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPage5.ResumeLayout(False)
    CType(Me.NSchlPosition, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NSchlBreite, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class
