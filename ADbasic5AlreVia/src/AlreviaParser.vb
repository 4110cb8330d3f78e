' Implements a QWhale syntax parser for a BASIC-like language with Sub/Function, Select Case, #If
' directives and asm blocks. Lexer procedures classify character runs into ADLexerToken values,
' and a shared table maps those values to AlreviaStyles for coloring. ReparseText drives a full
' pass: it seeds the processor stack and clears the declarations, then ParseUnit walks the tokens
' line by line. On the way it records one cIndentpunkte per line for smart indent and block
' matching, outline ranges for Sub/Function bodies and REGION comments, and Dim, Define, Sub and
' Function declarations into Struktur. Include names are captured by the lexer while AddIncludes
' is set and announced through eventOpenInclude; IncludeStrukturListe then serves identifier
' coloring, declaration lookup and custom drawing.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel
Imports System.Globalization

Imports QWhale.Syntax
Imports QWhale.Syntax.Parsers
Imports QWhale.Editor
<ToolboxBitmap(GetType(AlreviaParser), "Symbol.bmp"), _
 ToolboxItemAttribute(True)> _
Public Class AlreviaParser
    Inherits SyntaxParser
    Private prevPosition As Point

#Region "Eigenschaften"
    ''' <summary>
    ''' Processor name last passed to OpenIncludes; receiving a different value there triggers a
    ''' full reparse.
    ''' </summary>
    Private _Prozessor As String = "MelvaDex"
    ''' <summary>
    ''' Include extension prefix: a file name whose upper-cased extension starts with it is recorded
    ''' with "Info" appended, e.g. "Foo.TL" becomes "Foo.TLInfo".
    ''' </summary>
    Private LibExtension As String = ".TL"
    ''' <summary>
    ''' When True, ReparseText skips ParseUnit and LexReservierteWorte no longer looks identifiers
    ''' up in the declaration structures.
    ''' </summary>
    Private _DeklarationenNichtScannen As Boolean = False
    ''' <summary>
    ''' Setting it wipes the collected declarations and outlines before reformatting, so no stale
    ''' structure survives a switch; the editor steps run only when an editor is attached.
    ''' </summary>
    Public Property DisableParsing() As Boolean
        Get
            Return _DeklarationenNichtScannen
        End Get
        Set(ByVal value As Boolean)
            _DeklarationenNichtScannen = value
            ResetSrukturInfo()
            Outlines.Clear()
            If Not pSyntaxedit Is Nothing Then
                pSyntaxedit.Selection.SmartFormatDocument()
                Anzeige_Aktualisieren()
            End If
        End Set
    End Property

    Private _BenutzeCustomDraw As Boolean = False
    ''' <summary>
    ''' When True, words missing from the reserved-word table are lexed as plain text and
    ''' syntaxEdit_CustomDraw colors them at paint time instead. The setter uses pSyntaxedit
    ''' directly, so an editor must be attached first; it reformats so the changed lexing takes
    ''' effect.
    ''' </summary>
    Public Property BenutzeCustomDraw() As Boolean
        Get
            Return _BenutzeCustomDraw
        End Get
        Set(ByVal value As Boolean)
            _BenutzeCustomDraw = value
            If _BenutzeCustomDraw Then
                AddHandler pSyntaxedit.CustomDraw, AddressOf syntaxEdit_CustomDraw
            Else
                RemoveHandler pSyntaxedit.CustomDraw, AddressOf syntaxEdit_CustomDraw
            End If
            pSyntaxedit.Selection.SmartFormatDocument()
            Me.Notify()
        End Set
    End Property
    ''' <summary>
    ''' Stored on Struktur; Suche_Declaration combines Pfad and Filename to report the file that
    ''' holds a declaration.
    ''' </summary>
    Public WriteOnly Property Pfad() As String
        Set(ByVal value As String)
            Struktur.Pfad = value
        End Set
    End Property
    Public WriteOnly Property Filename() As String
        Set(ByVal value As String)
            Struktur.Filename = value
        End Set
    End Property

    ''' <summary>
    ''' Notify followed by FormatText makes the editor source format its text again, so colors
    ''' follow the current declaration state.
    ''' </summary>
    Public Sub Anzeige_Aktualisieren()
        Notify()
        pSyntaxedit.Source.FormatText()
    End Sub
#End Region

#Region "Enums"


    ''' <summary>
    ''' States of the small per-line state machines in the declaration parsers; each parser uses a
    ''' subset, e.g. Namen, Klammer, Parameter, Beenden for a Sub header.
    ''' </summary>
    Enum eStrukturStep
        Namen
        Klammer
        Parameter
        Rueckgabewert
        Beenden
        KammerEckigAuf
        KammerEckigZu
        Typ
        Wert
        Dimension
        Prozessor
        ProzessorWert
        Gleichheitszeichen
        At
        KeinNamen
    End Enum
    ''' <summary>
    ''' Start point of an open REGION outline; Y is -1 while no region is open, and an end marker is
    ''' ignored in that state.
    ''' </summary>
    Private REGION_Outline_von_X As Integer
    Private REGION_Outline_von_Y As Integer = -1
    Private REGION_Outline_Text As String
    ''' <summary>
    ''' Block kinds passed to ParseIndent, which turns each into the indent entry for its line and
    ''' adjusts the running indent.
    ''' </summary>
    Enum eParseIndent
        [If]
        [Else]
        [Endif]
        [Select]
        Endselect
        [Case]
        [For]
        [Next]
        [Do]
        [Until]
        Abschnitte
        [Sub]
        [Function]
        Endsub
        Endfunction
        REGION
        asm
        endasm
    End Enum

    Private istLibINFO As Boolean = False
    ''' <summary>
    ''' Processor sets in effect for nested #If blocks: ReparseText seeds it with "T9 T10 T11 TR",
    ''' #If pushes, #Else replaces the top and #Endif pops.
    ''' </summary>
    Dim DefineProzessorStack As New Stack(Of String)
#End Region


#Region "Klassenvariablen"
    ''' <summary>
    ''' Cleared by ResetSrukturInfo on each reparse and put first in IncludeStrukturListe by both
    ''' branches of ReparseText, which Suche_Declaration and SucheIdentifier rely on.
    ''' </summary>
    Public Struktur As New ClassStruktur '=============== Globale Defines/Declarations
    ''' <summary>
    ''' Sub or Function header currently open; set by the header parsers and reset to Nothing at its
    ''' End line, so Dim lines in between are treated as locals.
    ''' </summary>
    Private ClStrukturEintrag As ClassStruktur.ClassStrukturEintrag
    ''' <summary>
    ''' Dims and parameters seen inside the open Sub/Function; at the End line they receive its line
    ''' range, which scopes them to that routine.
    ''' </summary>
    Private LokaleDimDefineListe As New List(Of ClassStruktur.ClassStrukturEintrag)
    ''' <summary>
    ''' Include file names gathered by doLexInclude; cleared by Reset and announced one by one
    ''' through eventOpenInclude in OpenIncludes.
    ''' </summary>
    Public ArrayListIncludes As New List(Of String)
    ''' <summary>
    ''' True only around ReparseText's parse, so lexing at other times, e.g. for repainting, does
    ''' not record include names again.
    ''' </summary>
    Private AddIncludes As Boolean = False

    Friend WithEvents ImageList As System.Windows.Forms.ImageList
#End Region



