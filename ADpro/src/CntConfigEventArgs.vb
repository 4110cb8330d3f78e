' Carries one channel's configuration word and its parameter index from CntConfigChannel to
' whoever handles CntConfigurationChanged; both values are fixed at construction.
Imports System

Public Class CntConfigEventArgs
    Inherits EventArgs

    Public Sub New(ByVal Index As Integer, ByVal Kanalkonfiguration As Integer)
        _index = Index
        _kanalkonfiguration = Kanalkonfiguration
    End Sub

    Public ReadOnly Property Kanalkonfiguration As Integer
        Get
            Return _kanalkonfiguration
        End Get
    End Property
    Private _kanalkonfiguration As Integer

    Public ReadOnly Property Index As Integer
        Get
            Return _index
        End Get
    End Property
    Private _index As Integer
End Class
