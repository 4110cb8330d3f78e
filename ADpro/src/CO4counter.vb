''' <summary>
''' A panel that shows a channel's counter value and turns the user's clear/latch choice and Clear
''' clicks into events. It does not act on them itself. The constructor stores the channel number in
''' the Clear button's Tag, so a handler that gets the button as sender can tell which channel it
''' belongs to.
''' </summary>
Public Class CO4counter

    Enum ClrLatchModes
        None = 0
        Clear = 1
        Latch = 2
    End Enum

#Region "variablen"
    Private myClrLatchModes As New List(Of BeschreibungIntWert)
#End Region

    Sub New(ByVal Kanalnummer As Integer)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ButtonClear.Tag = Kanalnummer
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

#Region "Events"
    Friend Event ClrLatchModeChanged(ByVal sender As Object, ByVal e As EventArgs)
    Friend Event ClearCounter(ByVal sender As Object, ByVal e As EventArgs)

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        myClrLatchModes.Add(New BeschreibungIntWert("-", ClrLatchModes.None))
        myClrLatchModes.Add(New BeschreibungIntWert("Clear", ClrLatchModes.Clear))
        myClrLatchModes.Add(New BeschreibungIntWert("Latch", ClrLatchModes.Latch))
        ' The handler is added only after binding, so the selection changes made while the list is
        ' bound raise no ClrLatchModeChanged.
        ComboBoxClrLatch.DataSource = myClrLatchModes
        ComboBoxClrLatch.ValueMember = "Wert"
        ComboBoxClrLatch.DisplayMember = "Beschreibung"
        AddHandler ComboBoxClrLatch.SelectedIndexChanged, AddressOf ComboBoxClrLatch_SelectedIndexChanged
        MyBase.OnLoad(e)
    End Sub

    Private Sub ComboBoxClrLatch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The combo box is passed on as sender, so listeners can read its SelectedValue as a
        ' ClrLatchModes value.
        RaiseEvent ClrLatchModeChanged(sender, e)
    End Sub

    Private Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
        RaiseEvent ClearCounter(sender, e)
    End Sub
#End Region

#Region "Eigeschaften"
    ''' <summary>
    ''' The property is write-only; the value is kept only as label text, for example 1234 shows as
    ''' "1234".
    ''' </summary>
    Friend WriteOnly Property Counter() As Integer
        Set(ByVal imValue As Integer)
            LabelCounter.Text = imValue.ToString
        End Set
    End Property
#End Region
End Class
