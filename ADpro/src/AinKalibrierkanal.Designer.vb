Partial Class AinKalibrierkanal
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents labKanal As System.Windows.Forms.Label
    Friend WithEvents cbxRange As System.Windows.Forms.ComboBox
    Friend WithEvents cbxPgaGain As System.Windows.Forms.ComboBox
    Friend WithEvents labLsb As System.Windows.Forms.Label
    Friend WithEvents Offset As cMyNumericUpDown
    Friend WithEvents Gain As cMyNumericUpDown
    Friend WithEvents labMesswert As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.labKanal = New System.Windows.Forms.Label
        Me.cbxRange = New System.Windows.Forms.ComboBox
        Me.cbxPgaGain = New System.Windows.Forms.ComboBox
        Me.labLsb = New System.Windows.Forms.Label
        Me.Offset = New cMyNumericUpDown
        Me.Gain = New cMyNumericUpDown
        Me.labMesswert = New System.Windows.Forms.Label
        CType(Me.Offset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labKanal
        '
        Me.labKanal.Location = New System.Drawing.Point(3, 3)
        Me.labKanal.Name = "labKanal"
        Me.labKanal.Size = New System.Drawing.Size(21, 21)
        Me.labKanal.TabIndex = 0
        Me.labKanal.Text = "1"
        Me.labKanal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbxRange
        '
        Me.cbxRange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRange.Location = New System.Drawing.Point(31, 3)
        Me.cbxRange.Name = "cbxRange"
        Me.cbxRange.Size = New System.Drawing.Size(60, 21)
        Me.cbxRange.TabIndex = 1
        '
        'cbxPgaGain
        '
        Me.cbxPgaGain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPgaGain.Location = New System.Drawing.Point(97, 3)
        Me.cbxPgaGain.Name = "cbxPgaGain"
        Me.cbxPgaGain.Size = New System.Drawing.Size(34, 21)
        Me.cbxPgaGain.TabIndex = 2
        '
        'labLsb
        '
        Me.labLsb.Location = New System.Drawing.Point(137, 3)
        Me.labLsb.Name = "labLsb"
        Me.labLsb.Size = New System.Drawing.Size(72, 21)
        Me.labLsb.TabIndex = 3
        Me.labLsb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Offset
        '
        Me.Offset.Location = New System.Drawing.Point(216, 3)
        Me.Offset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Offset.Name = "Offset"
        Me.Offset.Size = New System.Drawing.Size(48, 20)
        Me.Offset.TabIndex = 4
        '
        'Gain
        '
        Me.Gain.Location = New System.Drawing.Point(267, 3)
        Me.Gain.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.Gain.Name = "Gain"
        Me.Gain.Size = New System.Drawing.Size(48, 20)
        Me.Gain.TabIndex = 5
        '
        'labMesswert
        '
        Me.labMesswert.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labMesswert.Location = New System.Drawing.Point(322, 3)
        Me.labMesswert.Name = "labMesswert"
        Me.labMesswert.Size = New System.Drawing.Size(112, 21)
        Me.labMesswert.TabIndex = 6
        Me.labMesswert.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AinKalibrierkanal
        '
        Me.Controls.Add(Me.labKanal)
        Me.Controls.Add(Me.cbxRange)
        Me.Controls.Add(Me.cbxPgaGain)
        Me.Controls.Add(Me.labLsb)
        Me.Controls.Add(Me.Offset)
        Me.Controls.Add(Me.Gain)
        Me.Controls.Add(Me.labMesswert)
        Me.Name = "AinKalibrierkanal"
        Me.Size = New System.Drawing.Size(437, 24)
        CType(Me.Offset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
