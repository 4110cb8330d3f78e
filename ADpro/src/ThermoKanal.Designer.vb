Partial Public Class ThermoKanal
    Inherits System.Windows.Forms.UserControl

#Region " Vom Komponenten-Designer generierter Code "

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelWert As System.Windows.Forms.Label
    Friend WithEvents LabelKanal As System.Windows.Forms.Label

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LabelWert = New System.Windows.Forms.Label
        Me.LabelKanal = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LabelWert
        '
        Me.LabelWert.BackColor = System.Drawing.Color.Teal
        Me.LabelWert.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelWert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWert.ForeColor = System.Drawing.Color.White
        Me.LabelWert.Location = New System.Drawing.Point(4, 24)
        Me.LabelWert.Name = "LabelWert"
        Me.LabelWert.Size = New System.Drawing.Size(52, 20)
        Me.LabelWert.TabIndex = 16
        Me.LabelWert.Text = "-"
        Me.LabelWert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelKanal
        '
        Me.LabelKanal.BackColor = System.Drawing.SystemColors.Control
        Me.LabelKanal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelKanal.Location = New System.Drawing.Point(4, 5)
        Me.LabelKanal.Name = "LabelKanal"
        Me.LabelKanal.Size = New System.Drawing.Size(52, 16)
        Me.LabelKanal.TabIndex = 15
        Me.LabelKanal.Text = "1"
        Me.LabelKanal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ThermoKanal
        '
        Me.Controls.Add(Me.LabelKanal)
        Me.Controls.Add(Me.LabelWert)
        Me.Name = "ThermoKanal"
        Me.Size = New System.Drawing.Size(60, 49)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
