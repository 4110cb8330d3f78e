' Holds one labelled integer setting with optional extras: PGA gain, file and process names, lower
' and upper limits with their string forms, unit, kind, slot and channel count. Each constructor
' fills one subset of these fields and sets the rest to 0 or Nothing, so the overload used decides
' which properties carry data. Wert, Og, Ug, OgString and UgString can be changed later, while the
' others are fixed once built. The ByRef parameters are only read, so the caller's variables never
' change.
Option Strict On
Option Explicit On 
Friend Class BeschreibungIntWert
    Private myBeschreibung As String          ' Klartext zum Wert
    Private myWert As Integer           ' der eigentliche Wert
    Private myPgaGain As Integer           ' PGA Gain
    Private myDateiname As String          ' Für übergabe Prozess mit Parametern
    Private myProzessname As String       'Auszuführender Prozess
    Private myOg As Double          ' Obergrenze gültiger Wert
    Private myUg As Double          ' Untergrenze gültiger Wert
    Private myOgString As String  ' Bit(s) welche innerhalb boxkonfig vergeben sind
    Private myUgString As String   ' Format xxx:yyy , xxx Bit0-4(ADWIN9,12,16 CARD_NR in PHY/UNDCONF.INC), yyy Bit5-6 N.C. , 11,12 DEBUG_MODE
    Private myEinheit As String     'Einheit Volt, Ampere, Ohm usw. 
    Private myArt As String         'merker 'Boxbezeichnung' oder 'Betriebseigenschfait' um zwischen GroupBox Bestückung und Boxkonfig unterschiedlich zu behandeln
    Private myKanalanzahl As Integer                    'Aktueller Kanal (Bei mehrkanaligen Karten z.B: CPU-IO)
    Private mySlot As Integer                    'Slotnummer für unterteilung Thermokarte in jeweils 2 Kanal (z.B: Slot Y KanalX 7..8, K1 TI;K2 CO )

    ''' <summary>
    ''' Only this overload sets slot and channel count, and Einheit, Art and PgaGain keep their
    ''' defaults of Nothing and 0.
    ''' </summary>
    Public Sub New(ByRef Slot As Integer, ByRef Kanalanzahl As Integer) 'Art71 Unterteilung in zugewiesener Slot + Kanal für AT-6TC
        mySlot = Slot
        myKanalanzahl = Kanalanzahl
        ' Beschreibung and Wert here are this object's own properties, not parameters, so the
        ' description stays Nothing and the value stays 0.
        myBeschreibung = Beschreibung
        myWert = Wert
        myOg = 0
        myUg = 0
        myOgString = Nothing
        myUgString = Nothing
        myDateiname = Nothing
        myProzessname = Nothing
    End Sub

    Public Sub New(ByRef Beschreibung As String, ByRef Wert As Integer)
        myBeschreibung = Beschreibung
        myWert = Wert
        myOg = 0
        myUg = 0
        myOgString = Nothing
        myUgString = Nothing
        myDateiname = Nothing
        myProzessname = Nothing
        mySlot = 0
        myKanalanzahl = 0
    End Sub

    ''' <summary>
    ''' This is the only overload that sets limits, their string forms, unit and kind, and PgaGain
    ''' stays 0.
    ''' </summary>
    Public Sub New(ByRef Beschreibung As String, ByRef Wert As Integer, ByVal Og As Double, _
                    ByVal Ug As Double, ByVal OgString As String, ByVal UgString As String, _
                    ByVal Einheit As String, ByVal Art As String)


        myBeschreibung = Beschreibung
        myWert = Wert
        myOg = Og
        myUg = Ug
        myOgString = OgString
        myUgString = UgString
        myEinheit = Einheit
        myArt = Art
        myDateiname = Nothing
        myProzessname = Nothing
        mySlot = 0
        myKanalanzahl = 0
    End Sub

    ''' <summary>
    ''' Three-argument overloads differ by the type of the third argument: an Integer selects this
    ''' PGA gain form, and a String selects the file name form below.
    ''' </summary>
    Public Sub New(ByRef Beschreibung As String, ByRef Wert As Integer, ByRef PgaGain As Integer)


        myBeschreibung = Beschreibung
        myWert = Wert
        myPgaGain = PgaGain
        myOg = 0
        myUg = 0
        myOgString = Nothing
        myUgString = Nothing
        myEinheit = Nothing
        myArt = Nothing
        myDateiname = Nothing
        myProzessname = Nothing
        mySlot = 0
        myKanalanzahl = 0
    End Sub

    Public Sub New(ByRef Beschreibung As String, ByRef Wert As Integer, ByRef Dateiname As String)
        myBeschreibung = Beschreibung
        myWert = Wert
        myOg = 0
        myUg = 0
        myOgString = Nothing
        myUgString = Nothing
        myEinheit = Nothing
        myArt = Nothing
        myDateiname = Dateiname
        myProzessname = Nothing
        mySlot = 0
        myKanalanzahl = 0
    End Sub

    ''' <summary>
    ''' Carries both a file name and a process name to run, while the limits stay 0 and their
    ''' strings stay Nothing.
    ''' </summary>
    Public Sub New(ByRef Beschreibung As String, ByRef Wert As Integer, ByRef Dateiname As String, ByRef Prozessname As String)
        myBeschreibung = Beschreibung
        myWert = Wert
        myOg = 0
        myUg = 0
        myOgString = Nothing
        myUgString = Nothing
        myEinheit = Nothing
        myArt = Nothing
        myDateiname = Dateiname
        myProzessname = Prozessname
        mySlot = 0
        myKanalanzahl = 0
    End Sub

    Public ReadOnly Property Beschreibung() As String
        Get
            Return myBeschreibung
        End Get
    End Property

    ''' <summary>
    ''' Every overload except the first takes the value from the caller, and it stays writable after
    ''' construction.
    ''' </summary>
    Public Property Wert() As Integer
        Get
            Return myWert
        End Get
        Set(ByVal Value As Integer)
            myWert = Value
        End Set
    End Property

    Public ReadOnly Property PgaGain() As Integer
        Get
            Return myPgaGain
        End Get
    End Property

    ''' <summary>
    ''' Og and Ug are 0 in every overload except the limits one, so reading 0 for both cannot tell
    ''' an unset range from one passed as 0 to 0.
    ''' </summary>
    Public Property Og() As Double
        Get
            Return myOg
        End Get
        Set(ByVal Value As Double)
            myOg = Value
        End Set
    End Property

    Public Property Ug() As Double
        Get
            Return myUg
        End Get
        Set(ByVal Value As Double)
            myUg = Value
        End Set
    End Property
    Public Property OgString() As String
        Get
            Return myOgString
        End Get
        Set(ByVal Value As String)
            myOgString = Value
        End Set
    End Property
    Public Property UgString() As String
        Get
            Return myUgString
        End Get
        Set(ByVal Value As String)
            myUgString = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only and filled only by the eight-argument constructor; it is Nothing otherwise.
    ''' </summary>
    Public ReadOnly Property Einheit() As String
        Get
            Return myEinheit
        End Get

    End Property

    Public ReadOnly Property Art() As String
        Get
            Return myArt
        End Get

    End Property
    Public ReadOnly Property Dateiname() As String
        Get
            Return myDateiname
        End Get
    End Property

    Public ReadOnly Property Prozessname() As String
        Get
            Return myProzessname
        End Get


    End Property

    ''' <summary>
    ''' Slot and Kanalanzahl stay 0 unless the first constructor was given other values.
    ''' </summary>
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

End Class
