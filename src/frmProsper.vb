' Collects the settings for a Prosper PVT table and sends them to the Multiflash engine as one
' command. The user picks a file, a title, properties and units, and fills a grid with up to ten
' temperature rows, each holding up to fifteen pressures. When the form loads, TableInfo reads
' back the engine's current table with "show table prosper;", unless Close kept the earlier
' entries. Each edited or pasted cell is checked by CheckCellValue, and the result is stored in
' mOK, which LeaveCell uses to hold the cursor on a bad cell. CheckData must run before
' cmdCalcTable builds the command, because it fills mTemp_Table and mNTemp.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports Microsoft.VisualBasic.Compatibility

Friend Class frmProsper
	Inherits System.Windows.Forms.Form
	
	Private mCurrSelectedUnit, mNewSelectedUnit As String
	Public mReturnFromPTProfile As Boolean
	
	Const mCOLMODE As Short = 2
	''' <summary>
	''' Pressure columns per row. Grid column 0 holds the temperature and columns 1 to 15 hold
	''' pressures, giving the 16 columns set up in FormLoad_Routine.
	''' </summary>
	Const mMAXPRES As Integer = 15
    Const mMAXPROPS As Integer = 12
	''' <summary>
	''' Temperature rows in the grid; it is also the upper bound of the 1-based row arrays below.
	''' </summary>
	Const mMAXTEMP As Integer = 10
	Const mROWMODE As Short = 1
	
	''' <summary>
	''' Property codes at indexes 1 to 12. Index i belongs to checkbox chkProperties(i - 1), so the
	''' order set in FormLoad_Routine must match the checkbox order.
	''' </summary>
	Private mPropCode(mMAXPROPS) As String
	''' <summary>
	''' Units that the grid text is currently written in. The unit combo handlers convert cells from
	''' these to the newly selected unit, then update them.
	''' </summary>
	Private mP_Unit, mT_Unit As String
	''' <summary>
	''' Count of temperature rows. CheckData sets it to the valid rows found, TableInfo sets it from
	''' the engine output, and Clear resets it to zero.
	''' </summary>
	Private mNTemp As Integer
	''' <summary>
	''' mTemp, mNPres and mPres are 1-based and are filled only by TableInfo while it parses the
	''' engine output.
	''' </summary>
	Private mTemp(mMAXTEMP) As Double
	Private mNPres(mMAXTEMP) As Integer
	Private mPres(mMAXTEMP, mMAXPRES) As Double
	''' <summary>
	''' Validity flag per grid cell, indexed (row + 1, column + 1). A value of -1 means valid or
	''' unchecked and 0 means the last check failed; LeaveCell reads it.
	''' </summary>
	Private mOK(mMAXTEMP, mMAXPRES + 1) As Double
	''' <summary>
	''' One command fragment per non-blank temperature row, built by CheckData, for example
	''' "temperature 300 pressure 1 5;". Rows are packed from index 1 with no gaps.
	''' </summary>
	Private mTemp_Table(mMAXTEMP) As String
	''' <summary>
	''' True after Close and False after Cancel or construction. When True, FormActivate_Routine
	''' skips reloading from the engine.
	''' </summary>
	Private mKeepFormData As Boolean
	
	
	''' <summary>
	''' aCol 0 is checked as a temperature and any other column as a pressure. The value is
	''' converted to K or Pa only to test its sign, and the cell text is left unchanged. aError
	''' returns 0 if OK, 1 if not numeric, -1 for a bad temperature or -2 for a bad pressure, and a
	''' message is shown before returning.
	''' </summary>
	Private Sub CheckCellValue(ByRef aCol As Integer, ByRef aValue As Object, ByRef aError As Integer)
		'Called to check value in cell.
		Dim x As Double
		Dim xInput As String
		
		' With an Object operand this comparison also treats an empty string as Nothing, so a
		' cleared cell counts as blank and is accepted.
		If aValue = Nothing Then
			'It is OK to have a blank cell
			aError = 0
			Exit Sub
		End If
		If IsError((aValue)) Then
			'Not a value
			aError = 1
			GoTo CheckCellValue_Err
		End If
		If Not IsNumeric((aValue)) Then
			'Not a number
			aError = 1
			GoTo CheckCellValue_Err
		End If
		
		xInput = CStr(aValue)
		If aCol = 0 Then
			'check value as temperature
			If mT_Unit <> "K" Then UnT(mT_Unit, "K", xInput, 0)
			If xInput = "*Error*" Then
				aError = -1
				GoTo CheckCellValue_Err
			End If
			x = MF_CDbl(xInput)
			' Only values below zero fail, so zero is accepted.
			If x < 0 Then
				aError = -1
				GoTo CheckCellValue_Err
			End If
		Else
			'check value as pressure
			If mP_Unit <> "Pa" Then UnP(mP_Unit, "Pa", xInput, 0)
			If xInput = "*Error*" Then
				aError = -2
				GoTo CheckCellValue_Err
			End If
			x = MF_CDbl(xInput)
			If x < 0 Then
				aError = -2
				GoTo CheckCellValue_Err
			End If
		End If
		
		aError = 0
		Exit Sub
		
CheckCellValue_Err:
		If aError = -1 Then
			MsgBox("Value for (absolute) temperature must be postive", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
		ElseIf aError = -2 Then 
			MsgBox("Value for (absolute) pressure must be postive", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
		ElseIf aError = 1 Then 
			MsgBox("Entry must be a number", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
		Else
			MsgBox("Unexpected error: " & CStr(aError), VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
		End If
	End Sub
	
	''' <summary>
	''' Checks every grid row and builds mTemp_Table from the text as typed, in the units shown in
	''' the combos; the K and Pa conversions only test sign. aCancel returns True on any error, so
	''' callers exit when it is True. mNTemp is updated only when all rows pass, because the error
	''' jump skips that assignment.
	''' </summary>
	Private Sub CheckData(ByRef aCancel As Boolean)
		Dim x As Double
		Dim xOk As Boolean
		Dim xErrCode, xRow, xCol As Integer
		Dim xTemperature As Integer
		Dim xValue As Object
		Dim aNPres As Integer
		Dim s As String
		Dim aPressures(mMAXPRES) As String
		Dim xPres As Integer
		
		Dim aT_Unit, aP_Unit As String
		
		s = ""
		xErrCode = 0
		' Starts as failure, and only the no-error branch at the end clears it.
		aCancel = True
		xOk = False
		aT_Unit = cboTUnit.Text
		aP_Unit = cboPUnit.Text
		xRow = 1
		Do 
			Dim xTemp_String As String
			Dim xPres_String As String
			xValue = Nothing
			xOk = False
			xValue = fpTPTable.ActiveSheet.GetText(xRow - 1, 0)
			If IsError((xValue)) Then
				xErrCode = 1
				GoTo CheckData_Err
			End If
			If xValue <> Nothing Then
				If Not IsNumeric(xValue) Then
					xErrCode = 1
					GoTo CheckData_Err
				End If
				xTemp_String = fpTPTable.ActiveSheet.GetText(xRow - 1, 0)
				' The names are swapped here: xPres_String keeps the original temperature text,
				' which becomes s in the fragment, while xTemp_String is converted.
				xPres_String = xTemp_String
                If aT_Unit <> "K" Then UnT(aT_Unit, "K", xTemp_String, 0)
				If xTemp_String = "*Error*" Then
					xErrCode = - 1
					GoTo CheckData_Err
				End If
				x = MF_CDbl(xTemp_String)
				If x < 0 Then
					xErrCode = - 1
					GoTo CheckData_Err
				End If
				' Counts only rows with a temperature, so blank rows between entries are skipped
				' and the fragments stay packed.
				xTemperature = xTemperature + 1
				s = xPres_String
				xOk = True
			End If
			
			aNPres = 0
			xCol = 1
			Do 
				xValue = Nothing
				xValue = fpTPTable.ActiveSheet.GetText(xRow - 1, xCol)
				If IsError((xValue)) Then
					xErrCode = 2
					GoTo CheckData_Err
				End If
				If xValue <> Nothing Then
					If Not IsNumeric(xValue) Then
						xErrCode = 2
						GoTo CheckData_Err
					End If
					
					xPres_String = fpTPTable.ActiveSheet.GetText(xRow - 1, xCol)
					' xTemp_String keeps the original pressure text for the fragment before
					' xPres_String is converted.
					xTemp_String = xPres_String
					If aP_Unit <> "Pa" Then UnP(aP_Unit, "Pa", xPres_String, 0)
					If xPres_String = "*Error*" Then
						xErrCode = - 2
						GoTo CheckData_Err
					End If
					x = MF_CDbl(xPres_String)
					If x < 0 Then
						xErrCode = - 2
						GoTo CheckData_Err
					End If
					aNPres = aNPres + 1
					' Blank pressure cells are skipped, so pressures are packed. A row of "300"
					' with pressures "1", blank and "5" gives "temperature 300 pressure 1 5;".
					aPressures(aNPres) = xTemp_String
				End If
				xCol = xCol + 1
			Loop Until xCol > mMAXPRES
			If xOk Then
				If aNPres > 0 Then
					mTemp_Table(xTemperature) = "temperature " & s & " pressure"
					For xPres = 1 To aNPres
						mTemp_Table(xTemperature) = mTemp_Table(xTemperature) & " " & aPressures(xPres)
					Next xPres
					mTemp_Table(xTemperature) = mTemp_Table(xTemperature) & ";"
				Else
					'Value in temperature column but no value in pressure column
					xErrCode = 3
					GoTo CheckData_Err
				End If
			Else
				' A row with neither a temperature nor pressures is allowed and simply skipped.
				If aNPres <> 0 Then
					'Value in pressure column but no value in temperature column
					xErrCode = 4
					GoTo CheckData_Err
				End If
			End If
			xRow = xRow + 1
		Loop Until xRow > mMAXTEMP
		
		mNTemp = xTemperature
		
CheckData_Err:
		' Any nonzero code counts as an error. Code 0 reaches here only after all rows have
		' passed.
		If xErrCode Then
			If xErrCode = - 1 Then
				MsgBox("Value for (absolute) temperature must be postive", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
			ElseIf xErrCode = - 2 Then 
				MsgBox("Value for (absolute) pressure must be postive", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
			ElseIf xErrCode = 1 Then 
				MsgBox("Temperature entry must be a number", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
			ElseIf xErrCode = 2 Then 
				MsgBox("Pressure entry must be a number", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
			ElseIf xErrCode = 3 Then 
				MsgBox("There is a temperature value with no pressure values", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
			ElseIf xErrCode = 4 Then 
				MsgBox("There is no temperature value for some pressure values", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
			Else
				MsgBox("Unexpected error: " & CStr(xErrCode), VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
			End If
			fpTPTable.Focus()
		Else
			aCancel = False
		End If
	End Sub
	
	
	''' <summary>
	''' Clears the form, asks the engine for its current Prosper table and parses the text output by
	''' keyword. Checkboxes, unit combos and grid cells are then set from what is found. The return
	''' value of SearchAKeyword is used as a character position that later searches start from.
	''' </summary>
	Private Sub TableInfo()
		Dim s1 As String
		Dim i, xTemp As Integer
		Dim xErrorFlag, ln, pr, xErrorState, errStart As Integer
		Dim x As Double
		
		Dim xKeyWord As String
		
		Dim xInfo As String
		
		' Clearing first means grid cells and checkboxes not named in the output stay empty.
		cmdClear_Click(cmdClear, New System.EventArgs())
		
		txtFileName.Text = Nothing
		txtFileIden.Text = Nothing
		xInfo = "show table prosper;"
		Call MFCmdIn(xInfo, xErrorFlag, ln)
		xInfo = GetNewMFOutput(True, True)
		
		xErrorState = SearchAKeyword(xInfo, "FILE:", xKeyWord, 1)
		txtFileName.Text = xKeyWord
		xErrorState = SearchAKeyword(xInfo, "TITLE:", xKeyWord, 1)
		txtFileIden.Text = xKeyWord
		xErrorState = SearchAKeyword(xInfo, "PROPERTIES:", xKeyWord, 1)
		' Reads at most 12 property tokens. Each is matched against mPropCode, and unknown tokens
		' are ignored.
		For i = 1 To mMAXPROPS
			s1 = GetNextValue(xKeyWord)
			If Len(s1) = 0 Then Exit For
			For xTemp = 1 To mMAXPROPS
				If s1 = mPropCode(xTemp) Then
					chkProperties(CShort(xTemp - 1)).CheckState = System.Windows.Forms.CheckState.Checked
					Exit For
				End If
			Next xTemp
		Next i
		xErrorState = SearchAKeyword(xInfo, "UNITS:", xKeyWord, 1)
		If Len(xKeyWord) > 0 Then
			' The UNITS text is searched again for "temperature" and then "pressure", and the
			' token after each becomes the unit.
			xErrorState = SearchAKeyword(xKeyWord, "temperature", xKeyWord, 1)
			mT_Unit = GetNextValue(xKeyWord)
			xErrorState = SearchAKeyword(xKeyWord, "pressure", xKeyWord, 1)
			mP_Unit = GetNextValue(xKeyWord)
		End If
		xTemp = cboTUnit.Items.Count
		pr = -1
		For i = 0 To xTemp - 1
			If mT_Unit = Compatibility.VB6.GetItemString(cboTUnit, i) Then
				pr = i
				Exit For
			End If
		Next 
		' mT_Unit is set before SelectedIndex changes. The change handler then sees no unit
		' difference and exits without converting the grid. A unit missing from the list falls
		' back to InUnit(2).
		If pr > -1 Then
			cboTUnit.SelectedIndex = pr
		Else
			mT_Unit = InUnit(2)
			For i = 0 To xTemp - 1
				If mT_Unit = Compatibility.VB6.GetItemString(cboTUnit, i) Then
					cboTUnit.SelectedIndex = i
					Exit For
				End If
			Next 
		End If
		xTemp = cboPUnit.Items.Count
		pr = -1
		For i = 0 To xTemp - 1
			If mP_Unit = Compatibility.VB6.GetItemString(cboPUnit, i) Then
				pr = i
				Exit For
			End If
		Next 
		If pr > -1 Then
			cboPUnit.SelectedIndex = pr
		Else
			' Same fallback for pressure, using InUnit(3).
			mP_Unit = InUnit(3)
			For i = 0 To xTemp - 1
				If mP_Unit = Compatibility.VB6.GetItemString(cboPUnit, i) Then
					cboPUnit.SelectedIndex = i
					Exit For
				End If
			Next 
		End If
		xErrorState = SearchAKeyword(xInfo, "NO. TEMPERATURES:", xKeyWord, 1)
		If Len(xKeyWord) = 0 Then
			mNTemp = 0
		Else
			mNTemp = CInt(xKeyWord)
		End If
		For i = 1 To mNTemp
			' Cuts the text after the previous match, so each search finds the next temperature
			' block in order rather than the first one again.
			xInfo = Mid(xInfo, xErrorState + 1)
			mNPres(i) = 0
			xErrorState = SearchAKeyword(xInfo, "TEMPERATURE:", xKeyWord, 1)
			s1 = GetNextValue(xKeyWord)
			If Len(s1) Then
				mTemp(i) = MF_CDbl(s1)
                fpTPTable.ActiveSheet.SetText(i - 1, 0, CStr(mTemp(i)))
				xErrorState = SearchAKeyword(xInfo, "NO. PRESSURES:", xKeyWord, 1)
				s1 = GetNextValue(xKeyWord)
				If Len(s1) Then mNPres(i) = CInt(s1)
				
				xTemp = 0
				s1 = vbNullString
				' Pressures may span several lines. Each pass takes the text between the current
				' position and the next CRLF, skipping the two line-break characters, and splits
				' it into values until mNPres(i) have been read.
				Do While xTemp < mNPres(i)
					errStart = InStr(xErrorState + 1, xInfo, vbCrLf, CompareMethod.Binary)
					If errStart > 0 Then
						xKeyWord = Trim(Mid(xInfo, xErrorState + 2, errStart - xErrorState - 2))
					Else
						xKeyWord = Trim(Mid(xInfo, xErrorState + 2))
					End If
					Do While Len(xKeyWord)
						s1 = GetNextValue(xKeyWord)
						x = Val(s1)
						xTemp = xTemp + 1
						mPres(i, xTemp) = x
                        ' Values go into row i - 1 from column 1 onwards, the same layout that
                        ' CheckData reads back.
                        fpTPTable.ActiveSheet.SetText(i - 1, xTemp, CStr(x))
					Loop 
					xErrorState = errStart
				Loop 
			End If
		Next i
		
	End Sub
	
	''' <summary>
	''' Converts every non-blank pressure cell from mP_Unit to the newly selected unit, in place.
	''' The first non-numeric cell stops the loop with a message and mP_Unit keeps its old value.
	''' Cells already converted by then stay converted.
	''' </summary>
	Private Sub cboPUnit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPUnit.SelectedIndexChanged
		Dim xRow, xCol, xError As Integer
		Dim xValue As Object
		Dim aNewUnit As String
		Dim s As String
		
		aNewUnit = cboPUnit.Text
        ' Also makes the handler do nothing when TableInfo has already set mP_Unit to the unit it
        ' selects.
        If mP_Unit = aNewUnit Then Exit Sub
		For xRow = 1 To mMAXTEMP
			For xCol = 1 To mMAXPRES
				xValue = Nothing
				xValue = fpTPTable.ActiveSheet.GetText(xRow - 1, xCol)
				If IsError((xValue)) Then
					xError = 2
					GoTo UnitChange_Err
				End If
				If xValue <> Nothing Then
					If Not IsNumeric(xValue) Then
						xError = 2
						GoTo UnitChange_Err
					End If
					s = fpTPTable.ActiveSheet.GetText(xRow - 1, xCol)
					UnP(mP_Unit, aNewUnit, s, 0)
					fpTPTable.ActiveSheet.SetText(xRow - 1, xCol, s)
				End If
			Next xCol
		Next xRow
		
		mP_Unit = cboPUnit.Text
		
UnitChange_Err:
		'Execute next statement if an error occured
		If xError Then
			If xError = 2 Then
				MsgBox("Pressure entry must be a number", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
			Else
				MsgBox("Unexpected error: " & CStr(xError), VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
			End If
			fpTPTable.Focus()
		End If
	End Sub
	
	''' <summary>
	''' Converts column 0 from mT_Unit to the new temperature unit in the same way as the pressure
	''' handler. mT_Unit changes only if every temperature cell converts.
	''' </summary>
	Private Sub cboTUnit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTUnit.SelectedIndexChanged
		Dim xRow, xError As Integer
		Dim xValue As Object
		Dim aNewUnit As String
		
		aNewUnit = cboTUnit.Text
        If mT_Unit = aNewUnit Then Exit Sub
		Dim s As String
		
		For xRow = 1 To mMAXTEMP
			xValue = Nothing
			xValue = fpTPTable.ActiveSheet.GetText(xRow - 1, 0)
			If IsError((xValue)) Then
				xError = 1
				GoTo UnitChange_Err
			End If
			If xValue <> Nothing Then
				If Not IsNumeric(xValue) Then
					xError = 1
					GoTo UnitChange_Err
				End If
				s = fpTPTable.ActiveSheet.GetText(xRow - 1, 0)
				UnT(mT_Unit, aNewUnit, s, 0)
				fpTPTable.ActiveSheet.SetText(xRow - 1, 0, s)
			End If
		Next xRow
		
		mT_Unit = aNewUnit
		
UnitChange_Err:
		'Execute next statement if an error occured
		If xError Then
			If xError = 1 Then
				MsgBox("Temperature entry must be a number", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
			Else
				MsgBox("Unexpected error: " & CStr(xError), VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
			End If
			fpTPTable.Focus()
		End If
	End Sub
	
	''' <summary>
	''' Uses the shared file dialog on frmMFWin. CheckFileExists is off, so a new file name can be
	''' chosen. The text box changes only when the dialog returns OK, and any run-time error ends
	''' the handler silently.
	''' </summary>
	Private Sub cmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse.Click
        On Error GoTo filebrowser_err
		
		Dim aFileName, aTitle, aFilter As String
		
		aTitle = "Prosper PVT Table File"
		frmMFWin.cdbFileOpen.Title = aTitle
		frmMFWin.cdbFileOpen.InitialDirectory = MFFile_dir
		frmMFWin.cdbFileOpen.CheckFileExists = False
		frmMFWin.cdbFileOpen.ShowReadOnly = False
		
		aFilter = "Prosper PVT table files (*.pvt)|*.pvt|All files (*.*)|*.*"
		frmMFWin.cdbFileOpen.Filter = aFilter
		frmMFWin.cdbFileOpen.DefaultExt = ProsperFileExtension
		aFileName = VB.Left(Trim(txtFileName.Text), 255)
        ' When no name is entered, a default name is proposed using the next value of the shared
        ' sequence counter. The counter advances each time this happens, even if the dialog is
        ' cancelled.
        If aFileName = vbNullString Then
            ProsperFileSeqNo = ProsperFileSeqNo + 1
            aFileName = ProsperFileDefName & ProsperFileSeqNo & "." & ProsperFileExtension
        End If
		frmMFWin.cdbFileOpen.FileName = aFileName
		If frmMFWin.cdbFileOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
			aFileName = frmMFWin.cdbFileOpen.FileName
			txtFileName.Text = aFileName
		End If
		
