' Shows one thermocouple channel. The constructor stores the channel number, and Load writes it
' into the channel label. Callers should set Einheit before Wert, because Wert uses the unit to
' format the value: it shows one decimal for millivolt, Celsius or Fahrenheit units and "-" for
' any other unit. OnPaint draws a raised inner 3D border around the control's full area.
Imports ADpro.Parameter

Public Class ThermoKanal

    Private myEinheit As ThermoelementEinheiten
    Private myKanalNummer As Integer

    Public Sub New(ByVal KanalNummer As Integer)
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Kanalnummer abspeichern
        myKanalNummer = KanalNummer
    End Sub

    Private Sub ThermoKanal_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        LabelKanal.Text = myKanalNummer.ToString
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim NeuesRec As New Rectangle(0, 0, Width, Height)
        ControlPaint.DrawBorder3D(e.Graphics, NeuesRec, Border3DStyle.RaisedInner)
    End Sub

    Friend WriteOnly Property Einheit() As ThermoelementEinheiten
        Set(ByVal value As ThermoelementEinheiten)
            myEinheit = value
        End Set
    End Property

    Friend WriteOnly Property Wert() As Single
        Set(ByVal value As Single)
            Select Case myEinheit
                Case ThermoelementEinheiten.Millivolt, ThermoelementEinheiten.GradCelsius, ThermoelementEinheiten.GradFahrenheit
                    ' For example, 12.36 with GradFahrenheit shows 12.4, and the decimal separator
                    ' follows the current culture.
                    LabelWert.Text = String.Format("{0:0.0}", value)
                Case Else
                    LabelWert.Text = "-"
            End Select
        End Set
    End Property
End Class
