' Provides a user control that wraps an owner-drawn combo box listing the ADwin device numbers
' known to the driver DLL, with entry 0 as a placeholder shown as "- ". UpdateDevices rebuilds the
' sorted list of DeviceNumberClass items through AdwinDll and tries to restore the previous
' selection, raising DeviceNoExpired when that number is gone. Selection changes, whether from the
' user or from the DeviceNo setter, go through cobDevices_SelectedIndexChanged, which refreshes
' the selected item's details and raises DeviceNoChanged. The read-only IP, MAC, serial, link
' address and connection type properties return whatever the selected item's last updateInfos call
' stored. AdwinDll wraps three adwin32.dll entry points and turns failures into -1, False or
' Nothing rather than exceptions.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports System.Drawing.StringFormat
Imports System.Runtime.InteropServices
'---------------------------------------------------------------------------------------------

<ToolboxBitmap(GetType(DeviceNumber), "ADwin16x16.bmp")> _
Public Class DeviceNumber

    Public Event DeviceNoChanged(ByVal Sender As Object, ByVal e As DeviceNumberChangedEventArgs)
    Public Event DeviceNoExpired(ByVal Sender As Object, ByVal e As DeviceNumberExpiredEventArgs)

    Public Const DEVICENOMIN As Integer = 0
    Public Const DEVICENOMAX As Integer = 4095

    Private Const WIDTHICON As Integer = 100
    Private Const WIDTHNOICON As Integer = 70

    ''' <summary>
    ''' Kept sorted by device number with the placeholder 0 first; the DeviceNo setter and
    ''' UpdateDevices depend on that order for BinarySearch.
    ''' </summary>
    Private deviceNumbers As New ArrayList(1)
    'member für properties
    Private myDeviceNoNotation As NumberNotation
    Private myIcons As Boolean
    Private myThrowException As Boolean
    Private myDeviceNo As Integer
    Private myUsbAddress As Integer
    Private myIp As String
    Private myMac As String
    Private myConnectionTyp As Integer

    Enum NumberNotation
        DecimalNotation
        HexadecimalNotation
    End Enum


    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Komponenten-Designer erforderlich.
        InitializeComponent()

        myInit()

    End Sub


