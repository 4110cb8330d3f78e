' Drives the CAN window and the RS send/receive window of the sample racks through their own
' controls. Each test then checks two things: the words the windows leave in the device's Data_12
' and Data_5, and what the simulated device's processes send back. Windows are opened from a
' tile's menu with Rack.Von and Menue, and modal configuration dialogs are worked through
' Rack.Dialoge. The device is read back through a fresh ADwinSystem for the same device number, so
' the asserts see device memory rather than the window's state. Answers that the windows show are
' awaited with Rack.Warten before they are checked.
Imports ADpro
Imports ADwin.Driver

''' <summary>
''' The CAN window and the RS send/receive window, opened from their tiles on the sample racks
''' (device 1: CAN 1 in slot 12, RS232-4 in slot 13; device 2: CAN 2 HS in slot 6).
''' </summary>
Public Class CanRsTests

    <Fact>
    Public Sub RsFensterSchicktTextUeberDieSchleifeZurueck()
        Using h = Rack.Von(1)
            ' Menue takes the 0-based tile index, so 12 is the RS module of slot 13.
            h.Menue(12, "Show Send/Receive...")
            Dim Fenster = h.OwnedForms.OfType(Of RSxxx)().Single()
            Dim Geraet As New ADwinSystem(1)
            ' Opening the window has written task 1 into Data_12. For the simulated process, task
            ' 1 closes every channel and clears the RS FIFOs. The 9 words read here are the whole
            ' of Data_12, indices 1 to 9.
            Assert.Equal({1, 13, 0, 0, 0, 0, 0, 0, 1}, Geraet.Datas(12).GetAsInteger(1, 9))
            ' While the window is open the RS token is held, so GetRsToken gives False; after the
            ' window closes it gives True again.
            Assert.False(h.GetRsToken())
            Dim Kanal = Fenster.TabControlChannels.TabPages(0).Controls.OfType(Of SendReceive)().Single()

            Konfigurieren(Kanal, Sub(d)
                                     d.ComboBoxTransferRate.SelectedValue = 9600
                                     d.ComboBoxParity.SelectedValue = 1
                                     d.ComboBoxDataBits.SelectedValue = 7
                                     d.ComboBoxHandshake.SelectedValue = 1
                                     d.CheckBoxCr.Checked = True
                                     d.CheckBoxLf.Checked = True
                                     d.ButtonOpen.PerformClick()
                                 End Sub)
            ' Parity 1 and handshake 1 show as Even and Hardware (RTS/CTS); the stop bits were not
            ' set and show their preset 1.
            Assert.Equal("9600, Even, 7, 1, Hardware (RTS/CTS)   (TR,P,DB,SB,HS)", Kanal.StatusBarKonfig.Text)
            ' With 7 data bits set, /xE3 leaves Send disabled, while /x21 below is accepted.
            Kanal.SendBox.Text = "/xE3"
            Assert.False(Kanal.ButtonSend.Enabled)
            Kanal.SendBox.Text = "Hi/x21//"
            ' The text is sent as bytes: H = 72, i = 105, /x21 = 33, // = one slash, 47. The
            ' checked CR and LF boxes add 13 and 10, giving the six bytes awaited below.
            Kanal.ButtonSend.PerformClick()
            ' The simulated loopback moves what is sent on an open channel k (FIFO 12+k) to FIFO
            ' 16+k, where the window's receive side reads it.
            Assert.True(Rack.Warten(Function() Kanal.ReceiveBox.Data.All IsNot Nothing))
            Assert.Equal(New Byte() {72, 105, 33, 47, 13, 10}, Kanal.ReceiveBox.Data.All)
            ' The bytes received equal the send history, so no byte was changed or lost on the way
            ' round, CR and LF included.
            Assert.Equal(Kanal.ReceiveBox.Data.All, Kanal.SendBoxHistory.Data.All)

            Konfigurieren(Kanal, Sub(d) d.ButtonClose.PerformClick())
            Assert.Equal("-", Kanal.StatusBarKonfig.Text)
            Fenster.Close()
            ' Closing the window writes task 1 again, closing all channels.
            Assert.Equal(1, Geraet.Datas(12).GetAsInteger(1, 1)(0))
            Assert.True(h.GetRsToken())
        End Using
    End Sub

    <Fact>
    Public Sub RsKonfigurationSchreibtDieKanalworte()
        ' Built directly, without a tile. The first constructor value, 13, and the third, 3, come
        ' back as words 2 and 3 of Data_12, the latter being the channel the simulated process
        ' acts on.
        Using d As New RSxxxKonfiguration(13, 12, 3, RSxxxKonfiguration.Schnittstellen.RS232, New ADwinSystem(1), Parameter.VerbindungsZustaende.OK, Parameter.ModulGeneration.Pro1)
            d.Show()
            d.ComboBoxTransferRate.SelectedValue = 1200
            d.ComboBoxParity.SelectedValue = 2
            d.ComboBoxDataBits.SelectedValue = 7
            d.ComboBoxStopBits.SelectedValue = 1
            d.ComboBoxHandshake.SelectedValue = 2
            d.ButtonOpen.PerformClick()
            ' After Open the words are: task 2 (open), 13, channel 3, rate 1200, parity 2, 7 data
            ' bits, stop bits 1, handshake 2 and a last word 1.
            Assert.Equal({2, 13, 3, 1200, 2, 7, 1, 2, 1}, New ADwinSystem(1).Datas(12).GetAsInteger(1, 9))
            d.ButtonClose.PerformClick()
            ' Close differs from Open only in the task word, 3, which the simulated process takes
            ' as closing channel Data_12[3].
            Assert.Equal({3, 13, 3, 1200, 2, 7, 1, 2, 1}, New ADwinSystem(1).Datas(12).GetAsInteger(1, 9))
        End Using
    End Sub

    <Fact>
    Public Sub CanFensterSendetEinenRahmenAnDasEmpfangsobjekt()
        Using h = Rack.Von(1)
            ' Tile 11 is the CAN module of slot 12.
            h.Menue(11, "Show CAN Channels...")
            Dim Fenster = h.OwnedForms.OfType(Of CAN)().Single()
            Dim d = Konfiguration(Fenster, 1)
            ' Object 1 sends with identifier 123. Object 2 receives the same identifier and object
            ' 3 receives 124, so only object 2 should get the frame.
            Setzen(d, 1, True, "123")
            Setzen(d, 2, False, "123")
            Setzen(d, 3, False, "124")
            d.ButtonOpenInterface.PerformClick()
            Dim Zeilen = Rack.Alle(Of CanChannel)(Fenster).ToList()
            Assert.Equal(15, Zeilen.Count)

            Zeilen(0).Bytes = {&H11, &H22, &H33}
            Zeilen(0).ButtonSend.PerformClick()
            ' Object 2 shows DLC 3 and the three bytes padded with zeros to eight. Object 3, whose
            ' identifier differs, still shows -- for no data.
            Assert.True(Rack.Warten(Function() Zeilen(1).Dlc = 3))
            Assert.Equal(New Byte() {&H11, &H22, &H33, 0, 0, 0, 0, 0}, Zeilen(1).Bytes)
            Assert.Equal("--", Zeilen(2).ByteTextBox0.Text)

            d.ButtonCloseInterface.PerformClick()
            ' Slot 12's block of Data_5 starts at 11 * 128; closing the interface leaves 0 in its
            ' channel-1 state word.
            Assert.Equal(0, New ADwinSystem(1).Datas(5).GetAsInteger(11 * 128 + Parameter.CAN.Kanal1Zustand, 1)(0))
            Assert.False(Zeilen(0).Enabled)
            Fenster.Close()
            Assert.False(Fenster.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub CanKonfigurationNimmtDieBerichtigteIdNachDemFehler()
        Using h = Rack.Von(1)
            h.Menue(11, "Show CAN Channels...")
            Dim Fenster = h.OwnedForms.OfType(Of CAN)().Single()
            Dim d = Konfiguration(Fenster, 1)
            Dim m = d.MessageObjects(0)
            m.CheckBoxEnabled.Checked = True
            ' Tab, as the form takes it: the refused identifier gives one error box
            Rack.Dialoge(Sub() Eingeben(d, m.TextBoxId, "800"), Sub(b)
                                                                  Assert.Equal("Id Error", b.Text)
                                                                  b.Close()
                                                              End Sub)
            Rack.Dialoge(Sub() Eingeben(d, m.TextBoxId, "7ff"))
            Assert.Equal(&H7FF, m.MessageObjectIdentifier)
            ' The refused identifier closed neither the dialog nor its CAN window.
            Assert.True(d.Visible AndAlso Fenster.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub CanKonfigurationSchreibtDieWorteDesKanals()
        Using h = Rack.Von(2)
            ' The window is built here instead of from the menu, tied to tile 5 (slot 6) and owned
            ' by the rack form so that it finds its device.
            Using Fenster As New CAN With {.Tag = h.Tile(5), .Owner = h}
                Fenster.Show()
                Dim d = Konfiguration(Fenster, 2)
                d.ComboBoxBaudrate.SelectedValue = 250000.0F
                d.MessageObjects(0).ComboBoxIdLength.SelectedValue = 1
                Setzen(d, 1, True, "1ABCDEF")
                Setzen(d, 5, False, "7FF")
                d.ButtonOpenInterface.PerformClick()
                ' Reads the 23 words of slot 6's block from 5 * 128 + 1 into a 0-based array,
                ' hence each Parameter.CAN offset minus 1 below.
                Dim Block = New ADwinSystem(2).Datas(5).GetAsInteger(5 * 128 + 1, 23)
                Assert.Equal(2, Block(Parameter.CAN.AktuellerKanal - 1))
                ' Object 1's word is 0x1ABCDEF plus 0x20000000 from its settings (extended length,
                ' send). Objects 2 to 4 are off and give 0, and object 5 carries 7FF.
                Assert.Equal({250000, &H21ABCDEF, 0, 0, 0, &H7FF}, Block.Skip(Parameter.CAN.Initialisierung - 1).Take(6).ToArray())
                Assert.Equal(0, Block(Parameter.CAN.Kanal1MessageObjKonfig - 1))
                ' 0x10011 has bits 0, 4 and 16, of which bits 0 and 4 match objects 1 and 5, the
                ' only ones enabled. Channel 1's word stays 0 because only channel 2 was opened.
                Assert.Equal(&H10011, Block(Parameter.CAN.Kanal2MessageObjKonfig - 1))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub VerbindungsverlustZeigenBeideFenster()
        ' Abschalten takes device 1 down in the copied system file. Connecting to the simulated
        ' device then fails with connection lost, which both windows must report.
        Using Kopie As New Systemkopie, h = Rack.Von(1)
            h.Menue(11, "Show CAN Channels...")
            h.Menue(12, "Show Send/Receive...")
            Dim Can = h.OwnedForms.OfType(Of CAN)().Single(), Rs = h.OwnedForms.OfType(Of RSxxx)().Single()
            Kopie.Abschalten(1)
            Assert.True(Rack.Warten(Function() Rs.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert))
            Assert.Equal(Parameter.VerbindungsZustaende.Gestoert, Can.Verbindungszustand)
            Assert.Equal("Connection discontinued", Can.ToolStripStatusLabel1.Text)
            Assert.Equal("Connection discontinued", Rs.StatusBarPanel.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The channel's configuration dialog is modal: it is worked while its ShowDialog runs and
    ''' then closed, so the test never waits on it.
    ''' </summary>
    Private Shared Sub Konfigurieren(ByVal Kanal As SendReceive, ByVal Bedienen As Action(Of RSxxxKonfiguration))
        Rack.Dialoge(Sub() Kanal.ButtonConfiguration.PerformClick(),
                     Sub(d)
                         Bedienen(CType(d, RSxxxKonfiguration))
                         ' Closing from inside the handler ends ShowDialog, so the click that
                         ' opened the dialog returns to the test.
                         d.Close()
                     End Sub)
    End Sub

    Private Shared Function Konfiguration(ByVal Fenster As CAN, ByVal Kanal As Integer) As CANKonfiguration
        ' The Configure buttons are taken in the order Rack.Alle yields them, one per channel, so
        ' ElementAt(Kanal - 1) picks the channel's button.
        Dim Knopf = Rack.Alle(Of Button)(Fenster).Where(Function(b) b.Text = "Configure...").ElementAt(Kanal - 1)
        ' Button.PerformClick does nothing on a button that cannot be selected, such as one on a
        ' hidden tab page, so its page is selected first.
        CType(Knopf.Parent.Parent, TabControl).SelectedTab = CType(Knopf.Parent, TabPage)
        Knopf.PerformClick()
        ' Lets the non-modal dialog be shown and join the window's owned forms before it is looked
        ' up; Single fails if no dialog, or more than one, has that channel number.
        Application.DoEvents()
        Return Fenster.OwnedForms.OfType(Of CANKonfiguration)().Single(Function(k) k.Kanalnummer = Kanal)
    End Function

    ''' <summary>Types a value into a box and leaves it with Tab.</summary>
    Private Shared Sub Eingeben(ByVal d As Form, ByVal Feld As TextBox, ByVal Wert As String)
        Feld.Focus()
        Feld.Text = Wert
        ' Moving the focus forward to the next tab stop makes the box lose focus and so run its
        ' validation, as Tab would; setting Text alone does not.
        d.SelectNextControl(d.ActiveControl, True, True, True, True)
    End Sub

    Private Shared Sub Setzen(ByVal d As CANKonfiguration, ByVal Objekt As Integer, ByVal Senden As Boolean, ByVal Id As String)
        Dim m = d.MessageObjects(Objekt - 1)
        m.CheckBoxEnabled.Checked = True
        m.ComboBoxDirection.SelectedValue = If(Senden, 1, 0)
        m.TextBoxId.Text = Id
        ' Runs the object's validation so that the identifier text is parsed without any focus
        ' change.
        m.ValidateChildren()
    End Sub

End Class
