' Configures the Multiflash engine from the main form by sending text commands through MFCmdIn and
' checking the returned ErrorCode, with a message box for each failure. It also reads engine
' output to count components, models and phase descriptors, and it loads and saves the fluid
' configuration. The right-click menu on the output spread is handled here, along with row insert
' and delete on spreads, printing of the output sheet, help items and drag-and-drop loading. State
' is shared through form-level values such as FileModified, FileFromCmdLine, mSpreadCurrPosition
' and ClearOptionSelected. The popup menu relies on the right-clicked spread holding focus so that
' ActiveForm.ActiveControl resolves to it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMFWin
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Pushes the preferred input and output units for ten properties to the engine, then the
	''' composition display mode and the enthalpy and entropy datums.
	''' </summary>
	Private Sub SetDefaultUnits()
		
		Dim MFCmd As String
		Dim ErrorCode As Integer
		Dim WarningCode As Integer
		Dim i As Short
		Dim aMessage As String
		
		On Error GoTo ErrorHandler
		
		' Each pass sends two commands, for example ChangePropUnit(i) = X and PreferInUnit(i) = Y
		' give: inputunit X "Y"; with the unit name in quotes. A failed unit is reported and the
		' loop moves on to the next one.
		For i = 1 To 10
			MFCmd = "inputunit " & ChangePropUnit(i) & " """ & PreferInUnit(i) & """;"
			MFCmdIn(MFCmd, ErrorCode, WarningCode)
			If ErrorCode <> 0 Then
				aMessage = "Error setting default input unit " & PreferInUnit(i) & " for " & ChangePropUnit(i)
				MsgBox(aMessage, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
			End If
			MFCmd = "outputunit " & ChangePropUnit(i) & " """ & PreferOutUnit(i) & """;"
			MFCmdIn(MFCmd, ErrorCode, WarningCode)
			If ErrorCode <> 0 Then
				aMessage = "Error setting default output unit " & PreferOutUnit(i) & " for " & ChangePropUnit(i)
				MsgBox(aMessage, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
			End If
		Next i
		
		' A value of 0 selects fractions; any other value selects amounts.
		If PreferOCompDisp = 0 Then
			MFCmd = "set fractions;"
		Else 
			MFCmd = "set amounts;"
		End If
		Call MFCmdIn(MFCmd, ErrorCode, WarningCode)
		' The displayed mirror OCompDisp takes the preference only when the engine accepts it, so
		' after a failure it keeps its previous value. OHDatum and OSDatum below follow the same
		' rule.
		If ErrorCode = 0 Then
			OCompDisp = PreferOCompDisp
		Else 
			aMessage = "Error setting default output amounts/fractions"
			MsgBox(aMessage, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
		End If
		
		' A value of 1 selects the elements datum; anything else falls back to compound.
		If PreferOHDatum = 1 Then
			MFCmd = "datum enthalpy elements;"
		Else 
			MFCmd = "datum enthalpy compound;"
		End If
		Call MFCmdIn(MFCmd, ErrorCode, WarningCode)
		If ErrorCode = 0 Then
			OHDatum = PreferOHDatum
		Else 
			aMessage = "Error setting default enthalpy datum"
			MsgBox(aMessage, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
		End If
		
		' Three choices: 1 is elements, 2 is standard and any other value is compound.
		If PreferOSDatum = 1 Then
			MFCmd = "datum entropy elements;"
		ElseIf PreferOSDatum = 2 Then 
			MFCmd = "datum entropy standard;"
		Else 
			MFCmd = "datum entropy compound;"
		End If
		Call MFCmdIn(MFCmd, ErrorCode, WarningCode)
		If ErrorCode = 0 Then
			OSDatum = PreferOSDatum
		Else 
			aMessage = "Error setting default entropy datum"
			MsgBox(aMessage, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
		End If
		
		Exit Sub
		
' Only run-time exceptions land here, and any commands after the failing step are not sent. Engine
' error codes are handled inline above.
ErrorHandler: 
		MsgBox("A run-time error has occured in SetDefaultUnits. Error details are as follows:" & vbCr & vbCr & ErrorToString, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
		
	End Sub
	
	''' <summary>
	''' Reports through four ByRef flags whether the current problem has components, a non-zero
	''' total amount, models and phase descriptors. All four start False and are set True only from
	''' parsed output.
	''' </summary>
	Private Sub CheckCompModPhase(ByRef Chk_Comp As Boolean, ByRef Chk_Amnt As Boolean, ByRef Chk_Mod As Boolean, ByRef Chk_Phase As Boolean)
		
		Dim MFCmd As String
		Dim InitString As String
		Dim strpos As Integer
		Dim strnum As String
		Dim numComps As Integer
		Dim nummodels As Integer
		Dim numphases As Integer
		Dim ErrorCode As Integer
		Dim WarningCode As Integer
		
		Dim totamt As Double
		Dim nAmts As Integer
		
		Chk_Comp = False
		Chk_Amnt = False
		Chk_Mod = False
		Chk_Phase = False
		
		' Each check runs a show command and then reads the new output text with GetNewMFOutput.
		MFCmd = "show components;"
		MFCmdIn(MFCmd, ErrorCode, WarningCode)
		
		InitString = GetNewMFOutput(False, True)
		
		numComps = 0
		
		' The count is read from a fixed offset: 25 characters after the start of the label, 3
		' characters are taken and trimmed. If the label starts at position 100, the number is
		' read from positions 125 to 127, so at most three digits are seen.
		strpos = InStr(InitString, "NUMBER OF COMPONENTS")
		If strpos > 0 Then
			strpos = strpos + 25
			strnum = Trim(Mid(InitString, strpos, 3))
			numComps = CInt(strnum)
			If numComps > 0 Then Chk_Comp = True
		End If
		' The amounts are summed over 1 to numComps. With no components the loop does not run, the
		' total stays 0 and Chk_Amnt stays False.
		totamt = 0
		For nAmts = 1 To numComps
			totamt = totamt + CDbl(CompAmount(nAmts))
		Next 
		If totamt > 0 Then Chk_Amnt = True
		
		MFCmd = "show models;"
		MFCmdIn(MFCmd, ErrorCode, WarningCode)
		
		InitString = GetNewMFOutput(False, True)
		
		nummodels = 0
		
		' Uses the same 25-character offset as the component count, even though this label is a
		' different length.
		strpos = InStr(InitString, "NO. OF MODELS")
		If strpos > 0 Then
			strpos = strpos + 25
			strnum = Trim(Mid(InitString, strpos, 3))
			nummodels = CInt(strnum)
			If nummodels > 0 Then Chk_Mod = True
		End If
		
		MFCmd = "show pds;"
		MFCmdIn(MFCmd, ErrorCode, WarningCode)
		
		InitString = GetNewMFOutput(False, True)
		
		numphases = 0
		
		strpos = InStr(InitString, "NO. OF PHASE DESCRIPTORS")
		If strpos > 0 Then
			strpos = strpos + 25
			strnum = Trim(Mid(InitString, strpos, 3))
			numphases = CInt(strnum)
			If numphases > 0 Then Chk_Phase = True
		End If
		
	End Sub
	
	''' <summary>
	''' Routes popup menu items by index. Several items reuse the Edit menu handlers, with popup 2,
	''' 3, 4, 5 and 9 mapped to edit items 4, 0, 1, 2 and 5. Indices without a Case do nothing.
	''' </summary>
	Public Sub mnuPopupItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPopupItem.Click
		Dim Index As Integer = mnuPopupItem.GetIndex(eventSender)
		
		' find the form used for cut/copy/paste
		Dim aForm As System.Windows.Forms.Form
		Dim aSpread As FarPoint.Win.Spread.FpSpread
		Select Case Index
			Case 0
				frmPreferencesSetup.DisplaySheetSetupDialog()
			Case 2
				mnuEditItem_Click((mnuEditItem(4)), New System.EventArgs())
			Case 3 ' copy
				mnuEditItem_Click((mnuEditItem(0)), New System.EventArgs())
			Case 4 ' paste
				mnuEditItem_Click((mnuEditItem(1)), New System.EventArgs())
			Case 5 ' clear
				mnuEditItem_Click((mnuEditItem(2)), New System.EventArgs())
			Case 7 ' insert row
				' get the appropriate form and spread
				aForm = System.Windows.Forms.Form.ActiveForm()
				' The spread is taken from the active control of the active form, which
				' fpsOutput_MouseUp arranges by focusing the spread before it shows the menu.
				' Setting ActiveControl back afterwards returns focus to that spread.
				aSpread = aForm.ActiveControl
				InsertRowsInSpread(aSpread)
				aForm.ActiveControl = aSpread
			Case 8 ' delete row
				' get the appropriate form and spread
				aForm = System.Windows.Forms.Form.ActiveForm()
				aSpread = aForm.ActiveControl
				DeleteSelectedRows(aSpread)
				aForm.ActiveControl = aSpread
			Case 9
				mnuEditItem_Click((mnuEditItem(5)), New System.EventArgs())
			Case 11
				mnuFileSaveResults_Click((mnuFileSaveResults), New System.EventArgs())
			Case 13
				mnuFilePageSetup_Click((mnuFilePageSetup), New System.EventArgs())
			Case 14
				mnuFilePrintPreview_Click()
			Case 15
				mnuFilePrintResults_Click((mnuFilePrintResults), New System.EventArgs())
			Case 16
				' get the appropriate form and spread
				aForm = System.Windows.Forms.Form.ActiveForm()
				aSpread = aForm.ActiveControl
				AddRow(aSpread)
				aForm.ActiveControl = aSpread
		End Select
	End Sub
	
	''' <summary>
	''' Inserts as many blank rows as the first selection spans, starting at its top row. A
	''' selection starting at row 4 that spans 3 rows inserts 3 rows at index 4.
	''' </summary>
	Private Sub InsertRowsInSpread(ByRef aSpread As FarPoint.Win.Spread.FpSpread)
		Dim TheCellRange As FarPoint.Win.Spread.Model.CellRange
		
		TheCellRange = aSpread.ActiveSheet.GetSelection(0)
		If TheCellRange Is Nothing Then
			' With no selection, a one-row range is built at the active row so that a single row
			' is inserted there.
			TheCellRange = New FarPoint.Win.Spread.Model.CellRange(aSpread.ActiveSheet.ActiveRow.Index, aSpread.ActiveSheet.ActiveColumn.Index, 1, aSpread.ActiveSheet.ColumnCount)
		End If
		
		' A locked selection aborts the insert silently, because an empty message string is passed
		' and no dialog is shown here.
		If IsSelectionLocked(aSpread, "") Then
			Exit Sub
		End If
		
		aSpread.ActiveSheet.Rows.Add(TheCellRange.Row, TheCellRange.RowCount)
		
		aSpread.ActiveSheet.ClearSelection()
	End Sub
	
	''' <summary>
	''' Deletes either the selected block of rows or the current row, after a lock check and a
	''' yes/no confirmation whose wording depends on whether the target is the output spread.
	''' </summary>
	Private Sub DeleteSelectedRows(ByRef aSpread As FarPoint.Win.Spread.FpSpread)
		Dim TheCellRange As FarPoint.Win.Spread.Model.CellRange
		Dim FirstRow As Integer
		Dim NumRows As Integer
		Dim errormessage As String
		
		' A sheet with no rows returns before any dialog is shown.
		If aSpread.ActiveSheet.RowCount <= 0 Then Exit Sub
		
		errormessage = vbNullString
		' IsSelectionLocked can fill errormessage with a column name, which is then quoted in the
		' warning. If it stays null, the generic text is used.
		If IsSelectionLocked(aSpread, errormessage) Then
			If errormessage = vbNullString Then
				MsgBox("Column is locked so you can not delete the contents of this column.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
			Else
				MsgBox("""" & errormessage & """ Column is locked so you can not delete the contents of this column.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
			End If
			Exit Sub
		End If
		
		If IsBlockSelected(aSpread) Then
			If aSpread Is fpsOutput Then
				If MsgBox("Do you want to delete the selected rows from the output window?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, "Multiflash") = MsgBoxResult.No Then
					Exit Sub
				End If
			Else
				If MsgBox("Do you want to delete the selected rows from the spread?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, "Multiflash") = MsgBoxResult.No Then
					Exit Sub
				End If
			End If
			TheCellRange = aSpread.ActiveSheet.GetSelection(0)
			' A range with Row and RowCount both -1 means whole rows are selected across the
			' sheet, so every row from 0 to RowCount is deleted.
			If TheCellRange.Row = -1 And TheCellRange.RowCount = -1 Then
				FirstRow = 0
				NumRows = aSpread.ActiveSheet.RowCount
			Else
				FirstRow = TheCellRange.Row
				NumRows = TheCellRange.RowCount
			End If
		Else
			If aSpread Is fpsOutput Then
				If MsgBox("Do you want to delete the current row from the output window?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, "Multiflash") = MsgBoxResult.No Then
					Exit Sub
				End If
			Else
				If MsgBox("Do you want to delete the current row from the spread?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, "Multiflash") = MsgBoxResult.No Then
					Exit Sub
				End If
			End If
			' Without a block selection, exactly one row is removed: the active row.
			FirstRow = aSpread.ActiveSheet.ActiveRowIndex
			NumRows = 1
		End If
		
		' The two property spreads are matched by name regardless of case, and their deletion is
		' delegated to frmPFInput.DeleteRows instead of removing rows directly.
		If UCase(aSpread.Name) = "FPSSTANDARDPROP" Or UCase(aSpread.Name) = "FPSEXTENDEDPROP" Then
			frmPFInput.DeleteRows(FirstRow, NumRows)
		Else
			aSpread.ActiveSheet.RemoveRows(FirstRow, NumRows)
			aSpread.ActiveSheet.ClearSelection()
			' mSpreadCurrPosition moves back by the number of rows removed and is clamped at zero.
			' From position 5, deleting 3 rows gives 2, while deleting 8 would give -3 and is set
			' to 0.
			mSpreadCurrPosition = mSpreadCurrPosition - NumRows
			If mSpreadCurrPosition < 0 Then mSpreadCurrPosition = 0
		End If
	End Sub
	
	
	''' <summary>
	''' Uses Win32 calls to remove the minimize box from the window style and to take Minimize and
	''' Close off the system menu.
	''' </summary>
	Private Sub DisableMinButton()
		
		Dim lngWindowStyle As Integer
		Dim hMenu As Integer
		
		' Get the current window style bits
		lngWindowStyle = GetWindowLong(CInt(Me.Handle.ToInt32), GWL_STYLE)
		' Set out the style bits we need
		lngWindowStyle = (lngWindowStyle And Not T_WindowStyle.WS_MINIMIZEBOX)
		' Write the resultant style bits
		SetWindowLong(CInt(Me.Handle.ToInt32), GWL_STYLE, lngWindowStyle)
		
		' Passing 0 as the revert flag returns the window's own modifiable system menu. The 0 flag
		' in DeleteMenu identifies items by command ID rather than by position.
		hMenu = GetSystemMenu(CInt(Me.Handle.ToInt32), 0)
		
		' remove the minimize and close menu options
		DeleteMenu(hMenu, SC_MINIMIZE, 0)
		DeleteMenu(hMenu, SC_CLOSE, 0)
		
	End Sub
	
	''' <summary>
	''' Sends a whole configuration string to the engine, reports the outcome and then refreshes the
	''' form's component, unit and starting-value state.
	''' </summary>
	Private Sub LoadConfigString(ByRef ConfigString As String)
		Dim ClearOption As Boolean
		
		If ConfigString = vbNullString Then Exit Sub
		
		Dim ErrorCode As Integer
		Dim WarningCode As Integer
		Dim aMessage As String
		
		MFCmdIn(ConfigString, ErrorCode, WarningCode)
		
		If ErrorCode <> 0 Then
			' The sign of ErrorCode decides the message: positive values are reported as errors
			' and negative values as warnings.
			If ErrorCode > 0 Then
				aMessage = "Error(s) processing fluid configuration." & vbLf & "See messages in main window."
				MsgBox(aMessage, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
			Else
				aMessage = "Warning(s) processing fluid configuration." & vbLf & "See messages in main window."
				MsgBox(aMessage, MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Multiflash")
			End If
		End If
		
		' Any non-zero code, warnings included, sets the wait cursor and marks the configuration
		' as "Missing" in the output. The cursor is reset at the end of this method.
		If ErrorCode = 0 Then
			MsgBox("Fluid Properties successfully loaded.")
			DispOut("Multiflash configuration is loaded.", 1, vbNullString)
		Else 
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
			DispOut("Multiflash configuration:", 1, "Missing")
		End If
		
		' The refresh runs whether or not loading succeeded, so the form always reflects what the
		' engine now holds.
		Call MFGetComps()
		Call UpdateInputDisplayStr()
		Call MFGetUnits()
		
		Call SetStartingValues()
		
		' ClearOptionSelected is forced True while the dependent forms are disposed, then
		' restored, so anything that runs during disposal sees True and the caller's setting
		' survives.
		ClearOption = ClearOptionSelected
		
		ClearOptionSelected = True
		
		If Not (frmFreezeOut Is Nothing) Then frmFreezeOut.Dispose()
		If Not (frmSelectComp Is Nothing) Then frmSelectComp.Dispose()
		If Not (frmInhibitorCalc Is Nothing) Then frmInhibitorCalc.Dispose()
		If Not (frmMatchOther Is Nothing) Then frmMatchOther.Dispose()
		If Not (frmPhaseEnvelope Is Nothing) Then frmPhaseEnvelope.Dispose()
		If Not (frmPVTLabFluidAnalysisNPar Is Nothing) Then frmPVTLabFluidAnalysisNPar.Dispose()
		If Not (frmPVTLabFluidAnalysis Is Nothing) Then frmPVTLabFluidAnalysis.Dispose()
		If Not (frmMatchBubble Is Nothing) Then frmMatchBubble.Dispose()
		If Not (frmMatchDew Is Nothing) Then frmMatchDew.Dispose()
		If Not (frmMatchDensityVolume Is Nothing) Then frmMatchDensityVolume.Dispose()
		If Not (frmMatchViscosity Is Nothing) Then frmMatchViscosity.Dispose()
		If Not (frmMatchWax Is Nothing) Then frmMatchWax.Dispose()
		
		ClearOptionSelected = ClearOption
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
	''' <summary>
	''' Decides on exit whether to save the configuration. CancelExit is set True only when the user
	''' chooses Cancel in a package-mode prompt.
	''' </summary>
	Private Sub SaveConfiguration(ByRef CancelExit As Boolean)
		Dim Chk_Amnt, Chk_Comp, Chk_Mod, Chk_Phase As Boolean
		Dim AMessage As String
		Dim ans As Integer
		Dim MFCmd As String
		Dim ErrorCode, WarningCode As Integer
		Dim FileNo As Integer
		
		' CancelExit is cleared first, so every early return below lets the exit go ahead.
		CancelExit = False
		AMessage = ""
		
		' if there are no changes and this is already in the spreadsheet
		If Not FileModified Then
			' if there is no problem filename
			If FileFromCmdLine = vbNullString Then
				' then return
				Exit Sub
			Else
				' if we don't want to save the problem on exit
				If Not SaveProblemOnExit Then
					' then return
					Exit Sub
				End If
			End If
		End If
		
		' In the two package modes, contents are checked in order: components, then models, then
		' phases. Only the first missing item is reported.
		If COEditMode Or COMThermoMode Then
			Call CheckCompModPhase(Chk_Comp, Chk_Amnt, Chk_Mod, Chk_Phase)
			Dim ExitQuestion As String = vbCrLf & "Save Multiflash Property Package configuration and exit?"
			If Not Chk_Comp Then
				AMessage = "There are no components in this Property Package." & ExitQuestion
				' The style values add up: AbortRetryIgnore (2) plus OKCancel (1) gives 3, which
				' is YesNoCancel, and DefaultButton2 makes No the default. Yes falls through to
				' the write command at the end.
				ans = MsgBox(AMessage, MsgBoxStyle.Question + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.OKCancel, "Multiflash")
				If ans = MsgBoxResult.No Then Exit Sub
				If ans = MsgBoxResult.Cancel Then
					CancelExit = True
					Exit Sub
				End If
			ElseIf Not Chk_Mod Then 
				AMessage = "There are no models included in this Property Package." & ExitQuestion
				ans = MsgBox(AMessage, MsgBoxStyle.Question + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.OKCancel, "Multiflash")
				If ans = MsgBoxResult.No Then Exit Sub
				If ans = MsgBoxResult.Cancel Then
					CancelExit = True
					Exit Sub
				End If
			ElseIf Not Chk_Phase Then 
				AMessage = "There are no phases in this Property Package." & ExitQuestion
				ans = MsgBox(AMessage, MsgBoxStyle.Question + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.OKCancel, "Multiflash")
				If ans = MsgBoxResult.No Then Exit Sub
				If ans = MsgBoxResult.Cancel Then
					CancelExit = True
					Exit Sub
				End If
			Else 
				If COMThermoMode Then
					AMessage = "Save Multiflash Property Package configuration?"
				ElseIf COEditMode Then 
					AMessage = "Save Multiflash Property Package configuration?"
				End If
				' This is the same Yes/No/Cancel combination, but without DefaultButton2, so Yes
				' is the default.
				ans = MsgBox(AMessage, MsgBoxStyle.Question + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.OKCancel, "Multiflash")
				If ans = MsgBoxResult.No Then Exit Sub
				If ans = MsgBoxResult.Cancel Then
					CancelExit = True
					Exit Sub
				End If
			End If
		Else
			' if we want to save the problem on exit and the problem has been modified
			If SaveProblemOnExit Then
				AMessage = "Do you want to save the Multiflash configuration?"
				ans = MsgBox(AMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, "Multiflash")
				If ans = MsgBoxResult.No Then
					' If this was an Excel launch then we need to write to
					' the problem file so Excel will preserve what is
					' on the spreadsheet
					If ExcelMode Then
						' Opening in Output mode replaces the file's contents, so the problem file
						' then holds only the cancel marker line.
						FileNo = FreeFile()
						FileOpen(FileNo, FileFromCmdLine, OpenMode.Output)
						MFCmd = "# Cancelled #"
						PrintLine(FileNo, MFCmd)
						FileClose(FileNo)
					End If
					Exit Sub
				End If
			Else
				' Outside save-on-exit, saving goes through SaveProblemSetup(1) and returns, so
				' the write command below is not reached.
				AMessage = "Current fluid definition has been modified. " & vbCrLf & "Save file?"
				ans = MsgBox(AMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, "Multiflash")
				If ans = MsgBoxResult.Yes Then
					Call SaveProblemSetup(1)
				End If
				Exit Sub
			End If
		End If
		
		' Writes the problem back to the command-line file through the engine. The path is quoted
		' so that a path containing spaces is passed as one argument.
		MFCmd = "write """ & FileFromCmdLine & """ problem ;"
		MFCmdIn(MFCmd, ErrorCode, WarningCode)
		If ErrorCode <> 0 Then
			DispOut(vbNullString, 1, "Missing")
			AMessage = "Error saving Multiflash configuration - see messages in output window"
			MsgBox((AMessage), MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
		End If
	End Sub
	
	
	''' <summary>
	''' Prints the active sheet of the output spread after a standard print dialog. The user's
	''' choice of selection, page range or all pages is translated into the spread's own PrintInfo.
	''' </summary>
	Public Sub mnuFilePrintResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFilePrintResults.Click
		Dim CancelPrint As Boolean
		Dim TheCellRange As FarPoint.Win.Spread.Model.CellRange
		
		cdbFilePrint.Document = PrintDocument
		
		CheckCond(CancelPrint)
		' Printing goes ahead only when CheckCond leaves the flag True.
		If Not CancelPrint Then Exit Sub
		
		' The Selection option is offered only when a block is selected in the output spread.
		If IsBlockSelected(fpsOutput) Then
			cdbFilePrint.AllowSelection = True
			cdbFilePrint.PrinterSettings.PrintRange = System.Drawing.Printing.PrintRange.Selection
		Else
			cdbFilePrint.AllowSelection = False
			cdbFilePrint.PrinterSettings.PrintRange = System.Drawing.Printing.PrintRange.AllPages
		End If
		
		cdbFilePrint.AllowPrintToFile = False
		cdbFilePrint.AllowSomePages = True
		
		' The page bounds come from the spread's own page count for the active sheet, so the
		' dialog's page range matches what the spread will print.
		PrintDocument.PrinterSettings.MinimumPage = 1
		PrintDocument.PrinterSettings.MaximumPage = fpsOutput.GetPrintPageCount(fpsOutput.ActiveSheetIndex)
		PrintDocument.PrinterSettings.FromPage = 1
		PrintDocument.PrinterSettings.ToPage = fpsOutput.GetPrintPageCount(fpsOutput.ActiveSheetIndex)
		
		' An Auto orientation leaves the document's default page setting unchanged.
		If fpsOutput.ActiveSheet.PrintInfo.Orientation <> FarPoint.Win.Spread.PrintOrientation.Auto Then
			If fpsOutput.ActiveSheet.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape Then
				PrintDocument.DefaultPageSettings.Landscape = True
			Else
				PrintDocument.DefaultPageSettings.Landscape = False
			End If
		End If
		
		On Error Resume Next
		If cdbFilePrint.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
		On Error GoTo ErrorHandler
		' For a selection, the end indices are start plus count minus one. Row 3 with RowCount 4
		' prints rows 3 to 6.
		If cdbFilePrint.AllowSelection AndAlso cdbFilePrint.PrinterSettings.PrintRange = System.Drawing.Printing.PrintRange.Selection Then
			fpsOutput.ActiveSheet.PrintInfo.PrintType = FarPoint.Win.Spread.PrintType.CellRange
			TheCellRange = fpsOutput.ActiveSheet.GetSelection(0)
			fpsOutput.ActiveSheet.PrintInfo.ColStart = TheCellRange.Column
			fpsOutput.ActiveSheet.PrintInfo.ColEnd = TheCellRange.Column + TheCellRange.ColumnCount - 1
			fpsOutput.ActiveSheet.PrintInfo.RowStart = TheCellRange.Row
			fpsOutput.ActiveSheet.PrintInfo.RowEnd = TheCellRange.Row + TheCellRange.RowCount - 1
		Else
			If cdbFilePrint.AllowSomePages AndAlso cdbFilePrint.PrinterSettings.PrintRange = System.Drawing.Printing.PrintRange.SomePages Then
				fpsOutput.ActiveSheet.PrintInfo.PrintType = FarPoint.Win.Spread.PrintType.PageRange
				fpsOutput.ActiveSheet.PrintInfo.PageStart = PrintDocument.PrinterSettings.FromPage
				fpsOutput.ActiveSheet.PrintInfo.PageEnd = PrintDocument.PrinterSettings.ToPage
			Else
				fpsOutput.ActiveSheet.PrintInfo.PrintType = FarPoint.Win.Spread.PrintType.All
			End If
		End If
		' The orientation chosen in the dialog is copied back to the spread, overriding the value
		' read above.
		If PrintDocument.DefaultPageSettings.Landscape Then
			fpsOutput.ActiveSheet.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
		Else
			fpsOutput.ActiveSheet.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
		End If
		fpsOutput.ActiveSheet.PrintInfo.Printer = cdbFilePrint.PrinterSettings.PrinterName
		If fpsOutput.ActiveSheet.RowHeaderVisible Then
			fpsOutput.ActiveSheet.PrintInfo.ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Show
		Else
			fpsOutput.ActiveSheet.PrintInfo.ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Hide
		End If
		' The spread's own dialog and preview are switched off because the print dialog has
		' already been shown.
		fpsOutput.ActiveSheet.PrintInfo.ShowPrintDialog = False
		fpsOutput.ActiveSheet.PrintInfo.Preview = False
		fpsOutput.PrintSheet(fpsOutput.ActiveSheetIndex)
		
		Exit Sub
		
ErrorHandler: 
		MsgBox("A run-time error (" & String.Format(Err.Description) & ") has occured. Please check the configuration.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
	End Sub
	
	Private Sub mnuHelpSelection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpSelection.Click
		Dim Index As Integer = mnuHelpSelection.GetIndex(eventSender)
		
		Select Case Index
			
			Case 1
				Call System.Windows.Forms.Help.ShowHelp(Me, HelpFilePath)
				
			Case 2
				Call System.Windows.Forms.Help.ShowHelp(Me, HelpErrFilePath)
				
			' Help item indices map as follows: 1 is the main help file, 2 is the error help file,
			' 6 is the About box and 7 is the update check.
			Case 7
				Call checkMFUpdates()
				
			Case 6
				Call Microsoft.VisualBasic.Compatibility.VB6.Support.ShowForm(frmAboutBox, Microsoft.VisualBasic.Compatibility.VB6.FormShowConstants.Modal, Me)
				' The About box is disposed after its modal display returns.
				frmAboutBox.Dispose()
		End Select
	End Sub
	
	''' <summary>
	''' On right-click, the output spread's popup menu is set up and shown.
	''' </summary>
	Private Sub fpsOutput_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fpsOutput.MouseUp
		Dim i As Integer
		
		If e.Button = System.Windows.Forms.MouseButtons.Right Then
			' Focus is taken first so that menu actions relying on ActiveForm.ActiveControl act on
			' fpsOutput.
			fpsOutput.Focus()
			' Items 0 to 16 are all made visible again, since their visibility persists between
			' uses. Copy, insert row and add row are then hidden for the output spread.
			For i = 0 To 16
				PopUpMenu.Items(i).Visible = True
			Next i
			PopUpMenu.Items(3).Visible = False ' turn off copy button
			PopUpMenu.Items(7).Visible = False ' turn off insert row
			PopUpMenu.Items(16).Visible = False ' turn off add row
			If IsBlockSelected(fpsOutput) Then
				' The caption follows the same block-versus-current-row test that
				' DeleteSelectedRows uses.
				PopUpMenu.Items(8).Text = "Delete Selected Rows"
			Else
				PopUpMenu.Items(8).Text = "Delete Current Row"
			End If
			PopUpMenu.Show((sender), e.X, e.Y)
		End If
	End Sub
	
	''' <summary>
	''' Expands the composition grid, disables its button while the grid is open, and moves to and
	''' shows the cell at row 0, column 1.
	''' </summary>
	Private Sub cmdComposition_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdComposition.Click
		cmdCompRollup.Visible = True
		cmdComposition.Enabled = False
		fpsComposition.Visible = True
		fpsComposition.ActiveSheet.SetActiveCell(0, 1)
		fpsComposition.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)
		fpsComposition.Focus()
	End Sub
	
	''' <summary>
	''' Reverses cmdComposition_Click by hiding the grid and the rollup button and re-enabling the
	''' composition button.
	''' </summary>
	Private Sub cmdCompRollup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCompRollup.Click
		fpsComposition.Visible = False
		cmdCompRollup.Visible = False
		cmdComposition.Visible = True
		cmdComposition.Enabled = True
	End Sub
	
	Private Sub fpsOutput_DragDrop(ByVal sender As Object, ByVal EventArgs As System.Windows.Forms.DragEventArgs) Handles fpsOutput.DragDrop
		Dim FileName As String
		Dim CancelLoad As Boolean
		
		CheckCond(CancelLoad)
		' As with printing, the load goes ahead only when CheckCond leaves the flag True.
		If Not CancelLoad Then Exit Sub
		
		If CType(EventArgs.Data.GetData(DataFormats.FileDrop), Array).Length < 1 Then Exit Sub
		' Only the first dropped file is loaded, and any others are ignored.
		FileName = CType(EventArgs.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString()
		LoadProblemFile(FileName, True, False)
	End Sub
	
	Private Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
		Me.Close()
	End Sub
	
	Private Sub mnuFileSaveProblemAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSaveProblemAs.Click
		Call SaveProblemSetup(2)
	End Sub
	
	Private Sub mnuFileSaveProblem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSaveProblem.Click
		Call SaveProblemSetup(1)
	End Sub
End Class
