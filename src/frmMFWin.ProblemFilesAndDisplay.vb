' Loads problem files and refreshes the main window from the MF routines, keeps a nine-entry
' recently used file list under the current user's registry hive, locates the compiled help files,
' and saves display settings of the output sheet. LoadProblemFile drives the main path: it
' confirms discarding changes, loads through MFFILE, reports errors, records the file in the
' recent list, pulls title, composition, conditions, units and start-value state back, disposes
' dependent forms and sets the window title. RecentlyUsedFiles is shared state:
' DisplayRecentlyUsedFiles fills it from the registry, AddRecentlyUsedFile reorders it and redraws
' the menu, and UpdateRecentlyUsedFiles writes it back. GetMFMainSheetCurrentSettings copies the
' output sheet's look into the g-prefixed globals that SaveMFMainSheetSettings writes to the
' registry.
Option Strict Off
Option Explicit On 

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMFWin
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Searches three places in turn, stopping at the first that holds the help file: the
	''' application folder, the install location from the registry, then each folder on PATH. On
	''' success it sets both help paths and the help provider namespace.
	''' </summary>
	Private Function GetHelpFile() As Boolean
        ' returns true if successful, otherwise false
        Dim hfPath As String, rVal As Boolean
' Errors are ignored so that a bad registry value or an unreadable PATH folder only leaves rVal
' False instead of raising.
On Error Resume Next
		hfPath = My.Application.Info.DirectoryPath
		If VB.Right(hfPath, 1) <> "\" Then hfPath = hfPath & "\"
		' check in the current folder for chm file
		rVal = (Dir(hfPath & "MFWin43.chm") <> "")
		If Not rVal Then
			' check in the GUI Install location
			hfPath = GetMFRegPath("InstallLoc")
			rVal = (Dir(hfPath & "MFWin43.chm") <> "")
		End If
		If Not rVal Then
			' Check in Path
			Dim paths As String
			paths = Environ("PATH")
			If paths <> "" Then
				Dim ind As Integer
				' A trailing separator guarantees the last PATH entry is also ended by ";". For
				' example, "C:\A;C:\B" becomes "C:\A;C:\B;": the first pass tests "C:\A\", the
				' second tests "C:\B\", and paths is then empty, so ind is 0 and the loop ends.
				If VB.Right(paths, 1) <> ";" Then paths = paths & ";"
				ind = InStr(paths, ";")
				Do
					hfPath = VB.Left(paths, ind - 1)
					If VB.Right(hfPath, 1) <> "\" Then hfPath = hfPath & "\"
					rVal = (Dir(hfPath & "MFWin43.chm") <> "")
					paths = VB.Right(paths, Len(paths) - ind)
					ind = InStr(paths, ";")
				Loop Until ind = 0 Or rVal
			End If
		End If
		If rVal Then
			HelpFilePath = hfPath & "MFWin43.chm"
			' The error help file is assumed to sit beside the main help file; its existence is
			' not checked.
			HelpErrFilePath = hfPath & "MFErr43.chm"
            HelpProvider1.HelpNamespace = hfPath & "MFWin43.chm"
		End If
		GetHelpFile = rVal
On Error GoTo 0
	End Function

	Public Sub UpdateInputDisplay()

		Dim i As Integer

        ' Refreshes the six condition fields and the full composition (MFGetComps with ncomp),
        ' unlike UpdateInputDisplayStr, which shows the current composition.
        MFGetInputConditions()

        For i = 0 To 5
            txtCondIn(i).Text = gCondValue(i)
            lblCondUnit(i).Text = gCondUnit(i)
            ' Values have just come from the MF routines, so each field is marked valid until the
            ' user edits it.
            gCondValid(i) = True
        Next i

        'update the composition information

        MFGetComps()
        UpdateCompDisplay(ncomp)

        'Display the fluid comments from the data file

        Dim buff As String
        buff = ""
        MFGetFluidTitle(buff)
        txtFluidComments.Text = buff

	End Sub
	
	
	Private Sub DisplayRecentlyUsedFiles()
		Dim lRegError As Integer, hKey As Integer, cMFile As String
		Dim subkey As String
		Dim lDataLength As Integer
		Dim cmfilename As String
		Dim intLoop As Integer
        On Error GoTo DisplayRecentFilesError

        ' Index 10 is cleared too, because AddRecentlyUsedFile shifts entry 9 into slot 10 while
        ' reordering.
        For intLoop = 1 To 10
            RecentlyUsedFiles(intLoop) = vbNullString
        Next intLoop

        subkey = "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\" & mRECENTFILELIST
        ' &H80000001 is HKEY_CURRENT_USER. If the current subkey cannot be opened, the fallback
        ' subkey is read instead, but UpdateRecentlyUsedFiles always writes to the current one.
        lRegError = RegOpenKeyEx(&H80000001, subkey, 0&, KEY_READ, hKey)
        If lRegError <> ERROR_SUCCESS Then
            subkey = "Software\Telbenix\MultiflashPSE\Version 4.2\GUI\" & mRECENTFILELIST
            lRegError = RegOpenKeyEx(&H80000001, subkey, 0&, KEY_READ, hKey)
        End If
		
		If lRegError = ERROR_SUCCESS Then
			' Entries are added from 9 down to 1, and each add pushes earlier ones down. File 9
			' therefore ends at slot 9 and file 1 at slot 1, which keeps the stored order.
			For intLoop = 9 To 1 Step - 1
				cmfilename = mfilekey & CStr(intLoop)
				' The first query passes no buffer only to learn the stored byte length, which
				' includes the terminating null.
				lRegError = RegQueryValueExNULL(hKey, cmfilename, 0, 0, 0, lDataLength)
				'if the key exists
				If lRegError = ERROR_SUCCESS AndAlso lDataLength > 0 Then
					' The buffer is one shorter than the reported length to leave out the
					' terminator.
					cMFile = New String(" ", lDataLength - 1)
					lRegError = RegQueryValueExString(hKey, cmfilename, 0&, REG_SZ, cMFile, lDataLength)
					If lRegError = ERROR_SUCCESS Then
						AddRecentlyUsedFile(cMFile)
					End If
				End If
			Next intLoop
			RegCloseKey(hKey)
		End If
		Exit Sub
		
DisplayRecentFilesError: 
        MsgBox("A run-time error has occured in DisplayRecentlyUsedFiles. Error details are as follows:" & vbCr & vbCr & ErrorToString(), MsgBoxStyle.Exclamation, "Multiflash")
    End Sub
	
    ''' <summary>
    ''' Moves mFile to slot 1 of the list, comparing and storing names in lower case. Any earlier
    ''' copy is removed and the other entries shift down one place. The nine recent-file menu items
    ''' and the separator are then shown or hidden to match.
    ''' </summary>
    Private Sub AddRecentlyUsedFile(ByRef mFile As String)
        Dim intLoop As Integer, intShift As Integer
        ' An empty name leaves the list and menu untouched.
        If mFile = vbNullString Then Exit Sub
        intLoop = 9

        Do While intLoop > 0
            'This entry any occurance?
            If LCase(RecentlyUsedFiles(intLoop)) = LCase(mFile) Then
                'yes, remove it from the list (and down all by one)
                For intShift = intLoop To 9
                    ' On a match, the later entries slide up over the duplicate. intLoop is not
                    ' decremented, so the entry that now fills this slot is checked again.
                    RecentlyUsedFiles(intShift) = LCase(RecentlyUsedFiles(intShift + 1))
                    'If this is the last one then nullify it since it will have been shifted down
                    If intShift = 9 Then
                        If RecentlyUsedFiles(intShift) = LCase(RecentlyUsedFiles(intShift + 1)) Then RecentlyUsedFiles(intShift + 1) = vbNullString
                    End If
                Next intShift
            Else
                'No, shift it on down and bump the count down
                RecentlyUsedFiles(intLoop + 1) = LCase(RecentlyUsedFiles(intLoop))
                ' Each non-matching entry moves one slot down (9 goes to 10) to make room at slot
                ' 1.
                intLoop = intLoop - 1
            End If
        Loop

        'Add the new one at the start of the list
		RecentlyUsedFiles(1) = LCase(mFile)

		'make the seperator visible if we have a recent file to show
		mnuFilesep2.Visible = Len(RecentlyUsedFiles(1)) <> 0
		
		'Now redisplay them all
		For intLoop = 1 To 9
			' Empty slots hide their menu items. Menu index 0 shows list slot 1 with the access
			' key "&1".
			mnuRecentlyUsedFile(intLoop - 1).Visible = Len(RecentlyUsedFiles(intLoop)) <> 0
			mnuRecentlyUsedFile(intLoop - 1).Text = "&" & CStr(intLoop) & " " & RecentlyUsedFiles(intLoop)
		Next intLoop
		
	End Sub
	
    ''' <summary>
    ''' The file loads only after the user confirms that unsaved changes will be discarded.
    ''' aDisplayName controls both the "missing file" message and whether the file enters the recent
    ''' list. tempfile skips the directory change and gives the window a title with no file name.
    ''' </summary>
    Private Sub LoadProblemFile(ByRef aFileName As String, ByRef aDisplayName As Boolean, Optional ByVal tempfile As Boolean = False)
        Dim bTitleSet As Boolean, Columns() As String, row() As String
        Dim sMsgBuffer As String, IERR As Integer
        Dim buff As String, nErrors As Integer
        Dim nameLen As Integer

        buff = ""

        ReDim Columns(1)
        ReDim row(1)

        If FileModified Then
            If MsgBox("Current Multiflash configuration has been modified." & vbCrLf & "Your changes will be lost. Proceed with loading file?", MsgBoxStyle.Question Or MsgBoxStyle.OKCancel, "Multiflash") = MsgBoxResult.Cancel Then Exit Sub
        End If

        'aFileName should normally arrive as a simple string. But
        'in certain circumstance will arrive as a enquoted string
        'the following lines will extract the real string if needed

        If InStr(aFileName, Chr(34)) = 1 Then 'Found quote at start of string
            nameLen = Len(aFileName)
            ' Strips one surrounding pair of quotes; for example, a quoted "C:\x.mfl" of length 11
            ' becomes Mid(2, 9), the unquoted path. A single quote character alone (length 1) is
            ' left as it is.
            If nameLen > 2 And Mid(aFileName, nameLen, 1) = Chr(34) Then
                ' Found quote at end of string, this should be the case
                aFileName = Mid(aFileName, 2, nameLen - 2)
            End If
        End If

        'Does the file exist ?
        If aFileName <> vbNullString Then
            ' An empty name skips the existence check and is passed straight to MFFILE.
            If FileExists(aFileName) = False Then
                If aDisplayName = True Then
                    MsgBox("The File """ & aFileName & """ does not exist", 48)
                End If
                Exit Sub
            End If
        End If

		If tempfile = False Then
			MFFile_dir = GetFileDir(aFileName)
			'Change the current directory and drive to that of the data file
            On Error Resume Next
            ' Changing the current directory and drive lets relative paths used during the load
            ' resolve against the file's folder. Failures, such as a path with no drive letter,
            ' are ignored.
            ChDir(MFFile_dir)
            ChDrive(VB.Left(MFFile_dir, 1))
			On Error GoTo 0
		End If
		

		'Send message to Multiflash to load the data file
		
		Cursor = System.Windows.Forms.Cursors.WaitCursor

        IERR = MFFILE(aFileName, lUnused)

        Cursor = System.Windows.Forms.Cursors.Default
        bTitleSet = True

        'If the file has loaded with errors...
        If IERR <> 0 Then
            ' A positive IERR is an error and a negative one is a warning. Both still go on to
            ' refresh the display from whatever was loaded.
            If IERR > 0 Then
                'This is an error not a warning
                sMsgBuffer = "Error loading file " & aFileName & vbLf & "See messages in main window."
                MsgBox(sMsgBuffer, MsgBoxStyle.Exclamation, "Multiflash")
                Call GetMFError(1, nErrors, Columns, row)
                ' When the first reported error has code 385 in Columns(1), bTitleSet stays False,
                ' so the file is not added to the recent list.
                If nErrors > 0 Then If Columns(1) = 385 Then bTitleSet = False
            Else
                'Is a warning
                sMsgBuffer = "Warning when loading file " & aFileName & vbLf & "See messages in main window."
                MsgBox(sMsgBuffer, MsgBoxStyle.Information, "Multiflash")
            End If
        End If

        'If loaded OK with no error then
        If bTitleSet And aDisplayName Then
            'Display the data file in the most recently used files
            AddRecentlyUsedFile(aFileName)
            ' Persists the reordered list to the registry right away.
            UpdateRecentlyUsedFiles()
        End If

		'Retrieve the input and other data from Multiflash
		Cursor = System.Windows.Forms.Cursors.WaitCursor

        'Set the maximum output text buffer size (otherwise Multiflash will use it's default sized buffer)
        IERR = MFOUT(MFOutputText, 300000)

        If aDisplayName Then
            ' Writes a heading line to the output window before the rest of the load output.
            DispOut("Load file: " & aFileName, 1, "Missing")
        Else
            DispOut("Multiflash configuration:", 1, "Missing")
        End If

        'get title from Multiflash
        MFGetFluidTitle(buff)
        ' When the loaded data has no title, MFTIRD is asked for one from the file into a
        ' 256-character space-filled buffer. The trimmed result becomes the title only if it is
        ' not empty.
        If buff = "" Then
            Dim ln, drn As Integer
            ln = Len(aFileName)
            drn = 256
            buff = Space(drn)
            MFTIRD(aFileName, ln, buff, drn)
            buff = Trim(buff)
            If buff <> "" Then MFSetFluidTitle(buff)
        End If

        'Clear the existing compositon and update with new composition
        MFGetComps()

        'Display data inputs in main window and update variables used
        UpdateInputDisplayStr()

        'gets the new set of units from Multiflash
        MFGetUnits()
        ' Flags the models for refresh after the new configuration is in place.
        gUpdateModels = True

        SetStartingValues()

        Dim loadclearopt As Boolean
        ' ClearOptionSelected is forced True while dependent forms are disposed and then restored,
        ' so any code those forms run during disposal sees it as True.
        loadclearopt = ClearOptionSelected
        ClearOptionSelected = True

        If Not (frmFreezeOut Is Nothing) Then frmFreezeOut.Dispose()
        If Not (frmSelectComp Is Nothing) Then frmSelectComp.Dispose()
        If Not (frmPFInput Is Nothing) Then frmPFInput.Dispose()
        If Not (frmInhibitorCalc Is Nothing) Then frmInhibitorCalc.Dispose()
        If Not (frmPhaseEnvelope Is Nothing) Then frmPhaseEnvelope.Dispose()
        ' Graph forms from My.Forms are hidden rather than disposed.
        If My.Forms.frmPhEnvGraph.Visible Then HideForm(My.Forms.frmPhEnvGraph)

		If Not (frmMatchBubble Is Nothing) Then frmMatchBubble.Dispose()
		If Not (frmMatchDew Is Nothing) Then frmMatchDew.Dispose()
		If Not (frmMatchDensityVolume Is Nothing) Then frmMatchDensityVolume.Dispose()
		If Not (frmMatchViscosity Is Nothing) Then frmMatchViscosity.Dispose()
		If Not (frmMatchWax Is Nothing) Then frmMatchWax.Dispose()
		If Not (frmMatchOther Is Nothing) Then frmMatchOther.Dispose()
        If My.Forms.frmWaxPrecipitationCurve.Visible Then HideForm(My.Forms.frmWaxPrecipitationCurve)
        If My.Forms.frmAsphaltenePrecipitationCurve.Visible Then HideForm(My.Forms.frmAsphaltenePrecipitationCurve)
        If My.Forms.frmLiqdropoutCurve.Visible Then HideForm(My.Forms.frmLiqdropoutCurve)
        If Not (frmPVTLabFluidAnalysisNPar Is Nothing) Then frmPVTLabFluidAnalysisNPar.Dispose()
        If Not (frmPVTLabFluidAnalysis Is Nothing) Then frmPVTLabFluidAnalysis.Dispose()

        If Not (frmDelump Is Nothing) Then frmDelump.Dispose()

        ClearOptionSelected = loadclearopt

        Cursor = System.Windows.Forms.Cursors.Default
        gCaseFileLoaded = True

        If tempfile Then
            Me.Text = "Multiflash 4.3 for gPROMS"
            ProblemFileName = vbNullString
            ProblemFileExtension = "mfl"
        Else
            ' Slashes are normalised only for the search, then the part after the last backslash
            ' is taken; for example, "C:\d/case.mfl" gives "case.mfl". The extension is the text
            ' after the first dot ("mfl"). A name with no dot gets the whole name as its
            ' extension, because InStr returns 0.
            ProblemFileName = Mid(aFileName, InStrRev(Replace(aFileName, "/", "\"), "\") + 1, Len(aFileName))
            ProblemFileExtension = Mid(ProblemFileName, InStr(ProblemFileName, ".") + 1, Len(ProblemFileName))
            If ExcelMode = False Then Me.Text = "Multiflash 4.3 for gPROMS - " & MFFile_dir & "\" & ProblemFileName
        End If

        ' Clears the modified state so the next load does not ask for confirmation.
        updateModifiedStatus(False, False)

    End Sub

    Private Sub UpdateRecentlyUsedFiles()
        Dim lret, lRegError As Integer
        Dim subkey, cmfile As String
        Dim iLoop As Integer
        On Error GoTo UpdateRecentError

        subkey = "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\" & mRECENTFILELIST

        ' Creates the current-version key if it is absent, so the list is always written there,
        ' even when it was read from the fallback key.
        lRegError = RegCreateKeyEx(&H80000001, subkey, 0, vbNullString, REG_OPTION_NON_VOLATILE, KEY_READ Or KEY_WRITE, 0, lret, 0)

        If lRegError = ERROR_SUCCESS Then
            For iLoop = 1 To 9
                cmfile = mfilekey & CStr(iLoop)
                ' All nine slots are written, including empty ones, so entries that are gone from
                ' the list are overwritten in the registry.
                RegSetValueExString(lret, cmfile, 0&, REG_SZ, RecentlyUsedFiles(iLoop), Len(RecentlyUsedFiles(iLoop)))
            Next iLoop
            RegCloseKey(lret)
        End If
        Exit Sub

UpdateRecentError:
        MsgBox("A run-time error has occured in UpdateRecentlyUsedFiles. Error details are as follows:" & vbCr & vbCr & ErrorToString(), 48, "Multiflash")
    End Sub
	
    ''' <summary>
    ''' Returns the folder part of mPath without a trailing separator, by finding the last "\" or
    ''' "/". For example, "C:\data\case.mfl" gives "C:\data". A path with no separator gives "".
    ''' </summary>
    Private Function GetFileDir(ByRef mPath As String) As String
        'Reverses thru the full path to get the file only
        Dim Pspot As Integer, mFile As String, mDir As String = ""

        ' Under Mono the file dialogs and drops give paths with "/".
        If InStr(mPath, "\") > 0 Or InStr(mPath, "/") > 0 Then
            For Pspot = Len(mPath) To 1 Step -1
                If Mid(mPath, Pspot, 1) = "\" Or Mid(mPath, Pspot, 1) = "/" Then
                    mDir = VB.Left(mPath, Pspot - 1)
                    mFile = Mid(mPath, Pspot + 1, Len(mPath) - Pspot)
                    Exit For
                End If
            Next Pspot
        End If
        ' Add backslash for root directories
        If InStr(mDir, "\") = 0 And Len(mDir) = 2 Then mDir = mDir & "\"


        GetFileDir = mDir
    End Function
	
	Public Sub UpdateInputDisplayStr()
		
		Dim i As Integer
		
		'Get inputs from Multiflash
		Call MFGetInputConditions()
		
		'Display in the main window
		For i = 0 To 5
			txtCondIn(i).Text = gCondValue(i)
			lblCondUnit(i).Text = gCondUnit(i)
			gCondValid(i) = True
		Next i
		
		'update the composition information
		Call MFGetCurrComps()
		' Shows the current composition (ncurrcomp); LoadProblemFile relies on this after
		' MFGetComps.
		UpdateCompDisplay(ncurrcomp)
		
		'Display the fluid comments from the data file
		
		Dim buff As String
		buff = ""
		Call MFGetFluidTitle(buff)
		txtFluidComments.Text = buff
	End Sub
	
	''' <summary>
	''' The sheet always holds every component, but its height is capped at CompRowsMax rows, so
	''' longer lists scroll. With zero components, the sheet and both composition buttons are hidden
	''' or disabled.
	''' </summary>
	Public Sub UpdateCompDisplay(ByRef Currcomp As Integer)
		Dim i As Integer, rowstodisplay As Integer
		Dim outwinheightrequired As Double, outwinheightratio As Double
		
		fpsComposition.ActiveSheet.ColumnHeader.Columns(1).Label = UnitAmount
		
		'if some components are present then display a sheet else hide the sheet
		If Currcomp > 0 Then
			If Currcomp < CompRowsMax Then
				rowstodisplay = Currcomp
			Else
				rowstodisplay = CompRowsMax
			End If
			
			' RowCount uses the full component count, while rowstodisplay sets only the visible
			' height.
			fpsComposition.ActiveSheet.RowCount = (Currcomp)
			
			'Force the correct size of the sheet
			'20/07/2017 - Sheet dimensions are set on unscaled values - no calculation needed
			outwinheightrequired = fpsComposition.ActiveSheet.ColumnHeader.Rows(0).Height + (RowHeight * CompRowsMax) + 2
			' Because rowstodisplay never exceeds CompRowsMax, this height is at most the required
			' height and is normally the one used. For example, with a header of 20, a row height
			' of 16 and 3 components, it is 20 + 48 + 2 = 70.
			outwinheightratio = fpsComposition.ActiveSheet.ColumnHeader.Rows(0).Height + (RowHeight * rowstodisplay) + 2
			If outwinheightratio > outwinheightrequired Then
				fpsComposition.Height = CInt(outwinheightrequired)
			Else
				fpsComposition.Height = CInt(outwinheightratio)
			End If
			
			fpsComposition.BringToFront()
			
			If fpsComposition.Visible = True Then
				cmdCompRollup.Visible = True
			Else
				cmdCompRollup.Visible = False
				cmdComposition.Enabled = True
			End If
			
			For i = 1 To Currcomp
				' Sheet rows are 0-based, while CompName and CompAmount are 1-based.
				fpsComposition.ActiveSheet.SetText(i - 1, 0, CompName(i))
				fpsComposition.ActiveSheet.SetText(i - 1, 1, CompAmount(i))
			Next i
			
			' Keeps the previously active row if it still exists; otherwise the last component row
			' becomes active.
			If mCurrentRow > Currcomp Then
				fpsComposition.ActiveSheet.SetActiveCell(Currcomp - 1, 1)
			Else
				fpsComposition.ActiveSheet.SetActiveCell(mCurrentRow - 1, 1)
			End If
			ExtendRightColumn(fpsComposition)
			
		Else
			fpsComposition.Visible = False
			cmdCompRollup.Visible = False
			cmdComposition.Enabled = False
		End If
	End Sub
	
	
	Private Sub SetStartingValues()
		Dim lPositiveOutput As Boolean
		Dim lMFOutputText As String
		Dim xWRes As Integer, lIERR As Integer
		
		' Asks the MF routines for their start-values setting and reads the text it produced.
		Call MFCmdIn("show startvalues;", xWRes, lIERR)
		
		lPositiveOutput = True
		lMFOutputText = GetNewMFOutput(lPositiveOutput, True)
		
		' NOSTARTVALUES is tested first because it contains STARTVALUES. Output with neither word
		' leaves the menu check as it was.
		If InStr(lMFOutputText, "NOSTARTVALUES") > 0 Then
			mnuSelectUseStart.Checked = False
		ElseIf InStr(lMFOutputText, "STARTVALUES") > 0 Then 
			mnuSelectUseStart.Checked = True
		End If
	End Sub

	Public Sub SaveMFMainSheetSettings()
		Dim lRegError As Integer, hKey As Integer
		
		Dim mmenu As String, mKey As String
		On Error GoTo SaveMFMainSheetSettingsError
		
		mmenu = "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\MainWindow\"
		' Writes under the current user's hive, creating the MainWindow key if needed. The values
		' come from the globals that GetMFMainSheetCurrentSettings fills.
		lRegError = RegCreateKeyEx(&H80000001, mmenu, 0&, vbNullString, REG_OPTION_NON_VOLATILE, KEY_READ Or KEY_WRITE, 0&, hKey, 0&)
		
		If lRegError = ERROR_SUCCESS Then
			mKey = mFONTNAME
			RegSetValueExString(hKey, mKey, 0&, REG_SZ, gFontName, Len(gFontName))
			
			mKey = mBACKCOLOR
			' Colours and flags are stored as 4-byte DWORDs. The colours are already OLE integers
			' from ColorTranslator.ToOle.
			RegSetValueEx(hKey, mKey, 0&, REG_DWORD, gBackColor, 4)
			
			mKey = mFORECOLOR
			RegSetValueEx(hKey, mKey, 0&, REG_DWORD, gForeColor, 4)
			
			mKey = mFONTSIZE
			RegSetValueEx(hKey, mKey, 0&, REG_DWORD, gFontSize, 4)
			
			mKey = mFONTBOLD
			RegSetValueEx(hKey, mKey, 0&, REG_DWORD, gFontBold, 4)
			
			mKey = mFONTITALIC
			RegSetValueEx(hKey, mKey, 0&, REG_DWORD, gFontItalic, 4)
			
			mKey = mFONTUNDERLINE
			RegSetValueEx(hKey, mKey, 0&, REG_DWORD, gFontUnderline, 4)
			
			mKey = mFONTSTRIKETHRU
			RegSetValueEx(hKey, mKey, 0&, REG_DWORD, gFontStrikethru, 4)
			
			mKey = mMAXCOLS
			RegSetValueEx(hKey, mKey, 0&, REG_DWORD, gMaxCols, 4)
			
			mKey = mSHOWCOLHEADERS
			RegSetValueEx(hKey, mKey, 0&, REG_DWORD, gShowColHeaders, 4)
			
			mKey = mCOLHEADERSTEXT
			RegSetValueEx(hKey, mKey, 0&, REG_DWORD, gColHeadersAutoText, 4)
			
			mKey = mSHOWROWHEADERS
			RegSetValueEx(hKey, mKey, 0&, REG_DWORD, gShowRowHeaders, 4)
			
			mKey = mROWHEADERSTEXT
			RegSetValueEx(hKey, mKey, 0&, REG_DWORD, gRowHeadersAutoText, 4)
			
			mKey = mALLOWUSERTORESIZECOL
			RegSetValueEx(hKey, mKey, 0&, REG_DWORD, gAllowUserToResizeCol, 4)
			
			mKey = mALLOWUSERTORESIZEROW
			RegSetValueEx(hKey, mKey, 0&, REG_DWORD, gAllowUserToResizeRow, 4)
			
			mKey = mSHOWHORIZGRID
			RegSetValueEx(hKey, mKey, 0&, REG_DWORD, gShowHorizGrid, 4)
			
			mKey = mSHOWVERTGRID
			RegSetValueEx(hKey, mKey, 0&, REG_DWORD, gShowVertGrid, 4)

			RegCloseKey(hKey)
		End If
		Exit Sub
		
