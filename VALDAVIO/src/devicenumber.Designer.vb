Partial Class DeviceNumber
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Von Windows Form-Designer benötigt
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cobDevices As System.Windows.Forms.ComboBox
    Friend WithEvents imlDevices As System.Windows.Forms.ImageList

#Region " Vom Komponenten-Designer generierter Code "

    'Erforderliche Methode für die Designer-Unterstützung. 
    'Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DeviceNumber))
        Me.cobDevices = New System.Windows.Forms.ComboBox()
        Me.imlDevices = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'cobDevices
        '
        Me.cobDevices.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cobDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cobDevices.IntegralHeight = False
        Me.cobDevices.ItemHeight = 18
        Me.cobDevices.Location = New System.Drawing.Point(0, 0)
        Me.cobDevices.Name = "cobDevices"
        Me.cobDevices.Size = New System.Drawing.Size(100, 24)
        Me.cobDevices.TabIndex = 0
        '
        'imlDevices
        '
        Me.imlDevices.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imlDevices.ImageSize = New System.Drawing.Size(30, 16)
        Me.imlDevices.ImageStream = CType(resources.GetObject("imlDevices.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlDevices.TransparentColor = System.Drawing.Color.White
        '
        'DeviceNumber
        '
        Me.AllowDrop = True
        Me.Controls.Add(Me.cobDevices)
        Me.Name = "DeviceNumber"
        Me.Size = New System.Drawing.Size(100, 24)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
