<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SSI
    Inherits ADpro.BasisFenster1

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelSSI As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxSSI As System.Windows.Forms.GroupBox
    Friend WithEvents LabelClockBase As System.Windows.Forms.Label
    Friend WithEvents ComboBoxClock As System.Windows.Forms.ComboBox
    Friend WithEvents LabelBits As System.Windows.Forms.Label
    Friend WithEvents LabelDecoder As System.Windows.Forms.Label
    Friend WithEvents LabelSsiValue As System.Windows.Forms.Label
    Friend WithEvents LabelMultiplier As System.Windows.Forms.Label
    Friend WithEvents LabelValue As System.Windows.Forms.Label
    Friend WithEvents LabelChannel1 As System.Windows.Forms.Label
    Friend WithEvents LabelChannel2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxBits1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxBits2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxDecoder1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxDecoder2 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelSsiValue1 As System.Windows.Forms.Label
    Friend WithEvents LabelSsiValue2 As System.Windows.Forms.Label
    Friend WithEvents LabelValue1 As System.Windows.Forms.Label
    Friend WithEvents LabelValue2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMultiplier1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMultiplier2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelClock As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PanelSSI = New System.Windows.Forms.Panel()
        Me.GroupBoxSSI = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxMultiplier2 = New System.Windows.Forms.TextBox()
        Me.TextBoxMultiplier1 = New System.Windows.Forms.TextBox()
        Me.LabelValue2 = New System.Windows.Forms.Label()
        Me.LabelValue1 = New System.Windows.Forms.Label()
        Me.LabelSsiValue2 = New System.Windows.Forms.Label()
        Me.LabelSsiValue1 = New System.Windows.Forms.Label()
        Me.ComboBoxDecoder2 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxDecoder1 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxBits2 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxBits1 = New System.Windows.Forms.ComboBox()
        Me.LabelChannel2 = New System.Windows.Forms.Label()
        Me.LabelChannel1 = New System.Windows.Forms.Label()
        Me.LabelValue = New System.Windows.Forms.Label()
        Me.LabelMultiplier = New System.Windows.Forms.Label()
        Me.LabelSsiValue = New System.Windows.Forms.Label()
        Me.LabelDecoder = New System.Windows.Forms.Label()
        Me.LabelBits = New System.Windows.Forms.Label()
        Me.LabelClock = New System.Windows.Forms.Label()
        Me.ComboBoxClock = New System.Windows.Forms.ComboBox()
        Me.LabelClockBase = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PanelSSI.SuspendLayout()
        Me.GroupBoxSSI.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 253)
        Me.StatusBar.Size = New System.Drawing.Size(270, 22)
        '
        'PanelSSI
        '
        Me.PanelSSI.Controls.Add(Me.GroupBoxSSI)
        Me.PanelSSI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSSI.Location = New System.Drawing.Point(0, 0)
        Me.PanelSSI.Name = "PanelSSI"
        Me.PanelSSI.Padding = New System.Windows.Forms.Padding(5, 0, 5, 5)
        Me.PanelSSI.Size = New System.Drawing.Size(270, 253)
        Me.PanelSSI.TabIndex = 1
        '
        'GroupBoxSSI
        '
        Me.GroupBoxSSI.Controls.Add(Me.Label4)
        Me.GroupBoxSSI.Controls.Add(Me.Label3)
        Me.GroupBoxSSI.Controls.Add(Me.Label2)
        Me.GroupBoxSSI.Controls.Add(Me.Label1)
        Me.GroupBoxSSI.Controls.Add(Me.TextBoxMultiplier2)
        Me.GroupBoxSSI.Controls.Add(Me.TextBoxMultiplier1)
        Me.GroupBoxSSI.Controls.Add(Me.LabelValue2)
        Me.GroupBoxSSI.Controls.Add(Me.LabelValue1)
        Me.GroupBoxSSI.Controls.Add(Me.LabelSsiValue2)
        Me.GroupBoxSSI.Controls.Add(Me.LabelSsiValue1)
        Me.GroupBoxSSI.Controls.Add(Me.ComboBoxDecoder2)
        Me.GroupBoxSSI.Controls.Add(Me.ComboBoxDecoder1)
        Me.GroupBoxSSI.Controls.Add(Me.ComboBoxBits2)
        Me.GroupBoxSSI.Controls.Add(Me.ComboBoxBits1)
        Me.GroupBoxSSI.Controls.Add(Me.LabelChannel2)
        Me.GroupBoxSSI.Controls.Add(Me.LabelChannel1)
        Me.GroupBoxSSI.Controls.Add(Me.LabelValue)
        Me.GroupBoxSSI.Controls.Add(Me.LabelMultiplier)
        Me.GroupBoxSSI.Controls.Add(Me.LabelSsiValue)
        Me.GroupBoxSSI.Controls.Add(Me.LabelDecoder)
        Me.GroupBoxSSI.Controls.Add(Me.LabelBits)
        Me.GroupBoxSSI.Controls.Add(Me.LabelClock)
        Me.GroupBoxSSI.Controls.Add(Me.ComboBoxClock)
        Me.GroupBoxSSI.Controls.Add(Me.LabelClockBase)
        Me.GroupBoxSSI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxSSI.Location = New System.Drawing.Point(5, 0)
        Me.GroupBoxSSI.Name = "GroupBoxSSI"
        Me.GroupBoxSSI.Size = New System.Drawing.Size(260, 248)
        Me.GroupBoxSSI.TabIndex = 0
        Me.GroupBoxSSI.TabStop = False
        Me.GroupBoxSSI.Text = " SSI"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(136, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(12, 16)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "="
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(136, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 16)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "*"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(228, 200)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 16)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "="
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(228, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 16)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "*"
        '
        'TextBoxMultiplier2
        '
        Me.TextBoxMultiplier2.Location = New System.Drawing.Point(168, 178)
        Me.TextBoxMultiplier2.Name = "TextBoxMultiplier2"
        Me.TextBoxMultiplier2.Size = New System.Drawing.Size(74, 20)
        Me.TextBoxMultiplier2.TabIndex = 20
        Me.TextBoxMultiplier2.Text = "1"
        Me.TextBoxMultiplier2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxMultiplier1
        '
        Me.TextBoxMultiplier1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextBoxMultiplier1.Location = New System.Drawing.Point(76, 178)
        Me.TextBoxMultiplier1.Name = "TextBoxMultiplier1"
        Me.TextBoxMultiplier1.Size = New System.Drawing.Size(74, 20)
        Me.TextBoxMultiplier1.TabIndex = 19
        Me.TextBoxMultiplier1.Text = "1"
        Me.TextBoxMultiplier1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelValue2
        '
        Me.LabelValue2.BackColor = System.Drawing.Color.Teal
        Me.LabelValue2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelValue2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelValue2.ForeColor = System.Drawing.Color.White
        Me.LabelValue2.Location = New System.Drawing.Point(168, 218)
        Me.LabelValue2.Name = "LabelValue2"
        Me.LabelValue2.Size = New System.Drawing.Size(75, 20)
        Me.LabelValue2.TabIndex = 18
        Me.LabelValue2.Text = "1234567890"
        Me.LabelValue2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelValue1
        '
        Me.LabelValue1.BackColor = System.Drawing.Color.Teal
        Me.LabelValue1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelValue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelValue1.ForeColor = System.Drawing.Color.White
        Me.LabelValue1.Location = New System.Drawing.Point(76, 218)
        Me.LabelValue1.Name = "LabelValue1"
        Me.LabelValue1.Size = New System.Drawing.Size(75, 20)
        Me.LabelValue1.TabIndex = 17
        Me.LabelValue1.Text = "1234567890"
        Me.LabelValue1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelSsiValue2
        '
        Me.LabelSsiValue2.BackColor = System.Drawing.Color.Teal
        Me.LabelSsiValue2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSsiValue2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSsiValue2.ForeColor = System.Drawing.Color.White
        Me.LabelSsiValue2.Location = New System.Drawing.Point(168, 138)
        Me.LabelSsiValue2.Name = "LabelSsiValue2"
        Me.LabelSsiValue2.Size = New System.Drawing.Size(75, 20)
        Me.LabelSsiValue2.TabIndex = 16
        Me.LabelSsiValue2.Text = "1234567890"
        Me.LabelSsiValue2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelSsiValue1
        '
        Me.LabelSsiValue1.BackColor = System.Drawing.Color.Teal
        Me.LabelSsiValue1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelSsiValue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSsiValue1.ForeColor = System.Drawing.Color.White
        Me.LabelSsiValue1.Location = New System.Drawing.Point(76, 138)
        Me.LabelSsiValue1.Name = "LabelSsiValue1"
        Me.LabelSsiValue1.Size = New System.Drawing.Size(75, 20)
        Me.LabelSsiValue1.TabIndex = 15
        Me.LabelSsiValue1.Text = "1234567890"
        Me.LabelSsiValue1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxDecoder2
        '
        Me.ComboBoxDecoder2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDecoder2.Location = New System.Drawing.Point(168, 110)
        Me.ComboBoxDecoder2.Name = "ComboBoxDecoder2"
        Me.ComboBoxDecoder2.Size = New System.Drawing.Size(76, 21)
        Me.ComboBoxDecoder2.TabIndex = 13
        '
        'ComboBoxDecoder1
        '
        Me.ComboBoxDecoder1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDecoder1.Location = New System.Drawing.Point(76, 110)
        Me.ComboBoxDecoder1.Name = "ComboBoxDecoder1"
        Me.ComboBoxDecoder1.Size = New System.Drawing.Size(76, 21)
        Me.ComboBoxDecoder1.TabIndex = 12
        '
        'ComboBoxBits2
        '
        Me.ComboBoxBits2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBits2.Location = New System.Drawing.Point(196, 82)
        Me.ComboBoxBits2.Name = "ComboBoxBits2"
        Me.ComboBoxBits2.Size = New System.Drawing.Size(48, 21)
        Me.ComboBoxBits2.TabIndex = 11
        '
        'ComboBoxBits1
        '
        Me.ComboBoxBits1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBits1.Location = New System.Drawing.Point(104, 82)
        Me.ComboBoxBits1.Name = "ComboBoxBits1"
        Me.ComboBoxBits1.Size = New System.Drawing.Size(48, 21)
        Me.ComboBoxBits1.TabIndex = 10
        '
        'LabelChannel2
        '
        Me.LabelChannel2.AutoSize = True
        Me.LabelChannel2.Location = New System.Drawing.Point(177, 56)
        Me.LabelChannel2.Name = "LabelChannel2"
        Me.LabelChannel2.Size = New System.Drawing.Size(55, 13)
        Me.LabelChannel2.TabIndex = 9
        Me.LabelChannel2.Text = "Channel 2"
        Me.LabelChannel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelChannel1
        '
        Me.LabelChannel1.AutoSize = True
        Me.LabelChannel1.Location = New System.Drawing.Point(85, 56)
        Me.LabelChannel1.Name = "LabelChannel1"
        Me.LabelChannel1.Size = New System.Drawing.Size(55, 13)
        Me.LabelChannel1.TabIndex = 8
        Me.LabelChannel1.Text = "Channel 1"
        Me.LabelChannel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelValue
        '
        Me.LabelValue.AutoSize = True
        Me.LabelValue.Location = New System.Drawing.Point(12, 220)
        Me.LabelValue.Name = "LabelValue"
        Me.LabelValue.Size = New System.Drawing.Size(34, 13)
        Me.LabelValue.TabIndex = 7
        Me.LabelValue.Text = "Value"
        Me.LabelValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelMultiplier
        '
        Me.LabelMultiplier.AutoSize = True
        Me.LabelMultiplier.Location = New System.Drawing.Point(12, 180)
        Me.LabelMultiplier.Name = "LabelMultiplier"
        Me.LabelMultiplier.Size = New System.Drawing.Size(48, 13)
        Me.LabelMultiplier.TabIndex = 6
        Me.LabelMultiplier.Text = "Multiplier"
        Me.LabelMultiplier.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelSsiValue
        '
        Me.LabelSsiValue.AutoSize = True
        Me.LabelSsiValue.Location = New System.Drawing.Point(12, 140)
        Me.LabelSsiValue.Name = "LabelSsiValue"
        Me.LabelSsiValue.Size = New System.Drawing.Size(54, 13)
        Me.LabelSsiValue.TabIndex = 5
        Me.LabelSsiValue.Text = "SSI Value"
        Me.LabelSsiValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDecoder
        '
        Me.LabelDecoder.AutoSize = True
        Me.LabelDecoder.Location = New System.Drawing.Point(12, 112)
        Me.LabelDecoder.Name = "LabelDecoder"
        Me.LabelDecoder.Size = New System.Drawing.Size(48, 13)
        Me.LabelDecoder.TabIndex = 4
        Me.LabelDecoder.Text = "Decoder"
        Me.LabelDecoder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelBits
        '
        Me.LabelBits.AutoSize = True
        Me.LabelBits.Location = New System.Drawing.Point(12, 84)
        Me.LabelBits.Name = "LabelBits"
        Me.LabelBits.Size = New System.Drawing.Size(24, 13)
        Me.LabelBits.TabIndex = 3
        Me.LabelBits.Text = "Bits"
        Me.LabelBits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelClock
        '
        Me.LabelClock.AutoSize = True
        Me.LabelClock.Location = New System.Drawing.Point(152, 24)
        Me.LabelClock.Name = "LabelClock"
        Me.LabelClock.Size = New System.Drawing.Size(59, 13)
        Me.LabelClock.TabIndex = 2
        Me.LabelClock.Text = " = 250 kHz"
        Me.LabelClock.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxClock
        '
        Me.ComboBoxClock.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxClock.Location = New System.Drawing.Point(104, 22)
        Me.ComboBoxClock.Name = "ComboBoxClock"
        Me.ComboBoxClock.Size = New System.Drawing.Size(48, 21)
        Me.ComboBoxClock.TabIndex = 1
        '
        'LabelClockBase
        '
        Me.LabelClockBase.AutoSize = True
        Me.LabelClockBase.Location = New System.Drawing.Point(12, 24)
        Me.LabelClockBase.Name = "LabelClockBase"
        Me.LabelClockBase.Size = New System.Drawing.Size(91, 13)
        Me.LabelClockBase.TabIndex = 0
        Me.LabelClockBase.Text = "Clock = 10 MHz /"
        Me.LabelClockBase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        '
        'SSI
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(270, 275)
        Me.Controls.Add(Me.PanelSSI)
        Me.Name = "SSI"
        Me.Text = "Vorlage (Slot: 1, Address: 0)"
        Me.Controls.SetChildIndex(Me.StatusBar, 0)
        Me.Controls.SetChildIndex(Me.PanelSSI, 0)
        Me.PanelSSI.ResumeLayout(False)
        Me.GroupBoxSSI.ResumeLayout(False)
        Me.GroupBoxSSI.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
