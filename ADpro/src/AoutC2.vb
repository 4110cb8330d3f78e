' Runs a calibration dialog for an analog output module as a sequence of AoutC2Step entries held
' in the BindingSource BS. Each step has a state number, value limits, a channel and optional
' left/right triggers. The buttons move BS to the step's configured target and then write that
' step's state to one per-slot word on the ADwin system. While the connection is OK a timer polls
' that word and reconciles it with the form, taking whichever state is larger. Reaching the step
' whose state equals guiExitState closes the form, and a driver exception switches the connection
' to Gestoert. Init must succeed before the first state is sent and the timer starts.
Imports System.IO
Imports System.Reflection

Public Class AoutC2
    Implements IVerbindung

#Region "add VerbindungGestoert"
	''' <summary>
	''' Raised only from the Verbindungszustand setter, when the state changes to Gestoert, with
	''' Nothing as event data.
	''' </summary>
	Public Event VerbindungGestoert As IVerbindung.VerbindungGestoertEventHandler Implements IVerbindung.VerbindungGestoert
#End Region

	Public Event ModulAusgewaehlt(ByVal Sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised from FormClosing with the form itself as sender.
    ''' </summary>
    Public Event SubFormClosing(ByVal sender As Object)

#Region "Contructor"
    ''' <summary>
    ''' The module is stored here because Load reads it through Init to pick the step set and to
    ''' build the ADwin address.
    ''' </summary>
    Public Sub New(ByVal modul As IBasismodulDaten)

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.modul = modul

    End Sub
#End Region

#Region "gemeinsame Daten"
    Private _Verbindungszustand As Parameter.VerbindungsZustaende
    ''' <summary>
    ''' The setter only acts when the value actually changes. OK enables polling and hides the
    ''' status bar, and every other value stops the timer. Gestoert also shows a warning and raises
    ''' VerbindungGestoert. It then moves both the form and ADwin to the disturbed step.
    ''' </summary>
    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return _Verbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            If Value <> _Verbindungszustand Then
                '=====================================================================
                ' Connection State
                '
                _Verbindungszustand = Value
                If _Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
                    ADwinTimer.Enabled = True
                Else
                    ADwinTimer.Enabled = False
                End If

                Select Case _Verbindungszustand
                    Case Parameter.VerbindungsZustaende.Unbekannt
                    Case Parameter.VerbindungsZustaende.OK
                        Me.StatusBar.Hide()

                    Case Parameter.VerbindungsZustaende.Gestoert
                        SetPanelInfo("Connection discontinued", True)
                        RaiseEvent VerbindungGestoert(Me, Nothing)

                        SetState(guiVerbindungGestoertState)
                        SetStateOnAdwin(guiVerbindungGestoertState)
                End Select

            End If
        End Set
    End Property
#End Region

    Private Sub AoutC2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The timer is stopped first, so no further tick syncs against a form that is closing.
        ADwinTimer.Enabled = False
        RaiseEvent SubFormClosing(Me)
    End Sub

    ''' <summary>
    ''' An unsupported module shows a message and closes the form. Otherwise the current step's
    ''' state is written first, so ADwin starts from the form's step before polling begins.
    ''' </summary>
    Private Sub InitForm()
        If Not Init() Then
            MessageBox.Show("Modul not supported.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            SetStateOnAdwin(DirectCast(Me.BS.Current, AoutC2Step).AoutC2StateMe)
            ADwinTimer.Enabled = True
        End If
    End Sub

    Private Sub AoutC2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono leaves the controls that span both columns out of the table's preferred size, so the
        ' window would shrink to the buttons; the table keeps the description's width. Mono's wider
        ' font also lets the value label reach the error icon, which is kept in front of it.
        TableLayoutPanel1.MinimumSize = New Size(DescriptionLabel.MinimumSize.Width + DescriptionLabel.Margin.Horizontal + TableLayoutPanel1.Padding.Horizontal, 0)
        ValueLabel.SendToBack()
        InitForm()
        CenterToParent()
    End Sub

    Private Sub LeftButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeftButton.Click
        Dim BS_Step As AoutC2Step = DirectCast(BS.Current, AoutC2Step)
        ' A trigger that returns False vetoes the move, so the position stays and nothing is sent
        ' to ADwin.
        If Not IsNothing(BS_Step.PostTriggerLeft) Then
            If Not BS_Step.PostTriggerLeft.Invoke(BS, modul, Verbindungszustand) Then Exit Sub
        End If

        BS.Position = BS_Step.ButtonLeftStep
        ' Repaints the new step before ButtonsToADwin blocks the UI thread for its pause.
        Me.Update()

        ButtonsToADwin()
    End Sub

    Private Sub RightButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RightButton.Click
        Dim BS_Step As AoutC2Step = DirectCast(BS.Current, AoutC2Step)
        ' Works like the left button and is also reached by Enter in the value box once the value
        ' is valid.
        If Not IsNothing(BS_Step.PostTriggerRight) Then
            If Not BS_Step.PostTriggerRight.Invoke(BS, modul, Verbindungszustand) Then Exit Sub
        End If

        BS.Position = BS_Step.ButtonRightStep
        Me.Update()

        ButtonsToADwin()
    End Sub

    Private Sub ValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The value is checked and stored as its Validating handler does. Enter only advances
            ' when it is valid.
            If ValueValid(ValueTextBox, ValueErrorProvider, BS) Then
                RightButton_Click(ValueTextBox, New EventArgs)
            End If
        End If
    End Sub

    Private Sub ValueTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ValueTextBox.Validating
        ' Cancelling keeps focus in the box while the value is invalid, and the error icon stays
        ' visible.
        e.Cancel = Not ValueValid(ValueTextBox, ValueErrorProvider, BS)
    End Sub

    Private Sub BS_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BS.CurrentChanged
        ' Any position change closes the form once the exit step is current, including a change
        ' made by SetState during a sync.
        If DirectCast(BS.Current, AoutC2Step).AoutC2StateMe = guiExitState Then Me.Close()
    End Sub

    Private Sub ADwinTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ADwinTimer.Tick
        ' The timer stays off while the tick runs and is only re-enabled below.
        ADwinTimer.Enabled = False

        If Verbindungszustand = Parameter.VerbindungsZustaende.OK Then
            Try
                SyncState()
                ' The timer is restarted only after a successful sync that did not reach the exit
                ' step, which closes the form. After an ADwinSystemException it stays off, and the
                ' Gestoert setter also keeps it off.
                If GetState() <> guiExitState Then ADwinTimer.Enabled = True
            Catch ex As ADwin.Driver.ADwinSystemException
                Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            End Try
        End If
    End Sub

    Private Sub ValueTextBox_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValueTextBox.EnabledChanged
        ' When a step enables the value box, focus moves there and the text is selected, so a new
        ' value replaces the old one.
        If ValueTextBox.Enabled Then
            ValueTextBox.Focus()
            ValueTextBox.SelectAll()
        End If
    End Sub

#Region "Helper"
    Private Sub SetPanelInfo(ByVal PanelText As String, ByVal PanelIcon As Boolean)

        ' Without PanelIcon the icon is left as it was.
        If PanelIcon Then
            StatusBarPanel.Icon = Parameter.Warnsymbol
        End If
        StatusBarPanel.Text = PanelText

        StatusBar.Show()
    End Sub

    Private Function Init() As Boolean
        Dim NumberOfChannels As Integer
        ' Code 8196 gives 4 channels and 8197 gives 8, both with the same step set. Any other code
        ' returns False, so InitForm closes the form.
        Select Case modul.Modulcode
            Case 8196
                NumberOfChannels = 4
                AoutC2Modul816.InitSteps(BS, guiExitState, guiVerbindungGestoertState, modul, Verbindungszustand)
            Case 8197
                NumberOfChannels = 8
                AoutC2Modul816.InitSteps(BS, guiExitState, guiVerbindungGestoertState, modul, Verbindungszustand)
            Case Else
                Return False
        End Select

        ' Fenster Initialisieren
        '-------------------------------------------------
        Me.Text = String.Format("{0} Calibration (Slot: {1:}, Address: {2})", _
                                modul.Modulbezeichner.Replace(Chr(10), ""), _
                                modul.Modulsteckplatz + 1, _
                                modul.Moduladresse)
        ' Error Provider
        '-------------------------------------------------
        InitErrorProvider(ValueTextBox, ValueErrorProvider)

        InitChannels(NumberOfChannels)


        Return True
    End Function

    Private Sub InitChannels(ByVal numberOfChannels As Integer)
        ' Keys are the texts "1" to "n" and values are the integers. With Key as display and Value
        ' as value, SelectedValue is an Integer, which ChannelValid requires. For 4 channels the
        ' entries run from "1"→1 to "4"→4.
        Dim BindingData As New Dictionary(Of String, Integer)
        ' Values below 1 are raised to 1 so the list is never empty and SelectedIndex 0 stays
        ' valid.
        If numberOfChannels < 1 Then numberOfChannels = 1
        For i As Integer = 1 To numberOfChannels
            BindingData.Add(i.ToString, i)
        Next
        ChannelComboBox.DataSource = New BindingSource(BindingData, Nothing)
        ChannelComboBox.ValueMember = "Value"
        ChannelComboBox.DisplayMember = "Key"
        ChannelComboBox.SelectedIndex = 0
    End Sub

    Private Shared Sub InitErrorProvider(ByVal control As Control, ByVal ep As ErrorProvider)
        ep.SetIconAlignment(control, ErrorIconAlignment.MiddleLeft)
        ep.SetIconPadding(control, 3)
    End Sub

    Private Shared Function ValueValid(ByVal tb As TextBox, ByVal ep As ErrorProvider, ByVal bs As BindingSource) As Boolean
        Dim BS_Step As AoutC2Step = DirectCast(bs.Current, AoutC2Step)
        Dim value As Double

        ' The text is parsed in the current culture.
        If Not Double.TryParse(tb.Text, value) Then
            ep.SetError(tb, "Not a numeric value.")
            Return False
        ElseIf value < BS_Step.ValueMin OrElse value > BS_Step.ValueMax Then
            ep.SetError(tb, String.Format("Value is out of bounds. Must be beetween {0} and {1}.", BS_Step.ValueMin, BS_Step.ValueMax))
            Return False
        Else
            ' Only a valid value is written to the current step, and the error text is cleared.
            BS_Step.Value = value
            ep.SetError(tb, "")
            Return True
        End If
    End Function

    Private Shared Function ChannelValid(ByVal cb As ComboBox, ByVal ep As ErrorProvider, ByVal bs As BindingSource) As Boolean
        Dim BS_Step As AoutC2Step = DirectCast(bs.Current, AoutC2Step)
        ' The channel is stored only when the selection is a boxed Integer, as InitChannels
        ' provides.
        If Not IsNothing(cb.SelectedValue) AndAlso cb.SelectedValue.GetType Is GetType(Integer) Then
            BS_Step.Channel = CInt(cb.SelectedValue)
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub SyncState()
        Dim StateAdwin As Integer = GetStateFromAdwin()
        Dim StateGui As Integer = GetState()

        ' The larger number is taken as further along. With ADwin at 5 and the form at 3, the form
        ' jumps to the step with state 5. With ADwin at 2, the form's 3 is written to ADwin.
        Select Case StateAdwin
            Case Is > StateGui
                SetState(StateAdwin)
            Case Is < StateGui
                SetStateOnAdwin(StateGui)
            Case Is = StateGui
                ' OK
        End Select
    End Sub

    Private Function GetState() As Integer
        Return DirectCast(Me.BS.Current, AoutC2Step).AoutC2StateMe
    End Function
    ''' <summary>
    ''' Selects the first step whose state matches. If none matches, the position is unchanged.
    ''' </summary>
    Private Sub SetState(ByVal state As Integer)
        For Each x As AoutC2Step In Me.BS.List
            If x.AoutC2StateMe = state Then
                Me.BS.Position = Me.BS.IndexOf(x)
                Exit Sub
            End If
        Next
    End Sub

    Private Sub ButtonsToADwin()
        Dim BS_Step As AoutC2Step = DirectCast(BS.Current, AoutC2Step)
        ' Non-exit states are sent after a two-second wait on the UI thread, while the exit state
        ' is sent at once.
        If BS_Step.AoutC2StateMe <> guiExitState Then Threading.Thread.Sleep(2000)
        SetStateOnAdwin(BS_Step.AoutC2StateMe)
    End Sub

#End Region

#Region "Hilfsroutine AdwinSprache"
    Private Function GetStateFromAdwin() As Integer
        ' Each slot has its own word. For slot 2 the address is 2 * Parameter.DSL +
        ' Parameter.AOUTC2.State.
        Dim Adresse As Integer = modul.Modulsteckplatz * Parameter.DSL + Parameter.AOUTC2.State
        ' The disturbed state is preset, so it is returned if GetDataFromADwin leaves the array
        ' unchanged.
        Dim state() As Integer = {guiVerbindungGestoertState}

        AoutC2Adwin.GetDataFromADwin(Adresse, state, modul.Adwin, Verbindungszustand)
        Return state(0)
    End Function

    Private Sub SetStateOnAdwin(ByVal state As Integer)
        Dim data() As Integer = {state}
        ' This is the same address GetStateFromAdwin reads, so the form and ADwin share one state
        ' word.
        Dim Adresse As Integer = modul.Modulsteckplatz * Parameter.DSL + Parameter.AOUTC2.State
        AoutC2Adwin.SendDataToADwin(Adresse, data, modul.Adwin, Verbindungszustand)
    End Sub
#End Region

    Private Sub ChannelComboBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ChannelComboBox.Validating
        e.Cancel = Not ChannelValid(ChannelComboBox, ValueErrorProvider, BS)
    End Sub

    Private Sub ChannelComboBox_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChannelComboBox.EnabledChanged
        ' Each time a step enables the channel box, the selection resets to channel 1.
        If ChannelComboBox.Enabled Then ChannelComboBox.SelectedIndex = 0
    End Sub

#Region "Globale Declarationen"
    Dim modul As IBasismodulDaten
    ''' <summary>
    ''' Both states start at -1 and are passed to InitSteps with the step list.
    ''' </summary>
    Dim guiExitState As Integer = -1
    Dim guiVerbindungGestoertState As Integer = -1
#End Region
End Class
