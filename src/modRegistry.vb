' Gathers registry root handles, value-type codes, the program's settings subkey paths and
' bindings to the ANSI registry functions of advapi32.dll. Root handles and paths are Public for
' other code, while the type codes, buffer size and function bindings are Private, so only code
' inside this module can reach them. A handle from RegOpenKey or RegCreateKey stays open until it
' is given to RegCloseKey.
Option Strict Off
Option Explicit On
Module modRegistry
    '*******************************************************************************
    'Module:    modRegistry
    'Function:  This module Contains declarations, Constansand procedures
    '           for working with Windows95 and NT 4.x Registry
    '           This is not a Registry editor !!
    '*******************************************************************************
    Public Const HKEY_CLASSES_ROOT As Integer = &H80000000
    ''' <summary>
    ''' Each root is a predefined Win32 handle passed straight as the key argument, never opened or
    ''' closed; with the high bit set, every one is a negative Integer.
    ''' </summary>
    Public Const HKEY_CURRENT_CONFIG As Integer = &H80000005
    Public Const HKEY_CURRENT_USER As Integer = &H80000001
    Public Const HKEY_DYN_DATA As Integer = &H80000006
    Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Public Const HKEY_PERFORMANCE_DATA As Integer = &H80000004
    Public Const HKEY_USERS As Integer = &H80000003

    '*** PRIVATE CONSTANTS ***
    Private Const REG_BINARY As Short = 3 'Free form binary
    ''' <summary>
    ''' Type codes go in dwType when writing and come back in lpType when reading, telling how the
    ''' raw data bytes are laid out.
    ''' </summary>
    Private Const REG_DWORD As Short = 4 '32-bit number
    Private Const REG_SZ As Short = 1 'Null-terminated string
    Private Const REG_MULTI_SZ As Short = 7 'Multiple Unicode strings
    ''' <summary>
    ''' Enumeration calls return this code once the index passes the last subkey or value, which
    ''' ends a loop counting up from zero.
    ''' </summary>
    Private Const ERROR_NO_MORE_ITEMS As Short = 259
    Private Const BUFFER_SIZE As Integer = 255
    '******************************************************************************
    '*******************************************************************************
    Public Const LOCAL_MACHINE_PATH As String = "Software\Ixdalin\"
    'Key: CurrentUser
    Public Const CURRENT_USER_PATH As String = "Software\Ixdalin\RPS\"
    '*******************************************************************************

    Private Declare Function RegCreateKey Lib "advapi32.dll" Alias "RegCreateKeyA" (ByVal lKey As Integer, ByVal lpSubKey As String, ByRef phkResult As Integer) As Integer
    Private Declare Function RegDeleteKey Lib "advapi32.dll" Alias "RegDeleteKeyA" (ByVal lKey As Integer, ByVal lpSubKey As String) As Integer
    ''' <summary>
    ''' Every declared function returns zero on success and a Win32 error code otherwise; unlike
    ''' RegCreateKey, this call fails if the subkey is absent.
    ''' </summary>
    Private Declare Function RegOpenKey Lib "advapi32.dll" Alias "RegOpenKeyA" (ByVal lKey As Integer, ByVal lpSubKey As String, ByRef phkResult As Integer) As Integer
    Private Declare Function RegCloseKey Lib "advapi32.dll" (ByVal lKey As Integer) As Integer
    Private Declare Function RegSetValueEx Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal lKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByRef lpData As Object, ByVal cbData As Integer) As Integer
    Private Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal lKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Object, ByRef lpcbData As Integer) As Integer
    Private Declare Function RegDeleteValue Lib "advapi32.dll" Alias "RegDeleteValueA" (ByVal lKey As Integer, ByVal lpValueName As String) As Integer
    ''' <summary>
    ''' The lpcb counts are in-out: the buffer size goes in, and the length written comes out.
    ''' </summary>
    Private Declare Function RegEnumKeyEx Lib "advapi32.dll" Alias "RegEnumKeyExA" (ByVal hKey As Integer, ByVal dwIndex As Integer, ByVal lpName As String, ByRef lpcbName As Integer, ByVal lpReserved As Integer, ByVal lpClass As String, ByRef lpcbClass As Integer, ByRef lpftLastWriteTime As Object) As Integer
    Private Declare Function RegEnumValue Lib "advapi32.dll" Alias "RegEnumValueA" (ByVal hKey As Integer, ByVal dwIndex As Integer, ByVal lpValueName As String, ByRef lpcbValueName As Integer, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Object, ByRef lpcbData As Integer) As Integer

End Module
