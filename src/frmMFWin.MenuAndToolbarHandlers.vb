' Handles the main form's menu, toolbar and composition-grid events, mostly by checking
' preconditions and then either opening a dialog or sending a text command to the calculation
' engine. Most handlers first call CheckCond, or CheckComps and CheckPDs, and return early when
' the flag they fill is False. Engine commands are semicolon-terminated strings sent through
' MFCmdIn, which fills a status and a count. Results are echoed through DispOut, and failures are
' shown in a message box built from GetNewMFOutput. The toolbar handler maps each button name to
' the matching menu handler and passes that menu item as sender, so indexed handlers can recover
' their index with GetIndex.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Office.Interop

Partial Friend Class frmMFWin
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    'Checks to see if escape out of a cell is allowed in the spread

    Private Sub mnuRecentlyUsedFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecentlyUsedFile.Click
        'Load Datafile selected from menu list
        FileFromMenuList = CStr(sender.Text)
        ' The clicked item's caption is stored in the shared field FileFromMenuList, then the
        ' ordinary load handler is reused, so the name must be assigned before that call.
        Call mnuFileLoad_Click(mnuFileLoad, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Opens the command-line window after the usual condition check.
    ''' </summary>
    Private Sub mnuToolsCommand_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuToolsCommand.Click
        Dim ok As Boolean

        Call CheckCond(ok)
        If Not ok Then Exit Sub

        ' Shown modeless with this form as owner, so the main window stays usable while commands
        ' are typed.
        Call VB6.ShowForm(frmCmdLine, VB6.FormShowConstants.Modeless, Me)

    End Sub


    ''' <summary>
    ''' Export reuses the shared save routine, selecting the behaviour through its integer argument
    ''' instead of having a separate method.
    ''' </summary>
    Private Sub mnuFileExportCOTPP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExportCOTPP.Click
        SaveProblemSetup(3)
    End Sub

    Private Sub mnuFilePageSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFilePageSetup.Click
        frmPageSetup.ShowDialog()

        ' Disposing the default instance after the modal dialog closes means the next menu click
        ' builds a fresh form instead of reusing the closed one.
        frmPageSetup.Dispose()
    End Sub

    ''' <summary>
    ''' Works with the flag mAmountValid, which is set elsewhere: while it is True the new row is
    ''' remembered in mCurrentRow; when it is False, one attempt to leave the cell is vetoed.
    ''' </summary>
    Private Sub fpsComposition_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles fpsComposition.LeaveCell

        'UPGRADE_WARNING: Event fpsComposition.LeaveCell may fire when form is initialized. Analyze the code for side effects. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1ED3FC-6718-45F2-A093-1AEEFA71F859"'
        If mAmountValid Then
            ' mCurrentRow follows the grid selection only for moves that were allowed.
            mCurrentRow = eventArgs.NewRow
        Else
            ' In this branch the expression is always True, so the move is cancelled and focus
            ' stays on the cell that failed.
            eventArgs.Cancel = Not mAmountValid
            ' Resetting the flag makes the veto one-shot: the next attempt to leave succeeds
            ' unless validation clears the flag again.
            mAmountValid = True
        End If

    End Sub
    ''' <summary>
    ''' Prints the engine's problem description: the page setup dialog is shown, the engine is asked
    ''' for the setup text, and that text is sent to PrintDocument.
    ''' </summary>
    Private Sub mnuFilePrintProblem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrintProblem.Click
        Dim i As Integer
        Dim ok As Boolean
        Dim istat As Integer
        Dim msg As String

        ' The dialog is bound to PrintDocument so the paper and printer choices made in it apply
        ' to the print run below.
        cdbPageSetup.Document = PrintDocument
        Call CheckCond(ok)
        If Not ok Then Exit Sub

        ' Errors during dialog preparation are ignored; only the later steps go to the error
        ' handler.
        On Error Resume Next

        ' Margins are forced to zero and the dialog is not allowed to edit them, so every print
        ' starts with zero margins.
        cdbPageSetup.AllowMargins = False
        PrintDocument.DefaultPageSettings.Margins.Top = 0
        PrintDocument.DefaultPageSettings.Margins.Left = 0
        PrintDocument.DefaultPageSettings.Margins.Bottom = 0
        PrintDocument.DefaultPageSettings.Margins.Right = 0
        If cdbPageSetup.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' From here on, a run-time error jumps to Err_Handler, which restores the cursor before
        ' reporting.
        On Error GoTo Err_Handler

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Status zero means the engine accepted the show command and the setup text is ready to be
        ' read.
        Call MFCmdIn("show  problem;", istat, i)
        If istat = 0 Then
            ' The new engine output is encoded as ASCII bytes and wrapped in an in-memory reader
            ' stored in streamToPrint before Print is called; characters outside ASCII become
            ' question marks.
            streamToPrint = New System.IO.StreamReader(New System.IO.MemoryStream(System.Text.Encoding.ASCII.GetBytes(GetNewMFOutput(True, True))))
            'UPGRADE_NOTE: Object streamToPrint may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
            PrintDocument.Print()
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Else
            Me.Cursor = System.Windows.Forms.Cursors.Default
            msg = "Error getting problem setup - see messages in output window"
            MsgBox(msg, MsgBoxStyle.Exclamation, "Multiflash")
        End If

        ' Stops the normal path from falling into the error handler below.
        Exit Sub

Err_Handler:
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' The error number is formatted as plain text and placed in the message.
        MsgBox("A run-time error (" & Format(Err.Number, "") & ") has occured. Please check the configuration.", MsgBoxStyle.Exclamation, "Multiflash")
        Exit Sub

    End Sub
    ''' <summary>
    ''' Prints the active output sheet with preview and a print dialog, matching the printed headers
    ''' to what is visible on screen.
    ''' </summary>
    Private Sub LoadPrintPreview()
        fpsOutput.ActiveSheet.PrintInfo.ShowPrintDialog = True
        fpsOutput.ActiveSheet.PrintInfo.Preview = True

        ' Each header's print setting mirrors its on-screen visibility, so hidden row or column
        ' headers are not printed either.
        If fpsOutput.ActiveSheet.ColumnHeaderVisible = True Then
            fpsOutput.ActiveSheet.PrintInfo.ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Show
        Else
            fpsOutput.ActiveSheet.PrintInfo.ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Hide
        End If
        If fpsOutput.ActiveSheet.RowHeaderVisible = True Then
            fpsOutput.ActiveSheet.PrintInfo.ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Show
        Else
            fpsOutput.ActiveSheet.PrintInfo.ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Hide
        End If

        ' The page range covers the whole sheet: if GetPrintPageCount returns 3 for the active
        ' sheet, pages 1 to 3 are printed.
        fpsOutput.ActiveSheet.PrintInfo.PageStart = 1
        fpsOutput.ActiveSheet.PrintInfo.PageEnd = fpsOutput.GetPrintPageCount(fpsOutput.ActiveSheetIndex)
        fpsOutput.PrintSheet(fpsOutput.ActiveSheetIndex)
    End Sub

    ''' <summary>
    ''' Public, parameterless entry point with no Handles clause; it simply runs LoadPrintPreview.
    ''' </summary>
    Public Sub mnuFilePrintPreview_Click()
        LoadPrintPreview()
    End Sub

    ''' <summary>
    ''' Only the right button opens the popup; focusing the grid first makes the popup act on the
    ''' composition grid.
    ''' </summary>
    Private Sub fpsComposition_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsComposition.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            fpsComposition.Focus()
            ShowPopupMenu((eventSender), eventArgs)
        End If
    End Sub

    ''' <summary>
    ''' MFGetComps refreshes ncomp from the engine, so the zero check below uses the current
    ''' component count.
    ''' </summary>
    Private Sub mnuToolsPureData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuToolsPureData.Click
        Dim ok As Boolean

        Call CheckCond(ok)
        If Not ok Then Exit Sub

        Call MFGetComps()

        If ncomp = 0 Then
            MsgBox("No components are defined  - cannot display data.", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If
        frmPureCompData.ShowDialog()

    End Sub
    ''' <summary>
    ''' Overload with no event wiring; the Handles-bound version further down opens the same
    ''' preferences dialog.
    ''' </summary>
    Private Sub mnuToolsPreferencesUnits_Click()
        frmPreferencesSetup.DisplayPreferencesDialog()
    End Sub
    ''' <summary>
    ''' Runs a two-variable flash, taking the two fixed variables from the first two characters of
    ''' the menu item's Tag.
    ''' </summary>
    Private Sub mnuCalcFlashItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalcFlashItem.Click
        Dim Index As Short = mnuCalcFlashItem.GetIndex(eventSender)
        ' The fixed-length string holds exactly two characters, so longer tags are cut to their
        ' first two characters.
        Dim What As New VB6.FixedLengthString(2)
        Dim cmd As String
        Dim ok As Boolean
        Dim istat As Integer
        Dim lvol As Integer

        'Get flash type from tag..
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuCalcFlashItem(Index).Tag. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        What.Value = Microsoft.VisualBasic.Left(mnuCalcFlashItem(Index).Tag, 2)
        'Idiot-proof check
        If What.Value = vbNullString Then Exit Sub

        ' Both the component check and the phase-descriptor check must pass before anything is
        ' sent to the engine.
        Call CheckComps(ok, 1)
        If Not ok Then Exit Sub
        Call CheckPDs(ok, 1)
        If Not ok Then Exit Sub

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' For example, a Tag beginning "PT" produces the command "PTflash;".
        cmd = What.Value & "flash;"
        Call MFCmdIn(cmd, istat, lvol)
        'Handle results here
        cmd = "Flash at fixed " & Microsoft.VisualBasic.Left(What.Value, 1) & " and " & Microsoft.VisualBasic.Right(What.Value, 1) & ":"
        Call DispOut(cmd, 1, "Missing")
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' Runs bubble- or dew-point calculations from the first four characters of the item's Tag;
    ''' index 5 is the retrograde dew point and builds its own command.
    ''' </summary>
    Public Sub mnuCalcBDewItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalcBDewItem.Click
        Dim Index As Short = mnuCalcBDewItem.GetIndex(eventSender)
        Dim What As New VB6.FixedLengthString(4)
        Dim cmd As String
        Dim gasPhaseName As String
        Dim ok As Boolean
        Dim istat As Integer
        Dim lvol As Integer
        Dim i As Integer

        'Get flash type from tag..
        'UPGRADE_WARNING: Couldn't resolve default property of object mnuCalcBDewItem(Index).Tag. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        What.Value = Microsoft.VisualBasic.Left(mnuCalcBDewItem(Index).Tag, 4)
        'Idiot-proof check
        If What.Value = vbNullString Then Exit Sub

        Call CheckComps(ok, 1)
        If Not ok Then Exit Sub
        ' This check uses level 2, where the plain flash handler uses level 1.
        Call CheckPDs(ok, 2)
        If Not ok Then Exit Sub

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' The toolbar's "TDew_Retro" button maps to this index.
        If Index = 5 Then
            'Retrograde dew point flash
            'need to set fixed phase to normal and calculate gas phase
            'find gas phase name
            gasPhaseName = ""
            cmd = ""
            ' Refreshes gNPD, gPDPhaseType and gPDName so the search below sees the current phase
            ' descriptors.
            Call MFGetPDsEx()
            ' The loop runs from 0 to gNPD inclusive, and the first descriptor whose type is "GAS"
            ' is used.
            For i = 0 To gNPD
                If gPDPhaseType(i) = "GAS" Then
                    gasPhaseName = gPDName(i)
                    ' Doubled quotes place the phase name in quotes inside the command, fixing
                    ' that phase at 1.0 before tfracflash runs.
                    cmd = "fixedphase """ & gasPhaseName & """ 1.0 upper retrograde molefraction ; tfracflash;"
                    Exit For
                End If
            Next i
            ' With no gas descriptor the cursor is restored before the message, and no command is
            ' sent.
            If gasPhaseName = vbNullString Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                MsgBox("A gas phase was not found." & vbCrLf & " Calculation not possible.", MsgBoxStyle.Critical, "Multiflash")
                Exit Sub
            End If
        Else
            ' The fixed phase is reset to normal first, so a tag "PBub" sends "fixedphase normal
            ' molefraction;PBubflash;".
            cmd = "fixedphase normal molefraction;" & What.Value & "flash;"
        End If

        Call MFCmdIn(cmd, istat, lvol)
        'Handle results here
        If Microsoft.VisualBasic.Right(What.Value, 3) = "Bub" Then
            cmd = "Bubble point at fixed "
        ElseIf Index = 5 Then
            cmd = "Retrograde Dew point at fixed "
        Else
            cmd = "Dew point at fixed "
        End If
        cmd = cmd & Microsoft.VisualBasic.Left(What.Value, 1) & ":"
        Call DispOut(cmd, 1, "Missing")
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub mnuSelectComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectComp.Click
        Dim ok As Boolean

        Call CheckCond(ok)
        If Not ok Then Exit Sub
        ' After the modal dialog closes, the main form's component display is refreshed from
        ' ncurrcomp.
        frmSelectComp.ShowDialog()

        'Display new selection on main form
        Call UpdateCompDisplay(ncurrcomp)

    End Sub
    ''' <summary>
    ''' A freeze-out model needs at least one loaded component and one liquid fugacity model; each
    ''' count is refreshed from the engine just before it is checked.
    ''' </summary>
    Private Sub mnuSelectFreezeout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectFreezeout.Click
        'Check a compound is loaded
        Call MFGetCurrComps()

        If ncurrcomp = 0 Then
            MsgBox("A freeze out model cannot be loaded unless a component is already loaded", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If

        'Check a liquid phase model is loaded for freeze out(AQ included)
        Call GetLiqFugacityModels()

        If gNLiqFugModel = 0 Then
            MsgBox("A freeze out model cannot be loaded unless a liquid phase model is already loaded", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If
        frmFreezeOut.ShowDialog()

    End Sub
    ''' <summary>
    ''' Index 0 reuses the models form, retitled, to set a stream type's model set; indexes 1 and 2
    ''' first require at least one stream type, counted by GetStreamTypes.
    ''' </summary>
    Private Sub mnuSelectStreamTypesItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectStreamTypesItem.Click
        Dim Index As Short = mnuSelectStreamTypesItem.GetIndex(eventSender)
        Dim frmloc As System.Windows.Forms.Form = Nothing
        Dim ntyp As Integer
        Dim nmod() As String
        Dim ok As Boolean

        If Index = 0 Then
            'Select new type, add means set model set for stream type..
            frmloc = frmModels
            frmloc.Text = "Select Model Set for Stream Types"

        Else

            'find out which types exist
            ok = GetStreamTypes(ntyp, False, nmod)
            ' A False result from GetStreamTypes ends the handler without a message.
            If Not ok Then Exit Sub

            If ntyp = 0 Then
                MsgBox("No stream types currently defined.", MsgBoxStyle.Information, "Warning")
                Exit Sub
            End If


            If Index = 1 Then
                'Select type
                frmloc = frmSelStreamType
            ElseIf Index = 2 Then
                'Delete type
                frmloc = frmDelStreamType
            End If

        End If
        ' Whichever form was chosen is shown modal, owned by this form.
        Call VB6.ShowForm(frmloc, VB6.FormShowConstants.Modal, Me)

    End Sub
    ''' <summary>
    ''' Toggles the use of starting values: the check mark is flipped first, and the matching set
    ''' command is then sent to the engine.
    ''' </summary>
    Private Sub mnuSelectUseStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectUseStart.Click
        Dim cmd As String
        Dim istat As Integer
        Dim lvol As Integer

        If mnuSelectUseStart.Checked = True Then
            mnuSelectUseStart.Checked = False
            'Set do not use starting values
            cmd = "set nostartvalues;"
        Else
            mnuSelectUseStart.Checked = True
            'Set Use Starting values
            cmd = "set startvalues;"
        End If
        Call MFCmdIn(cmd, istat, lvol)
        ' A nonzero status shows the engine's latest output as the error text; on success the
        ' command itself is echoed to the output.
        If istat <> 0 Then
            MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, "Multiflash")
        Else
            Call DispOut(cmd, 1, "Missing")
        End If

    End Sub

    ''' <summary>
    ''' Dispatches toolbar clicks by item name to the corresponding menu handlers, so menu and
    ''' toolbar share one code path.
    ''' </summary>
    Private Sub tbrToolbar_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbrToolbar.ItemClicked

        ' Separators raise ItemClicked too, but they carry no action.
        If TypeOf e.ClickedItem Is System.Windows.Forms.ToolStripSeparator Then
            Exit Sub
        End If

        ' The flag is set for every non-separator click, before the condition check, so it stays
        ' set even when the check fails.
        mToolBarClicked = True

        Dim ok As Boolean
        'Check license is alright before letting anything happen
        Call CheckCond(ok)
        If Not ok Then Exit Sub

        Select Case e.ClickedItem.Name
            Case "ID_OPEN"
                ' Each call passes the matching menu item as sender, just as a real menu click
                ' would.
                Call mnuFileLoad_Click(mnuFileLoad, New System.EventArgs())
            Case "ID_SAVE"
                Call mnuFileSaveProblem_Click(mnuFileSaveProblem, New System.EventArgs())
            Case "ID_PRINT"
                Call mnuFilePrintResults_Click(mnuFilePrintResults, New System.EventArgs())
            Case "UnitCh"
                Call mnuSelectUnits_Click(mnuSelectUnits, New System.EventArgs())
            Case "ID_SelComp"
                Call mnuSelectComp_Click(mnuSelectComp, New System.EventArgs())
            Case "ID_BlendFluids"
                Call mnuBlendFluids_Click(mnuBlendFluids, New System.EventArgs())
            Case "ID_Delump"
                Call mnuDelump_Click(mnuDelump, New System.EventArgs())
            Case "ID_SelPVTLab"
                Call mnuSelectPVTLab_Click(mnuSelectPVTLAB, New System.EventArgs())
            Case "ID_SelPVTNP"
                Call mnuSelectPVTLabNParaffin_Click(mnuSelectPVTLABNParaffin, New System.EventArgs())
            Case "ID_CUT"
                ' Cut, copy and paste share one indexed handler; menu items 0, 1 and 2 select the
                ' edit action.
                Call mnuEditItem_Click(mnuEditItem(0), New System.EventArgs())
            Case "ID_COPY"
                Call mnuEditItem_Click(mnuEditItem(1), New System.EventArgs())
            Case "ID_PASTE"
                Call mnuEditItem_Click(mnuEditItem(2), New System.EventArgs())
            ' Names not matched above are calculation buttons, which run only when gWFECalc is
            ' True.
            Case Else
                If gWFECalc = False Then
                    MsgBox("This copy of Multiflash does not carry out flash calculation.", MsgBoxStyle.Exclamation, "Multiflash")
                Else
                    Select Case e.ClickedItem.Name
                        Case "PTFlash"
                            ' The index picks the menu item whose Tag supplies the flash letters:
                            ' PT uses item 0, PH item 2 and PS item 5.
                            Call mnuCalcFlashItem_Click(mnuCalcFlashItem(0), New System.EventArgs())
                        Case "PHFlash"
                            Call mnuCalcFlashItem_Click(mnuCalcFlashItem(2), New System.EventArgs())
                        Case "PSFlash"
                            Call mnuCalcFlashItem_Click(mnuCalcFlashItem(5), New System.EventArgs())
                        Case "PBub"
                            ' Bubble and dew buttons follow the same scheme: PBub 3, TBub 4, PDew
                            ' 0, TDew 1, and the retrograde dew point item 5.
                            Call mnuCalcBDewItem_Click(mnuCalcBDewItem(3), New System.EventArgs())
                        Case "TBub"
                            Call mnuCalcBDewItem_Click(mnuCalcBDewItem(4), New System.EventArgs())
                        Case "PDew"
                            Call mnuCalcBDewItem_Click(mnuCalcBDewItem(0), New System.EventArgs())
                        Case "TDew"
                            Call mnuCalcBDewItem_Click(mnuCalcBDewItem(1), New System.EventArgs())
                        Case "TDew_Retro"
                            Call mnuCalcBDewItem_Click(mnuCalcBDewItem(5), New System.EventArgs())
                        Case "FPFP"
                            Call mnuCalcPFrac_Click(mnuCalcPFrac, New System.EventArgs())
                        Case "FPFT"
                            Call mnuCalcTFrac_Click(mnuCalcTFrac, New System.EventArgs())
                        Case "WAT"
                            Call mnuCalcWaxItem_Click(mnuCalcWaxItem(0), New System.EventArgs())
                        Case "WPC"
                            Call mnuCalcWaxItem_Click(mnuCalcWaxItem(1), New System.EventArgs())
                        Case "HydP"
                            Call mnuCalcHydItem_Click(mnuCalcHydItem(0), New System.EventArgs())
                        Case "HydT"
                            Call mnuCalcHydItem_Click(mnuCalcHydItem(1), New System.EventArgs())
                        Case "PhaseEnv"
                            Call mnuCalcPhaseEnvelope_Click(mnuCalcPhaseEnvelope, New System.EventArgs())
                        Case "PhEnvSolids"
                            Call mnuCalcPhaseEnvelopeforSolids_Click(mnuCalcPhaseEnvelopeforSolids, New System.EventArgs())
                        Case "LDC"
                            Call mnuLiqDropOutCurve_Click(mnuCalcLiquidDropCurve, New System.EventArgs())
                        Case "ASPHPC"
                            Call mnuCalcAsphaltenePrecipitationCurve_Click(mnuCalcAsphaltenePrecipitationCurve, New System.EventArgs())
                    End Select
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Maps menu indexes 0 to 11 to engine show commands, in the order listed below.
    ''' </summary>
    Public Sub mnuToolsShowItems_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuToolsShowItems.Click
        Dim Index As Short = mnuToolsShowItems.GetIndex(eventSender)
        Dim cmd As String
        Dim istat As Integer
        Dim lvol As Integer

        ' An index outside 0 to 11 leaves the command empty, and that empty string is still sent.
        cmd = ""
        If Index = 0 Then
            cmd = "show Amounts;"
        ElseIf Index = 1 Then
            cmd = "show Bipdata;"
        ElseIf Index = 2 Then
            cmd = "show Blackoil;"
        ElseIf Index = 3 Then
            cmd = "show Chardata;"
        ElseIf Index = 4 Then
            cmd = "show Components;"
        ElseIf Index = 5 Then
            cmd = "show Models;"
        ElseIf Index = 6 Then
            cmd = "show Phasedescriptors;"
        ElseIf Index = 7 Then
            cmd = "show Problem;"
        ElseIf Index = 8 Then
            cmd = "show Puredata;"
        ElseIf Index = 9 Then
            cmd = "show PVTAnalysis;"
        ElseIf Index = 10 Then
            cmd = "show Results;"
        ElseIf Index = 11 Then
            cmd = "show Sts;"
        End If
        Call MFCmdIn(cmd, istat, lvol)
        ' Here the count returned in lvol decides the outcome: a positive value shows the engine
        ' output in a message box, otherwise the command is echoed.
        If lvol > 0 Then
            MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, "Multiflash")
        Else
            Call DispOut(cmd, 1, "Missing")
        End If

    End Sub

    ''' <summary>
    ''' Opens the fixed-phase form with pressure as the fixed variable; the temperature handler
    ''' below differs only in the letter it sets.
    ''' </summary>
    Private Sub mnuCalcPFrac_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalcPFrac.Click
        Dim ok As Boolean

        Call CheckComps(ok, 1)
        If Not ok Then Exit Sub
        Call CheckPDs(ok, 2)
        If Not ok Then Exit Sub

        'Initialise for this fix
        frmFixPhase.FixedTP = "P"
        ' FixedTP is set before the form is shown, and Activate brings an instance that is already
        ' open to the front.
        Call VB6.ShowForm(frmFixPhase, VB6.FormShowConstants.Modeless, Me)
        'Show the Modeless form, or just make it active if it is already on screen.
        frmFixPhase.Activate()


    End Sub


    Public Sub mnuSelectUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectUnits.Click
        'Call up units form
        Dim ok As Boolean

        ' The units form opens only when the condition check passes.
        Call CheckCond(ok)
        If Not ok Then Exit Sub
        DisplayUnitsForm()
    End Sub

    Private Sub mnuCalcTFrac_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalcTFrac.Click
        Dim ok As Boolean

        Call CheckComps(ok, 1)
        If Not ok Then Exit Sub
        Call CheckPDs(ok, 2)
        If Not ok Then Exit Sub

        'Initialise for this fix
        frmFixPhase.FixedTP = "T"
        Call VB6.ShowForm(frmFixPhase, VB6.FormShowConstants.Modeless, Me)
        'Show the Modeless form, or just make it active if it is already on screen.
        frmFixPhase.Activate()


    End Sub

    ''' <summary>
    ''' Opens the property output selection dialog modally, with no precondition check.
    ''' </summary>
    Private Sub mnuSelectPropOut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectPropOut.Click
        frmPropOut.ShowDialog()
    End Sub

    Private Sub mnuToolsPreferencesUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuToolsPreferencesUnits.Click
        frmPreferencesSetup.DisplayPreferencesDialog()
    End Sub

    ''' <summary>
    ''' Opening this top-level menu only runs CheckCond; no other work follows, whatever the result.
    ''' </summary>
    Private Sub mnuEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEdit.Click
        Dim ok As Boolean
        Call CheckCond(ok)
        If Not ok Then Exit Sub
    End Sub

    Private Sub mnuSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelect.Click
        Dim ok As Boolean
        Call CheckCond(ok)
        If Not ok Then Exit Sub


    End Sub

    Private Sub mnuTools_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTools.Click
        Dim ok As Boolean
        Call CheckCond(ok)
        If Not ok Then Exit Sub

    End Sub

    Private Sub mnuCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalculate.Click
        Dim ok As Boolean
        Call CheckCond(ok)
        If Not ok Then Exit Sub

    End Sub

    Private Sub mnuTable_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTable.Click
        Dim ok As Boolean
        Call CheckCond(ok)
        If Not ok Then Exit Sub

    End Sub

    ''' <summary>
    ''' One models form serves two purposes, so its title is set before each modal show to mark
    ''' which one is active.
    ''' </summary>
    Private Sub mnuSelectModel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectModel.Click
        frmModels.Text = "Select Model Set"
        Call VB6.ShowForm(frmModels, VB6.FormShowConstants.Modal, Me)
    End Sub

    Private Sub mnuToolsPreferencesModels_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuToolsPreferencesModels.Click
        frmModels.Text = "Models Preferences"
        Call VB6.ShowForm(frmModels, VB6.FormShowConstants.Modal, Me)
    End Sub



End Class
