Partial Class AinKalibrierung2InputVoltageRange
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelCustomUnit As System.Windows.Forms.Label
    Friend WithEvents LabelCustomSign As System.Windows.Forms.Label
    Friend WithEvents TextBoxCustom As System.Windows.Forms.TextBox
    Friend WithEvents RadioButtonCustom As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonDefault As System.Windows.Forms.RadioButton
    Friend WithEvents LabelInputvoltageRange As System.Windows.Forms.Label

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LabelCustomUnit = New System.Windows.Forms.Label()
        Me.LabelCustomSign = New System.Windows.Forms.Label()
        Me.TextBoxCustom = New System.Windows.Forms.TextBox()
        Me.RadioButtonCustom = New System.Windows.Forms.RadioButton()
        Me.RadioButtonDefault = New System.Windows.Forms.RadioButton()
        Me.LabelInputvoltageRange = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelCustomUnit
        '
        Me.LabelCustomUnit.AutoSize = True
        Me.LabelCustomUnit.Location = New System.Drawing.Point(248, 32)
        Me.LabelCustomUnit.Name = "LabelCustomUnit"
        Me.LabelCustomUnit.Size = New System.Drawing.Size(12, 16)
        Me.LabelCustomUnit.TabIndex = 11
        Me.LabelCustomUnit.Text = "V"
        Me.LabelCustomUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCustomSign
        '
        Me.LabelCustomSign.AutoSize = True
        Me.LabelCustomSign.Location = New System.Drawing.Point(188, 32)
        Me.LabelCustomSign.Name = "LabelCustomSign"
        Me.LabelCustomSign.Size = New System.Drawing.Size(11, 16)
        Me.LabelCustomSign.TabIndex = 10
        Me.LabelCustomSign.Text = "+"
        Me.LabelCustomSign.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxCustom
        '
        Me.TextBoxCustom.Location = New System.Drawing.Point(204, 30)
        Me.TextBoxCustom.Name = "TextBoxCustom"
        Me.TextBoxCustom.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxCustom.TabIndex = 9
        Me.TextBoxCustom.Text = "-"
        Me.TextBoxCustom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RadioButtonCustom
        '
        Me.RadioButtonCustom.CausesValidation = False
        Me.RadioButtonCustom.Location = New System.Drawing.Point(120, 28)
        Me.RadioButtonCustom.Name = "RadioButtonCustom"
        Me.RadioButtonCustom.Size = New System.Drawing.Size(64, 24)
        Me.RadioButtonCustom.TabIndex = 8
        Me.RadioButtonCustom.Text = "custom:"
        '
        'RadioButtonDefault
        '
        Me.RadioButtonDefault.CausesValidation = False
        Me.RadioButtonDefault.Location = New System.Drawing.Point(120, 4)
        Me.RadioButtonDefault.Name = "RadioButtonDefault"
        Me.RadioButtonDefault.Size = New System.Drawing.Size(120, 24)
        Me.RadioButtonDefault.TabIndex = 7
        Me.RadioButtonDefault.Text = "default (+-10,0V)"
        '
        'LabelInputvoltageRange
        '
        Me.LabelInputvoltageRange.AutoSize = True
        Me.LabelInputvoltageRange.Location = New System.Drawing.Point(4, 8)
        Me.LabelInputvoltageRange.Name = "LabelInputvoltageRange"
        Me.LabelInputvoltageRange.Size = New System.Drawing.Size(107, 16)
        Me.LabelInputvoltageRange.TabIndex = 6
        Me.LabelInputvoltageRange.Text = "Input Voltage Range"
        '
        'AinKalibrierung2InputVoltageRange
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.LabelCustomUnit)
        Me.Controls.Add(Me.LabelCustomSign)
        Me.Controls.Add(Me.TextBoxCustom)
        Me.Controls.Add(Me.RadioButtonCustom)
        Me.Controls.Add(Me.RadioButtonDefault)
        Me.Controls.Add(Me.LabelInputvoltageRange)
        Me.Name = "AinKalibrierung2InputVoltageRange"
        Me.Size = New System.Drawing.Size(300, 56)
        Me.ResumeLayout(False)

    End Sub

End Class
