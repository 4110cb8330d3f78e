<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThermoLinks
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelEinheit = New System.Windows.Forms.Label
        Me.LabelKanal = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LabelEinheit
        '
        Me.LabelEinheit.BackColor = System.Drawing.SystemColors.Control
        Me.LabelEinheit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEinheit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelEinheit.Location = New System.Drawing.Point(4, 24)
        Me.LabelEinheit.Name = "LabelEinheit"
        Me.LabelEinheit.Size = New System.Drawing.Size(46, 20)
        Me.LabelEinheit.TabIndex = 18
        Me.LabelEinheit.Text = "[mV]"
        Me.LabelEinheit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelKanal
        '
        Me.LabelKanal.BackColor = System.Drawing.SystemColors.Control
        Me.LabelKanal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelKanal.Location = New System.Drawing.Point(4, 5)
        Me.LabelKanal.Name = "LabelKanal"
        Me.LabelKanal.Size = New System.Drawing.Size(46, 16)
        Me.LabelKanal.TabIndex = 17
        Me.LabelKanal.Text = "Channel"
        Me.LabelKanal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ThermoLinks
        '
        Me.Controls.Add(Me.LabelEinheit)
        Me.Controls.Add(Me.LabelKanal)
        Me.Name = "ThermoLinks"
        Me.Size = New System.Drawing.Size(54, 49)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelKanal As System.Windows.Forms.Label
    Friend WithEvents LabelEinheit As System.Windows.Forms.Label

End Class
