Partial Public Class AinKalibrierung2Channel
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents ComboBoxChannel As System.Windows.Forms.ComboBox
    Friend WithEvents LabelChannel As System.Windows.Forms.Label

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
        Me.ComboBoxChannel = New System.Windows.Forms.ComboBox
        Me.LabelChannel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ComboBoxChannel
        '
        Me.ComboBoxChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxChannel.Items.AddRange(New Object() {"1", "2", "4", "8"})
        Me.ComboBoxChannel.Location = New System.Drawing.Point(120, 4)
        Me.ComboBoxChannel.Name = "ComboBoxChannel"
        Me.ComboBoxChannel.Size = New System.Drawing.Size(44, 21)
        Me.ComboBoxChannel.TabIndex = 3
        '
        'LabelChannel
        '
        Me.LabelChannel.AutoSize = True
        Me.LabelChannel.Location = New System.Drawing.Point(4, 8)
        Me.LabelChannel.Name = "LabelChannel"
        Me.LabelChannel.Size = New System.Drawing.Size(46, 16)
        Me.LabelChannel.TabIndex = 2
        Me.LabelChannel.Text = "Channel"
        '
        'AinKalibrierung2Channel
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.ComboBoxChannel)
        Me.Controls.Add(Me.LabelChannel)
        Me.Name = "AinKalibrierung2Channel"
        Me.Size = New System.Drawing.Size(300, 32)
        Me.ResumeLayout(False)

    End Sub

End Class
