Public Class IOLevelModel
#Region "Constants"	
    Friend Const LevelMinDigits As Integer = 0
    Friend Const LevelMaxDigits As Integer = 255
    Friend Const BlockMin As Integer = 0
    Friend Const BlockMax As Integer = 3
#End Region
#Region "Members"
    ''' <summary>
    ''' I/O Levels dictionary
    ''' </summary>
    ''' <remarks>
    ''' Collection of the levels, return only the value in Volt
    ''' </remarks>
    Friend IOLevelsCollection As New Dictionary(Of Integer, String) From {
        {0, "0 (1,6V)"},
        {36, "36 (1,8V)"},
        {132, "132 (2,5V)"},
        {191, "191 (3,3V)"},
        {255, "255 (4,7V)"}}

    Private _modul As IBasismodulDaten
#End Region
#Region "Ctor"
    Public Sub New(basismodulDaten As IBasismodulDaten)
        If IsNothing(basismodulDaten) Then Throw New ArgumentNullException("basismodulDaten")
        _modul = basismodulDaten
    End Sub
#End Region
#Region "Methods"
    ''' <summary>
    ''' Set the I/O Level
    ''' </summary>
    ''' <param name="blockNr">Number of block (0 = I/O Base Level, 1-3 = Add on levels 1 - 3)</param>
    ''' <param name="levelDigits">Level in digits, 0, 36, 132, 191 and 255 are possible</param>
    ''' <remarks>
    ''' All levels relative to Base Level (see block 0)
    ''' The I/O Levels is only set if HB 'TR_Enable_logic_U' = 0 or level >= Base Level 
    ''' </remarks>
    Friend Sub SetIOLevel(blockNr As Integer, levelDigits As Integer)
        ' Out-of-range blocks or levels are ignored silently, without an exception.
        If blockNr < BlockMin OrElse blockNr > BlockMax Then Exit Sub
        If levelDigits < LevelMinDigits OrElse levelDigits > LevelMaxDigits Then Exit Sub
        ' Block number plus one goes in the high byte and the level in the low byte; e.g. block 2,
        ' level 132 gives (3 << 8) Or 132 = 900.
        Dim signal = New Integer() {((blockNr + 1) << 8) Or levelDigits}
        ' Each slot owns 128 addresses; e.g. slot 2 writes to address 291.
        Dim address = _modul.Modulsteckplatz * Parameter.DSL + Parameter.DIO32V2.IOLevelWrite ' TRIGGER_ANALOG_OUT_MUL
        ' Adwin datas of the module
        _modul.Adwin.Datas(Parameter.Data.ModData).SetAsInteger(address, signal.Length, signal)
    End Sub

    Friend Function GetIOLevels() As Integer()
        Dim address = _modul.Modulsteckplatz * Parameter.DSL + Parameter.DIO32V2.IOLevelRead ' TRIGGER_READ_LEVELS
        ' Adwin datas of the module
        Dim buffer = _modul.Adwin.Datas(Parameter.Data.ModData).GetAsInteger(address, 1, ADwin.Driver.FirstArrayIndex.Zero)
        ' Callers receive Nothing when the driver returns no buffer.
        If IsNothing(buffer) Then Return Nothing
        ' The single 32-bit word is split into four bytes, one level per block, in the machine's
        ' byte order; on little-endian systems index 0 is the lowest byte.
        Return Array.ConvertAll(BitConverter.GetBytes(buffer(0)), Function(value As Byte) Convert.ToInt32(value))
    End Function

    Friend Function GetIOLevelsAsString() As String()
        Dim buffer = GetIOLevels()
        Dim result(0 To buffer.Length - 1) As String
        For i As Integer = 0 To buffer.Length - 1
            ' is it a defined level or not
            If IOLevelsCollection.ContainsKey(buffer(i)) Then
                result(i) = IOLevelsCollection(buffer(i))
            Else
                ' Levels outside the dictionary are shown as the bare number, without a voltage.
                result(i) = buffer(i).ToString
            End If
        Next
        Return result
    End Function
#End Region
#Region "Properties"
    ''' <summary>
    ''' ADwin module
    ''' </summary>
    ''' <remarks>Is preset in Ctor</remarks>
    Friend ReadOnly Property Modul() As IBasismodulDaten
        Get
            Return _modul
        End Get
    End Property
#End Region
End Class
