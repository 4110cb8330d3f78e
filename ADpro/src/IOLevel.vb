''' <summary>
''' A window built on BasisFenster1 that keeps a connection state and reacts only when that state
''' actually changes. Returning to OK hides the status bar. Switching to Gestoert shows "Connection
''' discontinued" in the panel and raises VerbindungGestoert for listeners.
''' </summary>
Public Class IOLevel
    Inherits BasisFenster1
    Implements IVerbindung
    Public Event StartMelvaDexEvent(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Sub New(ByVal Moduladresse As Integer, ByVal Steckplatz As Integer, ByVal Modultext As String, ByVal Modulcode As Integer, ByVal Modultyp As Parameter.Modultypen, ByRef Adwin As ADwin.Driver.ADwinSystem)
        MyBase.New(Moduladresse, Steckplatz, Modultext, Modulcode, Modultyp, Adwin)
        InitializeComponent()
    End Sub
    Private myVerbindungszustand As Parameter.VerbindungsZustaende
    Public Event VerbindungGestoert As IVerbindung.VerbindungGestoertEventHandler Implements IVerbindung.VerbindungGestoert
    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return Me.myVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            ' Assigning the current value again does nothing, so VerbindungGestoert fires once per
            ' transition into Gestoert and not on repeats. A state other than OK or Gestoert only
            ' updates the field.
            If Value <> Me.myVerbindungszustand Then
                Me.myVerbindungszustand = Value
                Select Case Me.myVerbindungszustand
                    Case Parameter.VerbindungsZustaende.OK
                        Me.StatusBarVisible = False
                    Case Parameter.VerbindungsZustaende.Gestoert
                        Me.SetPanelInfo("Connection discontinued", True)
                        RaiseEvent VerbindungGestoert(Me, Nothing)
                End Select
            End If
        End Set
    End Property
End Class
