''' <summary>
''' A user control for one channel that stacks a counter panel and a PWM panel at the same spot in
''' its group box, and brings one of them to the front to match the mode chosen in the combo box.
''' The mode combo box and the counter panel's clear/latch combo box and Clear button all call
''' SetConfiguration, which raises ConfigurationChanged with the original sender. OnLoad must run
''' before SetValues, because both panels are only created there.
''' </summary>
Public Class CO4channel
    Enum CO4modes
        AandB = 0
        CLKandDIR = 1
        PWM = 2
    End Enum

#Region "variablen"
    Private mySteckplatz As Integer
    Private myKanalnummer As Integer
    Friend myCO4pwm As CO4pwm
    Friend myCO4counter As CO4counter
    Private myLocation As Point
    Private _modes As New List(Of BeschreibungIntWert)
#End Region

    Sub New(ByVal Steckplatz As Integer, ByVal Kanalnummer As Integer)
        MyBase.New()
        InitializeComponent()
        mySteckplatz = Steckplatz
        myKanalnummer = Kanalnummer
    End Sub

#Region "Events"
    Event ConfigurationChanged(ByVal Sender As Object, ByVal e As EventArgs)

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        GroupBoxChannel.Text = String.Format(" Channel #{0}", myKanalnummer)
        ' Both panels get this same point: X from the mode label, 28 pixels below the mode combo
        ' box. So they overlap, and only the one in front is visible.
        myLocation = New Point(LabelMode.Location.X, ComboBoxMode.Location.Y + 28)
        myCO4pwm = New CO4pwm()
        myCO4pwm.Parent = GroupBoxChannel
        myCO4pwm.Location = myLocation

        myCO4counter = New CO4counter(myKanalnummer)
        myCO4counter.Parent = GroupBoxChannel
        myCO4counter.Location = myLocation

        _modes.Add(New BeschreibungIntWert("A and B ", CO4modes.AandB))
        _modes.Add(New BeschreibungIntWert("CLK and DIR", CO4modes.CLKandDIR))
        _modes.Add(New BeschreibungIntWert("PWM Analysis", CO4modes.PWM))
        ' Setting DataSource after this line may already call SetConfiguration. The explicit call
        ' in OnLoad makes sure the first panel and event are set either way.
        AddHandler ComboBoxMode.SelectedIndexChanged, AddressOf SetConfiguration
        ComboBoxMode.DisplayMember = "Beschreibung"
        ComboBoxMode.ValueMember = "Wert"
        ComboBoxMode.DataSource = _modes

        ' The counter's sender is passed on unchanged. For ClearCounter that is the Clear button,
        ' whose Tag holds this channel's number.
        AddHandler myCO4counter.ClrLatchModeChanged, AddressOf Me.SetConfiguration
        AddHandler myCO4counter.ClearCounter, AddressOf Me.SetConfiguration

        SetConfiguration(Me, New EventArgs)
        MyBase.OnLoad(e)
    End Sub

    Friend Sub SetConfiguration(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Both A and B and CLK and DIR show the counter panel; only PWM shows the PWM panel.
        Select Case CType(ComboBoxMode.SelectedValue, CO4modes)
            Case CO4modes.AandB, CO4modes.CLKandDIR
                myCO4counter.BringToFront()
            Case CO4modes.PWM
                myCO4pwm.BringToFront()
        End Select
        RaiseEvent ConfigurationChanged(sender, e)
    End Sub

#End Region

#Region "Methoden"
    ''' <summary>
    ''' Every value goes to both panels, even the hidden one, so the display is current whenever the
    ''' mode changes.
    ''' </summary>
    Friend Sub SetValues(ByVal Counter As Integer, ByVal Frequency As Double, ByVal DutyCycle As Double)
        myCO4counter.Counter = Counter
        myCO4pwm.Frequency = Frequency
        myCO4pwm.DutyCycle = DutyCycle
    End Sub
#End Region

#Region "Eigeschaften"
    Friend ReadOnly Property Kanalnummer() As Integer
        Get
            Return myKanalnummer
        End Get
    End Property
#End Region

End Class
