<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CanChannel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelNo = New System.Windows.Forms.Label()
        Me.ButtonSend = New System.Windows.Forms.Button()
        Me.NumericUpDownDlc = New System.Windows.Forms.NumericUpDown()
        Me.LabelId = New System.Windows.Forms.Label()
        Me.ByteTextBox7 = New ADpro.ByteTextBox()
        Me.ByteTextBox6 = New ADpro.ByteTextBox()
        Me.ByteTextBox5 = New ADpro.ByteTextBox()
        Me.ByteTextBox4 = New ADpro.ByteTextBox()
        Me.ByteTextBox3 = New ADpro.ByteTextBox()
        Me.ByteTextBox2 = New ADpro.ByteTextBox()
        Me.ByteTextBox1 = New ADpro.ByteTextBox()
        Me.ByteTextBox0 = New ADpro.ByteTextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NumericUpDownDlc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 12
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 119.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LabelNo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonSend, 11, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.NumericUpDownDlc, 10, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ByteTextBox7, 9, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ByteTextBox6, 8, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ByteTextBox5, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ByteTextBox4, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ByteTextBox3, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ByteTextBox2, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ByteTextBox1, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ByteTextBox0, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelId, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(430, 25)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LabelNo
        '
        Me.LabelNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelNo.AutoSize = True
        Me.LabelNo.BackColor = System.Drawing.SystemColors.Control
        Me.LabelNo.Location = New System.Drawing.Point(0, 5)
        Me.LabelNo.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.LabelNo.Name = "LabelNo"
        Me.LabelNo.Size = New System.Drawing.Size(28, 13)
        Me.LabelNo.TabIndex = 0
        Me.LabelNo.Text = "15"
        Me.LabelNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonSend
        '
        Me.ButtonSend.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ButtonSend.Location = New System.Drawing.Point(359, 1)
        Me.ButtonSend.Margin = New System.Windows.Forms.Padding(3, 0, 2, 0)
        Me.ButtonSend.Name = "ButtonSend"
        Me.ButtonSend.Size = New System.Drawing.Size(68, 22)
        Me.ButtonSend.TabIndex = 11
        Me.ButtonSend.Text = "Send"
        Me.ButtonSend.UseVisualStyleBackColor = True
        '
        'NumericUpDownDlc
        '
        Me.NumericUpDownDlc.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NumericUpDownDlc.Location = New System.Drawing.Point(317, 2)
        Me.NumericUpDownDlc.Margin = New System.Windows.Forms.Padding(3, 0, 2, 0)
        Me.NumericUpDownDlc.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NumericUpDownDlc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownDlc.Name = "NumericUpDownDlc"
        Me.NumericUpDownDlc.Size = New System.Drawing.Size(37, 20)
        Me.NumericUpDownDlc.TabIndex = 10
        Me.NumericUpDownDlc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownDlc.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'LabelId
        '
        Me.LabelId.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelId.AutoSize = True
        Me.LabelId.Location = New System.Drawing.Point(28, 5)
        Me.LabelId.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.LabelId.Name = "LabelId"
        Me.LabelId.Size = New System.Drawing.Size(70, 13)
        Me.LabelId.TabIndex = 1
        Me.LabelId.Text = "1DDDDDDD"
        Me.LabelId.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ByteTextBox7
        '
        Me.ByteTextBox7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ByteTextBox7.Location = New System.Drawing.Point(290, 2)
        Me.ByteTextBox7.Margin = New System.Windows.Forms.Padding(3, 0, 2, 0)
        Me.ByteTextBox7.MaxLength = 2
        Me.ByteTextBox7.Name = "ByteTextBox7"
        Me.ByteTextBox7.Size = New System.Drawing.Size(22, 20)
        Me.ByteTextBox7.TabIndex = 9
        Me.ByteTextBox7.Text = "00"
        Me.ByteTextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ByteTextBox6
        '
        Me.ByteTextBox6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ByteTextBox6.Location = New System.Drawing.Point(263, 2)
        Me.ByteTextBox6.Margin = New System.Windows.Forms.Padding(3, 0, 2, 0)
        Me.ByteTextBox6.MaxLength = 2
        Me.ByteTextBox6.Name = "ByteTextBox6"
        Me.ByteTextBox6.Size = New System.Drawing.Size(22, 20)
        Me.ByteTextBox6.TabIndex = 8
        Me.ByteTextBox6.Text = "00"
        Me.ByteTextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ByteTextBox5
        '
        Me.ByteTextBox5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ByteTextBox5.Location = New System.Drawing.Point(236, 2)
        Me.ByteTextBox5.Margin = New System.Windows.Forms.Padding(3, 0, 2, 0)
        Me.ByteTextBox5.MaxLength = 2
        Me.ByteTextBox5.Name = "ByteTextBox5"
        Me.ByteTextBox5.Size = New System.Drawing.Size(22, 20)
        Me.ByteTextBox5.TabIndex = 7
        Me.ByteTextBox5.Text = "00"
        Me.ByteTextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ByteTextBox4
        '
        Me.ByteTextBox4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ByteTextBox4.Location = New System.Drawing.Point(209, 2)
        Me.ByteTextBox4.Margin = New System.Windows.Forms.Padding(3, 0, 2, 0)
        Me.ByteTextBox4.MaxLength = 2
        Me.ByteTextBox4.Name = "ByteTextBox4"
        Me.ByteTextBox4.Size = New System.Drawing.Size(22, 20)
        Me.ByteTextBox4.TabIndex = 6
        Me.ByteTextBox4.Text = "00"
        Me.ByteTextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ByteTextBox3
        '
        Me.ByteTextBox3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ByteTextBox3.Location = New System.Drawing.Point(182, 2)
        Me.ByteTextBox3.Margin = New System.Windows.Forms.Padding(3, 0, 2, 0)
        Me.ByteTextBox3.MaxLength = 2
        Me.ByteTextBox3.Name = "ByteTextBox3"
        Me.ByteTextBox3.Size = New System.Drawing.Size(22, 20)
        Me.ByteTextBox3.TabIndex = 5
        Me.ByteTextBox3.Text = "00"
        Me.ByteTextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ByteTextBox2
        '
        Me.ByteTextBox2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ByteTextBox2.Location = New System.Drawing.Point(155, 2)
        Me.ByteTextBox2.Margin = New System.Windows.Forms.Padding(3, 0, 2, 0)
        Me.ByteTextBox2.MaxLength = 2
        Me.ByteTextBox2.Name = "ByteTextBox2"
        Me.ByteTextBox2.Size = New System.Drawing.Size(22, 20)
        Me.ByteTextBox2.TabIndex = 4
        Me.ByteTextBox2.Text = "00"
        Me.ByteTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ByteTextBox1
        '
        Me.ByteTextBox1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ByteTextBox1.Location = New System.Drawing.Point(128, 2)
        Me.ByteTextBox1.Margin = New System.Windows.Forms.Padding(3, 0, 2, 0)
        Me.ByteTextBox1.MaxLength = 2
        Me.ByteTextBox1.Name = "ByteTextBox1"
        Me.ByteTextBox1.Size = New System.Drawing.Size(22, 20)
        Me.ByteTextBox1.TabIndex = 3
        Me.ByteTextBox1.Text = "00"
        Me.ByteTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ByteTextBox0
        '
        Me.ByteTextBox0.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ByteTextBox0.Location = New System.Drawing.Point(101, 2)
        Me.ByteTextBox0.Margin = New System.Windows.Forms.Padding(3, 0, 2, 0)
        Me.ByteTextBox0.MaxLength = 2
        Me.ByteTextBox0.Name = "ByteTextBox0"
        Me.ByteTextBox0.Size = New System.Drawing.Size(22, 20)
        Me.ByteTextBox0.TabIndex = 2
        Me.ByteTextBox0.Text = "00"
        Me.ByteTextBox0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CanChannel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CanChannel"
        Me.Size = New System.Drawing.Size(430, 25)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.NumericUpDownDlc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonSend As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownDlc As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelNo As System.Windows.Forms.Label
    Friend WithEvents ByteTextBox7 As ByteTextBox
    Friend WithEvents ByteTextBox6 As ByteTextBox
    Friend WithEvents ByteTextBox5 As ByteTextBox
    Friend WithEvents ByteTextBox4 As ByteTextBox
    Friend WithEvents ByteTextBox3 As ByteTextBox
    Friend WithEvents ByteTextBox2 As ByteTextBox
    Friend WithEvents ByteTextBox1 As ByteTextBox
    Friend WithEvents ByteTextBox0 As ByteTextBox
    Friend WithEvents LabelId As System.Windows.Forms.Label

End Class
