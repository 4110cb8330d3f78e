Partial Class AinKalibrierung2Message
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

    Friend WithEvents LabelHeadline As System.Windows.Forms.Label
    Friend WithEvents LabelMessage As System.Windows.Forms.Label

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LabelHeadline = New System.Windows.Forms.Label()
        Me.LabelMessage = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelHeadline
        '
        Me.LabelHeadline.AutoSize = True
        Me.LabelHeadline.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHeadline.Location = New System.Drawing.Point(4, 4)
        Me.LabelHeadline.Name = "LabelHeadline"
        Me.LabelHeadline.Size = New System.Drawing.Size(126, 18)
        Me.LabelHeadline.TabIndex = 0
        Me.LabelHeadline.Text = "Step X: Beispieltext"
        '
        'LabelMessage
        '
        Me.LabelMessage.Location = New System.Drawing.Point(4, 28)
        Me.LabelMessage.Name = "LabelMessage"
        Me.LabelMessage.Size = New System.Drawing.Size(292, 48)
        Me.LabelMessage.TabIndex = 1
        Me.LabelMessage.Text = "Beispieltext"
        '
        'AinKalibrierung2Message
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.LabelMessage)
        Me.Controls.Add(Me.LabelHeadline)
        Me.Name = "AinKalibrierung2Message"
        Me.Size = New System.Drawing.Size(300, 80)
        Me.ResumeLayout(False)

    End Sub

End Class
