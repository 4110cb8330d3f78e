' Scans the ADwin system through one Scan object and builds the rack as controls: a side panel,
' one tile per slot from the scan's type, code and address arrays, and another side panel. Tiles
' raise events for a changed code, a lost connection, a changed channel count, an address request
' and MelvaDex start or stop. The form answers by rebuilding one tile or the whole rack, and it
' passes the AIN layout of every slot to all tiles again through ModulGeaendertAlle. A 2-second
' timer polls CheckProcess. A failed check or an ADwinSystemException marks every tile Gestoert
' and stops polling until RackAufbauen, the only place that sets OK again.
Imports ADwin.Driver

''' <summary>
''' Main window of ADpro: scans the ADwin system and shows its rack, one tile per slot between the
''' two side panels. The tiles open the module windows; this form carries their events to the
''' rest of the rack and hands out the one RS token.
''' </summary>
Public Class Hauptform
    Inherits System.Windows.Forms.Form
    Implements IRsToken

    ''' <summary>
    ''' Left and top margin of the rack. The right edge adds RackX again, so the width is RackX + 21
    ''' + all tile widths + 21 + RackX.
    ''' </summary>
    Private Const RackX As Int32 = 10
    Private Const RackY As Int32 = 10
    ''' <summary>
    ''' Holds the scan results as arrays indexed by 0-based slot. The same object is handed to every
    ''' tile, and Rescan refreshes it in place.
    ''' </summary>
    Private myScan As New Scan
    ''' <summary>
    ''' New tiles take the current value. It stays Unbekannt until the first rack is built.
    ''' </summary>
    Private myVerbindungszustand As Parameter.VerbindungsZustaende = Parameter.VerbindungsZustaende.Unbekannt
    ''' <summary>
    ''' The index equals the slot, because RackAufbauen adds tiles in slot order and
    ''' ModulcodeGeaendertHandler replaces them in place; myModule(e.Slot) depends on this.
    ''' </summary>
    Private myModule As New List(Of leerModul)
    Private mySeitenteile As New List(Of Seitenteil)
    Private myAusgewaehlt As leerModul
    ''' <summary>
    ''' The tile's colour before it was highlighted, so ModulAuswaehlen can restore it when another
    ''' tile is chosen.
    ''' </summary>
    Private myAusgewaehltFarbe As Color
    Private myRsTokenVergeben As Boolean
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents UeberwachungsTimer As System.Windows.Forms.Timer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Dim Datei As New MenuItem("&File")
        Datei.MenuItems.Add("&Scan...", AddressOf ScanMenue_Click)
        Datei.MenuItems.Add("-")
        Datei.MenuItems.Add("E&xit", AddressOf BeendenMenue_Click)
        Dim Hilfe As New MenuItem("&?")
        Hilfe.MenuItems.Add("&About...", AddressOf AboutMenue_Click)
        Me.Menu = New MainMenu(New MenuItem() {Datei, Hilfe})
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.UeberwachungsTimer = New System.Windows.Forms.Timer
        Me.UeberwachungsTimer.Interval = 2000
        Me.Controls.Add(Me.StatusBar1)
        Me.Text = "ADpro"
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(2 * RackX + 2 * 21 + Parameter.SlotMax * 50, 2 * RackY + 200 + 22)
    End Sub

    Friend ReadOnly Property Scanner() As Scan
        Get
            Return myScan
        End Get
    End Property

    ''' <summary>
    ''' The tiles of the rack, in slot order.
    ''' </summary>
    Friend ReadOnly Property Modulliste() As List(Of leerModul)
        Get
            Return myModule
        End Get
    End Property

    ''' <summary>
    ''' The scan dialog opens once the main window is visible, so it has an owner on screen.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        ScanZeigen()
    End Sub

#Region "Scan und Rack"
    Private Sub ScanMenue_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ScanZeigen()
    End Sub

    Private Sub ScanZeigen()
        Using Dialog As New ScanForm(myScan)
            AddHandler Dialog.CloseAllFormsEvent, AddressOf CloseAllForms
            ' Any result other than OK or Abort leaves the current rack and status text unchanged.
            Select Case Dialog.ShowDialog(Me, False)
                Case DialogResult.OK
                    RackAufbauen()
                Case DialogResult.Abort
                    StatusBar1.Text = "Scan failed."
            End Select
        End Using
    End Sub

    Private Sub CloseAllForms(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only real modules have windows to close; empty slots are skipped.
        For Each Modul As leerModul In myModule
            If TypeOf Modul Is basisModul Then CType(Modul, basisModul).CloseAllForms()
        Next
    End Sub

    ''' <summary>
    ''' Builds the rack from the last scan: a left side panel, one tile per slot (a module or an
    ''' empty slot; double modules take twice the width) and a right side panel.
    ''' </summary>
    Friend Sub RackAufbauen()
        ' Old tiles and side panels are removed from the form and disposed before the lists are
        ' cleared, so no control from the previous scan stays on screen.
        For Each Teil As Control In myModule.Cast(Of Control).Concat(mySeitenteile.Cast(Of Control)).ToArray
            Controls.Remove(Teil)
            Teil.Dispose()
        Next
        myModule.Clear()
        mySeitenteile.Clear()
        ' The previous selection has just been disposed, so it is forgotten rather than having its
        ' colour restored.
        myAusgewaehlt = Nothing
        ' This is set before ModulErzeugen runs, so every new tile starts in the connected state.
        myVerbindungszustand = Parameter.VerbindungsZustaende.OK

        Dim X As Int32 = RackX
        mySeitenteile.Add(New Seitenteil(Seitenteil.Seiten.Links, New Point(X, RackY)))
        ' 21 is the width given to a side panel, as in the 2 * 21 of the first client size.
        X += 21
        For Slot As Int32 = 0 To Parameter.SlotMax - 1
            Dim Modul As leerModul = ModulErzeugen(Slot, X)
            myModule.Add(Modul)
            ' X moves on by the tile's width as it is now, which ModulErzeugen set to 100 for a
            ' double module.
            X += Modul.Width
        Next
        mySeitenteile.Add(New Seitenteil(Seitenteil.Seiten.Rechts, New Point(X, RackY)))
        X += 21
        Controls.AddRange(mySeitenteile.ToArray)
        Controls.AddRange(myModule.ToArray)
        ' The width follows the real tile widths; the height is kept.
        Me.ClientSize = New Size(X + RackX, Me.ClientSize.Height)
        ModulGeaendertAlle()
        MelvaDexFlagsSetzen()
        ' Counts modules only; empty slots are left out.
        StatusBar1.Text = String.Format("{0} modules found.", myModule.FindAll(Function(m) TypeOf m Is basisModul).Count)
        UeberwachungsTimer.Enabled = True
    End Sub

    Private Function ModulErzeugen(ByVal Slot As Int32, ByVal X As Int32) As leerModul
        ' -1 in the type array marks an empty slot, which gets a plain leerModul without any event
        ' handlers.
        Dim Typ As Int32 = myScan.Modultypen(Slot)
        If Typ = -1 Then
            Dim Leer As New leerModul(Slot, myVerbindungszustand)
            Leer.Location = New Point(X, RackY)
            Return Leer
        End If
        Dim Modul As New basisModul(Slot, CType(Typ, Parameter.Modultypen), myScan.Modulcodes(Slot), myScan.Moduladressen(Slot), _
            myScan.Seriennummern(Slot).ToString, Slot, X, RackY, myScan.Adwin, myScan, myScan, Me, myVerbindungszustand)
        ' The tile sets its own location and width in OnLoad; the width is needed now for the next slot.
        If basisModul.IsDoubleModule(CType(Typ, Parameter.Modultypen), myScan.Modulcodes(Slot)) Then Modul.Width = 100
        AddHandler Modul.ModulcodeGeandert, AddressOf ModulcodeGeaendertHandler
        AddHandler Modul.VerbindungGestoert, AddressOf VerbindungGestoertHandler
        AddHandler Modul.KanalanzahlGeaendert, AddressOf KanalanzahlGeaendertHandler
        AddHandler Modul.SetModuleAddresses, AddressOf SetModuleAddressesHandler
        AddHandler Modul.StartMelvaDexEvent, AddressOf StartMelvaDexHandler
        AddHandler Modul.StoppMelvaDexEvent, AddressOf StoppMelvaDexHandler
        Return Modul
    End Function

    ''' <summary>
    ''' Channel count of the AIN module in each 0-based slot, 0 where there is none.
    ''' </summary>
    Public Function GetAinModules() As Int32()
        ' Starts as SlotMax zeros, so a slot with no AIN module reads 0.
        Dim AinModule(Parameter.SlotMax - 1) As Int32
        For Each Modul As leerModul In myModule
            Dim Tile As basisModul = TryCast(Modul, basisModul)
            If IsNothing(Tile) Then Continue For
            ' A PRO2 module counts as AIN only with a code from 4096 to 4105. For example, code
            ' 4100 in slot 2 puts that module's channel count into AinModule(2).
            If Tile.Modultyp = Parameter.Modultypen.ADC OrElse _
                (Tile.Modultyp = Parameter.Modultypen.PRO2 AndAlso Tile.Modulcode >= 4096 AndAlso Tile.Modulcode <= 4105) Then
                AinModule(Tile.Slot) = Tile.Modulkanalanzahl
            End If
        Next
        Return AinModule
    End Function

    Private Sub ModulGeaendertAlle()
        Dim AinModule() As Int32 = GetAinModules()
        ' Each tile in the list is cast to IModulGeaendert, so every leerModul must implement it.
        For Each Modul As IModulGeaendert In myModule
            Modul.ModulGeaendert(AinModule)
        Next
    End Sub

    ''' <summary>
    ''' Selects a tile: it is highlighted and its data shown in the status bar.
    ''' </summary>
    Friend Sub ModulAuswaehlen(ByVal Modul As leerModul)
        ' The old tile's colour is restored only while that tile still exists.
        If Not IsNothing(myAusgewaehlt) AndAlso Not myAusgewaehlt.IsDisposed Then myAusgewaehlt.BackColor = myAusgewaehltFarbe
        myAusgewaehlt = Modul
        myAusgewaehltFarbe = Modul.BackColor
        Modul.BackColor = Color.LightSteelBlue
        Dim Tile As basisModul = TryCast(Modul, basisModul)
        If IsNothing(Tile) Then
            StatusBar1.Text = String.Format("Slot {0:d}: empty", Modul.Slot + 1)
        Else
            ' The slot is shown 1-based, and line feeds are removed from Modulbezeichner so the
            ' status text stays on one line.
            StatusBar1.Text = String.Format("Slot {0:d}: {1} {2} - {3}, address {4}, serial no. {5}", Tile.Slot + 1, _
                Tile.Modultypbescheibung, Tile.Modulbezeichner.Replace(vbLf, ""), Tile.Modulbeschreibung, Tile.GetStringAdresse, Tile.Modulseriennummer)
        End If
    End Sub
#End Region

#Region "Ereignisse der Module"
    Private Sub ModulcodeGeaendertHandler(ByVal Sender As Object, ByVal e As ModulCodeChangedEventArgs)
        ' Type texts and menu are made in OnLoad, so the tile is made anew with the new code.
        Dim Alt As leerModul = myModule(e.Slot)
        ' The new tile takes the old tile's left edge and slot index.
        Dim Neu As leerModul = ModulErzeugen(e.Slot, Alt.Left)
        myModule(e.Slot) = Neu
        Controls.Remove(Alt)
        Alt.Dispose()
        Controls.Add(Neu)
        ModulGeaendertAlle()
        MelvaDexFlagsSetzen()
        ModulAuswaehlen(Neu)
    End Sub

    Private Sub VerbindungGestoertHandler(ByVal Sender As Object, ByVal e As System.EventArgs)
        ' The state stays Gestoert until RackAufbauen runs after a successful scan.
        myVerbindungszustand = Parameter.VerbindungsZustaende.Gestoert
        UeberwachungsTimer.Enabled = False
        For Each Modul As leerModul In myModule
            Modul.Verbindungszustand = myVerbindungszustand
            Modul.BackColor = Color.MistyRose
        Next
        ' The tinted tiles no longer match the saved colour, so the selection is dropped.
        myAusgewaehlt = Nothing
        StatusBar1.Text = "Connection discontinued. Scan the ADwin system again."
    End Sub

    Private Sub UeberwachungsTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UeberwachungsTimer.Tick
        ' A failed check is handled like a reported fault. The handler turns this timer off, so
        ' the fault is reported once.
        If Not myScan.CheckProcess Then VerbindungGestoertHandler(Me, e)
    End Sub

    Private Sub KanalanzahlGeaendertHandler(ByVal Sender As Object, ByVal e As KanalanzahlGeaendertEventArgs)
        ' A changed channel count can change the AIN layout, so every tile is told again.
        ModulGeaendertAlle()
    End Sub

    ''' <summary>
    ''' Sets the address of the PRO2 module whose menu was used, refuses an address another PRO2
    ''' module has, and scans again.
    ''' </summary>
    Private Sub SetModuleAddressesHandler(ByVal Sender As Object, ByVal e As System.EventArgs)
        ' The sender is the context menu item, and the tile is that menu's source control.
        Dim Tile As basisModul = CType(CType(Sender, MenuItem).GetContextMenu.SourceControl, basisModul)
        Dim Adresse As Int32 = AdresseAbfragen(Tile)
        ' -1 means the dialog was cancelled.
        If Adresse < 0 Then Return
        If Not SetModuleAddress(Tile.Slot, Adresse) Then
            MessageBox.Show(Me, String.Format("Address {0:d} is used by another PRO II module.", Adresse), _
                "Set module addresses", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' False on an address conflict; else the address is sent, the system scanned again and the
    ''' rack rebuilt.
    ''' </summary>
    Friend Function SetModuleAddress(ByVal Slot As Int32, ByVal Adresse As Int32) As Boolean
        ' The copy lets the conflict test try the new address without changing the scan's own
        ' array.
        Dim Adressen() As Int32 = CType(myScan.Moduladressen.Clone, Int32())
        Adressen(Slot) = Adresse
        If Toolbox.CheckForPro2AddressConflict(myScan.Modultypen, Adressen) Then Return False
        ' Only the chosen slot gets an entry; every other slot stays 0 in the array that is sent.
        Dim NeueAdressen(Parameter.SlotMax - 1) As Int32
        NeueAdressen(Slot) = Adresse
        ' Open windows are closed before the addresses change, since a successful rescan rebuilds
        ' every tile.
        CloseAllForms(Me, EventArgs.Empty)
        Try
            myScan.SetModuleAddresses(NeueAdressen)
            ' The rack is rebuilt only on Success; otherwise the old tiles stay.
            If myScan.Rescan = Parameter.ScanErgebnis.Success Then RackAufbauen()
        Catch ex As ADwinSystemException
            VerbindungGestoertHandler(Me, EventArgs.Empty)
        End Try
        ' True means only that no conflict was found, even when the rescan or the write failed.
        Return True
    End Function

    Private Function AdresseAbfragen(ByVal Tile As basisModul) As Int32
        Using Dialog As New Form, Adresse As New NumericUpDown, Ok As New Button, Abbrechen As New Button
            Dialog.Text = String.Format("Module address - Slot {0:d}", Tile.Slot + 1)
            Dialog.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
            Dialog.ClientSize = New Size(250, 80)
            Adresse.SetBounds(10, 10, 80, 24)
            Adresse.Minimum = 1
            Adresse.Maximum = 15
            ' Clamped to the spinner range: address 0 shows as 1, and 20 shows as 15.
            Adresse.Value = Math.Max(1, Math.Min(15, Tile.Moduladresse))
            Ok.Text = "OK"
            Ok.DialogResult = DialogResult.OK
            Ok.SetBounds(80, 45, 75, 25)
            Abbrechen.Text = "Cancel"
            Abbrechen.DialogResult = DialogResult.Cancel
            Abbrechen.SetBounds(165, 45, 75, 25)
            Dialog.Controls.AddRange(New Control() {Adresse, Ok, Abbrechen})
            Dialog.AcceptButton = Ok
            Dialog.CancelButton = Abbrechen
            ' Closing the dialog any other way than OK also gives -1.
            If Dialog.ShowDialog(Me) <> DialogResult.OK Then Return -1
            Return CInt(Adresse.Value)
        End Using
    End Function
#End Region

#Region "MelvaDex"
    Private Sub MelvaDexFlagsSetzen()
        Dim MelvaDex() As Int32 = myScan.MelvaDex
        For Each Modul As leerModul In myModule
            Dim Tile As basisModul = TryCast(Modul, basisModul)
            If IsNothing(Tile) Then Continue For
            ' Elements 0 to 2 of the scan's MelvaDex array are flags, with 1 meaning set. For
            ' example, {1, 0, 1} sets MelvaDex and MelvaDexStarted on every tile and clears
            ' MelvaDexLiefBeiScan.
            Tile.MelvaDex = MelvaDex(0) = 1
            Tile.MelvaDexLiefBeiScan = MelvaDex(1) = 1
            Tile.MelvaDexStarted = MelvaDex(2) = 1
        Next
    End Sub

    Private Sub StoppMelvaDexHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Stop goes through a new AdwinController with the slot of the tile that raised the event.
        MelvaDexBefehl(Sub() Call New AdwinController(myScan.Adwin).StopMelvaDex(CType(sender, basisModul).Slot))
    End Sub

    Private Sub StartMelvaDexHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Start writes 1 to the Starten element and carries no slot.
        MelvaDexBefehl(Sub() myScan.Adwin.Datas(Parameter.Data.MelvaDex).SetAsInteger(Parameter.MelvaDex.Starten, 1, New Int32() {1}))
    End Sub

    ''' <summary>
    ''' Sends a start or stop request and gives every tile the MelvaDex state that follows.
    ''' </summary>
    Private Sub MelvaDexBefehl(ByVal Befehl As Action)
        Try
            Befehl()
            ' The status is read back from ADwin, so the flags show what the system reports rather
            ' than what was asked.
            myScan.MelvaDex(2) = myScan.Adwin.Datas(Parameter.Data.MelvaDex).GetAsInteger(Parameter.MelvaDex.Status, 1)(0)
            MelvaDexFlagsSetzen()
        Catch ex As ADwinSystemException
            VerbindungGestoertHandler(Me, EventArgs.Empty)
        End Try
    End Sub
#End Region

#Region "RS token"
    Public Function GetRsToken() As Boolean Implements IRsToken.GetRsToken
        ' The first caller gets True; later callers get False until ReturnRsToken is called.
        If myRsTokenVergeben Then Return False
        myRsTokenVergeben = True
        Return True
    End Function

    Public Sub ReturnRsToken() Implements IRsToken.ReturnRsToken
        ' Any caller can return the token; there is no check that it held it.
        myRsTokenVergeben = False
    End Sub
#End Region

    Private Sub AboutMenue_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Using Dialog As New About(Me, "")
            Dialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub BeendenMenue_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Polling stops first, so no check runs while windows close and ADwin stops.
        UeberwachungsTimer.Enabled = False
        CloseAllForms(Me, e)
        Try
            ' A fault while stopping is ignored, so the window still closes when the connection is
            ' already lost.
            myScan.StopAdwin()
        Catch ex As ADwinSystemException
        End Try
        MyBase.OnFormClosing(e)
    End Sub
End Class
