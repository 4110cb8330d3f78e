' A drop-down list of the ADwin device numbers that AdwinClass reports. Each entry is owner-drawn
' right-aligned in decimal or hexadecimal, with an optional connection-type icon, and the
' selection is exposed as DeviceNo, ConnectionType and ConnectionInfo. UpdateDevices refills the
' single _deviceNumbers list that serves as DataSource and then tries to restore the previous
' selection. DeviceNumber holds one number with its connection type and sorts by number. The _init
' flag is set in the constructor and cleared at the end of the first UpdateDevices call; while it
' is set, the expired, unknown and no-selection exceptions are not thrown.
Imports ADpro
Namespace Global.Valdavio
<System.Serializable(), System.Drawing.ToolboxBitmap(GetType(DeviceNoBox), "ADwin16x16.bmp")> _
<System.Runtime.InteropServices.ComVisible(False)> _
Partial Public Class DeviceNoBox
  Inherits System.Windows.Forms.ComboBox

#Region "Attributes"
  Private _showIcons As Boolean
  Private _deviceNoNotation As NumberNotations
  Private _deviceNumbers As List(Of DeviceNumber)
  Private _hideHexPrefix As Boolean
  ''' <summary>
  ''' True from construction until the first UpdateDevices finishes; while true, selection problems
  ''' fall back silently instead of throwing.
  ''' </summary>
  Private _init As Boolean
  ''' <summary>
  ''' Marks the "no device" entry: it is drawn as "- ", gets no icon, and DeviceNumber never looks
  ''' up its connection type.
  ''' </summary>
  Private Const DefaultDeviceNo As Integer = -1
