<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFarbe
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LB As System.Windows.Forms.ListBox
    Friend WithEvents PFarbe As System.Windows.Forms.Panel
    Friend WithEvents ColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents BOK As System.Windows.Forms.Button
    Friend WithEvents BAbbruch As System.Windows.Forms.Button

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LB = New System.Windows.Forms.ListBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.PFarbe = New System.Windows.Forms.Panel
        Me.BOK = New System.Windows.Forms.Button
        Me.BAbbruch = New System.Windows.Forms.Button
        Me.ColorDialog = New System.Windows.Forms.ColorDialog
        Me.SuspendLayout()
        '
        'LB
        '
        Me.LB.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.LB.Location = New System.Drawing.Point(8, 8)
        Me.LB.Name = "LB"
        Me.LB.Size = New System.Drawing.Size(280, 173)
        Me.LB.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 216)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Benutzerdefiniert..."
        '
        'PFarbe
        '
        Me.PFarbe.BackColor = System.Drawing.Color.Red
        Me.PFarbe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PFarbe.ForeColor = System.Drawing.Color.White
        Me.PFarbe.Location = New System.Drawing.Point(8, 184)
        Me.PFarbe.Name = "PFarbe"
        Me.PFarbe.Size = New System.Drawing.Size(280, 24)
        Me.PFarbe.TabIndex = 11
        '
        'BOK
        '
        Me.BOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BOK.Location = New System.Drawing.Point(152, 216)
        Me.BOK.Name = "BOK"
        Me.BOK.Size = New System.Drawing.Size(64, 23)
        Me.BOK.TabIndex = 12
        Me.BOK.Text = "OK"
        '
        'BAbbruch
        '
        Me.BAbbruch.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BAbbruch.Location = New System.Drawing.Point(224, 216)
        Me.BAbbruch.Name = "BAbbruch"
        Me.BAbbruch.Size = New System.Drawing.Size(64, 23)
        Me.BAbbruch.TabIndex = 13
        Me.BAbbruch.Text = "Abbruch"
        '
        'ColorDialog
        '
        Me.ColorDialog.AnyColor = True
        '
        'FormFarbe
        '
        Me.AcceptButton = Me.BOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.BAbbruch
        Me.ClientSize = New System.Drawing.Size(296, 248)
        Me.Controls.Add(Me.BAbbruch)
        Me.Controls.Add(Me.BOK)
        Me.Controls.Add(Me.PFarbe)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormFarbe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Farbe auswählen"
        Me.ResumeLayout(False)

    End Sub

End Class
