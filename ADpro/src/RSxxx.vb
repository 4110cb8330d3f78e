' Provides a window for an RS serial module on an ADwin system. It creates one SendReceive channel
' control, each in its own tab, for every channel the module code allows, and resets the module's
' RS configuration through ADwin parameters on load and on close. Connection state flows both
' ways: a channel raising VerbindungGestoert sets the window to Gestoert, and the
' Verbindungszustand setter pushes each change down to all channels, updates the status bar and
' raises the window's own event. InitForm must run before ResetRS, because the reset data carries
' the module generation that InitForm derives.
Option Strict On
Option Explicit On

Public Class RSxxx
    Inherits BasisFenster2
    Implements IVerbindung

    ''' <summary>
    ''' Tab pages and SendReceive controls are added at the same index, one pair per channel.
    ''' </summary>
    Private myTabPages As New ArrayList(0)
    Private myKanaele As New ArrayList(0)
    Private myVerbindungszustand As Parameter.VerbindungsZustaende
    Private myModulGeneration As Parameter.ModulGeneration

    Public Sub New(ByVal Moduladresse As Integer, _
                   ByVal Steckplatz As Integer, _
                   ByVal Modultext As String, _
                   ByVal Modulcode As Integer, _
                   ByVal Modultyp As Parameter.Modultypen, _
                   ByRef Adwin As ADwin.Driver.ADwinSystem, _
                   ByRef Verbindungszustand As Parameter.VerbindungsZustaende)

        MyBase.New(Moduladresse, Steckplatz, Modultext, Modulcode, Modultyp, Adwin)

        'Dieser Aufruf wird vom Windows Form-Designer benötigt.
        InitializeComponent()

        ' The enum is copied by value, so later changes to the caller's variable are not seen
        ' here; new states arrive only through the Verbindungszustand property.
        myVerbindungszustand = Verbindungszustand

    End Sub

#Region " Event - VerbindungGestoert "

    Public Event VerbindungGestoert(ByVal sender As Object, ByVal e As System.EventArgs) Implements IVerbindung.VerbindungGestoert

#End Region

#Region "Init / Close"

    Private Sub InitForm(ByVal e As System.EventArgs)

        ' The base load logic runs first, before the channel controls are built.
        MyBase.OnLoad(e)

        Dim Kanalanzahl As Integer
        Dim tp As TabPage

        ' The channel count comes from the module code: for example, 3587 gives 4 channels and
        ' Pro2, and 8 gives 2 channels and Pro1. Unknown codes give 0 channels, so no tabs are
        ' created and the generation keeps its default value.
        Select Case myModulcode
            Case 8, 14, 20, 3586, 3588
                Kanalanzahl = 2
            Case 9, 15, 21, 3587, 3589
                Kanalanzahl = 4
            Case Else
                Kanalanzahl = 0
        End Select

        Select Case myModulcode
            Case 8, 9, 14, 15, 20, 21
                myModulGeneration = Parameter.ModulGeneration.Pro1
            Case 3586, 3587, 3588, 3589
                myModulGeneration = Parameter.ModulGeneration.Pro2
        End Select

        Dim PunktOrigin As New Point(0, 0)

        For z As Integer = 0 To Kanalanzahl - 1
            tp = New TabPage("Channel " & (z + 1).ToString)
            myTabPages.Add(tp)
            TabControlChannels.TabPages.Add(tp)
            TabControlChannels.SelectedTab = tp

            Dim ctl As New SendReceive(myModuladresse, _
                                       mySteckplatz, _
                                       (z + 1), _
                                       PunktOrigin, _
                                       myModulcode, _
                                       myAdwin, _
                                       myVerbindungszustand, _
                                       myModulGeneration)

            ' A connection failure in any channel marks the whole window as disturbed.
            AddHandler ctl.VerbindungGestoert, AddressOf VerbindungGestoertHandler

            myKanaele.Add(ctl)
            ctl.Parent = tp

        Next

        TabControlChannels.SelectedIndex = 0

        Me.StatusBarVisible = False

        Me.RichTextBoxInstructions.Clear()
        Me.RichTextBoxInstructions.BulletIndent = 10
        Me.RichTextBoxInstructions.SelectionBullet = True

        Me.RichTextBoxInstructions.SelectedText = "Only one RS module window can be opened at the same time." & vbCr
        Me.RichTextBoxInstructions.SelectedText = "Open interface using the Configure button." & vbCr
        Me.RichTextBoxInstructions.SelectedText = "Type hexadecimal ASCII codes (2 digits) with preceding /x (e.g. /x0D, /xE3)." & vbCr
        Me.RichTextBoxInstructions.SelectedText = "For the character / (slash) type // (doubleslash)." & vbCr
        Me.RichTextBoxInstructions.SelectedText = "Whether a character is valid depends on the number of databits." & vbCr
        Me.RichTextBoxInstructions.SelectedText = "The number of characters sent at once is limitted to 62. "

        ' This runs after the generation is set, because the reset data carries it.
        ResetRS()

    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        InitForm(e)
        Me.CenterToParent()

    End Sub

    ''' <summary>
    ''' Resets the module before closing and lets the close go ahead.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ResetRS()
        e.Cancel = False

    End Sub

#End Region

#Region "Funktionen"

    Private Function ResetRS() As Boolean

        ' Returns False without touching the hardware when the connection is not OK.
        ResetRS = False

        Try

            If myVerbindungszustand = Parameter.VerbindungsZustaende.OK Then

                ' The configuration array has nine entries: the reset task, the module address,
                ' six zeros, and the generation as its last entry.
                Dim Data() As Integer = {Parameter.RSxxxKonfigAufgabe.Reset, myModuladresse, 0, 0, 0, 0, 0, 0, CInt(myModulGeneration)}

                ' For Pro2 modules, the slot number replaces the module address in the array.
                If myModulGeneration = Parameter.ModulGeneration.Pro2 Then
                    Data(Parameter.RSxxxKonfig.rsKonfigModuladresse) = mySteckplatz
                End If

                ' The state parameter is cleared before the array is written and set to
                ' rsStateInitStartStop only afterwards, so the data is in place before the new
                ' state appears.
                Me.myAdwin.Pars(Parameter.Par.RsState).Value = 0
                Me.myAdwin.Datas(Parameter.Data.RsKonfig).SetAsInteger(Data)
                Me.myAdwin.Pars(Parameter.Par.RsState).Value = Parameter.RSxxxState.rsStateInitStartStop
                Return True

            End If

        Catch ex As ADwin.Driver.ADwinSystemException
            ' Setting the state through the property passes the failure to all channels and raises
            ' VerbindungGestoert.
            Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("RSxxx - Adwin Error", ex.Message)
            Return False

        Catch ex As System.Exception
            ShowErrorMessage("RSxxx - Error", ex.Message)
            Return False

        End Try

    End Function

    Private Sub ShowErrorMessage(ByVal Headline As String, ByVal Message As String)

        MessageBox.Show("The following error occured:" & vbCr & vbCr & Message, _
                        Headline, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)

    End Sub

#End Region

#Region "Verbindungsfehler behandeln"

    Private Sub VerbindungGestoertHandler(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert

    End Sub

#End Region

#Region "IVerbindung Member"

    Public Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements IVerbindung.Verbindungszustand

        Get
            Return myVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)

            ' An unchanged value returns early, so channels are not updated and the event is not
            ' raised again for a repeated Gestoert.
            If Value = myVerbindungszustand Then Exit Property

            myVerbindungszustand = Value

            ' Each channel control is cast to IVerbindung and receives the new state.
            For i As Integer = 0 To myKanaele.Count - 1

                CType(myKanaele(i), IVerbindung).Verbindungszustand = myVerbindungszustand

            Next

            Select Case myVerbindungszustand

                Case Parameter.VerbindungsZustaende.OK
                    Me.StatusBarVisible = False

                Case Parameter.VerbindungsZustaende.Gestoert
                    Me.SetPanelInfo("Connection discontinued", True)
                    RaiseEvent VerbindungGestoert(Me, Nothing)

            End Select

        End Set

    End Property

#End Region

End Class
