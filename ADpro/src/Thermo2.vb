#Region "Importierungen"

Imports ADwin.Driver

#End Region

''' <summary>
''' User controller to configure the Thermotype module and display its current value.
''' </summary>
Partial Public Class Thermo2
    Inherits BasisFenster2
    Implements IVerbindung

#Region "Klassendeklaration"

    ''' <summary>
    ''' Class to store the slot and the number of channels of an analog input module.
    ''' </summary>
    Private Class AinModulEintrag
        Implements IComparable
        Private mySlot As Integer
        Private myKanalanzahl As Integer

        Public Sub New(ByVal Slot As Integer, ByVal Kanalanzahl As Integer)
            mySlot = Slot
            myKanalanzahl = Kanalanzahl
        End Sub

        Public ReadOnly Property Slot() As Integer
            Get
                Return mySlot
            End Get
        End Property

        Public ReadOnly Property Kanalanzahl() As Integer
            Get
                Return myKanalanzahl
            End Get
        End Property

        Public ReadOnly Property Beschreibung() As String
            Get
                Return mySlot.ToString()
            End Get
        End Property

        ''' <summary>
        ''' Only an Integer argument is compared, as the slot number. This is the form that
        ''' ArrayList.BinarySearch in SetAinModules passes.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            Try
                If TypeOf obj Is Integer Then
                    Dim SlotZumVergleich As Integer = CInt(obj)
                    If mySlot > SlotZumVergleich Then
                        Return 1
                    ElseIf mySlot < SlotZumVergleich Then
                        Return -1
                    Else
                        Return 0
                    End If
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Function
    End Class

    ''' <summary>
    ''' Class used to store the various units to be displayed on the Thermo module.
    ''' </summary>
    Private Class DataEinheit
        Private myBeschreibung As String
        Private myWert As Integer

        Public Sub New(ByVal Beschreibung As String, ByVal Wert As Integer)
            myBeschreibung = Beschreibung
            myWert = Wert
        End Sub

        Public ReadOnly Property Beschreibung() As String
            Get
                Return myBeschreibung
            End Get
        End Property

        Public ReadOnly Property Wert() As Integer
            Get
                Return myWert
            End Get
        End Property
    End Class
#End Region

#Region "Klassenvariablen"

    Private myAnzahlKanaele As Integer
    Private myAinKanaele As New ArrayList(0)
    Private myAinSlot As New ArrayList(0)
    Private myEinheiten As New List(Of DataEinheit)
    Private myKanaeleArray As New List(Of ThermoKanal)
    Private myLinksArray As New List(Of ThermoLinks)
    Private myEinheit As DataEinheit
    Private WithEvents myKanal As ThermoKanal
    Private myLinks As ThermoLinks
    Private myLinksEnabled As ThermoLinksEnabled
    Private myBaseSize As Size

    Private myVerbindungszustand As Parameter.VerbindungsZustaende

#End Region

#Region "Konstruktor"

    ''' <summary>
    ''' Create a new Thermo2 window.
    ''' </summary>
    ''' <param name="Moduladresse">The logical address of the Adwin module.</param>
    ''' <param name="Steckplatz">The physical device number of the Adwin module.</param>
    ''' <param name="Modultext">The name of the Adwin module.</param>
    ''' <param name="Modulcode">The physical device code of the Adwin module.</param>
    ''' <param name="Modultyp">The type of the Adwin module. Is used as index for threading.</param>
    ''' <param name="Adwin">The used Adwin controller.</param>
    ''' <param name="Verbindungszustand">The location to store the state of the connection.</param>
    Public Sub New(ByVal Moduladresse As Integer, _
                    ByVal Steckplatz As Integer, _
                    ByVal Modultext As String, _
                    ByVal Modulcode As Integer, _
                    ByVal Modultyp As Parameter.Modultypen, _
                    ByRef Adwin As ADwinSystem, _
                    ByRef Verbindungszustand As Parameter.VerbindungsZustaende)
        MyBase.New(Moduladresse, Steckplatz, Modultext, Modulcode, Modultyp, Adwin)
        Me.InitializeComponent()
        ' An enum is a value type, so only its value at construction is stored here. Later changes
        ' reach this window only through the Verbindungszustand property.
        myVerbindungszustand = Verbindungszustand
    End Sub

