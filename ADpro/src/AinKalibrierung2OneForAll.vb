''' <summary>
''' Holds a "one for all" check box and, when single-ended inputs exist, a second check box that
''' applies differential gain and offset to single-ended inputs as well. Properties and check boxes
''' mirror each other. Each CheckedChanged handler writes back into its property, and that property
''' sets the box again. The loop stops because setting Checked to its current value does not raise
''' CheckedChanged. SetCheckBoxApplyGainAndOffset recomputes the second box whenever OneForAll or
''' InputConfiguration changes.
''' </summary>
Public Class AinKalibrierung2OneForAll

    Public Sub New(ByVal withSingleEnded As Boolean)

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.HasSingleEnded = withSingleEnded
        ' Reads the visibility set by HasSingleEnded on the line above, so these two lines must
        ' stay in this order.
        Height = If(CheckBoxApplyGainAndOffset.Visible, 75, 42)
        OneForAll = False
        ApplyDiffToSingleEnded = False
        ' Set last, so the final SetCheckBoxApplyGainAndOffset call sees all the values set above.
        InputConfiguration = AinKalibrierung2InputConfiguration.InputConfigurations.Differentiell
    End Sub

    ''' <summary>
    ''' Used when no argument is given, which gives a control without the single-ended option.
    ''' </summary>
    Public Sub New()
        Me.New(False)
    End Sub

#Region " control may contain a singleended core"

    Private _HasSingleEnded As Boolean = False
    Public Property HasSingleEnded() As Boolean
        Get
            Return _HasSingleEnded
        End Get
        Private Set(ByVal value As Boolean)
            _HasSingleEnded = value
            CheckBoxApplyGainAndOffset.Visible = _HasSingleEnded
        End Set
    End Property

    Private _OneForAll As Boolean = False
    Public Property OneForAll() As Boolean
        Get
            Return _OneForAll
        End Get
        Set(ByVal value As Boolean)
            _OneForAll = value
            ' If this changes the box, its handler calls this setter again with the same value.
            CheckBoxOneForAll.Checked = OneForAll
            SetCheckBoxApplyGainAndOffset()
        End Set
    End Property

    Private _ApplyDiffToSingleEnded As Boolean = False
    Friend Property ApplyDiffToSingleEnded() As Boolean
        Get
            Return _ApplyDiffToSingleEnded
        End Get
        Private Set(ByVal value As Boolean)
            _ApplyDiffToSingleEnded = value
            CheckBoxApplyGainAndOffset.Checked = _ApplyDiffToSingleEnded
        End Set
    End Property

    Private _InputConfiguration As AinKalibrierung2InputConfiguration.InputConfigurations = AinKalibrierung2InputConfiguration.InputConfigurations.Differentiell
    Public Property InputConfiguration() As AinKalibrierung2InputConfiguration.InputConfigurations
        Get
            Return _InputConfiguration
        End Get
        Set(ByVal value As AinKalibrierung2InputConfiguration.InputConfigurations)
            _InputConfiguration = value
            SetCheckBoxApplyGainAndOffset()
        End Set
    End Property

    ''' <summary>
    ''' Enabled only when single-ended exists, OneForAll is on and the configuration is
    ''' Differentiell. If one of these is off, the box is disabled and unchecked, which clears
    ''' ApplyDiffToSingleEnded through its handler.
    ''' </summary>
    Private Sub SetCheckBoxApplyGainAndOffset()
        CheckBoxApplyGainAndOffset.Enabled = HasSingleEnded And OneForAll And InputConfiguration = AinKalibrierung2InputConfiguration.InputConfigurations.Differentiell
        ' While enabled, each call checks the box again and so overrides a previous manual
        ' uncheck.
        CheckBoxApplyGainAndOffset.Checked = CheckBoxApplyGainAndOffset.Enabled And CheckBoxOneForAll.Checked
    End Sub

    Private Sub CheckBoxOneForAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxOneForAll.CheckedChanged
        OneForAll = CheckBoxOneForAll.Checked
    End Sub

    Private Sub CheckBoxApplyGainAndOffset_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxApplyGainAndOffset.CheckedChanged
        ' The setter is private, so this handler is the only way ApplyDiffToSingleEnded changes
        ' after construction.
        ApplyDiffToSingleEnded = CheckBoxApplyGainAndOffset.Checked
    End Sub

#End Region


End Class
