<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CntConfigChannel
    Inherits System.Windows.Forms.UserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBoxConfigChannel = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxPwmReferenceEdge = New System.Windows.Forms.ComboBox()
        Me.ComboBoxPwmInput = New System.Windows.Forms.ComboBox()
        Me.ComboBoxClrLatchInput = New System.Windows.Forms.ComboBox()
        Me.CheckBoxBDirInputInvert = New System.Windows.Forms.CheckBox()
        Me.ComboBoxClearMode = New System.Windows.Forms.ComboBox()
        Me.CheckBoxAClockInputInvert = New System.Windows.Forms.CheckBox()
        Me.ComboBoxCounterMode = New System.Windows.Forms.ComboBox()
        Me.GroupBoxConfigChannel.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxConfigChannel
        '
        Me.GroupBoxConfigChannel.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBoxConfigChannel.Location = New System.Drawing.Point(3, 0)
        Me.GroupBoxConfigChannel.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.GroupBoxConfigChannel.Name = "GroupBoxConfigChannel"
        Me.GroupBoxConfigChannel.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBoxConfigChannel.Size = New System.Drawing.Size(100, 194)
        Me.GroupBoxConfigChannel.TabIndex = 16
        Me.GroupBoxConfigChannel.TabStop = False
        Me.GroupBoxConfigChannel.Text = "Channel #1"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBoxPwmReferenceEdge, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBoxPwmInput, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBoxClrLatchInput, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxBDirInputInvert, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBoxClearMode, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxAClockInputInvert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBoxCounterMode, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 16)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(90, 176)
        Me.TableLayoutPanel1.TabIndex = 15
        '
        'ComboBoxPwmReferenceEdge
        '
        Me.ComboBoxPwmReferenceEdge.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxPwmReferenceEdge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPwmReferenceEdge.FormattingEnabled = True
        Me.ComboBoxPwmReferenceEdge.Location = New System.Drawing.Point(0, 152)
        Me.ComboBoxPwmReferenceEdge.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBoxPwmReferenceEdge.Name = "ComboBoxPwmReferenceEdge"
        Me.ComboBoxPwmReferenceEdge.Size = New System.Drawing.Size(90, 21)
        Me.ComboBoxPwmReferenceEdge.TabIndex = 22
        '
        'ComboBoxPwmInput
        '
        Me.ComboBoxPwmInput.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxPwmInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPwmInput.FormattingEnabled = True
        Me.ComboBoxPwmInput.Location = New System.Drawing.Point(0, 127)
        Me.ComboBoxPwmInput.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBoxPwmInput.Name = "ComboBoxPwmInput"
        Me.ComboBoxPwmInput.Size = New System.Drawing.Size(90, 21)
        Me.ComboBoxPwmInput.TabIndex = 21
        '
        'ComboBoxClrLatchInput
        '
        Me.ComboBoxClrLatchInput.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxClrLatchInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxClrLatchInput.FormattingEnabled = True
        Me.ComboBoxClrLatchInput.Location = New System.Drawing.Point(0, 102)
        Me.ComboBoxClrLatchInput.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBoxClrLatchInput.Name = "ComboBoxClrLatchInput"
        Me.ComboBoxClrLatchInput.Size = New System.Drawing.Size(90, 21)
        Me.ComboBoxClrLatchInput.TabIndex = 20
        '
        'CheckBoxBDirInputInvert
        '
        Me.CheckBoxBDirInputInvert.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxBDirInputInvert.AutoSize = True
        Me.CheckBoxBDirInputInvert.Location = New System.Drawing.Point(0, 79)
        Me.CheckBoxBDirInputInvert.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxBDirInputInvert.Name = "CheckBoxBDirInputInvert"
        Me.CheckBoxBDirInputInvert.Size = New System.Drawing.Size(51, 17)
        Me.CheckBoxBDirInputInvert.TabIndex = 19
        Me.CheckBoxBDirInputInvert.Text = "B/Dir"
        Me.CheckBoxBDirInputInvert.UseVisualStyleBackColor = True
        '
        'ComboBoxClearMode
        '
        Me.ComboBoxClearMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxClearMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxClearMode.FormattingEnabled = True
        Me.ComboBoxClearMode.Location = New System.Drawing.Point(0, 27)
        Me.ComboBoxClearMode.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBoxClearMode.Name = "ComboBoxClearMode"
        Me.ComboBoxClearMode.Size = New System.Drawing.Size(90, 21)
        Me.ComboBoxClearMode.TabIndex = 17
        '
        'CheckBoxAClockInputInvert
        '
        Me.CheckBoxAClockInputInvert.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxAClockInputInvert.AutoSize = True
        Me.CheckBoxAClockInputInvert.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBoxAClockInputInvert.Location = New System.Drawing.Point(0, 55)
        Me.CheckBoxAClockInputInvert.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.CheckBoxAClockInputInvert.Name = "CheckBoxAClockInputInvert"
        Me.CheckBoxAClockInputInvert.Size = New System.Drawing.Size(65, 17)
        Me.CheckBoxAClockInputInvert.TabIndex = 18
        Me.CheckBoxAClockInputInvert.Text = "A/Clock"
        Me.CheckBoxAClockInputInvert.UseVisualStyleBackColor = True
        '
        'ComboBoxCounterMode
        '
        Me.ComboBoxCounterMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxCounterMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCounterMode.FormattingEnabled = True
        Me.ComboBoxCounterMode.Location = New System.Drawing.Point(0, 2)
        Me.ComboBoxCounterMode.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBoxCounterMode.Name = "ComboBoxCounterMode"
        Me.ComboBoxCounterMode.Size = New System.Drawing.Size(90, 21)
        Me.ComboBoxCounterMode.TabIndex = 16
        '
        'CntConfigChannel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.GroupBoxConfigChannel)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CntConfigChannel"
        Me.Size = New System.Drawing.Size(103, 194)
        Me.GroupBoxConfigChannel.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxConfigChannel As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBoxPwmReferenceEdge As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxPwmInput As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxClrLatchInput As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxBDirInputInvert As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxClearMode As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxAClockInputInvert As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxCounterMode As System.Windows.Forms.ComboBox
End Class