#End Region

#Region "LocalEvents"

    Public Event VerbindungGestoert(ByVal sender As Object, ByVal e As System.EventArgs) Implements IVerbindung.VerbindungGestoert
    ''' <summary>
    ''' Event is raised when the window is activated.
    ''' </summary>
    ''' <param name="Sender">The owner of this event.</param>
    ''' <param name="e">Contains the number of channels of the module.</param>
    Public Event AinModuleUnbekannt(ByVal Sender As Object, ByVal e As KanalanzahlGeaendertEventArgs)

#End Region

#Region "Properties"

    ''' <summary>
    ''' The state of the connection to the Adwin system.
    ''' </summary>
    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return myVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            ' The timer is re-enabled in every state except Gestoert, even when the value does not
            ' change. This restarts polling that a failed or skipped tick stopped.
            Timer1.Enabled = Value <> Parameter.VerbindungsZustaende.Gestoert
            If Value <> myVerbindungszustand Then
                myVerbindungszustand = Value
                Select Case myVerbindungszustand
                    Case Parameter.VerbindungsZustaende.Unbekannt
                    Case Parameter.VerbindungsZustaende.OK
                        ' Resends slot, channel and unit, because changes made while not connected
                        ' were never written to the controller.
                        ComboBoxAinModul_SelectedIndexChanged(ComboBoxAinModul, New System.EventArgs)
                        ComboBoxAinKanal_SelectedIndexChanged(ComboBoxAinKanal, New System.EventArgs)
                        ComboBoxEinheit_SelectedValueChanged(ComboBoxEinheit, New System.EventArgs)
                        StatusBarVisible = False
                    Case Parameter.VerbindungsZustaende.Gestoert
                        RaiseEvent VerbindungGestoert(Me, Nothing)
                        SetPanelInfo("Connection discontinued", True)
                End Select
            End If
        End Set
    End Property

#End Region

