' Holds the data behind the device-number combo box: DeviceNumberClass stores one ADwin device
' number plus its connection details, and the event argument and exception types carry values for
' the DeviceNumber control. DeviceNumberClass reads its connection type from AdwinDll when it is
' constructed. It fetches link address, IP, MAC or USB serial only when updateInfos is called,
' taking them from the registry or from the DLL's device ID array depending on the connection
' type. CompareTo orders instances by device number and also accepts a plain Integer, so a sorted
' list of these objects can be binary-searched by number.
Option Explicit On
Option Strict On

'---------------------------------------------------------------------------------------------
#Region "Eventargs"

''' <summary>
''' Carries the device number that vanished from the registered list; DeviceNumber raises it after a
''' rebuild when the previous selection can no longer be restored.
''' </summary>
Public Class DeviceNumberExpiredEventArgs
    Inherits EventArgs

    Dim myExpiredDeviceNo As Integer

    Sub New(ByVal ExpiredDeviceNo As Integer)
        myExpiredDeviceNo = ExpiredDeviceNo
    End Sub

    Public ReadOnly Property ExpiredDeviceNo() As Integer
        Get
            Return myExpiredDeviceNo
        End Get
    End Property

End Class

''' <summary>
''' Carries the device number selected before the change; the new one is read from the control's
''' DeviceNo.
''' </summary>
Public Class DeviceNumberChangedEventArgs
    Inherits EventArgs

    Dim myOldDeviceNo As Integer

    Sub New(ByVal OldDeviceNo As Integer)
        myOldDeviceNo = OldDeviceNo
    End Sub

    Public ReadOnly Property OldDeviceNo() As Integer
        Get
            Return myOldDeviceNo
        End Get
    End Property

End Class

#End Region

'--------------------------------------------------------------------------------------------
#Region "Eigene Exceptions"

''' <summary>
''' Thrown by the DeviceNumber.DeviceNo setter for values outside 0 to 4095, and only while
''' ThrowException is True.
''' </summary>
Public Class DeviceNumberOutOfRangeException
    Inherits ApplicationException

    Public Sub New()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
    End Sub
End Class

Public Class DeviceNumberNullException
    Inherits ApplicationException

    Public Sub New()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
    End Sub
End Class

''' <summary>
''' Thrown by the DeviceNumber.DeviceNo setter when a number in range is not in the registered list,
''' and only while ThrowException is True.
''' </summary>
Public Class DeviceNumberUnknownException
    Inherits ApplicationException

    Public Sub New()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
    End Sub
End Class

#End Region
'---------------------------------------------------------------------------------------------

