''' <summary>
''' Connection contract: a readable, settable Verbindungszustand plus a VerbindungGestoert event.
''' </summary>
Public Interface IVerbindung
    ' Definition von Events
    Event VerbindungGestoert(Sender As Object, e As EventArgs)
    Property Verbindungszustand() As Parameter.VerbindungsZustaende
End Interface
