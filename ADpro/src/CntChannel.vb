''' <summary>
''' Shows one counter channel's count, frequency and duty cycle in labels. When its clear button is
''' pressed, it raises an event asking for that channel's counter to be cleared. The channel number,
''' set in the constructor and limited to 1 through 4, titles the group box and becomes a one-bit
''' channel mask in the event arguments.
''' </summary>
Public Class CntChannel
	Private _counter As Integer
	Private _frequency As Double
	Private _dutyCycle As Double
	Private _kanalnummer As Integer

	Public Event CntClearCounter(ByVal Sender As System.Object, ByVal e As CntClearEventArgs)

  Public WriteOnly Property Counter() As Integer
    Set(ByVal value As Integer)
      _counter = value
      LabelCounter.Text = _counter.ToString
    End Set
  End Property

  Public WriteOnly Property Frequency() As Double
    Set(ByVal value As Double)
      _frequency = value

      Dim freqString As String = ""
      Dim freqUnit As String = "Hz"
      Format.FormatDoubleAsMultimeter(value, 4, freqString, freqUnit)
      LabelFrequency.Text = freqString & " " & freqUnit
    End Set
  End Property

	Public WriteOnly Property DutyCycle() As Double
		Set(ByVal value As Double)
			' Out-of-range input is clamped before display, so 120 is shown as "100.0 %" and -5 as
			' "0.0 %".
			Select Case value
				Case Is < 0
					_dutyCycle = 0
				Case Is > 100
					_dutyCycle = 100
				Case Else
					_dutyCycle = value
			End Select
      LabelDutyCycle.Text = String.Format("{0:0.0} %", _dutyCycle)
		End Set
	End Property

	Friend Property Kanalnummer() As Integer
		Get
			Return _kanalnummer
		End Get
		Private Set(ByVal value As Integer)
			' An invalid number such as 0 or 5 throws here, so the constructor fails after the
			' designer controls were built.
			If value >= 1 AndAlso value <= 4 Then
				_kanalnummer = value
				Me.GroupBoxInfo.Text = String.Format("Channel #{0:D}", Me.Kanalnummer)
			Else
				Throw New Exception("Intern (CntConfigChannel) - Ungueltige Kanalnummer.")
			End If
		End Set
	End Property

	Public Sub New(ByVal Kanalnummer As Integer)
		' Dieser Aufruf ist für den Designer erforderlich.
		InitializeComponent()
		' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
		Me.Kanalnummer = Kanalnummer
	End Sub

	Private Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
		Dim progpartnum As Integer = Parameter.PRO2_CNT.ZaehlerClear
		' The channel number becomes a single bit: channel 3 gives 2^2 = 4.
		Dim kanalmatrix As Integer = Convert.ToInt32(2 ^ (Kanalnummer - 1))

		RaiseEvent CntClearCounter(sender, New CntClearEventArgs(progpartnum, kanalmatrix))
	End Sub
End Class

Public Class CntClearEventArgs
	Inherits System.EventArgs

	''' <summary>
	''' Index receives the value read from Parameter.PRO2_CNT.ZaehlerClear.
	''' </summary>
	Public Sub New(ByVal Index As Integer, ByVal Kanalmatrix As Integer)
		_index = Index
		_kanalmatrix = Kanalmatrix
	End Sub

	Private _kanalmatrix As Integer
	Public ReadOnly Property Kanalmatrix() As Integer
		Get
			Return _kanalmatrix
		End Get
	End Property

	Private _index As Integer
	Public ReadOnly Property Index() As Integer
		Get
			Return _index
		End Get
	End Property
End Class
