''' <summary>
''' Info window of the CPU tile: the processor type the last scan reported, and the slot.
''' </summary>
Public Class Cpu
    Inherits BasisFenster1
    Implements IVerbindung

    ''' <summary>
    ''' Starts at the enum's default value. The setter acts only on a change, so assigning that
    ''' default first does nothing.
    ''' </summary>
    Private myVerbindungszustand As Parameter.VerbindungsZustaende

    Public Event VerbindungGestoert As IVerbindung.VerbindungGestoertEventHandler Implements IVerbindung.VerbindungGestoert

    Public Sub New(ByVal Moduladresse As Integer, ByVal Steckplatz As Integer, ByVal Modultext As String, ByVal Modulcode As Integer, ByVal ScanResults As IScanResults)
        MyBase.New(Moduladresse, Steckplatz, Modultext, Modulcode, Parameter.Modultypen.CPU, Nothing)
        ' Codes 4 to 7 are T9 to T12, as on the tile.
        Dim Typ As String = If(ScanResults.Prozessor >= 4 AndAlso ScanResults.Prozessor <= 7, "T" & (ScanResults.Prozessor + 5), "unknown")
        ' The code shows mapped and raw, and the slot 1-based. For example, code 4 in slot index 0
        ' gives "CPU type: T9 (code 4)" and "Slot: 1".
        Controls.Add(New Label With {.AutoSize = True, .Location = New Point(12, 12), .Text = _
            String.Format("CPU type: {0} (code {1})" & vbCrLf & vbCrLf & "Slot: {2:d}", Typ, ScanResults.Prozessor, Steckplatz + 1)})
        ClientSize = New Size(240, 60 + StatusBar.Height)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        StatusBarVisible = False
        ' This runs after the base OnLoad, so the window is centred relative to its owner.
        CenterToParent()
    End Sub

    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return myVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            ' Only a change is handled, so a repeated Gestoert report writes the status text once.
            If Value <> myVerbindungszustand Then
                myVerbindungszustand = Value
                If Value = Parameter.VerbindungsZustaende.Gestoert Then SetPanelInfo("Connection discontinued", True)
            End If
        End Set
    End Property
End Class
