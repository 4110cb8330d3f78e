''' <summary>
''' SKELETON - to be written.
''' </summary>
Public Class Storage
    Inherits System.Windows.Forms.Form
End Class
