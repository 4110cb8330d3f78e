Imports ADpro
Namespace Global.Valdavio
''' <summary>
''' <para>This class is used to control all ADwin devices. The functionality is a mixture of the LibADwin Library
''' and the ADwin Runtime methods. That's the reason for some methods which are the same but used with different properties.</para>
''' <para>=>LibADwin
''' <code>
''' Dim d As AdwinClass
''' d.GetPar(3)
''' </code></para>
''' <para>=>Runtime
''' <code>
''' Dim d As AdwinClass
''' d.getPar(3)
''' </code></para>
''' <para>Both methods use the same functionality within this class.
''' </para>
''' </summary>
''' <remarks>LibADwin contains some methods more than this class. I have only picked out, which I like. Therefore the full functionality
''' is not realized, but the used commands like getPar, get_PData or processdelay were regarded.
''' This class is exactly LibADwin and Runtime support within one class
''' </remarks>
<System.CLSCompliant(True) _
, System.Runtime.InteropServices.ComVisible(False)> Public Class AdwinClass
    Dim deviceNummer As Short
    ''' <summary>
    ''' The minimum Adwin DeviceNumber
    ''' </summary>
    ''' <remarks></remarks>
    Public Const DeviceNoMin As Short = 1
    ''' <summary>
    ''' The maximum Adwin DeviceNumber
    ''' </summary>
    ''' <remarks></remarks>
    Public Const DeviceNoMax As Short = 32767
    ''' <summary>
    ''' The minimum Adwin ProcessNumber
    ''' </summary>
    ''' <remarks></remarks>
    Public Const ProcessNoMin As Short = 1
    ''' <summary>
    ''' The maximum Adwin ProcessNumber
    ''' </summary>
    ''' <remarks></remarks>
    Public Const ProcessNoMax As Short = 10

#Region " API-Functions "

    Private Declare Function Get_Known_Deviceno Lib "adwin32.dll" Alias "Get_Known_Deviceno" (ByRef devices As Short, ByRef count As Integer) As Short
    Private Declare Function ADGetConnectionTyp Lib "adwin32.dll" Alias "ADGetConnectionTyp" (ByVal deviceNo As Short) As Integer
    Private Declare Function get_dev_id Lib "adwin32.dll" Alias "get_dev_id" (ByVal deviceNo As Short, ByRef valA As Integer) As Integer
    Private Declare Function AD_Memory_all_byte Lib "adwin32.dll" Alias "AD_Memory_all_byte" (ByVal memorytype As Short, ByVal deviceNo As Short) As Integer
    Private Declare Function ADGetErrorCode Lib "adwin32.dll" () As Integer
    Private Declare Function ADGetErrorText Lib "adwin32.dll" (ByVal errorCode As Integer, ByVal text As String, ByVal laenge As Integer) As Integer
    Private Declare Function ADboot Lib "adwin32.dll" Alias "ADboot" (ByVal filename As String, ByVal deviceNo As Short, ByVal memsize As Integer, ByVal msgbox As Short) As Integer
    Private Declare Function ADBload Lib "adwin32.dll" Alias "ADBload" (ByVal filename As String, ByVal deviceNo As Short, ByVal msgbox As Short) As Short
    Private Declare Function ADB_Start Lib "adwin32.dll" Alias "ADB_Start" (ByVal processNo As Short, ByVal deviceNo As Short) As Short
    Private Declare Function ADB_Stop Lib "adwin32.dll" Alias "ADB_Stop" (ByVal processNo As Short, ByVal deviceNo As Short) As Short
    Private Declare Function Set_ADBPar Lib "adwin32.dll" Alias "Set_ADBPar" (ByVal index As Short, ByVal value As Integer, ByVal deviceNo As Short) As Short
    Private Declare Function Set_ADBFPar Lib "adwin32.dll" Alias "Set_ADBFPar" (ByVal index As Short, ByVal value As Single, ByVal deviceNo As Short) As Short
    Private Declare Function Get_ADBPar Lib "adwin32.dll" Alias "Get_ADBPar" (ByVal index As Short, ByVal deviceNo As Short) As Integer
    Private Declare Function Get_ADBFPar Lib "adwin32.dll" Alias "Get_ADBFPar" (ByVal index As Short, ByVal deviceNo As Short) As Single
    ''' <summary>
    ''' Set_Data_Long and Set_Data_Float both bind to the same native export, Set_Data, and differ
    ''' only in the ByRef element type. Passing the first array element ByRef hands the driver the
    ''' address of the array start, and it then reads count contiguous values from there. Get_Data,
    ''' Set_Fifo and Get_Fifo follow the same pattern.
    ''' </summary>
    Private Declare Function Set_Data_Long Lib "adwin32.dll" Alias "Set_Data" (ByRef data As Integer, ByVal dataType As Short, ByVal dataNo As Short, ByVal startIndex As Integer, ByVal count As Integer, ByVal deviceNo As Short) As Short
    Private Declare Function Set_Data_Float Lib "adwin32.dll" Alias "Set_Data" (ByRef data As Single, ByVal dataType As Short, ByVal dataNo As Short, ByVal startIndex As Integer, ByVal count As Integer, ByVal deviceNo As Short) As Short
    Private Declare Function Get_Data_Long Lib "adwin32.dll" Alias "Get_Data" (ByRef data As Integer, ByVal dataType As Short, ByVal dataNo As Short, ByVal startIndex As Integer, ByVal count As Integer, ByVal deviceNo As Short) As Short
    Private Declare Function Get_Data_Float Lib "adwin32.dll" Alias "Get_Data" (ByRef data As Single, ByVal dataType As Short, ByVal dataNo As Short, ByVal startIndex As Integer, ByVal count As Integer, ByVal deviceNo As Short) As Short
    Private Declare Function Get_Data_Length Lib "adwin32.dll" Alias "Get_Data_Length" (ByVal dataNo As Short, ByVal deviceNo As Short) As Integer
    Private Declare Function Set_Fifo_Long Lib "adwin32.dll" Alias "Set_Fifo" (ByRef data As Integer, ByVal dataType As Short, ByVal fifoNo As Short, ByVal count As Integer, ByVal deviceNo As Short) As Short
    Private Declare Function Set_Fifo_Float Lib "adwin32.dll" Alias "Set_Fifo" (ByRef data As Single, ByVal dataType As Short, ByVal fifoNo As Short, ByVal count As Integer, ByVal deviceNo As Short) As Short
    Private Declare Function Get_Fifo_Long Lib "adwin32.dll" Alias "Get_Fifo" (ByRef data As Integer, ByVal dataType As Short, ByVal fifoNo As Short, ByVal count As Integer, ByVal deviceNo As Short) As Short
    Private Declare Function Get_Fifo_Float Lib "adwin32.dll" Alias "Get_Fifo" (ByRef data As Single, ByVal dataType As Short, ByVal fifoNo As Short, ByVal count As Integer, ByVal deviceNo As Short) As Short
    Private Declare Function Get_Fifo_Count Lib "adwin32.dll" Alias "Get_Fifo_Count" (ByVal fifoNo As Short, ByVal deviceNo As Short) As Integer
    Private Declare Function Get_Fifo_Empty Lib "adwin32.dll" Alias "Get_Fifo_Empty" (ByVal fifoNo As Short, ByVal deviceNo As Short) As Integer
    Private Declare Function Clear_Fifo Lib "adwin32.dll" Alias "Clear_Fifo" (ByVal fifoNo As Short, ByVal deviceNo As Short) As Short

