' Lets the user define a pressure/temperature table and sends it to the calculation engine as a
' "table pipesim" command. The points come either from start, finish, step and count boxes on the
' first tab or from explicit lists in two grids on the second tab. When the form is activated,
' TableInfo reads the current table back from the engine with "show table pipesim;" and fills both
' views. Tab switches translate one view into the other, and a unit change converts the values
' already shown. The shared flags UnitButtonPressed, mSelectedTab, mTUnit and mPUnit decide, on
' each activation or tab switch, whether values are reloaded, converted or recomputed.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Friend Class frmPipesim
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Row count of the pressure grid, set in FormLoad_Routine. It is also the upper bound for the
	''' number of pressure points and for every loop over the grid.
	''' </summary>
	Const MaxPres As Integer = 50
	''' <summary>
	''' Row count of the temperature grid and upper bound for temperature points, used in the same
	''' way as MaxPres.
	''' </summary>
	Const MaxTemp As Integer = 50
	
	''' <summary>
	''' Set by the change validators when an entry is rejected. The next LeaveCell event on that
	''' grid reads it to cancel the move, then resets it, so only one move is blocked.
	''' </summary>
	Dim mLeaveCellTemp As Boolean
	Dim mLeaveCellPress As Boolean
	''' <summary>
	''' While one of these flags is True, the matching change-event code returns at once without
	''' validating. The Enter handlers set them back to False.
	''' </summary>
	Dim fpsTemperaturesLostFocus As Boolean
	Dim fpsPressuresLostFocus As Boolean
	
	''' <summary>
	''' The 1-based tab that was last shown, with 0 meaning none since construction or a completed
	''' close. tbsPipesim_SelectedIndexChanged uses it to decide whether the boxes feed the grids or
	''' the grids feed the boxes, and FormActivate_Routine uses it to restore the tab.
	''' </summary>
	Dim mSelectedTab As Integer
	
	''' <summary>
	''' When False, TableInfo reloads the table from the engine and a tab switch recomputes one view
	''' from the other. It is set True after a load, after an accepted grid edit and before the
	''' units dialog, so existing values are kept and only converted. It is cleared after a table
	''' command is sent and when a close really goes through.
	''' </summary>
	Dim UnitButtonPressed As Boolean
	''' <summary>
	''' The units that were in force before a unit change. TableInfo compares them with InUnit(2)
	''' and InUnit(3) to decide whether shown values need converting.
	''' </summary>
	Dim mTUnit As String
	Dim mPUnit As String
	
	''' <summary>
	''' Scans column 1 of rows 0 to MaxTemp-1 in the temperature grid, then the pressure grid,
	''' skipping blank cells. A non-numeric cell stores its 1-based row, while a value that is
	''' negative or fails conversion stores -1 for temperature or -2 for pressure. The pressure scan
	''' runs even after a temperature problem, so its code can replace ProblemRow. ErrorFound then
	''' only decides which grid gets focus after the "must be a number" message. Cancel comes back
	''' True whenever a message was shown.
	''' </summary>
	Private Sub CheckData(ByRef Cancel As Boolean)
		Dim x As Double
		Dim i, ProblemRow As Integer
		Dim TempVal As Object
		Dim ErrorFound, PressureErrorFound As Boolean
		Dim TempStr As String
		
		ProblemRow = 0
		ErrorFound = False
		PressureErrorFound = False
		
		'Temperature
		i = 1
		Do 
			TempVal = Nothing
			' Row i-1 because grid rows are 0-based. Column 1 holds the values, while column 0
			' holds the row numbers written by FormLoad_Routine.
			TempVal = fpsTemperatures.ActiveSheet.GetText(i - 1, 1)
			
			If IsError(TempVal) Then
				ProblemRow = i
				ErrorFound = True
				Exit Do
			End If
			
			' With Option Strict Off this is a string comparison, so an empty cell compares equal
			' to Nothing and is skipped.
			If TempVal <> Nothing Then
				If Not IsNumeric(TempVal) Then
					ProblemRow = i
					ErrorFound = True
					Exit Do
				End If
				TempStr = fpsTemperatures.ActiveSheet.GetText(i - 1, 1)
				' Each value is passed through UnT toward K before the sign test. The test
				' therefore applies to the converted text, and a "*Error*" result is also treated
				' as a failure.
				If InUnit(2) <> "K" Then
					Call UnT(InUnit(2), "K", TempStr, 0)
				End If
				If TempStr <> "*Error*" Then
					x = MF_CDbl(TempStr)
					If x < 0 Then
						' The negative code separates a range failure from a non-numeric entry,
						' which stores a positive row number. The message chosen below depends on
						' this.
						ProblemRow = - 1
						Exit Do
					End If
				ElseIf TempStr = "*Error*" Then 
					ProblemRow = - 1
					Exit Do
				End If
			End If
			i = i + 1
		Loop Until i > MaxTemp
		
		'Pressure
		i = 1
		Do 
			TempVal = Nothing
			TempVal = fpsPressures.ActiveSheet.GetText(i - 1, 1)
			
			If IsError(TempVal) Then
				ProblemRow = i
				PressureErrorFound = True
				Exit Do
			End If
			
			If TempVal <> Nothing Then
				If Not IsNumeric(TempVal) Then
					ProblemRow = i
					PressureErrorFound = True
					Exit Do
				End If
				TempStr = fpsPressures.ActiveSheet.GetText(i - 1, 1)
				' Same check for pressures, with the value passed through UnP toward Pa. -2 is the
				' pressure failure code.
				If InUnit(3) <> "Pa" Then
					Call UnP(InUnit(3), "Pa", TempStr, 0)
				End If
				If TempStr <> "*Error*" Then
					x = MF_CDbl(TempStr)
					
					If x < 0 Then
						ProblemRow = - 2
						Exit Do
					End If
				ElseIf TempStr = "*Error*" Then 
					ProblemRow = - 2
					Exit Do
				End If
			End If
			i = i + 1
		Loop Until i > MaxPres
		
		
		' A positive ProblemRow can only come from a non-numeric cell. Negative codes select the
		' sign message for their grid.
		If Math.Abs(ProblemRow) > 0 Then
			If ProblemRow = - 1 Then
				MsgBox("Entry for temperature must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
				fpsTemperatures.Focus()
				Cancel = True
			ElseIf ProblemRow = - 2 Then 
				MsgBox("Entry for pressure must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
				fpsPressures.Focus()
				Cancel = True
			Else
				MsgBox("Entry must be a number.", MsgBoxStyle.Exclamation, "Multiflash")
				If ErrorFound Then
					fpsTemperatures.Focus()
					Cancel = True
				Else
					fpsPressures.Focus()
					Cancel = True
				End If
			End If
		Else
			Cancel = False
		End If
	End Sub
	
	''' <summary>
	''' Has two modes, chosen by UnitButtonPressed. When it is False, the boxes are cleared and the
	''' grids are refilled from the engine's "show table pipesim;" output. When it is True, the
	''' values already in the grids are converted from mTUnit/mPUnit to the current units. Both
	''' modes then test whether the points are equally spaced. fixedGrid returns True only when both
	''' columns pass, and it decides whether the boxes are filled from the grids or only converted.
	''' </summary>
	Private Sub TableInfo(ByRef fixedGrid As Boolean)
		
		
		Dim FirstCommaPos As Integer
		Dim FirstBracketPos As Integer
		Dim TempLinePos, PresLinePos As Integer
		Dim OutStr As String
		Dim FileID As String
		Dim key As String
		Dim NTemp, NPres, idx As Integer
		
		Dim Py, TempY As Double
		Dim RefY As Double
		Dim DiffPy, DiffTy As Double
		Dim ErrorBuff As Double
		Dim PySpecified As Boolean
		Dim TySpecified As Boolean
		Dim OutputPlaced As Boolean
		Dim ValAsString As String
		Dim ValAsNumber As Double
		Dim TempStr As String
		
		'Load current info from pipesim table file.
		FileID = ""
		TySpecified = False
		PySpecified = False
		fixedGrid = False
		OutputPlaced = False
		
		Dim DiffTp, DiffTt As Double
		
		Dim RCode As Integer
		Dim ErrCode As Integer
		
		
		If Not UnitButtonPressed Then
			txtFileName.Text = ""
			txtFileIden.Text = ""
			txtNPP.Text = ""
			txtPstart.Text = ""
			txtPfinish.Text = ""
			txtPstep.Text = ""
			txtNTP.Text = ""
			txtTstart.Text = ""
			txtTfinish.Text = ""
			txtTstep.Text = ""
			
			' Asks the engine for the current table. GetNewMFOutput then collects the text it
			' produced, which the keyword searches below parse.
			MFCmdIn("show table pipesim;", RCode, ErrCode)
			OutStr = GetNewMFOutput(True, True)
			
			' SearchAKeyword hands back the value after the keyword through FileID and returns a
			' position. That position is the cursor for reading the lines that follow the count
			' keywords.
			FirstCommaPos = SearchAKeyword(OutStr, "TITLE:", FileID, 1)
			txtFileIden.Text = FileID
			
			FirstCommaPos = SearchAKeyword(OutStr, "FILE:", FileID, 1)
			txtFileName.Text = FileID
			
			FirstCommaPos = SearchAKeyword(OutStr, "NO. TEMPERATURES:", FileID, 1)
			' A missing count reads as an empty string and becomes 0 points, so the value loops
			' below do nothing and every grid row is blanked.
			If Len(FileID) = 0 Then
				NTemp = 0
			Else
				NTemp = CInt(FileID)
			End If
			
			' The CRLF that ends the count line is saved as TempLinePos. Temperature values are
			' read from the lines after it, starting two characters on to step past CR and LF.
			FirstBracketPos = InStr(FirstCommaPos + 1, OutStr, vbCrLf, CompareMethod.Binary)
			If FirstBracketPos > 0 Then
				FileID = Trim(Mid(OutStr, FirstCommaPos + 2, FirstBracketPos - FirstCommaPos - 2))
			Else
				FileID = Trim(Mid(OutStr, FirstCommaPos + 2))
			End If
			TempLinePos = FirstBracketPos
			
			FirstCommaPos = SearchAKeyword(OutStr, "NO. PRESSURES:", FileID, 1)
			If Len(FileID) = 0 Then
				NPres = 0
			Else
				NPres = CInt(FileID)
			End If
			FirstBracketPos = InStr(FirstCommaPos + 1, OutStr, vbCrLf, CompareMethod.Binary)
			If FirstBracketPos > 0 Then
				FileID = Trim(Mid(OutStr, FirstCommaPos + 2, FirstBracketPos - FirstCommaPos - 2))
			Else
				FileID = Trim(Mid(OutStr, FirstCommaPos + 2))
			End If
			PresLinePos = FirstBracketPos
			
			idx = 0
			key = Nothing
			FirstCommaPos = TempLinePos
			' Reads one line at a time until NTemp values have been placed. The inner loop takes
			' values off the line with GetNextValue until the line text is empty and strips one
			' pair of surrounding double quotes from each value.
			Do While idx < NTemp
				FirstBracketPos = InStr(FirstCommaPos + 1, OutStr, vbCrLf, CompareMethod.Binary)
				If FirstBracketPos > 0 Then
					FileID = Trim(Mid(OutStr, FirstCommaPos + 2, FirstBracketPos - FirstCommaPos - 2))
				Else
					FileID = Trim(Mid(OutStr, FirstCommaPos + 2))
				End If
				Do While Len(FileID) <> 0
					key = GetNextValue(FileID)
					If Mid(key, 1, 1) = """" Then
						key = Mid(key, 2, Len(key) - 2)
					End If
					Py = Val(key)
					' Snaps values that are close to a short decimal. If the value lies within a
					' relative 1e-5 of its 3-decimal rounding it becomes that rounding, otherwise
					' 4 decimals are tried. For example, 298.15000001 differs from 298.15 by 1e-8,
					' which is below 0.0029815, so it shows as 298.15. For 0.123456, neither 0.123
					' nor 0.1235 is close enough, so it is kept. A negative value gives a negative
					' threshold and is never snapped.
					DiffTt = Math.Abs(Py - Math.Round(Py, 3))
					If DiffTt < Py * 0.00001 Then
						Py = Math.Round(Py, 3)
					Else
						DiffTt = Math.Abs(Py - Math.Round(Py, 4))
						If DiffTt < Py * 0.00001 Then
							Py = Math.Round(Py, 4)
						End If
					End If
					idx = idx + 1
					fpsTemperatures.ActiveSheet.SetText(idx - 1, 1, CStr(Py))
				Loop 
				FirstCommaPos = FirstBracketPos
			Loop 
			
			
			' Blanks every row after the last value read, so points from an earlier, longer table
			' do not remain in the grid.
			Do While idx < MaxTemp
				idx = idx + 1
				fpsTemperatures.ActiveSheet.SetText(idx - 1, 1, Nothing)
			Loop 
			
			
			' Pressure values are read the same way, starting after the line saved in PresLinePos.
			idx = 0
			key = Nothing
			FirstCommaPos = PresLinePos
			Do While idx < NPres
				FirstBracketPos = InStr(FirstCommaPos + 1, OutStr, vbCrLf, CompareMethod.Binary)
				If FirstBracketPos > 0 Then
					FileID = Trim(Mid(OutStr, FirstCommaPos + 2, FirstBracketPos - FirstCommaPos - 2))
				Else
					FileID = Trim(Mid(OutStr, FirstCommaPos + 2))
				End If
				Do While Len(FileID) <> 0
					key = GetNextValue(FileID)
					If Mid(key, 1, 1) = """" Then
						key = Mid(key, 2, Len(key) - 2)
					End If
					Py = Val(key)
					
					DiffTp = Math.Abs(Py - Math.Round(Py, 3))
					If DiffTp < Py * 0.00001 Then
						Py = Math.Round(Py, 3)
					Else
						DiffTp = Math.Abs(Py - Math.Round(Py, 4))
						If DiffTp < Py * 0.00001 Then
							Py = Math.Round(Py, 4)
						End If
					End If
					idx = idx + 1
					fpsPressures.ActiveSheet.SetText(idx - 1, 1, CStr(Py))
				Loop 
				FirstCommaPos = FirstBracketPos
			Loop 
			
			Do While idx < MaxPres
				idx = idx + 1
				fpsPressures.ActiveSheet.SetText(idx - 1, 1, Nothing)
			Loop 
			OutputPlaced = True
		Else 'user changed units.
			
			' Unit-change mode converts each non-empty cell from the old unit to InUnit(2) or
			' InUnit(3) and rounds it to 5 decimals. NTemp and NPres stay 0 on this path, so both
			' spacing checks below pass and the boxes are converted in the Else branch further
			' down.
			For idx = 1 To MaxTemp
				If mTUnit <> InUnit(2) Then
					ValAsString = fpsTemperatures.ActiveSheet.GetText(idx - 1, 1)
					If Len(ValAsString) <> 0 Then
						Call UnT(mTUnit, InUnit(2), ValAsString, 0)
						ValAsNumber = MF_CDbl(ValAsString)
						ValAsNumber = Math.Round(ValAsNumber, 5)
						fpsTemperatures.ActiveSheet.SetText(idx - 1, 1, MF_CStr(Trim(CStr(ValAsNumber))))
					End If
				End If
			Next 
			For idx = 1 To MaxPres
				If mPUnit <> InUnit(3) Then
					ValAsString = fpsPressures.ActiveSheet.GetText(idx - 1, 1)
					If Len(ValAsString) <> 0 Then
						Call UnP(mPUnit, InUnit(3), ValAsString, 0)
						ValAsNumber = MF_CDbl(ValAsString)
						ValAsNumber = Math.Round(ValAsNumber, 5)
						fpsPressures.ActiveSheet.SetText(idx - 1, 1, MF_CStr(Trim(CStr(ValAsNumber))))
					End If
				End If
			Next 
		End If
		
		' The first difference (row 2 minus row 1) is the reference step, and each later
		' difference must match it within 1e-5 of its size. For example, 10, 20, 30.00005 passes
		' with tolerance 0.0001, but 10, 20, 31 fails. A zero reference step gives zero tolerance,
		' so any later change fails.
		TySpecified = True
		If NTemp > 1 Then
			' Check that temperatures are equally spaced
			TempStr = fpsTemperatures.ActiveSheet.GetText(0, 1)
			TempY = MF_CDbl(TempStr)
			
			TempStr = fpsTemperatures.ActiveSheet.GetText(1, 1)
			RefY = MF_CDbl(TempStr)
			
			DiffTy = RefY - TempY
			ErrorBuff = Math.Abs(DiffTy)
			For idx = 3 To NTemp
				TempY = RefY
				TempStr = fpsTemperatures.ActiveSheet.GetText(idx - 1, 1)
				RefY = MF_CDbl(TempStr)
				TempY = RefY - TempY
				TempY = Math.Abs(TempY - DiffTy)
				If TempY > ErrorBuff * 0.00001 Then
					TySpecified = False
					Exit For
				End If
			Next 
		End If
		
		' The same spacing test is applied to the pressure column. DiffPy is kept as the step that
		' is shown in the box.
		PySpecified = True
		If NPres > 1 Then
			' Check that pressures are equally spaced
			TempStr = fpsPressures.ActiveSheet.GetText(0, 1)
			Py = MF_CDbl(TempStr)
			
			TempStr = fpsPressures.ActiveSheet.GetText(1, 1)
			RefY = MF_CDbl(TempStr)
			
			DiffPy = RefY - Py
			ErrorBuff = Math.Abs(DiffPy)
			For idx = 3 To NPres
				Py = RefY
				TempStr = fpsPressures.ActiveSheet.GetText(idx - 1, 1)
				RefY = MF_CDbl(TempStr)
				Py = RefY - Py
				Py = Math.Abs(Py - DiffPy)
				If Py > ErrorBuff * 0.00001 Then
					PySpecified = False
					Exit For
				End If
			Next 
		End If
		
		' Both columns must be evenly spaced. One or zero points counts as evenly spaced.
		fixedGrid = TySpecified And PySpecified
		' After a fresh load of an evenly spaced table, the boxes are filled from the grid. Start
		' is always written, and finish, step and count only when there is more than one point.
		' CDbl followed by ToString normalises the text, for example "50.0" becomes "50".
		If fixedGrid And Not UnitButtonPressed Then
			'under unit change initialization, keep the default values replacing updated values.
			TempStr = fpsPressures.ActiveSheet.GetText(0, 1)
			If MF_IsNumeric(TempStr) And Not Trim(TempStr) = "" Then
				ValAsNumber = CDbl(TempStr)
				txtPstart.Text = ValAsNumber.ToString()
			Else
				txtPstart.Text = TempStr
			End If
			
			If NPres > 1 Then
				TempStr = fpsPressures.ActiveSheet.GetText(NPres - 1, 1)
				If MF_IsNumeric(TempStr) And Not Trim(TempStr) = "" Then
					ValAsNumber = CDbl(TempStr)
					txtPfinish.Text = ValAsNumber.ToString()
				Else
					txtPfinish.Text = TempStr
				End If
				txtPstep.Text = DiffPy.ToString()
				txtNPP.Text = CStr(NPres)
			End If
			
			
			TempStr = fpsTemperatures.ActiveSheet.GetText(0, 1)
			If MF_IsNumeric(TempStr) And Not Trim(TempStr) = "" Then
				ValAsNumber = CDbl(TempStr)
				txtTstart.Text = ValAsNumber.ToString()
			Else
				txtTstart.Text = TempStr
			End If
			
			If NTemp > 1 Then
				TempStr = fpsTemperatures.ActiveSheet.GetText(NTemp - 1, 1)
				If MF_IsNumeric(TempStr) And Not Trim(TempStr) = "" Then
					ValAsNumber = CDbl(TempStr)
					txtTfinish.Text = ValAsNumber.ToString()
				Else
					txtTfinish.Text = TempStr
				End If
				txtTstep.Text = DiffTy.ToString()
				txtNTP.Text = CStr(NTemp)
			End If
			
		Else
			' Used on a unit change, and also on a fresh load when the points are uneven. Each
			' non-empty pressure box is converted from the old unit. Start and finish go through
			' UnP, the step goes through UnPdiff because it is a difference, and a "*Error*"
			' result empties the box. Nothing changes when the old unit is blank or equal to the
			' current one.
			If Not mPUnit = InUnit(3) And Not mPUnit = "" Then
				TempStr = txtPstart.Text
				If Len(TempStr) <> 0 Then
					Call UnP(mPUnit, InUnit(3), TempStr, 0)
					If TempStr = "*Error*" Then
						txtPstart.Text = ""
					Else
						ValAsNumber = MF_CDbl(TempStr)
						txtPstart.Text = ValAsNumber.ToString()
					End If
				End If
				
				TempStr = txtPfinish.Text
				If Len(TempStr) <> 0 Then
					Call UnP(mPUnit, InUnit(3), TempStr, 0)
					If TempStr = "*Error*" Then
						txtPfinish.Text = ""
					Else
						ValAsNumber = MF_CDbl(TempStr)
						txtPfinish.Text = ValAsNumber.ToString()
					End If
				End If
				
				TempStr = txtPstep.Text
				If Len(TempStr) <> 0 Then
					Call UnPdiff(mPUnit, InUnit(3), TempStr)
					If TempStr = "*Error*" Then
						txtPstep.Text = ""
					Else
						ValAsNumber = MF_CDbl(TempStr)
						txtPstep.Text = ValAsNumber.ToString()
					End If
				End If
			End If
			
			' Temperature boxes are converted the same way, using UnT for points and UnTdiff for
			' the step.
			If Not mTUnit = InUnit(2) And Not mTUnit = "" Then
				TempStr = txtTstart.Text
				If Len(TempStr) <> 0 Then
					Call UnT(mTUnit, InUnit(2), TempStr, 0)
					If TempStr = "*Error*" Then
						txtTstart.Text = ""
					Else
						ValAsNumber = MF_CDbl(TempStr)
						txtTstart.Text = ValAsNumber.ToString()
					End If
				End If
				
				TempStr = txtTfinish.Text
				If Len(TempStr) <> 0 Then
					Call UnT(mTUnit, InUnit(2), TempStr, 0)
					If TempStr = "*Error*" Then
						txtTfinish.Text = ""
					Else
						ValAsNumber = MF_CDbl(TempStr)
						txtTfinish.Text = ValAsNumber.ToString()
					End If
				End If
				
				TempStr = txtTstep.Text
				If Len(TempStr) <> 0 Then
					Call UnTdiff(mTUnit, InUnit(2), TempStr)
					If TempStr = "*Error*" Then
						txtTstep.Text = ""
					Else
						ValAsNumber = MF_CDbl(TempStr)
						txtTstep.Text = ValAsNumber.ToString()
					End If
				End If
			End If
		End If
		
		
		' After a successful fresh load, the next call converts the shown values instead of asking
		' the engine again. This holds until a table command or a completed close clears the flag.
		If Not UnitButtonPressed And OutputPlaced Then
			UnitButtonPressed = True
		End If
		
		
	End Sub
	''' <summary>
	''' Sets up the shared open-file dialog on frmMFWin to pick the output file. CheckFileExists is
	''' False, so a new file name can be chosen. Any runtime error jumps to the label at the end and
	''' is ignored.
	''' </summary>
	Private Sub cmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse.Click
		On Error GoTo cmdBrowse_Error
		Dim FileName As String
		Dim Filt As String
		Dim windowTitle As String = "Pipesim Table File"
		frmMFWin.cdbFileOpen.Title = windowTitle
		frmMFWin.cdbFileOpen.InitialDirectory = MFFile_dir
		frmMFWin.cdbFileOpen.CheckFileExists = False
		frmMFWin.cdbFileOpen.ShowReadOnly = False
		Filt = "Pipesim table files (*.pvt)|*.pvt|All files (*.*)|*.*"
		frmMFWin.cdbFileOpen.Filter = Filt
		frmMFWin.cdbFileOpen.DefaultExt = PipesimFileExtension
		FileName = Trim(txtFileName.Text)
		If FileName = vbNullString Then
			' With an empty name box, a default name is proposed from PipesimFileDefName, an
			' incremented sequence number and the extension. The counter advances even if the
			' dialog is then cancelled.
			PipesimFileSeqNo = PipesimFileSeqNo + 1
			FileName = PipesimFileDefName & CStr(PipesimFileSeqNo) & "." & PipesimFileExtension
		End If
		frmMFWin.cdbFileOpen.FileName = FileName
		If frmMFWin.cdbFileOpen.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			FileName = frmMFWin.cdbFileOpen.FileName
			txtFileName.Text = FileName
		End If
cmdBrowse_Error: 
		
	End Sub
	
	''' <summary>
	''' Checks the inputs in a fixed order, and each failure shows a message and stops. The order is
	''' grid values (CheckData), components, phase models, file name, then the point specification
	''' for the selected tab. It then builds the "table pipesim" command, asks before overwriting an
	''' existing file, sends the command and shows the engine output.
	''' </summary>
	Private Sub cmdCalcTable_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalcTable.Click
		Dim tableCmd As String
		Dim Nt, Np As Integer
		Dim valueStr As String
		Dim RecCode As Integer
		Dim ErrCode As Integer
		Dim pvalue, fvalue, pstepvalue As Double
		Dim defined As Double
		Dim tvalue, Tfvalue, tstepvalue As Double
		Dim i As Integer
		Dim TabChecked As Integer
		Dim PresStr As String
		Dim Tempstr As String
		Dim Pfinish, Tstart, Tfinish As String
		Dim NpExists, NtExists As Boolean
		Dim PstarValUndef, PfinValUndef, PstepValUndef, TstarValUndef, TfinValUndef, TstepValUndef As Boolean
		Dim VariableStepCode As Boolean
		Dim FileName As String
		Dim FileID As String
		Dim PipesimString As String
		Dim ExtendedError As String
		Dim CkData As Boolean
		Dim TempPres, TempTemp As String
		Dim PresChecked, TempChecked As Integer
		Dim SurfaceTensionMsgDisplayedPreviously As Boolean
		Dim VisModNamesInDefined, ThermModNamesInDefined As Boolean
		
		PresStr = ""
		Tempstr = ""
		
		CheckData(CkData)
		If CkData Then Exit Sub
		
		Call MFGetComps()
		If ncomp <= 0 Then
			MsgBox("The components are not defined.", MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		End If
		
		SurfaceTensionMsgDisplayedPreviously = False
		VisModNamesInDefined = False
		ThermModNamesInDefined = False
		Call MFGetPDsEx()
		If gNPD <= 0 Then
			MsgBox("Models and phases are not defined.", MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		Else
			
			' Only GAS and LIQUID phase descriptors are looked at. A viscosity model and a thermal
			' conductivity model each need to be named on at least one of them.
			For i = 1 To gNPD
				If gPDPhaseType(i) = "GAS" Or gPDPhaseType(i) = "LIQUID" Then
					If Trim(gPDViscModName(i)) <> "" Then VisModNamesInDefined = True
					If Trim(gPDThermModName(i)) <> "" Then ThermModNamesInDefined = True
					If gPDSTModName(i) <> vbNullString Then
						If Not SurfaceTensionMsgDisplayedPreviously Then
							' Becomes True for the first surface tension model name that contains
							' "MLGST" and is not re-tested after that. It only controls the notice
							' shown below.
							SurfaceTensionMsgDisplayedPreviously = gPDSTModName(i).Contains("MLGST")
						End If
					End If
				End If
			Next 
		End If
		
		If Not VisModNamesInDefined Or Not ThermModNamesInDefined Then
			If Not VisModNamesInDefined And Not ThermModNamesInDefined Then
				MsgBox("Viscosity and thermal conductvity models are not defined", MsgBoxStyle.Exclamation, "Multiflash")
				Exit Sub
			ElseIf Not VisModNamesInDefined Then 
				MsgBox("Viscosity model is not defined", MsgBoxStyle.Exclamation, "Multiflash")
				Exit Sub
			ElseIf Not ThermModNamesInDefined Then 
				MsgBox("Thermal conductvity model is not defined", MsgBoxStyle.Exclamation, "Multiflash")
				Exit Sub
			End If
		End If
		
		If SurfaceTensionMsgDisplayedPreviously Then
			MsgBox("The linear gradient theory (LGST) surface tension model is selected. " & vbCrLf & "Surface tension values outside the phase envelope will *not* be calculated.", MsgBoxStyle.Exclamation)
		End If
		
		
		
		PresChecked = 0
		TempChecked = 0
		
		FileName = Trim(txtFileName.Text)
		If Len(FileName) = 0 Then
			MsgBox("You must enter a file name", MsgBoxStyle.Exclamation, "Multiflash")
			txtFileName.Focus()
			Exit Sub
		End If
		
		FileName = Trim(txtFileName.Text)
		If Len(FileName) = 0 Then
			MsgBox("You must enter a file name", MsgBoxStyle.Exclamation, "Multiflash")
			txtFileName.Focus()
			Exit Sub
		End If
		
		' An empty title is sent as "*". Double quotes are removed from the file name and title
		' before each is wrapped in quotes, so neither can end its quoted token early.
		FileID = Trim(txtFileIden.Text)
		If Len(FileID) = 0 Then
			FileID = "*"
		End If
		'Add onto the PVT command.
		tableCmd = "table pipesim """ & Replace(FileName, """", "") & """ title """ & Replace(FileID, """", "") & """"
		
		' 1 selects the start/step/finish/count boxes, and 2 selects the explicit grid lists.
		TabChecked = tbsPipesim.SelectedIndex + 1
		
		mSelectedTab = tbsPipesim.SelectedIndex + 1
		
		Select Case TabChecked
			Case 1
				'Starting pressure
				valueStr = Trim(txtPstart.Text)
				
				' Each ...Undef flag is set True when its box holds a valid number, meaning that
				' quantity was supplied. Start, step and finish are rounded to one decimal, so
				' 1.26 becomes 1.3.
				PstarValUndef = False
				If Len(valueStr) <> 0 Then
					If MF_IsNumeric(valueStr) Then
						pvalue = MF_CDbl(valueStr)
						' Rounding applied before the list is built: start, step and finish of
						' pressure and temperature to 0.1.
						pvalue = Math.Round(pvalue, 1)
						PstarValUndef = True
					Else
						MsgBox("Starting point for pressure is not a valid number.", MsgBoxStyle.Exclamation, "Multiflash")
						txtPstart.Focus()
						Exit Sub
					End If
				End If
				
				
				' No. of Points
				NpExists = False
				' The count must lie between 1 and MaxPres. It is checked as a Double but stored
				' with CInt, which rounds halves to even, so "2.5" passes and gives 2 points.
				TempPres = Trim(txtNPP.Text)
				If Len(TempPres) <> 0 Then
					If MF_IsNumeric(TempPres) Then
						If CDbl(TempPres) < 1 Then
							MsgBox("You must enter a positive value for the number of points for pressure", MsgBoxStyle.Exclamation, "Multiflash")
							txtNPP.Focus()
							Exit Sub
						End If
						If CDbl(TempPres) > MaxPres Then
							MsgBox("The maximum number of points for pressure is " & CStr(MaxPres), MsgBoxStyle.Exclamation, "Multiflash")
							txtNPP.Focus()
							Exit Sub
						End If
						NpExists = True
					Else
						MsgBox("Number of points for pressure is not a valid number.", MsgBoxStyle.Exclamation, "Multiflash")
						txtNPP.Focus()
						Exit Sub
					End If
					Np = CInt(TempPres)
				End If
				
				
				'Pressure step
				valueStr = Trim(txtPstep.Text)
				
				PstepValUndef = False
				If Len(valueStr) <> 0 Then
					If MF_IsNumeric(valueStr) Then
						pstepvalue = MF_CDbl(valueStr)
						pstepvalue = Math.Round(pstepvalue, 1)
						PstepValUndef = True
					Else
						MsgBox("Step for pressure is not a valid number.", MsgBoxStyle.Exclamation, "Multiflash")
						txtPstep.Focus()
						Exit Sub
					End If
				End If
				
				
				'Finishing pressure
				Pfinish = Trim(txtPfinish.Text)
				PfinValUndef = False
				If Len(Pfinish) <> 0 Then
					If MF_IsNumeric(Pfinish) Then
						fvalue = MF_CDbl(Pfinish)
						fvalue = Math.Round(fvalue, 1)
						PfinValUndef = True
					Else
						MsgBox("Finishing point for pressure is not a valid number.", MsgBoxStyle.Exclamation, "Multiflash")
						txtPfinish.Focus()
						Exit Sub
					End If
				End If
				
				' Any one of these combinations is enough: start, count and step; start, count and
				' finish, where step = (finish-start)/(Np-1) rounded to 0.1 (10 to 100 with 4
				' points gives step 30); start and count 1; start, step and finish; start and an
				' equal finish; start alone, which gives one point; or count, step and finish
				' without a start. Anything else leaves VariableStepCode False, for example a
				' start and a different finish with no step or count.
				VariableStepCode = False
				If PstarValUndef Then
					If NpExists Then
						If PstepValUndef Then
							VariableStepCode = True
						Else
							If PfinValUndef Then
								VariableStepCode = True
								If Np > 1 Then
									pstepvalue = (fvalue - pvalue) / (Np - 1)
									pstepvalue = Math.Round(pstepvalue, 1)
								Else
									pstepvalue = 0
								End If
							ElseIf Np = 1 Then 
								pstepvalue = 0
								VariableStepCode = True
							End If
						End If
					Else
						If PstepValUndef Then
							If PfinValUndef Then
								defined = fvalue - pvalue
								If System.Math.Abs(defined) < 0.0000001 Then
									Np = 1
								Else
									'special condition
									If System.Math.Abs(pstepvalue) < 0.0000001 Then
										MsgBox("The pressure step must be non-zero", MsgBoxStyle.Exclamation, "Multiflash")
										txtPstep.Focus()
										Exit Sub
									End If
									' Int rounds toward minus infinity, so the last point never
									' passes the finish. For example, 0 to 100 with step 30 gives
									' Int(4.33) = 4 points. If the step has the wrong sign, 100 to
									' 0 with step 30 gives Int(-2.33) = -3, which the Np < 1 check
									' rejects.
									Np = CInt(Int(1 + (defined / pstepvalue)))
									If Np > MaxPres Then
										MsgBox("The specification generates too many pressure points." & vbCrLf & "The maximum is " & MaxPres, MsgBoxStyle.Exclamation, "Multiflash")
										txtPstep.Focus()
										Exit Sub
									End If
									If Np < 1 Then
										MsgBox("The finishing point and step for pressure are not consistent", MsgBoxStyle.Exclamation, "Multiflash")
										txtPstep.Focus()
										Exit Sub
									End If
								End If
								
								VariableStepCode = True
							End If
						Else
							If PfinValUndef Then
								defined = fvalue - pvalue
								If System.Math.Abs(defined) < 0.0000001 Then
									Np = 1
									VariableStepCode = True
								End If
							Else
								Np = 1
								VariableStepCode = True
							End If
							pstepvalue = 0
						End If
					End If
				Else 'not specified
					If NpExists And PstepValUndef And PfinValUndef Then
						VariableStepCode = True
						' With no start, it is worked back from the finish: finish 100, step 30
						' and 4 points give a start of 10.
						pvalue = fvalue - pstepvalue * (Np - 1)
						pvalue = Math.Round(pvalue, 1)
					End If
				End If
				
				
				If Not VariableStepCode Then
					MsgBox("There is not enough information set for pressure to define the table", MsgBoxStyle.Exclamation, "Multiflash")
					txtPstep.Focus()
					Exit Sub
				End If
				
				'Starting temperature
				Tstart = Trim(txtTstart.Text)
				' The temperature specification follows the same rules and combinations as
				' pressure, using txtTstart, txtNTP, txtTstep and txtTfinish with MaxTemp as the
				' limit.
				TstarValUndef = False
				If Len(Tstart) <> 0 Then
					If MF_IsNumeric(Tstart) Then
						tvalue = MF_CDbl(Tstart)
						tvalue = Math.Round(tvalue, 1)
						TstarValUndef = True
					Else
						MsgBox("Starting point for temperature is not a valid number.", MsgBoxStyle.Exclamation, "Multiflash")
						txtTstart.Focus()
						Exit Sub
					End If
				End If
				
				' No. of Points
				NtExists = False
				TempTemp = Trim(txtNTP.Text)
				If Len(TempTemp) <> 0 Then
					If MF_IsNumeric(TempTemp) Then
						If CDbl(TempTemp) < 1 Then
							MsgBox("You must enter a positive value for the number of points for temperature", MsgBoxStyle.Exclamation, "Multiflash")
							txtNTP.Focus()
							Exit Sub
						End If
						If CDbl(TempTemp) > MaxTemp Then
							MsgBox("The maximum number of points for temperature is " & CStr(MaxTemp), MsgBoxStyle.Exclamation, "Multiflash")
							txtNTP.Focus()
							Exit Sub
						End If
						NtExists = True
					Else
						MsgBox("Number of points for temperature is not a valid number.", MsgBoxStyle.Exclamation, "Multiflash")
						txtNTP.Focus()
						Exit Sub
					End If
					Nt = CInt(TempTemp)
				End If
				
				
				
				'Temperature step
				valueStr = Trim(txtTstep.Text)
				TstepValUndef = False
				If Len(valueStr) <> 0 Then
					If MF_IsNumeric(valueStr) Then
						tstepvalue = MF_CDbl(valueStr)
						tstepvalue = Math.Round(tstepvalue, 1)
						TstepValUndef = True
					Else
						MsgBox("Step for temperature is not a valid number.", MsgBoxStyle.Exclamation, "Multiflash")
						txtTstep.Focus()
						Exit Sub
					End If
				End If
				
				
				'Finishing temperature
				Tfinish = Trim(txtTfinish.Text)
				TfinValUndef = False
				If Len(Tfinish) <> 0 Then
					If MF_IsNumeric(Tfinish) Then
						Tfvalue = MF_CDbl(Tfinish)
						Tfvalue = Math.Round(Tfvalue, 1)
						TfinValUndef = True
					Else
						MsgBox("Finishing point for temperature is not a valid number.", MsgBoxStyle.Exclamation, "Multiflash")
						txtTfinish.Focus()
						Exit Sub
					End If
				End If
				
				VariableStepCode = False
				If TstarValUndef Then
					If NtExists Then
						If TstepValUndef Then
							VariableStepCode = True
						Else
							If TfinValUndef Then
								VariableStepCode = True
								If Nt > 1 Then
									tstepvalue = (Tfvalue - tvalue) / (Nt - 1)
									tstepvalue = Math.Round(tstepvalue, 1)
								Else
									tstepvalue = 0
								End If
							ElseIf Nt = 1 Then 
								tstepvalue = 0
								VariableStepCode = True
							End If
						End If
					Else
						If TstepValUndef Then
							If TfinValUndef Then
								defined = Tfvalue - tvalue
								If System.Math.Abs(defined) < 0.0000001 Then
									Nt = 1
								Else
									If System.Math.Abs(tstepvalue) < 0.0000001 Then
										MsgBox("The temperature step must be non-zero", MsgBoxStyle.Exclamation, "Multiflash")
										txtTstep.Focus()
										Exit Sub
									End If
									Nt = CInt(Int(1 + (defined / tstepvalue)))
									If Nt > MaxTemp Then
										MsgBox("The specification generates too many temperature points." & vbCrLf & "The maximum is " & MaxTemp, MsgBoxStyle.Exclamation, "Multiflash")
										txtTstep.Focus()
										Exit Sub
									End If
									If Nt < 1 Then
										MsgBox("The finishing point and step for temperature are not consistent", MsgBoxStyle.Exclamation, "Multiflash")
										txtTstep.Focus()
										Exit Sub
									End If
								End If
								
								VariableStepCode = True
							End If
						Else
							If TfinValUndef Then
								defined = Tfvalue - tvalue
								If System.Math.Abs(defined) < 0.0000001 Then
									Nt = 1
									VariableStepCode = True
								End If
							Else
								Nt = 1
								VariableStepCode = True
							End If
							tstepvalue = 0
						End If
					End If
				Else 'not specified
					If NtExists And TstepValUndef And TfinValUndef Then
						VariableStepCode = True
						' Start worked back from the finish, step and count, as for pressure.
						tvalue = Math.Round(Tfvalue - tstepvalue * (Nt - 1), 1)
					End If
				End If
				
				If Not VariableStepCode Then
					MsgBox("There is not enough information set for temperature to define the table", MsgBoxStyle.Exclamation, "Multiflash")
					txtTstep.Focus()
					Exit Sub
				End If
				
				' Each point is the previous one plus the rounded step, so a rounded step can stop
				' the list short of the finish. For example, 0 to 10 with 4 points gives step 3.3
				' and points 0, 3.3, 6.6, 9.9. Str writes "." as the decimal separator and puts a
				' leading space before non-negative numbers.
				defined = pvalue
				For i = 1 To Np
					PresStr = PresStr & " " & Str(defined)
					defined = defined + pstepvalue
				Next 
				defined = tvalue
				For i = 1 To Nt
					Tempstr = Tempstr & " " & Str(defined)
					defined = defined + tstepvalue
				Next 
				
			Case 2
				' The grid tab sends every non-blank cell of column 1 in row order, so blank rows
				' between values are simply dropped. At least one pressure and one temperature are
				' required.
				For i = 1 To MaxPres
					If fpsPressures.ActiveSheet.GetText(i - 1, 1) <> vbNullString Then
						valueStr = fpsPressures.ActiveSheet.GetText(i - 1, 1)
						If MF_IsNumeric(valueStr) Then
							PresStr = PresStr & " " & fpsPressures.ActiveSheet.GetText(i - 1, 1)
							PresChecked = PresChecked + 1
						Else
							MsgBox("Values in the pressure column must be numeric.", MsgBoxStyle.Exclamation, "Multiflash")
							Exit Sub
						End If
					End If
				Next 
				
				For i = 1 To MaxTemp
					If fpsTemperatures.ActiveSheet.GetText(i - 1, 1) <> vbNullString Then
						valueStr = fpsTemperatures.ActiveSheet.GetText(i - 1, 1)
						If MF_IsNumeric(valueStr) Then
							Tempstr = Tempstr & " " & fpsTemperatures.ActiveSheet.GetText(i - 1, 1)
							TempChecked = TempChecked + 1
						Else
							MsgBox("Values in the temperature column must be numeric.", MsgBoxStyle.Exclamation, "Multiflash")
							Exit Sub
						End If
					End If
				Next 
				
				If PresChecked = 0 Then
					MsgBox("Values for pressures must be entered. ", MsgBoxStyle.Exclamation, "Multiflash")
					Exit Sub
				End If
				
				If TempChecked = 0 Then
					MsgBox("Values for temperatures must be entered. ", MsgBoxStyle.Exclamation, "Multiflash")
					Exit Sub
				End If
				
		End Select
		
		'Add to the PVT keyword the specification box.
		tableCmd = tableCmd & " pressures " & PresStr & "; temperatures " & Tempstr & ";;"
		
		' Check to see if the file already exists
		Try
			' tableCmd is now complete, with the file and title followed by the pressure and
			' temperature lists. Dir finds an existing file so the user can confirm overwriting
			' it. An exception from the check, such as one caused by an invalid path, is reported
			' and the command is not sent.
			PipesimString = Dir(FileName, FileAttribute.Normal)
			If Len(PipesimString) <> 0 Then
				If MsgBox("The specified file already exists. Do you want to continue", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Multiflash") = MsgBoxResult.No Then
					Exit Sub
				End If
			End If
		Catch ex As Exception
			MsgBox("Pipesim PVT file could not be created. " & vbCrLf & ex.Message, MsgBoxStyle.Critical)
			txtFileName.Focus()
			Exit Sub
		End Try
		
		' The wait cursor covers the call to the engine and is restored afterwards.
		Cursor = System.Windows.Forms.Cursors.WaitCursor
		Call MFCmdIn(tableCmd, RecCode, ErrCode)
		Cursor = System.Windows.Forms.Cursors.Default
		
		'set unit changed check flag
		UnitButtonPressed = False
		' UnitButtonPressed was cleared just above, so the next activation reloads the table from
		' the engine. A non-zero RecCode means the command failed, and the command text is passed
		' to DispOut with the output so the specification can be seen.
		If RecCode Then
			ExtendedError = Trim("Pipesim table specification:" & vbCrLf & tableCmd)
			Call DispOut(ExtendedError, 1, "Missing")
			MsgBox("Error calculating Pipesim table", MsgBoxStyle.Exclamation, "Multiflash")
			
			
		Else
			Call DispOut(vbNullString, 1, "Missing")
		End If
		
	End Sub
	
	''' <summary>
	''' Setting DialogResult to None keeps the form open. The button is the form's CancelButton (see
	''' frmPipesim_Load), so Escape also lands here. It clears the boxes if the first tab was last
	''' active, otherwise the grid values.
	''' </summary>
	Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
		DialogResult = System.Windows.Forms.DialogResult.None
		txtFileName.Text = ""
		txtFileIden.Text = ""
		If mSelectedTab = 1 Then
			txtNPP.Text = ""
			txtPstart.Text = ""
			txtPfinish.Text = ""
			txtPstep.Text = ""
			txtNTP.Text = ""
			txtTstart.Text = ""
			txtTfinish.Text = ""
			txtTstep.Text = ""
		Else
			'clear all contents in grids
			fpsTemperatures.ActiveSheet.ClearRange(0, 1, fpsTemperatures.ActiveSheet.RowCount, fpsTemperatures.ActiveSheet.ColumnCount, False)
			fpsPressures.ActiveSheet.ClearRange(0, 1, fpsPressures.ActiveSheet.RowCount, fpsPressures.ActiveSheet.ColumnCount, False)
		End If
	End Sub
	
	
	''' <summary>
	''' Records the visible tab before hiding, so FormActivate_Routine can restore it next time.
	''' </summary>
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		If tbsPipesim.SelectedIndex = 0 Then
			mSelectedTab = 1
		Else
			mSelectedTab = 2
		End If
		Call HideForm(Me)
	End Sub
	
	''' <summary>
	''' The current units are recorded before the units dialog opens, and TableInfo later converts
	''' from them. The grid values must pass CheckData first. UnitButtonPressed is set so the next
	''' TableInfo call converts the values instead of reloading them.
	''' </summary>
	Private Sub cmdUnit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUnit.Click
		Dim CkData As Boolean
		mTUnit = InUnit(2)
		mPUnit = InUnit(3)
		
		mSelectedTab = tbsPipesim.SelectedIndex + 1
		CheckData(CkData)
		If CkData Then Exit Sub
		UnitButtonPressed = True
		DisplayUnitsForm()
		
		
	End Sub
	
	''' <summary>
	''' Owner drawing lets Tabs_DrawItem paint the tab headers. FormActivate_Routine then fills the
	''' form.
	''' </summary>
	Private Sub frmPipesim_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		tbsPipesim.DrawMode = TabDrawMode.OwnerDrawFixed
		CancelButton = cmdClear
		Call FormActivate_Routine()
	End Sub
	
	''' <summary>
	''' Unless ClearOptionSelected is set, a close is turned into a hide through cmdClose_Click and
	''' then cancelled, so the state is kept. Only a close that goes through resets the flags that
	''' FormActivate_Routine and TableInfo read. The grid selection is cleared in both cases.
	''' </summary>
	Private Sub frmPipesim_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		If Not ClearOptionSelected Then
			cmdClose_Click(cmdClose, New System.EventArgs())
			e.Cancel = True
		End If
		If Not e.Cancel Then
			UnitButtonPressed = False
			mSelectedTab = 0
		End If
		
		ClearSelection(fpsTemperatures, 0, 1)
		ClearSelection(fpsPressures, 0, 1)
	End Sub
	
	''' <summary>
	''' Focusing the grid first makes the popup menu act on this grid.
	''' </summary>
	Private Sub fpsPressures_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsPressures.MouseUp
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
			fpsPressures.Focus()
			ShowPopupMenu(eventSender, eventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Passes the edited cell to the shared validator. Pasted blocks go through the same validator
	''' from the ClipboardPasted handler.
	''' </summary>
	Private Sub fpsPressures_Change(ByVal sender As System.Object, ByVal EventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsPressures.Change
		
		fpsPressures_ChangeEventCode(EventArgs.Row, EventArgs.Column)
	End Sub
	
	
	''' <summary>
	''' Re-enables validation in fpsPressures_ChangeEventCode.
	''' </summary>
	Private Sub fpsPressures_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		fpsPressuresLostFocus = False
	End Sub
	
	''' <summary>
	''' Delete removes the selected grid data through DeleteGridData instead of the grid's default
	''' key handling.
	''' </summary>
	Private Sub fpsPressures_KeyDown(ByVal sender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fpsPressures.KeyDown
		If eventArgs.KeyCode = System.Windows.Forms.Keys.Delete Then
			Call DeleteGridData(fpsPressures)
		End If
	End Sub
	
	''' <summary>
	''' Vetoes one cell move after a rejected entry, and then lets moves through again.
	''' </summary>
	Private Sub fpsPressures_LeaveCell(ByVal sender As System.Object, ByVal EventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles fpsPressures.LeaveCell
		EventArgs.Cancel = mLeaveCellPress
		mLeaveCellPress = False
	End Sub
	
	Private Sub fpsTemperatures_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsTemperatures.MouseUp
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
			fpsTemperatures.Focus()
			ShowPopupMenu(eventSender, eventArgs)
		End If
	End Sub
	
	Private Sub fpsTemperatures_Change(ByVal sender As System.Object, ByVal EventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsTemperatures.Change
		
		fpsTemperatures_ChangeEventCode(EventArgs.Row, EventArgs.Column)
	End Sub
	
	Private Sub fpsTemperatures_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		fpsTemperaturesLostFocus = False
	End Sub
	
	Private Sub fpsTemperatures_KeyDown(ByVal sender As System.Object, ByVal EventArgs As System.Windows.Forms.KeyEventArgs) Handles fpsTemperatures.KeyDown
		If EventArgs.KeyCode = System.Windows.Forms.Keys.Delete Then
			Call DeleteGridData(fpsTemperatures)
		End If
	End Sub
	
	Private Sub fpsTemperatures_LeaveCell(ByVal sender As System.Object, ByVal EventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles fpsTemperatures.LeaveCell
		EventArgs.Cancel = mLeaveCellTemp
		mLeaveCellTemp = False
	End Sub
	
	''' <summary>
	''' Shows only the frame for the selected tab (FraPipesim is indexed 1 and 2). When
	''' UnitButtonPressed is False, one view is rebuilt from the other. If the last tab was not 1,
	''' which includes the first display, the boxes are derived from the grids. If the last tab was
	''' 1, the grids are generated from the boxes. mSelectedTab is updated last, because both
	''' branches depend on its old value.
	''' </summary>
	Private Sub tbsPipesim_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbsPipesim.SelectedIndexChanged
		Dim nP, i, nT As Integer
		Dim TempCheck, PresCheck As Boolean
		Dim DiffPy, DiffTemp, DiffTy, DiffPres As Double
		Dim TempY, RefY, Py As Double
		Dim TempStr As String
		
		
		nT = tbsPipesim.SelectedIndex + 1
		For i = 1 To 2
			If nT = i Then
				FraPipesim(i).Visible = True
			Else
				FraPipesim(i).Visible = False
			End If
		Next 
		FraPipesim(nT).BringToFront()
		
		
		If Not UnitButtonPressed And Not mSelectedTab = 1 Then
			
			txtPstart.Text = vbNullString
			txtPfinish.Text = vbNullString
			txtPstep.Text = vbNullString
			txtNPP.Text = vbNullString
			
			txtTstart.Text = vbNullString
			txtTfinish.Text = vbNullString
			txtTstep.Text = vbNullString
			txtNTP.Text = vbNullString
			
			'Find the number of temperature points
			'First look for difference in temperatures
			
			TempCheck = True
			' Counts the leading non-blank rows, stopping at the first blank one. Each difference
			' must match the first within an absolute 1e-6. If the spacing is uneven, the boxes
			' for that quantity stay empty.
			nT = 0
			If Len(fpsTemperatures.ActiveSheet.Cells(0, 1).Text) <> 0 Then
				nT = 1
				TempStr = fpsTemperatures.ActiveSheet.GetText(0, 1)
				TempY = MF_CDbl(TempStr)
				If Len(fpsTemperatures.ActiveSheet.Cells(1, 1).Text) <> 0 Then
					nT = 2
					TempStr = fpsTemperatures.ActiveSheet.GetText(1, 1)
					RefY = MF_CDbl(TempStr)
					DiffTy = RefY - TempY
					For i = 3 To MaxTemp
						If Len(fpsTemperatures.ActiveSheet.Cells(i - 1, 1).Text) = 0 Then Exit For
						nT = i
						TempY = RefY
						TempStr = fpsTemperatures.ActiveSheet.GetText(i - 1, 1)
						RefY = MF_CDbl(TempStr)
						TempY = RefY - TempY - DiffTy
						If Math.Abs(TempY) > 0.000001 Then
							TempCheck = False
							Exit For
						End If
					Next 
				End If
			End If
			
			' Values are shown rounded to one decimal, so a start of 12.34 appears as 12.3. With a
			' single point, only the start box is filled.
			If TempCheck And nT > 0 Then
				TempStr = fpsTemperatures.ActiveSheet.GetText(0, 1)
				If MF_IsNumeric(TempStr) Then
					DiffTemp = MF_CDbl(TempStr)
					DiffTemp = Math.Round(DiffTemp, 1)
					txtTstart.Text = CStr(DiffTemp)
				Else
					txtTstart.Text = TempStr
				End If
				
				If nT > 1 Then
					TempStr = fpsTemperatures.ActiveSheet.GetText(nT - 1, 1)
					If MF_IsNumeric(TempStr) Then
						DiffTemp = MF_CDbl(TempStr)
						DiffTemp = Math.Round(DiffTemp, 1)
						txtTfinish.Text = CStr(DiffTemp)
					Else
						txtTfinish.Text = TempStr
					End If
					txtTstep.Text = CStr(Math.Round(DiffTy, 1))
					txtNTP.Text = CStr(nT)
				End If
			End If
			
			' The same evenly-spaced test and box filling are done for the pressure column.
			PresCheck = True
			'find the number of pressure points
			'First look for difference in pressures
			nP = 0
			If Len(fpsPressures.ActiveSheet.Cells(0, 1).Text) <> 0 Then
				nP = 1
				TempStr = fpsPressures.ActiveSheet.GetText(0, 1)
				Py = MF_CDbl(TempStr)
				If Len(fpsPressures.ActiveSheet.Cells(1, 1).Text) <> 0 Then
					nP = 2
					TempStr = fpsPressures.ActiveSheet.GetText(1, 1)
					RefY = MF_CDbl(TempStr)
					DiffPy = RefY - Py
					For i = 3 To MaxPres
						If Len(fpsPressures.ActiveSheet.Cells(i - 1, 1).Text) = 0 Then Exit For
						nP = i
						Py = RefY
						TempStr = fpsPressures.ActiveSheet.GetText(i - 1, 1)
						RefY = MF_CDbl(TempStr)
						Py = RefY - Py - DiffPy
						If Math.Abs(Py) > 0.000001 Then
							PresCheck = False
							Exit For
						End If
					Next 
				End If
			End If
			
			If PresCheck And nP > 0 Then
				TempStr = fpsPressures.ActiveSheet.GetText(0, 1)
				If MF_IsNumeric(TempStr) Then
					DiffPres = MF_CDbl(TempStr)
					DiffPres = Math.Round(DiffPres, 1)
					txtPstart.Text = CStr(DiffPres)
				Else
					txtPstart.Text = TempStr
				End If
				
				If nP > 1 Then
					TempStr = fpsPressures.ActiveSheet.GetText(nP - 1, 1)
					If MF_IsNumeric(TempStr) Then
						DiffPres = MF_CDbl(TempStr)
						DiffPres = Math.Round(DiffPres, 1)
						txtPfinish.Text = CStr(DiffPres)
					Else
						txtPfinish.Text = TempStr
					End If
					txtPstep.Text = CStr(Math.Round(DiffPy, 1))
					txtNPP.Text = CStr(nP)
				End If
				
			End If
		ElseIf Not UnitButtonPressed And mSelectedTab = 1 Then 
			
			' The count comes from the count box if it is numeric. Otherwise it comes from finish
			' and step when the step is above 0.0001, and otherwise it is 1.
			If Len(txtPstart.Text) <> 0 Then
				TempStr = txtPstart.Text
				Py = MF_CDbl(TempStr)
				DiffPres = Math.Round(Py, 1)
				
				If Len(txtNPP.Text) <> 0 AndAlso IsNumeric(txtNPP.Text) Then
					nP = CInt(txtNPP.Text)
				ElseIf Len(txtPfinish.Text) <> 0 And Len(txtPstep.Text) <> 0 Then 
					TempStr = txtPstep.Text
					If MF_CDbl(TempStr) > 0.0001 Then
						TempStr = txtPfinish.Text
						RefY = MF_CDbl(TempStr)
						RefY = RefY - Py
						TempStr = txtPstep.Text
						' Int rounds down, so the finish is not passed. Example: 0 to 100 step
						' 30 gives Int(4.33) = 4 points. Step 40 gives Int(3.5) = 3.
						nP = CInt(Int(1 + RefY / MF_CDbl(TempStr)))
					Else
						nP = 1
					End If
				Else
					nP = 1
				End If
				
				' The step comes from the step box, or from finish and count. For example, 0 to
				' 100 with 5 points gives 25. With neither, there is one point.
				If Len(txtPstep.Text) <> 0 Then
					TempStr = txtPstep.Text
					DiffPy = MF_CDbl(TempStr)
				ElseIf Len(txtPfinish.Text) <> 0 And nP > 1 Then 
					TempStr = txtPfinish.Text
					DiffPy = (MF_CDbl(TempStr) - Py) / (nP - 1)
				Else
					nP = 1
				End If
				
				DiffPy = Math.Round(DiffPy, 1)
				
				' The count is limited to the grid size only when a start was given.
				If nP > MaxPres Then nP = MaxPres
				
			ElseIf Len(txtNPP.Text) <> 0 And Len(txtPstep.Text) <> 0 And Len(txtPfinish.Text) <> 0 And IsNumeric(txtNPP.Text) Then 
				TempStr = txtPstep.Text
				DiffPy = MF_CDbl(TempStr)
				
				DiffPy = Math.Round(DiffPy, 1)
				
				TempStr = txtPfinish.Text
				Py = MF_CDbl(TempStr)
				
				nP = CInt(txtNPP.Text)
				DiffPres = Py - (nP - 1) * DiffPy
				DiffPres = Math.Round(DiffPres, 1)
				
			Else
				' With nothing usable the count is 0. Row 0 is still written below, but the
				' blanking loop then starts at row 0 and clears it.
				nP = 0
			End If
			
			' Each row is the previous one plus the step. Rows after nP are blanked so older
			' points do not remain.
			TempY = DiffPres
			fpsPressures.ActiveSheet.SetText(0, 1, CStr(DiffPres))
			For i = 2 To nP
				TempY = TempY + DiffPy
				fpsPressures.ActiveSheet.SetText(i - 1, 1, CStr(TempY))
			Next 
			For i = nP + 1 To MaxPres
				fpsPressures.ActiveSheet.SetText(i - 1, 1, vbNullString)
			Next 
			
			
			' The temperature grid is generated from the temperature boxes by the same rules.
			If Len(txtTstart.Text) <> 0 Then
				TempStr = txtTstart.Text
				TempY = MF_CDbl(TempStr)
				DiffTemp = Math.Round(TempY, 1)
				
				If Len(txtNTP.Text) <> 0 AndAlso IsNumeric(txtNTP.Text) Then
					nT = CInt(txtNTP.Text)
				ElseIf Len(txtTfinish.Text) <> 0 And Len(txtTstep.Text) <> 0 Then 
					TempStr = txtTstep.Text
					If MF_CDbl(TempStr) > 0.0001 Then
						TempStr = txtTfinish.Text
						RefY = MF_CDbl(TempStr)
						RefY = RefY - TempY
						TempStr = txtTstep.Text
						nT = CInt(Int(1 + RefY / MF_CDbl(TempStr)))
					Else
						nT = 1
					End If
				Else
					nT = 1
				End If
				
				If Len(txtTstep.Text) <> 0 Then
					TempStr = txtTstep.Text
					DiffTy = MF_CDbl(TempStr)
				ElseIf Len(txtTfinish.Text) <> 0 And nT > 1 Then 
					TempStr = txtTfinish.Text
					DiffTy = (MF_CDbl(TempStr) - TempY) / (nT - 1)
				Else
					nT = 1
				End If
				
				DiffTy = Math.Round(DiffTy, 1)
				
				If nT > MaxTemp Then nT = MaxTemp
				
			ElseIf Len(txtNTP.Text) <> 0 And Len(txtTstep.Text) <> 0 And Len(txtTfinish.Text) <> 0 And IsNumeric(txtNTP.Text) Then 
				TempStr = txtTstep.Text
				DiffTy = MF_CDbl(TempStr)
				DiffTy = Math.Round(DiffTy, 1)
				TempStr = txtTfinish.Text
				TempY = MF_CDbl(TempStr)
				nT = CInt(txtNTP.Text)
				DiffTemp = TempY - (nT - 1) * DiffTy
				DiffTemp = Math.Round(DiffTemp, 1)
			Else
				nT = 0
			End If
			
			TempY = DiffTemp
			fpsTemperatures.ActiveSheet.SetText(0, 1, CStr(DiffTemp))
			For i = 2 To nT
				TempY = TempY + DiffTy
				fpsTemperatures.ActiveSheet.SetText(i - 1, 1, CStr(TempY))
			Next 
			For i = nT + 1 To MaxTemp
				fpsTemperatures.ActiveSheet.SetText(i - 1, 1, vbNullString)
			Next 
			' Places the cursor back on the first value cell of each grid.
			fpsTemperatures.ActiveSheet.SetActiveCell(0, 1)
			fpsPressures.ActiveSheet.SetActiveCell(0, 1)
			
		End If
		
		'Update mSelected Tab
		mSelectedTab = tbsPipesim.SelectedIndex + 1
	End Sub
	
	
	''' <summary>
	''' Owner-draws each tab header. The tab rectangle is filled with the system Control colour and
	''' the caption is centred in black. The selected tab's rectangle is grown by 2 pixels on each
	''' side so it stands out. With Option Strict Off, sender is used late-bound as the tab control.
	''' </summary>
	Private Sub Tabs_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbsPipesim.DrawItem
		Dim sb As New SolidBrush(Color.FromKnownColor(KnownColor.Control))
		
		Dim tp As System.Windows.Forms.TabPage = sender.TabPages(e.Index)
		
		Dim r As Rectangle = sender.GetTabRect(e.Index)
		Dim f As New StringFormat
		
		f.Alignment = StringAlignment.Center
		f.LineAlignment = StringAlignment.Center
		
		If ((e.State And DrawItemState.Selected) = DrawItemState.Selected) Then
			r.Inflate(2, 2)
		End If
		
		Dim sbText As New System.Drawing.SolidBrush(Color.Black)
		e.Graphics.FillRectangle(sb, r)
		e.Graphics.DrawString(tp.Text, e.Font, sbText, r, f)
		' Brushes and the StringFormat hold GDI resources, so they are released on every paint.
		sb.Dispose()
		sbText.Dispose()
		f.Dispose()
	End Sub
	
	''' <summary>
	''' TableInfo runs first so the grids and boxes hold current values. Its fixedGrid result picks
	''' the first tab for an evenly spaced table and the grid tab otherwise, unless a tab was
	''' already remembered. The change handler is called directly because setting SelectedIndex to
	''' its current value raises no event. Units are recorded only after TableInfo has compared them
	''' with the previous ones.
	''' </summary>
	Public Sub FormActivate_Routine()
		
		Dim OutputIsPresent As Boolean
		TableInfo(OutputIsPresent)
		
		If mSelectedTab <> 0 Then
			If mSelectedTab = 1 Then
				tbsPipesim.SelectedIndex = 0
			Else
				tbsPipesim.SelectedIndex = 1
			End If
		Else
			If OutputIsPresent Then
				tbsPipesim.SelectedIndex = 0
				mSelectedTab = 1
			Else
				tbsPipesim.SelectedIndex = 1
				mSelectedTab = 2
			End If
		End If
		tbsPipesim_SelectedIndexChanged(tbsPipesim, New System.EventArgs())
		
		lblPres(1).Text = "Pressure / " & InUnit(3)
		lblPres(2).Text = "Pressure / " & InUnit(3)
		mPUnit = InUnit(3)
		fpsPressures.ActiveSheet.SetActiveCell(0, 1)
		
		lblTemp(1).Text = "Temperature / " & InUnit(2)
		lblTemp(2).Text = "Temperature / " & InUnit(2)
		mTUnit = InUnit(2)
		fpsTemperatures.ActiveSheet.SetActiveCell(0, 1)
		txtFileName.Focus()
		Call ExtendRightColumn(fpsPressures)
		Call ExtendRightColumn(fpsTemperatures)
	End Sub
	
	
	''' <summary>
	''' Layout and grid setup run once, in the constructor, before the Load event.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Call InitializeComponent()
		Call FormLoad_Routine()
		
	End Sub
	
	''' <summary>
	''' PosForm receives the current size and returns the size and position that are applied here.
	''' Each grid gets MaxPres or MaxTemp rows, with 1-based row numbers in column 0. Enter is
	''' mapped to move down a row so a column can be typed straight down.
	''' </summary>
	Private Sub FormLoad_Routine()
		Dim i As Integer
		Dim FL, FT As Single
		Dim FH As Single = Me.Height
		Dim FW As Single = Me.Width
		Call PosForm(FH, FW, FT, FL)
		Me.Width = CInt(FW)
		Me.Height = CInt(FH)
		Me.Top = CInt(FT)
		Me.Left = CInt(FL)
		
		fpsPressures.ActiveSheet.RowCount = MaxPres
		For i = 1 To MaxPres
			fpsPressures.ActiveSheet.SetText(i - 1, 0, Str(i))
		Next 
		
		fpsTemperatures.ActiveSheet.RowCount = MaxTemp
		For i = 1 To MaxTemp
			fpsTemperatures.ActiveSheet.SetText(i - 1, 0, Str(i))
		Next 
		
		UnitButtonPressed = False
		mPUnit = InUnit(3)
		mTUnit = InUnit(2)
		'check this next line when calling on to spread controls on other forms
		mSelectedTab = 0
		Call MapEnterKey(fpsPressures, SpreadActions.MoveToNextRow)
		Call MapEnterKey(fpsTemperatures, SpreadActions.MoveToNextRow)
		
	End Sub
	
	''' <summary>
	''' A blank entry is accepted without checks. A non-numeric entry is cleared and the cell move
	''' is vetoed. A numeric entry is passed through UnP toward Pa and rejected if the result is
	''' negative or "*Error*". An accepted entry sets UnitButtonPressed, so the next tab switch or
	''' activation keeps the grid values instead of recomputing or reloading them.
	''' </summary>
	Private Sub fpsPressures_ChangeEventCode(ByVal pRow As Integer, ByVal pColumn As Integer)
		
		Dim RefY As Double
		Dim p As Integer
		Dim pCol As Integer
		Dim retVal As Integer
		Dim tempVal As Object = Nothing
		Dim TempStr As String
		
		If fpsPressuresLostFocus Then Exit Sub
		
		tempVal = fpsPressures.ActiveSheet.GetText(pRow, pColumn)
		If Trim(CStr(tempVal)) = vbNullString Then
			Exit Sub
		End If
		
		
		If Not IsNumeric(tempVal) Then
			MsgBox("Entry must be a number.", MsgBoxStyle.Exclamation, "Multiflash")
			fpsPressures.ActiveSheet.SetText(pRow, pColumn, "")
			fpsPressures.ActiveSheet.SetActiveCell(pRow, pColumn)
			mLeaveCellPress = True
		Else
			TempStr = CStr(tempVal)
			p = pRow
			pCol = pColumn
			If InUnit(3) <> "K" Then
				Call UnP(InUnit(3), "Pa", TempStr, 0)
			End If
			If TempStr <> "*Error*" Then
				RefY = MF_CDbl(TempStr)
				If RefY < 0 Then
					' retVal starts at 0, so 0 means accepted and -1 means the value was rejected.
					retVal = - 1
				End If
			ElseIf TempStr = "*Error*" Then 
				retVal = - 1
			End If
			
			If retVal = 0 Then
				mLeaveCellPress = False
				UnitButtonPressed = True
			Else
				mLeaveCellPress = True
				If retVal = - 1 Then
					MsgBox("Entry for pressures must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
				End If
				fpsPressures.ActiveSheet.SetActiveCell(p, pCol)
				fpsPressures.Focus()
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Runs the cell validator over every cell of the first selection range after a paste. It does
	''' nothing when there is no selection.
	''' </summary>
	Private Sub fpsPressures_ClipboardPasted(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles fpsPressures.ClipboardPasted
		Dim r As FarPoint.Win.Spread.Model.CellRange
		Dim col As Integer
		Dim row As Integer
		
		r = fpsPressures.ActiveSheet.GetSelection(0)
		
		If r Is Nothing Then
			Return
		End If
		
		For col = r.Column To r.Column + r.ColumnCount - 1
			For row = r.Row To r.Row + r.RowCount - 1
				Call fpsPressures_ChangeEventCode(row, col)
			Next 
		Next 
	End Sub
	
	''' <summary>
	''' Same validation as fpsPressures_ChangeEventCode, but for temperatures, passing the value
	''' through UnT toward K before the sign test.
	''' </summary>
	Private Sub fpsTemperatures_ChangeEventCode(ByVal pRow As Integer, ByVal pColumn As Integer)
		
		Dim RefY As Double
		Dim p As Integer
		Dim pCol As Integer
		Dim retVal As Integer
		Dim tempVal As Object = Nothing
		Dim TempStr As String
		
		If fpsTemperaturesLostFocus Then Exit Sub
		
		tempVal = fpsTemperatures.ActiveSheet.GetText(pRow, pColumn)
		If Trim(CStr(tempVal)) = vbNullString Then
			Exit Sub
		End If
		
		
		If Not IsNumeric(tempVal) Then
			MsgBox("Entry must be a number.", MsgBoxStyle.Exclamation, "Multiflash")
			fpsTemperatures.ActiveSheet.SetText(pRow, pColumn, "")
			fpsTemperatures.ActiveSheet.SetActiveCell(pRow, pColumn)
			mLeaveCellTemp = True
		Else
			TempStr = CStr(tempVal)
			p = pRow
			pCol = pColumn
			If InUnit(2) <> "K" Then
				Call UnT(InUnit(2), "K", TempStr, 0)
			End If
			If TempStr <> "*Error*" Then
				RefY = MF_CDbl(TempStr)
				If RefY < 0 Then
					retVal = - 1
				End If
			ElseIf TempStr = "*Error*" Then 
				retVal = - 1
			End If
			
			If retVal = 0 Then
				mLeaveCellTemp = False
				UnitButtonPressed = True
			Else
				mLeaveCellTemp = True
				If retVal = - 1 Then
					MsgBox("Entry for temperature must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
				End If
				fpsTemperatures.ActiveSheet.SetActiveCell(pRow, pColumn)
				fpsTemperatures.Focus()
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Validates every cell of the selection range after a paste into the temperature grid. It does
	''' nothing when there is no selection.
	''' </summary>
	Private Sub fpsTemperatures_ClipboardPasted(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles fpsTemperatures.ClipboardPasted
		Dim r As FarPoint.Win.Spread.Model.CellRange
		Dim col As Integer
		Dim row As Integer
		
		r = fpsTemperatures.ActiveSheet.GetSelection(fpsTemperatures.ActiveSheetIndex)
		
		If r Is Nothing Then
			Return
		End If
		
		For col = r.Column To r.Column + r.ColumnCount - 1
			For row = r.Row To r.Row + r.RowCount - 1
				Call fpsTemperatures_ChangeEventCode(row, col)
			Next 
		Next 
	End Sub
End Class
