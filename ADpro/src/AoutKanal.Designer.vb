Partial Class AoutKanal
    Inherits System.Windows.Forms.UserControl

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents LabDac As System.Windows.Forms.Label
    Friend WithEvents CbxOutputRange As System.Windows.Forms.ComboBox
    Friend WithEvents tbxDigits As System.Windows.Forms.TextBox
    Friend WithEvents TbxVoltage As System.Windows.Forms.TextBox
    Friend WithEvents mySlider As Schieberegler
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LabDac = New System.Windows.Forms.Label
        Me.CbxOutputRange = New System.Windows.Forms.ComboBox
        Me.tbxDigits = New System.Windows.Forms.TextBox
        Me.TbxVoltage = New System.Windows.Forms.TextBox
        Me.mySlider = New ADpro.Schieberegler
        Me.SuspendLayout()
        '
        'LabDac
        '
        Me.LabDac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDac.Location = New System.Drawing.Point(4, 6)
        Me.LabDac.Name = "LabDac"
        Me.LabDac.Size = New System.Drawing.Size(50, 16)
        Me.LabDac.TabIndex = 0
        Me.LabDac.Text = "DAC 1"
        Me.LabDac.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CbxOutputRange
        '
        Me.CbxOutputRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxOutputRange.Items.AddRange(New Object() {"+-10V", "+10V", "+-5V", "+5V"})
        Me.CbxOutputRange.Location = New System.Drawing.Point(4, 26)
        Me.CbxOutputRange.Name = "CbxOutputRange"
        Me.CbxOutputRange.Size = New System.Drawing.Size(50, 21)
        Me.CbxOutputRange.TabIndex = 1
        '
        'tbxDigits
        '
        Me.tbxDigits.Location = New System.Drawing.Point(4, 229)
        Me.tbxDigits.Name = "tbxDigits"
        Me.tbxDigits.Size = New System.Drawing.Size(50, 20)
        Me.tbxDigits.TabIndex = 4
        Me.tbxDigits.Text = "65535"
        Me.tbxDigits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TbxVoltage
        '
        Me.TbxVoltage.Location = New System.Drawing.Point(4, 206)
        Me.TbxVoltage.Name = "TbxVoltage"
        Me.TbxVoltage.Size = New System.Drawing.Size(50, 20)
        Me.TbxVoltage.TabIndex = 3
        Me.TbxVoltage.Text = "-9.12345"
        Me.TbxVoltage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'mySlider
        '
        Me.mySlider.Beschriftung.Abstand = 20
        Me.mySlider.Beschriftung.Einheit = ""
        Me.mySlider.Beschriftung.Format = "0"
        Me.mySlider.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mySlider.Linien.Hauptlinien.Abstand = 12
        Me.mySlider.Linien.Hauptlinien.Laenge = 8
        Me.mySlider.Linien.Hauptlinien.Schritte = 10
        Me.mySlider.Linien.Unterlinien.Abstand = 12
        Me.mySlider.Linien.Unterlinien.Laenge = 4
        Me.mySlider.Linien.Unterlinien.Schritte = 2
        Me.mySlider.Location = New System.Drawing.Point(4, 50)
        Me.mySlider.Max = 10
        Me.mySlider.Min = -10
        Me.mySlider.Name = "mySlider"
        Me.mySlider.Rand = System.Windows.Forms.Border3DStyle.Adjust
        Me.mySlider.Schieber.Breite = 20
        Me.mySlider.Schieber.Farbe = System.Drawing.SystemColors.Control
        Me.mySlider.Schieber.Hoehe = 10
        Me.mySlider.Schlitz.Breite = 4
        Me.mySlider.Schlitz.Farbe = System.Drawing.SystemColors.Control
        Me.mySlider.Schlitz.Position = 35
        Me.mySlider.Schlitz.PositionAuto = False
        Me.mySlider.Schrittweite = 0.1R
        Me.mySlider.Size = New System.Drawing.Size(50, 152)
        Me.mySlider.TabIndex = 2
        Me.mySlider.Wert = 10
        '
        'AoutKanal
        '
        Me.Controls.Add(Me.LabDac)
        Me.Controls.Add(Me.CbxOutputRange)
        Me.Controls.Add(Me.tbxDigits)
        Me.Controls.Add(Me.TbxVoltage)
        Me.Controls.Add(Me.mySlider)
        Me.Name = "AoutKanal"
        Me.Size = New System.Drawing.Size(58, 253)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
