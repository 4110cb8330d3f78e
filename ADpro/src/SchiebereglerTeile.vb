' Holds the appearance settings of a Schieberegler control in small Component classes, each built
' with a reference to its owning Schieberegler. Setters store the new value and then ask that
' parent to repaint, usually through Invalidate and, for the thumb colours, through inavlidatepos
' with the parent's current pos. A change of the step count also makes the parent rebuild its
' subdivisions before repainting. cUnterteilung is a plain record for one subdivision, and the
' designer class adds a command that edits a Schieberegler through a dialog and reports the change
' to the forms designer.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

''' <summary>
''' Settings for the slot. The setters call methods on pParent without checks, so the Schieberegler
''' passed to the constructor must not be Nothing, or the first setter call throws a
''' NullReferenceException.
''' </summary>
Public Class CSchlitz
    Inherits System.ComponentModel.Component
    ''' <summary>
    ''' While True, the Position setter stores new values without requesting a repaint.
    ''' </summary>
    Private pPosauto As Boolean = True
    Private pPosition As Integer = 0
    Private pRand As Windows.Forms.Border3DStyle = Border3DStyle.Sunken
    Private pParent As Schieberegler
    Private pFarbe As System.Drawing.Color = System.Drawing.SystemColors.Control
    Private pBreite As Integer = 6

    Sub New(ByVal Parent As Schieberegler)
        MyBase.new()
        Me.pParent = Parent
    End Sub

    ''' <summary>
    ''' DefaultValue must match the field initializer, because the designer compares against it to
    ''' decide whether to write the property into the form's code and what Reset restores.
    ''' </summary>
    <System.ComponentModel.DefaultValue(6)> _
    Public Property Breite() As Integer
        Get
            Return Me.pBreite
        End Get
        Set(ByVal Value As Integer)
            ' Equal values skip the repaint, and negative widths are ignored: setting -2 keeps the
            ' old 6, while 0 is accepted and stored.
            If Value <> Me.pBreite And Value >= 0 Then
                Me.pBreite = Value
                Me.pParent.Invalidate()
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(System.Drawing.SystemColors), "Control")> _
    Public Property Farbe() As System.Drawing.Color
        Get
            Return Me.pFarbe
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Me.pFarbe = Value
            Me.pParent.Invalidate()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> _
    Public Property PositionAuto() As Boolean
        Get
            Return Me.pPosauto
        End Get
        Set(ByVal Value As Boolean)
            Me.pPosauto = Value
            Me.pParent.Invalidate()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(0)> _
    Public Property Position() As Integer
        Get
            Return Me.pPosition
        End Get
        Set(ByVal Value As Integer)
            ' With PositionAuto True, which is the default, the value only changes here and
            ' nothing is repainted, so the caller must cause a repaint if the new position has to
            ' appear at once.
            If Value <> Me.pPosition Then
                Me.pPosition = Value
                If Not Me.pPosauto Then Me.pParent.Invalidate()
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(System.Windows.Forms.Border3DStyle), "Sunken")> _
    Public Property Rand() As System.Windows.Forms.Border3DStyle
        Get
            Return Me.pRand
        End Get
        Set(ByVal Value As System.Windows.Forms.Border3DStyle)
            Me.pRand = Value
            Me.pParent.Invalidate()
        End Set
    End Property
End Class

''' <summary>
''' Settings for one kind of tick line. cLinien holds two instances, one for main lines and one for
''' sub lines, and both report to the same parent.
''' </summary>
Public Class cLinie
    Inherits System.ComponentModel.Component
    Private pLaenge As Integer = 15
    Private pFarbe As System.Drawing.Color = Color.Black
    Private pBreite As Integer = 1
    Private pAbstand As Integer = 5
    Private pParent As Schieberegler
    Private pSchritte As Integer = 5

    Sub New(ByVal Parent As Schieberegler)
        MyBase.new()
        Me.pParent = Parent
    End Sub

    <System.ComponentModel.DefaultValue(15)> _
    Public Property Laenge() As Integer
        Get
            Return Me.pLaenge
        End Get
        Set(ByVal Value As Integer)
            ' Only positive lengths are accepted: setting 0 or -3 keeps the current value, for
            ' example the default 15.
            If Me.pLaenge <> Value And Value > 0 Then
                Me.pLaenge = Value
                Me.pParent.Invalidate()
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(System.Drawing.Color), "Black")> _
    Public Property Farbe() As System.Drawing.Color
        Get
            Return Me.pFarbe
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Me.pFarbe = Value
            Me.pParent.Invalidate()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(1)> _
    Public Property Breite() As Integer
        Get
            Return Me.pBreite
        End Get
        Set(ByVal Value As Integer)
            If Me.pBreite <> Value And Value > 0 Then
                Me.pBreite = Value
                Me.pParent.Invalidate()
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(5)> _
    Public Property Abstand() As Integer
        Get
            Return Me.pAbstand
        End Get
        Set(ByVal Value As Integer)
            If Me.pAbstand <> Value And Value > 0 Then
                Me.pAbstand = Value
                Me.pParent.Invalidate()
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(5)> _
    Public Property Schritte() As Integer
        Get
            Return Me.pSchritte
        End Get
        Set(ByVal Value As Integer)
            ' Schritte is the only setter here that changes the parent's data as well as its look:
            ' Unterteilungen_anlegen runs first, so the repaint that follows already sees
            ' subdivisions built for the new step count.
            If Me.pSchritte <> Value And Value > 0 Then
                pSchritte = Value
                Me.pParent.Unterteilungen_anlegen()
                Me.pParent.Invalidate()
            End If
        End Set
    End Property
