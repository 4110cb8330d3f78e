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

    ''' <summary>All controls of type T inside c, in the order they were added.</summary>
    Friend Shared Function Alle(Of T As Control)(ByVal c As Control) As List(Of T)
        Dim Liste = c.Controls.OfType(Of T)().ToList()
        For Each Kind As Control In c.Controls
            Liste.AddRange(Alle(Of T)(Kind))
        Next
        Return Liste
    End Function

    ''' <summary>A word of the device's Data_5 (1-based index), as the device stand-in holds it.</summary>
    Friend Shared Function D5(ByVal Geraet As Integer, ByVal Index As Integer) As Integer
        Return New ADwin.Driver.ADwinSystem(Geraet).Datas(5).GetAsInteger(Index, 1)(0)
    End Function

    ''' <summary>
    ''' Lets the windows' timers run until the condition holds or the time is up.
    ''' </summary>
    Friend Shared Function Warten(ByVal Bedingung As Func(Of Boolean), Optional ByVal Ms As Integer = 5000) As Boolean
        Dim Uhr = Stopwatch.StartNew()
        Do Until Bedingung() OrElse Uhr.ElapsedMilliseconds > Ms
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return Bedingung()
    End Function
End Class

''' <summary>
''' A copy of the sample system file that the device stand-in reads while a test runs; Abschalten
''' takes a device's connection down as a line "down" in the file does.
''' </summary>
Friend Class Systemkopie
    Implements IDisposable

    Private ReadOnly Original As String = ADwin.Driver.ADwinSystem.SystemFile
    Private ReadOnly Datei As String = IO.Path.GetTempFileName()

    Friend Sub New()
        IO.File.Copy(Original, Datei, True)
        ADwin.Driver.ADwinSystem.SystemFile = Datei
    End Sub

    Friend Sub Abschalten(ByVal Geraet As Integer)
        Dim Inhalt = System.Text.RegularExpressions.Regex.Replace(IO.File.ReadAllText(Datei), "(?m)^device " & Geraet & " .*$", "$0" & vbLf & "down")
        IO.File.WriteAllText(Datei, Inhalt)
        IO.File.SetLastWriteTimeUtc(Datei, DateTime.UtcNow.AddMinutes(1))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ADwin.Driver.ADwinSystem.SystemFile = Original
        IO.File.Delete(Datei)
    End Sub
End Class