#End Region


  Public Sub New()
    _init = True
    InitializeComponent()
    ' OwnerDrawVariable makes DeviceNoBox_DrawItem paint every entry, and DropDownList stops the
    ' user from typing numbers that are not in the list; the shadowed properties below keep both
    ' fixed.
    MyBase.DrawMode = Windows.Forms.DrawMode.OwnerDrawVariable
    MyBase.DropDownStyle = ComboBoxStyle.DropDownList
    ItemHeight = 18
    Size = New System.Drawing.Size(105, 24)
    _showIcons = True
    _deviceNoNotation = Valdavio.DeviceNoBox.NumberNotations.DecimalNotation
    _deviceNumbers = New List(Of DeviceNumber)
  End Sub

  ''' <summary>
  ''' Liest die von der Software erkannten Treiberschnittstellen und die dort, zu den jeweiligen Treiberschnittstellen referenzierten ADwin-Systeme aus.
  ''' Aktualisiert die Liste der verfügbaren DeviceNumbers, speichert die aktuell ausgewählte DeviceNo und stellt diese abschließend wieder ein.
  ''' </summary>
  Public Sub UpdateDevices()
    ' Declared outside the Try so the general Catch can resume binding if a failure happens after
    ' suspending.
    Dim BindingManager As BindingManagerBase = Nothing
    Try
      Dim curDeviceNo As Integer
      'die aktuell ausgewählte Deviceno speichern.(mit DefaultDeviceNo als Fallback)
      If IsNothing(MyBase.SelectedValue) Then
        curDeviceNo = DefaultDeviceNo
      Else
        curDeviceNo = Convert.ToInt32(MyBase.SelectedValue)
      End If

      ' The binding manager is looked up by list instance, which works because _deviceNumbers is
      ' cleared and refilled rather than replaced.
      BindingManager = MyBase.BindingContext.Item(_deviceNumbers)
      BindingManager.SuspendBinding() 'Binding zu deviceNumbers unterbrechen, DeviceNoBox löst sonst reihenweise eigene Events aus

      Dim curDeviceNumbers() As Integer = AdwinClass.GetKnownDeviceNumbers()

      _deviceNumbers.Clear()
      ' A Nothing result yields a single -1 entry, so the fallback to index 0 below has an item to
      ' select.
      If IsNothing(curDeviceNumbers) Then
        _deviceNumbers.Add(New DeviceNumber(DefaultDeviceNo))
        _deviceNumbers.Capacity = 1
      Else
        _deviceNumbers.Capacity = curDeviceNumbers.Length
        For i As Integer = 0 To curDeviceNumbers.Length - 1
          _deviceNumbers.Add(New DeviceNumber(curDeviceNumbers(i)))
        Next
        ' Sorts ascending through DeviceNumber.CompareTo, e.g. {3,1,2} becomes 1,2,3.
        _deviceNumbers.Sort()
      End If

      MyBase.DataSource = _deviceNumbers : MyBase.ValueMember = "DeviceNo" : MyBase.DisplayMember = "DeviceNo"

      BindingManager.ResumeBinding()  'und Binding wieder fortsetzen

      'versuchen die vorher ausgewählte Deviceno wieder zu setzen.
      MyBase.SelectedValue = curDeviceNo
      ' Example: 5 was selected and the list is now {1,2}; setting 5 fails, so 1 is selected and,
      ' after the first call, DeviceNumberExpiredException is raised.
      If Convert.ToInt32(MyBase.SelectedValue) <> curDeviceNo Then 'vorher ausgewählte Deviceno anscheinend verschwunden, ist keine verfügbare DeviceNo mehr
        MyBase.SelectedIndex = 0 'Fallback temporär ausgewählte Deviceno
        If Not _init Then Throw New DeviceNumberExpiredException("DeviceNo expired.") 'Wurde eine (zuvor vllt. ausgewählte) DeviceNo in der Zwischenzeit entfernt wird eine Ausnahme ausgelöst.
      End If

    Catch ex As DeviceNumberExpiredException
      ' Caught before the general Exception clause so the expired case reaches the caller instead
      ' of ending up in a message box.
      Throw ex
    Catch ex As Exception
      ' The failure may have occurred between SuspendBinding and ResumeBinding, so binding is
      ' resumed here as well.
      If Not IsNothing(BindingManager) Then BindingManager.ResumeBinding()
      MessageBox.Show(ex.Message, "Interner Fehler", MessageBoxButtons.OK, MessageBoxIcon.Hand)
    End Try

    If _init Then _init = False
  End Sub

  Private Sub DeviceNoBox_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Me.DrawItem
    ' Index is -1 when there is no item to paint.
    If e.Index >= 0 Then
      Dim DeviceNoFont As New Font(MyBase.Font, FontStyle.Regular)
      Dim DeviceNoBrush As New SolidBrush(Color.Black)
      ' With DirectionRightToLeft the text ends 5 pixels from the right edge, so numbers of
      ' different length line up on the right.
      Dim NoLocX As Single = (e.Bounds.Width - 5)
      Dim NoLocY As Single = e.Bounds.Y + 3
      Dim RechtsBuendig As New StringFormat(StringFormatFlags.DirectionRightToLeft)
      Dim DeviceNo As String = Nothing

      Dim curDeviceNumer As DeviceNumber = CType(MyBase.Items(e.Index), DeviceNumber)
      If curDeviceNumer.DeviceNo = DefaultDeviceNo Then 'Bei ungültiger Geräteauswahl
        DeviceNo = "- "
      Else
        Select Case DeviceNoNotation
          Case Is = NumberNotations.HexadecimalNotation
            ' Hex of 10 gives "A"; unless HideHexPrefix is set, "h" is appended, giving "Ah".
            DeviceNo = Hex(curDeviceNumer.DeviceNo)
            If Not HideHexPrefix Then DeviceNo += "h"
          Case Else 'DecimalNotation
            DeviceNo = curDeviceNumer.DeviceNo.ToString
        End Select
      End If

      'DeviceNo in die DeviceNoBox zeichnen
      e.Graphics.DrawString(DeviceNo, DeviceNoFont, DeviceNoBrush, NoLocX, NoLocY, RechtsBuendig)

      'nur bei akzeptablen Images das passende anzeigen
      If curDeviceNumer.DeviceNo >= 0 And ShowIcons Then
        Dim IconLocX As Single = e.Bounds.X + 3
        Dim IconLocY As Single = e.Bounds.Y + 1
        ' Clears the right-to-left flag for the icon section.
        RechtsBuendig.FormatFlags = CType(0, StringFormatFlags)

        'dyn. ConStr aus ImageList beziehen
        Dim Index As Integer = GetIndexForImagelist(curDeviceNumer.ConnectionType)
        ' The range check skips drawing when the connection type has no icon (index -1) or the
        ' image list holds fewer images.
        If Index >= 0 And Index < ImageListIcons.Images.Count Then
          e.Graphics.DrawImage(ImageListIcons.Images(Index), IconLocX, IconLocY)
        End If
      End If
      ' Font, brush and format are created per drawn item, so they are released here each time.
      RechtsBuendig.Dispose() : DeviceNoBrush.Dispose() : DeviceNoFont.Dispose()
    End If
  End Sub

  ''' <summary>
  ''' Returns the image list index for a connection type: Port 0, USB 1, TcpIp 2, USBNotReady 3, any
  ''' other value -1. The image order in ImageListIcons must match.
  ''' </summary>
  Private Function GetIndexForImagelist(ByVal ConnectionType As AdwinClass.ConnectionTypes) As Integer
    Dim Index As Integer = -1
    Try
      Select Case ConnectionType
        Case AdwinClass.ConnectionTypes.Port
          Index = 0
        Case AdwinClass.ConnectionTypes.USB
          Index = 1
        Case AdwinClass.ConnectionTypes.TcpIp
          Index = 2
        Case AdwinClass.ConnectionTypes.USBNotReady
          Index = 3
        Case Else
          Index = -1
      End Select
    Catch
      Index = -1
    End Try
    Return Index
  End Function

