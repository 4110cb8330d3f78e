' Holds the settings for compiling one process and turns each one into its command-line switch
' string as soon as it is assigned. Each setter checks its value and throws ArgumentException on a
' value it rejects, before either field changes; otherwise it stores the value and its switch
' together. The constructor sends every argument, defaults included, through these setters, so a
' new object has every switch built. CreateCommandLineArguments then gathers the stored strings
' into a list without checking anything further.
Imports ADpro
Imports ADwin.Driver
Namespace Global.ADwin.Compiler
<System.Runtime.InteropServices.ComVisible(False)> _
Public Class ADbasicProcessOptions

    ''' <summary>
    ''' Every value field is paired with a Switch string holding its command-line form, and only the
    ''' matching property setter writes either of the pair.
    ''' </summary>
    Private _ProcessTriggerSourceSwitch As String
    Private _ProcessTriggerSource As ProcessTriggerSource

    Private _ProcessNumberSwitch As String
    Private _ProcessNumber As Integer

    Private _ProcessPrioritySwitch As String
    Private _ProcessPriority As ProcessPriority

    Private _LowPriorityLevelSwitch As String
    Private _LowPriorityLevel As Integer

    Private _InitialProcessDelaySwitch As String
    Private _InitialProcessDelay As Integer

    Private _OptimizeLevelSwitch As String
    Private _OptimizeLevel As Integer

    Private _ProcessVersionSwitch As String
    Private _ProcessVersion As Integer

    Private _CreateDebugInformationSwitch As String
    Private _CreateDebugInformation As Boolean

    Private _CreateTimingInformationSwitch As String
    Private _CreateTimingInformation As Boolean
    Public Property ProcessTriggerSource() As ProcessTriggerSource
        Get
            Return _ProcessTriggerSource
        End Get

        Set(ByVal value As ProcessTriggerSource)
            ' Only Timer and External are accepted; any other value, such as an integer cast to
            ' the enum, throws.
            Select Case value
                Case value.Timer
                    _ProcessTriggerSourceSwitch = "/ET"
                Case value.External
                    _ProcessTriggerSourceSwitch = "/EE"
                Case Else
                    Throw New ArgumentException("Invalid Process Trigger Source " & value)
            End Select
            _ProcessTriggerSource = value
        End Set
    End Property

    Public Property ProcessNumber() As Integer
        Get
            Return _ProcessNumber
        End Get

        Set(ByVal value As Integer)
            ' Accepts 1 to 15 inclusive; for example, 3 is stored and gives the switch "/PN3".
            If value < 1 Or value > 15 Then
                Throw New ArgumentException("Invalid Process Number " & value)
            End If
            _ProcessNumber = value
            _ProcessNumberSwitch = "/PN" & _ProcessNumber

        End Set
    End Property

    Public Property ProcessPriority() As ProcessPriority
        Get
            Return _ProcessPriority
        End Get

        Set(ByVal value As ProcessPriority)
            ' High maps to "/PH" and Low to "/PL"; any other value throws.
            Select Case value
                Case value.High
                    _ProcessPrioritySwitch = "/PH"
                Case value.Low
                    _ProcessPrioritySwitch = "/PL"
                Case Else
                    Throw New ArgumentException("Invalid Process Priority " & value)
            End Select
            _ProcessPriority = value
        End Set
    End Property

    Public Property LowPriorityLevel() As Integer
        Get
            Return _LowPriorityLevel
        End Get

        Set(ByVal value As Integer)
            ' Accepts -10 to 10 inclusive; -2 gives "/PL-2". The check runs whatever the priority
            ' is, so the constructor rejects an out-of-range level even when the priority is High.
            If value < -10 Or value > 10 Then
                Throw New ArgumentException("Invalid Low Priority Level " & value)
            End If
            _LowPriorityLevel = value
            _LowPriorityLevelSwitch = "/PL" & _LowPriorityLevel

        End Set
    End Property

    Public Property InitialProcessDelay() As Integer
        Get
            Return _InitialProcessDelay
        End Get

        Set(ByVal value As Integer)
            ' Any value of 1 or more passes, with no upper limit; the default 1000 gives
            ' "/PD1000".
            If value < 1 Then
                Throw New ArgumentException("Invalid Initial Process Delay " & value)
            End If
            _InitialProcessDelay = value
            _InitialProcessDelaySwitch = "/PD" & _InitialProcessDelay
        End Set
    End Property

    Public Property OptimizeLevel() As Integer
        Get
            Return _OptimizeLevel
        End Get

        Set(ByVal value As Integer)
            ' Only 0, 1 and 2 pass, giving "/O0" to "/O2".
            If value < 0 Or value > 2 Then
                Throw New ArgumentException("Invalid Optimize Level " & value)
            End If
            _OptimizeLevel = value
            _OptimizeLevelSwitch = "/O" & _OptimizeLevel
        End Set
    End Property

    Public Property ProcessVersion() As Integer
        Get
            Return _ProcessVersion
        End Get

        Set(ByVal value As Integer)
            ' There is no range check here: any integer, negative included, is stored and written
            ' after "/V".
            _ProcessVersion = value
            _ProcessVersionSwitch = "/V" & _ProcessVersion
        End Set
    End Property

    Public Property CreateDebugInformation() As Boolean
        Get
            Return _CreateDebugInformation
        End Get

        Set(ByVal value As Boolean)
            _CreateDebugInformation = value
            ' When false, the switch is an empty string rather than Nothing, so it still takes its
            ' slot in the argument list.
            _CreateDebugInformationSwitch = If(_CreateDebugInformation = True, "/D", "")
        End Set
    End Property

    Public Property CreateTimingInformation() As Boolean
        Get
            Return _CreateTimingInformation
        End Get

        Set(ByVal value As Boolean)
            _CreateTimingInformation = value
            _CreateTimingInformationSwitch = If(_CreateTimingInformation = True, "/T", "")
        End Set
    End Property
    Sub New(Optional ByVal processTriggerSource As ProcessTriggerSource = ProcessTriggerSource.Timer, _
            Optional ByVal processNumber As Integer = 1, _
            Optional ByVal processPriority As ProcessPriority = ProcessPriority.High, _
            Optional ByVal lowPriorityLevel As Integer = 1, _
            Optional ByVal initialProcessDelay As Integer = 1000, _
            Optional ByVal optimizeLevel As Integer = 1, _
            Optional ByVal processVersion As Integer = 1, _
            Optional ByVal createDebugInformation As Boolean = False, _
            Optional ByVal createTimingInformation As Boolean = False)
        ' Assigning through the properties rather than the fields runs validation and builds each
        ' switch. With all defaults the switches are "/ET", "/PN1", "/PH", "/PL1", "/PD1000",
        ' "/O1", "/V1" and two empty strings.
        Me.ProcessTriggerSource = processTriggerSource
        Me.ProcessNumber = processNumber
        Me.ProcessPriority = processPriority
        Me.LowPriorityLevel = lowPriorityLevel
        Me.InitialProcessDelay = initialProcessDelay
        Me.OptimizeLevel = optimizeLevel
        Me.ProcessVersion = processVersion
        Me.CreateDebugInformation = createDebugInformation
        Me.CreateTimingInformation = createTimingInformation
    End Sub

    ''' <summary>
    ''' Returns a new list on each call, with eight entries in fixed order (trigger, number,
    ''' priority, delay, optimize, version, debug, timing). A ninth entry, the low priority level
    ''' switch, is added only when the priority is Low, so for Low at level 1 the third entry is
    ''' "/PL" and the ninth is "/PL1".
    ''' </summary>
    Public Function CreateCommandLineArguments() As List(Of String)
        'process trigger source, process number and process priority 
        'are mandatory parameters and thus not null
        Dim commandLineArguments As New List(Of String) From {
        _ProcessTriggerSourceSwitch,
        _ProcessNumberSwitch,
        _ProcessPrioritySwitch,
        _InitialProcessDelaySwitch,
        _OptimizeLevelSwitch,
        _ProcessVersionSwitch,
        _CreateDebugInformationSwitch,
        _CreateTimingInformationSwitch}

        'if the process priority is low, then a low priority level must be specified
        If _ProcessPriority = Driver.ProcessPriority.Low Then
            commandLineArguments.Add(_LowPriorityLevelSwitch)
        End If
        CreateCommandLineArguments = commandLineArguments
    End Function

End Class
End Namespace
