' Dialog for entering up to twenty temperature, pressure and viscosity points and fitting the
' model's viscosity to them for a chosen gas or liquid phase. FormLoad_Routine sizes the grid when
' the form is constructed. FormActivate_Routine fills the phase list and reads back the stored
' match table through text commands. It then either reloads the grid from that output or converts
' the values already in the grid into the current units. Cell edits and pastes are validated one
' cell at a time through fpsData_ChangeEventCode, while CheckData revalidates the whole grid
' before a match or a units change. cmdMatch_Click builds the command strings, runs the match,
' shows the graph form and then calls FormActivate_Routine again, with the UnitButtonPressed flag
' choosing between reloading and converting the grid.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmMatchViscosity
	Inherits System.Windows.Forms.Form

	Const MAXPOINTS As Integer = 20 'maximum number of data points
	Const MAXDISP As Integer = 10 'maximum number of data points displayed

    ''' <summary>
    ''' While True, fpsData_ChangeEventCode returns without validating; entering the grid sets it
    ''' back to False.
    ''' </summary>
    Private fpsDataLostFocus As Boolean

    Const NSOLN As Integer = 6 'last element of the solutiontype array

    Dim SolutionType(NSOLN) As String 'holds solution type names; first element blank

    'variables to hold the phase that viscosity matching is performed on
    Dim PhaseNameMatch As String

    ''' <summary>
    ''' FormActivate_Routine converts the grid's values into the current units when this is True,
    ''' and clears and reloads the grid from the stored match table when it is False. Accepted
    ''' edits, Close, Units and an empty stored table set it True; running a match sets it False.
    ''' </summary>
    Dim UnitButtonPressed As Boolean 'True - there has been a change of units

    ''' <summary>
    ''' Set by fpsData_ChangeEventCode after a rejected entry so the next LeaveCell is cancelled and
    ''' the cursor stays on the bad cell; fpsData_LeaveCell consumes it by resetting it to False.
    ''' </summary>
    Dim mLeaveCell As Boolean
    ''' <summary>
    ''' True once any non-blank cell has been edited or pasted; cleared by loading, clearing or
    ''' matching, and checked on closing to warn that unmatched entries will be lost.
    ''' </summary>
    Private hasModifications As Boolean

    ''' <summary>
    ''' Scans every grid row in columns 1 to 3 and stops at the first problem, recording it in
    ''' ErrorType: a positive row number for a non-numeric cell, or -1, -2 or -3 for a negative
    ''' temperature, pressure or viscosity. Blank cells are skipped, so a partly filled grid passes
    ''' here; completeness is checked in cmdMatch_Click. Cancel is True whenever a message was
    ''' shown. For example, 'abc' in the pressure cell of row 4 gives ErrorType 4 and the number
    ''' message.
    ''' </summary>
    Private Sub CheckData(ByRef Cancel As Boolean)
        Dim value As Double
        Dim I, ErrorType As Integer
        Dim Entry As String
        Dim EntryObject As Object

        ErrorType = 0
        For I = 1 To MAXPOINTS
            EntryObject = Nothing
            EntryObject = fpsData.ActiveSheet.GetText(I - 1, 1)
            If IsError(EntryObject) Then
                ErrorType = I
                Exit For
            End If
            If EntryObject <> Nothing Then
                If Not IsNumeric(EntryObject) Then
                    ErrorType = I
                    Exit For
                End If
                Entry = fpsData.ActiveSheet.GetText(I - 1, 1)
                ' Temperature is converted from the displayed unit to kelvin before the sign test,
                ' so a negative reading in another unit passes as long as its kelvin value is not
                ' negative. A conversion that yields *Error* is reported as a temperature error.
                If InUnit(2) <> "K" Then
                    UnT(InUnit(2), "K", Entry, 0)
                End If
                If Entry <> "*Error*" Then
                    value = MF_CDbl(Entry)
                    If value < 0 Then
                        ErrorType = -1
                        Exit For
                    End If
                ElseIf Entry = "*Error*" Then
                    ErrorType = -1
                    Exit For
                End If
            End If


            EntryObject = Nothing
            EntryObject = fpsData.ActiveSheet.GetText(I - 1, 2)
            If IsError(EntryObject) Then
                ErrorType = I
                Exit For
            End If
            If EntryObject <> Nothing Then
                If Not IsNumeric(EntryObject) Then
                    ErrorType = I
                    Exit For
                End If
                Entry = fpsData.ActiveSheet.GetText(I - 1, 2)
                ' Pressure gets the same treatment in pascals, with failures reported as -2.
                If InUnit(3) <> "Pa" Then
                    UnP(InUnit(3), "Pa", Entry, 0)
                End If
                If Entry <> "*Error*" Then
                    value = MF_CDbl(Entry)
                    If value < 0 Then
                        ErrorType = -2
                        Exit For
                    End If
                ElseIf Entry = "*Error*" Then
                    ErrorType = -2
                    Exit For
                End If
            End If
            EntryObject = Nothing
            EntryObject = fpsData.ActiveSheet.GetText(I - 1, 3)
            If IsError(EntryObject) Then
                ErrorType = I
                Exit For
            End If
            If EntryObject <> Nothing Then
                If Not IsNumeric(EntryObject) Then
                    ErrorType = I
                    Exit For
                End If
                Entry = fpsData.ActiveSheet.GetText(I - 1, 3)
                ' Viscosity is tested as entered, without any unit conversion.
                value = MF_CDbl(Entry)
                If value < 0 Then
                    ErrorType = -3
                    Exit For
                End If
            End If
        Next I
        ' Any nonzero code shows one message, returns focus to the grid and sets Cancel, which
        ' makes the callers exit.
        If System.Math.Abs(ErrorType) > 0 Then
            If ErrorType = -1 Then
                MsgBox("Entry for temperature must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                fpsData.Focus()
                Cancel = True
            ElseIf ErrorType = -2 Then
                MsgBox("Entry for pressure must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                fpsData.Focus()
                Cancel = True
            ElseIf ErrorType = -3 Then
                MsgBox("Entry for viscosity must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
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

    ''' <summary>
    ''' Passes the edited cell's coordinates to the validation shared by typing and pasting.
    ''' </summary>
    Private Sub fpsData_Change(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsData.Change
        Dim Col As Integer = eventArgs.Column
        Dim Row As Integer = eventArgs.Row

        fpsData_ChangeEventCode(Row, Col)
    End Sub

    Private Sub fpsData_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fpsData.Enter
        fpsDataLostFocus = False
    End Sub

    Private Sub fpsData_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fpsData.KeyDown

        Select Case eventArgs.KeyCode
            Case System.Windows.Forms.Keys.Delete
                DeleteGridData(fpsData)
        End Select

    End Sub

    Private Sub fpsData_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles fpsData.LeaveCell
        ' Blocks leaving the cell only once after a rejected entry, then re-arms so later moves
        ' work normally.
        eventArgs.Cancel = mLeaveCell
        mLeaveCell = False
    End Sub

    Private Sub fpsData_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsData.MouseUp

        ' A right click focuses the grid first, then shows the popup menu with the original sender
        ' and mouse arguments.
        If eventArgs.Button = Windows.Forms.MouseButtons.Right Then
            fpsData.Focus()
            ShowPopupMenu(eventSender, eventArgs)
        End If

    End Sub

    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        Dim Command As String
        Dim nRow, Response As Integer
        Me.Cursor = Cursors.WaitCursor
        ' Erases the stored viscosity match table first, then clears the grid from column 1
        ' onward, keeping the row numbers in column 0, and empties the six range boxes. The
        ' outputs of MFCmdIn are not examined.
        Command = "Match table viscosity erase;"
        MFCmdIn(Command, nRow, Response)
        Me.Cursor = Cursors.Default

        fpsData.ActiveSheet.ClearRange(0, 1, fpsData.ActiveSheet.RowCount, fpsData.ActiveSheet.ColumnCount, False)

        txtTMin.Text = ""
        txtTMax.Text = ""
        txtPMin.Text = ""
        txtPMax.Text = ""
        txtVisMin.Text = ""
        txtVisMax.Text = ""

        ' Nothing is left to lose on close, so the modification warning is switched off.
        hasModifications = False

    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' Setting the flag before closing means the next FormActivate_Routine converts the current
        ' grid contents rather than clearing and reloading them.
        UnitButtonPressed = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs a viscosity match in fixed order: grid validation, property package check, assembly of
    ''' the data strings, phase and component checks, an info command with the points, a show
    ''' command, the match command itself, then a second show whose output is plotted. Each check
    ''' that fails exits with a message before the info command is sent.
    ''' </summary>
    Private Sub cmdMatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMatch.Click

        Dim Cancel, CompsIgnored As Boolean
        Dim Command As String
        ' Buffers sized at ten times the grid's row count, filled by MFCheckComponentBeforeMatch
        ' and read from index 1 upward; PStringArray supplies the names used in the
        ' ignored-components message.
        Dim TStringArray(MAXPOINTS * 10) As String
        Dim PStringArray(MAXPOINTS * 10) As String
        Dim NoncomponentArray(MAXPOINTS * 10) As Boolean
        Dim OK, PCOK As Boolean
        Dim NDATA, NCOMPS, i, NLine, DataType As Integer
        Dim LastLen, CurLen, NBreaks, NUnchecked As Integer
        Dim nCalc, pCalc, vCalc, junk As Integer
        Dim astring, bstring, cstring, tstring, pstring, vstring As String
        Dim TDataTotal, PDataTotal, VDataTotal As Double
        Dim UncheckComps As String


        '** <Check for input data> **
        CheckData(Cancel)
        If Cancel = True Then
            Exit Sub
        End If
        '** </Check for input data> **

        '** <Check for Property Packages used on a Stream - return if not> **
        CheckPDs(PCOK, 1)
        If Not PCOK Then
            Exit Sub
        End If
        '** </Check for Property Packages used on a Stream> **

        '** <Get the input data, terminate if not present, in correct order> **
        NLine = 0
        NDATA = 0
        tstring = "temperatures"
        pstring = "pressures"
        vstring = "viscosities"
        For i = 1 To MAXPOINTS
            astring = Trim(fpsData.ActiveSheet.GetText((i - 1), 1))
            bstring = Trim(fpsData.ActiveSheet.GetText((i - 1), 2))
            cstring = Trim(fpsData.ActiveSheet.GetText((i - 1), 3))
            If Len(astring) <> 0 Then
                If Len(bstring) = 0 Or Len(cstring) = 0 Then
                    NLine = i
                    Exit For
                End If
                TDataTotal = MF_CDbl(astring)
                tstring = tstring & " " & Str(TDataTotal)

                PDataTotal = MF_CDbl(bstring)
                pstring = pstring & " " & Str(PDataTotal)

                VDataTotal = MF_CDbl(cstring)
                vstring = vstring & " " & Str(VDataTotal)
                NDATA = NDATA + 1

            Else
                If Len(bstring) <> 0 Or Len(cstring) <> 0 Then
                    NLine = i
                    Exit For
                End If
            End If
        Next i

        ' Each list ends with a semicolon so the three can be joined into one command.
        tstring = tstring & ";"
        pstring = pstring & ";"
        vstring = vstring & ";"

        If NLine > 0 Then
            MsgBox("Each data point must contain a value for temperature, pressure and viscosity.", MsgBoxStyle.Exclamation, "Multiflash")
            ' NLine is 1-based, so the active cell moves to the temperature cell of the incomplete
            ' row.
            fpsData.ActiveSheet.SetActiveCell(NLine - 1, 1)
            fpsData.Focus()
            Exit Sub
        End If
        If NDATA = 0 Then
            MsgBox("You must enter at least one data point.", MsgBoxStyle.Exclamation, "Multiflash")
            fpsData.ActiveSheet.SetActiveCell(0, 1)
            fpsData.Focus()
            Exit Sub
        End If
        '** </Get the input data, terminate if not present, in correct order> **

        '** <Check for Pure Components to be matched and ensure that they exist> **
        i = cboPhases.SelectedIndex
        ' A negative index means the phase list is empty, so there is nothing to match against.
        If i < 0 Then
            MsgBox("There are no fluid phases defined - cannot proceed with matching.", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If

        DataType = 1 'match PRs with EOS
        ' The checker returns the component count and the arrays, sets CompsIgnored when some
        ' components are left out of the match, and sets OK False to abort.
        MFCheckComponentBeforeMatch(DataType, NCOMPS, PStringArray, TStringArray, NoncomponentArray, CompsIgnored, OK)
        If Not OK Then
            MsgBox("Petroleum fractions are missing, viscosity matching terminated.", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If

        If CompsIgnored Then
            ' Builds a comma-separated list of the components whose NoncomponentArray flag is
            ' False. Before each name a line break is added when the text grown since the last
            ' break, divided by 50, rounds with CInt to at least 1; CInt rounds 0.5 to even, so 25
            ' characters give 0.5 and no break while 26 give 0.52 and a break. NUnchecked counts
            ' the names to choose singular or plural wording.
            UncheckComps = ""
            NUnchecked = 0
            LastLen = 0
            For i = 1 To NCOMPS
                CurLen = Len(UncheckComps)
                NBreaks = CInt((CurLen - LastLen) / 50)
                If NBreaks > 0 Then
                    LastLen = CurLen
                    UncheckComps = Trim(UncheckComps) & vbCrLf
                End If
                If Not NoncomponentArray(i) Then
                    UncheckComps = UncheckComps & " " & Trim(PStringArray(i)) & ","
                    NUnchecked = NUnchecked + 1
                End If
            Next i
            UncheckComps = Trim(UncheckComps)
            LastLen = Len(UncheckComps)
            ' Searching from the last character finds a comma only when it is the final one, which
            ' is then cut off; 'C1, C2,' becomes 'C1, C2'.
            i = InStr(LastLen, UncheckComps, ",")
            If i > 0 Then
                UncheckComps = Mid(UncheckComps, 1, LastLen - 1)
            End If
            If NUnchecked <= 1 Then
                UncheckComps = "The Component: " & UncheckComps & " is ignored in the matching."
            Else
                UncheckComps = "The Components: " & UncheckComps & " are ignored in the matching."
            End If
            MsgBox(UncheckComps, MsgBoxStyle.Exclamation, "Multiflash")
        End If
        '** </Check for Pure Components to be matched and ensure that they exist> **

        '** <Send MF the initial commands to perform the match viscosity> **

        PhaseNameMatch = cboPhases.Text

        'note - two commands to the database are used!
        'this is the first one
        Command = "match table viscosity info " & PhaseNameMatch & " "

        ' Option 0 selects the STO keyword and the other option TOTAL; the same choice is repeated
        ' in the match command below, so both commands describe the same data.
        If optViscOilTotal(0).Checked = True Then
            Command = Command & " STO "
        Else
            Command = Command & " TOTAL "
        End If

        ' Phase, keyword and the three lists are joined, ending with a double semicolon.
        Command = Command & tstring & pstring & vstring & ";;"

        Me.Cursor = Cursors.WaitCursor
        MFCmdIn(Command, nCalc, junk)
        Me.Cursor = Cursors.Default

        Command = "Show match table viscosity;"
        Me.Cursor = Cursors.WaitCursor
        ' This show command and the StoreCalculated_Unmatched call both come before the match
        ' command, so anything the graph form stores here reflects the table before fitting.
        MFCmdIn(Command, pCalc, junk)
        Me.Cursor = Cursors.Default

        '** <Retrieve the information from MF database and create the global arrays> **
        '** <Get the unmatched temperature, pressure, viscosity values from the database>

        'open the plot form
        If optViscOilTotal(0).Checked = True Then
            ' The plot parameter follows the STO or TOTAL choice.
            frmMatchGraph.OpenParameter = "Stock tank oil viscosity"
        Else
            frmMatchGraph.OpenParameter = "Total fluid viscosity"
        End If

        'process the phase input information
        frmMatchGraph.StoreCalculated_Unmatched()


        ' The second command repeats the text without the info keyword and runs the match; vCalc
        ' receives its first output value.
        Command = "match table viscosity " & PhaseNameMatch & " "

        If optViscOilTotal(0).Checked = True Then
            Command = Command & " STO "
        Else
            Command = Command & " TOTAL "
        End If

        Command = Command & tstring & pstring & vstring & ";;"


        Me.Cursor = Cursors.WaitCursor
        MFCmdIn(Command, vCalc, junk)
        Me.Cursor = Cursors.Default

        ' Cleared before the results are shown so the FormActivate_Routine call after the graph
        ' reloads the grid from the stored match table instead of converting it.
        UnitButtonPressed = False

        Call DispOut(Command, 1, "Missing")


        ' The graph opens only when vCalc and then nCalc from the follow-up show command are both
        ' zero or less and the output text names an isobar or isotherm plot type.
        If vCalc <= 0 Then
            Command = "Show match table viscosity;"
            Me.Cursor = Cursors.WaitCursor
            MFCmdIn(Command, nCalc, junk)
            Me.Cursor = Cursors.Default


            'Open the plot form up and show the data
            If nCalc <= 0 Then

                'put in a sanity check - make sure that the output holds some form of ISOxxx statement
                If InStr(MFOutputText, "TYPE OF PLOT: ISOBAR") > 0 Or
                    InStr(MFOutputText, "TYPE OF PLOT: ISOTHERM") > 0 Then

                    ' The graph is shown modally and disposed afterwards, then
                    ' FormActivate_Routine refreshes the phase selection, options and grid from
                    ' the updated table.
                    frmMatchGraph.ShowDialog()
                    frmMatchGraph.Dispose()

                    FormActivate_Routine(False)
                Else
                    MsgBox("MF output does not contain ISOTHERM or ISOBAR to be plotted.", MsgBoxStyle.Exclamation, "Multiflash")
                End If

            End If
        End If

        If CompsIgnored Then
            ' Runs whenever components were ignored, whether or not the graph was shown.
            RestoreComponentAmountAfterMatch(NCOMPS, CompsIgnored)
        End If

        'reset the modification flag
        hasModifications = False

    End Sub

    ''' <summary>
    ''' Validates the grid before the units form opens; setting UnitButtonPressed makes a later
    ''' FormActivate_Routine convert the grid's values into the new units instead of clearing them.
    ''' </summary>
    Private Sub cmdUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUnits.Click
        Dim Cancel As Boolean
        '** <Check input data before displaying units form> **
        CheckData(Cancel)
        If Cancel = True Then Exit Sub
        UnitButtonPressed = True
        '** <Display the units form if requested> **
        DisplayUnitsForm()
    End Sub

    ''' <summary>
    ''' Runs FormActivate_Routine and disposes the form when it reports that no usable gas or liquid
    ''' phase exists.
    ''' </summary>
    Public Sub frmMatchViscosity_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim cancel As Boolean = False
        '****** Initialisation code for form goes here

        Call FormActivate_Routine(cancel)
        If cancel = True Then
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' When ClearOptionSelected is False the close is always cancelled and the form is hidden
    ''' instead, after an OK/Cancel prompt if entries were edited and not matched; Cancel on that
    ''' prompt keeps the form open without hiding it. When ClearOptionSelected is True the close
    ''' goes ahead. Both paths that pass the prompt clear the grid selection and call HideForm.
    ''' </summary>
    Private Sub frmMatchViscosity_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If ClearOptionSelected = False Then
            If hasModifications Then

                If MsgBox("Match operation not performed. The entered values will not be saved. Proceed?", MsgBoxStyle.OkCancel, "Multiflash") = MsgBoxResult.Cancel Then
                    e.Cancel = True
                    Exit Sub
                End If

                hasModifications = False
            End If

            e.Cancel = True
        End If

        ' Only a close that goes ahead resets the flag, so a hidden form keeps its grid values for
        ' the next activation.
        If e.Cancel = False Then
            UnitButtonPressed = False
        End If

        Call ClearSelection(fpsData, 0, 1)
        Call HideForm(Me)
    End Sub

    ''' <summary>
    ''' Refreshes the form from the model: rebuilds the phase list, selects a phase, reads the
    ''' stored match table, and either reloads the grid from it or converts the values already shown
    ''' into the current units. The previous units are read from the grid headers, so header parsing
    ''' must come before the headers are rewritten. cancel is set True only when the model has
    ''' neither a gas nor an eligible liquid phase.
    ''' </summary>
    Public Sub FormActivate_Routine(ByRef cancel As Boolean)
        Dim Command As String
        Dim i, j, NComp, SolidLiquidPhasesNumber, NDATA, CompIndex As Integer
        Dim pCalc, nRows As Integer
        Dim value As Double
        Dim StringPresent, SolidPhasesPresent As Boolean
        Dim CurrentPhases As String = ""
        Dim Unit1, Unit2, Unit3 As String

        SolidPhasesPresent = False
        StringPresent = False
        SolidLiquidPhasesNumber = 0
        NComp = 0
        '** <Get the product database objects> **
        Call MFGetPDsEx()

        '** <Fill the phase list with the embedded phases> **
        cboPhases.Items.Clear()
        'add gas phase
        For i = 1 To gNPD
            ' Gas-type phases go into the list first, so their count NComp is also the index just
            ' past them.
            If gPDPhaseType(i) = "GAS" Or gPDPhaseType(i) = "VAPOUR" Or gPDPhaseType(i) = "VAPOR" Then
                cboPhases.Items.Add(gPDName(i))
                NComp = cboPhases.Items.Count
            End If
        Next i
        ' StringPresent records whether the last matched phase is one of these gas phases.
        For i = 1 To gNPD
            If gPDPhaseType(i) = "GAS" Or gPDPhaseType(i) = "VAPOUR" Or gPDPhaseType(i) = "VAPOR" Then
                If gPDName(i) = PhaseNameMatch Then
                    StringPresent = True
                    Exit For
                End If
            End If
        Next i

        For i = 1 To gNPD
            ' Liquid phases follow the gas entries, except those whose key component is one of the
            ' excluded values.
            If gPDPhaseType(i) = "LIQUID" And gPDKeyComp(i) <> "ASPHALTENE" And
                gPDKeyComp(i) <> "WATER" And gPDKeyComp(i) <> "007732-18-5" Then
                cboPhases.Items.Add(gPDName(i))
            End If
        Next i

        'Focus on the liquid phase, provided that there actually is a liquid phase
        For i = 1 To gNPD
            If gPDPhaseType(i) = "LIQUID" And gPDKeyComp(i) <> "ASPHALTENE" And
                gPDKeyComp(i) <> "WATER" And gPDKeyComp(i) <> "007732-18-5" Then
                ' Counts eligible liquids up to and including the one named PhaseNameMatch; with
                ' one gas entry ahead of them, a match on the second liquid gives 2, which is that
                ' liquid's list index.
                SolidLiquidPhasesNumber = SolidLiquidPhasesNumber + 1
                If gPDName(i) = PhaseNameMatch Then
                    SolidPhasesPresent = True
                    Exit For
                End If
            End If
        Next i
        ' When the last matched phase is not among several liquids the count is reset to 1; a
        ' model with no eligible liquid and no gas aborts with cancel set.
        If Not SolidPhasesPresent And SolidLiquidPhasesNumber > 1 Then
            SolidLiquidPhasesNumber = 1
        ElseIf SolidLiquidPhasesNumber = 0 And NComp = 0 Then
            MsgBox("No liquid/gas phase is specified, check the model definition.", MsgBoxStyle.Exclamation, "Multiflash")
            cancel = True
            Exit Sub
        End If
        ' Order of preference is the previously matched liquid, then the previously matched gas at
        ' NComp - 1, then the position given by the liquid count. The PHASE: line read below can
        ' still override this default.
        If SolidPhasesPresent Then
            cboPhases.SelectedIndex = SolidLiquidPhasesNumber
        ElseIf StringPresent Then
            cboPhases.SelectedIndex = NComp - 1
        ElseIf gNPD > 0 Then
            cboPhases.SelectedIndex = SolidLiquidPhasesNumber
        End If

        ' Recovers the units of the grid's current values from its headers. 'T / ' and 'P / ' are
        ' cut from character 4, so 'P / bar' gives 'bar'; the viscosity unit starts 11 characters
        ' after 'Viscosity /', so 'Viscosity / cP' gives 'cP'. A header without its prefix leaves
        ' the unit empty.
        i = InStr(fpsData.ActiveSheet.ColumnHeader.Cells(1, 1).Text, "T /")
        Unit1 = ""
        Unit2 = ""
        Unit3 = ""
        If i > 0 Then
            Unit1 = Trim(Mid(fpsData.ActiveSheet.ColumnHeader.Cells(1, 1).Text, 4))
        End If
        i = InStr(fpsData.ActiveSheet.ColumnHeader.Cells(1, 2).Text, "P /")
        If i > 0 Then
            Unit2 = Trim(Mid(fpsData.ActiveSheet.ColumnHeader.Cells(1, 2).Text, 4))
        End If
        i = InStr(fpsData.ActiveSheet.ColumnHeader.Cells(1, 3).Text, "Viscosity /")
        If i > 0 Then
            Unit3 = Trim(Mid(fpsData.ActiveSheet.ColumnHeader.Cells(1, 3).Text, i + 11))
        End If


        'Get the total match table information
        Command = "Show match table viscosity info;"
        MFCmdIn(Command, pCalc, nRows)

        ' The output is parsed by keyword: STO VISCOSITY selects option 0 and its absence option
        ' 1, PHASE: names the phase, and EXPERIMENTAL VALUES: gives the stored point count.
        Dim Phase As String = GetNewMFOutput(True, True)

        i = InStr(Phase, "STO VISCOSITY")
        If i > 0 Then
            optViscOilTotal(0).Checked = True
        Else
            optViscOilTotal(1).Checked = True
        End If

        'Get the phase
        i = InStr(Phase, "PHASE:")
        If i > 0 Then
            j = InStr(i, Phase, vbCrLf)
            ' The phase name is the text between 'PHASE:' and the end of that line.
            CurrentPhases = Trim(Mid(Phase, i + Len("PHASE:"), j - (i + Len("PHASE:"))))
        End If

        For i = 0 To cboPhases.Items.Count - 1
            ' Names are compared without regard to case; if none matches, the earlier selection
            ' stands.
            If UCase(VB6.GetItemString(cboPhases, i)) = UCase(CurrentPhases) Then
                cboPhases.SelectedIndex = i
                Exit For
            End If
        Next i

        ' The STO option is disabled for phases named GAS, VAPOUR or VAPOR, as in
        ' cboPhases_SelectedIndexChanged.
        If cboPhases.Text = "GAS" Or cboPhases.Text = "VAPOUR" Or cboPhases.Text = "VAPOR" Then
            optViscOilTotal(0).Enabled = False
        Else
            optViscOilTotal(0).Enabled = True
        End If


        'Get the total number of datapoints
        i = InStr(Phase, "EXPERIMENTAL VALUES:")
        If i > 0 Then
            j = InStr(i, Phase, vbCrLf)
            ' j is left at the end of this line and is used again below to skip the column header
            ' of the value table.
            NDATA = CInt(Trim(Mid(Phase, i + Len("EXPERIMENTAL VALUES:"), j - (i + Len("EXPERIMENTAL VALUES:")))))
        End If


        'current units not yet set
        If NDATA = 0 Then
            ' An empty stored table forces the convert path, so the grid is not wiped when there
            ' is nothing to reload.
            UnitButtonPressed = True
        End If

        If Not UnitButtonPressed Then
            ' The reload path clears every column, including the row numbers, which are rewritten
            ' below before the stored values are written back.
            fpsData.ActiveSheet.ClearRange(0, 0, fpsData.ActiveSheet.RowCount, fpsData.ActiveSheet.ColumnCount, False)
        Else
            'Set the data
            For i = 1 To MAXPOINTS
                'Unit1 are the internal unit for temperature
                If Unit1 <> InUnit(2) Then 'Conversion are needed between Unit1 and current units
                    ' Each non-blank cell is converted from the header unit to InUnit(2) and
                    ' rounded to five decimal places, so 293.156789 is written back as 293.15679;
                    ' the pressure and viscosity columns follow the same steps with InUnit(3) and
                    ' InUnit(7).
                    Command = fpsData.ActiveSheet.GetText((i - 1), 1)
                    If Len(Command) <> 0 Then
                        UnT(Unit1, InUnit(2), Command, 0)
                        value = System.Math.Round(MF_CDbl(Command), 5)
                        fpsData.ActiveSheet.SetText(i - 1, 1, MF_CStr(Trim(CStr(value))))
                    End If
                End If

                'Unit2 are the internal unit for pressure
                If Unit2 <> InUnit(3) Then 'Conversion are needed between Unit2 and current units
                    Command = fpsData.ActiveSheet.GetText((i - 1), 2)
                    If Len(Command) <> 0 Then
                        UnP(Unit2, InUnit(3), Command, 0)
                        value = System.Math.Round(MF_CDbl(Command), 5)
                        fpsData.ActiveSheet.SetText(i - 1, 2, MF_CStr(Trim(CStr(value))))
                    End If
                End If

                'Unit3 are the internal unit for viscosity
                If Unit3 <> InUnit(7) Then 'Conversion are needed between Unit3 and current units
                    Command = fpsData.ActiveSheet.GetText((i - 1), 3)
                    If Len(Command) <> 0 Then
                        UnVis(Unit3, InUnit(7), Command, 0)
                        value = System.Math.Round(MF_CDbl(Command), 5)
                        fpsData.ActiveSheet.SetText(i - 1, 3, MF_CStr(Trim(CStr(value))))
                    End If
                End If
            Next i
        End If


        'set the band number
        For i = 1 To MAXPOINTS
            ' Column 0 holds 1-based row numbers.
            fpsData.ActiveSheet.SetText(i - 1, 0, i)
        Next i

        'Set the unit
        If Trim(InUnit(2)) <> vbNullString Then
            fpsData.ActiveSheet.ColumnHeader.Cells(1, 1).Text = "T / " & InUnit(2)
        Else
            fpsData.ActiveSheet.ColumnHeader.Cells(1, 1).Text = "T / K"
        End If
        If Trim(InUnit(3)) <> vbNullString Then
            fpsData.ActiveSheet.ColumnHeader.Cells(1, 2).Text = "P / " & InUnit(3)
        Else
            fpsData.ActiveSheet.ColumnHeader.Cells(1, 2).Text = "P / Pa"
        End If
        If Trim(InUnit(7)) <> vbNullString Then
            fpsData.ActiveSheet.ColumnHeader.Cells(1, 3).Text = "Viscosity / " & InUnit(7)
        Else
            fpsData.ActiveSheet.ColumnHeader.Cells(1, 3).Text = "Viscosity / Pas"
        End If


        'Set or convert the unit
        If Unit1 <> InUnit(2) Then
            'Convert the information from the conversion form
            Command = Trim(txtTMin.Text)
            ' Range boxes are converted from the old header unit with the same five-place
            ' rounding, and the label then shows the current unit; without a conversion the label
            ' keeps the old unit, or K if that is blank.
            If Len(Command) <> 0 Then 'With Input Data
                UnT(Unit1, InUnit(2), Command, 0)
                value = System.Math.Round(MF_CDbl(Command), 5)
                txtTMin.Text = MF_CStr(Trim(CStr(value)))
            End If
            Command = Trim(txtTMax.Text)
            If Len(Command) <> 0 Then 'With Input Data
                UnT(Unit1, InUnit(2), Command, 0)
                value = System.Math.Round(MF_CDbl(Command), 5)
                txtTMax.Text = MF_CStr(Trim(CStr(value)))
            End If
            lblTemp.Text = "T / " & InUnit(2)
        Else
            If Trim(Unit1) <> "" Then
                lblTemp.Text = "T / " & Unit1
            Else
                lblTemp.Text = "T / K"
            End If
        End If

        ' Pressure range boxes and label follow the temperature pattern, with Pa as the fallback.
        If Unit2 <> InUnit(3) Then
            'Convert the information from the conversion form
            Command = Trim(txtPMin.Text)
            If Len(Command) <> 0 Then 'With Input Data
                UnP(Unit2, InUnit(3), Command, 0)
                value = System.Math.Round(MF_CDbl(Command), 5)
                txtPMin.Text = MF_CStr(Trim(CStr(value)))
            End If
            Command = Trim(txtPMax.Text)
            If Len(Command) <> 0 Then 'With Input Data
                UnP(Unit2, InUnit(3), Command, 0)
                value = System.Math.Round(MF_CDbl(Command), 5)
                txtPMax.Text = MF_CStr(Trim(CStr(value)))
            End If
            lblPress.Text = "P / " & InUnit(3)
        Else
            If Trim(Unit2) <> "" Then
                lblPress.Text = "P / " & Unit2
            Else
                lblPress.Text = "P / Pa"
            End If
        End If

        ' Viscosity range boxes and label follow the same pattern, with Pas as the fallback.
        If Unit3 <> InUnit(7) Then
            'Convert the information from the conversion form
            Command = Trim(txtVisMin.Text)
            If Len(Command) <> 0 Then 'With Input Data
                UnVis(Unit3, InUnit(7), Command, 0)
                value = System.Math.Round(MF_CDbl(Command), 5)
                txtVisMin.Text = MF_CStr(Trim(CStr(value)))
            End If
            Command = Trim(txtVisMax.Text)
            If Len(Command) <> 0 Then 'With Input Data
                UnVis(Unit3, InUnit(7), Command, 0)
                value = System.Math.Round(MF_CDbl(Command), 5)
                txtVisMax.Text = MF_CStr(Trim(CStr(value)))
            End If
            lblVisc.Text = "Viscosity / " & InUnit(7)
        Else
            If Trim(Unit3) <> "" Then
                lblVisc.Text = "Viscosity / " & Unit3
            Else
                lblVisc.Text = "Viscosity / Pas"
            End If
        End If


        '** <Set data in the screen, else send warning to user> **
        If NDATA > 0 And Not UnitButtonPressed Then
            ' More stored points than grid rows only produces a warning; the loop below still runs
            ' over all NDATA points.
            If NDATA > MAXPOINTS Then
                MsgBox("MF output contains more Experimental Values than the rows available in the grid which is " & MAXPOINTS & ".", MsgBoxStyle.Exclamation, "Multiflash")
            End If

            'Jump the header
            i = InStr(j + 2, Phase, vbCrLf)
            ' j marks the end of the EXPERIMENTAL VALUES line, so searching from j + 2 finds the
            ' end of the following column-header line and Phase is cut to begin at the first data
            ' row.
            If i > 0 Then
                Phase = Mid(Phase, i + 2)
            End If
            ' Each data line is fixed-width: temperature from character 8 for 19 characters,
            ' pressure from character 29 for 19, and viscosity from character 50 to the line end.
            ' A blank field leaves its cell empty, and after each row Phase is cut past that row's
            ' line break.
            For CompIndex = 1 To NDATA
                i = InStr(Phase, vbCrLf)
                'Temperature
                Command = Trim(Mid(Phase, 8, 19))
                If Len(Command) <> 0 Then
                    value = MF_CDbl(Command)
                    fpsData.ActiveSheet.SetText(CompIndex - 1, 1, value)
                End If
                'Pressure
                Command = Trim(Mid(Phase, 29, 19))
                If Len(Command) <> 0 Then
                    value = MF_CDbl(Command)
                    fpsData.ActiveSheet.SetText(CompIndex - 1, 2, value)
                End If
                'For the field 3, set matched input data
                Command = Trim(Mid(Phase, 50, i - 50))
                If Len(Command) <> 0 Then
                    value = MF_CDbl(Command)
                    fpsData.ActiveSheet.SetText(CompIndex - 1, 3, value)
                End If
                Phase = Mid(Phase, i + 2)
            Next CompIndex

        End If

        '** <Set active cell to temperature > **
        fpsData.ActiveSheet.SetActiveCell(0, 1)
        fpsData.Focus()
        Call ExtendRightColumn(fpsData)
        ' Values just loaded or converted do not count as user edits.
        hasModifications = False

    End Sub

    ''' <summary>
    ''' Layout and grid setup run once at construction, before the Load event calls
    ''' FormActivate_Routine.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        FormLoad_Routine()
    End Sub

    ''' <summary>
    ''' Clears the remembered phase, places the form with PosForm, and gives the grid MAXPOINTS rows
    ''' while sizing it to show MAXDISP. The four buttons go in one row 13 units below Frame1, with
    ''' the form ending 43 units below them. STO is the default option, and Enter moves to the next
    ''' row.
    ''' </summary>
    Private Sub FormLoad_Routine()

        Dim NVisible As Integer
        Dim formLeft As Single
        Dim formTop As Single

        PhaseNameMatch = vbNullString
        Call PosForm(Me.Height, Me.Width, formTop, formLeft)
        Me.Top = CInt(formTop)
        Me.Left = CInt(formLeft)

        fpsData.ActiveSheet.RowCount = MAXPOINTS 'maximum number of rows
        NVisible = MAXDISP
        fpsData.Height = GetSpreadHeight(fpsData, NVisible)

        cmdClose.Top = (Frame1.Top + Frame1.Height + 13)
        cmdMatch.Top = (cmdClose.Top)
        cmdClear.Top = (cmdMatch.Top)
        cmdUnits.Top = (cmdClose.Top)

        Me.Height = (cmdClose.Top + cmdClose.Height + 43)
        optViscOilTotal(0).Checked = True

        MapEnterKey(fpsData, FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
    End Sub

    ''' <summary>
    ''' Validates one cell. Blank text is ignored. Non-numeric text is cleared, the cell reactivated
    ''' and mLeaveCell set so the next LeaveCell is cancelled. Numbers go through the same unit
    ''' conversions and sign tests as CheckData, with ErrorType starting at its default of 0. A
    ''' valid entry sets UnitButtonPressed so the edit is kept at the next FormActivate_Routine.
    ''' </summary>
    Private Sub fpsData_ChangeEventCode(ByVal pRow As Integer, ByVal pColumn As Integer)
        Dim Entry As String
        Dim value As Double
        Dim ErrorType, pX, pY As Integer
        Dim EntryObject As Object

        If fpsDataLostFocus Then Exit Sub

        EntryObject = Nothing
        EntryObject = fpsData.ActiveSheet.GetText(pRow, pColumn)
        If Trim(EntryObject) = vbNullString Then Exit Sub 'ignore blanks

        If Not IsNumeric(EntryObject) Then
            MsgBox("Entry must be a number.", MsgBoxStyle.Exclamation, "Multiflash")
            fpsData.ActiveSheet.SetText(pRow, pColumn, "")
            fpsData.ActiveSheet.SetActiveCell(pRow, pColumn)
            mLeaveCell = True
        Else
            Entry = EntryObject
            pY = pRow
            pX = pColumn

            If pX = 1 Then
                If InUnit(2) <> "K" Then
                    UnT(InUnit(2), "K", Entry, 0)
                End If
                If Entry <> "*Error*" Then
                    value = MF_CDbl(Entry)
                    If value < 0 Then
                        ErrorType = -1
                    End If
                ElseIf Entry = "*Error*" Then
                    ErrorType = -1
                End If
            ElseIf pX = 2 Then
                If InUnit(3) <> "Pa" Then
                    UnP(InUnit(3), "Pa", Entry, 0)
                End If
                If Entry <> "*Error*" Then
                    value = MF_CDbl(Entry)
                    If value < 0 Then
                        ErrorType = -2
                    End If
                ElseIf Entry = "*Error*" Then
                    ErrorType = -2
                End If
            ElseIf pX = 3 Then
                'No unit conversion required for the last column - the viscosity
                value = MF_CDbl(Entry)
                If value < 0 Then
                    ErrorType = -3
                End If
            End If
            ' ErrorType 0 means every test passed; whatever the outcome, any non-blank entry falls
            ' through to mark the form as modified.
            If ErrorType = 0 Then
                mLeaveCell = False ' turn the leave cell event back on since there are no errors
                UnitButtonPressed = True
            Else
                mLeaveCell = True 'Turn the leave cell event off to stop double warning message
                If ErrorType = -1 Then
                    MsgBox("Entry for temperature must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                ElseIf ErrorType = -2 Then
                    MsgBox("Entry for pressure must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                ElseIf ErrorType = -3 Then
                    MsgBox("Entry for viscosity must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                End If

                ' Focus returns to the offending cell with its text kept, unlike a non-numeric
                ' entry, which is blanked.
                fpsData.ActiveSheet.SetActiveCell(pY, pX)
                fpsData.Focus()
            End If
        End If

        'if it gets to this point, modifications have been performed
        hasModifications = True
    End Sub

    ''' <summary>
    ''' After a paste, each cell of the first selection range is validated through
    ''' fpsData_ChangeEventCode, column by column and top to bottom; without a selection nothing is
    ''' checked.
    ''' </summary>
    Private Sub fpsData_ClipboardPasted(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles fpsData.ClipboardPasted
        Dim pCol As Integer
        Dim pRow As Integer

        Dim cellRange As FarPoint.Win.Spread.Model.CellRange
        cellRange = fpsData.ActiveSheet.GetSelection(0)

        If cellRange Is Nothing Then
            Exit Sub
        End If

        For pCol = cellRange.Column To cellRange.Column + cellRange.ColumnCount - 1
            For pRow = cellRange.Row To cellRange.Row + cellRange.RowCount - 1
                fpsData_ChangeEventCode(pRow, pCol)
            Next
        Next
    End Sub

    Private Sub cboPhases_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPhases.SelectedIndexChanged
        ' Keeps the STO option disabled for phases named GAS, VAPOUR or VAPOR whenever the
        ' selection changes.
        If cboPhases.Text = "GAS" Or cboPhases.Text = "VAPOUR" Or cboPhases.Text = "VAPOR" Then
            optViscOilTotal(0).Enabled = False
        Else
            optViscOilTotal(0).Enabled = True
        End If
    End Sub


End Class