#Region "Properties"
  ''' <summary>Gets or sets permission to draw the connectiontype-icon (from resources) next to the deviceno</summary>
  <System.ComponentModel.Category("Valdavio")> _
  <System.ComponentModel.Description("Legt fest, ob in der DeviceNoBox neben der DeviceNo das entsprechende ConnectionType-Icon angezeigt werden soll.")> _
  <System.ComponentModel.DefaultValue(True)> _
  Public Property ShowIcons() As Boolean
    Get
      Return _showIcons
    End Get
    Set(ByVal value As Boolean)
      _showIcons = value
    End Set
  End Property

  Public Enum NumberNotations
    DecimalNotation = 0
    HexadecimalNotation = 1
  End Enum
  ''' <summary>Gets or sets the deviceno notation (decimal/hexadecimal) in the deviceno-list (default=0)</summary>
  <System.ComponentModel.Category("Valdavio")> _
  <System.ComponentModel.Description("Notation der DeviceNo in der Anzeige (dezimal/hexadezimal).")> _
  <System.ComponentModel.DefaultValue(GetType(NumberNotations), "DecimalNotation")> _
  Public Property DeviceNoNotation() As NumberNotations
    Get
      Return _deviceNoNotation
    End Get
    Set(ByVal value As NumberNotations)
      ' Values outside the enum, e.g. CType(5, NumberNotations), are ignored and the previous
      ' notation is kept.
      If [Enum].IsDefined(_deviceNoNotation.GetType, value) Then _deviceNoNotation = value
    End Set
  End Property

  ''' <summary>Gets or sets permission to hide the 'h' prefix if DeviceNo numbers are displayed in hexadecimal format (default=false)</summary>
  <System.ComponentModel.Category("Valdavio")> _
  <System.ComponentModel.Description("Den 'h' Präfix bei hexadezimaler Darstellung verbergen.")> _
  <System.ComponentModel.DefaultValue(False)> _
  Public Property HideHexPrefix() As Boolean
    Get
      Return _hideHexPrefix
    End Get
    Set(ByVal value As Boolean)
      _hideHexPrefix = value
    End Set
  End Property

  ''' <summary>Gets the ConnectionType of the selected deviceno </summary>
  <System.ComponentModel.Browsable(False)> _
  Public ReadOnly Property ConnectionType() As AdwinClass.ConnectionTypes
    Get
      Dim ret As AdwinClass.ConnectionTypes = AdwinClass.ConnectionTypes.Unknown
      Try
        ' With nothing selected the cast yields Nothing and the member access throws, so Unknown
        ' is returned.
        ret = CType(MyBase.SelectedItem, DeviceNumber).ConnectionType
      Catch ex As Exception
        ret = AdwinClass.ConnectionTypes.Unknown
      End Try
      Return ret
    End Get
  End Property

  ''' <summary>Gets the Connection info of the selected deviceno</summary>
  <System.ComponentModel.Browsable(False)> _
  Public ReadOnly Property ConnectionInfo() As String()
    Get
      Dim ret() As String = Nothing
      If Not IsNothing(MyBase.SelectedItem) Then
        Try
          ' Queries AdwinClass.GetDevId afresh on every read through DeviceNumber.ConnectionInfo.
          ret = CType(MyBase.SelectedItem, DeviceNumber).ConnectionInfo
        Catch ex As Exception
          Throw ex
        End Try
      Else
        ret = Nothing
      End If
      Return ret
    End Get
  End Property

  ''' <summary>Gets or sets the current ADwin System DeviceNo.</summary>
  <System.ComponentModel.Browsable(False)> _
  Public Property DeviceNo() As Integer
    Get
      ' Returns 0 when nothing is selected during initialisation; after the first UpdateDevices
      ' the same case throws NoDeviceNumberSelectedException.
      Dim ret As Integer = 0
      If Not IsNothing(MyBase.SelectedItem) Then
        Try
          ret = CType(MyBase.SelectedItem, DeviceNumber).DeviceNo
        Catch ex As Exception
          ret = 0
        End Try
      Else
        If Not _init Then Throw New NoDeviceNumberSelectedException("No DeviceNo selected.")
      End If
      Return ret
    End Get

    Set(ByVal newValue As Integer)
      Try
        ' Keeps the old value for rollback. Example: with list {1,2}, 1 selected and 7 assigned,
        ' SelectedIndex becomes -1, 1 is reselected and DeviceNumberUnknownException is thrown.
        ' During initialisation the selection is left empty instead.
        Dim bufDeviceNo As Integer = Convert.ToInt32(MyBase.SelectedValue)
        MyBase.SelectedValue = newValue
        Select Case MyBase.SelectedIndex
          Case Is < 0
            If Not _init Then
              MyBase.SelectedValue = bufDeviceNo 'Fallback: bufDeviceNo
              Throw New DeviceNumberUnknownException("DeviceNo unknown.") 'Beim Versuch eine noch nicht verfügbare DeviceNo auszuwählen wird eine Ausnahme ausgelöst.
            End If
        End Select

      Catch ex As DeviceNumberUnknownException
        Throw ex
      Catch ex As Exception
        ' Any other failure is wrapped, with the original kept as the inner exception.
        Throw New Exception("Interner Fehler - DeviceNoBox.Set_DeviceNo", ex)
      End Try
    End Set
  End Property

