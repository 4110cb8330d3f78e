''' <summary>
''' A form that mirrors one module's digital I/O channels through a shared ADwin data array. A timer
''' reads the module's input word and splits it across three controls, and any value or direction
''' change in those controls is packed into a word and written to the module's output or setup
''' position. Every read and write uses the index slot times Parameter.DSL plus a position, and runs
''' only while Verbindungszustand is OK. A driver exception sets the state to Gestoert, which
''' disables the controls, shows a warning panel and raises VerbindungGestoert for the owner.
''' Closing by the user hides the form so it can be shown again.
''' </summary>
Public Class DIO8_D12
    Implements IVerbindung

    Private modul As IBasismodulDaten

    Private pVerbindungszustand As Parameter.VerbindungsZustaende

    Friend Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return pVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            ' The setter acts only on a real change, so assigning the current state again neither
            ' toggles the timer nor raises VerbindungGestoert a second time.
            If Value <> pVerbindungszustand Then
                pVerbindungszustand = Value

                ' Aktualisierung starten
                AdwinTimer.Enabled = pVerbindungszustand = Parameter.VerbindungsZustaende.OK

                ' Internal Event auslösen
                Select Case pVerbindungszustand
                    ' Unbekannt leaves the controls and the status bar as they were.
                    Case Parameter.VerbindungsZustaende.Unbekannt
                        Exit Select
                    Case Parameter.VerbindungsZustaende.OK
                        StatusBar.Hide()
                        DoControls(True)
                        Exit Select
                    Case Parameter.VerbindungsZustaende.Gestoert
                        SetPanelInfo("Connection discontinued", True)
                        DoControls(False)

                        ' Event auslösen für die Parent Form
                        RaiseEvent VerbindungGestoert(Me, Nothing)

                End Select
            End If
        End Set
    End Property

    Public Event ModulAusgewaehlt(ByVal Sender As Object, ByVal e As System.EventArgs)
    Public Event SubFormClosing(ByVal sender As Object)
    Public Event VerbindungGestoert As IVerbindung.VerbindungGestoertEventHandler Implements IVerbindung.VerbindungGestoert

#Region " Initialisierung und Beendigung"
    Public Sub New(ByVal modul As IBasismodulDaten)

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.modul = modul

    End Sub
    Private Sub InitForm()
        ' The slot is shown one-based, so Modulsteckplatz 0 appears as "S: 1". Line feeds are
        ' removed so a multi-line identifier fits the caption.
        Me.Text = String.Format("{0} (S: {1:}, A: {2})", modul.Modulbezeichner.Replace(vbLf, ""), modul.Modulsteckplatz + 1, modul.Moduladresse)
        Me.TopMost = StayOnTopMenuItem.Checked
    End Sub
    Private Sub DIO8_D12_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitForm()
        Me.CenterToParent()
    End Sub
    Private Sub DIO8_D12_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        RaiseEvent ModulAusgewaehlt(Nothing, Nothing)

        ' Polling restarts on every activation. If the state is not OK, the first tick turns the
        ' timer off again, because GetDataFromADwin re-enables it only after a successful read.
        AdwinTimer.Enabled = True
    End Sub
    Private Sub DIO8_D12_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        AdwinTimer.Enabled = False
        ' Only a user close is cancelled and turned into Hide. Other close reasons let the form
        ' close. SubFormClosing is raised in both cases.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
        RaiseEvent SubFormClosing(Me)
    End Sub
#End Region

#Region " Menu-Events "
    Private Sub StayOnTopMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StayOnTopMenuItem.Click
        SetTopMost(Not Me.TopMost)
    End Sub
    Private Sub SetTopMost(ByVal topMost As Boolean)
        Me.TopMost = topMost
        Me.StayOnTopMenuItem.Checked = topMost
    End Sub
    Private Sub MenuItemExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemExit.Click
        Me.Close()
    End Sub
#End Region

#Region "Kommunikation mit dem Adwin Prozess"
    Private Sub GetDataFromADwin(ByRef value As Integer, ByVal position As Integer)
        ' The timer stays off while the read runs and is restarted only after a successful read. A
        ' disconnect or an exception therefore leaves polling stopped.
        AdwinTimer.Enabled = False
        Try
            If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                ' Lesen des aktuellen Sollwertes
                Dim pos As Integer = modul.Modulsteckplatz * Parameter.DSL + position
                ' Reads exactly one integer, using zero-based indexing, from the module's block in
                ' the shared array.
                Dim i() As Integer = modul.Adwin.Datas(Parameter.Data.ModData).GetAsInteger(pos, 1, ADwin.Driver.FirstArrayIndex.Zero)
                value = i(0)

                AdwinTimer.Enabled = True
            End If

        Catch oExc As ADwin.Driver.ADwinSystemException
            ' On failure value is left untouched. AdwinTimer_Tick then uses 0, which clears all
            ' three controls.
            DoAdwinError(oExc)
        End Try
    End Sub
    Private Sub SendDataToADwin(ByVal value As Integer, ByVal position As Integer)
        Try
            If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then

                ' Sendet Daten an den Adwin Prozess
                Dim dValueArray() As Integer = New Integer() {value}
                Dim pos As Integer = modul.Modulsteckplatz * Parameter.DSL + position
                modul.Adwin.Datas(Parameter.Data.ModData).SetAsInteger(pos, dValueArray.Length, dValueArray)
            End If

        Catch oExc As ADwin.Driver.ADwinSystemException
            DoAdwinError(oExc)
        End Try
    End Sub
    Private Sub DoAdwinError(ByVal adwinException As ADwin.Driver.ADwinSystemException)
        Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
        ShowErrorMessage(String.Format("{0} - Adwin Error", modul.Modulbezeichner.Replace(vbLf, "")), adwinException.Message)
    End Sub
#End Region

#Region "Daten aktualisieren"
    Private Sub AdwinTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdwinTimer.Tick
        Dim werte As Integer
        GetDataFromADwin(werte, Parameter.DIO8D12.Input)

        ' Input word layout: bits 0-11 hold the differential channels, and bits 16-19 and 24-27
        ' hold the two TTL nibbles. For example, &H0A050123 gives Ttl24 = &HA, Ttl16 = 5 and Diff
        ' = &H123.
        Ttl16Dil.Wert = (werte >> 16) And &HF
        Ttl24Dil.Wert = (werte >> 24) And &HF
        DiffDil.Wert = werte And &HFFF
    End Sub

    Private Sub WertHatSichGeaendert(ByVal sender As Object, ByVal wert As Long) Handles DiffDil.WertHatSichGeaendert, Ttl24Dil.WertHatSichGeaendert, Ttl16Dil.WertHatSichGeaendert
        ' A change in any one control rebuilds the whole output word from all three current
        ' values, so the other channels' bits are resent unchanged.
        Dim zusammengesetzterWert As Long = DiffDil.Wert And &HFFFL ' bit 0-11
        zusammengesetzterWert = zusammengesetzterWert Or ((Ttl16Dil.Wert And &HFL) << 16) ' bit 16-19
        zusammengesetzterWert = zusammengesetzterWert Or ((Ttl24Dil.Wert And &HFL) << 24) ' bit 24-27

        ' The highest bit used is 27, so the conversion to Int32 cannot overflow.
        SendDataToADwin(Convert.ToInt32(zusammengesetzterWert), Parameter.DIO8D12.Output)
    End Sub

#End Region

#Region "Konfiguration ändern"
    Private Sub DiffDil_IoHatSichGeaendert(ByVal sender As Object, ByVal io As Long) Handles DiffDil.IoHatSichGeaendert
        ' The differential direction setting is sent unchanged to its own setup position.
        SendDataToADwin(Convert.ToInt32(io), Parameter.DIO8D12.IoSetUpDiff)
    End Sub

    Private Sub Ttl1624Dil_IoHatSichGeaendert(ByVal sender As Object, ByVal io As Long) Handles Ttl24Dil.IoHatSichGeaendert, Ttl16Dil.IoHatSichGeaendert
        ' Only bit 0 of each TTL direction value is used. Ttl16 goes to bit 2 and Ttl24 to bit 3,
        ' so both set gives &HC.
        Dim zusammengesetzterWert As Long = (Ttl16Dil.IoWert And &H1L) << 2
        zusammengesetzterWert = zusammengesetzterWert Or ((Ttl24Dil.IoWert And &H1L) << 3)
        SendDataToADwin(Convert.ToInt32(zusammengesetzterWert), Parameter.DIO8D12.IoSetUpTtl)
    End Sub

#End Region

#Region " Diverses"
    Private Sub DoControls(ByVal enable As Boolean)
        Ttl16Dil.Enabled = enable
        Ttl24Dil.Enabled = enable
        DiffDil.Enabled = enable
    End Sub
    Private Sub SetPanelInfo(ByVal PanelText As String, ByVal PanelIcon As Boolean)
        Me.StatusBarPanel.Text = PanelText
        Me.StatusBar.Show()
        If PanelIcon = True Then
            ' The warning icon is set but never cleared. When the state returns to OK, the whole
            ' status bar is hidden instead.
            StatusBarPanel.Icon = Parameter.Warnsymbol
        End If
    End Sub

    Private Shared Sub ShowErrorMessage(ByVal Headline As String, ByVal Message As String)
        MessageBox.Show("The following error occured:" & vbCr & vbCr & Message, Headline, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub Ttl16Dil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
#End Region
End Class
