''' <summary>
''' One wizard step. It holds its state number, header and description texts, the text, enabled flag
''' and target state of each button, optional post-trigger delegates, an entered value with bounds,
''' and a channel with its own flags. The InitSteps methods create one object per state and place
''' them in a BindingSource. The module classes' calculation methods later read Value and Channel
''' back from that list. A shared counter gives each instance created in the process a distinct,
''' increasing Id.
''' </summary>
Friend NotInheritable Class AoutC2Step

    ''' <summary>
    ''' Counts every instance constructed through the full constructor, which the short overload
    ''' also reaches. It is never reset, so Ids keep rising each time a step table is rebuilt.
    ''' </summary>
    Private Shared __Id As Integer

    ''' <summary>
    ''' Signature for step hooks. A hook receives the whole step list so it can read other steps,
    ''' plus the module data and the connection state by reference, and returns True on success. The
    ''' calculation methods in the module classes match this signature.
    ''' </summary>
    Public Delegate Function PostTrigger(ByVal bs As System.Windows.Forms.BindingSource, _
                                           ByVal modul As IBasismodulDaten, ByRef verbindungszustand As Parameter.VerbindungsZustaende) As Boolean

    ''' <summary>
    ''' The step tables assign only PostTriggerRight and always pass Nothing for PostTriggerLeft.
    ''' </summary>
    Public PostTriggerRight As PostTrigger
    Public PostTriggerLeft As PostTrigger

    ''' <summary>
    ''' Full constructor with explicit value bounds. The left button takes its enabled flag before
    ''' its text, while the right button takes its text before its enabled flag. The bounds are
    ''' passed maximum first, then minimum. Every new step starts with Value 0 and Channel 1.
    ''' </summary>
    Public Sub New(ByVal AoutC2StateMe As Integer, _
                   ByVal header As String, _
                   ByVal description As String, _
                   ByVal valueEnabled As Boolean, _
                   ByVal valueVisible As Boolean, _
                   ByVal buttonLeftEnabled As Boolean, _
                   ByVal buttonLeftText As String, _
                   ByVal buttonLefttStep As Integer, _
                   ByVal buttonRightText As String, _
                   ByVal buttonRightEnabled As Boolean, _
                   ByVal buttonRightStep As Integer, _
                   ByVal postTriggerLeft As PostTrigger, _
                   ByVal postTriggerRight As PostTrigger, _
                   ByVal valueMax As Double, _
                   ByVal valueMin As Double, _
                   ByVal channelEnabled As Boolean, _
                   ByVal channelVisible As Boolean)
        ' The counter is incremented before it is assigned, so the first step ever created gets Id
        ' 1.
        __Id += 1

        Me.Id = __Id
        Me.AoutC2StateMe = AoutC2StateMe
        Me.Header = header
        Me.Description = description
        Me.ButtonRightText = buttonRightText
        Me.ButtonRightEnabled = buttonRightEnabled
        Me.ButtonRightStep = buttonRightStep
        Me.ButtonLeftEnabled = buttonLeftEnabled
        Me.ButtonLeftText = buttonLeftText
        Me.ButtonLeftStep = buttonLefttStep
        Me.ValueEnabled = valueEnabled
        Me.ValueVisible = valueVisible
        Me.PostTriggerRight = postTriggerRight
        Me.PostTriggerLeft = postTriggerLeft
        Me.ValueMax = valueMax
        Me.ValueMin = valueMin
        Me.ChannelEnabled = channelEnabled
        Me.ChannelVisible = channelVisible
        Me.Value = 0
        Me.Channel = 1
    End Sub

    ''' <summary>
    ''' Overload without bounds. It forwards Double.MaxValue and Double.MinValue, so the value is
    ''' left effectively unbounded.
    ''' </summary>
    Public Sub New(ByVal AoutC2StateMe As Integer, _
                   ByVal header As String, _
                   ByVal description As String, _
                   ByVal valueEnabled As Boolean, _
                   ByVal valueVisible As Boolean, _
                   ByVal buttonLeftEnabled As Boolean, _
                   ByVal buttonLeftText As String, _
                   ByVal buttonLefttStep As Integer, _
                   ByVal buttonRightText As String, _
                   ByVal buttonRightEnabled As Boolean, _
                   ByVal buttonRightStep As Integer, _
                   ByVal postTriggerLeft As PostTrigger, _
                   ByVal postTriggerRight As PostTrigger, _
                   ByVal channelEnabled As Boolean, _
                   ByVal channelVisible As Boolean)
        Me.New(AoutC2StateMe, header, description, valueEnabled, valueVisible, buttonLeftEnabled, buttonLeftText, buttonLefttStep, _
               buttonRightText, buttonRightEnabled, buttonRightStep, postTriggerLeft, postTriggerRight, Double.MaxValue, Double.MinValue, _
               channelEnabled, channelVisible)
    End Sub

    ''' <summary>
    ''' Taken from the shared counter, so it is unrelated to AoutC2StateMe and to the step's list
    ''' index.
    ''' </summary>
    Private _Id As Integer
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set(ByVal value As Integer)
            Me._Id = value
        End Set
    End Property

    ''' <summary>
    ''' The State number this step represents. In the step tables it also equals the step's list
    ''' index.
    ''' </summary>
    Private _AoutC2StateMe As Integer
    Public Property AoutC2StateMe() As Integer
        Get
            Return Me._AoutC2StateMe
        End Get
        Set(ByVal value As Integer)
            Me._AoutC2StateMe = value
        End Set
    End Property

    Private _Header As String
    Public Property Header() As String
        Get
            Return Me._Header
        End Get
        Set(ByVal value As String)
            Me._Header = value
        End Set
    End Property

    Private _Description As String
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(ByVal value As String)
            Me._Description = value
        End Set
    End Property

    Private _ButtonRightText As String
    Public Property ButtonRightText() As String
        Get
            Return Me._ButtonRightText
        End Get
        Set(ByVal value As String)
            Me._ButtonRightText = value
        End Set
    End Property

    Private _ButtonRightEnabled As Boolean
    Public Property ButtonRightEnabled() As Boolean
        Get
            Return Me._ButtonRightEnabled
        End Get
        Set(ByVal value As Boolean)
            Me._ButtonRightEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' Target State number for the right button, stored as a plain Integer.
    ''' </summary>
    Private _ButtonRightStep As Integer
    Public Property ButtonRightStep() As Integer
        Get
            Return Me._ButtonRightStep
        End Get
        Set(ByVal value As Integer)
            Me._ButtonRightStep = value
        End Set
    End Property

    Private _ButtonLeftEnabled As Boolean
    Public Property ButtonLeftEnabled() As Boolean
        Get
            Return Me._ButtonLeftEnabled
        End Get
        Set(ByVal value As Boolean)
            Me._ButtonLeftEnabled = value
        End Set
    End Property

    Private _ButtonLeftText As String
    Public Property ButtonLeftText() As String
        Get
            Return Me._ButtonLeftText
        End Get
        Set(ByVal value As String)
            Me._ButtonLeftText = value
        End Set
    End Property

    ''' <summary>
    ''' Target State number for the left button, for example S0 on the Finish steps.
    ''' </summary>
    Private _ButtonLeftStep As Integer
    Public Property ButtonLeftStep() As Integer
        Get
            Return Me._ButtonLeftStep
        End Get
        Set(ByVal value As Integer)
            Me._ButtonLeftStep = value
        End Set
    End Property

    ''' <summary>
    ''' The voltage entered by the user. It starts at 0, and the calculation methods read it through
    ''' the list index.
    ''' </summary>
    Private _Value As Double
    Public Property Value() As Double
        Get
            Return Me._Value
        End Get
        Set(ByVal value As Double)
            Me._Value = value
        End Set
    End Property

    Private _ValueEnabled As Boolean
    Public Property ValueEnabled() As Boolean
        Get
            Return Me._ValueEnabled
        End Get
        Set(ByVal value As Boolean)
            Me._ValueEnabled = value
        End Set
    End Property

    Private _ValueVisible As Boolean
    Public Property ValueVisible() As Boolean
        Get
            Return Me._ValueVisible
        End Get
        Set(ByVal value As Boolean)
            Me._ValueVisible = value
        End Set
    End Property

    ''' <summary>
    ''' Both constructors overwrite this initializer and the one for _ValueMin.
    ''' </summary>
    Private _ValueMax As Double = Double.MaxValue
    Public Property ValueMax() As Double
        Get
            Return Me._ValueMax
        End Get
        Set(ByVal value As Double)
            Me._ValueMax = value
        End Set
    End Property

    Private _ValueMin As Double = Double.MinValue
    Public Property ValueMin() As Double
        Get
            Return Me._ValueMin
        End Get
        Set(ByVal value As Double)
            Me._ValueMin = value
        End Set
    End Property

    ''' <summary>
    ''' The selected output channel. It starts at 1 and is read from the channel step by
    ''' GetChannelAndSendToAdwin.
    ''' </summary>
    Private _Channel As Integer
    Public Property Channel() As Integer
        Get
            Return Me._Channel
        End Get
        Set(ByVal value As Integer)
            Me._Channel = value
        End Set
    End Property

    Private _ChannelEnabled As Boolean
    Public Property ChannelEnabled() As Boolean
        Get
            Return Me._ChannelEnabled
        End Get
        Set(ByVal value As Boolean)
            Me._ChannelEnabled = value
        End Set
    End Property

    Private _ChannelVisible As Boolean
    Public Property ChannelVisible() As Boolean
        Get
            Return Me._ChannelVisible
        End Get
        Set(ByVal value As Boolean)
            Me._ChannelVisible = value
        End Set
    End Property
End Class
