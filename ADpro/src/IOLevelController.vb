''' <summary>
''' Connects an IIOLevelView to an IOLevelModel built from the base module data. The constructor
''' reads the IO levels, fills in the view's title, slot, address and blocks, and wires each block's
''' Set event. A connection failure in the first read is stored and raised only in Show, because
''' nobody can subscribe to the event during construction. A Set click writes the chosen level,
''' pauses, then reads all values back. Connection states passed through by the view are handed on
''' to the view's SetConnectionState.
''' </summary>
Public Class IOLevelController
    Implements IVerbindung

    Private WithEvents view As IIOLevelView
    Private model As IOLevelModel
    ''' <summary>
    ''' Set when the first read fails; Show raises VerbindungGestoert once and then clears it.
    ''' </summary>
    Private verbindungGestoertBeimStart As Boolean

    Friend Event VerbindungGestoert As IVerbindung.VerbindungGestoertEventHandler Implements IVerbindung.VerbindungGestoert

    Friend Sub New(ByVal view As IIOLevelView, ByVal basismodul As IBasismodulDaten)
        If IsNothing(view) = True Then
            Throw New ArgumentNullException("view")
        End If
        If IsNothing(basismodul) = True Then
            Throw New ArgumentNullException("basismodul")
        End If

        Me.model = New IOLevelModel(basismodul)
        Try
            Me.model.GetIOLevels()
        Catch ex As ADwin.Driver.ADwinSystemException
            Me.verbindungGestoertBeimStart = True
        End Try

        Me.view = view
        Me.InitView()
    End Sub

    Friend Sub Show()
        If Me.verbindungGestoertBeimStart Then
            Me.verbindungGestoertBeimStart = False
            RaiseEvent VerbindungGestoert(Me, Nothing)
        End If
        Me.view.Display()
    End Sub

#Region "Eigenschaften"

    Friend Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            ' The state is not stored. Reading always yields OK, and setting only forwards the
            ' value to the view.
            Return Parameter.VerbindungsZustaende.OK
        End Get
        Set(ByVal value As Parameter.VerbindungsZustaende)
            Me.view.SetConnectionState(value)
        End Set
    End Property

#End Region

    Private Sub SetValueChangedHandler(ByVal block As IIOLevelBlockView)
        ' A block's number is its position in view.Blocks. A block not in the array gives -1 and
        ' is ignored.
        Dim blocknr As Integer = System.Array.IndexOf(Of ADpro.IIOLevelBlockView)(Me.view.Blocks, block)

        If blocknr <> -1 Then
            Try
                Me.model.SetIOLevel(blocknr, block.SetValue)
                ' The read-back waits half a second, blocking the thread that handled the click.
                System.Threading.Thread.Sleep(500)
                Me.GetIoLevels()
            Catch ex As ADwin.Driver.ADwinSystemException
                ' This covers failure of the write. GetIoLevels catches and reports its own read
                ' errors.
                RaiseEvent VerbindungGestoert(Me, Nothing)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Fills the view's controls with data from the model.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitView()
        ' Line feeds are removed so the module name fits on one title line.
        Me.view.Title = Me.model.Modul.Modulbezeichner.Replace(vbLf, "") & " - Set IO Levels"
        ' The slot is shown 1-based, so a stored slot 0 appears as 1.
        Me.view.Slot = Me.model.Modul.Modulsteckplatz + 1
        Me.view.Address = Me.model.Modul.Moduladresse

        'Init view and connect events
        For i As Integer = 0 To Me.view.Blocks.Length - 1
            ' Each block covers 8 channels, labelled high to low: block 0 shows "7..0", block 1
            ' shows "15..8".
            Me.view.Blocks(i).Channel = String.Format("{0}..{1}", (i + 1) * 8 - 1, i * 8)
            Me.view.Blocks(i).FillValueList(Me.model.IOLevelsCollection)
            AddHandler Me.view.Blocks(i).SetValueChanged, AddressOf Me.SetValueChangedHandler
        Next

        'Query values
        Me.GetIoLevels()
    End Sub

    Private Sub GetIoLevels()
        'Query output values
        Try
            Dim array As String() = Me.model.GetIOLevelsAsString()
            For i As Integer = 0 To Me.view.Blocks.Length - 1
                ' The model's array needs at least one entry per block. An index past its end
                ' throws an exception that the ADwin catch does not handle.
                Me.view.Blocks(i).SetActualValue(array(i))
            Next
        Catch ex As ADwin.Driver.ADwinSystemException
            RaiseEvent VerbindungGestoert(Me, Nothing)
        End Try
    End Sub

    Private Sub ConnectionStatePassThroughHandler(ByVal connectionState As Parameter.VerbindungsZustaende) Handles view.ConnectionStatePassThrough
        Me.Verbindungszustand = connectionState
    End Sub
End Class
