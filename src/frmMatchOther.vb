' Edits a table of phase-fraction measurements and sends them to the MF engine as a "match table
' phasefraction" command. Each grid row holds one point: temperature, pressure and measured
' fraction. FormActivate_Routine issues "Show match table phasefraction;" and reads the PHASE,
' SOLUTION, BASIS and EXPERIMENTAL VALUES fields from the new output to fill the combos and the
' grid. Single-cell edits and pastes go through fpsData_ChangeEventCode, which can set mLeaveCell
' so fpsData_LeaveCell keeps the cursor on a rejected cell; cmdMatch_Click checks the whole grid
' again with CheckData before it builds the command. UnitButtonPressed decides whether the next
' activation reloads the grid from MF output or converts the values already shown into the current
' units, and hasModifications drives the prompt on closing.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmMatchOther
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' MAXDISP is the number of rows the grid is sized to show at once. MAXPOINTS is the number of
    ''' rows the sheet holds, and it caps the points sent to or loaded from MF.
    ''' </summary>
    Const MAXDISP As Integer = 10
    Const MAXPOINTS As Integer = 20

    Private fpsDataLostFocus As Boolean
    ''' <summary>
    ''' When True, the next FormActivate_Routine keeps the grid contents and converts them to the
    ''' current units instead of clearing and reloading. FormActivate_Routine sets it True at its
    ''' end; cmdMatch_Click and a close that is not cancelled reset it.
    ''' </summary>
    Private UnitButtonPressed As Boolean
    Private mPhaseNameMatch As String
    Private mSolutionType As Integer
    Private mBasis As Integer
    ''' <summary>
    ''' Set by fpsData_ChangeEventCode after it rejects an entry; the next LeaveCell event uses it
    ''' once to hold the cursor in that cell.
    ''' </summary>
    Private mLeaveCell As Boolean
    ''' <summary>
    ''' One-based position in cboPhases of the selected phase when that phase is water, otherwise 0.
    ''' It decides the IgnoreComp value that cmdMatch_Click passes to the component check.
    ''' </summary>
    Private mWaterSelected As Integer
    ''' <summary>
    ''' True once a cell edit has been validated and not yet sent or cleared; FormClosing asks
    ''' before discarding such edits.
    ''' </summary>
    Private hasModifications As Boolean = False


    ''' <summary>
    ''' Scans all MAXPOINTS rows over columns 1 to 3 and stops at the first problem. errNum holds
    ''' the row number for non-numeric text, or -1, -2 or -3 for a bad temperature, pressure or
    ''' fraction. Temperature and pressure are converted to K and Pa before the sign test, so a
    ''' negative entry in a unit that converts to a non-negative kelvin value passes. Cancel tells
    ''' the caller whether to stop.
    ''' </summary>
    Private Sub CheckData(ByRef Cancel As Boolean)
        Dim Text1 As Object
        Dim s As String
        Dim strtemp As String
        Dim Val As Double
        Dim row As Integer
        Dim errNum As Integer
        Dim cRow As Integer

        errNum = 0
        cRow = 1

        Do While cRow <= MAXPOINTS
            Text1 = Nothing
            Text1 = Me.fpsData.ActiveSheet.GetText(cRow - 1, 1)
            If IsError(Text1) Then
                errNum = cRow
                Exit Do
            End If
            ' Empty cells are skipped, so a partly filled row passes this check; cmdMatch_Click
            ' checks that each point is complete.
            If Text1 <> Nothing Then
                If IsNumeric(Text1) = False Then
                    errNum = cRow
                    Exit Do
                Else
                    s = Me.fpsData.ActiveSheet.GetText(cRow - 1, 1)
                    ' The conversion writes its result back into s, or sets s to "*Error*" when
                    ' the conversion fails; both outcomes are handled below.
                    If InUnit(2) <> "K" Then UnT(InUnit(2), "K", s, 0)
                    If s <> "*Error*" Then
                        Val = MF_CDbl(s)
                        If Val < 0 Then
                            errNum = -1
                            Exit Do
                        End If
                    ElseIf s = "*Error*" Then
                        errNum = -1
                        Exit Do
                    End If
                End If
            End If
            Text1 = Nothing
            Text1 = Me.fpsData.ActiveSheet.GetText(cRow - 1, 2)
            If IsError(Text1) Then
                errNum = cRow
                Exit Do
            End If
            If Text1 <> Nothing Then
                If IsNumeric(Text1) = False Then
                    errNum = cRow
                    Exit Do
                Else
                    s = Me.fpsData.ActiveSheet.GetText(cRow - 1, 2)
                    If InUnit(3) <> "Pa" Then UnP(InUnit(3), "Pa", s, 0)
                    If s <> "*Error*" Then
                        Val = MF_CDbl(s)
                        If Val < 0 Then
                            errNum = -2
                            Exit Do
                        End If
                    ElseIf s = "*Error*" Then
                        errNum = -2
                        Exit Do
                    End If
                End If
            End If
            Text1 = Nothing
            Text1 = Me.fpsData.ActiveSheet.GetText(cRow - 1, 3)
            If IsError(Text1) Then
                errNum = cRow
                Exit Do
            End If
            If Text1 <> Nothing Then
                If IsNumeric(Text1) = False Then
                    errNum = cRow
                    Exit Do
                Else
                    s = Me.fpsData.ActiveSheet.GetText(cRow - 1, 3)
                    ' The fraction has no unit, so only its sign is tested; values above 1 are not
                    ' rejected here.
                    Val = MF_CDbl(s)
                    If Val < 0 Then
                        errNum = -3
                        Exit Do
                    End If
                End If
            End If
            cRow = cRow + 1
        Loop

        ' errNum is 0, a positive row number, or one of -1 to -3, so any nonzero value means an
        ' error. The negative codes select the column-specific message.
        If Math.Abs(errNum) > 0 Then
            If errNum = -1 Then
                MsgBox("Entry for temperature must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                Me.fpsData.Focus()
                Cancel = True
            ElseIf errNum = -2 Then
                MsgBox("Entry for pressure must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                Me.fpsData.Focus()
                Cancel = True
            ElseIf errNum = -3 Then
                MsgBox("Entry for phase fraction must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                Me.fpsData.Focus()
                Cancel = True
            Else
                MsgBox("Entry must be a number.", MsgBoxStyle.Exclamation, "Multiflash")
                Me.fpsData.Focus()
                Cancel = True
            End If
        Else
            Cancel = False
        End If
    End Sub

    Private Sub cboBasis_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBasis.SelectedIndexChanged
        mBasis = cboBasis.SelectedIndex
    End Sub

    Private Sub cboPhases_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPhases.SelectedIndexChanged
        ' mWaterSelected is recomputed on every selection. It is set only if the name is "WATER"
        ' (any case) and the key component of the matching phase definition is one of the two
        ' identifiers tested.
        mPhaseNameMatch = Trim(cboPhases.Text)
        mWaterSelected = 0
        Dim iPhase As Integer = PhaseListIndex(cboPhases.SelectedIndex)
        If iPhase > 0 AndAlso UCase(mPhaseNameMatch) = "WATER" AndAlso (gPDKeyComp(iPhase) = "WATER" Or gPDKeyComp(iPhase) = "007732-18-5") Then mWaterSelected = cboPhases.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' Maps a cboPhases position to a one-based phase-definition index by applying the same filter
    ''' FormActivate_Routine uses to fill the combo, so the two filters must stay identical.
    ''' Example: if definition 2 is a hydrate and definitions 1 and 3 pass, combo index 1 returns 3.
    ''' It returns 0 when nothing matches, for example for index -1.
    ''' </summary>
    Private Function PhaseListIndex(ByVal comboIndex As Integer) As Integer
        Dim i, pos As Integer
        pos = -1
        For i = 1 To gNPD
            If gPDPhaseType(i) <> "HYDRATE" And gPDPhaseType(i) <> "CONDENSED" And gPDKeyComp(i) <> "ASPHALTENE" Then
                pos = pos + 1
                If pos = comboIndex Then Return i
            End If
        Next i
        Return 0
    End Function

    Private Sub cboSolution_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSolution.SelectedIndexChanged
        mSolutionType = cboSolution.SelectedIndex
    End Sub

    ''' <summary>
    ''' The stored table is erased in MF before the grid is cleared. Column 0 is left alone because
    ''' it holds row numbers. The flag is reset because the grid and MF now agree.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        Dim Cmd As String
        Dim ioflag As Integer
        Dim IOArg3 As Integer

        Me.Cursor = Cursors.WaitCursor
        Cmd = "Match table phasefraction erase;"
        MFCmdIn(Cmd, IOArg3, ioflag)
        Me.Cursor = Cursors.Default

        Me.fpsData.ActiveSheet.ClearRange(0, 1, Me.fpsData.ActiveSheet.RowCount, Me.fpsData.ActiveSheet.ColumnCount, False)
        hasModifications = False
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' Setting the flag before Close means that, if the close is cancelled and the form is only
        ' hidden, the next activation keeps and converts the grid values rather than reloading
        ' them.
        UnitButtonPressed = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs its steps in this order: validate cells, check phase definitions, build the three value
    ''' lists, check that points are complete and a phase is chosen, check components, then send the
    ''' command, show the output and restore component amounts. Any failed check exits before MF
    ''' receives the match command.
    ''' </summary>
    Private Sub cmdMatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMatch.Click
        Dim Cancel As Boolean
        Dim abort As Boolean
        Dim nrec As String
        Dim MaxComp As Integer
        Dim sMatchString As String = ""
        Dim DataPresent(200) As Boolean
        Dim ComponentNames(200) As String
        Dim ComponentIDs(200) As String
        Dim IgnoreComp As Integer
        Dim errfound As Boolean
        Dim xi As String
        Dim PassedPDs As Boolean
        Dim BasisString As String = ""

        Dim nRow As Integer
        Dim irow, count, errorRow, ioflag As Integer
        Dim beg, en, temp, nLines As Integer
        Dim TTemp, TPres, TFrac, TexpVal, FPress, FFrac As String
        Dim TempDouble As Double
        Dim bypasscheck As Integer
        Dim s, expval, solution, Basis As String
        Dim irec, IOArg5 As Integer

        CheckData(Cancel)
        If Cancel Then
            Exit Sub
        End If

        'Call the routine to check for previous PDs - if PDs have not been entered
        'then commands will be issued to force MF to use defaults.
        bypasscheck = 1
        ' With bypasscheck = 1, a False result means there is no MF output to match against, so
        ' the procedure stops here.
        CheckPDs(PassedPDs, bypasscheck)
        If PassedPDs = False Then
            'if pass is False here then the MF output must be empty - do not
            'initialize the match procedure
            Exit Sub
        End If

        'Check to see what the user selects for the basis
        nRow = Me.cboBasis.SelectedIndex + 1
        ' Basis indexes 0 to 2 give the keyword that starts the fraction list, so BasisString also
        ' carries the fractions. This depends on the order in which FormLoad_Routine fills
        ' cboBasis. With no selection (nRow = 0), the list has no keyword.
        If nRow = 1 Then
            BasisString = "molefractions"
        ElseIf nRow = 2 Then
            BasisString = "massfractions"
        ElseIf nRow = 3 Then
            BasisString = "volumefractions"
        End If

        'Begin checking data in grid that will be passed to MF program
        'Must be exact number of data columns as in the grid before continuing
        TTemp = ""
        TPres = ""

        beg = 0
        en = 0
        TTemp = "temperatures"
        TPres = "pressures"
        irow = 1
        ' Rows are read in order. A fully blank row is skipped, so points after a gap are still
        ' sent. Example: rows 1 and 3 complete and row 2 empty gives en = 2. A row with only some
        ' of its three values makes beg that row and ends the scan.
        Do While irow <= MAXPOINTS
            TexpVal = Trim(Me.fpsData.ActiveSheet.GetText(irow - 1, 1))
            FPress = Trim(Me.fpsData.ActiveSheet.GetText(irow - 1, 2))
            FFrac = Trim(Me.fpsData.ActiveSheet.GetText(irow - 1, 3))
            If Len(TexpVal) <> 0 Then
                If Len(FPress) = 0 Or Len(FFrac) = 0 Then
                    'If the pressure or the phase fraction is missing
                    'the data point is incomplete
                    beg = irow
                    Exit Do
                Else
                    'If localisation has been resolved, the decimal separator is set to comma (,), otherwise MF crashes
                    If bCommaDSep Then
                        TempDouble = MF_CDbl(TexpVal)
                        TexpVal = Str(TempDouble)
                        TempDouble = MF_CDbl(FPress)
                        FPress = Str(TempDouble)
                        TempDouble = MF_CDbl(FFrac)
                        FFrac = Str(TempDouble)
                    End If
                    'If temperature is not null then add entry to the string to be passed
                    TTemp = TTemp & " " & TexpVal
                    TPres = TPres & " " & FPress
                    BasisString = BasisString & " " & FFrac
                    en = en + 1
                End If
            ElseIf (Len(FPress) <> 0) Or (Len(FFrac) <> 0) Then
              beg = irow
              Exit Do
            End If
            irow = irow + 1
        Loop

        'Indicate the end of the data string
        TTemp = TTemp & ";"
        TPres = TPres & ";"
        BasisString = BasisString & ";"

        ' beg takes priority over en, so an incomplete row is reported and selected even when
        ' other rows are complete.
        If beg > 0 Then
          MsgBox("Each data point must contain a value for temperature, pressure and phase fraction.", MsgBoxStyle.Exclamation, "Multiflash")
          Me.fpsData.ActiveSheet.SetActiveCell(beg - 1, 1)
          Me.fpsData.Focus()
          Exit Sub
        ElseIf en = 0 Then
          MsgBox("You must enter at least one data point.", MsgBoxStyle.Exclamation, "Multiflash")
          Me.fpsData.ActiveSheet.SetActiveCell(0, 1)
          Me.fpsData.Focus()
          Exit Sub
        End If

        'Make sure that a PHASE has been selected from the PHASE combo box
        irow = Me.cboPhases.SelectedIndex
        ' SelectedIndex is -1 only when FormActivate_Routine found no phase that passes the
        ' filter.
        If irow < 0 Then
          MsgBox("There are no phases defined - cannot proceed with matching.", MsgBoxStyle.Exclamation, "Multiflash")
          Exit Sub
        End If

        ' The IgnoreComp passed to the component check is 0 when a water phase is selected and 1
        ' otherwise.
        If mWaterSelected > 0 Then
          IgnoreComp = 0
        Else
          IgnoreComp = 1
        End If
        MFCheckComponentBeforeMatch(IgnoreComp, MaxComp, ComponentNames, ComponentIDs, DataPresent, errfound, abort)
        ' abort being False is the stopping case here; when it is True, matching continues.
        If Not abort Then
            s = "Petroleum fractions are missing, " & vbCr & vbLf & _
              "phase fraction matching terminated."
            MsgBox(s, MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If

        ' Builds a comma-separated list of the components without data. Before each name is
        ' appended, a line break is added once the text since the last break reaches 26 characters
        ' or more. CInt rounds (25 - 0) / 50 = 0.5 to 0 and 26 / 50 to 1. count selects the
        ' singular or plural message.
        If errfound Then
            s = ""
            count = 0

            beg = 0
            For irow = 1 To MaxComp
                temp = Len(s)
                nLines = CInt((temp - beg) / 50)
                If nLines > 0 Then
                    beg = temp
                    s = Trim(s) & vbCrLf
                End If
                If Not DataPresent(irow) Then
                    s = s & " " & Trim(ComponentNames(irow)) & ","
                    count = count + 1
                End If
            Next irow
            s = Trim(s)
            beg = Len(s)
            ' The search starts at the last character, so it finds a comma only when the text ends
            ' with one, and that trailing comma is removed.
            irow = InStr(beg, s, ",")
            If irow > 0 Then
                s = Mid(s, 1, beg - 1)
            End If
            If count <= 1 Then
                s = "The Component: " & s & " is ignored in the matching."
            Else
                s = "The Components: " & s & " are ignored in the matching."
            End If
            MsgBox(s, MsgBoxStyle.Exclamation, "Multiflash")

        End If


        ' The phase name goes into the command exactly as shown in the combo, so it must match
        ' MF's name for the phase.
        mPhaseNameMatch = Me.cboPhases.Text
        If mPhaseNameMatch <> vbNullString Then
            sMatchString = "match table phasefraction " & mPhaseNameMatch & " "
        End If

        'Get the type of solution
        solution = cboSolution.Text
        sMatchString = sMatchString & solution & " "

        sMatchString = sMatchString & TTemp & TPres & BasisString & ";;"
        Me.Cursor = Cursors.WaitCursor
        ' The command is sent after all checks. The flag is reset so the next activation reloads
        ' the grid from MF's stored table.
        MFCmdIn(sMatchString, IOArg5, ioflag)
        Me.UnitButtonPressed = False

        bypasscheck = 1
        DispOut(sMatchString, bypasscheck, "Missing")
        Me.Cursor = Cursors.Default

        ' RestoreComponentAmountAfterMatch runs only when components were reported as lacking
        ' data, and only after the match command has run.
        If errfound Then
            RestoreComponentAmountAfterMatch(MaxComp, errfound)
        End If
        hasModifications = False
    End Sub

    ''' <summary>
    ''' The grid is validated first, so the values the next FormActivate_Routine converts are
    ''' numeric. The flag makes that routine convert the grid values rather than clear them.
    ''' </summary>
    Private Sub cmdUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUnits.Click
        Dim Cancel As Boolean

        CheckData(Cancel)
        If Cancel Then
            Exit Sub
        End If

        Me.UnitButtonPressed = True
        DisplayUnitsForm()
    End Sub

    Public Sub frmMatchOther_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FormActivate_Routine()
    End Sub

    ''' <summary>
    ''' While ClearOptionSelected is False, every close is cancelled and the form is hidden instead.
    ''' Unsent edits first need OK; choosing Cancel returns before the form is hidden, so it stays
    ''' open. Only when ClearOptionSelected is True does the form really close, and the flag reset
    ''' then makes the next load read from MF.
    ''' </summary>
    Private Sub frmMatchOther_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      If ClearOptionSelected = False Then
            If hasModifications Then
                Dim answer As MsgBoxResult = MsgBox("Match operation was not performed. The entered values will not be saved. Proceed?", MsgBoxStyle.OkCancel, "Multiflash")
                If answer = MsgBoxResult.Cancel Then
                    e.Cancel = True
                    Return
                Else
                    hasModifications = False
                End If
            End If
            e.Cancel = True
        End If

        If Not e.Cancel Then
            Me.UnitButtonPressed = False
        End If

        'clear selection
        ClearSelection(fpsData, 0, 1)
        HideForm(Me)
    End Sub

    ''' <summary>
    ''' The handler forwards to fpsData_ChangeEventCode so paste handling can apply the same
    ''' per-cell check.
    ''' </summary>
    Private Sub fpsData_Change(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsData.Change

        Dim Col As Integer = eventArgs.Column
        Dim Row As Integer = eventArgs.Row
        fpsData_ChangeEventCode(Row, Col)
    End Sub

    Private Sub fpsData_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fpsData.Enter
        'if the fps data did not lost focus yet do not perform any actions
        fpsDataLostFocus = False
    End Sub

    Private Sub fpsData_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fpsData.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Delete Then
            DeleteGridData(fpsData)
        End If
    End Sub

    Private Sub fpsData_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles fpsData.LeaveCell
        ' Cancelling the move keeps the cursor in a rejected cell; the flag is cleared so only one
        ' move is blocked.
        eventArgs.Cancel = mLeaveCell
        mLeaveCell = False
    End Sub

    Private Sub fpsData_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsData.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            fpsData.Focus()
            ShowPopupMenu(eventSender, eventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the form from MF state each time it is activated. It refreshes phase definitions,
    ''' reads the current grid units from the column headers, parses the "show" output into the
    ''' combos, and then either reloads the grid or converts it to new units. Finally it rewrites
    ''' the headers, which the next call will parse again.
    ''' </summary>
    Public Sub FormActivate_Routine()

        Dim i As Integer
        Dim sMatchString As String
        Dim irec, ioflag As Integer
        Dim nrec As String
        Dim TempPhase As Double
        Dim KExp As Integer
        Dim FTemp As Integer
        Dim FPhase As Double
        Dim FExp As Integer
        Dim Text3 As String
        Dim Text4 As String
        Dim TempString As String
        Dim tempMatchSolType As String = ""
        Dim tempMatchBasis As String = ""
        Dim matchPhaseName As String = ""

        Dim en, count As Integer
        Dim inTemp As String = "", inPres As String = ""
        Dim IOArg7, IOArg8 As Integer
        Dim IOArg11 As Integer
        Dim IOArg12 As Integer

        ' The phase-definition arrays used below (gNPD, gPDName, gPDPhaseType, gPDKeyComp) are
        ' read after this call.
        Call MFGetPDsEx()
        TempPhase = 1
        count = 0

        'Populate the PHASES Combo box with the present phases
        Me.cboPhases.Items.Clear()
        For i = 1 To gNPD
            If gPDPhaseType(i) <> "HYDRATE" And gPDPhaseType(i) <> "CONDENSED" And gPDKeyComp(i) <> "ASPHALTENE" Then
                Me.cboPhases.Items.Add(gPDName(i))
                count = count + 1
                ' The previously chosen phase is reselected by name; otherwise the first entry is
                ' selected. TempPhase serves here as a one-based position.
                If gPDName(i) = mPhaseNameMatch Then TempPhase = count
            End If
        Next i

        If count > 0 Then
            Me.cboPhases.SelectedIndex = TempPhase - 1
        Else
            Me.cboPhases.SelectedIndex = -1
        End If

        'Get the units for temperature and pressure.
        FTemp = InStr(Me.fpsData.ActiveSheet.ColumnHeader.Cells(1, 1).Text, "T /")
        If FTemp > 0 Then inTemp = Trim(Mid(Me.fpsData.ActiveSheet.ColumnHeader.Cells(1, 1).Text, 4))

        FTemp = InStr(Me.fpsData.ActiveSheet.ColumnHeader.Cells(1, 2).Text, "P /")
        If FTemp > 0 Then inPres = Trim(Mid(Me.fpsData.ActiveSheet.ColumnHeader.Cells(1, 2).Text, 4))

        'Issue the "show" command and read the current match settings from the output.
        sMatchString = "Show match table phasefraction;"
        MFCmdIn(sMatchString, IOArg7, IOArg8)
        Dim firstLine As Boolean = True
        Dim separatorLine As Boolean = True
        nrec = GetNewMFOutput(firstLine, separatorLine)

        ' Each field's value runs from just after its label to the next line break. For example,
        ' "SOLUTION: x" followed by a newline yields "x". A label that is absent leaves the
        ' default empty string, so no combo item matches and the selection is unchanged.
        FTemp = InStr(nrec, "PHASE:")
        If FTemp > 0 Then
            FExp = InStr(FTemp, nrec, vbNewLine)
            matchPhaseName = Trim(Mid(nrec, FTemp + Len("PHASE:"), FExp - (FTemp + Len("PHASE:"))))
        End If

        For FTemp = 0 To cboPhases.Items.Count - 1
            If UCase(VB6.Support.GetItemString(cboPhases, FTemp)) = UCase(matchPhaseName) Then
                ' Setting SelectedIndex also raises cboPhases_SelectedIndexChanged, which records
                ' the phase name; mWaterSelected is then set here as well.
                cboPhases.SelectedIndex = FTemp
                If UCase(matchPhaseName) = "WATER" And (gPDKeyComp(PhaseListIndex(FTemp)) = "WATER" Or gPDKeyComp(PhaseListIndex(FTemp)) = "007732-18-5") Then
                    mWaterSelected = FTemp + 1
                    Exit For
                Else
                    Exit For
                End If
            End If
        Next FTemp

        FTemp = InStr(nrec, "SOLUTION:")
        If FTemp > 0 Then
            FExp = InStr(FTemp, nrec, vbNewLine)
            tempMatchSolType = Trim(Mid(nrec, FTemp + Len("SOLUTION:"), FExp - (FTemp + Len("SOLUTION:"))))
        End If
        For FTemp = 0 To cboSolution.Items.Count - 1
            If UCase(VB6.Support.GetItemString(cboSolution, FTemp)) = UCase(tempMatchSolType) Then
                cboSolution.SelectedIndex = FTemp
                Exit For
            End If
        Next FTemp

        FTemp = InStr(nrec, "BASIS:")
        If FTemp > 0 Then
            FExp = InStr(FTemp, nrec, vbNewLine)
            tempMatchBasis = Trim(Mid(nrec, FTemp + Len("BASIS:"), FExp - (FTemp + Len("BASIS:"))))
        End If
        For FTemp = 0 To cboBasis.Items.Count - 1
            If UCase(VB6.Support.GetItemString(cboBasis, FTemp)) = UCase(tempMatchBasis) Then
                cboBasis.SelectedIndex = FTemp
                Exit For
            End If
        Next FTemp

        en = 0
        FTemp = InStr(nrec, "EXPERIMENTAL VALUES:")
        If FTemp > 0 Then
            FExp = InStr(FTemp, nrec, vbNewLine)
            ' en is the count of experimental points MF reports, and later code uses it to read
            ' that many rows. FExp keeps the end of this label's line for that parsing.
            en = CInt(Trim(Mid(nrec, FTemp + Len("EXPERIMENTAL VALUES:"), FExp - (FTemp + Len("EXPERIMENTAL VALUES:")))))
        End If

        'Extract the data from MF output and refresh the Grid
        If Me.UnitButtonPressed = False Then
            Me.fpsData.ActiveSheet.ClearRange(0, 0, Me.fpsData.ActiveSheet.RowCount, Me.fpsData.ActiveSheet.ColumnCount, False)

        Else
            For irec = 1 To MAXPOINTS
                If inTemp <> InUnit(2) Then
                    TempString = Me.fpsData.ActiveSheet.GetText(irec - 1, 1)
                    If Len(TempString) <> 0 Then
                        UnT(inTemp, InUnit(2), TempString, 0)
                        TempPhase = MF_CDbl(TempString)
                        TempPhase = System.Math.Round(TempPhase, 5)
                        Me.fpsData.ActiveSheet.SetText(irec - 1, 1, MF_CStr(Trim(CStr(TempPhase))))
                    End If
                End If

                If inPres <> InUnit(3) Then
                    TempString = Me.fpsData.ActiveSheet.GetText(irec - 1, 2)
                    If Len(TempString) <> 0 Then
                        UnP(inPres, InUnit(3), TempString, 0)
                        TempPhase = MF_CDbl(TempString)
                        TempPhase = System.Math.Round(TempPhase, 5)
                        Me.fpsData.ActiveSheet.SetText(irec - 1, 2, MF_CStr(Trim(CStr(TempPhase))))
                    End If
                End If
            Next irec
        End If

        'Update the number of data rows.
        For irec = 1 To MAXPOINTS
            Me.fpsData.ActiveSheet.SetText(irec - 1, 0, CStr(irec))
        Next irec

        ' The headers are rewritten to the current units, defaulting to K and Pa. The next
        ' activation compares against these to decide whether to convert.
        If Trim(InUnit(2)) <> vbNullString Then Me.fpsData.ActiveSheet.ColumnHeader.Cells(1, 1).Text = "T / " & InUnit(2) Else Me.fpsData.ActiveSheet.ColumnHeader.Cells(1, 1).Text = "T / K"
        If Trim(InUnit(3)) <> vbNullString Then Me.fpsData.ActiveSheet.ColumnHeader.Cells(1, 2).Text = "P / " & InUnit(3) Else Me.fpsData.ActiveSheet.ColumnHeader.Cells(1, 2).Text = "P / Pa"


        If en > 0 And Not Me.UnitButtonPressed Then
            ' More points than rows stops loading before any row is written, so the grid stays
            ' cleared.
            If en > MAXPOINTS Then
                MsgBox("MF output contains more Experimental Values than the rows available in the grid which are " & MAXPOINTS & ".", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            End If

            ' Skips past the label line's break and the line after it. Each following row is read
            ' at fixed character positions: 19 characters from position 8 for temperature, 21 from
            ' position 29 for pressure, and from position 52 to the line end for the fraction.
            ' nrec is then advanced past that row's CR/LF.
            FTemp = InStr(FExp + 2, nrec, vbNewLine)
            If FTemp > 0 Then nrec = Mid(nrec, FTemp + 2)
            For irec = 1 To en
                KExp = InStr(nrec, vbNewLine)
                TempString = Trim(Mid(nrec, 8, 19))
                Me.fpsData.ActiveSheet.SetText(irec - 1, 1, MF_CStr(TempString))
                TempString = Trim(Mid(nrec, 29, 21))
                Me.fpsData.ActiveSheet.SetText(irec - 1, 2, MF_CStr(TempString))
                TempString = Trim(Mid(nrec, 52, KExp - 52))
                Me.fpsData.ActiveSheet.SetText(irec - 1, 3, MF_CStr(TempString))
                nrec = Mid(nrec, KExp + 2)
            Next irec
            'Check the temperature and pressure rows to see if both are empty
            'if both are empty then the data set contains no points.
            'In this case set the fraction to null.
            For irec = 1 To MAXPOINTS
                Text3 = Me.fpsData.ActiveSheet.GetText(irec - 1, 1)
                Text4 = Me.fpsData.ActiveSheet.GetText(irec - 1, 2)
                If Text3 = vbNullString And Text4 = vbNullString Then Me.fpsData.ActiveSheet.SetText(irec - 1, 3, vbNullString)
            Next irec
        End If

        ' Set so that a later activation keeps the current grid contents unless a match or a real
        ' close resets the flag.
        Me.UnitButtonPressed = True

        'Set the active cell in the spread grid
        Me.fpsData.ActiveSheet.SetActiveCell(0, 1)
        Me.fpsData.Focus()
        ExtendRightColumn(Me.fpsData)
        ' The grid now matches MF's stored table, so there is nothing to prompt about on closing.
        hasModifications = False
    End Sub

    ''' <summary>
    ''' Validates one cell with the same per-column rules as CheckData. Non-numeric text is shown an
    ''' error and emptied. A negative value or failed conversion stays in the cell, shows an error,
    ''' and sets mLeaveCell to hold the cursor there. A valid entry sets UnitButtonPressed so
    ''' reactivation keeps it. Blank cells exit early; any other entry, including a rejected one,
    ''' marks the form modified. Column 0 has no checks.
    ''' </summary>
    Private Sub fpsData_ChangeEventCode(ByVal pRow As Integer, ByVal pColumn As Integer)
        Dim ChangeCode As Double
        Dim inrow, ErrNum, incol As Integer
        Dim Value As Double
        Dim s As String
        Dim charray As Object
        Dim errorMsg As String

        charray = Nothing

        ' While this flag is True, per-cell validation is skipped entirely.
        If fpsDataLostFocus Then
            Exit Sub
        End If

        charray = Me.fpsData.ActiveSheet.GetText(pRow, pColumn)

        If Trim(charray) = vbNullString Then
            Exit Sub
        Else
            If IsNumeric(charray) = False Then
                MsgBox("Entry must be a number.", MsgBoxStyle.Exclamation, "Multiflash")
                Me.fpsData.ActiveSheet.SetActiveCell(pRow, pColumn)
                Me.fpsData.ActiveSheet.SetText(pRow, pColumn, "")
                mLeaveCell = True
            Else
                ErrNum = 0

                s = charray
                inrow = pRow
                incol = pColumn
                If incol = 1 Then
                    If InUnit(2) <> "K" Then UnT(InUnit(2), "K", s, 0)
                    If s <> "*Error*" Then
                        Value = MF_CDbl(s)
                        If Value < 0 Then ErrNum = -1
                    ElseIf s = "*Error*" Then
                        ErrNum = -1
                    End If
                ElseIf incol = 2 Then
                    If InUnit(3) <> "Pa" Then UnP(InUnit(3), "Pa", s, 0)
                    If s <> "*Error*" Then
                        Value = MF_CDbl(s)
                        If Value < 0 Then ErrNum = -2
                    ElseIf s = "*Error*" Then
                        ErrNum = -2
                    End If
                ElseIf incol = 3 Then
                    Value = MF_CDbl(s)
                    If Value < 0 Then ErrNum = -3
                End If

                If ErrNum = 0 Then
                    mLeaveCell = False
                    Me.UnitButtonPressed = True
                Else
                    mLeaveCell = True
                    If ErrNum = -1 Then
                        MsgBox("Entry for temperature must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                    ElseIf ErrNum = -2 Then
                        MsgBox("Entry for pressure must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                    ElseIf ErrNum = -3 Then
                        MsgBox("Entry for phase fraction must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                    End If
                    Me.fpsData.ActiveSheet.SetActiveCell(inrow, incol)
                    Me.fpsData.Focus()
                End If
            End If
        End If
        hasModifications = True
    End Sub

    ''' <summary>
    ''' Runs the per-cell check over every cell of the first selection, column by column, so a paste
    ''' with several bad values shows one message per cell.
    ''' </summary>
    Private Sub fpsData_ClipboardPasted(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles fpsData.ClipboardPasted

        Dim cellRange As FarPoint.Win.Spread.Model.CellRange
        cellRange = fpsData.ActiveSheet.GetSelection(0)

        'if the selection was out of bounds exit evenst should not be raised
        If cellRange Is Nothing Then Return

        For col As Integer = cellRange.Column To cellRange.Column + cellRange.ColumnCount - 1
            For row As Integer = cellRange.Row To cellRange.Row + cellRange.RowCount - 1

                Me.fpsData_ChangeEventCode(row, col)

            Next
        Next
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormLoad_Routine()

    End Sub

    ''' <summary>
    ''' Places the form with PosForm, which returns the size and position through its arguments. It
    ''' gives the sheet MAXPOINTS rows but sizes the grid to show MAXDISP, then stacks the buttons
    ''' 20 below the grid and ends the form 43 below them. It fills basis names 1 to 3 and solution
    ''' types 0 to 5; cmdMatch_Click relies on the basis order.
    ''' </summary>
    Private Sub FormLoad_Routine()
        Dim tempDepV, tempDepD, windowState, i As Integer
        Dim wLeft, wTop As Single
        Dim wHeight, wWidth As Single

        'Set the location of the form.
        wHeight = Me.Height
        wWidth = Me.Width
        PosForm(wHeight, wWidth, wTop, wLeft)
        Me.Width = CInt(wWidth)
        Me.Height = CInt(wHeight)
        Me.Top = CInt(wTop)
        Me.Left = CInt(wLeft)

        Me.fpsData.ActiveSheet.RowCount = MAXPOINTS
        tempDepV = MAXDISP
        Me.fpsData.Height = GetSpreadHeight(Me.fpsData, tempDepV)
        Me.cmdClose.Top = Me.fpsData.Top + Me.fpsData.Height + 20
        Me.cmdMatch.Top = Me.cmdClose.Top
        Me.cmdClear.Top = Me.cmdMatch.Top
        Me.cmdUnits.Top = Me.cmdClose.Top
        Me.Height = Me.cmdClose.Top + Me.cmdClose.Height + 43

        ' Cleared so the first FormActivate_Routine selects the first phase unless MF reports one.
        mPhaseNameMatch = vbNullString

        'Initialize the basis combo box
        Me.cboBasis.Items.Clear()
        For i = 1 To 3
            Me.cboBasis.Items.Add(gFPFFBasisName(i))
        Next i
        cboBasis.SelectedIndex = 0

        'Initialize the solution type combo box
        Me.cboSolution.Items.Clear()
        For i = 0 To 5
            Me.cboSolution.Items.Add(gFPFFSolnType(i))
        Next i
        cboSolution.SelectedIndex = 0

        Me.UnitButtonPressed = False

        mWaterSelected = 0

        ' Enter moves down a row, which suits entering one point per row.
        MapEnterKey(Me.fpsData, FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
    End Sub


End Class
