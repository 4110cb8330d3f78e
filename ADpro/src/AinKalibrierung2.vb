' Guides the user through calibrating one analog-input channel (an offset step at 0 V, then two
' gain steps), and can also export the module's EEPROM contents to a file. Everything is driven by
' the integer myState, which the window shares with the ADwin-Pro controller through a block in
' ModData at slot * DSL + 67; the state sits in the block's second integer. StateMachine handles
' the current state once and moves myState on, and it is called from the buttons, the Export menu
' and Timer1_Tick. While a step waits, Timer1_Tick polls the controller's state: it adopts a
' higher value and reruns StateMachine, or writes its own state back when the controller lags. Any
' exception ends in ErrorHandler, which shows a message and closes the window.
Imports ADpro.Parameter.Modultypen
Imports ADpro.Parameter.VerbindungsZustaende


''' <summary>
'''   Kanalansteuerung
''' </summary>
Partial Public Class AinKalibrierung2
    Implements IVerbindung

#Region " Windows-Formulardesign-Code "

  ''' <summary>
  '''     Creates the calibration window for an analog input module.
  ''' </summary>
  ''' <param name="AnzahlKanaele">integer holding number of channels</param>
  ''' <param name="Moduladresse">Modul address on ADwin-Pro bus (range Low to High).</param>
  ''' <param name="Steckplatz">Slot in ADwin-Pro crate.</param>
  ''' <param name="Modultext"></param>
  ''' <param name="Modultyp"></param>
  ''' <param name="Modulcode"></param>
  ''' <param name="Adwin">reference to ADwin object variable</param>
  ''' <param name="Verbindungszustand">connection state</param>
  Public Sub New(ByVal AnzahlKanaele As Integer, ByVal Moduladresse As Integer, ByVal Steckplatz As Integer, ByVal Modultext As String, ByVal Modulcode As Integer, ByVal Modultyp As Parameter.Modultypen, ByRef Adwin As ADwin.Driver.ADwinSystem, ByRef Verbindungszustand As Parameter.VerbindungsZustaende)
    ' The base constructor receives everything except the channel count and connection state,
    ' which this class keeps in its own fields.
    MyBase.New(Moduladresse, Steckplatz, Modultext, Modulcode, Modultyp, Adwin)

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call
    Me.myVerbindungszustand = Verbindungszustand
    Me.myAnzahlKanaele = AnzahlKanaele
  End Sub

#End Region

#Region " Menü-Handler "

  ''' <summary>
  ''' Export only enters state 80 and runs one pass; the chosen file name stays in
  ''' SaveFileDialogExport until state 85 reads it, and Timer1 carries the steps in between.
  ''' </summary>
  Private Sub MenuItemExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemExport.Click
    Try
      If SaveFileDialogExport.ShowDialog() = DialogResult.OK Then

        Me.myState = 80
        Me.StateMachine(Nothing)

      End If

    Catch ex As Exception

      ' ErrorHandler also closes the window, so a failed export start ends the session.
      Me.ErrorHandler(ex)

    End Try

  End Sub

  ''' <summary>
  ''' Only shows the file dialog and an information box; myState is not touched, and an error here
  ''' shows a message box without closing the window.
  ''' </summary>
  Private Sub MenuItemImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemImport.Click

    Try
      If OpenFileDialogImport.ShowDialog() = DialogResult.OK Then

        MessageBox.Show("Noch zu implementieren.", _
                        "Info", _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)

      End If

    Catch ex As Exception

      MessageBox.Show(ex.Message, _
                      "Error", _
                      MessageBoxButtons.OK, _
                      MessageBoxIcon.Error)

    End Try

  End Sub

#End Region

