''' <summary>
''' Three case-insensitive lookup tables, each built lazily, map source words to numeric codes:
''' reserved words to lexer tokens, global variable names to numeric indices, and preprocessor
''' directives to tokens. Each class follows the same pattern. Its shared Hashtable property builds
''' an instance on first use, and that instance's constructor fills the one shared table. Its
''' inTable function lowercases the input and reports through key the code stored for it. All keys
''' are stored in lowercase, so lookups ignore the case of the source text.
''' </summary>
Class classHTReservierteWorteMelvaDex
    ''' <summary>
    ''' On first read, the throwaway instance's constructor assigns _Hashtable. Later reads return
    ''' that same table.
    ''' </summary>
    Public Shared ReadOnly Property Hashtable() As Hashtable
        Get
            If _Hashtable Is Nothing Then _
               Dim dummy As New classHTReservierteWorteMelvaDex()
            Return _Hashtable
        End Get
    End Property

    ''' <summary>
    ''' Hashtable.Item returns Nothing for an unknown key, so this returns False and leaves key
    ''' unchanged. A found entry, which is a boxed enum or integer, is converted to Integer.
    ''' </summary>
    Public Shared Function inTable(ByVal Value As String, ByRef key As Integer) As Boolean
        Dim ADToken As Object = Hashtable.Item(Value.ToLower)
        If ADToken Is Nothing Then Return False
        key = CInt(ADToken)
        Return True
    End Function

    ''' <summary>
    ''' This field initializer runs before the constructor body, so the list is ready for the loop
    ''' below. Each entry must be distinct after lowercasing, because Hashtable.Add throws on a
    ''' duplicate key.
    ''' </summary>
    Public ResworteStrings() As String = {"globaldelay", "systemtyp", _
            "nwtime", _
      "prozess1_delay", "prozess2_delay", "prozess3_delay", "prozess4_delay", _
      "process1_delay", "process2_delay", "process3_delay", "process4_delay", _
      "prozess1_fehler", "prozess2_fehler", "prozess3_fehler", "prozess4_fehler", _
      "process1_error", "process2_error", "process3_error", "process4_error", _
      "prozess1_running", "prozess2_running", "prozess3_running", "prozess4_running", _
      "prozessor", "processor", _
      "if", "then", "else", "endif", "import", _
      "and", "or", "xor", "not", _
      "readtimer", "asm", "end_asm", "jump_if_false", _
      "begin_critical_section", "end_critical_section", "global_adr_pointer", _
      "dim", "as", "at", "dram_extern", "dm_local", _
      "long", "integer", "do", "until", _
      "end", "for", "to", "step", "next", "selectcase", "case", "ccase", "caseelse", _
      "endselect", "goto", "label", "exit", "nop", _
      "function", "endfunction", "sub", "endsub", _
      "lib_function", "lib_endfunction", "lib_sub", "lib_endsub", _
      "byref", "byval", "adwin_system", "adwin_goldii", "adwin_proii", "write", "read", _
      "ringbuffer", "adwin_cpu_value", "ringbuffer_for_read", "ringbuffer_for_write"}

    Public Sub New()
        Dim s As String

        _Hashtable = New Hashtable
        For Each s In ResworteStrings
            _Hashtable.Add(s.ToLower, AdwinParser.ADLexerToken.ReserviertesWort)
        Next
        ' These indexer assignments overwrite the generic ReserviertesWort code with specific
        ' tokens. The indexer does not throw on an existing key, and "rem" is simply added because
        ' it is not in the list.
        _Hashtable("sub") = AdwinParser.ADLexerToken.Sub
        _Hashtable("endsub") = AdwinParser.ADLexerToken.Endsub
        _Hashtable("function") = AdwinParser.ADLexerToken.Function
        _Hashtable("endfunction") = AdwinParser.ADLexerToken.Endfunction
        _Hashtable("dim") = AdwinParser.ADLexerToken.Dim
        _Hashtable("rem") = AdwinParser.ADLexerToken.Rem
        _Hashtable("as") = AdwinParser.ADLexerToken.As
        _Hashtable("lib_sub") = AdwinParser.ADLexerToken.Lib_Sub
        _Hashtable("lib_endsub") = AdwinParser.ADLexerToken.Lib_Endsub
        _Hashtable("lib_function") = AdwinParser.ADLexerToken.Lib_Function
        _Hashtable("lib_endfunction") = AdwinParser.ADLexerToken.Lib_Endfunction
        _Hashtable("if") = AdwinParser.ADLexerToken.If
        _Hashtable("else") = AdwinParser.ADLexerToken.Else
        _Hashtable("endif") = AdwinParser.ADLexerToken.Endif
        _Hashtable("selectcase") = AdwinParser.ADLexerToken.Selectcase
        _Hashtable("case") = AdwinParser.ADLexerToken.Case
        _Hashtable("ccase") = AdwinParser.ADLexerToken.CCase
        _Hashtable("caseelse") = AdwinParser.ADLexerToken.CaseElse
        _Hashtable("endselect") = AdwinParser.ADLexerToken.Endselect
        _Hashtable("for") = AdwinParser.ADLexerToken.For
        _Hashtable("next") = AdwinParser.ADLexerToken.Next
        _Hashtable("do") = AdwinParser.ADLexerToken.Do
        _Hashtable("until") = AdwinParser.ADLexerToken.Until
        _Hashtable("import") = AdwinParser.ADLexerToken.import
        _Hashtable("asm") = AdwinParser.ADLexerToken.asm
        _Hashtable("end_asm") = AdwinParser.ADLexerToken.endasm

        Dim i As Integer
        ' This adds par_1 to par_80, then data_1 to data_16. The Hashtable property already
        ' returns the table assigned above, so no second instance is created.
        For i = 1 To 80
            Hashtable.Add("par_" & i.ToString, AdwinParser.ADLexerToken.GlobaleVariable)
        Next

        For i = 1 To 16
            Hashtable.Add("data_" & i.ToString, AdwinParser.ADLexerToken.GlobaleVariable)
        Next

        ' The section names init, event and finish share one token code.
        _Hashtable.Add("init", AdwinParser.ADLexerToken.ADbasicAbschnitt)
        _Hashtable.Add("event", AdwinParser.ADLexerToken.ADbasicAbschnitt)
        _Hashtable.Add("finish", AdwinParser.ADLexerToken.ADbasicAbschnitt)
    End Sub


    ''' <summary>
    ''' There is one table for all instances, so constructing another instance replaces it with a
    ''' freshly built table.
    ''' </summary>
    Private Shared _Hashtable As Hashtable
End Class

Class classHTGlobaleVariablenMelvaDex
    Public Shared ReadOnly Property Hashtable() As Hashtable
        Get
            If _Hashtable Is Nothing Then _
               Dim dummy As New classHTGlobaleVariablenMelvaDex()
            Return _Hashtable
        End Get
    End Property

    Public Shared Function inTable(ByVal Value As String, ByRef key As Integer) As Boolean
        Dim ADToken As Object = Hashtable.Item(Value.ToLower)
        If ADToken Is Nothing Then Return False
        key = CInt(ADToken)
        Return True
    End Function

    ''' <summary>
    ''' Values encode the variable's index: par_n maps to n (1 to 80) and data_n maps to n + 1000
    ''' (1001 to 1016), so the two ranges never overlap.
    ''' </summary>
    Public Sub New()
        _Hashtable = New Hashtable
        Dim i As Integer
        For i = 1 To 80 'Schreibvariable
            Hashtable.Add("par_" & i.ToString, i)
        Next
        For i = 1 To 16 'Schreibvariable
            ' For example, inTable("DATA_3", key) looks up "data_3" and sets key to 1003.
            Hashtable.Add("data_" & i.ToString, i + 1000)
        Next
    End Sub

    Private Shared _Hashtable As Hashtable

End Class

Class classHTCompilerDirektiven
    Public Shared ReadOnly Property Hashtable() As Hashtable
        Get
            If _Hashtable Is Nothing Then _
               Dim dummy As New classHTCompilerDirektiven()
            Return _Hashtable
        End Get
    End Property

    ''' <summary>
    ''' Keys carry the leading "#", so the caller must pass the directive including it, for example
    ''' "#Define" finds "#define".
    ''' </summary>
    Public Shared Function inTable(ByVal Value As String, ByRef key As Integer) As Boolean
        Dim ADToken As Object = Hashtable.Item(Value.ToLower)
        If ADToken Is Nothing Then Return False
        key = CInt(ADToken)
        Return True
    End Function

    Public Sub New()
        _Hashtable = New Hashtable
        _Hashtable.Add("#define", AdwinParser.ADLexerToken.define)
        ' Only #define and #include get their own tokens; #if, #else, #endif and #c_define all
        ' return the shared CompilerDirektive code.
        _Hashtable.Add("#if", AdwinParser.ADLexerToken.CompilerDirektive) 'Compilerdirektiven erstmal nicht unterstüzen!
        _Hashtable.Add("#else", AdwinParser.ADLexerToken.CompilerDirektive)
        _Hashtable.Add("#endif", AdwinParser.ADLexerToken.CompilerDirektive)
        _Hashtable.Add("#include", AdwinParser.ADLexerToken.include)
        _Hashtable.Add("#c_define", AdwinParser.ADLexerToken.CompilerDirektive) 'Compilerdirektiven erstmal nicht unterstüzen!

    End Sub


    Private Shared _Hashtable As Hashtable

End Class
