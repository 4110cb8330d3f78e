' Base tool window whose user close only hides the form, so Display can show the same instance
' again and bring it to the front. The status strip holds a message label with optional icon plus
' slot and address labels set through write-only properties. Any connection state other than OK
' puts a warning there. Load starts the window not topmost, with the status cleared.
Imports System.Timers

Public Class ToolBaseView
    Implements IToolBaseView

    Public Sub New()
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' Only UserClosing is intercepted: the close is cancelled and the form hidden, keeping the
    ''' instance for later Display calls; other close reasons still close it.
    ''' </summary>
    Protected Overridable Sub ToolBaseView_FormClosing(ByVal sender As Object, _
                                                       ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                                        Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub

    Private Sub ToolBaseView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        Me.SetStayOnTop(False)
        Me.ClearStatus()
    End Sub

    Public WriteOnly Property Title() As String Implements IToolBaseView.Title
        Set(ByVal value As String)
            Text = value
        End Set
    End Property

    Public Sub SetStatus(ByVal message As String, ByVal icon As System.Drawing.Image) _
        Implements IToolBaseView.SetStatus
        StatusLabel.Visible = True
        StatusLabel.Image = icon
        ' None keeps the icon at its resource size instead of scaling it to the strip.
        StatusLabel.ImageScaling = ToolStripItemImageScaling.None
        StatusLabel.Text = message
    End Sub

    Private Sub ClearStatus()
        ' An empty text with no image blanks the label but leaves it visible.
        SetStatus("", Nothing)
    End Sub

    Private Sub StayOnTopToolStripMenuItem_Click(ByVal sender As Object, _
                                                 ByVal e As System.EventArgs) _
                                                Handles StayOnTopToolStripMenuItem.Click
        ' SetStayOnTop sets TopMost and the check mark together, so within this class they stay in
        ' step.
        SetStayOnTop(Not StayOnTopToolStripMenuItem.Checked)
    End Sub

    Private Sub SetStayOnTop(ByVal stayOnTop As Boolean)
        TopMost = stayOnTop
        StayOnTopToolStripMenuItem.Checked = stayOnTop
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles CloseToolStripMenuItem.Click
        ' Goes through FormClosing, so the handler above decides whether the form is only hidden.
        Close()
    End Sub

    Public Sub Display() Implements IToolBaseView.Display
        Show()
        BringToFront()
    End Sub

    Public Sub SetConnectionState(ByVal connectionState As Parameter.VerbindungsZustaende) _
        Implements IToolBaseView.SetConnectionState
        Select Case connectionState
            Case Parameter.VerbindungsZustaende.OK
                ClearStatus()
            ' Every state other than OK shows the warning.
            Case Else
                SetStatus("Connection discontinued", My.Resources.AusrufezeichenKlein)
        End Select
    End Sub

    Public Function GetStandardTitle(ByVal modulBezeichner As String, _
                                     ByVal modulSteckplatz As Integer, _
                                     ByVal modulAdresse As Integer) As  _
                                     String Implements IToolBaseView.GetStandardTitle
        ' Line feeds are dropped to keep the title on one line; e.g. "AIN" & vbLf & "16", slot 3,
        ' address 1 gives "AIN16 (Slot: 3, Address: 1)".
        Return String.Format("{0} (Slot: {1:}, Address: {2})", _
                             modulBezeichner.Replace(vbLf, ""), modulSteckplatz, modulAdresse)
    End Function

    Public WriteOnly Property Address() As Integer Implements IToolBaseView.Address
        Set(ByVal value As Integer)
            AddressStatusLabel.Text = String.Format("Address: {0}", value)
        End Set
    End Property

    Public WriteOnly Property Slot() As Integer Implements IToolBaseView.Slot
        Set(ByVal value As Integer)
            SlotStatusLabel.Text = String.Format("Slot: {0}", value)
        End Set
    End Property
End Class