#Region " Definition der Klassen "
  ''' <summary>
  ''' Public-field record passed to Serialisierung.xml_serialize in state 85; EEPROM holds the
  ''' integers read back from Data 23, as many as GetAddressArray lists.
  ''' </summary>
  Public Class ModulEEPROM

    Public Modultyp As Integer
    Public Modulcode As Integer
    Public Seriennummer As String
    Public EEPROM As Integer()

    ''' <summary>
    ''' The parameterless constructor yields a record with zero codes and no serial number or data.
    ''' </summary>
    Public Sub New()
      Modultyp = 0
      Modulcode = 0
      Seriennummer = Nothing
      EEPROM = Nothing
    End Sub

    Public Sub New(ByVal Modultyp As Integer, _
          ByVal Modulcode As Integer, _
          ByVal Seriennummer As String, _
          ByVal EEPROM As Integer())

      Me.Modultyp = Modultyp
      Me.Modulcode = Modulcode
      Me.Seriennummer = Seriennummer
      Me.EEPROM = EEPROM

    End Sub

  End Class
#End Region

#Region " Felder "
  ''' <summary>
  ''' Variable zum Speichern des Verbindungszustandes zum ADwin-Pro-System
  ''' </summary>
  ''' <remarks></remarks>
  Private myVerbindungszustand As Parameter.VerbindungsZustaende
#End Region

#Region " Eigenschaften "
  ''' <summary>
  ''' Eigenschaft zum Zugriff auf den Verbindungszustand des Projektes.
  ''' </summary>
  Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
    Get
      Return myVerbindungszustand
    End Get

    Set(ByVal Value As Parameter.VerbindungsZustaende)
      ' Repeating the current value returns early, so the Gestoert branch reports and raises
      ' VerbindungGestoert once per change rather than on every assignment.
      If Value = myVerbindungszustand Then Return
      myVerbindungszustand = Value

      Select Case myVerbindungszustand
        Case Parameter.VerbindungsZustaende.Unbekannt
          ' Don´t do anything
        Case Parameter.VerbindungsZustaende.OK
          ' OK hides the status bar; Unbekannt leaves the window unchanged.
          Me.StatusBarVisible = False
        Case Parameter.VerbindungsZustaende.Gestoert
          Me.SetPanelInfo("Connection discontinued", True)
          ' Dem Benutzer mitteilen, dass das ADwin-Pro-System nicht mehr erreichbar ist.
          RaiseEvent VerbindungGestoert(Me, Nothing)
      End Select
    End Set
  End Property

#End Region

#Region " Felder "
  ''' <summary>
  ''' Sets both the entries 1..n of ComboBoxChannel and how many channel blocks GetAddressArray
  ''' emits.
  ''' </summary>
  Private myAnzahlKanaele As Integer

  ''' <summary>
  ''' Both sides move this value: StateMachine writes it into the controller block, and Timer1_Tick
  ''' adopts any higher value the controller reports.
  ''' </summary>
  Private myState As Integer
          '   Aktueller Zustand des Zustandsautomaten
          '   0       => Initialzustand anzeigen, auf Benutzereingabe warten
          '   1 - 3   => Offsetkalibrierung (0 V)
          '   4 - 6   => Gainkalibrierung (+9.375 V)
          '   7 - 9   => Gainkalibrierung (-9.375 V)
          '   10      => Kalibrierung erfolgreich
          '   11      => Kalibrierung abgebrochen
          '   80 - 87 => EEPROM-Daten exportieren
          '   98      => Kalibrierung fehlgeschlagen
          '   99      => Letzter Zustand

#End Region


