' Opens the digital, counter, SSI, IO-level, storage and CPU windows from the sample racks' tiles.
' Each test checks both the Data_5 words a window writes and the values it shows from words put
' there by the test or the simulated device. Tiles and slots are 0-based here, so slot s's
' 128-word block starts at s*128. Within a block, offset 1 holds outputs and 81 inputs, as the
' simulated echo process uses them. Input words are written straight into device memory with
' Setzen, and the window's polled display is awaited with Rack.Warten. Clicks on DIL controls go
' through the control's own mouse handling, so its hit test decides what was clicked.
Imports ADpro
Imports ADwin.Driver

''' <summary>
''' The digital, counter, SSI, IO-level, storage and CPU windows as the tiles open them
''' (Rack.Von + Menue) on the sample system; the rules they rest on. Slots here are 0-based.
''' </summary>
Public Class DigitalTests

    Private Shared Function Fenster(Of T As Form)(ByVal h As Rack) As T
        ' Fails unless exactly one window of type T is owned by the rack form, so a window opened
        ' twice fails the test too.
        Return h.OwnedForms.OfType(Of T)().Single()
    End Function

    Private Shared Sub Setzen(ByVal Geraet As Integer, ByVal Slot As Integer, ByVal Offset As Integer, ByVal Wert As Integer)
        ' Example: Setzen(1, 1, 81, &H101) writes Data_5[1*128 + 81] = Data_5[209] of device 1.
        Call New ADwinSystem(Geraet).Datas(5).SetAsInteger(Slot * 128 + Offset, 1, {Wert})
    End Sub

    ''' <summary>
    ''' A left mouse click, as the user gives it, on channel k of a DIL control: on its switch or on
    ''' the IO button of its group, where the control itself has placed them.
    ''' </summary>
    Private Shared Sub Klick(ByVal Dil As UCDIL, ByVal k As Integer, ByVal Io As Boolean)
        ' Reads a private instance field by name through reflection; GetField gives Nothing for a
        ' renamed field, and GetValue on it then throws.
        Dim Feld = Function(o As Object, Name As String) o.GetType().GetField(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(o)
        Dim Schalter = CType(Feld(Dil, "dilSchalter"), UCDIL.DilSwitch)
        ' An IO button serves IoGruppe channels, so k \ IoGruppe picks the group's button; with
        ' groups of 8, channels 0 to 7 give button 0 and channel 31 gives button 3.
        Dim r = CType(If(Io, Feld(Schalter.Ios(k \ Dil.IoGruppe), "rect"), Feld(Schalter.Dills(k), "dilRect")), Rectangle)
        ' OnMouseDown is protected, hence the reflection; clicking the centre of the rectangle
        ' leaves it to the control's own hit test to find the switch or button.
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
            .Invoke(Dil, {New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)})
        ' Lets the messages the click caused be handled before the test reads device memory.
        Application.DoEvents()
    End Sub

