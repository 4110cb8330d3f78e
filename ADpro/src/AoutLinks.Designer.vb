Partial Class AoutLinks
    Inherits System.Windows.Forms.UserControl

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Dac As System.Windows.Forms.Label
    Friend WithEvents OutputRange As System.Windows.Forms.Label
    Friend WithEvents Voltage As System.Windows.Forms.Label
    Friend WithEvents Digits As System.Windows.Forms.Label
    Friend WithEvents Slider As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Dac = New System.Windows.Forms.Label
        Me.OutputRange = New System.Windows.Forms.Label
        Me.Voltage = New System.Windows.Forms.Label
        Me.Digits = New System.Windows.Forms.Label
        Me.Slider = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Dac
        '
        Me.Dac.Location = New System.Drawing.Point(1, 6)
        Me.Dac.Name = "Dac"
        Me.Dac.Size = New System.Drawing.Size(56, 16)
        Me.Dac.TabIndex = 0
        Me.Dac.Text = "Channel:"
        Me.Dac.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OutputRange
        '
        Me.OutputRange.Location = New System.Drawing.Point(1, 26)
        Me.OutputRange.Name = "OutputRange"
        Me.OutputRange.Size = New System.Drawing.Size(56, 21)
        Me.OutputRange.TabIndex = 1
        Me.OutputRange.Text = "Range:"
        Me.OutputRange.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Voltage
        '
        Me.Voltage.Location = New System.Drawing.Point(1, 206)
        Me.Voltage.Name = "Voltage"
        Me.Voltage.Size = New System.Drawing.Size(56, 20)
        Me.Voltage.TabIndex = 3
        Me.Voltage.Text = "Voltage:"
        Me.Voltage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Digits
        '
        Me.Digits.Location = New System.Drawing.Point(1, 229)
        Me.Digits.Name = "Digits"
        Me.Digits.Size = New System.Drawing.Size(56, 20)
        Me.Digits.TabIndex = 4
        Me.Digits.Text = "Digits:"
        Me.Digits.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Slider
        '
        Me.Slider.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Slider.Location = New System.Drawing.Point(1, 50)
        Me.Slider.Name = "Slider"
        Me.Slider.Size = New System.Drawing.Size(56, 152)
        Me.Slider.TabIndex = 2
        Me.Slider.Text = "[V]"
        Me.Slider.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AoutLinks
        '
        Me.Controls.Add(Me.Slider)
        Me.Controls.Add(Me.Digits)
        Me.Controls.Add(Me.Voltage)
        Me.Controls.Add(Me.OutputRange)
        Me.Controls.Add(Me.Dac)
        Me.Name = "AoutLinks"
        Me.Size = New System.Drawing.Size(58, 253)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
