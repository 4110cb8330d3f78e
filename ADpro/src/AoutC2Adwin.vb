Imports ADwin.Driver

Friend NotInheritable Class AoutC2Adwin
    ''' <summary>
    ''' Writes values.Length consecutive Data_5 entries starting at index. It returns False without
    ''' touching the device unless the state is OK. An ADwinSystemException sets the state to
    ''' Gestoert, so every later call returns False until the state is set back to OK. Other
    ''' exceptions propagate to the caller.
    ''' </summary>
    Friend Shared Function SendDataToADwin(ByVal index As Integer, ByVal values() As Integer, _
                                       ByVal adwin As ADwinSystem, ByRef verbindungszustand As Parameter.VerbindungsZustaende) As Boolean

        If verbindungszustand <> Parameter.VerbindungsZustaende.OK Then
            Return False
        End If

        Try
            adwin.Datas(Parameter.Data.ModData).SetAsInteger(index, values.Length, values)
        Catch ex As ADwinSystemException
            verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The caller must allocate values. Its length sets how many entries are read into it.
    ''' </summary>
    Friend Shared Function GetDataFromADwin(ByVal index As Integer, ByRef values() As Integer, _
                                      ByVal adwin As ADwinSystem, ByRef verbindungszustand As Parameter.VerbindungsZustaende) As Boolean

        If verbindungszustand <> Parameter.VerbindungsZustaende.OK Then
            Return False
        End If

        Try
            adwin.Datas(Parameter.Data.ModData).GetAsInteger(index, values.Length, values)
        Catch ex As ADwinSystemException
            verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            Return False
        End Try
        Return True
    End Function

End Class
