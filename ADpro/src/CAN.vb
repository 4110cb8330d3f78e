''' <summary>
''' Window of a CAN module: one tab per channel with its 15 message objects (CanChannel rows). The
''' Configure button of a tab opens the channel's CANKonfiguration; its Open Interface writes the
''' configuration, the Send button of a transmit row sends that row's bytes, and a 300 ms timer
''' shows what the receive rows got.
''' The window and the device process share the module's block in Data_5 (Modulsteckplatz * 128 +
''' the offsets of Parameter.CAN):
'''   Kanal1Zustand, Kanal2Zustand  CAN_ZUSTAENDE of the channel. The PC writes it last, after the
'''                                 words below: Initialisierung, Senden or InterfaceDeaktiviert;
'''                                 the device answers Empfangen once it has done the job.
'''   AktuellerKanal                the channel the Initialisierung and Transmit words are for
'''   Initialisierung (16 words)    baud rate in Hz, then the identifiers of objects 1 to 15, with
'''                                 &amp;H20000000 added to a 29 bit identifier
'''   Kanal1/2MessageObjKonfig      bit n - 1: object n is enabled, bit n + 15: object n transmits
'''   Transmit (4 words)            object number, DLC, bytes 0 to 3, bytes 4 to 7
'''   Kanal1/2Receive (34 words)    bytes 0 to 7 of objects 1 to 15, then the DLCs of objects 1 to
'''                                 15 (0 = nothing received yet)
''' Bytes are packed four to a word, lowest byte first. The device takes the identifier of a sent
''' frame from its object's configuration and clears the channel's receive words on
''' Initialisierung.
''' </summary>
Public Class CAN
    Inherits Basisformular

    Private ReadOnly Konfigurationen As New List(Of CANKonfiguration)
    Private ReadOnly Zeilen As New List(Of List(Of CanChannel))
    Private ReadOnly Zustandsanzeigen As New List(Of Label)
    Private WithEvents AdwinTimer As New Timer
    Private Shared ReadOnly ZustandsTexte() As String = _
        New String() {"Interface closed", "Initialising", "Interface open", "Sending"}

    Private Sub CAN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Geschwindigkeit As CANKonfiguration.CanSpeedTypes
        Dim Kanaele As New TabControl
        Dim Konf As CANKonfiguration
        Dim Seite As TabPage
        Dim Knopf As Button
        Dim Anzeige As Label
        Dim Zeile As CanChannel
        Dim Anweisung As New Label

        AdwinTimer.Interval = 300
        ' CAN 1LS, CAN 2LS and the PRO2 CAN 2 LS are low speed modules.
        Select Case Modul.Modulcode
            Case 18, 19, 3635
                Geschwindigkeit = CANKonfiguration.CanSpeedTypes.LS
            Case Else
                Geschwindigkeit = CANKonfiguration.CanSpeedTypes.HS
        End Select
        Kanaele.Location = New Point(7, 0)
        Kanaele.Size = New Size(450, 16 * 25 + 40)
        For k As Integer = 1 To Modul.Modulkanalanzahl
            Konf = New CANKonfiguration(k, Geschwindigkeit)
            Konf.Owner = Me
            AddHandler Konf.CanOpenInterface, AddressOf OpenInterface
            AddHandler Konf.CanCloseInterface, AddressOf CloseInterface
            AddHandler Konf.FocusModul, AddressOf Basisformular_Activated
            Konfigurationen.Add(Konf)

            Seite = New TabPage("Channel " & k)
            Knopf = New Button
            Knopf.Text = "Configure..."
            Knopf.Tag = k
            Knopf.Location = New Point(4, 4)
            Knopf.Width = 90
            AddHandler Knopf.Click, AddressOf Konfigurieren
            Anzeige = New Label
            Anzeige.Location = New Point(100, 9)
            Anzeige.AutoSize = True
            Anzeige.Text = ZustandsTexte(0)
            Seite.Controls.Add(Knopf)
            Seite.Controls.Add(Anzeige)
            Zustandsanzeigen.Add(Anzeige)
            Zeilen.Add(New List(Of CanChannel))
            For n As Integer = 1 To CanConfigChannel.MessageObjectsPerChannel
                Zeile = New CanChannel(k, n)
                Zeile.Location = New Point(4, 8 + n * 25)
                Zeile.Enabled = False
                AddHandler Zeile.SendMessageObjectEvent, AddressOf Senden
                Seite.Controls.Add(Zeile)
                Zeilen(k - 1).Add(Zeile)
            Next
            Kanaele.TabPages.Add(Seite)
        Next
        PanelValues.Controls.Add(Kanaele)
        PanelValues.AutoSize = True
        Anweisung.Dock = DockStyle.Fill
        Anweisung.Text = "Configure... sets a channel's baud rate and message objects and opens it. " & _
                         "Send transmits a transmit object's bytes; receive objects show what arrives."
        GroupBoxInstructions.Controls.Add(Anweisung)
        Me.ShowConfiguration = False
        ShowConfigurationToolStripMenuItem.Visible = False
        Me.ShowInstructions = True
        ' Mono shrinks an auto-sized form of docked panels to no width.
        Me.AutoSize = False
        Me.ClientSize = New Size(PanelValues.Padding.Horizontal + Kanaele.Width, _
                                 MenuStrip1.Height + PanelValues.Height + PanelInstructions.Height + _
                                 PanelAbstandhalterUnten.Height + StatusStrip1.Height)
        Me.CenterToParent()
    End Sub

    Private Sub Konfigurieren(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Konf As CANKonfiguration = Konfigurationen(CInt(CType(sender, Button).Tag) - 1)
        Konf.Show()
        Konf.BringToFront()
    End Sub

    Private Sub OpenInterface(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Konf As CANKonfiguration = CType(sender, CANKonfiguration)
        Dim k As Integer = Konf.Kanalnummer
        Dim Init(CanConfigChannel.MessageObjectsPerChannel) As Integer
        Dim Maske As Integer
        Dim n As Integer
        Dim Zeile As CanChannel

        Init(0) = CInt(Konf.Baudrate)
        For Each m As CanConfigChannel In Konf.MessageObjects
            n = m.MessageObjectNummer
            Zeile = Zeilen(k - 1)(n - 1)
            Init(n) = m.MessageObjectIdentifier
            If m.MessageObjectIdentifierSize = CanConfigChannel.MessagObjectIdentifierSizes.n29Bit Then
                Init(n) = Init(n) Or &H20000000
            End If
            Zeile.Enabled = m.MessageObjectEnabled
            Zeile.Direction = m.MessageObjectDirection
            If m.MessageObjectEnabled Then
                Zeile.Identifier = Hex(m.MessageObjectIdentifier)
                Maske = Maske Or 1 << (n - 1)
                If Zeile.Direction = CanConfigChannel.MessageObjectDirections.Transmit Then
                    Maske = Maske Or 1 << (n + 15)
                End If
            Else
                Zeile.Identifier = "-"
            End If
        Next
        Schreiben(Parameter.CAN.AktuellerKanal, k)
        Schreiben(Parameter.CAN.Initialisierung, Init)
        Schreiben(Parameter.CAN.Kanal1MessageObjKonfig + k - 1, Maske)
        Schreiben(Parameter.CAN.Kanal1Zustand + k - 1, _
                  CInt(Parameter.CAN_ZUSTAENDE.Initialisierung))
        Konf.Zustand = Parameter.CAN_ZUSTAENDE.Initialisierung
    End Sub

    Private Sub CloseInterface(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Konf As CANKonfiguration = CType(sender, CANKonfiguration)
        Schreiben(Parameter.CAN.Kanal1Zustand + Konf.Kanalnummer - 1, _
                  CInt(Parameter.CAN_ZUSTAENDE.InterfaceDeaktiviert))
        Konf.Zustand = Parameter.CAN_ZUSTAENDE.InterfaceDeaktiviert
        For Each Zeile As CanChannel In Zeilen(Konf.Kanalnummer - 1)
            Zeile.Enabled = False
        Next
    End Sub

    Private Sub Senden(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Zeile As CanChannel = CType(sender, CanChannel)
        Dim Daten(1) As Integer
        Buffer.BlockCopy(Zeile.Bytes, 0, Daten, 0, 8)
        Schreiben(Parameter.CAN.AktuellerKanal, Zeile.CanChannelNumber)
        Schreiben(Parameter.CAN.Transmit, Zeile.MessageObjectNumber, Zeile.Dlc, Daten(0), Daten(1))
        Schreiben(Parameter.CAN.Kanal1Zustand + Zeile.CanChannelNumber - 1, _
                  CInt(Parameter.CAN_ZUSTAENDE.Senden))
    End Sub

    Private Sub AdwinTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdwinTimer.Tick
        Dim Block() As Integer
        Dim Empfang(135) As Byte
        Dim Empfangsblock As Integer
        Dim Dlc As Byte

        Try
            If Me.Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                Block = Modul.Adwin.Datas(Parameter.Data.ModData).GetAsInteger(Modul.Modulsteckplatz * Parameter.DSL + 1, _
                                                          Parameter.CAN.Kanal2Receive + 33)
                For k As Integer = 1 To Zeilen.Count
                    Zustandsanzeigen(k - 1).Text = ZustandsTexte(Block(k - 1))
                    If k = 1 Then
                        Empfangsblock = Parameter.CAN.Kanal1Receive
                    Else
                        Empfangsblock = Parameter.CAN.Kanal2Receive
                    End If
                    Buffer.BlockCopy(Block, (Empfangsblock - 1) * 4, Empfang, 0, 136)
                    For Each Zeile As CanChannel In Zeilen(k - 1)
                        Dlc = Empfang(119 + Zeile.MessageObjectNumber)
                        If Zeile.Enabled AndAlso _
                           Zeile.Direction = CanConfigChannel.MessageObjectDirections.Receive AndAlso _
                           Dlc > 0 Then
                            Dim Bytes(Dlc - 1) As Byte
                            Array.Copy(Empfang, (Zeile.MessageObjectNumber - 1) * 8, Bytes, 0, Dlc)
                            Zeile.Bytes = Bytes
                        End If
                    Next
                Next
            End If
        Catch ex As ADwin.Driver.ADwinSystemException
            Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
        End Try
    End Sub

    Protected Overrides Sub VerbindungszustandGeaendert()
        TimerSchalten(Me, EventArgs.Empty)
        PanelValues.Enabled = Verbindungszustand <> Parameter.VerbindungsZustaende.Gestoert
    End Sub

    Private Sub TimerSchalten(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        AdwinTimer.Enabled = Visible AndAlso Verbindungszustand = Parameter.VerbindungsZustaende.OK
    End Sub

    ''' <summary>
    ''' Mono validates every child as a window closes, Windows only the active control; the rows'
    ''' "--" boxes would throw there.
    ''' </summary>
    Public Overrides Function ValidateChildren() As Boolean
        Return Validate()
    End Function

    Private Sub CAN_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        AdwinTimer.Dispose()
    End Sub

    ''' <summary>
    ''' Open interfaces are closed. A user close only hides the window, so it can be shown again;
    ''' Basisformular raises SubFormClosing for every close reason.
    ''' </summary>
    Private Sub CAN_FormClosing(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                Handles Me.FormClosing
        For Each Konf As CANKonfiguration In Konfigurationen
            If Konf.Zustand <> Parameter.CAN_ZUSTAENDE.InterfaceDeaktiviert Then Konf.CloseInterface()
            Konf.Hide()
        Next
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
End Class
