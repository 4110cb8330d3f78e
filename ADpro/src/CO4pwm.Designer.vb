<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO4pwm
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

    Friend WithEvents LabelDutyCycle As System.Windows.Forms.Label
    Friend WithEvents LabelFrequency As System.Windows.Forms.Label
    Friend WithEvents LabelDutyCycleL As System.Windows.Forms.Label
    Friend WithEvents LabelFrequencyL As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelDutyCycle = New System.Windows.Forms.Label
        Me.LabelFrequency = New System.Windows.Forms.Label
        Me.LabelDutyCycleL = New System.Windows.Forms.Label
        Me.LabelFrequencyL = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LabelDutyCycle
        '
        Me.LabelDutyCycle.BackColor = System.Drawing.Color.Teal
        Me.LabelDutyCycle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDutyCycle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDutyCycle.ForeColor = System.Drawing.Color.White
        Me.LabelDutyCycle.Location = New System.Drawing.Point(100, 27)
        Me.LabelDutyCycle.Name = "LabelDutyCycle"
        Me.LabelDutyCycle.Size = New System.Drawing.Size(76, 20)
        Me.LabelDutyCycle.TabIndex = 22
        Me.LabelDutyCycle.Text = "-"
        Me.LabelDutyCycle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelFrequency
        '
        Me.LabelFrequency.BackColor = System.Drawing.Color.Teal
        Me.LabelFrequency.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelFrequency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFrequency.ForeColor = System.Drawing.Color.White
        Me.LabelFrequency.Location = New System.Drawing.Point(100, 0)
        Me.LabelFrequency.Name = "LabelFrequency"
        Me.LabelFrequency.Size = New System.Drawing.Size(76, 20)
        Me.LabelFrequency.TabIndex = 21
        Me.LabelFrequency.Text = "-"
        Me.LabelFrequency.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelDutyCycleL
        '
        Me.LabelDutyCycleL.AutoSize = True
        Me.LabelDutyCycleL.Location = New System.Drawing.Point(0, 29)
        Me.LabelDutyCycleL.Name = "LabelDutyCycleL"
        Me.LabelDutyCycleL.Size = New System.Drawing.Size(59, 16)
        Me.LabelDutyCycleL.TabIndex = 20
        Me.LabelDutyCycleL.Text = "Duty Cycle"
        Me.LabelDutyCycleL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelFrequencyL
        '
        Me.LabelFrequencyL.AutoSize = True
        Me.LabelFrequencyL.Location = New System.Drawing.Point(0, 2)
        Me.LabelFrequencyL.Name = "LabelFrequencyL"
        Me.LabelFrequencyL.Size = New System.Drawing.Size(58, 16)
        Me.LabelFrequencyL.TabIndex = 19
        Me.LabelFrequencyL.Text = "Frequency"
        Me.LabelFrequencyL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CO4pwm
        '
        Me.Controls.Add(Me.LabelDutyCycle)
        Me.Controls.Add(Me.LabelFrequency)
        Me.Controls.Add(Me.LabelDutyCycleL)
        Me.Controls.Add(Me.LabelFrequencyL)
        Me.Name = "CO4pwm"
        Me.Size = New System.Drawing.Size(180, 79)
        Me.ResumeLayout(False)

    End Sub

End Class
