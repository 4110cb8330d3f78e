' Builds one on-screen row for a CAN message object, with eight two-digit hex byte boxes, a DLC
' selector and a send button, plus a small Range holder. The constructor gathers the eight
' ByteTextBox controls into an array and starts the row in receive direction. From then on, the
' Direction and Dlc setters both route through HandleDlcChanged, which enables, colours and fills
' each box by its index against the DLC. Bytes converts between the box texts and a byte array,
' and the send button only raises SendMessageObjectEvent for the owner to handle.
Imports System.ComponentModel

Public Class Range

    Public Property Description As String
    Public Property Minimum As Double
    Public Property Maximum As Double

    Public Sub New(ByVal description As String, ByVal minimum As Double, ByVal maximum As Double)
        Me.Description = description
        Me.Minimum = minimum
        Me.Maximum = maximum
    End Sub

End Class

Public Class ByteTextBox
    Inherits TextBox

    Private _validKey As Boolean


    Public Sub New()
        Me.Size = New Size(19, 20)
        Me.MaxLength = 2
        Me.Text = "00"
    End Sub

    Private Sub ByteTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' allow only hex values, netherless allow navigation commands
        Dim keypressed As Char = e.KeyChar
        ' Every character is rejected by default; only the characters in the first case clear
        ' Handled, so backspace and hex digits are the only keys that get through.
        e.Handled = True

        Select Case keypressed
            Case Convert.ToChar(Keys.Back), _
                        "0"C, "1"C, "2"C, "3"C, "4"C, _
                        "5"C, "6"C, "7"C, "8"C, "9"C, _
                        "A"C, "B"C, "C"C, "D"C, _
                        "E"C, "F"C, "a"C, "b"C, _
                        "c"C, "d"C, "e"C, "f"C
                e.Handled = False
            ' These punctuation characters leave Handled at True, so they are dropped like any
            ' other non-hex key.
            Case ":"C, ";"C, "<"C, "="C, ">"C, "?"C, "@"C
        End Select
    End Sub

    Private Sub ByteTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        ' An emptied box is put back to "00" rather than being left blank.
        If Me.Text = "" Then
            Me.Text = "00"
            Exit Sub
        End If
        Dim byteValue As Byte
        ' Text that does not parse as a hex byte is left exactly as typed.
        If Not Byte.TryParse(Me.Text, Globalization.NumberStyles.AllowHexSpecifier, Globalization.CultureInfo.CurrentCulture, byteValue) Then
            Exit Sub
        End If
        ' Normalises to two upper-case digits, so a typed "a" becomes "0A".
        Me.Text = String.Format("{0:X2}", byteValue)
    End Sub
End Class

Partial Public Class CanChannel

    Friend Event SendMessageObjectEvent(ByVal sender As Object, ByVal e As EventArgs)

#Region "Constructors"

    Public Sub New(ByVal CanChNo As Integer, ByVal MessageObjNo As Integer)
        InitializeComponent()
        ' The numbers are stored before InitCanChannel because it writes MessageObjectNumber into
        ' the label.
        MessageObjectNumber = MessageObjNo
        CanChannelNumber = CanChNo
        InitCanChannel()
    End Sub

    Private Sub InitCanChannel()
        LabelNo.Text = MessageObjectNumber.ToString
        LabelId.Text = "-"
        _bytes(0) = ByteTextBox0
        _bytes(1) = ByteTextBox1
        _bytes(2) = ByteTextBox2
        _bytes(3) = ByteTextBox3
        _bytes(4) = ByteTextBox4
        _bytes(5) = ByteTextBox5
        _bytes(6) = ByteTextBox6
        _bytes(7) = ByteTextBox7
        ' Starting in receive direction shows "--" in all eight boxes and hides the send button.
        Direction = CanConfigChannel.MessageObjectDirections.Receive
        _first = True
        NumericUpDownDlc.Value = 1 'Trigger! (sonst gehts nicht)
        ' The handler is attached only after the initial value has been set, so that first
        ' assignment does not run it.
        AddHandler NumericUpDownDlc.ValueChanged, AddressOf HandleDlcChanged
    End Sub

#End Region

    Private _canChannelNumber As Integer
    Friend Property CanChannelNumber As Integer
        Get
            Return _canChannelNumber
        End Get
        Private Set(value As Integer)
            _canChannelNumber = value
        End Set
    End Property

    Private _messageObjectNumber As Integer
    Friend Property MessageObjectNumber As Integer
        Get
            Return _messageObjectNumber
        End Get
        Private Set(value As Integer)
            _messageObjectNumber = value
        End Set
    End Property

