' A user control for editing one analog output channel as a raw digit count from 0 to DigitsMax,
' shown three ways: a digits text box, a voltage text box and a slider, plus a combo box of
' voltage ranges built from ModuleCode. Every input path (slider, either text box, Escape, a range
' change) ends by assigning Digits, whose setter clamps the value, rewrites all three views
' through UpdateControls and raises DigitsChanged. Voltage and digits are converted linearly over
' the range selected in the combo box. The lock flag stops the slider from feeding its own update
' back into Digits.
Imports System.ComponentModel

Public Class AoutKanal2

    ''' <summary>
    ''' Full scale of the conversions: the range minimum maps to 0 and the range maximum maps to
    ''' this value.
    ''' </summary>
    Public Const DigitsMax As Integer = 65535
    Public Const DigitsDefault As Integer = 32768

    Public Event DigitsChanged(sender As Object, e As EventArgs)

    Private _channelNumber As Integer = 1

    <DefaultValue(1)> _
    <Category("Fabrikam")> _
    Public Property ChannelNumber() As Integer
        Get
            Return _channelNumber
        End Get
        Set(value As Integer)
            _channelNumber = value
            ' For example, channel 3 shows "DAC 3".
            ChannelNumberLabel.Text = String.Format("DAC {0}", _channelNumber)
        End Set
    End Property

    <DefaultValue(True)> _
    <Category("Fabrikam")> _
    Public Property ChannelNumberVisible() As Boolean
        Get
            Return ChannelNumberLabel.Visible
        End Get
        Set(value As Boolean)
            ' The number label and its caption label are always shown or hidden together.
            ChannelNumberLabel.Visible = value
            ChannelLabel.Visible = value
        End Set
    End Property

    <DefaultValue(True)> _
    <Category("Fabrikam")> _
    Public Property SliderVisible() As Boolean
        Get
            Return ValueSlider.Visible
        End Get
        Set(value As Boolean)
            ValueSlider.Visible = value
            SliderLabel.Visible = value
        End Set
    End Property

    Private _digits As Integer = 0

    <DefaultValue(0)> _
    <Category("Fabrikam")> _
    Public Property Digits() As Integer
        Get
            Return _digits
        End Get
        Set(value As Integer)
            ' Clamps rather than rejects, so -5 becomes 0 and 70000 becomes 65535. The setter
            ' refreshes the controls and raises DigitsChanged even when the value is unchanged,
            ' and the code relies on this when it runs Digits = Digits.
            If value < 0 Then
                _digits = 0
            ElseIf value > DigitsMax Then
                _digits = DigitsMax
            Else
                _digits = value
            End If
            UpdateControls()
            RaiseEvent DigitsChanged(Me, New EventArgs)
        End Set
    End Property

    Private _moduleCode As Integer

    <DefaultValue(0)> _
    <Category("Fabrikam")> _
    Public Property ModuleCode() As Integer
        Get
            Return _moduleCode
        End Get
        Set(value As Integer)
            _moduleCode = value
            ' Changing the module code rebuilds the range list and selects the first range.
            InitRange()
        End Set
    End Property

    <DefaultValue(True)> _
    <Category("Fabrikam")> _
    Public Property LabelsVisible As Boolean
        Get
            ' Hidden labels are stored as column 0 having an absolute width of 0, so the getter
            ' treats anything other than AutoSize as hidden.
            Return (TableLayoutPanel1.ColumnStyles(0).SizeType = SizeType.AutoSize)
        End Get
        Set(value As Boolean)
            If value Then
                TableLayoutPanel1.ColumnStyles(0).SizeType = SizeType.AutoSize
            Else
                TableLayoutPanel1.ColumnStyles(0).SizeType = SizeType.Absolute
                TableLayoutPanel1.ColumnStyles(0).Width = 0
            End If
        End Set
    End Property

    ''' <summary>
    ''' PreviewKeyDown sets these flags before KeyPress runs, and KeyPress acts on them.
    ''' </summary>
    Dim keyUndo, keyEnter As Boolean
    Dim digitsDefaultBackgroundColor, valueDefaultBackgroundColor As Color

    Private Sub AoutKanal2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Captures the designer colours so UpdateControls can clear the MistyRose error colour.
        ' Reassigning Digits then fills the boxes and slider with the current value.
        digitsDefaultBackgroundColor = DigitsTextBox.BackColor
        valueDefaultBackgroundColor = ValueTextBox.BackColor
        Digits = Digits
    End Sub

    Private ranges As New List(Of Range)

    Private Sub InitRange()

        ' Unbinding and rebinding the same list makes the combo box reload it, because a plain
        ' List gives no change notification.
        RangeComboBox.DataSource = Nothing
        ranges.Clear()

        ' For example, codes 4 and 5 offer four ranges, -1 offers all five, and &H2002 offers only
        ' ±2V with the combo box hidden. Any other code gets a single hidden ±10V range.
        Select Case (ModuleCode)
            Case 4, 5
                ranges.Add(New Range("±10V", -10, 10))
                ranges.Add(New Range("+10V", 0, 10))
                ranges.Add(New Range("±5V", -5, 5))
                ranges.Add(New Range("+5V", 0, 5))
                RangeComboBox.Visible = True
            Case 1, 2, 100, 101
                ranges.Add(New Range("±10V", -10, 10))
                ranges.Add(New Range("+10V", 0, 10))
                ranges.Add(New Range("±5V", -5, 5))
                RangeComboBox.Visible = True
            Case &H2002
                ranges.Add(New Range("±2V", -2, 2))
                RangeComboBox.Visible = False
            Case -1
                ranges.Add(New Range("±10V", -10, 10))
                ranges.Add(New Range("+10V", 0, 10))
                ranges.Add(New Range("±5V", -5, 5))
                ranges.Add(New Range("+5V", 0, 5))
                ranges.Add(New Range("±2V", -2, 2))
                RangeComboBox.Visible = True
            Case Else
                ranges.Add(New Range("±10V", -10, 10))
                RangeComboBox.Visible = False
        End Select

        RangeLabel.Visible = RangeComboBox.Visible

        RangeComboBox.DataSource = ranges
        RangeComboBox.DisplayMember = "Description"
        RangeComboBox.SelectedIndex = 0

    End Sub

    Private Sub RangeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RangeComboBox.SelectedIndexChanged
        Dim minimum, maximum As Double
        GetMinMax(minimum, maximum)
        ' Min and max stay 0 when nothing is selected, so the slider is left alone. Reassigning
        ' Digits keeps the raw count and recomputes the voltage: 32768 shows 0.0002 on ±10V and
        ' 5.0001 on +10V.
        If minimum <> maximum Then
            ValueSlider.Min = minimum
            ValueSlider.Max = maximum
            Digits = Digits
        End If
    End Sub

    ''' <summary>
    ''' Leaves both arguments untouched when nothing is selected, so callers start from their own
    ''' zeroed locals.
    ''' </summary>
    Private Sub GetMinMax(ByRef minimum As Double, ByRef maximum As Double)
        Dim r As Range = RangeComboBox.SelectedItem
        If (Not IsNothing(r)) Then
            minimum = r.Minimum
            maximum = r.Maximum
        End If
    End Sub

    Private lock As Boolean

    Private Sub ValueSlider_WertHatSichGeaendert(sender As Object, e As EventArgs) Handles ValueSlider.WertHatSichGeaendert
        ' While UpdateControls writes the slider, lock keeps that write from coming back here as a
        ' new Digits value.
        If Not lock Then Digits = ValueToDigits(ValueSlider.Wert)
    End Sub

    Private Sub PreviewKeyDownMaster(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) _
        Handles DigitsTextBox.PreviewKeyDown, _
            ValueTextBox.PreviewKeyDown

        keyUndo = (e.KeyValue = Keys.Escape)
        keyEnter = (e.KeyValue = Keys.Enter)

    End Sub

    Private Sub KeyPressMaster(sender As Object, e As KeyPressEventArgs) _
        Handles DigitsTextBox.KeyPress, ValueTextBox.KeyPress

        ' Escape discards the typed text by writing the stored Digits back into both boxes.
        If keyUndo Then Digits = Digits
        ' Enter runs the focused box's Validating handler at once; the focus stays in the box.
        If keyEnter Then
            If sender Is DigitsTextBox Then DigitsTextBox_Validating(sender, New CancelEventArgs) Else ValueTextBox_Validating(sender, New CancelEventArgs)
        End If

    End Sub

    Private Sub DigitsTextBox_Validating(sender As Object, e As CancelEventArgs) Handles DigitsTextBox.Validating
        Dim d As Integer
        ' On unparsable text the box turns MistyRose and the focus stays in it. Numbers outside 0
        ' to 65535 are clamped by the Digits setter.
        If Not Integer.TryParse(DigitsTextBox.Text, d) Then
            DigitsTextBox.BackColor = Color.MistyRose
            e.Cancel = True
        Else
            Digits = d
        End If
    End Sub

    Private Sub ValueTextBox_Validating(sender As Object, e As CancelEventArgs) Handles ValueTextBox.Validating
        Dim v As Double
        If Not Double.TryParse(ValueTextBox.Text, v) Then
            ValueTextBox.BackColor = Color.MistyRose
            e.Cancel = True
        Else
            ' The voltage is converted to digits over the currently selected range.
            Digits = ValueToDigits(v)
        End If
    End Sub

    ''' <summary>
    ''' Clamps to the range, then scales. On ±10V, 0 V gives 32767.5, which CInt rounds half to
    ''' even, giving 32768. 15 V is clamped to 10 and gives 65535.
    ''' </summary>
    Private Function ValueToDigits(value As Double) As Integer
        Dim minimum, maximum As Double
        GetMinMax(minimum, maximum)
        If value < minimum Then value = minimum
        If value > maximum Then value = maximum
        ' A zero-width range, such as no selection, would divide by zero, so it maps to 0.
        If (maximum - minimum = 0) Then
            Return 0
        Else
            Dim result As Integer = CInt(((value - minimum) / (maximum - minimum)) * CDbl(DigitsMax))
            If result < 0 Then result = 0
            If result > DigitsMax Then result = DigitsMax
            Return result
        End If
    End Function

    Private Function DigitsToValue(digits As Integer) As Double
        If digits < 0 Then digits = 0
        If digits > DigitsMax Then digits = DigitsMax
        Dim minimum, maximum As Double
        GetMinMax(minimum, maximum)
        ' Example: 13107 digits on the +5V range gives 13107/65535 × 5 = 1.0 V.
        Dim result As Double = (CDbl(digits) / CDbl(DigitsMax)) * (maximum - minimum) + minimum
        If result < minimum Then result = minimum
        If result > maximum Then result = maximum
        Return result
    End Function

    Private Sub UpdateControls()
        Dim value As Double = DigitsToValue(Digits)
        ' Text and slider writes are bracketed by lock so that only the slider's change event is
        ' suppressed.
        lock = True
        DigitsTextBox.Text = Digits.ToString
        DigitsTextBox.BackColor = digitsDefaultBackgroundColor
        ' The value is shown with four decimals, so voltages typed with finer precision are
        ' rounded on display.
        ValueTextBox.Text = String.Format("{0:0.0000}", value)
        ValueTextBox.BackColor = valueDefaultBackgroundColor
        ValueSlider.Wert = value
        lock = False
    End Sub

End Class