End Class

''' <summary>
''' Groups the two cLinie settings objects with the side setting. The constructor creates both
''' objects once, and they can't be replaced from outside.
''' </summary>
Public Class cLinien
    Inherits System.ComponentModel.Component
    Private pHauptLinien As cLinie
    Private pUnterLinien As cLinie
    Private pSeiten As eSeiten = eSeiten.links_oben
    Private pParent As Schieberegler

    Sub New(ByVal Parent As Schieberegler)
        MyBase.new()
        Me.pParent = Parent
        pHauptLinien = New cLinie(Parent)
        pUnterLinien = New cLinie(Parent)
    End Sub

    ''' <summary>
    ''' Content visibility makes the designer write the individual properties of the existing cLinie
    ''' object instead of assigning a new object. That is required here, because the property has no
    ''' setter.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Hauptlinien() As cLinie
        Get
            Return pHauptLinien
        End Get
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Unterlinien() As cLinie
        Get
            Return pUnterLinien
        End Get
    End Property

    <System.ComponentModel.DefaultValue(GetType(eSeiten), "links_oben")> _
    Public Property Seiten() As eSeiten
        Get
            Return Me.pSeiten
        End Get
        Set(ByVal Value As eSeiten)
            If Me.pSeiten <> Value Then
                Me.pSeiten = Value
                Me.pParent.Invalidate()
            End If
        End Set
    End Property
End Class

''' <summary>
''' Label settings: side, distance, colour, format pattern and unit text, each change repainting the
''' whole parent.
''' </summary>
Public Class cBeschriftung
    Inherits System.ComponentModel.Component
    Private pSeiten As eSeiten = eSeiten.links_oben
    Private pParent As Schieberegler
    Private pAbstand As Integer = 30
    Private pFarbe As System.Drawing.Color = Color.Black
    Private pFormat As String = "0.0"
    Private pEinheit As String = ""

    Sub New(ByVal Parent As Schieberegler)
        MyBase.new()
        Me.pParent = Parent
    End Sub

    <System.ComponentModel.DefaultValue(GetType(eSeiten), "links_oben")> _
    Public Property Einheit() As String
        Get
            Return Me.pEinheit
        End Get
        Set(ByVal Value As String)
            ' The string comparison skips the repaint when the same unit text is assigned again.
            If Me.pEinheit <> Value Then
                Me.pEinheit = Value
                Me.pParent.Invalidate()
            End If
        End Set
    End Property


    <System.ComponentModel.DefaultValue(GetType(eSeiten), "links_oben")> _
    Public Property Seiten() As eSeiten
        Get
            Return Me.pSeiten
        End Get
        Set(ByVal Value As eSeiten)
            If Me.pSeiten <> Value Then
                Me.pSeiten = Value
                Me.pParent.Invalidate()
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(30)> _
    Public Property Abstand() As Integer
        Get
            Return Me.pAbstand
        End Get
        Set(ByVal Value As Integer)
            ' Only positive distances are stored; 0 or negative values leave the current value,
            ' for example 30.
            If Me.pAbstand <> Value And Value > 0 Then
                Me.pAbstand = Value
                Me.pParent.Invalidate()
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(System.Drawing.Color), "Black")> _
    Public Property Farbe() As System.Drawing.Color
        Get
            Return Me.pFarbe
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Me.pFarbe = Value
            Me.pParent.Invalidate()
        End Set
    End Property

    <System.ComponentModel.DefaultValue("0.0")> _
    Public Property Format() As String
        Get
            Return Me.pFormat
        End Get
        Set(ByVal Value As String)
            ' Unlike Einheit, this setter neither compares nor checks the value, so any string,
            ' including the same one, is stored and triggers a full repaint.
            pFormat = Value
            Me.pParent.Invalidate()
        End Set
    End Property
End Class

