Partial Class AinKalibrierung2PgaGain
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

    Friend WithEvents ComboBoxPgaGain As System.Windows.Forms.ComboBox
    Friend WithEvents LabelPgaGain As System.Windows.Forms.Label

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ComboBoxPgaGain = New System.Windows.Forms.ComboBox()
        Me.LabelPgaGain = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ComboBoxPgaGain
        '
        Me.ComboBoxPgaGain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPgaGain.Location = New System.Drawing.Point(120, 4)
        Me.ComboBoxPgaGain.Name = "ComboBoxPgaGain"
        Me.ComboBoxPgaGain.Size = New System.Drawing.Size(44, 21)
        Me.ComboBoxPgaGain.TabIndex = 3
        '
        'LabelPgaGain
        '
        Me.LabelPgaGain.AutoSize = True
        Me.LabelPgaGain.Location = New System.Drawing.Point(4, 8)
        Me.LabelPgaGain.Name = "LabelPgaGain"
        Me.LabelPgaGain.Size = New System.Drawing.Size(55, 16)
        Me.LabelPgaGain.TabIndex = 2
        Me.LabelPgaGain.Text = "PGA Gain"
        '
        'AinKalibrierung2PgaGain
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.ComboBoxPgaGain)
        Me.Controls.Add(Me.LabelPgaGain)
        Me.Name = "AinKalibrierung2PgaGain"
        Me.Size = New System.Drawing.Size(300, 32)
        Me.ResumeLayout(False)

    End Sub

End Class
