Partial Class Countkanal
   Inherits System.Windows.Forms.UserControl

   Friend WithEvents LabelChannel As System.Windows.Forms.Label
   Friend WithEvents LabelFrequenzEinheit As System.Windows.Forms.Label
   Friend WithEvents ButtonClear As System.Windows.Forms.Button
   Friend WithEvents LabelTicks As System.Windows.Forms.Label
   Friend WithEvents LabelTicksProSekunde As System.Windows.Forms.Label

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
      Me.LabelTicks = New System.Windows.Forms.Label
      Me.LabelChannel = New System.Windows.Forms.Label
      Me.LabelFrequenzEinheit = New System.Windows.Forms.Label
      Me.LabelTicksProSekunde = New System.Windows.Forms.Label
      Me.ButtonClear = New System.Windows.Forms.Button
      Me.SuspendLayout()
      '
      'LabelTicks
      '
      Me.LabelTicks.BackColor = System.Drawing.Color.Teal
      Me.LabelTicks.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.LabelTicks.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LabelTicks.ForeColor = System.Drawing.Color.White
      Me.LabelTicks.Location = New System.Drawing.Point(31, 3)
      Me.LabelTicks.Name = "LabelTicks"
      Me.LabelTicks.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.LabelTicks.Size = New System.Drawing.Size(97, 21)
      Me.LabelTicks.TabIndex = 8
      Me.LabelTicks.Text = "0123456789"
      Me.LabelTicks.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      '
      'LabelChannel
      '
      Me.LabelChannel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LabelChannel.Location = New System.Drawing.Point(3, 3)
      Me.LabelChannel.Name = "LabelChannel"
      Me.LabelChannel.Size = New System.Drawing.Size(21, 21)
      Me.LabelChannel.TabIndex = 6
      Me.LabelChannel.Text = "16"
      Me.LabelChannel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'LabelFrequenzEinheit
      '
      Me.LabelFrequenzEinheit.Location = New System.Drawing.Point(200, 3)
      Me.LabelFrequenzEinheit.Name = "LabelFrequenzEinheit"
      Me.LabelFrequenzEinheit.Size = New System.Drawing.Size(29, 21)
      Me.LabelFrequenzEinheit.TabIndex = 12
      Me.LabelFrequenzEinheit.Text = "MHz"
      Me.LabelFrequenzEinheit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'LabelTicksProSekunde
      '
      Me.LabelTicksProSekunde.BackColor = System.Drawing.Color.Teal
      Me.LabelTicksProSekunde.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.LabelTicksProSekunde.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.LabelTicksProSekunde.ForeColor = System.Drawing.Color.White
      Me.LabelTicksProSekunde.Location = New System.Drawing.Point(135, 3)
      Me.LabelTicksProSekunde.Name = "LabelTicksProSekunde"
      Me.LabelTicksProSekunde.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.LabelTicksProSekunde.Size = New System.Drawing.Size(65, 21)
      Me.LabelTicksProSekunde.TabIndex = 13
      Me.LabelTicksProSekunde.Text = "123,45"
      Me.LabelTicksProSekunde.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      '
      'ButtonClear
      '
      Me.ButtonClear.Location = New System.Drawing.Point(236, 3)
      Me.ButtonClear.Name = "ButtonClear"
      Me.ButtonClear.Size = New System.Drawing.Size(75, 21)
      Me.ButtonClear.TabIndex = 14
      Me.ButtonClear.Text = "Clear"
      '
      'Countkanal
      '
      Me.Controls.Add(Me.ButtonClear)
      Me.Controls.Add(Me.LabelTicksProSekunde)
      Me.Controls.Add(Me.LabelFrequenzEinheit)
      Me.Controls.Add(Me.LabelTicks)
      Me.Controls.Add(Me.LabelChannel)
      Me.Name = "Countkanal"
      Me.Size = New System.Drawing.Size(314, 24)
      Me.ResumeLayout(False)

   End Sub

End Class
