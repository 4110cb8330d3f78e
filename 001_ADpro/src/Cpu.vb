''' <summary>
''' SKELETON - to be written.
''' </summary>
Public Class Cpu
    Inherits BasisFenster1

    Public Sub New(ByVal Moduladresse As Integer, ByVal Steckplatz As Integer, ByVal Modultext As String, ByVal Modulcode As Integer, ByVal ScanResults As IScanResults)
        MyBase.New(Moduladresse, Steckplatz, Modultext, Modulcode, Parameter.Modultypen.CPU, Nothing)
    End Sub
End Class