#Region "Consts Members"
    Private components As System.ComponentModel.IContainer
    Private pSyntaxedit As SyntaxEdit = Nothing
    ''' <summary>
    ''' Line of the last include/import keyword; doLexInclude treats the next token as a file name
    ''' only when it is on this same line.
    ''' </summary>
    Private isIncludeZeile As Integer = -1

    ''' <summary>
    ''' Raised once per collected include; handlers receive the lists so they can add the included
    ''' files' names and structures.
    ''' </summary>
    Public Event eventOpenInclude(ByVal Datei As String, ByVal Includeliste As System.Collections.Generic.List(Of String), ByVal IncludeStrukturListe As System.Collections.Generic.List(Of ClassStruktur), ByVal Prozessor As String)

    ''' <summary>
    ''' Structures searched for identifiers: this file's Struktur at index 0, then the shared system
    ''' structures, plus anything eventOpenInclude handlers add to the list they receive.
    ''' </summary>
    Public IncludeStrukturListe As New List(Of ClassStruktur)

    ''' <summary>
    ''' Line-style ids registered by the Syntaxedit setter; both stay -1 until an editor is
    ''' attached.
    ''' </summary>
    Private IDBlock As Integer = -1
    Private IDFehler As Integer = -1
    ''' <summary>
    ''' Controls whether a section label line opens indent level 1 for the lines after it (see the
    ''' Abschnitte case in ParseIndent).
    ''' </summary>
    Public IndentInitEventFinish As Boolean = True

    Private Const stateNormal As Integer = 0

    ''' <summary>
    ''' Hook that LexReservierteWorte, LexDirektiven, LexZahlen and LexSymbole call first; normally
    ''' the no-op doLexIncludeLeer, swapped to doLexInclude after an include/import keyword so the
    ''' following token is taken as a file name.
    ''' </summary>
    Private LexInclude As New DelegateLexInclude(AddressOf doLexIncludeLeer)
#End Region

    ''' <summary>
    ''' The values double as indexes into Scheme.LexStyles and are the entries stored in
    ''' Stylestable.
    ''' </summary>
    Enum AlreviaStyles
        Leerzeichen
        Symbole
        Zahlen
        Kommentare
        Strings

        NormalerText
        ADbasicAbschnitte
        CompilerDirektive

        ReservierteWorte
        ExternalKeywords
        Defines

        Variablen
        GlobaleVariablen

        Subs
        Functions

        TraceSymbol

    End Enum
    ''' <summary>
    ''' Token-to-style table shared by all instances and filled once by initLexer_To_Styles_Table.
    ''' </summary>
    Private Shared Stylestable() As AlreviaStyles
    ''' <summary>
    ''' One entry per editor line from the last ParseUnit, Nothing before the first parse;
    ''' GetSmartIndent and CodeBlock read it.
    ''' </summary>
    Private Indents() As cIndentpunkte = Nothing
    ''' <summary>
    ''' Collapsible ranges collected by ParseUnit (Sub/Function bodies and REGION comments) and
    ''' handed to the editor by Outline.
    ''' </summary>
    Private Outlines As New List(Of OutlineRange)
    ''' <summary>
    ''' Indent record of one line: Level is the line's own indent, NextLevel the indent that lines
    ''' after it inherit, e.g. a For line at level 1 has Level 1 and NextLevel 2.
    ''' </summary>
    Public Class cIndentpunkte
        Public Level As Integer
        Public NextLevel As Integer
        Public Typ As eTyp
        Public Sub New(ByVal Level As Integer, ByVal NextLevel As Integer, ByVal Typ As eTyp)
            Me.Level = Level
            Me.Typ = Typ
            Me.NextLevel = NextLevel
        End Sub

        Public Enum eTyp
            Text


            [If]
            [endif]
            [else]

            selectcase
            [case]
            endselect

            [for]
            [next]

            [do]
            [until]

            [sub]
            endsub

            [function]
            endfunction

            asm
            endasm
        End Enum
    End Class

#Region "IParse Implementations"

    ''' <summary>
    ''' Searches from Start for the matching partner at the same Level as the start line; Richtung
    ''' is +1 to search forward and -1 to search backward.
    ''' </summary>
    Public Function SucheTyp(ByVal Typ As cIndentpunkte.eTyp, ByVal Start As Integer, ByVal Richtung As Integer) As Integer
        Return SucheTyp(Typ, Start, Richtung, Indents(Start).Level)
    End Function
    Private Function SucheTyp(ByVal Typ As cIndentpunkte.eTyp, ByVal Start As Integer, ByVal Richtung As Integer, ByVal Level As Integer) As Integer

        Dim Pos As Integer = Start + Richtung
        While Pos >= 0 And Pos < Indents.Length
            If Not Indents(Pos) Is Nothing Then
                If Indents(Pos).Typ = Typ And Indents(Pos).Level = Level Then
                    Return Pos
                End If
            End If
            Pos += Richtung
        End While
        Return -1
    End Function
    ''' <summary>
    ''' Finds the first and last line of the control block containing Zeile, searching forward from
    ''' an opening line, backward from a closing line and both ways from Else or Case. Both ByRef
    ''' values start as Zeile; the result is False for plain text lines, lines without an entry, or
    ''' when a partner is missing.
    ''' </summary>
    Public Function CodeBlock(ByVal Zeile As Integer, ByRef ersteZeile As Integer, ByRef letzteZeile As Integer) As Boolean
        If Indents Is Nothing Then
            Return False
        End If
        ersteZeile = Zeile
        letzteZeile = Zeile
        If Zeile >= 0 And Zeile < Indents.Length Then
            If Indents(Zeile) Is Nothing Then
                Return False
            End If
            Select Case Indents(Zeile).Typ
                Case cIndentpunkte.eTyp.Text
                    Return False
                Case cIndentpunkte.eTyp.asm
                    letzteZeile = SucheTyp(cIndentpunkte.eTyp.endasm, Zeile, 1)
                    If letzteZeile > -1 Then Return True
                Case cIndentpunkte.eTyp.endasm
                    ersteZeile = SucheTyp(cIndentpunkte.eTyp.asm, Zeile, -1)
                    If ersteZeile > -1 Then Return True
                Case cIndentpunkte.eTyp.If
                    letzteZeile = SucheTyp(cIndentpunkte.eTyp.endif, Zeile, 1)
                    If letzteZeile > -1 Then Return True
                ' Else lines carry the same Level as their If, so both searches use the Else
                ' line's own level.
                Case cIndentpunkte.eTyp.else
                    ersteZeile = SucheTyp(cIndentpunkte.eTyp.If, Zeile, -1)
                    If ersteZeile < 0 Then Return False
                    letzteZeile = SucheTyp(cIndentpunkte.eTyp.endif, Zeile, 1)
                    If letzteZeile > -1 Then Return True
                Case cIndentpunkte.eTyp.endif
                    ersteZeile = SucheTyp(cIndentpunkte.eTyp.If, Zeile, -1)
                    If ersteZeile > -1 Then Return True
                Case cIndentpunkte.eTyp.selectcase
                    letzteZeile = SucheTyp(cIndentpunkte.eTyp.endselect, Zeile, 1)
                    If letzteZeile > -1 Then Return True
                Case cIndentpunkte.eTyp.case
                    ' Case lines sit one level inside their Select (Select gets Level L and
                    ' NextLevel L+2, Case Level L+1), so Select and EndSelect are searched at
                    ' Level - 1; e.g. a Case at level 2 finds the Select at level 1.
                    ersteZeile = SucheTyp(cIndentpunkte.eTyp.selectcase, Zeile, -1, Indents(Zeile).Level - 1)
                    If ersteZeile < 0 Then Return False
                    letzteZeile = SucheTyp(cIndentpunkte.eTyp.endselect, Zeile, 1, Indents(Zeile).Level - 1)
                    If letzteZeile > -1 Then Return True
                Case cIndentpunkte.eTyp.endselect
                    ersteZeile = SucheTyp(cIndentpunkte.eTyp.selectcase, Zeile, -1)
                    If ersteZeile > -1 Then Return True

                    '=============================================================
                Case cIndentpunkte.eTyp.for
                    letzteZeile = SucheTyp(cIndentpunkte.eTyp.next, Zeile, 1)
                    If letzteZeile > -1 Then Return True
                Case cIndentpunkte.eTyp.next
                    ersteZeile = SucheTyp(cIndentpunkte.eTyp.for, Zeile, -1)
                    If ersteZeile > -1 Then Return True
                    '=============================================================
                Case cIndentpunkte.eTyp.do
                    letzteZeile = SucheTyp(cIndentpunkte.eTyp.until, Zeile, 1)
                    If letzteZeile > -1 Then Return True
                Case cIndentpunkte.eTyp.until
                    ersteZeile = SucheTyp(cIndentpunkte.eTyp.do, Zeile, -1)
                    If ersteZeile > -1 Then Return True
                    '=============================================================
                Case cIndentpunkte.eTyp.sub
                    letzteZeile = SucheTyp(cIndentpunkte.eTyp.endsub, Zeile, 1)
                    If letzteZeile > -1 Then Return True
                Case cIndentpunkte.eTyp.endsub
                    ersteZeile = SucheTyp(cIndentpunkte.eTyp.sub, Zeile, -1)
                    If ersteZeile > -1 Then Return True
                    '=============================================================
                Case cIndentpunkte.eTyp.function
                    letzteZeile = SucheTyp(cIndentpunkte.eTyp.endfunction, Zeile, 1)
                    If letzteZeile > -1 Then Return True
                Case cIndentpunkte.eTyp.endfunction
                    ersteZeile = SucheTyp(cIndentpunkte.eTyp.function, Zeile, -1)
                    If ersteZeile > -1 Then Return True
            End Select
        End If
        Return False
    End Function
    ''' <summary>
    ''' Returns the indent the editor should use for a line. Lines past the parsed array or without
    ''' an entry take NextLevel of the nearest earlier entry, and any exception yields 0.
    ''' </summary>
    Public Overrides Function GetSmartIndent(ByVal index As Integer, ByVal autoIndent As Boolean) As Integer

        Try
            If Indents Is Nothing Then
                Return 0
            End If
            Dim lenght As Integer = Indents.GetLength(0)
            If index >= lenght OrElse Indents(index) Is Nothing Then
                For i As Integer = Math.Min(index, lenght) - 1 To 0 Step -1
                    If Not Indents(i) Is Nothing Then
                        Return Indents(i).NextLevel
                    End If
                Next
                Return 0
            Else
                ' When the editor's line count differs from the parsed array (lines inserted since
                ' the last parse), an empty line takes the previous line's NextLevel; e.g.
                ' pressing Enter after a level-1 For line gives the new empty line level 2.
                If Strings.Count <> Indents.GetLength(0) Then
                    If Strings(index) = "" And index > 0 Then
                        Return Indents(index - 1).NextLevel
                    End If
                End If
                Return Indents(index).Level
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Updates the existing record in place or creates one. Exceptions, e.g. Nr past the array end
    ''' or Indents still Nothing, are swallowed, so that line simply gets no entry.
    ''' </summary>
    Public Sub Indent_Eintragen(ByVal Nr As Integer, ByVal Level As Integer, ByVal Nextlevel As Integer, ByVal Typ As cIndentpunkte.eTyp)
        Try
            If Not Indents(Nr) Is Nothing Then
                Indents(Nr).Level = Level
                Indents(Nr).Typ = Typ
                Indents(Nr).NextLevel = Nextlevel
            Else
                Indents(Nr) = New cIndentpunkte(Level, Nextlevel, Typ)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Copies the outline ranges from the last parse into the editor's list and returns their
    ''' count.
    ''' </summary>
    Public Overrides Function Outline(ByVal ranges As System.Collections.IList) As Integer
        ranges.Clear()
        For Each OL As OutlineRange In Outlines
            ranges.Add(OL)
        Next
        Return ranges.Count
    End Function

    Private Function IsComment(ByVal tok As Integer) As Boolean
        Return tok = 199
    End Function
    ''' <summary>
    ''' Skips consecutive tokens that IsComment accepts; the result is always True.
    ''' </summary>
    Private Function ParseComment() As Boolean
        While IsComment(Token)
            NextToken()
        End While
        Return True
    End Function
    ''' <summary>
    ''' Thin wrapper over NextToken used by the parsing routines; afterwards Token, TokenString and
    ''' CurrentPosition describe the new token.
    ''' </summary>
    Private Function MoveNext() As Integer
        Return NextToken()
    End Function
    ''' <summary>
    ''' Besides the base reset, forgets the collected includes and declarations so the next parse
    ''' starts empty.
    ''' </summary>
    Public Overrides Sub Reset()
        MyBase.Reset()
        ArrayListIncludes.Clear()
        ResetSrukturInfo()
    End Sub
    ''' <summary>
    ''' Appends the current token as one more array dimension: the first call sets Groesse to e.g.
    ''' "10", and a second one gives "10][20" for b[10][20]. A Nothing entry is ignored.
    ''' </summary>
    Private Sub GroesseHinzufuegen(ByVal cs As ClassStruktur.ClassStrukturEintrag)
        If cs Is Nothing Then
            Exit Sub
        End If
        If cs.Groesse <> "" Then
            cs.Groesse &= "][" & TokenString
        Else
            cs.Groesse = TokenString
        End If
    End Sub

    ''' <summary>
    ''' Parses a Dim statement from the token after Dim to the end of its line or to a ':'
    ''' separator. Each name becomes a Dim entry in Struktur, while As, brackets and AT set type,
    ''' size and location for the statement's names. The result is always False, and the caller goes
    ''' on with the current token, which is either the ':' or the first token of the next line.
    ''' </summary>
    Public Function ParseDimDeclaration() As Boolean
        Dim CurPos As Point = CurrentPosition
        Dim ClStrukturEintraege As New List(Of ClassStruktur.ClassStrukturEintrag)
        Dim ClstEintrag As ClassStruktur.ClassStrukturEintrag = Nothing
        Dim Step_ As eStrukturStep
        Dim ArrayStringChanged As Boolean = False

        ' Example: for "Dim a, b[10][20]", "a" creates an entry and moves to KeinNamen, ","
        ' returns to Namen, "b" creates the second entry, and each "[" switches to Dimension so
        ' the next number is added as a size, giving Groesse "10][20" for b.
        Step_ = eStrukturStep.Namen

        While Not Eof
            MoveNext()
            ' A line change ends the statement; the token just read belongs to the next line and
            ' is left for ParseUnit.
            If CurrentPosition.Y <> CurPos.Y Then
                Return False
            End If
            ' Token numbers are ADLexerToken values: 13 Symbol, 18 to 20 global variable, variable
            ' and plain text, 22 and 23 declared Sub/Function names, 21 number, 25 define, 5 as,
            ' 11 and 12 square brackets, 6 reserved word, 7 comment.
            Select Case Token
                Case 13
                    If TokenString = ":" Then
                        Exit While
                    ElseIf TokenString = "," Then
                        Step_ = eStrukturStep.Namen
                    End If
                Case 18, 19, 20, 22, 23 ' Variablen 
                    Select Case Step_
                        Case eStrukturStep.Namen ' Der Variablenname
                            ' The line is stored as CurPos.Y + 1, one more than the zero-based
                            ' editor line.
                            Dim CSE As New ClassStruktur.ClassStrukturEintrag(TokenString, ClassStruktur.eStrukturEintragTyp.Dim, CurPos.Y + 1, False)

                            ' Inside a Sub/Function the Dim is also collected as a local, so
                            ' ParseEndSubFunctionDeclaration can give it the enclosing line range.
                            If Not Me.ClStrukturEintrag Is Nothing Then
                                LokaleDimDefineListe.Add(CSE)
                            End If
                            Struktur.Eintragen(CSE)
                            ClStrukturEintraege.Add(CSE)
                            ClstEintrag = CSE
                            Step_ = eStrukturStep.KeinNamen
                        Case eStrukturStep.Dimension
                            GroesseHinzufuegen(ClstEintrag)
                            Step_ = eStrukturStep.KammerEckigZu
                    End Select
                Case 21, 25 'Zahl
                    Select Case Step_
                        Case eStrukturStep.Dimension
                            GroesseHinzufuegen(ClstEintrag)
                            Step_ = eStrukturStep.KammerEckigZu
                    End Select
                Case 5
                    Step_ = eStrukturStep.Typ
                Case 11
                    Step_ = eStrukturStep.Dimension
                Case 12
                    Step_ = eStrukturStep.KeinNamen
                Case 6

                    Select Case Step_
                        Case eStrukturStep.Typ

                            ' After As, the word AT switches to the location state and any other
                            ' word is a type. When an entry's Typ is already set, the word goes to
                            ' Typ2, so a second type word in the same statement does not overwrite
                            ' the first.
                            If TokenString.ToUpper = "AT" Then
                                Step_ = eStrukturStep.At
                            Else
                                For Each ClEintrag As ClassStruktur.ClassStrukturEintrag In ClStrukturEintraege
                                    If Not ClEintrag.Typ Is Nothing Then
                                        ClEintrag.Typ2 = TokenString
                                    Else
                                        ClEintrag.Typ = TokenString
                                    End If
                                Next
                            End If
                        ' The word after AT becomes the location of every name in the statement.
                        Case eStrukturStep.At
                            For Each ClEintrag As ClassStruktur.ClassStrukturEintrag In ClStrukturEintraege
                                ClEintrag.At = TokenString
                            Next
                    End Select

                Case 7
                    ' A comment at the end of the Dim line decides visibility for all names of the
                    ' statement.
                    Optionen_suchen(ClStrukturEintraege)
            End Select

        End While
        Return False
    End Function

    ''' <summary>
    ''' Clears this file's declarations and the system-include marker, and closes any open
    ''' Sub/Function context.
    ''' </summary>
    Public Sub ResetSrukturInfo()
        Struktur.Clear()
        Struktur.isSystemInclude = False
        Struktur.SystemIncludeText = ""
        ClStrukturEintrag = Nothing
    End Sub

    ''' <summary>
    ''' Handles a comment token. A "&lt;REGION&gt;" marker opens an outline at the start of the
    ''' line, labeled with the line text; a later "&lt;ENDREGION&gt;" closes it at the end of its
    ''' own line, labeled with that text plus " ...". Both marker lines are recorded at indent 0.
    ''' IndexOf &gt; 0 requires the marker after the comment's first character, e.g. after the
    ''' apostrophe. Regions do not nest: a second opening marker replaces the first.
    ''' </summary>
    Private Sub REGION_Outline_Suchen()
        If TokenString.IndexOf("<REGION>") > 0 Then
            REGION_Outline_von_Y = CurrentPosition.Y
            REGION_Outline_von_X = 0
            REGION_Outline_Text = source.Substring(REGION_Outline_von_X)
            Indent_Eintragen(CurrentPosition.Y, 0, 0, cIndentpunkte.eTyp.Text)
        ElseIf TokenString.IndexOf("<ENDREGION>") > 0 Then
            If REGION_Outline_von_Y > -1 Then
                Outlines.Add(New OutlineRange(New Point(REGION_Outline_von_X, REGION_Outline_von_Y), _
                                              New Point(source.Length, CurrentPosition.Y), _
                                              0, _
                                              REGION_Outline_Text & " ..."))
                REGION_Outline_von_Y = -1
                Indent_Eintragen(CurrentPosition.Y, 0, 0, cIndentpunkte.eTyp.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets Hide only when the current comment token contains "&lt;HIDE&gt;" after its first
    ''' character; it never clears the flag.
    ''' </summary>
    Private Sub Optionen_suchen(ByRef Hide As Boolean)
        If TokenString.IndexOf("<HIDE>") > 0 Then
            Hide = True
        End If
    End Sub
    ''' <summary>
    ''' Applies one Hide value to all names of a statement, so Hide is reset to False when the
    ''' comment lacks the marker.
    ''' </summary>
    Private Sub Optionen_suchen(ByVal ClStrukturEintraege As List(Of ClassStruktur.ClassStrukturEintrag))
        Dim Hide As Boolean = False
        Optionen_suchen(Hide)
        For Each l As ClassStruktur.ClassStrukturEintrag In ClStrukturEintraege
            l.Hide = Hide
        Next
    End Sub


    ''' <summary>
    ''' Parses a Sub header line. The first name token becomes the entry name and the open Sub
    ''' context, tokens inside the parentheses become parameters, and a trailing comment may hide
    ''' the Sub. It runs until the line changes and returns False, leaving the next line's first
    ''' token current.
    ''' </summary>
    Public Function ParseSubDeclaration() As Boolean

        Dim CurPos As Point = CurrentPosition
        Dim Step_ As eStrukturStep
        Dim ArrayChanged As Boolean = False
        Dim zwischenPar As String = ""
        Dim ArrayStringChanged As Boolean = False
        ' The entry is stored in the field rather than a local, so Dims up to the End line count
        ' as its locals.
        ClStrukturEintrag = New ClassStruktur.ClassStrukturEintrag("", _
                                                                   ClassStruktur.eStrukturEintragTyp.Sub, _
                                                                   CurPos.Y + 1, _
                                                                   False)
        Step_ = eStrukturStep.Namen
        While Not Eof
            MoveNext()
            If CurrentPosition.Y <> CurPos.Y Then
                Return False
            End If

            ' Parameter tokens are handled here first, and the same token then also passes the
            ' general Select below; e.g. ")" both stores the last parameter and sets Beenden.
            If Step_ = eStrukturStep.Parameter Then '==============================
                Select Case Token
                    ' Only name-like tokens are joined into the parameter name, and tokens of
                    ' other kinds (spaces, as, reserved words) are dropped. Brackets only mark the
                    ' parameter as an array, e.g. "y[]" gives y with Array True.
                    Case 2, 19, 20 'Variablen
                        zwischenPar &= TokenString
                    Case 11, 12
                        ArrayStringChanged = True

                    Case 13
                        ' A comma stores the collected parameter only when some text has been
                        ' collected.
                        If TokenString = "," And Not zwischenPar = "" Then
                            ClStrukturEintrag.Parameter_eintragen( _
                             ParameterAlsDimEintragen(zwischenPar _
                                        , CurrentPosition.Y + 1, ArrayStringChanged))
                            zwischenPar = ""
                            ArrayStringChanged = False
                        End If
                    Case 10
                        ClStrukturEintrag.Parameter_eintragen( _
                            ParameterAlsDimEintragen(zwischenPar _
                                        , CurrentPosition.Y + 1, ArrayStringChanged))
                        zwischenPar = ""
                        ArrayStringChanged = False
                        Step_ = eStrukturStep.Beenden
                End Select
            End If '=============================================================

            Select Case Token
                Case 2, 19, 20
                    Select Case Step_
                        Case eStrukturStep.Namen
                            ClStrukturEintrag.Name = TokenString
                            ' VonZeile and BisZeile start on the header line;
                            ' ParseEndSubFunctionDeclaration later moves BisZeile to the End line,
                            ' and that range is what scopes the Sub's locals.
                            ClStrukturEintrag.VonZeile = CurPos.Y
                            ClStrukturEintrag.BisZeile = CurPos.Y
                            Step_ = eStrukturStep.Klammer

                            Struktur.Eintragen(ClStrukturEintrag)
                            ' Starting a new routine discards locals left over from a previous one
                            ' that was not closed.
                            LokaleDimDefineListe.Clear()
                    End Select
                Case 9
                    Step_ = eStrukturStep.Parameter
                Case 10
                    Step_ = eStrukturStep.Beenden
                Case 7
                    Optionen_suchen(ClStrukturEintrag.Hide)
            End Select

        End While
        Return False
    End Function
    ''' <summary>
    ''' Library variant: the entry is created with the last constructor argument True, and each
    ''' parameter is kept as raw text, spaces included, before LibParameterAlsDimEintragen splits
    ''' it.
    ''' </summary>
    Public Function ParseLibSubDeclaration() As Boolean
        Dim CurPos As Point = CurrentPosition
        Dim Step_ As eStrukturStep
        Dim ArrayChanged As Boolean = False
        Dim zwischenPar As String = ""
        Dim ArrayStringChanged As Boolean = False
        ClStrukturEintrag = New ClassStruktur.ClassStrukturEintrag("", _
                                                                   ClassStruktur.eStrukturEintragTyp.Sub, _
                                                                   CurPos.Y + 1, _
                                                                   True)
        Step_ = eStrukturStep.Namen
        While Not Eof
            MoveNext()
            If CurrentPosition.Y <> CurPos.Y Then
                Return False
            End If

            If Step_ = eStrukturStep.Parameter Then '==============================

                ' Any token that is not a symbol, ")" or a square bracket is appended with its
                ' spaces, so "ByVal x As Long" reaches LibParameterAlsDimEintragen intact;
                ' Continue While keeps those tokens out of the name Select below.
                Select Case Token
                    ' ")" stores the last parameter, and the outer Select then sets Beenden.
                    Case 10
                        zwischenPar = zwischenPar.Trim
                        If Not zwischenPar = "" Then
                            ClStrukturEintrag.Parameter_eintragen( _
                          LibParameterAlsDimEintragen(zwischenPar _
                                     , CurrentPosition.Y + 1, ArrayStringChanged))
                            ArrayStringChanged = False
                        End If
                    Case 13
                        If TokenString = "," Then
                            zwischenPar = zwischenPar.Trim
                            If Not zwischenPar = "" Then
                                ClStrukturEintrag.Parameter_eintragen( _
                                 LibParameterAlsDimEintragen(zwischenPar _
                                            , CurrentPosition.Y + 1, ArrayStringChanged))
                                ArrayStringChanged = False
                            End If
                            zwischenPar = ""
                            Continue While
                        End If
                    Case 11, 12
                        ArrayStringChanged = True
                    Case Else
                        zwischenPar &= TokenString
                        Continue While

                End Select
            End If '=============================================================
            Select Case Token
                ' Token 23 (DeklarationFunction) is accepted as the name too, besides Function,
                ' variable and plain-text tokens.
                Case 2, 19, 20, 23
                    Select Case Step_
                        Case eStrukturStep.Namen
                            ClStrukturEintrag.Name = TokenString
                            ClStrukturEintrag.VonZeile = CurPos.Y
                            ClStrukturEintrag.BisZeile = CurPos.Y
                            Step_ = eStrukturStep.Klammer

                            Struktur.Eintragen(ClStrukturEintrag)
                            LokaleDimDefineListe.Clear()

                    End Select
                Case 9
                    Step_ = eStrukturStep.Parameter
                    zwischenPar = ""
                Case 10
                    Step_ = eStrukturStep.Beenden
                Case 7
                    Optionen_suchen(ClStrukturEintrag.Hide)

            End Select

        End While
        Return False
    End Function
    ''' <summary>
    ''' Closes the open Sub/Function at the current End line. BisZeile becomes this line; for a
    ''' multi-line body an outline labeled "..." is added from the end of the header line to the end
    ''' of this line, and every collected local gets the same VonZeile/BisZeile. Failures while
    ''' building the outline are ignored. The open context is always cleared and one token is
    ''' consumed.
    ''' </summary>
    Public Function ParseEndSubFunctionDeclaration() As Boolean
        If Not ClStrukturEintrag Is Nothing Then
            ClStrukturEintrag.BisZeile = CurrentPosition.Y
            ' A body on a single line gets no outline, and its locals stay in the list until the
            ' next Sub or Function header clears it.
            If ClStrukturEintrag.VonZeile <> ClStrukturEintrag.BisZeile Then
                Try
                    Dim s As String = Strings(ClStrukturEintrag.VonZeile)
                    If ClStrukturEintrag.VonZeile >= 0 Then
                        Outlines.Add(New OutlineRange(New Point(s.Length, ClStrukturEintrag.VonZeile) _
                                        , New Point(source.Length, ClStrukturEintrag.BisZeile) _
                                        , 0, "..."))
                    End If
                Catch ex As Exception

                End Try
                For Each cse As ClassStruktur.ClassStrukturEintrag In LokaleDimDefineListe
                    cse.VonZeile = ClStrukturEintrag.VonZeile
                    cse.BisZeile = ClStrukturEintrag.BisZeile
                Next
                LokaleDimDefineListe.Clear()

            End If
        End If
        ClStrukturEintrag = Nothing
        MoveNext()
        Return True
    End Function
    ''' <summary>
    ''' Same scheme as ParseSubDeclaration, plus the return type: after ")" the step becomes
    ''' Rueckgabewert, and the next name or reserved word becomes RueckgabeTyp, e.g. "Function F(x)
    ''' As Long" gives Long when Long arrives as a reserved word.
    ''' </summary>
    Public Function ParseFunctionDeclaration() As Boolean

        Dim CurPos As Point = CurrentPosition
        Dim Step_ As eStrukturStep
        Dim ArrayChanged As Boolean = False
        Dim zwischenPar As String = ""
        Dim ArrayStringChanged As Boolean = False
        ClStrukturEintrag = New ClassStruktur.ClassStrukturEintrag("", _
                                                                   ClassStruktur.eStrukturEintragTyp.Function, _
                                                                   CurPos.Y + 1, _
                                                                   False)
        Step_ = eStrukturStep.Namen
        While Not Eof
            MoveNext()
            If CurrentPosition.Y <> CurPos.Y Then
                Return False
            End If
            If Step_ = eStrukturStep.Parameter Then '==============================
                Select Case Token
                    Case 2, 19, 20 'Variablen
                        zwischenPar &= TokenString
                    Case 11, 12
                        ArrayStringChanged = True

                    Case 13
                        If TokenString = "," And Not zwischenPar = "" Then
                            ClStrukturEintrag.Parameter_eintragen( _
                             ParameterAlsDimEintragen(zwischenPar _
                                        , CurrentPosition.Y + 1, ArrayStringChanged))
                            zwischenPar = ""
                            ArrayStringChanged = False
                        End If
                    ' The parameter block sets Beenden, but the general Select below then sees the
                    ' same ")" and switches to Rueckgabewert; that order is what lets the return
                    ' type be read.
                    Case 10
                        ClStrukturEintrag.Parameter_eintragen( _
                            ParameterAlsDimEintragen(zwischenPar _
                                        , CurrentPosition.Y + 1, ArrayStringChanged))
                        zwischenPar = ""
                        ArrayStringChanged = False
                        Step_ = eStrukturStep.Beenden
                End Select
            End If '=============================================================

            Select Case Token
                ' Token 0 (Sub), variable and plain-text tokens are accepted as the name or the
                ' return type.
                Case 0, 19, 20
                    Select Case Step_
                        Case eStrukturStep.Namen
                            ClStrukturEintrag.Name = TokenString
                            ClStrukturEintrag.VonZeile = CurPos.Y
                            ClStrukturEintrag.BisZeile = CurPos.Y

                            Step_ = eStrukturStep.Klammer

                            Struktur.Eintragen(ClStrukturEintrag)
                            LokaleDimDefineListe.Clear()
                        Case eStrukturStep.Rueckgabewert
                            ClStrukturEintrag.RueckgabeTyp = TokenString
                            Step_ = eStrukturStep.Beenden
                    End Select
                Case 9
                    Step_ = eStrukturStep.Parameter
                Case 10
                    Step_ = eStrukturStep.Rueckgabewert
                Case 6
                    Select Case Step_
                        Case eStrukturStep.Rueckgabewert
                            ClStrukturEintrag.RueckgabeTyp = TokenString
                            Step_ = eStrukturStep.Beenden
                    End Select

                Case 7
                    Optionen_suchen(ClStrukturEintrag.Hide)
            End Select

        End While
        Return False
    End Function
    ''' <summary>
    ''' Registers a Sub/Function parameter as a local Dim entry with empty type fields, flagged as a
    ''' parameter, and returns it for Parameter_eintragen.
    ''' </summary>
    Private Function ParameterAlsDimEintragen(ByVal Text As String, ByVal Zeilennummer As Integer, Optional ByVal array As Boolean = False) As ClassStruktur.ClassStrukturEintrag
        ParameterAlsDimEintragen = New ClassStruktur.ClassStrukturEintrag(Text, ClassStruktur.eStrukturEintragTyp.Dim, Zeilennummer, False)
        ParameterAlsDimEintragen.Typ = ""
        ParameterAlsDimEintragen.Typ2 = ""
        ParameterAlsDimEintragen.At = ""
        ParameterAlsDimEintragen.Array = array
        ParameterAlsDimEintragen.isParameter = True
        LokaleDimDefineListe.Add(ParameterAlsDimEintragen)
        Struktur.Eintragen(ParameterAlsDimEintragen)
    End Function
    ''' <summary>
    ''' Splits a raw library parameter at spaces into at most four parts: part 0 goes to Typ2, part
    ''' 1 is the name and part 3 is Typ, e.g. "ByVal x As Long" gives Typ2 ByVal, name x and Typ
    ''' Long. The fourth part keeps the rest of the text, and doubled spaces create empty parts.
    ''' With fewer than four parts Nothing is returned and no entry is made.
    ''' </summary>
    Private Function LibParameterAlsDimEintragen(ByVal Text As String, ByVal Zeilennummer As Integer, Optional ByVal array As Boolean = False) As ClassStruktur.ClassStrukturEintrag
        Dim Tokens() As String = Text.Split(" ".ToCharArray, 4)
        If Tokens.GetLength(0) >= 4 Then
            LibParameterAlsDimEintragen = New ClassStruktur.ClassStrukturEintrag(Tokens(1), ClassStruktur.eStrukturEintragTyp.Dim, Zeilennummer, False)
            LibParameterAlsDimEintragen.Typ = Tokens(3)
            LibParameterAlsDimEintragen.Typ2 = Tokens(0)
            LibParameterAlsDimEintragen.Array = array
            LibParameterAlsDimEintragen.isParameter = True
            ' For a library info structure the parameter is only attached to its Sub/Function and
            ' is not registered as a local Dim.
            If Not Struktur.istLibInfo Then
                LokaleDimDefineListe.Add(LibParameterAlsDimEintragen)
                Struktur.Eintragen(LibParameterAlsDimEintragen)
            End If
            Return LibParameterAlsDimEintragen
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Combines the library parameter handling of ParseLibSubDeclaration with the return type of
    ''' ParseFunctionDeclaration; here only a reserved word (token 6) after ")" is taken as the
    ''' return type.
    ''' </summary>
    Public Function ParseLibFunctionDeclaration() As Boolean
        Dim CurPos As Point = CurrentPosition
        Dim Step_ As eStrukturStep
        Dim ArrayChanged As Boolean = False
        Dim zwischenPar As String = ""
        Dim ArrayStringChanged As Boolean = False
        ClStrukturEintrag = New ClassStruktur.ClassStrukturEintrag("", _
                                                                   ClassStruktur.eStrukturEintragTyp.Function, _
                                                                   CurPos.Y + 1, _
                                                                   True)
        Step_ = eStrukturStep.Namen
        While Not Eof
            MoveNext()
            If CurrentPosition.Y <> CurPos.Y Then
                Return False
            End If

            If Step_ = eStrukturStep.Parameter Then '==============================

                Select Case Token
                    Case 10
                        zwischenPar = zwischenPar.Trim
                        If Not zwischenPar = "" Then
                            ClStrukturEintrag.Parameter_eintragen( _
                          LibParameterAlsDimEintragen(zwischenPar _
                                     , CurrentPosition.Y + 1, ArrayStringChanged))
                            ArrayStringChanged = False
                        End If
                    Case 13
                        If TokenString = "," Then
                            zwischenPar = zwischenPar.Trim
                            If Not zwischenPar = "" Then
                                ClStrukturEintrag.Parameter_eintragen( _
                                 LibParameterAlsDimEintragen(zwischenPar _
                                            , CurrentPosition.Y + 1, ArrayStringChanged))
                                ArrayStringChanged = False
                            End If
                            zwischenPar = ""
                            Continue While
                        End If
                    Case 11, 12
                        ArrayStringChanged = True
                    Case Else
                        zwischenPar &= TokenString
                        Continue While

                End Select
            End If '=============================================================


            Select Case Token
                Case 0, 19, 20
                    Select Case Step_
                        Case eStrukturStep.Namen
                            ClStrukturEintrag.Name = TokenString
                            ClStrukturEintrag.VonZeile = CurPos.Y
                            ClStrukturEintrag.BisZeile = CurPos.Y

                            Step_ = eStrukturStep.Klammer

                            Struktur.Eintragen(ClStrukturEintrag)
                            LokaleDimDefineListe.Clear()
                    End Select
                Case 9
                    Step_ = eStrukturStep.Parameter
                Case 10
                    Step_ = eStrukturStep.Rueckgabewert
                Case 6
                    Select Case Step_
                        Case eStrukturStep.Rueckgabewert
                            ClStrukturEintrag.RueckgabeTyp = TokenString
                            Step_ = eStrukturStep.Beenden
                    End Select

                Case 7
                    Optionen_suchen(ClStrukturEintrag.Hide)
            End Select

        End While
        Return False
    End Function


    ''' <summary>
    ''' Parses a Define line: the first name becomes a Define entry, and every later token up to a
    ''' ':' or the line end is joined into its value, which is trimmed in Finally so it is set on
    ''' every exit. Example: "#Define N 5" collects "  5" and stores "5". A comment ends the line
    ''' early; it may hide the define, and its text is not part of the value.
    ''' </summary>
    Public Function ParseDefineDeclaration() As Boolean

        Dim CurPos As Point = CurrentPosition
        ' A local that shadows the field, so a Define never becomes the open Sub/Function context.
        Dim ClStrukturEintrag As ClassStruktur.ClassStrukturEintrag = Nothing
        Dim Step_ As eStrukturStep
        Dim zwischenPar As String = ""
        Dim ArrayStringChanged As Boolean = False
        Step_ = eStrukturStep.Namen

        Try
            While Not Eof
                MoveNext()
                If CurrentPosition.Y <> CurPos.Y Then
                    Return False
                End If
                Select Case Token

                    Case 13
                        If TokenString = ":" Then
                            Exit While
                        End If
                    ' Declared-name tokens (22, 23, 25) are accepted too, so a name that already
                    ' colors as a declaration can still be defined.
                    Case 19, 20, 22, 23, 25 'Variablen
                        Select Case Step_
                            Case eStrukturStep.Namen
                                ClStrukturEintrag = New ClassStruktur.ClassStrukturEintrag(TokenString, _
                                                                  ClassStruktur.eStrukturEintragTyp.Define, _
                                                                  CurPos.Y + 1, _
                                                                  False)
                                Struktur.Eintragen(ClStrukturEintrag)
                                Step_ = eStrukturStep.Wert
                                Continue While
                        End Select
                    Case 7
                        If Not ClStrukturEintrag Is Nothing Then
                            Optionen_suchen(ClStrukturEintrag.Hide)
                        End If
                        While Not Eof
                            MoveNext()
                            If CurrentPosition.Y <> CurPos.Y Then
                                Return False
                            End If
                            If Eof Then
                                Exit While
                            End If
                        End While
                End Select

                zwischenPar &= TokenString

            End While
        Finally
            If Not ClStrukturEintrag Is Nothing Then
                ClStrukturEintrag.Wert = zwischenPar.Trim
            End If

        End Try

        Return False
    End Function

    ''' <summary>
    ''' Only skips the rest of the line; the file name itself is captured by doLexInclude while the
    ''' line is lexed.
    ''' </summary>
    Public Function ParseIncludeDeclaration() As Boolean
        Dim CurPos As Point = CurrentPosition
        Dim ArrayChanged As Boolean = False


        While Not Eof
            MoveNext()
            If CurrentPosition.Y <> CurPos.Y Then
                Return False
            End If
        End While
        Return False
    End Function

    ''' <summary>
    ''' Parses "#If Processor = X" (or "Prozessor") and pushes the processor set it selects: ADSP
    ''' pushes "T9 T10", T2, T4, T5 and T8 push "TR", T9, T10 and T11 push themselves, and other
    ''' values push "". Any other first word, or a symbol other than "=", pushes "" so the matching
    ''' #Endif has an entry to pop.
    ''' </summary>
    Public Function ParseCompilerDirectiveIf() As Boolean
        Dim CurPos As Point = CurrentPosition
        Dim Step_ As eStrukturStep
        Dim ArrayChanged As Boolean = False
        Step_ = eStrukturStep.Prozessor

        While Not Eof
            MoveNext()
            If CurrentPosition.Y <> CurPos.Y Then
                Return False
            End If
            Dim Prozessoren As String
            If Step_ <> eStrukturStep.Beenden Then
                Select Case Token
                    Case 6
                        Select Case Step_
                            Case eStrukturStep.Prozessor
                                If Not TokenString.ToLower = "Prozessor".ToLower And Not TokenString.ToLower = "Processor".ToLower Then
                                    DefineProzessorStack.Push("")
                                    Step_ = eStrukturStep.Beenden
                                Else
                                    Step_ = eStrukturStep.Gleichheitszeichen
                                End If
                        End Select
                    Case 13
                        ' Continue While keeps the "=" token itself from being taken as the value;
                        ' blank tokens after it are skipped by the Trim check below.
                        If TokenString = "=" Then
                            Step_ = eStrukturStep.ProzessorWert
                            Continue While
                        End If
                        Step_ = eStrukturStep.Beenden
                        DefineProzessorStack.Push("")
                End Select

                If Step_ = eStrukturStep.ProzessorWert AndAlso Not TokenString.Trim = "" Then
                    Prozessoren = ""
                    Select Case TokenString.ToUpper
                        Case "ADSP"
                            Prozessoren = "T9 T10"
                        Case "T2", "T4", "T5", "T8"
                            Prozessoren = "TR"
                        Case "T9", "T10", "T11"
                            Prozessoren = TokenString.ToUpper
                    End Select
                    DefineProzessorStack.Push(Prozessoren)
                    Step_ = eStrukturStep.Beenden
                End If
            End If
        End While
        Return False
    End Function

    ''' <summary>
    ''' Replaces the top set with its complement among TR, T9, T10 and T11, e.g. after "#If
    ''' Processor = T9" the #Else branch gets "TR T10 T11". An empty top or any other value is left
    ''' unchanged. The rest of the line is then skipped.
    ''' </summary>
    Public Function ParseCompilerDirectiveElse() As Boolean
        Dim CurPos As Point
        Dim NeuerProzessor As String
        Dim AlterProzessor As String = ""
        NeuerProzessor = ""
        If DefineProzessorStack.Count > 0 Then
            AlterProzessor = DefineProzessorStack.Peek
        End If
        Select Case AlterProzessor
            Case "TR"
                NeuerProzessor = "T9 T10 T11"
            Case "T9"
                NeuerProzessor = "TR T10 T11"
            Case "T10"
                NeuerProzessor = "TR T9 T11"
            Case "T9 T10"
                NeuerProzessor = "TR T11"
            Case "T11"
                NeuerProzessor = "TR T9 T10"
        End Select
        If Not NeuerProzessor = "" Then
            DefineProzessorStack.Pop()
            DefineProzessorStack.Push(NeuerProzessor)
        End If

        CurPos = CurrentPosition
        While Not Eof
            If CurrentPosition.Y <> CurPos.Y Then
                Return False
            End If
            MoveNext()
        End While
        Return False
    End Function

    ''' <summary>
    ''' Pops the set of the innermost #If when the stack is not empty, and skips the rest of the
    ''' line.
    ''' </summary>
    Public Function ParseCompilerDirectiveEndif() As Boolean
        Dim CurPos As Point
        Dim NeuerProzessor As String
        Dim AlterProzessor As String = ""
        NeuerProzessor = ""
        If DefineProzessorStack.Count > 0 Then
            AlterProzessor = DefineProzessorStack.Pop
        End If

        CurPos = CurrentPosition
        While Not Eof
            If CurrentPosition.Y <> CurPos.Y Then
                Return False
            End If
            MoveNext()
        End While
        Return False
    End Function

    ''' <summary>
    ''' Stack.ToArray lists the top first, so this returns the innermost non-empty processor set.
    ''' For example it returns the seeded "T9 T10 T11 TR" while only "" entries from non-processor
    ''' #If lines sit above it, and it returns "" when all entries are empty.
    ''' </summary>
    Private Function aktiver_Prozessor() As String
        Dim arr() As String = DefineProzessorStack.ToArray
        If arr Is Nothing Then
            Return ""
        End If
        For Each param As String In arr
            If Not param = "" Then
                Return param

            End If
        Next
        Return ""
    End Function


    ''' <summary>
    ''' Records the indent entry for line Y for the given block kind and updates the running Indent.
    ''' Its Finally block then consumes the remaining tokens of line Y, so ParseUnit resumes at the
    ''' next line. Move=False skips the initial token step when the caller's token is already where
    ''' parsing should start.
    ''' </summary>
    Private Sub ParseIndent(ByVal Typ As eParseIndent, ByRef Indent As Integer, ByVal Y As Integer, Optional ByVal Move As Boolean = True)
        Dim Faktor As Integer = 0
        Try
            If Move Then
                MoveNext()
            End If
            Select Case Typ
                ' An If opens a block only when THEN is followed on the same line by nothing but
                ' spaces (14) or comments (7). A single-line If such as "If a Then b = 1", or a
                ' line without THEN, returns without an entry, so the line stays at the current
                ' level.
                Case eParseIndent.If
                    While Not Eof
                        If CurrentPosition.Y <> Y Then
                            Exit While
                        End If

                        Select Case Token
                            Case 6
                                If TokenString.ToUpper = "THEN" Then

                                    While Not Eof
                                        MoveNext()
                                        If Eof Then
                                            Exit While
                                        End If
                                        If CurrentPosition.Y <> Y Then
                                            Exit While
                                        End If
                                        If (Not Token = 14) And (Not Token = 7) Then
                                            Exit Sub
                                        End If
                                    End While
                                    Indent_Eintragen(Y, Indent, Indent + 1, cIndentpunkte.eTyp.If)
                                    Indent += 1
                                    Exit Sub
                                End If

                            Case Else

                        End Select
                        MoveNext()
                    End While
                Case eParseIndent.asm
                    Indent_Eintragen(Y, Indent, Indent + 1, cIndentpunkte.eTyp.asm)
                    Indent += 1
                Case eParseIndent.endasm
                    Indent -= 1
                    Indent_Eintragen(Y, Indent, Indent, cIndentpunkte.eTyp.endasm)
                ' Else and Case lines are drawn one level out from their bodies, and the running
                ' indent does not change.
                Case eParseIndent.Else
                    Indent_Eintragen(Y, Indent - 1, Indent, cIndentpunkte.eTyp.else)
                Case eParseIndent.Endif
                    Indent -= 1
                    Indent_Eintragen(Y, Indent, Indent, cIndentpunkte.eTyp.endif)

                ' Select opens two levels, so its Case lines (Indent - 1) sit one level in and the
                ' statements under them two levels in; e.g. a Select at 1 gives Case lines at 2,
                ' bodies at 3 and EndSelect back at 1.
                Case eParseIndent.Select
                    Indent_Eintragen(Y, Indent, Indent + 2, cIndentpunkte.eTyp.selectcase)
                    Indent += 2

                Case eParseIndent.Case
                    Indent_Eintragen(Y, Indent - 1, Indent, cIndentpunkte.eTyp.case)

                Case eParseIndent.Endselect
                    Indent -= 2
                    Indent_Eintragen(Y, Indent, Indent, cIndentpunkte.eTyp.endselect)

                Case eParseIndent.For
                    Indent_Eintragen(Y, Indent, Indent + 1, cIndentpunkte.eTyp.for)
                    Indent += 1
                Case eParseIndent.Next
                    Indent -= 1
                    Indent_Eintragen(Y, Indent, Indent, cIndentpunkte.eTyp.next)

                Case eParseIndent.Do
                    Indent_Eintragen(Y, Indent, Indent + 1, cIndentpunkte.eTyp.do)
                    Indent += 1
                Case eParseIndent.Until
                    Indent -= 1
                    Indent_Eintragen(Y, Indent, Indent, cIndentpunkte.eTyp.until)

                Case eParseIndent.Abschnitte
                    ' A section label line itself stays at level 0; with IndentInitEventFinish the
                    ' lines after it are indented to 1, otherwise the running indent is left as it
                    ' was.
                    If IndentInitEventFinish Then
                        Indent = 1
                        Indent_Eintragen(Y, 0, Indent, cIndentpunkte.eTyp.Text)
                    Else
                        Indent_Eintragen(Y, 0, 0, cIndentpunkte.eTyp.Text)
                    End If
                Case eParseIndent.Sub
                    ' Sub and Function headers set the running indent to 1 and their End lines set
                    ' it to 0, so unbalanced inner blocks cannot carry their indent into the next
                    ' routine.
                    Indent_Eintragen(Y, 0, 1, cIndentpunkte.eTyp.sub)
                    Indent = 1

                Case eParseIndent.Endsub
                    Indent = 0
                    Indent_Eintragen(Y, Indent, Indent, cIndentpunkte.eTyp.endsub)
                Case eParseIndent.Function
                    Indent_Eintragen(Y, 0, 1, cIndentpunkte.eTyp.function)
                    Indent = 1
                Case eParseIndent.Endfunction
                    Indent = 0
                    Indent_Eintragen(Y, Indent, Indent, cIndentpunkte.eTyp.endfunction)

            End Select
        Finally
            While Not Eof
                If CurrentPosition.Y <> Y Then
                    Exit While
                End If
                MoveNext()
            End While
        End Try
    End Sub
    ''' <summary>
    ''' Runs one full parse over the token stream, which ReparseText has positioned on the first
    ''' token. Each new line first gets a plain entry at the running indent; the line's keyword
    ''' token then dispatches to a declaration parser and/or ParseIndent, which may overwrite that
    ''' entry. Tokens between asm and endasm are skipped. The result is True.
    ''' </summary>
    Private Function ParseUnit() As Boolean

        REGION_Outline_von_Y = -1
        Outlines.Clear()

        Dim IMAX As Integer = Strings.Count
        Dim currentIndent As Integer = 0
        Dim AsmBlock As Boolean = False
        Dim LastY As Integer = -1
        Dim st As Date = Now
        ' One slot per editor line; entries are filled as their lines are reached.
        ReDim Indents(IMAX - 1)

        ClassStruktur.ClassStrukturEintrag.SharedFuerDiesenProzessor = True
        AddIncludes = True

        Dim parsing As Boolean = True

        ' A first comment starting exactly with "'ADBASIC-SYSTEM-FILE" marks this file as a system
        ' include, which changes how SucheIdentifier and the declaration searches treat its
        ' entries.
        If Token = 7 Then
            If TokenString.IndexOf("'ADBASIC-SYSTEM-FILE") = 0 Then
                Struktur.isSystemInclude = True
                Struktur.SystemIncludeText = TokenString
            End If
        End If
        While Not Eof
            If Not LastY = CurrentPosition.Y Then
                LastY = CurrentPosition.Y
                Indent_Eintragen(LastY, currentIndent, currentIndent, cIndentpunkte.eTyp.Text)
            End If

            ' Inside an asm block only the endasm token (46) is acted on; everything else is
            ' stepped over.
            If AsmBlock And Not Token = 46 Then
                MoveNext()
                Continue While
            End If

            Select Case Token
                Case 45
                    ParseIndent(eParseIndent.asm, currentIndent, LastY, False)
                    AsmBlock = True
                Case 46
                    ParseIndent(eParseIndent.endasm, currentIndent, LastY, False)
                    AsmBlock = False
                ' The Dim (4) and include (26) parsers return with the next line's first token, or
                ' the ':', already current, so Continue While avoids skipping it.
                Case 4
                    ParseDimDeclaration()
                    Continue While
                Case 27
                    ParseLibSubDeclaration()
                    ParseIndent(eParseIndent.Sub, currentIndent, LastY, False)
                Case 0
                    ParseSubDeclaration()
                    ParseIndent(eParseIndent.Sub, currentIndent, LastY, False)
                ' 1 and 28 are the plain and library End Sub tokens, 3 and 30 the End Function
                ' ones; each closes the open declaration before the indent step.
                Case 1, 28
                    ParseEndSubFunctionDeclaration()
                    ParseIndent(eParseIndent.Endsub, currentIndent, LastY, False)
                Case 3, 30
                    ParseEndSubFunctionDeclaration()
                    ParseIndent(eParseIndent.Endfunction, currentIndent, LastY, False)
                Case 2
                    ParseFunctionDeclaration()
                    ParseIndent(eParseIndent.Function, currentIndent, LastY, False)
                Case 29
                    ParseLibFunctionDeclaration()
                    ParseIndent(eParseIndent.Function, currentIndent, LastY, False)
                Case 8
                    ParseDefineDeclaration()

                Case 26
                    ParseIncludeDeclaration()
                    Continue While
                    '=====================================================
                Case 16
                    ' Compiler directive lines are always recorded at level 0 and leave the
                    ' running indent unchanged.
                    Select Case TokenString.ToUpper
                        Case "#IF"
                            ParseCompilerDirectiveIf()
                            Indent_Eintragen(LastY, 0, 0, cIndentpunkte.eTyp.Text)
                        Case "#ELSE"

                            ParseCompilerDirectiveElse()
                            Indent_Eintragen(LastY, 0, 0, cIndentpunkte.eTyp.Text)
                        Case "#ENDIF"
                            ParseCompilerDirectiveEndif()

                            Indent_Eintragen(LastY, 0, 0, cIndentpunkte.eTyp.Text)
                        Case Else
                            MoveNext()
                    End Select
                    ClassStruktur.ClassStrukturEintrag.SharedFuerDiesenProzessor = True
                    AddIncludes = ClassStruktur.ClassStrukturEintrag.SharedFuerDiesenProzessor



                    Continue While
                    '=====================================================
                Case 31
                    ParseIndent(eParseIndent.If, currentIndent, LastY)
                Case 32
                    ParseIndent(eParseIndent.Else, currentIndent, LastY)
                Case 33
                    ParseIndent(eParseIndent.Endif, currentIndent, LastY)

                Case 34
                    ParseIndent(eParseIndent.Select, currentIndent, LastY)
                Case 35, 36, 37 'Case, CCase, Case Else
                    ParseIndent(eParseIndent.Case, currentIndent, LastY)
                Case 38
                    ParseIndent(eParseIndent.Endselect, currentIndent, LastY)

                Case 39
                    ParseIndent(eParseIndent.For, currentIndent, LastY)
                Case 40
                    ParseIndent(eParseIndent.Next, currentIndent, LastY)
                Case 41
                    ParseIndent(eParseIndent.Do, currentIndent, LastY)
                Case 42
                    ParseIndent(eParseIndent.Until, currentIndent, LastY)

                Case 6 'sonst Reservierter Text Wort
                    MoveNext()
                    Continue While
                Case 17
                    ParseIndent(eParseIndent.Abschnitte, currentIndent, LastY)
                ' Comments are only checked for REGION markers.
                Case 7
                    REGION_Outline_Suchen()

                    MoveNext()
                    Continue While
                Case Else

                    MoveNext()
                    Continue While
            End Select
        End While
        Return parsing
    End Function

    ''' <summary>
    ''' Walks the whole text from the start and flags every global variable by its number in
    ''' classHTGlobaleVariablenMelvaDex: numbers up to 100 set Par(Nr) and 101 to 200 set FPar(Nr -
    ''' 100), e.g. 105 sets FPar(5). MyBase.Reset is used instead of Reset, so the collected
    ''' includes and declarations stay. Callers must size both arrays to at least 101 entries.
    ''' </summary>
    Public Sub ParseParFPars(ByRef Par() As Boolean, ByRef FPar() As Boolean)
        MyBase.Reset()
        While Not Eof
            If Token = 18 Then 'GlobaleVariable
                Dim Nr As Integer
                classHTGlobaleVariablenMelvaDex.inTable(TokenString, Nr)
                If Nr <= 100 Then
                    Par(Nr) = True
                ElseIf Nr <= 200 Then
                    FPar(Nr - 100) = True
                End If
            End If
            MoveNext()

        End While

    End Sub

#End Region

#Region "Editor Events Delegates"
    ''' <summary>
    ''' Reentry guard: OpenIncludes calls ReparseText when the processor changes, and such a nested
    ''' call during a running reparse returns at once.
    ''' </summary>
    Dim rec As Boolean = False
    ''' <summary>
    ''' Full reparse: seeds the processor stack, rebuilds this file's declarations through ParseUnit
    ''' while include names are collected, then rebuilds IncludeStrukturListe and announces each
    ''' include. With parsing disabled only the structure list is rebuilt. Without an editor only
    ''' the base call runs, and in every case the base ReparseText comes last, after the structures
    ''' are current.
    ''' </summary>
    Public Overrides Sub ReparseText()
        If rec Then
            Exit Sub
        End If
        rec = True
        Try
            If Not pSyntaxedit Is Nothing Then
                If Not _DeklarationenNichtScannen Then
                    DefineProzessorStack.Clear()
                    DefineProzessorStack.Push("T9 T10 T11 TR")
                    AddIncludes = True
                    Reset()
                    ' Loads the first token, which ParseUnit expects to be current.
                    MoveNext()
                    ParseUnit()
                    AddIncludes = False
                    IncludeStrukturListe.Clear()
                    IncludeStrukturListe.Add(Struktur)
                    IncludeStrukturListe.AddRange(Systemliste)
                    ' _Prozessor itself is passed, so OpenIncludes sees no processor change here
                    ' and does not start another reparse.
                    OpenIncludes(New System.Collections.Generic.List(Of String), IncludeStrukturListe, _Prozessor)
                Else
                    IncludeStrukturListe.Clear()
                    IncludeStrukturListe.Add(Struktur)
                    IncludeStrukturListe.AddRange(Systemliste)
                End If
            End If
            MyBase.ReparseText()
        Finally
            rec = False
        End Try

    End Sub

    Dim LastYPos As Integer = -1
    Private isModified As Boolean = False
    Private DOSourceStateChangedIstAktiv As Boolean = False
    ''' <summary>
    ''' A different processor is stored first and triggers a reparse; then each collected include is
    ''' announced, with the caller's lists passed through for the handlers to fill.
    ''' </summary>
    Public Sub OpenIncludes(ByVal Includeliste As System.Collections.Generic.List(Of String), ByVal IncludeStrukturListe As System.Collections.Generic.List(Of ClassStruktur), ByVal Prozessor As String)
        If Not _Prozessor = Prozessor Then
            _Prozessor = Prozessor
            ReparseText()

        End If
        For Each Datei As String In ArrayListIncludes
            RaiseEvent eventOpenInclude(Datei, Includeliste, IncludeStrukturListe, Prozessor)
        Next

    End Sub

    Public Sub Undo()
        CType(pSyntaxedit.Source, IUndo).Undo()
    End Sub
    Public Sub Redo()
        CType(pSyntaxedit.Source, IUndo).Redo()
    End Sub
#End Region

#Region "Erstellen des Syntaxedits und der Konstruktoren"
    Private Shared Systemliste As New List(Of ClassStruktur)
    Public Enum eAlreviaSystem
        L16
        Gold
        GoldII
        Karte
        Pro
        MelvaDex
    End Enum
    ''' <summary>
    ''' Systemliste is shared by all parser instances. The common system structure comes first, then
    ''' the one for the model; Pro, GoldII and MelvaDex add none.
    ''' </summary>
    Public Shared Sub AlreViaSystem(ByVal System As eAlreviaSystem, ByVal Processor As classSystemStruktur.eSystem)
        Systemliste.Clear()
        classSystemStruktur.System = Processor
        Systemliste.Add(classSystemStruktur.Struktur)
        Select Case System
            Case eAlreviaSystem.Gold
                Systemliste.Add(classGoldStruktur.Struktur)
            Case eAlreviaSystem.L16
                Systemliste.Add(classL16Struktur.Struktur)
            Case eAlreviaSystem.Karte
                Systemliste.Add(classKartenStruktur.Struktur)
        End Select


    End Sub

    <Browsable(False), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property Syntaxedit() As QWhale.Editor.SyntaxEdit
        Get
            Return pSyntaxedit
        End Get
        Set(ByVal value As QWhale.Editor.SyntaxEdit)
            ' Attaching an editor registers the block and error line styles, switches to custom
            ' drawing and hooks reformatting on Enter.
            pSyntaxedit = value
            If Not value Is Nothing Then
                IDBlock = pSyntaxedit.LineStyles.AddLineStyle("Block", Color.Empty, Color.LightGray, Color.Empty, -1, CType(1, LineStyleOptions))
                IDFehler = pSyntaxedit.LineStyles.AddLineStyle("Fehler", Color.Empty, Color.LightPink, Color.Empty, -1, CType(0, LineStyleOptions))
                BenutzeCustomDraw = True
                AddHandler pSyntaxedit.KeyDown, AddressOf SyntaxEdit_KeyDown

            End If
        End Set
    End Property
    ''' <summary>
    ''' Enter reformats the whole document, so smart indent applies to the new line.
    ''' </summary>
    Private Sub SyntaxEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Syntaxedit.Selection.SmartFormatDocument()
        End If
    End Sub
#Region "Indentation-Properties"
    <DefaultValue(True)> _
    Public Property AutoIndent() As Boolean
        Get
            ' Bit 2 of Options is the auto-indent flag; the setter always keeps bits 1, 4 and 16
            ' set, matching ResetOptions.
            Return (CInt(Options) And 2) > 0
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                Options = CType(2, SyntaxOptions)
            Else
                Options = SyntaxOptions.None
            End If
            Options = Options Or _
                      CType(1, SyntaxOptions) Or _
                      CType(4, SyntaxOptions) Or _
                      CType(16, SyntaxOptions)
        End Set
    End Property
#End Region
#Region "Sclass.AddStyle, Initialize,..."
    Protected Overrides Sub InitStyles()
        ' Switches the editor library's built-in strings to German before the styles are created.
        QWhale.Common.StringConsts.Localize(New CultureInfo("de"))
        ' The AddStyle order must match AlreviaStyles, because StyleToHTML and
        ' syntaxEdit_CustomDraw index Scheme.LexStyles by that enum.
        AddStyle("Spaces", Color.Empty)
        AddStyle("Symbols", Color.Gray)
        AddStyle("Numbers", Color.SeaGreen, FontStyle.Bold, False)
        AddStyle("Comments", Color.DimGray, FontStyle.Italic, True)
        AddStyle("Strings", Color.IndianRed, FontStyle.Regular, True)

        AddStyle("Standard Text", Color.Black)
        AddStyle("ADbasic Sections", Color.DarkBlue, FontStyle.Bold, False)
        AddStyle("Compiler Directives", Color.DarkMagenta, FontStyle.Bold, False)

        AddStyle("Reserved Keywords", Color.Blue)
        AddStyle("External Keywords", Color.DarkRed, FontStyle.Bold, False)
        AddStyle("Defined Names", Color.DarkOliveGreen)

        AddStyle("Local Variables", Color.DarkRed)
        AddStyle("Global Variables", Color.Black, FontStyle.Bold, False)

        AddStyle("Sub Names", Color.DarkRed)
        AddStyle("Function Names", Color.DarkRed)

        AddStyle("Trace symbol", Color.Blue, Color.Yellow, FontStyle.Bold, False)

        ' Builds the token-to-style table once the styles exist.
        initLexer_To_Styles_Table()
    End Sub
    ''' <summary>
    ''' Copies each style from another parser by index; the other parser must have at least as many
    ''' styles as this one.
    ''' </summary>
    Public Sub LoadStylesFrom(ByVal Parser As AlreviaParser)

        For i As Integer = 0 To Scheme.LexStyles.Count - 1
            Scheme.LexStyles(i).Assign(Parser.Scheme.LexStyles(i))
        Next

    End Sub

    ''' <summary>
    ''' Builds HTML for a text in a style's color and bold/italic setting, e.g. Numbers (SeaGreen,
    ''' bold) with "42" gives &lt;font color=#2E8B57&gt;&lt;b&gt;42&lt;/b&gt;&lt;/font&gt;; the
    ''' italic tags are nested inside the bold ones.
    ''' </summary>
    Public Function StyleToHTML(ByVal Style As AlreviaStyles, ByVal Text As String) As String
        Dim Fett As Boolean
        Dim Kursiv As Boolean
        Dim Line As String
        Dim ADstyle As LexStyle = Scheme.LexStyles(Style)

        Line = "<font color=#" & ADstyle.ForeColor.R.ToString("X2") & _
               ADstyle.ForeColor.G.ToString("X2") & _
               ADstyle.ForeColor.B.ToString("X2") & _
               ">"

        Fett = (ADstyle.FontStyle And FontStyle.Bold) > 0
        Kursiv = (ADstyle.FontStyle And FontStyle.Italic) > 0
        If Fett Then Line &= "<b>"
        If Kursiv Then Line &= "<i>"
        Line &= Text
        If Kursiv Then Line &= "</i>"
        If Fett Then Line &= "</b>"

        Line &= "</font>"

        Return Line
    End Function
    Public Function StyleBlackToHTML() As String
        Return "<font color=#000000>&nbsp;</font>"
    End Function

    ''' <summary>
    ''' Registers the lexer procedure for each starting character: letters, umlauts and "_" start
    ''' identifiers, "#" starts a directive, digits a number and the double quote a string. The
    ''' apostrophe, r and R are registered for LexKommentare, which hands words other than REM back
    ''' to LexReservierteWorte.
    ''' </summary>
    Protected Overrides Sub InitLexer()
        MyBase.InitLexer()
        '------------------------------- 
        RegisterLexerProc(stateNormal, AddressOf LexLeerzeichen)
        RegisterLexerProc(stateNormal, "()[].,:+-=*/<>".ToCharArray(), AddressOf LexSymbole)
        RegisterLexerProc(stateNormal, "a"c, "z"c, AddressOf LexReservierteWorte)
        RegisterLexerProc(stateNormal, "äÄüÜöÖ".ToCharArray(), AddressOf LexReservierteWorte)
        RegisterLexerProc(stateNormal, "A"c, "Z"c, AddressOf LexReservierteWorte)
        RegisterLexerProc(stateNormal, "_"c, AddressOf LexReservierteWorte)
        RegisterLexerProc(stateNormal, "#"c, AddressOf LexDirektiven)

        RegisterLexerProc(stateNormal, "0"c, "9"c, AddressOf LexZahlen)

        RegisterLexerProc(stateNormal, """"c, AddressOf LexStrings)
        RegisterLexerProc(stateNormal, "'rR".ToCharArray(), AddressOf LexKommentare)
        '-------------------------------
        InitializeComponent()


    End Sub
    Protected Overrides Sub InitLanguage()
        Scheme.FileType = "vb"
    End Sub
#End Region
#End Region

#Region "Lexer Delegates"
    Public Function LexLeerzeichen() As Integer
        LexSpace()
        Return ADLexerToken.Leerzeichen

    End Function
    ''' <summary>
    ''' Consumes a double-quoted string up to the next quote, which always ends it. Without a
    ''' closing quote the rest of the line is consumed and lexed as plain text.
    ''' </summary>
    Public Function LexStrings() As Integer
        Dim c As Char
        Dim Length As Integer

        Dim quote As Char
        quote = source.Chars(currentPos)
        currentPos += 1

        Length = source.Length
        While currentPos < Length
            c = source.Chars(currentPos)
            If c = """"c Then
                currentPos += 1
                Return ADLexerToken.String
            End If
            currentPos += 1
        End While
        Return ADLexerToken.NormalerText
    End Function

    ''' <summary>
    ''' An apostrophe comments out the rest of the line. REM at the start of the line does the same
    ''' unless a ':' directly follows REM; elsewhere REM comments up to the next ':', e.g. in "a = 1
    ''' : REM note : b = 2" the b = 2 part is lexed normally. Any other word starting with r is
    ''' lexed again as an identifier from its start.
    ''' </summary>
    Public Function LexKommentare() As Integer
        Dim c As Char
        Dim Length As Integer

        c = source.Chars(currentPos)
        Length = source.Length

        If c = "'"c Then
            currentPos = Length + 1
            Return ADLexerToken.[Rem]
        End If

        Dim Merken As Integer = currentPos
        LexIdent()
        If TokenString.ToLower = "rem" Then
            If source.ToLower.Trim.IndexOf("rem") = 0 Then
                Dim Doppelpunkt As Integer = source.IndexOf(":"c, Merken + 3)
                If Not Doppelpunkt = currentPos Then
                    currentPos = Length + 1
                End If
            Else
                Dim Doppelpunkt1 As Integer = source.IndexOf(":"c, Merken + 3)
                If Doppelpunkt1 > Merken Then
                    currentPos = Doppelpunkt1
                Else
                    currentPos = Length + 1
                End If
            End If

        Else
            currentPos = Merken
            Return LexReservierteWorte()
        End If
        Return ADLexerToken.[Rem]
    End Function

    ''' <summary>
    ''' Identifier lexing. A pending include first claims the token as a file name string. Table
    ''' words return their table token, except import, which arms include capture, and section
    ''' words, which count as sections only when a ':' directly follows, the colon being consumed
    ''' with them. Other words are looked up in the declaration structures for this line unless
    ''' parsing is disabled or custom drawing is on.
    ''' </summary>
    Public Function LexReservierteWorte() As Integer
        If LexInclude.Invoke Then
            Return ADLexerToken.String
        End If

        LexIdent()
        Dim t As Integer
        If classHTReservierteWorteMelvaDex.inTable(TokenString, t) Then

            If t = ADLexerToken.import Then
                isIncludeZeile = CurrentPosition.Y
                LexInclude = New DelegateLexInclude(AddressOf doLexInclude)
                Return ADLexerToken.ReserviertesWort
            ElseIf t = ADLexerToken.ADbasicAbschnitt Then
                If currentPos < source.Length Then
                    If source.Chars(currentPos) = ":"c Then
                        currentPos += 1
                        Return ADLexerToken.ADbasicAbschnitt
                    End If
                End If
                Return ADLexerToken.NormalerText
            Else
                Return t
            End If
        Else
            If _DeklarationenNichtScannen Then
                Return ADLexerToken.NormalerText
            Else
                If _BenutzeCustomDraw Then
                    Return ADLexerToken.NormalerText
                Else
                    Dim k As Integer

                    k = SucheIdentifier(TokenString, lineIndex)

                    If k > -1 Then
                        Return k
                    Else
                        Return ADLexerToken.NormalerText
                    End If
                End If
            End If
        End If
    End Function
    Private Delegate Function DelegateLexInclude() As Boolean
    Public Function doLexIncludeLeer() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Runs once per arming, because it restores the no-op delegate before anything else. On the
    ''' include line it extends the token up to a following apostrophe or to the line end and,
    ''' during a reparse, records the trimmed token text, with "Info" appended for library
    ''' extensions. Returning True makes the caller lex the token as a string.
    ''' </summary>
    Public Function doLexInclude() As Boolean
        LexInclude = New DelegateLexInclude(AddressOf doLexIncludeLeer)
        Try
            If isIncludeZeile = CurrentPosition.Y Then
                Dim k As Integer = source.IndexOf("'"c)
                If k > currentPos Then
                    currentPos = k
                Else
                    currentPos = source.Length
                End If

                If AddIncludes Then
                    Dim temp As String = TokenString.Trim
                    If IO.Path.GetExtension(temp).ToUpper.StartsWith(LibExtension) Then
                        ArrayListIncludes.Add(temp & "Info")
                    Else
                        ArrayListIncludes.Add(temp)
                    End If
                End If

                Return True
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Directive words come from classHTCompilerDirektiven; include arms file-name capture just
    ''' like import, and unknown directives are plain text.
    ''' </summary>
    Public Function LexDirektiven() As Integer
        If LexInclude.Invoke Then
            Return ADLexerToken.String
        End If

        LexIdent()
        Dim t As Integer
        If classHTCompilerDirektiven.inTable(TokenString, t) Then
            If t = ADLexerToken.include Then

                isIncludeZeile = CurrentPosition.Y
                LexInclude = New DelegateLexInclude(AddressOf doLexInclude)
            End If
            Return t
        Else
            Return ADLexerToken.NormalerText
        End If
    End Function

    ''' <summary>
    ''' A token ending in h must have only hex digits before it, and one ending in b only binary
    ''' digits, so "0FFh" and "101b" are numbers but "0AB" is plain text because of its trailing b.
    ''' Otherwise the run is lexed again with LexNum: a comma makes it plain text, and an exponent
    ''' as in "2E-3" is consumed only when a digit follows the E and its optional sign.
    ''' </summary>
    Public Function LexZahlen() As Integer
        If LexInclude.Invoke Then
            Return ADLexerToken.String
        End If

        Dim length As Integer
        Dim c As Char
        Dim v As Integer = currentPos

        LexIdent()
        Dim s As String = TokenString.ToLower

        Dim i As Integer

        If s.Chars(s.Length - 1) = "h"c Then
            For i = 0 To s.Length - 2
                c = s.Chars(i)
                If Not (((c >= "0"c) And (c <= "9"c)) Or _
                      (((c >= "a"c) And (c <= "f"c)))) Then
                    Return ADLexerToken.NormalerText
                End If
            Next
            Return ADLexerToken.Zahl
        ElseIf s.Chars(s.Length - 1) = "b"c Then
            For i = 0 To s.Length - 2
                c = s.Chars(i)
                If Not ((c = "0"c) Or (c = "1"c)) Then
                    Return ADLexerToken.NormalerText
                End If
            Next
            Return ADLexerToken.Zahl

        Else
            currentPos = v

            LexNum()
            s = TokenString

            'ADbasic-Fix

            If s.IndexOf(",") >= 0 Then
                Return ADLexerToken.NormalerText
            End If

            length = source.Length
            If currentPos < length Then
                c = source.Chars(currentPos)

                If (c = "E"c) Or (c = "e"c) Then
                    v = currentPos + 1
                    s &= c
                    If v < length Then
                        c = source.Chars(v)
                        If (c = "+"c) Or (c = "-"c) Then
                            v += 1
                        End If
                    End If
                    If v < length Then
                        c = source.Chars(v)
                        If (c >= "0"c) And (c <= "9"c) Then
                            currentPos = v
                            LexNum()
                            s = TokenString
                        End If
                    End If

                End If
            End If
            Return ADLexerToken.Zahl
        End If


    End Function

    Public Function LexTraceSymbol() As Integer
        '--------------------------------------------
        '     LexTraceSymbol()
        'Sprungzeichen < F## gefunden.
        '--------------------------------------------
        currentPos += 1

        Return ADLexerToken.TraceSymbol
    End Function
    ''' <summary>
    ''' Round and square brackets get their own tokens because the declaration parsers react to
    ''' them; every other registered symbol becomes a plain Symbol (13).
    ''' </summary>
    Public Function LexSymbole() As Integer
        If LexInclude.Invoke Then
            Return ADLexerToken.String
        End If

        Dim c As Char

        If currentPos >= source.Length Then
            Return ADLexerToken.NormalerText
        End If

        c = source.Chars(currentPos)
        currentPos += 1
        '---------------------------------
        Select Case c
            Case "("c
                Return ADLexerToken.RundeKlammer_Auf
            Case ")"c
                Return ADLexerToken.RundeKlammer_Zu
            Case "["c
                Return ADLexerToken.EckigeKlammer_Auf
            Case "]"c
                Return ADLexerToken.EckigeKlammer_Zu
            Case Else
                Return ADLexerToken.Symbol
        End Select
    End Function

#End Region

    ''' <summary>
    ''' The declaration order fixes the numeric values that ParseUnit and the declaration parsers
    ''' compare Token against (e.g. Sub 0, Dim 4, Symbol 13, asm 45, endasm 46) and that index
    ''' Stylestable; inserting or reordering members changes all of them.
    ''' </summary>
    Enum ADLexerToken
        [Sub]
        Endsub
        [Function]
        Endfunction
        [Dim]
        [as]
        ReserviertesWort
        [Rem]
        define

        RundeKlammer_Auf
        RundeKlammer_Zu
        EckigeKlammer_Auf
        EckigeKlammer_Zu
        Symbol
        Leerzeichen
        [String]
        CompilerDirektive
        ADbasicAbschnitt

        GlobaleVariable
        Variable
        NormalerText
        Zahl

        DeklarationSub
        DeklarationFunction
        DeklarationExternalKeyword
        DeklarationDefines
        [include]
        Lib_Sub
        Lib_Endsub
        Lib_Function
        Lib_Endfunction

        [If]
        [Else]
        [Endif]

        [Selectcase]
        [Case]
        CCase
        [CaseElse]
        Endselect

        [For]
        [Next]
        [Do]
        [Until]
        import
        TraceSymbol


        asm
        endasm


        EndeMarke

    End Enum

    ''' <summary>
    ''' Filled only once for all instances. The array has 47 slots, indices 0 to 46 (endasm); slots
    ''' left unset, such as import, keep 0, which is AlreviaStyles.Leerzeichen, and EndeMarke or any
    ''' larger token falls to the catch in GetLexerStyle.
    ''' </summary>
    Private Sub initLexer_To_Styles_Table()
        If Stylestable Is Nothing Then
            ReDim Stylestable(46)

            Stylestable(ADLexerToken.Sub) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.Endsub) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.Function) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.Endfunction) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.Dim) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.as) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.ReserviertesWort) = AlreviaStyles.ReservierteWorte

            Stylestable(ADLexerToken.[Rem]) = AlreviaStyles.Kommentare
            Stylestable(ADLexerToken.define) = AlreviaStyles.CompilerDirektive

            Stylestable(ADLexerToken.RundeKlammer_Auf) = AlreviaStyles.Symbole
            Stylestable(ADLexerToken.RundeKlammer_Zu) = AlreviaStyles.Symbole
            Stylestable(ADLexerToken.EckigeKlammer_Auf) = AlreviaStyles.Symbole
            Stylestable(ADLexerToken.EckigeKlammer_Zu) = AlreviaStyles.Symbole
            Stylestable(ADLexerToken.Symbol) = AlreviaStyles.Symbole

            Stylestable(ADLexerToken.Leerzeichen) = AlreviaStyles.Leerzeichen

            Stylestable(ADLexerToken.String) = AlreviaStyles.Strings
            Stylestable(ADLexerToken.CompilerDirektive) = AlreviaStyles.CompilerDirektive
            Stylestable(ADLexerToken.ADbasicAbschnitt) = AlreviaStyles.ADbasicAbschnitte
            Stylestable(ADLexerToken.GlobaleVariable) = AlreviaStyles.GlobaleVariablen

            Stylestable(ADLexerToken.Variable) = AlreviaStyles.Variablen
            Stylestable(ADLexerToken.NormalerText) = AlreviaStyles.NormalerText
            Stylestable(ADLexerToken.Zahl) = AlreviaStyles.Zahlen
            Stylestable(ADLexerToken.DeklarationSub) = AlreviaStyles.Subs
            Stylestable(ADLexerToken.DeklarationFunction) = AlreviaStyles.Functions
            Stylestable(ADLexerToken.DeklarationExternalKeyword) = AlreviaStyles.ExternalKeywords
            Stylestable(ADLexerToken.DeklarationDefines) = AlreviaStyles.Defines


            Stylestable(ADLexerToken.include) = AlreviaStyles.CompilerDirektive
            Stylestable(ADLexerToken.Lib_Sub) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.Lib_Endsub) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.Lib_Function) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.Lib_Endfunction) = AlreviaStyles.ReservierteWorte


            Stylestable(ADLexerToken.If) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.Else) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.Endif) = AlreviaStyles.ReservierteWorte

            Stylestable(ADLexerToken.Selectcase) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.Case) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.CCase) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.CaseElse) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.Endselect) = AlreviaStyles.ReservierteWorte

            Stylestable(ADLexerToken.For) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.Next) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.Do) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.Until) = AlreviaStyles.ReservierteWorte


            Stylestable(ADLexerToken.TraceSymbol) = AlreviaStyles.TraceSymbol


            Stylestable(ADLexerToken.asm) = AlreviaStyles.ReservierteWorte
            Stylestable(ADLexerToken.endasm) = AlreviaStyles.ReservierteWorte

        End If
    End Sub
    ''' <summary>
    ''' Token values outside the table raise an exception here and are styled as reserved words.
    ''' </summary>
    Protected Overrides Function GetLexerStyle(ByVal token As Integer) As Integer
        Try
            Return Stylestable(token)
        Catch ex As Exception

            Return AlreviaStyles.ReservierteWorte
        End Try
    End Function
    ''' <summary>
    ''' "(" and "," are the characters that start code completion; ResetCodeCompletionStopChars
    ''' makes ")" stop it.
    ''' </summary>
    Public Overrides Sub ResetCodeCompletionChars()
        CodeCompletionChars = "(,".ToCharArray
    End Sub
    Public Overrides Sub ResetCodeCompletionStopChars()
        CodeCompletionStopChars = ")".ToCharArray
    End Sub
    Public Overrides Sub ResetOptions()
        Options = CType(1, SyntaxOptions) Or _
                  CType(2, SyntaxOptions) Or _
                  CType(4, SyntaxOptions) Or _
                  CType(16, SyntaxOptions)

    End Sub
    Public Overrides Sub ResetAutoIndentChars()
        AutoIndentChars = Environment.NewLine.ToCharArray()
    End Sub

    Public Overrides Function CreateRepository() As ICodeCompletionRepository
        Dim Repository As New ReflectionRepository(CaseSensitive, SyntaxTree)
        Return Repository
    End Function

    Dim IDNr As Integer = -1
#Region "Komponenten"

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AlreviaParser))

        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImageList.Images.SetKeyName(0, "VSObject_Field.bmp")
        Me.ImageList.Images.SetKeyName(1, "VSObject_Method.bmp")
        Me.ImageList.Images.SetKeyName(2, "VSObject_Macro.bmp")
        Me.ImageList.Images.SetKeyName(3, "questionBubble.bmp")

    End Sub
#End Region

    ''' <summary>
    ''' Highlights the block around a line with the Block style after clearing any earlier block
    ''' highlight, so only one block is marked at a time.
    ''' </summary>
    Public Sub Mark_Controlblock(ByVal ZeilenNr As Integer)
        Unmark_ControlBlock()
        Dim ersteZeile As Integer, letzteZeile As Integer
        If CodeBlock(ZeilenNr, ersteZeile, letzteZeile) Then
            For i As Integer = ersteZeile To letzteZeile
                Syntaxedit.Source.LineStyles.SetLineStyle(i, IDBlock)
            Next
        End If
    End Sub

    ''' <summary>
    ''' On each line that carries the Block style, the toggle removes it; other line styles are left
    ''' in place.
    ''' </summary>
    Public Sub Unmark_ControlBlock()
        For i As Integer = 0 To Syntaxedit.Lines.Count - 1
            Dim Liste As New ArrayList
            Syntaxedit.Source.LineStyles.GetLineStyles(i, Liste)
            If Not Liste.Count = 0 Then
                For Each LS As LStyle In Liste
                    If LS.Index = IDBlock Then
                        Syntaxedit.Source.LineStyles.ToggleLineStyle(i, IDBlock)
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub
#Region "Commentblock bearbeiten"
    ''' <summary>
    ''' Smallest leading whitespace over the selected lines, measured by GetcommentIndent before
    ''' commenting.
    ''' </summary>
    Dim Commentindent As Integer
    ''' <summary>
    ''' Only measures: returns the line unchanged and lowers Commentindent to its leading whitespace
    ''' count; empty lines are skipped so they do not force 0.
    ''' </summary>
    Private Function GetcommentIndent(ByVal s As String) As String
        If s.Length = 0 Then
            Return s
        End If

        Dim c As Integer = s.Length - s.TrimStart.Length
        Commentindent = Math.Min(Commentindent, c)
        Return s
    End Function
    ''' <summary>
    ''' Removes the common indent and prefixes an apostrophe, e.g. with Commentindent 4 the lines "
    ''' a" and "      b" become "'a" and "'  b"; shorter lines just get the apostrophe.
    ''' </summary>
    Private Function comment(ByVal s As String) As String 'event
        If s.Length >= Commentindent Then
            Return "'" & s.Substring(Commentindent)
        Else
            Return "'" & s
        End If
    End Function
    ''' <summary>
    ''' Drops leading whitespace and one apostrophe, e.g. "    'x = 1" becomes "x = 1"; lines
    ''' without a leading apostrophe are returned unchanged, whitespace included.
    ''' </summary>
    Private Function uncomment(ByVal s As String) As String '() EventHandler of StringEvent
        Dim ts As String = s.TrimStart

        If (ts.Length > 0) AndAlso (ts.Chars(0) = "'"c) Then
            If ts.Length > 1 Then
                Return ts.Substring(1)
            Else
                Return ""
            End If

        Else
            Return s
        End If

    End Function

    ''' <summary>
    ''' Comments out the selected lines, or the caret line when nothing is selected, and restores
    ''' the caret afterwards. Commentindent starts at Integer.MaxValue so the measuring passes can
    ''' only lower it. Bookmarks are recorded by line and recreated on the same lines in Finally,
    ''' even when the edit fails.
    ''' </summary>
    Public Sub Comment_Block(ByVal TS As ITextSource)
        Dim Marksallesbookmarklist As New List(Of Integer)
        Try

            For Each l As BookMark In TS.BookMarks
                Marksallesbookmarklist.Add(l.Line)
            Next

            Dim point As Point
            Commentindent = Integer.MaxValue
            Dim undo As Boolean = False
            If Syntaxedit.Selection.SelectedText = "" Then
                point = Syntaxedit.Position
                Syntaxedit.Selection.SelectLine()
                undo = True
            End If
            Syntaxedit.Selection.ChangeBlock(AddressOf GetcommentIndent, False, True)
            Syntaxedit.Selection.ChangeBlock(AddressOf GetcommentIndent, False, True)
            Syntaxedit.Selection.ChangeBlock(AddressOf comment, False, True)
            ' SmartFormatDocument re-indents the result, so the removed common indent is replaced
            ' by the computed one.
            Syntaxedit.Selection.SmartFormatDocument()
            If undo Then
                Syntaxedit.Selection.Clear()
                Syntaxedit.Position = point
            End If
        Finally
            TS.BookMarks.Clear()
            For Each l As Integer In Marksallesbookmarklist
                TS.BookMarks.Add(New BookMark(l, 0, Integer.MaxValue))
            Next
            Marksallesbookmarklist.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as Comment_Block, with uncomment as the line transform and no measuring pass.
    ''' </summary>
    Public Sub UnComment_Block(ByVal TS As ITextSource)
        Dim Marksallesbookmarklist As New List(Of Integer)
        Try

            For Each l As BookMark In TS.BookMarks
                Marksallesbookmarklist.Add(l.Line)
            Next

            Dim point As Point

            Dim undo As Boolean = False
            If Syntaxedit.Selection.SelectedText = "" Then
                point = Syntaxedit.Position
                Syntaxedit.Selection.SelectLine()
                undo = True
            End If
            Syntaxedit.Selection.ChangeBlock(AddressOf uncomment, False, True)
            Syntaxedit.Selection.SmartFormatDocument()
            If undo Then
                Syntaxedit.Selection.Clear()
                Syntaxedit.Position = point
            End If
        Finally
            TS.BookMarks.Clear()
            For Each l As Integer In Marksallesbookmarklist
                TS.BookMarks.Add(New BookMark(l, 0, Integer.MaxValue))
            Next
            Marksallesbookmarklist.Clear()
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Line is one-based; editor line Line - 1 gets the error style.
    ''' </summary>
    Public Sub Mark_Error(ByVal Line As Integer)
        Syntaxedit.Source.LineStyles.SetLineStyle(Line - 1, IDFehler)
    End Sub
    Public Sub Unmark_Errors()
        For i As Integer = 0 To Syntaxedit.Lines.Count - 1
            Dim Liste As New ArrayList
            Syntaxedit.Source.LineStyles.GetLineStyles(i, Liste)
            If Not Liste.Count = 0 Then
                For Each LS As LStyle In Liste
                    If LS.Index = IDFehler Then
                        Syntaxedit.Source.LineStyles.ToggleLineStyle(i, IDFehler)
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears every line style, block and error marks alike, inside BeginUpdate/EndUpdate, then
    ''' repaints.
    ''' </summary>
    Public Sub Unmark_All()
        Syntaxedit.Source.BeginUpdate()
        Syntaxedit.Source.LineStyles.Clear()
        Syntaxedit.Source.EndUpdate()
        Syntaxedit.Refresh()
    End Sub
    ''' <summary>
    ''' Tells whether Text resolves to a declaration in a system include. Only the first structure
    ''' that knows the name decides: it returns True when a visible entry there is a Sub or
    ''' Function, or a Define or Dim with VonZeile -1 (not scoped to a routine), and that structure
    ''' is a system include; otherwise False, without checking later structures.
    ''' </summary>
    Public Function Suche_System_Declaration(ByVal Text As String, ByVal CursorZeile As Integer) As Boolean

        Dim Zeile As Integer = CursorZeile
        For Each sttr As ClassStruktur In IncludeStrukturListe

            Dim sa As List(Of ClassStruktur.ClassStrukturEintrag) = sttr.sucheEintraege(Text, Zeile)

            If Not sa Is Nothing Then
                For Each st As ClassStruktur.ClassStrukturEintrag In sa
                    If Not st.Hide Then
                        If st.EintragTyp = ClassStruktur.eStrukturEintragTyp.Define Or st.EintragTyp = ClassStruktur.eStrukturEintragTyp.Dim Then
                            If st.VonZeile = -1 Then
                                Return sttr.isSystemInclude
                            End If
                        Else
                            Return sttr.isSystemInclude
                        End If
                    End If
                Next
                Return False
            End If
            ' The cursor line only matters for this file's structure; later structures are
            ' searched with -1.
            Zeile = -1
        Next
        Return False
    End Function

    ''' <summary>
    ''' Finds the declaration of Text and reports its line and file. This file's structure is always
    ''' searched; others only when their file ends in .INC or .BAS, and system includes only with
    ''' AuchSystemIncludes. The first structure with matches wins: Zeilennummer takes the first
    ''' entry with a positive ZeilenNr, then the first later entry whose VonZeile to BisZeile range
    ''' holds the cursor line replaces it (if its ZeilenNr is positive) and ends the search. The
    ''' result is True with Datei set even if Zeilennummer stays 0.
    ''' </summary>
    Public Function Suche_Declaration(ByVal Text As String, ByVal CursorZeile As Integer, ByRef Zeilennummer As Integer, ByRef Datei As String, ByVal AuchSystemIncludes As Boolean) As Boolean
        Dim Merken As New List(Of ClassStruktur.ClassStrukturEintrag)
        Zeilennummer = 0
        Datei = ""
        Dim Zeile As Integer = CursorZeile
        For Each sttr As ClassStruktur In IncludeStrukturListe
            Dim Ext As String = IO.Path.GetExtension(sttr.Filename).ToUpper

            ' Reference comparison: index 0, this file's own structure, is exempt from the
            ' extension filter.
            If Not sttr Is IncludeStrukturListe(0) Then
                If Not Ext = ".INC" And Not Ext = ".BAS" Then
                    Continue For
                End If
            End If
            If Not sttr.isSystemInclude Or AuchSystemIncludes Then

                Dim sa As List(Of ClassStruktur.ClassStrukturEintrag) = sttr.sucheEintraege(Text, Zeile)

                If Not sa Is Nothing Then
                    For Each ClStEintrag As ClassStruktur.ClassStrukturEintrag In sa
                        If Zeilennummer = 0 Then
                            If ClStEintrag.ZeilenNr > 0 Then
                                Zeilennummer = ClStEintrag.ZeilenNr
                            End If

                        Else
                            If Not ClStEintrag.VonZeile = -1 Then
                                If CursorZeile >= ClStEintrag.VonZeile And CursorZeile <= ClStEintrag.BisZeile Then
                                    If ClStEintrag.ZeilenNr > 0 Then
                                        Zeilennummer = ClStEintrag.ZeilenNr
                                    End If
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                    Datei = IO.Path.Combine(sttr.Pfad, sttr.Filename)
                    Return True
                End If

            End If
            Zeile = -1
        Next

        Return False
    End Function
#Region "Lexer-Token for Tooltip-Styles"

    ''' <summary>
    ''' Maps a name to the token it is colored with, from the first structure that lists it with a
    ''' handled type. Dims become variables (global variables in system includes), Subs and
    ''' Functions their declaration tokens (external keywords in system includes), and Defines the
    ''' define token. ZeilenNr is passed only for this file's structure and -1 for the rest; -1 is
    ''' returned when no structure knows the name.
    ''' </summary>
    Private Function SucheIdentifier(ByVal Text As String, ByVal ZeilenNr As Integer) As Integer
        Dim EintragTyp As ClassStruktur.eStrukturEintragTyp
        For Each sttr As ClassStruktur In IncludeStrukturListe

            If sttr.inListe(Text, EintragTyp, ZeilenNr) Then
                Select Case EintragTyp
                    Case ClassStruktur.eStrukturEintragTyp.Dim
                        If sttr.isSystemInclude Then
                            Return ADLexerToken.GlobaleVariable
                        Else
                            Return ADLexerToken.Variable
                        End If
                    Case ClassStruktur.eStrukturEintragTyp.Sub
                        If sttr.isSystemInclude Then
                            Return ADLexerToken.DeklarationExternalKeyword
                        Else
                            Return ADLexerToken.DeklarationSub
                        End If
                    Case ClassStruktur.eStrukturEintragTyp.Function
                        If sttr.isSystemInclude Then
                            Return ADLexerToken.DeklarationExternalKeyword
                        Else
                            Return ADLexerToken.DeklarationFunction
                        End If
                    Case ClassStruktur.eStrukturEintragTyp.Define
                        Return ADLexerToken.DeklarationDefines
                End Select
            End If
            ZeilenNr = -1
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Paint-time coloring used with BenutzeCustomDraw. For text drawn in the NormalerText style it
    ''' takes the whole word under the drawn position from the lowercased display line and converts
    ''' the display position to a text line. It then looks the word up as the lexer would and sets
    ''' the painter's color and font from the matching style. Failures fall back to the drawn text
    ''' or keep the default style.
    ''' </summary>
    Private Sub syntaxEdit_CustomDraw(ByVal sender As Object, ByVal e As QWhale.Editor.CustomDrawEventArgs)


        If e.DrawStage = CType(0, DrawStage) And ((CInt(e.DrawState) And 2) <> 0 And (CInt(e.DrawState) And 4) = 0) Then
            ' The drawn style index is treated as one above the AlreviaStyles value.
            Dim s As AlreviaStyles = CType(System.Enum.ToObject(GetType(AlreviaStyles), e.DrawInfo.Style - 1), AlreviaStyles)
            If s = AlreviaStyles.NormalerText Then
                If pSyntaxedit Is Nothing Then
                    Exit Sub
                End If

                Dim k As String = pSyntaxedit.DisplayLines(e.DrawInfo.Line).ToLower
                Try
                    Dim start As Integer, stop_ As Integer
                    If Syntaxedit.Lines.GetWord(k, e.DrawInfo.Char, start, stop_) Then
                        k = k.Substring(start, stop_ - start + 1)
                    Else
                        k = e.DrawInfo.Text
                    End If
                Catch ex As Exception
                    k = e.DrawInfo.Text
                End Try

                Dim dp As Point
                dp = pSyntaxedit.DisplayLines.DisplayPointToPoint(e.DrawInfo.Char, e.DrawInfo.Line)

                Dim state As Integer = SucheIdentifier(k, dp.Y)

                Try

                    If state > -1 Then
                        ' SucheIdentifier gives a token, and GetLexerStyle turns it into the style
                        ' index for Scheme.LexStyles.
                        state = GetLexerStyle(state)

                        e.Painter.TextColor = Scheme.LexStyles(state).ForeColor
                        e.Painter.FontStyle = Scheme.LexStyles(state).FontStyle
                        Exit Sub
                    End If
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' List member whose parameter text bolds the parameter at CurrentParamIndex.
    ''' </summary>
    Public Class AlreviaListMember
        Inherits ListMember

        ''' <summary>
        ''' Example: parameters a and b with CurrentParamIndex 1 and Qualifier "As Long" give "(a,
        ''' &lt;b&gt;b&lt;/b&gt;) As Long". An index past the last parameter gives "() " plus the
        ''' qualifier when there are no parameters, and the too-many message otherwise.
        ''' </summary>
        Public Overrides Function GetParamText(ByVal useFormatting As Boolean) As String
            If Parameters Is Nothing Then
                Return "() " & Qualifier
            End If
            If CurrentParamIndex < Parameters.GetLength(0) Then
                Dim ParamText As String = "("
                For i As Integer = 0 To Parameters.GetLength(0) - 1
                    If i > 0 Then
                        ParamText &= ", "
                    End If
                    If i = CurrentParamIndex Then
                        ParamText = ParamText & "<b>" & Parameters(i).Text & "</b>"
                    Else
                        ParamText &= Parameters(i).Text
                    End If
                Next
                ParamText = ParamText & ") " & Qualifier
                Return ParamText
            End If
            If Parameters.GetLength(0) = 0 Then
                Return "() " & Qualifier
            End If
            Return "<b>too many parameters !</b>"
        End Function
    End Class

    ''' <summary>
    ''' List container that creates AlreviaListMember items, so completion lists use the parameter
    ''' formatting above; it also keeps the editor it was made for.
    ''' </summary>
    Public Class AlreViaListMembers
        Inherits ListMembers

        Public SytaxEdit As QWhale.Editor.SyntaxEdit

        Public Sub New(ByVal SytaxEdit As QWhale.Editor.SyntaxEdit)
            Me.SytaxEdit = SytaxEdit
        End Sub

        Public Overrides Function CreateListMember() As IListMember
            Return New AlreviaListMember
        End Function
    End Class

    ''' <summary>
    ''' Parameter-info container that creates the same AlreviaListMember items.
    ''' </summary>
    Public Class AlreViaParameterInfo
        Inherits ParameterInfo

        Public Sub New()
        End Sub

        Public Overrides Function CreateListMember() As IListMember
            Return New AlreviaListMember
        End Function
    End Class

End Class
