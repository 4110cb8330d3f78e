' Event data carrying one channel count, which is fixed at construction and exposed read-only
' through Kanalanzahl.
Option Strict On
Option Explicit On 
Public Class KanalanzahlGeaendertEventArgs
    Inherits EventArgs
    Private myKanalanzahl As Integer

    Public Sub New(ByVal Kanalanzahl As Integer)
        myKanalanzahl = Kanalanzahl
    End Sub

    Public ReadOnly Property Kanalanzahl() As Integer
        Get
            Return myKanalanzahl
        End Get
    End Property
End Class
