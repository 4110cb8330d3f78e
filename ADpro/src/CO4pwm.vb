''' <summary>
''' Shows a PWM measurement: the frequency goes through the multimeter formatter starting from "Hz",
''' and the duty cycle is shown directly.
''' </summary>
Public Class CO4pwm
    
#Region "Eigeschaften"
    Friend WriteOnly Property Frequency() As Double
        Set(ByVal imValue As Double)
            Dim text As String = ""
            Dim einheit As String = "Hz"
            Format.FormatDoubleAsMultimeter(imValue, 4, text, einheit)
            LabelFrequency.Text = text & " " & einheit
        End Set
    End Property

    Friend WriteOnly Property DutyCycle() As Double
        Set(ByVal imValue As Double)
            ' One decimal place, so 42.56 shows as "42.6 %".
            LabelDutyCycle.Text = String.Format("{0:0.0} %", imValue)
        End Set
    End Property

#End Region

End Class
