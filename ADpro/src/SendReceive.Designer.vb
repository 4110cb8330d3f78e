Partial Class SendReceive
    Inherits System.Windows.Forms.UserControl

    'Das Formular überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents LabelSend As System.Windows.Forms.Label
    Friend WithEvents ButtonSend As System.Windows.Forms.Button
    Friend WithEvents ButtonSendHistoryClear As System.Windows.Forms.Button
    Friend WithEvents ButtonConfiguration As System.Windows.Forms.Button
    Friend WithEvents ButtonReceiveClear As System.Windows.Forms.Button
    Friend WithEvents LabelReceive As System.Windows.Forms.Label
    Friend WithEvents StatusBarKonfig As System.Windows.Forms.StatusBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ReceiveBox As Valdavio.RichTextBoxAscii
    Friend WithEvents SendBoxHistory As Valdavio.RichTextBoxAscii
    Friend WithEvents SendBox As Valdavio.RichTextBoxAscii
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.LabelSend = New System.Windows.Forms.Label
        Me.ButtonSend = New System.Windows.Forms.Button
        Me.ButtonSendHistoryClear = New System.Windows.Forms.Button
        Me.ButtonConfiguration = New System.Windows.Forms.Button
        Me.ButtonReceiveClear = New System.Windows.Forms.Button
        Me.LabelReceive = New System.Windows.Forms.Label
        Me.StatusBarKonfig = New System.Windows.Forms.StatusBar
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ReceiveBox = New Valdavio.RichTextBoxAscii
        Me.SendBoxHistory = New Valdavio.RichTextBoxAscii
        Me.SendBox = New Valdavio.RichTextBoxAscii
        Me.SuspendLayout()
        '
        'LabelSend
        '
        Me.LabelSend.AutoSize = True
        Me.LabelSend.Location = New System.Drawing.Point(4, 4)
        Me.LabelSend.Name = "LabelSend"
        Me.LabelSend.Size = New System.Drawing.Size(31, 16)
        Me.LabelSend.TabIndex = 0
        Me.LabelSend.Text = "Send"
        '
        'ButtonSend
        '
        Me.ButtonSend.Enabled = False
        Me.ButtonSend.Location = New System.Drawing.Point(304, 100)
        Me.ButtonSend.Name = "ButtonSend"
        Me.ButtonSend.TabIndex = 1
        Me.ButtonSend.Text = "Send"
        '
        'ButtonSendHistoryClear
        '
        Me.ButtonSendHistoryClear.Location = New System.Drawing.Point(304, 73)
        Me.ButtonSendHistoryClear.Name = "ButtonSendHistoryClear"
        Me.ButtonSendHistoryClear.TabIndex = 2
        Me.ButtonSendHistoryClear.Text = "Clear"
        '
        'ButtonConfiguration
        '
        Me.ButtonConfiguration.Location = New System.Drawing.Point(304, 20)
        Me.ButtonConfiguration.Name = "ButtonConfiguration"
        Me.ButtonConfiguration.TabIndex = 3
        Me.ButtonConfiguration.Text = "Config."
        '
        'ButtonReceiveClear
        '
        Me.ButtonReceiveClear.Location = New System.Drawing.Point(304, 197)
        Me.ButtonReceiveClear.Name = "ButtonReceiveClear"
        Me.ButtonReceiveClear.TabIndex = 4
        Me.ButtonReceiveClear.Text = "Clear"
        '
        'LabelReceive
        '
        Me.LabelReceive.AutoSize = True
        Me.LabelReceive.Location = New System.Drawing.Point(4, 128)
        Me.LabelReceive.Name = "LabelReceive"
        Me.LabelReceive.Size = New System.Drawing.Size(45, 16)
        Me.LabelReceive.TabIndex = 8
        Me.LabelReceive.Text = "Receive"
        '
        'StatusBarKonfig
        '
        Me.StatusBarKonfig.Location = New System.Drawing.Point(0, 224)
        Me.StatusBarKonfig.Name = "StatusBarKonfig"
        Me.StatusBarKonfig.Size = New System.Drawing.Size(383, 22)
        Me.StatusBarKonfig.SizingGrip = False
        Me.StatusBarKonfig.TabIndex = 12
        Me.StatusBarKonfig.Text = "-"
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'ReceiveBox
        '
        Me.ReceiveBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ReceiveBox.Location = New System.Drawing.Point(4, 144)
        Me.ReceiveBox.Name = "ReceiveBox"
        Me.ReceiveBox.ReadOnly = True
        Me.ReceiveBox.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.ReceiveBox.Size = New System.Drawing.Size(296, 76)
        Me.ReceiveBox.TabIndex = 13
        Me.ReceiveBox.TabStop = False
        Me.ReceiveBox.Text = ""
        '
        'SendBoxHistory
        '
        Me.SendBoxHistory.BackColor = System.Drawing.SystemColors.ControlLight
        Me.SendBoxHistory.Location = New System.Drawing.Point(4, 20)
        Me.SendBoxHistory.Name = "SendBoxHistory"
        Me.SendBoxHistory.ReadOnly = True
        Me.SendBoxHistory.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.SendBoxHistory.Size = New System.Drawing.Size(296, 76)
        Me.SendBoxHistory.TabIndex = 14
        Me.SendBoxHistory.TabStop = False
        Me.SendBoxHistory.Text = ""
        '
        'SendBox
        '
        Me.SendBox.BackColor = System.Drawing.SystemColors.Window
        Me.SendBox.Enabled = False
        Me.SendBox.Location = New System.Drawing.Point(4, 100)
        Me.SendBox.MaxCharacters = 64
        Me.SendBox.Name = "SendBox"
        Me.SendBox.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.SendBox.Size = New System.Drawing.Size(296, 23)
        Me.SendBox.TabIndex = 5
        Me.SendBox.Text = ""
        Me.SendBox.WordWrap = False
        '
        'SendReceive
        '
        Me.Controls.Add(Me.SendBox)
        Me.Controls.Add(Me.SendBoxHistory)
        Me.Controls.Add(Me.ReceiveBox)
        Me.Controls.Add(Me.StatusBarKonfig)
        Me.Controls.Add(Me.LabelReceive)
        Me.Controls.Add(Me.ButtonReceiveClear)
        Me.Controls.Add(Me.ButtonConfiguration)
        Me.Controls.Add(Me.ButtonSendHistoryClear)
        Me.Controls.Add(Me.ButtonSend)
        Me.Controls.Add(Me.LabelSend)
        Me.Name = "SendReceive"
        Me.Size = New System.Drawing.Size(383, 246)
        Me.ResumeLayout(False)

    End Sub

End Class
