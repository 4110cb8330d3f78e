' Shows the four counter channels of one module in a window, reads their process data from the
' ADwin system at intervals and writes their configuration back. OnLoad calls InitForm, which
' builds the four CO4channel controls, routes every channel's ConfigurationChanged to
' SetConfiguration, sizes the window and ends the startup phase. Timer1_Tick then reads 16
' integers per tick, derives frequency and duty cycle, and hands them to the channels. Any
' ADwinSystemException sets Verbindungszustand to Gestoert, which stops the timer, shows the
' status panel and raises VerbindungGestoert. Closing only hides the form.
Option Strict On        ' enables strict type checking
Option Explicit On      ' enables strict definit
Public Class CO4

    Inherits ADpro.BasisFenster1
    Implements ADpro.IVerbindung

    ' Modul-Variablen
    Private myVerbindungszustand As Parameter.VerbindungsZustaende
    ''' <summary>
    ''' Set in the constructor and cleared at the end of InitForm; while set, the timer stays off
    ''' and no configuration is written, because the channel controls do not exist yet.
    ''' </summary>
    Private myStartUp As Boolean            ' True, solange das Formular noch nicht geladen ist

    '-------------------------------------------
    ' Konstanten
    '-------------------------------------------
    ' Modulkonstanten
    Protected Const NOC As Integer = 4  ' Anzahl der vorhandenen Kanaele im Moduel

    ''' <summary>
    ''' Slots 0 to 3 are filled only in InitForm; before the form loads they are Nothing, which is
    ''' why the startup flag has to hold back any access to them.
    ''' </summary>
    Private channels(NOC - 1) As CO4channel

    Public Event VerbindungGestoert(ByVal Sender As Object, ByVal e As System.EventArgs) Implements IVerbindung.VerbindungGestoert

    Public Sub New(ByVal Moduladresse As Integer, _
               ByVal Steckplatz As Integer, _
               ByVal Modultext As String, _
               ByVal Modulcode As Integer, _
               ByVal Modultyp As Parameter.Modultypen, _
               ByRef Adwin As ADwin.Driver.ADwinSystem, _
               ByRef Verbindungszustand As Parameter.VerbindungsZustaende)

        MyBase.New(Moduladresse, Steckplatz, Modultext, Modulcode, Modultyp, Adwin)

        InitializeComponent()

        ' Later changes to the connection state have to come through the Verbindungszustand
        ' property so that the timer, the status panel and the event follow them.
        Me.myVerbindungszustand = Verbindungszustand

        ' Startup-Phase beginnt
        Me.myStartUp = True
    End Sub

    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements ADpro.IVerbindung.Verbindungszustand
        Get
            Return Me.myVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            ' Setting the same state again does nothing, so the event and the message are not
            ' repeated.
            If Value <> Me.myVerbindungszustand Then
                Me.myVerbindungszustand = Value
                ' A change during startup leaves the timer off; InitForm turns it on once loading
                ' has finished.
                Timer1.Enabled = Not Me.myStartUp AndAlso (Me.myVerbindungszustand = Parameter.VerbindungsZustaende.OK)
                Select Case Me.myVerbindungszustand
                    Case Parameter.VerbindungsZustaende.Gestoert
                        ' Ist die Verbindung zwischen Mobile- und Adwin- Einheit nicht hergestellt, 
                        '   wird dies im Fenster angezeigt
                        MyBase.SetPanelInfo("Connection discontinued", True)
                        ' Melde Verbindung gestoert
                        RaiseEvent VerbindungGestoert(Me, Nothing)
                    Case Parameter.VerbindungsZustaende.OK
                        MyBase.StatusBarVisible = False
                        ' When the connection comes back after loading, the current channel
                        ' settings are pushed to ADwin again.
                        If Not Me.myStartUp Then Me.SetConfiguration(Me, New EventArgs)
                End Select
            End If
        End Set
    End Property

    Private Sub InitForm(ByVal e As System.EventArgs)
        ' The channels form a 2x2 grid: channel 1 at top left, channel 2 to its right with a
        ' 5-pixel gap, channel 3 below channel 1, and channel 4 beside channel 3 under channel 2.
        Me.channels(0) = New CO4channel(mySteckplatz, 1)
        Me.channels(0).Parent = Me
        Me.channels(0).Location = New Point(5, 5)
        AddHandler Me.channels(0).ConfigurationChanged, AddressOf SetConfiguration

        Me.channels(1) = New CO4channel(mySteckplatz, 2)
        Me.channels(1).Parent = Me
        Me.channels(1).Location = New Point(channels(0).Location.X + channels(0).Width + 5, 5)
        AddHandler Me.channels(1).ConfigurationChanged, AddressOf SetConfiguration

        Me.channels(2) = New CO4channel(mySteckplatz, 3)
        Me.channels(2).Parent = Me
        Me.channels(2).Location = New Point(Me.channels(0).Location.X, Me.channels(0).Location.Y + Me.channels(0).Height)
        AddHandler Me.channels(2).ConfigurationChanged, AddressOf SetConfiguration

        Me.channels(3) = New CO4channel(mySteckplatz, 4)
        Me.channels(3).Parent = Me
        Me.channels(3).Location = New Point(Me.channels(1).Location.X, Me.channels(2).Location.Y)
        AddHandler Me.channels(3).ConfigurationChanged, AddressOf SetConfiguration

        ' Anpassung der Fenstergröße an die Kanal Controls
        '   Die untere Grenze der StatusBar muss der untere Rand des Hauptformulares sein (Kontrolle ist nicht sichtbar)
        MyBase.Width = channels(3).Location.X + Me.channels(3).Width + 10
        ' The window size follows channel 4, the bottom-right control, and the status bar height
        ' is included so the bar fits below the grid.
        MyBase.Height = channels(3).Location.Y + channels(3).Height + 48 + MyBase.StatusBar.Height

        ' The base load logic runs only after the channel controls exist and are placed.
        MyBase.OnLoad(e)
        MyBase.StatusBarVisible = (Me.myVerbindungszustand <> Parameter.VerbindungsZustaende.OK)      ' Macht nur bei OK Sinn
        If Me.myVerbindungszustand <> Parameter.VerbindungsZustaende.OK Then
            MyBase.SetPanelInfo("Connection discontinued", True)
        End If
        ' Startup Variable zurücksetzen
        Me.myStartUp = False
        ' The timer is turned on only after myStartUp is cleared, so the first tick already finds
        ' every channel in place.
        Timer1.Enabled = (Me.myVerbindungszustand = Parameter.VerbindungsZustaende.OK)
    End Sub

    ''' <summary>
    ''' The base OnLoad is not called here; InitForm calls it after the channels are built.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        Me.InitForm(e)
        Me.CenterToParent()
    End Sub

    Private Sub ShowErrorMessage(ByVal Headline As String, ByVal Message As String)
        ' The two carriage returns separate the fixed lead text from the error message.
        MessageBox.Show("The following error occured:" + Chr(13) + Chr(13) + Message, Headline, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles Timer1.Tick
        Dim myValues() As Integer
        Dim Tastverhaeltnis As Double
        Dim Frequenz As Double

        ' The timer is turned off at the start of each tick and turned on again only after a
        ' successful read while the state is OK. After an exception, or when the state is not OK,
        ' it stays off until activation or a change in state turns it on again.
        Try
            ' Halten der Timercontrol an
            Timer1.Enabled = False

            ' Prozessdaten nur lesen, wenn Verbindung OK ist
            If Me.Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                ' Errechnung der Position, wo die Ticks und Ticksproseconds sind
                ' Dabei: *128 adressiert die Boards auf der gleichen Verbindung
                '+80 = Position der ersten 2 counter (2*32 bit) im ADwin
                Dim myStelleInteger As Integer

                ' Each slot owns a block of Parameter.DSL values, and the input data start
                ' DataInOffset + 1 into that block.
                myStelleInteger = (mySteckplatz * Parameter.DSL) + Parameter.DataInOffset + 1

                ' Lesen der Werte von der Adwin-Maschine
                '   4 Int32 pro Kanal
                myValues = myAdwin.Datas(Parameter.Data.ModData).GetAsInteger(myStelleInteger, NOC * 4)

                ' Each channel takes four integers: value 0 is passed straight to the channel,
                ' value 1 is the divisor for frequency, and value 2 is the numerator for the duty
                ' cycle. Example: with values 1 and 2 equal to 40000 and 10000, the frequency is
                ' 40000000 / 40000 = 1000 and the duty cycle is 100 * 10000 / 40000 = 25.
                For CounterChn As Integer = 0 To (NOC - 1)
                    ' Es können Divisionen durch Null auftreten (Signal = 0 - borderline)
                    If (myValues(CounterChn * 4 + 1) = 0) Then
                        Frequenz = 0
                        Tastverhaeltnis = 0
                    Else
                        ' The / operator yields a Double, so the frequency is not truncated.
                        Frequenz = 40000000 / myValues((CounterChn * 4 + 1))
                        Tastverhaeltnis = (100 * CType(myValues((CounterChn * 4 + 2)), Double)) / CType(myValues((CounterChn * 4 + 1)), Double)
                    End If
                    Me.channels(CounterChn).SetValues(myValues(CounterChn * 4), Frequenz, Tastverhaeltnis)
                Next CounterChn

                ' Wiederanschalten des Timers
                Timer1.Enabled = True
            End If
        Catch ex As ADwin.Driver.ADwinSystemException
            Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("CO4 - Adwin Error", ex.Message)
        Catch ex As Exception
            ShowErrorMessage("CO4 - Error", ex.Message)
        End Try
    End Sub

    Private Sub SetConfiguration(ByVal sender As Object, _
                                 ByVal e As System.EventArgs)
        Dim ClrLatchModus As Integer

        Try
            ' Verbindungszustand OK?
            If Me.Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                ' Four configuration words: 0 holds the modes at two bits per channel, 1 the clear
                ' bits, 2 the clear-via-index bits and 3 the latch bits, one bit per channel.
                Dim mySetValues(3) As Integer
                Dim myStelleInteger As Integer

                ' Löschen aller Elemente des Rückgabewertarrays
                For CounterArray As Integer = 0 To mySetValues.Length - 1
                    mySetValues(CounterArray) = 0
                Next CounterArray

                ' Übergeben der Werte in die entsprechenden Elemente des Rückgabewertarrays
                For CounterChn As Integer = 0 To (NOC - 1)
                    '   Channelmodi hinzufügen
                    mySetValues(0) += Convert.ToInt32(2 ^ (2 * CounterChn)) * CInt(channels(CounterChn).ComboBoxMode.SelectedValue)

                    '   Counter löschen hinzufügen
                    If TypeOf sender Is Button AndAlso CType(sender, Button).Name = "ButtonClear" AndAlso Convert.ToInt32(CType(sender, Button).Tag) = CounterChn + 1 Then
                        ' Only a ButtonClear whose Tag equals the 1-based channel number sets a
                        ' clear bit. A Tag of 3 sets bit 2, which adds 4. Any other sender clears
                        ' nothing.
                        mySetValues(1) += Convert.ToInt32(2 ^ CounterChn)
                    End If

                    '   Clear Latch on über Indexinput hinzufügen
                    ClrLatchModus = CInt(channels(CounterChn).myCO4counter.ComboBoxClrLatch.SelectedValue)
                    ' Mode None adds no bit. Example for the mode word: modes 1, 0, 2, 3 give 1 +
                    ' 0*4 + 2*16 + 3*64 = 225, so each mode value must fit in 0 to 3 to stay
                    ' inside its own two bits.
                    Select Case ClrLatchModus
                        Case CO4counter.ClrLatchModes.None
                        Case CO4counter.ClrLatchModes.Clear
                            mySetValues(2) += Convert.ToInt32(2 ^ CounterChn)
                        Case CO4counter.ClrLatchModes.Latch
                            mySetValues(3) += Convert.ToInt32(2 ^ CounterChn)
                    End Select
                Next CounterChn

                ' The four words are written one after another, starting at Counter1Konfiguration
                ' within the slot's block.
                myStelleInteger = (mySteckplatz * Parameter.DSL) + Parameter.CO4.Counter1Konfiguration

                ' Setzen der Daten
                myAdwin.Datas(Parameter.Data.ModData).SetAsInteger(myStelleInteger, mySetValues.Length, mySetValues)
            End If
        Catch ex As ADwin.Driver.ADwinSystemException
            Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("CO4 - Adwin Error", ex.Message)
        Catch ex As Exception
            ShowErrorMessage("CO4 - Error", ex.Message)
        End Try
    End Sub

    Protected Overrides Sub OnActivated(ByVal e As EventArgs)
        ' Each activation restarts the timer if loading has finished and the connection is OK,
        ' which resumes reading after an error has stopped it.
        Me.Timer1.Enabled = Not Me.myStartUp And Me.Verbindungszustand = Parameter.VerbindungsZustaende.OK
        Me.BasisFenster1_Activated(Me, e)
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Me.Timer1.Enabled = False

        ' Cancelling the close and hiding the form keeps this instance and its channel controls
        ' alive so the form can be shown again; the timer is stopped first so no reads run while
        ' the form is hidden.
        e.Cancel = True     ' Das Formular nicht schliessen
        Me.Hide()
    End Sub
End Class
