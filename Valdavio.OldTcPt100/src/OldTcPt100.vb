' Converts a raw integer reading ("digits") from a type J, K or PT100 sensor into a temperature by
' looking it up in a calibration table. The three tables are embedded resources that are read
' once, on the first call to GetTemperature, and kept in static lists for all later calls. Each
' table line pairs a digit value with a Celsius temperature, and the lists must be sorted
' ascending by digits for the binary search to work. A reading between two table entries is
' linearly interpolated, and the result can be converted to Fahrenheit.
Option Strict On
Option Explicit On 
Imports System.IO
Public Class OldTcPt100
    ''' <summary>
    ''' One calibration point. CompareTo compares the stored digits against a plain Integer, so
    ''' ArrayList.BinarySearch can search the list by digit value alone.
    ''' </summary>
    Private Class TemperatureDigits
        Implements IComparable
        Private myTemperatur As Double
        Private myDigits As Integer
        Sub New(ByVal Digits As Integer, ByVal Temperatur As Double)
            myTemperatur = Temperatur
            myDigits = Digits
        End Sub
        Public ReadOnly Property Temperatur() As Double
            Get
                Return myTemperatur
            End Get
        End Property
        Public ReadOnly Property Digits() As Integer
            Get
                Return myDigits
            End Get
        End Property
        ''' <summary>
        ''' Returns 1, -1 or 0 by comparing myDigits with the Integer passed in, matching the
        ''' element-versus-value order that BinarySearch uses.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Try
                If TypeOf obj Is Integer Then
                    Dim i As Integer = CType(obj, Integer)
                    If myDigits > i Then
                        Return 1
                    ElseIf myDigits < i Then
                        Return -1
                    Else
                        Return 0
                    End If
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Function
    End Class
    Public Enum ThermoTypes
        J = 0
        K = 1
        PT100 = 2
    End Enum
    Public Enum TemperatureUnits
        GradCelsius = 0
        GradFahrenheit = 1
    End Enum

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub [Class_Initialize]()

    End Sub

    ''' <summary>
    ''' Every failure, including a digit value outside the table, is rethrown wrapped in a "Fehler -
    ''' GetTemperature" exception.
    ''' </summary>
    Public Shared Function GetTemperature(ByVal Digits As Integer, ByVal Einheit As TemperatureUnits, ByVal Typ As ThermoTypes) As Double
        Static ThermoStatus As Boolean = True 'Thermoelementtyp bereit?
        Static JMeas As New ArrayList(0)
        Static KMeas As New ArrayList(0)
        Static PMeas As New ArrayList(0)
        Dim TempWert As Double = 0
        Dim JKArrayIndex As Integer = -1

        Try
            ' The flag is cleared before loading, so the tables are filled at most once per
            ' process.
            If ThermoStatus Then
                ThermoStatus = Not ThermoStatus
                'Temperaturfelder mit Eichwerten füllen
                GetArrayFromFile("Typ J.txt", JMeas)
                GetArrayFromFile("Typ K.txt", KMeas)
                GetArrayFromFile("Typ PT100.txt", PMeas)
            End If
            Dim Meas As ArrayList
            Select Case Typ
                Case ThermoTypes.J
                    Meas = JMeas
                Case ThermoTypes.K
                    Meas = KMeas
                Case ThermoTypes.PT100
                    Meas = PMeas
                Case Else
                    Throw New Exception("Unbekannter Thermoelementtyp")
            End Select
            With Meas
                ' Relies on the table order from the resource file being ascending in digits.
                JKArrayIndex = .BinarySearch(Digits)
                If JKArrayIndex >= 0 Then
                    TempWert = CType(.Item(JKArrayIndex), TemperatureDigits).Temperatur
                Else
                    ' Not on a negative result gives the insertion point, which is the index of
                    ' the first entry with larger digits.
                    JKArrayIndex = Not JKArrayIndex
                    If JKArrayIndex > 0 And JKArrayIndex < .Count Then
                        Dim dc As TemperatureDigits = CType(.Item(JKArrayIndex), TemperatureDigits)
                        Dim dc2 As TemperatureDigits = CType(.Item(JKArrayIndex - 1), TemperatureDigits)
                        ' Linear interpolation: with entries (100, 20.0) and (200, 30.0), a
                        ' reading of 150 gives 20 + (10/100)*50 = 25.0.
                        TempWert = dc2.Temperatur + ((dc.Temperatur - dc2.Temperatur) / (dc.Digits - dc2.Digits) * (Digits - dc2.Digits))
                    Else
                        ' Readings below the first entry or above the last have no neighbour on
                        ' one side, so they are rejected rather than extrapolated.
                        Throw New Exception("Digitwert außerhalb des zulässigen Bereichs.")
                    End If
                End If
            End With

            If Einheit = TemperatureUnits.GradFahrenheit Then
                ' The tables hold Celsius values, so 25.0 °C becomes 25*1.8+32 = 77.0 °F.
                TempWert = TempWert * 1.8 + 32
            End If

        Catch ex As Exception
            Throw New Exception("Fehler - GetTemperature", ex)
        End Try

        Return TempWert
    End Function

    ''' <summary>
    ''' The list is emptied first, so reloading replaces its contents instead of appending to them.
    ''' </summary>
    Private Shared Sub GetArrayFromFile(ByVal NamespaceFilename As String, ByRef Output As ArrayList)
        Output.Clear()
        Output.TrimToSize()
        Try
            Dim Assm As System.Reflection.Assembly
            Dim Stream As System.IO.Stream
            Assm = System.Reflection.Assembly.GetExecutingAssembly
            Stream = Assm.GetManifestResourceStream(NamespaceFilename)
            With New System.IO.StreamReader(Stream)
                Try
                    While .Peek <> -1
                        Dim CurLine As String = .ReadLine
                        Dim CurLine_Array() As String = CurLine.Split(New [Char]() {ControlChars.Tab})
                        ' Each line must be "digits<Tab>temperature". The numbers are parsed with
                        ' the current culture, and a short or malformed line aborts the whole
                        ' load.
                        Output.Add(New TemperatureDigits(Integer.Parse(CurLine_Array(0)), Double.Parse(CurLine_Array(1))))
                    End While
                Finally
                    .Close()
                End Try
            End With
        Catch ex As Exception
            Throw New Exception("Fehler - GetArrayFromFile", ex)
        End Try
    End Sub
End Class
