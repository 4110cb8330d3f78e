''' <summary>
''' IO level window of a DIO-32V2: four blocks of eight channels, block 3 (channels 31..24) on the
''' left, block 0 (7..0) on the right. IOLevelController fills it and reacts to its Set buttons;
''' the tile pushes its connection state through IVerbindung, and the controller passes it back.
''' </summary>
Public Class IOLevelView
    Inherits ToolBaseView
    Implements IIOLevelView

    Private ReadOnly myBlocks(IOLevelModel.BlockMax) As IIOLevelBlockView
    Private myVerbindungszustand As Parameter.VerbindungsZustaende

    Public Event SubFormClosing(ByVal sender As Object)
    Public Event ConnectionStatePassThrough(ByVal connectionState As Parameter.VerbindungsZustaende) Implements IIOLevelView.ConnectionStatePassThrough
    Public Event VerbindungGestoert As IVerbindung.VerbindungGestoertEventHandler Implements IVerbindung.VerbindungGestoert

    Public Sub New()
        MyBase.New()
        Dim Bloecke As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False, .Location = New Point(4, MenuStripTop.Bottom + 4)}
        For i As Integer = IOLevelModel.BlockMax To IOLevelModel.BlockMin Step -1
            Dim Block As New IOLevelBlockView
            ' Only the leftmost block shows the row captions.
            Block.DescriptionVisible = (i = IOLevelModel.BlockMax)
            ' Fixed at its preferred size: Mono stretches an auto-sized block in the row.
            Block.AutoSize = False
            Block.Size = Block.PreferredSize
            myBlocks(i) = Block
            Bloecke.Controls.Add(Block)
        Next
        Controls.Add(Bloecke)
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(Bloecke.PreferredSize.Width + 8, Bloecke.Top + Bloecke.PreferredSize.Height + 4 + StatusStripBottom.Height)
    End Sub

    Public ReadOnly Property Blocks() As IIOLevelBlockView() Implements IIOLevelView.Blocks
        Get
            Return myBlocks
        End Get
    End Property

    Public WriteOnly Property ViewTitle() As String Implements IIOLevelView.ViewTitle
        Set(ByVal value As String)
            Text = value
        End Set
    End Property

    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return myVerbindungszustand
        End Get
        Set(ByVal value As Parameter.VerbindungsZustaende)
            myVerbindungszustand = value
            RaiseEvent ConnectionStatePassThrough(value)
        End Set
    End Property

    Public Shadows Sub SetConnectionState(ByVal connectionState As Parameter.VerbindungsZustaende) Implements IIOLevelView.SetConnectionState
        MyBase.SetConnectionState(connectionState)
        For Each Block As IIOLevelBlockView In myBlocks
            Block.SetConnectionState(connectionState)
        Next
    End Sub

    Protected Overrides Sub ToolBaseView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        MyBase.ToolBaseView_FormClosing(sender, e)
        RaiseEvent SubFormClosing(Me)
    End Sub
End Class
