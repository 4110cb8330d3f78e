' Drives a calibration dialog for an analog-output module on an ADwin system. On load, InitForm
' asks the ADwin side to read the module's potentiometers, fetches 16 values and builds a header
' plus one AoutKalibrierkanal control per channel, handing each its pair of values. The radio
' buttons push one digit value to every channel output and to the channel controls, and Undo
' writes the load-time values back. Connection state is shared: a channel fault or ADwin exception
' sets Gestoert, which is pushed to all channels and re-raised, while a return to OK resets the
' outputs to the Null setting.
Imports ADpro.Parameter
Imports System.Threading

Public Class AoutKalib
    Inherits System.Windows.Forms.Form
    Implements IVerbindung
#Region " Vars "

    Private wertGeaendert As Boolean
    Private myKanalanzahl As Integer
    Private myModuladresse As Integer
    Private mySteckplatz As Integer
    Private myModulcode As Integer
    Private myModultyp As Integer
    Private digits As Integer
    ''' <summary>
    ''' Poti values read at load, two per channel, so the 16 entries cover up to 8 channels; they
    ''' are also the baseline that Undo restores.
    ''' </summary>
    Private myPotisIst(15) As Integer
    Private myModultext As String
    ''' <summary>
    ''' Channel controls in channel order; index i matches the pair 2i, 2i+1 in myPotisIst.
    ''' </summary>
    Private kanaele As New Collections.ArrayList(1)
    Private myKanalkopf As AoutKalibrierkopf

#End Region 'Vars"

#Region " Properties "
    ''' <summary>
    ''' Holds only the most recently created channel; InitForm uses its Height for layout.
    ''' </summary>
    Private WithEvents myKanal As AoutKalibrierkanal
    Private WithEvents myAdwin As ADwin.Driver.ADwinSystem

    Private myVerbindungszustand As VerbindungsZustaende
#End Region 'Properties"

