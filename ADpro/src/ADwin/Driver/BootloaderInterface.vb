' Declares the operations for a device bootloader: checking that one is available, writing a set
' of files to it, reading that set back with or without file bytes, and switching it on or off.
' BootloaderContent carries the data both ways, holding an enabled flag, a read-back flag and a
' fixed table of file entries. Implementers report problems through BootloaderFeedback and
' progress through BootloaderProgress, and each event carries a CancelEventArgs.
Imports ADpro
Imports System.Runtime.InteropServices

Namespace Global.ADwin.Driver
'*********************************************************************
' BootloaderInterface 2.0.0
'*********************************************************************
'
'
<ComVisible(False)> _
Public Interface BootloaderInterface

    '
    '**************************
    ' Datenstrukturen
    '**************************
    '
    '
    Enum FeedBackEnum
        ''' <summary>
        ''' These two values are the feedback codes passed with BootloaderFeedback.
        ''' </summary>
        System_Not_Initialized
        System_Has_No_Bootloader
    End Enum
    '
    '
    '
    Class BootloaderContent
        Private _Enabled As Boolean
        Private _ReadBackAllowed As Boolean   'Falls der Inhalt gleich der Vorgabe ist, ist kein Zugriff notwendig
        ''' <summary>
        ''' Bound 10 declares indices 0 to 10, so the table always has eleven entries.
        ''' </summary>
        Public BootloaderItems(10) As BootloaderItemInfo
        Public Sub New()
            ' Each slot gets its own item with an empty file name, so no entry of a new content
            ' object is Nothing.
            For i As Integer = 0 To (BootloaderItems.Length - 1)
                BootloaderItems(i) = New BootloaderItemInfo
                BootloaderItems(i).Filename = String.Empty
            Next i
        End Sub
        '
        ' NESTED CLASSES
        '
        Public Class BootloaderItemInfo
            Private _Filename As String
            Private _FileSize As Integer
            Private _LastWriteTime As DateTime
            ''' <summary>
            ''' Raw file bytes; the constructor sets only Filename, so this stays Nothing until a
            ''' caller or Readback fills it.
            ''' </summary>
            Private _Binfile() As Byte
            '
            Public Property Filename() As String
                Get
                    Return _Filename
                End Get
                Set(ByVal value As String)
                    _Filename = value
                End Set
            End Property
            '
            Public Property FileSize() As Integer
                Get
                    Return _FileSize
                End Get
                Set(ByVal value As Integer)
                    _FileSize = value
                End Set
            End Property
            '
            Public Property LastWriteTime() As DateTime
                Get
                    Return _LastWriteTime
                End Get
                Set(ByVal value As DateTime)
                    _LastWriteTime = value
                End Set
            End Property
            '
            Public Property Binfile() As Byte()
                Get
                    Return _Binfile
                End Get
                Set(ByVal value As Byte())
                    _Binfile = value
                End Set
            End Property
        End Class
        ''' <summary>
        ''' Enabled and ReadBackAllowed are plain stored flags; Program and Readback give them
        ''' meaning.
        ''' </summary>
        Public Property Enabled() As Boolean
            Get
                Return _Enabled
            End Get
            Set(ByVal value As Boolean)
                _Enabled = value
            End Set
        End Property

        Public Property ReadBackAllowed() As Boolean
            Get
                Return _ReadBackAllowed
            End Get
            Set(ByVal value As Boolean)
                _ReadBackAllowed = value
            End Set
        End Property
    End Class
    '
    '**************************
    ' Funktionen und Prozeduren
    '**************************
    '
Function GetBootloaderAvailable() As Boolean
    '
Sub Program(ByVal Content As BootloaderContent)
    '
Function Readback(ByVal getBinaryFiles As Boolean) As BootloaderContent
    '
Sub Enable(ByVal enable As Boolean)
    '
    '
    '**************************
    ' Events
    '**************************
    '
Event BootloaderFeedback(ByVal feedback As FeedBackEnum, ByVal e As System.ComponentModel.CancelEventArgs)
''' <summary>
''' Progress is a Single whose scale this interface leaves to the implementer.
''' </summary>
Event BootloaderProgress(ByVal value As Single, ByVal e As System.ComponentModel.CancelEventArgs)
    '
End Interface
End Namespace
