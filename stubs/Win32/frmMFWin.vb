' Stand-in for the user32 calls declared in class frmMFWin (src/frmMFWin.vb; compiled when STANDINS is
' set): GetWindowLong, SetWindowLong, GetSystemMenu and DeleteMenu with the same names and parameter
' lists, over the properties of the form that owns the window handle.
Option Strict Off
Option Explicit On

Partial Class frmMFWin

	' The style bits that a form's properties carry (GWL_STYLE).
	Private Const mWS_MAXIMIZEBOX As Integer = &H10000
	Private Const mWS_MINIMIZEBOX As Integer = &H20000
	Private Const mWS_SYSMENU As Integer = &H80000

	Private Function FormOfHandle(ByVal hwnd As Integer) As Form
		Return TryCast(Control.FromHandle(New IntPtr(hwnd)), Form)
	End Function

	Private Function GetWindowLong(ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer
		Dim lForm As Form = FormOfHandle(hwnd)
		If lForm Is Nothing OrElse nIndex <> GWL_STYLE Then Return 0
		Return If(lForm.MaximizeBox, mWS_MAXIMIZEBOX, 0) Or If(lForm.MinimizeBox, mWS_MINIMIZEBOX, 0) Or If(lForm.ControlBox, mWS_SYSMENU, 0)
	End Function

	' Returns the previous value.
	Private Function SetWindowLong(ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwnewlong As Integer) As Integer
		Dim lOld As Integer = GetWindowLong(hwnd, nIndex)
		Dim lForm As Form = FormOfHandle(hwnd)
		If lForm Is Nothing OrElse nIndex <> GWL_STYLE Then Return 0
		lForm.MaximizeBox = (dwnewlong And mWS_MAXIMIZEBOX) <> 0
		lForm.MinimizeBox = (dwnewlong And mWS_MINIMIZEBOX) <> 0
		lForm.ControlBox = (dwnewlong And mWS_SYSMENU) <> 0
		Return lOld
	End Function

	' The window menu's id is the window's own handle. Reverting (bRevert <> 0) is not offered: returns 0.
	Private Function GetSystemMenu(ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
		If bRevert <> 0 OrElse FormOfHandle(hwnd) Is Nothing Then Return 0
		Return hwnd
	End Function

	' By command: Minimize removes its title-bar box; Close removes the title-bar
	' buttons (Windows Forms has no separate close box). Returns 0 for anything else.
	Private Function DeleteMenu(ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
		Dim lForm As Form = FormOfHandle(hMenu)
		If lForm Is Nothing OrElse wFlags <> MF_BYCOMMAND Then Return 0
		Select Case nPosition
			Case SC_MINIMIZE
				lForm.MinimizeBox = False
			Case SC_CLOSE
				lForm.ControlBox = False
			Case Else
				Return 0
		End Select
		Return 1
	End Function

End Class
