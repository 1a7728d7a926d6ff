' Stand-in for the user32 and shell32 calls declared in src/MFWIN.VB (compiled when STANDINS is set):
' SendMessage, GetSystemMetrics, SHBrowseForFolder and SHGetPathFromIDList with the same names and
' parameter lists. The folder browse is a FolderBrowserDialog; the id it returns stands for the chosen path.
Option Strict Off
Option Explicit On

Partial Module MFWin

	' The window id the browse callback gets for the folder dialog, and the dialog while it is open.
	Private Const mBROWSEWINDOW As Integer = 1
	Private mBrowseDialog As FolderBrowserDialog
	' Chosen paths by the id SHBrowseForFolder returned for them (ids from 1).
	Private mBrowsedPaths As New List(Of String)

	' Handles the messages the browse callback sends to the folder dialog: BFFM_SETSELECTION selects the
	' folder named by lParam (wParam 1); the dialog has no status line for BFFM_SETSTATUSTEXT.
	Public Function SendMessage(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As String) As Integer
		If hwnd = mBROWSEWINDOW AndAlso mBrowseDialog IsNot Nothing AndAlso wMsg = BFFM_SETSELECTION AndAlso wParam <> 0 Then
			mBrowseDialog.SelectedPath = Left(lParam, InStr(lParam & vbNullChar, vbNullChar) - 1)
		End If
		Return 0
	End Function

	Public Function GetSystemMetrics(ByVal nIndex As Integer) As Integer
		Select Case nIndex
			Case SM_CXBORDER
				Return SystemInformation.BorderSize.Width
		End Select
		Return 0
	End Function

	' Returns 0 when the user cancels, else an id for SHGetPathFromIDList. The callback gets
	' BFFM_INITIALIZED before the dialog shows, as the native dialog sends it.
	Public Function SHBrowseForFolder(ByRef lpbi As BrowseInfo) As Integer
		Using lDialog As New FolderBrowserDialog
			lDialog.Description = lpbi.lpszTitle
			lDialog.ShowNewFolderButton = False
			mBrowseDialog = lDialog
			Try
				If lpbi.lpfnCallback IsNot Nothing Then lpbi.lpfnCallback(mBROWSEWINDOW, BFFM_INITIALIZED, 0, lpbi.lParam)
				If lDialog.ShowDialog(Control.FromHandle(New IntPtr(lpbi.hWndOwner))) <> DialogResult.OK Then Return 0
			Finally
				mBrowseDialog = Nothing
			End Try
			mBrowsedPaths.Add(lDialog.SelectedPath)
			Return mBrowsedPaths.Count
		End Using
	End Function

	' ByRef: the native call writes the path and a NUL into the caller's buffer, which keeps its length.
	Public Function SHGetPathFromIDList(ByVal pidList As Integer, ByRef lpBuffer As String) As Integer
		If pidList < 1 OrElse pidList > mBrowsedPaths.Count Then Return 0
		Dim lPath As String = mBrowsedPaths(pidList - 1) & vbNullChar
		If Len(lpBuffer) >= Len(lPath) Then
			lpBuffer = lPath & Mid(lpBuffer, Len(lPath) + 1)
		Else
			lpBuffer = lPath
		End If
		Return 1
	End Function

End Module
