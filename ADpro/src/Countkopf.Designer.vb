Partial Class Countkopf
   Inherits System.Windows.Forms.UserControl

   Friend WithEvents LabelChannel As System.Windows.Forms.Label
   Friend WithEvents LabelCount As System.Windows.Forms.Label
   Friend WithEvents LabelFrequency As System.Windows.Forms.Label
   Friend WithEvents LabelClear As System.Windows.Forms.Label

   Private components As System.ComponentModel.IContainer

   ' Dispose( disposing As Boolean ) [override]
   Protected Overrides Sub Dispose( ByVal disposing As Boolean )
      If disposing Then
         If Not (components Is Nothing) Then
            components.Dispose()
         End If
      End If
      MyBase.Dispose( disposing )
   End Sub

   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Me.LabelChannel = New System.Windows.Forms.Label
      Me.LabelCount = New System.Windows.Forms.Label
      Me.LabelFrequency = New System.Windows.Forms.Label
      Me.LabelClear = New System.Windows.Forms.Label
      Me.SuspendLayout()
      '
      'LabelChannel
      '
      Me.LabelChannel.Location = New System.Drawing.Point(0, 3)
      Me.LabelChannel.Name = "LabelChannel"
      Me.LabelChannel.Size = New System.Drawing.Size(27, 12)
      Me.LabelChannel.TabIndex = 1
      Me.LabelChannel.Text = "Ch."
      Me.LabelChannel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'LabelCount
      '
      Me.LabelCount.Location = New System.Drawing.Point(28, 3)
      Me.LabelCount.Name = "LabelCount"
      Me.LabelCount.Size = New System.Drawing.Size(103, 12)
      Me.LabelCount.TabIndex = 2
      Me.LabelCount.Text = "Counter value"
      Me.LabelCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'LabelFrequency
      '
      Me.LabelFrequency.Location = New System.Drawing.Point(132, 3)
      Me.LabelFrequency.Name = "LabelFrequency"
      Me.LabelFrequency.Size = New System.Drawing.Size(100, 12)
      Me.LabelFrequency.TabIndex = 3
      Me.LabelFrequency.Text = "Frequency"
      Me.LabelFrequency.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'LabelClear
      '
      Me.LabelClear.Location = New System.Drawing.Point(233, 3)
      Me.LabelClear.Name = "LabelClear"
      Me.LabelClear.Size = New System.Drawing.Size(81, 12)
      Me.LabelClear.TabIndex = 4
      Me.LabelClear.Text = "Clear"
      Me.LabelClear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'Countkopf
      '
      Me.Controls.Add(Me.LabelClear)
      Me.Controls.Add(Me.LabelFrequency)
      Me.Controls.Add(Me.LabelCount)
      Me.Controls.Add(Me.LabelChannel)
      Me.Name = "Countkopf"
      Me.Size = New System.Drawing.Size(314, 22)
      Me.ResumeLayout(False)

   End Sub

End Class
