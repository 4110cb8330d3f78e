' Stand-in for the ADwin COM control's interop class (ADWINCONTROLLib.ADwinClass) and the ADwin
' tools' registry lookup (ADwin.Tools), which are not to be had. No COM and no registry here.
Namespace Global.ADWINCONTROLLib
    ''' <summary>The COM control's interop class; the program only derives from it.</summary>
    Public Class ADwinClass
    End Class
End Namespace

Namespace Global.ADwin
    Public Class Tools
        Public Enum RegistryRegions
            All
        End Enum

        ''' <summary>No registry here: every value is unknown, so the result is "".</summary>
        Public Shared Function GetRegistryValue(ByVal path As String, ByVal valueName As String, ByVal region As RegistryRegions) As String
            Return String.Empty
        End Function
    End Class
End Namespace
