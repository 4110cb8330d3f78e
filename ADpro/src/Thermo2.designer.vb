<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Thermo2
    Inherits ADpro.BasisFenster2

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents LabelAinModul As System.Windows.Forms.Label
    Friend WithEvents LabelAinKanal As System.Windows.Forms.Label
    Friend WithEvents LabelEinheit As System.Windows.Forms.Label
    Friend WithEvents ComboBoxAinModul As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxEinheit As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxAinKanal As System.Windows.Forms.ComboBox

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.LabelAinModul = New System.Windows.Forms.Label
        Me.LabelAinKanal = New System.Windows.Forms.Label
        Me.LabelEinheit = New System.Windows.Forms.Label
        Me.ComboBoxAinModul = New System.Windows.Forms.ComboBox
        Me.ComboBoxEinheit = New System.Windows.Forms.ComboBox
        Me.ComboBoxAinKanal = New System.Windows.Forms.ComboBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PanelTop.SuspendLayout()
        Me.GroupBoxKanalKonfiguration.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelBottom
        '
        Me.PanelBottom.Location = New System.Drawing.Point(0, 409)
        Me.PanelBottom.Size = New System.Drawing.Size(958, 88)
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(958, 100)
        '
        'GroupBoxKanalKonfiguration
        '
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.ComboBoxAinKanal)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.ComboBoxEinheit)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.ComboBoxAinModul)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.LabelEinheit)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.LabelAinKanal)
        Me.GroupBoxKanalKonfiguration.Controls.Add(Me.LabelAinModul)
        Me.GroupBoxKanalKonfiguration.Size = New System.Drawing.Size(950, 100)
        '
        'PanelMiddle
        '
        Me.PanelMiddle.Location = New System.Drawing.Point(0, 100)
        Me.PanelMiddle.Size = New System.Drawing.Size(958, 309)
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 497)
        Me.StatusBar.Size = New System.Drawing.Size(958, 23)
        '
        'LabelAinModul
        '
        Me.LabelAinModul.AutoSize = True
        Me.LabelAinModul.Location = New System.Drawing.Point(12, 20)
        Me.LabelAinModul.Name = "LabelAinModul"
        Me.LabelAinModul.Size = New System.Drawing.Size(87, 13)
        Me.LabelAinModul.TabIndex = 0
        Me.LabelAinModul.Text = "AIN module (slot)"
        '
        'LabelAinKanal
        '
        Me.LabelAinKanal.AutoSize = True
        Me.LabelAinKanal.Location = New System.Drawing.Point(12, 44)
        Me.LabelAinKanal.Name = "LabelAinKanal"
        Me.LabelAinKanal.Size = New System.Drawing.Size(66, 13)
        Me.LabelAinKanal.TabIndex = 1
        Me.LabelAinKanal.Text = "AIN channel"
        '
        'LabelEinheit
        '
        Me.LabelEinheit.AutoSize = True
        Me.LabelEinheit.Location = New System.Drawing.Point(12, 68)
        Me.LabelEinheit.Name = "LabelEinheit"
        Me.LabelEinheit.Size = New System.Drawing.Size(26, 13)
        Me.LabelEinheit.TabIndex = 2
        Me.LabelEinheit.Text = "Unit"
        '
        'ComboBoxAinModul
        '
        Me.ComboBoxAinModul.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAinModul.Location = New System.Drawing.Point(120, 20)
        Me.ComboBoxAinModul.Name = "ComboBoxAinModul"
        Me.ComboBoxAinModul.Size = New System.Drawing.Size(56, 21)
        Me.ComboBoxAinModul.TabIndex = 3
        '
        'ComboBoxEinheit
        '
        Me.ComboBoxEinheit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEinheit.Location = New System.Drawing.Point(120, 68)
        Me.ComboBoxEinheit.Name = "ComboBoxEinheit"
        Me.ComboBoxEinheit.Size = New System.Drawing.Size(56, 21)
        Me.ComboBoxEinheit.TabIndex = 4
        '
        'ComboBoxAinKanal
        '
        Me.ComboBoxAinKanal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAinKanal.Location = New System.Drawing.Point(120, 44)
        Me.ComboBoxAinKanal.Name = "ComboBoxAinKanal"
        Me.ComboBoxAinKanal.Size = New System.Drawing.Size(56, 21)
        Me.ComboBoxAinKanal.TabIndex = 5
        '
        'Timer1
        '
        '
        'Thermo2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(958, 520)
        Me.Name = "Thermo2"
        Me.Text = "Leer (Slot: 2, Address: 1)"
        Me.PanelTop.ResumeLayout(False)
        Me.GroupBoxKanalKonfiguration.ResumeLayout(False)
        Me.GroupBoxKanalKonfiguration.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
