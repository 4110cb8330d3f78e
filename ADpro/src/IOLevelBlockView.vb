''' <summary>
''' One block of channels in the IO level view. It shows the channel range, the actual value and a
''' combo box of selectable levels, and enables its Set button only while the connection is OK.
''' Clicking Set raises SetValueChanged with the block itself, so a listener can find which block it
''' was and read SetValue from it. The three description labels are always switched together.
''' </summary>
Public Class IOLevelBlockView
    Implements IIOLevelBlockView

    Public Event SetValueChanged As IIOLevelBlockView.SetValueChangedEventHandler Implements IIOLevelBlockView.SetValueChanged

    Public Sub FillValueList(ByVal values As System.Collections.IDictionary) Implements IIOLevelBlockView.FillValueList
        ' A null or empty dictionary leaves the combo box as it was. The SelectedIndex = 0
        ' assignment below needs at least one item.
        If IsNothing(values) = True OrElse values.Count <= 0 Then
            Exit Sub
        End If

        'set datasource
        Me.SetValueComboBox.DataSource = New BindingSource(values, Nothing)
        ' A BindingSource over a dictionary lists its entries as key/value pairs. The text is
        ' shown, and the key is the value behind it.
        Me.SetValueComboBox.DisplayMember = "Value"
        Me.SetValueComboBox.ValueMember = "Key"
        ' The first entry is preselected, so SetValue has an item to read before the user chooses
        ' one.
        Me.SetValueComboBox.SelectedIndex = 0
    End Sub

    Public Sub SetActualValue(ByVal value As String) Implements IIOLevelBlockView.SetActualValue
        Me.ActualValueLabel.Text = value
    End Sub

    Public ReadOnly Property SetValue() As Integer Implements IIOLevelBlockView.SetValue
        Get
            ' This cast expects the entries to be KeyValuePair(Of Integer, String). With no
            ' selection, Nothing converts to a default pair, so the key 0 is returned.
            Dim kvp As KeyValuePair(Of Integer, String) = CType(Me.SetValueComboBox.SelectedItem, KeyValuePair(Of Integer, String))
            Return kvp.Key
        End Get
    End Property

    Public Sub SetConnectionState(ByVal connectionState As Parameter.VerbindungsZustaende) Implements IIOLevelBlockView.SetConnectionState
        Me.SetButton.Enabled = (connectionState = Parameter.VerbindungsZustaende.OK)
    End Sub

    Public WriteOnly Property Channel() As String Implements IIOLevelBlockView.Channel
        Set(ByVal value As String)
            Me.ChannelLabel.Text = value
        End Set
    End Property

    Private Sub SetDescriptionControlsVisibility(ByVal visible As Boolean)
        Me.DescribtionChannelsLabel.Visible = visible
        Me.DescribtionActualValueLabel.Visible = visible
        Me.DescribtionNewValueLabel.Visible = visible
    End Sub

    Public Sub HideDescription() Implements IIOLevelBlockView.HideDescription
        Me.SetDescriptionControlsVisibility(False)
    End Sub

    Public Sub ShowDescription() Implements IIOLevelBlockView.ShowDescription
        Me.SetDescriptionControlsVisibility(True)
    End Sub

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
    Public Property DescriptionVisible As Boolean Implements IIOLevelBlockView.DescriptionVisible
        Get
            ' This label alone stands for all three, because this class only ever changes their
            ' visibility together.
            Return Me.DescribtionChannelsLabel.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.SetDescriptionControlsVisibility(value)
        End Set
    End Property

    Private Sub SetButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetButton.Click
        ' The block passes itself, so the handler can locate it among the view's blocks.
        RaiseEvent SetValueChanged(Me)
    End Sub
End Class
