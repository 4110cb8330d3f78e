Imports ADwin.Driver

''' <summary>
''' Boots the ADwin system, loads and starts the ADpro processes and lets the scan process read
''' the rack: CPU, and per slot module address, type, code and serial number. The results stay
''' here for the main window and the tiles.
''' </summary>
Public Class Scan
    Implements IScan, IScanResults

    Private myProzessoren As New List(Of ProcessorFiles)
    Private myScanErgebnis As Parameter.ScanErgebnis = Parameter.ScanErgebnis.Null
    Private myFirstScan As Boolean = True
    Private myAdwin As ADwinSystem
    Private myDeviceNo As Integer
    Private myProcessorFiles As ProcessorFiles
    Private myBtlDirectory As String
    Private myProzessor As Int32
    Private myModuladressen(Parameter.SlotMax - 1) As Int32
    Private myModultypen(Parameter.SlotMax - 1) As Int32
    Private myModulcodes(Parameter.SlotMax - 1) As Int32
    Private mySeriennummern(Parameter.SlotMax - 1) As Int32
    Private myMelvaDex(2) As Int32

    Public Sub New()
        ' CPU T9 to T12 with their boot loader and the ADpro process; the extension names the
        ' processor and the process number.
        Dim Typen() As ProcessorType = {ProcessorType.T9, ProcessorType.T10, ProcessorType.T11, ProcessorType.T12}
        Dim Endungen() As String = {"T91", "TA1", "TB1", "TC1"}
        For i As Int32 = 0 To Typen.Length - 1
            Dim Dateien As New ProcessorFiles
            Dateien.Processor = Typen(i)
            Dateien.BtlFile = String.Format("ADwin{0:d}.btl", i + 9)
            Dateien.ProcessFiles = New String() {"ADpro." & Endungen(i)}
            myProzessoren.Add(Dateien)
        Next
    End Sub

    Public ReadOnly Property Prozessoren() As IList
        Get
            Return myProzessoren
        End Get
    End Property

    Public ReadOnly Property ScanErgebnis() As Parameter.ScanErgebnis
        Get
            Return myScanErgebnis
        End Get
    End Property

    Public ReadOnly Property FirstScan() As Boolean
        Get
            Return myFirstScan
        End Get
    End Property

    Public ReadOnly Property Adwin() As ADwinSystem
        Get
            Return myAdwin
        End Get
    End Property

    Public ReadOnly Property Prozessor() As Int32 Implements IScanResults.Prozessor
        Get
            Return myProzessor
        End Get
    End Property

    Public ReadOnly Property Moduladressen() As Int32()
        Get
            Return myModuladressen
        End Get
    End Property

    ''' <summary>
    ''' Module type per 0-based slot; -1 for an empty slot.
    ''' </summary>
    Public ReadOnly Property Modultypen() As Int32()
        Get
            Return myModultypen
        End Get
    End Property

    Public ReadOnly Property Modulcodes() As Int32()
        Get
            Return myModulcodes
        End Get
    End Property

    Public ReadOnly Property Seriennummern() As Int32()
        Get
            Return mySeriennummern
        End Get
    End Property

    ''' <summary>
    ''' Data_26 from Vorhanden to Status: MelvaDex present, running at the scan, running now.
    ''' </summary>
    Public ReadOnly Property MelvaDex() As Int32()
        Get
            Return myMelvaDex
        End Get
    End Property

    Public Function Scan(ByVal deviceNo As Integer, _
            ByVal processorFiles As ProcessorFiles, _
            Optional ByVal btlDirectory As String = Nothing, _
            Optional ByVal timeOutinMs As Long = 0) As Parameter.ScanErgebnis Implements IScan.Scan
        ' Reset first: an exception below leaves AdwinError, never the result of an earlier scan.
        myScanErgebnis = Parameter.ScanErgebnis.AdwinError
        myFirstScan = False
        myDeviceNo = deviceNo
        myProcessorFiles = processorFiles
        myBtlDirectory = btlDirectory
        If IsNothing(btlDirectory) Then btlDirectory = ADwinSystem.GetBtlDirectory
        If timeOutinMs <= 0 Then timeOutinMs = Parameter.ScanTimeoutInMs

        myAdwin = New ADwinSystem(deviceNo)
        myAdwin.Boot(IO.Path.Combine(btlDirectory, processorFiles.BtlFile))
        For Each Datei As String In processorFiles.ProcessFiles
            myAdwin.LoadProcess(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Parameter.ProzessOrdner, Datei))
        Next
        myAdwin.StartProcess(1)

        If Not Befehl(Parameter.ScanState.Scan, Parameter.ScanState.Betrieb, timeOutinMs) Then
            myScanErgebnis = Parameter.ScanErgebnis.Timeout
            Return myScanErgebnis
        End If
        Dim Cpu() As Int32 = myAdwin.Datas(Parameter.Data.CpuMod).GetAsInteger(1, 2)
        myProzessor = Cpu(0)
        myModuladressen = myAdwin.Datas(Parameter.Data.ModAdressen).GetAsInteger(1, Parameter.SlotMax)
        myModultypen = myAdwin.Datas(Parameter.Data.ModTypen).GetAsInteger(1, Parameter.SlotMax)
        myModulcodes = myAdwin.Datas(Parameter.Data.ModCodes).GetAsInteger(1, Parameter.SlotMax)
        mySeriennummern = myAdwin.Datas(Parameter.Data.Serienummern).GetAsInteger(1, Parameter.SlotMax)
        myMelvaDex = myAdwin.Datas(Parameter.Data.MelvaDex).GetAsInteger(Parameter.MelvaDex.Vorhanden, 3)
        ' The second word is the backplane check of the scan process; 0 is plausible.
        If Cpu(1) <> 0 Then
            myScanErgebnis = Parameter.ScanErgebnis.AdwinBackplaneError
        Else
            myScanErgebnis = Parameter.ScanErgebnis.Success
        End If
        Return myScanErgebnis
    End Function

    ''' <summary>
    ''' Scans again with the device, processor and BTL folder of the last scan.
    ''' </summary>
    Public Function Rescan() As Parameter.ScanErgebnis
        Return Scan(myDeviceNo, myProcessorFiles, myBtlDirectory)
    End Function

    ''' <summary>
    ''' Sets Par_1 to the request and waits until the process answers with the expected state.
    ''' </summary>
    Private Function Befehl(ByVal Anfrage As Parameter.ScanState, ByVal Antwort As Parameter.ScanState, ByVal TimeoutInMs As Long) As Boolean
        myAdwin.Pars(Parameter.Par.Scan).Value = Anfrage
        Dim Uhr As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew
        Do Until myAdwin.Pars(Parameter.Par.Scan).Value = Antwort
            If Uhr.ElapsedMilliseconds > TimeoutInMs Then Return False
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Writes the new module addresses (per 0-based slot, 0 = keep) and waits until the process
    ''' has set them. The caller scans again afterwards.
    ''' </summary>
    Public Function SetModuleAddresses(ByVal NeueAdressen() As Int32) As Boolean
        myAdwin.Datas(Parameter.Data.ModAdressenNeu).SetAsInteger(1, Parameter.SlotMax, NeueAdressen)
        Return Befehl(Parameter.ScanState.ModuladressenInit, Parameter.ScanState.Moduladressen, Parameter.ScanTimeoutInMs)
    End Function

    Public Sub ChangeModuleCode(ByVal slot As Integer, ByVal newModuleCode As Integer) Implements IScan.ChangeModuleCode
        myModulcodes(slot) = newModuleCode
        myAdwin.Datas(Parameter.Data.ModCodes).SetAsInteger(slot + 1, 1, New Int32() {newModuleCode})
    End Sub

    Public Sub StopAdwin() Implements IScan.StopAdwin
        If IsNothing(myAdwin) Then Return
        myAdwin.Pars(Parameter.Par.Scan).Value = Parameter.ScanState.Beendet
        myAdwin.StopProcess(1)
    End Sub

    ''' <summary>
    ''' True while the ADpro process answers: it returns the sum of the two values it is given.
    ''' </summary>
    Public Function CheckProcess() As Boolean Implements IScan.CheckProcess
        If IsNothing(myAdwin) Then Return False
        Try
            Dim Wert1 As Int32 = Environment.TickCount And &HFFFF
            myAdwin.Pars(Parameter.Par.IdValue1x).Value = Wert1
            myAdwin.Pars(Parameter.Par.IdValue2x).Value = 12345
            Return myAdwin.Pars(Parameter.Par.IdResponse).Value = Wert1 + 12345
        Catch ex As ADwinSystemException
            Return False
        End Try
    End Function
End Class
