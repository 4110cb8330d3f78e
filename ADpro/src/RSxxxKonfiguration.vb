' A configuration dialog for one serial channel of an ADwin system. On first load it fills the
' combo boxes with transfer rate, parity, data bits, stop bits and handshake choices, and on every
' activation it restores the remembered selection. Open and Close pack the current selections into
' a nine-element integer array, write it to an ADwin data array and then set the state parameter.
' Owners learn of CR/LF flag changes, opening, closing and the data bit count through events. An
' ADwin exception switches the connection state to Gestoert, which raises VerbindungGestoert and
' shows a warning in the status bar; the status bar's visibility decides the form height.
Option Explicit On
Option Strict On

Partial Public Class RSxxxKonfiguration
    Implements IVerbindung

    ''' <summary>
    ''' Only stores the channel identity, interface type, ADwin reference, connection state and
    ''' module generation; the combo box lists are built later in the Load handler, guarded by
    ''' myFirstTime.
    ''' </summary>
    Public Sub New( _
        ByVal Moduladresse As Integer, _
        ByVal Steckplatz As Integer, _
        ByVal Kanalnummer As Integer, _
        ByVal Schnittstelle As Schnittstellen, _
        ByRef Adwin As ADwin.Driver.ADwinSystem, _
        ByVal Verbindungszustand As Parameter.VerbindungsZustaende, _
        ByVal ModulGeneration As Parameter.ModulGeneration)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        myFirstTime = True
        myModuladresse = Moduladresse
        mySteckplatz = Steckplatz
        myKanalnummer = Kanalnummer
        mySchnittstelle = Schnittstelle
        myAdwin = Adwin
        myVerbindungszustand = Verbindungszustand
        myModulGeneration = ModulGeneration
    End Sub

#Region " Public Interface "

    ''' <summary>
    ''' Shadows hides a base-class member of the same name while still implementing the interface
    ''' event; it is raised only from the Verbindungszustand setter, with Nothing as the event
    ''' arguments.
    ''' </summary>
    Public Shadows Event VerbindungGestoert(ByVal Sender As System.Object, ByVal e As System.EventArgs) Implements IVerbindung.VerbindungGestoert

    Public Event SendLineFeedsChanged(ByVal Sender As Object, ByVal e As SendLineFeedChangedEventArgs)
    Public Event SendCarriageReturnChanged(ByVal Sender As Object, ByVal e As SendCarriageReturnChangedEventArgs)
    Public Event DataBitsChanged(ByVal Sender As Object, ByVal e As DataBitsChangedEventArgs)

    Public Event InterfaceClosed(ByVal Sender As Object, ByVal e As EventArgs)
    Public Event InterfaceOpened(ByVal Sender As Object, ByVal e As InterfaceOpenedEventArgs)

    ''' <summary>
    ''' RS422 is given the value of RS232 (0), so the two are indistinguishable everywhere in this
    ''' class and RS485 becomes 1; only the RS485 comparisons change behaviour.
    ''' </summary>
    Public Enum Schnittstellen
        RS232
        RS422 = RS232
        RS485
    End Enum

    Public Class SendLineFeedChangedEventArgs : Inherits EventArgs
        Public Sub New(ByVal SendLineFeed As Boolean)
            MyBase.New()
            mySendLineFeed = SendLineFeed
        End Sub

        Public ReadOnly Property SendLineFeed() As Boolean
            Get
                Return mySendLineFeed
            End Get
        End Property

        Private mySendLineFeed As Boolean
    End Class

    Public Class SendCarriageReturnChangedEventArgs : Inherits EventArgs
        Public Sub New(ByVal SendCarriageReturn As Boolean)
            MyBase.New()
            mySendCarriageReturn = SendCarriageReturn
        End Sub

        Public ReadOnly Property SendCarriageReturn() As Boolean
            Get
                Return mySendCarriageReturn
            End Get
        End Property

        Private mySendCarriageReturn As Boolean
    End Class

    Public Class DataBitsChangedEventArgs : Inherits EventArgs
        Public Sub New(ByVal DataBits As Int32)
            MyBase.New()
            myDataBits = DataBits
        End Sub

        Public ReadOnly Property DataBits() As Int32
            Get
                Return myDataBits
            End Get
        End Property

        Private myDataBits As Int32
    End Class

    Public Class InterfaceOpenedEventArgs : Inherits EventArgs
        Public Sub New(ByVal Info As String)
            MyBase.New()
            myInfo = Info
        End Sub

        Public ReadOnly Property Info() As String
            Get
                Return myInfo
            End Get
        End Property

        Private myInfo As String
    End Class