#Region "Properties"
    Friend Property Dlc As Byte
        Get
            Return CByte(NumericUpDownDlc.Value)
        End Get
        Set(value As Byte)
            NumericUpDownDlc.Value = value
            ' The NumericUpDown raises ValueChanged only when the value changes, so the first
            ' assignment after a receive reset forces one redraw here even if the DLC stays the
            ' same.
            If _first Then
                _first = False
                HandleDlcChanged(Nothing, Nothing)
            End If
        End Set
    End Property

    Private _direction As CanConfigChannel.MessageObjectDirections
    Friend Property Direction As CanConfigChannel.MessageObjectDirections
        Get
            Return _direction
        End Get
        Set(value As CanConfigChannel.MessageObjectDirections)
            _direction = value
            Dim enable As Boolean = (_direction = CanConfigChannel.MessageObjectDirections.Transmit)
            NumericUpDownDlc.Enabled = enable
            ButtonSend.Visible = enable
            If enable Then
                ' Switching to transmit redraws the row, so the first Dlc boxes become editable
                ' and any "--" among them becomes "00".
                HandleDlcChanged(Nothing, Nothing)
            Else
                For i As Integer = 0 To _bytes.Length - 1
                    _bytes(i).Enabled = enable
                    _bytes(i).Text = "--"
                    _bytes(i).BackColor = SystemColors.Control
                    _bytes(i).ForeColor = Color.Black
                    ' Re-arms the forced redraw in the Dlc setter for the next assignment.
                    _first = True
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' Indices 0 to 7 give eight boxes, matching ByteTextBox0 to ByteTextBox7.
    ''' </summary>
    Private _bytes(7) As ByteTextBox

    Friend Property Bytes As Byte()
        Get
            Dim value(_bytes.Length - 1) As Byte
            Try
                For i As Integer = 0 To value.Length - 1
                    ' Disabled boxes, meaning those beyond the DLC or all boxes in receive
                    ' direction, read as 0, so the result always has eight entries.
                    If _bytes(i).Enabled Then
                        value(i) = Byte.Parse(_bytes(i).Text, Globalization.NumberStyles.AllowHexSpecifier)
                    Else
                        value(i) = 0
                    End If
                Next
            Catch ex As Exception
                ' A box whose text is not valid hex, for example one still showing "--", ends up
                ' here with the parse message attached.
                Throw New Exception("Fehler bei Rückgabe Bytes. (" & ex.Message & ").")
            End Try
            Return value
        End Get
        Set(value As Byte())
            ' The DLC is set first so the boxes are enabled before their texts are written. For
            ' example, {&H01, &HAB, &HFF} gives a DLC of 3, boxes "01", "AB" and "FF", and "--" in
            ' the other five.
            Dlc = CByte(value.Length())
            For i As Integer = 0 To value.Length - 1
                _bytes(i).Text = String.Format("{0:X2}", value(i))
            Next
        End Set
    End Property

    Friend WriteOnly Property Identifier As String
        Set(ByVal value As String)
            LabelId.Text = value
        End Set
    End Property

    Private _first As Boolean

#End Region 'Properties

#Region "Event Handling"
    Private Sub HandleDlcChanged(ByVal sender As Object, ByVal e As EventArgs)
        For i As Integer = 0 To _bytes.Length - 1
            ' With a DLC of 2, boxes 0 and 1 are active and boxes 2 to 7 turn grey with "--".
            If i < Dlc Then
                _bytes(i).Enabled = True
                If Direction = CanConfigChannel.MessageObjectDirections.Transmit Then
                    If _bytes(i).Text = "--" Then
                        _bytes(i).Text = "00"
                    End If
                    _bytes(i).ReadOnly = False
                    _bytes(i).BackColor = Color.White
                    _bytes(i).ForeColor = Color.Black
                Else
                    ' In receive direction, active boxes show their values read-only in teal.
                    _bytes(i).ReadOnly = True
                    _bytes(i).BackColor = Color.Teal
                    _bytes(i).ForeColor = Color.White
                End If
            Else
                _bytes(i).Text = "--"
                _bytes(i).BackColor = Color.LightGray
                _bytes(i).ForeColor = Color.Black
                _bytes(i).Enabled = False
            End If
        Next
    End Sub 'HandleDlcChanged

    Private Sub ButtonSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSend.Click
        ' The event carries no data, so a handler reads Bytes, Dlc and the numbers from the
        ' sender.
        RaiseEvent SendMessageObjectEvent(Me, New EventArgs)
    End Sub

#End Region 'Event Handling

End Class 'Channel
