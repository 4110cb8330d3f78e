Option Strict On
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel

''' <summary>
''' Displays one counter channel: it keeps the channel number and unit given to the constructor,
''' shows tick count and rate in labels when the properties are assigned, and reports clicks on the
''' clear button through the ClearCounter event.
''' </summary>
Public Class Countkanal

   Private myEinheit As String
   Private myKanalnummer As Integer
   Private myTicks As Integer
   Private myTicksProSekunde As Integer


   Public Sub New(ByVal Kanalnummer As Integer, ByVal Einheit As String)
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      ' init
      myKanalnummer = Kanalnummer
      myEinheit = Einheit

      'Add any initialization after the InitializeComponent() call
   End Sub

#Region " Clear Event "

   ''' <summary>
   ''' Raised only from the clear button with this row's channel number; nothing in this class
   ''' resets Ticks, so any clearing is left to the handler.
   ''' </summary>
   Public Event ClearCounter( Sender As Object, e As ClearCounterEventArgs )
   Public Class ClearCounterEventArgs
       Inherits EventArgs

       Public Sub New( Kanalnummer As Integer )
           MyBase.New()
           myKanalnummer = Kanalnummer
       End Sub

       Private myKanalnummer As Integer
       ReadOnly Property Kanalnummer As Integer
           Get
               return myKanalnummer
           End Get
       End Property

   End Class

#End Region

   ''' <summary>
   ''' The button click only raises ClearCounter; it does not change the stored counts or the
   ''' labels.
   ''' </summary>
   Private Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
      RaiseEvent ClearCounter(Me, New ClearCounterEventArgs(Kanalnummer))
   End Sub

   Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
      ' Counts start at zero, but the labels show " - " until Ticks or TicksProSekunde is first
      ' assigned.
      myTicks = 0
      myTicksProSekunde = 0

      LabelChannel.Text = CStr(myKanalnummer)
      LabelTicks.Text = " - "
      LabelTicksProSekunde.Text = " - "
      LabelFrequenzEinheit.Text = " - "
      MyBase.OnLoad(e)
   End Sub

   Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
      MyBase.OnPaint(e)

      Dim LinienFarbe As Color = Color.Black
      Using linePen As New System.Drawing.Pen(LinienFarbe)
         With e.Graphics
            ' The column separators sit at x = 27, 131 and 232, the same positions Countkopf
            ' draws, so channel rows line up under the header.
            .DrawLine(linePen, 27, 0, 27, 23)
            .DrawLine(linePen, 131, 0, 131, 23)
            .DrawLine(linePen, 232, 0, 232, 23)
         End With
      End Using
   End Sub


   Public ReadOnly Property Kanalnummer() As Integer
      Get
         Kanalnummer = myKanalnummer
      End Get
   End Property

   Public Property Ticks() As Integer
      Get
         Ticks = myTicks
      End Get
      Set(ByVal Value As Integer)
         myTicks = Value
         ' Assigning Ticks stores the value and shows it in the label right away.
         LabelTicks.Text = CStr(myTicks)
      End Set
   End Property

   Public Property TicksProSekunde() As Integer
      Get
         TicksProSekunde = myTicksProSekunde
      End Get
      Set(ByVal Value As Integer)
         myTicksProSekunde = Value

         ' The unit label is set to the stored unit before each call, so the formatter gets the
         ' plain unit together with the rate converted to Double.
         LabelFrequenzEinheit.Text = myEinheit
         Call Format.FormatDoubleAsMultimeter(CDbl(myTicksProSekunde), 4, LabelTicksProSekunde.Text, LabelFrequenzEinheit.Text)
      End Set
   End Property

End Class


''' <summary>
''' Draws the header row, with the channel separators running its full height and a closing line
''' along the bottom.
''' </summary>
Public Class Countkopf

   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      'Add any initialization after the InitializeComponent() call
   End Sub


   Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
      MyBase.OnPaint(e)

      Dim LinienFarbe As Color = Color.Black
      Using linePen As New System.Drawing.Pen(LinienFarbe)
         With e.Graphics
            .DrawLine(linePen, 27, 0, 27, Height - 1)
            .DrawLine(linePen, 131, 0, 131, Height - 1)
            .DrawLine(linePen, 232, 0, 232, Height - 1)
            ' The bottom line uses Height - 1, the last pixel row inside the control.
            .DrawLine(linePen, 0, Height - 1, Width - 1, Height - 1)
         End With
      End Using
   End Sub

End Class
