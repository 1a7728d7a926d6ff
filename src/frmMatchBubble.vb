Option Strict Off
Option Explicit On
Imports System.Math
Imports Microsoft.VisualBasic.Compatibility
Imports FarPoint.Win.Spread
''' <summary>
''' Dialog for up to MAXPOINTS measured bubble points (temperature and pressure) and a GOR. Grid
''' row 0 holds each column's unit, rows 1 to MAXPOINTS hold the points, and column 0 holds the
''' locked point number. Match sends the points and the GOR as the engine's bubble point match
''' table and shows the result on frmMatchGraph.
''' </summary>
Friend Class frmMatchBubble
	Inherits System.Windows.Forms.Form

	Const MAXPOINTS As Integer = 20
	Const MAXDISP As Integer = 10
	''' <summary>
	''' When True, FormActivate_Routine keeps the grid and converts it to the current units. When
	''' False, it clears the grid and reloads the points from the engine.
	''' </summary>
	Dim UnitButtonPressed As Boolean
	''' <summary>
	''' Set when a cell entry is rejected. The next LeaveCell is cancelled and the flag is cleared.
	''' </summary>
	Dim mLeaveCell As Boolean
	Dim hasModifications As Boolean = False

	''' <summary>
	''' Checks every data row without storing anything. Cancel comes back True, after a message,
	''' on the first non-numeric or negative cell: pRowNo holds the row of a non-numeric entry,
	''' or -1 or -2 for a negative temperature or pressure.
	''' </summary>
	Private Sub CheckData(ByRef Cancel As Boolean)
		Dim iRow, iCol, pRowNo As Integer
		Dim xvar As String

		pRowNo = 0
		For iRow = 1 To MAXPOINTS
			For iCol = 1 To 2
				xvar = Trim(fpsData.ActiveSheet.GetText(iRow, iCol))
				If Len(xvar) <> 0 Then
					If Not IsNumeric(xvar) Then
						pRowNo = iRow
					ElseIf iCol = 1 Then
						If InUnit(2) <> "K" Then UnT(InUnit(2), "K", xvar, 0)
						If xvar = "*Error*" OrElse MF_CDbl(xvar) < 0 Then pRowNo = -1
					Else
						If InUnit(3) <> "Pa" Then UnP(InUnit(3), "Pa", xvar, 0)
						If xvar = "*Error*" OrElse MF_CDbl(xvar) < 0 Then pRowNo = -2
					End If
				End If
				If pRowNo <> 0 Then Exit For
			Next iCol
			If pRowNo <> 0 Then Exit For
		Next iRow

		Cancel = (pRowNo <> 0)
		If pRowNo = -1 Then
			MsgBox("Entry for temperature must be postive.", MsgBoxStyle.Exclamation, MULTIFLASH)
		ElseIf pRowNo = -2 Then
			MsgBox("Entry for pressure must be postive.", MsgBoxStyle.Exclamation, MULTIFLASH)
		ElseIf pRowNo > 0 Then
			MsgBox("Entry must be a number.", MsgBoxStyle.Exclamation, MULTIFLASH)
		End If
		If Cancel Then fpsData.Focus()
	End Sub

	Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
		' Erases the bubble point match table in the engine, then clears the plot limits and the
		' grid. ClearRange starts at row 1, column 1, so the unit row and the point numbers stay.
		Dim Msg As String
		Me.Cursor = Cursors.WaitCursor
		Msg = "Match table bubblepoint erase;"
		MFCmdIn(Msg, 0, 0)
		Me.Cursor = Cursors.Default

		UnitButtonPressed = False
		txtXMin.Text = ""
		txtXMax.Text = ""
		txtYMin.Text = ""
		txtYMax.Text = ""
		txtGOR.Text = ""
		fpsData.ActiveSheet.ClearRange(1, 1, fpsData.ActiveSheet.RowCount, fpsData.ActiveSheet.ColumnCount, False)
		hasModifications = False
	End Sub

	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		' Leaves the grid as entered for the next activation.
		UnitButtonPressed = True
		Me.Close()
	End Sub

	''' <summary>
	''' Sends the entered bubble points and GOR for matching and shows the result.
	''' </summary>
	Private Sub cmdMatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMatch.Click
		Dim Cancel As Boolean
		CheckData(Cancel)
		If Cancel Then Exit Sub

		Dim MatchStatus, ShowStatus, matchPart As Integer
		Dim nCompList As Integer
		Dim Msg As String
		Dim CompListAmt(200) As String
		Dim CompListName(200) As String
		Dim CompListAllow(200) As Boolean
		Dim RetCode As Boolean
		Dim FractionsFound As Boolean
		Dim PDsCalculated As Boolean
		Dim GoodCell, CountInputCells, iRow As Integer
		Dim TValue, PValue, PString, TPString, GORString As String

		' A bubble point needs a gas and a liquid phase.
		CheckPDs(PDsCalculated, 2)
		If Not PDsCalculated Then Exit Sub

		GoodCell = 0
		CountInputCells = 0
		TPString = "temperatures"
		PString = "pressures"
		' A row counts only when both cells are filled; empty rows are skipped. Values go out in
		' the units shown on the grid, written by Str, e.g. "temperatures  300  310;".
		For iRow = 1 To MAXPOINTS
			TValue = Trim(fpsData.ActiveSheet.GetText(iRow, 1))
			PValue = Trim(fpsData.ActiveSheet.GetText(iRow, 2))
			If Len(TValue) <> 0 Or Len(PValue) <> 0 Then
				If Len(TValue) = 0 Or Len(PValue) = 0 Then
					GoodCell = iRow
					Exit For
				End If
				TPString = TPString & " " & Str(MF_CDbl(TValue))
				PString = PString & " " & Str(MF_CDbl(PValue))
				CountInputCells = CountInputCells + 1
			End If
		Next iRow
		TPString = TPString & ";"
		PString = PString & ";"

		' The GOR is optional and goes out as one more clause, e.g. "gor  150 scf/stb;".
		GORString = ""
		TValue = Trim(txtGOR.Text)
		If Len(TValue) <> 0 Then
			If Not IsNumeric(TValue) Then
				MsgBox("The value for the GOR must be a number.", MsgBoxStyle.Exclamation, MULTIFLASH)
				txtGOR.Focus()
				Exit Sub
			ElseIf MF_CDbl(TValue) <= 0 Then
				MsgBox("The value for the GOR must be positive.", MsgBoxStyle.Exclamation, MULTIFLASH)
				txtGOR.Focus()
				Exit Sub
			End If
			GORString = "gor " & Str(MF_CDbl(TValue)) & " " & cboGORUnits.Text & ";"
		End If

		If GoodCell > 0 Then
			MsgBox("Each data point must contain a value for temperature and pressure.", MsgBoxStyle.Exclamation, MULTIFLASH)
			fpsData.ActiveSheet.SetActiveCell(GoodCell, 1)
			fpsData.Focus()
			Exit Sub
		ElseIf CountInputCells = 0 And GORString = "" Then
			MsgBox("You must enter at least one data point.", MsgBoxStyle.Exclamation, MULTIFLASH)
			fpsData.ActiveSheet.SetActiveCell(1, 1)
			fpsData.Focus()
			Exit Sub
		End If

		' Non-hydrocarbons other than N2, CO2, H2S and water are set to zero for the match and
		' restored at the end by RestoreComponentAmountAfterMatch.
		iRow = 1
		MFCheckComponentBeforeMatch(iRow, nCompList, CompListName, CompListAmt, CompListAllow, RetCode, FractionsFound)
		If Not FractionsFound Then
			Msg = "Petroleum fractions are missing, " & vbCrLf & "bubble point matching terminated."
			MsgBox(Msg, MsgBoxStyle.Exclamation, MULTIFLASH)
			Exit Sub
		End If
		If RetCode Then
			Msg = ""
			CountInputCells = 0
			For iRow = 1 To nCompList
				If Not CompListAllow(iRow) Then
					Msg = Msg & " " & Trim(CompListName(iRow)) & ","
					CountInputCells = CountInputCells + 1
				End If
			Next iRow
			Msg = Trim(Msg)
			If Microsoft.VisualBasic.Right(Msg, 1) = "," Then Msg = Mid(Msg, 1, Len(Msg) - 1)
			If CountInputCells <= 1 Then
				Msg = "The Component: " & Msg & " is ignored in the matching."
			Else
				Msg = "The Components: " & Msg & " are ignored in the matching."
			End If
			MsgBox(Msg, MsgBoxStyle.Exclamation, MULTIFLASH)
		End If

		' The info command stores the points; the match command below sends the same clauses again.
		Msg = "match table bubblepoint info " & TPString & PString & GORString & ";;"
		Me.Cursor = Cursors.WaitCursor
		MFCmdIn(Msg, ShowStatus, matchPart)
		Msg = "Show match table bubblepoint;"
		MFCmdIn(Msg, ShowStatus, matchPart)
		Me.Cursor = Cursors.Default

		' The curve before matching is kept for the plot.
		frmMatchGraph.OpenParameter = "Bubble Point"
		frmMatchGraph.StoreCalculated_Unmatched()

		Msg = "match table bubblepoint " & TPString & PString & GORString & ";;"
		Me.Cursor = Cursors.WaitCursor
		MFCmdIn(Msg, MatchStatus, matchPart)
		Me.Cursor = Cursors.Default
		UnitButtonPressed = False
		DispOut(Msg, 1, "Missing")

		If MatchStatus <= 0 Then
			Msg = "Show match table bubblepoint;"
			Me.Cursor = Cursors.WaitCursor
			MFCmdIn(Msg, ShowStatus, matchPart)
			Me.Cursor = Cursors.Default
			If ShowStatus <= 0 Then
				If InStr(MFOutputText, "CALCULATED VALUES:") > 0 Then
					frmMatchGraph.ShowDialog()
					frmMatchGraph.Dispose()
					FormActivate_Routine()
				Else
					MsgBox("MF output does not contain calculated bubble points to be plotted.", MsgBoxStyle.Exclamation, MULTIFLASH)
				End If
			End If
		End If

		If RetCode Then RestoreComponentAmountAfterMatch(nCompList, RetCode)
		hasModifications = False
	End Sub

	Private Sub cmdUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUnits.Click
		Dim Cancel As Boolean
		' Invalid entries are refused before the units dialog, because afterwards the grid values
		' are converted from the old units.
		CheckData(Cancel)
		If Cancel Then Exit Sub
		UnitButtonPressed = True
		DisplayUnitsForm()
	End Sub

	Private Sub fpsData_Change(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsData.Change
		fpsData_ChangeEventCode(eventArgs.Row, eventArgs.Column)
	End Sub

	Private Sub fpsData_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fpsData.KeyDown
		If eventArgs.KeyCode = System.Windows.Forms.Keys.Delete Then
			DeleteGridData(fpsData)
		End If
	End Sub

	Private Sub fpsData_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles fpsData.LeaveCell
		' Cancels only once per rejected entry.
		eventArgs.Cancel = mLeaveCell
		mLeaveCell = False
	End Sub

	Private Sub fpsData_MouseUpEvent(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsData.MouseUp
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
			fpsData.Focus()
			ShowPopupMenu(eventSender, eventArgs)
		End If
	End Sub

	Private Sub frmMatchBubble_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		FormActivate_Routine()
	End Sub

	''' <summary>
	''' Closing becomes hiding unless ClearOptionSelected is set. Unsaved edits prompt first, and
	''' Cancel on the prompt leaves the form open.
	''' </summary>
	Private Sub frmMatchBubble_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		If Not ClearOptionSelected Then
			If hasModifications Then
				If MsgBox("Match was operation not performed. The entered values will not be saved. Proceed?", MsgBoxStyle.OkCancel, MULTIFLASH) = MsgBoxResult.Cancel Then
					e.Cancel = True
					Exit Sub
				End If
				hasModifications = False
			End If
			e.Cancel = True 'Hide form cease closing
		End If
		If Not e.Cancel Then
			UnitButtonPressed = False
		End If
		ClearSelection(fpsData, 1, 1)
		HideForm(Me)
	End Sub

	''' <summary>
	''' Reads the engine's bubble point table and brings the grid and plot limits into the current
	''' InUnit units. The old units are read from grid row 0 before that row is rewritten.
	''' </summary>
	Public Sub FormActivate_Routine()
		Dim iRow, nrows, RetVal, currPindex As Integer
		Dim Msg, MFOutput, CellText As String
		Dim CurrentTempUnit, CurrentPressUnit As String
		Dim startPos, endPos As Integer

		CurrentTempUnit = Trim(fpsData.ActiveSheet.GetText(0, 1))
		CurrentPressUnit = Trim(fpsData.ActiveSheet.GetText(0, 2))

		Msg = "Show match table bubblepoint info;"
		MFCmdIn(Msg, RetVal, currPindex)
		MFOutput = GetNewMFOutput(True, True)

		nrows = 0
		startPos = InStr(MFOutput, "EXPERIMENTAL VALUES:")
		If startPos > 0 Then
			endPos = InStr(startPos, MFOutput, vbCrLf)
			nrows = CInt(Trim(Mid(MFOutput, startPos + Len("EXPERIMENTAL VALUES:"), endPos - (startPos + Len("EXPERIMENTAL VALUES:")))))
		End If

		' The stored GOR is shown when the engine has one: "GOR: <value> <unit>".
		startPos = InStr(MFOutput, "GOR:")
		If startPos > 0 And Not UnitButtonPressed Then
			endPos = InStr(startPos, MFOutput, vbCrLf)
			CellText = Trim(Mid(MFOutput, startPos + Len("GOR:"), endPos - (startPos + Len("GOR:"))))
			If InStr(CellText, " ") > 0 Then
				cboGORUnits.Text = Trim(Mid(CellText, InStr(CellText, " ") + 1))
				CellText = Trim(Mid(CellText, 1, InStr(CellText, " ") - 1))
			End If
			txtGOR.Text = MF_CStr(CellText)
		End If

		' With no stored points there is nothing to reload, so the grid is only converted.
		If nrows = 0 Then UnitButtonPressed = True
		If Not UnitButtonPressed Then
			fpsData.ActiveSheet.ClearRange(1, 1, fpsData.ActiveSheet.RowCount, fpsData.ActiveSheet.ColumnCount, False)
		Else
			For iRow = 1 To MAXPOINTS
				CellText = fpsData.ActiveSheet.GetText(iRow, 1)
				If Len(CellText) > 0 AndAlso CurrentTempUnit <> InUnit(2) Then
					UnT(CurrentTempUnit, InUnit(2), CellText, 0)
					fpsData.ActiveSheet.SetText(iRow, 1, MF_CStr(Trim(Round(MF_CDbl(CellText), 5))))
				End If
				CellText = fpsData.ActiveSheet.GetText(iRow, 2)
				If Len(CellText) > 0 AndAlso CurrentPressUnit <> InUnit(3) Then
					UnP(CurrentPressUnit, InUnit(3), CellText, 0)
					fpsData.ActiveSheet.SetText(iRow, 2, MF_CStr(Trim(Round(MF_CDbl(CellText), 5))))
				End If
			Next iRow
		End If

		' The plot limits are the X (temperature) and Y (pressure) limits of frmMatchGraph.
		If CurrentTempUnit <> InUnit(2) And CurrentTempUnit <> "" Then
			CellText = Trim(txtXMin.Text)
			If Len(CellText) Then UnT(CurrentTempUnit, InUnit(2), CellText, 0) : txtXMin.Text = MF_CStr(Trim(Round(MF_CDbl(CellText), 5)))
			CellText = Trim(txtXMax.Text)
			If Len(CellText) Then UnT(CurrentTempUnit, InUnit(2), CellText, 0) : txtXMax.Text = MF_CStr(Trim(Round(MF_CDbl(CellText), 5)))
		End If
		If CurrentPressUnit <> InUnit(3) And CurrentPressUnit <> "" Then
			CellText = Trim(txtYMin.Text)
			If Len(CellText) Then UnP(CurrentPressUnit, InUnit(3), CellText, 0) : txtYMin.Text = MF_CStr(Trim(Round(MF_CDbl(CellText), 5)))
			CellText = Trim(txtYMax.Text)
			If Len(CellText) Then UnP(CurrentPressUnit, InUnit(3), CellText, 0) : txtYMax.Text = MF_CStr(Trim(Round(MF_CDbl(CellText), 5)))
		End If

		If Trim(InUnit(2)) <> vbNullString Then fpsData.ActiveSheet.SetText(0, 1, InUnit(2)) Else fpsData.ActiveSheet.SetText(0, 1, "K")
		If Trim(InUnit(3)) <> vbNullString Then fpsData.ActiveSheet.SetText(0, 2, InUnit(3)) Else fpsData.ActiveSheet.SetText(0, 2, "Pa")
		lblTemp.Text = "T / " & fpsData.ActiveSheet.GetText(0, 1)
		lblPress.Text = "P / " & fpsData.ActiveSheet.GetText(0, 2)

		' Reloading from the engine: after the EXPERIMENTAL VALUES line each row holds the
		' temperature in characters 7 to 22 and the pressure in 24 to 39, the layout that
		' frmMatchGraph reads.
		If nrows > 0 And Not UnitButtonPressed Then
			If nrows > MAXPOINTS Then
				MsgBox("MF output contains more Experimental Values than the rows available in the grid which is " & MAXPOINTS & ".", MsgBoxStyle.Exclamation, MULTIFLASH)
				Exit Sub
			End If
			startPos = InStr(MFOutput, "EXPERIMENTAL VALUES:")
			MFOutput = Mid(MFOutput, InStr(startPos, MFOutput, vbCrLf) + 2)
			For iRow = 1 To nrows
				startPos = InStr(MFOutput, vbCrLf)
				If startPos = 0 Then Exit For
				CellText = Trim(Mid(MFOutput, 7, 16))
				If Len(CellText) Then fpsData.ActiveSheet.SetText(iRow, 1, CStr(Round(MF_CDbl(CellText), 5)))
				CellText = Trim(Mid(MFOutput, 24, 16))
				If Len(CellText) Then fpsData.ActiveSheet.SetText(iRow, 2, CStr(MF_CDbl(CellText)))
				MFOutput = Mid(MFOutput, startPos + 2)
			Next iRow
		End If
		fpsData.ActiveSheet.SetActiveCell(1, 1)
		fpsData.Focus()
		ExtendRightColumn(fpsData)

		hasModifications = False
	End Sub

	Public Sub New()
		' FormLoad_Routine needs the controls built by InitializeComponent.
		MyBase.New()
		InitializeComponent()
		FormLoad_Routine()
	End Sub

	Private Sub FormLoad_Routine()
		Dim iRow As Integer
		Dim FormLeft As Single
		Dim FormTop As Single
		Dim FormHeight As Single = Me.Height
		Dim FormWidth As Single = Me.Width
		PosForm(FormHeight, FormWidth, FormTop, FormLeft)
		Me.Width = CInt(FormWidth)
		Me.Height = CInt(FormHeight)
		Me.Top = CInt(FormTop)
		Me.Left = CInt(FormLeft)
		' One unit row plus MAXPOINTS data rows.
		fpsData.ActiveSheet.RowCount = MAXPOINTS + 1
		fpsData.Height = GetSpreadHeight(fpsData, MAXDISP)
		Me.Frame1.Top = fpsData.Top + fpsData.Height + MAXDISP
		Me.cmdClose.Top = Me.Frame1.Top + Me.Frame1.Height + 13
		Me.cmdMatch.Top = Me.cmdClose.Top
		Me.cmdClear.Top = Me.cmdMatch.Top
		Me.cmdUnits.Top = Me.cmdClose.Top
		Me.Height = Me.cmdClose.Top + Me.cmdClose.Height + 43

		fpsData.ActiveSheet.SetText(0, 0, "Point")
		For iRow = 1 To MAXPOINTS
			fpsData.ActiveSheet.SetText(iRow, 0, CStr(iRow))
			fpsData.ActiveSheet.Cells(iRow, 0).Locked = True
		Next iRow
		fpsData.ActiveSheet.Cells(0, 1).Locked = True
		fpsData.ActiveSheet.Cells(0, 2).Locked = True

		cboGORUnits.SelectedIndex = 0

		MapEnterKey(fpsData, SpreadActions.MoveToNextRow)
	End Sub

	''' <summary>
	''' Checks one cell after an edit or paste. Header row 0 is ignored. A non-numeric entry is
	''' cleared; a negative temperature or pressure (tested in K and Pa) is refused.
	''' </summary>
	Private Sub fpsData_ChangeEventCode(ByVal pRow As Integer, ByVal pColumn As Integer)
		Dim RowNumber As Integer
		Dim TempBuff As String

		If pRow < 1 Then Exit Sub
		TempBuff = Trim(fpsData.ActiveSheet.GetText(pRow, pColumn))
		If TempBuff = vbNullString Then Exit Sub

		If Not IsNumeric(TempBuff) Then
			MsgBox("Entry must be a number.", MsgBoxStyle.Exclamation, MULTIFLASH)
			fpsData.ActiveSheet.SetText(pRow, pColumn, "")
			fpsData.ActiveSheet.SetActiveCell(pRow, pColumn)
			mLeaveCell = True
		Else
			If pColumn = 1 Then
				If InUnit(2) <> "K" Then UnT(InUnit(2), "K", TempBuff, 0)
				If TempBuff = "*Error*" OrElse MF_CDbl(TempBuff) < 0 Then RowNumber = -1
			ElseIf pColumn = 2 Then
				If InUnit(3) <> "Pa" Then UnP(InUnit(3), "Pa", TempBuff, 0)
				If TempBuff = "*Error*" OrElse MF_CDbl(TempBuff) < 0 Then RowNumber = -2
			End If

			If RowNumber = 0 Then
				mLeaveCell = False
				UnitButtonPressed = True 'prevents the values from the fields from being changed to blanks
			Else
				mLeaveCell = True
				If RowNumber = -1 Then
					MsgBox("Entry for temperature must be postive.", MsgBoxStyle.Exclamation, MULTIFLASH)
				Else
					MsgBox("Entry for pressure must be postive.", MsgBoxStyle.Exclamation, MULTIFLASH)
				End If
				fpsData.ActiveSheet.SetActiveCell(pRow, pColumn)
				fpsData.Focus()
			End If
		End If

		hasModifications = True
	End Sub

	Private Sub fpsData_ClipboardPasted(ByVal sender As Object, ByVal e As ClipboardPastedEventArgs) Handles fpsData.ClipboardPasted
		Dim r As FarPoint.Win.Spread.Model.CellRange
		Dim i, j As Integer
		r = fpsData.ActiveSheet.GetSelection(0)
		If r Is Nothing Then Exit Sub

		For i = r.Column To r.Column + r.ColumnCount - 1
			For j = r.Row To r.Row + r.RowCount - 1
				fpsData_ChangeEventCode(j, i)
			Next
		Next
	End Sub
End Class
