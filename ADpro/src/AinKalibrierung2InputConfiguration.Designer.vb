Partial Public Class AinKalibrierung2InputConfiguration
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents RadioButtonSingleEnded As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonDifferential As System.Windows.Forms.RadioButton
    Friend WithEvents LabelInputConfiguration As System.Windows.Forms.Label

    ' UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.RadioButtonSingleEnded = New System.Windows.Forms.RadioButton
        Me.RadioButtonDifferential = New System.Windows.Forms.RadioButton
        Me.LabelInputConfiguration = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'RadioButtonSingleEnded
        '
        Me.RadioButtonSingleEnded.Location = New System.Drawing.Point(120, 28)
        Me.RadioButtonSingleEnded.Name = "RadioButtonSingleEnded"
        Me.RadioButtonSingleEnded.Size = New System.Drawing.Size(88, 24)
        Me.RadioButtonSingleEnded.TabIndex = 5
        Me.RadioButtonSingleEnded.Text = "single ended"
        '
        'RadioButtonDifferential
        '
        Me.RadioButtonDifferential.Location = New System.Drawing.Point(120, 4)
        Me.RadioButtonDifferential.Name = "RadioButtonDifferential"
        Me.RadioButtonDifferential.Size = New System.Drawing.Size(88, 24)
        Me.RadioButtonDifferential.TabIndex = 4
        Me.RadioButtonDifferential.Text = "differential"
        '
        'LabelInputConfiguration
        '
        Me.LabelInputConfiguration.AutoSize = True
        Me.LabelInputConfiguration.Location = New System.Drawing.Point(4, 8)
        Me.LabelInputConfiguration.Name = "LabelInputConfiguration"
        Me.LabelInputConfiguration.Size = New System.Drawing.Size(96, 13)
        Me.LabelInputConfiguration.TabIndex = 3
        Me.LabelInputConfiguration.Text = "Input Configuration"
        '
        'AinKalibrierung2InputConfiguration
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.RadioButtonSingleEnded)
        Me.Controls.Add(Me.RadioButtonDifferential)
        Me.Controls.Add(Me.LabelInputConfiguration)
        Me.Name = "AinKalibrierung2InputConfiguration"
        Me.Size = New System.Drawing.Size(300, 56)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
