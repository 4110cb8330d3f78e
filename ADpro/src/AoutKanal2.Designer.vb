<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AoutKanal2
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DigitsTextBox = New System.Windows.Forms.TextBox()
        Me.ChannelNumberLabel = New System.Windows.Forms.Label()
        Me.RangeComboBox = New System.Windows.Forms.ComboBox()
        Me.ValueTextBox = New System.Windows.Forms.TextBox()
        Me.ChannelLabel = New System.Windows.Forms.Label()
        Me.RangeLabel = New System.Windows.Forms.Label()
        Me.SliderLabel = New System.Windows.Forms.Label()
        Me.ValueLabel = New System.Windows.Forms.Label()
        Me.DigitsLabel = New System.Windows.Forms.Label()
        Me.ValueSlider = New ADpro.Schieberegler()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.DigitsTextBox, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.ValueSlider, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ChannelNumberLabel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RangeComboBox, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ValueTextBox, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ChannelLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RangeLabel, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.SliderLabel, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ValueLabel, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.DigitsLabel, 0, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(108, 248)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'DigitsTextBox
        '
        Me.DigitsTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DigitsTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.DigitsTextBox.Location = New System.Drawing.Point(55, 225)
        Me.DigitsTextBox.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.DigitsTextBox.Name = "DigitsTextBox"
        Me.DigitsTextBox.Size = New System.Drawing.Size(50, 20)
        Me.DigitsTextBox.TabIndex = 6
        Me.DigitsTextBox.Text = "65535"
        Me.DigitsTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChannelNumberLabel
        '
        Me.ChannelNumberLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChannelNumberLabel.AutoSize = True
        Me.ChannelNumberLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChannelNumberLabel.Location = New System.Drawing.Point(55, 2)
        Me.ChannelNumberLabel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.ChannelNumberLabel.Name = "ChannelNumberLabel"
        Me.ChannelNumberLabel.Size = New System.Drawing.Size(50, 13)
        Me.ChannelNumberLabel.TabIndex = 0
        Me.ChannelNumberLabel.Text = "DAC 1"
        Me.ChannelNumberLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RangeComboBox
        '
        Me.RangeComboBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RangeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RangeComboBox.FormattingEnabled = True
        Me.RangeComboBox.Location = New System.Drawing.Point(55, 18)
        Me.RangeComboBox.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.RangeComboBox.Name = "RangeComboBox"
        Me.RangeComboBox.Size = New System.Drawing.Size(50, 21)
        Me.RangeComboBox.TabIndex = 3
        '
        'ValueTextBox
        '
        Me.ValueTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ValueTextBox.Location = New System.Drawing.Point(55, 202)
        Me.ValueTextBox.Name = "ValueTextBox"
        Me.ValueTextBox.Size = New System.Drawing.Size(50, 20)
        Me.ValueTextBox.TabIndex = 5
        Me.ValueTextBox.Text = "-1"
        Me.ValueTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChannelLabel
        '
        Me.ChannelLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChannelLabel.AutoSize = True
        Me.ChannelLabel.Location = New System.Drawing.Point(3, 1)
        Me.ChannelLabel.Name = "ChannelLabel"
        Me.ChannelLabel.Size = New System.Drawing.Size(46, 13)
        Me.ChannelLabel.TabIndex = 7
        Me.ChannelLabel.Text = "Channel"
        Me.ChannelLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RangeLabel
        '
        Me.RangeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RangeLabel.AutoSize = True
        Me.RangeLabel.Location = New System.Drawing.Point(3, 21)
        Me.RangeLabel.Name = "RangeLabel"
        Me.RangeLabel.Size = New System.Drawing.Size(46, 13)
        Me.RangeLabel.TabIndex = 8
        Me.RangeLabel.Text = "Range"
        Me.RangeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SliderLabel
        '
        Me.SliderLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SliderLabel.AutoSize = True
        Me.SliderLabel.Location = New System.Drawing.Point(3, 113)
        Me.SliderLabel.Name = "SliderLabel"
        Me.SliderLabel.Size = New System.Drawing.Size(46, 13)
        Me.SliderLabel.TabIndex = 9
        Me.SliderLabel.Text = "[V]"
        Me.SliderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ValueLabel
        '
        Me.ValueLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ValueLabel.AutoSize = True
        Me.ValueLabel.Location = New System.Drawing.Point(3, 205)
        Me.ValueLabel.Name = "ValueLabel"
        Me.ValueLabel.Size = New System.Drawing.Size(46, 13)
        Me.ValueLabel.TabIndex = 10
        Me.ValueLabel.Text = "Voltage"
        Me.ValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DigitsLabel
        '
        Me.DigitsLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DigitsLabel.AutoSize = True
        Me.DigitsLabel.Location = New System.Drawing.Point(3, 230)
        Me.DigitsLabel.Name = "DigitsLabel"
        Me.DigitsLabel.Size = New System.Drawing.Size(46, 13)
        Me.DigitsLabel.TabIndex = 11
        Me.DigitsLabel.Text = "Digits"
        Me.DigitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ValueSlider
        '
        Me.ValueSlider.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ValueSlider.Beschriftung.Abstand = 17
        Me.ValueSlider.Beschriftung.Einheit = ""
        Me.ValueSlider.Beschriftung.Format = ""
        Me.ValueSlider.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueSlider.Linien.Hauptlinien.Abstand = 12
        Me.ValueSlider.Linien.Hauptlinien.Laenge = 5
        Me.ValueSlider.Linien.Hauptlinien.Schritte = 10
        Me.ValueSlider.Linien.Unterlinien.Abstand = 12
        Me.ValueSlider.Linien.Unterlinien.Laenge = 3
        Me.ValueSlider.Linien.Unterlinien.Schritte = 2
        Me.ValueSlider.Location = New System.Drawing.Point(55, 44)
        Me.ValueSlider.Max = 10.0R
        Me.ValueSlider.Min = -10.0R
        Me.ValueSlider.Name = "ValueSlider"
        Me.ValueSlider.Rand = System.Windows.Forms.Border3DStyle.Adjust
        Me.ValueSlider.Randbreite = 5
        Me.ValueSlider.Schieber.Breite = 20
        Me.ValueSlider.Schieber.Farbe = System.Drawing.SystemColors.Control
        Me.ValueSlider.Schieber.Hoehe = 10
        Me.ValueSlider.Schlitz.Breite = 4
        Me.ValueSlider.Schlitz.Farbe = System.Drawing.SystemColors.Control
        Me.ValueSlider.Schlitz.Position = 35
        Me.ValueSlider.Schlitz.PositionAuto = False
        Me.ValueSlider.Schrittweite = 0.1R
        Me.ValueSlider.Size = New System.Drawing.Size(50, 152)
        Me.ValueSlider.TabIndex = 3
        Me.ValueSlider.Wert = 10.0R
        '
        'AoutKanal2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "AoutKanal2"
        Me.Size = New System.Drawing.Size(108, 248)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ChannelNumberLabel As System.Windows.Forms.Label
    Friend WithEvents RangeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ValueSlider As ADpro.Schieberegler
    Friend WithEvents DigitsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ChannelLabel As System.Windows.Forms.Label
    Friend WithEvents RangeLabel As System.Windows.Forms.Label
    Friend WithEvents SliderLabel As System.Windows.Forms.Label
    Friend WithEvents ValueLabel As System.Windows.Forms.Label
    Friend WithEvents DigitsLabel As System.Windows.Forms.Label

End Class
