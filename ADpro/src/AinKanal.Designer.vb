<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AinKanal
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents labKanal As System.Windows.Forms.Label

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cbxPgaGain As System.Windows.Forms.ComboBox
    Friend WithEvents labDigits As System.Windows.Forms.Label
    Friend WithEvents labWert As System.Windows.Forms.Label
    Friend WithEvents panBalken As System.Windows.Forms.Panel
    Friend WithEvents labUg As System.Windows.Forms.Label
    Friend WithEvents labOg As System.Windows.Forms.Label
    Friend WithEvents balWert As Balken
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Sie kann mit dem Windows Form-Designer modifiziert werden.  Verwenden Sie nicht den Code-Editor zur Bearbeitung.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.labKanal = New System.Windows.Forms.Label
        Me.cbxPgaGain = New System.Windows.Forms.ComboBox
        Me.labDigits = New System.Windows.Forms.Label
        Me.labWert = New System.Windows.Forms.Label
        Me.panBalken = New System.Windows.Forms.Panel
        Me.labUg = New System.Windows.Forms.Label
        Me.labOg = New System.Windows.Forms.Label
        Me.balWert = New ADpro.Balken
        Me.panBalken.SuspendLayout()
        Me.SuspendLayout()
        '
        'labKanal
        '
        Me.labKanal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labKanal.Location = New System.Drawing.Point(4, 5)
        Me.labKanal.Name = "labKanal"
        Me.labKanal.Size = New System.Drawing.Size(52, 16)
        Me.labKanal.TabIndex = 5
        Me.labKanal.Text = "1"
        Me.labKanal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbxPgaGain
        '
        Me.cbxPgaGain.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPgaGain.Location = New System.Drawing.Point(4, 25)
        Me.cbxPgaGain.Name = "cbxPgaGain"
        Me.cbxPgaGain.Size = New System.Drawing.Size(52, 21)
        Me.cbxPgaGain.TabIndex = 6
        '
        'labDigits
        '
        Me.labDigits.BackColor = System.Drawing.Color.Teal
        Me.labDigits.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labDigits.ForeColor = System.Drawing.Color.White
        Me.labDigits.Location = New System.Drawing.Point(4, 228)
        Me.labDigits.Name = "labDigits"
        Me.labDigits.Size = New System.Drawing.Size(52, 20)
        Me.labDigits.TabIndex = 13
        Me.labDigits.Text = "65535"
        Me.labDigits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labWert
        '
        Me.labWert.BackColor = System.Drawing.Color.Teal
        Me.labWert.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labWert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labWert.ForeColor = System.Drawing.Color.White
        Me.labWert.Location = New System.Drawing.Point(4, 205)
        Me.labWert.Name = "labWert"
        Me.labWert.Size = New System.Drawing.Size(52, 20)
        Me.labWert.TabIndex = 14
        Me.labWert.Text = "-19,923"
        Me.labWert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panBalken
        '
        Me.panBalken.Controls.Add(Me.labUg)
        Me.panBalken.Controls.Add(Me.labOg)
        Me.panBalken.Controls.Add(Me.balWert)
        Me.panBalken.Location = New System.Drawing.Point(4, 51)
        Me.panBalken.Name = "panBalken"
        Me.panBalken.Size = New System.Drawing.Size(52, 150)
        Me.panBalken.TabIndex = 15
        '
        'labUg
        '
        Me.labUg.Location = New System.Drawing.Point(0, 138)
        Me.labUg.Name = "labUg"
        Me.labUg.Size = New System.Drawing.Size(52, 12)
        Me.labUg.TabIndex = 15
        Me.labUg.Text = "-20 mA"
        Me.labUg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labOg
        '
        Me.labOg.Location = New System.Drawing.Point(0, 0)
        Me.labOg.Name = "labOg"
        Me.labOg.Size = New System.Drawing.Size(52, 12)
        Me.labOg.TabIndex = 14
        Me.labOg.Text = "+20 mA"
        Me.labOg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'balWert
        '
        Me.balWert.Farbe = System.Drawing.Color.DarkBlue
        Me.balWert.Location = New System.Drawing.Point(12, 16)
        Me.balWert.Max = 65535
        Me.balWert.Name = "balWert"
        Me.balWert.Size = New System.Drawing.Size(28, 117)
        Me.balWert.TabIndex = 13
        Me.balWert.Wert = 32768
        '
        'AinKanal
        '
        Me.Controls.Add(Me.labWert)
        Me.Controls.Add(Me.labDigits)
        Me.Controls.Add(Me.labKanal)
        Me.Controls.Add(Me.cbxPgaGain)
        Me.Controls.Add(Me.panBalken)
        Me.Name = "AinKanal"
        Me.Size = New System.Drawing.Size(60, 253)
        Me.panBalken.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
