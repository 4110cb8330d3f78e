Partial Class AoutKalibrierkanal
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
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
    Friend WithEvents labDAC As System.Windows.Forms.Label
    Friend WithEvents labSpannung As System.Windows.Forms.Label
    Friend WithEvents cbxOutputRange As System.Windows.Forms.ComboBox
    Friend WithEvents Offset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Gain As System.Windows.Forms.NumericUpDown
    Friend WithEvents labOutputRange As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cbxOutputRange = New System.Windows.Forms.ComboBox
        Me.Offset = New System.Windows.Forms.NumericUpDown
        Me.Gain = New System.Windows.Forms.NumericUpDown
        Me.labDAC = New System.Windows.Forms.Label
        Me.labSpannung = New System.Windows.Forms.Label
        Me.labOutputRange = New System.Windows.Forms.Label
        CType(Me.Offset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbxOutputRange
        '
        Me.cbxOutputRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxOutputRange.Location = New System.Drawing.Point(31, 3)
        Me.cbxOutputRange.Name = "cbxOutputRange"
        Me.cbxOutputRange.Size = New System.Drawing.Size(50, 21)
        Me.cbxOutputRange.TabIndex = 1
        '
        'Offset
        '
        Me.Offset.Location = New System.Drawing.Point(185, 3)
        Me.Offset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Offset.Name = "Offset"
        Me.Offset.Size = New System.Drawing.Size(48, 20)
        Me.Offset.TabIndex = 3
        '
        'Gain
        '
        Me.Gain.Location = New System.Drawing.Point(236, 3)
        Me.Gain.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Gain.Name = "Gain"
        Me.Gain.Size = New System.Drawing.Size(48, 20)
        Me.Gain.TabIndex = 4
        '
        'labDAC
        '
        Me.labDAC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDAC.Location = New System.Drawing.Point(3, 3)
        Me.labDAC.Name = "labDAC"
        Me.labDAC.Size = New System.Drawing.Size(21, 21)
        Me.labDAC.TabIndex = 0
        Me.labDAC.Text = "8"
        Me.labDAC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labSpannung
        '
        Me.labSpannung.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSpannung.Location = New System.Drawing.Point(88, 3)
        Me.labSpannung.Name = "labSpannung"
        Me.labSpannung.Size = New System.Drawing.Size(90, 21)
        Me.labSpannung.TabIndex = 2
        Me.labSpannung.Text = "-9,55566 V"
        Me.labSpannung.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labOutputRange
        '
        Me.labOutputRange.Location = New System.Drawing.Point(31, 3)
        Me.labOutputRange.Name = "labOutputRange"
        Me.labOutputRange.Size = New System.Drawing.Size(48, 21)
        Me.labOutputRange.TabIndex = 5
        Me.labOutputRange.Text = "-"
        Me.labOutputRange.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AoutKalibrierkanal
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.labSpannung)
        Me.Controls.Add(Me.labDAC)
        Me.Controls.Add(Me.Gain)
        Me.Controls.Add(Me.Offset)
        Me.Controls.Add(Me.cbxOutputRange)
        Me.Controls.Add(Me.labOutputRange)
        Me.Name = "AoutKalibrierkanal"
        Me.Size = New System.Drawing.Size(287, 24)
        CType(Me.Offset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
