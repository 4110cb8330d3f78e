<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CntChannel
  Inherits System.Windows.Forms.UserControl

  'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Wird von Windows Form-Designer benötigt.
  Private components As System.ComponentModel.IContainer

  'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
  'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
  'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
		Me.ButtonClear = New System.Windows.Forms.Button()
		Me.LabelDutyCycle = New System.Windows.Forms.Label()
		Me.LabelCounter = New System.Windows.Forms.Label()
		Me.LabelFrequency = New System.Windows.Forms.Label()
		Me.GroupBoxInfo = New System.Windows.Forms.GroupBox()
		Me.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
		Me.GroupBoxInfo.SuspendLayout()
		Me.TableLayoutPanel.SuspendLayout()
		Me.SuspendLayout()
		'
		'ButtonClear
		'
		Me.ButtonClear.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.ButtonClear.Location = New System.Drawing.Point(0, 29)
		Me.ButtonClear.Margin = New System.Windows.Forms.Padding(0)
		Me.ButtonClear.Name = "ButtonClear"
		Me.ButtonClear.Size = New System.Drawing.Size(90, 20)
		Me.ButtonClear.TabIndex = 23
		Me.ButtonClear.Text = "Clear Counter"
		'
		'LabelDutyCycle
		'
		Me.LabelDutyCycle.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.LabelDutyCycle.BackColor = System.Drawing.Color.Teal
		Me.LabelDutyCycle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelDutyCycle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelDutyCycle.ForeColor = System.Drawing.Color.White
		Me.LabelDutyCycle.Location = New System.Drawing.Point(0, 81)
		Me.LabelDutyCycle.Margin = New System.Windows.Forms.Padding(0)
		Me.LabelDutyCycle.Name = "LabelDutyCycle"
		Me.LabelDutyCycle.Size = New System.Drawing.Size(90, 20)
		Me.LabelDutyCycle.TabIndex = 27
		Me.LabelDutyCycle.Text = "-"
		Me.LabelDutyCycle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LabelCounter
		'
		Me.LabelCounter.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.LabelCounter.BackColor = System.Drawing.Color.Teal
		Me.LabelCounter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelCounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelCounter.ForeColor = System.Drawing.Color.White
		Me.LabelCounter.Location = New System.Drawing.Point(0, 3)
		Me.LabelCounter.Margin = New System.Windows.Forms.Padding(0)
		Me.LabelCounter.Name = "LabelCounter"
		Me.LabelCounter.Size = New System.Drawing.Size(90, 20)
		Me.LabelCounter.TabIndex = 25
		Me.LabelCounter.Text = "-"
		Me.LabelCounter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LabelFrequency
		'
		Me.LabelFrequency.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.LabelFrequency.BackColor = System.Drawing.Color.Teal
		Me.LabelFrequency.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LabelFrequency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelFrequency.ForeColor = System.Drawing.Color.White
		Me.LabelFrequency.Location = New System.Drawing.Point(0, 55)
		Me.LabelFrequency.Margin = New System.Windows.Forms.Padding(0)
		Me.LabelFrequency.Name = "LabelFrequency"
		Me.LabelFrequency.Size = New System.Drawing.Size(90, 20)
		Me.LabelFrequency.TabIndex = 26
		Me.LabelFrequency.Text = "-"
		Me.LabelFrequency.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'GroupBoxInfo
		'
		Me.GroupBoxInfo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.GroupBoxInfo.Controls.Add(Me.TableLayoutPanel)
		Me.GroupBoxInfo.Location = New System.Drawing.Point(3, 0)
		Me.GroupBoxInfo.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
		Me.GroupBoxInfo.Name = "GroupBoxInfo"
		Me.GroupBoxInfo.Padding = New System.Windows.Forms.Padding(0)
		Me.GroupBoxInfo.Size = New System.Drawing.Size(100, 122)
		Me.GroupBoxInfo.TabIndex = 2
		Me.GroupBoxInfo.TabStop = False
		Me.GroupBoxInfo.Text = "Channel #1"
		'
		'TableLayoutPanel
		'
		Me.TableLayoutPanel.ColumnCount = 1
		Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel.Controls.Add(Me.LabelDutyCycle, 0, 3)
		Me.TableLayoutPanel.Controls.Add(Me.LabelFrequency, 0, 2)
		Me.TableLayoutPanel.Controls.Add(Me.ButtonClear, 0, 1)
		Me.TableLayoutPanel.Controls.Add(Me.LabelCounter, 0, 0)
		Me.TableLayoutPanel.Location = New System.Drawing.Point(5, 16)
		Me.TableLayoutPanel.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
		Me.TableLayoutPanel.Name = "TableLayoutPanel"
		Me.TableLayoutPanel.RowCount = 4
		Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
		Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
		Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
		Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
		Me.TableLayoutPanel.Size = New System.Drawing.Size(90, 104)
		Me.TableLayoutPanel.TabIndex = 1
		'
		'CntChannel
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.Controls.Add(Me.GroupBoxInfo)
		Me.Margin = New System.Windows.Forms.Padding(0)
		Me.Name = "CntChannel"
		Me.Size = New System.Drawing.Size(103, 122)
		Me.GroupBoxInfo.ResumeLayout(False)
		Me.TableLayoutPanel.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents LabelDutyCycle As System.Windows.Forms.Label
	Friend WithEvents LabelCounter As System.Windows.Forms.Label
	Friend WithEvents LabelFrequency As System.Windows.Forms.Label
	Friend WithEvents ButtonClear As System.Windows.Forms.Button
	Friend WithEvents GroupBoxInfo As System.Windows.Forms.GroupBox
	Friend WithEvents TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
End Class
