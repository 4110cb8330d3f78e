Partial Class Balken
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

    Friend WithEvents PBorder As System.Windows.Forms.Panel
    Friend WithEvents PBalken As System.Windows.Forms.Panel

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PBorder = New System.Windows.Forms.Panel
        Me.PBalken = New System.Windows.Forms.Panel
        Me.PBorder.SuspendLayout()
        Me.SuspendLayout()
        '
        'PBorder
        '
        Me.PBorder.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBorder.Controls.Add(Me.PBalken)
        Me.PBorder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PBorder.Location = New System.Drawing.Point(0, 0)
        Me.PBorder.Name = "PBorder"
        Me.PBorder.Size = New System.Drawing.Size(40, 208)
        Me.PBorder.TabIndex = 0
        '
        'PBalken
        '
        Me.PBalken.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PBalken.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PBalken.Location = New System.Drawing.Point(0, 156)
        Me.PBalken.Name = "PBalken"
        Me.PBalken.Size = New System.Drawing.Size(36, 48)
        Me.PBalken.TabIndex = 0
        '
        'Balken
        '
        Me.Controls.Add(Me.PBorder)
        Me.Name = "Balken"
        Me.Size = New System.Drawing.Size(40, 208)
        Me.PBorder.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
