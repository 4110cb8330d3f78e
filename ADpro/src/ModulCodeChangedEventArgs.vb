Option Strict On
Option Explicit On 
Public Class ModulCodeChangedEventArgs
    Inherits EventArgs
    ' Slot zeigt die Adresse des Slots, der ein neues Modul bekommen hat.
    Private mySlot As Integer

    ''' <summary>
    ''' The index is stored as given; no check against SlotMax is made here.
    ''' </summary>
    Public Sub New(ByVal slot As Integer)
        mySlot = slot
    End Sub

    Public ReadOnly Property Slot() As Integer
        Get
            Return mySlot
        End Get
    End Property
End Class
