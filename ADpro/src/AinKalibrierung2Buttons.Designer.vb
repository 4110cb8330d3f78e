<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AinKalibrierung2Buttons
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ButtonLeft As System.Windows.Forms.Button
    Friend WithEvents ButtonRight As System.Windows.Forms.Button

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonLeft = New System.Windows.Forms.Button
        Me.ButtonRight = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ButtonLeft
        '
        Me.ButtonLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLeft.Location = New System.Drawing.Point(140, 4)
        Me.ButtonLeft.Name = "ButtonLeft"
        Me.ButtonLeft.Size = New System.Drawing.Size(75, 23)
        Me.ButtonLeft.TabIndex = 0
        Me.ButtonLeft.Text = "Left"
        '
        'ButtonRight
        '
        Me.ButtonRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRight.CausesValidation = False
        Me.ButtonRight.Location = New System.Drawing.Point(220, 4)
        Me.ButtonRight.Name = "ButtonRight"
        Me.ButtonRight.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRight.TabIndex = 1
        Me.ButtonRight.Text = "Right"
        '
        'AinKalibrierung2Buttons
        '
        Me.Controls.Add(Me.ButtonRight)
        Me.Controls.Add(Me.ButtonLeft)
        Me.Name = "AinKalibrierung2Buttons"
        Me.Size = New System.Drawing.Size(300, 32)
        Me.ResumeLayout(False)

    End Sub

End Class