#End Region

#Region " Enumerations "

    ''' <summary>
    ''' Connection Types the ADwin-Device can be connected to the Computer.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ConnectionTypes As Integer
        ''' <summary>
        ''' The Device is connected Remote over the Network
        ''' </summary>
        ''' <remarks></remarks>
        TcpIp = 2
        ''' <summary>
        ''' The Device is connected Locally via USB
        ''' </summary>
        ''' <remarks></remarks>
        USB = 1
        ''' <summary>
        ''' The Device is connected Locally via ParallelPort
        ''' </summary>
        ''' <remarks></remarks>
        Port = 0
        ''' <summary>
        ''' The Device is connected Locally via USB, but not ready.
        ''' </summary>
        ''' <remarks></remarks>
        USBNotReady = 11
        ''' <summary>
        ''' The connection couldn't be determined.
        ''' </summary>
        ''' <remarks></remarks>
        Unknown = -1
    End Enum

    ''' <summary>
    ''' The memory which the ADbasic-compiler uses to save its data. These are Par- or FPar-Variables.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum MemoryTypes As Short
        ''' <summary>
        ''' Memory for Par- or FPar-Variables.
        ''' </summary>
        ''' <remarks></remarks>
        DM_LOCAL = 3
        ''' <summary>
        ''' Memory for the ADbasic-commands
        ''' </summary>
        ''' <remarks></remarks>
        PM_LOCAL = 1
        ''' <summary>
        ''' FIFO, DATA and STRING area.
        ''' </summary>
        ''' <remarks></remarks>
        DRAM_EXTERN = 4
        ''' <summary>
        ''' Memory for Long-Variables
        ''' </summary>
        ''' <remarks></remarks>
        EM_LOCAL = 2 
    End Enum

    ''' <summary>
    ''' ADwin processors
    ''' </summary>
    ''' <remarks>There are more than 3 processors but these are the ones which are interesting so far.</remarks>
    Public Enum CPUs
        T11 = 11
        T10 = 10
        T9 = 9
    End Enum

    ''' <summary>
    ''' The datatype of a variable.
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum DataType As System.Int16
        ''' <summary>
        ''' These values are passed unchanged as the dataType argument of the native Set_Data,
        ''' Get_Data, Set_Fifo and Get_Fifo calls, so they must match the codes the driver expects.
        ''' </summary>
        DataTypeLong = 2
        DataTypeFloat = 5
        DataTypeDouble = 6
    End Enum

#End Region

    ''' <summary>
    ''' This class contains several CpuTypes.
    ''' </summary>
    ''' <remarks>The number of ADwin processors is greater than three but
    ''' so far these are the relevant ones. So it is adjustable, if ADwin
    ''' extends their product range.</remarks>
    Public Class Cpu
        ''' <summary>
        ''' Sets the enumeration for the CpuType
        ''' </summary>
        ''' <remarks></remarks>
        Private _cpu As CPUs
        Private _NameBetriebssystemdatei As String

