' Lets a user type a byte sequence as text and keeps the bytes and a validity flag in step with
' it. On every text change ParseText reads the text as plain characters, "//" for a slash and
' "/xHH" for a hex byte, rebuilds the box as RTF with colour and bold marking each token, and
' refills the DataCollection. Bytes added to that collection from code go the other way:
' DataToText appends them as escaped text, whose change starts a new parse. The parse detaches
' both handlers while it writes, so it triggers neither itself nor DataToText.
Imports ADpro
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Namespace Global.Valdavio
<Serializable(), _
ComVisible(False), _
ToolboxBitmap(GetType(RichTextBoxAscii), "Adwin16x16.bmp")> _
Public Class RichTextBoxAscii
    Inherits RichTextBox

    '***********************************************************************
    ' PRIVATE FIELDS
    '***********************************************************************

    Private myBold As Boolean
    ''' <summary>
    ''' Starts False, so the box reports invalid until a parse finds non-empty valid text.
    ''' </summary>
    Private myTextValid As Boolean
    ''' <summary>
    ''' A character or hex value is accepted only below 2 ^ this value, e.g. below 128 for 7 bits.
    ''' </summary>
    Private myDatenbits As Integer = 8
    ''' <summary>
    ''' Limit on bytes ParseText collects; 0 means no limit.
    ''' </summary>
    Private myMaxZeichen As Integer
    ''' <summary>
    ''' Bytes of the last valid parse; set to Nothing when the text is invalid.
    ''' </summary>
    Private myData As DataCollection
    ''' <summary>
    ''' myColor and myBold hold the formatting of the RTF run being written, so GetColor and GetBold
    ''' emit a control word only when it changes.
    ''' </summary>
    Private myColor As Color
    Private myCursorAnsEnde As Boolean = False
    '***********************************************************************
    'EVENTS
    '***********************************************************************
    Public Event TextValidChanged(ByVal sender As Object, ByVal e As TextValidChangedEventArgs)
    ''' <summary>
    ''' Raised for the Enter key; typing does not insert a line break, since OnKeyPress also drops
    ''' code 13.
    ''' </summary>
    Public Event EnterPushed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    '***********************************************************************
    ' CONSTRUCTOR
    '***********************************************************************

    Public Sub New()
        myTextValid = False
        myData = New DataCollection
        ' DataToText turns bytes added from code into escaped text; ParseText detaches it while it
        ' refills the collection.
        AddHandler myData.NewDataAdded, AddressOf DataToText
    End Sub

    '***********************************************************************
    ' PROTEKTED METHODS
    '***********************************************************************
    ' Description: Alle Tastaeturen abfragen und ohne Piepen unterdruecken.
    '***********************************************************************
    Protected Overloads Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter is marked handled before the base call, and EnterPushed lets the owner act on it.
        e.Handled = e.KeyCode = Keys.Enter
        Select Case e.KeyCode
            Case Keys.Enter
                e.Handled = True
                RaiseEvent EnterPushed(Me, e)
        End Select
        MyBase.OnKeyDown(e)
    End Sub

    '***********************************************************************
    ' Description: Tastur Zahlen, Buchstaben und Satzzeichen aches ohne
    '              piepen zu quitieren.
    '***********************************************************************
    Protected Overloads Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            ' Only backspace and codes 32 to 127 reach the box. Characters whose code cannot be read
            ' are dropped as well.
            Select Case Asc(e.KeyChar)
                Case 8, 32 To 127
                Case Else
                    e.Handled = True
            End Select
        Catch ex As System.Exception
            e.Handled = True
        End Try
        MyBase.OnKeyPress(e)
    End Sub

    '***********************************************************************
    ' PRIVATE METHODS
    '***********************************************************************
    ' Description: Daten aud Textboz anzeigen.
    '***********************************************************************
    Private Sub DataToText(ByVal sender As Object, ByVal e As NewDataAddedEventArgs)
        ' Appends each new byte in the escaped form ParseText reads back: 47 becomes "//", codes
        ' 32 to 127 other than the slash stay characters, the rest become "/xHH", so byte 10
        ' appends "/x0A".
        Dim tmp As String = Nothing
        For i As Integer = 0 To e.NewData.Length - 1
            Select Case e.NewData(i)
                Case 47
                    tmp &= "//"
                Case 32 To 46, 48 To 127
                    tmp &= Chr(Convert.ToInt32(e.NewData(i)))
                Case Else
                    tmp &= String.Format("/x{0}", ByteToHexString(e.NewData(i), 2))
            End Select
        Next
        ' Changing Text raises TextChanged, so ParseText re-reads the whole text and rebuilds Data
        ' from it.
        Me.Text &= tmp
    End Sub

    ''' <summary>
    ''' Hex gives uppercase digits without padding; PadLeft turns 10 into "0A". Digit counts below 2
    ''' are raised to 2.
    ''' </summary>
    Private Function ByteToHexString(ByVal Value As Byte, ByVal Digits As Integer) As String
        If (Digits < 2) Then Digits = 2
        Return Hex(Value).PadLeft(Digits, "0"c)
    End Function

    Private Function EscapeRtf(ByVal Value As String) As String
        ' Backslash and braces are RTF control characters; the backslash is replaced first so the
        ' backslashes added for braces are not doubled.
        Return Value.Replace("\", "\\").Replace("{", "\{").Replace("}", "\}")
    End Function

    '***********************************************************************
    ' Description: Diese FUnktion parsed den Text in der Box und formatiert
    '     den Inhalt sodass die Eingabeteile in schwarz, die Ausgabeteile in
    '     rot und die Steuerteile in grün angezeigt werden. Sind Sonderzei-
    '     chen im Textsprung, wird ein "/" gesetzt an weser Stelle.
    ' Version: 1.0.2
    ' Change: 1.0.1 -> 1.0.2: Bei der Eingabe von "///////" in der Textbox
    '           kam es bei der letzten schraegstrich-Kombination zur Endlos-
    '           schleife.
    '         1.0.0 -> 1.0.1: Ohne Bedeutung. Kein dokumentiert.
    ' Last Change: 14.03.07
    '***********************************************************************
    Public Sub ParseText()
        ' State 0 is plain text, 1 follows a '/', 2 follows "/x", and 3 is on the second hex
        ' digit. TokenArt picks the output: 0 valid character, 1 out-of-range character, 2 "//", 3
        ' broken escape, 4 valid "/xHH".
        Dim i As Integer
        Dim TokenFertig As Boolean
        Dim newState As Integer
        Dim start As Integer
        Dim TokenArt As Integer
        Dim zeichenAnzahl As Integer
        Dim tmpString As String = Nothing
        ' Saved so the caret can be put back after Rtf is replaced.
        Dim CaretPosition As Integer = Me.SelectionStart
        ' The colour table makes \cf1 black, \cf2 green (0,128,0) and \cf3 red (255,0,0), matching
        ' Color.Black, Color.Green and Color.Red in GetColor; the body starts in \cf1 without
        ' bold.
        Dim myRtfHeader As String = "{\rtf1\ansi\ansicpg1252\deff0\deflang1031{\fonttbl{\f0\fnil\fcharset0 Microsoft Sans Serif;}}"
        myRtfHeader &= "{\colortbl ;\red0\green0\blue0;\red0\green128\blue0;\red255\green0\blue0;}"
        ' \fs17 sets 8.5 point text, as RTF font sizes are in half points.
        myRtfHeader &= "\uc1\pard\cf1\f0\fs17 "
        ' Reset to the header's own state so GetColor and GetBold emit codes relative to it.
        myBold = False
        myColor = Color.Black
        ' Validity starts True and is cleared by the first bad token; since the event fires on
        ' each change, text that stays invalid reports True then False within one parse.
        Me.SetTextValid(True)
        myData.Clear()
        ' Detached so the Add calls below do not feed bytes back into Text through DataToText.
        RemoveHandler myData.NewDataAdded, AddressOf DataToText

        ' An empty box is invalid and gets an empty RTF body.
        If (MyBase.Text.Length = 0) Then
            Me.SetTextValid(False)
        Else
            For i = 0 To MyBase.Text.Length - 1
                Select Case newState
                    Case 0
                        ' A slash as the very last character cannot start an escape and becomes a
                        ' one-character broken token.
                        If MyBase.Text.Chars(i) = "/"c Then
                            If (i >= MyBase.Text.Length - 1) Then
                                TokenFertig = True
                                TokenArt = 3
                                newState = 0
                            Else
                                newState = 1
                            End If
                            ' start marks the slash so tokens 2, 3 and 4 can copy the whole
                            ' escape.
                            start = i
                        ElseIf Asc(MyBase.Text.Chars(i)) < (2 ^ Me.Databits) Then
                            TokenArt = 0
                            TokenFertig = True
                            newState = 0
                        Else
                            TokenArt = 1
                            TokenFertig = True
                            newState = 0
                        End If
                    Case 1
                        Select Case MyBase.Text.Chars(i)
                            Case "/"c
                                ' The checked character is the slash itself (47), so with 5
                                ' databits, whose limit is 32, "//" is a broken token rather than
                                ' a slash byte.
                                If Asc(MyBase.Text.Chars(i)) < (2 ^ Me.Databits) Then
                                    TokenArt = 2
                                    TokenFertig = True
                                    newState = 0
                                Else
                                    TokenArt = 3
                                    TokenFertig = True
                                    newState = 0
                                End If
                            Case "x"c, "X"c
                                ' A trailing "/x" has no digits and is broken.
                                If (i >= MyBase.Text.Length - 1) Then
                                    TokenArt = 3
                                    TokenFertig = True
                                    newState = 0
                                Else
                                    newState = 2
                                End If
                            ' Any other character after a slash, such as "/a", makes both
                            ' characters one broken token.
                            Case Else
                                TokenArt = 3
                                TokenFertig = True
                                newState = 0
                        End Select
                    Case 2
                        ' The first digit is not checked here; if it is the last character, "/xH"
                        ' is broken, otherwise the pair is checked in state 3.
                        If (i >= MyBase.Text.Length - 1) Then
                            TokenArt = 3
                            TokenFertig = True
                            newState = 0
                        Else
                            newState = 3
                        End If
                    Case 3
                        Try
                            ' The character before i and the one at i are parsed as hex; non-hex
                            ' digits throw and give a broken token. With 7 databits "/x41" gives
                            ' 65 and is valid, while "/x80" gives 128 and is broken.
                            If (Integer.Parse(MyBase.Text.Substring(i - 1, 2), System.Globalization.NumberStyles.AllowHexSpecifier) < (2 ^ Me.Databits)) Then
                                TokenArt = 4
                            Else
                                TokenArt = 3
                            End If
                        Catch ex As System.Exception
                            TokenArt = 3
                        End Try
                        newState = 0
                        TokenFertig = True
                End Select

                ' Tokens 0, 2 and 4 each add one byte and count towards MaxCharacters; tokens 1
                ' and 3 only mark the text invalid.
                If (TokenFertig) Then
                    Select Case TokenArt
                        Case 0
                            tmpString &= Me.GetColor(Color.Black)
                            tmpString &= Me.GetBold(False)
                            Dim tmpChar As String = MyBase.Text.Substring(i, 1)
                            tmpString &= EscapeRtf(tmpChar)
                            ' The code is below 2 ^ Databits, at most 256, so it fits a Byte.
                            Me.myData.Add(Convert.ToByte(Asc(tmpChar)))
                            zeichenAnzahl = zeichenAnzahl + 1
                        Case 1
                            tmpString &= Me.GetColor(Color.Red)
                            tmpString &= Me.GetBold(True)
                            tmpString &= EscapeRtf(MyBase.Text.Substring(i, 1))
                            Me.SetTextValid(False)
                        Case 2
                            tmpString &= Me.GetColor(Color.Green)
                            tmpString &= Me.GetBold(True)
                            tmpString &= MyBase.Text.Substring(start, 2)
                            Me.myData.Add(47)
                            zeichenAnzahl = zeichenAnzahl + 1
                        Case 3
                            tmpString &= Me.GetColor(Color.Red)
                            tmpString &= Me.GetBold(True)
                            tmpString &= EscapeRtf(MyBase.Text.Substring(start, i - start + 1))
                            Me.SetTextValid(False)
                        Case 4
                            tmpString &= Me.GetColor(Color.Green)
                            tmpString &= Me.GetBold(True)
                            tmpString &= MyBase.Text.Substring(start, i - start + 1)
                            ' The last two characters of tmpString are the hex digits just
                            ' appended, so this yields the escape's byte, e.g. 65 for "/x41".
                            Me.myData.Add(Byte.Parse(tmpString.Substring(tmpString.Length - 2, 2), System.Globalization.NumberStyles.AllowHexSpecifier))
                            zeichenAnzahl = zeichenAnzahl + 1
                    End Select
                    TokenFertig = False
                    ' At the limit the loop stops and the rest of the text is left out of the new
                    ' RTF, so it disappears from the box: with MaxCharacters 3, "ab/x41c" keeps
                    ' "ab/x41" and drops "c".
                    If (Me.myMaxZeichen > 0) Then
                        If zeichenAnzahl >= myMaxZeichen Then Exit For
                    End If
                End If
            Next i
        End If
        myBold = False
        myColor = Color.Black
        ' Invalid text leaves Data.All as Nothing rather than a partial byte list.
        If myTextValid = False Then
            Me.myData.Clear()
        End If
        ' Reattached so later Adds from code show up in the text again.
        AddHandler myData.NewDataAdded, AddressOf DataToText
        myRtfHeader &= tmpString
        myRtfHeader &= "}"
        ' Assigning Rtf raises TextChanged; detaching the handler keeps that assignment from
        ' starting another parse.
        RemoveHandler TextChanged, AddressOf ValdavioRichTextBoxAscii_TextChanged
        Rtf = myRtfHeader
        AddHandler TextChanged, AddressOf ValdavioRichTextBoxAscii_TextChanged
        ' With CursorToEnd the caret goes after the last character and the box scrolls to it;
        ' otherwise it returns to where it was before the parse.
        If myCursorAnsEnde = True Then
            Me.SelectionStart = MyBase.Text.Length
            Me.ScrollToCaret()
        Else
            Me.SelectionStart = CaretPosition
        End If
    End Sub

    ''' <summary>
    ''' Returns "\b " or "\b0 " only when the wanted weight differs from the current run and records
    ''' it; otherwise Nothing, which adds nothing when concatenated.
    ''' </summary>
    Private Function GetBold(ByVal TextBold As Boolean) As String
        GetBold = Nothing
        If (myBold <> TextBold) Then
            If (TextBold = True) Then
                GetBold = "\b "
            Else
                GetBold = "\b0 "
            End If
            myBold = TextBold
        End If
    End Function

    ''' <summary>
    ''' Compares by ARGB value and returns a colour-table code only on a change; a colour outside
    ''' the three in the table returns Nothing but still becomes current.
    ''' </summary>
    Private Function GetColor(ByVal TextColor As Color) As String
        GetColor = Nothing
        If (Me.myColor.ToArgb <> TextColor.ToArgb) Then
            Select Case TextColor.ToArgb
                Case Color.Black.ToArgb
                    GetColor = "\cf1 "
                Case Color.Red.ToArgb
                    GetColor = "\cf3 "
                Case Color.Green.ToArgb
                    GetColor = "\cf2 "
            End Select
            myColor = TextColor
        End If
    End Function

    '***********************************************************************
    ' Description: Paread the Text
    '***********************************************************************
    Private Sub ValdavioRichTextBoxAscii_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        ' Runs on every text change, whether typed, pasted or appended by DataToText.
        Call ParseText()
    End Sub

    '***********************************************************************
    ' Description: Set myTextValid
    '***********************************************************************
    Private Sub SetTextValid(ByVal TextValid As Boolean)
        ' The event is raised only when the value really changes.
        If (myTextValid <> TextValid) Then
            myTextValid = TextValid
            RaiseEvent TextValidChanged(Me, New RichTextBoxAscii.TextValidChangedEventArgs(myTextValid))
        End If
    End Sub

    '***********************************************************************
    ' PUBLIC PROPERTIES
    '***********************************************************************

    <Category("VALDAVIO")> _
    <DefaultValue(8)> _
    <Description("Number of bits on explicit input of an hexvalue.")> _
    <Browsable(True)> _
    Public Property Databits() As Integer
        Get
            Return myDatenbits
        End Get
        Set(ByVal Value As Integer)
            ' Only 5 to 8 are kept; any other value, e.g. 4 or 16, falls back to 8.
            Select Case Value
                Case 5, 6, 7, 8
                    myDatenbits = Value
                Case Else
                    myDatenbits = 8
            End Select
        End Set
    End Property

    <Category("VALDAVIO")> _
    <Description("TRUE if text syntax is ok.")> _
    <Browsable(False)> _
    Public ReadOnly Property TextValid() As Boolean
        Get
            Return myTextValid
        End Get
    End Property

    <Category("VALDAVIO")> _
    <Description("Integer array that contains the text as ASCII values.")> _
     <Browsable(False)> _
    Public Property Data() As DataCollection
        Get
            Return myData
        End Get
        Set(ByVal Value As DataCollection)
            ' The new collection is cleared and refilled by the next ParseText, which also
            ' attaches DataToText to it at the end.
            myData = Value
        End Set
    End Property

    <Browsable(True)> _
    <Description("Maximal number of permitted characters.")> _
    <Category("VALDAVIO")> _
    <DefaultValue(0)> _
    Public Property MaxCharacters() As Integer
        Get
            Return myMaxZeichen
        End Get
        Set(ByVal value As Integer)
            ' Negative limits become 0, which ParseText treats as no limit.
            If value < 0 Then
                myMaxZeichen = 0
            Else
                myMaxZeichen = value
            End If
        End Set
    End Property

    <Category("VALDAVIO")> _
     <DefaultValue(False)> _
      <Browsable(True)> _
    <Description("Set the cursor behind last character.")> _
    Property CursorToEnd() As Boolean
        Get
            Return myCursorAnsEnde
        End Get
        Set(ByVal value As Boolean)
            myCursorAnsEnde = value
        End Set
    End Property

    '***********************************************************************
    ' EVENT ARGUMENT CLASSES
    '***********************************************************************

    Public Class NewDataAddedEventArgs
        Inherits System.EventArgs
        Private myNewData() As Byte
        Public Sub New(ByVal NewData() As Byte)
            ' Keeps the array it is given; for AddRange this is the caller's own array.
            myNewData = NewData
        End Sub
        Public ReadOnly Property NewData() As Byte()
            Get
                NewData = myNewData
            End Get
        End Property

    End Class

    Public Class TextValidChangedEventArgs
        Inherits System.EventArgs
        Private myTextValid As Boolean
        Public Sub New(ByVal TextValid As Boolean)
            myTextValid = TextValid
        End Sub
        Public ReadOnly Property TextValid() As Boolean
            Get
                TextValid = myTextValid
            End Get
        End Property
    End Class

    '======================================================
    Public Class DataCollection

        '***********************************************************************
        ' PRIVATE FIELDS
        '***********************************************************************
        Private myData() As Byte

        '***********************************************************************
        ' EVENTS
        '***********************************************************************

        Public Event NewDataAdded(ByVal sender As Object, ByVal e As NewDataAddedEventArgs)

        '***********************************************************************
        ' CONSTRUCTOR
        '***********************************************************************

        Public Sub New()
            ' Nothing rather than an empty array marks an empty collection; Add and AddRange check
            ' for it.
            myData = Nothing
        End Sub

        '***********************************************************************
        ' PUBLIC METHODS
        '***********************************************************************
        ' Description: Neuen Wert anfuegen
        '***********************************************************************
        Public Sub Add(ByVal Value As Byte)
            ' Each call grows the array by one with ReDim Preserve: from Nothing, size stays 0, so
            ' ReDim myData(0) makes one slot.
            Dim size As Integer
            If Not (IsNothing(Me.myData)) Then
                size = Me.myData.Length
            End If
            ReDim Preserve Me.myData(size)
            Me.myData(size) = Value
            ' The event carries only the new byte, so DataToText appends just that byte's text.
            RaiseEvent NewDataAdded(Me, New NewDataAddedEventArgs(New Byte() {Value}))
        End Sub

        '***********************************************************************
        ' Description: Neuen Arrayvektor anfuegen
        '***********************************************************************
        Public Sub AddRange(ByVal Values As Byte())
            Dim i As Integer
            If Not (IsNothing(Me.myData)) Then
                i = Me.myData.Length
            End If
            Dim j As Integer
            If Not (IsNothing(Values)) Then
                j = Values.Length
            End If
            ' Upper bound i + j - 1 gives i + j elements: 3 stored plus 2 new gives ReDim (4),
            ' five slots, and the new bytes are copied from index 3.
            ReDim Preserve Me.myData(i + j - 1)
            Array.Copy(Values, 0, Me.myData, i, j)
            RaiseEvent NewDataAdded(Me, New NewDataAddedEventArgs(Values))
        End Sub

        '***********************************************************************
        ' Description: Loeschen der Klassenvariable
        '***********************************************************************
        Public Sub Clear()
            ' No event is raised, so the text is unchanged; All returns Nothing afterwards.
            myData = Nothing
        End Sub

        '***********************************************************************
        ' PUBLIC PROPERTIES
        '***********************************************************************

        Public ReadOnly Property All() As Byte()
            Get
                ' Returns the internal array itself, so changes made through it alter the
                ' collection without raising NewDataAdded.
                All = myData
            End Get
        End Property

    End Class

End Class
End Namespace
