''' <summary>
''' If omitted, btlDirectory is Nothing and timeOutinMs is 0, and Scan returns a
''' Parameter.ScanErgebnis.
''' </summary>
Public Interface IScan

    ' Prüfung, ob Adwin-Konfigurationsdatei und Setup existiert. Wenn ja,
    ' Laden der Setup-Variablen und der Parameter in die Parameterklasse.
    Function Scan(
            ByVal deviceNo As Integer,
            ByVal processorFiles As ProcessorFiles,
            Optional ByVal btlDirectory As String = Nothing,
            Optional ByVal timeOutinMs As Long = 0) As Parameter.ScanErgebnis

    Sub ChangeModuleCode(ByVal slot As Integer, ByVal newModuleCode As Integer)
    Sub StopAdwin()
    Function CheckProcess() As Boolean
End Interface
