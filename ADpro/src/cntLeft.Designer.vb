<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CntLeft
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
        Me.LabelCounter = New System.Windows.Forms.Label()
        Me.LabelDutyCycle = New System.Windows.Forms.Label()
        Me.LabelFrequency = New System.Windows.Forms.Label()
        Me.LabelClearCounter = New System.Windows.Forms.Label()
        Me.GroupBoxInfo = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBoxInfo.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelCounter
        '
        Me.LabelCounter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelCounter.AutoSize = True
        Me.LabelCounter.Location = New System.Drawing.Point(3, 6)
        Me.LabelCounter.Name = "LabelCounter"
        Me.LabelCounter.Size = New System.Drawing.Size(44, 13)
        Me.LabelCounter.TabIndex = 0
        Me.LabelCounter.Text = "Counter"
        Me.LabelCounter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDutyCycle
        '
        Me.LabelDutyCycle.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelDutyCycle.AutoSize = True
        Me.LabelDutyCycle.Location = New System.Drawing.Point(3, 84)
        Me.LabelDutyCycle.Name = "LabelDutyCycle"
        Me.LabelDutyCycle.Size = New System.Drawing.Size(88, 13)
        Me.LabelDutyCycle.TabIndex = 2
        Me.LabelDutyCycle.Text = "PWM Duty Cycle"
        Me.LabelDutyCycle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelFrequency
        '
        Me.LabelFrequency.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelFrequency.AutoSize = True
        Me.LabelFrequency.Location = New System.Drawing.Point(3, 58)
        Me.LabelFrequency.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LabelFrequency.Name = "LabelFrequency"
        Me.LabelFrequency.Size = New System.Drawing.Size(87, 13)
        Me.LabelFrequency.TabIndex = 1
        Me.LabelFrequency.Text = "PWM Frequency"
        Me.LabelFrequency.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelClearCounter
        '
        Me.LabelClearCounter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelClearCounter.AutoSize = True
        Me.LabelClearCounter.Location = New System.Drawing.Point(3, 32)
        Me.LabelClearCounter.Name = "LabelClearCounter"
        Me.LabelClearCounter.Size = New System.Drawing.Size(71, 13)
        Me.LabelClearCounter.TabIndex = 4
        Me.LabelClearCounter.Text = "Clear Counter"
        Me.LabelClearCounter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxInfo
        '
        Me.GroupBoxInfo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBoxInfo.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBoxInfo.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBoxInfo.Name = "GroupBoxInfo"
        Me.GroupBoxInfo.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBoxInfo.Size = New System.Drawing.Size(117, 122)
        Me.GroupBoxInfo.TabIndex = 1
        Me.GroupBoxInfo.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.LabelDutyCycle, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelFrequency, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelCounter, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelClearCounter, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(1, 16)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(115, 104)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'CntLeft
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.GroupBoxInfo)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CntLeft"
        Me.Size = New System.Drawing.Size(117, 122)
        Me.GroupBoxInfo.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelDutyCycle As System.Windows.Forms.Label
    Friend WithEvents LabelFrequency As System.Windows.Forms.Label
    Friend WithEvents LabelCounter As System.Windows.Forms.Label
    Friend WithEvents LabelClearCounter As System.Windows.Forms.Label
    Friend WithEvents GroupBoxInfo As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel

End Class
