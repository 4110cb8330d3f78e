' Stores the settings for a compiler that targets a MelvaDex processor: processor type, hardware
' system type, compile mode, and the include and library directories. The constructor fills in
' defaults and takes both directories from registry values under RegistryPath. Every setter stores
' its value unchanged, with no checks, so a caller can override any default afterwards.
Imports ADpro
Imports ADwin.Driver
Imports Microsoft.Win32
Namespace Global.ADwin.Compiler
<System.Runtime.InteropServices.ComVisible(False)> _
Public Class ObteRioCompiler
    Private _Processor As MelvaDexProcessorType
    Private Const RegistryPath As String = "Software\GaltaTor GmbH\ADwin\MelvaDex\Directory"

    Public Sub New()
        Me.Processor = MelvaDexProcessorType.MelvaDex1
        Me.HardwareSystemType = HardwareSystemType.ADwinGoldII
        Me.CompileMode = CompileMode.Binary
        ' Copies the registry default at construction time, so a later registry change reaches
        ' only new objects or direct reads of the shared property.
        Me.IncludeDirectory = DefaultIncludeDirectory
        Me.LibraryDirectory = DefaultLibraryDirectory
    End Sub

    Public Property Processor() As MelvaDexProcessorType
        Get
            Return _Processor
        End Get
        Set(ByVal value As MelvaDexProcessorType)
            _Processor = value
        End Set
    End Property

    Private _HardwareSystemType As HardwareSystemType
    Public Property HardwareSystemType As HardwareSystemType
        Get
            Return _HardwareSystemType
        End Get
        Set(ByVal value As HardwareSystemType)
            _HardwareSystemType = value
        End Set
    End Property

    Private _CompileMode As CompileMode
    Public Property CompileMode As CompileMode
        Get
            Return _CompileMode
        End Get
        Set(ByVal value As CompileMode)
            _CompileMode = value
        End Set
    End Property

    Private _IncludeDirectory As String
    Public Property IncludeDirectory() As String
        Get
            Return _IncludeDirectory
        End Get
        Set(ByVal value As String)
            _IncludeDirectory = value
        End Set
    End Property

    Private _LibraryDirectory As String
    Public Property LibraryDirectory() As String
        Get
            Return _LibraryDirectory
        End Get
        Set(ByVal value As String)
            _LibraryDirectory = value
        End Set
    End Property

    Public Shared ReadOnly Property DefaultIncludeDirectory() As String
        Get
            ' Reads the INCLUDE value on every access instead of caching it, and removes all
            ' trailing backslashes, so a stored path ending in two backslashes comes back with
            ' none.
            Return Tools.GetRegistryValue(RegistryPath, "INCLUDE", Tools.RegistryRegions.All).TrimEnd("\"c)
        End Get
    End Property

    Public Shared ReadOnly Property DefaultLibraryDirectory() As String
        Get
            ' Same lookup and trimming as the include directory, but for the LIB value.
            Return Tools.GetRegistryValue(RegistryPath, "LIB", Tools.RegistryRegions.All).TrimEnd("\"c)
        End Get
    End Property

End Class

End Namespace