#Region " Methoden "

  ''' <summary>
  ''' Builds the address/value list sent to Data 23 for the EEPROM export. Each channel takes a
  ''' block 30 addresses wide, made of five groups of six; of each group, offsets 0, 1, 3, 4 and 5
  ''' are listed, and each is followed by a 0. That gives 50 integers per channel block, and the
  ''' list ends with two -1 markers.
  ''' </summary>
  Private Function GetAddressArray() As Integer()
    Try
      Dim _Adresse As Integer()
      Dim i As Integer
      Dim AnzahlKanaele As Integer
      Dim EepromBasisDM As Integer
      Dim K As Integer
      Dim EepromBasisFM As Integer
      Dim L As Integer
      Dim A As Integer
      Dim Aktuelle_ADrrese_Kanal As Integer
      Dim B As Integer

      ' 2000 slots hold at most 39 channel blocks of 50 plus the two markers; a 40th block runs
      ' past the array, and the resulting exception is rethrown to the caller.
      ReDim _Adresse(1999)
      A = 0

      Select Case Me.myModulcode
        Case 4099
          '   Anzahl Kanäle eines 4 MS/s Moduls
          AnzahlKanaele = System.Convert.ToInt32(myAnzahlKanaele / 2)
        Case Else
          '   Anzahl Kanäle eines 2 MS/s Moduls
          AnzahlKanaele = myAnzahlKanaele
      End Select


      For i = 0 To AnzahlKanaele - 1

        For K = 0 To 4
          ' Example: i = 1 and K = 2 give 4096 + 30 + 12 = 4138, so this group lists 4138, 4139,
          ' 4141, 4142 and 4143.
          EepromBasisDM = 4096 + i * 30 + K * 6

          For L = 0 To 1
            Aktuelle_ADrrese_Kanal = EepromBasisDM + L
            _Adresse(A) = Aktuelle_ADrrese_Kanal
            A = A + 1
            _Adresse(A) = 0
            A = A + 1
          Next L

          ' L starts at 3, so offset 2 of each six-address group is left out of the list.
          For L = 3 To 5
            Aktuelle_ADrrese_Kanal = EepromBasisDM + L
            _Adresse(A) = Aktuelle_ADrrese_Kanal
            A = A + 1
            _Adresse(A) = 0
            A = A + 1
          Next L
        Next K

      Next i

      ' Code 4099 appends a second run over all myAnzahlKanaele channels from base 11776, with the
      ' same layout; 4 channels then give 2 + 4 = 6 blocks, or 300 integers before the markers.
      Select Case Me.myModulcode
        Case 4099
          '   Anzahl Kanäle eines 4 MS/s Moduls
          For B = 0 To (Me.myAnzahlKanaele - 1)

            For K = 0 To 4
              EepromBasisFM = 11776 + B * 30 + K * 6

              For L = 0 To 1
                Aktuelle_ADrrese_Kanal = EepromBasisFM + L
                _Adresse(A) = Aktuelle_ADrrese_Kanal
                A = A + 1
                _Adresse(A) = 0
                A = A + 1
              Next L

              For L = 3 To 5
                Aktuelle_ADrrese_Kanal = EepromBasisFM + L
                _Adresse(A) = Aktuelle_ADrrese_Kanal
                A = A + 1
                _Adresse(A) = 0
                A = A + 1
              Next L
            Next K

          Next B

      End Select

      ' After the first marker A is advanced onto the second, so ReDim Preserve (A) trims to
      ' exactly A + 1 entries; one channel of another code gives 50 + 2 = 52.
      _Adresse(A) = -1
      A = A + 1
      _Adresse(A) = -1

      ReDim Preserve _Adresse(A)

      Return _Adresse

    Catch ex As Exception

      Throw ex

    End Try

  End Function

#End Region

#Region " Event-Handler "

  ''' <summary>
  ''' Going through the property runs the setter, so the Gestoert branch only acts if the state was
  ''' not already Gestoert.
  ''' </summary>
  Private Sub VerbindungGestoertHandler(ByVal sender As Object, ByVal e As EventArgs)

    ' Dem Benutzer mitteilen, dass das ADwin-Pro-System nicht mehr erreichbar ist.
    Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert

  End Sub

#End Region

