Partial Class Cnt1632
    Inherits ADpro.BasisFenster2

    Private components As System.ComponentModel.IContainer

    Friend WithEvents tacKanaele As System.Windows.Forms.TabControl
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.tacKanaele = New System.Windows.Forms.TabControl
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PanelTop.SuspendLayout()
        Me.PanelMiddle.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelBottom
        '
        Me.PanelBottom.Location = New System.Drawing.Point(0, 201)
        Me.PanelBottom.Size = New System.Drawing.Size(346, 50)
        '
        'PanelMiddle
        '
        Me.PanelMiddle.Controls.Add(Me.tacKanaele)
        Me.PanelMiddle.Size = New System.Drawing.Size(346, 145)
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 251)
        '
        'tacKanaele
        '
        Me.tacKanaele.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tacKanaele.Location = New System.Drawing.Point(4, 4)
        Me.tacKanaele.Name = "tacKanaele"
        Me.tacKanaele.SelectedIndex = 0
        Me.tacKanaele.Size = New System.Drawing.Size(338, 137)
        Me.tacKanaele.TabIndex = 1
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'Cnt1632
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(346, 274)
        Me.Name = "Cnt1632"
        Me.Text = "Leer (Slot: 2, Address: 1)"
        Me.PanelTop.ResumeLayout(False)
        Me.PanelMiddle.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