#Region "Public Subs, Funcs..."
    ''' <summary>
    ''' Only stores the module data; ADwin access starts when the Load event runs InitForm.
    ''' </summary>
    Public Sub New(ByVal Kanalanzahl As Integer, ByVal Moduladresse As Integer, ByVal Steckplatz As Integer, ByVal Modultext As String, ByVal Modulcode As Integer, ByRef Adwin As ADwin.Driver.ADwinSystem, ByVal Modultyp As Integer)
        MyBase.New()

        InitializeComponent()

        myKanalanzahl = Kanalanzahl
        myModuladresse = Moduladresse
        mySteckplatz = Steckplatz
        myModultext = Modultext
        myModulcode = Modulcode
        myAdwin = Adwin
        myModulcode = Modulcode
        myModultyp = Modultyp
    End Sub

#End Region ' Public Subs, Funcs..."

#Region " Methods "

#Region " Events "
    Public Event SubFormClosing(ByVal sender As Object)
    Public Event ModulAusgewaehlt(ByVal Sender As Object, ByVal e As EventArgs)

#End Region ' Events"

#Region " Subs, Funcs..."

    Private Sub ShowErrorMessage(ByVal Headline As String, ByVal Message As String)
        System.Windows.Forms.MessageBox.Show("The following error occured:" + vbCr + vbCr + Message, Headline, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

#End Region ' Subs, Funcs..."

#End Region 'Events, Subs, Funcs..."

#Region " Form Methods "

#Region " Events "

#Region " Events "

    Private Sub digits_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbuHigh.CheckedChanged, rbuLow.CheckedChanged, rbuNull.CheckedChanged
        Try
            Dim myRadioButton As RadioButton
            myRadioButton = DirectCast(sender, RadioButton)
            ' CheckedChanged fires both for the button being cleared and for the one being set, so
            ' only the newly checked one acts.
            If myRadioButton.Checked Then
                ' The button text is the digit value itself; text that is not an integer throws
                ' and ends in the generic error box.
                digits = Integer.Parse(myRadioButton.Text)
                Dim DigitsArray(myKanalanzahl - 1) As Integer
                Dim i As Integer
                For i = 0 To DigitsArray.Length - 1
                    DigitsArray(i) = digits
                Next i
                If Verbindungszustand = VerbindungsZustaende.OK Then
                    ' A slot's output values start one past DataOutOffset in its DSL-sized block,
                    ' e.g. slot 2 starts at 2*DSL + DataOutOffset + 1, with one integer per
                    ' channel following.
                    Dim myStartAdr As Integer = mySteckplatz * Parameter.DSL + Parameter.DataOutOffset + 1
                    myAdwin.Datas(Parameter.Data.ModData).SetAsInteger(myStartAdr, DigitsArray.Length, DigitsArray)
                End If

                ' Channel controls are updated even when the connection is down, so the display
                ' keeps the chosen value.
                For i = 0 To kanaele.Count - 1
                    DirectCast(kanaele(i), AoutKalibrierkanal).Digits = digits
                Next i
            End If
        Catch eAdw As ADwin.Driver.ADwinSystemException
            ' Going through the property pushes Gestoert to all channels and raises
            ' VerbindungGestoert.
            Verbindungszustand = VerbindungsZustaende.Gestoert
            ShowErrorMessage("AOUT Calibration - Adwin Error", eAdw.Message)
        Catch ex As Exception
            ShowErrorMessage("AOUT Calibration - Error", ex.Message)
        End Try
    End Sub

    Private Sub AoutKalib_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Tells the owner this dialog is closing, passing the form itself.
        RaiseEvent SubFormClosing(Me)
    End Sub

#End Region ' Events"

#Region " Subs, Funcs..."

    Private Sub InitForm()
        ' Methode zur Grafischen Darstellung (Form Erzeugung)..

        Try
            ' Entries are target (slot or address), module type, task and a trailing zero; the
            ' target is filled in below.
            Dim myPars() As Integer = {-1, myModultyp, PotiAufgabe.AllePotisLesen, 0}
            ' PRO2 modules are addressed by slot, others by module address.
            If myModultyp = Modultypen.PRO2 Then
                myPars(0) = mySteckplatz
            Else
                myPars(0) = myModuladresse
            End If

            myAdwin.Datas(Data.PotiKonfig).SetAsInteger(myPars)

            ' Setting the scan parameter to Potis makes the ADwin side act on PotiKonfig; the 50
            ' ms pause comes before 16 values are read from index 1 of PotiIst.
            myAdwin.Pars(Par.Scan).Value = ScanState.Potis ' Initaufruf!
            System.Threading.Thread.Sleep(50)
            myAdwin.Datas(Data.PotiIst).GetAsInteger(1, 16, myPotisIst)

            ' The slot is shown one-based, and line feeds are removed from the module text so the
            ' title stays on one line.
            Text = String.Format("{0} Calibration (Slot: {1}, Address: {2})", myModultext.Replace(vbLf, ""), mySteckplatz + 1, myModuladresse)
            Dim Ydeviation As Integer = 16
            Dim Xdeviation As Integer = 8
            myKanalkopf = New AoutKalibrierkopf
            myKanalkopf.Location = New System.Drawing.Point(Xdeviation, Ydeviation)
            myKanalkopf.Parent = gbxKanaele

            kanaele.Clear()
            kanaele.TrimToSize()

            For i As Integer = 0 To myKanalanzahl - 1
                ' Channel numbers passed on are one-based; channel index i takes entries 2i and
                ' 2i+1, e.g. index 3 gets entries 6 and 7.
                myKanal = New AoutKalibrierkanal(myModuladresse, mySteckplatz, i + 1, myModulcode, myAdwin, myPotisIst(i * 2), myPotisIst((i * 2) + 1), myModultyp)

                myKanal.Location = New System.Drawing.Point(Xdeviation, Ydeviation + myKanalkopf.Height + i * myKanal.Height)
                myKanal.Parent = gbxKanaele
                AddHandler myKanal.valueChanged, New AoutKalibrierkanal.valueChangedEventHandler(AddressOf setUndoButton)
                AddHandler myKanal.VerbindungGestoert, New IVerbindung.VerbindungGestoertEventHandler(AddressOf VerbindungGestoertHandler)

                kanaele.Add(myKanal)
            Next i

            ' Height is 261 for the fixed parts plus one channel row per channel.
            Height = 261 + myKanalanzahl * myKanal.Height

            ' Checking Null runs digits_CheckedChanged, so the outputs start at that value; the
            ' undo state is cleared afterwards.
            rbuNull.Checked = True
            wertGeaendert = False
            butUndo.Enabled = wertGeaendert

            Invalidate()
        Catch eAdw As ADwin.Driver.ADwinSystemException
            Verbindungszustand = VerbindungsZustaende.Gestoert
            ShowErrorMessage("AOUT Calibration - Adwin Error", eAdw.Message)
        Catch ex As Exception
            ShowErrorMessage("AOUT Calibration - Error", ex.Message)
        End Try
    End Sub

#End Region ' Subs, Funcs..."

#End Region ' Form Events"

#Region " Buttons "
    Private Sub AoutKalib_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitForm()

        CenterToParent()
    End Sub

    Private Sub butBeenden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butBeenden.Click
        Close()
    End Sub

    Private Sub butUndo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butUndo.Click
        Try
            ' With the connection down nothing is written, but the button is still disabled below.
            If Verbindungszustand = VerbindungsZustaende.OK Then
                ' Undo letzter Calibration, Pars schreiben.

                Dim myPars() As Integer = {-1, myModultyp, PotiAufgabe.AllePotisSchreiben, 0}
                If myModultyp = Modultypen.PRO2 Then
                    myPars(0) = mySteckplatz
                Else
                    myPars(0) = myModuladresse
                End If

                myAdwin.Datas(Data.PotiKonfig).SetAsInteger(myPars)
                ' myPotisIst is only filled in InitForm, so Undo restores the state at form load,
                ' not the previous step.
                myAdwin.Datas(Data.PotiSoll).SetAsInteger(myPotisIst)

                myAdwin.Pars(Par.Scan).Value = ScanState.Potis ' InitAufruf!

                kanaele.TrimToSize()

                For i As Integer = 0 To kanaele.Count - 1
                    ' Channel controls are reset to the same pairs, so display and hardware match.
                    DirectCast(kanaele(i), AoutKalibrierkanal).setBack(myPotisIst(i * 2), myPotisIst((i * 2) + 1))
                Next i
            End If

            butUndo.Enabled = False
        Catch eAdw As ADwin.Driver.ADwinSystemException
            Verbindungszustand = VerbindungsZustaende.Gestoert
            ShowErrorMessage("AOUT Calibration - Adwin Error", eAdw.Message)
        Catch ex As Exception
            ShowErrorMessage("AOUT Calibration - Error", ex.Message)
        End Try
    End Sub

    Private Sub setUndoButton(ByVal Sender As Object, ByVal e As System.EventArgs)
        ' Any value change on a channel makes the load-time values worth restoring.
        butUndo.Enabled = True
    End Sub

    Private Sub tbxSchritt1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbxSchritt1.GotFocus, tbxSchritt3.GotFocus, tbxSchritt2.GotFocus
        ' Hands focus back to the form so these step boxes do not hold the input focus.
        Focus()
    End Sub

#End Region ' Buttons"

#End Region ' Methods"

    Private Sub AoutKalib_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Sender and args are Nothing, so listeners cannot learn from them which form became
        ' active.
        RaiseEvent ModulAusgewaehlt(Nothing, Nothing)
    End Sub

    Private Sub VerbindungGestoertHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Verbindungszustand = VerbindungsZustaende.Gestoert
    End Sub

    Public Event VerbindungGestoert As IVerbindung.VerbindungGestoertEventHandler Implements IVerbindung.VerbindungGestoert

    Public Property Verbindungszustand() As VerbindungsZustaende Implements IVerbindung.Verbindungszustand
        Get
            Return myVerbindungszustand
        End Get
        Set(ByVal Value As VerbindungsZustaende)
            ' Only a real change acts, so repeated faults raise VerbindungGestoert once until the
            ' state changes again.
            If Value <> myVerbindungszustand Then
                myVerbindungszustand = Value

                Dim i As Integer
                For i = 0 To kanaele.Count - 1
                    DirectCast(kanaele(i), IVerbindung).Verbindungszustand = Verbindungszustand
                Next i

                Select Case myVerbindungszustand
                    Case VerbindungsZustaende.OK
                        ' If Null is already checked, no CheckedChanged fires, so the handler is
                        ' called directly to rewrite the outputs after a reconnect.
                        rbuNull.Checked = True
                        digits_CheckedChanged(rbuNull, Nothing)
                    Case VerbindungsZustaende.Gestoert
                        RaiseEvent VerbindungGestoert(Me, Nothing)
                End Select ' myVerbindungszustand
            End If  ' Value <> myVerbindungszustand
        End Set
    End Property


End Class
