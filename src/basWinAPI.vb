Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Module basWinAPI

    Public Structure POINTAPI
        Dim X As Integer
        Dim Y As Integer
    End Structure

    ''' <summary>
    ''' Same layout as the Win32 MINMAXINFO, which is five point pairs. The pointer carried by
    ''' WM_GETMINMAXINFO is copied into and back out of it with the two RtlMoveMemory declarations.
    ''' </summary>
    Public Structure MINMAXINFO
        Dim ptReserved As POINTAPI
        Dim ptMaxSize As POINTAPI
        Dim ptMaxPosition As POINTAPI
        Dim ptMinTrackSize As POINTAPI
        Dim ptMaxTrackSize As POINTAPI
    End Structure

    Public Structure SECURITY_ATTRIBUTES
        ''' <summary>
        ''' Win32 expects this to hold the size of the structure in bytes.
        ''' </summary>
        Dim nLength As Integer
        Dim lpSecurityDescriptor As Integer
        Dim bInheritHandle As Integer
    End Structure

    Public Const SM_CXSCREEN As Integer = 0
    Public Const SM_CYSCREEN As Integer = 1
    Public Const WM_CLOSE As Integer = &H10
    Public Const WM_GETMINMAXINFO As Integer = &H24
    ''' <summary>
    ''' Used with SetWindowLong to replace a window procedure, which returns the previous one for
    ''' CallWindowProc.
    ''' </summary>
    Public Const GWL_WNDPROC As Integer = -4
    Public Const GWL_STYLE As Integer = -16
    ''' <summary>
    ''' Style bits read and written through GetWindowLong and SetWindowLong with GWL_STYLE.
    ''' </summary>
    Public Const WS_MAXIMIZEBOX As Integer = &H10000
    Public Const WS_MINIMIZEBOX As Integer = &H20000
    ''' <summary>
    ''' Makes DeleteMenu treat nPosition as a zero-based item position instead of a command ID.
    ''' </summary>
    Public Const MF_BYPOSITION As Integer = &H400

    ''' <summary>
    ''' Written as Integer, these have the high bit set and are negative, with the same bit patterns
    ''' that RegistryHive uses.
    ''' </summary>
    Public Const HKEY_CLASSES_ROOT As Integer = &H80000000
    Public Const HKEY_CURRENT_USER As Integer = &H80000001
    Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Public Const REG_SZ As Integer = 1
    Public Const REG_DWORD As Integer = 4
    Public Const REG_OPTION_NON_VOLATILE As Integer = 0
    Public Const ERROR_SUCCESS_Renamed As Integer = 0
    ''' <summary>
    ''' RegOpenQueryValue and RegOpenSetValue return this on success and 2 on failure.
    ''' </summary>
    Public Const REG_ERROR_SUCCESS As Integer = 0

    Public Const HH_DISPLAY_TOPIC As Integer = &H0
    Public Const HH_HELP_CONTEXT As Integer = &HF
    Public Const HH_CLOSE_ALL As Integer = &H12

    ''' <summary>
    ''' The "A" aliases take ANSI strings. A Nothing window name matches any title, which
    ''' CloseWindowByClassName relies on.
    ''' </summary>
    Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpClassName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpWindowName As String) As Integer
    Public Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function GetLastActivePopup Lib "user32" (ByVal hwndOwner As Integer) As Integer
    Public Declare Function GetSystemMetrics Lib "user32" (ByVal nIndex As Integer) As Integer
    Public Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer
    Public Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Public Declare Function BringWindowToTop Lib "user32" (ByVal hwnd As Integer) As Integer
    Public Declare Function GetSystemMenu Lib "user32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Public Declare Function DeleteMenu Lib "user32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' lpString must already hold at least cch characters, because the text is written into that
    ''' buffer.
    ''' </summary>
    Public Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hwnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer
    ''' <summary>
    ''' The process ID is written to lpdwProcessId, and the return value is the thread ID.
    ''' </summary>
    Public Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hwnd As Integer, ByRef lpdwProcessId As Integer) As Integer
    Public Declare Function DefWindowProc Lib "user32" Alias "DefWindowProcA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function CallWindowProc Lib "user32" Alias "CallWindowProcA" (ByVal lpPrevWndFunc As Integer, ByVal hwnd As Integer, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' cbCopy is the number of bytes to copy and should match the size of MINMAXINFO.
    ''' </summary>
    Public Declare Sub CopyMemoryToMinMaxInfo Lib "kernel32" Alias "RtlMoveMemory" (ByRef hpvDest As MINMAXINFO, ByVal hpvSource As Integer, ByVal cbCopy As Integer)
    Public Declare Sub CopyMemoryFromMinMaxInfo Lib "kernel32" Alias "RtlMoveMemory" (ByVal hpvDest As Integer, ByRef hpvSource As MINMAXINFO, ByVal cbCopy As Integer)

    Public Declare Function RegCreateKeyEx Lib "advapi32" Alias "RegCreateKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal Reserved As Integer, ByVal lpClass As String, ByVal dwOptions As Integer, ByVal samDesired As Integer, ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES, ByRef phkResult As Integer, ByRef lpdwDisposition As Integer) As Integer
    Public Declare Function RegQueryValueEx Lib "advapi32" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
    Public Declare Function RegSetValueEx Lib "advapi32" Alias "RegSetValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByVal lpData As String, ByVal cbData As Integer) As Integer
    Public Declare Function RegCloseKey Lib "advapi32" (ByVal hKey As Integer) As Integer

    ''' <summary>
    ''' The function returns 0 when the help file or topic cannot be opened. The menu checks this to
    ''' show an error.
    ''' </summary>
    Public Declare Function HtmlHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hwndCaller As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer

End Module
