' Keeps a case-insensitive symbol table of Function, Sub, #Define and Dim entries, then turns it
' into editor aids and a library info file. Entries go through Eintragen, directly or via
' SubFunktion_eintragen and Dim_eintragen, into HT, where each lowercase name maps to a list, so
' several entries can share one name. Lookups skip entries flagged Hide or not
' isFuerDiesenProzessor and filter by line range: VonZeile below zero means visible everywhere,
' otherwise only from VonZeile up to BisZeile. Each entry renders itself as declaration text,
' styled HTML, insert text or bold markup, and these strings fill completion lists, parameter info
' and a ListView.
Imports System.IO
Imports QWhale.Common
Imports QWhale.Syntax

Public Class ClassStruktur

    Public Enum eStrukturEintragTyp
        [Function] = 0
        [Sub] = 1
        [Define] = 2
        [Dim] = 3
    End Enum

    ''' <summary>
    ''' One symbol of the table. Which fields matter depends on EintragTyp: Parameter and
    ''' RueckgabeTyp for Function and Sub, Wert for Define, and Typ, Typ2, At, Groesse and Array for
    ''' Dim. A parameter of a Sub or Function is itself a Dim entry with isParameter set, which
    ''' changes how it renders.
    ''' </summary>
    Public Class ClassStrukturEintrag
        Public EintragTyp As eStrukturEintragTyp
        ''' <summary>
        ''' Created only on the first Parameter_eintragen call. Nothing therefore means no
        ''' parameters, which is why every loop over it checks for Nothing first.
        ''' </summary>
        Public Parameter As List(Of ClassStrukturEintrag) = Nothing

        Public RueckgabeTyp As String
        Public Name As String
        Public Wert As String
        ''' <summary>
        ''' VonZeile and BisZeile bound the lines where the entry is visible. The default of -1
        ''' marks a global entry that every line lookup accepts.
        ''' </summary>
        Public VonZeile As Integer = -1
        Public BisZeile As Integer = -1
        ''' <summary>
        ''' String fields left as Nothing still pass the &lt;&gt; "" tests as empty, because Visual
        ''' Basic compares Nothing equal to an empty string. An unset Typ2 or At therefore adds
        ''' nothing to the output.
        ''' </summary>
        Public Groesse As String = ""
        Public Typ As String
        Public Typ2 As String
        Public At As String
        Public Array As Boolean = False

        ''' <summary>
        ''' Hidden entries stay in HT but every lookup, list and writer skips them.
        ''' </summary>
        Public Hide As Boolean = False

        Public ZeilenNr As Integer = 0
        ''' <summary>
        ''' Prefix put before "Function " or "Sub " in the rendered text. The constructor sets it to
        ''' "Lib_" when isLIB is given.
        ''' </summary>
        Public LibText As String = ""
        Public isLIB As Boolean = False
        Public isParameter As Boolean = False
        Public isFuerDiesenProzessor As Boolean
        ''' <summary>
        ''' The shared flag is copied into isFuerDiesenProzessor only when an entry is constructed.
        ''' Set it before creating the entries it should apply to; changing it later leaves existing
        ''' entries unchanged.
        ''' </summary>
        Public Shared SharedFuerDiesenProzessor As Boolean

        ''' <summary>
        ''' ZeilenNr is the line shown in the ListView. VonZeile and BisZeile stay -1 until a caller
        ''' sets them, so a new entry starts out global.
        ''' </summary>
        Sub New(ByVal Name As String, ByVal eTyp As eStrukturEintragTyp, ByVal ZeilenNr As Integer, Optional ByVal isLIB As Boolean = False)
            EintragTyp = eTyp
            Me.Name = Name
            Me.ZeilenNr = ZeilenNr
            If isLIB Then
                LibText = "Lib_"
            End If
            Me.isLIB = isLIB
            isFuerDiesenProzessor = ClassStrukturEintrag.SharedFuerDiesenProzessor
        End Sub

        Sub Parameter_eintragen(ByVal cs As ClassStrukturEintrag)
            ' Nothing is ignored, so a null parameter adds no slot and no separating comma.
            If cs Is Nothing Then Return
            If Parameter Is Nothing Then Parameter = New List(Of ClassStrukturEintrag)
            Parameter.Add(cs)
        End Sub

        ''' <summary>
        ''' Yields the bare header, e.g. "Lib_Function Foo", used as the display text in parameter
        ''' info. Define and Dim entries give "".
        ''' </summary>
        Function AsSubFunctionName() As String
            Select Case EintragTyp
                Case eStrukturEintragTyp.Function
                    Return LibText & "Function " & Name
                Case eStrukturEintragTyp.Sub
                    Return LibText & "Sub " & Name
                Case Else
                    Return ""
            End Select
        End Function

        ''' <summary>
        ''' Renders the entry as a declaration line for the library info file and the ListView. A
        ''' Function Foo with a parameter a (Typ "Long") and an array parameter b returns "Function
        ''' Foo(a AS Long, b[]) As " followed by RueckgabeTyp.
        ''' </summary>
        Function AsFileString() As String
            Dim S As String = ""

            Select Case EintragTyp
                Case eStrukturEintragTyp.Function
                    S = LibText & "Function " & Name & "("
                    ' Counts the parameters written so far, so ", " goes between items and not
                    ' after the last one.
                    Dim Komma As Integer = 0
                    If Parameter IsNot Nothing Then
                        For Each P As ClassStrukturEintrag In Parameter
                            Komma += 1
                            S &= P.AsFileString
                            If Komma < Parameter.Count Then S &= ", "
                        Next
                    End If
                    S &= ") As " & RueckgabeTyp

                Case eStrukturEintragTyp.Sub
                    S = LibText & "Sub " & Name & "("
                    Dim Komma As Integer = 0
                    If Parameter IsNot Nothing Then
                        For Each P As ClassStrukturEintrag In Parameter
                            Komma += 1
                            S &= P.AsFileString
                            If Komma < Parameter.Count Then S &= ", "
                        Next
                    End If
                    S &= ")"

                Case eStrukturEintragTyp.Dim
                    ' Parameter form: optional Typ2 before the name, "[]" for arrays, then " AS "
                    ' and Typ if set, e.g. "b[] AS Long". It returns early so the Dim keyword is
                    ' never added.
                    If isParameter Then
                        If Array Then
                            If Typ2 <> "" Then
                                S = Typ2 & " " & Name & "[]"
                            Else
                                S = Name & "[]"
                            End If
                        Else
                            If Typ2 <> "" Then
                                S = Typ2 & " " & Name
                            Else
                                S = Name
                            End If
                        End If
                        If Typ <> "" Then S &= " AS " & Typ
                        Return S
                    End If

                    ' Declaration form, e.g. Name "buf", Groesse "10", Typ "Long" gives "Dim buf
                    ' [10] As Long". Typ2 and At are appended only when they are not empty.
                    If Array Then
                        S = "Dim " & Name & "[] "
                    Else
                        S = "Dim " & Name & " "
                    End If
                    If Groesse <> "" Then S &= "[" & Groesse & "] "
                    S &= "As " & Typ
                    If Typ2 <> "" Then S &= " As " & Typ2
                    If At <> "" Then S &= " At " & At

                Case eStrukturEintragTyp.Define
                    S = "#Define " & Name & " " & Wert

            End Select

            Return S
        End Function

        ''' <summary>
        ''' Builds the same declaration as AsFileString, but passes each fragment through the
        ''' parser's StyleToHTML with a style from AlreviaStyles, for completion descriptions.
        ''' SystemInclude selects the System styles for the entry's own name. Parameters are always
        ''' rendered with False.
        ''' </summary>
        Function AsHTMLString(ByVal P As AlreviaParser, ByVal str As ClassStruktur, ByVal SystemInclude As Boolean) As String
            Dim S As String = ""
            Select Case EintragTyp
                Case eStrukturEintragTyp.Function
                    S = P.StyleToHTML(AlreviaParser.AlreviaStyles.ReservierteWorte, LibText & "Function ")
                    ' Function names use UserSubs and Sub names use UserFunktionen when
                    ' SystemInclude is False.
                    S &= P.StyleToHTML(If(SystemInclude, AlreviaParser.AlreviaStyles.SystemFunktionen, AlreviaParser.AlreviaStyles.UserSubs), Name)
                    S &= P.StyleToHTML(AlreviaParser.AlreviaStyles.Symbole, "( ")
                    Dim Komma As Integer = 0
                    If Parameter IsNot Nothing Then
                        For Each par As ClassStrukturEintrag In Parameter
                            Komma += 1
                            S &= par.AsHTMLString(P, str, False)
                            If Komma < Parameter.Count Then S &= P.StyleToHTML(AlreviaParser.AlreviaStyles.Symbole, ", ")
                        Next
                    End If
                    S &= P.StyleToHTML(AlreviaParser.AlreviaStyles.Symbole, ")")
                    S &= P.StyleToHTML(AlreviaParser.AlreviaStyles.ReservierteWorte, " As " & RueckgabeTyp)
                Case eStrukturEintragTyp.Sub
                    S = P.StyleToHTML(AlreviaParser.AlreviaStyles.ReservierteWorte, LibText & "Sub ")
                    S &= P.StyleToHTML(If(SystemInclude, AlreviaParser.AlreviaStyles.SystemFunktionen, AlreviaParser.AlreviaStyles.UserFunktionen), Name)
                    S &= P.StyleToHTML(AlreviaParser.AlreviaStyles.Symbole, "( ")

                    Dim Komma As Integer = 0
                    If Parameter IsNot Nothing Then
                        For Each par As ClassStrukturEintrag In Parameter
                            Komma += 1
                            S &= par.AsHTMLString(P, str, False)
                            If Komma < Parameter.Count Then S &= P.StyleToHTML(AlreviaParser.AlreviaStyles.Symbole, ", ")
                        Next
                    End If
                    S &= P.StyleToHTML(AlreviaParser.AlreviaStyles.Symbole, ")")
                    S &= P.StyleBlackToHTML()

                Case eStrukturEintragTyp.Dim
                    ' For a parameter without Typ2, S is still "" here, so appending builds the
                    ' result from the name onward.
                    If isParameter Then
                        If Array Then
                            If Typ2 <> "" Then
                                S = P.StyleToHTML(AlreviaParser.AlreviaStyles.ReservierteWorte, Typ2 & " ")
                                S &= P.StyleToHTML(If(SystemInclude, AlreviaParser.AlreviaStyles.SystemVariable2, AlreviaParser.AlreviaStyles.UserVariable2), Name)
                                S &= P.StyleToHTML(AlreviaParser.AlreviaStyles.Symbole, "[]")
                            Else
                                S &= P.StyleToHTML(If(SystemInclude, AlreviaParser.AlreviaStyles.SystemVariable2, AlreviaParser.AlreviaStyles.UserVariable2), Name)
                                S &= P.StyleToHTML(AlreviaParser.AlreviaStyles.Symbole, "[]")
                            End If
                        Else
                            If Typ2 <> "" Then
                                S = P.StyleToHTML(AlreviaParser.AlreviaStyles.ReservierteWorte, Typ2 & " ")
                                S &= P.StyleToHTML(If(SystemInclude, AlreviaParser.AlreviaStyles.SystemVariable2, AlreviaParser.AlreviaStyles.UserVariable2), Name)
                            Else
                                S &= P.StyleToHTML(If(SystemInclude, AlreviaParser.AlreviaStyles.SystemVariable2, AlreviaParser.AlreviaStyles.UserVariable2), Name)
                            End If
                        End If
                        If Typ <> "" Then S &= P.StyleToHTML(AlreviaParser.AlreviaStyles.ReservierteWorte, " As " & Typ)
                        S &= P.StyleBlackToHTML()
                        Return S
                    End If

                    If Array Then
                        S = P.StyleToHTML(AlreviaParser.AlreviaStyles.ReservierteWorte, "Dim ")
                        S &= P.StyleToHTML(If(SystemInclude, AlreviaParser.AlreviaStyles.SystemVariable2, AlreviaParser.AlreviaStyles.UserVariable2), Name)
                        S &= P.StyleToHTML(AlreviaParser.AlreviaStyles.Symbole, "[]")
                    Else
                        S = P.StyleToHTML(AlreviaParser.AlreviaStyles.ReservierteWorte, "Dim ")
                        S &= P.StyleToHTML(If(SystemInclude, AlreviaParser.AlreviaStyles.SystemVariable2, AlreviaParser.AlreviaStyles.UserVariable2), Name & " ")
                    End If
                    If Groesse <> "" Then
                        S &= P.StyleToHTML(AlreviaParser.AlreviaStyles.Symbole, "[")
                        ' The size text and, in the Define branch, the value are added after
                        ' StyleBlackToHTML without a style of their own.
                        S &= P.StyleBlackToHTML() & Groesse
                        S &= P.StyleToHTML(AlreviaParser.AlreviaStyles.Symbole, "] ")
                    End If
                    S &= P.StyleToHTML(AlreviaParser.AlreviaStyles.ReservierteWorte, "As " & Typ)
                    If Typ2 <> "" Then S &= P.StyleToHTML(AlreviaParser.AlreviaStyles.ReservierteWorte, " As " & Typ2)
                    If At <> "" Then S &= P.StyleToHTML(AlreviaParser.AlreviaStyles.ReservierteWorte, " At " & At)

                    S &= P.StyleBlackToHTML()

                Case eStrukturEintragTyp.Define
                    S = P.StyleToHTML(AlreviaParser.AlreviaStyles.CompilerDirektive, "#Define ")
                    S &= P.StyleToHTML(AlreviaParser.AlreviaStyles.Defines, Name & " ")
                    S &= P.StyleBlackToHTML() & Wert

            End Select

            Return S
        End Function

        ''' <summary>
        ''' Text to insert into the editor. A Sub Foo with parameters a and b gives "Foo(a , b )",
        ''' because each Dim parameter renders as its name plus a trailing space. A Define gives
        ''' only its name.
        ''' </summary>
        Public Function AsInsertString() As String
            Dim S As String = ""
            Select Case EintragTyp
                Case eStrukturEintragTyp.Function
                    S = Name & "("
                    Dim Komma As Integer = 0
                    If Parameter IsNot Nothing Then
                        For Each P As ClassStrukturEintrag In Parameter
                            Komma += 1
                            S &= P.AsInsertString
                            If Komma < Parameter.Count Then S &= ", "
                        Next
                    End If
                    S &= ")"

                Case eStrukturEintragTyp.Sub
                    S = Name & "("
                    Dim Komma As Integer = 0
                    If Parameter IsNot Nothing Then
                        For Each P As ClassStrukturEintrag In Parameter
                            Komma += 1
                            S &= P.AsInsertString
                            If Komma < Parameter.Count Then S &= ", "
                        Next
                    End If
                    S &= ")"

                Case eStrukturEintragTyp.Dim
                    ' isParameter is not checked here, so parameters get the same name-and-size
                    ' form as declared variables.
                    If Array Then
                        S = Name & "[] "
                    Else
                        S = Name & " "
                    End If
                    If Groesse <> "" Then S &= "[" & Groesse & "] "

                Case eStrukturEintragTyp.Define
                    S = Name

            End Select

            Return S
        End Function

        ''' <summary>
        ''' Short form with the name wrapped in &lt;b&gt; tags. Parameters are listed with their
        ''' insert text, so types are left out.
        ''' </summary>
        Public Function AsString() As String
            Dim S As String = ""
            Select Case EintragTyp
                Case eStrukturEintragTyp.Function
                    S = LibText & "Function <b>" & Name & "</b> ("
                    Dim Komma As Integer = 0
                    If Parameter IsNot Nothing Then
                        For Each P As ClassStrukturEintrag In Parameter
                            Komma += 1
                            S &= P.AsInsertString
                            If Komma < Parameter.Count Then S &= ", "
                        Next
                    End If
                    S &= ") AS " & RueckgabeTyp
                Case eStrukturEintragTyp.Sub
                    S = LibText & "Sub <b>" & Name & "</b> ("
                    Dim Komma As Integer = 0
                    If Parameter IsNot Nothing Then
                        For Each P As ClassStrukturEintrag In Parameter
                            Komma += 1
                            S &= P.AsInsertString
                            If Komma < Parameter.Count Then S &= ", "
                        Next
                    End If
                    S &= ")"

                Case eStrukturEintragTyp.Dim
                    If isParameter Then
                        If Array Then
                            ' When Typ2 is unset it adds nothing, and the text starts with a space
                            ' before the bold name.
                            S = Typ2 & " <b>" & Name & "</b>[] "
                        Else
                            S = Typ2 & " <b>" & Name & "</b> "
                        End If
                        If Typ <> "" Then S &= "AS " & Typ
                        Return S
                    End If

                    ' Unlike AsFileString, the Array flag adds no "[]" in this form.
                    S = "Dim <b>" & Name & "</b> "
                    If Groesse <> "" Then S &= "[" & Groesse & "] "
                    S &= "As " & Typ
                    If Typ2 <> "" Then S &= " as " & Typ2
                    If At <> "" Then S &= " At " & At

                Case eStrukturEintragTyp.Define
                    S = "#Define <b>" & Name & "</b> " & Wert

            End Select

            Return S
        End Function

    End Class

    ''' <summary>
    ''' Maps each lowercased name to a List(Of ClassStrukturEintrag). A missing key reads as
    ''' Nothing, which every lookup tests for. Hashtable order is not insertion order, so listings
    ''' and the written file follow hash order.
    ''' </summary>
    Public HT As New Hashtable

    Public isSystemInclude As Boolean
    Public SystemIncludeText As String = ""

    Private _Filename As String = ""
    Public Property Filename As String
        Get
            Return _Filename
        End Get

        Set(ByVal value As String)
            ' A name counts as library info only if its first "INFO", in any case, ends the value.
            ' "motorInfo" stores "motor" and sets istLibInfo; "infoINFO" finds the first match at
            ' 0 instead of 4 and is kept whole.
            Dim awc As Integer = value.ToUpper.IndexOf("INFO")
            If awc >= 0 AndAlso awc = (value.Length - 4) Then
                _Filename = value.Substring(0, value.Length - 4)
                istLibInfo = True
            Else
                _Filename = value
                istLibInfo = False
            End If
        End Set

    End Property

    Private _Pfad As String = ""
    Public Property Pfad As String
        Get
            Return _Pfad
        End Get

        Set(ByVal value As String)
            _Pfad = value
        End Set

    End Property
    Public istLibInfo As Boolean = False

    ''' <summary>
    ''' Only the entries are removed. Filename, Pfad and the include flags keep their values.
    ''' </summary>
    Sub Clear()
        HT.Clear()
    End Sub

    ''' <summary>
    ''' Adds to the list for the lowercased name and never replaces, so "Foo" and "FOO" share one
    ''' bucket and repeated calls keep every entry.
    ''' </summary>
    Sub Eintragen(ByVal Value As ClassStrukturEintrag)

        Dim LL As List(Of ClassStrukturEintrag) = HT(Value.Name.ToLower)

        If LL Is Nothing Then
            Dim addLL As New List(Of ClassStrukturEintrag)
            addLL.Add(Value)
            HT.Add(Value.Name.ToLower, addLL)
        Else
            LL.Add(Value)
        End If


    End Sub

    ''' <summary>
    ''' Answers whether Name is visible at line Zeile and reports the kind through the ByRef
    ''' StrukturTyp. Visible functions return True before StrukturTyp is assigned, so the caller's
    ''' value stays. Without a match the loop ends and the function returns the default False.
    ''' </summary>
    Function inListe(ByVal Name As String, ByRef StrukturTyp As eStrukturEintragTyp, ByVal Zeile As Integer) As Boolean

        Dim ll As List(Of ClassStrukturEintrag) = HT(Name.ToLower)
        If ll Is Nothing Then Return False

        For Each S As ClassStrukturEintrag In ll
            If S.Hide Then Continue For
            If S.isFuerDiesenProzessor = False Then Continue For

            If S.EintragTyp = eStrukturEintragTyp.Function Then Return True

            StrukturTyp = S.EintragTyp
            ' Global entries, with VonZeile below zero, match on any line.
            If S.VonZeile < 0 Then Return True

            If S.EintragTyp = eStrukturEintragTyp.Sub AndAlso Name.ToLower = S.Name.ToLower Then

                If Zeile > S.VonZeile And Zeile < S.BisZeile Then Continue For
                Return True
            End If

            If (Zeile >= S.VonZeile And Zeile < S.BisZeile) Then Return True

        Next

    End Function

    ''' <summary>
    ''' Collects every visible entry of Name at line Zeile with the same range rules as inListe,
    ''' except that a Function with a range matches on any line. Returns Nothing instead of an empty
    ''' list when the name is unknown or nothing matches.
    ''' </summary>
    Function sucheEintraege(ByVal Name As String, ByVal Zeile As Integer) As List(Of ClassStrukturEintrag)

        Dim res As New List(Of ClassStrukturEintrag)
        Dim ll As List(Of ClassStrukturEintrag) = HT(Name.ToLower)
        If ll Is Nothing Then Return Nothing

        For Each S As ClassStrukturEintrag In ll
            If S.Hide Then Continue For
            If S.isFuerDiesenProzessor = False Then Continue For

            If S.VonZeile >= 0 Then
                If S.EintragTyp = eStrukturEintragTyp.Sub AndAlso Name.ToLower = S.Name.ToLower Then
                    If Zeile > S.VonZeile And Zeile < S.BisZeile Then Continue For

                    res.Add(S)
                    Continue For
                End If

                If S.EintragTyp = eStrukturEintragTyp.Function Then
                    res.Add(S)
                    Continue For
                End If

                If (Zeile >= S.VonZeile And Zeile < S.BisZeile) Then res.Add(S)
            Else
                res.Add(S)
            End If

        Next

        If res.Count > 0 Then Return res
        Return Nothing

    End Function

    ''' <summary>
    ''' Adds one completion member for each visible entry whose lowercase key starts with Text. A
    ''' blank Text takes every key. Zeile -1 means no current line.
    ''' </summary>
    Function erzeugeListe(ByVal members As AlreviaParser.AlreViaListMembers, ByVal Text As String, ByVal Zeile As Integer, ByVal P As AlreviaParser) As Integer

        Dim ret As Integer = 0

        Text = Text.ToLower
        Dim L As Integer = Text.Length

        For Each O As DictionaryEntry In HT
            Dim name As String = CStr(O.Key)
            ' Text is already lowercased, and HT keys are lowercase, so the prefix test ignores
            ' case.
            If Text.Trim.Length > 0 AndAlso name.StartsWith(Text.ToLower) = False Then Continue For

            Dim ll As List(Of ClassStrukturEintrag) = O.Value

            For Each S As ClassStrukturEintrag In ll
                If S.Hide Then Continue For
                If S.isFuerDiesenProzessor = False Then Continue For

                ' With a line, Subs are left out while the line lies inside their body, bounds
                ' included. Local Defines and Dims appear only inside their range; global ones
                ' always appear.
                If Zeile <> -1 Then
                    Select Case S.EintragTyp
                        Case eStrukturEintragTyp.Sub
                            If Zeile >= S.VonZeile And Zeile <= S.BisZeile Then Continue For
                        Case eStrukturEintragTyp.Define, eStrukturEintragTyp.Dim
                            If S.VonZeile >= 0 AndAlso (Zeile < S.VonZeile Or Zeile > S.BisZeile) Then Continue For
                    End Select
                Else
                    ' Without a line, only global Defines and Dims are offered, while Functions
                    ' and Subs are always offered.
                    Select Case S.EintragTyp
                        Case eStrukturEintragTyp.Define, eStrukturEintragTyp.Dim
                            If S.VonZeile >= 0 Then Continue For
                    End Select
                End If

                ' The description is the styled HTML declaration. ImageIndex is 1 for Function and
                ' Sub, 0 for Dim and 2 for Define.
                Dim m As AlreviaParser.AlreviaListMember = members.AddMember
                m.Name = S.Name
                m.Description = S.AsHTMLString(P, Me, Me.isSystemInclude)

                Select Case S.EintragTyp
                    Case eStrukturEintragTyp.Function
                        m.ImageIndex = 1
                    Case eStrukturEintragTyp.Sub
                        m.ImageIndex = 1
                    Case eStrukturEintragTyp.Dim
                        m.ImageIndex = 0
                    Case eStrukturEintragTyp.Define
                        m.ImageIndex = 2
                End Select

                m.DisplayText = m.Name
            Next
        Next

        ' Returns 0 only when the member collection holds exactly one member afterwards, and -1
        ' otherwise.
        If members.Count > 1 Then Return -1
        If members.Count = 0 Then Return -1

        Return ret

    End Function
    ''' <summary>
    ''' Looks up the bucket of Name and returns the whole bucket, unfiltered, once it holds at least
    ''' one Sub or Function that is not hidden. Otherwise it returns Nothing.
    ''' </summary>
    Function SucheFunktionSub(ByVal Name As String) As List(Of ClassStrukturEintrag)

        Dim res As New List(Of ClassStrukturEintrag)
        Dim ll As List(Of ClassStrukturEintrag) = HT(Name.ToLower)
        If ll Is Nothing Then Return Nothing


        For Each S As ClassStrukturEintrag In ll
            If S.Hide Then Continue For
            If S.EintragTyp = eStrukturEintragTyp.Function Or S.EintragTyp = eStrukturEintragTyp.Sub Then res.Add(S)
        Next

        If res.Count > 0 Then Return ll
        Return Nothing

    End Function

    ''' <summary>
    ''' Fills the parameter tooltip for a call of Text. Each visible Sub or Function with that name
    ''' adds one member, so overloads appear side by side, and each gets Parameterindex as its
    ''' highlighted parameter.
    ''' </summary>
    Sub FillParameterInfo(ByVal members As AlreviaParser.AlreViaParameterInfo, ByVal Text As String, ByVal Parameterindex As Integer, ByVal Zeile As Integer)
        Dim name As String = Text

        Dim ll As List(Of ClassStrukturEintrag) = SucheFunktionSub(name)

        If ll Is Nothing Then Exit Sub

        For Each S As ClassStrukturEintrag In ll
            If S.Hide Then Continue For
            If S.isFuerDiesenProzessor = False Then Continue For

            If Zeile <> -1 Then
                Select Case S.EintragTyp
                    Case eStrukturEintragTyp.Function, eStrukturEintragTyp.Sub
                        ' Skips a routine whose own body contains the current line. With the
                        ' default range of -1 to -1, only line -1 would fall inside, and that
                        ' value bypasses this test.
                        If Zeile >= S.VonZeile And Zeile <= S.BisZeile Then Continue For
                End Select
            End If

            If S.EintragTyp = eStrukturEintragTyp.Function Then
                Dim m As AlreviaParser.AlreviaListMember = members.AddMember
                m.DisplayText = S.AsSubFunctionName
                m.Qualifier = "As " & S.RueckgabeTyp
                If S.Parameter IsNot Nothing Then
                    ' One ParameterMember for each parameter, in declaration order, with its
                    ' AsFileString text, e.g. "a AS Long".
                    Dim pm(S.Parameter.Count - 1) As QWhale.Syntax.ParameterMember
                    Dim co As Integer = 0
                    For Each p As ClassStrukturEintrag In S.Parameter
                        pm(co) = New QWhale.Syntax.ParameterMember
                        pm(co).Text = p.AsFileString
                        co += 1
                    Next
                    m.Parameters = pm
                End If
                m.CurrentParamIndex = Parameterindex
            End If

            If S.EintragTyp = eStrukturEintragTyp.Sub Then
                Dim m As AlreviaParser.AlreviaListMember = members.AddMember
                m.DisplayText = S.AsSubFunctionName
                m.Qualifier = ""
                If S.Parameter IsNot Nothing Then
                    Dim pm(S.Parameter.Count - 1) As QWhale.Syntax.ParameterMember
                    Dim co As Integer = 0
                    For Each p As ClassStrukturEintrag In S.Parameter
                        pm(co) = New QWhale.Syntax.ParameterMember
                        pm(co).Text = p.AsFileString
                        co += 1
                    Next
                    m.Parameters = pm
                End If
                m.CurrentParamIndex = Parameterindex
            End If

        Next

    End Sub

    ''' <summary>
    ''' An empty Rückgabewert makes a Sub; any other value makes a Function with that return type.
    ''' Parameter must be an array; its Nothing elements are skipped by Parameter_eintragen.
    ''' </summary>
    Friend Sub SubFunktion_eintragen(ByVal Name As String, ByVal Parameter() As ClassStrukturEintrag, ByVal Rückgabewert As String, Optional ByVal ZeilenNr As Integer = 0)
        Dim Context As ClassStrukturEintrag

        If Rückgabewert = "" Then
            Context = New ClassStrukturEintrag(Name, eStrukturEintragTyp.Sub, ZeilenNr)
        Else
            Context = New ClassStrukturEintrag(Name, eStrukturEintragTyp.Function, ZeilenNr)
            Context.RueckgabeTyp = Rückgabewert
        End If

        For Each p As ClassStrukturEintrag In Parameter
            Context.Parameter_eintragen(p)
        Next
        Me.Eintragen(Context)

    End Sub

    ''' <summary>
    ''' Wraps each parameter name in an untyped, non-array Dim entry with isParameter set, so it
    ''' renders as the bare name, then registers through the overload above.
    ''' </summary>
    Friend Sub SubFunktion_eintragen(ByVal Name As String, ByVal Parameter() As String, ByVal Rückgabewert As String, Optional ByVal ZeilenNr As Integer = 0)

        Dim count As Integer = Parameter.GetLength(0)
        ' With an empty name array nothing is registered at all, not even a routine without
        ' parameters.
        If count <= 0 Then Exit Sub
        Dim P(count - 1) As ClassStrukturEintrag

        Dim akt As Integer = 0
        For Each pStr As String In Parameter
            P(akt) = New ClassStrukturEintrag(pStr, eStrukturEintragTyp.Dim, ZeilenNr)
            P(akt).Typ = ""
            P(akt).Typ2 = ""
            P(akt).At = ""
            P(akt).Array = False
            P(akt).isParameter = True
            akt += 1
        Next
        Me.SubFunktion_eintragen(Name, P, Rückgabewert, ZeilenNr)

    End Sub

    ''' <summary>
    ''' ZeilenNr -1 and the default VonZeile of -1 make the variable global, so it matches on any
    ''' line and the ListView shows no line number for it.
    ''' </summary>
    Friend Sub Dim_eintragen(ByVal Name As String, ByVal Typ As String)
        Dim ds As New ClassStrukturEintrag(Name, eStrukturEintragTyp.Dim, -1)
        ds.Typ = Typ
        Me.Eintragen(ds)
    End Sub

    ''' <summary>
    ''' Writes SystemIncludeText first when isSystemInclude is set, then the AsFileString line of
    ''' each visible entry marked isLIB. Any exception during writing makes it return False;
    ''' otherwise it returns True.
    ''' </summary>
    Function SchreibeLIB_Info(ByVal SR As StreamWriter) As Boolean

        Try
            If isSystemInclude Then SR.WriteLine(SystemIncludeText)

            Dim Line As Integer = 0
            For Each O As DictionaryEntry In HT

                Dim name As String = CStr(O.Key)

                Dim ll As List(Of ClassStrukturEintrag) = O.Value

                For Each S As ClassStrukturEintrag In ll
                    If S.Hide Then Continue For

                    If S.isLIB = False Then Continue For

                    ' Library entries flagged for another processor are not written.
                    If S.isFuerDiesenProzessor Then SR.WriteLine(S.AsFileString)
                Next

            Next
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Adds a row for each visible, non-parameter entry with the columns name, declaration and line
    ''' number. Tag encodes the kind: 0 Function, 1 Sub, 4 and 5 their library forms, 2 Dim, 3
    ''' Define.
    ''' </summary>
    Sub InListViewEintragen(ByVal LV As ListView, ByVal AlleZeilennummern As Boolean)

        Try
            For Each O As DictionaryEntry In HT

                Dim name As String = CStr(O.Key)

                Dim ll As List(Of ClassStrukturEintrag) = O.Value

                For Each S As ClassStrukturEintrag In ll
                    If S.Hide Then Continue For
                    If S.isFuerDiesenProzessor = False Then Continue For
                    If S.isParameter Then Continue For

                    Dim Desc As String = ""
                    Dim item As ListViewItem = Nothing

                    Select Case S.EintragTyp
                        Case eStrukturEintragTyp.Function
                            item = LV.Items.Add("", 1)
                            If S.isLIB Then
                                item.Tag = 4
                            Else
                                item.Tag = 0
                            End If
                        Case eStrukturEintragTyp.Sub
                            item = LV.Items.Add("", 1)
                            If S.isLIB Then
                                item.Tag = 5
                            Else
                                item.Tag = 1
                            End If
                        Case eStrukturEintragTyp.Dim
                            ' Dims and Defines with VonZeile above zero are left out. VonZeile 0
                            ' still counts as listable here, unlike in erzeugeListe.
                            If S.VonZeile > 0 Then Continue For
                            item = LV.Items.Add("", 0)
                            item.Tag = 2
                        Case eStrukturEintragTyp.Define
                            If S.VonZeile > 0 Then Continue For
                            item = LV.Items.Add("", 2)
                            item.Tag = 3
                    End Select

                    ' The name cell's Tag keeps the insert text for later use, e.g. "Foo(a , b )".
                    Dim si As ListViewItem.ListViewSubItem = item.SubItems.Add(S.Name)
                    si.Tag = S.AsInsertString

                    item.SubItems.Add(S.AsFileString)

                    Dim Zeige As Boolean = True
                    ' Line numbers appear only when ZeilenNr is positive, and for a system include
                    ' only when AlleZeilennummern is set.
                    If S.ZeilenNr > 0 Then
                        Zeige = AlleZeilennummern Or Me.isSystemInclude = False
                    Else
                        Zeige = False
                    End If

                    item.SubItems.Add(IIf(Zeige, S.ZeilenNr.ToString, ""))

                    item.ToolTipText = S.AsFileString

                Next
            Next
        Catch ex As Exception

        End Try
    End Sub

End Class
