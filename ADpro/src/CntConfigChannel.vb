''' <summary>
''' A user control for one counter channel, numbered 1 to 4, that fills five combo boxes and two
''' check boxes with choices, each choice carrying a numeric code. On load it sets defaults, hooks
''' every control to SetConfiguration, and sends the whole configuration once. SetConfiguration adds
''' the selected codes and check box bits into one integer and raises CntConfigurationChanged with
''' that value and a parameter index derived from the channel number. The caption and the index both
''' read the channel number, which the constructor sets before load.
''' </summary>
Public Class CntConfigChannel
    ''' <summary>
    ''' Pairs a display text with its code; the combo boxes show Beschreibung and return Wert as
    ''' SelectedValue.
    ''' </summary>
    Private Class BeschreibungWert

        Public Sub New(ByVal Beschreibung As String, ByVal Wert As Integer)
            _beschreibung = Beschreibung
            _wert = Wert
        End Sub

        Public ReadOnly Property Beschreibung As String
            Get
                Return _beschreibung
            End Get
        End Property
        Private _beschreibung As String

        Public ReadOnly Property Wert As Integer
            Get
                Return _wert
            End Get
        End Property
        Private _wert As Integer
    End Class


    Public Event CntConfigurationChanged(ByVal Sender As Object, ByVal e As CntConfigEventArgs)

    ''' <summary>
    ''' Kanalnummer is assigned after InitializeComponent; a value outside 1 to 4 makes the private
    ''' setter throw, so construction fails rather than producing a control with a bad channel.
    ''' </summary>
    Public Sub New(ByVal Kanalnummer As Integer)

        ' Dieser Aufruf ist für den Designer erforderlich.
        Me.InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.Kanalnummer = Kanalnummer
    End Sub

    Friend Property Kanalnummer As Integer
        Get
            Return _kanalnummer
        End Get
        Private Set(ByVal Value As Integer)
            If Value >= 1 AndAlso Value <= 4 Then
                _kanalnummer = Value
            Else
                Throw New System.Exception("Intern (CntConfigChannel) - Ungueltige Kanalnummer.")
            End If
        End Set
    End Property
    Private _kanalnummer As Integer

    Private Sub CntConfigChannel_Load(ByVal Sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        GroupBoxConfigChannel.Text = String.Format("Channel #{0:D}", Me.Kanalnummer)

        Dim Einträge As List(Of BeschreibungWert) = New List(Of BeschreibungWert)

        'Auswahlmöglichkeiten CounterMode
        Einträge.Clear()
        Einträge.Capacity = 2
        Einträge.Add(New BeschreibungWert("CLK/DIR", 0))
        Einträge.Add(New BeschreibungWert("AB", 1))
        ' Each box keeps a reference to its own list; the variable is pointed at a new list before
        ' the next block, because clearing and refilling this one would change the list behind
        ' this box.
        Me.ComboBoxCounterMode.DataSource = Einträge
        ' ValueMember and DisplayMember must match the property names of BeschreibungWert exactly,
        ' or the binding cannot find them.
        Me.ComboBoxCounterMode.ValueMember = "Wert"
        Me.ComboBoxCounterMode.DisplayMember = "Beschreibung"
        Me.ComboBoxCounterMode.SelectedIndex = 0

        'Auswahlmöglichkeiten ClearMode
        Einträge = New List(Of BeschreibungWert)
        Einträge.Clear()
        Einträge.Capacity = 2
        Einträge.Add(New BeschreibungWert("Common", 0))
        Einträge.Add(New BeschreibungWert("A & B & CLR", 2))
        Me.ComboBoxClearMode.DataSource = Einträge
        Me.ComboBoxClearMode.ValueMember = "Wert"
        Me.ComboBoxClearMode.DisplayMember = "Beschreibung"
        Me.ComboBoxClearMode.SelectedIndex = 0

        'InvertInputLevel
        Me.CheckBoxAClockInputInvert.Checked = False
        Me.CheckBoxBDirInputInvert.Checked = False

        'Auswahlmöglichkeiten SetInput
        Einträge = New List(Of BeschreibungWert)
        Einträge.Clear()
        Einträge.Capacity = 3
        Einträge.Add(New BeschreibungWert("Disabled", 0))
        Einträge.Add(New BeschreibungWert("Clear", 32))
        Einträge.Add(New BeschreibungWert("Latch", 48))
        Me.ComboBoxClrLatchInput.DataSource = Einträge
        Me.ComboBoxClrLatchInput.ValueMember = "Wert"
        Me.ComboBoxClrLatchInput.DisplayMember = "Beschreibung"
        Me.ComboBoxClrLatchInput.SelectedIndex = 0

        'Auswahlmöglichkeiten PwmInput
        Einträge = New List(Of BeschreibungWert)
        Einträge.Clear()
        Einträge.Capacity = 3
        Einträge.Add(New BeschreibungWert("A/CLK", 0))
        Einträge.Add(New BeschreibungWert("B/DIR", 128))
        Einträge.Add(New BeschreibungWert("CLR/LATCH", 256))
        Me.ComboBoxPwmInput.DataSource = Einträge
        Me.ComboBoxPwmInput.ValueMember = "Wert"
        Me.ComboBoxPwmInput.DisplayMember = "Beschreibung"
        Me.ComboBoxPwmInput.SelectedIndex = 0

        'Auswahlmöglichkeiten PwmReferenceEdge
        Einträge = New List(Of BeschreibungWert)
        Einträge.Clear()
        Einträge.Capacity = 2
        Einträge.Add(New BeschreibungWert("Positive", 0))
        Einträge.Add(New BeschreibungWert("Negative", 64))
        Me.ComboBoxPwmReferenceEdge.DataSource = Einträge
        Me.ComboBoxPwmReferenceEdge.ValueMember = "Wert"
        Me.ComboBoxPwmReferenceEdge.DisplayMember = "Beschreibung"
        Me.ComboBoxPwmReferenceEdge.SelectedIndex = 0

        ' Handlers are attached only after every control holds its default, so filling the boxes
        ' raises no configuration event; the explicit call below then sends the full configuration
        ' once.
        AddHandler ComboBoxCounterMode.SelectedIndexChanged, AddressOf SetConfiguration
        AddHandler ComboBoxClearMode.SelectedIndexChanged, AddressOf SetConfiguration
        AddHandler CheckBoxAClockInputInvert.CheckedChanged, AddressOf SetConfiguration
        AddHandler CheckBoxBDirInputInvert.CheckedChanged, AddressOf SetConfiguration
        AddHandler ComboBoxClrLatchInput.SelectedIndexChanged, AddressOf SetConfiguration
        AddHandler ComboBoxPwmReferenceEdge.SelectedIndexChanged, AddressOf SetConfiguration
        AddHandler ComboBoxPwmInput.SelectedIndexChanged, AddressOf SetConfiguration

        'Initial komplette Konfiguration versenden:
        SetConfiguration()
    End Sub

    'ruft die lokale Überladung auf, so kann derselbe Aufruf als Initialisierungs- und Wahleinstellungsaufruf dienen.
    Friend Sub SetConfiguration()
        SetConfiguration(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Sender and e are not read, so the same body serves as event handler and as the direct call
    ''' from SetConfiguration().
    ''' </summary>
    Private Sub SetConfiguration(ByVal Sender As Object, ByVal e As EventArgs)
        ' Channels 1 to 4 map to consecutive parameter indices starting at ZaehlerKonfiguration,
        ' so channel 3 yields that base plus 2.
        Dim Index As Integer = Parameter.PRO2_CNT.ZaehlerKonfiguration + (Me.Kanalnummer - 1)
        Dim Kanalkonfiguration As Integer

        ' Each group of codes uses its own bits (counter mode bit 0, clear mode bit 1, inverts
        ' bits 2 and 3, clear/latch bits 4-5, reference edge bit 6, PWM input bits 7-8), so adding
        ' them gives the same result as combining them bitwise.
        Kanalkonfiguration = CInt(ComboBoxCounterMode.SelectedValue)

        Kanalkonfiguration += CInt(Me.ComboBoxClearMode.SelectedValue)

        If Me.CheckBoxAClockInputInvert.Checked Then Kanalkonfiguration += 4
        If Me.CheckBoxBDirInputInvert.Checked Then Kanalkonfiguration += 8

        Kanalkonfiguration += CInt(Me.ComboBoxClrLatchInput.SelectedValue)
        Kanalkonfiguration += CInt(Me.ComboBoxPwmInput.SelectedValue)
        Kanalkonfiguration += CInt(Me.ComboBoxPwmReferenceEdge.SelectedValue)

        ' Bit 9 is set in every result. Example: CLK/DIR, Common, A inverted, Latch, B/DIR,
        ' Negative gives 0+0+4+48+128+64+512 = 756.
        Kanalkonfiguration += &H200
        RaiseEvent CntConfigurationChanged(Me, New CntConfigEventArgs(Index, Kanalkonfiguration))
    End Sub
End Class
