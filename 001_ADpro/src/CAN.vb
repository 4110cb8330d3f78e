''' <summary>
''' SKELETON - to be written.
''' </summary>
Public Class CAN
    Inherits Basisformular

End Class
