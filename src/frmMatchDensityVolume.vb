' Collects up to twenty experimental points (temperature, pressure, density/volume) for one liquid
' phase, checks them, and sends them as text commands through MFCmdIn for matching, then opens
' frmMatchGraph with the result. The constructor runs FormLoad_Routine, which lays out the grid
' and the density-unit dropdown. Load then runs FormActivate_Routine, which fills the phase list
' and either reloads the grid from the core's match table or converts the values already typed.
' Cell edits and pastes go through fpsData_ChangeEventCode, and cmdMatch_Click runs CheckData
' before building its commands. UnitButtonPressed, mLeaveCell and hasModifications carry state
' between these handlers.
Imports System.Math
Imports Microsoft.VisualBasic.Compatibility
Imports FarPoint.Win.Spread
Friend Class frmMatchDensityVolume
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Number of data rows. Row 0 of the sheet is the unit header, so FormLoad_Routine sets
	''' RowCount to MAXPOINTS + 1.
	''' </summary>
	Const MAXPOINTS As Integer = 20
	''' <summary>
	''' Passed to GetSpreadHeight as the number of visible rows, and also reused as the pixel gap
	''' above Frame1.
	''' </summary>
	Const MAXDISP As Integer = 10
	
	''' <summary>
	''' While True, fpsData_ChangeEventCode skips all checks. fpsData_Enter sets it back to False.
	''' </summary>
	Dim fpsDataLostFocus As Boolean
	Const NSOLN As Integer = 6
	Dim SolutionType(6) As String
	''' <summary>
	''' Phase used for matching. FormActivate_Routine reads it from the core's "PHASE:" line and
	''' uses it to preselect cboPhases; cmdMatch_Click takes it from the combo text.
	''' </summary>
	Dim PhaseNameMatch As String
	''' <summary>
	''' When False, FormActivate_Routine clears the grid and reloads it from the core. When True, it
	''' keeps the grid and converts the temperature and pressure columns to the current units. It is
	''' set True by Units, by Close, by any accepted cell edit, and when the core reports no
	''' experimental values.
	''' </summary>
	Dim UnitButtonPressed As Boolean
	
	''' <summary>
	''' Set by fpsData_ChangeEventCode when an entry is rejected. fpsData_LeaveCell uses it once to
	''' cancel leaving the cell, then clears it.
	''' </summary>
	Dim mLeaveCell As Boolean
	
	''' <summary>
	''' Set by every cell change that gets past the empty-cell test. It is cleared by Clear, Match
	''' and FormActivate_Routine, and FormClosing asks before discarding it.
	''' </summary>
	Dim hasModifications As Boolean = False

    ''' <summary>
    ''' Scans rows 1 to MAXPOINTS, columns 1 to 3, and stops at the first problem. pRowNo holds a
    ''' row number for a non-numeric cell, or -1, -2 or -3 for a bad temperature, pressure or
    ''' density/volume. Cancel is True when any problem was found.
    ''' </summary>
    Private Sub CheckData(ByRef Cancel As Boolean)
		Dim pLowerBound As Double
		Dim iRow, pRowNo As Integer
		Dim xvar As Object
		Dim Source As String

        pRowNo = 0
	For iRow = 1 To MAXPOINTS
	    xvar = fpsData.ActiveSheet.GetText(iRow, 1)
        If IsError(xvar) Then
            pRowNo = iRow
            Exit For
        End If

        ' Empty cells compare equal to Nothing and are skipped, so partly filled rows pass here;
        ' cmdMatch_Click catches them later.
        If Not xvar = Nothing Then
            If Not IsNumeric(xvar) Then
                pRowNo = iRow
                Exit For
            Else
                ' Source is passed through UnT from the form's temperature unit to "K", and the
                ' sign test applies to whatever Source holds afterwards. A "*Error*" result counts
                ' as a bad temperature.
                Source = fpsData.ActiveSheet.GetText(iRow, 1)
                'Store the data in correct units
                If (InUnit(2) <> "K") Then UnT(InUnit(2), "K", Source, 0)
                'Check it's a good number
                If Source <> "*Error*" Then
                    pLowerBound = MF_CDbl(Source)
                    If pLowerBound < 0 Then
                        pRowNo = -1
                        Exit For
                    End If
                Else
                    If Source = "*Error*" Then
                        pRowNo = -1
                        Exit For
                    End If
                End If
            End If
        End If

        xvar = fpsData.ActiveSheet.GetText(iRow, 2)

        If IsError(xvar) Then
            pRowNo = iRow
            Exit For
        Else
            If Not xvar = Nothing Then
                If Not IsNumeric(xvar) Then
                    pRowNo = iRow
                    Exit For

                Else
                    ' Same pattern as temperature, with UnP converting to "Pa" and failures
                    ' reported as -2.
                    Source = fpsData.ActiveSheet.GetText(iRow, 2)

                    'Store the data in correct units
                    If (InUnit(3) <> "Pa") Then UnP(InUnit(3), "Pa", Source, 0)
                    'Check it's a good number
                    If Source <> "*Error*" Then
                        pLowerBound = MF_CDbl(Source)
                        If pLowerBound < 0 Then
                            pRowNo = -2
                            Exit For
                        End If
                    Else
                        If Source = "*Error*" Then
                            pRowNo = -2
                            Exit For
                        End If
                    End If
                End If
            End If
        End If

        xvar = Nothing

        xvar = fpsData.ActiveSheet.GetText(iRow, 3)

        If IsError(xvar) Then
            pRowNo = iRow
            Exit For
        Else
            If Not xvar = Nothing Then
                If Not IsNumeric(xvar) Then
                    pRowNo = iRow
                    Exit For

                Else
                    ' The density/volume column gets no unit conversion; only its sign is tested.
                    Source = fpsData.ActiveSheet.GetText(iRow, 3)
                    pLowerBound = MF_CDbl(Source)
                    If pLowerBound < 0 Then
                        pRowNo = -3
                        Exit For
                    End If
                End If

            End If

        End If
	Next iRow
	
	' Negative codes choose the field-specific message. A positive row number gives the generic
	' "must be a number" message. Focus returns to the grid, but the active cell is not moved.
	If Abs(pRowNo) > 0 Then
		If pRowNo = -1 Then
			MsgBox("Entry for temperature must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
			fpsData.Focus()
			Cancel = True
		ElseIf pRowNo = -2 Then 
			MsgBox("Entry for pressure must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
			fpsData.Focus()
			Cancel = True
        ElseIf pRowNo = -3 Then 'density/volume check
            MsgBox("Entry for density/volume must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
            fpsData.Focus()
            Cancel = True
        Else 
            MsgBox("Entry must be a number.", MsgBoxStyle.Exclamation, "Multiflash")
            fpsData.Focus()
			Cancel = True
		End If
		Exit Sub
    Else
        Cancel = False
    End If

	End Sub
    ''' <summary>
    ''' clears in input cell ov the spread sheet after the clear button is clicked.
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        ' Erases the core's volume match table first, then clears the local inputs so the form and
        ' the core agree.
        Dim Msg As String
        Me.Cursor = Cursors.WaitCursor
        Msg = "Match table volumes erase;"
        MFCmdIn(Msg, 0, 0)
	Me.Cursor = Cursors.Default
	
	' False makes the next FormActivate_Routine clear the grid and reload from the core rather
	' than convert values.
	UnitButtonPressed = False
    txtTMin.Text = ""
    txtTMax.Text = ""
    txtPMin.Text = ""
    txtPMax.Text = ""
    txtVMin.Text = ""
    txtVMax.Text = ""
	
	'clear the values from the grid as well
	fpsData.ActiveSheet.ClearRange(1, 1, fpsData.ActiveSheet.RowCount, fpsData.ActiveSheet.ColumnCount, False)

    hasModifications = False

    End Sub
    ''' <summary>
    ''' close the form after clicking the close button
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' Leaves the typed grid values in place for the next opening. FormClosing hides the form
        ' rather than closing it unless ClearOptionSelected is set.
        UnitButtonPressed = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Sends the entered data points for matching and shows the result.
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>

    Private Sub cmdMatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMatch.Click
        Dim Cancel As Boolean
        ' Stops before any core command if a cell is non-numeric or negative.
        CheckData(Cancel)
        If Cancel Then Exit Sub
	
	Dim outBulkPhasesList, matchPart As Integer
	Dim outboxPhaseExist As Integer
	Dim outboxTPSource As Integer
	Dim Msg As String
	Dim iDisable(200), ComputedStatus As String
	Dim LowerBound(200) As String
	Dim Disabled(200) As Boolean
	Dim RetCode As Boolean
	Dim FractionsFound As Boolean
    Dim outboxPDSource As Integer
    Dim PDsCalculated As Boolean
    Dim CorrectUnits As Double

    'Check that Physical Properties are calculated
    ' for the phases
    CheckPDs(PDsCalculated, 1)
    If Not PDsCalculated Then Exit Sub
	
	' The density/volume unit is whatever the header combo cell in column 3 currently shows.
	gDenVolUnit = Trim(fpsData.ActiveSheet.GetText(0, 3))
	
	Dim GoodCell, CountInputCells, RowCnt As Integer
	Dim iRow, ColCnt As Integer
	Dim VTvalue, PValue, VDvalue, PString, TPString, UnitString As String
	
	' Builds three space-separated value lists in the form's display units. For example, rows
	' (300, 100000, 800) and (310, 200000, 790) give "temperatures  300  310". The doubled space
	' comes from Str's leading blank for positive numbers.
	GoodCell = 0
	CountInputCells = 0
	TPString = "temperatures"
	PString = "pressures"
	UnitString = "Volume " & gDenVolUnit
	For iRow = 1 To MAXPOINTS
		VTvalue = Trim(fpsData.ActiveSheet.GetText(iRow, 1))
		PValue = Trim(fpsData.ActiveSheet.GetText(iRow, 2))
		VDvalue = Trim(fpsData.ActiveSheet.GetText(iRow, 3))
		
		' A row counts only when its temperature is filled, and then pressure and density/volume
		' must be filled too. A row with pressure or volume but no temperature is also rejected.
		' Blank rows in between are skipped, not treated as the end.
		If Len(VTvalue) <> 0 Then
            If (Len(PValue) = 0) Or (Len(VDvalue) = 0) Then
                GoodCell = iRow
                Exit For
            End If

            CorrectUnits = MF_CDbl(VTvalue)
			TPString = TPString & " " & Str(CorrectUnits)
			
			CorrectUnits = MF_CDbl(PValue)
			PString = PString & " " & Str(CorrectUnits)

            CorrectUnits = MF_CDbl(VDvalue)
			UnitString = UnitString & " " & Str(CorrectUnits)
			
			CountInputCells = CountInputCells + 1
        Else
            If (Len(PValue) <> 0) Or (Len(VDvalue) <> 0) Then
                GoodCell = iRow
                Exit For
            End If
        End If
	Next iRow
	
	'model to data entries
	TPString = TPString & ";"
	PString = PString & ";"
    UnitString = UnitString & ";"
	' GoodCell is the first incomplete row; the cursor is moved there.
	If GoodCell > 0 Then
        MsgBox("Each data point must contain a value for temperature, pressure and density/volume.", MsgBoxStyle.Exclamation, "Multiflash")
        fpsData.ActiveSheet.SetActiveCell(GoodCell, 1)
		fpsData.Focus()
		Exit Sub
	ElseIf CountInputCells = 0 Then 
		MsgBox("You must enter at least one data point.", MsgBoxStyle.Exclamation, "Multiflash")
		fpsData.ActiveSheet.SetActiveCell(1, 1)
		fpsData.Focus()
		Exit Sub
	End If
	
	iRow = cboPhases.SelectedIndex
	' SelectedIndex is -1 only when FormActivate_Routine added no phases to the combo.
	If iRow < 0 Then
        MsgBox("There are no fluid phases defined - cannot proceed with matching.", MsgBoxStyle.Exclamation, "Multiflash")
        Exit Sub
    Else
        PhaseNameMatch = cboPhases.Text
    End If

    'Do the components have input data
    iRow = 1
    ' This call fills outboxPhaseExist, the Disabled flags, the LowerBound text entries and
    ' RetCode. The entries not flagged Disabled are listed to the user below.
    MFCheckComponentBeforeMatch(iRow, outboxPhaseExist, LowerBound, iDisable, Disabled, RetCode, FractionsFound)

    If Not FractionsFound Then
        Msg = "Petroleum fractions are missing, " & vbCrLf & "density/volume matching terminated."
        MsgBox(Msg, MsgBoxStyle.Exclamation, "Multiflash")
        Exit Sub
    End If
	
	If RetCode Then
		Msg = ""
		GoodCell = 0
		CountInputCells = 0
		For iRow = 1 To outboxPhaseExist
			RowCnt = Len(Msg)
			' Inserts a line break once more than 25 characters have built up since the last
			' break, because CInt rounds to even. For example, 26 characters gives 0.52, which
			' rounds to 1 and breaks; 25 gives 0.5, which rounds to 0 and does not.
			ColCnt = CInt((RowCnt - GoodCell) / 50)
			If ColCnt > 0 Then
				GoodCell = RowCnt
				Msg = Trim(Msg) & vbCrLf
			End If
			If Not Disabled(iRow) Then
				Msg = Msg & " " & Trim(LowerBound(iRow)) & ","
				CountInputCells = CountInputCells + 1
			End If
		Next iRow
		Msg = Trim(Msg)
        GoodCell = Len(Msg)
		' Searching from the last character finds a trailing comma only, which is then cut off.
		iRow = InStr(GoodCell, Msg, ",")
        If iRow > 0 Then Msg = Mid(Msg, 1, GoodCell - 1)
        ' CountInputCells picks the singular or plural wording.
        If CountInputCells <= 1 Then
            Msg = "The Component: " & Msg & " is ignored in the matching."
        Else
            Msg = "The Components: " & Msg & " are ignored in the matching."
        End If
        MsgBox(Msg, MsgBoxStyle.Exclamation, "Multiflash")
    End If

    'Okay, now build the command with the values from the spreadsheet
    Msg = "match table volume info " & PhaseNameMatch & " "
	Msg = Msg & TPString & PString & UnitString & ";;"
    Me.Cursor = Cursors.WaitCursor
    MFCmdIn(Msg, outboxPDSource, matchPart)
	Me.Cursor = Cursors.Default
	
	'Check that the table has been filled
	Msg = "Show match table volume;"
    Me.Cursor = Cursors.WaitCursor
    MFCmdIn(Msg, outBulkPhasesList, matchPart)
	Me.Cursor = Cursors.Default

	'Let's show the output
	frmMatchGraph.OpenParameter = "Density/Volume"
	' Called after the table is shown and before the match command below, so the values it stores
	' come from before matching.
	frmMatchGraph.StoreCalculated_Unmatched()
	
	' Runs the match itself with the same three value lists and phase.
	Msg = "match table volume " & PhaseNameMatch & " " & TPString & PString & UnitString & ";;"
    Me.Cursor = Cursors.WaitCursor
    MFCmdIn(Msg, outboxTPSource, matchPart)
    Me.Cursor = Cursors.Default
	
	UnitButtonPressed = False
    iRow = 1
    ComputedStatus = "Missing"
    DispOut(Msg, iRow, ComputedStatus)

    'Output added to "Missing"
    If outboxTPSource <= 0 Then

        Msg = "Show match table volume;"
        Me.Cursor = Cursors.WaitCursor
        MFCmdIn(Msg, outboxPDSource, matchPart)
        Me.Cursor = Cursors.Default

        'Show the table
        If outboxPDSource <= 0 Then
            ' The graph opens only if the core output names an isobar or isotherm plot; otherwise
            ' the user is told why nothing is shown.
            If InStr(MFOutputText, "TYPE OF PLOT: ISOBAR") > 0 Or InStr(MFOutputText, "TYPE OF PLOT: ISOTHERM") > 0 Then
                frmMatchGraph.ShowDialog()
                frmMatchGraph.Dispose()
                ' UnitButtonPressed was set False above, so this reloads the grid from the core's
                ' matched table.
                FormActivate_Routine() 'Write current stuff to screen, if open from menu
            Else
                MsgBox("MF output does not contain ISOTHERM or ISOBAR to be plotted.", MsgBoxStyle.Exclamation, "Multiflash")
            End If
        End If
    End If

	' Called only when the earlier component check reported RetCode, passing the same component
	' count.
	If RetCode Then RestoreComponentAmountAfterMatch(outboxPhaseExist, RetCode)

    hasModifications = False

    End Sub
    ''' <summary>
    ''' checks the entered data and opens the units dialog.
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub cmdUnits_Click( eventSender As Object,  eventArgs As EventArgs) Handles cmdUnits.Click
        Dim Cancel As Boolean
        ' Checks the data before the units dialog, so invalid cells are never converted.
        CheckData(Cancel)
        If Cancel Then
            Exit Sub
        End If
        ' Tells the next FormActivate_Routine to convert the existing grid values into the new
        ' units instead of clearing them.
        UnitButtonPressed = True
        DisplayUnitsForm()
    End Sub
	
	Private Sub fpsData_Change(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsData.Change
        fpsData_ChangeEventCode(eventArgs.Row, eventArgs.Column)
    End Sub

    ''' <summary>
    ''' deletes the selected data from the grid if the DEL key is pressed.
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub fpsData_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fpsData.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Delete Then
            DeleteGridData(fpsData)
        End If
    End Sub
    ''' <summary>
    ''' marks that the spread sheet has the focus.
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub fpsData_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles fpsData.Enter
        fpsDataLostFocus = False
    End Sub

    ''' <summary>
    ''' keeps the focus in the cell if its entry was rejected.
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub fpsData_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles fpsData.LeaveCell
        ' Cancels the move once after a rejected entry, keeping the cursor in that cell, then
        ' resets the flag so later moves work.
        eventArgs.Cancel = mLeaveCell
        mLeaveCell = False
    End Sub
    ''' <summary>
    ''' sets the focus on the spread sheet and shows the popup menu on a right click.
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub fpsData_MouseUpEvent(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsData.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            fpsData.Focus()
            ShowPopupMenu(eventSender, eventArgs)
        End If
    End Sub
    ''' <summary>
    ''' calls the required routines to open the density/volume matching
    ''' window.
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Public Sub frmMatchDensityVolume_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FormActivate_Routine()
    End Sub

    ''' <summary>
    ''' Unless ClearOptionSelected is set, the close is always cancelled and the form is hidden.
    ''' Unsaved edits trigger an OK/Cancel prompt first, and Cancel there leaves the form open and
    ''' visible. UnitButtonPressed is reset only when the form really closes.
    ''' </summary>
    Private Sub frmMatchDensityVolume_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not ClearOptionSelected Then
            If hasModifications Then
                Dim ret As Integer
                ret = MsgBox("Match was operation not performed. The entered values will not be saved. Proceed?", MsgBoxStyle.OkCancel, "Multiflash")
                If ret = MsgBoxResult.Cancel Then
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
    ''' Refreshes the whole form from the core: phase list, unit headers, range boxes and, when the
    ''' grid is not holding user edits, the experimental points from the core's match table. It runs
    ''' on Load and again after the graph is closed.
    ''' </summary>
    Public Sub FormActivate_Routine()

        Dim iRow, nrows, currPindex As Integer
        Dim Msg As String
        Dim RetVal As Integer
        Dim CurrentTempUnit, CurrentPressUnit, valueText As String
        Dim MFOutput As String
        Dim startPos, endPos As Integer
        Dim VolumeUnit As String

        'Currently supporting non aqueous phases without asphaltene
        Dim currentPhaseCounter As Int32 = 0
        Dim defaultPhaseIndex As Int32 = 0

        'This section loads the phase list box
        MFGetPDsEx()

        ' Index 0 is always "OVERALL". Liquid phases follow, except those whose key component is
        ' one of the three excluded identifiers. For example, liquids A and C with a vapour B
        ' between them and PhaseNameMatch "C" give defaultPhaseIndex 2, which is C's combo index.
        cboPhases.Items.Clear()
        If gNPD > 0 Then
            'This kind of information should come from the core dll and be 
            'provided by C++ routines, not throughout the Vb routines.
            cboPhases.Items.Add("OVERALL")
            For iRow = 1 To gNPD
                If gPDPhaseType(iRow) = "LIQUID" Then
                    If (gPDKeyComp(iRow) <> "ASPHALTENE" And _
                        gPDKeyComp(iRow) <> "WATER" And gPDKeyComp(iRow) <> "007732-18-5") Then 'we dont want solids or water in the phases' list
                        currentPhaseCounter += 1
                        cboPhases.Items.Add(gPDName(iRow))
                        If gPDName(iRow) = PhaseNameMatch Then defaultPhaseIndex = currentPhaseCounter
                    End If 'hydrocarbon
                End If
            Next iRow

            cboPhases.SelectedIndex = defaultPhaseIndex 'use the value stored in core

        End If 'no of phases > 0

        Dim Temp As Double

        'First, get the current temperature and pressure information
        'so we can convert to the current MATCH units
        CurrentTempUnit = Trim(fpsData.ActiveSheet.GetText(0, 1))
        CurrentPressUnit = Trim(fpsData.ActiveSheet.GetText(0, 2))
        gDenVolUnit = Trim(fpsData.ActiveSheet.GetText(0, 3))

        'Get the current match table data
        Msg = "Show match table volume info;"
        MFCmdIn(Msg, RetVal, currPindex)
        MFOutput = GetNewMFOutput(True, True)

        'Get the current selection if there is one
        startPos = InStr(MFOutput, "PHASE:")
        ' Takes the text after "PHASE:" up to the end of that line as the phase name, and selects
        ' it in the combo if it is listed.
        If startPos > 0 Then
            endPos = InStr(startPos, MFOutput, vbCrLf)
            PhaseNameMatch = Trim(Mid(MFOutput, startPos + Len("PHASE:"), endPos - (startPos + Len("PHASE:"))))
        End If
        For iRow = 0 To cboPhases.Items.Count - 1
            If PhaseNameMatch = Compatibility.VB6.GetItemString(cboPhases, iRow) Then
                cboPhases.SelectedIndex = iRow
                Exit For
            End If
        Next iRow

        nrows = 0
        ' The number after "EXPERIMENTAL VALUES:" gives the count of stored points; it stays 0
        ' when the line is absent.
        startPos = InStr(MFOutput, "EXPERIMENTAL VALUES:")
        If startPos > 0 Then
            endPos = InStr(startPos, MFOutput, vbCrLf)
            nrows = CInt(Trim(Mid(MFOutput, startPos + Len("EXPERIMENTAL VALUES:"), endPos - (startPos + Len("EXPERIMENTAL VALUES:")))))
        End If

        'Set the unit button pressed = true if there are no exp values.
        'This will mean there are no units to interconvert later.
        If nrows = 0 Then UnitButtonPressed = True
        'We want to convert the input data from the core to the units on the form
        If Not UnitButtonPressed Then
            'Set empty data in the grid to blank
            fpsData.ActiveSheet.ClearRange(1, 1, fpsData.ActiveSheet.RowCount, fpsData.ActiveSheet.ColumnCount, False)
        Else
            'Convert any input data
            For iRow = 1 To MAXPOINTS
                'Temperature
                If CurrentTempUnit <> InUnit(2) Then
                    valueText = fpsData.ActiveSheet.GetText(iRow, 1)
                    If Len(valueText) Then
                        UnT(CurrentTempUnit, InUnit(2), valueText, 0)
                        Temp = MF_CDbl(valueText)
                        Temp = Round(Temp, 5)
                        fpsData.ActiveSheet.SetText(iRow, 1, MF_CStr(Trim(Temp)))
                    End If
                End If

                'Pressure
                If CurrentPressUnit <> InUnit(3) Then
                    valueText = fpsData.ActiveSheet.GetText(iRow, 2)
                    If Len(valueText) Then
                        UnP(CurrentPressUnit, InUnit(3), valueText, 0)
                        Temp = MF_CDbl(valueText)
                        Temp = Round(Temp, 5)
                        fpsData.ActiveSheet.SetText(iRow, 2, MF_CStr(Trim(Temp)))
                    End If
                End If
            Next iRow
        End If

        'Now reset the unit headings.
        'It is possible that the values are not changed but the
        'unit label may have changed from the core.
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

        ' The range text boxes get the same unit conversion as the grid, and the labels show the
        ' unit now in force.
        If CurrentTempUnit <> InUnit(2) Then
            valueText = Trim(txtTMin.Text)
            If Len(valueText) Then
                UnT(CurrentTempUnit, InUnit(2), valueText, 0)
                Temp = MF_CDbl(valueText)
                Temp = Round(Temp, 5)
                txtTMin.Text = MF_CStr(Trim(Temp))
            End If
            valueText = Trim(txtTMax.Text)
            If Len(valueText) Then
                UnT(CurrentTempUnit, InUnit(2), valueText, 0)
                Temp = MF_CDbl(valueText)
                Temp = Round(Temp, 5)
                txtTMax.Text = MF_CStr(Trim(Temp))
            End If
            lblTemp.Text = "T / " & InUnit(2)
        ElseIf Trim(CurrentTempUnit) <> "" Then
            lblTemp.Text = "T / " & CurrentTempUnit
        Else
            lblTemp.Text = "T / K"
        End If

        If CurrentPressUnit <> InUnit(3) Then
            valueText = Trim(txtPMin.Text)
            If Len(valueText) Then
                UnP(CurrentPressUnit, InUnit(3), valueText, 0)
                Temp = MF_CDbl(valueText)
                Temp = Round(Temp, 5)
                txtPMin.Text = MF_CStr(Trim(Temp))
            End If
            valueText = Trim(txtPMax.Text)
            If Len(valueText) Then
                UnP(CurrentPressUnit, InUnit(3), valueText, 0)
                Temp = MF_CDbl(valueText)
                Temp = Round(Temp, 5)
                txtPMax.Text = MF_CStr(Trim(Temp))
            End If
            lblPress.Text = "P / " & InUnit(3)
        ElseIf Trim(CurrentPressUnit) <> "" Then
            lblPress.Text = "P / " & CurrentPressUnit
        Else
            lblPress.Text = "P / Pa"
        End If

        lblVol.Text = "Volume / " & gDenVolUnit

        ' Reloads from the core only when the grid is not holding user values. If the core has
        ' more points than the grid has rows, nothing is loaded.
        If nrows > 0 And Not UnitButtonPressed Then
            If nrows > MAXPOINTS Then
                MsgBox("MF output contains more Experimental Values than the rows available in the grid which is " & MAXPOINTS & ".", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            End If
            startPos = InStr(MFOutput, "Volume(exp)/")
            ' The unit after "Volume(exp)/" replaces the header combo value and gDenVolUnit when
            ' it differs.
            If startPos > 0 Then
                endPos = InStr(startPos, MFOutput, vbCrLf)
                VolumeUnit = Trim(Mid(MFOutput, startPos + Len("Volume(exp)/"), endPos - (startPos + Len("Volume(exp)/"))))
                If gDenVolUnit <> VolumeUnit Then
                    lblVol.Text = "Density(volume) / " & VolumeUnit
                    gDenVolUnit = VolumeUnit
                End If
                fpsData.ActiveSheet.Cells(0, 3).Value = VolumeUnit
            End If

            ' Skips past the line whose end endPos marks: the "Volume(exp)/" line when found,
            ' otherwise the "EXPERIMENTAL VALUES:" line.
            MFOutput = Mid(MFOutput, endPos + 2)
            For iRow = 1 To nrows
                startPos = InStr(MFOutput, vbCrLf)
                ' Each data line is read by fixed character positions. Characters 8 to 26 are
                ' temperature, 29 to 47 are pressure, and from 50 to the line end is
                ' density/volume. Temperature and volume are rounded to 5 decimals; pressure is
                ' not.
                valueText = Trim(Mid(MFOutput, 8, 19))

                If Len(valueText) Then
                    Temp = MF_CDbl(valueText)
                    Temp = Round(Temp, 5)
                    fpsData.ActiveSheet.SetText(iRow, 1, CStr(Temp))
                End If
                valueText = Trim(Mid(MFOutput, 29, 19))

                If Len(valueText) Then
                    Temp = MF_CDbl(valueText)
                    fpsData.ActiveSheet.SetText(iRow, 2, CStr(Temp))
                End If

                'The density/volume comes at the third column after the unit
                'for the background information
                valueText = Trim(Mid(MFOutput, 50, startPos - 50))

                If Len(valueText) Then
                    Temp = MF_CDbl(valueText)
                    Temp = Round(Temp, 5)
                    fpsData.ActiveSheet.SetText(iRow, 3, CStr(Temp))
                End If
                MFOutput = Mid(MFOutput, startPos + 2)
            Next iRow

            ' Rows past the loaded points are blanked so no older values remain below them.
            For iRow = nrows + 1 To MAXPOINTS
                fpsData.ActiveSheet.SetText(iRow, 1, "")
                fpsData.ActiveSheet.SetText(iRow, 2, "")
                fpsData.ActiveSheet.SetText(iRow, 3, "")
            Next iRow
        End If
        fpsData.ActiveSheet.SetActiveCell(1, 1)
        fpsData.Focus()
        ' ExtendRightColumn is called only after the grid content has been set.
        ExtendRightColumn(fpsData)

        hasModifications = False

    End Sub
    ''' <summary>
    ''' initializes the form and sets up the spread sheet.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' FormLoad_Routine needs the controls that InitializeComponent creates.
        FormLoad_Routine()
    End Sub

    ''' <summary>
    ''' takes necessasry steps to set the height and width of the input sap sheet
    ''' as well as the uits to be shown.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FormLoad_Routine()
		
        Dim MaxDropCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        PhaseNameMatch = vbNullString

        Dim iRow, IuDen As Integer
        Dim tempList() As String
        Dim UnitName As String
        Dim FormLeft As Single
        Dim FormTop As Single
        Dim FormHeight As Single = Me.Height
        Dim FormWidth As Single = Me.Width
        PosForm(FormHeight, FormWidth, FormTop, FormLeft)
        Me.Width = CInt(FormWidth)
        Me.Height = CInt(FormHeight)
        Me.Top = CInt(FormTop)
        Me.Left = CInt(FormLeft)
        ' One header row plus MAXPOINTS data rows.
        fpsData.ActiveSheet.RowCount = 21
        ' The grid height sets where the frame and the row of buttons go; the form height is then
        ' fitted to the buttons.
        fpsData.Height = GetSpreadHeight(fpsData, MAXDISP)
        Me.Frame1.Top = fpsData.Top + fpsData.Height + MAXDISP
        Me.cmdClose.Top = Me.Frame1.Top + Me.Frame1.Height + 13
        Me.cmdMatch.Top = Me.cmdClose.Top
		Me.cmdClear.Top = Me.cmdMatch.Top
		Me.cmdUnits.Top = Me.cmdClose.Top
		Me.Height = Me.cmdClose.Top + Me.cmdClose.Height + 43
		
		fpsData.ActiveSheet.SetText(0, 0, "Point")
		For iRow = 1 To MAXPOINTS
            ' Column 0 shows locked point numbers 1 to MAXPOINTS.
            fpsData.ActiveSheet.SetText(iRow, 0, CStr(iRow))
            fpsData.ActiveSheet.Cells(iRow, 0).Locked = True
        Next iRow
        fpsData.ActiveSheet.SetActiveCell(0, 3)

        ' Builds the dropdown from the density/volume unit names. pressIndex is the zero-based
        ' position of InUnit(4). For example, with three units and InUnit(4) equal to the second
        ' name, pressIndex is 1 and gDenVolUnit becomes UNames(2, 4). A match on the first name,
        ' or no match, leaves pressIndex 0 and gDenVolUnit unchanged.
        IuDen = NUnits(4)
        ReDim tempList(IuDen - 1)
        Dim pressIndex As Int32 = 0
        For iRow = 1 To IuDen
            UnitName = Trim(UNames(iRow, 4))
            tempList(iRow - 1) = tempList(iRow - 1) & UnitName
            If InUnit(4) = UnitName Then pressIndex = iRow - 1
        Next iRow

        If pressIndex > 0 Then gDenVolUnit = Trim(UNames(pressIndex + 1, 4))

        MaxDropCellType1.Items = tempList
        'Set the initial list value
        fpsData.ActiveSheet.Cells(0, 3).CellType = MaxDropCellType1
        ' The header cell shows the unit at pressIndex, which cmdMatch_Click later reads back as
        ' gDenVolUnit.
        fpsData.ActiveSheet.Cells(0, 3).Value = MaxDropCellType1.Items(pressIndex)

        ' Enter moves down a row, one data point per row.
        MapEnterKey(fpsData, SpreadActions.MoveToNextRow)
    End Sub

	''' <summary>
	''' Checks one cell after an edit or paste. Empty text is ignored. Non-numeric text is erased
	''' and the cursor is held in the cell. Temperature and pressure are run through UnT and UnP
	''' before the sign test, and density/volume is tested as typed. Columns other than 1 to 3 are
	''' accepted without checks.
	''' </summary>
	Private Sub fpsData_ChangeEventCode(ByVal pRow As Integer, ByVal pColumn As Integer)
		Dim GridValue As Double
		Dim RowNumber As Integer
		Dim TempBuff As String
        Dim iRow, iCol As Integer
        If fpsDataLostFocus Then Exit Sub
        If pRow < 1 Then Exit Sub
        Dim xvar As Object = Nothing

        xvar = fpsData.ActiveSheet.GetText(pRow, pColumn)
        If Trim(xvar) = vbNullString Then Exit Sub

		If Not IsNumeric(xvar) Then
			MsgBox("Entry must be a number.", MsgBoxStyle.Exclamation, "Multiflash")

            fpsData.ActiveSheet.SetText(pRow, pColumn, "")
            fpsData.ActiveSheet.SetActiveCell(pRow, pColumn)
			mLeaveCell = True
		Else
		
		'Store the data in correct units
        TempBuff = xvar
        iCol = pColumn
        iRow = pRow
        Select Case iCol
            Case 1

                If InUnit(2) <> "K" Then UnT(InUnit(2), "K", TempBuff, 0)
		
			'Check it's a good number
                If TempBuff <> "*Error*" Then
                    GridValue = MF_CDbl(TempBuff)
                    If GridValue < 0 Then RowNumber = -1
                Else
                    If TempBuff = "*Error*" Then RowNumber = -1
                End If

            Case 2

                If InUnit(3) <> "Pa" Then UnP(InUnit(3), "Pa", TempBuff, 0)
                'Check it's a good number
                If TempBuff <> "*Error*" Then
                    GridValue = MF_CDbl(TempBuff)
                    If GridValue < 0 Then RowNumber = -2
                Else
                    If TempBuff = "*Error*" Then RowNumber = -2
                End If

            Case 3

                GridValue = MF_CDbl(TempBuff)
                If GridValue < 0 Then RowNumber = -3

        End Select

		If RowNumber = 0 Then
			mLeaveCell = False
            ' Any accepted edit makes the next FormActivate_Routine keep and convert the grid
            ' instead of wiping it.
            UnitButtonPressed = True 'prevents the values from the fields from being changed to blanks
		Else
			' mLeaveCell makes fpsData_LeaveCell block leaving the rejected cell.
			mLeaveCell = True
			If RowNumber = -1 Then
                MsgBox("Entry for temperature must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
            ElseIf RowNumber = -2 Then
                MsgBox("Entry for pressure must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
            ElseIf RowNumber = -3 Then
                MsgBox("Entry for density/volume must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
            End If

            fpsData.ActiveSheet.SetActiveCell(pRow, pColumn)
            fpsData.Focus()
        End If
        End If

        ' Reached by both accepted and rejected entries; only the early exits for empty text, row
        ' 0 or lost focus skip it.
        hasModifications = True

    End Sub

    ''' <summary>
    ''' Re-runs the single-cell check on each cell of the first selection, column by column. Each
    ''' bad pasted cell shows its own message.
    ''' </summary>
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

    Private Sub fpsData_ComboCloseUp(sender As Object, eventArgs As EditorNotifyEventArgs) Handles fpsData.ComboCloseUp
        Dim TempBuff As Object = Nothing
        ' The header row holds the only combo cell, so closing the dropdown changes the volume
        ' label to the newly chosen unit.
        TempBuff = fpsData.ActiveSheet.ActiveCell.Value
        lblVol.Text = "Density(volume) / " & TempBuff
    End Sub

    ''' <summary>
    ''' Alternates ClipboardPasting handling between two calls.
    ''' </summary>
    Dim mClipBoardPasting As Boolean

    Private Sub fpsData_ClipboardPasting(sender As Object, e As FarPoint.Win.Spread.ClipboardPastingEventArgs) Handles fpsData.ClipboardPasting
        ' On the first event the default paste is marked handled and a paste with the given
        ' options is started instead. The next event finds the flag set, resets it and leaves that
        ' paste unhandled.
        If Not mClipBoardPasting Then
            e.Handled = True
            mClipBoardPasting = True

            fpsData.ActiveSheet.ClipboardPaste(CType(5, FarPoint.Win.Spread.ClipboardPasteOptions))
        Else
            mClipBoardPasting = False
        End If

    End Sub
End Class
