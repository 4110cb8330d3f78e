''' <summary>
''' Counter window of the PRO2 CNT modules: four channels, each with its configuration word (+33 to
''' +36) and its counter, PWM frequency and duty cycle, read by timer from +81 (four words per
''' channel: counter, period, high time, spare). A clear writes the channel mask to +38. The tile
''' is passed in Tag.
''' </summary>
Public Class CNT
    Inherits Basisformular

    Private Const Kanalanzahl As Integer = 4
    ''' <summary>
    ''' Period and high time are counted in ticks of 40 MHz, as on the CO4.
    ''' </summary>
    Private Const Takt As Double = 40000000
    Private ReadOnly Kanaele(Kanalanzahl - 1) As CntChannel
    Private WithEvents AdwinTimer As New Timer With {.Interval = 300}

    Protected Overrides Sub Basisformular_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.Basisformular_Load(sender, e)
        Dim Konfiguration As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False, .Location = New Point(6, 16)}
        Dim Werte As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False, .Location = New Point(7, 0)}
        Konfiguration.Controls.Add(New CntConfigLeft)
        Werte.Controls.Add(New CntLeft)
        For i As Integer = 0 To Kanalanzahl - 1
            ' Subscribed before the channel loads: its Load sends the first configuration.
            Dim Kanalkonfiguration As New CntConfigChannel(i + 1)
            AddHandler Kanalkonfiguration.CntConfigurationChanged, AddressOf KonfigurationSchreiben
            Konfiguration.Controls.Add(Kanalkonfiguration)
            Kanaele(i) = New CntChannel(i + 1)
            AddHandler Kanaele(i).CntClearCounter, AddressOf ZaehlerLoeschen
            Werte.Controls.Add(Kanaele(i))
        Next
        Me.GroupBoxConfiguration.Controls.Add(Konfiguration)
        Me.PanelValues.Controls.Add(Werte)
        Me.PanelConfiguration.Height = Konfiguration.PreferredSize.Height + 22
        Me.PanelValues.Height = Werte.PreferredSize.Height + 5
        Me.GroupBoxInstructions.Controls.Add(New Label With {.Dock = DockStyle.Fill, .Text = _
            "A changed setting is sent to the module at once. Clear Counter sets the channel's counter to 0."})
        ' Mono sizes an auto-sized form by its undocked controls only (see Dio32).
        Me.AutoSizeMode = AutoSizeMode.GrowOnly
        Me.ClientSize = New Size(Konfiguration.PreferredSize.Width + 22, 0)
        VerbindungszustandGeaendert()
    End Sub

    Protected Overrides Sub VerbindungszustandGeaendert()
        AdwinTimer.Enabled = Me.Verbindungszustand = Parameter.VerbindungsZustaende.OK
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        AdwinTimer.Dispose()
        MyBase.OnFormClosed(e)
    End Sub

    Private Sub AdwinTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdwinTimer.Tick
        Try
            Dim Werte() As Integer = Modul.Adwin.Datas(Parameter.Data.ModData).GetAsInteger(Modul.Modulsteckplatz * Parameter.DSL + Parameter.PRO2_CNT.ZaehlerWerte, Kanalanzahl * 4)
            For i As Integer = 0 To Kanalanzahl - 1
                Dim Periode As Integer = Werte(4 * i + 1)
                Kanaele(i).Counter = Werte(4 * i)
                ' No period measured (no signal): frequency and duty cycle show 0.
                Kanaele(i).Frequency = If(Periode = 0, 0, Takt / Periode)
                Kanaele(i).DutyCycle = If(Periode = 0, 0, 100.0 * Werte(4 * i + 2) / Periode)
            Next
        Catch ex As ADwin.Driver.ADwinSystemException
            Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
        End Try
    End Sub

    Private Sub KonfigurationSchreiben(ByVal sender As Object, ByVal e As CntConfigEventArgs)
        Schreiben(e.Index, e.Kanalkonfiguration)
    End Sub

    Private Sub ZaehlerLoeschen(ByVal sender As Object, ByVal e As CntClearEventArgs)
        Schreiben(e.Index, e.Kanalmatrix)
    End Sub
End Class
