''' <summary>
''' Four side choices numbered 0 to 3, from rechts_unten to keine.
''' </summary>
Public Enum eSeiten
    rechts_unten
    links_oben
    beide
    keine
End Enum
