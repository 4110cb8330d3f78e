' Lets the user choose between differential and single-ended input with two radio buttons and
' keeps the choice in InputConfiguration, raising InputConfigurationChanged only when the value
' really changes. Radio-button clicks and host code both go through the same property setter. That
' setter updates Description, syncs the radio buttons and raises the event, so both sides stay
' consistent whichever one makes the change.
Partial Public Class AinKalibrierung2InputConfiguration
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        RadioButtonDifferential.Checked = True

    End Sub
    ''' <summary>
    ''' The enum below takes its numeric values from these constants, so single ended is 0 and
    ''' differential is 1 when cast to Integer.
    ''' </summary>
    Public Const AIN_SINGLE_ENDED As Integer = 0
    Public Const AIN_DIFFERENTIELL As Integer = 1

    Public Enum InputConfigurations
        Differentiell = AinKalibrierung2InputConfiguration.AIN_DIFFERENTIELL
        SingleEnded = AinKalibrierung2InputConfiguration.AIN_SINGLE_ENDED
    End Enum
    Public Event InputConfigurationChanged(ByVal Sender As Object, ByVal e As InputConfigurationChangedEventArgs)
    Private _InputConfiguration As InputConfigurations = InputConfigurations.Differentiell
    Public Property InputConfiguration() As InputConfigurations
        Get
            InputConfiguration = _InputConfiguration
        End Get
        Set(ByVal Value As InputConfigurations)
            ' Description is refreshed before the change check, so it is set on every assignment,
            ' even when the value repeats.
            Select Case Value
                Case InputConfigurations.SingleEnded
                    Description = "single ended"
                Case InputConfigurations.Differentiell
                    Description = "differential"
            End Select
            If Not Me.InputConfiguration = Value Then
                'Handler wird nur bei neuer Konfiguration gerufen
                _InputConfiguration = Value
                ' Checking the matching radio button fires its CheckedChanged handler, which
                ' assigns the same value back; because _InputConfiguration is already updated,
                ' that nested call finds no change and raises no second event.
                Select Case Me.InputConfiguration
                    Case InputConfigurations.SingleEnded
                        Me.RadioButtonSingleEnded.Checked = True
                    Case InputConfigurations.Differentiell
                        Me.RadioButtonDifferential.Checked = True
                End Select
                RaiseEvent InputConfigurationChanged(Me, New InputConfigurationChangedEventArgs(Me.InputConfiguration))
            End If
        End Set
    End Property
    Private _Description As String
    Public Property Description() As String
        Get
            Description = _Description
        End Get
        Private Set(ByVal Value As String)
            _Description = Value
        End Set
    End Property
    ''' <summary>
    ''' Carries the new configuration to InputConfigurationChanged handlers; it is fixed at
    ''' construction and read-only afterwards.
    ''' </summary>
    Public Class InputConfigurationChangedEventArgs
        Inherits System.EventArgs
        Private _InputConfiguration As InputConfigurations
        Public Sub New(ByVal InputConfiguration As InputConfigurations)
            MyBase.New()
            _InputConfiguration = InputConfiguration
        End Sub
        Public ReadOnly Property InputConfiguration() As InputConfigurations
            Get
                InputConfiguration = _InputConfiguration
            End Get
        End Property
    End Class
    Private Sub RadioButtonDifferential_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonDifferential.CheckedChanged
        ' Only a button that becomes checked writes the property; a CheckedChanged caused by
        ' unchecking is ignored.
        If Me.RadioButtonDifferential.Checked Then
            Me.InputConfiguration = InputConfigurations.Differentiell
        End If
    End Sub

    Private Sub RadioButtonSingleEnded_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonSingleEnded.CheckedChanged
        If Me.RadioButtonSingleEnded.Checked Then
            Me.InputConfiguration = InputConfigurations.SingleEnded
        End If
    End Sub
End Class
