Imports ADpro
Imports System.Runtime.InteropServices

Namespace Global.ADwin.Driver
'*********************************************************************
' ADwin 4.0.0  Enumerations  
'====================================================================

<ComVisible(False)>
Public Enum CommunicationState
    ''' <summary>
    ''' Ok is 0, the default of an unassigned CommunicationState.
    ''' </summary>
    Ok
    CommunicationError
    WrongDriver
    WrongPassword
    TimeoutTcpIP
    TimeoutToLink
    TimeoutFromLink
    UnknownError
End Enum

'*********************************************************************
'**************   S U B M O D U L E   D E R   K L A S S E   **************
'***************** Deklaration      Memory-Types  ********************
'*********************************************************************

''' <summary>
''' Type (zone) of ADwin Memory.
''' </summary>
<Obsolete("Please use MemoryTypes.Type instead.")>
<ComVisible(False)>
<System.ComponentModel.Browsable(False)>
Public Enum MemoryType
    ''' <summary>
    ''' Uses raise an obsolete warning, and Browsable(False) hides the type in property grids.
    ''' </summary>
    MemoryTransputer
    PM
    EM
    DM
    DX
End Enum

''' <summary>
''' Nummeric index of Zero or One (1) is used to define initial index of arrays.
''' </summary>
<ComVisible(False)>
Public Enum FirstArrayIndex
    ''' <summary>
    ''' Zero is 0 and One is 1, so each value equals the first index it selects.
    ''' </summary>
    Zero
    One
End Enum

''' <summary>
''' Type of communication between ADwin driver and target device.
''' </summary>
<ComVisible(False)>
Public Enum DeviceConnectionType
    ''' <summary>
    ''' Link is 0, the default value.
    ''' </summary>
    Link
    Usb
    ''' <summary>
    ''' UsbNotReady is a separate member from Usb, so code that checks for Usb alone does not match
    ''' it.
    ''' </summary>
    UsbNotReady
    TcpIP
    Unknown
End Enum

''' <summary>
''' Type of ADwin T Prozessor. Type will define the available memory.
''' </summary>
<ComVisible(False)>
Public Enum ProcessorType
    ''' <summary>
    ''' First generation ADwin Prozessor, T2 Prozessor
    ''' </summary>
    T2
    ''' <summary>
    ''' First generation ADwin Prozessor, T4 Prozessor
    ''' </summary>
    T4
    ''' <summary>
    ''' Second generation ADwin Prozessor, T5 Prozessor
    ''' </summary>
    T5
    ''' <summary>
    ''' First generation ADwin Prozessor, T8 Prozessor
    ''' </summary>
    T8
    ''' <summary>
    ''' Second generation ADwin Prozessor, T9 Prozessor (8 KB PM and DM)
    ''' </summary>
    T9
    ''' <summary>
    ''' First generation ADwin Prozessor, T10 Prozessor (2 KB PM and DM)
    ''' </summary>
    T10
    ''' <summary>
    ''' First generation ADwin Prozessor, T11 Prozessor (64 KB PM and DM)
    ''' </summary>
    T11
    ''' <summary>
    ''' Second generation ADwin Prozessor, T12 Prozessor (32 KB PM and DM)
    ''' </summary>
    T12
    ''' <summary>
    ''' Second generation ADwin Prozessor, T12-1 Prozessor (16 KB PM and DM)
    ''' </summary>
    T12_1
End Enum

''' <summary>
''' Type of MelvaDex Prozessor
''' </summary>
<ComVisible(False)>
Public Enum MelvaDexProcessorType
    ''' <summary>
    ''' 1. generation
    ''' </summary>
    MelvaDex1 = 1
    ''' <summary>
    ''' direct communication with driver
    ''' </summary>
    MelvaDex2 = 2
End Enum

''' <summary>
''' Status of ADwin Process. A Process cannot be running or not loades at the
''' same time.
''' </summary>
<ComVisible(False)>
Public Enum ProcessStatus
    ''' <summary>
    ''' Process is not loaded in the ADwin memory. An RTF module cannot be
    ''' started unless it is loaded. A BTL module is always loaded.
    ''' </summary>
    NotLoaded
    '''<summary>
    ''' Process is loaded and not running
    ''' </summary>
    Stopped
    ''' <summary>
    ''' Process is loaded and running
    ''' </summary>
    Running
    ''' <summary>
    ''' Process is triggderd to stop. However you need to check the srunning
    '''  status. A MessageBox may be open
    ''' </summary>
    TryingToStop
    ''' <summary>
    ''' An error occures. Usually you will not need this but you need to restart
    ''' ADwin in an error situation
    ''' </summary>
    Unknown
End Enum

''' <summary>
''' Priority setting of a ADwin Process
''' </summary>
<ComVisible(False)>
Public Enum ProcessPriority
    ''' <summary>
    ''' High is 0 and is the default of an unassigned ProcessPriority.
    ''' </summary>
    High
    Low
    Unknown
End Enum

''' <summary>
''' Trigger type of a Process to start other prcesses or fifos
''' </summary>
<ComVisible(False)>
Public Enum ProcessTriggerSource
    ' The Event is triggered by the system`s timer. In non RTOS systems end processes and, 
    ' in RTOS systems low and high prior processes can generate this event
    Timer
    ' The Event is triggered by an external source. Only end processes or low prior processes can
    ' generate this events.
    External
    ''' <summary>
    ''' Unknown is 2, after Timer 0 and External 1.
    ''' </summary>
    Unknown
End Enum

''' <summary>
''' Format for ADwin (Optimized) show Time (in seconds).
''' </summary>
<Obsolete("Please use ADwin.Driver.TimeSpan.PrefixFormat instead.")>
<ComVisible(False)>
Public Enum ProcessDelayFormat
    ''' <summary>
    ''' Auto optimazation will use optimized prefix (Milli, micro, nano). If timerus larger than 1 sec 
    ''' selected prefix is Seconds. 
    ''' </summary>
    Auto
    ''' <summary>
    ''' Unit will always be in seconds.
    ''' </summary>
    Seconds
    ''' <summary>
    ''' Unit will always be in milliseconds (1/1000 sec).
    ''' </summary>
    Milliseconds
    ''' <summary>
    ''' Unit will always be in microseconds (1/1000000 sec).
    ''' </summary>
    Microseconds
    ''' <summary>
    ''' Unit will always be in nanoseconds (1/1000000000 sec).
    ''' </summary>
    Nanoseconds
    ''' <summary>
    ''' No unit conversion will be done.
    ''' </summary>
    TimerTicks
End Enum

''' <summary>
''' Format for ADwin show Frequency (in Hertz).
''' </summary>
<Obsolete("Please use ADwin.Driver.Frequency.PrefixFormat instead.")>
<ComVisible(False)>
Public Enum ProcessFrequencyFormat
    ''' <summary>
    ''' Auto optimazation will use optimized prefix (Milli, mega, nate). If frequency larger than 1000000 
    ''' selected prefix is Mega. 
    ''' </summary>
    Auto
    ''' <summary>
    ''' No unit is documented for these members; after Auto they take values 1 to 5 in declaration
    ''' order.
    ''' </summary>
    MilliHertz
    Hertz
    KiloHertz
    MegaHertz
    GigaHertz
End Enum

End Namespace
