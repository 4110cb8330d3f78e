''' <summary>
''' SKELETON - to be written.
''' </summary>
Public Class AinKali
    Inherits System.Windows.Forms.Form
    Implements IVerbindung

    Public Event ModulAusgewaehlt(ByVal Sender As Object, ByVal e As EventArgs)
    Public Event VerbindungGestoert(ByVal Sender As Object, ByVal e As EventArgs) Implements IVerbindung.VerbindungGestoert

    Public Sub New(ByVal AnzahlKanaele As Integer, ByVal Moduladresse As Integer, ByVal Steckplatz As Integer, ByVal Modultext As String, ByVal Modulcode As Integer, ByRef Adwin As ADwin.Driver.ADwinSystem)
    End Sub

    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
End Class
