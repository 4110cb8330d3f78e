' A Windows Forms slider control draws a scale of main and sub divisions along a vertical or
' horizontal track, with a slot and a knob, and maps the knob's pixel position to a numeric Wert
' between Min and Max. Unterteilungen_anlegen turns the range, the tick counts, the margin and the
' control size into an array of divisions, each with a pixel position and a value. Most setters of
' those inputs rerun it, and every resize does too. It ends by calling WertNachPos, which clamps
' Wert and derives the knob position pos from it. OnPaint draws everything from that array and
' pos, and it stores the knob rectangle that the mouse hit test uses. Mouse clicks and drags set
' pos from the pointer and PosNachPos snaps it to a division, arrow keys step through divisions or
' by Schrittweite, and value changes are reported through WertHatSichGeaendert.
Option Strict On
Option Explicit On 

Imports System.Drawing

<System.ComponentModel.DefaultEvent("WertHatSichGeaendert"), System.ComponentModel.Designer(GetType(VALDAVIOControlDesignerSchieberegler))> Partial Public Class Schieberegler
    ''' <summary>
    ''' Knob position in pixels along the track, counted from the inner edge of the start margin. 0
    ''' is the top or left end of the track and platz (the track length) is the bottom or right end.
    ''' Drawing adds pRandBreite back, and the mouse handlers subtract it.
    ''' </summary>
    Friend pos As Integer
    ''' <summary>
    ''' Recomputed on every OnPaint; inavlidatepos and OnMouseDown use the value from the last
    ''' paint.
    ''' </summary>
    Private Mitte As Integer ' x-Position für die vertikale Darstellung, y-Position für die horizontale Darstellung der Mitte des Controls
    ''' <summary>
    ''' Set when a left click lands on the knob and cleared on mouse up; OnMouseDown drags the knob
    ''' only while it is set.
    ''' </summary>
    Private drawDown As Boolean = False ' wurde die Maus auf dem Control geklickt 

    ' Properties --------------------------------------------------------------------------------------------------
    Private pMin As Double = 0
    Private pMax As Double = 100
    Private pWert As Double = 50
    ''' <summary>
    ''' At 0, Wert always snaps to a division. Above 0, WertNachPos places the knob continuously and
    ''' the arrow keys step by this amount.
    ''' </summary>
    Private pSchrittweite As Double
    Private pSchlitz As New CSchlitz(Me)
    Private pLinien As New cLinien(Me)
    Private pBeschriftung As New cBeschriftung(Me)
    Private pRand As Windows.Forms.Border3DStyle = Windows.Forms.Border3DStyle.Sunken
    Private pSchieber As New cSchieber(Me)
    ''' <summary>
    ''' Normally Min sits at the bottom or right end (pos = platz); when this is set, Max sits there
    ''' instead.
    ''' </summary>
    Private pUmgekehrt As Boolean = False
    ''' <summary>
    ''' OnPaint uses it to choose between the knob's FocusFarbe and Farbe; OnGotFocus and
    ''' OnLostFocus keep it current.
    ''' </summary>
    Private hatFocus As Boolean = False
    ' ---------------------------------------------------------------------------------------------------------------------------------------------
    ' eine Reihe von Properties müssen nicht angepaßt(ausgeblendet) werden, wenn man eine Property nicht anpaßt
    ' werden die Properties mit den Standartwerten des Designers angepaßt, sonst werden die hier angegeben Werte initialisiert
    ' wenn man aber dann eine Eigenschaft explizit als Defaultproperty auszeichnet, dann wird sich nach Aufruf den dialoges und scliessen 
    ' mit OK jede Eigenschaft in diese Kategorie angepaßt => Überschreibung aller im Konstruktor vorgenommenen Einstlungen !!!

    Private Unterteilungen() As cUnterteilung
    ''' <summary>
    ''' Empty space in pixels before and after the track; positions use a track length of Height or
    ''' Width minus twice this value. Unterteilungen holds the divisions built from it, with index 0
    ''' at the bottom or right end and the last one at position 0.
    ''' </summary>
    Private pRandBreite As Integer = 10
    ''' <summary>
    ''' Knob rectangle in client coordinates as last painted. OnMouseDown hit-tests against it, so
    ''' it is empty until the first paint that draws a knob.
    ''' </summary>
    Private SchiebereglerRect As Rectangle
    ' Property---------------------------------
    Private pAusrichtung As eAusrichtung = eAusrichtung.Vertikal
    ''' <summary>
    ''' Raised with Nothing as event data after Wert changes through the Wert setter, the arrow keys
    ''' or the mouse, or through a rebuild of the divisions that clamps or snaps it.
    ''' </summary>
    Public Event WertHatSichGeaendert(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Sub New()
        MyBase.New()
        ' Dieser Aufruf ist erforderlich, um den Windows Form-Designer vorzubereiten.
        Me.InitializeComponent()

    End Sub

    <System.ComponentModel.Category("VALDAVIO")> _
    Public ReadOnly Property VersionsInfo() As String
        Get
            Return "V1.6 by MK"
        End Get
    End Property

    ' ---------------------------------------------------------------------------------------------------------------

    Protected Overrides Sub SetBoundsCore(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal boundsSpecified As System.Windows.Forms.BoundsSpecified)
        ' Every move or resize rebuilds the divisions, because their pixel positions depend on
        ' Width or Height. The rebuild may also clamp or snap Wert and raise WertHatSichGeaendert.
        MyBase.SetBoundsCore(x, y, width, height, boundsSpecified)
        Unterteilungen_anlegen()
        Me.Invalidate()
    End Sub

    ' ---------------------------------------------------------------------------- Properties ------------------------------------------------------
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content), System.ComponentModel.Category("VALDAVIO")> Public ReadOnly Property Schlitz() As CSchlitz
        Get
            Return pSchlitz
        End Get
    End Property
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content), System.ComponentModel.Category("VALDAVIO")> Public ReadOnly Property Beschriftung() As cBeschriftung
        Get
            Return pBeschriftung
        End Get
    End Property
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content), System.ComponentModel.Category("VALDAVIO")> Public ReadOnly Property Linien() As cLinien
        Get
            Return pLinien
        End Get
    End Property
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content), System.ComponentModel.Category("VALDAVIO")> Public ReadOnly Property Schieber() As cSchieber
        Get
            Return pSchieber
        End Get
    End Property

    <System.ComponentModel.DefaultValue(GetType(System.Windows.Forms.Border3DStyle), "Sunken"), System.ComponentModel.Category("VALDAVIO")> Public Property Rand() As Windows.Forms.Border3DStyle
        Get
            Return pRand
        End Get
        Set(ByVal Value As Windows.Forms.Border3DStyle)
            pRand = Value
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(0), System.ComponentModel.Category("VALDAVIO")> Public Property Min() As Double
        Get
            Return pMin
        End Get
        Set(ByVal Value As Double)
            ' Values that are not below the current Max are ignored silently; for example, with
            ' Max 100, setting Min to 150 does nothing. To move the range upward, set Max first or
            ' use SetzeMinMax. The rebuild clamps Wert into the new range.
            If Value <> pMin And Value < pMax Then
                pMin = Value
                Unterteilungen_anlegen()
                Me.Invalidate()
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(100), System.ComponentModel.Category("VALDAVIO")> Public Property Max() As Double
        Get
            Return pMax
        End Get
        Set(ByVal Value As Double)
            ' Mirror of Min: only values above the current Min are taken, so moving the range
            ' below Min needs Min set first or SetzeMinMax.
            If Value <> pMax And Value > pMin Then
                pMax = Value
                Unterteilungen_anlegen()
                Me.Invalidate()
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(0), System.ComponentModel.Category("VALDAVIO")> Public Property Schrittweite() As Double
        Get
            Return pSchrittweite
        End Get
        Set(ByVal Value As Double)
            Dim altpos As Integer
            ' Negative values are ignored. The position is recomputed because switching between 0
            ' and above 0 changes how WertNachPos places the knob, and switching to 0 may snap
            ' Wert to a division. The control repaints only if the position changed.
            If Value <> pSchrittweite And Value >= 0 Then
                pSchrittweite = Value
                altpos = pos
                WertNachPos()
                If pos <> altpos Then
                    Me.Invalidate()
                End If
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(100), System.ComponentModel.Category("VALDAVIO")> Public Property Wert() As Double
        Get
            Return pWert
        End Get
        Set(ByVal Value As Double)
            ' The new value is stored raw. WertNachPos then clamps it to Min..Max and, with
            ' Schrittweite 0, snaps it to the nearest division, so reading Wert afterwards can
            ' return a different number. Only the old and new knob areas are repainted, and the
            ' event comes last so handlers see the final value.
            If Value <> pWert Then
                pWert = Value
                Dim altpos As Integer = pos
                WertNachPos()
                If pos <> altpos Then
                    Me.inavlidatepos(altpos)
                    Me.inavlidatepos(pos)
                End If
                RaiseEvent WertHatSichGeaendert(Me, Nothing)
            End If

        End Set
    End Property

    <System.ComponentModel.DefaultValue(10), System.ComponentModel.Category("VALDAVIO")> Public Property Randbreite() As Integer
        Get
            Return pRandBreite
        End Get
        Set(ByVal Value As Integer)
            ' For example, a vertical control 40 px high rejects 15 (40 - 30 = 10, which is not
            ' more than 10) but accepts 14 (12 px remain).
            If Value <> pRandBreite And Value >= 0 Then
                ' The check uses the length along the track and requires more than 10 px of it to
                ' remain.
                If If(pAusrichtung = eAusrichtung.Vertikal, Me.Height, Me.Width) - Value * 2 > 10 Then
                    pRandBreite = Value
                    Unterteilungen_anlegen()
                    Me.Invalidate()
                End If
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False), System.ComponentModel.Category("VALDAVIO")> Public Property Umgekehrt() As Boolean
        Get
            Return pUmgekehrt
        End Get
        Set(ByVal Value As Boolean)
            ' The rebuild reverses the values assigned to the divisions; their positions stay the
            ' same.
            If Value <> pUmgekehrt Then
                pUmgekehrt = Value
                Unterteilungen_anlegen()
                Me.Invalidate()
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(eAusrichtung), "Vertikal"), System.ComponentModel.Category("VALDAVIO")> Public Property Ausrichtung() As eAusrichtung
        Get
            Return pAusrichtung
        End Get
        Set(ByVal Value As eAusrichtung)
            If Value <> pAusrichtung Then
                pAusrichtung = Value

                ' The knob's width and height are swapped so the knob keeps its shape relative to
                ' the track when the track turns.
                Dim tmp As Integer = pSchieber.Breite
                pSchieber.Breite = pSchieber.Hoehe
                pSchieber.Hoehe = tmp
                Unterteilungen_anlegen()
                Me.Invalidate()
            End If
        End Set
    End Property
    ' --------------------------------------------------------------------------------------------SetzeMIN/MAX---------------------------------------
    Public Function SetzeMinMax(ByVal Min As Double, ByVal Max As Double) As Boolean

        ' Sets both limits together, so a new range may lie entirely above or below the old one,
        ' which the single Min and Max setters would reject. Only an empty or inverted range (Min
        ' >= Max) is refused, with False.
        If Min >= Max Then
            Return False
        Else
            pMin = Min
            pMax = Max
            Unterteilungen_anlegen()
            Me.Invalidate()
            Return True
        End If

    End Function

    ''' <summary>
    ''' Also sets the number of main divisions and the number of sub-steps per main division. This
    ''' method itself neither rebuilds the divisions nor repaints. Negative counts are refused.
    ''' </summary>
    Public Function SetzeMinMax(ByVal Min As Double, ByVal Max As Double, ByVal Schritte_Hauptlinien As Integer, ByVal Schritte_Unterlinien As Integer) As Boolean

        If Min >= Max Then
            Return False
        ElseIf Schritte_Hauptlinien < 0 Or Schritte_Unterlinien < 0 Then
            Return False
        Else
            pMin = Min
            pMax = Max
            pLinien.Hauptlinien.Schritte = Schritte_Hauptlinien
            pLinien.Unterlinien.Schritte = Schritte_Unterlinien
            Return True
        End If

    End Function

    ' --------------------------------------------------------------------------Unterteilungen--------------------------------------------
    ' ---------------------------------------------ist immer nach einem Anpassen der Eigenschaften neu zu berechnen
    ' --------------------------------------------- KERN-Funktion!!
    Friend Sub Unterteilungen_anlegen()
        ' Builds one cUnterteilung per tick: Hauptlinien.Schritte + 1 main ticks plus
        ' Unterlinien.Schritte - 1 sub-ticks in each gap, which gives Haupt * Unter + 1 entries.
        ' For example, 4 main steps and 5 sub-steps give 21 entries, 5 of them main ticks.
        Dim AnzUnterteilungen As Integer
        Dim pWert_tmp As Double

        ' The old value is kept so the end of the method can tell whether the rebuild changed Wert
        ' and the event must be raised.
        pWert_tmp = Me.pWert ' gggf wert Retten ?

        AnzUnterteilungen = pLinien.Hauptlinien.Schritte * pLinien.Unterlinien.Schritte + 1
        ReDim Unterteilungen(AnzUnterteilungen - 1)

        Dim i, k, wert_pos, anz, x, platz_pos, platz As Integer
        Dim Schrittweite, platz_unterteilungen As Double
        Dim unterteilungswert As Double

        ' Example: a vertical control with Height 220 and Randbreite 10 gives platz 200. With 4
        ' main steps each main gap is 50 px, and with 5 sub-steps each sub-step is 10 px.
        If pAusrichtung = eAusrichtung.Vertikal Then
            platz = Me.Height - pRandBreite * 2
        Else
            platz = Me.Width - pRandBreite * 2
        End If
        platz_unterteilungen = platz / pLinien.Hauptlinien.Schritte
        Schrittweite = platz_unterteilungen / pLinien.Unterlinien.Schritte
        wert_pos = 0
        anz = 0
        For i = 0 To Linien.Hauptlinien.Schritte
            ' Positions run from platz down to 0, so index 0 lies at the bottom or right end. In
            ' the example, main ticks sit at 200, 150, 100, 50 and 0, and sub-ticks at 190, 180,
            ' 170 and 160 follow the first main tick.
            platz_pos = CInt(platz - (i * platz_unterteilungen))
            If Me.pUmgekehrt Then
                ' Values step evenly by (Max - Min) / Hauptschritte per main tick. With Min 0, Max
                ' 100 and 4 steps, the main ticks read 0, 25, 50, 75, 100 from index 0, or 100
                ' down to 0 when Umgekehrt is set.
                unterteilungswert = pMax - ((pMax - pMin) / (Linien.Hauptlinien.Schritte) * anz)
            Else
                unterteilungswert = ((pMax - pMin) / (Linien.Hauptlinien.Schritte) * anz) + pMin
            End If
            Unterteilungen(wert_pos) = New cUnterteilung(platz_pos, unterteilungswert, True)
            wert_pos += 1
            anz += 1
            If i < Linien.Hauptlinien.Schritte Then
                ' Sub-ticks fill the gap toward the next main tick. wert_pos already counts every
                ' earlier entry, so each value is Min + (Max - Min) / (Haupt * Unter) * index, for
                ' example 5, 10, 15, 20 between 0 and 25. No sub-ticks follow the last main tick.
                For k = 1 To pLinien.Unterlinien.Schritte - 1
                    x = CInt(Schrittweite * k)
                    If Me.pUmgekehrt Then
                        unterteilungswert = pMax - ((pMax - pMin) / (Linien.Hauptlinien.Schritte * pLinien.Unterlinien.Schritte)) * wert_pos
                    Else
                        unterteilungswert = ((pMax - pMin) / (Linien.Hauptlinien.Schritte * pLinien.Unterlinien.Schritte) * wert_pos) + pMin
                    End If

                    Unterteilungen(wert_pos) = New cUnterteilung(platz_pos - x, unterteilungswert, False)
                    wert_pos += 1
                Next
            End If
        Next
        ' Fits the current Wert to the new range and ticks: it clamps Wert, recomputes pos and,
        ' with Schrittweite 0, snaps Wert to a tick. A changed value is reported; for example,
        ' Wert 10 becomes 20 after Min is raised to 20.
        WertNachPos()
        If pWert_tmp <> pWert Then
            RaiseEvent WertHatSichGeaendert(Me, Nothing)
        End If
    End Sub

    ' ------------------------------------------------------------------------ onPaint -----------------------------------------------------------
    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        ' Draws the tick lines and labels for every division, then the slot, then the knob, then
        ' the outer border, so each later layer lies over the earlier ones. Coordinates across the
        ' track are measured from Mitte; coordinates along it come from a division's Position plus
        ' pRandBreite.
        Dim lin_Hauptrechtslinks, lin_hautpvon, lin_Hauptrecht, lin_hauptbis, lin_Unterlinksgross, lin_Unterlinksklein, lin_Unterrechtsklein, lin_Unterlrechtsgross As Integer
        Dim LB As New System.Drawing.Pen(pLinien.Hauptlinien.Farbe, pLinien.Hauptlinien.Breite)
        Dim UB As New System.Drawing.Pen(pLinien.Unterlinien.Farbe, pLinien.Unterlinien.Breite)
        ' The mouse cursor is hidden while painting and shown again at the end.
        Windows.Forms.Cursor.Hide()
        Dim x_pos, y_pos, width_text As Integer
        Dim text, einheittext As String
        ' A blank unit gives no suffix; otherwise the unit follows the number after one space.
        ' Only the vertical labels use it.
        If pBeschriftung.Einheit.Trim <> "" Then einheittext = " " & pBeschriftung.Einheit Else einheittext = ""
        ' Mitte is either the fixed Schlitz.Position or half of the control's width (vertical) or
        ' height (horizontal).
        If Not pSchlitz.PositionAuto Then
            Mitte = pSchlitz.Position
        Else
            If pAusrichtung = eAusrichtung.Vertikal Then
                Mitte = CInt((Me.Width / 2))
            Else
                Mitte = CInt((Me.Height / 2))
            End If
        End If
        ' Main and sub ticks start Abstand pixels from Mitte on each side and extend outward by
        ' Laenge. For example, Mitte 30, Abstand 5 and Laenge 8 give lines from 25 to 17 and from
        ' 35 to 43.
        lin_Hauptrechtslinks = Mitte - pLinien.Hauptlinien.Abstand
        lin_hautpvon = lin_Hauptrechtslinks - pLinien.Hauptlinien.Laenge
        lin_Hauptrecht = Mitte + pLinien.Hauptlinien.Abstand
        lin_hauptbis = lin_Hauptrecht + pLinien.Hauptlinien.Laenge

        lin_Unterlinksgross = Mitte - pLinien.Unterlinien.Abstand
        lin_Unterlinksklein = lin_Unterlinksgross - pLinien.Unterlinien.Laenge
        lin_Unterrechtsklein = Mitte + pLinien.Unterlinien.Abstand
        lin_Unterlrechtsgross = lin_Unterrechtsklein + pLinien.Unterlinien.Laenge

        If pAusrichtung = eAusrichtung.Vertikal Then
            ' Half a text line's height, used to center each label vertically on its tick.
            Dim halbeHoehe As Integer = CInt(pe.Graphics.MeasureString("0", Me.Font).Height / 2)
            For Each Unterteilung As cUnterteilung In Unterteilungen
                If pLinien.Seiten = eSeiten.links_oben Or pLinien.Seiten = eSeiten.beide Then
                    If Unterteilung.Hauptunterteilung Then
                        pe.Graphics.DrawLine(LB, lin_Hauptrechtslinks, Unterteilung.Position + pRandBreite, lin_hautpvon, Unterteilung.Position + pRandBreite)
                    Else
                        pe.Graphics.DrawLine(UB, lin_Unterlinksgross, Unterteilung.Position + pRandBreite, lin_Unterlinksklein, Unterteilung.Position + pRandBreite)
                    End If
                End If
                If pLinien.Seiten = eSeiten.rechts_unten Or pLinien.Seiten = eSeiten.beide Then
                    If Unterteilung.Hauptunterteilung Then
                        pe.Graphics.DrawLine(LB, lin_Hauptrecht, Unterteilung.Position + pRandBreite, lin_hauptbis, Unterteilung.Position + pRandBreite)
                    Else
                        pe.Graphics.DrawLine(UB, lin_Unterrechtsklein, Unterteilung.Position + pRandBreite, lin_Unterlrechtsgross, Unterteilung.Position + pRandBreite)
                    End If
                End If
                If Unterteilung.Hauptunterteilung Then

                    If pBeschriftung.Seiten = eSeiten.links_oben Or pBeschriftung.Seiten = eSeiten.beide Then
                        ' Left labels end Abstand pixels left of Mitte; subtracting the measured
                        ' text width right-aligns them there.
                        x_pos = Mitte - pBeschriftung.Abstand
                        text = Unterteilung.Wert.ToString(pBeschriftung.Format) & einheittext
                        width_text = CInt(pe.Graphics.MeasureString(text, Me.Font).Width)
                        pe.Graphics.DrawString(text, Me.Font, New SolidBrush(pBeschriftung.Farbe), x_pos - width_text, CSng(Unterteilung.Position - halbeHoehe + pRandBreite))
                    End If
                    If pBeschriftung.Seiten = eSeiten.rechts_unten Or pBeschriftung.Seiten = eSeiten.beide Then
                        x_pos = Mitte + pBeschriftung.Abstand
                        text = Unterteilung.Wert.ToString(pBeschriftung.Format) & einheittext
                        pe.Graphics.DrawString(text, Me.Font, New SolidBrush(pBeschriftung.Farbe), x_pos, CSng(Unterteilung.Position - halbeHoehe + pRandBreite))
                    End If
                End If
            Next
        Else    ' horizontal
            ' Full text height, used so the bottom edge of each top label lies Abstand pixels
            ' above Mitte.
            Dim Texthoehe As Integer = CInt(pe.Graphics.MeasureString("0", Me.Font).Height)
            For Each Unterteilung As cUnterteilung In Unterteilungen
                If pLinien.Seiten = eSeiten.links_oben Or pLinien.Seiten = eSeiten.beide Then
                    If Unterteilung.Hauptunterteilung Then
                        pe.Graphics.DrawLine(LB, Unterteilung.Position + pRandBreite, lin_Hauptrechtslinks, Unterteilung.Position + pRandBreite, lin_hautpvon)
                    Else
                        pe.Graphics.DrawLine(UB, Unterteilung.Position + pRandBreite, lin_Unterlinksgross, Unterteilung.Position + pRandBreite, lin_Unterlinksklein)
                    End If
                End If
                If pLinien.Seiten = eSeiten.rechts_unten Or pLinien.Seiten = eSeiten.beide Then
                    If Unterteilung.Hauptunterteilung Then
                        pe.Graphics.DrawLine(LB, Unterteilung.Position + pRandBreite, lin_Hauptrecht, Unterteilung.Position + pRandBreite, lin_hauptbis)
                    Else
                        pe.Graphics.DrawLine(UB, Unterteilung.Position + pRandBreite, lin_Unterrechtsklein, Unterteilung.Position + pRandBreite, lin_Unterlrechtsgross)
                    End If
                End If
                If Unterteilung.Hauptunterteilung Then

                    If pBeschriftung.Seiten = eSeiten.links_oben Or pBeschriftung.Seiten = eSeiten.beide Then
                        text = Unterteilung.Wert.ToString(pBeschriftung.Format)
                        y_pos = Mitte - pBeschriftung.Abstand - Texthoehe
                        ' Half the text width is subtracted so each horizontal label is centered
                        ' on its tick.
                        width_text = CInt(pe.Graphics.MeasureString(text, Me.Font).Width / 2)
                        pe.Graphics.DrawString(text, Me.Font, New SolidBrush(pBeschriftung.Farbe), CSng(Unterteilung.Position - width_text + pRandBreite), CSng(y_pos))
                    End If
                    If pBeschriftung.Seiten = eSeiten.rechts_unten Or pBeschriftung.Seiten = eSeiten.beide Then
                        text = Unterteilung.Wert.ToString(pBeschriftung.Format)
                        y_pos = Mitte + pBeschriftung.Abstand
                        width_text = CInt(pe.Graphics.MeasureString(text, Me.Font).Width / 2)

                        pe.Graphics.DrawString(text, Me.Font, New SolidBrush(pBeschriftung.Farbe), CSng(Unterteilung.Position - width_text + pRandBreite), CSng(y_pos))
                    End If
                End If
            Next
        End If

        ' Schlitz zeichen
        Dim rec_Schlitz As Rectangle
        ' A slot is drawn only when its width is above zero. It spans the whole track plus one
        ' pixel before it and two after it, and it is centered on Mitte across the track.
        If pSchlitz.Breite > 0 Then
            If pAusrichtung = eAusrichtung.Vertikal Then
                rec_Schlitz = New Rectangle(Mitte - CInt(pSchlitz.Breite / 2), pRandBreite - 1, pSchlitz.Breite + 1, Me.Height - 2 * pRandBreite + 3)
            Else
                rec_Schlitz = New Rectangle(pRandBreite - 1, Mitte - CInt(pSchlitz.Breite / 2), Me.Width - 2 * pRandBreite + 3, pSchlitz.Breite + 1)
            End If

            ' The fill is skipped when the slot color equals ForeColor, which leaves the
            ' background visible inside the 3D border.
            If pSchlitz.Farbe.ToArgb <> Me.ForeColor.ToArgb Then
                pe.Graphics.FillRectangle(New SolidBrush(pSchlitz.Farbe), rec_Schlitz)
            End If
            Windows.Forms.ControlPaint.DrawBorder3D(pe.Graphics, rec_Schlitz, pSchlitz.Rand)
        End If

        ' Schieber zeichnen
        If pSchieber.Typ = eSchiebertyp.Normal Or pSchieber.Typ = eSchiebertyp.Halb_links_oben Or pSchieber.Typ = eSchiebertyp.Halb_rechts_unten Then
            ' Only these three knob types draw a knob and update SchiebereglerRect; any other type
            ' draws none and keeps the previous rectangle for hit tests. Along the track, the knob
            ' is centered on pos.
            Select Case pSchieber.Typ
                Case eSchiebertyp.Normal
                    If pAusrichtung = eAusrichtung.Vertikal Then
                        SchiebereglerRect = New Rectangle(Mitte - CInt(pSchieber.Breite / 2), pos - CInt(pSchieber.Hoehe / 2) + pRandBreite, pSchieber.Breite, pSchieber.Hoehe)
                    Else
                        SchiebereglerRect = New Rectangle(pos - CInt(pSchieber.Breite / 2) + pRandBreite, Mitte - CInt(pSchieber.Hoehe / 2), pSchieber.Breite, pSchieber.Hoehe)
                    End If

                ' Half knobs use half the cross size: the left/top half ends at Mitte and the
                ' right/bottom half starts there, while the full size is kept along the track.
                Case eSchiebertyp.Halb_links_oben
                    If pAusrichtung = eAusrichtung.Vertikal Then
                        SchiebereglerRect = New Rectangle(Mitte - CInt(pSchieber.Breite / 2), pos - CInt(pSchieber.Hoehe / 2) + pRandBreite, CInt(pSchieber.Breite / 2), pSchieber.Hoehe)
                    Else
                        SchiebereglerRect = New Rectangle(pos - CInt(pSchieber.Breite / 2) + pRandBreite, Mitte - CInt(pSchieber.Hoehe / 2), pSchieber.Breite, CInt(pSchieber.Hoehe / 2))
                    End If

                Case eSchiebertyp.Halb_rechts_unten
                    If pAusrichtung = eAusrichtung.Vertikal Then
                        SchiebereglerRect = New Rectangle(Mitte, pos - CInt(pSchieber.Hoehe / 2) + pRandBreite, CInt(pSchieber.Breite / 2), pSchieber.Hoehe)
                    Else
                        SchiebereglerRect = New Rectangle(pos - CInt(pSchieber.Breite / 2) + pRandBreite, Mitte, pSchieber.Breite, CInt(pSchieber.Hoehe / 2))
                    End If

            End Select

            If hatFocus Then
                pe.Graphics.FillRectangle(New SolidBrush(pSchieber.FocusFarbe), SchiebereglerRect)
            Else
                pe.Graphics.FillRectangle(New SolidBrush(pSchieber.Farbe), SchiebereglerRect)
            End If
            Windows.Forms.ControlPaint.DrawBorder3D(pe.Graphics, SchiebereglerRect, Windows.Forms.Border3DStyle.Raised)

        End If

        Dim AussererRand As Rectangle
        AussererRand = New Rectangle(0, 0, Me.Width, Me.Height)
        ' The outer border covers the whole client area and is drawn last, so nothing paints over
        ' it.
        Windows.Forms.ControlPaint.DrawBorder3D(pe.Graphics, AussererRand, pRand)
        Windows.Forms.Cursor.Show()
    End Sub

    ''' <summary>
    ''' Invalidates only the knob's rectangle at track position p, so moving the knob repaints its
    ''' old and new places rather than the whole control; callers pass both positions. The
    ''' horizontal rectangle is one pixel larger on every side.
    ''' </summary>
    Friend Sub inavlidatepos(ByVal p As Integer)
        Dim r As Region
        If pAusrichtung = eAusrichtung.Vertikal Then
            r = New Region(New Rectangle(Mitte - CInt(pSchieber.Breite / 2), p - CInt(pSchieber.Hoehe / 2) + pRandBreite, pSchieber.Breite, pSchieber.Hoehe))
        Else
            r = New Region(New Rectangle(p - CInt(pSchieber.Breite / 2) - 1 + pRandBreite, Mitte - CInt(pSchieber.Hoehe / 2) - 1, pSchieber.Breite + 2, pSchieber.Hoehe + 2))
        End If
        ' Windows ignores an invalidation before the window exists; Mono would create the window
        ' here, outside its parent, where it is never shown.
        If Me.IsHandleCreated Then Me.Invalidate(r)
    End Sub
    ''' <summary>
    ''' Sets Wert to the value of the division lying exactly at pos; if no division lies there, Wert
    ''' is left unchanged.
    ''' </summary>
    Private Sub PosNachWert()
        For Each Unterteilung As cUnterteilung In Unterteilungen
            If Unterteilung.Position = pos Then
                pWert = Unterteilung.Wert
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Derives pos from Wert after clamping Wert into Min..Max; the method used depends on
    ''' Schrittweite.
    ''' </summary>
    Private Sub WertNachPos()
        Dim halbeOrtsdifferenz As Double
        If pSchrittweite > 0 Then
            If pWert > pMax Then pWert = pMax
            If pWert < pMin Then pWert = pMin
            Dim platz As Integer
            If pAusrichtung = eAusrichtung.Vertikal Then
                platz = Me.Height - pRandBreite * 2
            Else
                platz = Me.Width - pRandBreite * 2
            End If

            ' Linear mapping with Min at pos = platz. For example, platz 200, range 0..100 and
            ' Wert 30 give 200 - 60 = 140; with Umgekehrt set the result becomes 60.
            pos = platz - CInt(platz / (pMax - pMin) * (pWert - pMin))
            If pUmgekehrt Then
                pos = platz - pos
            End If
        Else
            ' With Schrittweite 0, Wert snaps to the nearest division. Divisions are evenly spaced
            ' in value, so half the gap between the first two (2.5 for steps of 5) serves as the
            ' catch radius for all of them. At least two divisions are needed.
            halbeOrtsdifferenz = Math.Abs((Unterteilungen(1).Wert - Unterteilungen(0).Wert) / 2)
            If pWert < pMin Then pWert = pMin
            If pWert > pMax Then pWert = pMax
            For Each Unterteilung As cUnterteilung In Unterteilungen
                ' The first pass takes a division strictly closer than half a gap, which can only
                ' be one division; for example, 12 goes to 10.
                If Math.Abs(pWert - Unterteilung.Wert) < halbeOrtsdifferenz Then
                    pWert = Unterteilung.Wert
                    pos = Unterteilung.Position
                    Exit Sub
                End If
            Next
            ' A value exactly halfway between two divisions matches none in the first pass. This
            ' pass takes the first of the two in array order, so 12.5 goes to 10 when Umgekehrt is
            ' off.
            For Each Unterteilung As cUnterteilung In Unterteilungen
                If Math.Abs(pWert - Unterteilung.Wert) <= halbeOrtsdifferenz Then
                    pWert = Unterteilung.Wert
                    pos = Unterteilung.Position
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Snaps the raw pixel pos set by a mouse handler to the nearest division, sets Wert from it,
    ''' and repaints the old and new knob areas if the position moved. Mouse input therefore always
    ''' lands on a division, whatever Schrittweite is.
    ''' </summary>
    Private Sub PosNachPos(ByVal altpos As Integer)
        Dim halbeOrtsdifferenz As Double
        ' The catch radius is half the pixel gap between the first two divisions plus half a
        ' pixel; positions 200 and 190 give 5.5.
        halbeOrtsdifferenz = Math.Abs((Unterteilungen(0).Position - Unterteilungen(1).Position) / 2 + 0.5)
        For Each Unterteilung As cUnterteilung In Unterteilungen
            ' Divisions are tested in array order, so a pointer exactly between two takes the
            ' lower index; for example, 185 between 190 and 180 goes to 190.
            If Math.Abs(pos - Unterteilung.Position) <= halbeOrtsdifferenz Then
                pWert = Unterteilung.Wert
                pos = Unterteilung.Position
                If pos <> altpos Then
                    Me.inavlidatepos(pos)
                    Me.inavlidatepos(altpos)
                End If
                Exit Sub
            End If
        Next
        ' Outside every radius: a pointer beyond the bottom or right end (pos greater than the
        ' first division's position) goes to the first division.
        If pos > Unterteilungen(0).Position Then
            Dim Unterteilung As cUnterteilung
            Unterteilung = Unterteilungen(0)
            pWert = Unterteilung.Wert
            pos = Unterteilung.Position
            If pos <> altpos Then
                Me.inavlidatepos(pos)
                Me.inavlidatepos(altpos)
                Exit Sub
            End If
        End If
        ' A pointer beyond the top or left end (pos below the last division's position, 0) goes to
        ' the last division.
        If pos < Unterteilungen(Unterteilungen.GetLength(0) - 1).Position Then
            Dim Unterteilung As cUnterteilung
            Unterteilung = Unterteilungen(Unterteilungen.GetLength(0) - 1)
            pWert = Unterteilung.Wert
            pos = Unterteilung.Position
            If pos <> altpos Then
                Me.inavlidatepos(pos)
                Me.inavlidatepos(altpos)
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Moves the knob one step toward the bottom or right end. With Schrittweite above 0, Wert is
    ''' first rounded to the nearest multiple of the step above Min (CInt rounds halves to even). It
    ''' then changes by one step through the Wert setter, which clamps, repositions and raises the
    ''' event. Umgekehrt flips the sign because Max then sits at this end. For example, with Min 0,
    ''' step 2.5 and Wert 7, Wert is rounded to 7.5 and then becomes 5.
    ''' </summary>
    Public Sub PosRunterRechts()
        If pSchrittweite > 0 Then
            pWert = CInt((pWert - pMin) / pSchrittweite) * pSchrittweite + pMin
            If pUmgekehrt Then
                Me.Wert += pSchrittweite
            Else
                Me.Wert -= pSchrittweite
            End If
            Exit Sub
        End If

        ' With Schrittweite 0, the knob moves to the previous division in the array, the neighbor
        ' nearer the bottom or right end. Nothing happens at index 0 or when pos is not exactly on
        ' a division.
        Dim i As Integer = 0
        For Each Unterteilung As cUnterteilung In Unterteilungen
            If pos = Unterteilung.Position Then
                If i > 0 Then
                    Dim altpos As Integer = pos
                    pos = Unterteilungen(i - 1).Position
                    pWert = Unterteilungen(i - 1).Wert
                    Me.inavlidatepos(pos)
                    Me.inavlidatepos(altpos)
                    RaiseEvent WertHatSichGeaendert(Me, Nothing)
                End If
                Exit Sub
            End If
            i += 1
        Next
    End Sub
    ''' <summary>
    ''' Counterpart of PosRunterRechts, moving toward the top or left end. The value rises unless
    ''' Umgekehrt is set. In division mode the knob moves to the next division and stops at the last
    ''' one.
    ''' </summary>
    Public Sub PosHochLinks()
        If pSchrittweite > 0 Then
            pWert = CInt((pWert - pMin) / pSchrittweite) * pSchrittweite + pMin
            If pUmgekehrt Then
                Me.Wert -= pSchrittweite
            Else
                Me.Wert += pSchrittweite
            End If
            Exit Sub
        End If
        ' Schrittweite = 0
        Dim i As Integer = 0
        For Each Unterteilung As cUnterteilung In Unterteilungen
            If pos = Unterteilung.Position Then
                If i < Unterteilungen.GetLength(0) - 1 Then
                    Dim altpos As Integer = pos
                    pos = Unterteilungen(i + 1).Position
                    pWert = Unterteilungen(i + 1).Wert
                    Me.inavlidatepos(pos)
                    Me.inavlidatepos(altpos)
                    RaiseEvent WertHatSichGeaendert(Me, Nothing)
                End If
                Exit Sub
            End If
            i += 1
        Next
    End Sub

    ''' <summary>
    ''' Acts only for a left-button press while the control has focus. A press on the knob starts a
    ''' drag; a press elsewhere inside the track band jumps the knob to the nearest division.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal pe As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(pe)
        Dim altpos As Integer
        Dim pWert_alt As Double
        Dim Bereich_vertikal, Bereich_horizontal As Rectangle
        If Me.Focused AndAlso Windows.Forms.Control.MouseButtons = Windows.Forms.MouseButtons.Left Then
            If SchiebereglerRect.Contains(pe.X, pe.Y) Then
                drawDown = True
            Else
                If pAusrichtung = eAusrichtung.Vertikal Then
                    ' The band is as wide as the knob across the track and covers the track
                    ' extended by half a knob length at each end. Clicks just past either end
                    ' therefore still count, and PosNachPos snaps them to the end divisions.
                    Bereich_vertikal = New Rectangle(Mitte - CInt(pSchieber.Breite / 2), 0 + pRandBreite - CInt(pSchieber.Hoehe / 2), pSchieber.Breite, Me.Height - 2 * pRandBreite + pSchieber.Hoehe)
                    If Bereich_vertikal.Contains(pe.X, pe.Y) Then
                        pWert_alt = pWert
                        altpos = pos
                        ' Converts the client coordinate to a track position by removing the start
                        ' margin, the inverse of the + pRandBreite used when drawing.
                        pos = pe.Y - pRandBreite
                        PosNachPos(altpos)
                        If pWert_alt <> pWert Then
                            RaiseEvent WertHatSichGeaendert(Me, Nothing)
                        End If
                    End If
                Else
                    Bereich_horizontal = New Rectangle(0 + pRandBreite - CInt(pSchieber.Breite / 2), Mitte - CInt(pSchieber.Hoehe / 2), Me.Width - 2 * pRandBreite + pSchieber.Breite, pSchieber.Hoehe)
                    If Bereich_horizontal.Contains(pe.X, pe.Y) Then
                        pWert_alt = pWert
                        altpos = pos
                        pos = pe.X - pRandBreite
                        PosNachPos(altpos)
                        If pWert_alt <> pWert Then
                            RaiseEvent WertHatSichGeaendert(Me, Nothing)
                        End If
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Ends any drag; a press that did not start on the knob never sets drawDown.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal pe As System.Windows.Forms.MouseEventArgs)
        drawDown = False
        MyBase.OnMouseUp(pe)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal pe As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(pe)
        ' While dragging, every move puts pos at the pointer and PosNachPos snaps it, so the knob
        ' jumps from division to division rather than following the pointer smoothly.
        If drawDown Then
            Dim altpos As Integer = pos
            Dim pWert_alt As Double = pWert
            If pAusrichtung = eAusrichtung.Vertikal Then
                pos = pe.Y - pRandBreite
            Else
                pos = pe.X - pRandBreite
            End If

            PosNachPos(altpos)
            If pWert_alt <> pWert Then
                RaiseEvent WertHatSichGeaendert(Me, Nothing)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Clears the focus flag and repaints only the knob, so it returns to its normal color.
    ''' </summary>
    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        MyBase.OnLostFocus(e)
        hatFocus = False
        Me.inavlidatepos(pos)
    End Sub

    ''' <summary>
    ''' Arrow keys along the track are claimed as input keys and acted on here. Up or Left moves the
    ''' knob toward the top or left end through PosHochLinks, and Down or Right moves it toward the
    ''' bottom or right end through PosRunterRechts. For other keys, the base class's answer is
    ''' returned.
    ''' </summary>
    Protected Overrides Function IsInputKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If pAusrichtung = eAusrichtung.Vertikal Then  ' vertikal
            If keyData = Windows.Forms.Keys.Up Or keyData = Windows.Forms.Keys.Down Then
                If keyData = Windows.Forms.Keys.Up Then Me.PosHochLinks()
                If keyData = Windows.Forms.Keys.Down Then Me.PosRunterRechts()
                Return True
            Else
                Return MyBase.IsInputKey(Windows.Forms.Keys.KeyCode)
            End If
        Else    '  Horizontal
            If keyData = Windows.Forms.Keys.Left Or keyData = Windows.Forms.Keys.Right Then
                If keyData = Windows.Forms.Keys.Left Then Me.PosHochLinks()
                If keyData = Windows.Forms.Keys.Right Then Me.PosRunterRechts()
                Return True
            Else
                Return MyBase.IsInputKey(Windows.Forms.Keys.KeyCode)
            End If
        End If

    End Function

    ''' <summary>
    ''' Sets the focus flag and repaints the knob in its focus color; mouse clicks on the control
    ''' act only while it has focus.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        MyBase.OnGotFocus(e)
        hatFocus = True
        Me.inavlidatepos(pos)
    End Sub
End Class
