' Groups an ADwin.Driver processor type with a BtlFile string and an array of process file
' strings. All three are plain read-write properties without checks, so each stays Nothing until
' it is set, and the array is kept exactly as given.
Imports ADwin.Driver

Public Class ProcessorFiles

    Private _Processor As ProcessorType
    Private _BtlFile As String
    Private _ProcessFiles As String()

    Public Property Processor() As ProcessorType
        Get
            Return _Processor
        End Get
        Set(ByVal Value As ProcessorType)
            _Processor = Value
        End Set
    End Property

    Public Property BtlFile() As String
        Get
            Return _BtlFile
        End Get
        Set(ByVal Value As String)
            _BtlFile = Value
        End Set
    End Property

    Public Property ProcessFiles() As String()
        Get
            Return _ProcessFiles
        End Get
        Set(ByVal Value As String())
            _ProcessFiles = Value
        End Set
    End Property

End Class
