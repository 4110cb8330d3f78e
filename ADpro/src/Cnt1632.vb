Option Strict On
Option Explicit On 

''' <summary>
''' Window for a counter module with a configurable number of channels, shown in groups of up to
''' eight per tab page.
''' </summary>
Public Class Cnt1632

    Inherits ADpro.BasisFenster2
    Implements ADpro.IVerbindung

    ' Modul-Variablen, in denen die Instanzen der Kanal- und 
    ' Kopfobjekte temporär gespeichert werden
    Private myModulkanalanzahl As Integer
    Private myKanal As Countkanal
    Private myKopf As Countkopf

    ' Kollektion von Kontrollen vom Typ TabPage
    Private myTabPages As New ArrayList(0)

    ' Collectionen für Kanal- und Kopfobjekte
    Private myKanaele As New ArrayList(0)
    Private myKoepfe As New ArrayList(0)

    ' Zustand der Verbindung zum ADwin-System
    Private myVerbindungszustand As Parameter.VerbindungsZustaende

    Public Event VerbindungGestoert(ByVal Sender As Object, ByVal e As System.EventArgs) Implements IVerbindung.VerbindungGestoert

    ''' <summary>
    ''' Verbindungszustand is only copied here. Later changes must come through the
    ''' Verbindungszustand property.
    ''' </summary>
    Public Sub New(ByVal Moduladresse As Integer, _
                   ByVal Steckplatz As Integer, _
                   ByVal Modultext As String, _
                   ByVal Modulcode As Integer, _
                   ByVal Modultyp As Parameter.Modultypen, _
                   ByVal Modulkanalanzahl As Integer, _
                   ByRef Adwin As ADwin.Driver.ADwinSystem, _
                   ByRef Verbindungszustand As Parameter.VerbindungsZustaende)

        MyBase.New(Moduladresse, Steckplatz, Modultext, Modulcode, Modultyp, Adwin)

        InitializeComponent()

        myVerbindungszustand = Verbindungszustand

        ' Anzahl von Kanaelen des Moduls
        myModulkanalanzahl = Modulkanalanzahl

    End Sub


    ''' <summary>
    ''' The base OnLoad is not called here but inside InitForm, after the height is set.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        InitForm(e)
        Me.CenterToParent()
    End Sub
    Private Sub InitForm(ByVal e As System.EventArgs)
        Dim myTabPage As TabPage
        Dim myPosition As Point

        Height = 421
        MyBase.OnLoad(e)

        myStayOnTop = True

        ' The slot is shown 1-based. Steckplatz 1 appears as "Slot: 2".
        Me.Text = String.Format("{0} (Slot: {1:}, Address: {2})", _
          MyBase.myModultext.Replace(vbLf, ""), _
          MyBase.mySteckplatz + 1, MyBase.myModuladresse)
        ' Begin Menueführung
        If MenuItemShowInstructions.Checked Then
            ' The checked item is clicked so the base window's handler can toggle it before the
            ' item is hidden.
            MenuItemShowInstructions.PerformClick()
        End If
        MenuItemShowInstructions.Visible = False
        If MenuItemShowChannelConfiguration.Checked Then
            MenuItemShowChannelConfiguration.PerformClick()
        End If
        MenuItemShowChannelConfiguration.Visible = False
        '  Ausschalten der Menueführung
        ' End Menueführung

        ' Kanaeele loeschen und Collection wiederherstellen
        Me.myKanaele.Clear()
        Me.myKanaele.TrimToSize()

        ' This page is replaced at channel 0. At least one channel is needed, because the width at
        ' the end is taken from the last channel control.
        myTabPage = New TabPage

        ' Locieren der ersten Kopfposition
        myPosition = New Point(0, 0)

        ' Vorbereitung und Einfügung aller Kanalobjekte in die zugehörige TabPage
        For CounterChn As Integer = 0 To (Me.myModulkanalanzahl - 1)
            Select Case CounterChn
                ' A new page with a header starts every eight channels. With 12 channels the
                ' second page is titled "Channel 9..16" but holds channels 9 to 12. Channels past
                ' 32 stay on the fourth page.
                Case 0, 8, 16, 24
                    ' Reset für neue Tabpage
                    myPosition.X = 2
                    myPosition.Y = 2
                    ' Erzeugung einer neuen TabPage
                    myTabPage = New TabPage
                    myTabPage.Text = String.Format("Channel {0}..{1}", CounterChn + 1, CounterChn + 8)
                    ' in die entsprechende Collection aufnehmen
                    Me.myTabPages.Add(myTabPage)
                    ' die Kontrollen ihrer TabPage zufügen
                    Me.tacKanaele.TabPages.Add(myTabPage)
                    Me.tacKanaele.SelectedTab = myTabPage   ' Selectierung der Seite

                    ' Erzeugung eines neuen Kopfes
                    Me.myKopf = New Countkopf
                    Me.myKopf.Parent = myTabPage
                    Me.myKopf.Location = myPosition
                    Me.myKoepfe.Add(Me.myKopf)
                    ' Channels are stacked below the header, each starting at the bottom of the
                    ' previous control.
                    myPosition.Y = Me.myKopf.Location.Y + Me.myKopf.Height
            End Select

            ' Erzeugung eines neuen Kanals
            Me.myKanal = New Countkanal(CounterChn + 1, "Hz")
            Me.myKanal.Location = myPosition
            AddHandler Me.myKanal.ClearCounter, AddressOf ClearCounter
            Me.myKanal.Parent = myTabPage
            myPosition.Y = Me.myKanal.Location.Y + Me.myKanal.Height
            ' in die Collection aufnehmen
            Me.myKanaele.Add(Me.myKanal)
        Next CounterChn

        Me.tacKanaele.SelectedIndex = 0
        MyBase.StatusBarVisible = False      ' Statusbar im übergeordneten Fenster nicht sichtbar machen
        ' All channels share X = 2, so the last one gives the width.
        Width = Me.myKanal.Location.X + Me.myKanal.Width + 24
    End Sub

    ' Fehlerausgabe bei Exceptions
    Private Sub ShowErrorMessage(ByVal Headline As String, ByVal Message As String)
        MessageBox.Show("The following error occured:" + Chr(13) + Chr(13) + Message, Headline, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ' Timerereignisbehandlungsroutine
    Private Sub Timer1_Tick(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles Timer1.Tick
        ' The timer is stopped while reading. It restarts here only if the state is OK and the
        ' read succeeds. After any exception it stays off until the window is activated again or
        ' the state changes.
        Dim myTickValues() As Integer
        Dim myStelleInteger As Integer

        ' Halten der Timercontrol an
        Timer1.Enabled = False

        Try
            ' Prozessdaten nur lesen, wenn Verbindung OK ist
            If Me.Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                ' Errechnung der Position, wo die Ticks und Ticksproseconds sind
                ' Dabei: *128 adressiert die Boards auf der gleichen Verbindung
                '+80 = Position der ersten  2 Counter (2*32 bit) im ADwin
                myStelleInteger = (mySteckplatz * Parameter.DSL) + Parameter.DataInOffset + 1

                ' Lesen der Werte von der Adwin-Maschine
                myTickValues = myAdwin.Datas(Parameter.Data.ModData).GetAsInteger(myStelleInteger, 2 * Me.myKanaele.Count)

                For CounterChn As Integer = 0 To (Me.myKanaele.Count - 1)
                    ' Values are interleaved: even index holds Ticks, odd index holds
                    ' TicksProSekunde.
                    CType(Me.myKanaele(CounterChn), Countkanal).Ticks = myTickValues((2 * CounterChn))
                    CType(Me.myKanaele(CounterChn), Countkanal).TicksProSekunde = myTickValues((2 * CounterChn) + 1)
                Next CounterChn

                ' Wiederanschalten des Timers
                Timer1.Enabled = True
            End If
        Catch ex As ADwin.Driver.ADwinSystemException
            ' Going through the property sets the panel info and raises VerbindungGestoert before
            ' the message box appears.
            Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("CNT - Adwin Error", ex.Message)
        Catch ex As Exception
            ShowErrorMessage("CNT - Error", ex.Message)
        End Try
    End Sub
    '
    'Löschen des Counters
    '
    Private Sub ClearCounter(ByVal sender As Object, _
                                ByVal e As Countkanal.ClearCounterEventArgs)
        Dim myClearValue() As Integer

        Try
            ' Clear nur ausführen, wenn Verbindung OK ist
            If Me.Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                myClearValue = New Integer() {1}

                ' Daten in das Modul schreiben

                Dim myStelleInteger As Integer

                ' Writes the single value 1 at slot*128 + 48 + Kanalnummer. Slot 0 with
                ' Kanalnummer 1 gives element 49.
                myStelleInteger = (mySteckplatz * Parameter.DSL) + 32 + 16 + e.Kanalnummer

                myAdwin.Datas(Parameter.Data.ModData).SetAsInteger(myStelleInteger, myClearValue.Length, myClearValue)
            End If

        Catch ex As ADwin.Driver.ADwinSystemException
            Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("CNT - Adwin Error", ex.Message)
        Catch ex As Exception
            ShowErrorMessage("CNT - Error", ex.Message)
        End Try
    End Sub

    Private Sub Cnt1632_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Any state other than Gestoert starts the timer. The tick still reads nothing unless the
        ' state is OK.
        Timer1.Enabled = Not (Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert)
    End Sub
    '
    '   Zugriffsmethode für den Verbindungszustand
    '
    ' IMPLEMENTATIONS
    '
    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return Me.myVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            ' Setting the same value again does nothing, so VerbindungGestoert is raised once per
            ' change.
            If Value <> Me.myVerbindungszustand Then
                Me.myVerbindungszustand = Value
                Timer1.Enabled = Not (Value = Parameter.VerbindungsZustaende.Gestoert)
                Select Case Me.myVerbindungszustand
                    Case Parameter.VerbindungsZustaende.Gestoert
                        ' Ist die Verbindung zwischen Mobile- und Adwin- Einheit nicht hergestellt, 
                        '   wird dies im Fenster angezeigt
                        MyBase.SetPanelInfo("Connection discontinued", True)
                        ' Melde Verbindung gestoert
                        RaiseEvent VerbindungGestoert(Me, Nothing)
                    Case Parameter.VerbindungsZustaende.OK
                        MyBase.StatusBarVisible = False      ' Statusbar im übergeordneten Fenster nicht sichtbar machen
                End Select
            End If
        End Set
    End Property
End Class
