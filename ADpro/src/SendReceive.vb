''' <summary>
''' Provides a send/receive panel for one serial channel of an ADwin module, exchanging bytes
''' through a pair of ADwin FIFOs chosen by the channel number. A send click copies the SendBox
''' bytes into an Integer array, appends an optional CR and/or LF, writes it to the send FIFO and
''' logs it in SendBoxHistory. While the connection state is OK, Timer1 polls the receive FIFO and
''' appends whatever arrived to ReceiveBox. A configuration dialog, created on demand, drives the
''' open/closed state, data bits and CR/LF flags through events. Any ADwin exception marks the
''' connection Gestoert, which stops polling and raises VerbindungGestoert.
''' </summary>
Public Class SendReceive
    Implements IVerbindung

    Public Sub New(ByVal Moduladresse As Integer, ByVal Steckplatz As Integer, ByVal Kanal As Integer, ByVal Position As Point, ByVal Modulcode As Integer, ByRef Adwin As ADwin.Driver.ADwinSystem, ByVal Verbindungszustand As Parameter.VerbindungsZustaende, ByVal Modulgeneration As Parameter.ModulGeneration)
        MyBase.New()

        'Diese Methode ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu.
        myModuladresse = Moduladresse
        ' The constructor only stores its arguments and touches no hardware; the interface type is
        ' derived later in OnLoad, and the remaining values are passed on to the configuration
        ' dialog.
        mySteckplatz = Steckplatz
        myKanal = Kanal
        myPosition = Position
        myModulcode = Modulcode
        myAdwin = Adwin
        myVerbindungszustand = Verbindungszustand
        myModulGeneration = Modulgeneration
    End Sub

#Region "Interface IVerbindung "
    Private myVerbindungszustand As Parameter.VerbindungsZustaende
    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return myVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            ' Acting only on a real change means setting the same state twice neither restarts the
            ' timer nor raises the event a second time.
            If Value <> myVerbindungszustand Then
                myVerbindungszustand = Value
                'Timer starten, wenn Verbindungszustand OK
                Timer1.Enabled = (myVerbindungszustand = Parameter.VerbindungsZustaende.OK)
                ' The dialog is kept and reused between openings, so it receives the new state
                ' only while it still exists and has not been closed for good.
                If Not IsNothing(myKonfigForm) AndAlso Not myKonfigForm.IsDisposed Then
                    myKonfigForm.Verbindungszustand = myVerbindungszustand
                End If
                ' Only the change into Gestoert raises the event; returning to OK is reported only
                ' through the property value and the timer.
                Select Case Value
                    Case Parameter.VerbindungsZustaende.Gestoert
                        'Event nur auslösen, wenn Zustand ungestört
                        RaiseEvent VerbindungGestoert(Me, Nothing)
                End Select
            End If
        End Set
    End Property

    Private myModuladresse As Integer
    Private mySteckplatz As Integer
    Private myKanal As Integer
    Private myPosition As Point
    Private myModulcode As Integer
    Private myAdwin As ADwin.Driver.ADwinSystem

    Private mySchnittstelle As RSxxxKonfiguration.Schnittstellen
    Private myModulGeneration As Parameter.ModulGeneration

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        'myPosition ist die ideale Position des Controls, diese wird allerdings 
        'nur unter idealen Bedingungen (MSAccess) erreicht!
        Select Case myModulcode
            ' Codes 14 and 15 select RS485; every other code, listed or not, falls back to RS232.
            Case 8, 9
                mySchnittstelle = RSxxxKonfiguration.Schnittstellen.RS232
            Case 14, 15
                mySchnittstelle = RSxxxKonfiguration.Schnittstellen.RS485
            Case 20, 21
                mySchnittstelle = RSxxxKonfiguration.Schnittstellen.RS232
            Case Else
                mySchnittstelle = RSxxxKonfiguration.Schnittstellen.RS232
        End Select

        Me.Location = myPosition
        ' The interface counts as closed until the configuration dialog raises InterfaceOpened.
        myInterfaceOpen = False

        MyBase.OnLoad(e)
    End Sub

    Private Sub ShowErrorMessage(ByVal Headline As String, ByVal Message As String)
        MessageBox.Show("The following error occured:" & ControlChars.Cr & ControlChars.Cr & Message, Headline, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub SendBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendBox.GotFocus
        ' Makes ButtonSend appear as the default button while the user is typing in SendBox.
        Me.ButtonSend.NotifyDefault(True)
    End Sub

    Private Sub SendBox_EnterPushed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SendBox.EnterPushed
        ' Enter sends only when the button is enabled, so invalid text or a send in progress
        ' cannot be bypassed from the keyboard.
        If ButtonSend.Enabled Then
            ButtonSend_Click(sender, e)
        End If
    End Sub

    Private Sub ButtonSendHistoryClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSendHistoryClear.Click
        SendBoxHistory.Clear()
    End Sub

    Private Sub ButtonSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSend.Click
        Try
            ' Both controls stay disabled for the duration of the send; the outer Finally
            ' re-enables them on every path, including the early Exit Sub for empty data.
            SendBox.Enabled = False
            ButtonSend.Enabled = False
            Try
                If Not IsNothing(SendBox.Data.All) Then
                    Dim AnzahlByte As Integer = SendBox.Data.All.Length
                    If AnzahlByte = 0 Then
                        MessageBox.Show(Me, "No data available to send.", "RSxxx - Send", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    ' AnzahlByte becomes the FIFO word count: for 3 data bytes with CR and LF both
                    ' on it is 5, with only CR it is 4.
                    If mySendCarriageReturn Then
                        'Bitte beachten: eine evtl. default Einstellung im Makro heisst GetAsInteger(AnzahlByte)
                        AnzahlByte += 1
                    End If
                    If mySendLineFeeds Then
                        AnzahlByte += 1
                    End If

                    If myVerbindungszustand = Parameter.VerbindungsZustaende.OK Then
                        ' The channel number offsets the send FIFO index, so channel 1 uses the
                        ' base index and channel 2 the next one.
                        Dim Fifonumber As Integer = Parameter.RSxxxIndexSendFifio + (myKanal - 1)
                        ' If the FIFO lacks room for the whole message, or the state is not OK,
                        ' nothing is written and nothing is logged.
                        If myAdwin.Fifos(Fifonumber).Free >= AnzahlByte Then
                            Dim Daten() As Byte = SendBox.Data.All
                            Dim Send(AnzahlByte - 1) As Integer
                            For i As Integer = 0 To Daten.Length - 1
                                Send(i) = Daten(i)
                            Next

                            ' With 3 data bytes and both flags set, Send has length 5, so index 4
                            ' gets LF (10) and index 3 gets CR (13), giving CR before LF; with
                            ' only one flag, that byte takes the last slot.
                            If mySendLineFeeds Then
                                Send(Send.Length - 1) = 10
                                If mySendCarriageReturn Then
                                    Send(Send.Length - 2) = 13
                                End If
                            Else
                                If mySendCarriageReturn Then
                                    Send(Send.Length - 1) = 13
                                End If
                            End If
                            myAdwin.Fifos(Fifonumber).SetAsInteger(Send)

                            ' The history is updated only after a successful FIFO write and
                            ' appends the terminators in the same CR-then-LF order as sent.
                            SendBoxHistory.Data.AddRange(SendBox.Data.All)
                            If mySendCarriageReturn Then
                                SendBoxHistory.Data.Add(Convert.ToByte(13))
                            End If
                            If mySendLineFeeds Then
                                SendBoxHistory.Data.Add(Convert.ToByte(10))
                            End If
                        Else
                            'Fifo voll 
                        End If
                    Else
                        'Verbindunszustand <> OK 
                    End If

                Else
                    'keine Daten in Senden Box vorhanden
                End If

            Catch ADe As ADwin.Driver.ADwinSystemException
                ' Setting the property rather than the field switches Timer1 off and raises
                ' VerbindungGestoert before the message box appears.
                Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
                ShowErrorMessage("RSxxx - Adwin Error", ADe.Message)

            Catch ex As Exception
                ShowErrorMessage("RSxxx - Error", ex.Message)

            End Try
        Finally
            SendBox.Enabled = True
            ButtonSend.Enabled = True
        End Try
    End Sub

    Private Sub SendBox_TextValidChanged(ByVal sender As Object, ByVal e As Valdavio.RichTextBoxAscii.TextValidChangedEventArgs) Handles SendBox.TextValidChanged
        ' SendBox reports whether its text parses; an unparsable entry disables sending.
        ButtonSend.Enabled = e.TextValid
    End Sub

    Private Sub ButtonReceiveClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonReceiveClear.Click
        Me.ReceiveBox.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'Empfangsfifo auslesen und in ReceiveBox schreiben

        Timer1.Enabled = False

        Try
            If myVerbindungszustand = Parameter.VerbindungsZustaende.OK Then
                'Empfangsfifo auslesen
                Dim EmpfangsFifo As Short = Convert.ToInt16(Parameter.RSxxxIndexReceiveFifio + (myKanal - 1))
                ''Evtl. mehr als 2^16 Byte?
                Dim Anzahl As Integer = myAdwin.Fifos(EmpfangsFifo).Count
                If Anzahl > 0 Then
                    Dim Empfang(Anzahl - 1) As Integer
                    Dim EmpfangAsByte(Anzahl - 1) As Byte
                    Empfang = myAdwin.Fifos(EmpfangsFifo).GetAsInteger(Empfang.Length)
                    For i As Integer = 0 To Empfang.Length - 1
                        ' Each FIFO word is narrowed to a byte; a value outside 0 to 255 makes
                        ' Convert.ToByte throw, which goes to the general handler and leaves
                        ' polling stopped.
                        EmpfangAsByte(i) = Convert.ToByte(Empfang(i))
                    Next
                    Me.ReceiveBox.Data.AddRange(EmpfangAsByte)
                End If

                Timer1.Enabled = True
            End If

        Catch ADe As ADwin.Driver.ADwinSystemException
            ' An ADwin error stops polling for good until the state is set back to OK, because
            ' Timer1 is not re-enabled on this path.
            Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert

            ShowErrorMessage("RSxxx - Adwin Error", ADe.Message)

        Catch ex As Exception
            ShowErrorMessage("RSxxx - Error", ex.Message)

        End Try
    End Sub

    'Konfiguration
    Private myKonfigForm As RSxxxKonfiguration
    Private myInterfaceOpen As Boolean

    Private Sub ButtonConfiguration_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonConfiguration.Click
        ' A new dialog is built only when none exists or the old one was disposed, so its handlers
        ' are attached once per instance and never stacked.
        If IsNothing(myKonfigForm) OrElse myKonfigForm.IsDisposed Then
            myKonfigForm = New RSxxxKonfiguration(myModuladresse, mySteckplatz, myKanal, mySchnittstelle, _
                                myAdwin, myVerbindungszustand, myModulGeneration)
            AddHandler myKonfigForm.InterfaceOpened, AddressOf InterfaceOpened
            AddHandler myKonfigForm.InterfaceClosed, AddressOf InterfaceClosed
            AddHandler myKonfigForm.DataBitsChanged, AddressOf DataBitsChanged
            AddHandler myKonfigForm.SendCarriageReturnChanged, AddressOf SendCarriageReturnChanged
            AddHandler myKonfigForm.SendLineFeedsChanged, AddressOf SendLineFeedsChanged
        End If

        ' Shown modally; all settings reach this control through the events wired above, not
        ' through return values.
        myKonfigForm.ShowDialog(Me)
    End Sub

    Private Sub InterfaceOpened(ByVal sender As Object, ByVal e As RSxxxKonfiguration.InterfaceOpenedEventArgs)
        SendBox.Enabled = True
        ButtonSend.Enabled = True
        myInterfaceOpen = True
        ' Polling starts here even if the state is not OK; Timer1_Tick then checks the state and
        ' stops itself.
        Timer1.Enabled = True
        StatusBarKonfig.Text = e.Info
    End Sub

    Private Sub InterfaceClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        SendBox.Enabled = False
        ButtonSend.Enabled = False
        myInterfaceOpen = False
        Timer1.Enabled = False
        StatusBarKonfig.Text = "-"
    End Sub

    Private Sub DataBitsChanged(ByVal sender As Object, ByVal e As RSxxxKonfiguration.DataBitsChangedEventArgs)
        ' All three boxes are reparsed with the new bit width so existing send, history and
        ' receive contents are shown consistently.
        SendBox.Databits = e.DataBits
        SendBox.ParseText()
        SendBoxHistory.Databits = e.DataBits
        SendBoxHistory.ParseText()
        ReceiveBox.Databits = e.DataBits
        ReceiveBox.ParseText()
    End Sub

    Private mySendCarriageReturn As Boolean

    Private Sub SendCarriageReturnChanged(ByVal sender As Object, ByVal e As RSxxxKonfiguration.SendCarriageReturnChangedEventArgs)
        ' Read by ButtonSend_Click to size the message and append CR; changes apply from the next
        ' send on.
        mySendCarriageReturn = e.SendCarriageReturn
    End Sub

    Private mySendLineFeeds As Boolean

    Private Sub SendLineFeedsChanged(ByVal sender As Object, ByVal e As RSxxxKonfiguration.SendLineFeedChangedEventArgs)
        ' Read by ButtonSend_Click to append LF as the last byte of each message.
        mySendLineFeeds = e.SendLineFeed
    End Sub

    'Falls nötig kann die Steuerung der Statuslämpchen im Hauptform vorgenommen werden
    Public Event VerbindungGestoert As IVerbindung.VerbindungGestoertEventHandler Implements IVerbindung.VerbindungGestoert

#End Region

End Class