#Region "Jobs"
    <Fact>
    Public Sub Dio32ZeigtEingaengeUndSetztAusgaengeUndRichtung()
        Using h = Rack.Von(1)
            h.Menue(1, "Show and set IO...")
            Dim Dil = Rack.Alle(Of UCDIL)(Fenster(Of Dio32)(h)).Single()
            Klick(Dil, 7, True)                         ' channels 7..0 to output
            ' The direction word +33 has one bit per channel, so 0xFF puts channels 0 to 7 to
            ' output.
            Assert.Equal(&HFF, Rack.D5(1, 1 * 128 + 33))
            Klick(Dil, 0, False)                        ' output 0 on
            Assert.Equal(1, Rack.D5(1, 1 * 128 + 1))
            Setzen(1, 1, 81, &H101)                     ' input 8 on
            ' Wert 0x101 is built from bit 0, taken from output 0, which is on, and bit 8, taken
            ' from input 8.
            Rack.Warten(Function() Dil.Wert = &H101L)
            Assert.Equal(&H101L, Dil.Wert)
        End Using
    End Sub

    <Fact>
    Public Sub Dio8D12ZeigtEingaengeUndSetztRichtung()
        Using h = Rack.Von(2)
            ' Rack.Ja answers yes to the question the first PRO II window asks, about stopping the
            ' MelvaDex.
            h.Menue(4, "Show and set IO...", Rack.Ja)
            Dim f = Fenster(Of DIO8_D12)(h)
            Rack.Aktivieren(f)
            ' 0x05030ABC splits into 0xABC in the low bits for the differential channels, 3 from
            ' bit 16 up for TTL 16 and 5 from bit 24 up for TTL 24.
            Setzen(2, 4, 81, &H5030ABC)
            Rack.Warten(Function() f.DiffDil.Wert = &HABCL)
            Assert.Equal(&HABCL, f.DiffDil.Wert)
            Assert.Equal(3L, f.Ttl16Dil.Wert)
            Assert.Equal(5L, f.Ttl24Dil.Wert)
            Klick(f.Ttl16Dil, 0, True)                  ' TTL 16..19 to output
            ' TTL 16..19 have bit 2, value 4, in the direction word.
            Assert.Equal(4, Rack.D5(2, 4 * 128 + 33))
        End Using
    End Sub

    <Fact>
    Public Sub IoLevelZeigtUndSetztDieBloecke()
        Using h = Rack.Von(2)
            ' Tile 3 is the DIO module in slot 4.
            h.Menue(3, "Set IO level...", Rack.Ja)
            Dim Bloecke = Fenster(Of IOLevelView)(h).Blocks.Cast(Of IOLevelBlockView)().ToArray()
            ' Each block's actual value is one byte of the levels word +3, the lowest byte being
            ' block 0.
            Assert.Equal({"132 (2,5V)", "36 (1,8V)", "191 (3,3V)", "0 (1,6V)"}, Bloecke.Select(Function(b) b.ActualValueLabel.Text))
            Bloecke(2).SetValueComboBox.SelectedIndex = 4
            Bloecke(2).SetButton.PerformClick()
            ' Block 2 is sent as ((2 + 1) << 8) Or 255 = 1023 to +35. The simulated process takes
            ' block (1023 >> 8) - 1 = 2 from it and writes 255 into bits 16 to 23 of +3, which the
            ' window reads back.
            Assert.Equal((3 << 8) Or 255, Rack.D5(2, 3 * 128 + 35))
            Assert.Equal("255 (4,7V)", Bloecke(2).ActualValueLabel.Text)
            ' Only block 2's byte changed; block 1 keeps its value.
            Assert.Equal("36 (1,8V)", Bloecke(1).ActualValueLabel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CntZeigtUndLoeschtZaehler()
        Using h = Rack.Von(2)
            h.Menue(2, "Show Counters...", Rack.Ja)
            Dim Kanal1 = Rack.Alle(Of CntChannel)(Fenster(Of CNT)(h)).First()
            Rack.Warten(Function() Kanal1.LabelCounter.Text = "1000")
            Assert.Equal("1000", Kanal1.LabelCounter.Text)
            Assert.Equal(&H200, Rack.D5(2, 2 * 128 + 33))        ' every channel's configuration is sent on open
            Assert.Equal(&H200, Rack.D5(2, 2 * 128 + 36))
            ' Each field of a channel's configuration has its bits in the word.
            Dim k = Rack.Alle(Of CntConfigChannel)(Fenster(Of CNT)(h))(1)
            k.ComboBoxCounterMode.SelectedIndex = 1      ' AB: 1
            k.ComboBoxClearMode.SelectedIndex = 1        ' A & B & CLR: 2
            k.CheckBoxBDirInputInvert.Checked = True     ' 8
            k.ComboBoxClrLatchInput.SelectedIndex = 2    ' Latch: 48
            k.ComboBoxPwmInput.SelectedIndex = 2         ' CLR/LATCH: 256
            k.ComboBoxPwmReferenceEdge.SelectedIndex = 1 ' Negative: 64
            ' 1 + 2 + 8 + 48 + 256 + 64 + 0x200 = 891: the fields add into the 0x200 the word
            ' already had, while channel 1's word +33 keeps 0x200.
            Assert.Equal(1 + 2 + 8 + 48 + 256 + 64 + &H200, Rack.D5(2, 2 * 128 + 34))
            Assert.Equal(&H200, Rack.D5(2, 2 * 128 + 33))
            Kanal1.ButtonClear.PerformClick()
            ' Clear on channel 1 writes 1 to +38, after which the counter reads 0.
            Assert.Equal(1, Rack.D5(2, 2 * 128 + 38))
            Rack.Warten(Function() Kanal1.LabelCounter.Text = "0")
            Assert.Equal("0", Kanal1.LabelCounter.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Cnt1632ZeigtUndLoeschtZaehler()
        Using h = Rack.Von(1)
            h.Menue(4, "Show inputs...")
            Rack.Aktivieren(Fenster(Of Cnt1632)(h))
            Dim Kanal2 = Rack.Alle(Of Countkanal)(Fenster(Of Cnt1632)(h)).Single(Function(k) k.Kanalnummer = 2)
            Rack.Warten(Function() Kanal2.Ticks = 200)
            Assert.Equal(200, Kanal2.Ticks)
            Kanal2.ButtonClear.PerformClick()
            ' Clearing channel 2 of the module in tile 4 (slot 5) writes 1 to word +50 of its
            ' block.
            Assert.Equal(1, Rack.D5(1, 4 * 128 + 50))
            Rack.Warten(Function() Kanal2.Ticks = 0)
            Assert.Equal(0, Kanal2.Ticks)
        End Using
    End Sub

    <Fact>
    Public Sub Co4ZeigtZaehlerUndPwmUndLoescht()
        Using h = Rack.Von(1)
            h.Menue(3, "Show Counters...")
            Dim Kanaele = Rack.Alle(Of CO4channel)(Fenster(Of CO4)(h)).OrderBy(Function(k) k.Kanalnummer).ToArray()
            Rack.Warten(Function() Kanaele(0).myCO4counter.LabelCounter.Text = "1000")
            Assert.Equal("1000", Kanaele(0).myCO4counter.LabelCounter.Text)
            Kanaele(0).ComboBoxMode.SelectedIndex = 2       ' PWM analysis
            ' The mode word +33 has two bits per channel, channel c's mode times 4^(c-1), so PWM
            ' (2) on channel 1 gives 2.
            Assert.Equal(2, Rack.D5(1, 3 * 128 + 33))
            Assert.Equal("1.000 kHz", Kanaele(0).myCO4pwm.LabelFrequency.Text)
            Assert.Equal("25.0 %", Kanaele(0).myCO4pwm.LabelDutyCycle.Text)
            ' Each channel has its own bits in the mode word and the clear and latch words.
            Kanaele(1).ComboBoxMode.SelectedIndex = 1                     ' channel 2 CLK/DIR
            Kanaele(3).ComboBoxMode.SelectedIndex = 2                     ' channel 4 PWM
            Kanaele(0).myCO4counter.ComboBoxClrLatch.SelectedIndex = 1    ' channel 1 clear
            Kanaele(2).myCO4counter.ComboBoxClrLatch.SelectedIndex = 2    ' channel 3 latch
            ' 2 + 1*4 + 2*64 = 134 comes from channel 1 PWM, channel 2 mode 1 in bits 2-3 and
            ' channel 4 PWM in bits 6-7. Word +34 stays 0, +35 holds 1 (bit 0, channel 1 clear)
            ' and +36 holds 4 (bit 2, channel 3 latch).
            Assert.Equal({2 + 1 * 4 + 2 * 64, 0, 1, 4}, New ADwinSystem(1).Datas(5).GetAsInteger(3 * 128 + 33, 4))
            Kanaele(2).myCO4counter.ButtonClear.PerformClick()
            ' Channel 3's Clear button sets bit 2 of +34, value 4.
            Assert.Equal(4, Rack.D5(1, 3 * 128 + 34))
            Rack.Warten(Function() Kanaele(2).myCO4counter.LabelCounter.Text = "0")
            Assert.Equal("0", Kanaele(2).myCO4counter.LabelCounter.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SsiSchreibtKonfigurationUndZeigtWerte()
        Using h = Rack.Von(1)
            h.Menue(3, "Show SSI...")
            Dim f = Fenster(Of SSI)(h)
            Rack.Warten(Function() f.LabelSsiValue1.Text = "4660")
            ' Word +37 holds 1 bit for encoder 1 in the low bits, 1 times 64 for encoder 2, the
            ' clock divider 200 times 4096, and bit 26. 10 MHz / 200 gives the 50 kHz shown.
            Assert.Equal(1 + 64 + 4096 * 200 + &H4000000, Rack.D5(1, 3 * 128 + 37))
            Assert.Equal("4660", f.LabelSsiValue1.Text)
            Assert.Equal("-1", f.LabelSsiValue2.Text)
            f.ValidateChildren()    ' leaving the multiplier boxes parses their preset 1
            Assert.Equal("4660", f.LabelValue1.Text)
            Assert.Equal(" = 50 kHz", f.LabelClock.Text)
            ' Each field has its bits in the configuration word.
            f.ComboBoxBits1.SelectedIndex = 12           ' 13 bits
            f.ComboBoxBits2.SelectedIndex = 31           ' 32 bits
            f.ComboBoxClock.SelectedIndex = 90           ' 10 MHz / 100
            f.ComboBoxDecoder2.SelectedIndex = 1         ' Gray
            ' 13 bits and 32 bits times 64 go into the low fields, divider 100 times 4096, Gray on
            ' encoder 2 at bit 23, and bit 26 as before. 10 MHz / 100 gives 100 kHz.
            Assert.Equal(13 + 64 * 32 + 4096 * 100 + 8 * 1024 * 1024 + &H4000000, Rack.D5(1, 3 * 128 + 37))
            Assert.Equal(" = 100 kHz", f.LabelClock.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StorageInfoZeigtUndSchliesst()
        Using h = Rack.Von(1)
            Dim Gesehen As String = Nothing
            ' The handler runs while the modal Storage dialog is shown: it joins the texts of all
            ' its controls and clicks its only button to close it.
            h.Menue(2, "Info...", Sub(d)
                                      Gesehen = String.Join("|", CType(d, Storage).Controls.Cast(Of Control).Select(Function(c) c.Text))
                                      d.Controls.OfType(Of Button)().Single().PerformClick()
                                  End Sub)
            Assert.Contains("removable mass storage", Gesehen)
            Assert.DoesNotContain(Application.OpenForms.OfType(Of Storage)(), Function(d) d.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub CpuInfoZeigtTypUndSteckplatz()
        Using h = Rack.Von(1)
            h.Menue(0, "Show Info...")
            Dim Text = Rack.Alle(Of Label)(Fenster(Of Cpu)(h)).Single().Text
            ' Tile 0 shows as slot 1, the 1-based slot number.
            Assert.Contains("CPU type: T11 (code 6)", Text)
            Assert.Contains("Slot: 1", Text)
        End Using
    End Sub

    <Fact>
    Public Sub UnklarerModulcodeWirdAufgeloest()
        Using h = Rack.Von(1)
            Dim Alt = h.Tile(5)
            ' Tile 5 is marked unclear.
            Assert.True(Alt.ModulUnklar)
            ' Choosing CNT-8/32 from its menu replaces the tile with a new one of code 109 instead
            ' of changing the old one.
            h.Menue(5, "CNT-8/32")
            Assert.NotSame(Alt, h.Tile(5))
            Assert.Equal(109, h.Tile(5).Modulcode)
            Assert.Equal("CNT" & vbLf & "8/32", h.Tile(5).Modulbezeichner)
            Assert.False(h.Tile(5).ModulUnklar)
        End Using
    End Sub

    <Fact>
    Public Sub VerbindungsverlustInJedemFensterDesProIRacks()
        Using h = Rack.Von(1)
            h.Menue(0, "Show Info...")
            h.Menue(1, "Show and set IO...")
            h.Menue(3, "Show Counters...")
            h.Menue(3, "Show SSI...")
            h.Menue(4, "Show inputs...")
            ' As a window that fails to read reports it: the main window takes every tile down.
            h.Tile(3).Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            Application.DoEvents()
            Const Text As String = "Connection discontinued"
            ' Tile 1, not the tile that was set, has taken the state too. Every window shows the
            ' text in its own status control.
            Assert.Equal(Parameter.VerbindungsZustaende.Gestoert, h.Tile(1).Verbindungszustand)
            Assert.Equal(Text, Fenster(Of Dio32)(h).ToolStripStatusLabel1.Text)
            For Each f In New BasisFenster1() {Fenster(Of Cpu)(h), Fenster(Of CO4)(h), Fenster(Of SSI)(h), Fenster(Of Cnt1632)(h)}
                Assert.Equal(Text, f.StatusBarPanel.Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub VerbindungsverlustInJedemFensterDesProIIRacks()
        Using h = Rack.Von(2)
            h.Menue(2, "Show Counters...", Rack.Ja)      ' the later windows stop the MelvaDex without asking
            h.Menue(3, "Set IO level...")
            h.Menue(4, "Show and set IO...")
            ' Set on tile 2 only; the IO-level window must also disable every Set button.
            h.Tile(2).Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            Application.DoEvents()
            Assert.Equal("Connection discontinued", Fenster(Of CNT)(h).ToolStripStatusLabel1.Text)
            Assert.Equal("Connection discontinued", Fenster(Of IOLevelView)(h).StatusLabel.Text)
            Assert.False(Fenster(Of IOLevelView)(h).Blocks.Cast(Of IOLevelBlockView)().Any(Function(b) b.SetButton.Enabled))
            Assert.Equal("Connection discontinued", Fenster(Of DIO8_D12)(h).StatusBarPanel.Text)
        End Using
    End Sub
#End Region

#Region "Rules"
    <Fact>
    Public Sub Dio32PacktKanal31InsVorzeichenbit()
        Using h = Rack.Von(1)
            h.Menue(1, "Show and set IO...")
            Dim Dil = Rack.Alle(Of UCDIL)(Fenster(Of Dio32)(h)).Single()
            Klick(Dil, 31, True)                        ' channels 31..24 to output
            ' Channel 31's direction bit is the sign bit, so the word is negative, and output 31
            ' alone gives Integer.MinValue.
            Assert.Equal(&HFF000000, Rack.D5(1, 1 * 128 + 33))
            Klick(Dil, 31, False)
            Assert.Equal(Integer.MinValue, Rack.D5(1, 1 * 128 + 1))
        End Using
    End Sub

    <Fact>
    Public Sub Dio32LiestKeineEingaengeInAusgangskanaele()
        Using h = Rack.Von(1)
            h.Menue(1, "Show and set IO...")
            Dim Dil = Rack.Alle(Of UCDIL)(Fenster(Of Dio32)(h)).Single()
            Klick(Dil, 15, True)                        ' channels 15..8 to output, all off
            Setzen(1, 1, 81, &HFFFF)
            ' Channels 8 to 15 are outputs and off, so of input 0xFFFF only bits 0 to 7 show,
            ' giving Wert 0xFF.
            Rack.Warten(Function() Dil.Wert = &HFFL)
            Assert.Equal(&HFFL, Dil.Wert)
        End Using
    End Sub

    <Fact>
    Public Sub Dio32MeldetVerbindungsverlustBeimLesen()
        Using Kopie As New Systemkopie, h = Rack.Von(1)
            h.Menue(1, "Show and set IO...")
            Kopie.Abschalten(1)
            ' The DIO-32 window's read fails on the downed device, and the state spreads to tile
            ' 5, which is what is awaited.
            Rack.Warten(Function() h.Tile(5).Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert)
            Assert.Equal("Connection discontinued", Fenster(Of Dio32)(h).ToolStripStatusLabel1.Text)
            Assert.Equal(Parameter.VerbindungsZustaende.Gestoert, h.Tile(5).Verbindungszustand)
        End Using
    End Sub

    <Fact>
    Public Sub CntRechnetFrequenzUndTastverhaeltnis()
        Using h = Rack.Von(2)
            h.Menue(2, "Show Counters...", Rack.Ja)
            Dim Kanaele = Rack.Alle(Of CntChannel)(Fenster(Of CNT)(h))
            Rack.Warten(Function() Kanaele(3).LabelDutyCycle.Text = "75.0 %")
            Assert.Equal("5.000 kHz", Kanaele(3).LabelFrequency.Text)    ' 40 MHz / 8000
            Assert.Equal("75.0 %", Kanaele(3).LabelDutyCycle.Text)      ' 6000 / 8000
            Assert.Equal("0.0 %", Kanaele(1).LabelDutyCycle.Text)       ' no period measured
        End Using
    End Sub

#End Region
End Class
