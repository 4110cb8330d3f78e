''' <summary>
''' Tool-window contract: write-only title, slot and address, a status message with icon, Display,
''' connection-state feedback, and a title built from name, slot and address.
''' </summary>
Public Interface IToolBaseView
    WriteOnly Property Title() As String
    WriteOnly Property Slot() As Integer
    WriteOnly Property Address() As Integer
    Overloads Sub SetStatus(ByVal message As String, ByVal icon As System.Drawing.Image)
    Sub Display()
    Sub SetConnectionState(ByVal connectionState As Parameter.VerbindungsZustaende)
    Function GetStandardTitle(ByVal modulBezeichner As String, _
                              ByVal modulSteckplatz As Integer, _
                              ByVal modulAdresse As Integer) As String
End Interface