SaveMFMainSheetSettingsError: 
		MsgBox("A run-time error has occured in SaveMFMainSheetSettings. Error details are as follows:" & vbCr & vbCr & ErrorToString(), 48, "Multiflash")
	End Sub
	
	Public Sub GetMFMainSheetCurrentSettings()
		Dim hasExtraRow As Boolean
		
		' Style lookups need an active cell, so an empty sheet gets a temporary row that is
		' removed at the end. This leaves the sheet's row count unchanged.
		If fpsOutput.ActiveSheet.ActiveCell Is Nothing Then
			If fpsOutput.ActiveSheet.RowCount < 1 Then
				fpsOutput.ActiveSheet.Rows.Add(0, 1)
				hasExtraRow = True
			End If
			fpsOutput.ActiveSheet.SetActiveCell(0, 0)
		End If
		With fpsOutput.ActiveSheet
			' Uses the composite style of the active cell, so inherited sheet, row and column
			' styles are captured, not just the cell's own settings.
			gBackColor = System.Drawing.ColorTranslator.ToOle(.Models.Style.GetCompositeInfo(.ActiveCell.Row.Index, .ActiveCell.Column.Index, -1, Nothing).BackColor)
			gForeColor = System.Drawing.ColorTranslator.ToOle(.Models.Style.GetCompositeInfo(.ActiveCell.Row.Index, .ActiveCell.Column.Index, -1, Nothing).ForeColor)
			gFontName = .Models.Style.GetCompositeInfo(.ActiveCell.Row.Index, .ActiveCell.Column.Index, -1, Nothing).Font.Name
			' The point size is rounded to an integer so it fits the DWORD that
			' SaveMFMainSheetSettings writes.
			gFontSize = CInt(.Models.Style.GetCompositeInfo(.ActiveCell.Row.Index, .ActiveCell.Column.Index, -1, Nothing).Font.SizeInPoints)
			gFontBold = .Models.Style.GetCompositeInfo(.ActiveCell.Row.Index, .ActiveCell.Column.Index, -1, Nothing).Font.Bold
			gFontItalic = .Models.Style.GetCompositeInfo(.ActiveCell.Row.Index, .ActiveCell.Column.Index, -1, Nothing).Font.Italic
			gFontUnderline = .Models.Style.GetCompositeInfo(.ActiveCell.Row.Index, .ActiveCell.Column.Index, -1, Nothing).Font.Underline
			gFontStrikethru = .Models.Style.GetCompositeInfo(.ActiveCell.Row.Index, .ActiveCell.Column.Index, -1, Nothing).Font.Strikeout
		End With
		gMaxCols = fpsOutput.ActiveSheet.ColumnCount
		gShowColHeaders = fpsOutput.ActiveSheet.ColumnHeaderVisible
		gColHeadersAutoText = fpsOutput.ActiveSheet.ColumnHeaderAutoText
		gShowRowHeaders = fpsOutput.ActiveSheet.RowHeaderVisible
		gRowHeadersAutoText = fpsOutput.ActiveSheet.RowHeaderAutoText
		gAllowUserToResizeCol = fpsOutput.ActiveSheet.Columns.Default.Resizable
		gAllowUserToResizeRow = fpsOutput.ActiveSheet.Rows.Default.Resizable
		gShowHorizGrid = fpsOutput.ActiveSheet.HorizontalGridLine.Type
		gShowVertGrid = fpsOutput.ActiveSheet.VerticalGridLine.Type
		If hasExtraRow Then
			fpsOutput.ActiveSheet.Rows.Remove(0, 1)
		End If
	End Sub
End Class
