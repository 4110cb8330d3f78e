' A menu entry that also remembers a module type and a module code, both given at construction and
' read-only afterwards.
Option Strict On
Option Explicit On 
Public Class cMyMenueItem
    Inherits MenuItem

    '######################################################################################################################################################
    ' 
    ' Von der Klasse MenuItem abgeleitete Klasse mit zusätzlichen Feldern wird als Menueintrag in cmb_Modul eingesetzt.
    '
    '######################################################################################################################################################

    Private myModultyp As Parameter.Modultypen
    Private myModulcode As Integer

    ''' <summary>
    ''' The implicit base call leaves Text and the other MenuItem settings at their defaults, so
    ''' callers set them afterwards.
    ''' </summary>
    Public Sub New(ByVal Modultyp As Parameter.Modultypen, ByVal Modulcode As Integer)
        myModulcode = Modulcode
        myModultyp = Modultyp
    End Sub

    Public ReadOnly Property Modultyp() As Parameter.Modultypen
        Get
            Return myModultyp
        End Get
    End Property

    Public ReadOnly Property Modulcode() As Integer
        Get
            Return myModulcode
        End Get
    End Property
End Class
