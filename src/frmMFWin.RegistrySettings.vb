' Saves and restores three groups of user preferences under HKEY_CURRENT_USER. The first group is
' the unit and datum settings, which are also sent to the calculation engine through MFCmdIn. The
' second is the appearance of the fpsOutput grid, and the third is its print page setup. Each
' reader tries the newer key path first and falls back to the older one. Data found only under the
' older path is rewritten under the newer path, and when neither key opens, the current state is
' saved as the starting preferences. Appearance settings pass through shared g* globals:
' GetMFMainSheetSettings fills them and ApplyMFMainSheetSettings pushes them onto the grid, so the
' reader must run first.
Option Strict Off
Option Explicit On
Partial Friend Class frmMFWin
	Inherits System.Windows.Forms.Form
	
	' RegEdit Strings - Preferences
	
	'APPLY THE UNITS SETTINGS
	Private Sub ApplyUnitsSettings()
		' Reads the stored unit and datum preferences and applies each one to the engine. When no
		' key is stored, the engine's current units become the preferences and are saved. A
		' run-time error jumps to the handler, so every step after the failing one is skipped.
		On Error GoTo ErrHandler
		
		Dim lCommand As String
		Dim lGlobalKey As Integer
		Dim lKeyVersion As Boolean
		Dim iLoop As Integer
		Dim lLocalOCD As Integer
		Dim lLocalOHD As Integer
		Dim lLocalOSD As Integer
		Dim lError As Integer
		Dim lErrorRecCount As Integer
		Dim sErrorMessage As String
		Dim lRetVal As Integer
		
		lKeyVersion = False
		' lKeyVersion records that the older path was used, so the data can be copied to the newer
		' path once it has been read.
		lRetVal = RegOpenKeyEx((HKEY_CURRENT_USER), "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\Units\", 0, KEY_READ, lGlobalKey)
		If lRetVal <> 0 Then
			' lKeyVersion is set even when this second open fails; that case takes the Else
			' branch, which saves anyway.
			lRetVal = RegOpenKeyEx((HKEY_CURRENT_USER), "Software\Telbenix\MultiflashPSE\Version 4.2\GUI\Units\", 0, KEY_READ, lGlobalKey)
			lKeyVersion = True
		End If
		
		If lRetVal = 0 Then
			
			' OK, that worked, so now read the values for global preferences
			For iLoop = 1 To 10
				' Each index from 1 to 10 names a property through ChangePropUnit.
				' GetPreferencesUnit both reads the stored unit and sends it to the engine.
				MFWin.PreferInUnit(iLoop) = GetPreferencesUnit(mPREFERINPUT, iLoop, lGlobalKey)
				MFWin.PreferOutUnit(iLoop) = GetPreferencesUnit(mPREFEROUTPUT, iLoop, lGlobalKey)
			Next iLoop
			
			' Now, get output fraction/amount preference
			Call RegQueryValueEx(lGlobalKey, "LocalOCD", 0, REG_DWORD, lLocalOCD, 4)
			
			' Output composition as fractions or amounts
			If lLocalOCD = 0 Then
				' A stored 0 selects fractions and any other value selects amounts.
				lCommand = "set fractions;"
			Else
				lCommand = "set amounts;"
			End If
            MFCmdIn(lCommand, lError, lErrorRecCount)
			If lError = 0 Then
				' Both the current and the preferred fields are updated only after the engine
				' accepts the command, so they never record a setting it rejected.
				MFWin.OCompDisp = lLocalOCD
				MFWin.PreferOCompDisp = lLocalOCD
			Else
				sErrorMessage = "Error setting output amounts/fractions"
				MsgBox(sErrorMessage, vbOKOnly + vbExclamation, "Multiflash")
			End If
			
			' Now, get enthalpy datum
			Call RegQueryValueEx(lGlobalKey, "LocalOHD", 0, REG_DWORD, lLocalOHD, 4)
			' Only a stored 1 selects elements; every other value, including 0, selects compound.
			If lLocalOHD = 1 Then
				lCommand = "datum enthalpy elements;"
			Else
				lCommand = "datum enthalpy compound;"
			End If
            MFCmdIn(lCommand, lError, lErrorRecCount)
			If lError = 0 Then
				MFWin.OHDatum = lLocalOHD
				MFWin.PreferOHDatum = lLocalOHD
			Else
				sErrorMessage = "Error setting enthalpy datum"
				MsgBox(sErrorMessage, vbOKOnly + vbExclamation, "Multiflash")
			End If
			
			' Now, get entropy datum
			Call RegQueryValueEx(lGlobalKey, "LocalOSD", 0, REG_DWORD, lLocalOSD, 4)
			' Three-way choice: 1 gives elements, 2 gives standard, and anything else gives
			' compound, so a stored 3 yields compound.
			If lLocalOSD = 1 Then
				lCommand = "datum entropy elements;"
			ElseIf lLocalOSD = 2 Then 
				lCommand = "datum entropy standard;"
			Else
				lCommand = "datum entropy compound;"
			End If
            MFCmdIn(lCommand, lError, lErrorRecCount)
			If lError = 0 Then
				MFWin.OSDatum = lLocalOSD
				MFWin.PreferOSDatum = lLocalOSD
			Else
				sErrorMessage = "Error setting entropy datum"
				MsgBox(sErrorMessage, vbOKOnly + vbExclamation, "Multiflash")
			End If
			
			' The key is closed before SaveUnitsSettings runs, because that method opens its own
			' handle through RegCreateKeyEx.
			Call RegCloseKey(lGlobalKey)
			
			If lKeyVersion Then
				' Copies the units read from the older path into the newer path, so the next start
				' finds them there.
				SaveUnitsSettings()
			End If
			
			' MFGetUnits runs in both branches, after all engine commands have been sent.
			MFGetUnits()
		Else
			' MFGetUnits runs before the copy, so the Prefer arrays take whatever it leaves in
			' InUnit and OutUnit.
			MFGetUnits()
			
			' Get the current MF settings
			For iLoop = 1 To 10
				MFWin.PreferInUnit(iLoop) = MFWin.InUnit(iLoop)
				MFWin.PreferOutUnit(iLoop) = MFWin.OutUnit(iLoop)
			Next iLoop
			' Only the composition display is copied here; the datum preferences are saved as they
			' currently stand.
			MFWin.PreferOCompDisp = MFWin.OCompDisp
			
			' Save the details
			SaveUnitsSettings()
		End If
		
		Exit Sub
		
ErrHandler: 
		MsgBox("A run-time error has occured in ApplyUnitsSettings. Error details are as follows:" & vbCr & vbCr & ErrorToString(), vbOKOnly + vbExclamation, "Multiflash")
	End Sub
	
	''' <summary>
	''' Reads one unit string, sends it to the engine as an inputunit or outputunit command, and
	''' returns the text once the engine accepts it. A rejected command returns an empty string. A
	''' failed query, a zero length or a run-time error makes no assignment, so the function returns
	''' Nothing.
	''' </summary>
	Private Function GetPreferencesUnit(ByRef aUnitType As String, ByRef aIndex As Integer, ByRef aKey As Integer) As String
		On Error GoTo ErrHandler
		
		Dim lNull As String
		Dim lData As String
		Dim ldatalen As Integer
		Dim lKeyActualyExists As Boolean
		Dim lCommand As String
		Dim lError As Integer
		Dim lErrorRecCount As Integer
		Dim lMessage As String
		Dim lRetVal As Integer
		
		lNull = vbNullString
		' This first query passes no buffer and only obtains the value's size in ldatalen.
		' Registry value names are case-insensitive, so the UCase name still matches the one
		' SaveUnitsSettings writes without it.
		lRetVal = RegQueryValueExNULL(aKey, MFWin.ChangePropUnit(aIndex) & UCase(aUnitType), 0, 0, 0, ldatalen)
		If lRetVal = 0 Then
			If ldatalen > 0 Then
				' The buffer is one character shorter than the reported size, so a reported size
				' of 4 gives 3 spaces. A zero size skips the read entirely.
				lData = New String(CChar(" "), ldatalen - 1)
				lRetVal = RegQueryValueExString(aKey, MFWin.ChangePropUnit(aIndex) & UCase(aUnitType), 0, REG_SZ, lData, ldatalen)
				If lRetVal = 0 Then
					If aUnitType = mPREFERINPUT Then
						' If ChangePropUnit(aIndex) returned X and the stored text were u, the
						' command would be: inputunit X "u";
						lCommand = "inputunit " & MFWin.ChangePropUnit(aIndex) & " """ & lData & """;"
					Else
						lCommand = "outputunit " & MFWin.ChangePropUnit(aIndex) & " """ & lData & """;"
					End If
                    MFCmdIn(lCommand, lError, lErrorRecCount)
					If lError = 0 Then
						GetPreferencesUnit = lData
					Else
						lMessage = "Error setting input unit " & lData & " for " & MFWin.ChangePropUnit(aIndex)
						MsgBox(lMessage, vbOKOnly + vbExclamation, "Multiflash")
						GetPreferencesUnit = ""
					End If
				End If
			End If
		End If
		
		Exit Function
		
ErrHandler: 
		MsgBox("A run-time error has occured in GetPreferencesUnit. Error details are as follows:" & vbCr & vbCr & ErrorToString(), vbOKOnly + vbExclamation, "Multiflash")
	End Function
	
	'SAVE THE UNITS SETTINGS
	Public Sub SaveUnitsSettings()
		' Always writes to the newer path. RegCreateKeyEx opens the key or creates it, and
		' REG_OPTION_NON_VOLATILE keeps it across restarts. The value names written here are the
		' same ones ApplyUnitsSettings reads.
		On Error GoTo ErrHandler
		
		Dim lLoop As Integer
		Dim lKey As Integer
		Dim lDisp As Integer
		Dim lRetVal As Integer
		
        lRetVal = RegCreateKeyEx((HKEY_CURRENT_USER), "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\Units\", 0, vbNullString, REG_OPTION_NON_VOLATILE, KEY_READ Or KEY_WRITE, 0, lKey, lDisp)
		
		If lRetVal = 0 Then
			
			' Now store entries for preferences
			For lLoop = 1 To 10
				' Each property gets two string values, one named with the input suffix and one
				' with the output suffix.
				RegSetValueExString(lKey, MFWin.ChangePropUnit(lLoop) & mPREFERINPUT, 0, REG_SZ, MFWin.PreferInUnit(lLoop), Len(MFWin.PreferInUnit(lLoop)))
				RegSetValueExString(lKey, MFWin.ChangePropUnit(lLoop) & mPREFEROUTPUT, 0, REG_SZ, MFWin.PreferOutUnit(lLoop), Len(MFWin.PreferOutUnit(lLoop)))
			Next lLoop
			
            ' The three flags are stored as 4-byte DWORDs, matching the size ApplyUnitsSettings
            ' passes when it reads them back.
            RegSetValueEx(lKey, "LocalOCD", 0, REG_DWORD, MFWin.PreferOCompDisp, 4)
            RegSetValueEx(lKey, "LocalOHD", 0, REG_DWORD, MFWin.PreferOHDatum, 4)
            RegSetValueEx(lKey, "LocalOSD", 0, REG_DWORD, MFWin.PreferOSDatum, 4)
			
			' Close this inner set of regedit keys
			Call RegCloseKey(lKey)
		End If
		
		Exit Sub
		
ErrHandler: 
		MsgBox("A run-time error has occured in SaveUnitsSettings. Error details are as follows:" & vbCr & vbCr & ErrorToString(), vbOKOnly + vbExclamation, "Multiflash")
	End Sub
	
	
	''' <summary>
	''' Loads the grid appearance into the g* globals, then migrates or repairs what was stored.
	''' When no key exists, the current grid settings are captured and saved instead.
	''' </summary>
	Public Sub GetMFMainSheetSettings()
		On Error GoTo ErrHandler
		
		Dim lCount As Integer
		Dim lMainKey As IntPtr
		Dim lKeyVersionOriginal As Boolean
		Dim lLocalKey As IntPtr
		Dim lDisp As Integer
		Dim lRetVal As Integer
		Dim lDWordAddress As Integer
		
		lKeyVersionOriginal = False
		' The handle is kept as an IntPtr, but the open call takes an Integer by reference. Each
		' open therefore goes through lDWordAddress and back, and later calls pass ToInt32.
		lDWordAddress = lLocalKey.ToInt32
		lRetVal = RegOpenKeyEx((HKEY_CURRENT_USER), "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\MainWindow\", 0, KEY_READ, lDWordAddress)
		lLocalKey = New IntPtr(lDWordAddress)
		If lRetVal <> 0 Then
			lDWordAddress = lLocalKey.ToInt32
			lRetVal = RegOpenKeyEx((HKEY_CURRENT_USER), "Software\Telbenix\MultiflashPSE\Version 4.2\GUI\MainWindow\", 0, KEY_READ, lDWordAddress)
			lLocalKey = New IntPtr(lDWordAddress)
			lKeyVersionOriginal = True
		End If
		
		If lRetVal = 0 Then
			
			' Get the font name
			lRetVal = RegQueryValueExNULL(lLocalKey.ToInt32, mFONTNAME, 0, 0, 0, lCount)
			If lRetVal = 0 Then
				If lCount > 0 Then
					gFontName = New String(CChar(" "), lCount - 1)
					Call RegQueryValueExString(lLocalKey.ToInt32, mFONTNAME, 0, REG_SZ, gFontName, lCount)
				End If
			End If
            ' Get the back Color
            RegQueryValueEx(lLocalKey.ToInt32, mBACKCOLOR, 0, REG_DWORD, gBackColor, 4)
            ' Get the Fore Color
            RegQueryValueEx(lLocalKey.ToInt32, mFORECOLOR, 0, REG_DWORD, gForeColor, 4)
            ' Get the font size
            RegQueryValueEx(lLocalKey.ToInt32, mFONTSIZE, 0, REG_DWORD, gFontSize, 4)
            ' Get the bold setting
            RegQueryValueEx(lLocalKey.ToInt32, mFONTBOLD, 0, REG_DWORD, gFontBold, 4)
            ' Get the italic setting
            RegQueryValueEx(lLocalKey.ToInt32, mFONTITALIC, 0, REG_DWORD, gFontItalic, 4)
            ' Get the underline setting
            RegQueryValueEx(lLocalKey.ToInt32, mFONTUNDERLINE, 0, REG_DWORD, gFontUnderline, 4)
            ' Get the strikethru setting
            RegQueryValueEx(lLocalKey.ToInt32, mFONTSTRIKETHRU, 0, REG_DWORD, gFontStrikethru, 4)
            ' Get the maximum number of columns to have
            RegQueryValueEx(lLocalKey.ToInt32, mMAXCOLS, 0, REG_DWORD, gMaxCols, 4)
            ' Get the ShowColHeaders setting
            RegQueryValueEx(lLocalKey.ToInt32, mSHOWCOLHEADERS, 0, REG_DWORD, gShowColHeaders, 4)
            ' Get the ColHeadersText setting
            RegQueryValueEx(lLocalKey.ToInt32, mCOLHEADERSTEXT, 0, REG_DWORD, gColHeadersAutoText, 4)
            ' Get the ShowRowHeaders setting
            RegQueryValueEx(lLocalKey.ToInt32, mSHOWROWHEADERS, 0, REG_DWORD, gShowRowHeaders, 4)
            ' Get the RowHeadersText setting
            RegQueryValueEx(lLocalKey.ToInt32, mROWHEADERSTEXT, 0, REG_DWORD, gRowHeadersAutoText, 4)
            ' Get the allow user to resize columns
            RegQueryValueEx(lLocalKey.ToInt32, mALLOWUSERTORESIZECOL, 0, REG_DWORD, gAllowUserToResizeCol, 4)
            ' Get the allow user to resize rows
            RegQueryValueEx(lLocalKey.ToInt32, mALLOWUSERTORESIZEROW, 0, REG_DWORD, gAllowUserToResizeRow, 4)
            ' Get the horizgrid
            RegQueryValueEx(lLocalKey.ToInt32, mSHOWHORIZGRID, 0, REG_DWORD, gShowHorizGrid, 4)
            ' Get the vertgrid
            RegQueryValueEx(lLocalKey.ToInt32, mSHOWVERTGRID, 0, REG_DWORD, gShowVertGrid, 4)

            ' Migration runs before the check below, so a stored set that is then reset gets saved
            ' twice.
            If lKeyVersionOriginal Then
                SaveMFMainSheetSettings()
            End If

            ' Resets to defaults when the text would be unreadable or empty. Examples: both
            ' colours stored as the same value, a font size of 4, or an empty name. Only the
            ' globals assigned below are reset; bold, italic, underline, strikethrough and
            ' grid-line settings keep their stored values.
            If gBackColor = gForeColor Or gFontSize < 5 Or gFontName = "" Then
                ' ColorTranslator.FromOle in ApplyMFMainSheetSettings reads &HFFFFFF as white and
                ' &H0 as black.
                gBackColor = &HFFFFFF
                gForeColor = &H0
                gFontSize = 10
                gFontName = "Lucida Console"
                gMaxCols = 10
                ' With Option Strict Off, -1 converts to True and 0 to False when these are
                ' applied to the grid.
                gShowColHeaders = -1
                gColHeadersAutoText = 0
                gShowRowHeaders = 0
                gRowHeadersAutoText = 0
                gAllowUserToResizeCol = True
                gAllowUserToResizeRow = True
                SaveMFMainSheetSettings()
            End If

            ' The key is closed only in this branch, because a failed open leaves no handle to
            ' close.
            Call RegCloseKey(lLocalKey.ToInt32)
			
		Else
			GetMFMainSheetCurrentSettings()
			SaveMFMainSheetSettings()
		End If
		
		Exit Sub
		
ErrHandler: 
		MsgBox("A run-time error has occured in GetMFMainSheetSettings. Error details are as follows:" & vbCr & vbCr & ErrorToString(), vbOKOnly + vbExclamation, "Multiflash")
	End Sub
	
	''' <summary>
	''' Pushes the g* globals onto fpsOutput's active sheet. With a block selected, colours, font
	''' and row height apply only to the selected cells; otherwise the sheet and header defaults
	''' change. Column count, grid lines, headers and resizing always apply to the whole sheet.
	''' </summary>
	Public Sub ApplyMFMainSheetSettings()
		On Error GoTo ErrHandler
		
		Dim lStartRow As Integer
		Dim lEndRow As Integer
		Dim lStartCol As Integer
		Dim lEndCol As Integer
		Dim lCell As FarPoint.Win.Spread.Cell
		Dim lCellRange As FarPoint.Win.Spread.Model.CellRange
		Dim lStyle As System.Drawing.FontStyle
		
		lCell = Nothing
		
		If IsBlockSelected(fpsOutput) Then
			
			lCellRange = fpsOutput.ActiveSheet.GetSelection(0)
			
			' A row of -1 means whole columns are selected, so every row is covered. Otherwise,
			' Row 2 with RowCount 3 gives rows 2 to 4.
			If lCellRange.Row = -1 Then
				lStartRow = 0
				lEndRow = fpsOutput.ActiveSheet.RowCount - 1
			Else
				lStartRow = lCellRange.Row
				lEndRow = (lCellRange.RowCount + lCellRange.Row) - 1
			End If
			
			' Same rule for columns: -1 means whole rows are selected, so every column is covered.
			If lCellRange.Column = -1 Then
				lStartCol = 0
				lEndCol = fpsOutput.ActiveSheet.ColumnCount - 1
			Else
				lStartCol = lCellRange.Column
				lEndCol = (lCellRange.ColumnCount + lCellRange.Column) - 1
			End If
			
			' Cells with four indices returns one Cell object covering the whole rectangle, so
			' each assignment below reaches every cell in it.
			lCell = fpsOutput.ActiveSheet.Cells(lStartRow, lStartCol, lEndRow, lEndCol)
		End If
		
		' Set back color.
		If lCell Is Nothing Then
			fpsOutput.ActiveSheet.DefaultStyle.BackColor = System.Drawing.ColorTranslator.FromOle(gBackColor)
			' The gray area is coloured too, so the space beyond the last cells matches the sheet
			' background.
			fpsOutput.ActiveSheet.GrayAreaBackColor = System.Drawing.ColorTranslator.FromOle(gBackColor)
			fpsOutput.ActiveSheet.DefaultStyle.ForeColor = System.Drawing.ColorTranslator.FromOle(gForeColor)
		Else
			lCell.BackColor = System.Drawing.ColorTranslator.FromOle(gBackColor)
			lCell.ForeColor = System.Drawing.ColorTranslator.FromOle(gForeColor)
		End If
		
		' Set font style.
		SetFontStyle(lStyle)
		' lStyle is handed to SetFontStyle before any Font is built from it.
		If lCell Is Nothing Then
			fpsOutput.ActiveSheet.DefaultStyle.Font = New System.Drawing.Font(gFontName, gFontSize, lStyle)
			fpsOutput.ActiveSheet.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font(gFontName, gFontSize, lStyle)
			fpsOutput.ActiveSheet.RowHeader.DefaultStyle.Font = New System.Drawing.Font(gFontName, gFontSize, lStyle)
		Else
			lCell.Font = New System.Drawing.Font(gFontName, gFontSize, lStyle)
		End If
		If lCell Is Nothing Then
			' Rows are made 3 pixels taller than the font, so a font height of 16 gives 19. The
			' column header row follows the same rule.
			CType(fpsOutput.ActiveSheet.Rows.Default, FarPoint.Win.Spread.Row).Height = fpsOutput.ActiveSheet.DefaultStyle.Font.Height + 3
			fpsOutput.ActiveSheet.ColumnHeader.Rows(0).Height = fpsOutput.ActiveSheet.DefaultStyle.Font.Height + 3
		Else
			lCell.Row.Height = lCell.Font.Height + 3
		End If
		
		' Set col count.
		If gMaxCols > 999 Then
			' The cap is written back to gMaxCols, so the global keeps the limited value as well.
			gMaxCols = 999
		End If
		fpsOutput.ActiveSheet.ColumnCount = gMaxCols
		
		' Set show horiz grid value
		fpsOutput.ActiveSheet.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(gShowHorizGrid)
		
		' Set show Vert grid value
		fpsOutput.ActiveSheet.VerticalGridLine = New FarPoint.Win.Spread.GridLine(gShowVertGrid)

        ' Set show column header autotext value.
        fpsOutput.ActiveSheet.ColumnHeaderVisible = gShowColHeaders
        ' Option Strict Off lets the stored integers convert implicitly to these properties'
        ' types.
        fpsOutput.ActiveSheet.ColumnHeaderAutoText = gColHeadersAutoText

        ' Set show Row header autotext value.
        fpsOutput.ActiveSheet.RowHeaderVisible = gShowRowHeaders
        fpsOutput.ActiveSheet.RowHeaderAutoText = gRowHeadersAutoText
			
		' Set the allow user to resize cols/rows value
		CType(fpsOutput.ActiveSheet.Columns.Default, FarPoint.Win.Spread.Column).Resizable = gAllowUserToResizeCol
		' Setting the default row and column affects every row and column that has no setting of
		' its own.
		CType(fpsOutput.ActiveSheet.Rows.Default, FarPoint.Win.Spread.Row).Resizable = gAllowUserToResizeRow
		
		Exit Sub
		
ErrHandler: 
		MsgBox("A run-time error has occured in ApplyMFMainSheetSettings. Error details are as follows:" & vbCr & vbCr & ErrorToString(), vbOKOnly + vbExclamation, "Multiflash")
	End Sub
	
	
	
    ''' <summary>
    ''' Unlike the other readers, this method has no On Error handler, so any exception goes to the
    ''' caller.
    ''' </summary>
    Private Sub GetPageSetupSettings()
        Dim lKeyVersionOriginal As Boolean
        Dim BestFitPagesTall As Integer
        Dim BestFitPagesWide As Integer
        Dim lBottomMargin As Integer
        Dim lCenterOnPageH As Integer
        Dim lCenterOnPageV As Integer
        Dim lFirstPageNumber As Integer
        Dim lTopMargin As Integer
        Dim lLeftMargin As Integer
        Dim lRightMargin As Integer
        Dim lURetVal As Integer
        Dim lOrientation As Integer
        Dim lZoomFactor As Integer
        Dim lPageSetupKey As Integer

        lKeyVersionOriginal = False
        lURetVal = RegOpenKeyEx(HKEY_CURRENT_USER, "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\PageSetup\", 0, KEY_READ, lPageSetupKey)
        If lURetVal <> 0 Then
            lURetVal = RegOpenKeyEx(HKEY_CURRENT_USER, "Software\Telbenix\MultiflashPSE\Version 4.2\GUI\PageSetup\", 0, KEY_READ, lPageSetupKey)
            lKeyVersionOriginal = True
        End If
        If lURetVal = 0 Then
            RegQueryValueEx(lPageSetupKey, mORIENTATION, 0, REG_DWORD, lOrientation, 4)
            RegQueryValueEx(lPageSetupKey, mZOOMFACTOR, 0, REG_DWORD, lZoomFactor, 4)
            RegQueryValueEx(lPageSetupKey, mBESTFITPAGESWIDE, 0, REG_DWORD, BestFitPagesWide, 4)
            RegQueryValueEx(lPageSetupKey, mBESTFITPAGESTALL, 0, REG_DWORD, BestFitPagesTall, 4)
            RegQueryValueEx(lPageSetupKey, mFIRSTPAGENUMBER, 0, REG_DWORD, lFirstPageNumber, 4)
            RegQueryValueEx(lPageSetupKey, mTOPMARGIN, 0, REG_DWORD, lTopMargin, 4)
            RegQueryValueEx(lPageSetupKey, mLEFTMARGIN, 0, REG_DWORD, lLeftMargin, 4)
            RegQueryValueEx(lPageSetupKey, mRIGHTMARGIN, 0, REG_DWORD, lRightMargin, 4)
            RegQueryValueEx(lPageSetupKey, mBOTTOMMARGIN, 0, REG_DWORD, lBottomMargin, 4)
            RegQueryValueEx(lPageSetupKey, mCENTERONPAGEH, 0, REG_DWORD, lCenterOnPageH, 4)
            RegQueryValueEx(lPageSetupKey, mCENTERONPAGEV, 0, REG_DWORD, lCenterOnPageV, 4)

            ' The key is closed once all eleven values have been read; everything after this works
            ' from the local copies.
            Call RegCloseKey(lPageSetupKey)

            ' For the zoom on the next line, a stored 150 becomes 1.5, while a stored 2 stays 2.
            fpsOutput.ActiveSheet.PrintInfo.Orientation = lOrientation
            ' A percentage; 5 or less is a whole factor, as the previous version stored it.
            fpsOutput.ActiveSheet.PrintInfo.ZoomFactor = If(lZoomFactor > 5, lZoomFactor / 100, lZoomFactor)
            fpsOutput.ActiveSheet.PrintInfo.SmartPrintPagesWide = BestFitPagesWide
            fpsOutput.ActiveSheet.PrintInfo.SmartPrintPagesTall = BestFitPagesTall
            fpsOutput.ActiveSheet.PrintInfo.FirstPageNumber = lFirstPageNumber
            fpsOutput.ActiveSheet.PrintInfo.Margin.Top = lTopMargin
            fpsOutput.ActiveSheet.PrintInfo.Margin.Left = lLeftMargin
            fpsOutput.ActiveSheet.PrintInfo.Margin.Right = lRightMargin
            fpsOutput.ActiveSheet.PrintInfo.Margin.Bottom = lBottomMargin

            ' The two flags combine: H=1 alone gives Horizontal, V=1 alone gives Vertical, both
            ' give Both, and any other values give None.
            If lCenterOnPageH = 1 Then
                fpsOutput.ActiveSheet.PrintInfo.Centering = FarPoint.Win.Spread.Centering.Horizontal
            Else
                fpsOutput.ActiveSheet.PrintInfo.Centering = FarPoint.Win.Spread.Centering.None
            End If
            If lCenterOnPageV = 1 Then
                If lCenterOnPageH = 1 Then
                    fpsOutput.ActiveSheet.PrintInfo.Centering = FarPoint.Win.Spread.Centering.Both
                Else
                    fpsOutput.ActiveSheet.PrintInfo.Centering = FarPoint.Win.Spread.Centering.Vertical
                End If
            End If

            If lKeyVersionOriginal Then
                ' Copies page setup read from the older path into the newer path.
                SavePageSetupSettings()
            End If
        Else
            ' With no stored key, the sheet's current PrintInfo is saved as the starting settings.
            SavePageSetupSettings()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors GetPageSetupSettings: it reads PrintInfo, encodes the zoom and centering, and writes
    ''' the same eleven value names to the newer path. If the key cannot be created, nothing is
    ''' written and no message is shown.
    ''' </summary>
    Public Sub SavePageSetupSettings()
        Dim BestFitPagesWide As Integer
        Dim BestFitPagesTall As Integer
        Dim lBottomMargin As Integer
        Dim lCenterOnPageH As Integer
        Dim lCenterOnPageV As Integer
        Dim lFirstPageNumber As Integer
        Dim lLeftMargin As Integer
        Dim lOrientation As Integer
        Dim lRightMargin As Integer
        Dim lTopMargin As Integer
        Dim lZoomFactor As Integer
        Dim lDisp As Integer
        Dim lURetVal As Integer
        Dim lPageSetupKey As Integer

        ' CInt rounds to the nearest whole number, so a zoom of 1.237 is stored as 124.
        lOrientation = fpsOutput.ActiveSheet.PrintInfo.Orientation
        ' The zoom is stored as a whole percentage, so 1.5 is stored as 150.
        lZoomFactor = CInt(fpsOutput.ActiveSheet.PrintInfo.ZoomFactor * 100)
        BestFitPagesWide = fpsOutput.ActiveSheet.PrintInfo.SmartPrintPagesWide
        BestFitPagesTall = fpsOutput.ActiveSheet.PrintInfo.SmartPrintPagesTall
        lFirstPageNumber = fpsOutput.ActiveSheet.PrintInfo.FirstPageNumber
        lTopMargin = fpsOutput.ActiveSheet.PrintInfo.Margin.Top
        lLeftMargin = fpsOutput.ActiveSheet.PrintInfo.Margin.Left
        lRightMargin = fpsOutput.ActiveSheet.PrintInfo.Margin.Right
        lBottomMargin = fpsOutput.ActiveSheet.PrintInfo.Margin.Bottom
        ' Centering is split into two flags: Both gives 1 and 1, and Vertical gives 0 and 1.
        ' GetPageSetupSettings rebuilds the same Centering from these flags.
        If fpsOutput.ActiveSheet.PrintInfo.Centering = FarPoint.Win.Spread.Centering.Horizontal Or fpsOutput.ActiveSheet.PrintInfo.Centering = FarPoint.Win.Spread.Centering.Both Then
            lCenterOnPageH = 1
        Else
            lCenterOnPageH = 0
        End If
        If fpsOutput.ActiveSheet.PrintInfo.Centering = FarPoint.Win.Spread.Centering.Vertical Or fpsOutput.ActiveSheet.PrintInfo.Centering = FarPoint.Win.Spread.Centering.Both Then
            lCenterOnPageV = 1
        Else
            lCenterOnPageV = 0
        End If
        lURetVal = RegCreateKeyEx(HKEY_CURRENT_USER, "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\PageSetup\", 0, vbNullString, REG_OPTION_NON_VOLATILE, KEY_READ Or KEY_WRITE, 0, lPageSetupKey, lDisp)

        If lURetVal = 0 Then
            RegSetValueEx(lPageSetupKey, mORIENTATION, 0, REG_DWORD, lOrientation, 4)
            RegSetValueEx(lPageSetupKey, mZOOMFACTOR, 0, REG_DWORD, lZoomFactor, 4)
            RegSetValueEx(lPageSetupKey, mBESTFITPAGESWIDE, 0, REG_DWORD, BestFitPagesWide, 4)
            RegSetValueEx(lPageSetupKey, mBESTFITPAGESTALL, 0, REG_DWORD, BestFitPagesTall, 4)
            RegSetValueEx(lPageSetupKey, mFIRSTPAGENUMBER, 0, REG_DWORD, lFirstPageNumber, 4)
            RegSetValueEx(lPageSetupKey, mTOPMARGIN, 0, REG_DWORD, lTopMargin, 4)
            RegSetValueEx(lPageSetupKey, mLEFTMARGIN, 0, REG_DWORD, lLeftMargin, 4)
            RegSetValueEx(lPageSetupKey, mRIGHTMARGIN, 0, REG_DWORD, lRightMargin, 4)
            RegSetValueEx(lPageSetupKey, mBOTTOMMARGIN, 0, REG_DWORD, lBottomMargin, 4)
            RegSetValueEx(lPageSetupKey, mCENTERONPAGEH, 0, REG_DWORD, lCenterOnPageH, 4)
            RegSetValueEx(lPageSetupKey, mCENTERONPAGEV, 0, REG_DWORD, lCenterOnPageV, 4)

            Call RegCloseKey(lPageSetupKey)
        End If

    End Sub
End Class
