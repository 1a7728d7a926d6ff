' Collects up to 20 experimental temperature, pressure and wax-amount points in a grid, has the
' Multiflash engine match its wax model to them, and shows the result on the match graph form.
' Cell edits are checked one at a time by fpsData_ChangeEventCode, and cmdMatch_Click checks the
' whole grid again through CheckData before it sends anything. cmdMatch_Click then builds
' space-separated value lists, stores them with an "info" command, snapshots the unmatched curve
' and runs the real match. FormActivate_Routine does the reverse: it reads stored points back from
' the engine's "info" output, or it converts the values already in the grid when the display units
' have changed. The shared flag mbUnitButtonPressed decides which of those two paths it takes, and
' hasModifications decides whether closing asks for confirmation.
Option Strict Off
Option Explicit On
Friend Class frmMatchWax
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number of data rows in the grid. FormLoad_Routine also uses it as the pixel gap between the
    ''' grid and the buttons.
    ''' </summary>
    Private Const MAXPOINTS As Integer = 20
	Private Const MAXDISP As Integer = 10
	''' <summary>
	''' DATA_START and DATA_END are 1-based row numbers, so the 0-based grid calls subtract 1. Sheet
	''' row 0 is the header holding the unit labels and the mass/mole combo. DATA_END - DATA_START +
	''' 1 equals MAXPOINTS.
	''' </summary>
	Private Const DATA_START As Integer = 2
	Private Const DATA_END As Integer = 21
    Private Const MASSBASIS As String = "Mass %"
    Private Const MOLEBASIS As String = "Mole %"
	''' <summary>
	''' Set by the change validation when an entry is rejected. fpsData_LeaveCell reads it once to
	''' cancel moving off the cell, then resets it.
	''' </summary>
	Dim mLeaveCell As Boolean
	''' <summary>
	''' While True, fpsData_ChangeEventCode returns at once. Entering the grid resets it.
	''' </summary>
	Dim fpsDataLostFocus As Boolean
	''' <summary>
	''' When True, FormActivate_Routine keeps the grid contents and converts their units instead of
	''' clearing them and reloading from the engine.
	''' </summary>
	Dim mbUnitButtonPressed As Boolean

	''' <summary>
	''' Flips on each ClipboardPasting event, so the re-issued paste can be told apart from the
	''' user's original one.
	''' </summary>
	Dim mClipBoardPasting As Boolean
	''' <summary>
	''' Set by any non-blank cell change. It is cleared after a match, a clear, or a reload, and
	''' FormClosing asks for confirmation while it is set.
	''' </summary>
	Dim hasModifications As Boolean = False


	''' <summary>
	''' Scans data rows 2 to 21, checking columns 1 to 3 in turn, and stops at the first problem. A
	''' positive ErrFlag is the row of a non-numeric entry, while -1, -2 and -3 mean a negative
	''' temperature, pressure or wax amount. Blank cells are skipped.
	''' </summary>
	Private Sub CheckData(ByRef Cancel As Boolean)

		Dim Value As Double
		Dim RowNum As Integer
        Dim ErrFlag As Integer = 0

		For RowNum = DATA_START To DATA_END

            Dim sv As Object = Nothing

            sv = fpsData.ActiveSheet.GetText(RowNum - 1, 1)

			If IsError(sv) Then
                ErrFlag = RowNum
                Exit For
            End If

			' With Option Strict Off, a blank string compares equal to Nothing, so empty cells
			' skip the checks.
			If sv <> Nothing Then
				If IsNumeric(sv) = False Then
                    ErrFlag = RowNum
                    Exit For
                Else
                    Dim InValue As String
                    InValue = fpsData.ActiveSheet.GetText(RowNum - 1, 1)

                    ' The sign is checked in absolute units. For example, -10 entered in a
                    ' Celsius-type unit becomes about 263 K and passes, while a value below
                    ' absolute zero becomes negative and is rejected.
                    If InUnit(2) <> "K" Then
                        MFUnitConv.UnT(InUnit(2), "K", InValue, 0)
                    End If


                    ' A conversion result of "*Error*" is reported with the same message as a
                    ' negative value.
                    If InValue <> "*Error*" Then
                        Value = MF_CDbl(InValue)
                        If Value < 0 Then
                            ErrFlag = -1
                            Exit For
                        End If
                    ElseIf InValue = "*Error*" Then
                        ErrFlag = -1
                        Exit For
                    End If
                End If
			End If


            sv = Nothing
            sv = fpsData.ActiveSheet.GetText(RowNum - 1, 2)

			If IsError(sv) Then
                ErrFlag = RowNum
                Exit For
            End If

			If sv <> Nothing Then
				If IsNumeric(sv) = False Then
                    ErrFlag = RowNum
                    Exit For
                Else
                    Dim InValue As String
                    InValue = fpsData.ActiveSheet.GetText(RowNum - 1, 2)

                    If InUnit(3) <> "Pa" Then
                        MFUnitConv.UnP(InUnit(3), "Pa", InValue, 0)
                    End If

                    If InValue <> "*Error*" Then
                        Value = MF_CDbl(InValue)
                        If Value < 0 Then
                            ErrFlag = -2
                            Exit For
                        End If
                    ElseIf InValue = "*Error*" Then
                        ErrFlag = -2
                        Exit For
                    End If
                End If
			End If

            sv = Nothing
            sv = fpsData.ActiveSheet.GetText(RowNum - 1, 3)

			If IsError(sv) Then
                ErrFlag = RowNum
                Exit For
            End If

			If sv <> Nothing Then
				If IsNumeric(sv) = False Then
                    ErrFlag = RowNum
                    Exit For
                Else
                    Dim InValue As String
                    InValue = fpsData.ActiveSheet.GetText(RowNum - 1, 3)

                    ' The wax amount is a percentage, so it is checked without any unit
                    ' conversion.
                    Value = MF_CDbl(InValue)
                    If Value < 0 Then
                        ErrFlag = -3
                        Exit For
                    End If
                End If
			End If
		Next RowNum

        ' Non-numeric entries get the generic message. In every failure case focus returns to the
        ' grid and Cancel tells the caller to stop.
        If Math.Abs(ErrFlag) > 0 Then
            If ErrFlag = -1 Then
                MsgBox("Entry for temperature must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                fpsData.Focus()
                Cancel = True
            ElseIf ErrFlag = -2 Then
                MsgBox("Entry for pressure must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                fpsData.Focus()
                Cancel = True
            ElseIf ErrFlag = -3 Then
                MsgBox("Entry for the amount of  wax phase must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                fpsData.Focus()
                Cancel = True
            Else
                MsgBox("Entry must be a number.", MsgBoxStyle.Exclamation, "Multiflash")
                fpsData.Focus()
                Cancel = True
            End If
        Else
            Cancel = False
        End If

	End Sub

    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim cmd As String
        Dim CmdError As Integer
        Dim CmdWarning As Integer

        ' Erases the table stored in the engine first. The grid clear then starts at the first
        ' data row and column 1, so the header units and the point numbers in column 0 survive.
        cmd = "Match table waxpc erase;"
        Call MFCmdIn(cmd, CmdError, CmdWarning)

        Me.Cursor = System.Windows.Forms.Cursors.Default
        fpsData.ActiveSheet.ClearRange(DATA_START - 1, 1, fpsData.ActiveSheet.RowCount, fpsData.ActiveSheet.ColumnCount, False)
        hasModifications = False
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		' Keeps the grid values for the next activation. FormClosing hides the form rather than
		' closing it when ClearOptionSelected is False.
		mbUnitButtonPressed = True
		Me.Close()
    End Sub

    Private Sub cmdMatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMatch.Click

		Dim Cancel As Boolean
        Dim cmd As String
        ' The arrays are indexed from 1 to PFNum by MFCheckComponentBeforeMatch, which fills them.
        Const PDMAX As Integer = 200

        Dim FractionCompName(PDMAX) As String
        Dim FLASHCAS(PDMAX) As String
        Dim PCSwitch(PDMAX) As Boolean

		CheckData(Cancel)
		If Cancel Then Exit Sub

        Dim PDOK As Boolean
        Dim I As Integer
        Dim Value As Double
        Dim StrValue As String
        Dim StrPres As String
        Dim StrWax As String
        Dim ExpPts As Integer
        Dim ErrRow As Integer
		Dim RowNum As Integer
		Dim HasWax As Integer
        Dim PFNum As Integer
        Dim HasN_Paraffin As Boolean
        Dim DummyComp As Boolean
        Dim NullDummy As Boolean
		Dim TCount As Integer
		Dim PCount As Integer
		Dim CharPos As Integer
        Dim CharLine As Integer
        Dim tStr As String
		Dim pStr As String
		Dim xStr As String
        Dim RelativeTo As String
        Dim Msg As String
        Dim CmdError As Integer
        Dim ShowError As Integer
        Dim HasError As Integer
        Dim CmdWarning As Integer
        Dim dataUnit As Integer = 1

        Call CheckPDs(PDOK, dataUnit)
		If Not PDOK Then
			Exit Sub
		End If


        ' Option 0 means wax relative to the liquid. The choice is also handed to the graph form
        ' so it labels the plot consistently.
        If optWaxRelativeTo(0).Checked Then
            RelativeTo = "liquid"
            frmMatchGraph.WaxOverall = False
        Else
            RelativeTo = "overall"
            frmMatchGraph.WaxOverall = True
        End If

        Dim CWaxrel As String
        ' Reads the basis combo in the header and writes back the matching item (0 = mass, 1 =
        ' mole). This keeps the cell and the graph form's SETWAXMASS in step.
        CWaxrel = Trim(fpsData.ActiveSheet.GetText(0, 3))
        If CWaxrel = MASSBASIS Then
            CWaxrel = "massfractions" 'mass
            fpsData.ActiveSheet.Cells(0, 3).Value = CType(fpsData.ActiveSheet.Cells(0, 3).CellType, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items(0)
            frmMatchGraph.SETWAXMASS = True
        Else
            CWaxrel = "molefractions" ' mole
            fpsData.ActiveSheet.Cells(0, 3).Value = CType(fpsData.ActiveSheet.Cells(0, 3).CellType, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items(1)
            frmMatchGraph.SETWAXMASS = False
        End If

		ErrRow = 0
		ExpPts = 0
        tStr = "temperatures"
        pStr = "pressures"
        xStr = CWaxrel

		' Builds the three value lists, skipping blank rows, so gaps between points are allowed. A
		' row with a temperature needs both other values, and a row with only a pressure or a wax
		' value is also flagged.
		For RowNum = DATA_START To DATA_END

            StrValue = Trim(fpsData.ActiveSheet.GetText(RowNum - 1, 1))
            StrPres = Trim(fpsData.ActiveSheet.GetText(RowNum - 1, 2))
            StrWax = Trim(fpsData.ActiveSheet.GetText(RowNum - 1, 3))

			If Len(StrValue) <> 0 Then
				If Len(StrPres) = 0 Or Len(StrWax) = 0 Then
					ErrRow = RowNum
					Exit For
				End If
				Value = MF_CDbl(StrValue)
				StrValue = Str(Value)
				Value = MF_CDbl(StrPres)
                StrPres = Str(Value)
                ' Converts percent to a fraction. For example, row values 300, 100000 and 12.5
                ' append " 300", " 100000" and " .125" to the temperature, pressure and fraction
                ' lists.
                Value = MF_CDbl(StrWax) * 0.01
				StrWax = Str(Value)
				tStr = tStr & " " & StrValue
                pStr = pStr & " " & StrPres
                xStr = xStr & " " & StrWax
				ExpPts = ExpPts + 1
            ElseIf Len(StrPres) <> 0 Or Len(StrWax) <> 0 Then
                ErrRow = RowNum
                Exit For
            End If
        Next RowNum

        ' Each list ends with ";", and the command adds ";;" after all three lists.
        tStr = tStr + ";"
        pStr = pStr + ";"
        xStr = xStr + ";"

        If ErrRow > 0 Then
            MsgBox("Each data point must contain a value for temperature, pressure and wax %.", MsgBoxStyle.Exclamation, "Multiflash")
            fpsData.ActiveSheet.SetActiveCell(ErrRow - 1, 1)
            fpsData.Focus()
            Exit Sub
        End If

		If ExpPts = 0 Then
			MsgBox("You must enter at least one data point.", MsgBoxStyle.Exclamation, "Multiflash")
			fpsData.ActiveSheet.SetActiveCell(DATA_START - 1, 1)
			fpsData.Focus()
			Exit Sub
		End If

		Dim dataUnit1 As Integer = 1
		Call CheckPDs(PDOK, dataUnit1)
		If Not PDOK Then
			Exit Sub
		End If

		MFGetPDsEx()

		' Only a WAX phase of type SOLIDSOLUTION (HasWax = 1) allows matching; MULTISOLID gives 2
		' and anything else leaves 0. If several phases are named WAX, the last one decides.
		HasWax = 0
		For I = 1 To gNPD
			If gPDName(I) = "WAX" Then
				If gPDPhaseType(I) = "SOLIDSOLUTION" Then
					HasWax = 1
                ElseIf gPDPhaseType(I) = "MULTISOLID" Then
                    HasWax = 2
				End If
			End If
		Next I

        If HasWax <> 1 Then

            If HasWax = 0 Then
                Msg = "A wax phase has not been defined."
            Else
                Msg = "The matching option is only available for the Coutinho wax model."
            End If

            MsgBox(Msg, MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		End If

		If gNPD < 2 Then
			MsgBox("At least 2 phases must be available for this calculation.", MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		End If

		Call CheckCompType("N-paraffin", HasN_Paraffin)
		If Not HasN_Paraffin Then
            Msg = "n-Paraffins are not present in the component list." & Chr(13) & "Coutinho wax model requires n-paraffins to be specified."
            MsgBox(Msg, MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		End If

        ' Reports whether petroleum fractions exist (DummyComp) and which fractions are switched
        ' off (PCSwitch False, with NullDummy set). Those fractions are listed to the user below.
        Call MFCheckComponentBeforeMatch(1, PFNum, FractionCompName, FLASHCAS, PCSwitch, NullDummy, DummyComp)


        If Not DummyComp Then
            MsgBox("Petroleum fractions are missing, wax data matching terminated.", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If

		If NullDummy Then
            Msg = ""
            TCount = 0
			PCount = 0
			' Appends each switched-off fraction as " name,". CharLine becomes positive once about
			' 50 characters have been added since the last break, and a CRLF is then inserted.
			For I = 1 To PFNum
				CharPos = Len(Msg)
				CharLine = (CharPos - PCount) / 50

				If CharLine > 0 Then
					PCount = CharPos
					Msg = Trim(Msg) & Chr(13) & Chr(10)
				End If
				If PCSwitch(I) = False Then
					Msg = Msg & " " & Trim(FractionCompName(I)) & ","
					TCount = TCount + 1
				End If
			Next I
			Msg = Trim(Msg)
			PCount = Len(Msg)
			' Removes the trailing comma. For example, "C7, C8," has length 7 with a comma found
			' at position 7, giving "C7, C8".
			I = InStr(PCount, Msg, ",")
			If I > 0 Then
				Msg = Mid(Msg, 1, PCount - 1)
			End If
			If TCount <= 1 Then
                Msg = "The Component: " & Msg & " is ignored in the matching."
            Else
                Msg = "The Components: " & Msg & " are ignored in the matching."
            End If

            MsgBox(Msg, MsgBoxStyle.Exclamation, "Multiflash")
		End If


        ' The "info" form only stores the data. The following Show and StoreCalculated_Unmatched
        ' capture the unmatched calculation before the real match changes the model.
        cmd = "match table waxpc info " & RelativeTo & " " _
        & tStr _
        & pStr _
        & xStr _
        & ";;"

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Call MFCmdIn(cmd, CmdError, CmdWarning)
        Me.Cursor = System.Windows.Forms.Cursors.Default

        cmd = "Show match table waxpc ;"
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Call MFCmdIn(cmd, ShowError, CmdWarning)
        Me.Cursor = System.Windows.Forms.Cursors.Default

        frmMatchGraph.OpenParameter = "Wax Data"
        frmMatchGraph.StoreCalculated_Unmatched()


        'write and execute match table waxpc
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' Sends the same data lists without "info", which performs the match itself.
        cmd = "match table waxpc " & RelativeTo & " " _
        & tStr _
        & pStr _
        & xStr _
        & ";;"

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Call MFCmdIn(cmd, HasError, CmdWarning)
        Me.Cursor = System.Windows.Forms.Cursors.Default

        mbUnitButtonPressed = False

        Call DispOut(cmd, 1, "Missing")

        ' A HasError value of zero or below counts as success. The graph opens only when the Show
        ' output names one of the three plot types.
        If HasError <= 0 Then
            cmd = "Show match table waxpc;"
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Call MFCmdIn(cmd, CmdError, CmdWarning)
            Me.Cursor = System.Windows.Forms.Cursors.Default
            If CmdError <= 0 Then
                If InStr(MFOutputText, "TYPE OF PLOT: ISOBAR") > 0 Or InStr(MFOutputText, "TYPE OF PLOT: ISOTHERM") > 0 Or InStr(MFOutputText, "TYPE OF PLOT: FIXED_WAX_PHASE") > 0 Then
                    frmMatchGraph.ShowDialog()
                    frmMatchGraph.Dispose()


                    ' Reloads the grid from the engine after the graph dialog closes.
                    Call FormActivate_Routine()

                    Me.Cursor = System.Windows.Forms.Cursors.Default
                Else
                    Msg = "MF output does not contain ISOTHERM or ISOBAR  or " & Chr(13) & Chr(10)

                    Msg = Msg & "Constant fixed wax phase fraction to be plotted."
                    MsgBox(Msg, MsgBoxStyle.Exclamation, "Multiflash")
                End If
            End If
        End If

		' Runs after a failed match as well, as long as the early exits above were passed.
		If NullDummy Then
			RestoreComponentAmountAfterMatch(PFNum, NullDummy)
		End If
        hasModifications = False
    End Sub

    Private Sub cmdUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUnits.Click
        Dim Cancel As Boolean
        CheckData(Cancel)
        If Cancel Then Exit Sub

        mbUnitButtonPressed = True
        DisplayUnitsForm()
    End Sub

    ''' <summary>
    ''' Returns the trimmed text that follows the first occurrence of aKeyword, up to the next CRLF
    ''' or the end of the text, or "" when the keyword is absent. InStr compares case-sensitively,
    ''' which is why callers upper-case the output first. For example, "RELATIVE TO: OVERALL"
    ''' followed by CRLF gives "OVERALL".
    ''' </summary>
    Public Function GetKeywordValue(ByRef aText As String, ByRef aKeyword As String) As String
        Dim KeyValue As String = Nothing
        Dim KeyPos As Integer = InStr(aText, aKeyword)

        If KeyPos > 0 Then
            Dim EndPos As Integer = Len(aKeyword)
            KeyPos = KeyPos + EndPos
            EndPos = InStr(KeyPos, aText, vbCrLf)
            If EndPos > 0 Then
                KeyValue = Mid(aText, KeyPos, EndPos - KeyPos)
            Else
                KeyValue = Mid(aText, KeyPos)
            End If
        End If

        GetKeywordValue = Trim(KeyValue)
    End Function

	''' <summary>
	''' Each load fills the grid through FormActivate_Routine.
	''' </summary>
	Public Sub frmMatchWax_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Call FormActivate_Routine()
    End Sub


    ''' <summary>
    ''' Unless ClearOptionSelected is set, the close is always cancelled and the form is hidden. The
    ''' flags therefore survive until the next activation.
    ''' </summary>
    Private Sub frmMatchWax_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Not ClearOptionSelected Then
            If hasModifications Then
                If MsgBox("Match operation was not performed. The entered values will not be saved. Proceed?", MsgBoxStyle.OkCancel, "Multiflash") = MsgBoxResult.Cancel Then
                    e.Cancel = True
                    Exit Sub
                Else
                    hasModifications = False
                End If
            End If
            e.Cancel = True
        End If

        If e.Cancel = False Then
            mbUnitButtonPressed = False
        End If
        ' Clears the grid selection and hides the form on every pass through this handler, whether
        ' or not the close was cancelled.
        ClearSelection(fpsData, 1, 1)
        HideForm(Me)
    End Sub

    Private Sub fpsData_Change(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsData.Change
        fpsData_ChangeEventCode(eventArgs.Row, eventArgs.Column)
    End Sub

    Private Sub fpsData_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fpsData.Enter
        fpsDataLostFocus = False
    End Sub

    ''' <summary>
    ''' The Delete key clears the selected cells through DeleteGridData, not through the grid's own
    ''' editing.
    ''' </summary>
    Private Sub fpsData_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fpsData.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Delete Then
            DeleteGridData(fpsData)
        End If
    End Sub

    Private Sub fpsData_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles fpsData.LeaveCell
        ' A one-shot veto: a rejected entry keeps the cursor in its cell for exactly one leave
        ' attempt.
        eventArgs.Cancel = mLeaveCell
        mLeaveCell = False
    End Sub

    Private Sub fpsData_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsData.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            fpsData.Focus()
            ShowPopupMenu(eventSender, eventArgs)
        End If
    End Sub

    Public Sub FormActivate_Routine()
        Dim Value As Double
        Dim Cmd As String
        Dim Max1 As Integer, MaxT As Integer, I As Integer
		Dim CharPos As Integer
        Dim mfOutNew As String
        Dim DataLine As String
        Dim PosIn As Integer
        Dim CmdError As Integer
        Dim CmdWarning As Integer

        Dim cText As String
        Dim tStr As String
        Dim pStr As String

		Dim igu As Boolean
		Dim pgu As Boolean


		' The header cells show the units the grid values are currently in. igu and pgu record
		' whether the global units have changed since the grid was last drawn.
		tStr = Trim(fpsData.ActiveSheet.GetText(0, 1))
		igu = Not (tStr = InUnit(2))
		pStr = Trim(fpsData.ActiveSheet.GetText(0, 2))
		pgu = Not (pStr = InUnit(3))

		Cmd = "Show match table waxpc info;"
		Call MFCmdIn(Cmd, CmdError, CmdWarning)
		mfOutNew = ""

		' Parses the stored table only when the command gave neither an error nor a warning.
		' Otherwise MaxT stays 0 and the grid is treated as a new case.
		If (CmdError = 0) And (CmdWarning = 0) Then
            mfOutNew = GetNewMFOutput(True, True)
            mfOutNew = UCase(mfOutNew)

			cText = "EXPERIMENTAL VALUES:"
			DataLine = GetKeywordValue(mfOutNew, cText)
			If Len(DataLine) = 0 Then
                MaxT = 0
            Else
                MaxT = CInt(DataLine)
            End If

            cText = "RELATIVE TO:"
            DataLine = GetKeywordValue(mfOutNew, cText)
            If DataLine = "OVERALL" Then
                optWaxRelativeTo(1).Checked = True
            Else
                optWaxRelativeTo(0).Checked = True
            End If

            ' The column header line contains "WAX/" followed by the basis, for example "MOLE%".
            ' The data rows start on the following line.
            cText = "WAX/"
            DataLine = GetKeywordValue(mfOutNew, cText)
            If DataLine = "MOLE%" Then
                fpsData.ActiveSheet.Cells(0, 3).Value = CType(fpsData.ActiveSheet.Cells(0, 3).CellType, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items(1)
            Else
                fpsData.ActiveSheet.Cells(0, 3).Value = CType(fpsData.ActiveSheet.Cells(0, 3).CellType, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items(0)
            End If

        End If

		' With no stored points, the grid is kept rather than cleared, and the basis defaults to
		' mass %.
		If MaxT = 0 Then
			mbUnitButtonPressed = True
            fpsData.ActiveSheet.Cells(0, 3).Value = CType(fpsData.ActiveSheet.Cells(0, 3).CellType, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items(0)
			'display in mass% for new case
		End If


        If Not mbUnitButtonPressed Then
            fpsData.ActiveSheet.ClearRange(DATA_START - 1, 1, fpsData.ActiveSheet.RowCount, fpsData.ActiveSheet.ColumnCount, False)
        Else
            Dim InValue As String

            ' Converts each non-blank temperature from the old header unit to the current unit,
            ' rounded to 5 decimals. Pressures are converted the same way below.
            If igu = True Then
                For I = DATA_START To DATA_END

                    InValue = fpsData.ActiveSheet.GetText(I - 1, 1)
                    If Len(InValue) <> 0 Then
                        MFUnitConv.UnT(tStr, InUnit(2), InValue, 0)
                        Value = MF_CDbl(InValue)
                        Value = Math.Round(Value, 5)
                        fpsData.ActiveSheet.SetText((I - 1), 1, MF_CStr(Trim(CStr(Value))))
                    End If

                Next I
            End If

            If pgu = True Then
                For I = DATA_START To DATA_END
                    InValue = fpsData.ActiveSheet.GetText(I - 1, 2)
                    If Len(InValue) <> 0 Then
                        MFUnitConv.UnP(pStr, InUnit(3), InValue, 0)
                        Value = MF_CDbl(InValue)
                        Value = Math.Round(Value, 5)

                        fpsData.ActiveSheet.SetText((I - 1), 2, MF_CStr(Trim(CStr(Value))))
                    End If
                Next I
            End If
        End If

		If MaxT > 0 And (Not mbUnitButtonPressed) Then
            If MaxT > MAXPOINTS Then
                MsgBox("Number of experimental values is too large for display." & vbNewLine & "First " & CStr(MAXPOINTS) & " values will be used.", MsgBoxStyle.Exclamation, "Multiflash")
                MaxT = MAXPOINTS
            End If

            PosIn = InStr(mfOutNew, "WAX/")
            PosIn = InStr(PosIn, mfOutNew, vbNewLine) + 2

            For I = 1 To MaxT
                Max1 = I + 1
                CharPos = InStr(PosIn, mfOutNew, vbNewLine)
                DataLine = Mid(mfOutNew, PosIn, CharPos - PosIn)
                PosIn = CharPos + 2

                DataLine = Trim(DataLine)
                CharPos = InStr(DataLine, " ")
                cText = Strings.Left(DataLine, CharPos - 1)
                fpsData.ActiveSheet.SetText(Max1 - 1, 1, MF_CStr(cText))


                DataLine = Mid(DataLine, CharPos)
                DataLine = Trim(DataLine)
                CharPos = InStr(DataLine, " ")
                cText = Strings.Left(DataLine, CharPos - 1)
                fpsData.ActiveSheet.SetText(Max1 - 1, 2, MF_CStr(cText))


                cText = Mid(DataLine, CharPos)
                fpsData.ActiveSheet.SetText(Max1 - 1, 3, MF_CStr(cText))
            Next I
        End If

        ' The headers are updated only after conversion, so the next activation compares against
        ' the units now shown.
        fpsData.ActiveSheet.SetText(0, 1, InUnit(2))
		fpsData.ActiveSheet.SetText(0, 2, InUnit(3))

		fpsData.ActiveSheet.SetActiveCell(DATA_START - 1, 1)
		fpsData.Focus()

		Call ExtendRightColumn(fpsData)
		hasModifications = False
	End Sub

	Private Sub FormLoad_Routine()
		Dim RowNum As Integer
		Dim XData As Single
		Dim YData As Single
		Dim LComboBoxCellType As FarPoint.Win.Spread.CellType.ComboBoxCellType


        mbUnitButtonPressed = False
        PosForm(Me.Height, Me.Width, YData, XData)
        Me.Top = YData
        Me.Left = XData

        ' One header row plus 20 data rows, with MAXDISP rows visible.
        fpsData.ActiveSheet.RowCount = DATA_END

        fpsData.Height = GetSpreadHeight(fpsData, MAXDISP)

        cmdClose.Top = fpsData.Top + fpsData.Height + MAXPOINTS
        cmdMatch.Top = cmdClose.Top
        cmdClear.Top = cmdMatch.Top
        cmdUnits.Top = cmdClose.Top

        Me.Height = cmdClose.Top + cmdClose.Height + 43

        fpsData.ActiveSheet.SetText(0, 0, "Point")
        For RowNum = 1 To MAXPOINTS

            fpsData.ActiveSheet.SetText(RowNum, 0, CType(RowNum, String))
        Next RowNum
        ' The order of the combo items matters: cmdMatch_Click and FormActivate_Routine select
        ' them by index (0 = mass, 1 = mole).
        Dim WaxRels(1) As String
        LComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        WaxRels(0) = MASSBASIS
        WaxRels(1) = MOLEBASIS
        LComboBoxCellType.Items = WaxRels
        fpsData.ActiveSheet.Cells(0, 3).CellType = LComboBoxCellType
        fpsData.ActiveSheet.Cells(0, 3).Value = LComboBoxCellType.Items(0)
        optWaxRelativeTo(0).Checked = True

        ' The Enter key moves down a row, which suits typing one column of points at a time.
        Call MapEnterKey(fpsData, FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
    End Sub
    ''' <summary>
    ''' Lays out the grid in the constructor, before the Load handler fills it through
    ''' FormActivate_Routine.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        FormLoad_Routine()

    End Sub


    Private Sub fpsData_ChangeEventCode(ByVal pRow As Integer, ByVal pColumn As Integer)
        Dim Value As Double
        Dim Msg As Integer
        Dim sv As Object = Nothing
        Dim StrValue As String
        Dim RowNum As Integer
        Dim ColNum As Integer


        If fpsDataLostFocus Then Exit Sub

        ' Row 0 is the header, so changing the basis combo or the unit labels is never validated
        ' here.
        If pRow < 1 Then Exit Sub
        sv = fpsData.ActiveSheet.GetText(pRow, pColumn)
        If Trim(CStr(sv)) = CStr(Nothing) Then
            Exit Sub
        End If

        ' A non-numeric entry is erased, and the cursor is held in the cell through mLeaveCell.
        If Not IsNumeric(sv) Then
            MsgBox("Entry must be a number.", MsgBoxStyle.Exclamation, "Multiflash")
            fpsData.ActiveSheet.SetActiveCell(pRow, pColumn)
            fpsData.ActiveSheet.SetText(pRow, pColumn, "")
            mLeaveCell = True
        Else
            Msg = 0
            RowNum = pRow
            ColNum = pColumn

            StrValue = CStr(sv)
            ' Uses the same rules as CheckData: temperature in K and pressure in Pa must not be
            ' negative, and the wax amount is checked as entered.
            Select Case ColNum
                Case 1
                    If InUnit(2) <> "K" Then
                        MFUnitConv.UnT(InUnit(2), "K", StrValue, 0)
                    End If

                    If StrValue <> "*Error*" Then
                        Value = MF_CDbl(StrValue)
                        If Value < 0 Then
                            Msg = -1
                        End If
                    Else
                        If StrValue = "*Error*" Then
                            Msg = -1
                        End If
                    End If

                Case 2
                    If InUnit(3) <> "Pa" Then
                        MFUnitConv.UnP(InUnit(3), "Pa", StrValue, 0)
                    End If

                    If StrValue <> "*Error*" Then
                        Value = MF_CDbl(StrValue)
                        If Value < 0 Then
                            Msg = -2
                        End If
                    Else
                        If StrValue = "*Error*" Then
                            Msg = -2
                        End If
                    End If
                Case 3
                    Value = MF_CDbl(StrValue)
                    If Value < 0 Then
                        Msg = -3
                    End If
            End Select

            If Msg = 0 Then
                mLeaveCell = False
                ' Any accepted edit makes the next FormActivate_Routine keep and convert the grid
                ' instead of reloading it.
                mbUnitButtonPressed = True
            Else
                mLeaveCell = True
                If Msg = -1 Then
                    MsgBox("Entry for temperature must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                ElseIf Msg = -2 Then
                    MsgBox("Entry for pressure must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                ElseIf Msg = -3 Then
                    MsgBox("Entry for wax amount must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                End If
                fpsData.ActiveSheet.SetActiveCell(RowNum, ColNum)
                fpsData.Focus()
            End If
        End If

        ' Reached for rejected entries too, so closing will ask for confirmation.
        hasModifications = True
    End Sub
    ''' <summary>
    ''' Validates every cell in the first selection range, column by column, using the same code as
    ''' a typed edit.
    ''' </summary>
    Private Sub fpsData_ClipboardPasted(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles fpsData.ClipboardPasted
        Dim r1 As FarPoint.Win.Spread.Model.CellRange
        r1 = fpsData.ActiveSheet.GetSelection(0)
        If r1 Is Nothing Then
            Exit Sub
        End If
        Dim i, j As Integer
        For i = r1.Column To r1.Column + r1.ColumnCount - 1
            For j = r1.Row To r1.Row + r1.RowCount - 1
                fpsData_ChangeEventCode(j, i)
            Next
        Next


    End Sub

    Private Sub fpsData_ClipboardPasting(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ClipboardPastingEventArgs) Handles fpsData.ClipboardPasting
        ' The first event cancels the default paste and re-issues it with ClipboardPasteOptions
        ' Values and Formulas. If that paste raises this event again, the flag lets it through and
        ' resets.
        If Not mClipBoardPasting Then
            e.Handled = True
            mClipBoardPasting = True
            fpsData.ActiveSheet.ClipboardPaste(FarPoint.Win.Spread.ClipboardPasteOptions.Values Or FarPoint.Win.Spread.ClipboardPasteOptions.Formulas)
        Else
            mClipBoardPasting = False
        End If

    End Sub
End Class
