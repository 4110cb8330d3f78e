' Stand-in for the ADwin device driver's .NET interface (ADwin.Driver.ADwinSystem and
' ADwinSystemException), which is not to be had. It works on a simulated device
' (SimulatedDevice.vb) described by a plain text system file (see stubs/ADwinSystem.txt).
Imports System.IO

Namespace Global.ADwin.Driver

    ''' <summary>Error of the (simulated) ADwin system: connection lost, unknown number, bad index.</summary>
    Public Class ADwinSystemException
        Inherits Exception
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    ''' <summary>One ADwin device. All instances with the same device number share its memory.</summary>
    Public Class ADwinSystem
        Private ReadOnly myDeviceNo As Integer

        Public Sub New(ByVal deviceNo As Integer)
            myDeviceNo = deviceNo
        End Sub

        ''' <summary>The simulated system file (the tests' setting). Setting it drops all cached devices.</summary>
        Friend Shared Property SystemFile As String
            Get
                Return SimulatedDevice.SystemFile
            End Get
            Set(ByVal value As String)
                SimulatedDevice.SystemFile = value
            End Set
        End Property

        ''' <summary>Folder with the (blank) boot files, beside this assembly.</summary>
        Public Shared ReadOnly Property GetBtlDirectory As String
            Get
                Return Path.Combine(SimulatedDevice.AssemblyFolder, "btl")
            End Get
        End Property

        Public ReadOnly Property Datas As DataArrayCollection
            Get
                Return New DataArrayCollection(Me)
            End Get
        End Property

        Public ReadOnly Property Pars As ParCollection
            Get
                Return New ParCollection(Me)
            End Get
        End Property

        Public ReadOnly Property Fifos As FifoCollection
            Get
                Return New FifoCollection(Me)
            End Get
        End Property

        Public Sub Boot(ByVal btlFile As String)
            Dim dev = Device()
            If Not File.Exists(btlFile) Then Throw New ADwinSystemException("Boot file not found: " & btlFile)
            dev.Boot()
        End Sub

        ''' <summary>The process number is the last digit of the file's extension (ADpro.TB1 -> 1).</summary>
        Public Sub LoadProcess(ByVal processFile As String)
            Dim dev = Device()
            If Not File.Exists(processFile) Then Throw New ADwinSystemException("Process file not found: " & processFile)
            Dim ext = Path.GetExtension(processFile)
            If ext = "" OrElse Not Char.IsDigit(ext(ext.Length - 1)) Then
                Throw New ADwinSystemException("No process number in the file extension: " & processFile)
            End If
            ' The process number comes from the file name alone here, while a real ADwin binary
            ' carries the number it was compiled for inside the file, so renaming a file changes
            ' its number only in this stub.
            dev.Loaded.Add(AscW(ext(ext.Length - 1)) - AscW("0"c))
        End Sub

        Public Sub StartProcess(ByVal processNo As Integer)
            Dim dev = Device()
            If Not dev.Booted Then Throw New ADwinSystemException($"Device {myDeviceNo} is not booted.")
            If Not dev.Loaded.Contains(processNo) Then Throw New ADwinSystemException($"Process {processNo} is not loaded.")
            dev.Running.Add(processNo)
        End Sub

        Public Sub StopProcess(ByVal processNo As Integer)
            Device().Running.Remove(processNo)
        End Sub

        ''' <summary>The simulated device; throws when its connection is lost.</summary>
        Friend Function Device() As SimulatedDevice
            Return SimulatedDevice.Connect(myDeviceNo)
        End Function
    End Class

    Public Class DataArrayCollection
        Private ReadOnly mySystem As ADwinSystem
        Friend Sub New(ByVal system As ADwinSystem)
            mySystem = system
        End Sub
        Default Public ReadOnly Property Item(ByVal dataNo As Integer) As DataArray
            Get
                mySystem.Device().Words(dataNo)
                Return New DataArray(mySystem, dataNo)
            End Get
        End Property
    End Class

    ''' <summary>Data_n with 1-based indices; the Single view reads the same 32-bit words as floats.</summary>
    Public Class DataArray
        Private ReadOnly mySystem As ADwinSystem
        Private ReadOnly myNo As Integer

        Friend Sub New(ByVal system As ADwinSystem, ByVal dataNo As Integer)
            mySystem = system
            myNo = dataNo
        End Sub

        Private Function Range(ByVal start As Integer, ByVal count As Integer) As Integer()
            Dim words = mySystem.Device().Words(myNo)
            If start < 1 OrElse count < 0 OrElse start + count - 1 > words.Length - 1 Then
                Throw New ADwinSystemException($"Data_{myNo}: index {start} to {start + count - 1} is outside 1 to {words.Length - 1}.")
            End If
            Return words
        End Function

        Public Function GetAsInteger(ByVal start As Integer, ByVal count As Integer) As Integer()
            Return GetAsInteger(start, count, FirstArrayIndex.Zero)
        End Function

        ''' <summary>Zero: element 0 = Data[start]; One: element 1 = Data[start], element 0 unused.</summary>
        Public Function GetAsInteger(ByVal start As Integer, ByVal count As Integer, ByVal firstIndex As FirstArrayIndex) As Integer()
            Dim values(count - 1 + firstIndex) As Integer
            Array.Copy(Range(start, count), start, values, firstIndex, count)
            Return values
        End Function

        ''' <summary>Fills the caller's array from element 0 and returns it.</summary>
        Public Function GetAsInteger(ByVal start As Integer, ByVal count As Integer, ByVal values() As Integer) As Integer()
            If values.Length < count Then Throw New ADwinSystemException($"Data_{myNo}: array too small for {count} values.")
            Array.Copy(Range(start, count), start, values, 0, count)
            Return values
        End Function

        Public Function GetAsSingle(ByVal start As Integer, ByVal count As Integer) As Single()
            Dim words = Range(start, count)
            Dim values(count - 1) As Single
            For i = 0 To count - 1
                values(i) = SimulatedDevice.ToSingle(words(start + i))
            Next
            Return values
        End Function

        ''' <summary>Writes the whole array from index 1.</summary>
        Public Sub SetAsInteger(ByVal values() As Integer)
            SetAsInteger(1, values.Length, values)
        End Sub

        Public Sub SetAsInteger(ByVal start As Integer, ByVal count As Integer, ByVal values() As Integer)
            If values.Length < count Then Throw New ADwinSystemException($"Data_{myNo}: array holds less than {count} values.")
            Array.Copy(values, 0, Range(start, count), start, count)
            mySystem.Device().AfterWrite(New Write(MemoryKind.Data, myNo, start, count))
        End Sub
    End Class

    Public Class ParCollection
        Private ReadOnly mySystem As ADwinSystem
        Friend Sub New(ByVal system As ADwinSystem)
            mySystem = system
        End Sub
        Default Public ReadOnly Property Item(ByVal parNo As Integer) As Par
            Get
                SimulatedDevice.CheckPar(parNo)
                mySystem.Device()
                Return New Par(mySystem, parNo)
            End Get
        End Property
    End Class

    ''' <summary>Par_n, a global Integer variable of the device.</summary>
    Public Class Par
        Private ReadOnly mySystem As ADwinSystem
        Private ReadOnly myNo As Integer

        Friend Sub New(ByVal system As ADwinSystem, ByVal parNo As Integer)
            mySystem = system
            myNo = parNo
        End Sub

        Public Property Value As Integer
            Get
                Return mySystem.Device().Pars(myNo)
            End Get
            Set(ByVal value As Integer)
                Dim dev = mySystem.Device()
                dev.Pars(myNo) = value
                ' Here the simulated processes react to this write inside the call, whereas a real
                ' ADwin process runs on the device's own processor whether or not the PC reads or
                ' writes anything.
                dev.AfterWrite(New Write(MemoryKind.Par, myNo, myNo, 1))
            End Set
        End Property
    End Class

    Public Class FifoCollection
        Private ReadOnly mySystem As ADwinSystem
        Friend Sub New(ByVal system As ADwinSystem)
            mySystem = system
        End Sub
        Default Public ReadOnly Property Item(ByVal fifoNo As Integer) As Fifo
            Get
                mySystem.Device().Queue(fifoNo)
                Return New Fifo(mySystem, fifoNo)
            End Get
        End Property
    End Class

    ''' <summary>A FIFO of the device with a fixed capacity; reading removes values.</summary>
    Public Class Fifo
        Private ReadOnly mySystem As ADwinSystem
        Private ReadOnly myNo As Integer

        Friend Sub New(ByVal system As ADwinSystem, ByVal fifoNo As Integer)
            mySystem = system
            myNo = fifoNo
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mySystem.Device().Queue(myNo).Count
            End Get
        End Property

        Public ReadOnly Property Free As Integer
            Get
                ' Every FIFO has the same fixed capacity in this stub, while on a real device each
                ' FIFO is as large as its process declares it.
                Return SimulatedDevice.FifoCapacity - Count
            End Get
        End Property

        ''' <summary>Appends the values.</summary>
        Public Sub SetAsInteger(ByVal values() As Integer)
            Dim dev = mySystem.Device()
            Dim q = dev.Queue(myNo)
            If values.Length > SimulatedDevice.FifoCapacity - q.Count Then
                Throw New ADwinSystemException($"FIFO_{myNo}: no room for {values.Length} values ({SimulatedDevice.FifoCapacity - q.Count} free).")
            End If
            For Each v In values
                q.Enqueue(v)
            Next
            dev.AfterWrite(New Write(MemoryKind.Fifo, myNo, 1, values.Length))
        End Sub

        ''' <summary>Removes and returns the oldest count values.</summary>
        Public Function GetAsInteger(ByVal count As Integer) As Integer()
            Dim q = mySystem.Device().Queue(myNo)
            If count < 0 OrElse count > q.Count Then
                Throw New ADwinSystemException($"FIFO_{myNo}: {count} values asked, {q.Count} present.")
            End If
            Dim values(count - 1) As Integer
            For i = 0 To count - 1
                values(i) = q.Dequeue()
            Next
            Return values
        End Function
    End Class

End Namespace
