''' <summary>
''' Groups the Win32 interop members the program shares: integer message codes for starting,
''' stopping, pausing and resuming a service and for signalling a prayer-time change, bit flags that
''' set how PlaySound reads its name argument and whether it blocks, and Declare entries into user32
''' for finding, restoring and foregrounding a window and into winmm for playing a sound.
''' </summary>
Public Class Win32API
#Region " PostMessage Constants "
    'Constants used with PostMessage

    Public Const PTSERVICE_START  As Int32 = 1001
    Public Const PTSERVICE_STOP   As Int32 = 1002
    Public Const PTSERVICE_PAUSE  As Int32 = 1003
    Public Const PTSERVICE_RESUME As Int32 = 1004

    Public Const PRAYTIME_CHANGE As Int32 = 2001

#End Region

#Region " PlaySound Flags "
    Public Const SND_SYNC     As Int32 = &H0000   '  play synchronously (default)
    Public Const SND_ASYNC    As Int32 = &H0001   '  play asynchronously
    Public Const SND_FILENAME As Int32 = &H20000  '  name is a file
    Public Const SND_RESOURCE As Int32 = &H40004  '  name is a resource name or atom
#End Region

#Region " Declarations "

    Public Declare Function FindWindow Lib "user32" Alias "FindWindow" (ByVal lpClassName As String, ByVal lpWindowName As String) As Int32
    Public Declare Function OpenIcon Lib "user32" Alias "OpenIcon" (ByVal hwnd As IntPtr) As Int32
    Public Declare Function SetForegroundWindow Lib "user32" Alias "SetForegroundWindow" (ByVal hwnd As IntPtr) As Int32

    'More Libraries calls
    Declare Function PlaySound Lib "winmm" Alias "PlaySound" (ByVal name As String, ByVal hmod As Integer, ByVal flags As Integer) As Integer

#End Region

End Class
