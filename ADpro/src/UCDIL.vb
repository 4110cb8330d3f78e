' Draws a row of DIL switches with status LEDs as a Windows Forms control and turns their
' positions into a bit value, with channel i as bit i. UCDIL holds the settings. Any change to the
' layout goes through init, which builds a new DilSwitch. That DilSwitch creates one Switch per
' channel and, in combined mode, one IoSwitch per I/O group, places them from left to right and
' writes the control's baseSize. Paint calls and mouse clicks pass from the control to DilSwitch
' and then to each child. The children read the parent's private colour and mode fields and write
' back baseSize and textHeight, so the final height is only known after a paint has measured the
' labels.
Imports System.Drawing
Imports System.Math
Imports System.ComponentModel

Public Class UCDIL
   Inherits Windows.Forms.UserControl

   ''' <summary>
   ''' Category under which the properties and events below are grouped in the designer's property
   ''' grid.
   ''' </summary>
   Const EditorCategory = "Dil"

   ' Hierhinein kommt die Zeichnungslogik:
   Const ChannelWidth As Int32 = 15
   ''' <summary>
   ''' Extra horizontal gap after every Gruppierung channels; it is also the default Border.
   ''' </summary>
   Const GroupSpace As Int32 = 10
   Const TextSpace As Int32 = 2

   ''' <summary>
   ''' Number of adjacent channels switched by one I/O button; the numeric value is used directly as
   ''' a count and as a bit width.
   ''' </summary>
   Enum eIoGruppe
      k1 = 1
      k4 = 4
      k8 = 8
   End Enum
   ''' <summary>
   ''' The numeric value is the channel count; 32 channels still fit as bits of the Long returned by
   ''' Wert.
   ''' </summary>
   Enum eKanaele
      k4Kanaele = 4
      k8Kanaele = 8
      k12Kanaele = 12
      k16Kanaele = 16
      k32Kanaele = 32
   End Enum
   ''' <summary>
   ''' Channels per visual group; a GroupSpace gap separates the groups and bAnfangEnde labels the
   ''' group edges.
   ''' </summary>
   Enum eGruppierung
      k4 = 4
      k8 = 8
      k12 = 12
   End Enum
   ''' <summary>
   ''' Drawing state passed to the LED and DIL painters; mDisabled greys the part out and draws no
   ''' switch thumb.
   ''' </summary>
   Enum eMode
      mON
      mOFF
      mDisabled
   End Enum


   ''' <summary>
   ''' bAnfangEnde labels only the first and last channel of each group, bDurchgehend labels every
   ''' channel and bLeer labels none.
   ''' </summary>
   Enum eBeschriftung
      bAnfangEnde
      bDurchgehend
      bLeer
   End Enum


   ''' <summary>
   ''' eaEinAusgang shows an I/O button, an LED and a DIL per channel; eaEingang shows only LEDs;
   ''' eaAusgang shows only DILs.
   ''' </summary>
   Public Enum eEinAusgang
      eaEinAusgang
      eaEingang
      eaAusgang
   End Enum
   Private pBeschriftung As eBeschriftung = eBeschriftung.bDurchgehend
   Private pEinAusgang As eEinAusgang = eEinAusgang.eaEinAusgang
   Private pGruppierung As eGruppierung = eGruppierung.k8
   Private pIoGruppe As eIoGruppe = eIoGruppe.k1
   Private pKanaele As eKanaele = eKanaele.k32Kanaele
   Private pKanalNrOffset As Int32 = 0
   Private pLedAnFarbe As Color = Color.Lime
   Private pLedAusFarbe As Color = Color.DarkGray
   ''' <summary>
   ''' Margin in pixels: left and top offset of the first element, added again at the right in
   ''' DilSwitch and at the bottom in GetHeight.
   ''' </summary>
   Private pBorder As Int32 = GroupSpace
   '
   ' Standardgröße des Setups:
   Dim baseSize As Size = Size
   ''' <summary>
   ''' Tallest label height measured by Switch.PaintText during the last paint; Beschriften resets
   ''' it to 0 so the height is measured again.
   ''' </summary>
   Private textHeight As Int32 = 0

   ' Als Events sollten wir noch zwei Ding kennen:
   <System.ComponentModel.Category(EditorCategory)> _
   Public Event WertHatSichGeaendert(ByVal sender As Object, ByVal wert As Int64)
   ''' <summary>
   ''' IoHatSichGeaendert is raised after a click on an I/O button and passes IoWert.
   ''' WertHatSichGeaendert is raised after a user toggles a DIL, and also from the IoWert setter,
   ''' and passes Wert.
   ''' </summary>
   <System.ComponentModel.Category(EditorCategory)> _
   Public Event IoHatSichGeaendert(ByVal sender As Object, ByVal io As Int64)

   Public Sub New()
      InitializeComponent()
      ' Builds the switch set from the property defaults, which also computes baseSize.
      init()
   End Sub

   <System.ComponentModel.DefaultValue(GetType(eIoGruppe), "k1")> _
   <System.ComponentModel.Category(EditorCategory)> _
   Public Property IoGruppe() As eIoGruppe
      Get
         Return pIoGruppe
      End Get
      Set(ByVal Value As eIoGruppe)
         If pIoGruppe <> Value Then
            pIoGruppe = Value
            ' init replaces the whole DilSwitch, so every layout change resets all switches to 0
            ' and all groups to input.
            init()
         End If
      End Set
   End Property

   <System.ComponentModel.DefaultValue(GetType(eGruppierung), "k8")> _
   <System.ComponentModel.Category(EditorCategory)> _
   Public Property Gruppierung() As eGruppierung
      Get
         Return pGruppierung
      End Get
      Set(ByVal Value As eGruppierung)
         If pGruppierung <> Value Then
            pGruppierung = Value
            init()
         End If
      End Set
   End Property

   <System.ComponentModel.DefaultValue(CType(0, Long))> _
   <System.ComponentModel.Category(EditorCategory)> _
   Public Property Wert() As Long
      Get
         ' Values live only in the Switch objects; the control keeps no copy of its own.
         Return dilSchalter.Wert
      End Get
      Set(ByVal Value As Long)
         ' Setting the value from code updates the switches but raises no WertHatSichGeaendert;
         ' only mouse toggles do.
         dilSchalter.Wert = Value
      End Set
   End Property

   <System.ComponentModel.DefaultValue(CType(0, Long))> _
   <System.ComponentModel.Category(EditorCategory)> _
   Public Property IoWert() As Long
      Get
         Return dilSchalter.IoWert
      End Get
      Set(ByVal Value As Long)
         ' Ignored unless the mode is eaEinAusgang, because only that mode has I/O buttons.
         dilSchalter.IoWert = Value
      End Set
   End Property

   <System.ComponentModel.DefaultValue(GetType(eBeschriftung), "bDurchgehend")> _
   <System.ComponentModel.Category(EditorCategory)> _
   Public Property Beschriftung() As eBeschriftung
      Get
         Return pBeschriftung
      End Get
      Set(ByVal Value As eBeschriftung)
         If pBeschriftung <> Value Then
            pBeschriftung = Value
            ' Only the label texts depend on this, so the labels are rebuilt and the switch states
            ' are kept.
            dilSchalter.Beschriften()
         End If
      End Set
   End Property

   <System.ComponentModel.DefaultValue(CType(0, Long))> _
   <System.ComponentModel.Category(EditorCategory)> _
   Public Property KanalNrOffset() As Int32
      Get
         Return pKanalNrOffset
      End Get
      Set(ByVal Value As Int32)
         If pKanalNrOffset <> Value Then
            ' Kept between 0 and 31, so the highest label is at most 31 plus the channel count
            ' minus 1.
            If Value < 0 Then
               pKanalNrOffset = 0
            ElseIf Value > 31 Then
               pKanalNrOffset = 31
            Else
               pKanalNrOffset = Value
            End If
            dilSchalter.Beschriften()
         End If
      End Set
   End Property

   <System.ComponentModel.DefaultValue(GetType(Color), "Lime")> _
   <System.ComponentModel.Category(EditorCategory)> _
   Public Property LedAnFarbe() As Color
      Get
         Return pLedAnFarbe
      End Get
      Set(ByVal Value As Color)
         ' Compared by ARGB so that a named colour and an equal unnamed one count as the same.
         ' Only a repaint is needed because Switch.PaintLed reads the colour while painting.
         If (Value.ToArgb() <> pLedAnFarbe.ToArgb()) Then
            pLedAnFarbe = Value
            Invalidate()
         End If
      End Set
   End Property

   <System.ComponentModel.DefaultValue(GetType(Color), "DarkGray")> _
   <System.ComponentModel.Category(EditorCategory)> _
   Public Property LedAusFarbe() As Color
      Get
         Return pLedAusFarbe
      End Get
      Set(ByVal Value As Color)
         If (Value.ToArgb() <> pLedAusFarbe.ToArgb()) Then
            pLedAusFarbe = Value
            Invalidate()
         End If
      End Set
   End Property

   <System.ComponentModel.DefaultValue(GetType(eEinAusgang), "eaEinAusgang")> _
   <System.ComponentModel.Category(EditorCategory)> _
   Public Property EinAusgang() As eEinAusgang
      Get
         Return pEinAusgang
      End Get
      Set(ByVal Value As eEinAusgang)
         If (Value <> pEinAusgang) Then
            pEinAusgang = Value
            ' The mode changes which parts exist and how tall they are, so the set is rebuilt.
            init()
         End If
      End Set
   End Property

   <System.ComponentModel.DefaultValue(GroupSpace)> _
   <System.ComponentModel.Category(EditorCategory)> _
   Public Property Border() As Int32
      Get
         Return pBorder
      End Get
      Set(ByVal Value As Int32)
         If (Value <> pBorder) Then
            pBorder = Value
            ' The border moves every element, so positions and baseSize are computed again.
            init()
         End If
      End Set
   End Property

   <System.ComponentModel.DefaultValue(GetType(eKanaele), "k32Kanaele")> _
   <System.ComponentModel.Category(EditorCategory)> _
   Public Property Kanaele() As eKanaele
      Get
         Return pKanaele
      End Get
      Set(ByVal Value As eKanaele)
         If (Value <> pKanaele) Then
            pKanaele = Value
            ' The channel count changes the array sizes and the width, so the set is rebuilt.
            init()
         End If
      End Set
   End Property


   <System.ComponentModel.Category(EditorCategory)> _
   Public ReadOnly Property VersionsInfo() As String
      Get
         Return "V1.4 by IxneZo"
      End Get
   End Property

   ''' <summary>
   ''' Every invalidation rectangle from the child parts passes through here; it now returns the
   ''' rectangle unchanged.
   ''' </summary>
   Public Function TransFormRect(ByVal r As Rectangle) As Rectangle
      ' Transformationsfunktion:
      Return r
   End Function


   Private Sub UcDilPaint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
      ' Painting also fills textHeight, so the height below can only be computed after this call.
      dilSchalter.Paint(e.Graphics)
      ' Damit sich das Konstrukt immer selber formatiert, muß erst mal die Höhe stimmen:
      Dim newHeight As Int32 = getHeight()
      ' Forces the size after each paint: width from the layout and height including the measured
      ' label row.
      Me.SetBounds(Me.Location.X, Me.Location.Y, Me.baseSize.Width, newHeight)
   End Sub

   Private Function GetHeight() As Int32
      ' Example in combined mode with Border 10: the DIL bottom is 10+42+31 = 83, plus 10 gives
      ' 93, plus 2 and a label height of 13 gives 108.
      GetHeight = baseSize.Height + Border
      If (textHeight > 0) Then
         GetHeight += 2 + textHeight ' zwei Pixel für den Abstand
      End If
   End Function

   Private Sub UcDilMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
      ' The child parts decide from their own rectangles whether they were hit.
      dilSchalter.MouseDown(e.X, e.Y)
   End Sub


   Private Sub init()
      ' Any earlier DilSwitch and its states are dropped; the constructor recomputes
      ' baseSize.Width and baseSize.Height.
      dilSchalter = New DilSwitch(Me, IoGruppe)
      Invalidate()
   End Sub

   ''' <summary>
   ''' Rebuilt by init; the properties above that delegate to it need it to exist, which New
   ''' ensures.
   ''' </summary>
   Dim dilSchalter As DilSwitch

   ''' <summary>
   ''' Friend so the nested DilSwitch can raise the control's events, which only the declaring class
   ''' may do.
   ''' </summary>
   Friend Sub doIOHatSichGeaendert()
      RaiseEvent IoHatSichGeaendert(Me, dilSchalter.IoWert)
   End Sub
   Friend Sub doWertSichGeaendert()
      RaiseEvent WertHatSichGeaendert(Me, dilSchalter.Wert)
   End Sub

   Private Sub UCDIL_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
      ' Undoes any resize from outside, so the control always keeps its computed size.
      Me.Width = baseSize.Width
      Me.Height = GetHeight()
   End Sub

   ''' <summary>
   ''' Toggle button above a group of channels that switches them between input (LED shown) and
   ''' output (DIL operable).
   ''' </summary>
   Public Class IoSwitch
      Private ioGroup As eIoGruppe
      Private parent As UCDIL
      Private pInput As Boolean
      Private rect As Rectangle
      Private Shared ioFont As New Font("Arial", 8.25)

      Sub New(ByVal x As Int32, ByVal y As Int32, ByVal ioGroup As eIoGruppe, ByVal parent As UCDIL)
         Me.ioGroup = ioGroup
         Me.parent = parent
         ' parent is set first because the Input setter invalidates through parent; pInput starts
         ' as False, so this assignment always reaches the setter's repaint.
         Me.Input = True
         ' Spans ioGroup channel pitches less one pixel and is 14 px high, leaving room above the
         ' LED, which Switch places 26 px lower.
         Me.rect = New Rectangle(x - 1, y, ChannelWidth * Me.ioGroup - 1, 14)
      End Sub

      Friend Property Input() As Boolean
         Get
            Return pInput
         End Get
         Set(ByVal Value As Boolean)
            If pInput <> Value Then
               pInput = Value
               ' Repaints only the button, enlarged so the edge lines are included.
               parent.Invalidate(Vergroessereflaeche(rect))
            End If
         End Set
      End Property

      ''' <summary>
      ''' Input is drawn raised (white top-left, grey bottom-right) and output is drawn pressed,
      ''' with the two pens swapped.
      ''' </summary>
      Friend Sub Paint(ByVal gr As Graphics)
         Dim myBrush As New SolidBrush(SystemColors.Control)
         Dim liPen As New Pen(Color.White)
         Dim drPen As New Pen(Color.DarkGray)

         Dim lineUp() As PointF = {New PointF(rect.Left, rect.Bottom), New PointF(rect.Left, rect.Top), _
                                   New PointF(rect.Right, rect.Top)}
         Dim lineDown() As PointF = {New PointF(rect.Right, rect.Top), New PointF(rect.Right, rect.Bottom), _
                                     New PointF(rect.Left, rect.Bottom)}

         gr.FillRectangle(myBrush, rect)
         If (Input) Then
            gr.DrawLines(liPen, lineUp)
            gr.DrawLines(drPen, lineDown)
         Else
            gr.DrawLines(drPen, lineUp)
            gr.DrawLines(liPen, lineDown)
         End If

         Dim txt As String = GetLabelText()
         ' Half the text width, so the label is centred over the button.
         Dim w2 As Single = gr.MeasureString(txt, ioFont).Width / 2
         gr.DrawString(txt, ioFont, Brushes.Black, _
                       rect.Left + rect.Width / 2 - w2, rect.Top)
         myBrush.Dispose()
         liPen.Dispose()
         drPen.Dispose()
      End Sub

      Friend Function VergroessereFlaeche(ByVal rect As Rectangle) As Rectangle
         ' Grows the area by one pixel on each side because the edge lines on Right and Bottom lie
         ' just outside the area covered by the rectangle.
         Return parent.TransFormRect(New Rectangle(rect.Left - 1, rect.Top - 1, rect.Width + 2, rect.Height + 2))
      End Function


      Friend Function MouseDown(ByVal x As Int32, ByVal y As Int32) As Boolean
         If Not rect.Contains(x, y) Then
            Return False
         End If
         ' The Input setter already invalidates; the extra Invalidate below covers the same area.
         Input = Not Input
         parent.Invalidate(Vergroessereflaeche(rect))
         Return True
      End Function

      Private Function GetLabelText() As String
         Dim txtInput As String
         Dim txtOutput As String

         ' The label length fits the button width: a single letter for the 15 px one-channel
         ' button, longer words for the 59 px and 119 px buttons.
         Select Case ioGroup
            Case eIoGruppe.k4
               txtInput = "IN"
               txtOutput = "OUT"
            Case eIoGruppe.k8
               txtInput = "INPUT"
               txtOutput = "OUTPUT"
            Case Else
               txtInput = "I"
               txtOutput = "O"
         End Select

         If Input Then
            Return txtInput
         Else
            Return txtOutput
         End If
      End Function
   End Class


   ''' <summary>
   ''' One channel: an LED, a DIL or both, depending on the mode, plus a number label beneath.
   ''' </summary>
   Public Class Switch
      Friend Shared TextFont As New Font("Arial", 8.25)

      Private ledRect As Rectangle
      Private dilRect As Rectangle
      Private parent As UCDIL
      Private pWert As Byte

      Private _Text As String
      Friend Property Text() As String
         Get
            Return _Text
         End Get
         Set(ByVal Value As String)
            _Text = Value
         End Set
      End Property

      Friend Property Wert() As Byte
         Get
            ' Only bit 0 is kept, so a stored 3 reads as 1.
            Return pWert And &H1
         End Get
         Set(ByVal Value As Byte)
            If pWert <> (Value And &H1) Then
               pWert = Value And &H1
               Invalidate()
            End If
         End Set
      End Property

      ''' <summary>
      ''' Places the parts from the top: in combined mode the LED goes below the I/O button and the
      ''' DIL below the LED. The part not used in a single mode keeps an empty rectangle.
      ''' </summary>
      Sub New(ByVal x As Int32, ByVal y As Int32, ByVal parent As UCDIL)
         Select Case parent.pEinAusgang
            Case eEinAusgang.eaEinAusgang
               ledRect = New Rectangle(x, y + 26, 11, 11)
               dilRect = New Rectangle(x, y + 42, 12, 31)
               ' Each Switch writes the same height; the last one wins, which is enough because
               ' all share one y.
               parent.baseSize.Height = dilRect.Bottom
            Case eEinAusgang.eaEingang
               ledRect = New Rectangle(x, y, 11, 11)
               parent.baseSize.Height = ledRect.Bottom
            Case eEinAusgang.eaAusgang
               dilRect = New Rectangle(x, y, 12, 31)
               parent.baseSize.Height = dilRect.Bottom
         End Select
         ' pWert is already 0, so this does not reach Invalidate, which needs parent, assigned on
         ' the next line.
         Me.Wert = 0
         Me.parent = parent
      End Sub

      ''' <summary>
      ''' Invalidates only the parts that exist in the current mode.
      ''' </summary>
      Friend Sub Invalidate()
         Select Case parent.pEinAusgang
            Case eEinAusgang.eaEinAusgang
               parent.Invalidate(VergroessereFlaeche(ledRect))
               parent.Invalidate(VergroessereFlaeche(dilRect))
            Case eEinAusgang.eaAusgang
               parent.Invalidate(VergroessereFlaeche(dilRect))
            Case eEinAusgang.eaEingang
               parent.Invalidate(VergroessereFlaeche(ledRect))
         End Select
      End Sub

      ''' <summary>
      ''' In combined mode an input channel shows its bit on the LED with a greyed DIL; an output
      ''' channel shows it on the DIL with a greyed LED.
      ''' </summary>
      Friend Sub Paint(ByVal input As Boolean, ByVal gr As Graphics)
         Select Case parent.pEinAusgang
            Case eEinAusgang.eaEinAusgang
               If input Then
                  If pWert = 1 Then
                     PaintLed(ledRect, eMode.mON, gr)
                  Else
                     PaintLed(ledRect, eMode.mOFF, gr)
                  End If
                  PaintDIL(dilRect, eMode.mDisabled, gr)
               Else
                  PaintLed(ledRect, eMode.mDisabled, gr)
                  If pWert = 1 Then
                     PaintDIL(dilRect, eMode.mON, gr)
                  Else
                     PaintDIL(dilRect, eMode.mOFF, gr)
                  End If
               End If
               PaintText(dilRect, gr)
            Case eEinAusgang.eaAusgang
               If pWert = 1 Then
                  PaintDIL(dilRect, eMode.mON, gr)
               Else
                  PaintDIL(dilRect, eMode.mOFF, gr)
               End If
               PaintText(dilRect, gr)
            Case eEinAusgang.eaEingang
               If pWert = 1 Then
                  PaintLed(ledRect, eMode.mON, gr)
               Else
                  PaintLed(ledRect, eMode.mOFF, gr)
               End If
               PaintText(ledRect, gr)
         End Select
      End Sub

      Friend Function VergroessereFlaeche(ByVal rect As Rectangle) As Rectangle
         Return parent.TransFormRect(New Rectangle(rect.Left - 1, rect.Top - 1, rect.Width + 2, rect.Height + 2))
      End Function

      Friend Function MouseDown(ByVal input As Boolean, ByVal x As Int32, ByVal y As Int32) As Boolean
         ' Clicks are ignored in LED-only mode, on input channels and outside the DIL; the empty
         ' dilRect is not reached in LED-only mode.
         If (parent.pEinAusgang = eEinAusgang.eaEingang) OrElse (input) OrElse (Not dilRect.Contains(x, y)) Then
            Return False
         Else
            ' Toggles between 0 and 1; the Wert setter already invalidates both parts.
            Wert = CByte(IIf(Wert = 1, 0, 1))
            parent.Invalidate(VergroessereFlaeche(dilRect))
         End If
         Return True
      End Function

      Private Sub PaintLed(ByVal rect As Rectangle, ByVal mode As eMode, ByVal gr As Graphics)
         Dim myBrush As New SolidBrush(SystemColors.Control)
         Dim myPen As New Pen(Color.Black)
         ' Clears the square behind the round LED so no earlier state shows in the corners.
         gr.FillRectangle(myBrush, rect)
         myBrush.Dispose()
         myPen.Dispose()
         Select Case mode
            Case eMode.mON
               myBrush = New SolidBrush(parent.pLedAnFarbe)
               myPen = New Pen(Color.Black)
            Case eMode.mOFF
               myBrush = New SolidBrush(parent.pLedAusFarbe)
               myPen = New Pen(Color.Black)
            Case eMode.mDisabled
               myBrush = New SolidBrush(SystemColors.Control)
               myPen = New Pen(Color.DarkGray)
         End Select
         ' Anti-aliasing is used only for the circle and reset afterwards so the rectangles of
         ' other parts stay sharp.
         gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
         gr.FillEllipse(myBrush, rect)
         gr.DrawEllipse(myPen, rect)
         myBrush.Dispose()
         myPen.Dispose()
         gr.SmoothingMode = Drawing2D.SmoothingMode.Default
      End Sub

      ''' <summary>
      ''' Box first, then the thumb on top of it.
      ''' </summary>
      Private Shared Sub PaintDIL(ByVal rect As Rectangle, ByVal mode As eMode, ByVal gr As Graphics)
         PaintDILBox(rect, mode, gr)
         PaintDILSwitch(rect, mode, gr)
      End Sub

      Private Shared Sub PaintDILBox(ByVal rect As Rectangle, ByVal mode As eMode, ByVal gr As Graphics)
         Dim myBrush As New SolidBrush(Color.White)
         Dim myPen As New Pen(Color.Black)
         myBrush.Dispose()
         myPen.Dispose()
         Select Case mode
            Case eMode.mON
               myBrush = New SolidBrush(Color.White)
               myPen = New Pen(Color.Black)
            Case eMode.mOFF
               myBrush = New SolidBrush(Color.White)
               myPen = New Pen(Color.Black)
            Case eMode.mDisabled
               myBrush = New SolidBrush(SystemColors.Control)
               myPen = New Pen(Color.DarkGray)
         End Select
         gr.FillRectangle(myBrush, rect)
         gr.DrawRectangle(myPen, rect)
         myBrush.Dispose()
         myPen.Dispose()
      End Sub

      ''' <summary>
      ''' Draws the black thumb in the upper half for on and the lower half for off, inset 3 px and
      ''' 7 px wide in a 12 px box.
      ''' </summary>
      Private Shared Sub PaintDILSwitch(ByVal boxRect As Rectangle, ByVal mode As eMode, ByVal gr As Graphics)
         Dim rect As Rectangle
         ' Single value about half the box less 2 px; the Rectangle constructor below turns it
         ' into an integer.
         Dim height As Single = boxRect.Height / 2 - 2
         Select Case mode
            Case eMode.mON
               rect = New Rectangle(boxRect.Left + 3, boxRect.Top + 3, boxRect.Width - 5, height)
            Case eMode.mOFF
               rect = New Rectangle(boxRect.Left + 3, boxRect.Bottom - height - 3, boxRect.Width - 5, height)
            Case eMode.mDisabled
               ' Disabled boxes get no thumb, so the position is not shown.
               Return
         End Select
         gr.FillRectangle(Brushes.Black, rect)
      End Sub

      ''' <summary>
      ''' Centres the text under the given part, 2 px below its bottom.
      ''' </summary>
      Private Sub PaintText(ByVal rect As Rectangle, ByVal gr As Graphics)
         Dim myBrush As Brush = Brushes.Black
         Dim size As SizeF = gr.MeasureString(Text, TextFont)
         Dim w2 As Single = size.Width / 2
         Dim x As Single = rect.Left + rect.Width / 2 - w2

         gr.DrawString(Text, TextFont, myBrush, x + 1, rect.Bottom + 2)
         ' Keeps the largest height so GetHeight can make room for the labels.
         If (size.Height > parent.textHeight) Then
            parent.textHeight = CInt(size.Height)
         End If
      End Sub
   End Class

   ''' <summary>
   ''' Lays out and owns all channel and I/O objects of one control; built again by UCDIL.init.
   ''' </summary>
   Public Class DilSwitch
      Public Ios() As IoSwitch
      Public Dills() As Switch
      Private Parent As UCDIL
      Private ioGroup As eIoGruppe
      Private ioGroups As Int32

      Sub New(ByVal parent As UCDIL, ByVal ioGroup As eIoGruppe)
         Dim borderLeft As Int32 = parent.Border
         Me.Parent = parent
         Me.ioGroup = ioGroup
         ' Index of the last I/O button. Example: 12 channels in groups of 8 gives Ceiling(1.5) -
         ' 1 = 1, so two buttons, the second covering only 4 channels.
         ioGroups = CInt(Ceiling(parent.Kanaele / ioGroup)) - 1
         ReDim Ios(ioGroups)
         ReDim Dills(parent.Kanaele - 1)

         Dim ioGroupCounter As Int32
         For i As Int32 = 0 To parent.Kanaele - 1
            If (parent.pEinAusgang = eEinAusgang.eaEinAusgang) AndAlso (i Mod ioGroup = 0) Then
               ' Filled from the end for the same reason, so Ios(ioGroups) covers the leftmost
               ' ioGroup channels drawn. IsInput and MouseDown rely on this mapping.
               Ios(ioGroups - ioGroupCounter) = New IoSwitch(borderLeft, parent.Border, ioGroup, parent)
               ioGroupCounter += 1
            End If
            ' Filled from the end so that the leftmost DIL is the highest bit and Dills(0), drawn
            ' at the far right, is bit 0 of Wert.
            Dills(parent.Kanaele - 1 - i) = New Switch(borderLeft, parent.Border, parent)
            borderLeft += ChannelWidth
            ' A gap is added after every full group but not after the last channel.
            If (((i + 1) Mod parent.Gruppierung = 0) AndAlso (i + 1 < parent.Kanaele)) Then borderLeft += GroupSpace
         Next i

         ' Example: 32 channels, groups of 8, Border 10 gives 10 + 480 + 3*10 = 520, plus 8 makes
         ' 528.
         borderLeft += parent.Border - 2
         parent.baseSize.Width = borderLeft

         Beschriften()
      End Sub

      ''' <summary>
      ''' Finds the I/O button above a channel by counting groups from the left.
      ''' </summary>
      Private Function IsInput(ByVal channel As Int32) As Boolean
         Dim retVal As Boolean
         Select Case Parent.pEinAusgang
            Case eEinAusgang.eaEinAusgang
               ' Example: 32 channels in groups of 8 gives ioGroups 3; channel 31 has (0)\8 = 0
               ' and maps to Ios(3), while channel 0 has 31\8 = 3 and maps to Ios(0).
               retVal = Ios(ioGroups - (Parent.Kanaele - 1 - channel) \ ioGroup).Input
            Case eEinAusgang.eaAusgang
               retVal = False
            Case eEinAusgang.eaEingang
               retVal = True
         End Select
         Return retVal
      End Function

      ''' <summary>
      ''' The buttons are painted first; each channel then looks up its button's state to choose how
      ''' it is drawn.
      ''' </summary>
      Friend Sub Paint(ByVal gr As Graphics)
         If Parent.pEinAusgang = eEinAusgang.eaEinAusgang Then
            For i As Int32 = 0 To ioGroups
               Ios(i).Paint(gr)
            Next
         End If
         For i As Int32 = 0 To Parent.Kanaele - 1
            Dills(i).Paint(IsInput(i), gr)
         Next i
      End Sub

      Friend Sub MouseDown(ByVal x As Int32, ByVal y As Int32)
         If (Parent.pEinAusgang = eEinAusgang.eaEinAusgang) Then
            For i As Int32 = 0 To ioGroups
               If (Ios(i).MouseDown(x, y)) Then
                  ' geklickt, alle darunterliegende Schalter anpassen:
                  For j As Int32 = 0 To ioGroup - 1
                     ' Maps button i back to channel indices. Example: 12 channels in groups of 8,
                     ' i = 0 gives 11 - (8 + j), which is 3 down to -4.
                     Dim ch As Int32 = Parent.Kanaele - 1 - ((ioGroups - i) * ioGroup + j)
                     ' Skips the negative indices of a last group that is not full.
                     If ch >= 0 Then Dills(ch).Invalidate()
                  Next
                  Parent.doIOHatSichGeaendert()
               End If
            Next
         End If
         For i As Int32 = 0 To Parent.Kanaele - 1
            ' An input channel's Switch returns False, so a click on it does not change the value.
            If Dills(i).MouseDown(IsInput(i), x, y) Then
               Parent.doWertSichGeaendert()
            End If
         Next i
      End Sub

      Friend Property Wert() As Long
         Get
            Dim retVal As Long
            For i As Int32 = 0 To Parent.Kanaele - 1
               ' Bit i comes from Dills(i), so the rightmost switch is the least significant bit.
               retVal = retVal Or (Convert.ToInt64(Dills(i).Wert) << i)
            Next i
            Return retVal
         End Get
         Set(ByVal Value As Long)
            ' Returns at once if the value is unchanged, so no part is invalidated.
            If Not Value.Equals(Wert) Then
               For i As Int32 = 0 To Parent.Kanaele - 1
                  ' Shifts before And, so each channel gets bit i of Value as 0 or 1.
                  Dills(i).Wert = CByte(Value >> i And 1)
               Next
            End If
         End Set
      End Property

      Friend Property IoWert() As Long
         Get
            If (Parent.pEinAusgang <> eEinAusgang.eaEinAusgang) Then Return 0
            Dim retVal As Long
            ' One set bit per channel in a group, for example 15 for groups of 4.
            Dim ioValueSampleGroup As Long = Convert.ToInt64(2 ^ ioGroup - 1)
            For i As Int32 = 0 To ioGroups
               If Not Ios(i).Input Then
                  ' An output group sets all its channels' bits. Example: groups of 4, Ios(2)
                  ' output gives 15 << 8 = &HF00.
                  retVal = retVal Or (ioValueSampleGroup << (i * ioGroup))
               End If
            Next
            Return retVal
         End Get
         Set(ByVal Value As Long)
            If (Parent.pEinAusgang <> eEinAusgang.eaEinAusgang) OrElse (Value = IoWert) Then Return
            Dim ioValueSampleGroup As Long = Convert.ToInt64(2 ^ ioGroup - 1)
            For i As Int32 = 0 To ioGroups
               ' A group becomes output if any of its bits is set and input only if all are clear.
               Ios(i).Input = ((Value And (ioValueSampleGroup << (i * ioGroup))) = 0)
            Next
            Parent.doWertSichGeaendert()
         End Set
      End Property

      ''' <summary>
      ''' Sets the label text of every channel from its index plus KanalNrOffset, so the numbers
      ''' fall from left to right.
      ''' </summary>
      Public Sub Beschriften()
         ' Reset so the next paint measures the label height again, for example when labels are
         ' switched off.
         Parent.textHeight = 0

         For i As Int32 = 0 To Parent.Kanaele - 1
            Dim txt As String = (i + Parent.KanalNrOffset).ToString
            Select Case Parent.Beschriftung
               Case eBeschriftung.bAnfangEnde
                  ' Example with groups of 8: only 0, 7, 8, 15 and so on are labelled.
                  If (((i + 1) Mod Parent.Gruppierung) <> 0) AndAlso (i Mod Parent.Gruppierung <> 0) Then
                     txt = ""
                  End If
               Case eBeschriftung.bDurchgehend
                  ' nix
               Case Else
                  txt = ""
            End Select
            Dills(i).Text = txt
         Next i
         ' The whole control is repainted so the labels and the new height take effect.
         Parent.Invalidate()
      End Sub
   End Class


End Class