#Region " Constructor "

        ''' <summary>
        ''' Creates a new Cpu object on the basis of a ADwin processor.
        ''' </summary>
        ''' <param name="Cpu">ADwin processor, which needs to be mapped.</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal Cpu As CPUs)
            _cpu = Cpu
        End Sub

#End Region

#Region " Getter "

        ''' <summary>
        ''' Represents the three ADwin processors of the passed instance of "CPUs"-Enumeration.
        ''' </summary>
        ''' <value></value>
        ''' <returns>The current object of the ADwin processor.</returns>
        ''' <remarks></remarks>
        Public ReadOnly Property n() As CPUs
            Get
                Return _cpu
            End Get
        End Property

        ''' <summary>
        ''' Gets the string-representation of the ADwin processor.
        ''' </summary>
        ''' <value></value>
        ''' <returns>A string.</returns>
        ''' <remarks></remarks>
        Public ReadOnly Property CpuName() As String
            Get
                ' This returns the enum member name, for example "T10".
                Return n.ToString
            End Get
        End Property

        ''' <summary>
        ''' Returns the filename of an (actually) available ADwin processor.
        ''' </summary>
        ''' <value></value>
        ''' <returns>A string.</returns>
        ''' <remarks></remarks>
        Public ReadOnly Property NameBetriebssystemdatei() As String
            Get
                ' A CPUs value not listed below returns Nothing. The names are bare file names,
                ' while Boot expects a complete path.
                Dim text As String = Nothing
                Select Case (n)
                    Case Valdavio.AdwinClass.CPUs.T9
                        text = "adwin9.btl"
                    Case Valdavio.AdwinClass.CPUs.T10
                        text = "adwin10.btl"
                    Case Valdavio.AdwinClass.CPUs.T11
                        text = "adwin11.btl"
                End Select
                Return text
            End Get
        End Property

#End Region
    End Class

#Region " Shared methods "

    ''' <summary>
    ''' This function searches for ADwin devices, which are connected to the computer.
    ''' </summary>
    ''' <returns>An array of the known ADwin DeviceNumbers which exist.</returns>
    ''' <remarks></remarks>
    Public Shared Function GetKnownDeviceNumbers() As Integer()
        Try
            Dim numberOfDevices As Integer = 0
            Dim devices As Short = 0
            ' The first call passes a single Short only to learn how many devices exist. A return
            ' value of 0 is treated as failure.
            If Get_Known_Deviceno(devices, numberOfDevices) = 0 Then Throw New Exception()
            If numberOfDevices > 0 Then
                Dim DevicenumberArray(numberOfDevices - 1) As Integer
                Dim shortDNumberArray(numberOfDevices - 1) As Short
                ' The second call passes the first element of an array sized to the reported
                ' count, so the driver can write every device number into it. A return value of 1
                ' is treated as failure here.
                If Get_Known_Deviceno(shortDNumberArray(0), numberOfDevices) = 1 Then Throw New Exception()

                For i As Integer = 0 To numberOfDevices - 1
                    DevicenumberArray(i) = shortDNumberArray(i)
                Next i
                ' The device numbers are widened from Short to Integer and returned in ascending
                ' order, whatever order the driver lists them in.
                System.Array.Sort(DevicenumberArray)
                Return DevicenumberArray
            End If
            ' No devices and any failure both return Nothing, never an empty array. Callers must
            ' test for Nothing before using the result.
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' This function reads out the ConnectionType of a ADWIN-Device which is connected to the System.
    ''' </summary>
    ''' <param name="DeviceNo">DeviceNumber of the ADWIN-Device.</param>
    ''' <returns>A valid ConnectionType or Unknown in case of an Error.</returns>
    ''' <remarks></remarks>
    Public Shared Function GetConnectionType(ByVal DeviceNo As Integer) As ConnectionTypes
        Dim ConnectionType As New ConnectionTypes
        ConnectionType = ConnectionTypes.Unknown
        Try
            ' CType does not validate the value, so a driver code outside the enum passes through
            ' as an undefined ConnectionTypes value. Only a DeviceNo that overflows CShort, or a
            ' failing call, yields Unknown here.
            ConnectionType = CType(ADGetConnectionTyp(CShort(DeviceNo)), ConnectionTypes)
        Catch ex As Exception
            ConnectionType = ConnectionTypes.Unknown
        End Try
        Return ConnectionType
    End Function

    ''' <summary>
    ''' This function resolves the Linkaddress of a ADwin device. The LinkAddress is the LPT-Port in case of a "local" device.
    ''' </summary>
    ''' <param name="DeviceNo">DeviceNumber of the ADwin device.</param>
    ''' <returns>Link Address string.</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDevId(ByVal DeviceNo As Integer) As String()
        ' The result always has two slots. Slot 0 holds the LPT port, the IP, or the USB ID. Slot
        ' 1 holds the MAC for TcpIp only and stays Nothing otherwise. For a connection value
        ' outside the listed cases, both slots stay Nothing.
        Dim devId As String() = New String(1) {}
        Try
            Select Case GetConnectionType(DeviceNo)
                Case ConnectionTypes.Port
                    devId(0) = GetLinkAddress(DeviceNo)
                Case ConnectionTypes.TcpIp
                    ' Three Integers are needed because GetMac reads indexes 0 and 1 and GetIp
                    ' reads index 2. Passing buffer(0) ByRef lets the driver fill all three.
                    Dim buffer As Integer() = New Integer(2) {}
                    ' get_dev_id returns 0 on success. Any other value is turned into an
                    ' exception, not an empty ID.
                    If get_dev_id(CShort(DeviceNo), buffer(0)) = 0 Then
                        devId(0) = GetIp(buffer)
                        devId(1) = GetMac(buffer)
                    Else
                        Throw New Exception("Device ID could not be determined.")
                    End If
                Case ConnectionTypes.USBNotReady, ConnectionTypes.USB
                    Dim buffer2 As Integer() = New Integer(0) {}
                    If get_dev_id(CShort(DeviceNo), buffer2(0)) = 0 Then
                        devId(0) = buffer2(0).ToString()
                    Else
                        Throw New Exception("Device ID could not be determined.")
                    End If
                ' Unknown produces "-" in slot 0 so callers can display something, while Port,
                ' TcpIp and the USB cases raise on failure.
                Case ConnectionTypes.Unknown
                    devId(0) = "-"
            End Select
        Catch ex As Exception
            Throw ex
        End Try
        Return devId
    End Function

