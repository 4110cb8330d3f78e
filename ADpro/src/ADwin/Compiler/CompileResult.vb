' Describes the outcome of a compile run: whether it succeeded, the warning and error messages as
' string arrays, and the path of the output file it produced.
Imports ADpro
Namespace Global.ADwin.Compiler
'=====================================================================
' CompileResult 1.2.0
' Version 1.2.0 letzte Änderung 9.7.2008
'=====================================================================
'
<System.Runtime.InteropServices.ComVisible(False)> _
Public Interface CompileResult

    ReadOnly Property Success() As Boolean
    ReadOnly Property Warnings() As String()
    ReadOnly Property Errors() As String()
    ReadOnly Property OutputFile() As String
    '
End Interface
End Namespace
