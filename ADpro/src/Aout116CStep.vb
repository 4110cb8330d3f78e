''' <summary>
''' Holds the settings of one step in a sequence of steps: a header and description, the text,
''' enabled flag and target state of a left and a right button, an optional PostTrigger delegate per
''' button, and whether a numeric value is enabled and visible, with its allowed range. Each
''' instance records its own state from the nested States enum, and each button names the state to
''' go to next, so a set of instances links into a graph of steps. A shared counter numbers
''' instances in the order they are built. All members are plain stored data; the class itself runs
''' no logic beyond numbering.
''' </summary>
Friend NotInheritable Class Aout116CStep
    ''' <summary>
    ''' Shared by every instance and only raised in the full constructor, so the first step built
    ''' gets Id 1, the second Id 2, and so on for the life of the process.
    ''' </summary>
    Private Shared __Id As Integer
    ''' <summary>
    ''' Stored exactly as passed to the constructor, so it can be Nothing when a step has no action
    ''' for that button.
    ''' </summary>
    Public PostTriggerRight As PostTrigger
    Public PostTriggerLeft As PostTrigger

    ''' <summary>
    ''' The parameters list the left trigger before the right and the maximum before the minimum.
    ''' Value is not set here, so it starts at 0.0.
    ''' </summary>
    Public Sub New(ByVal aout116CStateMe As States, _
    ByVal header As String, _
    ByVal description As String, _
    ByVal valueEnabled As Boolean, _
    ByVal valueVisible As Boolean, _
    ByVal buttonLeftEnabled As Boolean, _
    ByVal buttonLeftText As String, _
    ByVal buttonLefttStep As States, _
    ByVal buttonRightText As String, _
    ByVal buttonRightEnabled As Boolean, _
    ByVal buttonRightStep As States, _
    ByVal postTriggerLeft As PostTrigger, _
    ByVal postTriggerRight As PostTrigger, _
    ByVal valueMax As Double, _
    ByVal valueMin As Double)
        ' The counter is raised before it is copied, so no step gets Id 0 from this path. Because
        ' Id has a public setter, callers can still overwrite the number later.
        __Id += 1
        Me.Id = __Id

        Me.Aout116CStateMe = aout116CStateMe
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
    End Sub

    ''' <summary>
    ''' Chains to the full constructor with Double.MaxValue and Double.MinValue, so the step's value
    ''' range is effectively unbounded. The chain also raises the shared counter exactly once.
    ''' </summary>
    Public Sub New(ByVal aout116CStateMe As States, _
    ByVal header As String, _
    ByVal description As String, _
    ByVal valueEnabled As Boolean, _
    ByVal valueVisible As Boolean, _
    ByVal buttonLeftEnabled As Boolean, _
    ByVal buttonLeftText As String, _
    ByVal buttonLefttStep As States, _
    ByVal buttonRightText As String, _
    ByVal buttonRightEnabled As Boolean, _
    ByVal buttonRightStep As States, _
    ByVal postTriggerLeft As PostTrigger, _
    ByVal postTriggerRight As PostTrigger)
        Me.New(aout116CStateMe, _
               header, _
               description, _
               valueEnabled, _
               valueVisible, _
               buttonLeftEnabled, _
               buttonLeftText, _
               buttonLefttStep, _
               buttonRightText, _
               buttonRightEnabled, _
               buttonRightStep, _
               postTriggerLeft, _
               postTriggerRight, _
               Double.MaxValue, _
               Double.MinValue)
    End Sub

    Public Property Id() As Integer
        Get
            Return _Id
        End Get
        Set(ByVal value As Integer)
            _Id = value
        End Set
    End Property
    Private _Id As Integer

    Public Property Aout116CStateMe() As States
        Get
            Return _Aout116CStateMe
        End Get
        Set(ByVal value As States)
            _Aout116CStateMe = value
        End Set
    End Property
    Private _Aout116CStateMe As States

    Public Property Header() As String
        Get
            Return _Header
        End Get
        Set(ByVal value As String)
            _Header = value
        End Set
    End Property
    Private _Header As String

    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property
    Private _Description As String

    Public Property ButtonRightText() As String
        Get
            Return _ButtonRightText
        End Get
        Set(ByVal value As String)
            _ButtonRightText = value
        End Set
    End Property
    Private _ButtonRightText As String

    Public Property ButtonRightEnabled() As Boolean
        Get
            Return _ButtonRightEnabled
        End Get
        Set(ByVal value As Boolean)
            _ButtonRightEnabled = value
        End Set
    End Property
    Private _ButtonRightEnabled As Boolean

    Public Property ButtonRightStep() As States
        Get
            Return _ButtonRightStep
        End Get
        Set(ByVal value As States)
            _ButtonRightStep = value
        End Set
    End Property
    Private _ButtonRightStep As States

    Public Property ButtonLeftEnabled() As Boolean
        Get
            Return _ButtonLeftEnabled
        End Get
        Set(ByVal value As Boolean)
            _ButtonLeftEnabled = value
        End Set
    End Property
    Private _ButtonLeftEnabled As Boolean

    Public Property ButtonLeftText() As String
        Get
            Return _ButtonLeftText
        End Get
        Set(ByVal value As String)
            _ButtonLeftText = value
        End Set
    End Property
    Private _ButtonLeftText As String

    Public Property ButtonLeftStep() As States
        Get
            Return _ButtonLeftStep
        End Get
        Set(ByVal value As States)
            _ButtonLeftStep = value
        End Set
    End Property
    Private _ButtonLeftStep As States

    ''' <summary>
    ''' The setter stores any value it is given. ValueMin and ValueMax are kept beside it but are
    ''' not checked here.
    ''' </summary>
    Public Property Value() As Double
        Get
            Return _Value
        End Get
        Set(ByVal value As Double)
            _Value = value
        End Set
    End Property
    Private _Value As Double

    Public Property ValueEnabled() As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal value As Boolean)
            _ValueEnabled = value
        End Set
    End Property
    Private _ValueEnabled As Boolean

    Public Property ValueVisible() As Boolean
        Get
            Return _ValueVisible
        End Get
        Set(ByVal value As Boolean)
            _ValueVisible = value
        End Set
    End Property
    Private _ValueVisible As Boolean

    Public Property ValueMax() As Double
        Get
            Return _ValueMax
        End Get
        Set(ByVal value As Double)
            _ValueMax = value
        End Set
    End Property
    ''' <summary>
    ''' This initializer runs before the constructor body, which always assigns ValueMax afterwards.
    ''' The default matches what the shorter constructor passes anyway.
    ''' </summary>
    Private _ValueMax As Double = Double.MaxValue

    Public Property ValueMin() As Double
        Get
            Return _ValueMin
        End Get
        Set(ByVal value As Double)
            _ValueMin = value
        End Set
    End Property
    Private _ValueMin As Double = Double.MinValue

    ''' <summary>
    ''' Members take implicit values in declaration order, from S0_U_Start = 0 up to S17_U_Exit =
    ''' 17. A States variable that was never assigned therefore reads as S0_U_Start.
    ''' </summary>
    Public Enum States
        S0_U_Start

        S1_A_Offset_und_Gain_init_VPL_40959_ausgeben
        S2_U_VPL_messen

        S3_A_VPH_57341_ausgeben
        S4_U_VPH_messen

        S5_A_VNL_24573_ausgeben
        S6_U_VNL_messen

        S7_A_VNH_8191_ausgeben
        S8_U_VNH_messen_Gain_berechnen

        S9_A_Gain_einstellen_Offset_32768_ausgeben
        S10_U_Offset_messen_und_berechnen
        S11_A_Offset_einstellen_und_EEPROM_schreiben

        S12_U_Fertig

        S13_U_Verbindungsfehler

        S14_A_Abbruch
        S15_U_Abgebrochen

        S16_U_Error
        S17_U_Exit
    End Enum

    ''' <summary>
    ''' Signature shared by PostTriggerLeft and PostTriggerRight. The callee receives a
    ''' BindingSource and the module data, and it gets the connection state ByRef, so any change it
    ''' makes is visible to the caller afterwards. It returns a Boolean result to the caller.
    ''' </summary>
    Public Delegate Function PostTrigger(ByVal bs As System.Windows.Forms.BindingSource, _
     ByVal modul As IBasismodulDaten, _
      ByRef verbindungszustand As Parameter.VerbindungsZustaende) _
      As Boolean
End Class
