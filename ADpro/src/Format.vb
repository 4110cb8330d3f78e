Public Class Format

    '**********************************************************************************************************************
    ' 
    ' Formatiert einen Messwert nach Multimeter-Style.
    ' ReturnValue enthält danach den formatierten Wert
    ' ReturnUnit enthält die Einheit zum Wert (K, M usw.)
    '
    '---------------------------------------------------------------------------------------------------------------------

    Public Shared Sub FormatDoubleAsMultimeter( _
                    ByVal Value As Double, _
                    ByVal NumberOfDigits As Integer, _
                    ByRef ReturnValue As String, _
                    ByRef ReturnUnit As String)

        Dim Comma As Integer

        Dim cms As String   ' DecimalSeparator
        Dim tsp As String   ' GroupSeparator
        Dim TmpString As String

        ' Integer.MaxValue has 10 digits, so NumberOfDigits must lie between 1 and 9; anything
        ' else throws.
        Try
            ' Wertebereich prüfen
            If NumberOfDigits <= 0 OrElse _
                NumberOfDigits >= Integer.MaxValue.ToString.Length Then

                Throw New Exception("Digits out of range.")
            End If

            ' Einheit ermitteln
            ' Each bound is lowered by half a unit of the whole number formatted below, so a value
            ' that rounds up to the next power of 1000 (999.7 to 1,000) takes the next prefix.
            If Math.Abs(Value) < 0.9995 * 10 ^ -6 Then
                ' Each branch puts a prefix in front of the unit the caller passed in, so "V"
                ' becomes "kV"; a magnitude of 10^15 or more gets "?".
                ReturnUnit = "n" & ReturnUnit
                Value *= 10 ^ 9
            ElseIf Math.Abs(Value) < 0.9995 * 10 ^ -3 Then
                ReturnUnit = "µ" & ReturnUnit
                Value *= 10 ^ 6
            ElseIf Math.Abs(Value) < 0.9995 * 10 ^ 0 Then
                ReturnUnit = "m" & ReturnUnit
                Value *= 10 ^ 3
            ElseIf Math.Abs(Value) < 10 ^ 3 - 0.5 Then
                ' Nominale Zahl
            ElseIf Math.Abs(Value) < 10 ^ 6 - 0.5 Then
                ReturnUnit = "k" & ReturnUnit
            ElseIf Math.Abs(Value) < 10 ^ 9 - 0.5 Then
                ReturnUnit = "M" & ReturnUnit
            ElseIf Math.Abs(Value) < 10 ^ 12 - 0.5 Then
                ReturnUnit = "G" & ReturnUnit
            ElseIf Math.Abs(Value) < 10 ^ 15 - 0.5 Then
                ReturnUnit = "T" & ReturnUnit
            Else
                ReturnUnit = "?" & ReturnUnit
            End If

            ' Ermitteln, ob Value größer als Null ist
            If Value > 0 Then
                ' positive Zahl
                NumberOfDigits += 1
            Else
                ' Null oder negative Zahl
                NumberOfDigits += 2
            End If

            ' Format für Value definieren
            cms = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            ' Both separators come from the current culture, so the result shows that
            ' culture's decimal mark.
            tsp = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator

            ' Value initialisieren
            TmpString = String.Format("{0:#,###,###,##0}", Value)

            ' Komma merken und wegnehmen
            Comma = TmpString.IndexOf(tsp)
            ' Only the first group separator is put back, and it becomes the decimal point of
            ' the mantissa: 1,234,567 becomes 1,234567.
            TmpString = TmpString.Replace(tsp, "")

            ' Komma wieder hinzufügen, falls Zahl > 999
            If Comma > -1 Then
                TmpString = TmpString.Insert(Comma, tsp)
            End If

            ' Too long?
            If TmpString.Length > NumberOfDigits Then
                ' NumberOfDigits was raised by 1 for the separator, and by one more on zero or
                ' negatives for the minus sign. With 4 digits, 1234567 is cut to 1,234 and
                ' returned as 1.234 with prefix M under en-US.
                TmpString = TmpString.Remove(NumberOfDigits, TmpString.Length - NumberOfDigits)
            End If

            ' Wert an Calling Funktion weitergeben
            ReturnValue = TmpString.Replace(tsp, cms)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
