' Stand-in for the advapi32.dll registry calls declared in src/RegFunctions.vb (compiled when STANDINS is
' set): the same names and parameter lists, kept over Microsoft.Win32.Registry, which Mono keeps in a file
' store under ~/.mono/registry. Sizes count characters as the "A" entry points count bytes.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32

Partial Module RegFunctions

	Private Const ERROR_FILE_NOT_FOUND As Integer = 2
	Private Const ERROR_ACCESS_DENIED As Integer = 5
	Private Const ERROR_INVALID_HANDLE As Integer = 6
	Private Const ERROR_MORE_DATA As Integer = 234
	Private Const ERROR_NO_MORE_ITEMS As Integer = 259
	Private Const REG_CREATED_NEW_KEY As Integer = 1
	Private Const REG_OPENED_EXISTING_KEY As Integer = 2

	' Open keys by handle. Handles count up in fours from 4, so they never meet the (negative) roots.
	Private mOpenKeys As New Dictionary(Of Integer, RegistryKey)
	Private mLastHandle As Integer

	Private Function RegKeyOfHandle(ByVal hKey As Integer) As RegistryKey
		Select Case hKey
			Case HKEY_CURRENT_USER
				Return Registry.CurrentUser
			Case HKEY_LOCAL_MACHINE
				Return Registry.LocalMachine
		End Select
		If mOpenKeys.ContainsKey(hKey) Then Return mOpenKeys(hKey)
		Return Nothing
	End Function

	Private Function NewRegHandle(ByVal aKey As RegistryKey) As Integer
		mLastHandle = mLastHandle + 4
		mOpenKeys(mLastHandle) = aKey
		Return mLastHandle
	End Function

	' Windows ignores a trailing "\" in a key path.
	Private Function RegKeyPath(ByVal aSubKey As String) As String
		If aSubKey Is Nothing Then Return ""
		Return aSubKey.Trim("\"c)
	End Function

	' Value names match without regard to case, as on Windows (the file store keeps them as written).
	Private Function RegValueName(ByVal aKey As RegistryKey, ByVal aName As String) As String
		If aName Is Nothing Then aName = ""
		For Each lName As String In aKey.GetValueNames()
			If String.Compare(lName, aName, StringComparison.OrdinalIgnoreCase) = 0 Then Return lName
		Next
		Return aName
	End Function

	Private Function RegErrorOf(ByVal ex As Exception) As Integer
		If TypeOf ex Is UnauthorizedAccessException OrElse TypeOf ex Is Security.SecurityException Then Return ERROR_ACCESS_DENIED
		If TypeOf ex Is ObjectDisposedException Then Return ERROR_INVALID_HANDLE
		Return ERROR_FILE_NOT_FOUND
	End Function

	' The value as the native call hands it over: REG_SZ as its characters and a closing NUL,
	' REG_DWORD as its four bytes, low byte first.
	Private Function ReadRegValue(ByVal hKey As Integer, ByVal lpValueName As String, ByRef lpType As Integer, ByRef aData As String) As Integer
		Dim lKey As RegistryKey = RegKeyOfHandle(hKey)
		If lKey Is Nothing Then Return ERROR_INVALID_HANDLE
		Try
			Dim lValue As Object = lKey.GetValue(RegValueName(lKey, lpValueName))
			If lValue Is Nothing Then Return ERROR_FILE_NOT_FOUND
			If TypeOf lValue Is Integer Then
				lpType = REG_DWORD
				aData = ""
				For i As Integer = 0 To 3
					aData = aData & ChrW((CInt(lValue) >> (8 * i)) And &HFF)
				Next
			Else
				lpType = REG_SZ
				aData = lValue.ToString() & vbNullChar
			End If
			Return ERROR_SUCCESS
		Catch ex As Exception
			Return RegErrorOf(ex)
		End Try
	End Function

	' Mono's store keeps no order of values; the names, as first written, go in one more value of
	' the key, which RegEnumValue follows and skips.
	Private Const REG_ORDER_VALUE As String = "(value order)"

	Private Function RegOrderedNames(ByVal aKey As RegistryKey) As List(Of String)
		Dim lNames As New List(Of String)
		Dim lAll() As String = aKey.GetValueNames()
		Dim lOrder() As String = TryCast(aKey.GetValue(REG_ORDER_VALUE), String())
		If lOrder IsNot Nothing Then lNames.AddRange(lOrder.Where(Function(n) lAll.Contains(n)))
		lNames.AddRange(lAll.Where(Function(n) n <> REG_ORDER_VALUE AndAlso Not lNames.Contains(n)))
		Return lNames
	End Function

	Private Function WriteRegValue(ByVal hKey As Integer, ByVal lpValueName As String, ByVal aValue As Object, ByVal aKind As RegistryValueKind) As Integer
		Dim lKey As RegistryKey = RegKeyOfHandle(hKey)
		If lKey Is Nothing Then Return ERROR_INVALID_HANDLE
		Try
			Dim lNames As List(Of String) = RegOrderedNames(lKey)
			lKey.SetValue(RegValueName(lKey, lpValueName), aValue, aKind)
			If Not lNames.Contains(RegValueName(lKey, lpValueName)) Then
				lNames.Add(RegValueName(lKey, lpValueName))
				lKey.SetValue(REG_ORDER_VALUE, lNames.ToArray(), RegistryValueKind.MultiString)
			End If
			Return ERROR_SUCCESS
		Catch ex As Exception
			Return RegErrorOf(ex)
		End Try
	End Function

	' Text up to the first NUL, as a native caller's buffer reads back.
	Private Function RegUpToNul(ByVal aText As String) As String
		Return Left(aText, InStr(aText & vbNullChar, vbNullChar) - 1)
	End Function

	Public Function RegCloseKey(ByVal lngHKey As Integer) As Integer
		If lngHKey = HKEY_CURRENT_USER Or lngHKey = HKEY_LOCAL_MACHINE Then Return ERROR_SUCCESS
		If Not mOpenKeys.ContainsKey(lngHKey) Then Return ERROR_INVALID_HANDLE
		Try
			mOpenKeys(lngHKey).Close()
		Catch
		End Try
		mOpenKeys.Remove(lngHKey)
		Return ERROR_SUCCESS
	End Function

	Public Function RegCreateKeyEx(ByVal lngHKey As Integer, ByVal lpSubKey As String, ByVal Reserved As Integer, ByVal lpClass As String, ByVal dwOptions As Integer, ByVal samDesired As Integer, ByVal lpSecurityAttributes As Integer, ByRef phkResult As Integer, ByRef lpdwDisposition As Integer) As Integer
		Dim lParent As RegistryKey = RegKeyOfHandle(lngHKey)
		If lParent Is Nothing Then Return ERROR_INVALID_HANDLE
		Try
			Dim lOld As RegistryKey = lParent.OpenSubKey(RegKeyPath(lpSubKey))
			If lOld Is Nothing Then
				lpdwDisposition = REG_CREATED_NEW_KEY
			Else
				lOld.Close()
				lpdwDisposition = REG_OPENED_EXISTING_KEY
			End If
			phkResult = NewRegHandle(lParent.CreateSubKey(RegKeyPath(lpSubKey)))
			Return ERROR_SUCCESS
		Catch ex As Exception
			Return RegErrorOf(ex)
		End Try
	End Function

	' Like the native call, a key that still has subkeys is not deleted.
	Public Function RegDeleteKey(ByVal hKey As Integer, ByVal lpSubKey As String) As Integer
		Dim lParent As RegistryKey = RegKeyOfHandle(hKey)
		If lParent Is Nothing Then Return ERROR_INVALID_HANDLE
		Try
			Dim lKey As RegistryKey = lParent.OpenSubKey(RegKeyPath(lpSubKey))
			If lKey Is Nothing Then Return ERROR_FILE_NOT_FOUND
			Dim lSubKeys As Integer = lKey.SubKeyCount
			lKey.Close()
			If lSubKeys > 0 Then Return ERROR_ACCESS_DENIED
			lParent.DeleteSubKey(RegKeyPath(lpSubKey))
			Return ERROR_SUCCESS
		Catch ex As Exception
			Return RegErrorOf(ex)
		End Try
	End Function

	' lpcbValueName: buffer size in, name length out; lpcbData: buffer size in, data size (with NUL) out.
	Public Function RegEnumValue(ByVal hKey As Integer, ByVal dwIndex As Integer, ByVal lpValueName As System.Text.StringBuilder, ByRef lpcbValueName As Integer, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As System.Text.StringBuilder, ByRef lpcbData As Integer) As Integer
		Dim lKey As RegistryKey = RegKeyOfHandle(hKey)
		If lKey Is Nothing Then Return ERROR_INVALID_HANDLE
		Dim lNames() As String
		Try
			lNames = RegOrderedNames(lKey).ToArray()
		Catch ex As Exception
			Return RegErrorOf(ex)
		End Try
		If dwIndex < 0 OrElse dwIndex >= lNames.Length Then Return ERROR_NO_MORE_ITEMS
		Dim lData As String = Nothing
		Dim lResult As Integer = ReadRegValue(hKey, lNames(dwIndex), lpType, lData)
		If lResult <> ERROR_SUCCESS Then Return lResult
		If lpcbValueName <= Len(lNames(dwIndex)) Then Return ERROR_MORE_DATA
		If lpcbData < Len(lData) Then
			lpcbData = Len(lData)
			Return ERROR_MORE_DATA
		End If
		lpValueName.Length = 0
		lpValueName.Append(lNames(dwIndex))
		lpcbValueName = Len(lNames(dwIndex))
		lpData.Length = 0
		lpData.Append(RegUpToNul(lData))
		lpcbData = Len(lData)
		Return ERROR_SUCCESS
	End Function

	Public Function RegOpenKeyEx(ByVal lngHKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
		Dim lParent As RegistryKey = RegKeyOfHandle(lngHKey)
		If lParent Is Nothing Then Return ERROR_INVALID_HANDLE
		Try
			Dim lKey As RegistryKey = lParent.OpenSubKey(RegKeyPath(lpSubKey), (samDesired And (KEY_SET_VALUE Or KEY_CREATE_SUB_KEY)) <> 0)
			If lKey Is Nothing Then Return ERROR_FILE_NOT_FOUND
			phkResult = NewRegHandle(lKey)
			Return ERROR_SUCCESS
		Catch ex As Exception
			Return RegErrorOf(ex)
		End Try
	End Function

	' The data's bytes land in lpData, low byte first.
	Public Function RegQueryValueEx(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Integer, ByRef lpcbData As Integer) As Integer
		Dim lData As String = Nothing
		Dim lResult As Integer = ReadRegValue(hKey, lpValueName, lpType, lData)
		If lResult <> ERROR_SUCCESS Then Return lResult
		If lpcbData < Len(lData) Then
			lpcbData = Len(lData)
			Return ERROR_MORE_DATA
		End If
		lpcbData = Len(lData)
		For i As Integer = 0 To Math.Min(4, Len(lData)) - 1
			lpData = (lpData And Not (&HFF << (8 * i))) Or ((AscW(lData(i)) And &HFF) << (8 * i))
		Next
		Return ERROR_SUCCESS
	End Function

	Public Function RegSetValueEx(ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByRef lpData As Integer, ByVal cbData As Integer) As Integer
		If dwType = REG_DWORD Then Return WriteRegValue(hKey, lpValueName, lpData, RegistryValueKind.DWord)
		Dim lText As String = ""
		For i As Integer = 0 To Math.Min(4, cbData) - 1
			lText = lText & ChrW((lpData >> (8 * i)) And &HFF)
		Next
		Return WriteRegValue(hKey, lpValueName, RegUpToNul(lText), RegistryValueKind.String)
	End Function

	' Only the type and the size (with the closing NUL) come back.
	Public Function RegQueryValueExNULL(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As Integer, ByRef lpcbData As Integer) As Integer
		Dim lData As String = Nothing
		Dim lResult As Integer = ReadRegValue(hKey, lpValueName, lpType, lData)
		If lResult = ERROR_SUCCESS Then lpcbData = Len(lData)
		Return lResult
	End Function

	' ByRef: the native call writes into the caller's buffer, which keeps its length; the value and
	' its NUL go at the start. A buffer one shorter than lpcbData (the callers' habit) gets the value alone.
	Public Function RegQueryValueExString(ByVal lngHKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As String, ByRef lpcbData As Integer) As Integer
		Dim lData As String = Nothing
		Dim lResult As Integer = ReadRegValue(lngHKey, lpValueName, lpType, lData)
		If lResult <> ERROR_SUCCESS Then Return lResult
		If lpcbData < Len(lData) Then
			lpcbData = Len(lData)
			Return ERROR_MORE_DATA
		End If
		lpcbData = Len(lData)
		If Len(lpData) >= Len(lData) Then
			lpData = lData & Mid(lpData, Len(lData) + 1)
		Else
			lpData = RegUpToNul(lData)
		End If
		Return ERROR_SUCCESS
	End Function

	' cbData characters of lpValue are stored, up to a NUL.
	Public Function RegSetValueExString(ByVal lngHKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByVal lpValue As String, ByVal cbData As Integer) As Integer
		Return WriteRegValue(lngHKey, lpValueName, RegUpToNul(Left(lpValue, Math.Max(cbData, 0))), RegistryValueKind.String)
	End Function

End Module
