' Starts the native calculation library and finds the folders and files it needs. InitialiseMF
' runs once at startup: it takes a license, then loops through GetMFPaths until the required data
' files are found or the user quits, then passes the paths to the library, checks license
' features, and opens a rotated log file. Paths are shared through module-level variables
' (MFapp_path, MFFile_dir, COPP_Dir) and per-user registry values that the Save routines write and
' GetMFRegPath reads. MFCmdIn is the single route for text commands, leaving each reply in the
' shared MFOutputText buffer.
Option Strict Off
Option Explicit On
Imports System.IO
Partial Module MFWin
	
	
	Public Sub InitialiseMF()
		
		Dim ier, ios, imode, iext, ilen, iplen, iflg As Integer
		Dim iret, imsg As Integer
		Dim MFMsg As String
		Dim usr_path As String
		Dim filnam As String
		Dim Passwd As String
		Dim TempString As String
		
		' The wait cursor covers the licensing call; ErrInit catches a failure to load or call the
		' library and ends the process.
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		On Error GoTo ErrInit
		TempString = Space(MAXCOMPS)
		' An empty password is sent as a single space, so the length passed is never zero.
		If Len(CTPassWord) = 0 Then
			Passwd = " "
		Else
			Passwd = CTPassWord
		End If
		iplen = Len(Passwd)
		MFSINI(Passwd, iplen, ios, imode, TempString, MAXCOMPS)
		On Error GoTo 0
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		' A nonzero status is fatal; any text the library wrote into TempString is added to the
		' message. End stops the whole process after the form closes.
		If ios <> 0 Then
			MFMsg = "Unable to acquire a license." & vbNewLine
			MFMsg = MFMsg & "The error returned was: " & CStr(ios)
			TempString = Trim(TempString)
			If Len(TempString) <> 0 Then
				MFMsg = MFMsg & vbNewLine & TempString
			End If
			MsgBox(MFMsg, MsgBoxStyle.Critical, "Multiflash License error")
			SaveProblemOnExit = False
			ExcelMode = False
			frmMFWin.Close()
			End
		End If
		
		' Repeats until all required data files are found. A folder the user picks is saved as
		' InstallLoc, and GetMFPaths reads that registry value first on the next pass. If the
		' browse is cancelled, the empty result makes SaveMFInstallDir fall back to the current
		' MFapp_path.
		Do 
			usr_path = ""
			GetMFPaths(usr_path, ios, TempString)
			If ios Then
				If MsgBox(TempString, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, MULTIFLASH) = MsgBoxResult.Yes Then
					usr_path = BrowseForFolder(frmMFWin, "Please select folder for Multiflash databanks and help files.", "")
					SaveMFInstallDir(usr_path)
				Else
					SaveProblemOnExit = False
					ExcelMode = False
					frmMFWin.Close()
					End
				End If
			Else
				Exit Do
			End If
			
		Loop 
		
		'---------------------------------------------------------------
		'   change to current directory for MultiFLASH PSE
		'---------------------------------------------------------------
		ChDir(My.Application.Info.DirectoryPath)
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		On Error GoTo ErrInit
		iflg = 1
		' A positive return code is fatal, while a negative one is only shown as a warning before
		' startup continues.
		iret = MFSTR2(iflg, MFapp_path, 256, usr_path, 256)
		On Error GoTo 0
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		If iret <> 0 Then
			MFMsg = Space(80)
			imsg = MFDEMS(iret, MFMsg, 80)
			MFMsg = Trim(MFMsg)
			MsgBox(MFMsg, MsgBoxStyle.Exclamation, MULTIFLASH)
			If iret > 0 Then
				SaveProblemOnExit = False
				ExcelMode = False
				frmMFWin.Close()
				End
			End If
		End If
		iflg = 5
		Call WZSPRX(iflg, iext, ier)
		' Feature query 5 must report 1, or the program closes.
		If iext <> 1 Then
			MFMsg = "Your license does not include the Multiflash GUI."
			MsgBox(MFMsg, MsgBoxStyle.Critical, MULTIFLASH)
			frmMFWin.Close()
			End
		End If

		' check if WFE calculations are permitted
		iflg = 8
		Call WZSPRX(iflg, iext, ier)
		If iext = 1 Then
			gWFECalc = True
		Else
			gWFECalc = False
		End If

		'---------------------------------------------------------------
		'   How many databanks have been installed on this system?
		'   What is the status of each one?
		'---------------------------------------------------------------

		For ier = 1 To NDBANK
			' Entries with an empty check name keep their current DBankEnabled value. ier is
			' reused here as the databank index.
			If Len(DBankCheckName(ier)) Then
				ilen = Len(DBankCheckName(ier))
				WZSDBP(DBankCheckName(ier), ilen, iext, ios)
				If ios = 0 And DBankT(ier) <> CT_COND Then
					DBankEnabled(ier) = True
				Else
					DBankEnabled(ier) = False
				End If
			End If
		Next ier


		' usr_path is the semicolon list built by GetMFPaths; the first folder holding the file
		' wins, or the result is empty.
		MFConfigFile = GetConfigPath("mfconfig.dat", usr_path)

		Dim uspath As String
		uspath = Trim(MFFile_dir)
		' The log base goes in the case files folder, else the install folder, else the bare name,
		' which resolves to the application folder set by ChDir above. Example: MFFile_dir
		' "c:\cases" gives "c:\cases\" followed by MFLogFileBaseName.
		If Len(uspath) Then
			MFLogFile = uspath
			ier = Len(MFLogFile)
			If Mid(MFLogFile, ier, 1) <> "\" Then
				MFLogFile = MFLogFile & "\"
			End If
			MFLogFile = MFLogFile & MFLogFileBaseName
		Else
			If Trim(MFapp_path) <> vbNullString Then
				MFLogFile = Trim(MFapp_path)
				ier = Len(MFLogFile)
				If Mid(MFLogFile, ier, 1) <> "\" Then
					MFLogFile = MFLogFile & "\"
				End If
				MFLogFile = MFLogFile & MFLogFileBaseName
			Else
				MFLogFile = MFLogFileBaseName
			End If
		End If

		Dim ifil As Integer

		On Error GoTo ErrOpen
		filnam = MFLogFile & ".log"
		MFLogFileNo = FreeFile
		' Opening in Random mode creates the .log file if needed, so an unwritable path jumps to
		' ErrOpen before any rotation. Because the file now exists, the scan below always counts
		' at least one file.
		FileOpen(MFLogFileNo, filnam, OpenMode.Random)
		FileClose(MFLogFileNo)
		ifil = 0
		' Counts consecutive existing files: name.log, name_1.log and so on, stopping at the first
		' gap or at 10.
		Do While ifil < 10
			If ifil = 0 Then
				filnam = MFLogFile & ".log"
			Else
				filnam = MFLogFile & "_" & CStr(ifil) & ".log"
			End If
			If FileExists(filnam) Then
				ifil = ifil + 1
			Else
				Exit Do
			End If
		Loop 
		If ifil <> 0 Then
			' Shifts files from the top down so none is overwritten before it is copied. With .log
			' and _1 present, ifil is 2: _1 is copied to _2, then .log to _1.
			For ier = ifil To 1 Step -1
				If ier = 1 Then
					filnam = MFLogFile & "_" & CStr(ier) & ".log"
					FileCopy(MFLogFile & ".log", filnam)
				Else
					FileCopy(MFLogFile & "_" & CStr(ier - 1) & ".log", MFLogFile & "_" & CStr(ier) & ".log")
				End If
			Next ier
		End If
		MFLogFile = MFLogFile & ".log"
		MFLogFileNo = FreeFile
		' Output mode truncates the current log, whose previous contents now sit in _1.
		FileOpen(MFLogFileNo, MFLogFile, OpenMode.Output)
		On Error GoTo 0
		MFLogFileOK = True

		' get the banner text to use instead of the main form text.
	BannerText:
		' MFOUT fills a fixed, space-padded buffer; the banner is cut at the first null character,
		' or right-trimmed if there is none.
		MFOutputText = Space(MF_MAXVBO)
		iret = MFOUT(MFOutputText, MF_MAXVBO)
		ier = InStr(MFOutputText, vbNullChar)
		If ier > 0 Then
			MFBanner = Left(MFOutputText, ier - 1)
		Else
			MFBanner = RTrim(MFOutputText)
		End If
		Exit Sub

	ErrInit:
		MFMsg = "Error loading the Multiflash DLL." & vbNewLine
		MFMsg = MFMsg & "Error number: " & Str(Err.Number) & vbNewLine
		MFMsg = MFMsg & Err.Description
		MsgBox(MFMsg, MsgBoxStyle.Critical, MULTIFLASH)
		SaveProblemOnExit = False
		ExcelMode = False
		frmMFWin.Close()
		End

	' A log failure is not fatal. MFLogFileOK stays False so MFCmdIn skips logging, and execution
	' resumes at the banner step.
	ErrOpen: 
		MFLogFileOK = False
		MFMsg = "Error opening Multiflash log file: " & MFLogFile & vbNewLine
		MFLogFile = vbNullString
		MFMsg = MFMsg & ErrorToString(Err.Number) & vbNewLine
		MFMsg = MFMsg & "Results will not be recorded in log file."
		MsgBox(MFMsg, MsgBoxStyle.Exclamation, MULTIFLASH)
		Err.Clear()
		Resume BannerText
		
	End Sub
	
	''' <summary>
	''' Dir returns the name of the first match, so a wildcard pattern counts as existing if any
	''' file matches. With On Error Resume Next, an invalid path gives False.
	''' </summary>
	Public Function FileExists(ByRef FileName As String) As Boolean
		
		Dim s As String
		
		On Error Resume Next
		
		FileExists = False
		If FileName = vbNullString Then Exit Function
		
		s = Dir(FileName) ' See if the specified file exists
		If s <> vbNullString Then FileExists = True ' Return file exists
		
	End Function
	
	''' <summary>
	''' Tries each semicolon-separated folder in order and returns the full path of the first one
	''' containing mFile. Example: "c:\a;c:\b\" with the file only in b returns "c:\b\mfconfig.dat".
	''' If none match, it returns the empty result of the last Dir call.
	''' </summary>
	Private Function GetConfigPath(ByVal mFile As String, ByVal mPath As String)
		
		Dim i, ipos As Integer
		Dim tmp As String
		Dim path As String
		
		On Error Resume Next
		
		ipos = 1
		i = 1
		path = ""
		Do While i > 0
			i = InStr(ipos, mPath, ";")
			If i > 0 Then
				tmp = Trim(Mid(mPath, ipos, i - ipos))
			Else
				tmp = Trim(Mid(mPath, ipos))
			End If
			If Right(tmp, 1) <> "\" Then
				tmp = tmp & "\"
			End If
			tmp = tmp & mFile
			path = Dir(tmp)
			If path <> vbNullString Then
				path = tmp
				GetConfigPath = path
				Exit Function
			End If
			' When no separator was found, i is 0, so the loop ends after this last segment.
			ipos = i + 1
		Loop 
		
		GetConfigPath = path
		
	End Function
	
	''' <summary>
	''' Sets MFapp_path, COPP_Dir, MFFile_dir and the search list MFusr_path, then counts the
	''' required files missing from MFapp_path. iok returns that count, and ErrMess returns a yes/no
	''' prompt listing the missing files.
	''' </summary>
	Private Sub GetMFPaths(ByRef MFusr_path As String, ByRef iok As Integer, ByRef ErrMess As String)
		
		Dim i As Integer
		Dim AnAppPath As String
		Dim usr_path As String
		' Index 0 is unused; the check loop below reads indices 1 to 8.
		Dim files(8) As String
		Dim dummy As String
		Dim tpath As String
	
		dummy = vbNullString
		ErrMess = vbNullString
		iok = 0
		files(1) = "infodata.bin"
		files(2) = "infodata.idx"
		files(3) = "mflash.msg"
		files(4) = "mflash.mix"
		files(5) = "mflash.err"
		files(6) = "mflash.eix"

		files(7) = "infobips.bin"
		files(8) = "infobips.idx"
		
		usr_path = LCase(Environ("MFPSE43USR"))  'legacy (previously user defined data)
		AnAppPath = LCase(Environ("MFPSE43APP"))
		COPP_Env = LCase(Environ("MF_CODIR")) 'problem solving environment data
		
		' The install folder comes from the registry, else the app environment variable, else the
		' executable's folder. AnAppPath takes that folder only in the last case, so it can still
		' be empty when the registry supplied the path.
		MFapp_path = Trim(GetMFRegPath("InstallLoc"))
		If (MFapp_path = vbNullString) Then
			MFapp_path = Trim(AnAppPath)
			If (MFapp_path = vbNullString) Then
				MFapp_path = Trim(My.Application.Info.DirectoryPath)
				AnAppPath = MFapp_path
			End If
		End If

		'set Openport Interface Solvers directory
		COPP_Dir = vbNullString
		' The solver folder comes from MF_CODIR, else the legacy user variable, else AnAppPath,
		' which may be empty.
		If (COPP_Dir = vbNullString) Then
			If (COPP_Env <> vbNullString) Then
				COPP_Dir = COPP_Env
			ElseIf (usr_path <> vbNullString) Then
				COPP_Dir = usr_path
			Else
				COPP_Dir = AnAppPath
			End If
		Else
			COPP_Env = COPP_Dir
		End If
			
		Dim n As Integer
		
		n = 0
		
		'Get Multiflash case files directory
		MFFile_dir = vbNullString
		' n counts entries placed in MFusr_path. Example: user folder "c:\cases" and executable
		' folder "C:\Prog" give "c:\cases;c:\prog\".
		If (MFFile_dir = vbNullString) Then
			If (Trim(usr_path) <> vbNullString) Then
				MFusr_path = Trim(usr_path)
				MFFile_dir = MFusr_path
				n = n + 1
			End If
		Else
			MFusr_path = MFFile_dir
			n = n + 1
		End If
		
		If (Trim(My.Application.Info.DirectoryPath) <> vbNullString) Then
			If (n > 0) Then
				MFusr_path = MFusr_path & ";" & LCase(Trim(My.Application.Info.DirectoryPath)) & "\"
			Else
				' With no user folder, the lowercased executable folder becomes both the search
				' list and the case files folder, without a trailing backslash.
				MFusr_path = LCase(Trim(My.Application.Info.DirectoryPath))
				MFFile_dir = MFusr_path
			End If
			n = n + 1
		End If
		
		'if both mf_dir and mflash_dir are blank
		'usr_path is set to " " so that mflash will look in current directory.
		If (n = 0) Then
			' A single space rather than an empty string is passed when no folder is known.
			MFusr_path = " "
		End If
		
		i = Len(MFapp_path)
		If i > 0 Then
			' A trailing backslash is needed because the file names below are appended directly.
			If (Mid(MFapp_path, i, 1) = "\") Then
				'do nothing
			Else
				MFapp_path = MFapp_path + "\"
			End If
		End If

		For i = 1 To 8
			AnAppPath = MFapp_path & files(i)
			tpath = Dir(AnAppPath)
			If tpath = vbNullString Then
				iok = iok + 1
				dummy = dummy & files(i) & ", "
			End If
		Next i
		
		' Trim removes the final space, then the last comma is dropped. Example: "a, b, " becomes
		' "a, b".
		If iok > 0 Then
			dummy = Trim(dummy)
			i = Len(dummy)
			If i > 1 Then
				dummy = Left(dummy, i - 1)
			End If
			ErrMess = "The following files needed by Multiflash" & vbNewLine
			ErrMess = ErrMess & "(" & dummy & ")" & vbNewLine
			ErrMess = ErrMess & "were not found in the directory " & MFapp_path
			ErrMess = ErrMess & vbNewLine & vbNewLine & _
			         "Would you like to locate the Multiflash installed path?"
		End If
		
	End Sub

	''' <summary>
	''' Returns the named string value, or an empty string on any failure. The first root key is
	''' tried first; for CaseFiles and CapeOpen an older key under the same root is tried next; the
	''' current key under a second root key is the last resort.
	''' </summary>
	Public Function GetMFRegPath(ByRef aPathId As String) As String

		Dim mfreg_key, mfreg_key_old As String
		Dim ret, errval, aType, size As Integer
		Dim stdp As String

		Dim alias1 As Integer
		
		alias1 = 0
		aType = 0
		size = 0
		stdp = vbNullString
		GetMFRegPath = vbNullString

		On Error Resume Next
		mfreg_key = "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\Paths"
		mfreg_key_old = "Software\Telbenix\MultiflashPSE\Version 4.2\GUI\Paths"
		'if default temporarily try default path
		errval = RegOpenKeyEx(&H80000001, mfreg_key, 0, KEY_READ, ret)
		If errval Then
			If aPathId = "CaseFiles" Or aPathId = "CapeOpen" Then
				errval = RegOpenKeyEx(&H80000001, mfreg_key_old, 0, KEY_READ, ret)
			End If
			If errval Then
				errval = RegOpenKeyEx(-2147483646, mfreg_key, 0, KEY_READ, ret)
			End If
		End If

		If (errval = 0) Then
			' The first query passes no buffer, so only the type and the size are returned. The
			' string is then allocated one character shorter than that size. Non-string or empty
			' values leave stdp empty.
			errval = RegQueryValueExNULL(ret, aPathId, 0, aType, 0, size)
			If errval = 0 Then
				If (aType = REG_SZ And size > 0) Then
					stdp = New String(Chr(0), size - 1)
					errval = RegQueryValueExString(ret, aPathId, 0, aType, stdp, size)
				End If	
				RegCloseKey(ret)
			ElseIf (aPathId = "CaseFiles" Or aPathId = "CapeOpen") Then 'compatible version 4.2
				RegCloseKey(ret)
				If RegOpenKeyEx(&H80000001, mfreg_key_old, 0, KEY_READ, ret) = 0 Then
					errval = RegQueryValueExNULL(ret, aPathId, 0, aType, 0, size)
					If errval = 0 Then
						If (aType = REG_SZ And size > 0) Then
							stdp = New String(Chr(0), size - 1)
							errval = RegQueryValueExString(ret, aPathId, 0, aType, stdp, size)
						End If	
					End If	
					RegCloseKey(ret)
				End If
			End If
		End If
		
		GetMFRegPath = stdp

	End Function
	
	''' <summary>
	''' Returns the chosen folder path, or an empty string if cancelled. The start folder is passed
	''' through gCurrDirectory because the callback can only reach module state.
	''' </summary>
	Public Function BrowseForFolder(ByRef Owner As System.Windows.Forms.Form, ByRef Title As String, ByRef StartDir As String) As String
		'UPGRADE_WARNING: Array has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		'UPGRADE_WARNING: BrowseInfo has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		Dim bi As BrowseInfo
		Dim res As String
		Dim browse_msg As String
		Dim OkDclr As Integer
		
		browse_msg = Title
		
		' Set current directory befor using 'SetSelection' message
		gCurrDirectory = StartDir & vbNullChar
		
		With bi
			.hWndOwner = Owner.Handle.ToInt32()
			.lpszTitle = browse_msg
			.ulFlags = 7
			.lpfnCallback = _
			           GetAddressofFunction(AddressOf BrowseCallbackProc)
		End With
		
		' A nonzero result is the item identifier of the chosen folder, which is converted to a
		' path and cut at its terminating null.
		OkDclr = SHBrowseForFolder(bi)
		If OkDclr Then
			res = Space(MAX_PATH)
			Call SHGetPathFromIDList(OkDclr, res)
			res = Left(res, InStr(res, vbNullChar) - 1)
			BrowseForFolder = res
		Else
			BrowseForFolder = ""
		End If
	End Function
	
	''' <summary>
	''' Returns the delegate unchanged, giving AddressOf a delegate type to convert to so it can be
	''' stored in the callback field.
	''' </summary>
	Public Function GetAddressofFunction(ByRef add As SubClassProcDelegate) As SubClassProcDelegate
		GetAddressofFunction = add
	End Function
	''' <summary>
	''' On initialisation, the dialog preselects gCurrDirectory. On each selection change, the
	''' status text shows the new path when it converts to a file system path. It always returns 0.
	''' </summary>
	Public Function BrowseCallbackProc(ByVal hwnd As Integer, ByVal uMsg As Integer, ByVal lp As Integer, ByVal pData As Integer) As Integer
		
		Dim OkDclr As Integer
		Dim str As String
		
		On Error Resume Next
		
		Select Case uMsg
			Case BFFM_INITIALIZED
				' Sets the directory specified in BrowseForFolder function in Dialog
				Call SendMessage(hwnd, _
				       BFFM_SETSELECTION, 1, gCurrDirectory)
			Case BFFM_SELCHANGED
				' If Select changes Display the new Path
				str = Space(MAX_PATH)
				OkDclr = SHGetPathFromIDList(lp, str)
				If OkDclr = 1 Then Call SendMessage(hwnd, _
				   BFFM_SETSTATUSTEXT, 0, str)
		End Select

		BrowseCallbackProc = 0
	End Function
	
	''' <summary>
	''' Writes InstallLoc under the current per-user key only when the value is missing or differs,
	''' creating the key if it cannot be opened. An empty argument writes MFapp_path instead.
	''' </summary>
	Public Sub SaveMFInstallDir(Optional ByVal Apath As String = "")
		
		Dim size, errval, ret, aType As Integer
		Dim aregname, regData, actPath As String
		
		If Apath = vbNullString Then
			actPath = MFapp_path
		Else
			actPath = Apath
		End If
		
		aType = 0
		regData = ""
		'if default temporarily try default path
		' to be version specific
		errval = RegOpenKeyEx(&H80000001, "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\Paths", _
		0, KEY_WRITE Or KEY_READ Or KEY_QUERY_VALUE, ret)
		If (errval = 0) Then
			aregname = "InstallLoc"
			' A failed size query means the value does not exist, so it is created in the Else
			' branch.
			errval = RegQueryValueExNULL(ret, aregname, 0, aType, 0, size) ' get length of string regData
			If (errval = 0) Then
				If (aType = REG_SZ And size > 0) Then
					regData = New String(Chr(0), size - 1)
				End If
				aregname = "InstallLoc"
				errval = RegQueryValueExString(ret, aregname, 0, REG_SZ, regData, size)
				If (errval = 0) Then
					If (actPath <> vbNullString AndAlso regData <> actPath) Then
						aregname = "InstallLoc"
						RegSetValueExString(ret, aregname, 0, REG_SZ, actPath, Len(actPath))
					End If
				End If	
			Else 'create as not exist
				aregname = "InstallLoc"
				RegSetValueExString(ret, aregname, 0, REG_SZ, actPath, Len(actPath))
			End If
		Else
			'create if required
			errval = RegCreateKeyEx(&H80000001, "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\Paths", 0, _
			vbNullString, REG_OPTION_NON_VOLATILE, KEY_WRITE Or KEY_READ Or KEY_QUERY_VALUE, 0, ret, 0)
			aregname = "InstallLoc"
			RegSetValueExString(ret, aregname, 0, REG_SZ, actPath, Len(actPath))
		End If
		
		RegCloseKey(ret)
	End Sub
	
	
	''' <summary>
	''' Same pattern as SaveMFInstallDir, for the CaseFiles value, defaulting to MFFile_dir;
	''' GetMFRegPath reads it back with the older-key fallback.
	''' </summary>
	Public Sub SaveMFCaseFilesDir(Optional ByVal Apath As String = "")
		
		Dim size, errval, ret, aType As Integer
		Dim regname, regData, MFusrPath As String
		
		If Apath = vbNullString Then
			MFusrPath = MFFile_dir
		Else
			MFusrPath = Apath
		End If
		
		aType = 0
		regData = ""
		'if default temporarily try default path
		errval = RegOpenKeyEx(&H80000001, "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\Paths", 0, KEY_WRITE Or KEY_READ Or KEY_QUERY_VALUE, ret)
		If (errval = 0) Then
			regname = "CaseFiles"
			errval = RegQueryValueExNULL(ret, regname, 0, aType, 0, size) ' get length of string regData
			If (errval = 0) Then
				If (aType = REG_SZ And size > 0) Then
					regData = New String(Chr(0), size - 1)
				End If
				regname = "CaseFiles"
				errval = RegQueryValueExString(ret, regname, 0, REG_SZ, regData, size)
				If (errval = 0) Then
					If (MFusrPath <> vbNullString AndAlso regData <> MFusrPath) Then
						regname = "CaseFiles"
						RegSetValueExString(ret, regname, 0, REG_SZ, MFusrPath, Len(MFusrPath))
					End If
				End If	
			Else 'create as not exist
				regname = "CaseFiles"
				RegSetValueExString(ret, regname, 0, REG_SZ, MFusrPath, Len(MFusrPath))
			End If
			
		Else
			'create if required
			errval = RegCreateKeyEx(&H80000001, "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\Paths", 0, vbNullString, REG_OPTION_NON_VOLATILE, KEY_WRITE Or KEY_READ Or KEY_QUERY_VALUE, 0, ret, 0)
			regname = "CaseFiles"
			RegSetValueExString(ret, regname, 0, REG_SZ, MFusrPath, Len(MFusrPath))
		End If
		RegCloseKey(ret)
	End Sub
	
	''' <summary>
	''' Same pattern again, for the CapeOpen value, defaulting to COPP_Dir.
	''' </summary>
	Public Sub SaveMFCapeOpenDir(Optional ByVal Apath As String = "")
		
		Dim size, errval, ret, aType As Integer
		Dim regname, regData, MFusrPath As String
		
		If Apath = vbNullString Then
			MFusrPath = COPP_Dir
		Else
			MFusrPath = Apath
		End If
		
		aType = 0
		regData = ""
		'if default temporarily try default path
		errval = RegOpenKeyEx(&H80000001, "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\Paths", 0, KEY_WRITE Or KEY_READ Or KEY_QUERY_VALUE, ret)
		If (errval = 0) Then
			regname = "CapeOpen"
			errval = RegQueryValueExNULL(ret, regname, 0, aType, 0, size) ' get length of string regData
			If (errval = 0) Then
				If (aType = REG_SZ And size > 0) Then
					regData = New String(Chr(0), size - 1)
				End If
				regname = "CapeOpen"
				errval = RegQueryValueExString(ret, regname, 0, REG_SZ, regData, size)
				If (errval = 0) Then
					If (MFusrPath <> vbNullString AndAlso regData <> MFusrPath) Then
						regname = "CapeOpen"
						RegSetValueExString(ret, regname, 0, REG_SZ, MFusrPath, Len(MFusrPath))
					End If
				End If	
			Else 'create as not exist
				regname = "CapeOpen"
				RegSetValueExString(ret, regname, 0, REG_SZ, MFusrPath, Len(MFusrPath))
			End If
			
		Else
			'create if required
			errval = RegCreateKeyEx(&H80000001, "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\Paths", 0, vbNullString, REG_OPTION_NON_VOLATILE, KEY_WRITE Or KEY_READ Or KEY_QUERY_VALUE, 0, ret, 0)
			regname = "CapeOpen"
			RegSetValueExString(ret, regname, 0, REG_SZ, MFusrPath, Len(MFusrPath))
		End If
		RegCloseKey(ret)
	End Sub
	
	Public Sub MFGetUnitNames()
		
		Dim TempString As String
		Dim ip, it, ist As Integer
		Dim UnitName As String

		' Asks for the unit list of each of the 10 property slots in ChangePropUnit and parses
		' each reply into slot ip. These are SHOW commands, so the case is not marked modified.
		For ip = 1 To 10
			TempString = "Show allunits " & ChangePropUnit(ip) & ";"
			MFCmdIn(TempString, it, ist)
		
			UnitName = GetNewMFOutput(True, True)
			ParseUnitList(UnitName, ip)
		Next ip

	End Sub

	''' <summary>
	''' Forwards to the main form; "Missing" is the value used when no output text is given.
	''' </summary>
	Public Sub DispOut(ByRef msg As String, ByRef sep As Integer, Optional ByRef OutputText As String = "Missing")

		frmMFWin.DispOut(msg, sep, OutputText)

	End Sub
	
	''' <summary>
	''' Sends one trimmed command and reads the reply into MFOutputText, which callers then read.
	''' status is the input result and ostatus the output result. In debug mode, each command is
	''' also written to the log when it is open.
	''' </summary>
	Public Sub MFCmdIn(ByRef Comnd As String, ByRef status As Integer, ByRef ostatus As Integer)

		Dim icmd As Integer
		Dim cmd As String
		cmd = Trim(Comnd)
		' The length passed is one more than the trimmed command.
		icmd = Len(cmd) + 1
		If DEBUG_MF Then
			If MFLogFileOK Then
				PrintLine(MFLogFileNo, cmd)
			End If
		End If
		status = MFIN(cmd, icmd)
		ostatus = MFOUT(MFOutputText, MF_MAXVBO)

		'check for case modifications
		If Not cmd.ToUpper().StartsWith("SHOW") Then
			updateModifiedStatus(True, True)
		End If
		
	End Sub
	
End Module
