''' <summary>
''' What a module window reads from its tile (basisModul): the module's data, its slot and the
''' ADwin system it is reached through.
''' </summary>
Public Interface IBasismodulDaten
    Inherits IVerbindung

    Shadows Property Verbindungszustand() As Parameter.VerbindungsZustaende
    Property Modultyp() As Parameter.Modultypen
    Property Modulcode() As Int32
    Property Moduladresse() As Int32
    Property Modulbeschreibung() As String
    Property Modulbezeichner() As String
    Property Modulrevision() As Char
    Property Modultypbescheibung() As String
    Property ModulUnklar() As Boolean
    Property Modulkanalanzahl() As Int32
    Property Modulseriennummer() As String
    ReadOnly Property Modulsteckplatz() As Int32
    ReadOnly Property Adwin() As ADwin.Driver.ADwinSystem
End Interface
