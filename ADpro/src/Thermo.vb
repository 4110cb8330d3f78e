''' <summary>
''' Shows one thermo card of an ADwin system as a form. It writes the card's settings into the
''' card's block of the ModData array and polls measured values for eight channels. Each combo box
''' change writes its selected code at mySteckplatz * Parameter.DSL plus a Parameter.Thermokarten
''' offset, and Timer1 copies the ThermoWerte array into the channel displays. Module code 6656 gets
''' a row of per-channel enable switches, a sensing combo box and an enable bit pattern, while other
''' codes get a fixed sampling code instead. Hardware writes happen only while Verbindungszustand is
''' OK; an ADwin exception switches it to Gestoert, which stops polling and raises
''' VerbindungGestoert, and a return to OK resends sampling code, sensor type and unit.
''' </summary>
Public Class Thermo
    Inherits BasisFenster2
    Implements IVerbindung

#Region " Private Klasse WertUndBeschreibung "

    ''' <summary>
    ''' Pairs the integer code sent to the card with the text a combo box shows; combo boxes display
    ''' items through ToString, so a handler can cast SelectedItem back to this class and read Wert.
    ''' </summary>
    Private Class WertUndBeschreibung

        Private myWert As Integer
        Private myBeschreibung As String

        ''' <summary>
        ''' Placeholder item with code 0 and the text "-".
        ''' </summary>
        Public Sub New()
            Me.New(0, "-")
        End Sub

        Public Sub New(ByVal Wert As Integer, ByVal Beschreibung As String)
            myWert = Wert
            myBeschreibung = Beschreibung
        End Sub

        ''' <summary>
        ''' Used for units, whose display text is passed in separately from the enum member.
        ''' </summary>
        Public Sub New(ByVal Wert As Parameter.ThermoelementEinheiten, ByVal Beschreibung As String)
            myWert = Wert
            myBeschreibung = Beschreibung
        End Sub

        ''' <summary>
        ''' The enum value is stored as its integer code and its member name becomes the display
        ''' text, so PT100 is listed as "PT100".
        ''' </summary>
        Public Sub New(ByVal typ As Parameter.ThermofuehlerTypen)
            myWert = typ
            myBeschreibung = typ.ToString
        End Sub

        Public Sub New(ByVal typ As Parameter.ThermoelementTypen)
            myWert = typ
            myBeschreibung = typ.ToString
        End Sub


        Public Overrides Function ToString() As String
            Return myBeschreibung
        End Function

        Public ReadOnly Property Wert() As Integer
            Get
                Return myWert
            End Get
        End Property

        Public ReadOnly Property Beschreibung() As String
            Get
                Return myBeschreibung
            End Get
        End Property

    End Class

