<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AoutC2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
		Me.components = New System.ComponentModel.Container
		Me.StatusBar = New System.Windows.Forms.StatusBar
		Me.StatusBarPanel = New System.Windows.Forms.StatusBarPanel
		Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
		Me.HeaderLabel = New System.Windows.Forms.Label
		Me.BS = New System.Windows.Forms.BindingSource(Me.components)
		Me.DescriptionLabel = New System.Windows.Forms.Label
		Me.RightButton = New System.Windows.Forms.Button
		Me.LeftButton = New System.Windows.Forms.Button
		Me.ValuePanel = New System.Windows.Forms.Panel
		Me.ValueEinheitLabel = New System.Windows.Forms.Label
		Me.ValueLabel = New System.Windows.Forms.Label
		Me.ValueTextBox = New System.Windows.Forms.TextBox
		Me.ChannelPanel = New System.Windows.Forms.Panel
		Me.ChannelComboBox = New System.Windows.Forms.ComboBox
		Me.ChannelLabel = New System.Windows.Forms.Label
		Me.ADwinTimer = New System.Windows.Forms.Timer(Me.components)
		Me.ValueErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
		CType(Me.StatusBarPanel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TableLayoutPanel1.SuspendLayout()
		CType(Me.BS, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ValuePanel.SuspendLayout()
		Me.ChannelPanel.SuspendLayout()
		CType(Me.ValueErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'StatusBar
		'
		Me.StatusBar.Location = New System.Drawing.Point(0, 259)
		Me.StatusBar.Name = "StatusBar"
		Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel})
		Me.StatusBar.ShowPanels = True
		Me.StatusBar.Size = New System.Drawing.Size(367, 21)
		Me.StatusBar.SizingGrip = False
		Me.StatusBar.TabIndex = 1
		Me.StatusBar.Text = "StatusBar1"
		Me.StatusBar.Visible = False
		'
		'StatusBarPanel
		'
		Me.StatusBarPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.[Spring]
		Me.StatusBarPanel.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised
		Me.StatusBarPanel.Name = "StatusBarPanel"
		Me.StatusBarPanel.Text = "Connection"
		Me.StatusBarPanel.Width = 367
		'
		'TableLayoutPanel1
		'
		Me.TableLayoutPanel1.AutoSize = True
		Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.TableLayoutPanel1.ColumnCount = 2
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
		Me.TableLayoutPanel1.Controls.Add(Me.HeaderLabel, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.DescriptionLabel, 0, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.RightButton, 1, 4)
		Me.TableLayoutPanel1.Controls.Add(Me.LeftButton, 0, 4)
		Me.TableLayoutPanel1.Controls.Add(Me.ValuePanel, 0, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.ChannelPanel, 0, 3)
		Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
		Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
		Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(5)
		Me.TableLayoutPanel1.RowCount = 5
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
		Me.TableLayoutPanel1.Size = New System.Drawing.Size(367, 259)
		Me.TableLayoutPanel1.TabIndex = 0
		'
		'HeaderLabel
		'
		Me.HeaderLabel.AutoSize = True
		Me.TableLayoutPanel1.SetColumnSpan(Me.HeaderLabel, 2)
		Me.HeaderLabel.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BS, "Header", True, System.Windows.Forms.DataSourceUpdateMode.Never))
		Me.HeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.HeaderLabel.Location = New System.Drawing.Point(8, 10)
		Me.HeaderLabel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 10)
		Me.HeaderLabel.Name = "HeaderLabel"
		Me.HeaderLabel.Size = New System.Drawing.Size(225, 20)
		Me.HeaderLabel.TabIndex = 0
		Me.HeaderLabel.Text = "Step 1 of 7 : Do the right thing."
		'
		'BS
		'
		Me.BS.DataSource = GetType(ADpro.AoutC2Step)
		'
		'DescriptionLabel
		'
		Me.DescriptionLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.DescriptionLabel.AutoSize = True
		Me.TableLayoutPanel1.SetColumnSpan(Me.DescriptionLabel, 2)
		Me.DescriptionLabel.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BS, "Description", True))
		Me.DescriptionLabel.Location = New System.Drawing.Point(8, 40)
		Me.DescriptionLabel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
		Me.DescriptionLabel.MaximumSize = New System.Drawing.Size(330, 500)
		Me.DescriptionLabel.MinimumSize = New System.Drawing.Size(330, 0)
		Me.DescriptionLabel.Name = "DescriptionLabel"
		Me.DescriptionLabel.Size = New System.Drawing.Size(330, 26)
		Me.DescriptionLabel.TabIndex = 1
		Me.DescriptionLabel.Text = "Hier steht der ganze Text, was als nächstes zu tun ist." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Z.B. die spannung zu messen und im Fel" & _
			"d darunter einzutragen."
		'
		'RightButton
		'
		Me.RightButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.RightButton.AutoSize = True
		Me.RightButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.RightButton.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BS, "ButtonRightText", True, System.Windows.Forms.DataSourceUpdateMode.Never))
		Me.RightButton.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", Me.BS, "ButtonRightEnabled", True, System.Windows.Forms.DataSourceUpdateMode.Never))
		Me.RightButton.Location = New System.Drawing.Point(284, 214)
		Me.RightButton.MinimumSize = New System.Drawing.Size(75, 23)
		Me.RightButton.Name = "RightButton"
		Me.RightButton.Size = New System.Drawing.Size(75, 23)
		Me.RightButton.TabIndex = 3
		Me.RightButton.Text = "Right"
		Me.RightButton.UseVisualStyleBackColor = True
		'
		'LeftButton
		'
		Me.LeftButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.LeftButton.AutoSize = True
		Me.LeftButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.LeftButton.CausesValidation = False
		Me.LeftButton.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BS, "ButtonLeftText", True, System.Windows.Forms.DataSourceUpdateMode.Never))
		Me.LeftButton.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", Me.BS, "ButtonLeftEnabled", True, System.Windows.Forms.DataSourceUpdateMode.Never))
		Me.LeftButton.Location = New System.Drawing.Point(203, 214)
		Me.LeftButton.MinimumSize = New System.Drawing.Size(75, 23)
		Me.LeftButton.Name = "LeftButton"
		Me.LeftButton.Size = New System.Drawing.Size(75, 23)
		Me.LeftButton.TabIndex = 4
		Me.LeftButton.Text = "Left"
		Me.LeftButton.UseVisualStyleBackColor = True
		'
		'ValuePanel
		'
		Me.ValuePanel.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.ValuePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TableLayoutPanel1.SetColumnSpan(Me.ValuePanel, 2)
		Me.ValuePanel.Controls.Add(Me.ValueEinheitLabel)
		Me.ValuePanel.Controls.Add(Me.ValueLabel)
		Me.ValuePanel.Controls.Add(Me.ValueTextBox)
		Me.ValuePanel.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", Me.BS, "ValueEnabled", True, System.Windows.Forms.DataSourceUpdateMode.Never))
		Me.ValuePanel.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.BS, "ValueVisible", True, System.Windows.Forms.DataSourceUpdateMode.Never))
		Me.ValuePanel.Location = New System.Drawing.Point(33, 79)
		Me.ValuePanel.Margin = New System.Windows.Forms.Padding(10)
		Me.ValuePanel.Name = "ValuePanel"
		Me.ValuePanel.Size = New System.Drawing.Size(300, 51)
		Me.ValuePanel.TabIndex = 2
		'
		'ValueEinheitLabel
		'
		Me.ValueEinheitLabel.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.ValueEinheitLabel.AutoSize = True
		Me.ValueEinheitLabel.Location = New System.Drawing.Point(264, 17)
		Me.ValueEinheitLabel.Name = "ValueEinheitLabel"
		Me.ValueEinheitLabel.Size = New System.Drawing.Size(14, 13)
		Me.ValueEinheitLabel.TabIndex = 2
		Me.ValueEinheitLabel.Text = "V"
		'
		'ValueLabel
		'
		Me.ValueLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.ValueLabel.AutoSize = True
		Me.ValueLabel.Location = New System.Drawing.Point(17, 17)
		Me.ValueLabel.Name = "ValueLabel"
		Me.ValueLabel.Size = New System.Drawing.Size(124, 13)
		Me.ValueLabel.TabIndex = 0
		Me.ValueLabel.Text = "Enter meassured voltage"
		'
		'ValueTextBox
		'
		Me.ValueTextBox.Anchor = System.Windows.Forms.AnchorStyles.Right
		Me.ValueTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.BS, "Value", True, System.Windows.Forms.DataSourceUpdateMode.Never, "-", "N6"))
		Me.ValueTextBox.Location = New System.Drawing.Point(169, 14)
		Me.ValueTextBox.Name = "ValueTextBox"
		Me.ValueTextBox.Size = New System.Drawing.Size(90, 20)
		Me.ValueTextBox.TabIndex = 1
		'
		'ChannelPanel
		'
		Me.ChannelPanel.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.ChannelPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TableLayoutPanel1.SetColumnSpan(Me.ChannelPanel, 2)
		Me.ChannelPanel.Controls.Add(Me.ChannelComboBox)
		Me.ChannelPanel.Controls.Add(Me.ChannelLabel)
		Me.ChannelPanel.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", Me.BS, "ChannelEnabled", True, System.Windows.Forms.DataSourceUpdateMode.Never))
		Me.ChannelPanel.DataBindings.Add(New System.Windows.Forms.Binding("Visible", Me.BS, "ChannelVisible", True, System.Windows.Forms.DataSourceUpdateMode.Never))
		Me.ChannelPanel.Location = New System.Drawing.Point(33, 150)
		Me.ChannelPanel.Margin = New System.Windows.Forms.Padding(10)
		Me.ChannelPanel.Name = "ChannelPanel"
		Me.ChannelPanel.Size = New System.Drawing.Size(300, 51)
		Me.ChannelPanel.TabIndex = 2
		'
		'ChannelComboBox
		'
		Me.ChannelComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ChannelComboBox.FormattingEnabled = True
		Me.ChannelComboBox.Location = New System.Drawing.Point(204, 14)
		Me.ChannelComboBox.Name = "ChannelComboBox"
		Me.ChannelComboBox.Size = New System.Drawing.Size(55, 21)
		Me.ChannelComboBox.TabIndex = 1
		'
		'ChannelLabel
		'
		Me.ChannelLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
		Me.ChannelLabel.AutoSize = True
		Me.ChannelLabel.Location = New System.Drawing.Point(17, 17)
		Me.ChannelLabel.Name = "ChannelLabel"
		Me.ChannelLabel.Size = New System.Drawing.Size(78, 13)
		Me.ChannelLabel.TabIndex = 0
		Me.ChannelLabel.Text = "Select channel"
		'
		'ADwinTimer
		'
		Me.ADwinTimer.Interval = 500
		'
		'ValueErrorProvider
		'
		Me.ValueErrorProvider.ContainerControl = Me
		'
		'AoutC2
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.CausesValidation = False
		Me.ClientSize = New System.Drawing.Size(367, 280)
		Me.Controls.Add(Me.TableLayoutPanel1)
		Me.Controls.Add(Me.StatusBar)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Name = "AoutC2"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "AoutC2"
		CType(Me.StatusBarPanel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TableLayoutPanel1.ResumeLayout(False)
		Me.TableLayoutPanel1.PerformLayout()
		CType(Me.BS, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ValuePanel.ResumeLayout(False)
		Me.ValuePanel.PerformLayout()
		Me.ChannelPanel.ResumeLayout(False)
		Me.ChannelPanel.PerformLayout()
		CType(Me.ValueErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Protected WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents RightButton As System.Windows.Forms.Button
    Friend WithEvents LeftButton As System.Windows.Forms.Button
    Friend WithEvents ValuePanel As System.Windows.Forms.Panel
    Friend WithEvents ValueEinheitLabel As System.Windows.Forms.Label
    Friend WithEvents ValueLabel As System.Windows.Forms.Label
    Friend WithEvents ValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BS As System.Windows.Forms.BindingSource
    Friend WithEvents ADwinTimer As System.Windows.Forms.Timer
    Friend WithEvents ValueErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ChannelPanel As System.Windows.Forms.Panel
    Friend WithEvents ChannelComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ChannelLabel As System.Windows.Forms.Label
End Class
