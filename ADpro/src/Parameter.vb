Option Strict On
Option Explicit On 
Imports ADwin.Driver

'######################################################################################################################################################
' 
' In diesem Modul stehen alle Konstanten und Datentypen
'
'######################################################################################################################################################
Public Class Parameter

    'Konstanten
    Public Const SlotMax As Integer = 16         'Es können maximal 16 Slots verwendet werden.
    Public Const ProzessOrdner As String = "processes"  'Bezeichnung des Ordners, von dem die prozessdefinitionsdateien geladen werden könnes

    ''' <summary>
    ''' 5000 ms gives the scan five seconds.
    ''' </summary>
    Public Const ScanTimeoutInMs As Long = 5000

    Public Const DSL As Integer = 128               'Array-Size of Data Speicherbereich

    Public Const DataOutOffset As Integer = 0       'Base-Index für PCtoADWIN-Datenfeld 'MUSS mit 0 Initialisiert sein'
    ''' <summary>
    ''' With the outgoing block at 0 and the incoming one at 80, the outgoing block has 80
    ''' entries, and inside the 128-entry DSL array the incoming block can use 48.
    ''' </summary>
    Public Const DataInOffset As Integer = 80       'Base-Index für AdwinToPC-Datenfeld

    Public Const PgaGainOffset As Integer = 32 'START SelectedGainArray (A i l B) Basisadresse 
    Public Const DioConfig As Integer = 32  ' Konfigiguration der TTL Eingänge
    Public Const PotiSleep As Integer = 50  'Verzögerung der Potis in 30 µSec

    Public Const RSxxxIndexSendFifio As Integer = 13 'Base-Index für SendeFifio Maximal 4 Kanäle per VB Scan
    ''' <summary>
    ''' Send FIFO indices 13 to 16 hold the four channels, so the receive base starts right
    ''' after them: 13 + 4 = 17.
    ''' </summary>
    Public Const RSxxxIndexReceiveFifio As Integer = 17 'Base-Index für EmpfangsFifio

    ''' <summary>
    ''' The warning icon of the windows' status bars, read once from the embedded resource and
    ''' shared, so showing it again creates and leaks nothing.
    ''' </summary>
    Friend Shared ReadOnly Warnsymbol As New System.Drawing.Icon(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("ADpro.AUSRUFEZEICHEN.ICO"))
    'Enumerationen

    Public Enum ConnectionType
        ''' <summary>
        ''' USBNotReady is 11, outside the 0 to 2 range of the real connection kinds, so it
        ''' cannot be mistaken for one of them.
        ''' </summary>
        Unknown = -1
        Port = 0
        USB = 1
        TcpIp = 2
        USBNotReady = 11
    End Enum

    Public Enum PotiAufgabe
        EinPotiLesen = 1
        AllePotisLesen = 2
        EinPotiSchreiben = 3
        AllePotisSchreiben = 4
    End Enum

    ' Konstanten für übergabe an Parameterarray
    Public Enum PotiData
        Moduladresse = 1
        Modultyp = 2
        Aufgabe = 3
        Poti = 4
    End Enum

    'EnumerationListe mit den im Parameterarray übergebenen Werten
    Public Enum Data As Short
        ''' <summary>
        ''' Values are explicit, so adding a member moves no other; 6, 13 to 20 and 22 are
        ''' unassigned.
        ''' </summary>
        CpuMod = 1
        ModAdressen = 2
        ModTypen = 3
        ModCodes = 4
        ModData = 5
        ModAdressenNeu = 7
        PotiKonfig = 8
        PotiSoll = 9
        PotiIst = 10
        ThermoWerte = 11
        RsKonfig = 12
        BoxKonfig = 21
        EepromDataRead = 23
        EepromDataWrite = 24
        Serienummern = 25
        MelvaDex = 26
    End Enum

    Public Enum ModulData
        ''' <summary>
        ''' Led &amp;H41 matches DIO8D12.Led and CAN.Led, while PRO2_CNT uses &amp;H40 for its
        ''' Led.
        ''' </summary>
        Led = &H41
        DifferetiellSingleEnded = &H42
    End Enum

    Public Enum Par As Short
        Scan = 1
        RsState = 2
        IdValue1x = 3
        IdValue2x = 4
        IdResponse = 5
    End Enum

    'Unterprogramm Aktionen, die für alle Modultypen relevant sind
    Public Enum Modultypen
        ''' <summary>
        ''' DIO is 0, so an uninitialised Modultypen field reads as DIO.
        ''' </summary>
        DIO = 0
        PRO2 = &HB
        ADC = &H40
        DAC = &H80
        CPU = &HA0
        EXT = &HC0
    End Enum

    ' Enumeration benötigt für Fehlertabelle
    Public Enum ModulGeneration
        Pro1 = 1
        Pro2 = 2
    End Enum

    ' Enumerationen für Automatischer Scan
    Public Enum ScanState
        Scan = 1
        Betrieb = 2
        ModuladressenInit = 3
        Moduladressen = 4
        Potis = 5
        Beendet = 99
    End Enum

    ' Enumerationen für Automatischer Scan
    Public Enum ScanErgebnis
        ''' <summary>
        ''' Every failure result is negative, so a sign test separates failures from Success and
        ''' Null.
        ''' </summary>
        Success = 1
        Null = 0
        Failed = -1
        Timeout = -2
        AdwinError = -3
        AdwinBackplaneError = -4
    End Enum

    ' Enumerationen für Verbindungsmanager
    Public Enum VerbindungsZustaende
        ''' <summary>
        ''' With no explicit values OK is 0, so a field that was never assigned reads as OK.
        ''' </summary>
        OK
        Gestoert
        Unbekannt
    End Enum

    ' Konstanten für Thermoelementkarte AT MIO-8TC-D15
    Public Enum ThermoelementTypen
        ''' <summary>
        ''' Values follow declaration order, 0 to 7, and fit the 4 bits per channel given for
        ''' Thermoelementtypen; reordering changes the stored codes.
        ''' </summary>
        J
        K
        N
        S
        T
        R
        E
        B
    End Enum

    Public Enum ThermoelementEinheiten
        ''' <summary>
        ''' Millivolt and Ohm share 0, so the value 0 cannot tell them apart, and which name it
        ''' prints as is not fixed.
        ''' </summary>
        Millivolt = 0
        Ohm = 0
        GradCelsius = 1
        GradFahrenheit = 2
    End Enum

    Public Enum ThermofuehlerTypen
        ''' <summary>
        ''' Four members, 0 to 3, which fit the 2 bits per channel given for ThermofuehlerTypen.
        ''' </summary>
        PT100
        PT500
        PT1000
        Ni100
    End Enum

    Public Enum Messmethode
        ''' <summary>
        ''' ZweiLeiter to VierLeiter are 0 to 2 by position, so inserting a member would shift
        ''' the codes.
        ''' </summary>
        ZweiLeiter
        DreiLeiter
        VierLeiter
    End Enum

    ' Auflistung der Parameterarray offsets zu übertragenden Thermokartendaten
    Public Enum Thermokarten
        EnabledPattern = &H21            ' Thermokarten (Slot 1..4)
        Messmethode = &H22               ' 3Bit pro Kanal
        Thermoelementtypen = &H21        ' 4Bit pro Kanal
        ThermofuehlerTypen = &H23        ' 2Bit pro Kanal
        Einheit = &H42
        Abtastrate = &H43
        AinSlot = &H44                  ' Liste der Thermokarten-Slots
        AinKanal = &H45                 ' Liste der Thermokartenkanäle (Wert von 1..8)
    End Enum

    ' Konstanten für Ausgänge
    Public Enum DIO32V2
        IOLevelRead = &H3
        IOLevelWrite = &H23
    End Enum

    ' Konstanten für Ausgänge
    Public Enum DIO8D12
        Output = &H1
        IoSetUpTtl = &H21
        IoSetUpDiff = &H22
        Led = &H41
        Input = &H51
    End Enum

    ' Konstanten für DAC
    Public Enum AOUT816
        Channel1 = &H1 ' Read Only
        C2IstGain = &H42
        C2IstOffset = &H43
        C2SollGain = &H44
        C2SollOffset = &H45
        C2StartValue = &H46
        ''' <summary>
        ''' These three must stay equal to AOUTC2.Channel, SubState and State, which name the
        ''' same offsets &amp;H4E to &amp;H50.
        ''' </summary>
        ReservedForC2Channel = &H4E
        ReservedForC2SubState = &H4F
        ReservedForC2State = &H50
    End Enum

    Public Enum AOUT116
        DigOut16 = &H1
        AoutKanal1 = &H2 ' Sollvorgabe
        Zustand = &H42
        Subzustand = &H43
        IstGainPlus = &H44
        IstGainMinus = &H45
        IstOffset = &H46
        SollGainPlus = &H47
        SollGainMinus = &H48
        SollOffset = &H49
        DigIn16 = &H51
    End Enum

    ' Konstanten C2
    Public Enum AOUTC2
        Channel = &H4E
        SubState = &H4F
        State = &H50
    End Enum

    ' Konstanten für C4
    Public Enum CO4
        Counter1Konfiguration = &H21
        Counter2Konfiguration = &H22
        Counter3Konfiguration = &H23
        Counter4Konfiguration = &H24
        SsiKonfiguration = &H25
        SsiWertKanal1und2 = &H71
    End Enum

    'Konstanten PRO2-CNT
    Public Enum PRO2_CNT
        ZaehlerKonfiguration = &H21
        SsiKonfiguration = &H25
        ZaehlerClear = &H26
        Led = &H40
        ZaehlerWerte = &H51
        SsiWerte = &H71
    End Enum

    'Konstanten für CAN
    Public Enum CAN
        Kanal1Zustand = &H1
        Kanal2Zustand = &H2
        AktuellerKanal = &H3
        Initialisierung = &H4

        Kanal1MessageObjKonfig = &H16
        Kanal2MessageObjKonfig = &H17

        Transmit = &H1B

        Kanal1Receive = &H1F
        Kanal2Receive = &H42

        Led = &H41
    End Enum

    'Zustände für CAN
    Public Enum CAN_ZUSTAENDE
        InterfaceDeaktiviert = 0
        Initialisierung = 1
        Empfangen = 2
        Senden = 3
    End Enum

    'Konstanten für MelvaDex
    Public Enum MelvaDex
        Vorhanden = &H1
        StatusBeiStart = &H2
        Status = &H3
        Starten = &H4
        Stoppen = &H5
    End Enum

    'Konstanten für Potis

    Public Enum InOutputRange
        Bipolar_10V = 0
        Unipolar_10V = 1
        Bipolar_5V = 2
        Unipolar_5V = 3
        Bipolar_20mA = 4
        Bipolar_Custom = 5
    End Enum

    Public Enum RSxxxKonfig
        ''' <summary>
        ''' Implicit values 0 to 8 follow declaration order, so inserting a member renumbers
        ''' every one after it.
        ''' </summary>
        rsKonfigAufgabe
        rsKonfigModuladresse
        rsKonfigKanal
        rsKonfigUebertragungsrate
        rsKonfigParitaet
        rsKonfigDatenbits
        rsKonfigStoppbits
        rsKonfigHandshake
        rsKonfigModulgeneration
    End Enum

    Public Enum RSxxxKonfigAufgabe
        Reset = 1
        ''' <summary>
        ''' InitStart and Stopp continue from Reset, so they are 2 and 3.
        ''' </summary>
        InitStart
        Stopp
    End Enum

    Public Enum RSxxxState
        rsStateInitStartStop = 1 ' Reset-, Init- u. Stoppcommand
        rsStateSendReceive       ' 2 == Senden + Empfangen
    End Enum

    ' Enumerationen Pro2 Analogeingang Kalibrierung 
    Public Enum Pro2AinFKalibrierung
        ''' <summary>
        ''' IndexBase is the only absolute value; the rest count from Kanal = 0 to GainU1Ist =
        ''' 7, so IndexBase plus Zustand gives &amp;H43 + 4 = &amp;H47.
        ''' </summary>
        IndexBase = &H43
        Kanal = 0
        GainU1Soll
        GainU2Soll
        OneForAll
        Zustand
        SubZustand
        Schleifenzaehler
        GainU1Ist
    End Enum

End Class
