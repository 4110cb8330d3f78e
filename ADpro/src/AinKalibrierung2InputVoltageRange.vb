''' <summary>
''' Lets the user choose between the standard ±10 V input range and a custom range typed into a text
''' box. The InputVoltageRange setter is the central path: it raises InputVoltageRangeChanged, then
''' updates the radio buttons and text box with its own handlers detached. The Default radio
''' button's CheckedChanged handler sends user choices back into that setter. A custom amplitude is
''' accepted only in TextBoxCustom_Validating, so InputVoltageRangeValue keeps its previous value
''' until an entry between 1 and 100 parses.
''' </summary>
Public Class AinKalibrierung2InputVoltageRange

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Enum InputVoltageRanges As Integer
        Standard
        Custom
    End Enum


    Friend Class InputVoltageRangeChangedEventArgs
        Inherits EventArgs
        Private _InputVoltageRange As InputVoltageRanges
        Public Sub New(ByVal InputVoltageRange As InputVoltageRanges)
            _InputVoltageRange = InputVoltageRange
        End Sub
        Public ReadOnly Property InputVoltageRange() As InputVoltageRanges
            Get
                Return _InputVoltageRange
            End Get
        End Property
    End Class
    Friend Delegate Sub InputVoltageRangeChangedEventHandler(ByVal Sender As Object, ByVal e As InputVoltageRangeChangedEventArgs)
    Friend Event InputVoltageRangeChanged As InputVoltageRangeChangedEventHandler

    Private _InputVoltageRange As InputVoltageRanges
    ''' <summary>
    ''' Holds 10.0 in Standard mode; in Custom mode it holds the last value accepted by
    ''' TextBoxCustom_Validating.
    ''' </summary>
    Private _InputVoltageRangeValue As Double
    Friend Property InputVoltageRange() As InputVoltageRanges
        Get
            Return _InputVoltageRange
        End Get
        Set(ByVal value As InputVoltageRanges)
            _InputVoltageRange = value
            ' Raised before the controls and value are updated, so a subscriber that reads
            ' InputVoltageRangeValue here still sees the old amplitude, for example not yet 10.0
            ' when switching to Standard.
            RaiseEvent InputVoltageRangeChanged(Me, New InputVoltageRangeChangedEventArgs(_InputVoltageRange))
            'Befehlsfolge von Call-Backs vermeiden
            RemoveHandler RadioButtonDefault.CheckedChanged, AddressOf Me.RadioButtonDefault_CheckedChanged
            RemoveHandler TextBoxCustom.Validating, AddressOf Me.TextBoxCustom_Validating

            ' In Standard mode the Validating handler stays detached, so the "-" placeholder is
            ' never parsed as a number.
            If _InputVoltageRange = InputVoltageRanges.Standard Then
                RadioButtonCustom.CausesValidation = False
                RadioButtonDefault.Checked = True
                _InputVoltageRangeValue = 10.0
                TextBoxCustom.Text = "-"
                TextBoxCustom.Enabled = False
            Else
                ' Attached only in Custom mode, and removed just above, so it is attached once and
                ' not twice.
                AddHandler TextBoxCustom.Validating, AddressOf Me.TextBoxCustom_Validating
                RadioButtonCustom.Checked = True
                TextBoxCustom.Enabled = True
                TextBoxCustom.Focus()
            End If
            ' Reattached only after the Checked assignments above, so those programmatic changes
            ' do not re-enter this setter.
            AddHandler RadioButtonDefault.CheckedChanged, AddressOf Me.RadioButtonDefault_CheckedChanged
        End Set
    End Property
    Friend ReadOnly Property InputVoltageRangeValue() As Double
        Get
            Return _InputVoltageRangeValue
        End Get
    End Property


    ''' <summary>
    ''' Checking Custom unchecks Default, which also lands here and selects Custom.
    ''' </summary>
    Private Sub RadioButtonDefault_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonDefault.CheckedChanged
        If RadioButtonDefault.Checked Then
            InputVoltageRange = InputVoltageRanges.Standard
        Else
            InputVoltageRange = InputVoltageRanges.Custom
        End If
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        LabelCustomSign.Text = ChrW(177) '177: ±
        RadioButtonDefault.Text = "default (" & ChrW(177) & "10,0V)" '177: ±
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' Parses the text, requires 1 to 100 inclusive, and rounds to one decimal by formatting. For
    ''' example, 12.34 becomes "12.3" and stores 12.3, while 0.5 or unparsable text shows the error
    ''' and sets e.Cancel.
    ''' </summary>
    Private Sub TextBoxCustom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxCustom.Validating
        Try
            ' Turns validation back on for the Custom button, which the Standard branch of the
            ' setter turned off.
            RadioButtonCustom.CausesValidation = True
            Dim b As Double
            b = Double.Parse(TextBoxCustom.Text)
            If b < 1 Or b > 100 Then
                Throw New Exception(String.Format("Out of Range, must be: {0:0.0}V >= Value >= {1:0.0}V", 1.0, 100.0))
            Else
                TextBoxCustom.Text = String.Format("{0:0.0}", b)
                ' Parsed again so the stored value equals the rounded text shown, not the raw
                ' entry.
                b = Double.Parse(TextBoxCustom.Text)
                _InputVoltageRangeValue = b
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Cancel = True
        End Try
    End Sub

    Private Sub RadioButtonCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonCustom.Click
        'Siehe TextBoxCustom Validating: NOT CAUSES VALIDATION --> VALIDATING wird nicht ausgeführt
        TextBoxCustom.Focus()
    End Sub

End Class