#Region "Deklaration der Properties"

    'DeviceNo as Integer
    <Category("VALDAVIO"), DefaultValue(0), _
    Description("DeviceNo of the ADwin-System in decimal format")> _
    Public Property DeviceNo() As Integer
        Get
            ' The combo box's ValueMember is DeviceNo, so this is the selected item's number; with
            ' no selection Convert.ToInt32 turns Nothing into 0.
            Return Convert.ToInt32(cobDevices.SelectedValue)
        End Get

        Set(ByVal Value As Integer)
            Dim currentIndex, tmp As Integer

            Try
                If IsNothing(Value) Then
                    If ThrowException Then Throw New DeviceNumberNullException
                    Exit Property
                End If

                ' Valid range is 0 to 4095; the message shows it in hex as 0 - FFF.
                If Value < DEVICENOMIN Or Value > DEVICENOMAX Then
                    If ThrowException Then Throw New DeviceNumberOutOfRangeException("The DeviceNo is not in a valid range (" + Hex(DEVICENOMIN) + " - " + Hex(DEVICENOMAX) + " hex)!")
                    Exit Property
                End If

                ' A negative result means the number is not in the registered list, e.g. 5 when
                ' only 0, 1 and 3 are listed.
                currentIndex = deviceNumbers.BinarySearch(Value)

                If currentIndex < 0 Then
                    If ThrowException Then Throw New DeviceNumberUnknownException("DeviceNo unknown.")
                    Exit Property
                End If

                ' Changing the index fires cobDevices_SelectedIndexChanged, which already stores
                ' the new number, refreshes the item and raises DeviceNoChanged. The comparison
                ' below therefore normally finds no difference, so the event is not raised twice.
                cobDevices.SelectedIndex = currentIndex

                tmp = myDeviceNo
                myDeviceNo = Value
                If myDeviceNo <> tmp Then
                    RaiseEvent DeviceNoChanged(Me, New DeviceNumberChangedEventArgs(tmp))
                End If

            Catch ex As Exception
                Throw ex
            End Try

        End Set
    End Property

    'DeviceNoNotation as NumberNotation
    <DefaultValue(GetType(NumberNotation), "HexadecimalNotation"), Category("VALDAVIO"), _
    Description("Number notation of the DeviceNo in the Combobox")> _
    Public Property DeviceNoNotation() As NumberNotation
        Get
            Return myDeviceNoNotation
        End Get

        Set(ByVal Value As NumberNotation)

            ' Rejects integers cast to NumberNotation that are not enum members; the list is then
            ' rebuilt so the items are redrawn in the new notation.
            If System.Enum.IsDefined(myDeviceNoNotation.GetType, Value) Then
                myDeviceNoNotation = Value
                Me.UpdateDevices()
                DirectCast(cobDevices.SelectedItem, DeviceNumberClass).updateInfos()
            End If

        End Set
    End Property

    'Icons as Boolean
    <DefaultValue(True), Category("VALDAVIO"), _
    Description("Shows the icons in the combobox representing the connection type")> _
    Public Property Icons() As Boolean
        Get
            Return myIcons
        End Get

        Set(ByVal Value As Boolean)
            Dim tmp As Boolean

            tmp = myIcons

            myIcons = Value
            ' The combo box is 100 pixels wide with icons and 70 without; the control is resized
            ' to match only when the setting actually changes.
            If myIcons Then
                cobDevices.Width = WIDTHICON
            Else
                cobDevices.Width = WIDTHNOICON
            End If

            cobDevices.DropDownWidth = cobDevices.Width
            If Value <> tmp Then
                Me.SetSizeAuto()
            End If
        End Set
    End Property


    'ThrowException as Boolean
    <DefaultValue(True), Description("Allow the control to throw exceptions"), Category("VALDAVIO")> _
    Public Property ThrowException() As Boolean
        Get
            Return myThrowException
        End Get

        Set(ByVal Value As Boolean)
            myThrowException = Value
        End Set
    End Property

    'Version as String
    <Description("Version"), Category("VALDAVIO")> ReadOnly Property Version() As String
        Get
            Return "1.2.0"
        End Get
    End Property

    <Category("VALDAVIO"), _
    Description("IP address. Click on property to get the correct IP after changing the DeviceNo.")> _
    ReadOnly Property IP() As String
        Get
            ' Returns the value stored by the selected item's last updateInfos, which runs on
            ' selection changes and list rebuilds.
            Return DirectCast(cobDevices.SelectedItem, DeviceNumberClass).Ip
        End Get
    End Property

    <Category("VALDAVIO"), _
    Description("MAC address.  Click on property to get the correct MAC after changing the DeviceNo.")> _
    ReadOnly Property MAC() As String
        Get
            Return DirectCast(cobDevices.SelectedItem, DeviceNumberClass).Mac
        End Get
    End Property

    <Category("VALDAVIO"), _
    Description("USB Serial No.  Click on property to get the correct USB Serial No. after changing the DeviceNo.")> _
    ReadOnly Property UsbSerialNo() As Integer
        Get
            Return DirectCast(cobDevices.SelectedItem, DeviceNumberClass).UsbSerialNo
        End Get
    End Property

    <Category("VALDAVIO"), _
    Description("Linkaddress in decimal format. Click on property to get the correct Link address after changing the DeviceNo.")> _
    ReadOnly Property Linkaddress() As Integer
        Get
            Return DirectCast(cobDevices.SelectedItem, DeviceNumberClass).LinkAddress
        End Get
    End Property

    <Category("VALDAVIO"), _
    Description("Connection type")> _
    ReadOnly Property Connectiontype() As Integer
        Get
            Return DirectCast(cobDevices.SelectedItem, DeviceNumberClass).ConnectionType
        End Get
    End Property

