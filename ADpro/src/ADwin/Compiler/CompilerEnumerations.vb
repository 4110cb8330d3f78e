Imports ADpro
Imports System.Runtime.InteropServices

Namespace Global.ADwin.Compiler
''' <summary>
''' Members take values in declaration order, starting at 0 with ADwinCard.
''' </summary>
<ComVisible(False)>
Public Enum HardwareSystemType
    ADwinCard
    ADwinLight16
    ADwinGold
    ADwinGoldII
    ADwinPro
    ADwinProII
    ADwinX
End Enum

<ComVisible(False)>
Public Enum CompileMode
    Library ' kompilieren zum include (.h)
    Binary ' kompilieren zum (.TB4, .TB5, ... )
End Enum
End Namespace
