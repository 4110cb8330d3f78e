<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CanConfigHeader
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
        Me.TableLayoutPanelChannel = New System.Windows.Forms.TableLayoutPanel
        Me.LabelNo = New System.Windows.Forms.Label
        Me.LabelSendReceive = New System.Windows.Forms.Label
        Me.LabelIdSize = New System.Windows.Forms.Label
        Me.LabelId = New System.Windows.Forms.Label
        Me.TableLayoutPanelChannel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelChannel
        '
        Me.TableLayoutPanelChannel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelChannel.ColumnCount = 5
        Me.TableLayoutPanelChannel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanelChannel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanelChannel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.TableLayoutPanelChannel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanelChannel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanelChannel.Controls.Add(Me.LabelNo, 0, 0)
        Me.TableLayoutPanelChannel.Controls.Add(Me.LabelSendReceive, 2, 0)
        Me.TableLayoutPanelChannel.Controls.Add(Me.LabelIdSize, 3, 0)
        Me.TableLayoutPanelChannel.Controls.Add(Me.LabelId, 4, 0)
        Me.TableLayoutPanelChannel.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelChannel.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelChannel.Name = "TableLayoutPanelChannel"
        Me.TableLayoutPanelChannel.RowCount = 1
        Me.TableLayoutPanelChannel.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelChannel.Size = New System.Drawing.Size(248, 18)
        Me.TableLayoutPanelChannel.TabIndex = 1
        '
        'LabelNo
        '
        Me.LabelNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelNo.AutoSize = True
        Me.LabelNo.Location = New System.Drawing.Point(0, 5)
        Me.LabelNo.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelNo.Name = "LabelNo"
        Me.LabelNo.Size = New System.Drawing.Size(25, 13)
        Me.LabelNo.TabIndex = 0
        Me.LabelNo.Text = "No."
        Me.LabelNo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LabelSendReceive
        '
        Me.LabelSendReceive.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelSendReceive.AutoSize = True
        Me.LabelSendReceive.Location = New System.Drawing.Point(49, 5)
        Me.LabelSendReceive.Name = "LabelSendReceive"
        Me.LabelSendReceive.Size = New System.Drawing.Size(61, 13)
        Me.LabelSendReceive.TabIndex = 1
        Me.LabelSendReceive.Text = "Rx/Tx"
        Me.LabelSendReceive.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LabelIdSize
        '
        Me.LabelIdSize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelIdSize.AutoSize = True
        Me.LabelIdSize.Location = New System.Drawing.Point(116, 5)
        Me.LabelIdSize.Name = "LabelIdSize"
        Me.LabelIdSize.Size = New System.Drawing.Size(57, 13)
        Me.LabelIdSize.TabIndex = 2
        Me.LabelIdSize.Text = "Id Size"
        Me.LabelIdSize.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LabelId
        '
        Me.LabelId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelId.AutoSize = True
        Me.LabelId.Location = New System.Drawing.Point(179, 5)
        Me.LabelId.Name = "LabelId"
        Me.LabelId.Size = New System.Drawing.Size(66, 13)
        Me.LabelId.TabIndex = 3
        Me.LabelId.Text = "Id (hex)"
        Me.LabelId.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'CanConfigHeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanelChannel)
        Me.Name = "CanConfigHeader"
        Me.Size = New System.Drawing.Size(248, 18)
        Me.TableLayoutPanelChannel.ResumeLayout(False)
        Me.TableLayoutPanelChannel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelChannel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelNo As System.Windows.Forms.Label
    Friend WithEvents LabelSendReceive As System.Windows.Forms.Label
    Friend WithEvents LabelIdSize As System.Windows.Forms.Label
    Friend WithEvents LabelId As System.Windows.Forms.Label

End Class