#End Region


#Region "properties overshadows"
  ''' <summary>
  ''' Shadowing without a setter makes the designer show the draw mode as read-only.
  ''' </summary>
  <System.ComponentModel.ReadOnly(True)> _
  Public Shadows ReadOnly Property DrawMode() As Windows.Forms.DrawMode
    Get
      Return MyBase.DrawMode
    End Get
  End Property

  <System.ComponentModel.ReadOnly(True)> _
  Public Shadows ReadOnly Property DropDownStyle() As System.Windows.Forms.ComboBoxStyle
    Get
      Return MyBase.DropDownStyle
    End Get
  End Property

#End Region

End Class


''' <summary>
''' One list entry that pairs a device number with the connection type looked up at construction; it
''' sorts by number.
''' </summary>
<Serializable()> _
<System.Runtime.InteropServices.ComVisible(False)> _
Public Class DeviceNumber
  Implements System.IComparable(Of DeviceNumber)

#Region "properties"
  Private _deviceNo As Integer
  Private _connectionType As AdwinClass.ConnectionTypes
  ReadOnly Property DeviceNo() As Integer
    Get
      Return _deviceNo
    End Get
  End Property
  ReadOnly Property ConnectionType() As AdwinClass.ConnectionTypes
    Get
      Return _connectionType
    End Get
  End Property
  ReadOnly Property ConnectionInfo() As String()
    Get
      Dim ret As String() = Nothing
      Try
        ' An AdwinException here leaves the result as Nothing; any other exception goes to the
        ' caller.
        ret = AdwinClass.GetDevId(_deviceNo)
      Catch adwinex As AdwinException
        'nix zu tun
      Catch ex As Exception
        Throw ex
      End Try
      Return ret
    End Get
  End Property
#End Region

  Public Sub New(ByVal DeviceNumber As Integer)
    _deviceNo = DeviceNumber
    ' Port stays the connection type for negative numbers such as -1, because UpdateInfos skips
    ' them.
    _connectionType = AdwinClass.ConnectionTypes.Port
    Me.UpdateInfos()
  End Sub

  Public Sub UpdateInfos()
    ' Refreshes the connection type from AdwinClass; negative numbers are never queried.
    If Me._deviceNo >= 0 Then Me._connectionType = AdwinClass.GetConnectionType(Me._deviceNo)
  End Sub

#Region "IComparable(Of DeviceNumber) Members"
  Public Function CompareTo(ByVal other As DeviceNumber) As Integer Implements System.IComparable(Of DeviceNumber).CompareTo
    ' Ascending order by device number; other must not be Nothing.
    Return Me.DeviceNo.CompareTo(other.DeviceNo)
  End Function
#End Region

End Class

''' <summary>
''' Raised by UpdateDevices, after its first call, when the previously selected number is no longer
''' listed.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> _
Public Class DeviceNumberExpiredException
  Inherits ApplicationException
  Public Sub New()
    MyBase.New()
  End Sub
  Public Sub New(ByVal message As String)
    MyBase.New(message)
  End Sub
  Public Sub New(ByVal message As String, ByVal inner As Exception)
    MyBase.New(message, inner)
  End Sub
End Class

''' <summary>
''' Raised by the DeviceNo setter, after initialisation, for a number not in the list; the old
''' selection has been restored by then.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> _
Public Class DeviceNumberUnknownException
  Inherits ApplicationException
  Public Sub New()
    MyBase.New()
  End Sub
  Public Sub New(ByVal message As String)
    MyBase.New(message)
  End Sub
  Public Sub New(ByVal message As String, ByVal inner As Exception)
    MyBase.New(message, inner)
  End Sub
End Class

''' <summary>
''' Raised by the DeviceNo getter, after initialisation, when no entry is selected.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> _
Public Class NoDeviceNumberSelectedException
  Inherits ApplicationException
  Public Sub New()
    MyBase.New()
  End Sub
  Public Sub New(ByVal message As String)
    MyBase.New(message)
  End Sub
  Public Sub New(ByVal message As String, ByVal inner As Exception)
    MyBase.New(message, inner)
  End Sub
End Class
End Namespace
