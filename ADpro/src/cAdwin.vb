Imports System.Runtime.InteropServices
Imports System.Windows.Forms

''' <summary>
''' Adds a connection state to ADwinClass; instances can stand in for it.
''' </summary>
Public Class cAdwin
    Inherits ADWINCONTROLLib.ADwinClass
   ' Die Clientklasse wird hinzugefügt, um komforterer Schnittstellen
   ' nachverfolgen zu können, ohne DCM-Datei auswerten zu müssen.
    ' Hier werden Schnittstellen ( Namen erweitert)
    ' Die Clientklasse wird hinzugefügt, um nicht darin enthaltene Schnittstellen
    ' ergänzen zu können.
    ' ( es wird immer erst in der clientklasse Sucht und dann in der Interfaceklasse ADwin nach der Funktion gesucht


    '#### 1 Enumeration der Verbindungszustände
    Public Enum Verbindungszustaende
        OK
        Gestoert
        Unbekannt
    End Enum

    '#### 2 Member bereitstellen
    Private myVerbindungszustand As cAdwin.Verbindungszustaende

    '#### 3 Konstrukor bereitstellen
    Public Sub New()
        ' New instances start as Unbekannt until a caller assigns a state.
        myVerbindungszustand = cAdwin.Verbindungszustaende.Unbekannt
    End Sub

    '#### 4 Eigenschaft bereitstellen
    Public Property Verbindungszustand() As cAdwin.Verbindungszustaende
        Get
            Verbindungszustand = myVerbindungszustand
        End Get
        Set(ByVal Value As Verbindungszustaende)
            ' Stored unchecked; nothing here probes the hardware, so the state is only what
            ' callers last set.
            myVerbindungszustand = Value
        End Set
    End Property

End Class