''' <summary>
''' Plain data for one subdivision: an integer Position, its value Wert and a flag for a main
''' subdivision. Unlike the other classes it has no parent and causes no repaint, so changing its
''' fields shows up only when the parent next paints.
''' </summary>
Public Class cUnterteilung
    Public Position As Integer
    Public Wert As Double
    Public Hauptunterteilung As Boolean

    Sub New(ByVal Position As Integer, ByVal Wert As Double, ByVal Hauptunterteilung As Boolean)
        Me.Position = Position
        Me.Wert = Wert
        Me.Hauptunterteilung = Hauptunterteilung
    End Sub
End Class

''' <summary>
''' Settings for the thumb. Colour changes repaint through inavlidatepos at the parent's pos, while
''' size and type changes repaint the whole parent.
''' </summary>
Public Class cSchieber
    Inherits System.ComponentModel.Component
    Private pFocusFarbe As System.Drawing.Color = System.Drawing.Color.Lime
    Private pFarbe As System.Drawing.Color = System.Drawing.SystemColors.Control
    Private pParent As Schieberegler
    Private pBreite As Integer = 30
    Private pHoehe As Integer = 12
    Private pTyp As eSchiebertyp = eSchiebertyp.Normal

    Sub New(ByVal Parent As Schieberegler)
        MyBase.new()
        Me.pParent = Parent
    End Sub

    <System.ComponentModel.DefaultValue(GetType(eSchiebertyp), "Normal")> _
    Public Property Typ() As eSchiebertyp
        Get
            Return Me.pTyp
        End Get
        Set(ByVal Value As eSchiebertyp)
            ' No equality check, so assigning the current type still triggers a full repaint.
            pTyp = Value
            Me.pParent.Invalidate()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(System.Drawing.Color), "Lime")> _
    Public Property FocusFarbe() As System.Drawing.Color
        Get
            Return Me.pFocusFarbe
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Me.pFocusFarbe = Value
            ' A colour change leaves the thumb's size unchanged, so inavlidatepos with the
            ' parent's current pos is called instead of Invalidate.
            Me.pParent.inavlidatepos(Me.pParent.pos)
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(System.Drawing.SystemColors), "control")> _
    Public Property Farbe() As System.Drawing.Color
        Get
            Return Me.pFarbe
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Me.pFarbe = Value
            Me.pParent.inavlidatepos(Me.pParent.pos)
        End Set
    End Property

    <System.ComponentModel.DefaultValue(30)> _
    Public Property Breite() As Integer
        Get
            Return Me.pBreite
        End Get
        Set(ByVal Value As Integer)
            ' Widths must be at least 6: setting 5 keeps the previous value, for example 30, and
            ' setting 6 is stored. Because the size changes, the whole parent is repainted.
            If Value <> Me.pBreite And Value > 5 Then
                Me.pBreite = Value
                Me.pParent.Invalidate()
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(12)> _
    Public Property Hoehe() As Integer
        Get
            Return Me.pHoehe
        End Get
        Set(ByVal Value As Integer)
            ' Same lower limit as Breite: heights of 5 or less are ignored.
            If Value <> Me.pHoehe And Value > 5 Then
                Me.pHoehe = Value
                Me.pParent.Invalidate()
            End If
        End Set
    End Property

End Class

Public Class VALDAVIOControlDesignerSchieberegler
    Inherits ControlDesigner

    Sub New()
        MyBase.new()
    End Sub

    ''' <summary>
    ''' A new collection is built on every read, holding the single verb that opens the settings
    ''' dialog.
    ''' </summary>
    Public Overrides ReadOnly Property Verbs() As System.ComponentModel.Design.DesignerVerbCollection
        Get
            Dim Verben As New DesignerVerbCollection
            ' This verb appears as a designer command for the control and calls EinstellungenOeffnen.
            Verben.Add(New DesignerVerb("VALDAVIO Einstellungen", AddressOf EinstellungenOeffnen))
            Return Verben
        End Get
    End Property

    ''' <summary>
    ''' Runs when the designer verb is chosen. The dialog edits the Schieberegler directly, and a
    ''' True result from Execute counts as a confirmed edit.
    ''' </summary>
    Sub EinstellungenOeffnen(ByVal sender As Object, ByVal e As EventArgs)
        Dim Dialog As cSchiebereglerEinstellungen = New cSchiebereglerEinstellungen
        ' CType throws an InvalidCastException if this designer is attached to a control that is
        ' not a Schieberegler.
        Dim Regler As Schieberegler = CType(Me.Control, Schieberegler)
        If Dialog.Execute(Regler) Then
            ' The dialog changes the control outside the property grid, so the designer only
            ' learns of it through OnComponentChanged. Without that call, the form would not be
            ' marked as modified and the new settings might not be saved. Passing Nothing for the
            ' member reports a change to the component as a whole.
            Dim evs As IComponentChangeService = CType(Me.GetService(GetType(IComponentChangeService)), IComponentChangeService)
            evs.OnComponentChanged(Me.Control, Nothing, 0, 0)
        End If
    End Sub

End Class
