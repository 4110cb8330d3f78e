<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO4counter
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

    Friend WithEvents LabelCLRLATCH As System.Windows.Forms.Label
    Friend WithEvents LabelCounter As System.Windows.Forms.Label
    Friend WithEvents LabelCounterL As System.Windows.Forms.Label
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents ComboBoxClrLatch As System.Windows.Forms.ComboBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelCounter = New System.Windows.Forms.Label
        Me.ComboBoxClrLatch = New System.Windows.Forms.ComboBox
        Me.LabelCounterL = New System.Windows.Forms.Label
        Me.LabelCLRLATCH = New System.Windows.Forms.Label
        Me.ButtonClear = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LabelCounter
        '
        Me.LabelCounter.BackColor = System.Drawing.Color.Teal
        Me.LabelCounter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelCounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCounter.ForeColor = System.Drawing.Color.White
        Me.LabelCounter.Location = New System.Drawing.Point(80, 28)
        Me.LabelCounter.Name = "LabelCounter"
        Me.LabelCounter.Size = New System.Drawing.Size(96, 20)
        Me.LabelCounter.TabIndex = 21
        Me.LabelCounter.Text = "-"
        Me.LabelCounter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxClrLatch
        '
        Me.ComboBoxClrLatch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxClrLatch.Location = New System.Drawing.Point(80, 0)
        Me.ComboBoxClrLatch.Name = "ComboBoxClrLatch"
        Me.ComboBoxClrLatch.Size = New System.Drawing.Size(96, 21)
        Me.ComboBoxClrLatch.TabIndex = 20
        '
        'LabelCounterL
        '
        Me.LabelCounterL.AutoSize = True
        Me.LabelCounterL.Location = New System.Drawing.Point(0, 30)
        Me.LabelCounterL.Name = "LabelCounterL"
        Me.LabelCounterL.Size = New System.Drawing.Size(44, 16)
        Me.LabelCounterL.TabIndex = 19
        Me.LabelCounterL.Text = "Counter"
        Me.LabelCounterL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCLRLATCH
        '
        Me.LabelCLRLATCH.AutoSize = True
        Me.LabelCLRLATCH.Location = New System.Drawing.Point(0, 2)
        Me.LabelCLRLATCH.Name = "LabelCLRLATCH"
        Me.LabelCLRLATCH.Size = New System.Drawing.Size(67, 16)
        Me.LabelCLRLATCH.TabIndex = 18
        Me.LabelCLRLATCH.Text = "CLR/LATCH"
        Me.LabelCLRLATCH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonClear
        '
        Me.ButtonClear.Location = New System.Drawing.Point(80, 55)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(96, 23)
        Me.ButtonClear.TabIndex = 22
        Me.ButtonClear.Text = "Clear Counter"
        '
        'CO4counter
        '
        Me.Controls.Add(Me.ButtonClear)
        Me.Controls.Add(Me.LabelCounter)
        Me.Controls.Add(Me.ComboBoxClrLatch)
        Me.Controls.Add(Me.LabelCounterL)
        Me.Controls.Add(Me.LabelCLRLATCH)
        Me.Name = "CO4counter"
        Me.Size = New System.Drawing.Size(180, 79)
        Me.ResumeLayout(False)

    End Sub

End Class