#Region "LocalMethods"

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Try
            ' Throws for an unknown module code. The Catch below then shows the message and closes
            ' the window.
            myAnzahlKanaele = GetNumberOfChannels()
            myLinksArray.Clear()

            myLinks = New ThermoLinks()
            myLinks.Parent = PanelMiddle
            myLinks.Location = New Point(PanelMiddle.DockPadding.Left, PanelMiddle.DockPadding.Top)
            myLinksArray.Add(myLinks)

            myLinks = New ThermoLinks()
            myLinks.Parent = PanelMiddle
            myLinks.Location = New Point(PanelMiddle.DockPadding.Left, PanelMiddle.DockPadding.Top + myLinks.Height)
            myLinksArray.Add(myLinks)
            myLinksArray.Capacity = myLinksArray.Count


            myKanaeleArray.Clear()
            Dim Startyx As Point = myLinks.Location
            ' Startyx starts at the second header, so one header height is subtracted to reach the
            ' first row.
            Startyx.Y -= myLinks.Height
            Startyx.X += myLinks.Width

            ' The first eight channels share the row of the first ThermoLinks header, and channels
            ' 9 to 16 share the row of the second. All sixteen are always created; SetModule hides
            ' the unused ones.
            For I As Integer = 0 To 7
                myKanal = New ThermoKanal(I + 1)
                myKanal.Parent = PanelMiddle
                myKanal.Location = Startyx
                myKanal.Einheit = Parameter.ThermoelementEinheiten.GradCelsius
                Startyx.X += myKanal.Width
                myKanaeleArray.Add(myKanal)
            Next

            Startyx = myLinks.Location
            Startyx.X += myLinks.Width
            For I As Integer = 8 To 15
                myKanal = New ThermoKanal(I + 1)
                myKanal.Parent = PanelMiddle
                myKanal.Location = Startyx
                myKanal.Einheit = Parameter.ThermoelementEinheiten.GradCelsius
                Startyx.X += myKanal.Width
                myKanaeleArray.Add(myKanal)
            Next
            myKanaeleArray.Capacity = myKanaeleArray.Count

            myEinheiten.Clear()
            myEinheiten.Add(New DataEinheit("°C", Parameter.ThermoelementEinheiten.GradCelsius))
            myEinheiten.Add(New DataEinheit("°F", Parameter.ThermoelementEinheiten.GradFahrenheit))
            myEinheiten.Capacity = myEinheiten.Count
            ' Binding the data source and setting SelectedIndex raise SelectedIndexChanged. The
            ' unit is written only if the connection is already OK.
            ComboBoxEinheit.DataSource = myEinheiten
            ComboBoxEinheit.DisplayMember = "Beschreibung"
            ComboBoxEinheit.ValueMember = "Wert"
            ComboBoxEinheit.SelectedIndex = 0
            myEinheit = CType(ComboBoxEinheit.SelectedItem, DataEinheit)


            ' Instructions
            With RichTextBoxInstructions
                .Clear()
                .BulletIndent = 10
                .SelectionBullet = True

                .SelectedText = "Set slot of the connected AIN." & ControlChars.Cr
                .SelectedText = "Set channel of the connected AIN." & ControlChars.Cr
                .SelectedText = "Make sure the AIN channel is set to 10V bipolar and PGA gain equals 1." & ControlChars.Cr
                .SelectedText = "Set unit."
            End With
            myBaseSize = MyBase.Size

            MyBase.OnLoad(e)
            ' SetModule needs both ThermoLinks and all sixteen channels, so it must run after they
            ' are created.
            SetModule()
            If Verbindungszustand <> Parameter.VerbindungsZustaende.Gestoert Then StatusBarVisible = False
            Timer1.Enabled = True

        Catch ex As Exception
            ShowErrorMessage("Thermo - Error", ex.Message)
            Me.Close()
        End Try

    End Sub

    Private Sub ShowErrorMessage(ByVal Headline As String, ByVal Message As String)
        MessageBox.Show("The following error occured:" & _
                         ControlChars.Cr & _
                         ControlChars.Cr & _
                         Message, _
                         Headline, _
                         MessageBoxButtons.OK, _
                         MessageBoxIcon.Error)

    End Sub

    ''' <summary>
    ''' Raised if the window is activated.
    ''' </summary>
    ''' <param name="sender">The object who raised the event.</param>
    ''' <param name="e">Provides data for the Form.Activated event.</param>
    Private Sub Thermo2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Reports the channel count each time the window is activated. Polling resumes here unless
        ' the connection is marked broken.
        RaiseEvent AinModuleUnbekannt(Me, New KanalanzahlGeaendertEventArgs(myAnzahlKanaele))
        Timer1.Enabled = Me.Verbindungszustand <> Parameter.VerbindungsZustaende.Gestoert

    End Sub

    Private Sub VerbindungGestoertHandler(ByVal sender As Object, ByVal e As EventArgs)
        Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
    End Sub

    ''' <summary>
    ''' Called if the user selects another analog input module/adwin device.
    ''' </summary>
    ''' <param name="sender">The Object who raised the event.</param>
    ''' <param name="e">A System.EventArgs that contains the event data.</param>
    ''' <remarks>
    ''' The analog input channels available are updated. If possible the currently selected one is mainted else the first one is choosen.
    ''' The Adwin System slot number is updated on the device.
    ''' </remarks>
    Private Sub ComboBoxAinModul_SelectedIndexChanged(ByVal sender As Object, _
                                                        ByVal e As System.EventArgs) _
                                                    Handles ComboBoxAinModul.SelectedIndexChanged
        Try

            Dim kanal As Object = ComboBoxAinKanal.SelectedItem
            Dim Kanalanzahl As Integer = CType(ComboBoxAinModul.SelectedItem, AinModulEintrag).Kanalanzahl

            ComboBoxAinKanal.BeginUpdate()
            ComboBoxAinKanal.Items.Clear()
            For I As Integer = 1 To Kanalanzahl
                Dim K As Integer = I
                ' A 16-channel module numbers its inputs 1 to 8 and 17 to 24. Example: I = 9 gives
                ' 17, and I = 16 gives 24.
                If Kanalanzahl = 16 And I > 8 Then
                    K += 8
                End If
                ComboBoxAinKanal.Items.Add(K)
            Next
            ComboBoxAinKanal.EndUpdate()
            ' Tries to keep the previous channel. With no previous selection, CInt(Nothing) is 0,
            ' which is never in the list, so the next line picks channel 1.
            ComboBoxAinKanal.SelectedItem = CInt(kanal)
            If IsNothing(ComboBoxAinKanal.SelectedItem) Then ComboBoxAinKanal.SelectedItem = 1

            ' Writes happen only while connected. The Verbindungszustand setter resends all three
            ' settings when the connection returns to OK.
            If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                Dim Slot() As Integer = {CType(ComboBoxAinModul.SelectedItem, AinModulEintrag).Slot}
                ' Each device number owns a block of 128 entries in Datas(5). Offset 68 holds the
                ' slot, 69 the channel and 66 the unit. Example: mySteckplatz 2 gives 2 * 128 + 68
                ' = 324.
                Dim ADdressAdwin As Integer = mySteckplatz * Parameter.DSL + Parameter.Thermokarten.AinSlot 'This is an Thermo_Init_2 adresse not an DDB_ADR
                myAdwin.Datas(Parameter.Data.ModData).SetAsInteger(ADdressAdwin, Slot.Length, Slot)
            End If
        Catch ex As ADwinSystemException
            Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("Thermo - Adwin Error", ex.Message)
        Catch ex As Exception
            ShowErrorMessage("Thermo - Error", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Called if the user selects another Thermo analog input channel.
    ''' </summary>
    ''' <param name="sender">The Object who raised the event.</param>
    ''' <param name="e">A System.EventArgs that contains the event data.</param>
    ''' <remarks>
    ''' The analog input channel is updated on the device.
    ''' </remarks>
    Private Sub ComboBoxAinKanal_SelectedIndexChanged(ByVal sender As Object, _
                                                    ByVal e As System.EventArgs) _
                                                Handles ComboBoxAinKanal.SelectedIndexChanged
        Try
            If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                Dim Kanal() As Integer = {Convert.ToInt32(ComboBoxAinKanal.SelectedItem)}
                Dim ADdressAdwin As Integer = mySteckplatz * Parameter.DSL + Parameter.Thermokarten.AinKanal 'This is an Thermo_Init_2 adresse not an DDB_ADR
                myAdwin.Datas(Parameter.Data.ModData).SetAsInteger(ADdressAdwin, Kanal.Length, Kanal)
            End If
        Catch ex As ADwinSystemException
            Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("Thermo - Adwin Error", ex.Message)
        Catch ex As Exception
            ShowErrorMessage("Thermo - Error", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Called if the user selects another unit.
    ''' </summary>
    ''' <param name="sender">The Object who raised the event.</param>
    ''' <param name="e">A System.EventArgs that contains the event data.</param>
    ''' <remarks>
    ''' The selected unit is updated on the device.
    ''' The units in the channel configurations will be updated without the need to read and write the temperature. 
    ''' </remarks>
    Private Sub ComboBoxEinheit_SelectedValueChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) _
                                            Handles ComboBoxEinheit.SelectedIndexChanged
        Try
            If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                Dim Einheit As DataEinheit = CType(ComboBoxEinheit.SelectedItem, DataEinheit)
                Dim EinheitWert() As Integer = {Einheit.Wert}
                Dim ADdressAdwin As Integer = mySteckplatz * Parameter.DSL + Parameter.Thermokarten.Einheit 'This is an Thermo_Init_2 adresse not an DDB_ADR
                myAdwin.Datas(Parameter.Data.ModData).SetAsInteger(ADdressAdwin, EinheitWert.Length, EinheitWert)

                For I As Integer = 0 To myLinksArray.Count - 1
                    ' Both header rows get the unit text, including the hidden second one, so it
                    ' is correct when a 16-channel module is selected.
                    myLinksArray(I).Einheit = Einheit.Beschreibung
                Next

                For I As Integer = 0 To myKanaeleArray.Count - 1
                    ' Wert 1 and 2 of myEinheiten are cast directly to ThermoelementEinheiten, so
                    ' they must match that enum's values. Hidden channels are updated as well.
                    myKanaeleArray(I).Einheit = CType(Einheit.Wert, Parameter.ThermoelementEinheiten)
                Next
            End If
        Catch ex As ADwinSystemException
            Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("Thermo - Adwin Error", ex.Message)
        Catch ex As Exception
            ShowErrorMessage("Thermo - Error", ex.Message)
        End Try
    End Sub

    Private Sub Thermo2_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Called on the Timer.Tick event. The values of each channel are read from the device.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer stays off while the controller is read, so a slow read cannot overlap the next
        ' tick. It is switched back on only after a successful read in the OK state. Otherwise
        ' polling waits for the Verbindungszustand setter or for Activated.
        Timer1.Enabled = False
        Try
            ' Reading Temperature
            If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                ' Datas(11) holds 16 values per device number and starts at index 1. Example:
                ' mySteckplatz 2 reads from 33 onward, myAnzahlKanaele values.
                Dim Addresse As Integer = mySteckplatz * 16 + 1
                Dim Werte() As Single
                Werte = myAdwin.Datas(Parameter.Data.ThermoWerte).GetAsSingle(Addresse, myAnzahlKanaele)
                For I As Integer = 0 To Werte.Length - 1
                    myKanaeleArray(I).Wert = Werte(I)
                Next
                Timer1.Enabled = True
            End If
        Catch ex As ADwinSystemException
            ' An ADwin failure marks the connection as broken. The setter raises
            ' VerbindungGestoert and leaves the timer off.
            Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("Thermo - Adwin Error", ex.Message)
        Catch ex As Exception
            ShowErrorMessage("Thermo - Error", ex.Message)
        End Try
    End Sub

#End Region

#Region "InterfaceMethods"

    Public Sub SetAinModules(ByVal AinModule() As Integer)
        Try

            'Getting the actually slot
            Dim ActualSlot As Integer
            If IsNothing(ComboBoxAinModul.SelectedItem) Then
                ActualSlot = -1
            Else
                ActualSlot = CType(ComboBoxAinModul.SelectedItem, AinModulEintrag).Slot
            End If

            Dim UpDateManagerAinSlot As BindingManagerBase

            ' The handler is detached while the list is rebuilt, so the half-filled list never
            ' triggers writes to the controller.
            RemoveHandler ComboBoxAinModul.SelectedIndexChanged, AddressOf ComboBoxAinModul_SelectedIndexChanged

            UpDateManagerAinSlot = _
                BindingContext(myAinSlot)

            UpDateManagerAinSlot.SuspendBinding()

            myAinSlot.Clear()
            If Not IsNothing(AinModule) Then
                For I As Integer = 0 To AinModule.Length - 1
                    ' An array position maps to slot I + 1, and its value is that module's channel
                    ' count. Zero means no module there. Example: {0, 8, 16} gives slot 2 with 8
                    ' channels and slot 3 with 16.
                    If AinModule(I) <> 0 Then myAinSlot.Add(New AinModulEintrag(I + 1, AinModule(I)))
                Next
            End If
            UpDateManagerAinSlot.ResumeBinding()

            AddHandler ComboBoxAinModul.SelectedIndexChanged, AddressOf ComboBoxAinModul_SelectedIndexChanged


            ComboBoxAinModul.DisplayMember = "Beschreibung"
            ComboBoxAinModul.ValueMember = "Kanalanzahl"
            ComboBoxAinModul.DataSource = myAinSlot

            If myAinSlot.Count = 0 Then Return

            'Is the active slot still active?
            Dim Index As Integer = 0
            If ActualSlot >= 0 Then
                ' BinarySearch needs myAinSlot sorted by slot in ascending order. The loop above
                ' keeps this because it adds slots in index order. Each element's CompareTo
                ' receives the Integer ActualSlot.
                Index = myAinSlot.BinarySearch(ActualSlot)
                ' A slot that is no longer present falls back to the first entry.
                If Index < 0 Then Index = 0
            End If
            ' Setting SelectedIndex to its current value raises no event. The handler is then
            ' called directly, so the channel list and slot are still refreshed for the new data.
            If ComboBoxAinModul.SelectedIndex = Index Then
                ComboBoxAinModul_SelectedIndexChanged(ComboBoxAinModul, New System.EventArgs)
            Else
                ComboBoxAinModul.SelectedIndex = Index
            End If
        Catch ex As Exception
            Throw New Exception("Error - SetAinModules", ex)
        End Try
    End Sub

#End Region

#Region "InternalMethods"

    Friend Sub changeModuleCode(ByVal Modulcode As Integer, ByVal Modultext As String)
        myModulcode = Modulcode
        myModultext = Modultext
        ' mySteckplatz is shown one-based. Line feeds are removed from the module text so the
        ' title stays on one line.
        Me.Text = String.Format("{0} (Slot: {1:}, Address: {2})", myModultext.Replace(ControlChars.Lf, ""), mySteckplatz + 1, myModuladresse)
        SetModule()
    End Sub

    Private Sub SetModule()

        myAnzahlKanaele = GetNumberOfChannels()
        For I As Integer = 0 To myKanaeleArray.Count - 1
            ' Channels beyond the module's count are hidden rather than removed, so switching
            ' module codes can show them again.
            myKanaeleArray(I).Visible = I < myAnzahlKanaele
        Next

        ' The second header row is used only by 16-channel modules.
        myLinksArray(1).Visible = (myAnzahlKanaele > 8)

        Size = SetFormSize()
    End Sub

    Private Function GetWidth() As Integer
        Dim Abstand As Integer = 10


        Dim myKanal As ThermoKanal
        ' The width ends at the last channel of the first row: index 3 for 4 channels, index 7
        ' otherwise, because 16 channels wrap after 8. Abstand adds a 10-pixel right margin.
        If myAnzahlKanaele = 4 Then
            myKanal = myKanaeleArray(3)
        Else
            myKanal = myKanaeleArray(7)
        End If

        Return myKanal.Location.X + myKanal.Width + Abstand

    End Function

    Private Function GetHeight() As Integer
        Dim Abstand As Integer = 55

        Dim Height As Integer
        Try

            ' One row of channels plus a fixed 55-pixel allowance. Then a second row and each
            ' visible panel and status bar are added.
            Height = Abstand + myKanaeleArray(0).Height
            If myAnzahlKanaele > 8 Then Height += myKanaeleArray(0).Height

            If MenuItemShowChannelConfiguration.Checked Then Height += PanelTop.Height
            'Since we are using Font.Dock it is very ugly so we do it the hard way
            If MenuItemShowInstructions.Checked Then Height += PanelBottom.Height - (PanelBottom.DockPadding.Bottom + 1)
            If StatusBar.Visible Then Height += StatusBar.Height

        Catch ex As Exception
            ' On any failure the form keeps its current height.
            Height = MyBase.Size.Height
        End Try
        Return Height
    End Function

    Protected Overrides Function SetFormSize() As System.Drawing.Size
        Return New Size(GetWidth(), GetHeight())
    End Function

    ''' <summary>
    ''' Returns the number of channels
    ''' </summary>
    Private Function GetNumberOfChannels() As Integer
        Dim Anzahl As Integer = 0

        ' Maps each module code to its channel count: 4, 8 or 16. Any other code throws.
        Select Case myModulcode
            Case 101, 102, 107
                Anzahl = 4
            Case 103, 104, 108
                Anzahl = 8
            Case 105, 106
                Anzahl = 16
            Case Else
                Throw New Exception("Invalid module code.")
        End Select
        Return Anzahl
    End Function

#End Region

    Private Sub Thermo2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.CenterToParent()
    End Sub
End Class
