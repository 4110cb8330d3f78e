' Shows one hardware module of a scanned rack as a tile and opens the module's test and
' calibration windows. The constructor only stores the scan data. OnLoad turns type and code into
' label, description, revision and channel count through getModulDaten, then sizes the tile and
' builds a context menu whose items and default double-click action depend on that type and code.
' Each Show method creates its window once, keeps it in a field and usually in myFormList, and
' reuses it while it is not disposed. Most test windows first call AskForMelvaDexStop and raise
' _windowCount, and their close path runs through StartMelvaDex, which lowers the count and
' restarts the MelvaDex when it reaches zero.
Imports ADwin.Driver
Imports Valdavio.RichTextBoxAscii

Partial Public Class basisModul
    Inherits leerModul
    Implements IBasismodulDaten


#Region "Deklarations"
    ''' <summary>
    ''' State of the main LED box, drawn by pbxLed_Paint. Clicks on the LED cycle it. For CPU tiles,
    ''' ModulTimer_Tick also toggles it between off and green on every tick. OnLoad resets this
    ''' field and myLed2 to off.
    ''' </summary>
    Private myLed As LedZustaende
    Private myLed2 As LedZustaende
    ''' <summary>
    ''' InitContexMenu sets this to True for codes that stand for several hardware variants. OnLoad
    ''' clears it before calling InitContexMenu, so the value always reflects the most recent menu
    ''' build. Other code reads and writes it through the ModulUnklar property.
    ''' </summary>
    Private myModulUnklar As Boolean
    Private myModuladresse As Int32
    Private myModulcode As Int32
    Private myModulseriennummer As String
    Private myPositionX As Int32
    Private myPositionY As Int32
    Private myModulBeschreibung As String
    Private myModulBezeichner As String
    ''' <summary>
    ''' Single revision letter shown as "REV." followed by this character. getModulDaten assigns
    ''' one-character string literals such as "A" or "-", which are converted to that character. The
    ''' CPU case stores vbNullChar, but OnLoad hides the revision label for CPU tiles.
    ''' </summary>
    Private myModulRevision As Char
    Private myModulTypBeschreibung As String
    ''' <summary>
    ''' Windows opened from this tile. Dispose, CloseAllForms and the Verbindungszustand setter walk
    ''' this list. The setter casts every entry to IVerbindung, so anything added here must be a
    ''' Form that also implements that interface. ClearFormList removes disposed entries of one type
    ''' before a new window of that type is added. Windows added without that call stay in the list
    ''' after they are disposed.
    ''' </summary>
    Private myFormList As System.Collections.ArrayList = New System.Collections.ArrayList(0)
    Private myMenu As ContextMenu
    'Modulfenster als Deklarationen für mehrmaliges Aufrufen
    Private myAin As Ain
    Private myAinCalibration As AinKali
    Private myAdwinSystem As ADwinSystem
    Private myAout As Aout
    Private myAoutCalibration As AoutKalib
    Private myCpu As Cpu
    Private myDio32 As Dio32
    Private myDio8D12 As DIO8_D12
    Private myIOLevelController As IOLevelController
    Private myModultyp As Parameter.Modultypen
    Private myRSxxx As RSxxx
    Private myScan As IScan
    Private myScanResults As IScanResults
    Private myRsTokenProvider As IRsToken
    ''' <summary>
    ''' Size read in the constructor. OnLoad doubles its width for double modules and then applies
    ''' it to the tile. For example, a base width of 40 becomes 80.
    ''' </summary>
    Private myBaseSize As Size
    Private myThermo As Thermo
    Private myThermo2 As Thermo2
    ''' <summary>
    ''' True while this tile holds the single RS token from myRsTokenProvider. ShowRSxxx asks the
    ''' provider only while the flag is False. RSxxxClosed hands the token back and clears the flag.
    ''' As a result, one open and close pair takes and returns exactly one token.
    ''' </summary>
    Private myRsToken As Boolean
    ''' <summary>
    ''' Channel count from getModulDaten. KanalanzahlAendern replaces it when Thermo2 reports
    ''' unknown AIN modules. ShowSSI, ShowCnt, ShowCan and ShowAnalogInputs treat 0 as "nothing to
    ''' open". Cnt1632, Ain and AinKalibrierung2 receive the value as a constructor argument.
    ''' </summary>
    Private myModulkanalanzahl As Int32
    Private myStorage As Storage
    Private myCnt1632 As Cnt1632
    Private mySSI3 As SSI
    Private myAinCalibration2 As AinKalibrierung2
    Private myIOLevelView As IOLevelView
    Private myCO4 As CO4
    Private myAout116 As Aout116
    Private _cnt As CNT
    Private _can As CAN
    ''' <summary>
    ''' Number of test windows opened through AskForMelvaDexStop that still count as open. It is
    ''' incremented only when a window goes from hidden or new to shown, and decremented in
    ''' StartMelvaDex. Zero decides both whether the stop prompt appears and whether the MelvaDex is
    ''' restarted.
    ''' </summary>
    Private _windowCount As Integer
    Private myProcessorType As ADwin.Driver.ProcessorType


