''' <summary>
''' Offers a choice of programmable gain steps in a combo box bound to a list of Pga items, each
''' showing its gain and carrying its step index as the value. PgaValue may be set before the
''' control loads. OnLoad keeps that value, builds the list, and then selects it again, because
''' binding overwrites the field.
''' </summary>
Public Class AinKalibrierung2PgaGain

    Public Sub New()
        InitializeComponent()
    End Sub

#Region " Pga Helper Class"
    ''' <summary>
    ''' Step i has gain 2^i, so steps 0 to 3 show gains 1, 2, 4 and 8.
    ''' </summary>
    Public Class Pga
        Public Sub New(ByVal value As Integer)
            _value = value
            _gain = Convert.ToInt32(Math.Pow(2, _value))
        End Sub
        Private _value As Integer
        Private _gain As Integer

        Public ReadOnly Property PgaValue() As Integer
            Get
                Return _value
            End Get
        End Property
        Public ReadOnly Property PgaGain() As Integer
            Get
                Return _gain
            End Get
        End Property
    End Class
#End Region

    Private _PgaValue As Integer
    ''' <summary>
    ''' Gives steps 0 to 3 in OnLoad.
    ''' </summary>
    Private Const PgaStufen As Integer = 4

    Friend Property PgaValue() As Integer
        Get
            Return _PgaValue
        End Get
        Set(ByVal value As Integer)
            ' Stored first, so _PgaValue holds the value even if no list entry matches it.
            _PgaValue = value
            ComboBoxPgaGain.SelectedValue = _PgaValue
        End Set
    End Property

    Private Sub ComboBoxPgaGain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxPgaGain.SelectedIndexChanged
        ' Skips values that are not integers, such as Nothing or the Pga item itself while
        ' ValueMember is still unset during binding.
        If TypeOf (ComboBoxPgaGain.SelectedValue) Is Integer Then
            _PgaValue = CType(ComboBoxPgaGain.SelectedValue, Integer)
        End If
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        Try
            ' Saved because setting DataSource selects the first item and overwrites _PgaValue.
            Dim gespeichert As Integer = _PgaValue
            Dim objList As ArrayList = New ArrayList
            For i As Integer = 0 To PgaStufen - 1
                objList.Add(New Pga(i))
            Next
            ComboBoxPgaGain.DataSource = objList
            ComboBoxPgaGain.DisplayMember = "PgaGain"
            ComboBoxPgaGain.ValueMember = "PgaValue"
            ' Binding selects the first item. This call stores its value 0; any PgaValue set
            ' before load is then restored below.
            ComboBoxPgaGain_SelectedIndexChanged(ComboBoxPgaGain, New EventArgs)
            PgaValue = gespeichert
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        MyBase.OnLoad(e)
    End Sub

End Class
