' Describes a compiler to its callers: where it lives on disk, as a settable path and file name,
' plus its version, build date and help text as read-only strings.
Imports ADpro
Imports System.Runtime.InteropServices
Imports ADwin.Compiler

Namespace Global.ADwin.Compiler
'*********************************************************************
' CompilerInterface 1.0.0
'*********************************************************************
'
'
<ComVisible(False)> _
Public Interface Compiler

    Property CompilerPath() As String
    Property CompilerFilename() As String
    ReadOnly Property Version() As String
    ReadOnly Property BuildDate() As String
    ReadOnly Property HelpText() As String

End Interface

End Namespace