#End Region ' Deklarations
#Region "Events"

    ''' <summary>
    ''' Raised by SetModultyp after the scan results have received a variant code. The event args
    ''' carry only the slot, so listeners look up the new code themselves.
    ''' </summary>
    Public Event ModulcodeGeandert(ByVal Sender As Object, ByVal e As ModulCodeChangedEventArgs)
    Public Event VerbindungGestoert(ByVal Sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised again from KanalanzahlAendern with the original sender, after the local count has
    ''' been updated. Listeners therefore already see the new value through Modulkanalanzahl.
    ''' </summary>
    Public Event KanalanzahlGeaendert(ByVal Sender As Object, ByVal e As KanalanzahlGeaendertEventArgs)
    ''' <summary>
    ''' Hides the control's own DoubleClick. The default actions that InitContexMenu attaches with
    ''' AddHandler DoubleClick therefore go to this event. basisModul_DoubleClick forwards a real
    ''' double click of the tile into it, and RaiseDoubleClick lets other code fire it. The
    ''' calibration methods remove and restore the analog default actions on this event.
    ''' </summary>
    Public Shadows Event DoubleClick(ByVal Sender As Object, ByVal e As EventArgs) 'Überschattung


#End Region 'Events
    ''' <summary>
    ''' Stores the scan data through the properties and fields. Label texts, layout, LEDs and the
    ''' menu are set up later in OnLoad, which reads the values stored here.
    ''' </summary>
    Public Sub New(ByVal Slot As Int32, _
    ByVal Modultyp As Parameter.Modultypen, _
    ByVal Modulcode As Int32, _
    ByVal Moduladresse As Int32, _
    ByVal Seriennummer As String, _
    ByVal Modulsteckplatz As Int32, _
    ByVal PositionX As Int32, _
    ByVal PositionY As Int32, _
    ByRef Adwin As ADwinSystem, _
    ByVal Scan As IScan, _
    ByVal ScanResults As IScanResults, _
    ByVal RsTokenProvider As IRsToken, _
    ByRef Verbindungszustand As Parameter.VerbindungsZustaende)
        MyBase.New(Slot, Verbindungszustand)
        ' Taken before InitializeComponent runs, so it holds the size the base constructor left.
        ' OnLoad works from this value rather than from whatever size the tile has by then.
        myBaseSize = Me.Size
        InitializeComponent()
        myPositionX = PositionX
        myPositionY = PositionY
        ' These setters only store type and code. The texts and the channel count they map to are
        ' filled in by getModulDaten during OnLoad.
        Me.Modultyp = Modultyp
        Me.Modulcode = Modulcode
        Me.Moduladresse = Moduladresse
        Me.Modulseriennummer = Seriennummer
        myAdwinSystem = Adwin
        myScan = Scan
        myScanResults = ScanResults
        myRsTokenProvider = RsTokenProvider
        Me.Verbindungszustand = Verbindungszustand
    End Sub
#Region "Dispose"
    ' - die Fenster, die von diesem Modul aufgerufen werden, sollen ebenfalls geschlossen werden.
    Private Sub basisModul_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' Disposes every window in myFormList when the tile itself is disposed. The empty Catch
        ' ends the loop at the first entry whose cast or Dispose throws, and entries after it are
        ' left as they are. TrimToSize only shrinks the list's capacity and does not change Count.
        Try
            myFormList.TrimToSize()
            For i As Int32 = 0 To myFormList.Count - 1
                CType(myFormList.Item(i), Form).Dispose()
            Next
        Catch
        End Try
    End Sub
#End Region ' Dispose
#Region "Paint Methods and Init"
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' The LED state fields are only changed elsewhere, for example by a click. Nothing
        ' there redraws the boxes, so new LED colours appear when the tile
        ' paints and invalidates them here.
        pbxLed.Invalidate()
        pbxLed2.Invalidate()
        pbxLed3.Invalidate()

        ' Draws the module address for every type except CPU. The text is centred horizontally,
        ' and vertically within the 30-pixel band that starts at y 160. OnLoad places the revision
        ' label just above that same y. Example: a tile 60 wide with a text measuring 20 by 14
        ' gives zLeft (60 - 20) / 2 = 20 and zTop 160 + (30 - 14) / 2 = 168.
        If myModultyp <> Parameter.Modultypen.CPU Then
            'Moduladresse
            Dim Text As String
            Dim zFont As Font
            Dim zText As SizeF
            Dim zLeft As Single
            Dim zTop As Single
            ' For EXT codes 9, 15 and 21 this yields two addresses, for example "5;6". These are
            ' the same EXT codes that IsDoubleModule treats as double-width tiles.
            Text = Me.GetStringAdresse
            zFont = Me.Font
            zText = e.Graphics.MeasureString(Text, zFont)
            zLeft = (System.Convert.ToSingle(Width) - zText.Width) / 2
            zTop = 160 + (30 - zText.Height) / 2
            e.Graphics.DrawString(Text, zFont, Brushes.Black, zLeft, zTop)
        End If

    End Sub
    ''' <summary>
    ''' Completes setup once the tile is loaded: LED states, extra LED painting, texts, position and
    ''' size, label and LED layout, the context menu and the CPU blink timer. getModulDaten runs
    ''' before the layout because the labels use its results and it hides pbxLed for a few codes. It
    ''' also runs before InitContexMenu, whose window titles use the label.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' Starts the window count at zero. Afterwards only the Show and calibration methods and
        ' StartMelvaDex change it.
        _windowCount = 0
        myLed = LedZustaende.Aus
        myLed2 = LedZustaende.Aus
        ' Only the storage module gets painted second and third LEDs; for other tiles those boxes
        ' get no Paint handler here. pbxLed2_Click is wired for every tile, though, so myLed2 can
        ' still change where that LED is not drawn.
        If Modultyp = Parameter.Modultypen.DIO And _
        Modulcode = 21 Then 'Massenspeicher
            AddHandler pbxLed2.Paint, AddressOf pbxLed2_Paint
            AddHandler pbxLed3.Paint, AddressOf pbxLed3_Paint
        End If

        Me.getModulDaten(myModultyp, myModulcode, myModulTypBeschreibung, myModulBeschreibung, _
                         myModulBezeichner, myModulRevision, myModulkanalanzahl)
        myModulUnklar = False
        'Position des Moduls und Größe einstellen
        Me.Location = New Point(myPositionX, myPositionY)
        ' Double modules occupy two slots, so the tile is twice as wide. The labels and LEDs below
        ' are then laid out against the doubled Width.
        If Me.DoubleModule Then
            myBaseSize.Width = 2 * myBaseSize.Width
        End If
        Me.Size = myBaseSize
        'Labels
        With labBezeichner
            .Location = New Point(1, 1)
            .Width = Me.Width - 2
            .Text = myModulBezeichner
        End With
        With labRevision
            .Visible = Not (myModultyp = Parameter.Modultypen.CPU)
            ' Sets the label's bottom edge one pixel above y 160, where OnPaint starts the address
            ' band.
            .Location = New Point(1, 160 - .Height - 1)
            .Width = Me.Width - 2
            .Text = "REV." & myModulRevision
        End With
        'LEDs
        pbxLed.Left = CType((Me.Width - pbxLed.Width) / 2, System.Int32)
        ' The second LED sits 14 pixels to the right of centre. The first and third share the
        ' centre line.
        pbxLed2.Left = CType((Me.Width - pbxLed2.Width) / 2, System.Int32) + 14
        pbxLed3.Left = CType((Me.Width - pbxLed3.Width) / 2, System.Int32)
        If Me.myModultyp <> Parameter.Modultypen.CPU Then
            ToolTip1.SetToolTip(Me.pbxLed, "Click to set LED")
        End If

        ' Built after myModulUnklar has been cleared, because the menu may set it again for
        ' unclear codes.
        InitContexMenu()
        ' Only CPU tiles blink. ModulTimer_Tick also checks the type, so a running timer on
        ' another tile would change nothing.
        Me.ModulTimer.Enabled = (myModultyp = Parameter.Modultypen.CPU)
        Invalidate()
    End Sub
    ''' <summary>
    ''' Clicks on the labels and the LED are forwarded to the base click handler, so they select the
    ''' tile like a click on its background. Test windows wire their ModulAusgewaehlt event to this
    ''' same method, and the menu's Popup event does too.
    ''' </summary>
    Protected Overloads Sub basisModul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles labBezeichner.Click, pbxLed.Click, labRevision.Click
        leerModul_Click(sender, e)
    End Sub
#End Region ' Paint Methods and Init
    'Verbindungsfehler:
    Private Sub VerbindungGestoertHandler(ByVal sender As Object, _
ByVal e As EventArgs)
        ' Assigning through the property passes the state to every listed window and raises
        ' VerbindungGestoert. If the state is already Gestoert, the assignment does nothing.
        Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
    End Sub
    'Kanalanzahl eines fehlerhaften Moduls ändern
    Private Sub KanalanzahlAendern(ByVal sender As System.Object, _
    ByVal e As KanalanzahlGeaendertEventArgs)
        ' Called when a Thermo2 window reports unknown AIN modules. The new count replaces the one
        ' from getModulDaten and is then announced to listeners of this tile.
        myModulkanalanzahl = e.Kanalanzahl
        RaiseEvent KanalanzahlGeaendert(sender, e)
    End Sub
#Region "AIN-Module an Thermo2 weitergeben"
    ''' <summary>
    ''' Passes the current list of AIN modules to the Thermo2 window of EXT codes 101 to 108,
    ''' whether that window is shown or hidden. If no Thermo2 window was ever created, the list is
    ''' dropped. ShowThermo2 reads the main window's list only to decide whether to show its window.
    ''' </summary>
    Public Overrides Sub ModulGeaendert(ByVal AinModule() As Int32)
        If myModultyp = Parameter.Modultypen.EXT Then
            Select Case Modulcode
                Case 101 To 108 'Thermo2
                    If Not IsNothing(myThermo2) Then myThermo2.SetAinModules(AinModule)
            End Select
        End If
    End Sub
#End Region ' AIN-Module an Thermo2 weitergeben
#Region "Double Click Einrichten"
    ''' <summary>
    ''' Lets other code trigger this tile's default action as if it had been double-clicked; the
    ''' sender is the tile itself.
    ''' </summary>
    Public Sub RaiseDoubleClick()
        RaiseEvent DoubleClick(Me, New System.EventArgs)
    End Sub
    ''' <summary>
    ''' Forwards a real double click of the control to the shadowing event, so the handlers attached
    ''' in InitContexMenu run.
    ''' </summary>
    Private Sub basisModul_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        RaiseEvent DoubleClick(sender, e)
    End Sub

#End Region ' Double Click Einrichten
#Region "Properties"

    ''' <summary>
    ''' Closes and disposes every window in myFormList. Closing a window can run this tile's
    ''' handlers for it, such as SubFormClosing_Handler with its MelvaDex restart, or RSxxxClosed
    ''' with its token return.
    ''' </summary>
    Friend Sub CloseAllForms()
        'Alle geöffneten Fenster schliessen.
        If Not IsNothing(myFormList) Then
            For Each myForm As Form In myFormList
                myForm.Close()
                myForm.Dispose()
            Next
        End If
    End Sub
    ''' <summary>
    ''' Formats the address for display. EXT codes 9, 15 and 21 use two consecutive addresses and
    ''' show both; for example, address 12 gives "12;13". Every other case shows the single number,
    ''' including the PRO2 codes that IsDoubleModule reports as double.
    ''' </summary>
    Friend Overloads Shared Function GetStringAdresse(ByVal Modultyp As Parameter.Modultypen, ByVal Modulcode As Int32, ByVal Moduladresse As Int32) As String
        Dim a As String = Nothing
        Select Case Modultyp
            Case Parameter.Modultypen.EXT
                Select Case Modulcode
                    Case 9, 15, 21
                        a = String.Format("{0:d};{1:d}", Moduladresse, Moduladresse + 1)
                    Case Else
                        a = Moduladresse.ToString
                End Select
            Case Else
                a = Moduladresse.ToString
        End Select

        Return a
    End Function
    ''' <summary>
    ''' Instance form used by OnPaint; it reads this tile's own type, code and address.
    ''' </summary>
    Friend Overloads Function GetStringAdresse() As String
        Return GetStringAdresse(myModultyp, myModulcode, myModuladresse)
    End Function
    ''' <summary>
    ''' Decides whether a module spans two slots. Only the listed PRO2 codes and EXT codes 9, 15 and
    ''' 21 return True; any other type returns False. OnLoad reads the result through DoubleModule
    ''' to double the tile width.
    ''' </summary>
    Friend Shared Function IsDoubleModule(ByVal Modultyp As Parameter.Modultypen, ByVal Modulcode As Int32) As Boolean
        Dim a As Boolean = False
        Select Case Modultyp
            Case Parameter.Modultypen.PRO2
                Select Case Modulcode
                    Case 3587, 3589, 3636, 3637, 4101, 8194
                        a = True
                    Case Else
                        a = False
                End Select
            Case Parameter.Modultypen.EXT
                Select Case Modulcode
                    Case 9, 15, 21
                        a = True
                    Case Else
                        a = False
                End Select
            Case Else
                a = False
        End Select
        Return a
    End Function
    ''' <summary>
    ''' Looks up display data for a type and code and returns it through the ByRef parameters. Each
    ''' branch writes all five outputs, so no field from an earlier lookup survives. An unknown code
    ''' within a known type gets " - ", "Unknown", "-" and 0. An unknown type gets " - " for all
    ''' texts. Labels use vbLf to split into lines, and ShowThermo2 removes it again for a window
    ''' title.
    ''' </summary>
    Private Sub getModulDaten(ByVal Typ As Parameter.Modultypen, _
    ByVal Code As Int32, _
    ByRef TypBeschreibung As String, _
    ByRef Beschreibung As String, _
    ByRef Bezeichner As String, _
    ByRef Revision As Char, _
    ByRef Kanalanzahl As Int32)
        'Modulbezeichnung und Beschreibung einstellen:
        Select Case Typ
            ' The channel counts written in this table decide which windows can open. Entries with
            ' 0 open none of the windows that test for zero, namely SSI, CNT, CAN and analog
            ' inputs.
            Case Parameter.Modultypen.DIO 'DIO-Module
                TypBeschreibung = "DIO"
                Select Case Code
                    Case 1
                        Bezeichner = "DIO" & vbLf & "32"
                        Beschreibung = "Digital in- and output"
                        Revision = "A"c
                        Kanalanzahl = 32
                    Case 2
                        Bezeichner = "OPT" & vbLf & "16"
                        Beschreibung = "Optically decoupled digital inputs"
                        Revision = "A"c
                        Kanalanzahl = 16
                    Case 10
                        Bezeichner = "DIO" & vbLf & "32"
                        Beschreibung = "Digital in- and outputs"
                        Revision = "B"c
                        Kanalanzahl = 32
                    Case 11
                        Bezeichner = "CO" & vbLf & "4D"
                        Beschreibung = "Incremental and up/down counter, PWM analysis, SSI decoder, 32 bit"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 12
                        Bezeichner = "CO" & vbLf & "4T"
                        Beschreibung = "Incremental and up/down counter, PWM analysis, SSI decoder, 32 bit"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 13
                        Bezeichner = "CO" & vbLf & "4I"
                        Beschreibung = "COUNTER-CO4 I"
                        Beschreibung = "Incremental and up/down counter, PWM analysis, SSI decoder, 32 bit, optically decoupled"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 14
                        Bezeichner = "CNT" & vbLf & "16/32"
                        Beschreibung = "Incremental counter, 32 bit"
                        Revision = "B"c
                        Kanalanzahl = 16
                    Case 15
                        Bezeichner = "OPT" & vbLf & "16"
                        Beschreibung = "Optically decoupled digital inputs"
                        Revision = "B"c
                        Kanalanzahl = 16
                    Case 16
                        Bezeichner = "CNT" & vbLf & "16/32I"
                        Beschreibung = "Incremental counter, 32 bit, optically decoupled"
                        Revision = "A"c
                        Kanalanzahl = 16
                    Case 20
                        Bezeichner = "COM" & vbLf & "01"
                        Beschreibung = "-"
                        Revision = "A"
                        Kanalanzahl = 0
                    Case 21
                        Bezeichner = "Storage"
                        Beschreibung = "Removable mass storage"
                        Revision = "A"
                        Kanalanzahl = 0

                    Case 22
                        Bezeichner = "TAKT"
                        Beschreibung = "-"
                        Revision = "A"
                        Kanalanzahl = 0
                    Case 23
                        Bezeichner = "DIO" & vbLf & "IKV"
                        Beschreibung = "Businterface for IK400V"
                        Revision = "A"c
                        Kanalanzahl = 32
                    Case 31
                        Bezeichner = "CNT..."
                        Beschreibung = "Counter"
                        Revision = "A"c
                        Kanalanzahl = 0
                    Case 32
                        Bezeichner = "COMP" & vbLf & "16"
                        Beschreibung = "Comparator inputs"
                        Revision = "A"c
                        Kanalanzahl = 16
                    Case 33
                        Bezeichner = "REL" & vbLf & "16"
                        Beschreibung = "Relay outputs"
                        Revision = "A"c
                        Kanalanzahl = 16
                    Case 34
                        Bezeichner = "TRA" & vbLf & "16"
                        Beschreibung = "Transistor outputs"
                        Revision = "A"c
                        Kanalanzahl = 16
                    Case 37
                        Bezeichner = "OPT" & vbLf & "32"
                        Beschreibung = "Optically decoupled digital inputs"
                        Revision = "A"c
                        Kanalanzahl = 32
                    Case 63
                        Bezeichner = "PWM"
                        Beschreibung = "PWM synthesis"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 62
                        Bezeichner = "SPEC."
                        Beschreibung = "Custom module"
                        Revision = "-"
                        Kanalanzahl = 0

                    Case 101
                        Bezeichner = "PWM" & vbLf & "4"
                        Beschreibung = "PWM synthesis"
                        Revision = "A"
                        Kanalanzahl = 4

                    Case 102
                        Bezeichner = "PWM" & vbLf & "4-I"
                        Beschreibung = "PWM Synthesis, optically decoupled"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 103
                        Bezeichner = "CNT" & vbLf & "VR4"
                        Beschreibung = "Up/Down counter, 32 bit"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 104
                        Bezeichner = "CNT" & vbLf & "VR4-I"
                        Beschreibung = "Up/Down counter, 32 bit, optically decoupled"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 105
                        Bezeichner = "CNT" & vbLf & "PW4"
                        Beschreibung = "PWM analysis, 32 bit"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 106
                        Bezeichner = "CNT" & vbLf & "PW4-I"
                        Beschreibung = "PWM analysis, 32 bit, optically decoupled"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 107
                        Bezeichner = "CNT" & vbLf & "16/16"
                        Beschreibung = "Incremental counter, 16 bit"
                        Revision = "A"c
                        Kanalanzahl = 16
                    Case 108
                        Bezeichner = "CNT" & vbLf & "16/16-I"
                        Beschreibung = "Incremental counter, 16 bit, optically decoupled"
                        Revision = "A"c
                        Kanalanzahl = 16
                    Case 109
                        Bezeichner = "CNT" & vbLf & "8/32"
                        Beschreibung = "Incremental counter, 32 bit"
                        Revision = "A"c
                        Kanalanzahl = 8
                    Case 110
                        Bezeichner = "CNT" & vbLf & "8/32-I"
                        Beschreibung = "Incremental counter, 32 bit, optically decoupled"
                        Revision = "A"c
                        Kanalanzahl = 8
                    Case 111
                        Bezeichner = "CNT" & vbLf & "VR2PW2"
                        Beschreibung = "Incremental and up/down counter, 32 bit"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 112
                        Bezeichner = "CNT" & vbLf & "VR2PW2-I"
                        Beschreibung = "Incremental and up/down-counter, 32 bit, optically decoupled"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 113
                        Bezeichner = "CNT" & vbLf & "8/32L"
                        Beschreibung = "Incremental counter, 32 bit, latch"
                        Revision = "A"c
                        Kanalanzahl = 8
                    Case 114
                        Bezeichner = "CNT" & vbLf & "8/32L-I"
                        Beschreibung = "Incremental counter, 32 bit, latc, optically decoupled"
                        Revision = "A"c
                        Kanalanzahl = 8
                    Case 115
                        Bezeichner = "CNT" & vbLf & "VR4L"
                        Beschreibung = "Up/Down counter, 32 bit, latch"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 116
                        Bezeichner = "CNT" & vbLf & "VR4L-I"
                        Beschreibung = "Up/Down counter, 32 bit, latch, optically decoupled"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case Else
                        Bezeichner = " - "
                        Beschreibung = "Unknown"
                        Revision = "-"
                        Kanalanzahl = 0
                End Select
            Case Parameter.Modultypen.ADC
                TypBeschreibung = "ADC"
                Select Case Code
                    ' Codes 1, 4 and 5 have a count of 0 because InitContexMenu treats them as
                    ' unclear. It offers variants 100 to 105 instead, and each variant has its own
                    ' count further down.
                    Case 1
                        Bezeichner = "AIN" & vbLf & "12"
                        Beschreibung = "12-BIT ADC"
                        Revision = "A"c
                        Kanalanzahl = 0
                    Case 2
                        Bezeichner = "AIN" & vbLf & "8/16"
                        Beschreibung = "16-BIT ADC"
                        Revision = "A"c
                        Kanalanzahl = 8
                    Case 3
                        Bezeichner = "?"
                        Beschreibung = "12-BITADC"
                        Revision = "A"c
                        Kanalanzahl = 0
                    Case 4
                        Bezeichner = "AIN" & vbLf & "F12"
                        Beschreibung = "FAST 12-BIT ADC"
                        Revision = "A"c
                        Kanalanzahl = 0
                    Case 5
                        Bezeichner = "AIN" & vbLf & "F16"
                        Beschreibung = "FAST 16-BIT ADC"
                        Revision = "A"c
                        Kanalanzahl = 0
                    Case 7
                        Bezeichner = "AIN" & vbLf & "F8/16" & vbLf & "200kHz"
                        Beschreibung = "FAST 16-BIT ADC"
                        Revision = "A"c
                        Kanalanzahl = 8
                    Case 8
                        Bezeichner = "AIN" & vbLf & "8/12"
                        Beschreibung = "12-BIT ADC"
                        Revision = "B"c
                        Kanalanzahl = 8
                    Case 9
                        Bezeichner = "AIN" & vbLf & "8/16"
                        Beschreibung = "16-BIT ADC"
                        Revision = "B"c
                        Kanalanzahl = 8
                    Case 10
                        Bezeichner = "AIN" & vbLf & "32/12"
                        Beschreibung = "12-BIT ADC"
                        Revision = "B"c
                        Kanalanzahl = 16
                    Case 11
                        Bezeichner = "AIN" & vbLf & "32/16"
                        Beschreibung = "16-BIT ADC"
                        Revision = "B"c
                        Kanalanzahl = 16
                    Case 15
                        Bezeichner = "AIN" & vbLf & "F4/14"
                        Beschreibung = "FAST 14-BIT ADC"
                        Revision = "B"c
                        Kanalanzahl = 4
                    Case 16
                        Bezeichner = "AIN" & vbLf & "F8/14"
                        Beschreibung = "FAST 14-BIT ADC"
                        Revision = "B"c
                        Kanalanzahl = 8
                    Case 18
                        Bezeichner = "AINFx" & vbLf & "Spez."
                        Beschreibung = "UNKNOWN"
                        Revision = "A"c
                        Kanalanzahl = 0
                    Case 19
                        Bezeichner = "AIN" & vbLf & "F8/16"
                        Beschreibung = "FAST 16-BIT ADC 100kHz"
                        Revision = "B"c
                        Kanalanzahl = 8
                    Case 20
                        Bezeichner = "AIN" & vbLf & "F8/16"
                        Beschreibung = "FAST 16-BIT ADC 200kHz"
                        Revision = "B"c
                        Kanalanzahl = 8
                    Case 21
                        Bezeichner = "AIN" & vbLf & "8/14"
                        Beschreibung = "14-BIT ADC"
                        Revision = "A"c
                        Kanalanzahl = 8
                    Case 22
                        Bezeichner = "AIN" & vbLf & "8/16"
                        Beschreibung = "16-BIT ADC"
                        Revision = "C"c
                        Kanalanzahl = 8
                    Case 23
                        Bezeichner = "AIN" & vbLf & "32/14"
                        Beschreibung = "14-BIT ADC"
                        Revision = "A"c
                        Kanalanzahl = 16
                    Case 24
                        Bezeichner = "AIN" & vbLf & "32/16"
                        Beschreibung = "16-BIT ADC"
                        Revision = "C"c
                        Kanalanzahl = 16
                    Case 27
                        Bezeichner = "AIN" & vbLf & "F4/16"
                        Beschreibung = "FAST 16-BIT ADC 100kHz"
                        Revision = "B"c
                        Kanalanzahl = 4

                    Case 62
                        Bezeichner = "SPEC."
                        Beschreibung = "Custom module"
                        Revision = "-"
                        Kanalanzahl = 0

                    Case 100
                        Bezeichner = "AIN" & vbLf & "8/12"
                        Beschreibung = "12-BIT ADC"
                        Revision = "A"c
                        Kanalanzahl = 8
                    Case 101
                        Bezeichner = "AIN" & vbLf & "32/12"
                        Beschreibung = "12-BIT ADC"
                        Revision = "A"c
                        Kanalanzahl = 16
                    Case 102
                        Bezeichner = "AIN" & vbLf & "F4/12"
                        Beschreibung = "FAST 12-BIT ADC"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 103
                        Bezeichner = "AIN" & vbLf & "F8/12"
                        Beschreibung = "FAST 12-BIT ADC"
                        Revision = "A"c
                        Kanalanzahl = 8
                    Case 104
                        Bezeichner = "AIN" & vbLf & "F4/16"
                        Beschreibung = "16-BIT ADC"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 105
                        Bezeichner = "AIN" & vbLf & "F8/16"
                        Beschreibung = "16-BIT ADC"
                        Revision = "A"c
                        Kanalanzahl = 8
                    Case Else
                        Bezeichner = " - "
                        Beschreibung = "Unknown"
                        Revision = "-"
                        Kanalanzahl = 0
                End Select
            Case Parameter.Modultypen.DAC
                TypBeschreibung = "DAC"
                Select Case Code
                    Case 1, 2
                        Bezeichner = "AOUT" & vbLf & "16"
                        Beschreibung = "16-BIT DAC"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 4
                        Bezeichner = "AOUT" & vbLf & "4/16"
                        Beschreibung = "16-BIT DAC"
                        Revision = "B"c
                        Kanalanzahl = 4
                    Case 5
                        Bezeichner = "AOUT" & vbLf & "8/16"
                        Beschreibung = "16-BIT DAC"
                        Revision = "B"c
                        Kanalanzahl = 8
                    Case 6
                        Bezeichner = "AOUT" & vbLf & "4/16"
                        Beschreibung = "16-BIT DAC"
                        Revision = "C"c
                        Kanalanzahl = 4
                    Case 7
                        Bezeichner = "AOUT" & vbLf & "8/16"
                        Beschreibung = "16-BIT DAC"
                        Revision = "C"c
                        Kanalanzahl = 8
                    Case 33
                        Bezeichner = "AO16/8" & vbLf & "12Bit"
                        Beschreibung = "12-BIT DAC/ADC combination"
                        Revision = "A"
                        Kanalanzahl = 0
                    Case 62
                        Bezeichner = "SPEC."
                        Beschreibung = "Custom module"
                        Revision = "-"
                        Kanalanzahl = 0

                    Case 100
                        Bezeichner = "AOUT" & vbLf & "4/16"
                        Beschreibung = "16-BIT DAC"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 101
                        Bezeichner = "AOUT" & vbLf & "8/16"
                        Beschreibung = "16-BIT DAC"
                        Revision = "A"c
                        Kanalanzahl = 8
                    Case Else
                        Bezeichner = " - "
                        Beschreibung = "Unknown"
                        Revision = "-"
                        Kanalanzahl = 0
                End Select

            ' Defaults are set before the inner Select, so the known CPU codes only replace the
            ' label. An unknown CPU code keeps the " - " label and is described as "Unknown".
            Case Parameter.Modultypen.CPU
                TypBeschreibung = "CPU"
                Bezeichner = " - "
                Beschreibung = "Processor"
                Revision = vbNullChar
                Kanalanzahl = 0
                Select Case Code
                    Case 4
                        Bezeichner = "CPU" & vbLf & "T9"
                    Case 5
                        Bezeichner = "CPU" & vbLf & "T10"
                    Case 6
                        Bezeichner = "CPU" & vbLf & "T11"
                    Case 7
                        Bezeichner = "CPU" & vbLf & "T12"
                    Case Else
                        Beschreibung = "Unknown"
                        Revision = "-"
                        Kanalanzahl = 0
                End Select

            Case Parameter.Modultypen.EXT
                TypBeschreibung = "EXT"
                Select Case Code
                    Case 1, 2, 3
                        Bezeichner = "TC" & vbLf & " "
                        Beschreibung = "THERMOCOUPLE"
                        Revision = "-"
                        Kanalanzahl = 0
                    Case 4
                        Bezeichner = "AD" & vbLf & "boot"
                        Beschreibung = "BOOTLOADER"
                        Revision = "-"
                        Kanalanzahl = 0
                    Case 5, 6
                        Bezeichner = "PT" & vbLf & "100"
                        Beschreibung = "PT-100"
                        Revision = "-"
                        Kanalanzahl = 0
                    Case 8
                        Bezeichner = "RS" & vbLf & "232-2"
                        Beschreibung = "SERIAL PORT"
                        Revision = "A"c
                        Kanalanzahl = 2
                    Case 9
                        Bezeichner = "RS" & vbLf & "232-4"
                        Beschreibung = "SERIAL PORT"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 10
                        Bezeichner = "CAN" & vbLf & "1"
                        Beschreibung = "CAN-BUS"
                        Revision = "A"c
                        Kanalanzahl = 1
                    Case 11
                        Bezeichner = "CAN" & vbLf & "2"
                        Beschreibung = "CAN-BUS"
                        Revision = "A"c
                        Kanalanzahl = 2
                    Case 12
                        Bezeichner = "PROFI" & vbLf & "SL"
                        Beschreibung = "PROFIBUS SLAVE"
                        Revision = "A"c
                        Kanalanzahl = 1
                    Case 13
                        Bezeichner = "PROFI" & vbLf & "MA"
                        Beschreibung = "PROFIBUS MASTER"
                        Revision = "A"c
                        Kanalanzahl = 1
                    Case 14
                        Bezeichner = "RS" & vbLf & "485-2"
                        Beschreibung = "SERIAL PORT"
                        Revision = "A"c
                        Kanalanzahl = 2
                    Case 15
                        Bezeichner = "RS" & vbLf & "485-4"
                        Beschreibung = "SERIAL PORT"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 16
                        Bezeichner = "INTER" & vbLf & "BUS SL"
                        Beschreibung = "INTERBUS-SL"
                        Revision = "A"c
                        Kanalanzahl = 1
                    Case 18
                        Bezeichner = "CAN" & vbLf & "1LS"
                        Beschreibung = "CAN-BUS LS"
                        Revision = "A"c
                        Kanalanzahl = 1
                    Case 19
                        Bezeichner = "CAN" & vbLf & "2LS"
                        Beschreibung = "CAN-BUS LS"
                        Revision = "A"c
                        Kanalanzahl = 2
                    Case 20
                        Bezeichner = "RS" & vbLf & "422-2"
                        Beschreibung = "SERIAL PORT"
                        Revision = "A"c
                        Kanalanzahl = 2
                    Case 21
                        Bezeichner = "RS" & vbLf & "422-4"
                        Beschreibung = "SERIAL PORT"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 22
                        Bezeichner = "TC" & vbLf & "8 ISO"
                        Beschreibung = "THERMOCOUPLE"
                        Revision = "A"c
                        ' Hides the main LED for this code as a side effect of the lookup. PRO2
                        ' codes 3600 and 6660 do the same, and nothing in this class makes the LED
                        ' visible again.
                        pbxLed.Visible = False
                        Kanalanzahl = 8
                    Case 28
                        Bezeichner = "IRT" & vbLf & "CU"
                        Beschreibung = "PROFI-NET-IRT CU"
                        Revision = "A"c
                        Kanalanzahl = 1
                    Case 29
                        Bezeichner = "IRT" & vbLf & "FO"
                        Beschreibung = "PROFI-NET-IRT FO"
                        Revision = "A"c
                        Kanalanzahl = 1
                    Case 30
                        Bezeichner = "LS" & vbLf & "BUS-1"
                        Beschreibung = "SERIAL PORT"
                        Revision = "A"c
                        Kanalanzahl = 2
                    Case 31
                        Bezeichner = "LS" & vbLf & "BUS-2"
                        Beschreibung = "SERIAL PORT"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 62
                        Bezeichner = "SPEC."
                        Beschreibung = "Custom module"
                        Revision = "A"c
                        Kanalanzahl = 0
                    Case 101
                        Bezeichner = "TC" & vbLf & "4-J"
                        Beschreibung = "THERMOCOUPLE"
                        Revision = "A"c
                        Kanalanzahl = 4

                    Case 102
                        Bezeichner = "TC" & vbLf & "4-K"
                        Beschreibung = "THERMOCOUPLE"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 103
                        Bezeichner = "TC" & vbLf & "8-J"
                        Beschreibung = "THERMOCOUPLE"
                        Revision = "A"c
                        Kanalanzahl = 8
                    Case 104
                        Bezeichner = "TC" & vbLf & "8-K"
                        Beschreibung = "THERMOCOUPLE"
                        Revision = "A"c
                        Kanalanzahl = 8
                    Case 105
                        Bezeichner = "TC" & vbLf & "16-J"
                        Beschreibung = "THERMOCOUPLE"
                        Revision = "A"c
                        Kanalanzahl = 16
                    Case 106
                        Bezeichner = "TC" & vbLf & "16-K"
                        Beschreibung = "THERMOCOUPLE"
                        Revision = "A"c
                        Kanalanzahl = 16
                    Case 107
                        Bezeichner = "PT" & vbLf & "100-4"
                        Beschreibung = "PT-100"
                        Revision = "A"c
                        Kanalanzahl = 4
                    Case 108
                        Bezeichner = "PT" & vbLf & "100-8"
                        Beschreibung = "PT-100"
                        Revision = "A"c
                        Kanalanzahl = 8
                    Case Else
                        Bezeichner = " - "
                        Beschreibung = "Unknown"
                        Revision = "-"
                        Kanalanzahl = 0
                End Select

            ' PRO2 codes span a much wider numeric range than the other types. As in every Select
            ' Case, the first matching Case wins, so a code must not be listed both in a range and
            ' in a Case of its own above it.
            Case Parameter.Modultypen.PRO2
                TypBeschreibung = "PRO2"
                Select Case Code
                    Case 1
                        Bezeichner = "DIO" & vbLf & "32"
                        Beschreibung = "32 TTL Digital In- and Outputs"
                        Revision = "E"c
                        Kanalanzahl = 32
                    Case 2
                        Bezeichner = "CNT-T"
                        Beschreibung = "4 Counters, PWM-Analysis, 32 bit, TTL"
                        Revision = "E"c
                        Kanalanzahl = 4
                    Case 3
                        Bezeichner = "CNT-D"
                        Beschreibung = "4 Counters, PWM-Analysis, SSI decoder, 32 bit, differential"
                        Revision = "E"c
                        Kanalanzahl = 4
                    Case 4
                        Bezeichner = "CNT-I"
                        Beschreibung = "4 Counters, PWM-Analysis, 32 bit, isolated"
                        Revision = "E"c
                        Kanalanzahl = 4

                    Case 5
                        Bezeichner = "OPT" & vbLf & "16"
                        Beschreibung = "Optically decoupled digital inputs"
                        Revision = "E"c
                        Kanalanzahl = 16

                    Case 6
                        Bezeichner = "TRA" & vbLf & "16"
                        Beschreibung = "16 Transistor Outputs"
                        Revision = "E"c
                        Kanalanzahl = 16
                    Case 7
                        Bezeichner = "REL" & vbLf & "16"
                        Beschreibung = "16 Relay Outputs"
                        Revision = "E"c
                        Kanalanzahl = 16

                    Case 8
                        Bezeichner = "OPT" & vbLf & "32"
                        Beschreibung = "Optically decoupled digital inputs"
                        Revision = "E"c
                        Kanalanzahl = 16

                    Case 10
                        Bezeichner = "DIO" & vbLf & "32V2"
                        Beschreibung = "32 TTL Digital In- and Outputs"
                        Revision = "E"c
                        Kanalanzahl = 32
                    Case 11
                        Bezeichner = "DIO-8" & vbLf & "D12"
                        Beschreibung = "8 TTL and 12 Differential DigitalIn- and Outputs"
                        Revision = "E"c
                        Kanalanzahl = 20


                    Case 16
                        Bezeichner = "PWM" & vbLf & "16"
                        Beschreibung = "16 PWM-Outputs, 32 bit"
                        Revision = "E"c
                        Kanalanzahl = 16
                    Case 17
                        Bezeichner = "PWM" & vbLf & "16-I"
                        Beschreibung = "16 PWM-Outputs, 32 bit, optically decoupled"
                        Revision = "E"c
                        Kanalanzahl = 16

                    Case 21
                        Bezeichner = "DIO" & vbLf & "32-1"
                        Beschreibung = "32 TTL Digital In- and Outputs"
                        Revision = "E"c
                        Kanalanzahl = 32

                    Case 22
                        Bezeichner = "DIO" & vbLf & "32"
                        Beschreibung = "32 TTL Digital In- and Outputs"
                        Revision = "F"c
                        Kanalanzahl = 32

                    Case 32
                        Bezeichner = "COMP" & vbLf & "16"
                        Beschreibung = " "
                        Revision = "E"c
                        Kanalanzahl = 16
                    Case 33
                        Bezeichner = "SPI"
                        Beschreibung = " "
                        Revision = "E"c
                        Kanalanzahl = 1
                    Case 34
                        Bezeichner = "SPI" & "-D"
                        Beschreibung = " "
                        Revision = "E"c
                        Kanalanzahl = 1


                    Case 258
                        Bezeichner = "CNT" & vbLf & "8"
                        Beschreibung = "Counter"
                        Revision = "E"c
                        Kanalanzahl = 8

                    Case 3584 '0x0E00
                        Bezeichner = "LIN" & vbLf & "2"
                        Beschreibung = "LIN, Serial Bus"
                        Revision = "E"c
                        Kanalanzahl = 2
                    Case 3585
                        Bezeichner = "LIN" & vbLf & "4"
                        Beschreibung = "LIN, Serial Bus"
                        Revision = "E"c
                        Kanalanzahl = 4

                    Case 3586
                        Bezeichner = "RSx" & vbLf & "2"
                        Beschreibung = "Serial Port, RS232/RS485"
                        Revision = "E"c
                        Kanalanzahl = 2

                    Case 3587
                        Bezeichner = "RSx" & vbLf & "4"
                        Beschreibung = "Serial Port, RS232/RS485"
                        Revision = "E"c
                        Kanalanzahl = 4

                    Case 3588
                        Bezeichner = "RS422" & vbLf & "2"
                        Beschreibung = "Serial Port, RS422"
                        Revision = "E"c
                        Kanalanzahl = 2
                    Case 3589
                        Bezeichner = "RS422" & vbLf & "4"
                        Beschreibung = "Serial Port, RS422"
                        Revision = "E"c
                        Kanalanzahl = 4

                    Case 3590
                        Bezeichner = "MIL" & vbLf & "1553"
                        Beschreibung = " "
                        Revision = "E"c
                        Kanalanzahl = 2
                    Case 3591
                        Bezeichner = "ARINC" & vbLf & "429"
                        Beschreibung = " "
                        Revision = "E"c
                        Kanalanzahl = 1
                    Case 3593 '0x0E09
                        Bezeichner = "LS" & vbLf & "BUS-2"
                        Beschreibung = "SERIAL PORT"
                        Revision = "E"c
                        Kanalanzahl = 2


                    Case 3600
                        Bezeichner = "Ether" & vbLf & "CAT"
                        Beschreibung = "EtherCAT"
                        Revision = "E"c
                        Kanalanzahl = 2
                        pbxLed.Visible = False
                    Case 3601
                        Bezeichner = "Sent" & vbLf & "4"
                        Beschreibung = "Sent-4"
                        Revision = "E"c
                        Kanalanzahl = 4
                    Case 3602
                        Bezeichner = "Ether" & vbLf & "Net"
                        Beschreibung = "Ethernet"
                        Revision = "E"c
                        Kanalanzahl = 1

                    ' Twelve codes share one entry. 3608 lies inside that run but has its own Case
                    ' below.
                    Case 3603, 3604, 3605, 3606, 3607, 3609, 3610, 3611, 3612, 3613, 3614, 3615
                        Bezeichner = "MelvaDex" & vbLf & "Base"
                        Beschreibung = "MelvaDex Base"
                        Revision = "E"c
                        Kanalanzahl = 0

                    Case 3608
                        Bezeichner = "Flex" & vbLf & "Ray2"
                        Beschreibung = "FlexRay"
                        Revision = "E"c
                        Kanalanzahl = 2

                    Case 3624
                        Bezeichner = "Ether" & vbLf & "net"
                        Beschreibung = "Ethernet"
                        Revision = "E"c
                        Kanalanzahl = 2

                    'CAN 09.04.08
                    Case 3632 '0x0E30
                        Bezeichner = "CAN" & vbLf & "1 HS"
                        Beschreibung = "CAN Highspeed"
                        Revision = "E"c
                        Kanalanzahl = 1
                    Case 3633 '0x0E31
                        Bezeichner = "CAN" & vbLf & "1 LS"
                        Beschreibung = "CAN Lowspeed"
                        Revision = "E"c
                        Kanalanzahl = 1
                    Case 3634 '0x0E32
                        Bezeichner = "CAN" & vbLf & "2 HS"
                        Beschreibung = "CAN Highspeed"
                        Revision = "E"c
                        Kanalanzahl = 2
                    Case 3635 '0x0E33
                        Bezeichner = "CAN" & vbLf & "2 LS"
                        Beschreibung = "CAN Lowspeed"
                        Revision = "E"c
                        Kanalanzahl = 2
                    Case 3636 '0x0E34
                        Bezeichner = "CAN" & vbLf & "4 HS"
                        Beschreibung = "CAN Highspeed"
                        Revision = "E"c
                        Kanalanzahl = 4
                    Case 3637 '0x0E35
                        Bezeichner = "CAN" & vbLf & "4 LS"
                        Beschreibung = "CAN Lowspeed"
                        Revision = "E"c
                        Kanalanzahl = 4
                    Case 3638
                        Bezeichner = "CAN" & vbLf & "HSLS"
                        Beschreibung = "CAN Highspeed and Lowspeed"
                        Revision = "E"c
                        Kanalanzahl = 4
                    Case 3640 '0x0E38
                        Bezeichner = "CAN" & vbLf & "FD2"
                        Beschreibung = "CAN FD"
                        Revision = "E"c
                        Kanalanzahl = 2
                    Case 3641 '0x0E39
                        Bezeichner = "CAN" & vbLf & "FD4"
                        Beschreibung = "CAN FD"
                        Revision = "E"c
                        Kanalanzahl = 4

                    Case 3648
                        Bezeichner = "ANY" & vbLf & "BUS"
                        Beschreibung = "Profibus Slave or Device Net"
                        Revision = "E"c
                        Kanalanzahl = 1
                    Case 3649
                        Bezeichner = "ANY" & vbLf & "BUS"
                        Beschreibung = "Profi-IRT-CU/FO or Profi-SL40 or EtherCAT-SL40"
                        Revision = "E"c
                        Kanalanzahl = 1


                    Case 3664
                        Bezeichner = "Sent" & vbLf & "4"
                        Beschreibung = "Sent-4"
                        Revision = "E"c
                        Kanalanzahl = 4
                    Case 3665
                        Bezeichner = "Sent" & vbLf & "6"
                        Beschreibung = "Sent-6"
                        Revision = "E"c
                        Kanalanzahl = 6
                    Case 3666
                        Bezeichner = "Sent" & vbLf & "4O"
                        Beschreibung = "Sent-4O"
                        Revision = "E"c
                        Kanalanzahl = 4
                    Case 3667
                        Bezeichner = "Sent" & vbLf & "SPCF"
                        Beschreibung = "Sent-SPC-F"
                        Revision = "E"c
                        Kanalanzahl = 6

                    Case 3668
                        Bezeichner = "Sent" & vbLf & "SPCS"
                        Beschreibung = "Sent-SPC-S"
                        Revision = "E"c
                        Kanalanzahl = 6

                    Case 3669
                        Bezeichner = "Sent" & vbLf & "SPCD"
                        Beschreibung = "Sent-SPC-D"
                        Revision = "E"c
                        Kanalanzahl = 6

                    Case 4096 '0x1000
                        Bezeichner = "AIN" & vbLf & "F4/18"
                        Beschreibung = "4 Analog Inputs, one 18bit-ADC per channel"
                        Revision = "E"c
                        Kanalanzahl = 4
                    Case 4097
                        Bezeichner = "AIN" & vbLf & "F8/18"
                        Beschreibung = "8 Analog Inputs, one 18bit-ADC per channel"
                        Revision = "E"c
                        Kanalanzahl = 8

                    Case 4098
                        Bezeichner = "AIN" & vbLf & "8/18"
                        Beschreibung = "8 Analog Inputs, one multiplexed 18bit-ADC"
                        Revision = "E"c
                        Kanalanzahl = 8
                    Case 4099
                        Bezeichner = "AIN" & vbLf & "32/18"
                        Beschreibung = "32 Analog Inputs, one multiplexed 18bit-ADC"
                        Revision = "E"c
                        Kanalanzahl = 32

                    Case 4100
                        Bezeichner = "AIN" & vbLf & "F4/14"
                        Beschreibung = "4 Analog Inputs, one 14bit-ADC per channel"
                        Revision = "E"c
                        Kanalanzahl = 4
                    Case 4101
                        Bezeichner = "AIN" & vbLf & "F8/14"
                        Beschreibung = "8 Analog Inputs, one 14bit-ADC per channel"
                        Revision = "E"c
                        Kanalanzahl = 8

                    Case 4102
                        Bezeichner = "AIN" & vbLf & "F4/16"
                        Beschreibung = "4 Analog Inputs, one 16bit-ADC per channel"
                        Revision = "E"c
                        Kanalanzahl = 4
                    Case 4103
                        Bezeichner = "AIN" & vbLf & "F8/16"
                        Beschreibung = "8 Analog Inputs, one 16bit-ADC per channel"
                        Revision = "E"c
                        Kanalanzahl = 8

                    Case 4104
                        Bezeichner = "AIN" & vbLf & "F4/16"
                        Beschreibung = "4 Analog Inputs, one 16bit-ADC per channel, Mem."
                        Revision = "E"c
                        Kanalanzahl = 4
                    Case 4105 ' Idem, aber mit Speichererweiterung
                        Bezeichner = "AIN" & vbLf & "F8/16"
                        Beschreibung = "8 Analog Inputs, one 16bit-ADC per channel, Mem."
                        Revision = "E"c
                        Kanalanzahl = 8

                    Case 4109
                        Bezeichner = "IEPE" & vbLf & "8"
                        Beschreibung = ""
                        Revision = "E"c
                        Kanalanzahl = 8

                    'Analog Input Master Modules *******************************
                    Case 6656 '0x1A00
                        Bezeichner = "RTD" & vbLf & "8"
                        Beschreibung = "Temp. PT100, PT500, PT1000"
                        Revision = "E"c
                        Kanalanzahl = 8

                    Case 6658 '0x1A02
                        Bezeichner = "DMS" & vbLf & "8"
                        Beschreibung = "DMS"
                        Revision = "E"c
                        Kanalanzahl = 8

                    Case 6659 '0x1A03
                        Bezeichner = "SG" & vbLf & "4-18"
                        Beschreibung = "SG"
                        Revision = "E"c
                        Kanalanzahl = 4

                    Case 6660
                        Bezeichner = "TC8" & vbLf & "ISO"
                        Beschreibung = "THERMOCOUPLE"
                        Revision = "E"c
                        pbxLed.Visible = False
                        Kanalanzahl = 8

                    Case 8192, 8196 '0x2000
                        Bezeichner = "AOUT" & vbLf & "4/16"
                        Beschreibung = "4 Analog Outputs, one 16bit-DAC per channel"
                        Revision = "E"c
                        Kanalanzahl = 4
                    Case 8193, 8197
                        Bezeichner = "AOUT" & vbLf & "8/16"
                        Beschreibung = "8 Analog Outputs, one 16bit-DAC per channel"
                        Revision = "E"c
                        Kanalanzahl = 8
                    Case 8194
                        Bezeichner = "AOUT" & vbLf & "1/16"
                        Beschreibung = "1 Analog Output 16bit-DAC 50MHz, 32 TTL Digital In- and Outputs"
                        Revision = "E"c
                        Kanalanzahl = 1

                    Case 10240 '0x2800
                        Bezeichner = "MIO" & vbLf & "4"
                        Beschreibung = "Multi I/O"
                        Revision = "E"c
                        ' MIO codes use -1 instead of 0. InitContexMenu adds no test entries for
                        ' them, so their menu shows only the PRO2 address item.
                        Kanalanzahl = -1
                    Case 10241
                        Bezeichner = "MIO" & vbLf & "4-ET1"
                        Beschreibung = "Multi I/O"
                        Revision = "E"c
                        Kanalanzahl = -1
                    Case 10242
                        Bezeichner = "MIO" & vbLf & "D12"
                        Beschreibung = "Multi I/O"
                        Revision = "E"c
                        Kanalanzahl = -1

                        'Spezielle Module
                    Case 12288 To 16383
                        ' Any code from 12288 to 16383 inclusive ends here, so a new PRO2 code in
                        ' that range is shown as a custom module without an entry of its own.
                        Bezeichner = "SPEC."
                        Beschreibung = "Custom module"
                        Revision = "E"c
                        Kanalanzahl = 0

                    Case Else
                        Bezeichner = " - "
                        Beschreibung = "Unknown"
                        Revision = "-"
                        Kanalanzahl = 0
                End Select
            ' Types other than the six handled above get placeholders and a zero count.
            ' InitContexMenu then gives them an empty menu.
            Case Else
                TypBeschreibung = " - "
                Bezeichner = " - "
                Beschreibung = " - "
                Revision = "-"
                Kanalanzahl = 0
        End Select
    End Sub

#Region "Modul umstellen"
    ''' <summary>
    ''' Raised from the PRO2 menu item "Set module addresses". The tile passes the request on, with
    ''' the menu item as sender, and does no address work itself.
    ''' </summary>
    Friend Event SetModuleAddresses(ByVal Sender As Object, ByVal e As System.EventArgs)

    Private Sub SetModuleAddressesHandler(ByVal Sender As Object, _
    ByVal e As System.EventArgs)
        RaiseEvent SetModuleAddresses(Sender, e)
    End Sub
#End Region ' Modul umstellen
#End Region ' Properties
#Region "Menu Item Hadler"
    ''' <summary>
    ''' Builds a fresh context menu from type and code and registers at most one default
    ''' double-click action per branch. Items that only open windows are added with type DIO and
    ''' code 0, because only SetModultyp reads those two values; variant items carry the real target
    ''' type and code. For unclear codes the method sets myModulUnklar, disables every item added so
    ''' far and appends the variant choices.
    ''' </summary>
    Private Sub InitContexMenu()
        myMenu = New ContextMenu
        Me.ContextMenu = myMenu
        ' Opening the menu selects the tile, just as a click does.
        AddHandler myMenu.Popup, AddressOf Me.basisModul_Click
        Select Case myModultyp
            Case Parameter.Modultypen.PRO2
                Select Case myModulcode
                    Case 1
                        AddMenuItem(myMenu, "S&how and set IO...", Parameter.Modultypen.DIO, 0, AddressOf ShowDio32)
                        AddHandler DoubleClick, AddressOf ShowDio32
                        myMenu.MenuItems.Add("-")
                    Case 2 To 4
                        AddMenuItem(myMenu, "S&how Counters...", Parameter.Modultypen.DIO, 0, AddressOf ShowCnt)
                        AddHandler DoubleClick, AddressOf ShowCnt

                        If myModulcode = 3 Then
                            AddMenuItem(myMenu, "S&how SSI...", Parameter.Modultypen.DIO, 0, AddressOf ShowSSI)
                        End If

                        myMenu.MenuItems.Add("-")
                    Case 5, 8
                        AddMenuItem(myMenu, "S&how Inputs...", Parameter.Modultypen.DIO, 0, AddressOf ShowDio32)
                        AddHandler DoubleClick, AddressOf ShowDio32
                        myMenu.MenuItems.Add("-")
                    Case 6, 7
                        AddMenuItem(myMenu, "Set &Outputs...", Parameter.Modultypen.DIO, 0, AddressOf ShowDio32)
                        AddHandler DoubleClick, AddressOf ShowDio32
                        myMenu.MenuItems.Add("-")
                    Case 10
                        AddMenuItem(myMenu, "S&how and set IO...", Parameter.Modultypen.DIO, 0, AddressOf ShowDio32)
                        AddMenuItem(myMenu, "S&et IO level...", Parameter.Modultypen.DIO, 0, AddressOf ShowIOLevel)
                        AddHandler DoubleClick, AddressOf ShowDio32
                        myMenu.MenuItems.Add("-")
                    Case 11
                        AddMenuItem(myMenu, "S&how and set IO...", Parameter.Modultypen.DIO, 0, AddressOf ShowDio8D12)
                        AddHandler DoubleClick, AddressOf ShowDio8D12
                        myMenu.MenuItems.Add("-")
                    Case 21
                        AddMenuItem(myMenu, "S&how and set IO...", Parameter.Modultypen.DIO, 0, AddressOf ShowDio32)
                        AddHandler DoubleClick, AddressOf ShowDio32
                        myMenu.MenuItems.Add("-")
                    Case 22
                        AddMenuItem(myMenu, "S&how and set IO...", Parameter.Modultypen.DIO, 0, AddressOf ShowDio32)
                        AddHandler DoubleClick, AddressOf ShowDio32
                        myMenu.MenuItems.Add("-")
                    ' Ranges include both ends. Of the CAN codes in getModulDaten, only 3634 and
                    ' 3635 get the channel window here.
                    Case 3634 To 3635
                        AddMenuItem(myMenu, "Show CAN Channels...", Parameter.Modultypen.DIO, 0, AddressOf ShowCan)
                        AddHandler DoubleClick, AddressOf ShowCan
                        myMenu.MenuItems.Add("-")

                    Case 3586 To 3587 '&H0E02 bis &H0E03
                        AddMenuItem(myMenu, "S&how Send/Receive...", Parameter.Modultypen.DIO, 0, AddressOf ShowRSxxx)
                        AddHandler DoubleClick, AddressOf ShowRSxxx
                        myMenu.MenuItems.Add("-")
                    ' Analog input codes 4096 to 4105 also get the AinCalibration2 window. Code
                    ' 4109 lies outside the range and gets no test entries.
                    Case 4096 To 4105
                        AddMenuItem(myMenu, "S&how Inputs...", Parameter.Modultypen.DIO, 0, AddressOf ShowAnalogInputs)
                        AddHandler DoubleClick, AddressOf ShowAnalogInputs
                        AddMenuItem(myMenu, "&Calibration...", Parameter.Modultypen.DIO, 0, AddressOf AinCalibration2)
                        myMenu.MenuItems.Add("-")

                        'Thermometer
                    Case 6656, 6660 '0x1A00 0x1A04'
                        AddMenuItem(myMenu, "S&how inputs...", Parameter.Modultypen.DIO, 0, AddressOf ShowThermo)
                        AddHandler DoubleClick, AddressOf ShowThermo

                        'Analog Output Module
                    Case 8192, 8193, 8196, 8197 '0x2000 0x2001 0x2004 0x2005
                        ' Added directly instead of through AddMenuItem, since SetModultyp never
                        ' reads these items. Because this is the first item, it is item 0, which
                        ' AoutCalibration disables. Codes 8192 and 8193 get AoutCalibration, and
                        ' 8196 and 8197 get AoutC2_Show.
                        myMenu.MenuItems.Add("Set &Outputs...", AddressOf ShowAnalogOutputs)
                        AddHandler DoubleClick, AddressOf ShowAnalogOutputs
                        If myModulcode = 8192 Or myModulcode = 8193 Then
                            myMenu.MenuItems.Add("&Calibration...", AddressOf AoutCalibration)
                        End If
                        If myModulcode = 8196 Or myModulcode = 8197 Then
                            myMenu.MenuItems.Add("&Calibration...", AddressOf AoutC2_Show)
                        End If

                        myMenu.MenuItems.Add("-")

                    Case 8194
                        AddMenuItem(myMenu, "S&how and set IOs...", Parameter.Modultypen.DIO, 0, AddressOf Showaout116)
                        AddMenuItem(myMenu, "&Calibration...", Parameter.Modultypen.DIO, 0, AddressOf Aout116Kalibrierung_Show)
                        myMenu.MenuItems.Add("-")
                        AddHandler DoubleClick, AddressOf Showaout116

                End Select

                ' Added for every PRO2 code as the last item, including codes that have no test
                ' window.
                myMenu.MenuItems.Add("Set &module addresses...", AddressOf SetModuleAddressesHandler)
            Case Parameter.Modultypen.DIO
                Select Case myModulcode
                    Case 21
                        AddMenuItem(myMenu, "Info...", Parameter.Modultypen.DIO, 0, AddressOf ShowStorageInfo)
                        AddHandler DoubleClick, AddressOf ShowStorageInfo
                    Case 1, 10
                        AddMenuItem(myMenu, "S&how and set IO...", Parameter.Modultypen.DIO, 0, AddressOf ShowDio32)
                        AddHandler DoubleClick, AddressOf ShowDio32
                    Case 33, 34
                        AddMenuItem(myMenu, "Se&t outputs...", Parameter.Modultypen.DIO, 0, AddressOf ShowDio32)
                        AddHandler DoubleClick, AddressOf ShowDio32
                    Case 2, 15, 37
                        AddMenuItem(myMenu, "S&how inputs...", Parameter.Modultypen.DIO, 0, AddressOf ShowDio32)
                        AddHandler DoubleClick, AddressOf ShowDio32
                    Case 31, 63
                        ' Codes 31 and 63 stand for several counter or PWM variants. This branch
                        ' adds nothing before the loop, so the loop finds no items to disable and
                        ' the menu lists only the variants. Each variant passes a DIO code between
                        ' 101 and 116 to SetModultyp.
                        myModulUnklar = True
                        For i As Int32 = 0 To myMenu.MenuItems.Count - 1
                            myMenu.MenuItems.Item(i).Enabled = False
                        Next
                        Select Case myModulcode
                            Case 31
                                AddMenuItem(myMenu, "CNT-VR4", Parameter.Modultypen.DIO, 103, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "CNT-VR4-I", Parameter.Modultypen.DIO, 104, AddressOf SetModultyp)
                                'Neu ab 29.08.05:
                                AddMenuItem(myMenu, "CNT-VR4-L", Parameter.Modultypen.DIO, 115, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "CNT-VR4-L-I", Parameter.Modultypen.DIO, 116, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "CNT-PW4", Parameter.Modultypen.DIO, 105, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "CNT-PW4-I", Parameter.Modultypen.DIO, 106, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "CNT-16/16", Parameter.Modultypen.DIO, 107, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "CNT-16/16-I", Parameter.Modultypen.DIO, 108, AddressOf SetModultyp)
                                'Neu ab 29.08.05:
                                AddMenuItem(myMenu, "CNT-8/32", Parameter.Modultypen.DIO, 109, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "CNT-8/32-I", Parameter.Modultypen.DIO, 110, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "CNT-8/32-L", Parameter.Modultypen.DIO, 113, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "CNT-8/32-L-I", Parameter.Modultypen.DIO, 114, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "CNT-VR2PW2", Parameter.Modultypen.DIO, 111, AddressOf SetModultyp)
                                'Neu ab 29.08.05:
                                AddMenuItem(myMenu, "CNT-VR2PW2-I", Parameter.Modultypen.DIO, 112, AddressOf SetModultyp)

                            Case 63
                                AddMenuItem(myMenu, "PWM-4", Parameter.Modultypen.DIO, 101, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "PWM-4-I", Parameter.Modultypen.DIO, 102, AddressOf SetModultyp)

                        End Select
                    ' CNT 16/32 modules use Cnt1632, which receives the channel count from
                    ' getModulDaten: 16 for both codes.
                    Case 14, 16
                        AddMenuItem(myMenu, "S&how inputs...", Parameter.Modultypen.DIO, 0, AddressOf ShowCnt1632)
                        AddHandler DoubleClick, AddressOf ShowCnt1632
                    ' Codes 11 to 13 open CO4; only code 11 also gets the SSI window.
                    Case 11 To 13
                        AddMenuItem(myMenu, "S&how Counters...", Parameter.Modultypen.DIO, 0, AddressOf ShowCO4)
                        AddHandler DoubleClick, AddressOf ShowCO4
                        If myModulcode = 11 Then
                            AddMenuItem(myMenu, "S&how SSI...", Parameter.Modultypen.DIO, 0, AddressOf ShowSSI)
                        End If

                End Select
            Case Parameter.Modultypen.ADC
                ' Every ADC code, known or not, gets the inputs item first, which makes it item 0
                ' for AinCalibration to disable. ShowAnalogInputs opens nothing while the channel
                ' count is 0.
                AddMenuItem(myMenu, "S&how Inputs...", Parameter.Modultypen.DIO, 0, AddressOf ShowAnalogInputs)
                Select Case myModulcode
                    ' Calibration is offered only for these codes. AinCalibration maps each of
                    ' them to a channel argument of 1, 4 or 8.
                    Case 8, 9, 10, 11, 15, 16, 19, 20, 21, 22, 23, 24, 27, 28
                        AddMenuItem(myMenu, "&Calibration...", Parameter.Modultypen.DIO, 0, AddressOf AinCalibration)
                End Select

                Select Case myModulcode
                    ' Codes 1, 4 and 5 disable the inputs item and offer two variants each. Only
                    ' the other ADC codes get a double click that opens the inputs.
                    Case 1, 4, 5
                        myModulUnklar = True
                        For i As Int32 = 0 To myMenu.MenuItems.Count - 1
                            myMenu.MenuItems.Item(i).Enabled = False
                        Next
                        myMenu.MenuItems.Add("-")
                        Select Case myModulcode
                            Case 1
                                AddMenuItem(myMenu, "AIN 8/12", Parameter.Modultypen.ADC, 100, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "AIN 32/12", Parameter.Modultypen.ADC, 101, AddressOf SetModultyp)
                            Case 4
                                AddMenuItem(myMenu, "AIN F4/12", Parameter.Modultypen.ADC, 102, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "AIN F8/12", Parameter.Modultypen.ADC, 103, AddressOf SetModultyp)
                            Case 5
                                AddMenuItem(myMenu, "AIN F4/16", Parameter.Modultypen.ADC, 104, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "AIN F8/16", Parameter.Modultypen.ADC, 105, AddressOf SetModultyp)

                        End Select
                    Case Else
                        AddHandler DoubleClick, AddressOf ShowAnalogInputs
                End Select
            Case Parameter.Modultypen.DAC
                ' Prozessor comes from the scan results. From 6 upwards, only codes 4 to 7 get an
                ' outputs item and a double-click action. Below 6, every DAC code gets the item,
                ' and codes 1 and 2 are treated as unclear with variants 100 and 101.
                If myScanResults.Prozessor >= 6 Then
                    Select Case myModulcode
                        Case 4 To 7
                            myMenu.MenuItems.Add("Set &Outputs...", AddressOf ShowAnalogOutputs)
                            AddHandler DoubleClick, AddressOf ShowAnalogOutputs
                    End Select
                Else
                    myMenu.MenuItems.Add("Set &Outputs...", AddressOf ShowAnalogOutputs)
                    Select Case myModulcode
                        Case 1, 2
                            myModulUnklar = True
                            For i As Int32 = 0 To myMenu.MenuItems.Count - 1
                                myMenu.MenuItems.Item(i).Enabled = False
                            Next
                            myMenu.MenuItems.Add("-")
                            AddMenuItem(myMenu, "AOUT 4/16", Parameter.Modultypen.DAC, 100, AddressOf SetModultyp)
                            AddMenuItem(myMenu, "AOUT 8/16", Parameter.Modultypen.DAC, 101, AddressOf SetModultyp)
                        Case Else
                            AddHandler DoubleClick, AddressOf ShowAnalogOutputs
                    End Select
                End If
                ' Calibration is added for codes 4 to 7 whatever the processor value. With
                ' Prozessor at 6 or more, other DAC codes end up with an empty menu.
                Select Case myModulcode
                    Case 4 To 7
                        myMenu.MenuItems.Add("&Calibration...", AddressOf AoutCalibration)
                End Select
            Case Parameter.Modultypen.CPU
                ' CPU tiles only show an info window, which neither stops the MelvaDex nor counts.
                myMenu.MenuItems.Add("&Show Info...", AddressOf ShowCpu)
                AddHandler DoubleClick, AddressOf ShowCpu
            Case Parameter.Modultypen.EXT
                Select Case myModulcode
                    Case 10, 11, 18, 19
                        AddMenuItem(myMenu, "Show CAN Channels...", Parameter.Modultypen.DIO, 0, AddressOf ShowCan)
                        AddHandler DoubleClick, AddressOf ShowCan
                    Case 8, 9, 14, 15, 20, 21
                        AddMenuItem(myMenu, "S&how Send/Receive...", Parameter.Modultypen.DIO, 0, AddressOf ShowRSxxx)
                        AddHandler DoubleClick, AddressOf ShowRSxxx
                    Case 22
                        AddMenuItem(myMenu, "S&how inputs...", Parameter.Modultypen.DIO, 0, AddressOf ShowThermo)
                        AddHandler DoubleClick, AddressOf ShowThermo
                    ' Thermocouple and PT100 codes open Thermo2. Codes 1 to 3 and 5 to 6 are
                    ' unclear and offer variants 101 to 106 or 107 and 108. Only the known codes
                    ' 101 to 108 get a double-click action, and they are also the codes
                    ' ModulGeaendert feeds with AIN modules.
                    Case 1 To 3, 5 To 6, 101 To 108
                        AddMenuItem(myMenu, "S&how inputs...", Parameter.Modultypen.DIO, 0, AddressOf ShowThermo2)
                        Select Case Modulcode
                            Case 1 To 3
                                myModulUnklar = True
                                For i As Int32 = 0 To myMenu.MenuItems.Count - 1
                                    myMenu.MenuItems.Item(i).Enabled = False
                                Next
                                myMenu.MenuItems.Add("-")
                                AddMenuItem(myMenu, "TC4-J", Parameter.Modultypen.EXT, 101, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "TC4-K", Parameter.Modultypen.EXT, 102, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "TC8-J", Parameter.Modultypen.EXT, 103, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "TC8-K", Parameter.Modultypen.EXT, 104, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "TC16-J", Parameter.Modultypen.EXT, 105, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "TC16-K", Parameter.Modultypen.EXT, 106, AddressOf SetModultyp)
                            Case 5 To 6
                                myModulUnklar = True
                                For i As Int32 = 0 To myMenu.MenuItems.Count - 1
                                    myMenu.MenuItems.Item(i).Enabled = False
                                Next
                                myMenu.MenuItems.Add("-")
                                AddMenuItem(myMenu, "PT100-4", Parameter.Modultypen.EXT, 107, AddressOf SetModultyp)
                                AddMenuItem(myMenu, "PT100-8", Parameter.Modultypen.EXT, 108, AddressOf SetModultyp)
                            Case Else
                                AddHandler DoubleClick, AddressOf ShowThermo2
                        End Select
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Wraps the item in cMyMenueItem so that a click handler can read type and code from its
    ''' sender; SetModultyp relies on this. Items are appended, so the order of calls decides
    ''' indices such as item 0, which the calibration methods disable.
    ''' </summary>
    Private Sub AddMenuItem(ByRef Menue As ContextMenu, _
    ByVal Text As String, _
    ByVal Modultyp As Parameter.Modultypen, _
    ByVal Modulcode As Int32, _
    ByVal Funktion As System.EventHandler)
        Dim MyMenue As New cMyMenueItem(Modultyp, Modulcode)
        MyMenue.Text = Text
        AddHandler MyMenue.Click, Funktion
        Menue.MenuItems.Add(MyMenue)
    End Sub
    ''' <summary>
    ''' Closed handler of the calibration windows. It re-enables every menu item, including item 0
    ''' that the calibration method disabled, and restores the double-click default that
    ''' AoutCalibration, AinCalibration or AinCalibration2 removed. For AoutC2 and
    ''' Aout116Kalibrierung windows the sender matches none of the fields, so only the items are
    ''' re-enabled.
    ''' </summary>
    Private Sub EnableAllMenueItmes(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Int32
        For i = 0 To ContextMenu.MenuItems.Count - 1
            ContextMenu.MenuItems.Item(i).Enabled = True
        Next
        If sender Is myAoutCalibration Then
            AddHandler DoubleClick, AddressOf ShowAnalogOutputs
        ElseIf sender Is myAinCalibration OrElse sender Is myAinCalibration2 Then
            AddHandler DoubleClick, AddressOf ShowAnalogInputs
        End If

    End Sub

    ''' <summary>
    ''' Opens storage info as a modal dialog, so the call returns only after the dialog closes. The
    ''' window is not added to myFormList, is not counted and does not ask to stop the MelvaDex. A
    ''' closed modal form is hidden rather than disposed, so the same instance is shown again next
    ''' time.
    ''' </summary>
    Private Sub ShowStorageInfo(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsNothing(myStorage) OrElse myStorage.IsDisposed Then
            Me.myStorage = New Storage
            myStorage.Owner = Me.ParentForm
        End If
        If Not IsNothing(myStorage) Then
            myStorage.ShowDialog()
            myStorage.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Hands the RS token back to the provider and clears the local flag. After that, the MelvaDex
    ''' restart handling runs as it does for any other test window.
    ''' </summary>
    Private Sub RSxxxClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        myRsTokenProvider.ReturnRsToken()
        myRsToken = False

        SubFormClosing_Handler(sender)
    End Sub

#Region "Show Modulespecific"
    ''' <summary>
    ''' Opens the thermocouple or RTD window for EXT code 22 and PRO2 codes 6656 and 6660, the codes
    ''' whose menu leads here; any other code gets no window. It neither asks to stop the MelvaDex
    ''' nor counts the window. Thermo has no SubFormClosing wiring, so closing it does not restart
    ''' the MelvaDex either.
    ''' </summary>
    Private Sub ShowThermo(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsNothing(myThermo) OrElse myThermo.IsDisposed Then

            Dim Kanalanzahl As Int32 = 0
            Select Case myModulcode
                Case 22, 6656, 6660
                    Kanalanzahl = 8
                Case Else
                    Kanalanzahl = 0
            End Select
            If Not Kanalanzahl = 0 Then
                myThermo = New Thermo(myModuladresse, Slot, myModulBezeichner, myModulcode, myModultyp, myAdwinSystem, myVerbindungszustand)
                myThermo.Owner = Me.ParentForm
                myFormList.Add(myThermo)
                AddHandler myThermo.ModulAusgewaehlt, AddressOf basisModul_Click
                AddHandler myThermo.VerbindungGestoert, AddressOf VerbindungGestoertHandler 'Eventhandler zufügen
            End If
        End If
        If Not IsNothing(myThermo) AndAlso Not myThermo.IsDisposed Then
            myThermo.Show()
            myThermo.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Creates the Thermo2 window even when it will not be shown, which leaves a hidden instance
    ''' for ModulGeaendert to update. The window is shown only if the containing form is a Hauptform
    ''' whose GetAinModules returns at least one non-zero entry. Otherwise a warning names the tile.
    ''' </summary>
    Private Sub ShowThermo2(ByVal sender As Object, ByVal e As System.EventArgs)
        'Wenn keine AIN-Module vorhanden sind, braucht das Fenster nicht geöffnet werden.
        Try
            If IsNothing(myThermo2) OrElse myThermo2.IsDisposed Then
                myThermo2 = New Thermo2(myModuladresse, Slot, myModulBezeichner, myModulcode, myModultyp, myAdwinSystem, myVerbindungszustand)
                AddHandler myThermo2.AinModuleUnbekannt, AddressOf KanalanzahlAendern
                myThermo2.Owner = Me.ParentForm
                myFormList.Add(myThermo2)
                AddHandler myThermo2.ModulAusgewaehlt, AddressOf basisModul_Click
                AddHandler myThermo2.VerbindungGestoert, AddressOf VerbindungGestoertHandler 'Eventhandler zufügen
            End If

            If Not IsNothing(myThermo2) AndAlso Not myThermo2.IsDisposed Then
                Dim Hauptfenster As Form = Me.FindForm
                Dim ZeigeFenster As Boolean = False
                If TypeOf Hauptfenster Is Hauptform Then
                    Dim AinModule() As Int32 = CType(Hauptfenster, Hauptform).GetAinModules
                    If Not IsNothing(AinModule) Then
                        For i As Int32 = 0 To AinModule.Length - 1
                            If AinModule(i) <> 0 Then
                                ZeigeFenster = True
                                Exit For
                            End If
                        Next

                    End If

                End If
                If ZeigeFenster Then
                    myThermo2.Show()
                    myThermo2.BringToFront()
                Else
                    ' Slot is zero-based, so the title adds 1. Example: label "TC" & vbLf & "4-J",
                    ' slot 2 and address 5 give "TC4-J (Slot: 3, Address: 5)".
                    Dim Headline As String = String.Format("{0} (Slot: {1:d}, Address: {2})", _
                                                           myModulBezeichner.Replace(vbLf, ""), _
                                                           Modulsteckplatz + 1, GetStringAdresse(myModultyp, myModulcode, myModuladresse))
                    MessageBox.Show("You need an AIN module to meassure the TC/PT100 modules output voltage.", _
                    Headline, _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

            End If
        Catch ex2 As ADwinSystemException
            ' A driver exception marks the connection as disturbed. The Verbindungszustand setter
            ' passes this on to every listed window and reports it with VerbindungGestoert.
            Verbindungszustand = Parameter.VerbindungsZustaende.Gestoert
            ShowErrorMessage("Show Thermo - Adwin Error", ex2.Message)
        Catch ex As Exception
            ShowErrorMessage("Show Thermo - Error", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the analog output window once the MelvaDex has stopped. The channel count comes from
    ''' the code table here, not from myModulkanalanzahl. For example, code 8197 gives 8 and code
    ''' 100 gives 4; codes not listed open nothing. The window's close goes through
    ''' SubFormClosing_Handler.
    ''' </summary>
    Private Sub ShowAnalogOutputs(ByVal sender As Object, ByVal e As System.EventArgs)
        If AskForMelvaDexStop() = True Then

            If IsNothing(myAout) OrElse myAout.IsDisposed Then
                Dim Kanalanzahl As Int32 = 0
                Select Case myModulcode
                    Case 1, 4, 6, 100
                        Kanalanzahl = 4
                    Case 2, 5, 7, 101
                        Kanalanzahl = 8
                    Case 8192, 8196
                        Kanalanzahl = 4
                    Case 8193, 8197
                        Kanalanzahl = 8
                    Case Else
                        Kanalanzahl = 0
                End Select
                If Not Kanalanzahl = 0 Then
                    myAout = New Aout(Kanalanzahl, myModuladresse, Slot, myModulBezeichner, myModulcode, myAdwinSystem)
                    myAout.Owner = Me.ParentForm
                    myFormList.Add(myAout)
                    AddHandler myAout.ModulAusgewaehlt, AddressOf basisModul_Click
                    AddHandler myAout.VerbindungGestoert, AddressOf VerbindungGestoertHandler 'Eventhandler zufügen
                    AddHandler myAout.SubFormClosing, AddressOf SubFormClosing_Handler
                End If
            End If

            If Not IsNothing(myAout) AndAlso Not myAout.IsDisposed Then
                ' Counted only when the window goes from hidden or new to shown. Bringing an
                ' already visible window forward does not count it twice against the decrement in
                ' StartMelvaDex.
                If Not myAout.Visible Then _windowCount += 1 'windowcount bei erstmaligem öffnen erhöhen
                myAout.Show()
                myAout.BringToFront()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the SSI window for DIO code 11 and PRO2 code 3. The window keeps this tile in Tag and
    ''' reports its close through SubFormClosing_Handler, so it is counted when shown.
    ''' </summary>
    Private Sub ShowSSI(ByVal sender As Object, ByVal e As System.EventArgs)
        If AskForMelvaDexStop() = True Then

            If IsNothing(mySSI3) OrElse mySSI3.IsDisposed Then
                ' A channel count of 0 leaves mySSI3 unset, and the test below then shows nothing.
                If Not Me.Modulkanalanzahl = 0 Then
                    mySSI3 = New SSI(myModuladresse, Slot, myModulBezeichner, myModulcode, myModultyp, myAdwinSystem, myVerbindungszustand)
                    mySSI3.Owner = Me.ParentForm
                    mySSI3.Tag = Me
                    myFormList.Add(mySSI3)
                    AddHandler mySSI3.ModulAusgewaehlt, AddressOf basisModul_Click
                    AddHandler mySSI3.VerbindungGestoert, AddressOf VerbindungGestoertHandler 'Eventhandler zufügen
                    AddHandler mySSI3.SubFormClosing, AddressOf SubFormClosing_Handler
                End If
            End If

            If Not IsNothing(mySSI3) AndAlso Not mySSI3.IsDisposed Then
                If Not mySSI3.Visible Then _windowCount += 1 'windowcount bei erstmaligem öffnen erhöhen
                mySSI3.Show()
                mySSI3.BringToFront()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counter window for PRO2 codes 2 to 4. It is built without arguments and gets this tile
    ''' through Tag. ClearFormList drops disposed CNT windows before the new one is listed.
    ''' </summary>
    Private Sub ShowCnt(ByVal sender As Object, ByVal e As System.EventArgs)
        If AskForMelvaDexStop() = True Then

            If IsNothing(_cnt) OrElse _cnt.IsDisposed Then
                If Not Me.Modulkanalanzahl = 0 Then
                    _cnt = New CNT
                    _cnt.Owner = Me.ParentForm
                    _cnt.Tag = Me
                    ClearFormList(_cnt.GetType)
                    myFormList.Add(_cnt)
                    AddHandler _cnt.ModulAusgewaehlt, AddressOf basisModul_Click
                    AddHandler _cnt.VerbindungGestoert, AddressOf VerbindungGestoertHandler
                    AddHandler _cnt.SubFormClosing, AddressOf SubFormClosing_Handler
                End If
            End If

            If Not IsNothing(_cnt) AndAlso Not _cnt.IsDisposed Then
                If Not _cnt.Visible Then _windowCount += 1 'windowcount bei erstmaligem öffnen erhöhen
                _cnt.Show()
                _cnt.BringToFront()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as ShowCnt, for EXT codes 10, 11, 18 and 19 and PRO2 codes 3634 and 3635. All
    ''' of these have a non-zero channel count in getModulDaten.
    ''' </summary>
    Private Sub ShowCan(ByVal sender As Object, ByVal e As System.EventArgs)
        If AskForMelvaDexStop() = True Then

            If IsNothing(_can) OrElse _can.IsDisposed Then
                If Not Me.Modulkanalanzahl = 0 Then
                    _can = New CAN
                    _can.Owner = Me.ParentForm
                    _can.Tag = Me
                    ClearFormList(_can.GetType)
                    myFormList.Add(_can)
                    AddHandler _can.ModulAusgewaehlt, AddressOf basisModul_Click
                    AddHandler _can.VerbindungGestoert, AddressOf VerbindungGestoertHandler
                    AddHandler _can.SubFormClosing, AddressOf SubFormClosing_Handler
                End If
            End If

            If Not (IsNothing(_can) OrElse _can.IsDisposed) Then
                If Not _can.Visible Then _windowCount += 1 'windowcount bei erstmaligem öffnen erhöhen
                _can.Show()
                _can.BringToFront()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Digital IO window for many DIO and PRO2 codes, built without arguments and given this tile
    ''' through Tag. It always asks to stop the MelvaDex and always reports its close to
    ''' SubFormClosing_Handler. Only PRO2 code 10 raises _windowCount when the window is shown.
    ''' </summary>
    Private Sub ShowDio32(ByVal sender As Object, ByVal e As System.EventArgs)
        If AskForMelvaDexStop() = True Then

            If IsNothing(myDio32) OrElse myDio32.IsDisposed Then
                myDio32 = New Dio32
                myDio32.Owner = Me.ParentForm
                myDio32.Tag = Me
                ClearFormList(myDio32.GetType)
                myFormList.Add(myDio32)
                AddHandler myDio32.ModulAusgewaehlt, AddressOf basisModul_Click
                AddHandler myDio32.VerbindungGestoert, AddressOf VerbindungGestoertHandler 'Eventhandler zufügen
                AddHandler myDio32.SubFormClosing, AddressOf SubFormClosing_Handler
            End If

            If Not IsNothing(myDio32) Then
                If myModultyp = Parameter.Modultypen.PRO2 AndAlso myModulcode = 10 AndAlso Not myDio32.Visible Then
                    _windowCount += 1 'windowcount bei erstmaligem öffnen erhöhen
                End If
                myDio32.Show()
                myDio32.BringToFront()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Window for PRO2 code 11. It receives the tile both in its constructor and in Tag, and it is
    ''' counted each time it goes from hidden to shown.
    ''' </summary>
    Private Sub ShowDio8D12(ByVal sender As Object, ByVal e As System.EventArgs)
        If AskForMelvaDexStop() = True Then
            If IsNothing(myDio8D12) OrElse myDio8D12.IsDisposed Then
                myDio8D12 = New DIO8_D12(Me)
                myDio8D12.Owner = Me.ParentForm
                myDio8D12.Tag = Me
                ClearFormList(myDio8D12.GetType)
                myFormList.Add(myDio8D12)
                AddHandler myDio8D12.ModulAusgewaehlt, AddressOf basisModul_Click
                AddHandler myDio8D12.VerbindungGestoert, AddressOf VerbindungGestoertHandler 'Eventhandler zufügen
                AddHandler myDio8D12.SubFormClosing, AddressOf SubFormClosing_Handler
            End If

            If Not IsNothing(myDio8D12) Then
                If Not myDio8D12.Visible Then _windowCount += 1 'windowcount bei erstmaligem öffnen erhöhen
                myDio8D12.Show()
                myDio8D12.BringToFront()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Window for PRO2 code 8194, following the same pattern as ShowDio8D12.
    ''' Aout116Kalibrierung_Show closes it before the calibration opens.
    ''' </summary>
    Private Sub Showaout116(ByVal sender As Object, ByVal e As System.EventArgs)
        If AskForMelvaDexStop() = True Then
            If IsNothing(myAout116) OrElse myAout116.IsDisposed Then
                myAout116 = New Aout116(Me)
                myAout116.Owner = Me.ParentForm
                myAout116.Tag = Me
                ClearFormList(myAout116.GetType)
                myFormList.Add(myAout116)
                AddHandler myAout116.ModulAusgewaehlt, AddressOf basisModul_Click
                AddHandler myAout116.VerbindungGestoert, AddressOf VerbindungGestoertHandler 'Eventhandler zufügen
                AddHandler myAout116.SubFormClosing, AddressOf SubFormClosing_Handler
            End If

            If Not IsNothing(myAout116) Then
                If Not myAout116.Visible Then _windowCount += 1 'windowcount bei erstmaligem öffnen erhöhen
                myAout116.Show()
                myAout116.BringToFront()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens the IO level view for PRO2 code 10 through a controller that receives the view and
    ''' this tile. The view is what myFormList and the count track, so the Verbindungszustand setter
    ''' casts the view to IVerbindung. The controller carries the VerbindungGestoert event and does
    ''' the showing. The view's Activated event selects the tile, where other windows use
    ''' ModulAusgewaehlt.
    ''' </summary>
    Private Sub ShowIOLevel(ByVal sender As Object, ByVal e As System.EventArgs)
        If AskForMelvaDexStop() = True Then
            If IsNothing(myIOLevelView) OrElse myIOLevelView.IsDisposed Then
                myIOLevelView = New IOLevelView
                AddHandler myIOLevelView.Activated, AddressOf basisModul_Click
                AddHandler myIOLevelView.SubFormClosing, AddressOf SubFormClosing_Handler
                ClearFormList(myIOLevelView.GetType)
                myFormList.Add(myIOLevelView)
                myIOLevelView.Owner = Me.ParentForm
                myIOLevelController = New IOLevelController(myIOLevelView, Me)
                AddHandler myIOLevelController.VerbindungGestoert, AddressOf VerbindungGestoertHandler
            End If
            ' myIOLevelView is always set at this point, because the block above creates it
            ' whenever it is missing or disposed.
            If Not myIOLevelView.Visible Then _windowCount += 1 'windowcount bei erstmaligem öffnen erhöhen
            myIOLevelController.Show()
        End If
    End Sub

    ''' <summary>
    ''' Removes Nothing entries and disposed windows of exactly the given type, so a recreated
    ''' window replaces its dead predecessor in the list. It walks backwards so that a removal does
    ''' not shift entries still to be visited. Forms of other types, disposed or not, and live forms
    ''' of this type stay in the list.
    ''' </summary>
    Private Sub ClearFormList(ByVal TypeToClear As Type)
        For i As Integer = myFormList.Count - 1 To 0 Step -1
            If IsNothing(myFormList(i)) Or _
            (myFormList(i).GetType Is TypeToClear AndAlso CType(myFormList(i), Form).IsDisposed) Then
                myFormList.Remove(myFormList(i))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Info window built from the scan results and reused while not disposed.
    ''' </summary>
    Private Sub ShowCpu(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsNothing(myCpu) OrElse myCpu.IsDisposed Then
            myCpu = New Cpu(myModuladresse, Slot, myModulBezeichner, myModulcode, myScanResults)
            myCpu.Owner = Me.ParentForm
            myFormList.Add(myCpu)
            AddHandler myCpu.ModulAusgewaehlt, AddressOf basisModul_Click
        End If
        ' The CPU info window does not stop the MelvaDex and is not counted in _windowCount.
        myCpu.Show()
        myCpu.BringToFront()
    End Sub
    ''' <summary>
    ''' Opens output calibration for DAC codes 4 to 7 and PRO2 codes 8192 and 8193 after the user
    ''' confirms; No is the default button. It closes the output window and then stops the MelvaDex.
    ''' While calibration is open, menu item 0 (Set Outputs) is disabled and the double-click
    ''' default is removed; EnableAllMenueItmes undoes both on close. An existing calibration window
    ''' is only brought forward, without a prompt.
    ''' </summary>
    Private Sub AoutCalibration(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsNothing(myAoutCalibration) OrElse myAoutCalibration.IsDisposed Then
            'Aktion bestätigen lassen:
            If MessageBox.Show("The ADwin-Pro modules are accurately calibrated by the manufacturer." + vbLf + _
            "Improper calibration will cause incorrect output values." + vbLf + _
            "It is strongly recommended not to change the calibration values!" + vbLf + _
            "All other module windows will be closed." + vbLf + vbLf + _
            "        Do you really want to enter the calibration window?", "Calibration Warning", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                If Not IsNothing(myAout) AndAlso Not myAout.IsDisposed Then
                    myAout.Close()
                End If
                If AskForMelvaDexStop() = True Then
                    ' Counted before the code check below. For the codes whose menu reaches this
                    ' method, that check always yields 4 or 8.
                    _windowCount += 1 'windowcount bei erstmaligem öffnen erhöhen
                    Dim Kanalanzahl As Int32 = 0
                    ' Example: DAC code 5 gives 8, and PRO2 code 8192 gives 4.
                    Select Case myModulcode
                        Case 4, 6
                            Kanalanzahl = 4
                        Case 5, 7
                            Kanalanzahl = 8
                        Case 8192
                            Kanalanzahl = 4
                        Case 8193
                            Kanalanzahl = 8
                        Case Else
                            Kanalanzahl = 0
                    End Select
                    If Not Kanalanzahl = 0 Then
                        myAoutCalibration = New AoutKalib(Kanalanzahl, myModuladresse, Slot, myModulBezeichner, myModulcode, myAdwinSystem, Me.Modultyp)
                        myAoutCalibration.Owner = Me.ParentForm
                        myFormList.Add(myAoutCalibration)
                        AddHandler myAoutCalibration.ModulAusgewaehlt, AddressOf basisModul_Click
                        ' Runs when the window closes and restores the menu. The MelvaDex restart
                        ' comes separately through the SubFormClosing handler added two lines
                        ' below.
                        AddHandler myAoutCalibration.Closed, AddressOf EnableAllMenueItmes
                        AddHandler myAoutCalibration.VerbindungGestoert, AddressOf VerbindungGestoertHandler 'Eventhandler zufügen
                        AddHandler myAoutCalibration.SubFormClosing, AddressOf SubFormClosing_Handler
                        ' Removing a handler that was never attached does nothing, so this line is
                        ' harmless for codes without that default.
                        RemoveHandler DoubleClick, AddressOf ShowAnalogOutputs
                        myAoutCalibration.Show()
                        myAoutCalibration.BringToFront()
                        ContextMenu.MenuItems.Item(0).Enabled = False
                    End If

                End If
            End If

        Else
            myAoutCalibration.Show()
            myAoutCalibration.BringToFront()

        End If
    End Sub
    Private Sub RemoveFromFormList(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim Index As Int32 = myFormList.IndexOf(sender)
            If Index >= 0 Then
                myFormList.RemoveAt(Index)
                myFormList.TrimToSize()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Input calibration for the ADC codes listed in InitContexMenu. The argument passed to AinKali
    ''' is 1, 4 or 8 depending on the code, not myModulkanalanzahl; for example, code 9 gives 1,
    ''' code 15 gives 4 and code 19 gives 8. The count rises only once a window is actually created.
    ''' The close is reported through Closed via AinCalibrationClosed, after EnableAllMenueItmes,
    ''' because handlers run in the order they were added.
    ''' </summary>
    Private Sub AinCalibration(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsNothing(myAinCalibration) OrElse myAinCalibration.IsDisposed Then
            'Aktion bestätigen lassen:
            If MessageBox.Show("The ADwin-Pro modules are accurately calibrated by the manufacturer." + vbLf + _
            "Improper calibration will cause incorrect input values." + vbLf + _
            "It is strongly recommended not to change the calibration values!" + vbLf + _
            "All other module windows will be closed." + vbLf + vbLf + _
            "        Do you really want to enter the calibration window?", "Calibration Warning", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                If Not IsNothing(myAin) AndAlso Not myAin.IsDisposed Then
                    myAin.Close()
                End If
                ' Declining the MelvaDex stop returns without opening anything, and the inputs
                ' window closed above stays closed.
                If AskForMelvaDexStop() = False Then Exit Sub
                Dim Kanalanzahl As Int32 = 0
                Select Case myModulcode
                    Case 2, 8 To 11, 21 To 24, 100, 101
                        Kanalanzahl = 1

                    Case 15, 27, 28, 102, 104
                        Kanalanzahl = 4

                    Case 16, 19, 20, 103, 105
                        Kanalanzahl = 8

                    Case Else
                        Kanalanzahl = 0
                End Select

                If Not Kanalanzahl = 0 Then
                    myAinCalibration = New AinKali(Kanalanzahl, myModuladresse, Slot, myModulBezeichner, myModulcode, myAdwinSystem)
                    myAinCalibration.Owner = Me.ParentForm
                    myFormList.Add(myAinCalibration)
                    AddHandler myAinCalibration.ModulAusgewaehlt, AddressOf basisModul_Click
                    AddHandler myAinCalibration.Closed, AddressOf EnableAllMenueItmes
                    AddHandler myAinCalibration.Closed, AddressOf AinCalibrationClosed
                    _windowCount += 1 'windowcount bei erstmaligem öffnen erhöhen

                    AddHandler myAinCalibration.VerbindungGestoert, AddressOf VerbindungGestoertHandler 'Eventhandler zufügen
                    RemoveHandler DoubleClick, AddressOf ShowAnalogInputs

                    If Not IsNothing(myAinCalibration) AndAlso Not myAinCalibration.IsDisposed Then
                        myAinCalibration.Show()
                        myAinCalibration.BringToFront()
                        ContextMenu.MenuItems.Item(0).Enabled = False
                    End If

                End If
            End If

        Else
            myAinCalibration.Show()
            myAinCalibration.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Adapts the two-argument Closed event to SubFormClosing_Handler, which takes only the sender.
    ''' </summary>
    Private Sub AinCalibrationClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        SubFormClosing_Handler(sender)
    End Sub
    ''' <summary>
    ''' Shows an error box with a fixed lead line followed by the exception text; ShowThermo2 uses
    ''' it for both of its error cases.
    ''' </summary>
    Private Sub ShowErrorMessage(ByVal Headline As String, ByVal Message As String)
        MessageBox.Show("The following error occured:" & vbCr & vbCr & Message, _
        Headline, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub


    ''' <summary>
    ''' Calibration for PRO2 code 8194. It opens a new window modally on each click and disposes it
    ''' once ShowDialog returns. The window is not in myFormList, so CloseAllForms, Dispose and
    ''' connection changes do not reach it. The output window is closed first, the count is raised
    ''' before the dialog, and the close is reported through SubFormClosing.
    ''' </summary>
    Private Sub Aout116Kalibrierung_Show(ByVal sender As Object, ByVal e As System.EventArgs)
        If MessageBox.Show("The ADwin-Pro modules are accurately calibrated by the manufacturer." + vbLf + _
        "Improper calibration will cause incorrect input values." + vbLf + _
        "It is strongly recommended not to change the calibration values!" + vbLf + _
        "All other module windows will be closed." + vbLf + vbLf + _
        "        Do you really want to enter the calibration window?", "Calibration Warning", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

            If Not IsNothing(myAout116) AndAlso Not myAout116.IsDisposed Then
                myAout116.Close()
            End If

            If AskForMelvaDexStop() = True Then
                _windowCount += 1 'windowcount bei erstmaligem öffnen erhöhen

                Dim myAout116Kalibrierung As New Aout116Kalibrierung(Me)
                myAout116Kalibrierung.Owner = Me.ParentForm
                myAout116Kalibrierung.Tag = Me

                AddHandler myAout116Kalibrierung.ModulAusgewaehlt, AddressOf basisModul_Click
                AddHandler myAout116Kalibrierung.Closed, AddressOf EnableAllMenueItmes
                AddHandler myAout116Kalibrierung.SubFormClosing, AddressOf SubFormClosing_Handler
                AddHandler myAout116Kalibrierung.VerbindungGestoert, AddressOf VerbindungGestoertHandler 'Eventhandler zufügen

                myAout116Kalibrierung.ShowDialog()
                myAout116Kalibrierung.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' CO4 counter window for DIO codes 11 to 13. Like Cnt1632, it skips the MelvaDex prompt and
    ''' the count and has no SubFormClosing wiring.
    ''' </summary>
    Private Sub ShowCO4(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsNothing(myCO4) OrElse myCO4.IsDisposed Then
            myCO4 = New CO4(myModuladresse, Slot, myModulBezeichner, myModulcode, myModultyp, myAdwinSystem, myVerbindungszustand)
            myCO4.Owner = Me.ParentForm
            ClearFormList(myCO4.GetType)
            myFormList.Add(myCO4)
            AddHandler myCO4.ModulAusgewaehlt, AddressOf basisModul_Click
            AddHandler myCO4.VerbindungGestoert, AddressOf VerbindungGestoertHandler 'Eventhandler zufügen
        End If
        myCO4.Show()
        myCO4.BringToFront()
    End Sub

    ''' <summary>
    ''' Counter window for DIO codes 14 and 16, reused while not disposed and pruned from the list
    ''' by type before a new one is added.
    ''' </summary>
    Private Sub ShowCnt1632(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsNothing(myCnt1632) OrElse myCnt1632.IsDisposed Then
            myCnt1632 = New Cnt1632(myModuladresse, Slot, myModulBezeichner, myModulcode, myModultyp, myModulkanalanzahl, myAdwinSystem, myVerbindungszustand)
            myCnt1632.Owner = Me.ParentForm
            ClearFormList(myCnt1632.GetType)
            myFormList.Add(myCnt1632)
            AddHandler myCnt1632.ModulAusgewaehlt, AddressOf basisModul_Click
            AddHandler myCnt1632.VerbindungGestoert, AddressOf VerbindungGestoertHandler 'Eventhandler zufügen
        End If
        myCnt1632.Show()
        myCnt1632.BringToFront()
    End Sub

    ''' <summary>
    ''' All RS modules share the RS parameters and FIFOs, so a window opens only with the one RS
    ''' token of the main window; RSxxxClosed gives it back.
    ''' </summary>
    Private Sub ShowRSxxx(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The token is requested only when no live window exists, so a hidden window that still
        ' holds the token is simply shown again. RSxxx has no SubFormClosing wiring. Its Closed
        ' event goes to RSxxxClosed, which returns the token and then does the same restart
        ' handling.
        If AskForMelvaDexStop() = True Then
            If IsNothing(myRSxxx) OrElse myRSxxx.IsDisposed Then
                If Not myRsToken Then myRsToken = myRsTokenProvider.GetRsToken()
                If Not myRsToken Then
                    MessageBox.Show("Only one RS module window can be opened at the same time.", "RS Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
                myRSxxx = New RSxxx(myModuladresse, Slot, myModulBezeichner, myModulcode, myModultyp, myAdwinSystem, myVerbindungszustand)
                myRSxxx.Owner = Me.ParentForm
                ClearFormList(myRSxxx.GetType)
                myFormList.Add(myRSxxx)
                AddHandler myRSxxx.ModulAusgewaehlt, AddressOf basisModul_Click
                AddHandler myRSxxx.VerbindungGestoert, AddressOf VerbindungGestoertHandler 'Eventhandler zufügen
                AddHandler myRSxxx.Closed, AddressOf RSxxxClosed
            End If
            ' A refused token has already returned from the method, so myRSxxx is always set when
            ' this line runs.
            If Not myRSxxx.Visible Then _windowCount += 1 'windowcount bei erstmaligem öffnen erhöhen
            myRSxxx.Show()
            myRSxxx.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens the input window with the channel count from getModulDaten or KanalanzahlAendern. ADC
    ''' tiles and PRO2 codes 4096 to 4105 use it, and the calibration methods remove and restore its
    ''' double-click action.
    ''' </summary>
    Private Sub ShowAnalogInputs(ByVal sender As Object, ByVal e As System.EventArgs)
        If AskForMelvaDexStop() = True Then
            If IsNothing(myAin) OrElse myAin.IsDisposed Then
                ' Unresolved codes have no channels; they open nothing until a variant is chosen.
                If Me.Modulkanalanzahl = 0 Then Return
                myAin = New Ain(myModulkanalanzahl, myModuladresse, Slot, myModulBezeichner, myModulcode, myAdwinSystem)
                myAin.Owner = Me.ParentForm
                ClearFormList(myAin.GetType)
                myFormList.Add(myAin)
                AddHandler myAin.ModulAusgewaehlt, AddressOf basisModul_Click
                AddHandler myAin.VerbindungGestoert, AddressOf VerbindungGestoertHandler 'Eventhandler zufügen
                AddHandler myAin.SubFormClosing, AddressOf SubFormClosing_Handler
            End If
            If Not myAin.Visible Then _windowCount += 1 'windowcount bei erstmaligem öffnen erhöhen
            myAin.Show()
            myAin.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Input calibration for PRO2 codes 4096 to 4105. After the prompt it closes the inputs window
    ''' and stops the MelvaDex. It then counts and lists the window, disables item 0 and removes the
    ''' inputs double-click action. An existing window is shown again without a prompt.
    ''' </summary>
    Private Sub AinCalibration2(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsNothing(myAinCalibration2) OrElse myAinCalibration2.IsDisposed Then
            If MessageBox.Show("The ADwin-Pro modules are accurately calibrated by the manufacturer." + vbLf + _
            "Improper calibration will cause incorrect input values." + vbLf + _
            "It is strongly recommended not to change the calibration values!" + vbLf + _
            "All other module windows will be closed." + vbLf + vbLf + _
            "        Do you really want to enter the calibration window?", "Calibration Warning", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then Return
            If Not IsNothing(myAin) AndAlso Not myAin.IsDisposed Then myAin.Close()
            If AskForMelvaDexStop() = False Then Return
            _windowCount += 1 'windowcount bei erstmaligem öffnen erhöhen
            myAinCalibration2 = New AinKalibrierung2(myModulkanalanzahl, myModuladresse, Slot, myModulBezeichner, myModulcode, myModultyp, myAdwinSystem, myVerbindungszustand)
            myAinCalibration2.Owner = Me.ParentForm
            ClearFormList(myAinCalibration2.GetType)
            myFormList.Add(myAinCalibration2)
            AddHandler myAinCalibration2.ModulAusgewaehlt, AddressOf basisModul_Click
            AddHandler myAinCalibration2.VerbindungGestoert, AddressOf VerbindungGestoertHandler 'Eventhandler zufügen
            AddHandler myAinCalibration2.Closed, AddressOf EnableAllMenueItmes
            ' Runs after EnableAllMenueItmes, since it was added later. The lambda drops the
            ' EventArgs so the close reaches SubFormClosing_Handler.
            AddHandler myAinCalibration2.Closed, Sub(s, a) SubFormClosing_Handler(s)
            RemoveHandler DoubleClick, AddressOf ShowAnalogInputs
            ContextMenu.MenuItems.Item(0).Enabled = False
        End If
        myAinCalibration2.Show()
        myAinCalibration2.BringToFront()
    End Sub

    ''' <summary>
    ''' Calibration for PRO2 codes 8196 and 8197, opened modally like Aout116Kalibrierung_Show: a
    ''' new window per click, disposed once ShowDialog returns and never listed in myFormList. It
    ''' neither disables menu items nor removes the double-click default, so its EnableAllMenueItmes
    ''' call on close only re-enables items.
    ''' </summary>
    Private Sub AoutC2_Show(ByVal sender As Object, ByVal e As System.EventArgs)
        If MessageBox.Show("The ADwin-Pro modules are accurately calibrated by the manufacturer." + vbLf + _
        "Improper calibration will cause incorrect output values." + vbLf + _
        "It is strongly recommended not to change the calibration values!" + vbLf + _
        "All other module windows will be closed." + vbLf + vbLf + _
        "        Do you really want to enter the calibration window?", "Calibration Warning", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

            If Not IsNothing(myAout) AndAlso Not myAout.IsDisposed Then
                myAout.Close()
            End If

            If AskForMelvaDexStop() = True Then
                _windowCount += 1 'windowcount bei erstmaligem öffnen erhöhen

                Dim myAoutC2 As New AoutC2(Me)
                myAoutC2.Owner = Me.ParentForm
                myAoutC2.Tag = Me

                AddHandler myAoutC2.ModulAusgewaehlt, AddressOf basisModul_Click
                AddHandler myAoutC2.Closed, AddressOf EnableAllMenueItmes
                AddHandler myAoutC2.SubFormClosing, AddressOf SubFormClosing_Handler
                AddHandler myAoutC2.VerbindungGestoert, AddressOf VerbindungGestoertHandler 'Eventhandler zufügen

                myAoutC2.ShowDialog()
                myAoutC2.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A variant chosen for an unclear module code: the scan results get the new code, and the
    ''' main window builds the tile anew.
    ''' </summary>
    Private Sub SetModultyp(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sender is always a cMyMenueItem, because AddMenuItem is the only place that attaches
        ' this handler. The item carries the variant code chosen in InitContexMenu.
        Dim Variante As cMyMenueItem = CType(sender, cMyMenueItem)
        myScan.ChangeModuleCode(Slot, Variante.Modulcode)
        RaiseEvent ModulcodeGeandert(Me, New ModulCodeChangedEventArgs(Slot))
    End Sub

#End Region ' Show Modulespecific

#End Region ' Menu Item Hadler
#Region "Paint Led"
    ''' <summary>
    ''' Fills a 10 by 10 circle with the colour for myLed: dark green for off, light green or red. A
    ''' black outline is drawn for every state, so a value outside the enum still shows an empty
    ''' ring.
    ''' </summary>
    Private Sub pbxLed_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles pbxLed.Paint
        Dim Led1 As Brush
        Select Case myLed
            Case LedZustaende.Aus
                Led1 = Brushes.DarkGreen
                e.Graphics.FillEllipse(Led1, 0, 0, 10, 10)
            Case LedZustaende.Gruen
                Led1 = Brushes.LightGreen
                e.Graphics.FillEllipse(Led1, 0, 0, 10, 10)
            Case LedZustaende.Rot
                Led1 = Brushes.Red
                e.Graphics.FillEllipse(Led1, 0, 0, 10, 10)
        End Select

        e.Graphics.DrawEllipse(Pens.Black, 0, 0, 10, 10)

    End Sub
    ''' <summary>
    ''' Same drawing for myLed2. OnLoad attaches it only for the DIO storage module.
    ''' </summary>
    Private Sub pbxLed2_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim Led1 As Brush
        Select Case myLed2
            Case LedZustaende.Aus
                Led1 = Brushes.DarkGreen
                e.Graphics.FillEllipse(Led1, 0, 0, 10, 10)
            Case LedZustaende.Gruen
                Led1 = Brushes.LightGreen
                e.Graphics.FillEllipse(Led1, 0, 0, 10, 10)
            Case LedZustaende.Rot
                Led1 = Brushes.Red
                e.Graphics.FillEllipse(Led1, 0, 0, 10, 10)
        End Select

        e.Graphics.DrawEllipse(Pens.Black, 0, 0, 10, 10)

    End Sub
    ''' <summary>
    ''' The third LED has no state and is always drawn as off.
    ''' </summary>
    Private Sub pbxLed3_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim Led As Brush
        Led = Brushes.DarkGreen
        e.Graphics.FillEllipse(Led, 0, 0, 10, 10)
        e.Graphics.DrawEllipse(Pens.Black, 0, 0, 10, 10)

    End Sub

    ''' <summary>
    ''' Each click moves the LED one step through off, green, off. The storage module (DIO code 21)
    ''' adds red: off, green, red, off. basisModul_Click handles the same click and selects the
    ''' tile. On CPU tiles the timer changes the state again on its next tick.
    ''' </summary>
    Private Sub pbxLed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxLed.Click
        Select Case Led
            Case LedZustaende.Aus
                myLed = LedZustaende.Gruen
            Case LedZustaende.Gruen
                If Modultyp = Parameter.Modultypen.DIO And Modulcode = 21 Then
                    myLed = LedZustaende.Rot
                Else
                    myLed = LedZustaende.Aus
                End If
            Case LedZustaende.Rot
                myLed = LedZustaende.Aus
        End Select
    End Sub
    ''' <summary>
    ''' Same cycle for the second LED.
    ''' </summary>
    Private Sub pbxLed2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxLed2.Click
        Select Case Led2
            Case LedZustaende.Aus
                myLed2 = LedZustaende.Gruen
            Case LedZustaende.Gruen
                If Modultyp = Parameter.Modultypen.DIO And Modulcode = 21 Then
                    myLed2 = LedZustaende.Rot
                Else
                    myLed2 = LedZustaende.Aus
                End If
            Case LedZustaende.Rot
                myLed2 = LedZustaende.Aus
        End Select
    End Sub

#End Region ' Paint Led
    ''' <summary>
    ''' Blinks the CPU LED by switching between off and green on each tick; only the LED box is
    ''' repainted. Turning the timer off and on again restarts its interval, so the next tick is
    ''' timed from the end of this handler.
    ''' </summary>
    Private Sub ModulTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModulTimer.Tick
        If myModultyp = Parameter.Modultypen.CPU Then
            ModulTimer.Enabled = False
            If Led = LedZustaende.Aus Then
                myLed = LedZustaende.Gruen
            Else
                myLed = LedZustaende.Aus
            End If
            pbxLed.Invalidate()
            ModulTimer.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Values of the LED fields. Rot is reached only by clicking on a storage module tile.
    ''' </summary>
    Public Enum LedZustaende
        Aus = 0
        Gruen = 1
        Rot = 2
    End Enum
    Friend ReadOnly Property Led() As LedZustaende
        Get
            Return myLed
        End Get
    End Property
    Friend ReadOnly Property Led2() As LedZustaende
        Get
            Return myLed2
        End Get
    End Property


#Region "Implements basismodulDaten"
    ''' <summary>
    ''' Connection state shared with every window in myFormList. A new value is passed to each
    ''' listed window through IVerbindung. After that, Gestoert raises VerbindungGestoert with
    ''' Nothing as event args, while OK and Unbekannt raise nothing. Assigning the current value
    ''' does nothing, so repeated fault reports cause only one event.
    ''' </summary>
    Public Overrides Property Verbindungszustand() As Parameter.VerbindungsZustaende Implements _
    IVerbindung.Verbindungszustand, IBasismodulDaten.Verbindungszustand
        Get
            Return myVerbindungszustand
        End Get
        Set(ByVal Value As Parameter.VerbindungsZustaende)
            If Not Value = myVerbindungszustand Then
                myVerbindungszustand = Value
                For i As Int32 = 0 To myFormList.Count - 1 'Alle verbundenen Bausteine anpassen:
                    CType(myFormList.Item(i), IVerbindung).Verbindungszustand = myVerbindungszustand
                Next

                Select Case myVerbindungszustand
                    Case Parameter.VerbindungsZustaende.Gestoert
                        RaiseEvent VerbindungGestoert(Me, Nothing)
                    Case Parameter.VerbindungsZustaende.OK

                    Case Parameter.VerbindungsZustaende.Unbekannt

                End Select
            End If

        End Set
    End Property
#Region "Implements IBasismodulDaten"
#Region "Properties"
#Region "Einlesen"

    Friend Property Modultyp() As Parameter.Modultypen Implements IBasismodulDaten.Modultyp
        Get
            Return myModultyp
        End Get
        Set(ByVal Value As Parameter.Modultypen)
            myModultyp = Value
        End Set
    End Property
    Friend Property Modulcode() As Int32 Implements IBasismodulDaten.Modulcode
        Get
            Return myModulcode
        End Get
        Set(ByVal Value As Int32)
            myModulcode = Value
        End Set
    End Property
    Friend Property Moduladresse() As Int32 Implements IBasismodulDaten.Moduladresse
        Get
            Return myModuladresse
        End Get
        Set(ByVal Value As Int32)
            myModuladresse = Value
        End Set
    End Property

    Friend Property Modulbeschreibung() As String Implements IBasismodulDaten.Modulbeschreibung
        Get
            Return myModulBeschreibung
        End Get
        Set(ByVal Value As String)
            myModulBeschreibung = Value
        End Set
    End Property

    Friend Property Modulbezeichner() As String Implements IBasismodulDaten.Modulbezeichner
        Get
            Return myModulBezeichner
        End Get
        Set(ByVal Value As String)
            myModulBezeichner = Value
        End Set
    End Property

    Friend Property Modulrevision() As Char Implements IBasismodulDaten.Modulrevision
        Get
            Return myModulRevision
        End Get
        Set(ByVal Value As Char)
            myModulRevision = Value
        End Set
    End Property

    Friend Property Modultypbescheibung() As String Implements IBasismodulDaten.Modultypbescheibung
        Get
            Return myModulTypBeschreibung
        End Get
        Set(ByVal Value As String)
            myModulTypBeschreibung = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns Slot. ShowThermo2 adds 1 to it for display.
    ''' </summary>
    Friend ReadOnly Property Modulsteckplatz() As Int32 Implements IBasismodulDaten.Modulsteckplatz
        Get
            Return Slot
        End Get
    End Property

#End Region ' Einlesen
#Region "Wird in myForm gesetzt"

    ''' <summary>
    ''' True after InitContexMenu offered variants instead of test windows. The setter changes only
    ''' the flag and leaves the menu unchanged.
    ''' </summary>
    Friend Property ModulUnklar() As Boolean Implements IBasismodulDaten.ModulUnklar
        Get
            Return myModulUnklar
        End Get
        Set(ByVal Value As Boolean)
            myModulUnklar = Value
        End Set
    End Property
    ''' <summary>
    ''' Computed on each read from type and code. OnLoad reads it once to size the tile, so a later
    ''' change of type or code does not resize the tile.
    ''' </summary>
    Friend ReadOnly Property DoubleModule() As Boolean
        Get
            Return IsDoubleModule(myModultyp, myModulcode)
        End Get
    End Property

    Friend Property Modulkanalanzahl() As Int32 Implements IBasismodulDaten.Modulkanalanzahl
        Get
            Return myModulkanalanzahl
        End Get
        Set(ByVal Value As Integer)
            myModulkanalanzahl = Value
        End Set
    End Property

#End Region ' Wird in myForm gesetzt

    Friend Property Modulseriennummer() As String Implements IBasismodulDaten.Modulseriennummer
        Get
            Return myModulseriennummer
        End Get
        Set(ByVal Value As String)
            myModulseriennummer = Value
        End Set
    End Property
#Region "Wird in myForm gesetzt"
    Friend ReadOnly Property Adwin() As ADwinSystem Implements IBasismodulDaten.Adwin
        Get
            Return myAdwinSystem
        End Get
    End Property

#End Region ' Wird in myForm gesetzt


#End Region ' Properties
#End Region ' Implements IBasismodulDaten
#End Region ' Implements basismodulDaten
    ''' <summary>
    ''' Every test window that reports SubFormClosing passes through StartMelvaDex here, so the count
    ''' must have been raised when that window was shown.
    ''' </summary>
    Private Sub SubFormClosing_Handler(ByVal sender As Object)
        StartMelvaDex(Me, New System.EventArgs)
        ' Runs after StartMelvaDex has finished its wait, so the main window comes forward only
        ' after any restart attempt.
        Me.ParentForm.BringToFront()
    End Sub

#Region "MelvaDex"
    Public Event StartMelvaDexEvent(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Event StoppMelvaDexEvent(ByVal sender As System.Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Nothing in this class sets this flag. The wait loops in StartMelvaDex and AskForMelvaDexStop poll it
    ''' after raising their events, so the handlers of StartMelvaDexEvent and StoppMelvaDexEvent have to
    ''' update it.
    ''' </summary>
    Friend Property MelvaDexStarted() As Boolean
        Get
            Return _MelvaDexState
        End Get
        Set(ByVal Value As Boolean)
            _MelvaDexState = Value
        End Set
    End Property
    Private _MelvaDexState As Boolean
    ''' <summary>
    ''' This flag and MelvaDexLiefBeiScan must both be True for StartMelvaDex to count down or
    ''' restart. Nothing in this class sets either of them.
    ''' </summary>
    Friend Property MelvaDex() As Boolean
        Get
            Return _MelvaDex
        End Get
        Set(ByVal Value As Boolean)
            _MelvaDex = Value
        End Set
    End Property
    Private _MelvaDex As Boolean
    Friend Property MelvaDexLiefBeiScan() As Boolean
        Get
            Return _MelvaDexLiefBeiScan
        End Get
        Set(ByVal Value As Boolean)
            _MelvaDexLiefBeiScan = Value
        End Set
    End Property
    Private _MelvaDexLiefBeiScan As Boolean

    ''' <summary>
    ''' Counterpart of AskForMelvaDexStop, reached through SubFormClosing_Handler when a test window
    ''' closes. The MelvaDex is started again only when the last counted window is gone. For example,
    ''' with two counted windows open, the count goes from 2 to 1 on the first close and nothing
    ''' happens; on the second close it reaches 0 and StartMelvaDexEvent is raised.
    ''' </summary>
    Private Sub StartMelvaDex(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MelvaDex AndAlso MelvaDexLiefBeiScan Then
            ' Never goes below zero. A close with the count already at zero still passes the next
            ' test and raises StartMelvaDexEvent again.
            If _windowCount > 0 Then _windowCount -= 1
            If _windowCount = 0 Then
                Dim StartMelvaDexWatch As New System.Diagnostics.Stopwatch
                ' The event is raised before the stopwatch starts, so time spent inside the
                ' handlers does not count against the timeout.
                RaiseEvent StartMelvaDexEvent(Me, New System.EventArgs)
                StartMelvaDexWatch.Start()

                ' Waits up to MelvaDexTimeoutMs for a handler of StartMelvaDexEvent to set MelvaDexStarted.
                ' Unlike the stop path, nothing is reported if the MelvaDex does not start in time.
                ' DoEvents lets other UI input run during the wait as well.
                Do
                    System.Windows.Forms.Application.DoEvents()
                Loop Until StartMelvaDexWatch.ElapsedMilliseconds >= MelvaDexTimeoutMs OrElse MelvaDexStarted
                StartMelvaDexWatch.Stop()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Upper bound in milliseconds for both wait loops. The loops compare with &gt;=, so each ends
    ''' at its first check at or past this value.
    ''' </summary>
    Public Const MelvaDexTimeoutMs As Long = 2000
    ''' <summary>
    ''' Returns True when the caller may open a test window. If the MelvaDex is not running, it returns
    ''' True at once and raises nothing. If it is running, the user is asked only when no counted
    ''' test window is open; with windows already open, the MelvaDex is stopped again without a prompt.
    ''' The result is True only if the MelvaDex really stopped within MelvaDexTimeoutMs, so a MelvaDex that does
    ''' not answer makes every Show method open nothing.
    ''' </summary>
    Private Function AskForMelvaDexStop() As Boolean
        Dim Ergebnis As Boolean = True
        If MelvaDexStarted Then
            If _windowCount = 0 Then
                Ergebnis = MessageBox.Show("The MelvaDex is running. To use the test functions the MelvaDex has to be stopped." + vbCrLf + vbCrLf + _
                "Stop the MelvaDex and continue?", "MelvaDex Info", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes
            End If

            If Ergebnis Then
                Dim StoppMelvaDexWatch As New System.Diagnostics.Stopwatch
                ' As on the start path, the stopwatch starts only after the handlers return, so
                ' the timeout covers the time after the request has been sent.
                RaiseEvent StoppMelvaDexEvent(Me, New System.EventArgs)
                StoppMelvaDexWatch.Start()
                ' StoppMelvaDexEvent only sends the request; this loop waits until a handler clears
                ' MelvaDexStarted. DoEvents keeps messages flowing so that can happen, but it also
                ' processes user input. Clicks on this or other tiles can therefore run inside
                ' this wait, and code reached from here must tolerate being re-entered.
                Do
                    System.Windows.Forms.Application.DoEvents()
                Loop Until StoppMelvaDexWatch.ElapsedMilliseconds >= MelvaDexTimeoutMs OrElse Not MelvaDexStarted
                StoppMelvaDexWatch.Stop()
                ' Re-reads the flag after the loop instead of trusting the prompt answer. A
                ' timeout after 2000 ms leaves MelvaDexStarted True, so the caller gets False.
                Ergebnis = Not MelvaDexStarted
            End If
        End If
        Return Ergebnis
    End Function
#End Region ' MelvaDex

End Class