#End Region

#Region " Device methods "

    ''' <summary>
    ''' This function "reads" the IP from a passed IntArray.
    ''' </summary>
    ''' <param name="valueArray">The array from which the IP shall be retrieved.</param>
    ''' <returns>A string which represents the IP.</returns>
    ''' <remarks></remarks>
    Private Shared Function GetIp(ByVal valueArray As Integer()) As String
        Dim text As String = Nothing
        Try
            Dim bytes As Byte() = BitConverter.GetBytes(valueArray(2))
            For i As Integer = 0 To 3
                text &= bytes(i).ToString
                If (i < 3) Then
                    text = text & "."
                End If
            Next
        Catch exception As Exception
            Throw New Exception("IP Address could not be determined.")
        End Try
        Return text
    End Function

    ''' <summary>
    ''' This function "reads" the MAC Address from a passed IntArray.
    ''' </summary>
    ''' <param name="valueArray">The array from which the MAC shall be retrieved.</param>
    ''' <returns>A String which represents the MAC Address.</returns>
    ''' <remarks></remarks>
    Private Shared Function GetMac(ByVal valueArray As Integer()) As String
        Dim text As String = Nothing
        Try
            ' The MAC is assembled in an 8-byte buffer: valueArray(1) fills bytes 0-3 and
            ' valueArray(0) fills bytes 4-7. Only bytes 5 down to 0 are printed, so the upper two
            ' bytes of valueArray(0) are ignored. Example: valueArray(0) = &H00000A0B and
            ' valueArray(1) = &H0C0D0E0F give "0A-0B-0C-0D-0E-0F".
            Dim buffer = New Byte(7) {}
            BitConverter.GetBytes(valueArray(1)).CopyTo(buffer, 0)
            BitConverter.GetBytes(valueArray(0)).CopyTo(buffer, 4)
            For i As Integer = 5 To 0 Step -1
                ' Hex returns no leading zero for values below 16, so single digits are padded to
                ' keep every group two characters wide.
                Dim str As String = Hex(CInt(buffer(i))).ToUpper
                If (str.Length = 1) Then
                    str = "0" & str
                End If
                text &= str
                If (i > 0) Then
                    text &= "-"
                End If
            Next
        Catch exception As Exception
            Throw New Exception("MAC Address could not be determined.")
        End Try
        Return text
    End Function

    ''' <summary>
    ''' This function resolves the linkaddress of a device. The link address is the LPT-Port if the device uses this connectiontype.
    ''' If the device doesn't use a Port, a new Exception will be thrown.
    ''' </summary>
    ''' <param name="DeviceNo">Number of the device.</param>
    ''' <returns>Int32</returns>
    ''' <remarks></remarks>
    Private Shared Function GetLinkAddress(ByVal DeviceNo As Integer) As String
        Dim linkAddress As String = Nothing
        Dim keyLink As Microsoft.Win32.RegistryKey = _
                                Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Services\ADwin\Config", False)
        Try
            Dim sKeys As String() = keyLink.GetSubKeyNames
            ' Every subkey under the ADwin Config key is scanned. If several entries share the
            ' device number, the last one found wins. If none matches, Nothing is returned.
            For i As Integer = 0 To sKeys.Length - 1
                Dim key As Microsoft.Win32.RegistryKey = keyLink.OpenSubKey(sKeys(i), False)
                ' A subkey without a DeviceNo value yields -1, which can never equal a valid
                ' device number, because DeviceNoMin is 1.
                If (Convert.ToInt32(key.GetValue("DeviceNo", -1)) = DeviceNo) Then
                    ' A matching subkey without a PortNo value yields the string "-1", not
                    ' Nothing.
                    linkAddress = key.GetValue("PortNo", -1).ToString
                End If
                key.Close()
            Next
        Catch exception As Exception
            Throw New Exception("Link Address could not be determined.")
        Finally
            keyLink.Close()
        End Try
        Return linkAddress
    End Function

#Region " Explicit Device methods "

#Region " Boot and Load "

    ''' <summary>
    ''' This function boots an ADwin device.
    ''' </summary>
    ''' <param name="filename">The name of the file with the complete path.</param>
    ''' <remarks></remarks>
    Public Sub Boot(ByVal filename As String)
        Try
            ' The driver's return value is ignored. Failure is detected only through the error
            ' code that CheckForErrors reads right after the call, so that check must stay
            ' directly behind every driver call.
            ADboot(filename, DeviceNo, 0, 0)
            CheckForErrors()
        Catch ex As AdwinException
            ' An AdwinException is rethrown so the driver's error text reaches the caller. Any
            ' other exception is replaced by a fixed message naming this method.
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Sub Boot).")
        End Try
    End Sub

    ''' <summary>
    ''' This function loads a process into the processor.
    ''' </summary>
    ''' <param name="filename">The name of the file with the complete path.</param>
    ''' <remarks></remarks>
    Public Sub LoadProcess(ByVal filename As String)
        Try
            ADBload(filename, DeviceNo, 0)
            CheckForErrors()
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Sub LoadProcess).")
        End Try
    End Sub

#End Region

#Region " Start and Stop "

    ''' <summary>
    ''' This function starts a process of the Adwin device.
    ''' </summary>
    ''' <param name="ProcessNo">Number of the process to be started (1 to 10).</param>
    ''' <remarks></remarks>
    Public Sub StartProcess(ByVal ProcessNo As Short)
        Try
            ' ProcessNo is passed to the driver without TestProcessNo, so an out-of-range number
            ' is reported only through the driver's error code.
            ADB_Start(ProcessNo, DeviceNo)
            CheckForErrors()
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Sub StartProcess).")
        End Try
    End Sub

    ''' <summary>
    ''' This function stops a process of the Adwin device.
    ''' </summary>
    ''' <param name="ProcessNo">Number of the process to be stopped.</param>
    ''' <remarks></remarks>
    Public Sub StopProcess(ByVal ProcessNo As Short)
        Try
            Dim result As Short = ADB_Stop(ProcessNo, DeviceNo)
            CheckForErrors()
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Sub StopProcess).")
        End Try
    End Sub

#End Region

#Region " Par and FPar "

    ''' <summary>
    ''' This method returns the still available memory in a selected memory type.
    ''' </summary>
    ''' <param name="MemoryType">Memory type for which information about the free memory should be generated.</param>
    ''' <returns>Available memory size in bytes or a negative error number.</returns>
    ''' <remarks></remarks>
    Public Function GetFreeMemory(ByVal MemoryType As MemoryTypes) As Integer
        Try
            ' The memory type is passed to the driver as its Short enum value. For example,
            ' DRAM_EXTERN is sent as 4.
            Dim length As Integer = AD_Memory_all_byte(CType(MemoryType, Short), DeviceNo)
            CheckForErrors()
            Return length
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Function GetPar).")
        End Try
    End Function

    ''' <summary>
    ''' This function sets a Par Variable of the Adwin device.
    ''' </summary>
    ''' <param name="ParNo">Index for the selected Par variable.</param>
    ''' <param name="Value">Value which holds the Par Variable.</param>
    ''' <remarks></remarks>
    Public Sub SetPar(ByVal ParNo As Short, ByVal Value As Integer)
        Try
            Set_ADBPar(ParNo, Value, DeviceNo)
            CheckForErrors()
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Sub SetPar).")
        End Try
    End Sub

    ''' <summary>
    ''' This function sets a FPar Variable of the Adwin device.
    ''' </summary>
    ''' <param name="FParNo">Index for the selected FPar variable.</param>
    ''' <param name="Value">Value which holds the FPar Variable.</param>
    ''' <remarks></remarks>
    Public Sub SetFPar(ByVal FParNo As Short, ByVal Value As Single)
        Try
            Set_ADBFPar(FParNo, Value, DeviceNo)
            CheckForErrors()
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Sub SetFPar).")
        End Try
    End Sub

    ''' <summary>
    ''' This function returns a Par Variable of the Adwin device.
    ''' </summary>
    ''' <param name="ParNo">Index which determines the Par Variable.</param>
    ''' <returns>A Par value.</returns>
    ''' <remarks></remarks>
    Public Function GetPar(ByVal ParNo As Short) As Integer
        Try
            Dim result As Integer = Get_ADBPar(ParNo, DeviceNo)
            CheckForErrors()
            Return result
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Function GetPar).")
        End Try
    End Function

    ''' <summary>
    ''' This function returns a FPar Variable of the Adwin device.
    ''' </summary>
    ''' <param name="FParNo">Index which determines the FPar Variable.</param>
    ''' <returns>A FPar value.</returns>
    ''' <remarks></remarks>
    Public Function GetFPar(ByVal FParNo As Short) As Single
        Try
            Dim result As Single = Get_ADBFPar(FParNo, DeviceNo)
            CheckForErrors()
            Return result
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Function GetFPar).")
        End Try
    End Function

#End Region

#Region " Data Variables "

    ''' <summary>
    ''' This function reads a DataBlock of type Long from the Adwin device.
    ''' To select the right DATA-Variable(s) you have to define two indexes "StartIndex" and "NumberOfElements".
    ''' </summary>
    ''' <param name="DataNo">Index to select the data field.</param>
    ''' <param name="StartIndex">Index which defines the element as starting point you want to select.</param>
    ''' <param name="NumberOfElements">Number of values you want to receive from the Adwin device.</param>
    ''' <returns>An array of type "Integer" which holds the values of the DATA-variables.</returns>
    ''' <remarks></remarks>
    Public Function GetDataLong(ByVal DataNo As Short, ByVal StartIndex As Integer, ByVal NumberOfElements As Integer) As Integer()
        Try
            Dim maxItem As Integer = GetDataLength(DataNo)
            ' Indexes are treated as 1-based: the last requested element, StartIndex +
            ' NumberOfElements - 1, must not exceed the field length. Example: for a field of 100,
            ' StartIndex 91 with 10 elements reaches 100 and passes, while 11 elements would reach
            ' 101 and throw. StartIndex below 1 is not checked here.
            If ((StartIndex + NumberOfElements) - 1) > maxItem Then Throw New AdwinException("Index out of range.")
            ' With NumberOfElements = 0 the array is empty, so data(0) throws and the caller
            ' receives the generic internal-error AdwinException.
            Dim data As Integer() = New Integer(NumberOfElements - 1) {}
            Get_Data_Long(data(0), DataType.DataTypeLong, DataNo, StartIndex, NumberOfElements, DeviceNo)
            CheckForErrors()
            Return data
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Function GetDataLong).")
        End Try
    End Function

    ''' <summary>
    ''' This function allocates a DataBlock of type Long to the Adwin device.
    ''' To select the right DATA-variable(s) you have to define the DataNumber and an Index from which
    ''' position in the DATA-field you want to savethe passed Array of values.
    ''' </summary>
    ''' <param name="Data">An array of type Long with values from the control program.</param>
    ''' <param name="DataNo">Index which selects the DataField.</param>
    ''' <param name="StartIndex">Index from which you want to fill the DATA-Block.</param>
    ''' <remarks></remarks>
    Public Sub SetDataLong(ByVal Data As Integer(), ByVal DataNo As Short, ByVal StartIndex As Integer)
        Try
            ' Data must hold at least one element. Nothing or an empty array fails on Data(0) and
            ' is reported as an internal error. The write is not checked against GetDataLength.
            Set_Data_Long(Data(0), DataType.DataTypeLong, DataNo, StartIndex, Data.Length, DeviceNo)
            CheckForErrors()
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Sub SetDataLong).")
        End Try
    End Sub

    ''' <summary>
    ''' This function reads a DataBlock of type Float from the Adwin device.
    ''' To select the right DATA-Variable(s) you have to define two indexes "StartIndex" and "NumberOfElements".
    ''' </summary>
    ''' <param name="DataNo">Index to select the data field.</param>
    ''' <param name="StartIndex">Index which defines the element as starting point you want to select.</param>
    ''' <param name="NumberOfElements">Number of values you want to receive from the Adwin device.</param>
    ''' <returns>An array of type "Single" which holds the values of the DATA-variables.</returns>
    ''' <remarks></remarks>
    Public Function GetDataFloat(ByVal DataNo As Short, ByVal StartIndex As Integer, ByVal NumberOfElements As Integer) As Single()
        Try
            Dim maxItem As Integer = GetDataLength(DataNo)
            If ((StartIndex + NumberOfElements) - 1) > maxItem Then Throw New AdwinException("Index out of range.")
            Dim data As Single() = New Single(NumberOfElements - 1) {}
            Get_Data_Float(data(0), DataType.DataTypeFloat, DataNo, StartIndex, NumberOfElements, DeviceNo)
            CheckForErrors()
            Return data
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Function GetDataFloat).")
        End Try
    End Function

    ''' <summary>
    ''' This function allocates a DataBlock of type Float to the Adwin device.
    ''' To select the right DATA-variable(s) you have to define the DataNumber and an Index from which
    ''' position in the DATA-field you want to savethe passed Array of values.
    ''' </summary>
    ''' <param name="Data">An array of type Long with values from the control program.</param>
    ''' <param name="DataNo">Index which selects the DataField.</param>
    ''' <param name="StartIndex">Index from which you want to fill the DATA-Block.</param>
    ''' <remarks></remarks>
    Public Sub SetDataFloat(ByVal Data As Single(), ByVal DataNo As Short, ByVal StartIndex As Integer)
        Try
            Set_Data_Float(Data(0), DataType.DataTypeFloat, DataNo, StartIndex, Data.Length, DeviceNo)
            CheckForErrors()
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Sub SetDataFloat).")
        End Try
    End Sub

    ''' <summary>
    ''' This function returns the length of the selected DATA-Field.
    ''' </summary>
    ''' <param name="DataNo">Index which determines the DATA-Field.</param>
    ''' <returns>Number of elements a DataField contains.</returns>
    ''' <remarks></remarks>
    Public Function GetDataLength(ByVal DataNo As Short) As Integer
        Try
            Dim length As Integer = Get_Data_Length(DataNo, DeviceNo)
            CheckForErrors()
            Return length
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Function GetDataLength).")
        End Try
    End Function

#End Region

#Region " Fifo "

    ''' <summary>
    ''' This function reads the fifo from the Adwin device as extended precision values of type Long.
    ''' Before the fifo will be received to the control program you have to define an Index which determines
    ''' the required fifo.
    ''' </summary>
    ''' <param name="FifoNo">Index to select the fifo memory.</param>
    ''' <param name="NumberOfElements">The number of elements you want to receive from the Adwin device.</param>
    ''' <returns>An array of Long values.</returns>
    ''' <remarks></remarks>
    Public Function GetFifoLong(ByVal FifoNo As Short, ByVal NumberOfElements As Integer) As Integer()
        Try
            ' The FIFO fill level is not checked before reading. Callers should compare
            ' NumberOfElements with the count from the driver first, and 0 elements fails on
            ' data(0) as in GetDataLong.
            Dim data As Integer() = New Integer(NumberOfElements - 1) {}
            Get_Fifo_Long(data(0), DataType.DataTypeLong, FifoNo, NumberOfElements, DeviceNo)
            CheckForErrors()
            Return data
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Function GetFifoLong).")
        End Try
    End Function

    ''' <summary>
    ''' This function reads the fifo from the Adwin device as extended precision values of type Float.
    ''' Before the fifo will be received to the control program you have to define an Index which determines
    ''' the required fifo.
    ''' </summary>
    ''' <param name="FifoNo">Index to select the fifo memory.</param>
    ''' <param name="NumberOfElements">The number of elements you want to receive from the Adwin device.</param>
    ''' <returns>An array of Single values.</returns>
    ''' <remarks></remarks>
    Public Function GetFifoFloat(ByVal FifoNo As Short, ByVal NumberOfElements As Integer) As Single()
        Try
            Dim data As Single() = New Single(NumberOfElements - 1) {}
            Get_Fifo_Float(data(0), DataType.DataTypeFloat, FifoNo, NumberOfElements, DeviceNo)
            CheckForErrors()
            Return data
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Function GetFifoFloat).")
        End Try
    End Function

    ''' <summary>
    ''' To write values to the fifo you have to pass an array and define an Index which determines
    ''' the number of fifo you want to send the data.
    ''' </summary>
    ''' <param name="Data">An array which holds values of type Long.</param>
    ''' <param name="FifoNo">Index which determines the fifo.</param>
    ''' <remarks></remarks>
    Public Sub SetFifoLong(ByVal Data As Integer(), ByVal FifoNo As Short)
        Try
            Set_Fifo_Long(Data(0), DataType.DataTypeLong, FifoNo, Data.Length, DeviceNo)
            CheckForErrors()
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Sub SetFifoLong).")
        End Try
    End Sub

    ''' <summary>
    ''' To write values to the fifo you have to pass an array and define an Index which determines
    ''' the number of fifo you want to send the data.
    ''' </summary>
    ''' <param name="Data">An array which holds values of type Float.</param>
    ''' <param name="FifoNo">Index which determines the fifo.</param>
    ''' <remarks></remarks>
    Public Sub SetFifoFloat(ByVal Data As Single(), ByVal FifoNo As Short)
        Try
            Set_Fifo_Float(Data(0), DataType.DataTypeFloat, FifoNo, Data.Length, DeviceNo)
            CheckForErrors()
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Sub SetFifoFloat).")
        End Try
    End Sub

    ''' <summary>
    ''' This function clears the fifo so that the fifo is empty.
    ''' </summary>
    ''' <param name="FifoNo">Index which determines the fifo.</param>
    ''' <remarks></remarks>
    Public Sub ClearFifo(ByVal FifoNo As Short)
        Try
            Clear_Fifo(FifoNo, DeviceNo)
            CheckForErrors()
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Sub ClearFifo).")
        End Try
    End Sub

    ''' <summary>
    ''' This function returns the information if the Fifo is empty or not.
    ''' </summary>
    ''' <param name="FifoNo">Index which determines the Fifo.</param>
    ''' <returns>1 if the fifo is empty, 0 if there is still data in the fifo.</returns>
    ''' <remarks></remarks>
    Public Function GetFifoEmpty(ByVal FifoNo As Short) As Integer
        Try
            Dim result As Integer = Get_Fifo_Empty(FifoNo, DeviceNo)
            CheckForErrors()
            Return result
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Function GetFifoEmpty).")
        End Try
    End Function

    ''' <summary>
    ''' This function returns the information if the Fifo is full or not.
    ''' </summary>
    ''' <param name="FifoNo">Index which determines the Fifo.</param>
    ''' <returns>1 if the fifo is full, 0 if there is still possibility to set new data to the fifo.</returns>
    ''' <remarks></remarks>
    Public Function GetFifoFull(ByVal FifoNo As Short) As Integer
        Try
            Dim result As Integer = Get_Fifo_Count(FifoNo, DeviceNo)
            CheckForErrors()
            Return result
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Function GetFifoFull).")
        End Try
    End Function