Public Class DeviceNumberClass
    Implements IComparable

    Private myDeviceNo As Integer
    Private myConnectionType As Integer
    ''' <summary>
    ''' Stays -1 until updateInfos finds a USB connection and the DLL returns the device ID.
    ''' </summary>
    Private myUsbSerialNo As Integer
    Private myLinkAddress As Integer
    Private myIp As String
    Private myMac As String

    Public ReadOnly Property DeviceNo() As Integer
        Get
            Return myDeviceNo
        End Get
    End Property

    Public ReadOnly Property ConnectionType() As Integer
        Get
            Return myConnectionType
        End Get
    End Property

    Public ReadOnly Property Ip() As String
        Get
            Return myIp
        End Get
    End Property

    Public ReadOnly Property Mac() As String
        Get
            Return myMac
        End Get
    End Property

    Public ReadOnly Property UsbSerialNo() As Integer
        Get
            Return myUsbSerialNo
        End Get
    End Property

    Public ReadOnly Property LinkAddress() As Integer
        Get
            Return myLinkAddress
        End Get
    End Property

    ''' <summary>
    ''' Scans every subkey under the ADwin Config key and returns the PortNo of a subkey whose
    ''' DeviceNo matches; the loop does not stop at a hit, so the last matching subkey wins. Returns
    ''' -1 if nothing matches, if a value is missing, or if the key cannot be opened, because the
    ''' Nothing key throws inside the Try.
    ''' </summary>
    Private Function getLinkAddress() As Integer
        Dim registryKey As Microsoft.Win32.RegistryKey
        Dim subkeynames() As String
        Dim i As Integer
        Dim subKey As Microsoft.Win32.RegistryKey

        getLinkAddress = -1
        registryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Services\ADwin\Config", False)

        Try
            subkeynames = registryKey.GetSubKeyNames()
            For i = 0 To subkeynames.Length - 1
                subKey = registryKey.OpenSubKey(subkeynames(i), False)
                If Convert.ToInt32(subKey.GetValue("DeviceNo", -1)) = myDeviceNo Then
                    getLinkAddress = Convert.ToInt32(subKey.GetValue("PortNo", -1))
                End If
                subKey.Close()
            Next

        Catch ex As Exception
            getLinkAddress = -1
        Finally
            If registryKey IsNot Nothing Then registryKey.Close()
        End Try

    End Function

    Private Function getIp(ByVal valueArray() As Integer) As String
        Dim i As Integer
        Dim byteArray() As Byte

        getIp = Nothing

        Try
            byteArray = BitConverter.GetBytes(valueArray(2))
            For i = 0 To 3
                getIp += byteArray(i).ToString
                If i < 3 Then getIp += "."
            Next
        Catch
            getIp = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds six dash-separated hex pairs: element 1 fills bytes 0 to 3, element 0 fills bytes 4
    ''' to 7, and the loop prints from byte 5 down. Example: element 0 = &amp;H0000A1B2, element 1 =
    ''' &amp;HC3D4E5F6 gives "A1-B2-C3-D4-E5-F6".
    ''' </summary>
    Private Function getMac(ByVal valueArray() As Integer) As String
        Dim i As Integer
        Dim byteArray() As Byte
        Dim tmpstr As String

        getMac = Nothing

        Try
            ReDim byteArray(7)
            BitConverter.GetBytes(valueArray(1)).CopyTo(byteArray, 0)
            BitConverter.GetBytes(valueArray(0)).CopyTo(byteArray, 4)

            For i = 5 To 0 Step -1
                ' Hex drops a leading zero, so single digits are padded to keep every pair two
                ' characters wide, e.g. 5 becomes "05".
                tmpstr = Hex(Convert.ToInt32(byteArray(i))).ToUpper
                If tmpstr.Length = 1 Then tmpstr = "0" + tmpstr
                getMac += tmpstr
                If i > 0 Then
                    getMac += "-"
                End If

            Next i

        Catch ex As Exception
            getMac = Nothing
        End Try

    End Function

    Public Sub New(ByVal DeviceNumber As Integer)

        myDeviceNo = DeviceNumber
        ' Device 0 is the placeholder entry of the list and gets no DLL query; it keeps the Port
        ' type.
        myConnectionType = AdwinDll.ConnectionType.Port
        myIp = Nothing
        myMac = Nothing
        myUsbSerialNo = -1


        If myDeviceNo <> 0 Then myConnectionType = AdwinDll.getConnectionType(myDeviceNo)

    End Sub

    ''' <summary>
    ''' Refreshes the connection type and the matching detail field for a real device; the other
    ''' detail fields keep their earlier values. If getDevID fails, IP, MAC and serial also stay as
    ''' they were.
    ''' </summary>
    Public Sub updateInfos()
        Dim valueArray() As Integer

        If myDeviceNo <> 0 Then
            myConnectionType = AdwinDll.getConnectionType(myDeviceNo)
            ' Four elements give get_dev_id room to write the ID words; IP uses element 2, MAC
            ' elements 0 and 1, USB serial element 0.
            ReDim valueArray(3)

            Select Case myConnectionType
                Case AdwinDll.ConnectionType.Port
                    myLinkAddress = getLinkAddress()

                Case AdwinDll.ConnectionType.TcpIp
                    If AdwinDll.getDevID(myDeviceNo, valueArray) Then
                        myIp = getIp(valueArray)
                        myMac = getMac(valueArray)
                    End If

                Case AdwinDll.ConnectionType.USB
                    If AdwinDll.getDevID(myDeviceNo, valueArray) Then
                        myUsbSerialNo = valueArray(0)
                    End If

            End Select

        End If

    End Sub

    Public Overloads Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        Dim intValue As Integer
        Dim otherDeviceNumberClass As DeviceNumberClass

        Try
            ' The Integer branch lets ArrayList.BinarySearch look up a device number directly in a
            ' list of these objects, as DeviceNumber does.
            If (obj.GetType Is intValue.GetType) Then
                If Me.DeviceNo > Convert.ToInt32(obj) Then
                    Return 1
                ElseIf Me.DeviceNo < Convert.ToInt32(obj) Then
                    Return -1
                Else
                    Return 0
                End If
            Else
                otherDeviceNumberClass = DirectCast(obj, DeviceNumberClass)
                If Me.DeviceNo > otherDeviceNumberClass.DeviceNo Then
                    Return 1
                ElseIf Me.DeviceNo < otherDeviceNumberClass.DeviceNo Then
                    Return -1
                Else
                    Return 0
                End If
            End If

        Catch ex As Exception
            Return 0
        End Try

    End Function

End Class
