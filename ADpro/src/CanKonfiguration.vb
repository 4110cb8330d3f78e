' Provides the configuration window for one CAN channel. It offers baud rates that depend on the
' speed type and lays out message-object rows in tabs of five. Its Open and Close buttons switch
' the editable controls on or off and raise events for the owner to act on. Setup runs once, on
' the first Load, and needs Owner to be set before the form is shown. A user close only hides the
' window, so the rows and settings keep their values between showings.
Option Explicit On
Option Strict On

Public Class CANKonfiguration

    ''' <summary>
    ''' Stays Nothing until the first Load, so MessageObjects returns Nothing before the form has
    ''' been shown.
    ''' </summary>
    Private _messageObjects As List(Of CanConfigChannel)
    Private _kanalnummer As Integer
    Private _canSpeedType As CanSpeedTypes
    Private _zustand As Parameter.CAN_ZUSTAENDE
    ''' <summary>
    ''' Stops InitForm from rebuilding the combo box and rows when a hidden form is loaded again,
    ''' which would discard the entered values.
    ''' </summary>
    Private _firstCall As Boolean
    Private Const MessageObjectsProSeite As Integer = 5


    ''' <summary>
    ''' The form only raises these events; the owner is expected to open or close the interface
    ''' itself.
    ''' </summary>
    Public Event CanOpenInterface(ByVal Sender As Object, ByVal e As System.EventArgs)
    Public Event CanCloseInterface(ByVal Sender As Object, ByVal e As System.EventArgs)
    Public Event FocusModul(ByVal Sender As Object, ByVal e As System.EventArgs)

    Public Sub New(ByVal Kanalnummer As Integer, ByVal CanSpeedType As CanSpeedTypes)

        ' dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _firstCall = True
        Me.Kanalnummer = Kanalnummer
        Me.CanSpeedType = CanSpeedType
    End Sub

    Private Sub CANKonfiguration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close is turned into Hide; other close reasons, such as the application
        ' exiting, let the form close normally.
        If (e.CloseReason = CloseReason.UserClosing) Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub


    ''' <summary>
    ''' Mono validates every child as a window closes, Windows only the active control; the
    ''' identifiers of message objects on pages not yet shown would be refused there.
    ''' </summary>
    Public Overrides Function ValidateChildren() As Boolean
        Return Validate()
    End Function

    Private Sub InitForm()
        If _firstCall Then
            _firstCall = False

            ' Owner must not be Nothing here, or the first Load throws.
            Me.TopMost = Owner.TopMost

            Me.Text = String.Format("CAN Configuration - Channel {0:D}", Me.Kanalnummer)

            Dim lst As New List(Of BeschreibungWert)
            lst.Clear()
            ' A high-speed channel offers six rates and a low-speed channel three; the shared
            ' 125/100/50 kHz entries are appended after the branch.
            If (Me.CanSpeedType = CanSpeedTypes.HS) Then
                lst.Capacity = 6
                lst.Add(New BeschreibungWert("1000kHz", 1000000))
                lst.Add(New BeschreibungWert("500kHz", 500000))
                lst.Add(New BeschreibungWert("250kHz", 250000))
            Else
                lst.Capacity = 3
            End If
            lst.Add(New BeschreibungWert("125kHz", 125000))
            lst.Add(New BeschreibungWert("100kHz", 100000))
            lst.Add(New BeschreibungWert("50kHz", 50000))


            ComboBoxBaudrate.DataSource = lst
            ComboBoxBaudrate.ValueMember = "Wert"
            ComboBoxBaudrate.DisplayMember = "Beschreibung"
            ' Index 0 selects the highest offered rate: 1000 kHz for high speed, 125 kHz for low
            ' speed.
            ComboBoxBaudrate.SelectedIndex = 0

            'TabControl erzeugen
            TabControlMessageObjects.TabPages.Clear()
            Dim tabPage As TabPage = Nothing
            Dim tableLayoutPanel As TableLayoutPanel = Nothing
            Dim anzahl As Integer = 0
            _messageObjects = New List(Of CanConfigChannel)
            _messageObjects.Clear()
            _messageObjects.Capacity = CanConfigChannel.MessageObjectsPerChannel
            ' anzahl counts the rows on the current page; when it returns to 1, a new page and
            ' panel are started.
            For Objektnummer As Integer = 1 To CanConfigChannel.MessageObjectsPerChannel
                anzahl += 1
                If anzahl = 1 Then
                    tabPage = New TabPage
                    tableLayoutPanel = New TableLayoutPanel
                    tableLayoutPanel.Parent = tabPage
                    tableLayoutPanel.Location = New Point(2, 0)
                    tableLayoutPanel.AutoSize = True
                    tableLayoutPanel.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
                    tableLayoutPanel.RowCount = 0
                    tableLayoutPanel.ColumnCount = 1

                    ' Set the GrowStyle to AddRows to automatically add additional rows
                    ' when a control is added to the TableLayoutPanel.
                    ' Adding rows when one is required constrains the TableLayoutPanel
                    ' from containing extra rows when adding is not needed.
                    tableLayoutPanel.GrowStyle = TableLayoutPanelGrowStyle.AddRows
                    ' The header takes row 0, so the message-object rows go into rows 1 to 5
                    ' through anzahl.
                    tableLayoutPanel.Controls.Add(New CanConfigHeader, 0, 0)
                End If

                Dim Zeile As New CanConfigChannel(Objektnummer)
                _messageObjects.Add(Zeile)
                tableLayoutPanel.Controls.Add(Zeile, 0, anzahl)

                ' Checking Objektnummer = 15 also closes a last page that holds fewer than five objects.
                If anzahl = MessageObjectsProSeite OrElse Objektnummer = CanConfigChannel.MessageObjectsPerChannel Then
                    ' The caption is built before the page is added, so TabCount still counts only
                    ' the earlier pages. For example, the second page gives 1*5+1 = 6 and
                    ' Objektnummer 10, which makes "6..10".
                    tabPage.Text = String.Format("{0:D}..{1:D}", TabControlMessageObjects.TabCount * MessageObjectsProSeite + 1, Objektnummer)
                    TabControlMessageObjects.TabPages.Add(tabPage)
                    anzahl = 0
                End If
            Next
            ' The form starts in the deactivated state with the configuration editable.
            Zustand = Parameter.CAN_ZUSTAENDE.InterfaceDeaktiviert
            SetOberflaeche(True)
        End If
    End Sub

    Private Sub CANKonfiguration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitForm()
        ' Centering runs after InitForm so that it uses the final layout.
        Me.CenterToParent()
    End Sub

    Friend ReadOnly Property MessageObjects() As List(Of CanConfigChannel)
        Get
            Return _messageObjects
        End Get
    End Property

    Friend Property Kanalnummer() As Integer
        Get
            Return _kanalnummer
        End Get
        Private Set(ByVal Value As Integer)
            _kanalnummer = Value
        End Set
    End Property

    Friend ReadOnly Property Baudrate() As Single
        Get
            ' SelectedValue is the Wert of the bound BeschreibungWert, so this gives the rate in
            ' Hz, for example 500000 for "500kHz".
            Return CSng(ComboBoxBaudrate.SelectedValue)
        End Get
    End Property

    ''' <summary>
    ''' This value is only stored here; InitForm sets it once, and the shown code changes it nowhere
    ''' else.
    ''' </summary>
    Friend Property Zustand() As Parameter.CAN_ZUSTAENDE
        Get
            Return _zustand
        End Get
        Set(ByVal value As Parameter.CAN_ZUSTAENDE)
            _zustand = value
        End Set
    End Property

    Public Enum CanSpeedTypes As Integer
        ''' <summary>
        ''' CAN Low Speed
        ''' </summary>
        LS = 0
        ''' <summary>
        ''' CAN High Speed
        ''' </summary>
        HS = 1
    End Enum

    Friend Property CanSpeedType() As CanSpeedTypes
        Get
            Return _canSpeedType
        End Get
        Private Set(ByVal Value As CanSpeedTypes)
            _canSpeedType = Value
        End Set
    End Property

    ''' <summary>
    ''' Binding item for the baud-rate combo box. Its property names must match the strings "Wert"
    ''' and "Beschreibung" set as ValueMember and DisplayMember.
    ''' </summary>
    Private Class BeschreibungWert
        Private _beschreibung As String
        Private _wert As Single


        Public Sub New(ByVal Beschreibung As String, ByVal Wert As Single)
            _beschreibung = Beschreibung
            _wert = Wert
        End Sub

        Public ReadOnly Property Beschreibung() As String
            Get
                Return _beschreibung
            End Get
        End Property

        Public ReadOnly Property Wert() As Single
            Get
                Return _wert
            End Get
        End Property
    End Class

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        ' Goes through FormClosing, where a user close is turned into Hide.
        Me.Close()
    End Sub

    Private Sub ButtonCloseInterface_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCloseInterface.Click
        SetOberflaeche(True)
        ' The controls are switched back to editable before listeners hear about the close.
        RaiseEvent CanCloseInterface(Me, New EventArgs)
    End Sub

    Private Sub ButtonOpenInterface_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpenInterface.Click
        ' The configuration is locked before the open is announced, so the rate and message
        ' objects cannot change while the interface is open.
        SetOberflaeche(False)
        RaiseEvent CanOpenInterface(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' True means the interface is closed: the groups and the Open button are enabled and the Close
    ''' button is disabled. False means the reverse.
    ''' </summary>
    Private Sub SetOberflaeche(ByVal Enabled As Boolean)
        GroupBoxInterface.Enabled = Enabled
        GroupBoxMessageObjects.Enabled = Enabled
        ButtonOpenInterface.Enabled = Enabled
        ButtonCloseInterface.Enabled = Not Enabled
    End Sub

    Friend Sub CloseInterface()
        ' Reuses the button handler, so a close requested from code also raises CanCloseInterface.
        ButtonCloseInterface_Click(Nothing, Nothing)
    End Sub

    Private Sub CANKonfiguration_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Raised on every activation, including each time the hidden form is shown again.
        RaiseEvent FocusModul(Me, New EventArgs)
    End Sub
End Class
