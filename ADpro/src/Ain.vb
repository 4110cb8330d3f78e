''' <summary>
''' The analog inputs of one module: per channel (AinKanal) the PGA gain where the module has one,
''' a bar and the value in volts or mA and in digits. The timer reads the inputs from the module's
''' block in Data 5, which the ADwin fills from slot * 128 + DataInOffset + 1 on (channel 1).
''' </summary>
Public Class Ain
    Implements IVerbindung

    ''' <summary>At most 16 channels a row, each row with its caption column (AinLinks).</summary>
    Private Const KanaeleJeZeile As Integer = 16
    ''' <summary>The Range menu items in their order, as AinKanal.InputRange takes them.</summary>
    Private Shared ReadOnly Bereiche() As Parameter.InOutputRange = {Parameter.InOutputRange.Bipolar_10V, _
        Parameter.InOutputRange.Unipolar_10V, Parameter.InOutputRange.Bipolar_5V, Parameter.InOutputRange.Bipolar_20mA}

    Private myKanaele As New List(Of AinKanal)
    Private myLinks As New List(Of AinLinks)
    Private myAdwin As ADwin.Driver.ADwinSystem
    Private myAnzahlKanaele As Integer
    Private myModuladresse As Integer
    Private myModulcode As Integer
    Private mySteckplatz As Integer
    Private myModultext As String
    Private myVerbindungszustand As Parameter.VerbindungsZustaende

    Public Event ModulAusgewaehlt(ByVal Sender As Object, ByVal e As EventArgs)
    Public Event VerbindungGestoert(ByVal Sender As Object, ByVal e As EventArgs) Implements IVerbindung.VerbindungGestoert
    Public Event SubFormClosing(ByVal sender As Object)

    Public Sub New(ByVal AnzahlKanaele As Integer, ByVal Moduladresse As Integer, ByVal Steckplatz As Integer, ByVal Modultext As String, ByVal Modulcode As Integer, ByRef Adwin As ADwin.Driver.ADwinSystem)
        MyBase.New()
        InitializeComponent()
        myAnzahlKanaele = AnzahlKanaele
        myModuladresse = Moduladresse
        mySteckplatz = Steckplatz
        myModultext = Modultext
        myModulcode = Modulcode
        myAdwin = Adwin
    End Sub

    ''' <summary>
    ''' ADC resolution in bits, as the module names of getModulDaten give it (AIN 8/12, F4/14, F8/16,
    ''' F4/18 ...). AinKanal scales 12 and 14 bits as 16, their digits are shown in their own bits.
    ''' </summary>
    Friend Shared Function AnzahlBits(ByVal Modulcode As Integer) As Integer
        Select Case Modulcode
            Case 1, 4, 8, 10, 100 To 103
                Return 12
            Case 15, 16, 21, 23, 4100, 4101
                Return 14
            Case 4096 To 4099
                Return 18
            Case Else
                Return 16
        End Select
    End Function

    Private Sub Ain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = String.Format("{0} (Slot: {1:d}, Address: {2:d})", myModultext.Replace(vbLf, ""), mySteckplatz + 1, myModuladresse)
        Dim Bits As Integer = AnzahlBits(myModulcode)
        For Kanal As Integer = 1 To myAnzahlKanaele
            If Kanal Mod KanaeleJeZeile = 1 Then
                myLinks.Add(New AinLinks(New Point(3, 3), myModulcode))
                myLinks(myLinks.Count - 1).Parent = Me
            End If
            Dim KanalObjekt As New AinKanal(mySteckplatz, Kanal, New Point(3, 3), myModulcode, myAdwin, Verbindungszustand, Bits, Bits)
            AddHandler KanalObjekt.VerbindungGestoert, AddressOf VerbindungGestoertHandler
            KanalObjekt.Parent = Me
            myKanaele.Add(KanalObjekt)
        Next
        setLayout()
        CenterToParent()
    End Sub

    ''' <summary>Places the rows of channels after their caption column and sizes the form to them.</summary>
    Private Sub setLayout()
        If myLinks.Count = 0 Then Exit Sub
        Dim Zeilenhoehe As Integer = myLinks(0).Height
        For i As Integer = 0 To myKanaele.Count - 1
            Dim Y As Integer = 3 + (i \ KanaeleJeZeile) * Zeilenhoehe
            myLinks(i \ KanaeleJeZeile).Location = New Point(3, Y)
            myKanaele(i).Location = New Point(3 + myLinks(0).Width + (i Mod KanaeleJeZeile) * myKanaele(i).Width, Y)
        Next
        ClientSize = New Size(6 + myLinks(0).Width + Math.Min(myKanaele.Count, KanaeleJeZeile) * myKanaele(0).Width, _
                              6 + myLinks.Count * Zeilenhoehe + If(StatusBar.Visible, StatusBar.Height, 0))
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Example: slot 6 (0-based), 8 channels read Data 5 from 6 * 128 + 81 = 849 to 856.
            Dim Werte() As Integer = myAdwin.Datas(Parameter.Data.ModData).GetAsInteger(mySteckplatz * Parameter.DSL + Parameter.DataInOffset + 1, myKanaele.Count)
            For i As Integer = 0 To Werte.Length - 1
                myKanaele(i).Digits = Werte(i)
            Next
        Catch ex As ADwin.Driver.ADwinSystemException
            ' The status bar tells it; the setter stops the timer.
            Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
        End Try
    End Sub

    ''' <summary>The inputs are read only while the window is shown and the connection is OK.</summary>
    Private Sub Ain_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        Timer1.Enabled = Visible AndAlso Verbindungszustand = Parameter.VerbindungsZustaende.OK
    End Sub

    Private Sub Bereich_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mitBipolar10V.Click, mitUnipolar10V.Click, mitBipolar5V.Click, mitBipolar20mA.Click
        For Each Eintrag As MenuItem In Range.MenuItems
            Eintrag.Checked = Eintrag Is sender
        Next
        Dim Bereich As Parameter.InOutputRange = Bereiche(CType(sender, MenuItem).Index)
        For Each Kanal As AinKanal In myKanaele
            Kanal.InputRange = Bereich
        Next
        For Each Links As AinLinks In myLinks
            Links.Unit = If(Bereich = Parameter.InOutputRange.Bipolar_20mA, AinLinks.Units.Current, AinLinks.Units.Voltage)
        Next
    End Sub

    Private Sub ShowBars_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowBars.Click
        ShowBars.Checked = Not ShowBars.Checked
        For Each Links As AinLinks In myLinks
            Links.ShowBalken = ShowBars.Checked
        Next
        For Each Kanal As AinKanal In myKanaele
            Kanal.ShowBalken = ShowBars.Checked
        Next
        setLayout()
    End Sub

    Private Sub StayOnTop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StayOnTop.Click
        StayOnTop.Checked = Not StayOnTop.Checked
        TopMost = StayOnTop.Checked
    End Sub

    Private Sub mitExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mitExit.Click
        Close()
    End Sub

    Private Sub Ain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' As in Aout: a user close only hides the window, so it can be shown again as it was.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
        RaiseEvent SubFormClosing(Me)
    End Sub

    Private Sub Ain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        RaiseEvent ModulAusgewaehlt(Nothing, Nothing)
    End Sub

    Private Sub VerbindungGestoertHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
    End Sub

    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return myVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            If Value = myVerbindungszustand Then Exit Property
            myVerbindungszustand = Value
            ' Back to OK, every channel writes its gain again.
            For Each Kanal As AinKanal In myKanaele
                Kanal.Verbindungszustand = Value
            Next
            StatusBar.Visible = (Value = Parameter.VerbindungsZustaende.Gestoert)
            Timer1.Enabled = Visible AndAlso Value = Parameter.VerbindungsZustaende.OK
            setLayout()
            If Value = Parameter.VerbindungsZustaende.Gestoert Then RaiseEvent VerbindungGestoert(Me, Nothing)
        End Set
    End Property

End Class
