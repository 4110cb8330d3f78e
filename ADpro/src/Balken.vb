''' <summary>
''' A user control that draws a vertical bar whose height, inside the border panel PBorder, shows
''' where Wert lies between Min and Max. Each setter of Rand, Min, Max and Wert, the constructor and
''' every resize call Darstellen, which recomputes the bar height from the current fields. Farbe
''' only recolours the bar, so it needs no recalculation.
''' </summary>
Public Class Balken

    ''' <summary>
    ''' With the defaults 0, 100 and 50, the bar starts at half the border height.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Darstellen()
    End Sub

    <System.ComponentModel.Category("VALDAVIO")> _
    Public ReadOnly Property VersionsInfo() As String
        Get
            VersionsInfo = "V1.0 by XY"
        End Get
    End Property

    <System.ComponentModel.Category("VALDAVIO")> _
    Public Property Farbe() As Color
        Get
            Return PBalken.BackColor
        End Get
        Set(ByVal Value As Color)
            PBalken.BackColor = Value
        End Set
    End Property

    <System.ComponentModel.Category("VALDAVIO"), System.ComponentModel.DefaultValue(GetType(BorderStyle), "Fixed3D")> _
    Public Property Rand() As BorderStyle
        Get
            Return PBorder.BorderStyle
        End Get
        Set(ByVal Value As BorderStyle)
            PBorder.BorderStyle = Value
            Darstellen()
        End Set
    End Property

    Private pMin As Integer = 0
    <System.ComponentModel.Category("VALDAVIO"), System.ComponentModel.DefaultValue(0)> _
    Public Property Min() As Integer
        Get
            Return pMin
        End Get
        Set(ByVal Value As Integer)
            pMin = Value
            Darstellen()
        End Set
    End Property

    Private pMax As Integer = 100
    <System.ComponentModel.Category("VALDAVIO"), System.ComponentModel.DefaultValue(100)> _
    Public Property Max() As Integer
        Get
            Return pMax
        End Get
        Set(ByVal Value As Integer)
            pMax = Value
            Darstellen()
        End Set
    End Property

    ''' <summary>
    ''' Values outside Min..Max are stored unchanged and are only clamped for display.
    ''' </summary>
    Private pWert As Integer = 50
    <System.ComponentModel.Category("VALDAVIO"), System.ComponentModel.DefaultValue(50)> _
    Public Property Wert() As Integer
        Get
            Return pWert
        End Get
        Set(ByVal Value As Integer)
            pWert = Value
            Darstellen()
        End Set
    End Property


    Private Sub Darstellen()
        Dim hVal As Integer
        ' If Min is not below Max, the bar is empty, which also avoids dividing by zero.
        If pMin >= pMax Or pWert <= pMin Then
            hVal = 0
        ElseIf pWert > pMax Then
            hVal = PBorder.Height
        Else
            ' For example, a height of 200, Min 0, Max 100 and Wert 50 give 200 / 100 * 50 = 100.
            ' The division is floating-point, and CInt rounds the result.
            hVal = CInt(PBorder.Height / (pMax - pMin) * (pWert - pMin))
        End If
        PBalken.Height = hVal
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        ' The bar height depends on PBorder.Height, so it is recomputed on every resize.
        Darstellen()
        MyBase.OnResize(e)
    End Sub
End Class
