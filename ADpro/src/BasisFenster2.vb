''' <summary>
''' Adds a top channel panel and a bottom instructions panel, each toggled from a menu item, and
''' resizes the form to match.
''' </summary>
Public Class BasisFenster2

    Public Sub New(
            ByVal Moduladresse As Integer,
            ByVal Steckplatz As Integer,
            ByVal Modultext As String,
            ByVal Modulcode As Integer,
            ByVal Modultyp As Parameter.Modultypen,
            ByRef Adwin As ADwin.Driver.ADwinSystem)

        MyBase.New(Moduladresse, Steckplatz, Modultext, Modulcode, Modultyp, Adwin)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region "Menu"

    ' Anzeige des Panel ein-/auschalten
    Private Sub MenuItemShowInstructions_Click( _
            ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles MenuItemShowInstructions.Click

        MenuItemShowInstructions.Checked = Not MenuItemShowInstructions.Checked
        PanelBottom.Visible = MenuItemShowInstructions.Checked
        ' Checked is set before this call because SetFormSize reads Checked, not Visible.
        Size = SetFormSize()
    End Sub

#End Region

#Region "Methoden"

    ' Anzeige des Panel ein-/auschalten
    Private Sub MenuItemShowChannelConfiguration_Click( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) _
            Handles MenuItemShowChannelConfiguration.Click

        MenuItemShowChannelConfiguration.Checked = Not MenuItemShowChannelConfiguration.Checked
        PanelTop.Visible = MenuItemShowChannelConfiguration.Checked
        Size = SetFormSize()
    End Sub

    ' Den Fokus auf ein andere Kontrolle setzen. Unter Ubuntu funktioniert die 
    ' normale TabIndex-Sortierung nicht mehr, da sich die Dock-Eigenschaften 
    ' ändern können. Die RichTextBox ersetzt in diesem Fall nicht die linke 
    ' Maustaste, so dass man sich innerhalb des Fensters nicht mehr bewegen 
    ' kann. Mit der Tab-Taste funktioniert es weiter.
    Private Sub RichTextBoxInstructions_GotFocus( _
            ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles RichTextBoxInstructions.GotFocus

        RichTextBoxInstructions.Parent.Focus()
    End Sub

    ' Steuert die Anzeige des Fensters initial. Hier wird die Eigenschaft 
    ' "Sichtbar" der Kontrolle in OnLoad gesetzt, um zu verhindern, dass 
    ' unter Windows XP die Eigenschaft nicht noch mal verändert wird. 
    ' Ansonsten gibt es unter XP ein Problem beim Verdecken des Vater-Fensters.
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        PanelBottom.Visible = True

        ' Eigenschaften des Fensters und der Menuitems
        MenuItemShowInstructions.Checked = PanelBottom.Visible
        ' Checked must follow Visible before this call, since SetFormSize reads only the menu
        ' state.
        Size = SetFormSize()
    End Sub

    Protected Overrides Function SetFormSize() As System.Drawing.Size
        Dim ret = MyBase.SetFormSize()

        ' Each hidden panel takes its height off the base size.
        If Not MenuItemShowChannelConfiguration.Checked Then
            ret.Height = ret.Height - PanelTop.Height
        End If

        If Not MenuItemShowInstructions.Checked Then
            ' With height 50 and bottom padding 4, 50 - (4 + 1) = 45 pixels come off and a 5 pixel
            ' strip stays.
            ret.Height = ret.Height - (PanelBottom.Height _
                - (PanelBottom.DockPadding.Bottom + 1))
        End If

        Return ret
    End Function
#End Region

End Class
