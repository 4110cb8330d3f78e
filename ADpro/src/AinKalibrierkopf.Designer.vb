Partial Class AinKalibrierkopf
    Inherits System.Windows.Forms.UserControl
    Friend WithEvents labGainOffset As System.Windows.Forms.Label
    Friend WithEvents labEingSpg As System.Windows.Forms.Label
    Friend WithEvents labSpgBereich As System.Windows.Forms.Label
    Friend WithEvents labDAC As System.Windows.Forms.Label
    Friend WithEvents labPgaGain As System.Windows.Forms.Label
    Friend WithEvents labLsb As System.Windows.Forms.Label
#Region " Windows Form-Designer generierter Code "

    'Die Componente überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        labGainOffset = New System.Windows.Forms.Label()
        labEingSpg = New System.Windows.Forms.Label()
        labSpgBereich = New System.Windows.Forms.Label()
        labDAC = New System.Windows.Forms.Label()
        labPgaGain = New System.Windows.Forms.Label()
        labLsb = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'labGainOffset
        '
        labGainOffset.Location = New System.Drawing.Point(216, 3)
        labGainOffset.Name = "labGainOffset"
        labGainOffset.Size = New System.Drawing.Size(99, 12)
        labGainOffset.TabIndex = 7
        labGainOffset.Text = "Offset / Gain"
        labGainOffset.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labEingSpg
        '
        labEingSpg.Location = New System.Drawing.Point(322, 3)
        labEingSpg.Name = "labEingSpg"
        labEingSpg.Size = New System.Drawing.Size(112, 12)
        labEingSpg.TabIndex = 6
        labEingSpg.Text = "Measured Input"
        labEingSpg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labSpgBereich
        '
        labSpgBereich.Location = New System.Drawing.Point(31, 3)
        labSpgBereich.Name = "labSpgBereich"
        labSpgBereich.Size = New System.Drawing.Size(60, 12)
        labSpgBereich.TabIndex = 5
        labSpgBereich.Text = "Range"
        labSpgBereich.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labDAC
        '
        labDAC.Location = New System.Drawing.Point(0, 3)
        labDAC.Name = "labDAC"
        labDAC.Size = New System.Drawing.Size(27, 12)
        labDAC.TabIndex = 4
        labDAC.Text = "No."
        labDAC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labPgaGain
        '
        labPgaGain.Location = New System.Drawing.Point(98, 3)
        labPgaGain.Name = "labPgaGain"
        labPgaGain.Size = New System.Drawing.Size(32, 12)
        labPgaGain.TabIndex = 8
        labPgaGain.Text = "PGA"
        labPgaGain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labLsb
        '
        labLsb.Location = New System.Drawing.Point(137, 3)
        labLsb.Name = "labLsb"
        labLsb.Size = New System.Drawing.Size(72, 12)
        labLsb.TabIndex = 13
        labLsb.Text = "U/I LSB"
        labLsb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AinKalibrierkopf
        '
        Me.Controls.Add(labLsb)
        Me.Controls.Add(labPgaGain)
        Me.Controls.Add(labGainOffset)
        Me.Controls.Add(labEingSpg)
        Me.Controls.Add(labSpgBereich)
        Me.Controls.Add(labDAC)
        Me.Name = "AinKalibrierkopf"
        Me.Size = New System.Drawing.Size(437, 22)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
