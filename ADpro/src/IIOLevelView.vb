' Contract for a view of several IO level blocks, each with a channel label, an actual-value
' display, a set value picked from a filled list and a description that can be shown or hidden.
' SetConnectionState is redeclared with Shadows over the inherited one.
Imports System.ComponentModel

Public Interface IIOLevelView
    Inherits IToolBaseView
    Inherits IVerbindung

    ReadOnly Property Blocks() As IIOLevelBlockView()
    WriteOnly Property ViewTitle() As String

    Shadows Sub SetConnectionState(ByVal connectionState As Parameter.VerbindungsZustaende)

    Event ConnectionStatePassThrough(ByVal connectionState As Parameter.VerbindungsZustaende)

End Interface

Public Interface IIOLevelBlockView
    WriteOnly Property Channel() As String
    Sub SetActualValue(ByVal value As String)
    ReadOnly Property SetValue() As Integer
    Property DescriptionVisible() As Boolean
    Sub ShowDescription()
    Sub HideDescription()
    Sub SetConnectionState(ByVal connectionState As Parameter.VerbindungsZustaende)
    Sub FillValueList(ByVal values As System.Collections.IDictionary)

    ''' <summary>
    ''' The block passes itself as sender, so one handler can tell which block in Blocks changed.
    ''' </summary>
    Event SetValueChanged(ByVal sender As IIOLevelBlockView)
End Interface
