Imports ADpro

''' <summary>
''' The main window as the program shows it, without the scan dialog of its start: it scans a
''' device of the sample system (stubs/ADwinSystem.txt) and shows the rack.
''' </summary>
Friend Class Rack
    Inherits Hauptform

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Device 1: Pro I rack, device 2: PRO II rack (see stubs/ADwinSystem.txt).
    ''' </summary>
    Friend Shared Function Von(ByVal Geraet As Integer) As Rack
        Dim h As New Rack
        Dim Prozessor As ProcessorFiles = CType(h.Scanner.Prozessoren(3), ProcessorFiles)
        Assert.Equal(Parameter.ScanErgebnis.Success, h.Scanner.Scan(Geraet, Prozessor, Nothing))
        h.Show()
        h.RackAufbauen()
        Application.DoEvents()
        Return h
    End Function

    Friend Function Tile(ByVal Slot As Integer) As basisModul
        Return CType(Modulliste(Slot), basisModul)
    End Function

    ''' <summary>
    ''' Chooses the context menu entry of a tile as the user does.
    ''' </summary>
    Friend Sub Menue(ByVal Slot As Integer, ByVal Text As String)
        Dim Eintrag As MenuItem = Tile(Slot).ContextMenu.MenuItems.Cast(Of MenuItem).First(Function(m) m.Text.Replace("&", "") = Text)
        Eintrag.PerformClick()
        Application.DoEvents()
    End Sub
End Class
