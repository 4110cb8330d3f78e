<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AinLinks
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents labProgressBar As System.Windows.Forms.Label
    Friend WithEvents labChannel As System.Windows.Forms.Label
    Friend WithEvents labGain As System.Windows.Forms.Label
    Friend WithEvents labUnit As System.Windows.Forms.Label
    Friend WithEvents labDigits As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.labChannel = New System.Windows.Forms.Label
        Me.labGain = New System.Windows.Forms.Label
        Me.labUnit = New System.Windows.Forms.Label
        Me.labDigits = New System.Windows.Forms.Label
        Me.labProgressBar = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'labChannel
        '
        Me.labChannel.Location = New System.Drawing.Point(2, 5)
        Me.labChannel.Name = "labChannel"
        Me.labChannel.Size = New System.Drawing.Size(52, 16)
        Me.labChannel.TabIndex = 0
        Me.labChannel.Text = "Channel:"
        Me.labChannel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labGain
        '
        Me.labGain.Location = New System.Drawing.Point(2, 25)
        Me.labGain.Name = "labGain"
        Me.labGain.Size = New System.Drawing.Size(52, 21)
        Me.labGain.TabIndex = 1
        Me.labGain.Text = "PGA:"
        Me.labGain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labUnit
        '
        Me.labUnit.Location = New System.Drawing.Point(2, 205)
        Me.labUnit.Name = "labUnit"
        Me.labUnit.Size = New System.Drawing.Size(52, 20)
        Me.labUnit.TabIndex = 2
        Me.labUnit.Text = "Voltage:"
        Me.labUnit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labDigits
        '
        Me.labDigits.Location = New System.Drawing.Point(2, 228)
        Me.labDigits.Name = "labDigits"
        Me.labDigits.Size = New System.Drawing.Size(52, 20)
        Me.labDigits.TabIndex = 3
        Me.labDigits.Text = "Digits:"
        Me.labDigits.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labProgressBar
        '
        Me.labProgressBar.BackColor = System.Drawing.SystemColors.Control
        Me.labProgressBar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.labProgressBar.Location = New System.Drawing.Point(2, 51)
        Me.labProgressBar.Name = "labProgressBar"
        Me.labProgressBar.Size = New System.Drawing.Size(52, 150)
        Me.labProgressBar.TabIndex = 4
        Me.labProgressBar.Text = "[V]"
        Me.labProgressBar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AinLinks
        '
        Me.Controls.Add(Me.labProgressBar)
        Me.Controls.Add(Me.labDigits)
        Me.Controls.Add(Me.labUnit)
        Me.Controls.Add(Me.labGain)
        Me.Controls.Add(Me.labChannel)
        Me.Name = "AinLinks"
        Me.Size = New System.Drawing.Size(56, 253)
        Me.ResumeLayout(False)

    End Sub

End Class