filebrowser_err: 
	End Sub
	
	''' <summary>
	''' Builds and runs the table command in this order: grid check, components, phases with a
	''' viscosity model, file name, title, properties, units, then the row fragments. With one row
	''' the command ends "...;temperature 300 pressure 1 5;;".
	''' </summary>
	Private Sub cmdCalcTable_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalcTable.Click
		
		Dim xErrorFlag, xErrorState As Integer
		Dim xTemp, i, Pr As Integer
		Dim aInstruction, main_str, Key_str As String
		Dim aPropString, aT_Unit, aP_Unit As String
		Dim ok As Boolean
		
		CheckData(ok)
		' ok is True here when CheckData found an error, because of its inverted flag. It is
		' reused below as the viscosity flag.
		If ok Then Exit Sub
		If mNTemp <= 0 Then
			MsgBox("There are no values in the temperature/pressure table", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		End If
		MFGetComps()
		If ncomp <= 0 Then
			MsgBox("There are no components defined.", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		End If
		ok = False
		MFGetPDsEx()
		If gNPD <= 0 Then
			MsgBox("Models and phases are not defined.", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		Else
			For i = 1 To gNPD
				' One GAS or LIQUID phase with a named viscosity model is enough to continue.
				If gPDPhaseType(i) = "GAS" Or gPDPhaseType(i) = "LIQUID" Then
					If Trim(gPDViscModName(i)) <> "" Then ok = True
				End If
			Next i
		End If
		
		If Not ok Then
			MsgBox("Viscosity model is not defined", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		End If
		
		main_str = Trim(txtFileName.Text)
        If Len(main_str) = 0 Then
            MsgBox("You must enter a file name", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
            txtFileName.Focus()
            Exit Sub
        End If
        Key_str = Trim(txtFileIden.Text)
        ' An empty title is sent as "*".
        If Len(Key_str) = 0 Then Key_str = "*"
		aInstruction = "table Prosper " & Chr(34) & main_str & Chr(34) & " title " & Chr(34) & Key_str & Chr(34)
		
		'Now construct properties
		xTemp = 0
		' PRES is always listed first, and each checked box adds its code.
		aPropString = "properties PRES"
		For pr = 1 To mMAXPROPS
			' A CheckState of 1 is Checked.
			If chkProperties(CShort(pr - 1)).CheckState = 1 Then
				aPropString = aPropString & " " & mPropCode(pr)
				xTemp = xTemp + 1
			End If
		Next pr
		If xTemp = 0 Then
			MsgBox("You must select some properties", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		End If
		aInstruction = aInstruction & aPropString & ";"
		' The units come from the combos, and these are the units the fragment text is written in.
		aT_Unit = cboTUnit.Text
		aP_Unit = cboPUnit.Text
		aInstruction = aInstruction & " units temperature " & aT_Unit & " pressure " & aP_Unit & ";"
		
		For xTemp = 1 To mNTemp
			aInstruction = aInstruction & mTemp_Table(xTemp)
		Next xTemp
		aInstruction = aInstruction & ";"
		
		' Dir returns the file's name if it exists and an empty string otherwise, which triggers
		' the overwrite prompt.
		main_str = Dir(main_str)
		If Len(main_str) Then
			If MsgBox("The specified file already exists. Do you want to continue", VB.MsgBoxStyle.YesNo + VB.MsgBoxStyle.Critical + VB.MsgBoxStyle.Question, "Multiflash") = MsgBoxResult.No Then Exit Sub
		End If
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		Call MFCmdIn(aInstruction, xErrorState, xErrorFlag)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		' A nonzero status counts as failure. The full instruction is then shown through DispOut
		' so the user can see what was sent.
		If xErrorState Then
			Key_str = Trim("Prosper table specification:" & vbNewLine & aInstruction)
			Call DispOut(Key_str, 1, "Missing")
			MsgBox("Error calculating Prosper table", VB.MsgBoxStyle.OKOnly + VB.MsgBoxStyle.Exclamation, "Multiflash")
		Else
            Call DispOut(vbNullString, 1, "Missing")
		End If
		
	End Sub
	
	Private Sub cmdcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		' Not keeping data means the next load reloads the form from the engine through TableInfo.
		mKeepFormData = False
		Call HideForm(Me)
	End Sub
	
	''' <summary>
	''' Resets every input. mOK is set to -1 across all 10 by 16 cells so that LeaveCell does not
	''' trap the cursor in a now-empty cell.
	''' </summary>
	Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        Dim i, j As Integer
        txtFileName.Text = vbNullString
        txtFileIden.Text = vbNullString
        For i = 1 To mMAXPROPS
            chkProperties(CShort(i - 1)).CheckState = 0
        Next i
        mNTemp = 0
        fpTPTable.ActiveSheet.ClearRange(0, 0, fpTPTable.ActiveSheet.RowCount, fpTPTable.ActiveSheet.ColumnCount, False)
        For j = 1 To 16
            For i = 1 To mMAXTEMP
                mOK(i, j) = -1
            Next
        Next
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' Keeps the entries so that FormActivate_Routine does not overwrite them on the next load.
        mKeepFormData = True
        Call HideForm(Me)
    End Sub

    Private Sub frmProsper_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' TableInfo runs here, after the constructor has already filled the combos, property codes
        ' and grid.
        Call FormActivate_Routine()
    End Sub


    Public Sub mnuClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClear.Click
        Dim zCellRange As Model.CellRange
        ' Only the first selection range is cleared, and nothing happens when there is no
        ' selection.
        zCellRange = fpTPTable.ActiveSheet.GetSelection(0)
        If zCellRange IsNot Nothing Then
            fpTPTable.ActiveSheet.ClearRange(zCellRange.Row, zCellRange.Column, zCellRange.RowCount, zCellRange.ColumnCount, True)
        End If
    End Sub

    Public Sub mnuCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy.Click
        fpTPTable.ActiveSheet.ClipboardCopy()
    End Sub

    Public Sub mnuCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCut.Click
        Dim zCellRange As Model.CellRange
        zCellRange = fpTPTable.ActiveSheet.GetSelection(0)
        ' Locked selections are refused, and the message names the first selected column's label
        ' when it has one.
        If IsSelectionLocked(fpTPTable, "") Then
            If fpTPTable.ActiveSheet.Columns(zCellRange.Column).Label = "" Then
                MsgBox("Column is locked so you can not cut the contents of this column.", VB.MsgBoxStyle.Exclamation + VB.MsgBoxStyle.OKOnly, "Multiflash")
            Else
                MsgBox(Chr(34) & fpTPTable.ActiveSheet.Columns(zCellRange.Column).Label & Chr(34) & " Column is locked so you can not cut the contents of this column.", VB.MsgBoxStyle.Exclamation + VB.MsgBoxStyle.OKOnly, "Multiflash")
            End If
        Else
            fpTPTable.ActiveSheet.ClipboardCut()
        End If
    End Sub

    Public Sub mnuPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaste.Click
        ' Pasted cells are validated afterwards by the ClipboardPasted handler.
        fpTPTable.ActiveSheet.ClipboardPaste()
    End Sub

    Private Sub frmProsper_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Unless ClearOptionSelected is set, closing is cancelled and the form is hidden as Close
        ' would do. With CloseReason.None the close is still cancelled, but Close is not called.
        If Not (ClearOptionSelected) Then
            If e.CloseReason <> CloseReason.None Then
                cmdClose_Click(cmdClose, New System.EventArgs())
            End If
            e.Cancel = True
        End If
    End Sub
    Private Sub FormActivate_Routine()
        If Not mKeepFormData Then
            TableInfo()
        End If
    End Sub

    Public Sub New()
        ' Called before Load Event.
        MyBase.New()
        InitializeComponent()
        ' Runs inside the constructor, so the grid, combos and property codes exist before the
        ' Load event calls TableInfo.
        FormLoad_Routine()
    End Sub
    Private Sub FormLoad_Routine()
        Dim xLeft, xTop As Single
        Dim xHeight As Single = Me.Height
        Dim xWidth As Single = Me.Width
        Dim i, Pr As Integer

        ' Position Form
        Call PosForm(xHeight, xWidth, xTop, xLeft)
        Me.Width = CInt(xWidth)
        Me.Height = CInt(xHeight)
        Me.Top = CInt(xTop)
        Me.Left = CInt(xLeft)


        mKeepFormData = False

        fpTPTable.ActiveSheet.RowCount = mMAXTEMP
        fpTPTable.ActiveSheet.ColumnCount = 16
        fpTPTable.ActiveSheet.SetColumnWidth(-1, 72)
        ' Pressure n is shown as the header of grid column n. Column 0, the temperature column, is
        ' not relabelled here.
        For i = 1 To mMAXPRES
            Pr = i + 1
            fpTPTable.ActiveSheet.ColumnHeader.Cells(0, Pr - 1).Text = "Pressure " & CStr(i)
        Next
        fpTPTable.ActiveSheet.SetActiveCell(0, 0)

        cboTUnit.Items.Clear()
        ' Unit list 2 fills the temperature combo and list 3 fills the pressure combo, the same
        ' indexes used by InUnit in TableInfo.
        For i = 1 To NUnits(2)
            cboTUnit.Items.Add(UNames(i, 2))
        Next i

        cboPUnit.Items.Clear()
        For i = 1 To NUnits(3)
            cboPUnit.Items.Add(UNames(i, 3))
        Next i
        For i = 1 To mMAXPROPS
            chkProperties(CShort(i - 1)).CheckState = 0
        Next i
        mPropCode(1) = "GOR"
        mPropCode(2) = "OFVF"
        mPropCode(3) = "OVIS"
        mPropCode(4) = "ODEN"
        mPropCode(5) = "OCOM"
        mPropCode(6) = "GFVF"
        mPropCode(7) = "GVIS"
        mPropCode(8) = "ZFAC"
        mPropCode(9) = "GDEN"
        mPropCode(10) = "CGR"
        mPropCode(11) = "WVIS"
        mPropCode(12) = "WCOM"

        ' Makes Enter move down a column, which suits entering one temperature or pressure after
        ' another.
        MapEnterKey(fpTPTable, FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
    End Sub

    Private Sub fpTPTable_Change(ByVal sender As Object, ByVal EventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles fpTPTable.Change
        fpTPTable_ChangeEventCode(EventArgs.Row, EventArgs.Column)
    End Sub

    Private Sub fpTPTable_LeaveCell(ByVal sender As Object, ByVal EventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles fpTPTable.LeaveCell
        Dim yValue As Object
        yValue = Nothing
        yValue = fpTPTable.ActiveSheet.GetText(EventArgs.Row, EventArgs.Column)
        ' Leaving a cell is blocked only when it holds text and its last check failed (mOK of 0).
        ' Blank cells and valid cells can always be left.
        If yValue = Nothing Or mOK(EventArgs.Row + 1, EventArgs.Column + 1) = -1 Then
            EventArgs.Cancel = False
        Else
            EventArgs.Cancel = True
        End If
    End Sub

    Private Sub fpTPTable_CellClick(ByVal sender As Object, ByVal EventArgs As FarPoint.Win.Spread.CellClickEventArgs) Handles fpTPTable.CellClick
        Dim zCellRange As Model.CellRange

        ' Only right-clicks on data cells are handled. Clicks on row or column headers do not open
        ' the menu.
        If EventArgs.Button = Windows.Forms.MouseButtons.Right Then
            If Not EventArgs.RowHeader Then
                'Ignore mouse button up event in header cell
                If EventArgs.ColumnHeader Then
                    Exit Sub
                End If

                'Make the cell which was clicked on active cell
                fpTPTable.Focus()
                zCellRange = fpTPTable.ActiveSheet.GetSelection(0)
                If zCellRange Is Nothing Then
                    fpTPTable.ActiveSheet.SetActiveCell(EventArgs.Row, EventArgs.Column)
                ElseIf EventArgs.Column < zCellRange.Column Or zCellRange.Column + zCellRange.ColumnCount - 1 < EventArgs.Column Or EventArgs.Row < zCellRange.Row Or zCellRange.Row + zCellRange.RowCount - 1 < EventArgs.Row Then
                    If EventArgs.Column >= 0 Then
                        fpTPTable.ActiveSheet.ClearSelection()
                        fpTPTable.ActiveSheet.SetActiveCell(EventArgs.Row, EventArgs.Column)
                    End If
                End If
                mnuPopUp.Show(sender, EventArgs.X, EventArgs.Y)
            End If
        End If
    End Sub

    'Main data validation procedure for all edit changes
    Private Sub fpTPTable_ChangeEventCode(ByVal pRow As Integer, ByVal pColumn As Integer)
        Dim xValue As Object
        Dim xError As Integer

        xValue = Nothing
        xValue = fpTPTable.ActiveSheet.GetText(pRow, pColumn)
        CheckCellValue(pColumn, xValue, xError)
        'Check to see if any errors occured
        If xError = 0 Then
            mOK(pRow + 1, pColumn + 1) = -1
        Else
            mOK(pRow + 1, pColumn + 1) = 0
            fpTPTable.Focus()
        End If
    End Sub

    'Convert Spread's ClipboardPasted event arguments into
    'something the data validation code can understand.
    Private Sub fpTPTable_ClipboardPasted(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles fpTPTable.ClipboardPasted
        Dim zCellRange As Model.CellRange
        Dim xRow, xColumn As Integer

        zCellRange = fpTPTable.ActiveSheet.GetSelection(0)
        If zCellRange Is Nothing Then
            Exit Sub
        End If

        For xColumn = zCellRange.Column To zCellRange.Column + zCellRange.ColumnCount - 1
            For xRow = zCellRange.Row To zCellRange.Row + zCellRange.RowCount - 1
                fpTPTable_ChangeEventCode(xRow, xColumn)
            Next
        Next
    End Sub

End Class
