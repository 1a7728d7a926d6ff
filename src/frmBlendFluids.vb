' Collects up to four fluids to blend (entry 0, written with * in place of a file name, and up to
' three fluid files) with their amounts, units and optional temperature, pressure and density
' conditions. It turns them into one BLEND command that is sent through MFCmdIn. The four cboUnit
' combos decide which grid rows can be edited: a volume unit opens that row's condition cells
' unless its checkbox column is ticked, and UserCondVol records the result for cmdOK_Click.
' FormActivate_Routine snapshots the entries so Cancel can restore them, and converts grid values
' after the units form has been used. Values are checked per cell as they are edited or pasted,
' and across the whole grid before OK or Units.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread

Friend Class frmBlendFluids
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Snapshot of the three fluid file names (indexes 1 to 3 are used). It is taken in
	''' FormActivate_Routine and also updated by cmdBrowse_Click, and Cancel copies it back into
	''' txtFluidFileName.
	''' </summary>
	Dim FluidFileName(3) As String
	''' <summary>
	''' Snapshot of the four amount boxes (indexes 0 to 3), restored by Cancel.
	''' </summary>
	Dim amount(3) As String
	''' <summary>
	''' Snapshot of the four model-definition checkbox states, stored as CheckState values.
	''' </summary>
	Dim ModelDef(3) As Short
	''' <summary>
	''' Condition flag indexed by grid row plus one, so slots 2 to 5 serve fluids 0 to 3. A value of
	''' 1 means no temperature, pressure or density is sent for that fluid; 0 means the row's
	''' numeric condition cells are added to the BLEND command.
	''' </summary>
	Dim UserCondVol(5) As Short
	''' <summary>
	''' Set by cmdUnits_Click so that FormActivate_Routine converts the grid's temperature and
	''' pressure values into the newly chosen units.
	''' </summary>
	Dim UnitButtonPressed As Boolean
	''' <summary>
	''' Number of entries in each cboUnit list: the NUnits(1) listed units plus three volume units.
	''' </summary>
	Dim NTotalUnitAmount As Integer
	''' <summary>
	''' OLE colour for editable cells (black), set in FormLoad_Routine; locked cells use
	''' &amp;H80000011 instead.
	''' </summary>
	Dim fpsDataFontColor As Object
	
	''' <summary>
	''' Set by fpsData_ChangeEventCode after a rejected entry, so that the next LeaveCell is
	''' cancelled and the cursor stays in the cell.
	''' </summary>
	Dim mLeaveCell As Boolean
	''' <summary>
	''' While True, fpsData_ChangeEventCode skips all its checks; fpsData_Enter sets it back to
	''' False.
	''' </summary>
	Dim fpsDataLostFocus As Boolean
	''' <summary>
	''' True after an OK so that the next Cancel keeps the entries instead of restoring the
	''' snapshot.
	''' </summary>
	Dim OkBtn_Pressed As Boolean
	
	''' <summary>
	''' Grid rows run from 0 to MaxRows - 1: row 0 holds the unit headings and rows 1 to 4 hold the
	''' four fluids.
	''' </summary>
	Private Const MaxRows As Int32 = 5
	Private Const MAXCOLS As Int32 = 5
	''' <summary>
	''' Guards the re-issued paste in fpsData_ClipboardPasting.
	''' </summary>
	Private mClipBoardPasting As Boolean

	Public Sub New()
		
		' This call is required by the Windows Form Designer.
		MyBase.New()
		InitializeComponent()
		
		' FormLoad_Routine fills the unit lists and the grid once per instance, after
		' InitializeComponent has created the controls it uses.
		FormLoad_Routine()
		
	End Sub
	
	''' <summary>
	''' Checks the condition cells (columns 1 to 3) of fluid rows 1 to 4. Empty cells pass; any
	''' non-empty, non-numeric cell warns the user, refocuses the grid and sets Cancel to True.
	''' </summary>
	Private Sub CheckData(ByRef Cancel As Boolean)
        Dim i, Ierr As Integer
        Dim cnt As Object

		Ierr = 0
		' i runs from 2 to MaxRows, like the UserCondVol index, so the grid row being read is i -
		' 1.
		For i = 2 To MaxRows
			cnt = Nothing
			cnt = fpsData.ActiveSheet.GetText(i - 1, 1)
			If IsError(cnt) Then
				Ierr = i
				Exit For
			Else
				If cnt <> Nothing Then
					If Not IsNumeric(cnt) Then
						Ierr = i
						Exit For
					End If
				End If
			End If
			cnt = Nothing
			cnt = fpsData.ActiveSheet.GetText(i - 1, 2)
			If IsError(cnt) Then
				Ierr = i
				Exit For
			Else
				If cnt <> Nothing Then
					If Not IsNumeric(cnt) Then
						Ierr = i
						Exit For
					End If
				End If
			End If
			cnt = Nothing
			cnt = fpsData.ActiveSheet.GetText(i - 1, 3)
			If IsError(cnt) Then
				Ierr = i
				Exit For
			Else
				If cnt <> Nothing Then
					If Not IsNumeric(cnt) Then
						Ierr = i
						Exit For
					End If
				End If
			End If
		Next i
		' Ierr holds the first failing row plus one, but only whether it is non-zero is used.
		If Ierr > 0 Then
			MsgBox("Entry must be a number.", MsgBoxStyle.Exclamation, "Multiflash")
			fpsData.Focus()
			Cancel = True
		Else
			Cancel = False
		End If
	End Sub
	
	''' <summary>
	''' Reacts to a unit choice for one fluid. The combo index rtncode is 0 to 3, so grid row j - 1
	''' equals rtncode + 1 and UserCondVol(j) is that fluid's flag.
	''' </summary>
	Private Sub cboUnit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit.SelectedIndexChanged
        Dim cel As Cell
		Dim i As Object
		Dim j, k As Integer
		Dim ind, tk As Integer
		Dim ExpFlds As Boolean
		Dim rtncode As Short
		Dim tAmount As Boolean
		
		tAmount = False
		
		rtncode = cboUnit.GetIndex(eventSender)
		' Indexes below tk are the listed non-volume units; tk and above are ft3, m3 and bbl,
		' added in FormLoad_Routine. For example, with NUnits(1) = 4, choosing index 5 (m3) takes
		' the Else branch.
		tk = NUnits(1)
		ind = cboUnit(rtncode).SelectedIndex
		j = rtncode + 2
		ExpFlds = False
		' A non-volume unit needs no conditions, so the whole row, checkbox included, is greyed
		' and locked and the flag is set to 1.
		If ind < tk Then 
			UserCondVol(j) = 1
			
			cel = fpsData.ActiveSheet.Cells(j - 1, 0, j - 1, 4)
			cel.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000011)
			cel.Locked = True
			
			' The heading row stays active while any of the four fluids still uses a volume unit;
			' the density unit cell (0,3) is locked only when none does.
			For i = 0 To 3
				k = cboUnit(i).SelectedIndex
				If k >= tk Then
					ExpFlds = True
				End If
			Next i
			
			cel = fpsData.ActiveSheet.Cells(0, 0, 0, 3)
			If ExpFlds Then
				cel.ForeColor = System.Drawing.ColorTranslator.FromOle(fpsDataFontColor)
			Else
				cel.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000011)
			End If
			
			cel = fpsData.ActiveSheet.Cells(0, 3, 0, 3)
			cel.Locked = Not ExpFlds
		Else
			
			' A volume unit re-enables the heading row, the density unit cell and this row's
			' checkbox and number.
			cel = fpsData.ActiveSheet.Cells(0, 0, 0, 3)
			cel.ForeColor = System.Drawing.ColorTranslator.FromOle(fpsDataFontColor)
			
			cel = fpsData.ActiveSheet.Cells(0, 3, 0, 3)
			cel.ForeColor = System.Drawing.ColorTranslator.FromOle(fpsDataFontColor)
			cel.Locked = False
			
			cel = fpsData.ActiveSheet.Cells(j - 1, 4, j - 1, 4)
			cel.ForeColor = System.Drawing.ColorTranslator.FromOle(fpsDataFontColor)
			cel.Locked = False
			
			cel = fpsData.ActiveSheet.Cells(j - 1, 0, j - 1, 0)
			cel.ForeColor = System.Drawing.ColorTranslator.FromOle(fpsDataFontColor)
			
			' Column 4 holds the checkbox; its text goes through CBool, and an empty cell counts
			' as unticked. When it is ticked, the condition cells stay locked and the flag stays
			' 1, matching fpsData_ButtonClicked.
			tAmount = (fpsData.ActiveSheet.GetText(j - 1, 4) <> vbNullString) AndAlso CBool(fpsData.ActiveSheet.GetText(j - 1, 4))
			If tAmount Then
				If tAmount = True Then
					cel = fpsData.ActiveSheet.Cells(j - 1, 1, j - 1, 3)
					If tAmount Then
						cel.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000011)
						cel.Locked = True
						UserCondVol(j) = 1
					Else
						cel.ForeColor = System.Drawing.ColorTranslator.FromOle(fpsDataFontColor)
						cel.Locked = False
						UserCondVol(j) = 0
					End If
				End If
			Else
				
				cel = fpsData.ActiveSheet.Cells(j - 1, 1, j - 1, 3)
				cel.ForeColor = System.Drawing.ColorTranslator.FromOle(fpsDataFontColor)
				cel.Locked = False
				UserCondVol(j) = 0
			End If
		End If
	End Sub
	
	''' <summary>
	''' Handles the checkbox in column 4 of a fluid row. Ticking it locks the row's temperature,
	''' pressure and density cells and sets UserCondVol(row + 1) to 1; unticking unlocks them and
	''' sets it to 0. Any value other than 1, or no value, counts as unticked.
	''' </summary>
	Private Sub fpsData_ButtonClicked(ByVal sender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles fpsData.ButtonClicked
        Dim cel As Cell
		Dim ColIndex As Integer
		Dim RowIndex As Integer
		Dim lChecked As Object
		Dim state As Integer
		
		lChecked = Nothing
		If eventArgs.Column = 4 Then
			ColIndex = eventArgs.Column
			RowIndex = eventArgs.Row
            lChecked = CType(eventArgs.EditingControl, FarPoint.Win.FpCheckBox).Value
			If lChecked <> Nothing Then
				If lChecked = 1 Then
					state = CInt(lChecked)
				Else
					state = 0
				End If
			Else
				state = 0
			End If
			
			If state = 1 Then
				UserCondVol(RowIndex + 1) = state
				cel = fpsData.ActiveSheet.Cells(RowIndex, 1, RowIndex, 3)
				cel.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000011)
				cel.Locked = True
			Else
				UserCondVol(RowIndex + 1) = 0
				cel = fpsData.ActiveSheet.Cells(RowIndex, 1, RowIndex, 3)
				cel.ForeColor = System.Drawing.ColorTranslator.FromOle(fpsDataFontColor)
				cel.Locked = False
			End If
		End If
	End Sub
	
    ''' <summary>
    ''' Forwards every edit to fpsData_ChangeEventCode, which the paste handler also calls cell by
    ''' cell.
    ''' </summary>
    Public Sub fpsData_Change(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsData.Change
        fpsData_ChangeEventCode(eventArgs.Row, eventArgs.Column)
    End Sub
	
	Private Sub fpsData_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		fpsDataLostFocus = False
	End Sub
	
	''' <summary>
	''' Cancels the move out of a cell once after a rejected entry, then clears mLeaveCell so later
	''' moves are allowed.
	''' </summary>
	Private Sub fpsData_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles fpsData.LeaveCell
		Dim Cancel As Boolean = eventArgs.Cancel
		
		Cancel = mLeaveCell
		mLeaveCell = False
		
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' The Delete key clears the selected grid cells through DeleteGridData.
	''' </summary>
	Private Sub fpsData_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fpsData.KeyDown
		If eventArgs.KeyCode = System.Windows.Forms.Keys.Delete Then
			DeleteGridData(fpsData)
		End If
	End Sub
	
    ''' <summary>
    ''' A right-click focuses the grid before showing the context menu.
    ''' </summary>
    Private Sub fpsData_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsData.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            fpsData.Focus()
            ShowPopupMenu(eventSender, eventArgs)
        End If
    End Sub
	
	''' <summary>
	''' Entering one model-definition checkbox unchecks the other three. cmdOK_Click writes the
	''' checked fluid last, tagged with retain.
	''' </summary>
	Private Sub cbxModelDef_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbxModelDef.Enter
		Dim Index As Short
		Dim K As Short
		
		Index = cbxModelDef.GetIndex(eventSender)
		For K = 0 To 3
			If K <> Index Then
				cbxModelDef(K).CheckState = System.Windows.Forms.CheckState.Unchecked
			End If
		Next K
	End Sub
	
	''' <summary>
	''' Opens frmMFWin's shared file dialog for one fluid file box. If the box is empty, a default
	''' name is built from ProblemFileDefName and the next ProblemFileSeqNo, which is incremented
	''' whether or not the dialog is confirmed. For example, with ProblemFileSeqNo = 3 the proposed
	''' name is ProblemFileDefName &amp; "4." &amp; ProblemFileExtension.
	''' </summary>
	Private Sub cmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse.Click
		' Any error ends the handler silently through ErrHandler.
		On Error GoTo ErrHandler
		Dim Index As Short
		Dim CmtFileName, file As String
		Dim Title As String = "Multiflash Problem Setup File"

		frmMFWin.cdbFileOpen.Title = Title
		frmMFWin.cdbFileOpen.InitialDirectory = MFFile_dir
		frmMFWin.cdbFileOpen.FilterIndex = 1
		frmMFWin.cdbFileOpen.CheckFileExists = False
		frmMFWin.cdbFileOpen.ShowReadOnly = False
		Dim CmdFilter As String = "Multiflash problem setup files (*.mfl)|*.mfl|All files (*.*)|*.*"
		frmMFWin.cdbFileOpen.Filter = CmdFilter
		frmMFWin.cdbFileOpen.DefaultExt = ProsperFileExtension

		
		Index = cmdBrowse.GetIndex(eventSender)
		CmtFileName = Trim(txtFluidFileName(Index).Text)
		If CmtFileName = vbNullString Then
			ProblemFileSeqNo = ProblemFileSeqNo + 1
			CmtFileName = ProblemFileDefName & CStr(ProblemFileSeqNo) & "." & ProblemFileExtension
		End If
		frmMFWin.cdbFileOpen.FileName = CmtFileName
		' Only a confirmed dialog changes the text box and the FluidFileName entry.
		If frmMFWin.cdbFileOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
			file = frmMFWin.cdbFileOpen.FileName
			txtFluidFileName(Index).Text = file
			FluidFileName(Index) = file
		End If
ErrHandler: 
	End Sub
	
	''' <summary>
	''' Restores the snapshot unless OK has just run. In either case the flag is cleared and the
	''' form is hidden, not closed, so the instance and its entries are kept.
	''' </summary>
	Private Sub cmdcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Dim Index As Short

		If Not OkBtn_Pressed Then
			For Index = 1 To 3
				txtFluidFileName(Index).Text = FluidFileName(Index)
			Next Index
			
			For Index = 0 To 3
				txtAmount(Index).Text = amount(Index)
				cbxModelDef(Index).CheckState = ModelDef(Index)
			Next Index
		End If
		
		OkBtn_Pressed = False
		HideForm(Me)
	End Sub
	
	''' <summary>
	''' Builds and runs the BLEND command in a fixed order: entry 0 first when it is not the model
	''' definition, then each other file with an amount, then the single model-definition entry with
	''' retain, then ";". Each amount is followed by its unit and, when UserCondVol is 0, by "name
	''' value&amp;unit" for each numeric condition cell. For example, file a.mfl, 2 m3, at 300 with
	''' InUnit(2) = "K" gives: blend  "a.mfl" 2 m3 temperature 300&amp;K ;
	''' </summary>
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim Cancel As Boolean
		Dim ClearOpt As Boolean
		Dim fileList As String
		Dim Ind, CmdLen As Integer
		Dim SI As Object
		Dim Flag, Ierr As Integer
		Dim faction As String
		Dim Index As Short
		Dim W_Amount As Boolean
		Dim fact As Object
		Dim tk As Integer

		' A non-zero ncomp means components are already defined; the blend replaces them, so the
		' user can back out here.
		If ncomp > 0 Then
			If MsgBox("The currently defined fluid will be overwritten. Do you want to proceed?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Multiflash") = MsgBoxResult.No Then
				Exit Sub
			End If
		End If
		Call CheckData(Cancel)
		If Cancel Then Exit Sub
		W_Amount = False
		tk = NUnits(1)
		CmdLen = 2
		fileList = "blend "
		fact = Nothing
		
		' Entry 0 adds conditions only when it has a volume unit (Ind >= tk) and an unticked row,
		' i.e. UserCondVol(2) = 0.
		If cbxModelDef(0).CheckState = System.Windows.Forms.CheckState.Unchecked Then
			If txtAmount(0).Text <> vbNullString Then
				If MF_IsNumeric(txtAmount(0).Text) Then
					fileList = fileList & " * " & txtAmount(0).Text & " " & cboUnit(0).Text
				Else
					MsgBox("Amount must be numerical value", MsgBoxStyle.Exclamation, "Multiflash")
					txtAmount(0).Focus()
					Exit Sub
				End If
				Ind = cboUnit(0).SelectedIndex
				If UserCondVol(CmdLen) = 0 And Ind >= tk Then
					For Index = 2 To 4
						fact = Nothing
						' Grid row CmdLen - 1 = 1 is entry 0's row; columns 1, 2 and 3 are
						' temperature, pressure and density.
						fact = fpsData.ActiveSheet.GetText(CmdLen - 1, Index - 1)
						faction = ""
						If Trim(CStr(fact)) <> vbNullString And MF_IsNumeric(CStr(fact)) Then
							If Index = 2 Then
								faction = " temperature " & Trim(CStr(fact)) & "&" & InUnit(2) & " "
							ElseIf Index = 3 Then 
								faction = " pressure " & Trim(CStr(fact)) & "&" & InUnit(3) & " "
							ElseIf Index = 4 Then 
								faction = " density " & Trim(CStr(fact)) & "&" & InUnit(4) & " "
							End If
							fileList = fileList & faction
						End If
					Next Index
				End If
			End If
		End If
		
        CmdLen = 2  'at this line BLEND command name has been already added to the fileList, and the vector element 1 is the name

		' Handles files 1 to 3 that are not the model definition. Once an amount is entered, each
		' needs a file name and the amount must be numeric.
		For Index = 1 To 3
			If cbxModelDef(Index).CheckState = System.Windows.Forms.CheckState.Unchecked Then
				If txtAmount(Index).Text <> vbNullString Then
					If txtFluidFileName(Index).Text = vbNullString Then
						MsgBox("You must enter a file name", MsgBoxStyle.Exclamation, "Multiflash")
						txtFluidFileName(Index).Focus()
						Exit Sub
					Else
						If MF_IsNumeric(txtAmount(Index).Text) Then
							fileList = fileList & " " & ControlChars.Quote & txtFluidFileName(Index).Text & ControlChars.Quote & " " & txtAmount(Index).Text & " " & Trim(cboUnit(Index).Text)
							' Index + CmdLen is the UserCondVol slot and Index + CmdLen - 1 the
							' grid row for file Index. For example, file 2 uses UserCondVol(4) and
							' grid row 3.
							If UserCondVol(Index + CmdLen) = 0 Then
								For SI = 2 To 4
									fact = Nothing
									fact = fpsData.ActiveSheet.GetText(Index + CmdLen - 1, SI - 1)
									faction = ""
									If Trim(CStr(fact)) <> vbNullString And MF_IsNumeric(CStr(fact)) Then
										If SI = 2 Then
											faction = " temperature " & Trim(CStr(fact)) & "&" & InUnit(2) & " "
										ElseIf SI = 3 Then 
											faction = " pressure " & Trim(CStr(fact)) & "&" & InUnit(3) & " "
										ElseIf SI = 4 Then 
											faction = " density " & Trim(CStr(fact)) & "&" & InUnit(4) & " "
										End If
										fileList = fileList & faction
									End If
								Next SI
							End If
                            'at this point we should move again to the next if statement
                            'where the second fluid name is checked, otherwise the second fluid
                            'can be incorrectly ignored
						Else
							MsgBox("Amount must be numerical value", MsgBoxStyle.Exclamation, "Multiflash")
							txtAmount(Index).Focus()
							Exit Sub
						End If
					End If
				Else
					' A file with no amount is left out of the command if the user accepts a zero
					' amount; answering No aborts without sending anything.
					If txtFluidFileName(Index).Text <> vbNullString Then
						txtAmount(Index).Focus()
						If MsgBox("Amount of fluid has not been defined:  Do you want to take the amount as zero?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
							Exit Sub
						End If
					End If
				End If
			End If
		Next Index
		
		CmdLen = 2
		' The model-definition entry goes last and is tagged retain. If entry 0 is checked, the
		' file loop is skipped; otherwise only the first checked file is taken (Exit For).
		If cbxModelDef(0).CheckState = System.Windows.Forms.CheckState.Checked Then
			If txtAmount(0).Text <> vbNullString Then
				If MF_IsNumeric(txtAmount(0).Text) Then
					fileList = fileList & " * " & txtAmount(0).Text & " " & cboUnit(0).Text
					If UserCondVol(CmdLen) = 0 Then
						faction = ""
						For SI = 2 To 4
							fact = Nothing
							fact = fpsData.ActiveSheet.GetText(CmdLen - 1, SI - 1)
							faction = ""
							If Trim(CStr(fact)) <> vbNullString And MF_IsNumeric(CStr(fact)) Then
								If SI = 2 Then
									faction = " temperature " & Trim(CStr(fact)) & "&" & InUnit(2) & " "
								ElseIf SI = 3 Then 
									faction = " pressure " & Trim(CStr(fact)) & "&" & InUnit(3) & " "
								ElseIf SI = 4 Then 
									faction = " density " & Trim(CStr(fact)) & "&" & InUnit(4) & " "
								End If
								fileList = fileList & faction
							End If
						Next SI
						fileList = fileList & " retain "
					Else
						fileList = fileList & " retain "
					End If
					W_Amount = True
				Else
					MsgBox("Amount must be numerical value", MsgBoxStyle.Exclamation, "Multiflash")
					txtAmount(0).Focus()
					Exit Sub
				End If
			End If
		Else
			For Index = 1 To 3
				If cbxModelDef(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
					If txtAmount(Index).Text <> vbNullString Then
						If txtFluidFileName(Index).Text = vbNullString Then
							MsgBox("You must enter a file name", MsgBoxStyle.Exclamation, "Multiflash")
							txtFluidFileName(Index).Focus()
							Exit Sub
						Else
							If MF_IsNumeric(txtAmount(Index).Text) Then
								fileList = fileList & " " & ControlChars.Quote & txtFluidFileName(Index).Text & ControlChars.Quote & " " & txtAmount(Index).Text & " " & cboUnit(Index).Text
								If UserCondVol(Index + CmdLen) = 0 Then
									faction = ""
									For SI = 2 To 4
										fact = Nothing
										fact = fpsData.ActiveSheet.GetText(Index + CmdLen - 1, SI - 1)
										faction = ""
										If Trim(CStr(fact)) <> vbNullString And MF_IsNumeric(CStr(fact)) Then
											If SI = 2 Then
												faction = " temperature " & Trim(CStr(fact)) & "&" & InUnit(2) & " "
											ElseIf SI = 3 Then 
												faction = " pressure " & Trim(CStr(fact)) & "&" & InUnit(3) & " "
											ElseIf SI = 4 Then 
												faction = " density " & Trim(CStr(fact)) & "&" & InUnit(4) & " "
											End If
										End If
										' faction is reset to empty before each check, so a
										' non-numeric or empty cell appends nothing here.
										fileList = fileList & faction
									Next SI
								End If
								fileList = fileList & " retain "
								W_Amount = True
							Else
								MsgBox("Amount must be numerical value", MsgBoxStyle.Exclamation, "Multiflash")
								txtAmount(Index).Focus()
								Exit Sub
							End If
							Exit For
						End If
					Else
						If txtFluidFileName(Index).Text <> vbNullString Then
							txtAmount(Index).Focus()
							If MsgBox("Amount of fluid has not been defined:  Do you want to take the amount as zero?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
								Exit Sub
							End If
						End If
						' A checked file with no amount also ends the search after the zero-amount
						' question, so a later checked file is not considered.
						Exit For
					End If
				End If
			Next Index
		End If
		
		' The command is echoed through DispOut whatever Flag returns; a non-zero Flag only adds a
		' warning.
		fileList = fileList & ";"
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        MFCmdIn(fileList, Flag, Ierr)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
		DispOut(Trim("Fluid blending specification:" & vbCrLf & fileList), 1, "Missing")
        If Flag <> 0 Then
            MsgBox("Error calculating fluid blend", MsgBoxStyle.Exclamation, "Multiflash")
        End If
	
		' UpdateInputDisplayStr, MFGetComps and MFGetUnits run after every attempt, successful or
		' not, and gUpdateModels is set.
		UpdateInputDisplayStr()

		Call MFGetComps()
		Call MFGetUnits()
		gUpdateModels = True
		' ClearOptionSelected is held True while this form is hidden and the dependent forms are
		' disposed, then put back. This form's FormClosing handler would otherwise turn a close
		' into a Cancel.
		ClearOpt = ClearOptionSelected
		ClearOptionSelected = True
		HideForm(Me)
		OkBtn_Pressed = True
		' Forms built for the earlier fluid are disposed; the phase envelope graph is only hidden.
		If Not frmFreezeOut Is Nothing Then
            frmFreezeOut.Dispose()
		End If
		If Not frmSelectComp Is Nothing Then
            frmSelectComp.Dispose()
		End If
		If Not frmInhibitorCalc Is Nothing Then
            frmInhibitorCalc.Dispose()
		End If
		If Not frmPhaseEnvelope Is Nothing Then
            frmPhaseEnvelope.Dispose()
		End If
		If frmPhEnvGraph.Visible Then
			HideForm(frmPhEnvGraph)
		End If
		If Not frmMatchBubble Is Nothing Then
            frmMatchBubble.Dispose()
		End If
		If Not frmMatchDew Is Nothing Then
            frmMatchDew.Dispose()
		End If
		If Not frmMatchDensityVolume Is Nothing Then
            frmMatchDensityVolume.Dispose()
		End If
		If Not frmMatchViscosity Is Nothing Then
            frmMatchViscosity.Dispose()
		End If
		ClearOptionSelected = ClearOpt
		Me.Cursor = System.Windows.Forms.Cursors.Default
		gCaseFileLoaded = True
		' Only a successful blend replaces the fluid comments with the upper-cased command. In
		' every case the problem file name is cleared, the extension set to mfl and the window
		' title reset.
		If Flag = 0 Then
			frmMFWin.txtFluidComments.Clear()
            frmMFWin.txtFluidComments.Text = "Blend command:" & vbCrLf & fileList.ToUpper()
		End If
		ProblemFileName = vbNullString
        ProblemFileExtension = "mfl"
		frmMFWin.Text = "Multiflash"
	End Sub
	
	''' <summary>
	''' Units can only be opened while the grid values are numeric, because FormActivate_Routine
	''' converts them afterwards.
	''' </summary>
	Private Sub cmdUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUnits.Click
		Dim Cancel As Boolean

		Call CheckData(Cancel)
		If Cancel Then Exit Sub
		
		UnitButtonPressed = True
		Call DisplayUnitsForm()
	End Sub
	
	''' <summary>
	''' Prepares the form when it is loaded. It snapshots the entries for Cancel, converts grid
	''' values after a units change, sets each row's lock state, and writes the current units into
	''' the heading row.
	''' </summary>
	Public Sub FormActivate_Routine()
        Dim cel As Cell
        Dim J As Integer
        Dim unittext As String
        Dim unitselected As Object
        Dim index As Integer
        Dim itk As String
        Dim itp As String
		Dim iunit, k As Integer

		For J = 1 To 3
			FluidFileName(J) = txtFluidFileName(J).Text
		Next J
        ' Initialize variables
        itk = Trim(fpsData.ActiveSheet.GetText(0, 1)) 'TKUnits
        itp = Trim(fpsData.ActiveSheet.GetText(0, 2)) 'PressUnits
        ' Check if units have already been loaded
        If UnitButtonPressed Then
            For J = 2 To MaxRows
                'If the unit has changed then updata the array of
                'values
                If InUnit(2) <> itk Then
                    unittext = fpsData.ActiveSheet.GetText(J - 1, 1)
                    If Len(unittext) = 0 Then GoTo skip1
                    Call UnT(itk, InUnit(2), unittext, 10)
                    fpsData.ActiveSheet.SetText(J - 1, 1, MF_CStr(Trim(unittext)))
                End If
skip1:
                If itp <> InUnit(3) Then
                    unittext = fpsData.ActiveSheet.GetText(J - 1, 2)
                    If Len(unittext) = 0 Then GoTo skip2
                    Call UnP(itp, InUnit(3), unittext, 10)
                    fpsData.ActiveSheet.SetText(J - 1, 2, MF_CStr(Trim(unittext)))
                End If
skip2:
            Next J
        End If

        k = NUnits(1)

        ' Uses the same rule as cboUnit_SelectedIndexChanged: a non-volume unit locks columns 1 to
        ' 4 of the row and sets UserCondVol to 1, while a volume unit follows the checkbox in
        ' column 4.
        For J = 2 To MaxRows
            index = J - 2
            iunit = cboUnit(index).SelectedIndex

            If iunit < k Then
                unitselected = Nothing
                unitselected = fpsData.ActiveSheet.GetText(J - 1, 4)

                cel = fpsData.ActiveSheet.Cells(J - 1, 1, J - 1, 4)
                cel.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000011)
                cel.Locked = True
                UserCondVol(J) = 1
            Else

                unitselected = Nothing
                unitselected = fpsData.ActiveSheet.GetText(J - 1, 4)
                If unitselected <> vbNullString AndAlso unitselected = True Then
                    UserCondVol(J) = 1
                Else
                    UserCondVol(J) = 0
                End If
                If UserCondVol(J) = 1 Then

                    cel = fpsData.ActiveSheet.Cells(J - 1, 1, J - 1, 3)
                    cel.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000011)
                    cel.Locked = True
                Else

                    cel = fpsData.ActiveSheet.Cells(J - 1, 1, J - 1, 3)
                    cel.ForeColor = System.Drawing.ColorTranslator.FromOle(fpsDataFontColor)
                    cel.Locked = False

                End If
            End If
        Next J

        ' Empty units fall back to "K" and "Pa" in the heading, and these become itk and itp on
        ' the next activation.
        If Trim(InUnit(2)) <> vbNullString Then
            fpsData.ActiveSheet.SetText(0, 1, InUnit(2))
        Else
            fpsData.ActiveSheet.SetText(0, 1, "K")
        End If
        If Trim(InUnit(3)) <> vbNullString Then
            fpsData.ActiveSheet.SetText(0, 2, InUnit(3))
        Else
            fpsData.ActiveSheet.SetText(0, 2, "Pa")
        End If
        fpsData.ActiveSheet.SetActiveCell(1, 1)
        fpsData.Focus()

        Call MFWin.ExtendRightColumn(fpsData)
      
        ' The amounts and checkbox states captured here are what Cancel restores.
        For J = 0 To 3
            amount(J) = txtAmount(J).Text
            ModelDef(J) = CShort(cbxModelDef(CShort(J)).CheckState)
        Next J

    End Sub
	
	''' <summary>
	''' Runs once from the constructor. It centres the form, fills the unit combos and the density
	''' unit list, numbers the fluid rows, and starts every row locked with no conditions.
	''' </summary>
	Private Sub FormLoad_Routine()
		
		Dim cbo As New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim cel As Cell
		Dim i As Integer
		Dim CenterTop As Single
		Dim CenterLeft As Single
		Dim rtnstr(), unitname As String
		Dim n As Integer
		
		Dim UnitBook(3) As String
		
		Call PosForm(Me.Height, Me.Width, CenterTop, CenterLeft)
        Me.Top = CenterTop
		Me.Left = CenterLeft
		UnitBook(1) = "ft3"
		UnitBook(2) = "m3"
		UnitBook(3) = "bbl"
		' For example, NUnits(1) = 4 gives seven entries per combo, with indexes 4 to 6 being ft3,
		' m3 and bbl.
		NTotalUnitAmount = NUnits(1) + 3
		
		For i = 1 To NUnits(1)
            cboUnit(0).Items.Add(UNames(i, 1))
            cboUnit(1).Items.Add(UNames(i, 1))
            cboUnit(2).Items.Add(UNames(i, 1))
            cboUnit(3).Items.Add(UNames(i, 1))
		Next i
		
		For i = 1 To 3
			cboUnit(0).Items.Add(UnitBook(i))
			cboUnit(1).Items.Add(UnitBook(i))
			cboUnit(2).Items.Add(UnitBook(i))
			cboUnit(3).Items.Add(UnitBook(i))
		Next i
		
		
		' Index 0 is a non-volume unit, so every row starts without conditions, matching
		' UserCondVol set to 1 below and the locked grid.
		cboUnit(0).SelectedIndex = 0
		cboUnit(1).SelectedIndex = 0
		cboUnit(2).SelectedIndex = 0
		cboUnit(3).SelectedIndex = 0
		
		UnitButtonPressed = False
		
		For i = 1 To 5
			UserCondVol(i) = 1
		Next i
		
		fpsData.ActiveSheet.SetText(0, 0, "#")
		For i = 2 To MaxRows
			fpsData.ActiveSheet.SetText(i - 1, 0, CStr(i - 1))
		Next i
		
		' Density units come from UNames column 4. The entry equal to InUnit(4) is preselected, or
		' the first one when none matches.
		n = NUnits(4)
		ReDim rtnstr(n - 1)
		Dim blank As Integer
		
		blank = 0
		For i = 1 To n
            unitname = Trim(UNames(i, 4))
			rtnstr(i - 1) = rtnstr(i - 1) & (unitname)
			
			If InUnit(4) = unitname Then
				blank = i - 1
			End If
		Next i
		cbo.Items = rtnstr
		
		fpsData.ActiveSheet.Cells(0, 3).CellType = cbo
		fpsData.ActiveSheet.Cells(0, 3).Value = cbo.Items(blank)
		
		fpsDataFontColor = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Black)


		' The whole grid, heading included, starts greyed and locked; FormActivate_Routine and the
		' unit combos unlock what applies.
		cel = fpsData.ActiveSheet.Cells(0, 0, 4, 4)
		cel.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000011)
		cel.Locked = True

		
		' The Enter key moves to the next column, wrapping to the next row.
		Call MapEnterKey(fpsData, FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
	End Sub

	''' <summary>
	''' Unless ClearOptionSelected is set, closing the window runs Cancel and the close itself is
	''' cancelled, leaving the form hidden.
	''' </summary>
	Private Sub frmBlendFluids_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		If Not ClearOptionSelected Then
			Call cmdcancel_Click(cmdCancel, New System.EventArgs())
			e.Cancel = True
		End If
	End Sub

	Private Sub frmBlendFluids_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Call FormActivate_Routine()
	End Sub
	
	''' <summary>
	''' Per-cell check on edit or paste; the heading row and empty cells are ignored. Outside the
	''' checkbox column, a non-numeric value is reported, cleared and reselected, and mLeaveCell is
	''' set so fpsData_LeaveCell keeps the cursor there. Unlocked cells get black text.
	''' </summary>
	Private Sub fpsData_ChangeEventCode(ByVal pRow As Integer, ByVal pColumn As Integer)
		Dim tval As Object = Nothing
		
		If fpsDataLostFocus Then Exit Sub
		If pRow < 1 Then Exit Sub
		tval = fpsData.ActiveSheet.GetText(pRow, pColumn)
		If Trim(CStr(tval)) = vbNullString Then
			Exit Sub
		End If

		If pColumn <> 4 Then
			If Not IsNumeric(tval) Then
				MsgBox("Entry must be a number.", MsgBoxStyle.Exclamation, "Multiflash")
				fpsData.ActiveSheet.SetText(pRow, pColumn, "")
				fpsData.ActiveSheet.SetActiveCell(pRow, pColumn)
				mLeaveCell = True
			Else
				mLeaveCell = False
			End If
		End If
		If fpsData.ActiveSheet.Cells(pRow, pColumn).Locked = False Then
			fpsData.ActiveSheet.Cells(pRow, pColumn).ForeColor = System.Drawing.Color.Black
		End If

	End Sub

	''' <summary>
	''' After a paste, checks every cell of the first selection range as if it had been edited,
	''' since one paste can fill several cells.
	''' </summary>
	Private Sub fpsData_ClipboardPasted(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles fpsData.ClipboardPasted
		Dim rng As FarPoint.Win.Spread.Model.CellRange = fpsData.ActiveSheet.GetSelection(0)

		If rng Is Nothing Then Exit Sub

		For Col As Integer = rng.Column To rng.Column + rng.ColumnCount - 1
			For Row As Integer = rng.Row To rng.Row + rng.RowCount - 1
				Call fpsData_ChangeEventCode(Row, Col)
			Next Row
		Next Col

	End Sub

	''' <summary>
	''' The first Pasting event is taken over and repeated as a values-and-formulas paste, so cell
	''' formatting such as locking and colour is not pasted. When the event fires again with the
	''' flag set, the flag is cleared and the paste goes ahead.
	''' </summary>
	Private Sub fpsData_ClipboardPasting(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastingEventArgs) Handles fpsData.ClipboardPasting
		If Not mClipBoardPasting Then
			e.Handled = True
			mClipBoardPasting = True
			fpsData.ActiveSheet.ClipboardPaste(FarPoint.Win.Spread.ClipboardPasteOptions.Values Or FarPoint.Win.Spread.ClipboardPasteOptions.Formulas)
		Else
			mClipBoardPasting = False
		End If
	End Sub


End Class
