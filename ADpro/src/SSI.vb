' Provides a window that configures and monitors two SSI channels of an ADwin module in one slot.
' Combo box choices for clock divider, bit counts and decoders are packed into one integer by
' Configuration_Changed and written to the module's data array while the connection state is OK.
' Timer1 polls both channel values, shows them raw, and UpdateValues shows them again scaled by
' the multiplier text boxes. The Verbindungszustand property gates all hardware access, starts and
' stops the timer and re-sends the configuration on reconnect, while myStartUp keeps the timer off
' until OnLoad has finished.
Option Explicit On 

Public Class SSI
    Inherits BasisFenster1
    Implements IVerbindung

    ''' <summary>
    ''' Backing field for Verbindungszustand; assign through the property so that the timer, status
    ''' panel and VerbindungGestoert event follow each change.
    ''' </summary>
    Private myVerbindungszustand As Parameter.VerbindungsZustaende
    ''' <summary>
    ''' True from construction until OnLoad has written the first configuration; OnActivated keeps
    ''' Timer1 off while it is set.
    ''' </summary>
    Private myStartUp As Boolean

    Public Event VerbindungGestoert As IVerbindung.VerbindungGestoertEventHandler Implements IVerbindung.VerbindungGestoert

    Public Sub New(ByVal Moduladresse As Integer, ByVal Steckplatz As Integer, ByVal Modultext As String, ByVal Modulcode As Integer, _
                   ByVal Modultyp As Parameter.Modultypen, ByRef Adwin As ADwin.Driver.ADwinSystem, ByRef Verbindungszustand As Parameter.VerbindungsZustaende)
        MyBase.New(Moduladresse, Steckplatz, Modultext, Modulcode, Modultyp, Adwin)

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' The enum is copied, so later changes to the caller's variable are not seen here; new
        ' states must arrive through the Verbindungszustand property.
        myVerbindungszustand = Verbindungszustand
        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        myStartUp = True
    End Sub