#End Region

#Region " Process delay "

    ''' <summary>
    ''' This function reads the Process delay time of running processes.
    ''' If you want to get it, define an Index which determines the process.
    ''' The Process delay is returned in multiples of the ADwin clock cycle.
    ''' </summary>
    ''' <param name="ProcessNo">Number of the process.</param>
    ''' <returns>The actual process delay.</returns>
    ''' <remarks></remarks>
    Public Function GetProcessdelay(ByVal ProcessNo As Short) As Integer
        Try
            ' The process number is validated before the index arithmetic, so only Par 91 to Par
            ' 100 can be read through this method. Example: process 3 reads Par 93.
            TestProcessNo(ProcessNo)
            ' Par 91 corresponds to process 1, etc.
            Dim processdelay As Integer = GetPar(CShort(ProcessNo + 90))
            CheckForErrors()
            Return processdelay
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Function GetProcessdelay).")
        End Try
    End Function

    ''' <summary>
    ''' The Process delay is set in multiples of the ADwin clock cycle. With this function you can set the execution frequency
    ''' of a process.
    ''' </summary>
    ''' <param name="ProcessNo">Number of the process.</param>
    ''' <param name="Processdelay">Number which specifies the process delay time.</param>
    ''' <remarks></remarks>
    Public Sub SetProcessdelay(ByVal ProcessNo As Short, ByVal Processdelay As Integer)
        Try
            ' Validation comes first so an invalid process number never writes to a Par outside 91
            ' to 100.
            TestProcessNo(ProcessNo)
            ' Zero and negative delays are rejected before anything is written. No upper limit is
            ' applied here.
            If Processdelay < 1 Then Throw New AdwinException("Das Prozessdelay wurde zu klein gewählt.")
            ' Par 91 corresponds to process 1, etc.
            SetPar(CShort(ProcessNo + 90), Processdelay)
            CheckForErrors()
        Catch ex As AdwinException
            Throw ex
        Catch ex As Exception
            Throw New AdwinException("Interner Fehler (Function SetProcessdelay).")
        End Try
    End Sub

#End Region

#End Region

#End Region

#Region " Constructor "

    ''' <summary>
    ''' This constructor creates an object of the Adwin device.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Any exception here, including a failure to load adwin32.dll, is swallowed, so
        ' construction never fails. This call also reads and discards any pending driver error
        ' code. deviceNummer stays 0, which is below DeviceNoMin, until DeviceNo is set, and calls
        ' made before that pass device 0 to the driver.
        Try
            CheckForErrors()
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " Getter and Setter "

    ''' <summary>
    ''' DeviceNumber of the Adwin device.
    ''' </summary>
    ''' <value>The Number has to be between 1 and 32.767</value>
    ''' <returns>An Int16.</returns>
    ''' <remarks></remarks>
    Public Property DeviceNo() As Short
        Get
            Return Me.deviceNummer
        End Get
        Set(ByVal Value As Short)
            ' Because Value is a Short, it can never exceed 32767. In practice only values below 1
            ' are rejected.
            If (Value < DeviceNoMin) Or (Value > DeviceNoMax) Then
                Throw New AdwinException(String.Format("Die übergebene DeviceNo liegt ausserhalb des zulässigen Wertebereichs ({0}-{1}.", DeviceNoMin, DeviceNoMax))
            Else
                Me.deviceNummer = Value
            End If
        End Set
    End Property

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' This function checks if a error occured. A new exception will be thrown if a error occured.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckForErrors()
        Try
            Dim errorNo As Integer = ADGetErrorCode()
            ' Option Strict is off, so the Integer error code converts to Boolean here: any
            ' non-zero code, negative ones included, counts as an error and throws. Zero means the
            ' last driver call succeeded.
            If errorNo Then
                ' The driver writes the error text into this 255-character buffer. A VB Declare
                ' passes a ByVal String to the DLL as a writable character buffer and copies the
                ' result back into source, so the buffer must be pre-sized before the call.
                Dim source As String = New String(" ", 255)
                Dim lenght As Integer = ADGetErrorText(errorNo, source, source.Length)
                ' The returned length is treated as including one trailing character, which is cut
                ' off. If the driver reports a length of 0, Substring throws
                ' ArgumentOutOfRangeException instead of AdwinException, and the public callers
                ' turn that into their generic internal-error message.
                Throw New AdwinException(source.Substring(0, (lenght - 1)))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' This function tests if the ProcessNo is valid because we have a range of possible values from 1 to 10 for a process.
    ''' </summary>
    ''' <param name="ProcessNo"></param>
    ''' <remarks></remarks>
    Private Sub TestProcessNo(ByVal ProcessNo As Short)
        ' The range 1 to 10 also bounds the process-delay Par indexes 91 to 100 used above.
        If (ProcessNo < ProcessNoMin) OrElse (ProcessNo > ProcessNoMax) Then
            Throw New AdwinException(String.Format("Prozessnummer ungültig, muss {0:D}..{1:D} betragen.", ProcessNoMin, ProcessNoMax))
        End If
    End Sub

#End Region

End Class
End Namespace