#End Region

    ' Init Variables
    Private myAnzahlKanaele As Integer
    ''' <summary>
    ''' Sampling code sent by SetAbtastrate; InitForm sets it to 15 only for module codes other than
    ''' 6656, and the OK branch of the Verbindungszustand setter resends it.
    ''' </summary>
    Private myKennzahl As Integer
    ''' <summary>
    ''' Channel displays in channel order, so index 0 is channel 1; the unit handler and the timer
    ''' index it from 0 to myAnzahlKanaele - 1.
    ''' </summary>
    Private myKanaele As New List(Of ThermoKanal)
    ''' <summary>
    ''' Enable switches, filled only for module code 6656 and empty otherwise; Timer1_Tick indexes
    ''' it in step with myKanaele.
    ''' </summary>
    Private WithEvents myEnabled As New List(Of ThermoEnabled)
    Private myVerbindungszustand As Parameter.VerbindungsZustaende
    Private myLinks As ThermoLinks
    Private myLinksEnabled As ThermoLinksEnabled
    ''' <summary>
    ''' Reused as the loop variable in InitForm, so after the loop it refers to the last channel
    ''' created.
    ''' </summary>
    Private WithEvents myKanal As ThermoKanal

    Public Event VerbindungGestoert(ByVal sender As Object, ByVal e As System.EventArgs) _
                                    Implements IVerbindung.VerbindungGestoert

    ''' <summary>
    ''' The state passed in is stored once; being an enum it is copied, so later changes to the
    ''' caller's variable reach this form only through the Verbindungszustand property.
    ''' </summary>
    Public Sub New(ByVal Moduladresse As Integer, _
                   ByVal Steckplatz As Integer, _
                   ByVal Modultext As String, _
                   ByVal Modulcode As Integer, _
                   ByVal Modultyp As Parameter.Modultypen, _
                   ByRef Adwin As ADwin.Driver.ADwinSystem, _
                   ByRef Verbindungszustand As Parameter.VerbindungsZustaende)

        MyBase.New(Moduladresse, Steckplatz, Modultext, Modulcode, Modultyp, Adwin)

        ' Dieser Aufruf wird für den Windows Form-Designer benötigt.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        myVerbindungszustand = Verbindungszustand

    End Sub

    ''' <summary>
    ''' Writes one code at the Abtastrate offset of this slot's block, for example index 2 *
    ''' Parameter.DSL + Parameter.Thermokarten.Abtastrate for slot 2. While the state is not OK the
    ''' call does nothing, and the value is not kept for later.
    ''' </summary>
    Private Sub SetAbtastrate(ByVal Kennzahl As Integer)

        Try
            If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                Dim Data As Integer() = {Kennzahl}

                Dim Index As Integer = mySteckplatz * Parameter.DSL + Parameter.Thermokarten.Abtastrate

                myAdwin.Datas(Parameter.Data.ModData).SetAsInteger(Index, Data.Length, Data)
            End If
        Catch Err As ADwin.Driver.ADwinSystemException
            ' Going through the property instead of the field stops the timer, raises
            ' VerbindungGestoert and sets the panel notice before the message box appears.
            Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("Thermo - Adwin Error", Err.Message)
        Catch Err As Exception
            ShowErrorMessage("Thermo - Error", Err.Message)
        End Try
    End Sub

    Private Sub ComboBoxSensing_SelectedIndexChanged(ByVal sender As Object, _
                                                     ByVal e As System.EventArgs) _
                                                     Handles ComboBoxSensing.SelectedIndexChanged

        ' Only module code 6656 shows this box, so the guard keeps its writes away from other
        ' cards.
        If myModulcode = 6656 Then
            Try
                If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                    ' Wert holds the Parameter.Messmethode code of the selected wiring item.
                    Dim Data As Integer() = {DirectCast(ComboBoxSensing.SelectedItem, WertUndBeschreibung).Wert}

                    Dim Index As Integer = mySteckplatz * Parameter.DSL + Parameter.Thermokarten.Messmethode

                    myAdwin.Datas(Parameter.Data.ModData).SetAsInteger(Index, Data.Length, Data)
                End If
            Catch Err As ADwin.Driver.ADwinSystemException
                Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
                ShowErrorMessage("Thermo - Adwin Error", Err.Message)
            Catch Err As Exception
                ShowErrorMessage("Thermo - Error", Err.Message)
            End Try
        End If

    End Sub

    Private Sub ComboBoxSensorTyp_SelectedIndexChanged(ByVal sender As Object, _
                                                       ByVal e As System.EventArgs) _
                                                       Handles ComboBoxSensorTyp.SelectedIndexChanged

        Try
            If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                Dim WertUndBeschreibung As WertUndBeschreibung = DirectCast(ComboBoxSensorTyp.SelectedItem, _
                                                                            WertUndBeschreibung)

                ' Sized for one entry per channel; thermocouple cards use it as is, while module
                ' code 6656 replaces it below.
                Dim Data As Integer() = New Integer(myAnzahlKanaele - 1) {}

                Dim Index As Integer = mySteckplatz * Parameter.DSL

                ' Module code 6656 takes one sensor type for the whole card at the
                ' ThermofuehlerTypen offset.
                If myModulcode = 6656 Then
                    Data = New Integer(0) {}
                    Data(0) = WertUndBeschreibung.Wert
                    Index += Parameter.Thermokarten.ThermofuehlerTypen
                Else
                    ' Every channel gets the same type, so eight equal codes are written starting
                    ' at the Thermoelementtypen offset, covering offset through offset + 7.
                    For Counter As Integer = 0 To Data.Length - 1
                        Data(Counter) = WertUndBeschreibung.Wert
                    Next
                    Index += Parameter.Thermokarten.Thermoelementtypen
                End If

                myAdwin.Datas(Parameter.Data.ModData).SetAsInteger(Index, Data.Length, Data)
            End If
        Catch Err As ADwin.Driver.ADwinSystemException
            Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("Thermo - Adwin Error", Err.Message)
        Catch Err As Exception
            ShowErrorMessage("Thermo - Error", Err.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the unit code and then pushes it to the label column and to each channel display.
    ''' Because it uses myLinks and myKanaele, InitForm builds both before selecting the default
    ''' unit.
    ''' </summary>
    Private Sub ComboBoxEinheit_SelectedIndexChanged(ByVal sender As Object, _
                                                     ByVal e As System.EventArgs) _
                                                     Handles ComboBoxEinheit.SelectedIndexChanged

        Try
            If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                Dim WertUndBeschreibung As WertUndBeschreibung = DirectCast(ComboBoxEinheit.SelectedItem, _
                                                                            WertUndBeschreibung)

                Dim Data As Integer() = {WertUndBeschreibung.Wert}

                Dim Index As Integer = mySteckplatz * Parameter.DSL + Parameter.Thermokarten.Einheit

                myAdwin.Datas(Parameter.Data.ModData).SetAsInteger(Index, Data.Length, Data)

                ' The label column shows the description, such as "°C", while the channels receive
                ' the numeric code.
                myLinks.Einheit = WertUndBeschreibung.Beschreibung

                For Counter As Integer = 0 To myAnzahlKanaele - 1
                    myKanaele(Counter).Einheit = WertUndBeschreibung.Wert
                Next
            End If
        Catch Err As ADwin.Driver.ADwinSystemException
            Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("Thermo - Adwin Error", Err.Message)
        Catch Err As Exception
            ShowErrorMessage("Thermo - Error", Err.Message)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, _
                            ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Disabling first keeps a slow read from overlapping the next tick. The timer is switched
        ' back on only after a read in the OK state succeeds, so a failure or a non-OK state
        ' leaves polling off until Thermo_Activated or the property setter turns it on again.
        Timer1.Enabled = False

        Try
            If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                ' Values for a slot start at mySteckplatz * 16 + 1; slot 2 reads eight values at
                ' indices 33 to 40.
                Dim Index As Integer = mySteckplatz * 16 + 1

                Dim Data() As Single = myAdwin.Datas(Parameter.Data.ThermoWerte).GetAsSingle(Index, myAnzahlKanaele)

                For Counter As Integer = 0 To Data.Length - 1
                    ' AndAlso makes sure myEnabled, which is empty for other codes, is indexed
                    ' only for module code 6656; a switched-off channel shows 0 instead of the
                    ' value read.
                    If myModulcode = 6656 AndAlso myEnabled(Counter).Aktiv = False Then
                        myKanaele(Counter).Wert = 0.0F
                    Else
                        myKanaele(Counter).Wert = Data(Counter)
                    End If
                Next

                Timer1.Enabled = True
            End If
        Catch Err As ADwin.Driver.ADwinSystemException
            Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("Thermo - Adwin Error", Err.Message)
        Catch Err As Exception
            ShowErrorMessage("Thermo - Error", Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' MyBase.OnLoad raises Load, so Thermo_Load centres the form at its designer size first;
    ''' centring again after InitForm uses the final size.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        InitForm()

        CenterToParent()
    End Sub

    Private Sub InitForm()

        ' Fixed channel count; every list, array and loop below depends on it.
        myAnzahlKanaele = 8

        myLinks = New ThermoLinks

        myLinks.Parent = PanelMiddle

        ' For module code 6656 the enable row takes the panel's padded corner and the label column
        ' sits one pixel below that row; otherwise the label column takes the corner.
        If myModulcode = 6656 Then
            myLinksEnabled = New ThermoLinksEnabled

            myLinksEnabled.Parent = PanelMiddle

            myLinksEnabled.Location = New Point(PanelMiddle.DockPadding.Left, PanelMiddle.DockPadding.Top)

            myLinks.Location = New Point(myLinksEnabled.Location.X, myLinksEnabled.Location.Y + myLinksEnabled.Size.Height + 1)
        Else
            myLinks.Location = New Point(PanelMiddle.DockPadding.Left, PanelMiddle.DockPadding.Top)
        End If

        ' Aktiv?
        myEnabled.Clear()

        If myModulcode = 6656 Then

            Dim Point As New Point(myLinksEnabled.Location.X, myLinksEnabled.Location.Y)
            ' Point is a structure, so each Location receives a copy and the same variable can
            ' keep moving. Offsetting before assigning leaves the start column free: with start X
            ' 5 and width 60 the switches land at 65, 125 and so on up to 485.
            For Counter As Integer = 1 To myAnzahlKanaele
                Dim Aktivierung As New ThermoEnabled(Counter)
                ' Each switch change resends the whole pattern, not just the changed bit.
                AddHandler Aktivierung.Aktiv_Changed, AddressOf Aktiv_Changed

                Aktivierung.Parent = PanelMiddle

                Point.Offset(Aktivierung.Width, 0)

                Aktivierung.Location = Point

                myEnabled.Add(Aktivierung)

            Next Counter
        End If

        ' Trims spare capacity; with other module codes the list stays empty with capacity 0.
        myEnabled.Capacity = myEnabled.Count

        ' Kanaele
        myKanaele.Clear()

        Dim MeinPunkt As New Point(myLinks.Location.X, myLinks.Location.Y)
        ' The channel row repeats the stepping of the enable row, starting from the label column's
        ' position.
        For Counter As Integer = 1 To myAnzahlKanaele
            myKanal = New ThermoKanal(Counter)

            myKanal.Parent = PanelMiddle

            MeinPunkt.Offset(myKanal.Width, 0)

            myKanal.Location = MeinPunkt

            myKanaele.Add(myKanal)
        Next Counter

        myKanaele.Capacity = myKanaele.Count

        ' RichTextBoxInstructions
        With Me.RichTextBoxInstructions
            .Clear()
            .BulletIndent = 10
            .SelectionBullet = True
            If myModulcode = 6656 Then
                .SelectedText = "Set type of the temperature sensor" & ControlChars.CrLf
                .SelectedText = "Set unit" & ControlChars.CrLf
                .SelectedText = "Set sensing "
            Else
                .SelectedText = "Set type of the thermocouple elements" & ControlChars.CrLf
                .SelectedText = "Set unit"
            End If
        End With

        ' ComboBoxEinheit
        ComboBoxEinheit.Items.Clear()
        ' Selecting index 0 below fires ComboBoxEinheit_SelectedIndexChanged, which writes the
        ' unit and needs myLinks and myKanaele already built.
        ComboBoxEinheit.Items.Add(New WertUndBeschreibung(Parameter.ThermoelementEinheiten.GradCelsius, _
                                                          "°C"))
        ComboBoxEinheit.Items.Add(New WertUndBeschreibung(Parameter.ThermoelementEinheiten.GradFahrenheit, _
                                                          "°F"))
        ' Both branches send the Millivolt code as the third unit; only the shown text depends on
        ' the module code.
        If myModulcode = 6656 Then
            ComboBoxEinheit.Items.Add(New WertUndBeschreibung(Parameter.ThermoelementEinheiten.Millivolt, _
                                                              "Ohm"))
        Else
            ComboBoxEinheit.Items.Add(New WertUndBeschreibung(Parameter.ThermoelementEinheiten.Millivolt, _
                                                              "mV"))
        End If


        ComboBoxEinheit.SelectedIndex = 0

        ' ComboBoxSensorTyp
        ComboBoxSensorTyp.Items.Clear()

        ' Module code 6656 lists ThermofuehlerTypen, other codes list ThermoelementTypen, and type
        ' B is added only for module code 6660.
        If myModulcode = 6656 Then
            ComboBoxSensorTyp.Items.Add(New WertUndBeschreibung(Parameter.ThermofuehlerTypen.PT100))
            ComboBoxSensorTyp.Items.Add(New WertUndBeschreibung(Parameter.ThermofuehlerTypen.PT500))
            ComboBoxSensorTyp.Items.Add(New WertUndBeschreibung(Parameter.ThermofuehlerTypen.PT1000))
            ComboBoxSensorTyp.Items.Add(New WertUndBeschreibung(Parameter.ThermofuehlerTypen.Ni100))
        Else
            ComboBoxSensorTyp.Items.Add(New WertUndBeschreibung(Parameter.ThermoelementTypen.J))
            ComboBoxSensorTyp.Items.Add(New WertUndBeschreibung(Parameter.ThermoelementTypen.K))
            ComboBoxSensorTyp.Items.Add(New WertUndBeschreibung(Parameter.ThermoelementTypen.N))
            ComboBoxSensorTyp.Items.Add(New WertUndBeschreibung(Parameter.ThermoelementTypen.S))
            ComboBoxSensorTyp.Items.Add(New WertUndBeschreibung(Parameter.ThermoelementTypen.T))
            ComboBoxSensorTyp.Items.Add(New WertUndBeschreibung(Parameter.ThermoelementTypen.R))
            ComboBoxSensorTyp.Items.Add(New WertUndBeschreibung(Parameter.ThermoelementTypen.E))

            If myModulcode = 6660 Then
                ComboBoxSensorTyp.Items.Add(New WertUndBeschreibung(Parameter.ThermoelementTypen.B))
            End If
        End If


        ' Selecting the first type fires the sensor type handler, which sends it to the card at
        ' once.
        ComboBoxSensorTyp.SelectedIndex = 0


        ' For module code 6656 the default 4-wire setting is sent through the sensing handler,
        ' then the enable pattern; other codes hide the sensing controls and send sampling code
        ' 15.
        If myModulcode = 6656 Then

            LabelSensing.Visible = True
            ComboBoxSensing.Visible = True
            ComboBoxSensing.Items.Clear()
            ComboBoxSensing.Items.Add(New WertUndBeschreibung(Parameter.Messmethode.VierLeiter, "4-wire"))
            ComboBoxSensing.Items.Add(New WertUndBeschreibung(Parameter.Messmethode.DreiLeiter, "3-wire"))
            ComboBoxSensing.Items.Add(New WertUndBeschreibung(Parameter.Messmethode.ZweiLeiter, "2-wire"))
            ComboBoxSensing.SelectedIndex = 0

            SetAktivAufADwin()

        Else

            LabelSensing.Visible = False
            ComboBoxSensing.Visible = False

            myKennzahl = 15

            SetAbtastrate(myKennzahl)

        End If

        ' Da das Fenster in Tabs eingebettet ist, und dort die Höhe vorgegeben wird
        ' muss man die Größe per Hand anpassen
        ' Mono leaves the filled middle panel out when it sizes an auto-sized form (see Dio32, CAN),
        ' so the size with the channel row and the status bar is set here; SetFormSize starts from it.
        Me.AutoSize = False
        Me.ClientSize = New Size(PanelMiddle.PreferredSize.Width, PanelTop.Height + PanelMiddle.PreferredSize.Height + PanelBottom.Height + StatusBar.Height)
        formBaseSize = Me.Size

        ' The status bar stays visible only when the connection is already Gestoert.
        If Verbindungszustand <> Parameter.VerbindungsZustaende.Gestoert Then
            StatusBarVisible = False
        End If

        ' The timer starts whatever the state; the first tick switches it off again if the state
        ' is not OK.
        Timer1.Enabled = True
    End Sub

    Private Sub Thermo_Closing(ByVal sender As Object, _
                               ByVal e As System.ComponentModel.CancelEventArgs) _
                               Handles MyBase.Closing

        ' Stops polling so no tick reads from the card while the form closes.
        Timer1.Enabled = False

    End Sub

    Private Sub Thermo_Activated(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles MyBase.Activated

        ' Resumes polling when the window comes back into focus unless the state is Gestoert; any
        ' other non-OK state is left to the tick to switch off again.
        Timer1.Enabled = Verbindungszustand <> Parameter.VerbindungsZustaende.Gestoert

    End Sub

    Private Sub VerbindungGestoertHandler(ByVal sender As Object, _
                                          ByVal e As System.EventArgs)

        Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert

    End Sub

    Private Sub Aktiv_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        SetAktivAufADwin()
    End Sub

    Private Sub SetAktivAufADwin()
        If myModulcode = 6656 Then
            Try
                If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                    ' The whole card's enable state goes out as one integer bit mask.
                    Dim Data As Integer() = {GetActiveChannelsPattern()}

                    Dim Index As Integer = mySteckplatz * Parameter.DSL + Parameter.Thermokarten.EnabledPattern

                    myAdwin.Datas(Parameter.Data.ModData).SetAsInteger(Index, Data.Length, Data)
                End If
            Catch Err As ADwin.Driver.ADwinSystemException
                Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
                ShowErrorMessage("Thermo - Adwin Error", Err.Message)
            Catch Err As Exception
                ShowErrorMessage("Thermo - Error", Err.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sets bit n - 1 for each active channel n; in Visual Basic the subtraction binds tighter than
    ''' &lt;&lt;, and &lt;&lt; tighter than Or. Channels 1 and 3 active give 1 Or 4 = 5, and no
    ''' active channels give 0 because Pattern starts at 0.
    ''' </summary>
    Private Function GetActiveChannelsPattern() As Integer
        Dim Pattern As Integer

        For Each Kanal As ThermoEnabled In myEnabled
            If Kanal.Aktiv Then
                Pattern = Pattern Or 1 << Kanal.Kanalnummer - 1
            End If
        Next

        GetActiveChannelsPattern = Pattern
    End Function

    ''' <summary>
    ''' Shows the message below a fixed heading line and a blank line, under the given title.
    ''' </summary>
    Private Sub ShowErrorMessage(ByVal Headline As String, _
                                 ByVal Message As String)

        MessageBox.Show( _
                    "The following error occured:" & ControlChars.Cr _
                                        & ControlChars.Cr _
                                        & Message, _
                    Headline, _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error)
    End Sub

    Private Sub Thermo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.CenterToParent()

    End Sub


    ' Klasse:     Dim *OBJEKT* As Thermo
    ' Aufruf:      *OBJEKT*.Verbindungszustand = *WERT*
    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende _
    Implements ADpro.IVerbindung.Verbindungszustand
        Get
            Verbindungszustand = myVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            ' Runs on every assignment, even an unchanged one, so assigning OK again restarts
            ' polling.
            Timer1.Enabled = Value <> Parameter.VerbindungsZustaende.Gestoert

            ' The remaining steps run only on a real change, so repeated Gestoert assignments
            ' raise VerbindungGestoert once.
            If Value <> myVerbindungszustand Then
                myVerbindungszustand = Value

                Select Case myVerbindungszustand
                    Case Parameter.VerbindungsZustaende.OK
                        SetAbtastrate(myKennzahl)

                        ' The handlers do not use their arguments; they reread the current
                        ' selections and resend them, and the unit handler also refreshes the unit
                        ' shown on the label column and channels.
                        ComboBoxSensorTyp_SelectedIndexChanged(Nothing, Nothing)
                        ComboBoxEinheit_SelectedIndexChanged(Nothing, Nothing)

                        StatusBarVisible = False
                    Case Parameter.VerbindungsZustaende.Gestoert
                        ' Listeners are told before the panel shows its notice.
                        RaiseEvent VerbindungGestoert(Me, Nothing)
                        SetPanelInfo("Connection discontinued", True)
                End Select
            End If
        End Set
    End Property
End Class
