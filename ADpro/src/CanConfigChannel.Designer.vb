<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CanConfigChannel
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
        Me.ComboBoxIdLength = New System.Windows.Forms.ComboBox
        Me.TextBoxId = New System.Windows.Forms.TextBox
        Me.ComboBoxDirection = New System.Windows.Forms.ComboBox
        Me.CheckBoxEnabled = New System.Windows.Forms.CheckBox
        Me.LabelNo = New System.Windows.Forms.Label
        Me.TableLayoutPanelChannel = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanelChannel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBoxIdLength
        '
        Me.ComboBoxIdLength.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxIdLength.CausesValidation = False
        Me.ComboBoxIdLength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxIdLength.FormattingEnabled = True
        Me.ComboBoxIdLength.Location = New System.Drawing.Point(121, 3)
        Me.ComboBoxIdLength.Margin = New System.Windows.Forms.Padding(3, 3, 2, 3)
        Me.ComboBoxIdLength.Name = "ComboBoxIdLength"
        Me.ComboBoxIdLength.Size = New System.Drawing.Size(54, 21)
        Me.ComboBoxIdLength.TabIndex = 3
        '
        'TextBoxId
        '
        Me.TextBoxId.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxId.Location = New System.Drawing.Point(180, 4)
        Me.TextBoxId.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.TextBoxId.MaxLength = 8
        Me.TextBoxId.Name = "TextBoxId"
        Me.TextBoxId.Size = New System.Drawing.Size(71, 20)
        Me.TextBoxId.TabIndex = 4
        Me.TextBoxId.Text = "ABCDABCD"
        Me.TextBoxId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBoxDirection
        '
        Me.ComboBoxDirection.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDirection.FormattingEnabled = True
        Me.ComboBoxDirection.Location = New System.Drawing.Point(49, 3)
        Me.ComboBoxDirection.Margin = New System.Windows.Forms.Padding(3, 3, 2, 3)
        Me.ComboBoxDirection.Name = "ComboBoxDirection"
        Me.ComboBoxDirection.Size = New System.Drawing.Size(67, 21)
        Me.ComboBoxDirection.TabIndex = 2
        '
        'CheckBoxEnabled
        '
        Me.CheckBoxEnabled.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxEnabled.AutoSize = True
        Me.CheckBoxEnabled.Location = New System.Drawing.Point(25, 7)
        Me.CheckBoxEnabled.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.CheckBoxEnabled.Name = "CheckBoxEnabled"
        Me.CheckBoxEnabled.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxEnabled.TabIndex = 1
        Me.CheckBoxEnabled.UseVisualStyleBackColor = True
        '
        'LabelNo
        '
        Me.LabelNo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelNo.AutoSize = True
        Me.LabelNo.Location = New System.Drawing.Point(3, 7)
        Me.LabelNo.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelNo.Name = "LabelNo"
        Me.LabelNo.Size = New System.Drawing.Size(19, 13)
        Me.LabelNo.TabIndex = 0
        Me.LabelNo.Text = "15"
        Me.LabelNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanelChannel
        '
        Me.TableLayoutPanelChannel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelChannel.ColumnCount = 5
        Me.TableLayoutPanelChannel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanelChannel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanelChannel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanelChannel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 59.0!))
        Me.TableLayoutPanelChannel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 78.0!))
        Me.TableLayoutPanelChannel.Controls.Add(Me.LabelNo, 0, 0)
        Me.TableLayoutPanelChannel.Controls.Add(Me.CheckBoxEnabled, 1, 0)
        Me.TableLayoutPanelChannel.Controls.Add(Me.ComboBoxDirection, 2, 0)
        Me.TableLayoutPanelChannel.Controls.Add(Me.TextBoxId, 4, 0)
        Me.TableLayoutPanelChannel.Controls.Add(Me.ComboBoxIdLength, 3, 0)
        Me.TableLayoutPanelChannel.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelChannel.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelChannel.Name = "TableLayoutPanelChannel"
        Me.TableLayoutPanelChannel.RowCount = 1
        Me.TableLayoutPanelChannel.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelChannel.Size = New System.Drawing.Size(255, 27)
        Me.TableLayoutPanelChannel.TabIndex = 0
        '
        'CanConfigChannel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanelChannel)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CanConfigChannel"
        Me.Size = New System.Drawing.Size(255, 27)
        Me.TableLayoutPanelChannel.ResumeLayout(False)
        Me.TableLayoutPanelChannel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboBoxIdLength As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxId As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxDirection As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents LabelNo As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelChannel As System.Windows.Forms.TableLayoutPanel

End Class
