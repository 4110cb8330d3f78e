''' <summary>
''' Layout-only counterpart of the channel panel, with OutputRange, Slider, Voltage and Digits
''' controls but no hardware link or value conversion. At Load, the module code given to the
''' constructor decides whether the range list stays visible, and ShowSlider toggles the slider.
''' Both feed setControlsPosition, which uses the same fixed positions as AoutKanal but one pixel
''' from the left edge.
''' </summary>
Public Class AoutLinks

    Public Sub New(ByVal Location As Point, _
                   ByVal ModulCode As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        myLocation = Location
        myModulCode = ModulCode
    End Sub

#Region "Ereignisse"
    ''' <summary>
    ''' Only codes outside 1, 2, 4, 5, 100 and 101 change anything, by hiding the range list. A
    ''' slider visibility set through ShowSlider before Load is applied here.
    ''' </summary>
    Private Sub AoutLinks_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = myLocation
        Slider.Visible = myShowSlider
        Select Case myModulCode
            Case 1, 2 ' - 12 Bit
            Case 4, 5 ' - 16 Bit
            Case 100, 101 ' 18 Bit
            Case Else
                OutputRange.Visible = False
        End Select
        setControlsPosition()
    End Sub
#End Region

#Region "Methoden"
    ''' <summary>
    ''' Same offsets as AoutKanal: the list adds 31 pixels, and a hidden slider removes 149, plus 7
    ''' when the list is shown.
    ''' </summary>
    Private Sub setControlsPosition()
        Dim tmpHeightOfRangeList As Integer = 0
        If OutputRange.Visible = True Then
            OutputRange.Location = New Point(1, 26)
            Slider.Location = New Point(1, 50)
            Voltage.Location = New Point(1, 206)
            Digits.Location = New Point(1, 229)
            Me.Size = New Size(58, 253)
            tmpHeightOfRangeList = 7
        Else
            OutputRange.Location = New Point(1, -5)
            Slider.Location = New Point(1, 19)
            Voltage.Location = New Point(1, 175)
            Digits.Location = New Point(1, 198)
            Me.Size = New Size(58, 222)
            tmpHeightOfRangeList = 0
        End If
        If Slider.Visible = False Then
            Voltage.Location = New Point(1, Voltage.Location.Y - 149 - tmpHeightOfRangeList)
            Digits.Location = New Point(1, Digits.Location.Y - 149 - tmpHeightOfRangeList)
            Me.Size = New Size(58, Me.Height - 149 - tmpHeightOfRangeList)
        End If
        Invalidate()
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim RechteckAussen As Rectangle
        RechteckAussen = New Rectangle(0, 0, Me.Width, Me.Height)
        System.Windows.Forms.ControlPaint.DrawBorder3D(e.Graphics, RechteckAussen, Windows.Forms.Border3DStyle.RaisedInner)
    End Sub
#End Region

#Region "Eigenschaften"

    ''' <summary>
    ''' Module code 0 falls to Case Else at Load, so a control built this way has no range list.
    ''' </summary>
    Public Sub New()

        Me.New(New Point(0, 0), 0)

    End Sub

    ''' <summary>
    ''' Starts True so the slider shows unless ShowSlider turns it off.
    ''' </summary>
    Private myShowSlider As Boolean = True
    Private myLocation As Point
    Private myModulCode As Integer

    Friend Property ShowSlider() As Boolean
        Get
            ShowSlider = myShowSlider
        End Get
        Set(ByVal Value As Boolean)
            ' Relayouts only on a real change, unlike the AoutKanal property.
            If Value <> myShowSlider Then
                myShowSlider = Value
                Slider.Visible = myShowSlider
                setControlsPosition()
            End If
        End Set
    End Property


#End Region


End Class
