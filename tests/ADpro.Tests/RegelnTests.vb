Imports ADpro

''' <summary>
''' Rules of the program's own shared helpers that the windows rest on.
''' </summary>
Public Class RegelnTests

    ''' <summary>
    ''' The helper formats under en-US so the decimal point is "." whatever the machine's culture.
    ''' Finally restores the culture even when the call throws.
    ''' </summary>
    Private Shared Function Multimeter(ByVal Wert As Double) As String
        ' The unit goes in as "Hz" and comes back with the prefix added.
        Dim Text As String = Nothing, Einheit As String = "Hz"
        Dim Kultur = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.GetCultureInfo("en-US")
        Try
            ' The 4 asks for four digits.
            ADpro.Format.FormatDoubleAsMultimeter(Wert, 4, Text, Einheit)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Kultur
        End Try
        Return Text & " " & Einheit
    End Function

    <Fact>
    Public Sub MultimeterZeigtVierStellenMitVorsatz()
        Assert.Equal("1.234 MHz", Multimeter(1234567))
        Assert.Equal("50.00 kHz", Multimeter(50000))
        Assert.Equal("12 Hz", Multimeter(12.345))
        ' 999.7 rounds to 1,000 and takes the next prefix.
        Assert.Equal("1.000 kHz", Multimeter(999.7))
    End Sub

    <Fact>
    Public Sub MultimeterSkaliertWerteUnterEins()
        ' Values below 1 move down to milli and micro.
        Assert.Equal("250 mHz", Multimeter(0.25))
        Assert.Equal("2 µHz", Multimeter(0.000002))
    End Sub

    <Fact>
    Public Sub MultimeterLehntFalscheStellenzahlAb()
        ' A digit count of 0 is refused with an exception.
        Assert.ThrowsAny(Of Exception)(Sub() ADpro.Format.FormatDoubleAsMultimeter(1, 0, Nothing, Nothing))
    End Sub

    <Fact>
    Public Sub Pro2AdressKonfliktNurZwischenPro2Modulen()
        ' Both entries at address &HB have the value 3 in the second array, so they conflict.
        Assert.True(Toolbox.CheckForPro2AddressConflict({&HB, &H40, &HB}, {3, 5, 3}))
        ' The &HB entries here have 3 and 4, so there is no conflict, although &H40 also has 3.
        Assert.False(Toolbox.CheckForPro2AddressConflict({&HB, &H40, &HB}, {3, 3, 4}))
    End Sub
End Class
