' Base window for one hardware module. It keeps the module's address, slot, text, code and type,
' plus the shared ADwin system, in protected fields for derived windows. It titles itself from
' these on load and offers a status bar and a stay-on-top toggle. OnLoad captures the base size
' that SetFormSize shrinks when the status bar is hidden, so resizing is meaningful only after
' loading. Closing only hides the window.
Option Explicit On 

Imports ADwin.Driver

Public Class BasisFenster1
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal Moduladresse As Integer, ByVal Steckplatz As Integer, ByVal Modultext As String, ByVal Modulcode As Integer, ByVal Modultyp As Parameter.Modultypen, ByRef Adwin As ADwinSystem)
        MyBase.New()
        'Dies ist zwingend erforderlich für den Windows Form-Designer.
        InitializeComponent()

        'Fügen Sie Konstruktoren unterhalb der abschließenden Initialize-Komponentenanweisung hinzu.
        myModuladresse = Moduladresse
        mySteckplatz = Steckplatz
        myModultext = Modultext
        myModulcode = Modulcode
        myModultyp = Modultyp
        myAdwin = Adwin
        ' Set on the field rather than through StatusBarVisible, so no resize happens before
        ' OnLoad has captured the base size.
        myStatusBarVisible = True

    End Sub

    Protected myStatusBarVisible As Boolean
    Protected myStayOnTop As Boolean
    Protected myModuladresse As Integer
    Protected myModulcode As Integer
    Protected mySteckplatz As Integer
    Protected myModultext As String
    Protected myModultyp As Parameter.Modultypen
    Protected formBaseSize As System.Drawing.Size
    Protected myAdwin As ADwinSystem


    Public Event ModulAusgewaehlt(ByVal Sender As Object, ByVal e As System.EventArgs)
    Protected Sub BasisFenster1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activating the window announces its module as selected; sender and arguments are
        ' Nothing, so a handler tells windows apart only by which instance it subscribed to.
        RaiseEvent ModulAusgewaehlt(Nothing, Nothing)
    End Sub

    Protected Sub SetPanelInfo(ByVal PanelText As String, ByVal PanelIcon As Boolean)
        StatusBarVisible = True
        If PanelIcon Then
            StatusBarPanel.Icon = Parameter.Warnsymbol
        End If
        StatusBarPanel.Text = PanelText
    End Sub

    Protected Sub BasisFenster1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancelling and then hiding keeps the instance and its state alive for reuse; the Exit
        ' menu also ends up here through Close.
        e.Cancel = True
        Me.Hide()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        formBaseSize = Me.Size
        ' Line feeds are stripped from the module text and the zero-based slot is shown one-based,
        ' so slot 0 appears as "Slot: 1".
        Me.Text = String.Format("{0} (Slot: {1:d}, Address: {2})", myModultext.Replace(Chr(10), ""), mySteckplatz + 1, basisModul.GetStringAdresse(myModultyp, myModulcode, myModuladresse))
        myStayOnTop = False
        MenuItemStayOnTop.Checked = myStayOnTop
        Me.TopMost = myStayOnTop
        MyBase.OnLoad(e)
    End Sub

    Protected Overridable Function SetFormSize() As System.Drawing.Size
        Dim Result As System.Drawing.Size
        Result = formBaseSize

        If Not StatusBarVisible Then
            ' For example, a 300-pixel base height with a 22-pixel status bar gives 278.
            Result.Height = Result.Height - Me.StatusBar.Height
        End If
        Return Result
    End Function

    Private Sub MenuItemStayOnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemStayOnTop.Click
        MenuItemStayOnTop.Checked = Not (MenuItemStayOnTop.Checked)
        myStayOnTop = MenuItemStayOnTop.Checked
        Me.TopMost = myStayOnTop
    End Sub

    Protected Property StatusBarVisible() As Boolean
        Get
            Return myStatusBarVisible
        End Get
        Set(ByVal Value As Boolean)
            myStatusBarVisible = Value
            Me.StatusBar.Visible = Value
            Me.Size = SetFormSize()
        End Set
    End Property

    Private Sub MenuItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemExit.Click
        Me.Close()
    End Sub

End Class
