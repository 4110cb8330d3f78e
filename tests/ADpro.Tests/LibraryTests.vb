Imports ADwin.Compiler
Imports ADwin.Driver
Imports Valdavio
Imports Xunit.Abstractions

''' <summary>
''' 004's OldTcPt100, 001's RichTextBoxAscii and 001's compiler classes that nothing calls yet.
''' (003's DeviceNumber is tested in tests/VALDAVIO.Tests.)
''' </summary>
Public Class LibraryTests
    ''' <summary>
    ''' The output helper, supplied by xUnit, shows the worked temperatures in the test log.
    ''' </summary>
    Private ReadOnly Ausgabe As ITestOutputHelper

    ''' <summary>
    ''' xUnit passes the helper to the constructor of each test instance.
    ''' </summary>
    Public Sub New(ByVal Ausgabe As ITestOutputHelper)
        Me.Ausgabe = Ausgabe
    End Sub

    ''' <summary>
    ''' The README's example: digits of the converter to °C and °F.
    ''' </summary>
    <Fact>
    Public Sub OldTcPt100RechnetDigitsInGradUm()
        Dim C = OldTcPt100.GetTemperature(40000, OldTcPt100.TemperatureUnits.GradCelsius, OldTcPt100.ThermoTypes.K)
        Dim F = OldTcPt100.GetTemperature(40000, OldTcPt100.TemperatureUnits.GradFahrenheit, OldTcPt100.ThermoTypes.K)
        Ausgabe.WriteLine("Typ K, 40000 Digits: {0:F2} °C = {1:F2} °F", C, F)
        ' The value is checked to two decimal places.
        Assert.Equal(533.45, C, 2)
        ' °F must be °C × 1.8 + 32 to six places, so both units come from one conversion.
        Assert.Equal(C * 1.8 + 32, F, 6)
    End Sub

    <Fact>
    Public Sub OldTcPt100NimmtTabellenwerteUnveraendert()
        ' 22693 is a table entry, so it yields exactly 100.0 with no interpolation.
        Assert.Equal(100.0, OldTcPt100.GetTemperature(22693, OldTcPt100.TemperatureUnits.GradCelsius, OldTcPt100.ThermoTypes.PT100))
    End Sub

    <Fact>
    Public Sub OldTcPt100WeistDigitsAusserhalbDerTabelleAb()
        For Each Digits In {30181, 55560}
            ' Both values lie outside type J's table. The message sits on the inner exception, not
            ' on the thrown one.
            Dim ex = Assert.Throws(Of Exception)(Function() OldTcPt100.GetTemperature(Digits, OldTcPt100.TemperatureUnits.GradCelsius, OldTcPt100.ThermoTypes.J))
            Assert.StartsWith("Digitwert außerhalb", ex.InnerException.Message)
        Next
    End Sub

    <Fact>
    Public Sub RichTextBoxAsciiLiestEscapes()
        Using r As New RichTextBoxAscii
            ' "//" gives a slash, 2F, and "/x41" gives A, so the slash is the escape character.
            r.Text = "AB//C/x41"
            ' BitConverter.ToString joins the bytes as hex pairs with hyphens.
            Assert.Equal("41-42-2F-43-41", BitConverter.ToString(r.Data.All))
            Assert.True(r.TextValid)
            ' Backslash and braces are RTF markup, but in the box they stay text.
            r.Text = "\b{x}"
            Assert.Equal("\b{x}", r.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RichTextBoxAsciiVerwirftWerteUeberDenDatenbits()
        ' With 7 data bits the highest allowed value is 127, and FF is 255.
        Using r As New RichTextBoxAscii With {.Databits = 7}
            r.Text = "A/xFF"
            Assert.False(r.TextValid)
            ' Invalid text leaves Data.All as Nothing, not a partial result.
            Assert.Null(r.Data.All)
        End Using
    End Sub

    <Fact>
    Public Sub RichTextBoxAsciiZeigtNeueDatenMaskiert()
        Using r As New RichTextBoxAscii
            r.Data.AddRange({65, 47, 10})
            ' A stays as it is, 47 is shown as "//", and 10 is shown as "/x0A".
            Assert.Equal("A///x0A", r.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ProzessoptionenGebenSchalterInFesterReihenfolge()
        Dim o As New ADbasicProcessOptions(ProcessTriggerSource.External, 3, ProcessPriority.Low, -2, createDebugInformation:=True)
        ' The switches always come in this order, and createDebugInformation adds "/D".
        Assert.Equal({"/EE", "/PN3", "/PL", "/PD1000", "/O1", "/V1", "/D", "", "/PL-2"}, o.CreateCommandLineArguments())
        ' The rejected 16 leaves the process number at 3.
        Assert.Throws(Of ArgumentException)(Sub() o.ProcessNumber = 16)
        Assert.Equal("/PN3", o.CreateCommandLineArguments()(1))
    End Sub

    <Fact>
    Public Sub ExternerBefehlLiefertAusgabenUndExitCode()
        Dim Aus As String = Nothing, Fehler As String = Nothing, Befehl As New ExternalCommandRunner()
        ' The test runs /bin/sh and needs a Unix shell. The exit code 3 comes back as the result,
        ' and stderr is kept apart from stdout.
        Assert.Equal(3, Befehl.RunCommand("/bin/sh", "-c ""echo aus; echo fehler >&2; exit 3""", Aus, Fehler))
        Assert.Equal("aus" & Environment.NewLine, Aus)
        Assert.Equal("fehler" & Environment.NewLine, Fehler)
        ' A second run of the same runner returns only its own output.
        Assert.Equal(0, Befehl.RunCommand("/bin/sh", "-c ""echo zwei""", Aus, Fehler))
        Assert.Equal("zwei" & Environment.NewLine, Aus)
        Assert.Equal("", Fehler)
    End Sub

    <Fact>
    Public Sub ExternerBefehlBrichtNachDerZeitAb()
        Dim Aus As String = "unverändert", Fehler As String = Nothing
        ' The 200 ms timeout ends the 5 s sleep early and returns −1, and Aus is not overwritten.
        Assert.Equal(-1, New ExternalCommandRunner().RunCommand("/bin/sleep", "5", Aus, Fehler, Timeout:=200))
        Assert.Equal("unverändert", Aus)
    End Sub
End Class
