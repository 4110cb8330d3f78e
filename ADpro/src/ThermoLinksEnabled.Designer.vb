Partial Class ThermoLinksEnabled
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelEnabled As System.Windows.Forms.Label

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelEnabled = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelEnabled
        '
        Me.LabelEnabled.BackColor = System.Drawing.SystemColors.Control
        Me.LabelEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEnabled.Location = New System.Drawing.Point(4, 5)
        Me.LabelEnabled.Name = "LabelEnabled"
        Me.LabelEnabled.Size = New System.Drawing.Size(46, 16)
        Me.LabelEnabled.TabIndex = 17
        Me.LabelEnabled.Text = "Enabled"
        Me.LabelEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ThermoLinksEnabled
        '
        Me.Controls.Add(Me.LabelEnabled)
        Me.Name = "ThermoLinksEnabled"
        Me.Size = New System.Drawing.Size(54, 27)
        Me.ResumeLayout(False)

    End Sub

End Class
