' Loading starts the device's read-all-pots task, waits, and copies the 16 pot values into
' myPotisIst. It then builds one AinKalibrierkanal row per channel from that array's gain/offset
' pairs and sizes the form to the rows. Rows raise valueChanged to enable Undo and
' VerbindungGestoert to mark the whole form disturbed. Setting Verbindungszustand passes the state
' on to every row, switches the timer and shows the status bar on failure. A failed read on
' loading leaves the state disturbed, so the rows are built but the timer never starts.
Imports ADpro.Parameter

''' <summary>
''' Calibration of a Pro I AIN module by its potentiometers, the counterpart of AoutKalib. On
''' opening the 16 pots are read (two a channel: gain, offset, see AinKalibrierkanal); each change
''' goes to its pot at once and Undo writes back the values read on opening. The timer shows the
''' measured inputs, read as Ain reads them.
''' </summary>
Public Class AinKali
    Implements IVerbindung

    Private myKanalanzahl As Integer
    Private myModuladresse As Integer
    Private mySteckplatz As Integer
    Private myModulcode As Integer
    Private myModultext As String
    ''' <summary>
    ''' Sixteen entries, indices 0 to 15: channel i (0-based) has its gain at 2i and its offset at
    ''' 2i + 1, in the order Data 10 delivers them.
    ''' </summary>
    Private myPotisIst(15) As Integer
    Private kanaele As New List(Of AinKalibrierkanal)
    Private myAdwin As ADwin.Driver.ADwinSystem
    Private myVerbindungszustand As VerbindungsZustaende

    Public Event ModulAusgewaehlt(ByVal Sender As Object, ByVal e As EventArgs)
    Public Event VerbindungGestoert(ByVal Sender As Object, ByVal e As EventArgs) Implements IVerbindung.VerbindungGestoert

    Public Sub New(ByVal AnzahlKanaele As Integer, ByVal Moduladresse As Integer, ByVal Steckplatz As Integer, ByVal Modultext As String, ByVal Modulcode As Integer, ByRef Adwin As ADwin.Driver.ADwinSystem)
        MyBase.New()
        InitializeComponent()
        myKanalanzahl = AnzahlKanaele
        myModuladresse = Moduladresse
        mySteckplatz = Steckplatz
        myModultext = Modultext
        myModulcode = Modulcode
        myAdwin = Adwin
    End Sub

    Private Sub ShowErrorMessage(ByVal Headline As String, ByVal Message As String)
        MessageBox.Show("The following error occured:" + vbCr + vbCr + Message, Headline, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>The device's pot task: Data 8 = {address, type, task, 0}, then Par 1 = 5.</summary>
    Private Sub Potis(ByVal Aufgabe As PotiAufgabe)
        ' The task words go to Data 8 before Par 1 is set, so the device finds a complete task
        ' when it starts.
        myAdwin.Datas(Data.PotiKonfig).SetAsInteger(New Integer() {myModuladresse, Modultypen.ADC, Aufgabe, 0})
        myAdwin.Pars(Par.Scan).Value = ScanState.Potis
    End Sub

    Private Sub AinKali_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = String.Format("{0} Calibration (Slot: {1}, Address: {2})", myModultext.Replace(vbLf, ""), mySteckplatz + 1, myModuladresse)
        Try
            Potis(PotiAufgabe.AllePotisLesen)
            ' As in AoutKalib, Data 10 is read after a fixed pause, not after a handshake.
            System.Threading.Thread.Sleep(50)
            ' Copies 16 values from index 1 of Data 10 into myPotisIst.
            myAdwin.Datas(Data.PotiIst).GetAsInteger(1, 16, myPotisIst)
        Catch eAdw As ADwin.Driver.ADwinSystemException
            Verbindungszustand = VerbindungsZustaende.Gestoert
            ShowErrorMessage("AIN Calibration - Adwin Error", eAdw.Message)
        End Try
        Dim Kopf As New AinKalibrierkopf
        Kopf.Location = New Point(8, 16)
        Kopf.Parent = gbxKanaele
        For i As Integer = 0 To myKanalanzahl - 1
            ' Example: the third channel (i = 2) gets myPotisIst(4) as gain and myPotisIst(5) as
            ' offset, matching the row's pot numbers 5 and 6.
            Dim Kanal As New AinKalibrierkanal(myModuladresse, mySteckplatz, i + 1, myModulcode, myAdwin, myPotisIst(i * 2), myPotisIst(i * 2 + 1))
            Kanal.Location = New Point(8, 16 + Kopf.Height + i * Kanal.Height)
            ' The state is given before the row is parented and loaded, so the gain its OnLoad
            ' writes goes to the module only while the state is OK.
            Kanal.Verbindungszustand = Verbindungszustand
            Kanal.Parent = gbxKanaele
            AddHandler Kanal.valueChanged, AddressOf setUndoButton
            AddHandler Kanal.VerbindungGestoert, AddressOf VerbindungGestoertHandler
            kanaele.Add(Kanal)
        Next
        ' Each row counts as 24 pixels here, not Kanal.Height; eight channels add 192 pixels below
        ' the header and panels.
        ClientSize = New Size(ClientSize.Width, panTop1.Height + panBottom.Height + 16 + Kopf.Height + myKanalanzahl * 24 + 8)
        ' Undo stays off until a row reports its first pot change through valueChanged.
        butUndo.Enabled = False
        Timer1.Enabled = Verbindungszustand = VerbindungsZustaende.OK
        CenterToParent()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Same block as Ain reads: slot * DSL + DataInOffset + 1, one word for each row.
            Dim Werte() As Integer = myAdwin.Datas(Parameter.Data.ModData).GetAsInteger(mySteckplatz * Parameter.DSL + DataInOffset + 1, kanaele.Count)
            For i As Integer = 0 To Werte.Length - 1
                kanaele(i).Digits = Werte(i)
            Next
        Catch eAdw As ADwin.Driver.ADwinSystemException
            Verbindungszustand = VerbindungsZustaende.Gestoert
        End Try
    End Sub

    ''' <summary>Writes back all pots as read on opening (task 4), as AoutKalib's Undo does.</summary>
    Private Sub butUndo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butUndo.Click
        Try
            If Verbindungszustand = VerbindungsZustaende.OK Then
                ' All 16 setpoints are in Data 9 before the write-all task is triggered.
                myAdwin.Datas(Data.PotiSoll).SetAsInteger(myPotisIst)
                Potis(PotiAufgabe.AllePotisSchreiben)
                For i As Integer = 0 To kanaele.Count - 1
                    ' setBack only updates the row's boxes, since the pots were just written in
                    ' one task.
                    kanaele(i).setBack(myPotisIst(i * 2), myPotisIst(i * 2 + 1))
                Next
            End If
            butUndo.Enabled = False
        Catch eAdw As ADwin.Driver.ADwinSystemException
            Verbindungszustand = VerbindungsZustaende.Gestoert
            ShowErrorMessage("AIN Calibration - Adwin Error", eAdw.Message)
        End Try
    End Sub

    Private Sub setUndoButton(ByVal Sender As Object, ByVal e As System.EventArgs)
        butUndo.Enabled = True
    End Sub

    Private Sub butBeenden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butBeenden.Click
        Close()
    End Sub

    Private Sub AinKali_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Stops the ticks so no read of Data 5 follows the close.
        Timer1.Enabled = False
    End Sub

    Private Sub AinKali_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        RaiseEvent ModulAusgewaehlt(Nothing, Nothing)
    End Sub

    Private Sub VerbindungGestoertHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Verbindungszustand = VerbindungsZustaende.Gestoert
    End Sub

    Public Property Verbindungszustand() As VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return myVerbindungszustand
        End Get
        Set(ByVal Value As VerbindungsZustaende)
            ' This check ends the loop when a row set to Gestoert raises VerbindungGestoert and
            ' its handler sets this property again.
            If Value = myVerbindungszustand Then Exit Property
            myVerbindungszustand = Value
            For Each Kanal As AinKalibrierkanal In kanaele
                Kanal.Verbindungszustand = Value
            Next
            Timer1.Enabled = Visible AndAlso Value = VerbindungsZustaende.OK
            If StatusBar.Visible <> (Value = VerbindungsZustaende.Gestoert) Then
                StatusBar.Visible = Not StatusBar.Visible
                ' The window height changes by the bar's height, so the rows keep their space.
                Height += If(StatusBar.Visible, StatusBar.Height, -StatusBar.Height)
            End If
            ' Raised only after the rows, timer and status bar already show the new state.
            If Value = VerbindungsZustaende.Gestoert Then RaiseEvent VerbindungGestoert(Me, Nothing)
        End Set
    End Property

End Class