#Region " Überschriebene Methoden "

  ''' <summary>Kanalauswahl füllen und Kalibrierung zurücksetzen.</summary>
  ''' <param name="e"></param>
  Protected Overrides Sub OnLoad(ByVal e As EventArgs)
    MyBase.OnLoad(e)

      Dim i As Integer

    ' The list must be filled and an item selected before SetStateMachineOnAdwin, which reads
    ' SelectedItem as the channel number; with zero channels, SelectedIndex = 0 throws.
    ComboBoxChannel.Items.Clear()

    For i = 1 To Me.myAnzahlKanaele
      ComboBoxChannel.Items.Add(i)
    Next i

    Me.ComboBoxChannel.SelectedIndex = 0

    ' State 0 is written before the block is sent, so the controller starts from 0; the following
    ' StateMachine pass then shows the start screen and moves to 1 without starting Timer1.
    Me.myState = 0

      '   StateMachine initialisieren
    Me.SetStateMachineOnAdwin()
    Me.StateMachine(Nothing)

  End Sub

  ''' <summary>
  ''' Does nothing unless connected. The block holds the 1-based channel number, the current
  ''' myState, six zeros, and the high and low calibration levels; for code 4100 the two levels are
  ''' 63488 and 2048.
  ''' </summary>
  Private Sub SetStateMachineOnAdwin()
    Try
      If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
        Dim StartIndex As Integer
        Dim Zustandsblock(9) As Integer

        Zustandsblock(0) = Convert.ToInt32(Me.ComboBoxChannel.SelectedItem)
        Zustandsblock(1) = myState
        Zustandsblock(2) = 0
        Zustandsblock(3) = 0
        Zustandsblock(4) = 0
        Zustandsblock(5) = 0
        Zustandsblock(6) = 0
        Zustandsblock(7) = 0
        Zustandsblock(8) = GetHighCalibrationOutputInDigits()
        Zustandsblock(9) = GetLowCalibrationOutputInDigits()

        ' Timer1_Tick reads back from the same index, so the two formulas must stay equal; the
        ' state is at StartIndex + 1.
        StartIndex = mySteckplatz * Parameter.DSL + 67
        myAdwin.Datas(Parameter.Data.ModData).SetAsInteger(StartIndex, Zustandsblock.Length, Zustandsblock)

      End If

    Catch ex As Exception

      ErrorHandler(ex)

    End Try

  End Sub

  ''' <summary>
  ''' Codes 4096, 4097 and 4099 (18 bit) give 62 * 4096 = 253952, and codes 4100 and 4101 give
  ''' 15.5 * 4096 = 63488. Any other code throws; SetStateMachineOnAdwin passes that to
  ''' ErrorHandler, which closes the window.
  ''' </summary>
  Private Function GetHighCalibrationOutputInDigits() As Integer
    Select Case Me.myModulcode
      Case 4096, 4097, 4099
        ' 2 ^ 12 is a Double in VB, so the product is converted to Integer on return; every value
        ' here is a whole number.
        Return 62 * 2 ^ 12
      Case 4100, 4101
        Return 15.5 * 2 ^ 12

      Case Else
        Throw New Exception("Invalid module code.")
    End Select
  End Function

  ''' <summary>
  ''' Codes 4096, 4097 and 4099 give 2 * 4096 = 8192, and codes 4100 and 4101 give 0.5 * 4096 = 2048.
  ''' Other codes throw as in GetHighCalibrationOutputInDigits.
  ''' </summary>
  Private Function GetLowCalibrationOutputInDigits() As Integer
    Select Case Me.myModulcode
      Case 4096, 4097, 4099
        Return 2 * 2 ^ 12
      Case 4100, 4101
        Return 0.5 * 2 ^ 12

      Case Else
        Throw New Exception("Invalid module code.")
    End Select
  End Function

  ''' <summary>
  ''' The message is shown modally, then the window is closed, so callers that set myState
  ''' afterwards, as states 83 and 85 do, act on a window that is closing.
  ''' </summary>
  Private Sub ErrorHandler(ByVal ex As Exception)

    Dim Fehlermeldung As String

    Fehlermeldung = "The following error occured:" & Chr(13) & Chr(13)

    ' An ADwinSystemException marks the failure as an ADwin error and switches the window to
    ' Gestoert.
    If TypeOf ex Is ADwin.Driver.ADwinSystemException Then
      '   ADwin-Systemfehler aufgetreten

      Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert

      Fehlermeldung = Fehlermeldung & ex.Message & Chr(13) & Chr(13)

      Fehlermeldung = Fehlermeldung & " - Check whether ADwin-Pro system power is on." & Chr(13)
      Fehlermeldung = Fehlermeldung & " - Check the connection to the ADwin-Pro system." & Chr(13)
      Fehlermeldung = Fehlermeldung & " - Scan ADwin-Pro system again."

    Else
      '  Sonstiger Fehler
      Fehlermeldung = Fehlermeldung & ex.Message
    End If

    '   Meldung an den Benutzer senden
    Fehlermeldung = Fehlermeldung & Chr(13) & Chr(13) & "You have to calibrate the module again!"
    MessageBox.Show(Fehlermeldung, _
                    "AIN Calibration - Error", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error)

    ' Closing runs OnClosing below, which stops Timer1 so no further tick polls the controller.
    Me.Close()

  End Sub

  Private Sub EnableEepromMenu(ByVal Enable As Boolean)
    Me.MenuItemExport.Enabled = Enable
    Me.MenuItemImport.Enabled = Enable

  End Sub

  ''' <summary>
  ''' Handles the current state once: it sets the screen, moves myState to the state that waits for
  ''' the next trigger, and returns whether polling should continue. The empty cases (3, 6, 9, 81,
  ''' 84, 86) leave myState unchanged, so only a higher value adopted by Timer1_Tick moves past
  ''' them.
  ''' </summary>
  Private Function StateMachine(ByRef Sender As Object) As Boolean
    Dim AktiviereTimer As Boolean = True

    ' The EEPROM menu is disabled on every pass and enabled again only in state 0, so export
    ' cannot start in the middle of a calibration.
    Me.EnableEepromMenu(False)

    Select Case Me.myState

      Case 0
        '   Initialzustand anzeigen, auf Benutzereingabe warten

        Me.EnableEepromMenu(True)

        Me.PanelCurrentValue.Visible = False
        Me.SetButtons(True)

        Me.ButtonOK.Text = "&Start"
        Me.ButtonAbbrechen.Text = "&Cancel"
        Me.ButtonAbbrechen.Size = New Size(75, 23)
        Me.ButtonAbbrechen.Location = New Point(119, Me.ButtonAbbrechen.Location.Y)

        Me.LabelChannel.Visible = True
        Me.ComboBoxChannel.Visible = True

        Me.LabelAnweisung.Text = "Select channel to configure."
        Me.LabelStatus.Text = "Waiting for user input."
        Me.LabelSchritt.Text = "Step 1:"

        ' The start screen waits for the user; pressing Start runs state 1 through ButtonOK_Click.
        AktiviereTimer = False

        Me.myState = 1

      Case 1
        '   Vorbereitung für Offsetkalibirierung
        Me.SetStateMachineOnAdwin()

        Me.PanelCurrentValue.Visible = True
        Me.SetButtons(True)

        Me.ButtonOK.Text = "&OK"

        Me.LabelChannel.Visible = False
        Me.ComboBoxChannel.Visible = False

        Me.LabelAnweisung.Text = "Calibrating Offset" & Chr(13) & Chr(10) & _
                                 Chr(13) & Chr(10) & _
                                 "Apply 0V to channel #" & _
                                 Convert.ToString( _
                                         Me.ComboBoxChannel.SelectedItem) & "."

        Me.LabelSchritt.Text = "Step 2:"


        Me.myState = 2

      Case 2
        '    Warten auf Offsetkalibrierung auf dem Controller
        Me.SetButtons(False)

        Me.LabelStatus.Text = "Determining Offset"

        Me.myState = 3

      ' Waits for the controller to report 4 or higher; a reported 98 is adopted the same way and
      ' shows the failure screen.
      Case 3

      Case 4
        '   Vorbereitung für Gain-Kalibrierung (+9.375 V)
        Me.SetButtons(True)

        Me.LabelAnweisung.Text = "Calibrating Gain" & Chr(13) & Chr(10) & _
                                 Chr(13) & Chr(10) & _
                                 "Apply 9.375 V to channel #" & _
                                 Convert.ToString( _
                                         Me.ComboBoxChannel.SelectedItem) & "."

        Me.LabelSchritt.Text = "Step 3:"
        Me.LabelStatus.Text = "Waiting for user input."

        Me.myState = 5

      Case 5
        '   Warten auf Gain-Kalibrierung (+9.375 V)
        Me.SetButtons(False)

        Me.LabelStatus.Text = "Determining Gain"

        Me.myState = 6

      Case 6

      Case 7
        '   Vorbereitung für Gain-Kalibrierung (-9.375 V)
        Me.SetButtons(True)

        Me.LabelAnweisung.Text = "Calibrating Gain" & Chr(13) & Chr(10) & _
                                                      Chr(13) & Chr(10) & _
                                                      "Apply -9.375 V to channel #" & _
                                                      Convert.ToString( _
                                                              Me.ComboBoxChannel.SelectedItem) & "."

        Me.LabelSchritt.Text = "Step 4:"
        Me.LabelStatus.Text = "Waiting for user input."

        Me.myState = 8

      Case 8
        '   Warten auf Gain-Kalibrierung (-9.375 V)
        Me.SetButtons(False)

        Me.LabelStatus.Text = "Determining Gain"

        Me.myState = 9

      Case 9

      Case 10
        '   Kalibrierung erfolgreich
        Me.PanelCurrentValue.Visible = False
        Me.SetButtons(True)

        Me.LabelStatus.Text = "Calibration successful"
        Me.LabelAnweisung.Text = "If you want to calibrate another channel, " & _
                                 "close window and select ""Calibration..."" " & _
                                 "from modules context menu again."
        Me.LabelSchritt.Text = "Info:"

        Me.ButtonOK.Text = "&Close"
        Me.ButtonAbbrechen.Text = "&Calibrate another channel"
        Me.ButtonAbbrechen.Size = New Size(148, 23)
        Me.ButtonAbbrechen.Location = New Point(40, Me.ButtonAbbrechen.Location.Y)

        AktiviereTimer = False

        ' In 99, OK closes the window and the second button restarts at state 0 for another
        ' channel.
        Me.myState = 99

      Case 11
        '   Kalibrierung abgebrochen: dem Controller melden, zurück zum Startbildschirm

        AktiviereTimer = False
        Me.SetStateMachineOnAdwin()
        Me.myState = 0
        Me.StateMachine(Sender)

      ' Reached from the Export menu; nothing is written here, so the next tick finds the
      ' controller below 81 and writes 81 into its state slot.
      Case 80
        '   Exportiere EEPROM Daten
        Me.PanelCurrentValue.Visible = False
        Me.SetButtons(False)

        Me.LabelStatus.Text = "Preparing reading EEPROM data ..."
        Me.LabelAnweisung.Text = ""
        Me.LabelSchritt.Text = ""

        Me.ButtonOK.Text = "&Close"
        Me.ButtonAbbrechen.Text = "&Calibrate another channel"
        Me.ButtonAbbrechen.Size = New Size(148, 23)
        Me.ButtonAbbrechen.Location = New Point(40, Me.ButtonAbbrechen.Location.Y)

        Me.myState = 81

      Case 81
      Case 82
        '   Couldn´t read EEPROM
        Me.PanelCurrentValue.Visible = False
        Me.SetButtons(True)

        Me.LabelStatus.Text = "Couldn´t read EEPROM data."
        Me.LabelAnweisung.Text = ""
        Me.LabelSchritt.Text = ""

        Me.ButtonOK.Text = "&Close"
        Me.ButtonAbbrechen.Text = "&Calibrate another channel"
        Me.ButtonAbbrechen.Size = New Size(148, 23)
        Me.ButtonAbbrechen.Location = New Point(40, Me.ButtonAbbrechen.Location.Y)

        Me.myState = 99
      Case 83
        Try
          If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then

            Dim I_Arraytemp_long2 As Integer()
            I_Arraytemp_long2 = Me.GetAddressArray()

            ' The whole list, including both -1 markers, goes to Data 23 from index 1; state 85
            ' reads back the same count from the same place.
            myAdwin.Datas(23).SetAsInteger(1, I_Arraytemp_long2.Length, I_Arraytemp_long2)

            Me.myState = 84


          Else
            Me.myState = 82
          End If

        Catch ex As Exception

          Me.ErrorHandler(ex)
          Me.myState = 82

        End Try

      Case 84

      Case 85
        '   Speichere EEPROM Daten auf Disk
        Try
          If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then

            Dim I_Arraytemp_long2 As Integer()
            I_Arraytemp_long2 = Me.GetAddressArray()

            ' The list is rebuilt only for its length; the array is then replaced by the values
            ' read back from Data 23.
            I_Arraytemp_long2 = myAdwin.Datas(23).GetAsInteger(1, I_Arraytemp_long2.Length)

            ' The serial number is stored as "-".
            Dim EEPROM As New ModulEEPROM(Me.myModultyp, Me.myModulcode, "-", I_Arraytemp_long2)

            ' A False return becomes an exception, so a failed save takes the same ErrorHandler
            ' path and state 82 as a driver error.
            If Serialisierung.xml_serialize(EEPROM, Me.SaveFileDialogExport.FileName) = False Then
              Throw New Exception("Couldn´t save EEPROM data.")
            End If

            Me.myState = 86

          Else
            Me.myState = 82
          End If

        Catch ex As Exception

          Me.ErrorHandler(ex)
          Me.myState = 82

        End Try

      Case 86
      Case 87
        '   Die EEPROM Daten wurden auf Disk gespeichert
        Me.PanelCurrentValue.Visible = False
        Me.SetButtons(True)

        Me.LabelStatus.Text = "-"
        Me.LabelStatus.ForeColor = Color.Black

        Me.LabelAnweisung.Text = "EEPROM successfully saved to file."
        Me.LabelSchritt.Text = "Info:"

        Me.ButtonOK.Text = "&Close"
        Me.ButtonAbbrechen.Text = "&Calibrate another channel"
        Me.ButtonAbbrechen.Size = New Size(148, 23)
        Me.ButtonAbbrechen.Location = New Point(40, Me.ButtonAbbrechen.Location.Y)

        AktiviereTimer = False
        Me.myState = 99

      ' myState is never set to 98 here; the state is reached only when Timer1_Tick adopts 98 from
      ' the controller.
      Case 98
        '   Kalibrierung fehlgeschlagen
        Me.PanelCurrentValue.Visible = False
        Me.SetButtons(True)

        Me.LabelStatus.Text = "Calibration failed!"
        Me.LabelStatus.ForeColor = Color.Red

        Me.LabelAnweisung.Text = "You have to calibrate channel #" & _
                                 Convert.ToString(Me.ComboBoxChannel.SelectedItem) & "."
        Me.LabelSchritt.Text = "Info:"
        Me.ButtonOK.Text = "&Close"
        Me.ButtonAbbrechen.Text = "&Calibrate channel again"
        Me.ButtonAbbrechen.Size = New Size(148, 23)
        Me.ButtonAbbrechen.Location = New Point(40, Me.ButtonAbbrechen.Location.Y)

        AktiviereTimer = False

        Me.myState = 99

      ' 99 waits for a button: OK closes the window, and the second button goes back to 0.
      Case 99
        '   Lezter Zustand; Fenster schliessen

        AktiviereTimer = False

    End Select

    '   Timer nur setzen, falls StateMachine nicht durch den Timer aufgerufen wurde
    If Sender IsNot Me.Timer1 Then _
      Me.Timer1.Enabled = AktiviereTimer


    ' Timer1_Tick uses this value to re-enable itself, since it does not set Timer1 itself when it
    ' is the caller.
    Return AktiviereTimer

  End Function

  Private Sub SetButtons(ByVal Enabled As Boolean)
    Me.ButtonOK.Enabled = Enabled
    Me.ButtonAbbrechen.Enabled = Enabled

  End Sub

  Private Sub ButtonOK_Click(ByVal sender As Object, _
                 ByVal e As System.EventArgs) _
                 Handles ButtonOK.Click

    ' Every state except 99 takes one StateMachine step with the button as sender, so that pass
    ' also sets Timer1.Enabled.
    Select Case Me.myState
      Case 99
        Me.Close()

      Case Else
        Me.StateMachine(sender)

    End Select

  End Sub

  Private Sub ButtonAbbrechen_Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
                    Handles ButtonAbbrechen.Click

    ' From 99 (the success, failure, export and error screens) the button starts over at 0; from
    ' any other state it goes through 11, so the controller is told of the cancel.
    Select Case Me.myState
      Case 99
        myState = 0

      Case Else
        myState = 11

    End Select
    Me.StateMachine(sender)

  End Sub

  Private Sub Timer1_Tick(ByVal sender As Object, _
                          ByVal e As System.EventArgs) _
                          Handles Timer1.Tick

    ' The timer is stopped first so no tick re-enters while a message box or StateMachine runs;
    ' each branch below decides whether it restarts, and it stays off when the connection is not
    ' OK.
    Me.Timer1.Enabled = False

    Try
      If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then

        Dim StartIndex As Integer
        Dim Zustandsblock(3) As Integer

        StartIndex = mySteckplatz * Parameter.DSL + 67
        ' GetAsInteger returns a new array of four integers (channel, state and two more); only
        ' index 1 is used.
        Zustandsblock = myAdwin.Datas(Parameter.Data.ModData).GetAsInteger(StartIndex, Zustandsblock.Length)

        ' The channel's present input in volts, read and converted as Ain and AinKanal do: Data_5
        ' at slot * 128 + DataInOffset + channel, ±10 V over the ADC's bits (12 and 14 count as 16).
        If Me.PanelCurrentValue.Visible Then
          Dim Digits As Integer = myAdwin.Datas(Parameter.Data.ModData).GetAsInteger(mySteckplatz * Parameter.DSL + Parameter.DataInOffset + Convert.ToInt32(Me.ComboBoxChannel.SelectedItem), 1)(0)
          ' With 16 bits, 32768 digits show 0.0000 and 0 digits show -10.0000.
          Me.LabelMesswert.Text = String.Format("{0:0.0000}", 20 * Digits / 2 ^ Math.Max(Ain.AnzahlBits(Me.myModulcode), 16) - 10)
        End If

        Select Case Zustandsblock(1)
          ' Example: the window waits in 3 and the controller reports 4, so myState becomes 4 and
          ' the gain prompt is shown with myState set to 5.
          Case Is > Me.myState  '   ADwin-Pro-Zustand = Zielzustand
            Me.myState = Zustandsblock(1)
            ' States 83 and 85 can reach ErrorHandler, which closes the window; the IsDisposed
            ' check keeps the timer off once the window has been disposed.
            Me.Timer1.Enabled = Me.StateMachine(sender) AndAlso Not Me.IsDisposed
                '   Wechsel in den Zielzustand erfolgreich

          Case Is < Me.myState  '   ADwin-Pro-Zustand neuer als Zielzustand
            ' The controller lags, for example at 1 while the window is at 2, so only the state
            ' integer at StartIndex + 1 is overwritten; the rest of the block is left as it is.
            Dim I_Arraytemp_long2() As Integer
            ReDim I_Arraytemp_long2(0)
            I_Arraytemp_long2(0) = Me.myState
            myAdwin.Datas(Parameter.Data.ModData).SetAsInteger(StartIndex + 1, I_Arraytemp_long2.Length, I_Arraytemp_long2)
            Me.Timer1.Enabled = True

          Case Else
            Me.Timer1.Enabled = True

        End Select

      End If

    Catch ex As Exception

      Me.ErrorHandler(ex)

    End Try

  End Sub

  Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
    ' Stopped so no tick runs while the window closes. BasisFenster1's Closing handler is not
    ' called: it would only hide the window, and Closed (EnableAllMenueItmes) would never come.
    Me.Timer1.Enabled = False

  End Sub

#End Region

  ''' <summary>
  ''' Raised by the Verbindungszustand setter when the state changes to Gestoert.
  ''' </summary>
  Public Event VerbindungGestoert(ByVal sender As Object, ByVal e As EventArgs) Implements IVerbindung.VerbindungGestoert
End Class
