''' <summary>
''' DIO/OPT window: the module's digital channels on one DIL control. The inputs are read by timer
''' from +81, a switched output writes all channels to +1, and a changed direction writes one bit
''' per channel (eight per group, set = output) to +33. The tile is passed in Tag.
''' </summary>
Public Class Dio32
    Inherits Basisformular

    Private WithEvents Dil As New UCDIL
    Private WithEvents AdwinTimer As New Timer With {.Interval = 300}

    Protected Overrides Sub Basisformular_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.Basisformular_Load(sender, e)
        Dil.Kanaele = CType(Modul.Modulkanalanzahl, UCDIL.eKanaele)
        Dil.IoGruppe = UCDIL.eIoGruppe.k8
        Dil.EinAusgang = EinAusgang(Modul.Modultyp, Modul.Modulcode)
        Dil.Location = New Point(7, 0)
        ' UCDIL takes the size its channels need on any size change.
        Dil.Size = Size.Empty
        Me.PanelValues.Controls.Add(Dil)
        Me.ShowConfiguration = False
        Me.ShowConfigurationToolStripMenuItem.Visible = False
        Me.GroupBoxInstructions.Controls.Add(New Label With {.Dock = DockStyle.Fill, .Text = _
            "The LEDs show the inputs. Click a switch to set an output, INPUT/OUTPUT to set the direction of eight channels."})
        Me.ShowInstructions = Dil.EinAusgang = UCDIL.eEinAusgang.eaEinAusgang
        ' Mono sizes an auto-sized form by its undocked controls only, so the width is set here and
        ' the form only grows with the docked panels.
        Me.AutoSizeMode = AutoSizeMode.GrowOnly
        Me.ClientSize = New Size(Dil.Right + 7, 0)
        VerbindungszustandGeaendert()
    End Sub

    Private Sub Dil_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dil.SizeChanged
        Me.PanelValues.Height = Dil.Height + 10
    End Sub

    ''' <summary>
    ''' Input-only and output-only modules by type and code; every other module has both, set per
    ''' group of eight channels.
    ''' </summary>
    Private Shared Function EinAusgang(ByVal Typ As Parameter.Modultypen, ByVal Code As Integer) As UCDIL.eEinAusgang
        Select Case If(Typ = Parameter.Modultypen.PRO2, 1000, 0) + Code
            Case 1005, 1008, 2, 15, 37
                Return UCDIL.eEinAusgang.eaEingang
            Case 1006, 1007, 33, 34
                Return UCDIL.eEinAusgang.eaAusgang
            Case Else
                Return UCDIL.eEinAusgang.eaEinAusgang
        End Select
    End Function

    Protected Overrides Sub VerbindungszustandGeaendert()
        Dim Verbunden As Boolean = Me.Verbindungszustand = Parameter.VerbindungsZustaende.OK
        Dil.Enabled = Verbunden
        ' An output-only module has nothing to read.
        AdwinTimer.Enabled = Verbunden AndAlso Dil.EinAusgang <> UCDIL.eEinAusgang.eaAusgang
    End Sub

    Private Sub AdwinTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdwinTimer.Tick
        Try
            Dim Eingaenge As Long = Modul.Adwin.Datas(Parameter.Data.ModData).GetAsInteger(Modul.Modulsteckplatz * Parameter.DSL + 81, 1)(0) And &HFFFFFFFFL
            ' Channels set to output keep their switch positions.
            Dil.Wert = (Eingaenge And Not Dil.IoWert) Or (Dil.Wert And Dil.IoWert)
        Catch ex As ADwin.Driver.ADwinSystemException
            Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
        End Try
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        AdwinTimer.Dispose()
        MyBase.OnFormClosed(e)
    End Sub

    Private Sub Dil_WertHatSichGeaendert(ByVal sender As Object, ByVal wert As Long) Handles Dil.WertHatSichGeaendert
        Schreiben(1, wert)
    End Sub

    Private Sub Dil_IoHatSichGeaendert(ByVal sender As Object, ByVal io As Long) Handles Dil.IoHatSichGeaendert
        Schreiben(33, io)
    End Sub

    Private Shadows Sub Schreiben(ByVal Offset As Integer, ByVal Bits As Long)
        Try
            ' Bits 0 to 31 as one Int32 word: channel 31 is the sign bit.
            Modul.Adwin.Datas(Parameter.Data.ModData).SetAsInteger(Modul.Modulsteckplatz * Parameter.DSL + Offset, 1, New Integer() {CInt((Bits Xor &H80000000L) - &H80000000L)})
        Catch ex As ADwin.Driver.ADwinSystemException
            Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
        End Try
    End Sub
End Class
