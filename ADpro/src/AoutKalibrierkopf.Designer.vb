Partial Class AoutKalibrierkopf
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents labDAC As System.Windows.Forms.Label
    Friend WithEvents labSpgBereich As System.Windows.Forms.Label
    Friend WithEvents labAusgSpg As System.Windows.Forms.Label
    Friend WithEvents labGainOffset As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.labDAC = New System.Windows.Forms.Label
        Me.labSpgBereich = New System.Windows.Forms.Label
        Me.labAusgSpg = New System.Windows.Forms.Label
        Me.labGainOffset = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'labDAC
        '
        Me.labDAC.Location = New System.Drawing.Point(0, 3)
        Me.labDAC.Name = "labDAC"
        Me.labDAC.Size = New System.Drawing.Size(27, 12)
        Me.labDAC.TabIndex = 0
        Me.labDAC.Text = "No."
        Me.labDAC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labSpgBereich
        '
        Me.labSpgBereich.Location = New System.Drawing.Point(31, 3)
        Me.labSpgBereich.Name = "labSpgBereich"
        Me.labSpgBereich.Size = New System.Drawing.Size(50, 12)
        Me.labSpgBereich.TabIndex = 1
        Me.labSpgBereich.Text = "Range"
        Me.labSpgBereich.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labAusgSpg
        '
        Me.labAusgSpg.Location = New System.Drawing.Point(88, 3)
        Me.labAusgSpg.Name = "labAusgSpg"
        Me.labAusgSpg.Size = New System.Drawing.Size(90, 12)
        Me.labAusgSpg.TabIndex = 2
        Me.labAusgSpg.Text = "Expected Output"
        Me.labAusgSpg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labGainOffset
        '
        Me.labGainOffset.Location = New System.Drawing.Point(185, 3)
        Me.labGainOffset.Name = "labGainOffset"
        Me.labGainOffset.Size = New System.Drawing.Size(99, 12)
        Me.labGainOffset.TabIndex = 3
        Me.labGainOffset.Text = "Offset / Gain"
        Me.labGainOffset.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AoutKalibrierkopf
        '
        Me.Controls.Add(Me.labGainOffset)
        Me.Controls.Add(Me.labAusgSpg)
        Me.Controls.Add(Me.labSpgBereich)
        Me.Controls.Add(Me.labDAC)
        Me.Name = "AoutKalibrierkopf"
        Me.Size = New System.Drawing.Size(287, 22)
        Me.ResumeLayout(False)

    End Sub

End Class
