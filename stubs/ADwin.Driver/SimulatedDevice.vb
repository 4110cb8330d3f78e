' Stand-in for an ADwin device (the hardware behind the driver), which is not to be had: its
' memory (Par, Data, FIFO), its rack as read from the simulated system file, and its connection.
' What the device's own processes do is in SimulatedProcesses.vb.
Imports System.Globalization
Imports System.IO

Namespace Global.ADwin.Driver

    Friend Enum MemoryKind
        Data
        Par
        Fifo
    End Enum

    ''' <summary>One write of the PC: Data_n[start..start+count-1], Par_n (start = n) or FIFO_n.</summary>
    Friend Class Write
        Friend ReadOnly Kind As MemoryKind, Number, Start, Count As Integer
        Friend Sub New(ByVal kind As MemoryKind, ByVal number As Integer, ByVal start As Integer, ByVal count As Integer)
            Me.Kind = kind : Me.Number = number : Me.Start = start : Me.Count = count
        End Sub
        ''' <summary>True if this write went to kind/number and, if index is given, covered it.</summary>
        Friend Function Hits(ByVal kind As MemoryKind, ByVal number As Integer, Optional ByVal index As Integer = -1) As Boolean
            Return kind = Me.Kind AndAlso number = Me.Number AndAlso (index < 0 OrElse (index >= Start AndAlso index < Start + Count))
        End Function
    End Class

    ''' <summary>A module in a slot, as in the system file; the address can be changed by the device.</summary>
    Friend Class Slot
        Friend Type, Code, Address, Serial As Integer
        Friend Echo As Boolean
    End Class

    Partial Friend Class SimulatedDevice
        Friend Const FifoCapacity As Integer = 1024
        ''' <summary>
        ''' The Data arrays and their sizes are fixed in this stub and exist from the start, before
        ''' any process is loaded; on a real ADwin device a Data array exists only as a loaded
        ''' ADbasic process declares it.
        ''' </summary>
        Private Shared ReadOnly DataSizes As New Dictionary(Of Integer, Integer) From {
            {1, 16}, {2, 16}, {3, 16}, {4, 2176}, {5, 2176}, {7, 16}, {8, 4}, {9, 16}, {10, 16},
            {11, 272}, {12, 9}, {21, 16}, {23, 2000}, {24, 2000}, {25, 16}, {26, 16}}
        Private Shared ReadOnly FifoNumbers As Integer() = {13, 14, 15, 16, 17, 18, 19, 20}
        Private Shared ReadOnly TypeNames As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase) From {
            {"DIO", 0}, {"PRO2", &HB}, {"ADC", &H40}, {"DAC", &H80}, {"CPU", &HA0}, {"EXT", &HC0}}

        ' Rack and connection, from the system file
        Friend Number As Integer
        Friend Connection As String
        Friend Cpu As Integer
        Friend ReadOnly Slots(16) As Slot
        Friend ReadOnly Inputs As New List(Of KeyValuePair(Of Integer, Integer))   ' Data_5 index, value
        Friend ReadOnly Thermos As New List(Of KeyValuePair(Of Integer, Single))   ' Data_11 index, value
        Friend MelvaDex As String = ""                                              ' "", "running", "stopped"
        Friend BackplaneError, Down As Boolean

        ' Memory and processes
        Friend Datas As Dictionary(Of Integer, Integer())
        Friend Pars(80) As Integer
        Friend Fifos As Dictionary(Of Integer, Queue(Of Integer))
        Friend Booted As Boolean
        Friend ReadOnly Loaded As New HashSet(Of Integer), Running As New HashSet(Of Integer)

        Friend Sub New()
            ClearMemory()
        End Sub

        Private Sub ClearMemory()
            Datas = DataSizes.ToDictionary(Function(d) d.Key, Function(d) New Integer(d.Value) {})
            Fifos = FifoNumbers.ToDictionary(Function(n) n, Function(n) New Queue(Of Integer))
            Array.Clear(Pars, 0, Pars.Length)
            ClearState()
        End Sub

        ''' <summary>A boot clears memory and processes; the modules keep their addresses.</summary>
        Friend Sub Boot()
            ClearMemory()
            Loaded.Clear()
            Running.Clear()
            Booted = True
        End Sub

        Friend Function Words(ByVal dataNo As Integer) As Integer()
            Dim w As Integer() = Nothing
            If Not Datas.TryGetValue(dataNo, w) Then Throw New ADwinSystemException($"Data_{dataNo} is not defined on device {Number}.")
            Return w
        End Function

        Friend Function Queue(ByVal fifoNo As Integer) As Queue(Of Integer)
            Dim q As Queue(Of Integer) = Nothing
            If Not Fifos.TryGetValue(fifoNo, q) Then Throw New ADwinSystemException($"FIFO_{fifoNo} is not defined on device {Number}.")
            Return q
        End Function

        Friend Shared Sub CheckPar(ByVal parNo As Integer)
            If parNo < 1 OrElse parNo > 80 Then Throw New ADwinSystemException($"Par_{parNo} does not exist (1 to 80).")
        End Sub

        Friend Shared Function ToSingle(ByVal word As Integer) As Single
            Return BitConverter.ToSingle(BitConverter.GetBytes(word), 0)
        End Function

        Friend Shared Function ToWord(ByVal value As Single) As Integer
            Return BitConverter.ToInt32(BitConverter.GetBytes(value), 0)
        End Function

#Region "System file and device cache"
        Private Shared ReadOnly Gate As New Object
        Private Shared ReadOnly Cache As New Dictionary(Of Integer, SimulatedDevice)
        Private Shared Parsed As New Dictionary(Of Integer, SimulatedDevice)
        Private Shared mySystemFile As String
        Private Shared myFileTime As DateTime?

        Friend Shared ReadOnly Property AssemblyFolder As String
            Get
                Return AppDomain.CurrentDomain.BaseDirectory
            End Get
        End Property

        Friend Shared Property SystemFile As String
            Get
                If mySystemFile Is Nothing Then
                    mySystemFile = Environment.GetEnvironmentVariable("ADWIN_SYSTEM_FILE")
                    If String.IsNullOrEmpty(mySystemFile) Then mySystemFile = Path.Combine(AssemblyFolder, "ADwinSystem.txt")
                End If
                Return mySystemFile
            End Get
            Set(ByVal value As String)
                SyncLock Gate
                    mySystemFile = value
                    myFileTime = Nothing
                    Cache.Clear()
                End SyncLock
            End Set
        End Property

        ''' <summary>The device with this number; throws when it is down or not in the system file.</summary>
        Friend Shared Function Connect(ByVal deviceNo As Integer) As SimulatedDevice
            SyncLock Gate
                Dim file = SystemFile
                Dim time = If(IO.File.Exists(file), IO.File.GetLastWriteTimeUtc(file), DateTime.MinValue)
                If Not myFileTime.HasValue OrElse myFileTime.Value <> time Then
                    Parsed = If(time = DateTime.MinValue, New Dictionary(Of Integer, SimulatedDevice), Parse(file))
                    myFileTime = time
                    ' A re-read only refreshes the down flags; memory and rack stay.
                    For Each d In Cache.Values
                        d.Down = Not Parsed.ContainsKey(d.Number) OrElse Parsed(d.Number).Down
                    Next
                End If
                Dim dev As SimulatedDevice = Nothing
                If Not Cache.TryGetValue(deviceNo, dev) AndAlso Parsed.TryGetValue(deviceNo, dev) Then Cache(deviceNo) = dev
                If dev Is Nothing Then
                    Throw New ADwinSystemException($"Device {deviceNo}: connection lost (not in the system file {file}).")
                ElseIf dev.Down Then
                    Throw New ADwinSystemException($"Device {deviceNo}: connection lost.")
                End If
                Return dev
            End SyncLock
        End Function

        Private Shared Function Parse(ByVal file As String) As Dictionary(Of Integer, SimulatedDevice)
            Dim result As New Dictionary(Of Integer, SimulatedDevice)
            Dim dev As SimulatedDevice = Nothing
            Dim lineNo = 0
            For Each line In IO.File.ReadAllLines(file)
                lineNo += 1
                Dim w = line.Split("#"c)(0).Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                If w.Length = 0 Then Continue For
                Try
                    Dim key = w(0).ToLowerInvariant()
                    If key <> "device" AndAlso dev Is Nothing Then Throw New FormatException("no 'device' line before")
                    Select Case key
                        Case "device"
                            dev = New SimulatedDevice With {.Number = Int(w(1)), .Connection = w(2)}
                            If Not {"usb", "tcpip", "link"}.Contains(dev.Connection.ToLowerInvariant()) Then Throw New FormatException("USB, TcpIp or Link expected")
                            result(dev.Number) = dev
                        Case "cpu"
                            dev.Cpu = Int(w(1))
                        Case "slot"
                            Dim s = SlotNo(w(1))
                            Dim type As Integer
                            If Not TypeNames.TryGetValue(w(2), type) Then type = Int(w(2))
                            dev.Slots(s) = New Slot With {.Type = type, .Code = Int(w(3)), .Address = Int(w(4)), .Serial = Int(w(5)),
                                .Echo = w.Length > 6 AndAlso w(6).Equals("echo", StringComparison.OrdinalIgnoreCase)}
                        Case "in"
                            Dim first = (SlotNo(w(1)) - 1) * 128 + Int(w(2))
                            For i = 3 To w.Length - 1
                                dev.Inputs.Add(New KeyValuePair(Of Integer, Integer)(first + i - 3, Int(w(i))))
                            Next
                        Case "thermo"
                            Dim first = (SlotNo(w(1)) - 1) * 16 + 1
                            For i = 2 To w.Length - 1
                                dev.Thermos.Add(New KeyValuePair(Of Integer, Single)(first + i - 2, Single.Parse(w(i), CultureInfo.InvariantCulture)))
                            Next
                        Case "melvadex"
                            dev.MelvaDex = w(1).ToLowerInvariant()
                            If dev.MelvaDex <> "running" AndAlso dev.MelvaDex <> "stopped" Then Throw New FormatException("running or stopped expected")
                        Case "backplane"
                            dev.BackplaneError = True
                        Case "down"
                            dev.Down = True
                        Case Else
                            Throw New FormatException("unknown keyword '" & w(0) & "'")
                    End Select
                Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is IndexOutOfRangeException OrElse TypeOf ex Is OverflowException
                    Throw New ADwinSystemException($"{file} line {lineNo}: {ex.Message}")
                End Try
            Next
            Return result
        End Function

        Private Shared Function Int(ByVal word As String) As Integer
            Return Integer.Parse(word, CultureInfo.InvariantCulture)
        End Function

        Private Shared Function SlotNo(ByVal word As String) As Integer
            Dim s = Int(word)
            If s < 1 OrElse s > 16 Then Throw New FormatException("slot " & word & " is not 1 to 16")
            Return s
        End Function
#End Region

    End Class

End Namespace