#Region " from MyBase (ADproModul) overloadable Methods"

    ''' <summary>
    ''' Modal box, so the calling handler waits until the user closes it.
    ''' </summary>
    Private Sub ShowErrorMessage(ByVal Headline As String, ByVal Message As String)
        MessageBox.Show("The following error occured:" & ControlChars.Cr & ControlChars.Cr & Message, Headline, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub VerbindungGestoertHandler(ByVal sender As Object, ByVal e As EventArgs)
        ' Goes through the property, so the timer stops and VerbindungGestoert is raised once.
        Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)

        ' Bevor die Combo Boxen gefüllt werden müssen die Event Handler entfernt werden um ein ReEnter des Selection Changed Handlers zu verhindern
        ' Ohne diese Zeile wird der Handler mehr als ein mal pro Durchlauf aufgerufen was die Ablaufsteuerung, insbesondere die Statusmaschine zerstört
        StatusBarVisible = False
        SetHandlers(False)

        'Daten für Clock Divider in Combo Box laden
        ComboBoxClock.Items.Clear()
        ' Divider values 10 to 255 are stored as Integer items; Configuration_Changed reads
        ' SelectedItem directly.
        For i As Integer = 10 To 255 Step 1
            ComboBoxClock.Items.Add(i)
        Next
        ' Index 190 selects divider 200, which LabelClock shows as 10000 / 200 = 50 kHz.
        ComboBoxClock.SelectedIndex = 190

        'Daten für die Bits in die Combo Boxen laden
        ComboBoxBits1.Items.Clear()
        ComboBoxBits2.Items.Clear()
        For i As Integer = 1 To 32 Step 1
            ComboBoxBits1.Items.Add(i)
            ComboBoxBits2.Items.Add(i)
        Next
        ' Index 0 selects 1 bit per channel.
        ComboBoxBits1.SelectedIndex = 0
        ComboBoxBits2.SelectedIndex = 0

        'Daten für die Decoder Auswahl in die Combo Boxen laden
        Dim BeschArray As New ArrayList(0)
        BeschArray.Add(New BeschreibungIntWert("None", 0))
        BeschArray.Add(New BeschreibungIntWert("Gray", 1))
        ComboBoxDecoder1.DataSource = BeschArray
        ComboBoxDecoder1.ValueMember = "Wert"
        ComboBoxDecoder1.DisplayMember = "Beschreibung"
        ComboBoxDecoder1.SelectedIndex = 0

        ' Arraylist binary kompatibel machen
        Dim BeschArray2 As New ArrayList(BeschArray)
        ' A separate list gives ComboBoxDecoder2 its own binding position; bound to the same list,
        ' both decoder boxes would share one selection.
        ComboBoxDecoder2.DataSource = BeschArray2
        ComboBoxDecoder2.ValueMember = "Wert"
        ComboBoxDecoder2.DisplayMember = "Beschreibung"
        ComboBoxDecoder2.SelectedIndex = 0

        ' Init Multiplier
        '--------------------------------------------------------------
        ' Written in the current culture, as Multiplier_Validating parses it ("1,0" or "1.0").
        TextBoxMultiplier1.Text = String.Format("{0:0.0}", 1.0)
        ' Tag holds the last valid multiplier as a Double; UpdateValues calculates with it and
        ' Multiplier_Validating restores it on bad input.
        TextBoxMultiplier1.Tag = 1.0
        TextBoxMultiplier2.Text = String.Format("{0:0.0}", 1.0)
        TextBoxMultiplier2.Tag = 1.0

        ' nachladen der Event Handler muss als letztes erfolgen
        SetHandlers(True)

        ' Called once by hand because the handlers were detached while the defaults were set, so
        ' the hardware receives the initial configuration here.
        Configuration_Changed(Me, New System.EventArgs)   ' <---- schreibt die Konfiguration in per ADwin Software
        myStartUp = False

        ' Polling starts only now, after the first configuration has been written.
        Timer1.Enabled = (Verbindungszustand = Parameter.VerbindungsZustaende.OK)

    End Sub

#End Region

#Region "Methoden"

#Region "Event Hanlder Helfer Methoden"
    ''' <summary>
    ''' Removing and re-adding keeps programmatic changes to the items and SelectedIndex from
    ''' running Configuration_Changed for each intermediate step.
    ''' </summary>
    Private Sub SetHandlers(ByVal hinzufuegen As Boolean)
        If hinzufuegen = True Then
            AddHandler ComboBoxClock.SelectedIndexChanged, AddressOf Configuration_Changed
            AddHandler ComboBoxBits1.SelectedIndexChanged, AddressOf Configuration_Changed
            AddHandler ComboBoxBits2.SelectedIndexChanged, AddressOf Configuration_Changed
            AddHandler ComboBoxDecoder1.SelectedIndexChanged, AddressOf Configuration_Changed
            AddHandler ComboBoxDecoder2.SelectedIndexChanged, AddressOf Configuration_Changed
        Else
            RemoveHandler ComboBoxClock.SelectedIndexChanged, AddressOf Configuration_Changed
            RemoveHandler ComboBoxBits1.SelectedIndexChanged, AddressOf Configuration_Changed
            RemoveHandler ComboBoxBits2.SelectedIndexChanged, AddressOf Configuration_Changed
            RemoveHandler ComboBoxDecoder1.SelectedIndexChanged, AddressOf Configuration_Changed
            RemoveHandler ComboBoxDecoder2.SelectedIndexChanged, AddressOf Configuration_Changed
        End If
    End Sub

#End Region

    Private Sub Configuration_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxClock.SelectedIndexChanged, ComboBoxBits1.SelectedIndexChanged, ComboBoxBits2.SelectedIndexChanged, ComboBoxDecoder1.SelectedIndexChanged, ComboBoxDecoder2.SelectedIndexChanged
        Try
            ' Packs all settings into one word: Bits1 in the low bits, Bits2 times 64, the divider
            ' times 4096, Decoder1 times 1048576, Decoder2 times 8388608, plus &H4000000. With the
            ' defaults 1 + 64 + 819200 + 0 + 0 + 67108864 = 67928129.
            Dim SsiConfig() As Integer = {CInt(ComboBoxBits1.SelectedItem)}
            SsiConfig(0) += 64 * CInt(ComboBoxBits2.SelectedItem)
            SsiConfig(0) += 4096 * CInt(ComboBoxClock.SelectedItem)
            SsiConfig(0) += 1024 * 1024 * CInt(ComboBoxDecoder1.SelectedValue)
            SsiConfig(0) += 8192 * 1024 * CInt(ComboBoxDecoder2.SelectedValue)
            SsiConfig(0) += &H4000000

            ' Without a connection only the clock label is updated; the word is sent later when
            ' the state property changes to OK.
            If Verbindungszustand = ADpro.Parameter.VerbindungsZustaende.OK Then
                ' The target index is the slot number times Parameter.DSL plus the configuration
                ' offset, so each slot has its own block in the data array.
                myAdwin.Datas(Parameter.Data.ModData).SetAsInteger(mySteckplatz * Parameter.DSL + Parameter.CO4.SsiKonfiguration, SsiConfig.Length, SsiConfig)
            End If

            ' CInt rounds the frequency, so divider 30 gives 10000 / 30 = 333.33 and shows 333
            ' kHz.
            LabelClock.Text = String.Format(" = {0} kHz", CInt(10000 / CInt(ComboBoxClock.SelectedItem)))
        Catch ex As ADwin.Driver.ADwinSystemException
            ' Setting Gestoert through the property also stops Timer1 and raises
            ' VerbindungGestoert before the message box appears.
            Verbindungszustand = ADpro.Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("CO4-D - Adwin Error", ex.Message)
        Catch ex As Exception
            ShowErrorMessage("CO4-D - Error", ex.Message)
        End Try
    End Sub

    Private Sub Multiplier_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxMultiplier1.Validating, TextBoxMultiplier2.Validating

        Dim tb As TextBox = CType(sender, TextBox)
        Try
            ' Parsing uses the current culture; on success the Double is normalised back into the
            ' text and the scaled values are recalculated at once.
            tb.Tag = (Double.Parse(tb.Text))
            tb.Text = String.Format("{0}", tb.Tag)
            UpdateValues()
        Catch
            ' OK restores the last valid value from Tag; Cancel keeps the bad text and puts focus
            ' back on the box.
            If MessageBox.Show("Not a valid number. Do you want to set the value to previous one?", "Error", _
                          MessageBoxButtons.OKCancel, MessageBoxIcon.Error) = Windows.Forms.DialogResult.OK Then
                tb.Text = String.Format("{0}", tb.Tag)
            Else
                tb.Focus()
            End If
        End Try
    End Sub

    Private Sub UpdateValues()
        Try
            ' Tag stays Nothing until Timer1 has read a value, so nothing is shown before the
            ' first poll.
            If Not IsNothing(LabelSsiValue1.Tag) Then
                ' The scaled value is the raw integer times the multiplier, shown with as many
                ' decimals as the multiplier text has.
                LabelValue1.Text = String.Format(GetFloatStyle(TextBoxMultiplier1), CType(LabelSsiValue1.Tag, Integer) * CType(TextBoxMultiplier1.Tag, Double))
            End If
        Catch ex As Exception
            LabelValue1.Text = "Error!"
        End Try

        Try
            If Not IsNothing(LabelSsiValue2.Tag) Then
                LabelValue2.Text = String.Format(GetFloatStyle(TextBoxMultiplier2), CType(LabelSsiValue2.Tag, Integer) * CType(TextBoxMultiplier2.Tag, Double))
            End If
        Catch ex As Exception
            LabelValue2.Text = "Error!"
        End Try
    End Sub

    ''' <summary>
    ''' Builds a format string from the decimals typed in TextBox; "2.50" with "." as separator
    ''' gives 4 - 1 - 1 = 2 and so "{0:0.00}".
    ''' </summary>
    Public Function GetFloatStyle(ByVal TextBox As TextBox) As String
        Dim s As String = "{0"
        Try
            Dim TextNoSpaces As String = TextBox.Text.Trim
            Dim AnzahlKommaStellen As Integer
            AnzahlKommaStellen = TextNoSpaces.Length - 1 - TextNoSpaces.LastIndexOf(Application.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            ' With no separator LastIndexOf is -1, so "1" gives 1 - 1 + 1 = 1, which is not less
            ' than the length, and the plain "{0}" is returned.
            If AnzahlKommaStellen < TextNoSpaces.Length Then
                s &= ":0."
                For f As Integer = 1 To AnzahlKommaStellen Step 1
                    s &= "0"
                Next
            End If
        Catch ex As Exception
            s = "{0"
        End Try
        s &= "}"
        Return s
    End Function

    Private Sub TextBoxMultiplier_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxMultiplier1.KeyPress, TextBoxMultiplier2.KeyPress
        If (e.KeyChar = ControlChars.Cr) Then
            ' Enter runs the same check at once instead of waiting for focus to leave the box.
            Multiplier_Validating(sender, New System.ComponentModel.CancelEventArgs)
        End If
    End Sub


    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Stopped during the read so a slow ADwin access cannot overlap with the next tick.
            Timer1.Enabled = False
            If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                Dim SSIPosition(1) As Integer
                ' Reads two consecutive integers, channel 1 first and then channel 2, from the
                ' slot's value offset.
                SSIPosition = myAdwin.Datas(Parameter.Data.ModData).GetAsInteger(mySteckplatz * Parameter.DSL + Parameter.CO4.SsiWertKanal1und2, SSIPosition.Length)

                ' The raw value is kept in Tag for UpdateValues and shown unscaled in the label.
                LabelSsiValue1.Tag = SSIPosition(0)
                LabelSsiValue1.Text = String.Format("{0}", LabelSsiValue1.Tag)
                LabelSsiValue2.Tag = SSIPosition(1)
                LabelSsiValue2.Text = String.Format("{0}", LabelSsiValue2.Tag)

                UpdateValues()
            End If
            ' Reached only without an exception; after any caught error polling stays off until
            ' the state property or OnActivated enables it again.
            Timer1.Enabled = True
        Catch ex As ADwin.Driver.ADwinSystemException
            Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("CO4-D - Adwin Error", ex.Message)
        Catch ex As Exception
            ShowErrorMessage("CO4-D - Error", ex.Message)
        End Try
    End Sub

    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        Me.BasisFenster1_Activated(Me, e)
        ' Timer stays off during start-up and whenever the connection is not OK.
        Timer1.Enabled = Not myStartUp And Verbindungszustand = Parameter.VerbindungsZustaende.OK
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Timer1.Enabled = False
        ' Closing is cancelled and the form only hidden, so the same instance and its settings can
        ' be shown again; SubFormClosing tells the owner.
        e.Cancel = True
        Me.Hide()
        RaiseEvent SubFormClosing(Me)
    End Sub

    Public Event SubFormClosing(ByVal sender As Object)

#End Region

#Region "IVerbindung Implementation"

    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return myVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            ' Acts only on a real change, so repeated assignments of the same state do not re-send
            ' the configuration or raise the event twice.
            If Value <> myVerbindungszustand Then
                ' Stored before the side effects, so a failure in Configuration_Changed below that
                ' sets Gestoert sees OK as the old value and is handled.
                myVerbindungszustand = Value
                Timer1.Enabled = (myVerbindungszustand = Parameter.VerbindungsZustaende.OK)
                Select Case myVerbindungszustand

                    Case Parameter.VerbindungsZustaende.OK
                        ' Re-sends the current combo box settings, which were not written while
                        ' the connection was down.
                        Configuration_Changed(Me, New System.EventArgs)
                        StatusBarVisible = False

                    Case Parameter.VerbindungsZustaende.Gestoert
                        SetPanelInfo("Connection discontinued", True)
                        RaiseEvent VerbindungGestoert(Me, New EventArgs)

                End Select
            End If

        End Set
    End Property

#End Region

End Class
