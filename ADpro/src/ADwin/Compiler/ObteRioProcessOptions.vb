' Holds the same process settings as ADbasicProcessOptions, except the debug and timing flags, but
' only as plain stored values: no setter validates its input or builds a command-line switch. A
' process number of 0 or an optimize level of 5 is therefore kept as given, where
' ADbasicProcessOptions would throw.
Imports ADpro
Imports ADwin.Driver
Namespace Global.ADwin.Compiler
<System.Runtime.InteropServices.ComVisible(False)> _
Public Class ObteRioProcessOptions

    Private _ProcessTriggerSource As ProcessTriggerSource
    Private _ProcessNumber As Integer
    Private _ProcessPriority As ProcessPriority
    ''' <summary>
    ''' This is stored even when the priority is High, because nothing here ties it to
    ''' ProcessPriority.
    ''' </summary>
    Private _LowPriorityLevel As Integer
    Private _InitialProcessDelay As Integer
    Private _OptimizeLevel As Integer
    Private _ProcessVersion As Integer


    ''' <summary>
    ''' Sets the same defaults as the ADbasicProcessOptions constructor: Timer trigger, process 1,
    ''' High priority, low level 1, delay 1000, optimize level 1 and version 1.
    ''' </summary>
    Public Sub New()
        Me.ProcessTriggerSource = ProcessTriggerSource.Timer
        Me.ProcessNumber = 1
        Me.ProcessPriority = ProcessPriority.High
        Me.LowPriorityLevel = 1
        Me.InitialProcessDelay = 1000
        Me.OptimizeLevel = 1
        Me.ProcessVersion = 1
    End Sub
    Public Property ProcessTriggerSource() As ProcessTriggerSource
        Get
            Return _ProcessTriggerSource
        End Get
        Set(ByVal value As ProcessTriggerSource)
            ' Any enum value, including an integer cast to an undeclared member, is stored as it
            ' is.
            _ProcessTriggerSource = value
        End Set
    End Property

    Public Property ProcessNumber() As Integer
        Get
            Return _ProcessNumber
        End Get
        Set(ByVal value As Integer)
            _ProcessNumber = value
        End Set
    End Property

    Public Property ProcessPriority() As ProcessPriority
        Get
            Return _ProcessPriority
        End Get
        Set(ByVal value As ProcessPriority)
            _ProcessPriority = value
        End Set
    End Property

    Public Property LowPriorityLevel() As Integer
        Get
            Return _LowPriorityLevel
        End Get
        Set(ByVal value As Integer)
            _LowPriorityLevel = value
        End Set
    End Property

    Public Property InitialProcessDelay() As Integer
        Get
            Return _InitialProcessDelay
        End Get
        Set(ByVal value As Integer)
            _InitialProcessDelay = value
        End Set
    End Property

    Public Property OptimizeLevel() As Integer
        Get
            Return _OptimizeLevel
        End Get
        Set(ByVal value As Integer)
            _OptimizeLevel = value
        End Set
    End Property

    Public Property ProcessVersion() As Integer
        Get
            Return _ProcessVersion
        End Get
        Set(ByVal value As Integer)
            _ProcessVersion = value
        End Set
    End Property

End Class
End Namespace
