''' <summary>
''' Normal is 0; Halb_rechts_unten is set to 3, so Halb_links_oben is 4.
''' </summary>
Public Enum eSchiebertyp
    Normal
    Halb_rechts_unten = 3
    Halb_links_oben
End Enum
