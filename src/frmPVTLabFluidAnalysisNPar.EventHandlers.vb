' Event handlers for a fluid-analysis entry form with four component grids and two cut-definition
' grids. Each handler turns its sender back into an array index, either with the control array's
' GetIndex or with Array.IndexOf on fpsComponents or fpsDefCuts. That index picks the grid, the
' matching total text boxes and the column layout; grids 3 and 4 have one more amount column than
' grids 1 and 2. The constructor fills the arrays before anything else runs. Load then initialises
' once and calls FormActivate_Routine, which loads data only while Active is False and then
' replays the tab handler. Cell validation sets mCancelMove, which the LeaveCell handlers read to
' keep the cursor in a rejected cell.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmPVTLabFluidAnalysisNPar
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Slots 1–4 line up with the tab numbers and slot 0 is set to Nothing. Slot 5 is never filled
	''' by SetFPSArrays, so any index taken from a tab or a button must stay within 1–4.
	''' </summary>
	Public fpsComponents(5) As FarPoint.Win.Spread.FpSpread 'Holds all the components
	''' <summary>
	''' Slot 0 is the pseudocomponent cut grid and slot 1 the n-paraffin cut grid, matching the
	''' cmdDefCuts and cmdDefCutsRollup indexes. Slot 2 is not filled.
	''' </summary>
	Public fpsDefCuts(2) As FarPoint.Win.Spread.FpSpread  'Arrays for the cuts grids
	''' <summary>
	''' Cleared at the end of FormActivate_Routine. While True, the closing handler asks for
	''' confirmation before discarding edits.
	''' </summary>
	Public hasModifications As Boolean = False
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' Index 0 reads the pseudocomponent count and index 1 the n-paraffin count; the cut grid opens
	''' only when that count is non-zero.
	''' </summary>
	Private Sub cmdDefCuts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefCuts.Click
		Dim Index As Short = cmdDefCuts.GetIndex(eventSender)
		
		Dim valObj As Object
		Dim FractionName As String
		If (Index = 0) Then
			valObj = NUpDnNoOfComp
			FractionName = "pseudocomponent"
		Else
			valObj = NUpDnNoOfNPComp
			FractionName = "n-paraffin pseudocomponent"
		End If
		If Val(valObj.Value) <> 0 Then
			' Disabling the open button and showing the roll-up button makes the two buttons a
			' toggle pair, which cmdDefCutsRollup_Click reverses.
			cmdDefCuts.Item(Index).Enabled = False
			cmdDefCutsRollup.Item(Index).Visible = True
			fpsDefCuts(Index).Visible = True
			' Selecting cell (0,0) and scrolling to it starts editing at the top of the newly
			' shown grid.
			fpsDefCuts(Index).ActiveSheet.SetActiveCell(0, 0)
			fpsDefCuts(Index).ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)
			fpsDefCuts(Index).Focus()
		Else
			MsgBox("There is no """ & FractionName & """ defined.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Multiflash")
		End If
	End Sub
	
	Private Sub cmdDefCutsRollup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefCutsRollup.Click
		'Collapse the body (grid) of the component cuts
		Dim Index As Short = cmdDefCutsRollup.GetIndex(eventSender)
		' Hides the grid and restores the button states that cmdDefCuts_Click changed.
		fpsDefCuts(Index).Visible = False
		
		cmdDefCutsRollup.Item(Index).Visible = False
		cmdDefCuts.Item(Index).Enabled = True
	End Sub
	
	Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
		'Delete the focussed row, reset total fraction amounts
		Dim Index As Short = cmdDelete.GetIndex(eventSender)
		
		Dim SumAmount, SumAmountGas, SumAmountPara As Double
		Dim RowNum As Integer
		
		' The row removed is the one holding the active cell.
		RowNum = fpsComponents(Index).ActiveSheet.ActiveRowIndex
		fpsComponents(Index).ActiveSheet.RemoveRows(RowNum, 1)
		' RemoveRows shrinks the sheet, so the row count is reset to 296. This keeps the summing
		' loop below and other code that reads rows 0–295 in range.
		fpsComponents(Index).ActiveSheet.RowCount = 296
		
		'Recalculate the sum of component fractions
		SumAmount = 0 : SumAmountPara = 0 : SumAmountGas = 0
		' RowNum is 1-based and the sheet row read is RowNum-1. On grids 1 and 2, column 1 is the
		' paraffin amount and column 2 the total amount. On grids 3 and 4, columns 1, 2 and 3 are
		' gas, paraffin and total. Cells that are empty or not numeric are skipped. For example, a
		' grid 3 row holding "10","2","5" adds 10 to gas, 2 to paraffin and 5 to the total.
		For RowNum = 1 To 296
			Select Case Index
				Case 1 'STO amounts
					If MF_IsNumeric(fpsComponents(1).ActiveSheet.GetText(RowNum - 1, 1)) Then SumAmountPara = SumAmountPara + MF_CDbl(fpsComponents(1).ActiveSheet.GetText(RowNum - 1, 1))
					If MF_IsNumeric(fpsComponents(1).ActiveSheet.GetText(RowNum - 1, 2)) Then SumAmount = SumAmount + MF_CDbl(fpsComponents(1).ActiveSheet.GetText(RowNum - 1, 2))
				Case 2 'n-parffin amounts
					If MF_IsNumeric(fpsComponents(2).ActiveSheet.GetText(RowNum - 1, 1)) Then SumAmountPara = SumAmountPara + MF_CDbl(fpsComponents(2).ActiveSheet.GetText(RowNum - 1, 1))
					If MF_IsNumeric(fpsComponents(2).ActiveSheet.GetText(RowNum - 1, 2)) Then SumAmount = SumAmount + MF_CDbl(fpsComponents(2).ActiveSheet.GetText(RowNum - 1, 2))
				Case 3 'reformed fluids
					If MF_IsNumeric(fpsComponents(3).ActiveSheet.GetText(RowNum - 1, 1)) Then SumAmountGas = SumAmountGas + MF_CDbl(fpsComponents(3).ActiveSheet.GetText(RowNum - 1, 1))
					If MF_IsNumeric(fpsComponents(3).ActiveSheet.GetText(RowNum - 1, 2)) Then SumAmountPara = SumAmountPara + MF_CDbl(fpsComponents(3).ActiveSheet.GetText(RowNum - 1, 2))
					If MF_IsNumeric(fpsComponents(3).ActiveSheet.GetText(RowNum - 1, 3)) Then SumAmount = SumAmount + MF_CDbl(fpsComponents(3).ActiveSheet.GetText(RowNum - 1, 3))
				Case 4 'scn liquid
					If MF_IsNumeric(fpsComponents(4).ActiveSheet.GetText(RowNum - 1, 1)) Then SumAmountGas = SumAmountGas + MF_CDbl(fpsComponents(4).ActiveSheet.GetText(RowNum - 1, 1))
					If MF_IsNumeric(fpsComponents(4).ActiveSheet.GetText(RowNum - 1, 2)) Then SumAmountPara = SumAmountPara + MF_CDbl(fpsComponents(4).ActiveSheet.GetText(RowNum - 1, 2))
					If MF_IsNumeric(fpsComponents(4).ActiveSheet.GetText(RowNum - 1, 3)) Then SumAmount = SumAmount + MF_CDbl(fpsComponents(4).ActiveSheet.GetText(RowNum - 1, 3))
			End Select
		Next RowNum
		' A sum of zero or less blanks the box instead of showing 0.
		If SumAmount > 0 Then
			txtTotPerLiq(Index).Text = CStr(SumAmount)
		Else
			txtTotPerLiq(Index).Text = vbNullString
		End If
		' Only grids 3 and 4 have a gas column, so the gas total is touched only for them.
		If Index = 3 Or Index = 4 Then
			If SumAmountGas > 0 Then
				txtTotPerGas(Index).Text = CStr(SumAmountGas)
			Else
				txtTotPerGas(Index).Text = vbNullString
			End If
		End If
		If SumAmountPara > 0 Then
			txtTotPerParaffin(Index).Text = CStr(SumAmountPara)
		Else
			txtTotPerParaffin(Index).Text = vbNullString
		End If
	End Sub
	
	Private Sub cmdInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInsert.Click
		'Insert a component after the focussed row in the selected grid
		Dim Index As Short = cmdInsert.GetIndex(eventSender)
		Dim RowNum As Integer
		
		'Find the row for the added component
		RowNum = fpsComponents(Index).ActiveSheet.ActiveRowIndex
		
		'Show the component selection form
		frmCompSelPVT.fpsIndex = Index
		
		' fpsIndex is set before the dialog so the selection form knows which grid it serves.
		' NewComp is read only after OK; Cancel leaves the grid unchanged.
		If frmCompSelPVT.ShowDialog(Me) = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
		
		' The new row is inserted at the active row's index, so the focused row and every row
		' below it move down one place. Resetting RowCount then drops the row pushed past 296.
		fpsComponents(Index).ActiveSheet.AddRows(RowNum, 1)
		fpsComponents(Index).ActiveSheet.RowCount = 296
		fpsComponents(Index).ActiveSheet.SetText(RowNum, 0, frmCompSelPVT.NewComp)
		' The amount cells of the new row start empty; column 3 exists only on grids 3 and 4.
		fpsComponents(Index).ActiveSheet.SetText(RowNum, 1, vbNullString)
		fpsComponents(Index).ActiveSheet.SetText(RowNum, 2, vbNullString)
		If Index = 3 Or Index = 4 Then
			fpsComponents(Index).ActiveSheet.SetText(RowNum, 3, vbNullString)
		End If
	End Sub
	
	Private Sub fpsComponents_Change(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles _fpsComponents_1.Change, _fpsComponents_2.Change, _fpsComponents_3.Change, _fpsComponents_4.Change
		
		' The handler serves all four component grids; IndexOf returns the slot (1–4) holding the
		' grid that raised the event.
		Dim Index As Short = Array.IndexOf(fpsComponents, eventSender)
		Dim Row As Integer = eventArgs.Row
		Dim Col As Integer = eventArgs.Column
		Call fpsComponents_ChangeEventCode(Index, Row, Col)
	End Sub
	
	Private Sub fpsComponents_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles _fpsComponents_1.LeaveCell, _fpsComponents_2.LeaveCell, _fpsComponents_3.LeaveCell, _fpsComponents_4.LeaveCell
		Dim Index As Short = Array.IndexOf(fpsComponents, eventSender)
		' mCancelMove comes from the last validation in the change-event code. Cancelling the move
		' and refocusing keeps the user in the cell that failed.
		eventArgs.Cancel = mCancelMove
		If mCancelMove Then
			If fpsComponents(Index).Visible Then
				fpsComponents(Index).Focus()
			End If
		End If
	End Sub
	
	Private Sub fpsComponents_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _fpsComponents_1.MouseUp, _fpsComponents_2.MouseUp, _fpsComponents_3.MouseUp, _fpsComponents_4.MouseUp
		Dim Index As Short = Array.IndexOf(fpsComponents, eventSender)
		' Focusing first makes the popup menu commands act on the grid that was right-clicked.
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
			fpsComponents(Index).Focus()
			Call ShowPopupMenu(eventSender, eventArgs)
		End If
	End Sub
	
	Private Sub fpsDefCuts_Change(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles _fpsDefCuts_0.Change, _fpsDefCuts_1.Change
		Dim Index As Short = Array.IndexOf(fpsDefCuts, eventSender)
		Dim Row As Integer = eventArgs.Row
		Dim Col As Integer = eventArgs.Column
		Call fpsDefCuts_ChangeEventCode(Index, Row, Col)
	End Sub
	
	Private Sub fpsDefCuts_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles _fpsDefCuts_0.LeaveCell, _fpsDefCuts_1.LeaveCell
		' Same blocking rule as the component grids, but without refocusing.
		eventArgs.Cancel = mCancelMove
	End Sub
	
	Private Sub fpsDefCuts_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _fpsDefCuts_0.MouseUp, _fpsDefCuts_1.MouseUp
		Dim Index As Short = Array.IndexOf(fpsDefCuts, eventSender)
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
			fpsDefCuts(Index).Focus()
			Call ShowPopupMenu(eventSender, eventArgs)
		End If
	End Sub
	
	Private Sub tbsPVTAnalysis_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbsPVTAnalysis.SelectedIndexChanged
		Dim PrevTab As Integer = -1
		Dim i As Integer
		Dim NewTab As Integer
		
		' SelectedIndex is 0-based, while the frames and labels use 1-based tab numbers.
		NewTab = tbsPVTAnalysis.SelectedIndex + 1
		'Hide the old tab options
		For i = 1 To 4
			' Exactly one frame, the one matching the new tab, stays visible.
			If NewTab = i Then
				fraContainer.Item(i).Visible = True
			Else
				fraContainer.Item(i).Visible = False
			End If
		Next i
		
		' Tabs 2 and 4 relabel labels 2 and 4, and other tabs relabel labels 1 and 3. Each branch
		' touches only its own pair.
		If NewTab = 2 Or NewTab = 4 Then
			lblnParaffins.Item(2).Text = "n-Paraffin fraction of SCN"
			lblnParaffins.Item(4).Text = "n-Paraffin fraction of liquid SCN"
		Else
			lblnParaffins.Item(1).Text = "n-Paraffins in STO"
			lblnParaffins.Item(3).Text = "n-Paraffins in STO"
		End If
		
		'Do other options
		cbxDisplaySCN.Enabled = True
		lblNPara1.Enabled = True
		txtStartNPComp.Enabled = True
		NUpDnStartNPComp.Enabled = True
		lblNPara2.Enabled = True
		NUpDnNoOfNPComp.Enabled = True
		cboAnalMethod.Visible = False
		lblAnalMethod.Visible = False
		
		Select Case NewTab
			Case 1
				Call TabChanging(True, False, False, False, True)
			Case 2
				Call TabChanging(True, False, False, False, True)
			Case 3
				Call TabChanging(True, True, True, False, True)
			Case 4
				Call TabChanging(True, True, True, False, True)
		End Select
		
		'Bring the tab to the front
		fraContainer.Item(NewTab).BringToFront()
	End Sub
	
	Private Sub NUpDnNoOfComp_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUpDnNoOfComp.LostFocus
		' If the text was cleared, it is restored from Value. A typed value below 1 is then raised
		' to 1; for example, "0" rebuilds the grid for one pseudocomponent.
		If NUpDnNoOfComp.Text = "" Then NUpDnNoOfComp.Text = CStr(NUpDnNoOfComp.Value)
		
		Dim NNum As Integer = Val(NUpDnNoOfComp.Text)
		If NNum < 1 Then NNum = 1
		
		Call SetGridForPseudoComponents(False, 0, NNum)
	End Sub
	
	Private Sub NUpDnNoOfNPComp_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUpDnNoOfNPComp.LostFocus
		If NUpDnNoOfNPComp.Text = "" Then NUpDnNoOfNPComp.Text = CStr(NUpDnNoOfNPComp.Value)
		
		Dim NNum As Integer = Val(NUpDnNoOfNPComp.Text)
		If NNum < 1 Then NNum = 1
		
		Call SetGridForPseudoComponents(False, 1, NNum)
	End Sub
	
	Private Sub NUpDnNoOfComp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUpDnNoOfComp.ValueChanged
		' Value changes made before Load sets mIsInitialised are ignored, so setup does not
		' rebuild the cut grid.
		If Me.mIsInitialised = False Then Exit Sub
		
		Call SetGridForPseudoComponents(True, 0, CInt(NUpDnNoOfComp.Value))
	End Sub
	
	Private Sub NUpDnNoOfNPComp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUpDnNoOfNPComp.ValueChanged
		If Me.mIsInitialised = False Then Exit Sub
		
		Call SetGridForPseudoComponents(True, 1, CInt(NUpDnNoOfNPComp.Value))
	End Sub
	
	Private Sub NUpDnStartComp_StatusChanged(ByVal sender As Object, ByVal e As Integer)
		' Attached with AddHandler in FormLoad_Routine rather than Handles; the integer argument
		' is passed on unchanged.
		UpDownStartComp_Click(True, e)
	End Sub
	
	Private Sub NUpDnStartNPComp_StatusChanged(ByVal sender As Object, ByVal e As Integer)
		UpDownStartNPComp_Click(True, e)
	End Sub
	
	Private Sub UpDnStartNPComp_UpClick()
		UpDownStartNPComp_Click(True, 1)
	End Sub
	
	Private Sub frmPVTLabFluidAnalysisNPar_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' An invisible form refuses to close at all.
		If Me.Visible = False Then 'Cancel the close if the form is invisible - usually because it's disabled
			e.Cancel = True
			Exit Sub
		End If
		
		Dim pRetVal As Integer 'Sink
		Dim pPhaseID As Integer
		' When ClearOptionSelected is False, the close is always turned into a hide. The exception
		' is an uncharacterised delumped fluid: MFCmdIn re-sends OldFluid and the form is
		' disposed. Otherwise, edits trigger a confirmation, and e.Cancel ends True either way.
		If Not ClearOptionSelected Then
			If Not frmDelump Is Nothing And frmDelump.load_delumped And (characterized = False) Then
				'Restore old fluid if characterisation not performed
				Call MFCmdIn(frmDelump.OldFluid, pPhaseID, pRetVal)
				Me.Dispose()
				Exit Sub
			End If
			
			'Check for modifications
			If hasModifications Then
				If MsgBox("Fluid has not been characterized. Modified information will not be saved." & Chr(13) & Chr(10) & "Proceed?", MsgBoxStyle.OkCancel, "Multiflash") = MsgBoxResult.Cancel Then
					e.Cancel = True
					Exit Sub
				End If
			End If
			e.Cancel = True
		End If
		
		' Active is cleared only on a real close, which happens when ClearOptionSelected is True.
		' A hidden form keeps Active True, so showing it again skips reloading its data.
		If e.Cancel = False Then Me.Active = False
		
		Call HideForm(Me)
	End Sub
	
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		
		' Running this right after InitializeComponent fills the grid arrays and row counts before
		' Load or any value-change event uses them.
		FormLoad_Routine()
	End Sub
	
	Private Sub FormLoad_Routine()
		
		' False marks the form as fresh, so the first FormActivate_Routine loads data.
		Me.Active = False
		
		'Insert any startup stuff here
		Call SetFPSArrays()
		AddHandler NUpDnStartComp.StatusChanged, AddressOf NUpDnStartComp_StatusChanged
		AddHandler NUpDnStartNPComp.StatusChanged, AddressOf NUpDnStartNPComp_StatusChanged
		
		Dim FormHeight As Single = Me.Height, FormWidth As Single = Me.Width, FormTop, FormLeft As Single
		
		Dim i As Integer
		
		' The current size goes in, and the four values held after the call are applied to the
		' form.
		Call PosForm(FormHeight, FormWidth, FormTop, FormLeft)
		
		'Screen positionning
		Me.Width = CInt(FormWidth)
		Me.Height = CInt(FormHeight)
		Me.Top = CInt(FormTop)
		Me.Left = CInt(FormLeft)
		
		mCancelMove = False
		
		' Slots 1–296 of gComponents are cleared, matching the fixed grid row count.
		For i = 1 To 296
			gComponents(i) = Nothing
		Next i
		'Set row counts
		fpsComponents(1).ActiveSheet.RowCount = 296
		fpsComponents(2).ActiveSheet.RowCount = 296
		fpsComponents(3).ActiveSheet.RowCount = 296
		fpsComponents(4).ActiveSheet.RowCount = 296
	End Sub
	
	Private Sub frmPVTLabFluidAnalysisNPar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' InitialisePVTForm runs once per instance; later loads skip it.
		If Me.mIsInitialised = False Then
			InitialisePVTForm(True)
			'Set the flag
			Me.mIsInitialised = True
		End If
		
		'Make tab headers owner drawn
		tbsPVTAnalysis.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
		
		FormActivate_Routine()
	End Sub
	
	Private Sub FormActivate_Routine()
		Dim LastComponent As String = ""
		Dim UseCredentials As Boolean = True
		Dim WaterNum As Integer
		
		' The fresh path takes delumped results when frmDelump has them and otherwise queries
		' analysis info. If GetPVTAnalysisInfo leaves UseCredentials False, the form closes and
		' returns before Active is set.
		If Me.Active = False Then
			If Not frmDelump Is Nothing And frmDelump.load_delumped = True Then
				getDelumped()
			Else 'Perform query only is in "fresh" mode
				Call GetPVTAnalysisInfo(UseCredentials)
				If UseCredentials = False Then
					Call cmdClose_Click(cmdClose, New System.EventArgs())
					Exit Sub
				End If
			End If
			Me.Active = True
		Else 'Check for water
			' On an already active form, the water checkbox is only ever ticked here when the
			' component is present, never unticked.
			If ComponentExists("007732-18-5", WaterNum, LastComponent) Then 'Insert water in combo
				cbxWaterPresent.CheckState = System.Windows.Forms.CheckState.Checked
			End If
		End If
		
		'Ensure tab options set up correctly
		tbsPVTAnalysis_SelectedIndexChanged(tbsPVTAnalysis, New System.EventArgs())
		hasModifications = False
		
	End Sub
	
	Private Sub SetFPSArrays()
		'Puts all the spreads into an array for easy access
		'Components
		fpsComponents(0) = Nothing
		fpsComponents(1) = _fpsComponents_1
		fpsComponents(2) = _fpsComponents_2
		fpsComponents(3) = _fpsComponents_3
		fpsComponents(4) = _fpsComponents_4
		
		
		'Cuts
		fpsDefCuts(0) = _fpsDefCuts_0
		fpsDefCuts(1) = _fpsDefCuts_1
		
	End Sub
	
	Private Sub tbsPVTAnalysis_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbsPVTAnalysis.DrawItem
		'This takes care of the tab coloring above
		Dim stTabText As StringFormat = New StringFormat()
		Dim myTab As TabPage = tbsPVTAnalysis.TabPages(e.Index)
		Dim myTabRect As Rectangle = tbsPVTAnalysis.GetTabRect(e.Index)
		
		Dim fillBrush As SolidBrush = New SolidBrush(Color.FromKnownColor(KnownColor.Control))
		Dim textBrush As SolidBrush = New SolidBrush(Color.Black)
		
		stTabText.Alignment = StringAlignment.Center
		stTabText.LineAlignment = StringAlignment.Center
		
		' The selected tab's rectangle grows by 2 pixels on each side so it stands out from the
		' others.
		If (e.State And DrawItemState.Selected) <> 0 Then
			myTabRect.Inflate(2, 2)
		End If
		
		e.Graphics.FillRectangle(fillBrush, myTabRect)
		e.Graphics.DrawString(myTab.Text, e.Font, textBrush, myTabRect, stTabText)
		
		' Brushes and the string format are created for every header paint, so they are released
		' here.
		fillBrush.Dispose()
		textBrush.Dispose()
		stTabText.Dispose()
	End Sub
	
	Private Sub getDelumped()
		Dim i, j As Integer
		Dim Index, pRetval As Integer 'Sink
		'Function which will get the delumping results if necessary.
		
		'Set to "data from analysis" tab
		tbsPVTAnalysis.SelectedIndex = 1
		
		'Clear the grids
		For j = 1 To 4
			' Every one of the 296 rows is blanked; column 3 exists only on grids 3 and 4.
			For i = 1 To 296
				fpsComponents(j).ActiveSheet.SetText(i - 1, 0, vbNullString)
				fpsComponents(j).ActiveSheet.SetText(i - 1, 1, vbNullString)
				fpsComponents(j).ActiveSheet.SetText(i - 1, 2, vbNullString)
				If j >= 3 Then fpsComponents(j).ActiveSheet.SetText(i - 1, 3, vbNullString)
			Next i
		Next j
		
		Dim TotAmount As Double
		Dim CheckStr As String
		
		'Check water checkbox
		CheckStr = "show puredata;" 'First, check DBank2 to see if things are modified.
		' The "show puredata;" output is searched for DBank(2). If it is found, data source 1 is
		' chosen; otherwise 0.
		Call MFCmdIn(CheckStr, (0), pRetval)
		If InStr(MFOutputText, DBank(2)) > 0 Then
			cboDataSource.SelectedIndex = 1
		Else
			cboDataSource.SelectedIndex = 0
		End If
		
		For j = 1 To 4
			' The same names go into the same rows of all four grids, so row i refers to one
			' component everywhere.
			For i = 0 To (frmDelump.PVTcomp.GetLength(0) - 1)
				fpsComponents(j).ActiveSheet.SetText(i, 0, frmDelump.PVTcomp(i))
			Next i
		Next j
		
		TotAmount = 0
		
		For i = 0 To (frmDelump.PVTamounts.GetLength(0) - 1)
			' Only amounts above 1.0E-35 count as present. They go into the total column (2 on
			' grids 1–2, 3 on grids 3–4) with 9 significant digits. For example, amounts 0.5, 0
			' and 0.25 fill rows 0 and 2 and give a total of 0.75.
			If frmDelump.PVTamounts(i) > 1.0E-35 Then
				fpsComponents(1).ActiveSheet.SetText(i, 2, frmDelump.PVTamounts(i).ToString("G9"))
				fpsComponents(2).ActiveSheet.SetText(i, 2, frmDelump.PVTamounts(i).ToString("G9"))
				fpsComponents(3).ActiveSheet.SetText(i, 3, frmDelump.PVTamounts(i).ToString("G9"))
				fpsComponents(4).ActiveSheet.SetText(i, 3, frmDelump.PVTamounts(i).ToString("G9"))
				TotAmount = TotAmount + frmDelump.PVTamounts(i)
			End If
		Next i
		
		'Total fraction amounts
		Index = 1
		Do While Index <= 4
			txtTotPerLiq(Index).Text = CStr(TotAmount.ToString("G6"))
			Index = Index + 1
		Loop
		
		TotAmount = 0
		' n-paraffin fractions go only into grid 2, column 1, and only that grid's paraffin total
		' is set.
		For i = 0 To (frmDelump.PVTNfrac.GetLength(0) - 1)
			If frmDelump.PVTNfrac(i) > 1.0E-35 Then
				fpsComponents(2).ActiveSheet.SetText(i, 1, frmDelump.PVTNfrac(i).ToString("G9"))
				TotAmount = TotAmount + frmDelump.PVTNfrac(i)
			End If
		Next i
		txtTotPerParaffin(2).Text = CStr(TotAmount.ToString("G6"))
		
		'Insert proportions
		txtMW.Text = PVTMWSTO
		txtSG.Text = PVTSGSTO
		chkAPIdeg.Checked = False
		If frmDelump.mWat > 1.0E-35 Then
			' mWat is scaled by 100 and shown to 4 significant digits; for example, 0.125 becomes
			' "12.5".
			txtWaterCut.Text = (frmDelump.mWat * 100).ToString("G4")
		Else
			txtWaterCut.Text = vbNullString
		End If
		If frmDelump.resAmount > 1.0E-35 Then
			txtResins.Text = frmDelump.resAmount.ToString("G4")
		Else
			txtResins.Text = vbNullString
		End If
		If frmDelump.asphAmount > 1.0E-35 Then
			txtAsphaltenes.Text = frmDelump.asphAmount.ToString("G4")
		Else
			txtAsphaltenes.Text = vbNullString
		End If
		
		txtAromatics.Text = vbNullString
		txtSaturates.Text = vbNullString
		
		txtStartComp.Text = "C" & frmDelump.startSplit
		txtStartNPComp.Text = "N" & frmDelump.startNSplit
		' Load sets mIsInitialised before this runs, so these assignments raise ValueChanged and
		' rebuild the cut grids.
		NUpDnNoOfComp.Value = frmDelump.npseudo
		NUpDnNoOfNPComp.Value = frmDelump.nNpseudo
		
		For i = 1 To 4
			'If Fluids units are molar, this is exact. If volumetric fraction only, the estimate
			'of amounts in cboSeparatorLiquid_SelectedIndexChanged is valid.
			If frmDelump.frac_units = "g" Then
				cboSeparatorLiquid(i).SelectedIndex = 0 'Mass Conc.
			Else
				cboSeparatorLiquid(i).SelectedIndex = 1 'Moles
			End If
			Call cboSeparatorLiquid_SelectedIndexChanged(cboSeparatorLiquid.Item(i), New System.EventArgs()) 'Fill in tabs 2-4
		Next i
		
		txtTotalAmtFluid.Text = ""
	End Sub
	
	Private Sub fpsDefCuts_ChangeEventCode(ByVal pIndex As Integer, ByVal pRow As Integer, ByVal pColumn As Integer)
		' On a run-time error a message is shown and mCancelMove keeps its previous value.
		On Error GoTo ErrorHandler
		
		Dim TheColumn, TheRow, ValOK, Cancelled As Object
		
		TheColumn = pColumn
		TheRow = pRow
		
		Call ValidateCutValue(fpsDefCuts(pIndex).ActiveSheet.GetText(TheRow, TheColumn), ValOK, Cancelled)
		' LeaveCell handlers read this flag; a failed validation stops the cursor leaving the
		' cell.
		mCancelMove = Not (ValOK)
		Exit Sub
		
		'Error Handling
ErrorHandler: 
		MsgBox("A run-time error " & VB6.Format(Err.Number) & " has occured in fpsDefCuts_Change." & Chr(13) & Chr(13) & Err.Description, MsgBoxStyle.Exclamation, "Multiflash")
		
	End Sub
	
	Private Sub fpsDefCuts_ClipboardPasted(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles _fpsDefCuts_0.ClipboardPasted, _fpsDefCuts_1.ClipboardPasted
		Dim source As FarPoint.Win.Spread.FpSpread = eventSender
		' After a paste, the pasting grid is handed to fpsDefCutsCutPaste.
		fpsDefCutsCutPaste(source)
	End Sub
	
	Private Sub fpsDefCuts_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _fpsDefCuts_0.KeyDown, _fpsDefCuts_1.KeyDown
		' The equality test matches Ctrl alone, so Ctrl+Shift combinations fall through. The
		' shortcuts reuse frmMFWin's popup menu items: Ctrl+X uses item 3, Ctrl+C and Ctrl+Insert
		' item 4, and Ctrl+V item 5.
		If System.Windows.Forms.Control.ModifierKeys = System.Windows.Forms.Keys.Control Then 'Cut, copy, paste
			Select Case e.KeyCode
				Case System.Windows.Forms.Keys.X 'Cut
					Call frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(3), Nothing)
				Case System.Windows.Forms.Keys.C 'Copy
					Call frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(4), Nothing)
				Case System.Windows.Forms.Keys.V 'Paste
					Call frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(5), Nothing)
				Case System.Windows.Forms.Keys.Insert
					Call frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(4), Nothing)
			End Select
		End If
		
		' Shift+Delete maps to item 3 (cut) and Shift+Insert to item 5 (paste), the same items as
		' Ctrl+X and Ctrl+V.
		If System.Windows.Forms.Control.ModifierKeys = System.Windows.Forms.Keys.Shift Then 'Cut and paste
			Select Case e.KeyCode
				Case System.Windows.Forms.Keys.Delete
					Call frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(3), Nothing)
				Case System.Windows.Forms.Keys.Insert
					Call frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(5), Nothing)
			End Select
		End If
	End Sub
End Class
