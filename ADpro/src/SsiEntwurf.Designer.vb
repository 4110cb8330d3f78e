Partial Public Class Ssi
    Inherits BasisFenster2

    Friend WithEvents LabelMode As System.Windows.Forms.Label
    Friend WithEvents LabelDecoding As System.Windows.Forms.Label
    Friend WithEvents ComboBoxMode As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxBits As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxDecoding As System.Windows.Forms.ComboBox
    Friend WithEvents LabelClockFrequenz As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxValues As System.Windows.Forms.GroupBox
    Friend WithEvents LableValue1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button

#Region " Vom Windows Form-Designer generierter Code "

    'Die Form überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Für Windows Form-Designer erforderlich

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Sie kann mit dem Windows Form-Designer bearbeitet werden.  
    'Nicht mit dem Code-Editor bearbeiten.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LabelMode = New System.Windows.Forms.Label
        Me.LabelBits = New System.Windows.Forms.Label
        Me.LabelClock = New System.Windows.Forms.Label
        Me.LabelDecoding = New System.Windows.Forms.Label
        Me.ComboBoxMode = New System.Windows.Forms.ComboBox
        Me.ComboBoxBits = New System.Windows.Forms.ComboBox
        Me.ComboBoxDecoding = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelClockFrequenz = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.GroupBoxValues = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LableValue1 = New System.Windows.Forms.Label
        Me.LabelValue2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.PanelMiddle.SuspendLayout()
        Me.GroupBoxKanalKonfiguration.SuspendLayout()
        Me.PanelTop.SuspendLayout()
        Me.GroupBoxValues.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelMiddle
        '
        Me.PanelMiddle.Controls.Add(Me.GroupBoxValues)
        Me.PanelMiddle.DockPadding.Bottom = 4
        Me.PanelMiddle.DockPadding.Left = 4
        Me.PanelMiddle.DockPadding.Right = 4
        Me.PanelMiddle.DockPadding.Top = 4
        Me.PanelMiddle.Location = New System.Drawing.Point(0, 144)
        Me.PanelMiddle.Name = "PanelMiddle"
        Me.PanelMiddle.Size = New System.Drawing.Size(282, 118)
        '
        'PanelBottom
        '
        Me.PanelBottom.DockPadding.Bottom = 4
        Me.PanelBottom.DockPadding.Left = 4
        Me.PanelBottom.DockPadding.Right = 4
        Me.PanelBottom.Location = New System.Drawing.Point(0, 262)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Size = New System.Drawing.Size(282, 50)
        '
        'GroupBoxKanalKonfiguration
        '
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.ComboBox1)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.LabelClockFrequenz)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.Label1)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.ComboBoxDecoding)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.ComboBoxBits)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.ComboBoxMode)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.LabelDecoding)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.LabelClock)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.LabelBits)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.LabelMode)
        Me.GroupBoxKanalKonfiguration.Name = "GroupBoxKanalKonfiguration"
        Me.GroupBoxKanalKonfiguration.Size = New System.Drawing.Size(274, 144)
        '
        'PanelTop
        '
        Me.PanelTop.DockPadding.Left = 4
        Me.PanelTop.DockPadding.Right = 4
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(282, 144)
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 312)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(282, 23)
        '
        'LabelMode
        '
        Me.LabelMode.AutoSize = True
        Me.LabelMode.Location = New System.Drawing.Point(12, 26)
        Me.LabelMode.Name = "LabelMode"
        Me.LabelMode.Size = New System.Drawing.Size(33, 16)
        Me.LabelMode.TabIndex = 1
        Me.LabelMode.Text = "Mode"
        '
        'LabelBits
        '
        Me.LabelBits.AutoSize = True
        Me.LabelBits.Location = New System.Drawing.Point(16, 54)
        Me.LabelBits.Name = "LabelBits"
        Me.LabelBits.Size = New System.Drawing.Size(23, 16)
        Me.LabelBits.TabIndex = 2
        Me.LabelBits.Text = "Bits"
        '
        'LabelClock
        '
        Me.LabelClock.AutoSize = True
        Me.LabelClock.Location = New System.Drawing.Point(12, 82)
        Me.LabelClock.Name = "LabelClock"
        Me.LabelClock.Size = New System.Drawing.Size(33, 16)
        Me.LabelClock.TabIndex = 4
        Me.LabelClock.Text = "Clock"
        '
        'LabelDecoding
        '
        Me.LabelDecoding.AutoSize = True
        Me.LabelDecoding.Location = New System.Drawing.Point(12, 110)
        Me.LabelDecoding.Name = "LabelDecoding"
        Me.LabelDecoding.Size = New System.Drawing.Size(52, 16)
        Me.LabelDecoding.TabIndex = 6
        Me.LabelDecoding.Text = "Decoding"
        '
        'ComboBoxMode
        '
        Me.ComboBoxMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMode.Location = New System.Drawing.Point(92, 24)
        Me.ComboBoxMode.Name = "ComboBoxMode"
        Me.ComboBoxMode.Size = New System.Drawing.Size(121, 21)
        Me.ComboBoxMode.TabIndex = 7
        '
        'ComboBoxBits
        '
        Me.ComboBoxBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBits.Location = New System.Drawing.Point(92, 52)
        Me.ComboBoxBits.Name = "ComboBoxBits"
        Me.ComboBoxBits.Size = New System.Drawing.Size(121, 21)
        Me.ComboBoxBits.TabIndex = 8
        '
        'ComboBoxDecoding
        '
        Me.ComboBoxDecoding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDecoding.Location = New System.Drawing.Point(92, 108)
        Me.ComboBoxDecoding.Name = "ComboBoxDecoding"
        Me.ComboBoxDecoding.Size = New System.Drawing.Size(121, 21)
        Me.ComboBoxDecoding.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(92, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "10MHz /"
        '
        'LabelClockFrequenz
        '
        Me.LabelClockFrequenz.AutoSize = True
        Me.LabelClockFrequenz.Location = New System.Drawing.Point(204, 82)
        Me.LabelClockFrequenz.Name = "LabelClockFrequenz"
        Me.LabelClockFrequenz.Size = New System.Drawing.Size(20, 16)
        Me.LabelClockFrequenz.TabIndex = 11
        Me.LabelClockFrequenz.Text = "= ?"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(140, 80)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(60, 21)
        Me.ComboBox1.TabIndex = 12
        Me.ComboBox1.Text = "ComboBox1"
        '
        'GroupBoxValues
        '
        Me.GroupBoxValues.Controls.Add(Me.Button1)
        Me.GroupBoxValues.Controls.Add(Me.LabelValue2)
        Me.GroupBoxValues.Controls.Add(Me.LableValue1)
        Me.GroupBoxValues.Controls.Add(Me.Label2)
        Me.GroupBoxValues.Controls.Add(Me.Label3)
        Me.GroupBoxValues.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxValues.Location = New System.Drawing.Point(4, 4)
        Me.GroupBoxValues.Name = "GroupBoxValues"
        Me.GroupBoxValues.Size = New System.Drawing.Size(274, 110)
        Me.GroupBoxValues.TabIndex = 0
        Me.GroupBoxValues.TabStop = False
        Me.GroupBoxValues.Text = " Values"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Channel 1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Channel 2"
        '
        'LableValue1
        '
        Me.LableValue1.BackColor = System.Drawing.Color.Teal
        Me.LableValue1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LableValue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LableValue1.ForeColor = System.Drawing.Color.White
        Me.LableValue1.Location = New System.Drawing.Point(92, 24)
        Me.LableValue1.Name = "LableValue1"
        Me.LableValue1.Size = New System.Drawing.Size(85, 20)
        Me.LableValue1.TabIndex = 15
        Me.LableValue1.Text = "-2123123123"
        Me.LableValue1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelValue2
        '
        Me.LabelValue2.BackColor = System.Drawing.Color.Teal
        Me.LabelValue2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelValue2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelValue2.ForeColor = System.Drawing.Color.White
        Me.LabelValue2.Location = New System.Drawing.Point(92, 48)
        Me.LabelValue2.Name = "LabelValue2"
        Me.LabelValue2.Size = New System.Drawing.Size(85, 20)
        Me.LabelValue2.TabIndex = 16
        Me.LabelValue2.Text = "-2123123123"
        Me.LabelValue2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(104, 76)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "Button1"
        '
        'Ssi
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(282, 335)
        Me.Name = "Ssi"
        Me.Text = "Leer (Slot: 2, Address: 1)"
        Me.PanelMiddle.ResumeLayout(False)
        Me.GroupBoxKanalKonfiguration.ResumeLayout(False)
        Me.PanelTop.ResumeLayout(False)
        Me.GroupBoxValues.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region


End Class
