''' <summary>
''' A user control that stacks an analog input's optional gain label, a bar label, a unit caption
''' and a digits label in one column and sizes itself to fit them. The constructor only stores the
''' requested location and module code. Load applies them: it turns the bar on, picks gain
''' visibility from the module code, sets the unit to voltage and runs the layout. Later changes
''' through ShowBalken re-run the same layout, and the Unit property rewrites the captions. OnPaint
''' frames the control with a raised 3D border.
''' </summary>
Public Class AinLinks

    Enum Units
        Voltage = 1
        Current = 2
    End Enum

    Private myShowBalken As Boolean
    Private myShowGain As Boolean
    Private myUnit As Units

    Private myLocation As Point
    Private myModulCode As Integer

    Sub New(ByVal Location As Point, ByVal ModulCode As Integer)

        Call InitializeComponent()
        myLocation = Location
        myModulCode = ModulCode
    End Sub

    Private Sub AinLinks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Location = myLocation
        myShowBalken = True

        ' Only the module codes listed here show the gain row; any other code, including 0 from
        ' the parameterless constructor, hides it.
        Select Case myModulCode
            Case 2, 8 To 11, 15 To 16, 21 To 24, 100 To 101, 4098 To 4099, 4102 To 4105
                myShowGain = True
            Case Else
                myShowGain = False
        End Select

        ' Going through the property rather than the field also fills in the captions of the bar
        ' and unit labels.
        Unit = Units.Voltage

        Call setControlsPosition()
    End Sub

    Private Sub setControlsPosition()

        Const KnotenDistance As Integer = 2, myWidth As Integer = 56
        Const h_gain As Integer = 25, h_balken As Integer = 51
        Const h_volt As Integer = 205, h_digit As Integer = 228
        Const h_height As Integer = 253
        Const h_offset2 As Integer = 27, h_Height2 As Integer = 149
        Dim offset As Integer = 0

        labGain.Visible = myShowGain

        If myShowGain = True Then

            labGain.Location = New Point(KnotenDistance, h_gain)
            labProgressBar.Location = New Point(KnotenDistance, h_balken)
            labUnit.Location = New Point(KnotenDistance, h_volt)
            labDigits.Location = New Point(KnotenDistance, h_digit)
            Me.Size = New Size(myWidth, h_height)
            offset = 8
        Else
            labProgressBar.Location = New Point(KnotenDistance, h_balken - h_offset2)
            labUnit.Location = New Point(KnotenDistance, h_volt - h_offset2)
            labDigits.Location = New Point(KnotenDistance, h_digit - h_offset2)
            Me.Size = New Size(myWidth, h_height - h_offset2)
            offset = 5
        End If

        labProgressBar.Visible = myShowBalken

        ' With no bar, the labels below it move up by h_Height2 plus offset; with gain, the unit
        ' label lands at 205-149-8 = 48 and the height at 96.
        If myShowBalken = False Then
            labUnit.Location = New Point(KnotenDistance, labUnit.Location.Y - h_Height2 - offset)
            labDigits.Location = New Point(KnotenDistance, labDigits.Location.Y - h_Height2 - offset)
            Me.Size = New Size(myWidth, Me.Height - h_Height2 - offset)
        End If
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        ' The rectangle covers the whole control, so the border follows its outer edge at every
        ' size the layout sets.
        Dim myrec As New Rectangle(0, 0, Me.Width, Me.Height)

        ControlPaint.DrawBorder3D(e.Graphics, myrec, Border3DStyle.RaisedInner)
    End Sub

    Public Sub New()
        ' With this constructor, Load places the control at the origin and hides the gain row,
        ' because 0 is not among the gain codes.
        MyClass.New(New Point(0, 0), 0)
    End Sub

#Region "Propertys"

    Friend Property ShowBalken() As Boolean
        Get
            Return myShowBalken
        End Get
        Set(ByVal Value As Boolean)
            ' The layout is redone only when the value actually changes.
            If Value <> myShowBalken Then

                myShowBalken = Value
                labProgressBar.Visible = myShowBalken
                setControlsPosition()
            End If
        End Set
    End Property

    Friend Property Unit() As Units
        Get
            Return myUnit
        End Get
        Set(ByVal Value As Units)
            myUnit = Value
            Select Case myUnit
                Case Units.Voltage
                    labProgressBar.Text = "[V]"
                    labUnit.Text = "Voltage [V]"
                Case Units.Current
                    labProgressBar.Text = "[mA]"
                    labUnit.Text = "Current [mA]"
                ' This branch handles integer values cast to Units that match neither member.
                Case Else
                    labProgressBar.Text = "-?-"
                    labUnit.Text = "-?-"
            End Select

        End Set
    End Property


#End Region

End Class
