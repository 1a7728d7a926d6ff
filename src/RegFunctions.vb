' Declares Win32 registry constants and ANSI advapi32.dll entry points so other code can open or
' create a key, read, write or enumerate its values, and close it. A key handle comes back through
' phkResult, is passed to the query, set and enum calls, and must then be released with
' RegCloseKey. Some native functions are declared more than once, each time with different
' marshaling of the data argument.
Option Strict Off
Option Explicit On

Module RegFunctions
	
	''' <summary>
	''' These are the predefined root handles; in a signed Integer, &amp;H80000001 is -2147483647.
	''' </summary>
	Public Const HKEY_CURRENT_USER As Integer = &H80000001
    Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002

    'Datatypes
    Public Const REG_SZ As Integer = 1
    ''' <summary>
    ''' Same value as REG_SZ.
    ''' </summary>
    Public Const REG_STRING As Integer = 1
    Public Const REG_DWORD As Integer = 4
    Public Const REG_OPTION_NON_VOLATILE As Integer = 0

    'Top Access permissions
    Public Const SYNCHRONIZE As Integer = &H100000
    Public Const STANDARD_RIGHTS_READ As Integer = &H20000
    Public Const STANDARD_RIGHTS_WRITE As Integer = &H20000

    'Intermediate Level access permissons
    Public Const KEY_QUERY_VALUE As Integer = &H1
    Public Const KEY_SET_VALUE As Integer = &H2
    Public Const KEY_CREATE_SUB_KEY As Integer = &H4
    Public Const KEY_ENUMERATE_SUB_KEYS As Integer = &H8
    Public Const KEY_NOTIFY As Integer = &H10

    ''' <summary>
    ''' The bits are distinct, so adding them acts as Or: &amp;H20000 + &amp;H1 + &amp;H8 + &amp;H10
    ''' = &amp;H20019. Masking out SYNCHRONIZE leaves it unchanged.
    ''' </summary>
    Public Const KEY_READ As Integer = (STANDARD_RIGHTS_READ + KEY_QUERY_VALUE + KEY_ENUMERATE_SUB_KEYS + KEY_NOTIFY) And (Not SYNCHRONIZE)

    ''' <summary>
    ''' &amp;H20000 + &amp;H2 + &amp;H4 = &amp;H20006.
    ''' </summary>
    Public Const KEY_WRITE As Integer = (STANDARD_RIGHTS_WRITE + KEY_SET_VALUE + KEY_CREATE_SUB_KEY) And (Not SYNCHRONIZE)

    ''' <summary>
    ''' Every Reg* function returns this on success and a Win32 error code otherwise.
    ''' </summary>
    Public Const ERROR_SUCCESS As Integer = 0

#If Not STANDINS Then
    'Function calls in the Advapi32.dll

    Public Declare Function RegCloseKey Lib "advapi32.dll" (ByVal lngHKey As Integer) As Integer
    Declare Function RegCreateKeyEx Lib "advapi32.dll" Alias "RegCreateKeyExA" (ByVal lngHKey As Integer, ByVal lpSubKey As String, ByVal Reserved As Integer, ByVal lpClass As String, ByVal dwOptions As Integer, ByVal samDesired As Integer, ByVal lpSecurityAttributes As Integer, ByRef phkResult As Integer, ByRef lpdwDisposition As Integer) As Integer
    Declare Function RegDeleteKey Lib "advapi32.dll" Alias "RegDeleteKeyA" (ByVal hKey As Integer, ByVal lpSubKey As String) As Integer
    ''' <summary>
    ''' lpcbValueName and lpcbData go in as buffer capacities and come back as lengths. Call it with
    ''' dwIndex 0, 1, 2... until it returns nonzero.
    ''' </summary>
    Declare Function RegEnumValue Lib "advapi32.dll" Alias "RegEnumValueA" (ByVal hKey As Integer, ByVal dwIndex As Integer, ByVal lpValueName As System.Text.StringBuilder, ByRef lpcbValueName As Integer, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As System.Text.StringBuilder, ByRef lpcbData As Integer) As Integer
    Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal lngHKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
    ''' <summary>
    ''' lpData is a ByRef Integer, which suits REG_DWORD values with lpcbData set to 4.
    ''' </summary>
    Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Integer, ByRef lpcbData As Integer) As Integer
    Declare Function RegSetValueEx Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByRef lpData As Integer, ByVal cbData As Integer) As Integer
    ''' <summary>
    ''' Passing lpData ByVal as 0 sends a null pointer, so the call reports only the type and the
    ''' size in lpcbData.
    ''' </summary>
    Public Declare Function RegQueryValueExNULL Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As Integer, ByRef lpcbData As Integer) As Integer

    ''' <summary>
    ''' The caller must pre-size lpData to lpcbData characters; the returned text includes its
    ''' terminating null.
    ''' </summary>
    Declare Function RegQueryValueExString Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal lngHKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
    Declare Function RegSetValueExString Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal lngHKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByVal lpValue As String, ByVal cbData As Integer) As Integer
#End If


	'Structures needed for Registry prototypes

	Public Structure FILETIME
		''' <summary>
		''' Holds a 64-bit count of 100-nanosecond intervals since 1601, split into its low and high
		''' 32-bit halves.
		''' </summary>
		Dim dwLowDateTime As Integer
		Dim dwHighDateTime As Integer
	End Structure
End Module
