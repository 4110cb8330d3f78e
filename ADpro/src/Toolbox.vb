Public Class Toolbox

    ''' <summary>
    ''' True when two modules of type &amp;HB share an address; both arrays are read by the same
    ''' index.
    ''' </summary>
    Public Shared Function CheckForPro2AddressConflict(modulTypen() As Integer, modulAdressen() As Integer) As Boolean

        ' Ausschliessen von Adresskonflikten bei Pro2, wenn zwei gleiche Adressen auf gleicher VME-Karte vergeben werden
        For i = 0 To modulTypen.Length - 1
            If modulTypen(i) = Parameter.Modultypen.PRO2 Then
                For j = i + 1 To modulTypen.Length - 1
                    If modulTypen(j) = Parameter.Modultypen.PRO2 Then
                        If modulAdressen(i) = modulAdressen(j) Then Return True
                    End If
                Next
            End If
        Next

        Return False

    End Function

End Class
