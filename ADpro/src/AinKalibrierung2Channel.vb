' A channel picker: setting NumberOfChannels refills the combo box with the numbers 1 to that
' count, and the read-only SelectedChannel mirrors the current item through the
' SelectedIndexChanged handler.
Partial Public Class AinKalibrierung2Channel
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
    Private _NumberOfChannels As Integer
    Friend Property NumberOfChannels() As Integer
        Get
            NumberOfChannels = _NumberOfChannels
        End Get
        Set(ByVal Value As Integer)
            Try
                ' The previous choice is read before the list is cleared so it can be restored;
                ' with nothing selected it defaults to channel 1.
                Dim SelectedChannel As Integer
                If Not IsNothing(ComboBoxChannel.SelectedItem) Then
                    SelectedChannel = Convert.ToInt32(ComboBoxChannel.SelectedItem)
                Else
                    SelectedChannel = 1
                End If
                ComboBoxChannel.Items.Clear()
                Dim Channel As Integer
                For Channel = 1 To Value
                    ComboBoxChannel.Items.Add(Channel)
                Next
                ' A choice beyond the new count falls back to 1: selected 5 with Value 4 gives 1,
                ' with Value 8 it stays 5.
                If Value < SelectedChannel Then SelectedChannel = 1
                ComboBoxChannel.SelectedItem = SelectedChannel
                _NumberOfChannels = Value
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Set
    End Property

    Private _SelectedChannel As Integer
    Friend ReadOnly Property SelectedChannel() As Integer
        Get
            SelectedChannel = _SelectedChannel
        End Get
    End Property

    Private Sub ComboBoxChannel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxChannel.SelectedIndexChanged
        _SelectedChannel = Convert.ToInt32(ComboBoxChannel.SelectedItem)
    End Sub
End Class
