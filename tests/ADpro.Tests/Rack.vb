Imports ADpro

''' <summary>
''' The main window as the program starts it: its scan dialog picks a device of the sample system
''' (stubs/ADwinSystem.txt) and the processor and scans, then the rack shows.
''' </summary>
Friend Class Rack
    Inherits Hauptform

    ''' <summary>
    ''' Device 1: Pro I rack, device 2: PRO II rack (see stubs/ADwinSystem.txt). The dialog saves its
    ''' choices in the settings; they are put back afterwards, so no later start finds them.
    ''' </summary>
    Friend Shared Function Von(ByVal Geraet As Integer) As Rack
        Dim h As New Rack
        Dim Einstellungen = MySettings.Default
        Dim Vorher = Einstellungen.Properties.Cast(Of Configuration.SettingsProperty).ToDictionary(Function(p) p.Name, Function(p) Einstellungen(p.Name))
        Try
            Dialoge(Sub() h.Show(),
                    Sub(d)
                        Dim s = CType(d, ScanForm)
                        s.DeviceNoBox1.SelectedItem = s.DeviceNoBox1.Items.Cast(Of Valdavio.DeviceNumber).Single(Function(n) n.DeviceNo = Geraet)
                        s.cbxProzessor.SelectedIndex = 3
                        Dialoge(Sub() s.butscan.PerformClick(), Ja)
                    End Sub)
        Finally
            For Each Wert In Vorher
                Einstellungen(Wert.Key) = Wert.Value
            Next
            Einstellungen.Save()
        End Try
        Assert.Equal(Parameter.ScanErgebnis.Success, h.Scanner.ScanErgebnis)
        Return h
    End Function

    Friend Function Tile(ByVal Slot As Integer) As basisModul
        Return CType(Modulliste(Slot), basisModul)
    End Function

    ''' <summary>
    ''' Chooses the context menu entry of a tile as the user does.
    ''' </summary>
    Friend Sub Menue(ByVal Slot As Integer, ByVal Text As String, ByVal ParamArray Antworten() As Action(Of Form))
        Dim Eintrag As MenuItem = Tile(Slot).ContextMenu.MenuItems.Cast(Of MenuItem).First(Function(m) m.Text.Replace("&", "") = Text)
        Dialoge(Sub() Eintrag.PerformClick(), Antworten)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs Oeffnen; each modal window it opens is worked by the next of Schritte, as the user would.
    ''' A step that fails closes its window, and its exception is thrown here.
    ''' </summary>
    Friend Shared Sub Dialoge(ByVal Oeffnen As Action, ByVal ParamArray Schritte() As Action(Of Form))
        Dim Bekannt = Application.OpenForms.Cast(Of Form)().ToList()
        Dim Naechster As Integer = 0, Fehler As Exception = Nothing
        Dim Uhr As New Timer With {.Interval = 100}
        AddHandler Uhr.Tick, Sub()
                                 Dim Dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not Bekannt.Contains(f))
                                 If Dialog Is Nothing Then Return
                                 Bekannt.Add(Dialog)
                                 Uhr.Stop()
                                 Naechster += 1
                                 Try
                                     Schritte(Naechster - 1)(Dialog)
                                 Catch ex As Exception
                                     Fehler = ex
                                     Dialog.Close()
                                     Return
                                 End Try
                                 If Naechster < Schritte.Length Then Uhr.Start()
                             End Sub
        If Schritte.Length > 0 Then Uhr.Start()
        Try
            Oeffnen()
        Finally
            Uhr.Dispose()
        End Try
        If Fehler IsNot Nothing Then Throw New Exception("In a dialog: " & Fehler.Message, Fehler)
        Assert.Equal(Schritte.Length, Naechster)
    End Sub

    ''' <summary>
    ''' What the window manager does when the user clicks into a window: raise Activated (Xvfb has
    ''' no window manager to give the focus).
    ''' </summary>
    Friend Shared Sub Aktivieren(ByVal w As Form)
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w, {EventArgs.Empty})
    End Sub

    ''' <summary>Answers a message box with Yes.</summary>
    Friend Shared ReadOnly Ja As Action(Of Form) = Sub(d) d.Controls.OfType(Of Button)().Single(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick()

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
''' A copy of the sample system file that the device stand-in reads while a test runs, with Alt
''' replaced by Neu; Abschalten takes a device's connection down as a line "down" in the file does.
''' </summary>
Friend Class Systemkopie
    Implements IDisposable

    Private ReadOnly Original As String = ADwin.Driver.ADwinSystem.SystemFile
    Private ReadOnly Datei As String = IO.Path.GetTempFileName()

    Friend Sub New(Optional ByVal Alt As String = "", Optional ByVal Neu As String = "")
        IO.File.WriteAllText(Datei, If(Alt = "", IO.File.ReadAllText(Original), IO.File.ReadAllText(Original).Replace(Alt, Neu)))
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
