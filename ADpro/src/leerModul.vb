''' <summary>
''' Tile of an empty slot in the rack, and the base of the module tile basisModul. It holds the
''' slot, the connection state and the selection: a click selects the tile in the main window.
''' </summary>
Public Class leerModul
    Inherits System.Windows.Forms.UserControl
    Implements IVerbindung, IModulGeaendert

    Private mySlot As Int32
    Protected myVerbindungszustand As Parameter.VerbindungsZustaende

    Public Event VerbindungGestoert(ByVal Sender As Object, ByVal e As EventArgs) Implements IVerbindung.VerbindungGestoert

    Public Sub New(ByVal Slot As Int32, ByRef Verbindungszustand As Parameter.VerbindungsZustaende)
        MyBase.New()
        mySlot = Slot
        myVerbindungszustand = Verbindungszustand
        ' One slot is 50 pixels wide; double modules widen themselves to 100 in OnLoad.
        Me.Size = New Size(50, 200)
        Me.BackColor = Color.DarkGray
    End Sub

    ''' <summary>
    ''' The 0-based physical slot; headlines show it as Slot + 1.
    ''' </summary>
    Public ReadOnly Property Slot() As Int32
        Get
            Return mySlot
        End Get
    End Property

    Public Overridable Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return myVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            myVerbindungszustand = Value
        End Set
    End Property

    ''' <summary>
    ''' An empty slot has no use for the list of AIN modules.
    ''' </summary>
    Public Overridable Sub ModulGeaendert(ByVal AinModule() As Int32) Implements IModulGeaendert.ModulGeaendert
    End Sub

    ''' <summary>
    ''' Selects this tile in the main window. Reached from clicks, from the context menu and from
    ''' the module windows, often with sender Nothing.
    ''' </summary>
    Protected Sub leerModul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        Dim Hauptfenster As Hauptform = TryCast(Me.FindForm, Hauptform)
        If Not IsNothing(Hauptfenster) Then Hauptfenster.ModulAuswaehlen(Me)
    End Sub
End Class
