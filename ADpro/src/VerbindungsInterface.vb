''' <summary>
''' Contract for implementers exposing a read-write Verbindungszustand and raising
''' VerbindungGestoert with sender and EventArgs.
''' </summary>
Public Interface VerbindungsInterface

    Event VerbindungGestoert(ByVal Sender As Object, ByVal e As System.EventArgs)

    Property Verbindungszustand() As Parameter.VerbindungsZustaende

End Interface