#End Region

#Region " Private Definitions "

#Region " Contruction, Formhandling "

    ''' <summary>
    ''' Data sources for the five combo boxes, filled once in the Load handler; filling them again
    ''' would duplicate every entry.
    ''' </summary>
    Private myTransferRateArray As New ArrayList(0)
    Private myParityArray As New ArrayList(0)
    Private myDataBitsArray As New ArrayList(0)
    Private myStopBitsArray As New ArrayList(0)
    Private myHandshakeArray As New ArrayList(0)

    ''' <summary>
    ''' Remembered configuration: set to defaults on first load, overwritten from the sent array
    ''' after a successful Open, and pushed back into the controls on every activation.
    ''' </summary>
    Private myTransferRate As Int32
    Private myParity As Int32
    Private myDataBits As Int32
    Private myStopBits As Int32
    Private myHandshake As Int32
    Private myCr As Boolean
    Private myLf As Boolean
    Private myModuladresse As Integer
    Private mySteckplatz As Integer
    Private myKanalnummer As Integer
    Private mySchnittstelle As Schnittstellen
    Private myAdwin As ADwin.Driver.ADwinSystem
    Private myVerbindungszustand As Parameter.VerbindungsZustaende
    Private myFirstTime As Boolean

    ''' <summary>
    ''' Form size with the status bar visible; SetFormSize derives the hidden-bar size from it.
    ''' </summary>
    Protected myFormBaseSize As System.Drawing.Size
    Private myModulGeneration As Parameter.ModulGeneration

    ''' <summary>
    ''' All setup runs only on the first Load, so the lists and defaults are created exactly once
    ''' per form instance.
    ''' </summary>
    Private Sub RSxxxKonfiguration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If myFirstTime Then
            myFirstTime = False
            myFormBaseSize = Me.Size
            ' 337 is taken as the height including the status bar; HideStatusBar right after
            ' shrinks it by the bar's height.
            myFormBaseSize.Height = 337
            HideStatusBar()

            Me.Text = "RS Channel " & myKanalnummer.ToString() & " Configuration"

            'Fill comboboxes

            With myTransferRateArray
                .Add(New BeschreibungIntWert("300", 300))
                .Add(New BeschreibungIntWert("600", 600))
                .Add(New BeschreibungIntWert("1200", 1200))
                .Add(New BeschreibungIntWert("2400", 2400))
                .Add(New BeschreibungIntWert("4800", 4800))
                .Add(New BeschreibungIntWert("9600", 9600))
                .Add(New BeschreibungIntWert("19200", 19200))
                .Add(New BeschreibungIntWert("38400", 38400))
                .Add(New BeschreibungIntWert("57600", 57600))
                .Add(New BeschreibungIntWert("115200", 115200))
                ' Only RS485 offers the four rates above 115200; RS232 and RS422 lists end at
                ' 115200.
                If mySchnittstelle = Schnittstellen.RS485 Then
                    .Add(New BeschreibungIntWert("230400", 230400))
                    .Add(New BeschreibungIntWert("460800", 460800))
                    .Add(New BeschreibungIntWert("1152000", 1152000))
                    .Add(New BeschreibungIntWert("2304000", 2304000))
                End If
            End With

            With ComboBoxTransferRate
                .DataSource = myTransferRateArray
                .ValueMember = "Wert"
                .DisplayMember = "Beschreibung"
            End With
            ' Default 115200 is present in every transfer rate list, so Activated can always
            ' select it.
            myTransferRate = 115200

            With myParityArray
                .Add(New BeschreibungIntWert("None", 0))
                .Add(New BeschreibungIntWert("Even", 1))
                .Add(New BeschreibungIntWert("Odd", 2))
            End With

            With ComboBoxParity
                .DataSource = myParityArray
                .ValueMember = "Wert"
                .DisplayMember = "Beschreibung"
            End With
            myParity = 0

            With myDataBitsArray
                .Add(New BeschreibungIntWert("5", 5))
                .Add(New BeschreibungIntWert("6", 6))
                .Add(New BeschreibungIntWert("7", 7))
                .Add(New BeschreibungIntWert("8", 8))
            End With

            With ComboBoxDataBits
                .DataSource = myDataBitsArray
                .ValueMember = "Wert"
                .DisplayMember = "Beschreibung"
            End With
            myDataBits = 8

            With myStopBitsArray
                ' The values 0 and 1 are codes sent in the configuration array, not bit counts.
                .Add(New BeschreibungIntWert("1", 0))
                .Add(New BeschreibungIntWert("1,5 or 2", 1))
            End With

            With ComboBoxStopBits
                .DataSource = myStopBitsArray
                .ValueMember = "Wert"
                .DisplayMember = "Beschreibung"
            End With
            myStopBits = 0
            ' Pro1 with RS485 gets only the RS485 entry (3), Pro1 otherwise the three ordinary
            ' modes, and Pro2 all four with RS485 listed first.
            Select Case myModulGeneration
                Case Parameter.ModulGeneration.Pro1
                    If mySchnittstelle = Schnittstellen.RS485 Then
                        myHandshakeArray.Add(New BeschreibungIntWert("RS485", 3))
                    Else
                        myHandshakeArray.Add(New BeschreibungIntWert("None", 0))
                        myHandshakeArray.Add(New BeschreibungIntWert("Hardware (RTS/CTS)", 1))
                        myHandshakeArray.Add(New BeschreibungIntWert("Software (Xon/Xoff)", 2))
                    End If

                Case Parameter.ModulGeneration.Pro2
                    myHandshakeArray.Add(New BeschreibungIntWert("RS485", 3))
                    myHandshakeArray.Add(New BeschreibungIntWert("None", 0))
                    myHandshakeArray.Add(New BeschreibungIntWert("Hardware (RTS/CTS)", 1))
                    myHandshakeArray.Add(New BeschreibungIntWert("Software (Xon/Xoff)", 2))

            End Select
            With ComboBoxHandshake
                ' With RS485 the handshake cannot be chosen by the user, so the label is greyed
                ' out along with the box.
                .Enabled = Not (mySchnittstelle = Schnittstellen.RS485)
                LabelHandshake.Enabled = .Enabled
                .DataSource = myHandshakeArray
                .ValueMember = "Wert"
                .DisplayMember = "Beschreibung"
            End With
            ' With RS485 the combobox is disabled, so the default must be the RS485 code 3; all
            ' other lists contain 0.
            If mySchnittstelle = Schnittstellen.RS485 Then
                myHandshake = 3
            Else
                myHandshake = 0
            End If

            myCr = False
            myLf = False
        End If
    End Sub

    ''' <summary>
    ''' Runs on every activation, so reopening the dialog shows the last opened configuration rather
    ''' than unsent edits.
    ''' </summary>
    Private Sub RSxxxKonfiguration_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        'Configuration is remembered. So comboboxes should be set to the 
        'actual configuration
        ComboBoxTransferRate.SelectedValue = myTransferRate
        ComboBoxParity.SelectedValue = myParity
        ComboBoxStopBits.SelectedValue = myStopBits
        ComboBoxDataBits.SelectedValue = myDataBits
        ComboBoxHandshake.SelectedValue = myHandshake
        ' Because myCr and myLf mirror the check boxes, assigning them back normally changes
        ' nothing and raises no CheckedChanged.
        CheckBoxCr.Checked = myCr
        CheckBoxLf.Checked = myLf
    End Sub

    ''' <summary>
    ''' Unlike the serial parameters, which only become remembered on Open, the CR flag is stored
    ''' and announced as soon as the box changes.
    ''' </summary>
    Private Sub CheckBoxCr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCr.CheckedChanged
        myCr = CType(sender, CheckBox).Checked
        RaiseEvent SendCarriageReturnChanged(Me, New SendCarriageReturnChangedEventArgs(myCr))
    End Sub

    ''' <summary>
    ''' Same immediate store-and-notify as for CR, for the line feed flag.
    ''' </summary>
    Private Sub CheckBoxLf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxLf.CheckedChanged
        myLf = CType(sender, CheckBox).Checked
        RaiseEvent SendLineFeedsChanged(Me, New SendLineFeedChangedEventArgs(myLf))
    End Sub

    Private Sub ButtonExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Me.Close()
    End Sub

