''' <summary>
''' Holds the settings of one CAN message object (enable flag, direction, identifier size and
''' hexadecimal identifier) as a row of input controls. Load fills both combo boxes once from
''' description/value pairs, seeds the identifier with 0 and then ties the enable check box to
''' SetEnabledDisabled, so the inputs follow its state. KeyPress lets only hex digits and backspace
''' into the identifier box, and Validating parses the text, bounds it by the chosen identifier size
''' and stores it. The read-only properties hand the current choices to callers.
''' </summary>
Public Class CanConfigChannel

    Public Enum MessageObjectDirections
        Receive
        Transmit
    End Enum
    Public Enum MessagObjectIdentifierSizes
        n11Bit
        n29Bit
    End Enum
    ''' <summary>
    ''' Pairs a display text with an integer value; the combo boxes bind to these two properties by
    ''' name, so renaming them breaks the binding.
    ''' </summary>
    Private Class BeschreibungWert
        Private ReadOnly _beschreibung As String
        Private ReadOnly _wert As Integer
        Public Sub New(ByVal Beschreibung As String, ByVal Wert As Integer)
            Me._beschreibung = Beschreibung
            Me._wert = Wert
        End Sub
        Public ReadOnly Property Beschreibung() As String
            Get
                Return Me._beschreibung
            End Get
        End Property
        Public ReadOnly Property Wert() As Integer
            Get
                Return Me._wert
            End Get
        End Property
    End Class

    Private _messageObjectNummer As Integer
    Private _messageObjectEnabled As Boolean
    Private _messageObjectIdentifier As Integer
    Private _keyDataIsHex As Boolean
    ''' <summary>
    ''' Guards Load so a repeated Load neither resets the inputs nor attaches the CheckedChanged
    ''' handler a second time.
    ''' </summary>
    Private _firstCall As Boolean
    ''' <summary>
    ''' MessageObjectNummer must lie in 1..15; the object numbered MessageObjectsPerChannel (15)
    ''' never gets its direction combo enabled.
    ''' </summary>
    Public Const MessageObjectNummerMax As Integer = 15
    Public Const MessageObjectNummerMin As Integer = 1
    Public Const MessageObjectsPerChannel As Integer = 15

    Public Sub New(ByVal MessageObjectNummer As Integer)
        InitializeComponent()
        _firstCall = True
        ' The setter throws for numbers outside the range, so a bad number fails at construction.
        Me.MessageObjectNummer = MessageObjectNummer
    End Sub

    Private Sub CanConfigChannel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _firstCall Then
            _firstCall = False
            LabelNo.Text = MessageObjectNummer.ToString
            CheckBoxEnabled.Checked = False
            Dim ComboBoxData As List(Of BeschreibungWert)
            ComboBoxData = New List(Of BeschreibungWert)
            ComboBoxData.Clear()
            ComboBoxData.Capacity = 2
            ' Values 0 and 1 equal the ordinals of Receive and Transmit, so the property getters
            ' can cast SelectedValue straight to the enum.
            ComboBoxData.Add(New BeschreibungWert("Receive", 0))
            ComboBoxData.Add(New BeschreibungWert("Transmit", 1))
            ComboBoxDirection.DataSource = ComboBoxData
            ComboBoxDirection.ValueMember = "Wert"
            ComboBoxDirection.DisplayMember = "Beschreibung"
            ComboBoxDirection.SelectedIndex = 0
            Dim ComboBoxData2 As List(Of BeschreibungWert)
            ComboBoxData2 = New List(Of BeschreibungWert)
            ComboBoxData2.Clear()
            ComboBoxData2.Capacity = 2
            ' Values 0 and 1 equal the ordinals of n11Bit and n29Bit.
            ComboBoxData2.Add(New BeschreibungWert("11 Bit", 0))
            ComboBoxData2.Add(New BeschreibungWert("29 Bit", 1))
            ComboBoxIdLength.DataSource = ComboBoxData2
            ComboBoxIdLength.ValueMember = "Wert"
            ComboBoxIdLength.DisplayMember = "Beschreibung"
            ComboBoxIdLength.SelectedIndex = 0
            ' 0 is valid for both sizes; _messageObjectIdentifier also starts at 0 until
            ' Validating accepts a value.
            TextBoxId.Text = "0"
            ' The check box is unchecked here, so this call disables all inputs.
            SetEnabledDisabled()
            ' The Handles handler below was attached first, so MessageObjectEnabled is already
            ' updated when this handler reads it.
            AddHandler CheckBoxEnabled.CheckedChanged, AddressOf SetEnabledDisabled
        End If
    End Sub

    Private Sub SetEnabledDisabled()
        SetEnabledDisabled(Nothing, Nothing)
    End Sub

    Private Sub SetEnabledDisabled(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Object 15 keeps the Receive default chosen in Load.
        If MessageObjectNummer = MessageObjectsPerChannel Then
            ComboBoxDirection.Enabled = False
        Else
            ComboBoxDirection.Enabled = MessageObjectEnabled
        End If
        ComboBoxIdLength.Enabled = MessageObjectEnabled
        TextBoxId.Enabled = MessageObjectEnabled
        ' Each enable or disable moves the focus into the identifier box.
        TextBoxId.Focus()
    End Sub

    ''' <summary>
    ''' Tab enters the row only once the form has made it the active control, as on Windows. Mono
    ''' enters it also when the previous row's refused identifier kept the focus: that box is then
    ''' validated a second time and stays this row's active control, and the next Tab into the row
    ''' throws.
    ''' </summary>
    Protected Overrides Sub [Select](ByVal directed As Boolean, ByVal forward As Boolean)
        ' The row first asks its container to make it active; if the previously focused control
        ' refuses to give up focus, ActiveControl stays unchanged and nothing below runs.
        Dim Container As IContainerControl = Parent.GetContainerControl()
        Container.ActiveControl = Me
        ' Passing Nothing makes SelectNextControl pick the row's first child tab stop, or its last
        ' one when moving backwards.
        If directed AndAlso Container.ActiveControl Is Me Then SelectNextControl(Nothing, forward, True, True, False)
    End Sub


    Friend Property MessageObjectNummer() As Integer
        Get
            Return _messageObjectNummer
        End Get
        Private Set(ByVal value As Integer)
            If value < MessageObjectNummerMin OrElse value > MessageObjectNummerMax Then
                Throw New Exception("Interner Fehler - MessageObjectnummer ungültig.")
            End If
            _messageObjectNummer = value
        End Set
    End Property

    Friend Property MessageObjectEnabled() As Boolean
        Get
            Return _messageObjectEnabled
        End Get
        Private Set(ByVal value As Boolean)
            _messageObjectEnabled = value
        End Set
    End Property

    Friend ReadOnly Property MessageObjectDirection() As MessageObjectDirections
        Get
            ' SelectedValue is the bound Wert integer (0 or 1).
            Return CType(ComboBoxDirection.SelectedValue, MessageObjectDirections)
        End Get
    End Property

    Friend ReadOnly Property MessageObjectIdentifierSize() As MessagObjectIdentifierSizes
        Get
            Return CType(ComboBoxIdLength.SelectedValue, MessagObjectIdentifierSizes)
        End Get
    End Property

    Friend ReadOnly Property MessageObjectIdentifier() As Integer
        Get
            ' Holds the last value Validating accepted, not necessarily the current text.
            Return _messageObjectIdentifier
        End Get
    End Property

    Private Sub TextBoxId_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxId.KeyPress
        ' Every character is blocked unless the Case below lets it through.
        e.Handled = True
        Select Case e.KeyChar
            Case Chr(Keys.Back), _
                 "0"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c, _
                 "A"c, "B"c, "C"c, "D"c, "E"c, "F"c, _
                 "a"c, "b"c, "c"c, "d"c, "e"c, "f"c
                e.Handled = False
            ' These characters fall through with Handled still True, like any other unlisted
            ' character.
            Case ":"c, ";"c, "<"c, "="c, ">"c, "?"c, "@"c
                ' nix
        End Select
    End Sub

    Private Sub TextBoxId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxId.Validating
        Try
            If TextBoxId.Text = "" Then
                TextBoxId.Text = "0"
            End If
            ' AllowHexSpecifier reads hex without a prefix, e.g. "7FF" gives 2047; "FFFFFFFF"
            ' gives -1, and more than eight digits throws, both caught below.
            Dim wert As Integer = System.Int32.Parse(TextBoxId.Text, Globalization.NumberStyles.AllowHexSpecifier)
            Dim wertMax As Integer
            Select Case CType(ComboBoxIdLength.SelectedValue, MessagObjectIdentifierSizes)
                Case MessagObjectIdentifierSizes.n11Bit
                    ' 2 ^ 11 is the Double 2048, so the limit is 2047 (7FFh); the 29-bit limit is
                    ' 536870911 (1FFFFFFFh).
                    wertMax = Convert.ToInt32(2 ^ 11) - 1
                Case MessagObjectIdentifierSizes.n29Bit
                    wertMax = Convert.ToInt32(2 ^ 29) - 1        ' Übergabe Value nur Int32 - 1 Bit Reserve
            End Select
            If wert < 0 OrElse wert > wertMax Then
                ' For 11 bits the message reads "Id out of Range (0h..7FFh)."
                Throw New Exception(String.Format("Id out of Range ({0:X}h..{1:X}h).", 0, wertMax))
            Else
                _messageObjectIdentifier = wert
                ' Rewrites the text in uppercase without leading zeros, e.g. "00a" becomes "A".
                TextBoxId.Text = String.Format("{0:X}", wert)
            End If
        Catch ex As Exception
            ' Cancelling keeps the focus in the identifier box until a valid value is entered.
            e.Cancel = True
            MessageBox.Show(ex.Message, "Id Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub CheckBoxEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxEnabled.CheckedChanged
        MessageObjectEnabled = CheckBoxEnabled.Checked
    End Sub

End Class
