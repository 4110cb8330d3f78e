<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Thermo
    Inherits ADpro.BasisFenster2

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
<System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ComboBoxSensorTyp As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxEinheit As System.Windows.Forms.ComboBox
    Friend WithEvents LabelSensorTyp As System.Windows.Forms.Label
    Friend WithEvents LabelEinheit As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSensing As System.Windows.Forms.ComboBox
    Friend WithEvents LabelSensing As System.Windows.Forms.Label

    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ComboBoxSensorTyp = New System.Windows.Forms.ComboBox
        Me.ComboBoxEinheit = New System.Windows.Forms.ComboBox
        Me.LabelSensorTyp = New System.Windows.Forms.Label
        Me.LabelEinheit = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ComboBoxSensing = New System.Windows.Forms.ComboBox
        Me.LabelSensing = New System.Windows.Forms.Label
        Me.PanelTop.SuspendLayout()
        Me.GroupBoxKanalKonfiguration.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelBottom
        '
        Me.PanelBottom.Location = New System.Drawing.Point(0, 297)
        Me.PanelBottom.Size = New System.Drawing.Size(942, 68)
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(942, 56)
        '
        'GroupBoxKanalKonfiguration
        '
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.ComboBoxSensing)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.LabelSensing)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.ComboBoxSensorTyp)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.ComboBoxEinheit)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.LabelSensorTyp)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.LabelEinheit)
        Me.GroupBoxKanalKonfiguration.Size = New System.Drawing.Size(934, 56)
        '
        'PanelMiddle
        '
        Me.PanelMiddle.AutoSize = True
        Me.PanelMiddle.Padding = New System.Windows.Forms.Padding(4, 4, 1, 0)
        Me.PanelMiddle.Size = New System.Drawing.Size(942, 241)
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 365)
        Me.StatusBar.Size = New System.Drawing.Size(942, 23)
        Me.StatusBar.Visible = False
        '
        'ComboBoxSensorTyp
        '
        Me.ComboBoxSensorTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSensorTyp.Location = New System.Drawing.Point(64, 22)
        Me.ComboBoxSensorTyp.Name = "ComboBoxSensorTyp"
        Me.ComboBoxSensorTyp.Size = New System.Drawing.Size(70, 21)
        Me.ComboBoxSensorTyp.TabIndex = 7
        '
        'ComboBoxEinheit
        '
        Me.ComboBoxEinheit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEinheit.Location = New System.Drawing.Point(205, 22)
        Me.ComboBoxEinheit.Name = "ComboBoxEinheit"
        Me.ComboBoxEinheit.Size = New System.Drawing.Size(51, 21)
        Me.ComboBoxEinheit.TabIndex = 6
        '
        'LabelSensorTyp
        '
        Me.LabelSensorTyp.AutoSize = True
        Me.LabelSensorTyp.Location = New System.Drawing.Point(16, 24)
        Me.LabelSensorTyp.Name = "LabelSensorTyp"
        Me.LabelSensorTyp.Size = New System.Drawing.Size(31, 13)
        Me.LabelSensorTyp.TabIndex = 5
        Me.LabelSensorTyp.Text = "Type"
        Me.LabelSensorTyp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelEinheit
        '
        Me.LabelEinheit.AutoSize = True
        Me.LabelEinheit.Location = New System.Drawing.Point(173, 24)
        Me.LabelEinheit.Name = "LabelEinheit"
        Me.LabelEinheit.Size = New System.Drawing.Size(26, 13)
        Me.LabelEinheit.TabIndex = 4
        Me.LabelEinheit.Text = "Unit"
        Me.LabelEinheit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'ComboBoxSensing
        '
        Me.ComboBoxSensing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSensing.Location = New System.Drawing.Point(351, 22)
        Me.ComboBoxSensing.Name = "ComboBoxSensing"
        Me.ComboBoxSensing.Size = New System.Drawing.Size(87, 21)
        Me.ComboBoxSensing.TabIndex = 9
        '
        'LabelSensing
        '
        Me.LabelSensing.AutoSize = True
        Me.LabelSensing.Location = New System.Drawing.Point(300, 24)
        Me.LabelSensing.Name = "LabelSensing"
        Me.LabelSensing.Size = New System.Drawing.Size(45, 13)
        Me.LabelSensing.TabIndex = 8
        Me.LabelSensing.Text = "Sensing"
        Me.LabelSensing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Thermo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(942, 388)
        Me.Name = "Thermo"
        Me.Text = "Thermo"
        Me.PanelTop.ResumeLayout(False)
        Me.GroupBoxKanalKonfiguration.ResumeLayout(False)
        Me.GroupBoxKanalKonfiguration.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
