''' <summary>
''' Wraps an ADwin.Driver.ADwinSystem, which is built with argument 1 when none is given, and stops
''' MelvaDex by writing the single value 1 at index MelvaDex.Stoppen of data array Data.MelvaDex,
''' whatever slot is passed.
''' </summary>
Friend Class AdwinController
    Implements IAdwinController

    Private myAdwinSystem As ADwin.Driver.ADwinSystem

    Public Sub New(ByVal adwinSystem As ADwin.Driver.ADwinSystem)
        myAdwinSystem = adwinSystem
    End Sub

    Public Sub New()
        Me.New(New ADwin.Driver.ADwinSystem(1))
    End Sub

    Public Sub StopMelvaDex(ByVal slot As Integer) Implements IAdwinController.StopMelvaDex
        ' One MelvaDex serves the whole system, whichever slot asks.
        myAdwinSystem.Datas(Parameter.Data.MelvaDex).SetAsInteger(Parameter.MelvaDex.Stoppen, 1, New Integer() {1})
    End Sub
End Class