#End Region

#Region " Interface handling "

    ''' <summary>
    ''' Does nothing unless the connection state is OK; exceptions from the ADwin driver mark the
    ''' connection as disturbed.
    ''' </summary>
    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClose.Click
        Try
            If myVerbindungszustand = Parameter.VerbindungsZustaende.OK Then
                'Close interface
                Dim Konfiguration(8) As Int32
                Konfiguration(0) = Parameter.RSxxxKonfigAufgabe.Stopp
                SetKonfigArray(Konfiguration)

                ' The configuration is written before the state parameter, so the array already
                ' holds the stop request when the state changes.
                myAdwin.Datas(Parameter.Data.RsKonfig).SetAsInteger(Konfiguration)
                myAdwin.Pars(Parameter.Par.RsState).Value = Parameter.RSxxxState.rsStateInitStartStop

                ' After closing, the settings become editable again and only Open stays enabled.
                GroupBoxInterface.Enabled = True
                GroupBoxAsciiSending.Enabled = True
                ButtonOpen.Enabled = True
                ButtonClose.Enabled = Not ButtonOpen.Enabled
                RaiseEvent InterfaceClosed(Me, New System.EventArgs)
            End If

        Catch adex As ADwin.Driver.ADwinSystemException
            ' Going through the property setter raises VerbindungGestoert and shows the warning
            ' panel before the message box appears.
            Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("RSxxx - Adwin Error", adex.Message)

        Catch ex As Exception
            ' Other errors only show a message; the connection state is left unchanged.
            ShowErrorMessage("RSxxx - Error", ex.Message)

        End Try
    End Sub

    Private Sub ButtonOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOpen.Click

        Dim InfoStr As String

        Try
            If myVerbindungszustand = Parameter.VerbindungsZustaende.OK Then
                ' Same nine-element layout as for Close, but with the InitStart task code.
                Dim Konfiguration(8) As Int32
                Konfiguration(0) = Parameter.RSxxxKonfigAufgabe.InitStart
                SetKonfigArray(Konfiguration)

                myAdwin.Datas(Parameter.Data.RsKonfig).SetAsInteger(Konfiguration)
                myAdwin.Pars(Parameter.Par.RsState).Value = Parameter.RSxxxState.rsStateInitStartStop

                ' The values actually sent are remembered, so the next activation restores exactly
                ' this configuration.
                myTransferRate = Konfiguration(Parameter.RSxxxKonfig.rsKonfigUebertragungsrate)
                myParity = Konfiguration(Parameter.RSxxxKonfig.rsKonfigParitaet)
                myDataBits = Konfiguration(Parameter.RSxxxKonfig.rsKonfigDatenbits)
                myStopBits = Konfiguration(Parameter.RSxxxKonfig.rsKonfigStoppbits)
                myHandshake = Konfiguration(Parameter.RSxxxKonfig.rsKonfigHandshake)

                ' While the interface is open the settings are locked and only Close is enabled.
                GroupBoxInterface.Enabled = False
                GroupBoxAsciiSending.Enabled = False
                ButtonClose.Enabled = True
                ButtonOpen.Enabled = Not ButtonClose.Enabled

                ' Concatenating onto Nothing behaves like an empty string; a typical result is
                ' "115200, None, 8, 1, None   (TR,P,DB,SB,HS)" built from the displayed combo box
                ' texts.
                InfoStr = Nothing
                InfoStr &= Me.ComboBoxTransferRate.Text & ", "
                InfoStr &= Me.ComboBoxParity.Text & ", "
                InfoStr &= Me.ComboBoxDataBits.Text & ", "
                InfoStr &= Me.ComboBoxStopBits.Text & ", "
                InfoStr &= Me.ComboBoxHandshake.Text
                InfoStr &= "   (TR,P,DB,SB,HS)"
                RaiseEvent InterfaceOpened(Me, New InterfaceOpenedEventArgs(InfoStr))

                ' Raised after InterfaceOpened so listeners get the data bit count of the
                ' configuration just sent.
                RaiseEvent DataBitsChanged(Me, New DataBitsChangedEventArgs(myDataBits))

            End If

        Catch adex As ADwin.Driver.ADwinSystemException
            Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("RSxxx - Adwin Error", adex.Message)

        Catch ex As Exception
            ShowErrorMessage("RSxxx - Error", ex.Message)

        End Try
    End Sub

