Option Strict On
Option Explicit On 
Public Class ModulCodeChangedEventArgs
    Inherits EventArgs
    ' MenueIndex zeigt die Adresse des Slots, der ein neues Modul bekommen hat.
    Private myMenueIndex As Integer

    ''' <summary>
    ''' The index is stored as given; no check against SlotMax is made here.
    ''' </summary>
    Public Sub New(ByVal menueIndex As Integer)
        myMenueIndex = menueIndex
    End Sub

    Public ReadOnly Property MenueIndex() As Integer
        Get
            Return myMenueIndex
        End Get
    End Property
End Class
