<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CntConfigLeft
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
        Me.LabelInvertInputs = New System.Windows.Forms.Label()
        Me.LabelClrLatchInput = New System.Windows.Forms.Label()
        Me.LabelClearMode = New System.Windows.Forms.Label()
        Me.LabelPwmInput = New System.Windows.Forms.Label()
        Me.LabelCounterMode = New System.Windows.Forms.Label()
        Me.LabelPwmReferenceEdge = New System.Windows.Forms.Label()
        Me.GroupBoxConfigInfo = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBoxConfigInfo.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelInvertInputs
        '
        Me.LabelInvertInputs.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelInvertInputs.AutoSize = True
        Me.LabelInvertInputs.Location = New System.Drawing.Point(3, 56)
        Me.LabelInvertInputs.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LabelInvertInputs.Name = "LabelInvertInputs"
        Me.LabelInvertInputs.Size = New System.Drawing.Size(66, 13)
        Me.LabelInvertInputs.TabIndex = 8
        Me.LabelInvertInputs.Text = "Invert Inputs"
        Me.LabelInvertInputs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelClrLatchInput
        '
        Me.LabelClrLatchInput.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelClrLatchInput.AutoSize = True
        Me.LabelClrLatchInput.Location = New System.Drawing.Point(3, 106)
        Me.LabelClrLatchInput.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LabelClrLatchInput.Name = "LabelClrLatchInput"
        Me.LabelClrLatchInput.Size = New System.Drawing.Size(95, 13)
        Me.LabelClrLatchInput.TabIndex = 10
        Me.LabelClrLatchInput.Text = "CLR/LATCH Input"
        Me.LabelClrLatchInput.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelClearMode
        '
        Me.LabelClearMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelClearMode.AutoSize = True
        Me.LabelClearMode.Location = New System.Drawing.Point(3, 31)
        Me.LabelClearMode.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LabelClearMode.Name = "LabelClearMode"
        Me.LabelClearMode.Size = New System.Drawing.Size(61, 13)
        Me.LabelClearMode.TabIndex = 9
        Me.LabelClearMode.Text = "Clear Mode"
        Me.LabelClearMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPwmInput
        '
        Me.LabelPwmInput.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelPwmInput.AutoSize = True
        Me.LabelPwmInput.Location = New System.Drawing.Point(3, 131)
        Me.LabelPwmInput.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LabelPwmInput.Name = "LabelPwmInput"
        Me.LabelPwmInput.Size = New System.Drawing.Size(61, 13)
        Me.LabelPwmInput.TabIndex = 11
        Me.LabelPwmInput.Text = "PWM Input"
        Me.LabelPwmInput.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCounterMode
        '
        Me.LabelCounterMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelCounterMode.AutoSize = True
        Me.LabelCounterMode.Location = New System.Drawing.Point(3, 6)
        Me.LabelCounterMode.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LabelCounterMode.Name = "LabelCounterMode"
        Me.LabelCounterMode.Size = New System.Drawing.Size(74, 13)
        Me.LabelCounterMode.TabIndex = 7
        Me.LabelCounterMode.Text = "Counter Mode"
        Me.LabelCounterMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPwmReferenceEdge
        '
        Me.LabelPwmReferenceEdge.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelPwmReferenceEdge.AutoSize = True
        Me.LabelPwmReferenceEdge.Location = New System.Drawing.Point(3, 156)
        Me.LabelPwmReferenceEdge.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LabelPwmReferenceEdge.Name = "LabelPwmReferenceEdge"
        Me.LabelPwmReferenceEdge.Size = New System.Drawing.Size(85, 13)
        Me.LabelPwmReferenceEdge.TabIndex = 12
        Me.LabelPwmReferenceEdge.Text = "PWM Ref. Edge"
        Me.LabelPwmReferenceEdge.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxConfigInfo
        '
        Me.GroupBoxConfigInfo.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBoxConfigInfo.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxConfigInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBoxConfigInfo.Name = "GroupBoxConfigInfo"
        Me.GroupBoxConfigInfo.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBoxConfigInfo.Size = New System.Drawing.Size(117, 194)
        Me.GroupBoxConfigInfo.TabIndex = 17
        Me.GroupBoxConfigInfo.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.LabelPwmReferenceEdge, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelCounterMode, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelPwmInput, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelClearMode, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelInvertInputs, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelClrLatchInput, 0, 4)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(1, 16)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 7
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(115, 176)
        Me.TableLayoutPanel2.TabIndex = 15
        '
        'CntConfigLeft
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.GroupBoxConfigInfo)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CntConfigLeft"
        Me.Size = New System.Drawing.Size(117, 194)
        Me.GroupBoxConfigInfo.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelInvertInputs As System.Windows.Forms.Label
    Friend WithEvents LabelClrLatchInput As System.Windows.Forms.Label
    Friend WithEvents LabelClearMode As System.Windows.Forms.Label
    Friend WithEvents LabelPwmInput As System.Windows.Forms.Label
    Friend WithEvents LabelCounterMode As System.Windows.Forms.Label
    Friend WithEvents LabelPwmReferenceEdge As System.Windows.Forms.Label
    Friend WithEvents GroupBoxConfigInfo As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel

End Class