#End Region

#Region " Show error as Panel or as Messagebox "

    ''' <summary>
    ''' Shows the status bar with the given text, optionally with the warning symbol, then resizes
    ''' the form to include the bar.
    ''' </summary>
    Protected Sub SetPanelInfo(ByVal PanelText As String, ByVal PanelIcon As Boolean)
        StatusBar.Visible = True
        If PanelIcon Then
            StatusBarPanel.Icon = Parameter.Warnsymbol
        End If
        StatusBarPanel.Text = PanelText
        Me.Size = SetFormSize()
    End Sub

    ''' <summary>
    ''' Starts from the base size and subtracts the status bar height when the bar is hidden, e.g.
    ''' 337 minus the bar height; derived forms may override it.
    ''' </summary>
    Protected Overridable Function SetFormSize() As System.Drawing.Size
        SetFormSize = myFormBaseSize
        If Not (StatusBar.Visible) Then
            SetFormSize.Height -= StatusBar.Height
        End If
    End Function

    ''' <summary>
    ''' Hides the bar first so that SetFormSize sees it as hidden and returns the reduced height.
    ''' </summary>
    Private Sub HideStatusBar()
        StatusBar.Visible = False
        Me.Size = SetFormSize()
    End Sub

    ''' <summary>
    ''' Fills every slot except the task code; any conversion error is rethrown to the caller's
    ''' catch blocks.
    ''' </summary>
    Private Sub SetKonfigArray(ByRef KonfigArray As Int32())
        Try
            KonfigArray(Parameter.RSxxxKonfig.rsKonfigModuladresse) = myModuladresse
            If myModulGeneration = Parameter.ModulGeneration.Pro2 Then
                ' For Pro2 the module address slot carries the slot number instead of the module
                ' address.
                KonfigArray(Parameter.RSxxxKonfig.rsKonfigModuladresse) = mySteckplatz
            End If
            KonfigArray(Parameter.RSxxxKonfig.rsKonfigKanal) = myKanalnummer
            ' SelectedValue holds the bound Wert of the chosen item, so the numeric code is sent,
            ' not the display text.
            KonfigArray(Parameter.RSxxxKonfig.rsKonfigUebertragungsrate) = CInt(ComboBoxTransferRate.SelectedValue)
            KonfigArray(Parameter.RSxxxKonfig.rsKonfigParitaet) = CInt(ComboBoxParity.SelectedValue)
            KonfigArray(Parameter.RSxxxKonfig.rsKonfigDatenbits) = CInt(ComboBoxDataBits.SelectedValue)
            KonfigArray(Parameter.RSxxxKonfig.rsKonfigStoppbits) = CInt(ComboBoxStopBits.SelectedValue)
            KonfigArray(Parameter.RSxxxKonfig.rsKonfigHandshake) = CInt(ComboBoxHandshake.SelectedValue)
            ' The module generation is sent as its integer value.
            KonfigArray(Parameter.RSxxxKonfig.rsKonfigModulgeneration) = CInt(myModulGeneration)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub ShowErrorMessage(ByVal Headline As String, ByVal Message As String)
        ' Two carriage returns put a blank line between the fixed introduction and the error text.
        System.Windows.Forms.MessageBox.Show("The following error occured:" & ChrW(13) & ChrW(13) & Message, _
                                                   Headline, _
                                                   Windows.Forms.MessageBoxButtons.OK, _
                                                   Windows.Forms.MessageBoxIcon.Error)
    End Sub

#End Region

#End Region

#Region " Verbindung Properties, Events "

    ''' <summary>
    ''' The setter acts only on a real change: OK hides the status bar, Gestoert raises
    ''' VerbindungGestoert and shows the warning panel, and any other value is only stored.
    ''' </summary>
    Public Property Verbindungszustand() As ADpro.Parameter.VerbindungsZustaende Implements ADpro.IVerbindung.Verbindungszustand
        Get
            Return Me.myVerbindungszustand
        End Get
        Set(ByVal Value As ADpro.Parameter.VerbindungsZustaende)
            If Not (Value = Me.myVerbindungszustand) Then
                Me.myVerbindungszustand = Value

                Select Case Value
                    Case Parameter.VerbindungsZustaende.OK
                        HideStatusBar()
                    Case Parameter.VerbindungsZustaende.Gestoert
                        RaiseEvent VerbindungGestoert(Me, Nothing)
                        SetPanelInfo("Connection discontinued", True)
                End Select
            End If
        End Set
    End Property

#End Region

End Class
