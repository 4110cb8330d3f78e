' Exercises the main window against the sample ADwin system. Most tests get a window through
' Rack.Von, which answers the startup scan dialog with a device and processor, checks that the
' scan succeeded, and returns the window with its rack shown. The tests then inspect its tiles,
' status bar, menus and the device's data. Rack.Dialoge works the modal windows in the order they
' appear, so each test's lambdas must follow that order. A test that makes a plain Hauptform must
' handle the scan dialog itself.
Imports ADpro
Imports ADwin.Driver

Public Class HauptformTests

    <Fact>
    Public Sub ScanDialogZeigtGeraeteUndProzessoren()
        ' Show opens the scan dialog modally, and cancelling it without scanning leaves the module
        ' list empty.
        Using h As New Hauptform
            Rack.Dialoge(Sub() h.Show(),
                         Sub(d)
                             Dim Dialog = CType(d, ScanForm)
                             ' The four device numbers are the devices listed in the sample system
                             ' file.
                             Assert.Equal({1, 2, 3, 4}, Dialog.DeviceNoBox1.Items.Cast(Of Valdavio.DeviceNumber).Select(Function(n) n.DeviceNo))
                             Assert.Equal(4, Dialog.cbxProzessor.Items.Count)
                             Assert.True(Dialog.butscan.Enabled)
                             Dialog.butCancel.PerformClick()
                         End Sub)
            Assert.Empty(h.Modulliste)
        End Using
    End Sub

    <Fact>
    Public Sub ScanZeigtJedenSteckplatzDesSystems()
        Using h = Rack.Von(1)
            ' There is one list entry per slot up to SlotMax, including empty slots, which are not
            ' basisModul tiles.
            Assert.Equal(Parameter.SlotMax, h.Modulliste.Count)
            Assert.Equal("CPU" & vbLf & "T11", h.Tile(0).Modulbezeichner)
            Assert.Equal(2, h.Tile(1).Moduladresse)
            Assert.True(h.Tile(5).ModulUnklar)
            ' The RS232-4 module is twice as wide; the slots after it are empty.
            Assert.Equal(100, h.Tile(12).Width)
            ' Entry 13 starts exactly where the double-width tile 12 ends, so the layout leaves no
            ' gap.
            Assert.Equal(h.Tile(12).Right, h.Modulliste(13).Left)
            Assert.IsNotType(Of basisModul)(h.Modulliste(13))
            Assert.Equal(8, h.GetAinModules()(6))
            Assert.Equal(0, h.GetAinModules()(7))
        End Using
    End Sub

    <Fact>
    Public Sub ScanMeldetBackplaneFehlerUndVerlorenesGeraet()
        Dim s As New Scan
        Dim Prozessor = CType(s.Prozessoren(3), ProcessorFiles)
        ' A failed scan shows in two ways: device 4 returns an error result, while device 3
        ' throws, and ScanErgebnis still records AdwinError afterwards.
        Assert.Equal(Parameter.ScanErgebnis.AdwinBackplaneError, s.Scan(4, Prozessor, Nothing))
        Assert.Throws(Of ADwinSystemException)(Function() s.Scan(3, Prozessor, Nothing))
        Assert.Equal(Parameter.ScanErgebnis.AdwinError, s.ScanErgebnis)
    End Sub

    <Fact>
    Public Sub KlickAufKachelWaehltSieAus()
        Using h = Rack.Von(1)
            ' OnClick is protected, so reflection raises Click as a real click would, without
            ' needing a window manager.
            Dim Klick = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            ' Clicking the label inside a tile selects the whole tile.
            Klick.Invoke(h.Tile(1).labBezeichner, {EventArgs.Empty})
            Assert.Equal(Color.LightSteelBlue, h.Tile(1).BackColor)
            Assert.StartsWith("Slot 2: DIO DIO32", h.StatusBar1.Text)
            ' Clicking an empty slot clears the earlier selection; status text numbers slots from
            ' one, so index 13 reads "Slot 14".
            Klick.Invoke(h.Modulliste(13), {EventArgs.Empty})
            Assert.NotEqual(Color.LightSteelBlue, h.Tile(1).BackColor)
            Assert.Equal("Slot 14: empty", h.StatusBar1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub VerbindungsverlustErreichtAlleKacheln()
        Using h = Rack.Von(1)
            ' Marking a single tile as disturbed spreads the state to every entry in the module
            ' list and to the status bar.
            h.Tile(3).Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            Assert.All(h.Modulliste, Sub(m) Assert.Equal(Parameter.VerbindungsZustaende.Gestoert, m.Verbindungszustand))
            Assert.StartsWith("Connection discontinued", h.StatusBar1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ProzessPruefungErkenntVerlorenesGeraet()
        ' The copy is made before the window, so the device reads the file that Abschalten edits
        ' later; h is disposed before Kopie restores the original.
        Using Kopie As New Systemkopie, h = Rack.Von(1)
            Assert.True(h.Scanner.CheckProcess)
            Kopie.Abschalten(1)
            Assert.False(h.Scanner.CheckProcess)
        End Using
    End Sub

    <Fact>
    Public Sub Pro2AdresseWirdGesetztKonfliktAbgelehnt()
        Using h = Rack.Von(2)
            ' Reusing tile 2's address for tile 1 is a conflict and is refused; 14 is not in use
            ' in the sample and is accepted.
            Dim Andere As Integer = h.Tile(2).Moduladresse
            Assert.False(h.SetModuleAddress(1, Andere))
            Assert.True(h.SetModuleAddress(1, 14))
            Assert.Equal(14, h.Tile(1).Moduladresse)
        End Using
    End Sub

    <Fact>
    Public Sub MelvaDexStopptFuerDasTestfensterUndStartetWiederWennEsSchliesst()
        Using h = Rack.Von(2)
            ' Reads the MelvaDex status word from the device's MelvaDex data array.
            Dim Status = Function() h.Scanner.Adwin.Datas(Parameter.Data.MelvaDex).GetAsInteger(Parameter.MelvaDex.Status, 1)(0)
            Assert.True(h.Tile(3).MelvaDex AndAlso h.Tile(3).MelvaDexStarted)
            ' Opening the IO level view stops MelvaDex on every module until the view closes.
            h.Menue(3, "Set IO level...", Rack.Ja)      ' the stop prompt, answered Yes
            Assert.Equal(0, Status())
            Assert.All(h.Modulliste.OfType(Of basisModul), Sub(m) Assert.False(m.MelvaDexStarted))
            h.OwnedForms.OfType(Of IOLevelView)().Single().Close()
            Assert.All(h.Modulliste.OfType(Of basisModul), Sub(m) Assert.True(m.MelvaDexStarted))
            Assert.Equal(1, Status())
        End Using
    End Sub

    <Fact>
    Public Sub AboutZeigtDieAngabenDesProgramms()
        ' About reads the program's data from the main window's assembly: a Hauptform, not a Rack.
        Using h As New Hauptform
            Rack.Dialoge(Sub() h.Show(), Sub(d) CType(d, ScanForm).butCancel.PerformClick())
            ' The scan dialog was cancelled first because Show waits on it; this menu entry opens
            ' About.
            Rack.Dialoge(Sub() h.Menu.MenuItems(1).MenuItems(0).PerformClick(),
                         Sub(d)
                             Dim Dialog = CType(d, About)
                             Assert.Equal("ADpro", Dialog.labTitle.Text)
                             Assert.Equal("Test and service program for the modules of an ADwin system", Dialog.labDescription.Text)
                             Assert.Contains("ADpro developers", Dialog.labCopyright.Text)
                             Dialog.butOk.PerformClick()
                         End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub BeendenStopptDasAdwinSystem()
        ' There is no Using here, because the Exit menu entry closes the window itself and a fresh
        ' ADwinSystem then shows the stored scan state.
        Dim h = Rack.Von(1)
        h.Menu.MenuItems(0).MenuItems(2).PerformClick()
        Assert.False(h.Visible)
        Assert.Equal(Parameter.ScanState.Beendet, New ADwinSystem(1).Pars(Parameter.Par.Scan).Value)
    End Sub
End Class
