''' <summary>
''' Two orientations: Horizontal is 0, Vertikal is 1.
''' </summary>
Public Enum eAusrichtung
    Horizontal
    Vertikal
End Enum
