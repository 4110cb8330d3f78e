<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IOLevelBlockView
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.ChannelLabel = New System.Windows.Forms.Label
        Me.ActualValueLabel = New System.Windows.Forms.Label
        Me.SetValueComboBox = New System.Windows.Forms.ComboBox
        Me.SetButton = New System.Windows.Forms.Button
        Me.DescribtionChannelsLabel = New System.Windows.Forms.Label
        Me.DescribtionActualValueLabel = New System.Windows.Forms.Label
        Me.DescribtionNewValueLabel = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.ChannelLabel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ActualValueLabel, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.SetValueComboBox, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SetButton, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.DescribtionChannelsLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DescribtionActualValueLabel, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.DescribtionNewValueLabel, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(150, 88)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ChannelLabel
        '
        Me.ChannelLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.ChannelLabel.AutoSize = True
        Me.ChannelLabel.Location = New System.Drawing.Point(76, 0)
        Me.ChannelLabel.Name = "ChannelLabel"
        Me.ChannelLabel.Padding = New System.Windows.Forms.Padding(2)
        Me.ChannelLabel.Size = New System.Drawing.Size(71, 17)
        Me.ChannelLabel.TabIndex = 0
        Me.ChannelLabel.Text = "31 .. 24"
        Me.ChannelLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ActualValueLabel
        '
        Me.ActualValueLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ActualValueLabel.AutoSize = True
        Me.ActualValueLabel.Location = New System.Drawing.Point(76, 17)
        Me.ActualValueLabel.Name = "ActualValueLabel"
        Me.ActualValueLabel.Padding = New System.Windows.Forms.Padding(2)
        Me.ActualValueLabel.Size = New System.Drawing.Size(71, 17)
        Me.ActualValueLabel.TabIndex = 1
        Me.ActualValueLabel.Text = "254 (4,8V)"
        Me.ActualValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SetValueComboBox
        '
        Me.SetValueComboBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SetValueComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SetValueComboBox.FormattingEnabled = True
        Me.SetValueComboBox.Location = New System.Drawing.Point(74, 39)
        Me.SetValueComboBox.Margin = New System.Windows.Forms.Padding(1, 5, 1, 5)
        Me.SetValueComboBox.Name = "SetValueComboBox"
        Me.SetValueComboBox.Size = New System.Drawing.Size(75, 21)
        Me.SetValueComboBox.TabIndex = 2
        '
        'SetButton
        '
        Me.SetButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SetButton.AutoSize = True
        Me.SetButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SetButton.Location = New System.Drawing.Point(73, 65)
        Me.SetButton.Margin = New System.Windows.Forms.Padding(0)
        Me.SetButton.Name = "SetButton"
        Me.SetButton.Size = New System.Drawing.Size(77, 23)
        Me.SetButton.TabIndex = 3
        Me.SetButton.Text = "Set"
        Me.SetButton.UseVisualStyleBackColor = True
        '
        'DescribtionChannelsLabel
        '
        Me.DescribtionChannelsLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DescribtionChannelsLabel.AutoSize = True
        Me.DescribtionChannelsLabel.Location = New System.Drawing.Point(0, 0)
        Me.DescribtionChannelsLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.DescribtionChannelsLabel.Name = "DescribtionChannelsLabel"
        Me.DescribtionChannelsLabel.Padding = New System.Windows.Forms.Padding(2)
        Me.DescribtionChannelsLabel.Size = New System.Drawing.Size(70, 17)
        Me.DescribtionChannelsLabel.TabIndex = 4
        Me.DescribtionChannelsLabel.Text = "Channels"
        Me.DescribtionChannelsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DescribtionActualValueLabel
        '
        Me.DescribtionActualValueLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DescribtionActualValueLabel.AutoSize = True
        Me.DescribtionActualValueLabel.Location = New System.Drawing.Point(0, 17)
        Me.DescribtionActualValueLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.DescribtionActualValueLabel.Name = "DescribtionActualValueLabel"
        Me.DescribtionActualValueLabel.Padding = New System.Windows.Forms.Padding(2)
        Me.DescribtionActualValueLabel.Size = New System.Drawing.Size(70, 17)
        Me.DescribtionActualValueLabel.TabIndex = 5
        Me.DescribtionActualValueLabel.Text = "Actual value"
        Me.DescribtionActualValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DescribtionNewValueLabel
        '
        Me.DescribtionNewValueLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DescribtionNewValueLabel.AutoSize = True
        Me.DescribtionNewValueLabel.Location = New System.Drawing.Point(0, 41)
        Me.DescribtionNewValueLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.DescribtionNewValueLabel.Name = "DescribtionNewValueLabel"
        Me.DescribtionNewValueLabel.Padding = New System.Windows.Forms.Padding(2)
        Me.DescribtionNewValueLabel.Size = New System.Drawing.Size(70, 17)
        Me.DescribtionNewValueLabel.TabIndex = 6
        Me.DescribtionNewValueLabel.Text = "New value"
        Me.DescribtionNewValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'IOLevelBlockView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "IOLevelBlockView"
        Me.Size = New System.Drawing.Size(150, 88)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ChannelLabel As System.Windows.Forms.Label
    Friend WithEvents ActualValueLabel As System.Windows.Forms.Label
    Friend WithEvents SetValueComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SetButton As System.Windows.Forms.Button
    Friend WithEvents DescribtionChannelsLabel As System.Windows.Forms.Label
    Friend WithEvents DescribtionActualValueLabel As System.Windows.Forms.Label
    Friend WithEvents DescribtionNewValueLabel As System.Windows.Forms.Label

End Class
