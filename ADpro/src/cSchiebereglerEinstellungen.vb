''' <summary>
''' A modal dialog that edits the settings of a Schieberegler: orientation, range, value, step,
''' border, labelling, major and minor lines, slider knob and slot. Execute loads every property
''' into a control, shows the form, and returns whether anything was written. Each handler writes
''' its control's value straight into the object held in Edit_Schieberegler and sets Geaendert. Many
''' handlers then read the value back into the control, so any adjustment made by the object's
''' setter is shown. Execute must run before any handler, since all of them use Edit_Schieberegler.
''' Closing the form reverts nothing, so every change already written stays.
''' </summary>
Public Class cSchiebereglerEinstellungen

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The object being edited, set by Execute and read or written by every event handler.
    ''' </summary>
    Private Edit_Schieberegler As Schieberegler
    ''' <summary>
    ''' Set True by each handler that writes to the object and returned by Execute; it is reset only
    ''' in Execute, just before the form is shown.
    ''' </summary>
    Private Geaendert As Boolean

    ''' <summary>
    ''' Fills all controls from S, shows the form modally and returns True if any handler wrote a
    ''' value after the reset on the line before ShowDialog. Nothing is copied back at the end,
    ''' because the handlers have already written into the object while the dialog was open.
    ''' </summary>
    Public Function Execute(ByRef S As Schieberegler) As Boolean
        Edit_Schieberegler = S
        SB1.Panels(0).Text = "Schieberegler"
        SB1.Panels(1).Text = "Version : " & Edit_Schieberegler.VersionsInfo
        SB1.Panels(2).Text = ""
        ' Both radio buttons are set from the same enum value, and each assignment can raise the
        ' shared CheckedChanged handler. That handler reads RBVertikal, so the object ends up with
        ' the same orientation it started with.
        RBVertikal.Checked = (Edit_Schieberegler.Ausrichtung = eAusrichtung.Vertikal)
        RBHorizontal.Checked = (Edit_Schieberegler.Ausrichtung = eAusrichtung.Horizontal)
        CBUmgekehrt.Checked = Edit_Schieberegler.Umgekehrt
        TBMin.Text = Edit_Schieberegler.Min.ToString
        TBMax.Text = Edit_Schieberegler.Max.ToString
        TBWert.Text = Edit_Schieberegler.Wert.ToString
        TBSchrittweite.Text = Edit_Schieberegler.Schrittweite.ToString
        NRandbreite.Text = Edit_Schieberegler.Randbreite.ToString
        ' The combo box lists the enum's member names, so the Text assignment on the next line
        ' selects the matching entry. The SelectedIndexChanged handler turns that name back into
        ' the member with Enum.Parse.
        CBRand.Items.AddRange([Enum].GetNames(GetType(System.Windows.Forms.Border3DStyle)))
        CBRand.Text = [Enum].GetName(GetType(System.Windows.Forms.Border3DStyle), Edit_Schieberegler.Rand)
        NAbstand.Text = Edit_Schieberegler.Beschriftung.Abstand.ToString
        TBEinheit.Text = Edit_Schieberegler.Beschriftung.Einheit
        TBFormat.Text = Edit_Schieberegler.Beschriftung.Format
        PFarbe.BackColor = Edit_Schieberegler.Beschriftung.Farbe
        CBSeiten.Items.AddRange([Enum].GetNames(GetType(eSeiten)))
        CBSeiten.Text = [Enum].GetName(GetType(eSeiten), Edit_Schieberegler.Beschriftung.Seiten)
        CBLinienSeiten.Items.AddRange([Enum].GetNames(GetType(eSeiten)))
        CBLinienSeiten.Text = [Enum].GetName(GetType(eSeiten), Edit_Schieberegler.Linien.Seiten)
        NHLAbstand.Text = Edit_Schieberegler.Linien.Hauptlinien.Abstand.ToString
        NHLBreite.Text = Edit_Schieberegler.Linien.Hauptlinien.Breite.ToString
        NHLLaenge.Text = Edit_Schieberegler.Linien.Hauptlinien.Laenge.ToString
        NHLSchritte.Text = Edit_Schieberegler.Linien.Hauptlinien.Schritte.ToString
        PHLFarbe.BackColor = Edit_Schieberegler.Linien.Hauptlinien.Farbe
        NULAbstand.Text = Edit_Schieberegler.Linien.Unterlinien.Abstand.ToString
        NULBreite.Text = Edit_Schieberegler.Linien.Unterlinien.Breite.ToString
        NULLaenge.Text = Edit_Schieberegler.Linien.Unterlinien.Laenge.ToString
        NULSChritte.Text = Edit_Schieberegler.Linien.Unterlinien.Schritte.ToString
        PULFarbe.BackColor = Edit_Schieberegler.Linien.Unterlinien.Farbe
        NSBreite.Text = Edit_Schieberegler.Schieber.Breite.ToString
        NSHoehe.Text = Edit_Schieberegler.Schieber.Hoehe.ToString
        PSFarbe.BackColor = Edit_Schieberegler.Schieber.Farbe
        PSFocusFarbe.BackColor = Edit_Schieberegler.Schieber.FocusFarbe
        CBSTyp.Items.AddRange([Enum].GetNames(GetType(eSchiebertyp)))
        CBSTyp.Text = [Enum].GetName(GetType(eSchiebertyp), Edit_Schieberegler.Schieber.Typ)
        NSchlBreite.Text = Edit_Schieberegler.Schlitz.Breite.ToString
        NSchlPosition.Text = Edit_Schieberegler.Schlitz.Position.ToString
        PSchlFarbe.BackColor = Edit_Schieberegler.Schlitz.Farbe
        CBSchlRand.Items.AddRange([Enum].GetNames(GetType(System.Windows.Forms.Border3DStyle)))
        CBSchlRand.Text = [Enum].GetName(GetType(System.Windows.Forms.Border3DStyle), Edit_Schieberegler.Schlitz.Rand)
        CBSChlAutomatisch.Checked = Edit_Schieberegler.Schlitz.PositionAuto
        ' Manual slot position can be edited only while automatic positioning is off;
        ' CBSChlAutomatisch_CheckedChanged keeps the same rule.
        NSchlPosition.Enabled = Not CBSChlAutomatisch.Checked
        ' The reset has to follow the loading above, because those assignments can raise the
        ' change handlers, which set Geaendert. Without it, Execute could report a change when the
        ' user touched nothing.
        Geaendert = False
        ' ShowDialog blocks until the form closes, and all edits happen in the handlers during
        ' this call.
        Me.ShowDialog()
        Return Geaendert
    End Function

    ''' <summary>
    ''' Shared by both radio buttons, so one switch raises it twice: once for the button being
    ''' cleared and once for the button being checked. Both calls read RBVertikal, so both write the
    ''' same value. For example, when Horizontal is clicked, RBVertikal.Checked is False in both
    ''' calls, and Horizontal is written twice.
    ''' </summary>
    Private Sub RBVertikal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBHorizontal.CheckedChanged, RBVertikal.CheckedChanged
        If RBVertikal.Checked Then
            Edit_Schieberegler.Ausrichtung = eAusrichtung.Vertikal
        Else
            Edit_Schieberegler.Ausrichtung = eAusrichtung.Horizontal
        End If
        Geaendert = True
    End Sub

    Private Sub CBUmgekehrt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBUmgekehrt.CheckedChanged
        Edit_Schieberegler.Umgekehrt = CBUmgekehrt.Checked
        Geaendert = True
    End Sub

    ''' <summary>
    ''' Runs when focus leaves a text box or a numeric field; the sender selects the property. The
    ''' text is parsed and stored, then the property is read back into the field so the field shows
    ''' what the object kept. If parsing or the setter throws, the catch cancels the focus change.
    ''' For example, typing "abc" into TBMin makes Double.Parse fail, so focus stays in TBMin and an
    ''' error box appears.
    ''' </summary>
    Private Sub TBMin_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBMin.Validating, TBMax.Validating, TBWert.Validating, TBSchrittweite.Validating, NRandbreite.Validating, NAbstand.Validating, TBFormat.Validating, TBEinheit.Validating, NHLAbstand.Validating, NHLBreite.Validating, NHLLaenge.Validating, NHLSchritte.Validating, NULAbstand.Validating, NULBreite.Validating, NULLaenge.Validating, NULSChritte.Validating, NSBreite.Validating, NSHoehe.Validating, NSchlBreite.Validating, NSchlPosition.Validating

        Try
            If sender Is TBMin Then
                ' Double.Parse uses the current culture, so the decimal separator must match the
                ' system settings; the read-back shows the stored value in that same format.
                Edit_Schieberegler.Min = Double.Parse(TBMin.Text)
                TBMin.Text = Edit_Schieberegler.Min.ToString
            ElseIf sender Is TBMax Then
                Edit_Schieberegler.Max = Double.Parse(TBMax.Text)
                TBMax.Text = Edit_Schieberegler.Max.ToString
            ElseIf sender Is TBWert Then
                Edit_Schieberegler.Wert = Double.Parse(TBWert.Text)
                TBWert.Text = Edit_Schieberegler.Wert.ToString
            ElseIf sender Is TBSchrittweite Then
                Edit_Schieberegler.Schrittweite = Double.Parse(TBSchrittweite.Text)
                TBSchrittweite.Text = Edit_Schieberegler.Schrittweite.ToString
            ElseIf sender Is NRandbreite Then
                ' Integer.Parse rejects text with a fractional part, such as "2.5", so a fraction
                ' typed into a numeric field cancels validation instead of being rounded.
                Edit_Schieberegler.Randbreite = Integer.Parse(NRandbreite.Text)
                NRandbreite.Text = Edit_Schieberegler.Randbreite.ToString
            ElseIf sender Is NAbstand Then
                Edit_Schieberegler.Beschriftung.Abstand = Integer.Parse(NAbstand.Text)
                NAbstand.Text = Edit_Schieberegler.Beschriftung.Abstand.ToString
            ElseIf sender Is TBFormat Then
                ' Format and unit are stored as typed, with no parsing, so this branch fails only
                ' if the setter throws.
                Edit_Schieberegler.Beschriftung.Format = TBFormat.Text
                TBFormat.Text = Edit_Schieberegler.Beschriftung.Format
            ElseIf sender Is TBEinheit Then
                Edit_Schieberegler.Beschriftung.Einheit = TBEinheit.Text
                TBEinheit.Text = Edit_Schieberegler.Beschriftung.Einheit
            ElseIf sender Is NHLAbstand Then
                Edit_Schieberegler.Linien.Hauptlinien.Abstand = Integer.Parse(NHLAbstand.Text)
                NHLAbstand.Text = Edit_Schieberegler.Linien.Hauptlinien.Abstand.ToString
            ElseIf sender Is NHLBreite Then
                Edit_Schieberegler.Linien.Hauptlinien.Breite = Integer.Parse(NHLBreite.Text)
                NHLBreite.Text = Edit_Schieberegler.Linien.Hauptlinien.Breite.ToString
            ElseIf sender Is NHLLaenge Then
                Edit_Schieberegler.Linien.Hauptlinien.Laenge = Integer.Parse(NHLLaenge.Text)
                NHLLaenge.Text = Edit_Schieberegler.Linien.Hauptlinien.Laenge.ToString
            ElseIf sender Is NHLSchritte Then
                Edit_Schieberegler.Linien.Hauptlinien.Schritte = Integer.Parse(NHLSchritte.Text)
                NHLSchritte.Text = Edit_Schieberegler.Linien.Hauptlinien.Schritte.ToString
            ElseIf sender Is NULAbstand Then
                Edit_Schieberegler.Linien.Unterlinien.Abstand = Integer.Parse(NULAbstand.Text)
                NULAbstand.Text = Edit_Schieberegler.Linien.Unterlinien.Abstand.ToString
            ElseIf sender Is NULBreite Then
                Edit_Schieberegler.Linien.Unterlinien.Breite = Integer.Parse(NULBreite.Text)
                NULBreite.Text = Edit_Schieberegler.Linien.Unterlinien.Breite.ToString
            ElseIf sender Is NULLaenge Then
                Edit_Schieberegler.Linien.Unterlinien.Laenge = Integer.Parse(NULLaenge.Text)
                NULLaenge.Text = Edit_Schieberegler.Linien.Unterlinien.Laenge.ToString
            ElseIf sender Is NULSChritte Then
                Edit_Schieberegler.Linien.Unterlinien.Schritte = Integer.Parse(NULSChritte.Text)
                NULSChritte.Text = Edit_Schieberegler.Linien.Unterlinien.Schritte.ToString
            ElseIf sender Is NSBreite Then
                Edit_Schieberegler.Schieber.Breite = Integer.Parse(NSBreite.Text)
                NSBreite.Text = Edit_Schieberegler.Schieber.Breite.ToString
            ElseIf sender Is NSHoehe Then
                Edit_Schieberegler.Schieber.Hoehe = Integer.Parse(NSHoehe.Text)
                NSHoehe.Text = Edit_Schieberegler.Schieber.Hoehe.ToString
            ElseIf sender Is NSchlBreite Then
                Edit_Schieberegler.Schlitz.Breite = Integer.Parse(NSchlBreite.Text)
                NSchlBreite.Text = Edit_Schieberegler.Schlitz.Breite.ToString
            ElseIf sender Is NSchlPosition Then
                Edit_Schieberegler.Schlitz.Position = Integer.Parse(NSchlPosition.Text)
                NSchlPosition.Text = Edit_Schieberegler.Schlitz.Position.ToString
            End If
            ' Reached only when the parse and the assignment succeeded. It is set even when the
            ' value did not change, because Validating runs every time the field loses focus.
            Geaendert = True
        Catch ex As Exception
            ' Cancelling keeps focus in the field until a valid value is entered.
            e.Cancel = True
            MessageBox.Show("Falscher Wert", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on each spin or keyed change of a numeric field and stores its Value in the matching
    ''' property. Writing the stored value back raises ValueChanged again only if it differs, which
    ''' happens when the setter changed the value. The second call then stores the adjusted value,
    ''' which no longer differs, so the loop stops.
    ''' </summary>
    Private Sub NRandbreite_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NRandbreite.ValueChanged, NAbstand.ValueChanged, NHLAbstand.ValueChanged, NHLBreite.ValueChanged, NHLLaenge.ValueChanged, NHLSchritte.ValueChanged, NULAbstand.ValueChanged, NULBreite.ValueChanged, NULLaenge.ValueChanged, NULSChritte.ValueChanged, NSBreite.ValueChanged, NSHoehe.ValueChanged, NSchlBreite.ValueChanged, NSchlPosition.ValueChanged
        If sender Is NRandbreite Then
            Edit_Schieberegler.Randbreite = NRandbreite.Value
            NRandbreite.Value = Edit_Schieberegler.Randbreite
        ElseIf sender Is NAbstand Then
            Edit_Schieberegler.Beschriftung.Abstand = NAbstand.Value
            NAbstand.Value = Edit_Schieberegler.Beschriftung.Abstand
        ElseIf sender Is NHLAbstand Then
            Edit_Schieberegler.Linien.Hauptlinien.Abstand = NHLAbstand.Value
            NHLAbstand.Value = Edit_Schieberegler.Linien.Hauptlinien.Abstand
        ElseIf sender Is NHLBreite Then
            Edit_Schieberegler.Linien.Hauptlinien.Breite = NHLBreite.Value
            NHLBreite.Value = Edit_Schieberegler.Linien.Hauptlinien.Breite
        ElseIf sender Is NHLLaenge Then
            Edit_Schieberegler.Linien.Hauptlinien.Laenge = NHLLaenge.Value
            NHLLaenge.Value = Edit_Schieberegler.Linien.Hauptlinien.Laenge
        ElseIf sender Is NHLSchritte Then
            Edit_Schieberegler.Linien.Hauptlinien.Schritte = NHLSchritte.Value
            NHLSchritte.Value = Edit_Schieberegler.Linien.Hauptlinien.Schritte
        ElseIf sender Is NULAbstand Then
            Edit_Schieberegler.Linien.Unterlinien.Abstand = NULAbstand.Value
            NULAbstand.Value = Edit_Schieberegler.Linien.Unterlinien.Abstand
        ElseIf sender Is NULBreite Then
            Edit_Schieberegler.Linien.Unterlinien.Breite = NULBreite.Value
            NULBreite.Value = Edit_Schieberegler.Linien.Unterlinien.Breite
        ElseIf sender Is NULLaenge Then
            Edit_Schieberegler.Linien.Unterlinien.Laenge = NULLaenge.Value
            NULLaenge.Value = Edit_Schieberegler.Linien.Unterlinien.Laenge
        ElseIf sender Is NULSChritte Then
            Edit_Schieberegler.Linien.Unterlinien.Schritte = NULSChritte.Value
            NULSChritte.Value = Edit_Schieberegler.Linien.Unterlinien.Schritte
        ElseIf sender Is NSBreite Then
            Edit_Schieberegler.Schieber.Breite = NSBreite.Value
            NSBreite.Value = Edit_Schieberegler.Schieber.Breite
        ElseIf sender Is NSHoehe Then
            Edit_Schieberegler.Schieber.Hoehe = NSHoehe.Value
            NSHoehe.Value = Edit_Schieberegler.Schieber.Hoehe
        ElseIf sender Is NSchlBreite Then
            Edit_Schieberegler.Schlitz.Breite = NSchlBreite.Value
            NSchlBreite.Value = Edit_Schieberegler.Schlitz.Breite
        ElseIf sender Is NSchlPosition Then
            Edit_Schieberegler.Schlitz.Position = NSchlPosition.Value
            NSchlPosition.Value = Edit_Schieberegler.Schlitz.Position
        End If
        Geaendert = True
    End Sub

    ''' <summary>
    ''' Parses the selected name back into its enum member for the sender's property. The items come
    ''' from Enum.GetNames in Execute, so a selected entry always matches a member.
    ''' </summary>
    Private Sub CBRand_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBRand.SelectedIndexChanged, CBSeiten.SelectedIndexChanged, CBLinienSeiten.SelectedIndexChanged, CBSTyp.SelectedIndexChanged, CBSchlRand.SelectedIndexChanged
        If sender Is CBRand Then
            Edit_Schieberegler.Rand = [Enum].Parse(GetType(System.Windows.Forms.Border3DStyle), CBRand.Text)
        ElseIf sender Is CBSeiten Then
            Edit_Schieberegler.Beschriftung.Seiten = [Enum].Parse(GetType(eSeiten), CBSeiten.Text)
        ElseIf sender Is CBLinienSeiten Then
            Edit_Schieberegler.Linien.Seiten = [Enum].Parse(GetType(eSeiten), CBLinienSeiten.Text)
        ElseIf sender Is CBSTyp Then
            Edit_Schieberegler.Schieber.Typ = [Enum].Parse(GetType(eSchiebertyp), CBSTyp.Text)
        ElseIf sender Is CBSchlRand Then
            Edit_Schieberegler.Schlitz.Rand = [Enum].Parse(GetType(System.Windows.Forms.Border3DStyle), CBSchlRand.Text)
        End If
        Geaendert = True
    End Sub

    ''' <summary>
    ''' Opens FormFarbe with the clicked panel's colour. Only on OK are the panel and the matching
    ''' colour property updated and Geaendert set, so a cancel leaves everything as it was. The
    ''' sender's panel selects which property changes.
    ''' </summary>
    Private Sub PFarbe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PFarbe.Click, PHLFarbe.Click, PULFarbe.Click, PSFarbe.Click, PSFocusFarbe.Click, PSchlFarbe.Click
        Dim F As FormFarbe

        F = New FormFarbe
        F.Color = CType(sender, Panel).BackColor
        If F.ShowDialog = Windows.Forms.DialogResult.OK Then
            Geaendert = True
            CType(sender, Panel).BackColor = F.Color
            If sender Is PFarbe Then
                Edit_Schieberegler.Beschriftung.Farbe = F.Color
            ElseIf sender Is PHLFarbe Then
                Edit_Schieberegler.Linien.Hauptlinien.Farbe = F.Color
            ElseIf sender Is PULFarbe Then
                Edit_Schieberegler.Linien.Unterlinien.Farbe = F.Color
            ElseIf sender Is PSFarbe Then
                Edit_Schieberegler.Schieber.Farbe = F.Color
            ElseIf sender Is PSFocusFarbe Then
                Edit_Schieberegler.Schieber.FocusFarbe = F.Color
            ElseIf sender Is PSchlFarbe Then
                Edit_Schieberegler.Schlitz.Farbe = F.Color
            End If
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here on
        ' both the OK and the cancel path.
        F.Dispose()
    End Sub

    ''' <summary>
    ''' Switching automatic slot positioning on disables manual position entry, and switching it off
    ''' enables it again.
    ''' </summary>
    Private Sub CBSChlAutomatisch_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBSChlAutomatisch.CheckedChanged
        Edit_Schieberegler.Schlitz.PositionAuto = CBSChlAutomatisch.Checked
        NSchlPosition.Enabled = Not CBSChlAutomatisch.Checked
        Geaendert = True
    End Sub

    ''' <summary>
    ''' Only closes the form; changes already written stay, and Execute reports them through
    ''' Geaendert.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The dialog opens with the slider's current font and writes the new font back only on OK.
    ''' </summary>
    Private Sub BFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BFont.Click
        FontDialog.Font = Edit_Schieberegler.Font
        If FontDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Edit_Schieberegler.Font = FontDialog.Font
            Geaendert = True
        End If
    End Sub
End Class
