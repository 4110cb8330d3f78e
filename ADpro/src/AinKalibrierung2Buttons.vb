' A two-button bar whose captions, enabled flags and click meaning all follow one State value. The
' State setter relabels and enables ButtonLeft and ButtonRight. Each click handler reads the same
' State to pick which Friend event to raise: the left button means next step or continue, and the
' right button means exit or cancel. ButtonLeftEnabled and ButtonRightEnabled let the host
' override the enabled flags after a State change.
Partial Public Class AinKalibrierung2Buttons
    Inherits System.Windows.Forms.UserControl

    Friend Enum States
        Start
        KalibrierungGui
        KalibrierungAdwin
        Fertig
        Locked
        Fehler
    End Enum

    Friend Event ButtonNextStep(ByVal Sender As Object, ByVal e As System.EventArgs)
    Friend Event ButtonContinue(ByVal Sender As Object, ByVal e As System.EventArgs)
    Friend Event ButtonCancel(ByVal Sender As Object, ByVal e As System.EventArgs)
    Friend Event ButtonExit(ByVal Sender As Object, ByVal e As System.EventArgs)

    Private _State As States

    Friend Property State() As States
        Get
            State = _State
        End Get
        Set(ByVal Value As States)
            _State = Value
            ' Both buttons are re-enabled first, so each state only lists what it disables; a flag
            ' cleared earlier, even through ButtonLeftEnabled or ButtonRightEnabled, does not
            ' carry over.
            ButtonLeft.Enabled = True
            ButtonRight.Enabled = True
            Select Case _State
                Case States.Start
                    ButtonRight.Text = "E&xit"
                    ButtonLeft.Text = "&Next Step"
                Case States.KalibrierungGui
                    ButtonRight.Text = "&Cancel"
                    ButtonLeft.Text = "&Next Step"
                Case States.KalibrierungAdwin
                    ButtonRight.Text = "&Cancel"
                    ButtonLeft.Text = "&Next Step"
                    ButtonLeft.Enabled = False
                Case States.Fertig
                    ButtonRight.Text = "E&xit"
                    ButtonLeft.Text = "&Continue"
                ' Locked and Fehler leave some captions untouched, so the previous state's text
                ' stays, e.g. Locked after Fertig still reads Continue and Exit.
                Case States.Locked
                    ButtonLeft.Enabled = False
                    ButtonRight.Enabled = False
                Case States.Fehler
                    ButtonRight.Text = "E&xit"
                    ButtonLeft.Enabled = False
            End Select
        End Set
    End Property

    Friend Property ButtonLeftEnabled() As Boolean
        Get
            ButtonLeftEnabled = Me.ButtonLeft.Enabled
        End Get
        Set(ByVal Value As Boolean)
            Me.ButtonLeft.Enabled = Value
        End Set
    End Property

    Friend Property ButtonRightEnabled() As Boolean
        Get
            ButtonRightEnabled = Me.ButtonRight.Enabled
        End Get
        Set(ByVal Value As Boolean)
            Me.ButtonRight.Enabled = Value
        End Set
    End Property

    Private Sub ButtonLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLeft.Click
        ' In KalibrierungAdwin, Locked and Fehler a left click raises nothing; the State setter
        ' disables the left button in all three.
        Select Case Me.State
            Case States.Start, States.KalibrierungGui
                RaiseEvent ButtonNextStep(Me, New System.EventArgs)
            Case States.Fertig
                RaiseEvent ButtonContinue(Me, New System.EventArgs)
        End Select
    End Sub
    Private Sub ButtonRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRight.Click
        ' Only Locked raises nothing here; Cancel is raised while a calibration state is active,
        ' Exit otherwise.
        Select Case Me.State
            Case States.Start, States.Fertig, States.Fehler
                RaiseEvent ButtonExit(Me, New System.EventArgs)
            Case States.KalibrierungGui, States.KalibrierungAdwin
                RaiseEvent ButtonCancel(Me, New System.EventArgs)
        End Select
    End Sub
End Class