#End Region

    'Sucht alle registrierten Deviceno raus
    Public Function UpdateDevices() As Integer
        ' Called after initialisation, so a vanished selection raises DeviceNoExpired.
        Return UpdateDevices(False)
    End Function

    Public Function UpdateDevices(ByVal Init As Boolean) As Integer
        Dim bm As System.Windows.Forms.BindingManagerBase
        Dim actualValue As Integer
        Dim knownDeviceNumbers() As Integer
        Dim anzahl, i As Integer

        Try
            ' Remembers the current number so it can be selected again after the list is rebuilt.
            actualValue = Convert.ToInt32(cobDevices.SelectedValue)

            bm = Me.BindingContext(deviceNumbers)

            ' Binding is suspended while the list is cleared and refilled, so the combo box does
            ' not react to the intermediate empty or partly filled list.
            bm.SuspendBinding()
            deviceNumbers.Clear()
            deviceNumbers.TrimToSize()
            deviceNumbers.Add(New DeviceNumberClass(0))

            cobDevices.DataSource = deviceNumbers
            cobDevices.ValueMember = "DeviceNo"
            cobDevices.DisplayMember = "DeviceNo"

            anzahl = AdwinDll.getKnownDeviceNumbers(knownDeviceNumbers)
            If Not IsNothing(knownDeviceNumbers) Then
                For i = 0 To knownDeviceNumbers.Length - 1
                    ' The DLL returns its numbers sorted ascending, so appending them after 0
                    ' keeps the list sorted and BinarySearch stays valid; it also skips duplicates
                    ' and a reported 0.
                    If deviceNumbers.BinarySearch(knownDeviceNumbers(i)) < 0 Then deviceNumbers.Add(New DeviceNumberClass(knownDeviceNumbers(i)))
                Next

            End If
            deviceNumbers.TrimToSize()
            deviceNumbers.Sort()

            bm.ResumeBinding()
            ' Mono's ResumeBinding does not reload the combo box from the list; Refresh does.
            DirectCast(bm, CurrencyManager).Refresh()

            ' If the old number is no longer listed, SelectedValue ends up Nothing. The control
            ' then falls back to the placeholder 0 and, except during construction, raises
            ' DeviceNoExpired with the lost number: e.g. 3 selected and device 3 gone gives an
            ' event carrying 3.
            cobDevices.SelectedValue = actualValue
            If IsNothing(cobDevices.SelectedValue) Then
                cobDevices.SelectedValue = 0
                myDeviceNo = 0
                If Not Init Then RaiseEvent DeviceNoExpired(Me, New DeviceNumberExpiredEventArgs(actualValue))
            End If

            DirectCast(cobDevices.SelectedItem, DeviceNumberClass).updateInfos()

        Catch ex As Exception
            ' Errors are shown in a message box and not thrown, whatever ThrowException says; the
            ' function then returns 0, as it does on success.
            MessageBox.Show(ex.Message)
        End Try

    End Function


    ''' <summary>
    ''' Draws each entry with its number right-aligned at the item's right edge, the placeholder as
    ''' "- ", and decimal or hex with an "h" suffix (255 becomes "FFh"). With Icons on, real devices
    ''' also get a connection icon at the left edge, or " -?-" in a smaller font when the type has
    ''' no image. Fonts, brush and format are created and disposed on every call.
    ''' </summary>
    Private Sub cobDevices_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) _
    Handles cobDevices.DrawItem
        Dim targetFont As Drawing.Font
        Dim myBrush As SolidBrush
        Dim s As String
        Dim format As Drawing.StringFormat
        Dim index As Integer
        Dim itemX, itemY As Single


        ' Index is -1 when there is no item to draw.
        If e.Index < 0 Then Exit Sub

        targetFont = New Drawing.Font("Arial", 10)
        myBrush = New SolidBrush(Color.Black)

        ' Determine the orientation of the text.
        itemX = e.Bounds.Width - 5.0F
        itemY = e.Bounds.Y + 1.0F
        format = New Drawing.StringFormat(StringFormatFlags.DirectionRightToLeft)

        Dim DeviceNumber As DeviceNumberClass = DirectCast(DirectCast(sender, ComboBox).Items(e.Index), DeviceNumberClass)

        If DeviceNumber.DeviceNo = 0 Then
            s = "- "
        Else

            If Me.DeviceNoNotation = NumberNotation.DecimalNotation Then
                s = DeviceNumber.DeviceNo.ToString
            Else
                s = Hex(DeviceNumber.DeviceNo) + "h"
            End If
        End If

        ' Draw each string in the ListBox.
        e.Graphics.DrawString(s, targetFont, myBrush, itemX, itemY, format)


        If Not DeviceNumber.DeviceNo = 0 And myIcons Then
            itemX = e.Bounds.X + 3
            itemY = e.Bounds.Y + 1
            ' Clears the right-to-left direction so the fallback text runs from the left edge,
            ' where the icon would be.
            format.FormatFlags = CType(0, StringFormatFlags)   'cancel the right-to-left flag

            index = getIndexForImagelist(DeviceNumber.ConnectionType)

            If index > -1 Then
                e.Graphics.DrawImage(imlDevices.Images(index), itemX, itemY)
            Else
                s = " -?-"
                itemY = e.Bounds.Y + 2
                targetFont.Dispose()
                targetFont = New Drawing.Font("Arial", 8)
                ' Draw each string in the ListBox.
                e.Graphics.DrawString(s, targetFont, myBrush, itemX, itemY, format)
            End If
        End If

        targetFont.Dispose()
        myBrush.Dispose()
        format.Dispose()

    End Sub

    ''' <summary>
    ''' Maps a connection type to an image list index: Port 0, USB 1 and TcpIp 2 map to themselves,
    ''' and USBNotReady (11) maps to 3. Unknown is -1 and so falls into the " -?-" branch, as does
    ''' any value outside the enum.
    ''' </summary>
    Private Function getIndexForImagelist(ByVal connType As Integer) As Integer
        Try
            Select Case connType
                Case AdwinDll.ConnectionType.Unknown, _
                    AdwinDll.ConnectionType.Port, _
                    AdwinDll.ConnectionType.USB, _
                    AdwinDll.ConnectionType.TcpIp
                    Return connType

                Case AdwinDll.ConnectionType.USBNotReady
                    Return 3


                Case Else
                    Return -1

            End Select

        Catch
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' The control always takes the combo box's size, so any outside resize snaps back to it.
    ''' </summary>
    Private Sub DeviceNumber_Resize(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles MyBase.Resize
        Me.SetSizeAuto()
    End Sub

    Private Sub SetSizeAuto()
        Me.Size = cobDevices.Size
    End Sub


    Private Sub cobDevices_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cobDevices.SelectedIndexChanged
        Dim tmp As Int32

        ' Ignores the calls that occur with no selection or before ValueMember is set while
        ' UpdateDevices binds the list.
        If cobDevices.SelectedIndex = -1 Or cobDevices.ValueMember = "" Then Exit Sub
        If myDeviceNo = Convert.ToInt32(cobDevices.SelectedValue) Then Exit Sub

        tmp = myDeviceNo
        myDeviceNo = Convert.ToInt32(cobDevices.SelectedValue)

        If myDeviceNo <> tmp Then
            ' Details are refreshed before the event so handlers already read the new device's IP,
            ' MAC or serial.
            DirectCast(cobDevices.SelectedItem, DeviceNumberClass).updateInfos()
            RaiseEvent DeviceNoChanged(Me, New DeviceNumberChangedEventArgs(tmp))
        End If

    End Sub

    ''' <summary>
    ''' Sets the defaults named in the property attributes, then builds the list with Init True, so
    ''' no DeviceNoExpired is raised during construction.
    ''' </summary>
    Private Sub myInit()

        myDeviceNoNotation = NumberNotation.HexadecimalNotation
        myIcons = True
        myThrowException = True

        myDeviceNo = 0
        myIp = Nothing
        myMac = Nothing
        myUsbAddress = -1
        SetSizeAuto()

        UpdateDevices(True)

    End Sub


End Class

''' <summary>
''' Wraps the adwin32.dll calls used by the control; each public method catches failures and reports
''' them through its return value.
''' </summary>
Public Class AdwinDll

    Enum ConnectionType
        Unknown = -1
        Port
        USB
        TcpIp
        ''' <summary>
        ''' USBNotReady is 11, outside the 0 to 2 run of the other types; getIndexForImagelist maps
        ''' it to image 3.
        ''' </summary>
        USBNotReady = 11
    End Enum

    Private Declare Auto Function Get_Known_Deviceno Lib "adwin32.dll" _
    (ByRef devices As UShort, ByRef count As Integer) As UShort

    Private Declare Auto Function ADGetConnectionTyp Lib "adwin32.dll" _
    (ByVal deviceNo As UShort) As Integer

    Private Declare Auto Function get_dev_id Lib "adwin32.dll" _
    (ByVal deviceNo As Int16, ByRef valA As Integer) As Integer


    ''' <summary>
    ''' Calls the DLL twice: first with count 0 to learn how many numbers exist, then with the first
    ''' array element passed by reference so the DLL fills the array's storage. The result is sorted
    ''' ascending. It is Nothing when no devices exist or on any error, and the function returns 1
    ''' only when an exception was caught.
    ''' </summary>
    Public Shared Function getKnownDeviceNumbers(ByRef deviceNumbers() As Integer) As Integer
        Dim count, status, i As Integer
        Dim devices() As UShort

        Try
            count = 0
            status = Convert.ToInt32(Get_Known_Deviceno(Nothing, count))

            If count > 0 Then
                ReDim deviceNumbers(count - 1)
                ReDim devices(count - 1)

                status = Convert.ToInt32(Get_Known_Deviceno(devices(0), count))

                If status = 0 Then
                    For i = 0 To count - 1
                        deviceNumbers(i) = Convert.ToInt32(devices(i))
                    Next
                    Array.Sort(deviceNumbers)
                Else
                    Throw New Exception("Error during reading device numbers (ADwin dll)")
                End If
            Else
                deviceNumbers = Nothing
            End If

        Catch ex As Exception
            deviceNumbers = Nothing
            Return 1
        End Try
    End Function

    Public Shared Function getConnectionType(ByVal deviceNumber As Integer) As Integer
        getConnectionType = -1
        Dim connType As AdwinDll.ConnectionType

        Try
            ' Convert.ToUInt16 throws for numbers below 0 or above 65535, and those end as -1, as
            ' do DLL results outside ConnectionType.
            getConnectionType = ADGetConnectionTyp(Convert.ToUInt16(deviceNumber))

            If Not [Enum].IsDefined(connType.GetType, getConnectionType) Then Throw New Exception("Error, returned connection type is not includes in the enumeration")

        Catch
            getConnectionType = -1
        End Try

    End Function

    Public Shared Function getDevID(ByVal deviceNumber As Integer, ByRef valueArray() As Integer) As Boolean
        Dim status As Integer

        getDevID = False

        Try
            ' Passing element 0 by reference hands the DLL the array's storage, so the caller must
            ' supply enough elements; updateInfos passes four. Numbers above 32767 overflow Int16
            ' and give False.
            status = get_dev_id(Convert.ToInt16(deviceNumber), valueArray(0))
            getDevID = (status = 0)

        Catch ex As Exception
            getDevID = False
        End Try

    End Function

End Class
'---------------------------------------------------------------------------------------------
