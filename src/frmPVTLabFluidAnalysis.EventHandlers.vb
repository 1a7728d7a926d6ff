' Handles events for a fluid-analysis form that has several spreadsheet grids, a tab control and
' option controls, and covers the form's construction, loading and closing. The constructor calls
' SetFPSArrays, which fills fpsComponents (slots 1 to 4) and fpsDefCuts (slots 0 and 1) from the
' designer grids. Grid handlers use Array.IndexOf to map the sender back to its slot and pass that
' index on. The LeaveCell handlers share mCancelMove to keep the user in a cell. Load runs
' PVTLab.InitialisePVTForm once, guarded by mIsInitialised, and then FormActivate_Routine reads
' the analysis and selects the tab given by mActivePVT_Tab. Closing normally cancels the close and
' hides the form, so the same instance is reused.
Partial Friend Class frmPVTLabFluidAnalysis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has six slots, 0 to 5. SetFPSArrays fills only slots 1 to 4, and the grid handlers below are
    ''' bound only to those four grids, so an index taken from a sender is always between 1 and 4.
    ''' </summary>
    Public fpsComponents(5) As FarPoint.Win.Spread.FpSpread
    ''' <summary>
    ''' Has three slots. Slot 0 holds the pseudocomponent cut grid and slot 1 holds the n-paraffin
    ''' cut grid, matching the index of cmdDefCuts and cmdDefCutsRollup.
    ''' </summary>
    Public fpsDefCuts(2) As FarPoint.Win.Spread.FpSpread

    ''' <summary>
    ''' FormClosing reads this flag to decide whether to ask before discarding edits.
    ''' FormActivate_Routine clears it at the end of every activation.
    ''' </summary>
    Dim hasModifications As Boolean = False

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdDefCuts_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdDefCuts.Click
        ' Index 0 pairs with the NUpDnNoOfComp count and index 1 pairs with the NUpDnNoOfNPComp
        ' count.
        Dim index As Short = cmdDefCuts.GetIndex(eventSender)

        Dim min_control As Object
        Dim error_description As String
        If index = 0 Then
            min_control = NUpDnNoOfComp
            error_description = "pseudocomponent"
        Else
            min_control = NUpDnNoOfNPComp
            error_description = "n-paraffin pseudocomponent"
        End If

        ' Val of the count is used as a truth value. Any nonzero count opens the cut grid, and a
        ' count of 0 shows the message instead.
        If Val(min_control.Value) Then
            ' Opening disables this button and shows the rollup button, so the grid can only be
            ' closed through cmdDefCutsRollup_Click, which reverses these three settings.
            cmdDefCuts(index).Enabled = False
            fpsDefCuts(index).Visible = True
            cmdDefCutsRollup(index).Visible = True

            ' The cursor goes to the top-left cell, which is scrolled into view, so entry always
            ' starts at the first cut.
            fpsDefCuts(index).ActiveSheet.SetActiveCell(0, 0)
            fpsDefCuts(index).ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)
            fpsDefCuts(index).Focus()
        Else
            MsgBox("There is no """ + error_description + """ defined.", MsgBoxStyle.Information, "Multiflash")
        End If

    End Sub

    Private Sub cmdDefCutsRollup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefCutsRollup.Click
        Dim Index As Short = cmdDefCutsRollup.GetIndex(eventSender)

        fpsDefCuts(Index).Visible = False
        cmdDefCutsRollup(Index).Visible = False
        cmdDefCuts(Index).Enabled = True

    End Sub
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Dim Index As Short = cmdDelete.GetIndex(eventSender)

        ' The active row is read before removal. The rows below it shift up after RemoveRows.
        Dim row As Integer = fpsComponents(Index).ActiveSheet.ActiveRow.Index
        fpsComponents(Index).ActiveSheet.RemoveRows(row, 1)
        ' RemoveRows shrinks the sheet, so the row count is reset to the fixed 296 that
        ' FormLoad_Routine set. Insert restores it the same way.
        fpsComponents(Index).ActiveSheet.RowCount = 296

        ' update totals i.e. assume tot_per_gas + tot_per_liq <= 100

        Dim tot_per_gas As Double = 0
        Dim tot_per_liq As Double = 0
        Dim tot_per_solid As Double = 0

        Dim i As Integer
        ' Rows 0 to 295 are scanned again after each delete. Cells that MF_IsNumeric rejects,
        ' including blanks, are skipped, so they add nothing to the totals.
        For i = 1 To 296

            With fpsComponents(Index).ActiveSheet
                ' Grid 2 holds gas values in column 1 and liquid values in column 2. Grid 1 holds
                ' liquid values only, in column 1. Grids 3 and 4 sum nothing, so their liquid
                ' total box is cleared. Example: grid 2 rows (30, 70) and (20, 0) give a gas total
                ' of 50 and a liquid total of 70.
                Select Case Index
                    Case 2
                        If MF_IsNumeric(.GetText(i - 1, 1)) Then
                            tot_per_gas += MF_CDbl(.GetText(i - 1, 1))
                        End If
                        If MF_IsNumeric(.GetText(i - 1, 2)) Then
                            tot_per_liq += MF_CDbl(.GetText(i - 1, 2))
                        End If
                    Case 1
                        If MF_IsNumeric(.GetText(i - 1, 1)) Then
                            tot_per_liq += MF_CDbl(.GetText(i - 1, 1))
                        End If
                End Select
            End With
        Next

        ' A total of zero or less is shown as an empty box rather than "0".
        If tot_per_liq > 0.0# Then
            txtTotPerLiq.Item(Index).Text = CStr(tot_per_liq)
        Else
            txtTotPerLiq.Item(Index).Text = vbNullString
        End If

        ' Only grid 2 has a gas total box to update.
        If Index = 2 Then
            If tot_per_gas > 0.0# Then
                txtTotPerGas.Item(Index).Text = CStr(tot_per_gas)
            Else
                txtTotPerGas.Item(Index).Text = vbNullString
            End If
        End If

    End Sub
    Private Sub cmdInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInsert.Click
        Dim Index As Short = cmdInsert.GetIndex(eventSender)

        ' The active row is taken before the dialog opens, so the insert lands where the cursor
        ' was.
        Dim row As Integer = fpsComponents(Index).ActiveSheet.ActiveRow.Index

        ' The dialog is told which grid it is choosing a component for. Cancel leaves the grid
        ' untouched.
        frmCompSelPVT.fpsIndex = Index
        If frmCompSelPVT.ShowDialog(Me) = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' The new row goes in above the active row. Column 0 gets the chosen component, and the
        ' value cells are blanked, which means two value columns for grid 2.
        fpsComponents(Index).ActiveSheet.AddRows(row, 1)
        fpsComponents(Index).ActiveSheet.SetText(row, 0, frmCompSelPVT.NewComp)
        fpsComponents(Index).ActiveSheet.SetText(row, 1, vbNullString)
        If Index = 2 Then fpsComponents(2).ActiveSheet.SetText(row, 2, vbNullString)
        ' AddRows grows the sheet by one row, so resetting the count to 296 drops the last row and
        ' keeps the grid at its fixed size.
        fpsComponents(Index).ActiveSheet.RowCount = 296
    End Sub
    Private Sub fpsDefCuts_Change(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles _fpsDefCuts_0.Change, _fpsDefCuts_1.Change
        ' The index is 0 or 1, found by matching the sender against the array that SetFPSArrays
        ' filled.
        Dim Index As Short = System.Array.IndexOf(fpsDefCuts, eventSender)
        fpsDefCuts_ChangeEventCode(Index, eventArgs.Row, eventArgs.Column)
    End Sub
    Private Sub fpsDefCuts_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles _fpsDefCuts_0.LeaveCell, _fpsDefCuts_1.LeaveCell
        ' While mCancelMove is set, the cursor cannot leave the current cell.
        eventArgs.Cancel = mCancelMove
    End Sub
    Private Sub fpsDefCuts_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _fpsDefCuts_0.MouseUp, _fpsDefCuts_1.MouseUp
        Dim Index As Short = System.Array.IndexOf(fpsDefCuts, eventSender)
        ' On a right click, the grid is focused first, so it is the focused control when the popup
        ' menu opens.
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then fpsDefCuts(Index).Focus()
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then ShowPopupMenu(eventSender, eventArgs)
    End Sub
    Private Sub fpsDistillationCurves_Change(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsDistillationCurves.Change
        fpsDistillationCurves_ChangeEventCode(eventArgs.Row, eventArgs.Column)
    End Sub
    Private Sub fpsDistillationCurves_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles fpsDistillationCurves.KeyPress
        ' With D86 selected, columns 2 and 3 are hidden, so a key typed while one of them is
        ' active only shows a notice. The key press itself is not suppressed.
        If OptD86.Checked Then
            Dim ActiveCol As FarPoint.Win.Spread.Column = fpsDistillationCurves.ActiveSheet.ActiveColumn
            If ActiveCol.Index = 2 Or ActiveCol.Index = 3 Then
                Dim Msg As String = "Molecular Weight/Specific Gravity is only allowed for TBP option."
                MsgBox(Msg, MsgBoxStyle.Information, "Multiflash")
            End If
            ActiveCol = Nothing
        End If
    End Sub
    Private Sub fpsDistillationCurves_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles fpsDistillationCurves.LeaveCell
        eventArgs.Cancel = mCancelMove
    End Sub
    Private Sub fpsDistillationCurves_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsDistillationCurves.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then fpsDistillationCurves.Focus()
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then ShowPopupMenu(eventSender, eventArgs)
    End Sub
    Private Sub fpsComponents_Change(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles _fpsComponents_1.Change, _fpsComponents_2.Change, _fpsComponents_3.Change, _fpsComponents_4.Change
        Dim Index As Short = System.Array.IndexOf(fpsComponents, eventSender)
        fpsComponents_ChangeEventCode(Index, eventArgs.Row, eventArgs.Column)
    End Sub
    Private Sub fpsComponents_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles _fpsComponents_1.LeaveCell, _fpsComponents_2.LeaveCell, _fpsComponents_3.LeaveCell, _fpsComponents_4.LeaveCell

        Dim Index As Short = System.Array.IndexOf(fpsComponents, eventSender)

        eventArgs.Cancel = mCancelMove
        If mCancelMove Then
            ' Focus is pulled back to the grid only when it is visible, since a hidden grid on
            ' another tab cannot take focus.
            If fpsComponents(Index).Visible = True Then
                fpsComponents(Index).Focus()
            End If
        End If

    End Sub
    Private Sub fpsComponents_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _fpsComponents_1.MouseUp, _fpsComponents_2.MouseUp, _fpsComponents_3.MouseUp, _fpsComponents_4.MouseUp
        Dim Index As Short = System.Array.IndexOf(fpsComponents, eventSender)
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then fpsComponents(Index).Focus()
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then ShowPopupMenu(eventSender, eventArgs)
    End Sub
    Private Sub OptD86_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptD86.CheckedChanged
        ' Only the option that becomes checked lays out the grid. Unchecking does nothing, so the
        ' TBP handler restores the wider 382 layout with both columns shown.
        If eventSender.Checked Then
            fpsDistillationCurves.Width = 207
            fpsDistillationCurves.ActiveSheet.Columns(2).Visible = False
            fpsDistillationCurves.ActiveSheet.Columns(3).Visible = False
            lblMW.Visible = False
            lblSG.Visible = False
            lblMolecularWeight(0).Visible = False
            lblSpecificGravity(0).Visible = False
        End If
    End Sub
    Private Sub optEstimateSARA_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optEstimateSARA.CheckStateChanged
        ' The method box is forced to item 1 and locked when either SARA estimation is on or a
        ' numeric asphaltene value is present. txtAsphaltenes_TextChanged applies the same rule
        ' from the other side. Only when neither holds is the box re-enabled, and its selection is
        ' left as it was.
        If optEstimateSARA.CheckState = System.Windows.Forms.CheckState.Checked Then
            cboAnalMethod.SelectedIndex = 1
            cboAnalMethod.Enabled = False
        Else
            If txtAsphaltenes.Text <> vbNullString And IsNumeric(txtAsphaltenes.Text) Then
                cboAnalMethod.SelectedIndex = 1
                cboAnalMethod.Enabled = False
            Else
                cboAnalMethod.Enabled = True
            End If
        End If
    End Sub
    Private Sub OptTBP_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptTBP.CheckedChanged
        ' Skipped until Load has finished initialisation, so option changes made while the form is
        ' set up do not resize the grid.
        If mIsInitialised = False Then Exit Sub
        If eventSender.Checked Then
            fpsDistillationCurves.Width = 382
            fpsDistillationCurves.ActiveSheet.Columns(2).Visible = True
            fpsDistillationCurves.ActiveSheet.Columns(3).Visible = True
            lblMW.Visible = True
            lblSG.Visible = True
            lblMolecularWeight(0).Visible = True
            lblSpecificGravity(0).Visible = True
        End If
    End Sub
    Private Sub tbsPVTAnalysis_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbsPVTAnalysis.SelectedIndexChanged
        Dim counter As Integer
        Dim Index As Integer = -1

        ' The tab index is 0-based and mFrmNo is 1-based. If no tab is selected, the index is -1,
        ' so mFrmNo is 0, no container is shown and no case runs.
        Dim mFrmNo As Integer = tbsPVTAnalysis.SelectedIndex + 1

        ' All containers are hidden first, so that at most one of them stays visible.
        For counter = 1 To 6
            fraContainer(counter).Visible = False
        Next
        ' un-display all pages  
        If mFrmNo = 1 Then fraContainer(1).Visible = True  ' make the desired form visible  
        If mFrmNo = 2 Then fraContainer(2).Visible = True  ' make the desired form visible  
        ' Tabs 3 and 4 show containers 5 and 6, not containers 3 and 4.
        If mFrmNo = 3 Then fraContainer(5).Visible = True  ' make the desired form visible  
        If mFrmNo = 4 Then fraContainer(6).Visible = True  ' make the desired form visible  
        Select Case mFrmNo
            Case 1
                PVTLab.TabChanging(False, False, False, True, True)
                cbxDisplaySCN.Enabled = True
                ' The n-paraffin controls are enabled only when wax estimation is checked or a
                ' total wax content has been typed. The same test is repeated for every tab.
                If cbxEstWaxContent.CheckState = System.Windows.Forms.CheckState.Checked Or txtTotWaxContent.Text <> vbNullString Then
                    lblNPara1.Enabled = True
                    txtStartNPComp.Enabled = True
                    NUpDnStartNPComp.Enabled = True
                    lblNPara2.Enabled = True
                    NUpDnNoOfNPComp.Enabled = True
                    cbxUserDefCuts(1).Enabled = True
                    ' On tabs 1 and 2 the method box is hidden only in the wax branch. On tabs 3
                    ' and 4 it is hidden regardless of wax.
                    cboAnalMethod.Visible = False
                    lblAnalMethod.Visible = False
                Else
                    lblNPara1.Enabled = False
                    txtStartNPComp.Enabled = False
                    NUpDnStartNPComp.Enabled = False
                    lblNPara2.Enabled = False
                    NUpDnNoOfNPComp.Enabled = False
                    cbxUserDefCuts(1).Enabled = False
                End If
            Case 2
                PVTLab.TabChanging(False, True, True, True, True)
                cbxDisplaySCN.Enabled = True
                If cbxEstWaxContent.CheckState = System.Windows.Forms.CheckState.Checked Or txtTotWaxContent.Text <> vbNullString Then
                    lblNPara1.Enabled = True
                    txtStartNPComp.Enabled = True
                    NUpDnStartNPComp.Enabled = True
                    lblNPara2.Enabled = True
                    NUpDnNoOfNPComp.Enabled = True
                    cbxUserDefCuts(1).Enabled = True
                    cboAnalMethod.Visible = False
                    lblAnalMethod.Visible = False
                Else
                    lblNPara1.Enabled = False
                    txtStartNPComp.Enabled = False
                    NUpDnStartNPComp.Enabled = False
                    lblNPara2.Enabled = False
                    NUpDnNoOfNPComp.Enabled = False
                    cbxUserDefCuts(1).Enabled = False
                End If

            Case 3
                PVTLab.TabChanging(False, False, False, True, False)
                cbxDisplaySCN.Enabled = False
                cboAnalMethod.Visible = False
                lblAnalMethod.Visible = False
                If cbxEstWaxContent.CheckState = System.Windows.Forms.CheckState.Checked Or txtTotWaxContent.Text <> vbNullString Then
                    lblNPara1.Enabled = True
                    txtStartNPComp.Enabled = True
                    NUpDnStartNPComp.Enabled = True
                    lblNPara2.Enabled = True
                    NUpDnNoOfNPComp.Enabled = True
                    cbxUserDefCuts(1).Enabled = True
                Else
                    lblNPara1.Enabled = False
                    txtStartNPComp.Enabled = False
                    NUpDnStartNPComp.Enabled = False
                    lblNPara2.Enabled = False
                    NUpDnNoOfNPComp.Enabled = False
                    cbxUserDefCuts(1).Enabled = False
                End If
            Case 4
                PVTLab.TabChanging(False, False, False, True, True)
                cbxDisplaySCN.Enabled = True
                cboAnalMethod.Visible = False
                ' Tab 4 also forces the method selection to item 1 while the box is hidden.
                cboAnalMethod.SelectedIndex = 1
                lblAnalMethod.Visible = False
                If cbxEstWaxContent.CheckState = System.Windows.Forms.CheckState.Checked Or txtTotWaxContent.Text <> vbNullString Then
                    lblNPara1.Enabled = True
                    txtStartNPComp.Enabled = True
                    NUpDnStartNPComp.Enabled = True
                    lblNPara2.Enabled = True
                    NUpDnNoOfNPComp.Enabled = True
                    cbxUserDefCuts(1).Enabled = True
                Else
                    lblNPara1.Enabled = False
                    txtStartNPComp.Enabled = False
                    NUpDnStartNPComp.Enabled = False
                    lblNPara2.Enabled = False
                    NUpDnNoOfNPComp.Enabled = False
                    cbxUserDefCuts(1).Enabled = False
                End If
        End Select

        fraContainer(mFrmNo).BringToFront()

    End Sub
    Private Sub txtAsphaltenes_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAsphaltenes.TextChanged
        ' Both conditions are needed: IsNumeric alone would accept text that the empty test rules
        ' out. Example: with "12" the box locks on item 1. With "abc" and SARA unchecked, it is
        ' re-enabled.
        If txtAsphaltenes.Text <> vbNullString And IsNumeric(txtAsphaltenes.Text) Then
            cboAnalMethod.SelectedIndex = 1
            cboAnalMethod.Enabled = False
        Else
            If optEstimateSARA.CheckState = System.Windows.Forms.CheckState.Checked Then
                cboAnalMethod.SelectedIndex = 1
                cboAnalMethod.Enabled = False
            Else
                cboAnalMethod.Enabled = True
            End If
        End If
    End Sub
    Private Sub NUpDnNoOfComp_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUpDnNoOfComp.LostFocus
        ' An emptied text box is refilled from Value before parsing, so Val never sees an empty
        ' string.
        If NUpDnNoOfComp.Text = "" Then NUpDnNoOfComp.Text = NUpDnNoOfComp.Value
        Dim NoOfComps As Integer = Val(NUpDnNoOfComp.Text)
        ' The count is clamped to at least 1. Example: typing "0" builds a grid for one
        ' pseudocomponent.
        If NoOfComps < 1 Then NoOfComps = 1
        ' The second argument selects the grid set, 0 here and 1 for the n-paraffin count,
        ' matching the fpsDefCuts indices.
        PVTLab.SetGridForPseudoComponents(False, 0, NoOfComps)
    End Sub
    Private Sub NUpDnNoOfNPComp_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUpDnNoOfNPComp.LostFocus
        If NUpDnNoOfNPComp.Text = "" Then NUpDnNoOfNPComp.Text = NUpDnNoOfNPComp.Value
        Dim NoOfComps As Integer = Val(NUpDnNoOfNPComp.Text)
        If NoOfComps < 1 Then NoOfComps = 1
        PVTLab.SetGridForPseudoComponents(False, 1, NoOfComps)
    End Sub
    Private Sub txtTotWaxContent_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotWaxContent.TextChanged
        WaxContentSettings()
    End Sub
    Private Sub NUpDnNoOfComp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUpDnNoOfComp.ValueChanged
        ' Skipped during initialisation. After that, each step of the spinner rebuilds the grid
        ' with the unclamped Value.
        If mIsInitialised = False Then Exit Sub
        PVTLab.SetGridForPseudoComponents(False, 0, NUpDnNoOfComp.Value)
    End Sub

    Private Sub NUpDnNoOfNPComp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUpDnNoOfNPComp.ValueChanged
        If mIsInitialised = False Then Exit Sub
        PVTLab.SetGridForPseudoComponents(False, 1, NUpDnNoOfNPComp.Value)
    End Sub
    ''' <summary>
    ''' Attached with AddHandler in FormLoad_Routine rather than with Handles. The integer event
    ''' argument is passed straight to PVTLab.
    ''' </summary>
    Private Sub NUpDnStartComp_StatusChanged(ByVal sender As Object, ByVal e As Integer)
        Dim nParaffins As Boolean = False
        PVTLab.UpDownStartComp_Click(nParaffins, e)
    End Sub
    Private Sub NUpDnStartNPComp_StatusChanged(ByVal sender As Object, ByVal e As Integer)
        Dim nParaffins As Boolean = False
        PVTLab.UpDownStartNPComp_Click(nParaffins, e)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        FormLoad_Routine()
    End Sub

    Private Sub FormLoad_Routine()
        Active = False
        ' Must run before any grid handler fires, since every handler indexes these arrays.
        SetFPSArrays()
        AddHandler NUpDnStartComp.StatusChanged, AddressOf NUpDnStartComp_StatusChanged
        AddHandler NUpDnStartNPComp.StatusChanged, AddressOf NUpDnStartNPComp_StatusChanged

        Dim form_left, form_top As Single
        Dim form_height As Single = Me.Height
        Dim form_width As Single = Me.Width
        ' The current size goes in, and the size and position that PosForm leaves in the four
        ' variables are written back to the form as integers.
        PosForm(form_height, form_width, form_top, form_left)
        Me.Width = CInt(form_width)
        Me.Height = CInt(form_height)
        Me.Top = CInt(form_top)
        Me.Left = CInt(form_left)

        mCancelMove = False
        ' Every component grid gets the 296-row size that the insert and delete handlers restore.
        fpsComponents(1).ActiveSheet.RowCount = 296
        fpsComponents(2).ActiveSheet.RowCount = 296
        fpsComponents(3).ActiveSheet.RowCount = 296
        fpsComponents(4).ActiveSheet.RowCount = 296
        fpsDistillationCurves.ActiveSheet.RowCount = 50
        ' A starting tab of 0 makes FormActivate_Routine read the black-oil information and select
        ' the first tab.
        mActivePVT_Tab = 0

        ExtendRightColumn(fpsDistillationCurves)
        MapEnterKey(fpsDistillationCurves, FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
    End Sub

    Private Sub frmPVTLabFluidAnalysis_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' check this so that cancelling change to user prodtype is handled correctly
        If Me.Visible = False Then
            e.Cancel = True
            Exit Sub
        End If

        ' When ClearOptionSelected is False, the close always ends up cancelled and the form is
        ' hidden. The one exception is the delumped path, which disposes the form before the hide.
        If ClearOptionSelected = False Then
            ' If a delumped fluid was loaded but not characterized, the old fluid is passed to
            ' MFCmdIn and the form is disposed. e.Cancel stays False on that path.
            If My.Forms.m_frmDelump IsNot Nothing And frmDelump.load_delumped = True Then
                If characterized = False Then
                    Dim selected_row, selected_col As Integer
                    MFCmdIn(frmDelump.OldFluid, selected_col, selected_row)
                    Me.Dispose()
                    Exit Sub
                End If
            End If
            ' Pressing Cancel in this prompt keeps the form open and skips the hide below.
            If hasModifications Then
                If MsgBox("Fluid has not been characterized. Modified information will not be saved." + vbCrLf + "Proceed?", MsgBoxStyle.OkCancel, "Multiflash") = MsgBoxResult.Cancel Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            e.Cancel = True
        End If

        ' Active is reset only when the close goes ahead. FormActivate_Routine then rereads the
        ' analysis the next time it runs, instead of only reselecting the tab.
        If e.Cancel = False Then
            Me.Active = False
        End If

        HideForm(Me)

    End Sub
    Private Sub frmPVTLabFluidAnalysis_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        ' InitialisePVTForm runs only once per session. The flag is set afterwards, so the
        ' ValueChanged and OptTBP handlers that fire during initialisation return at once.
        If mIsInitialised = False Then
            PVTLab.InitialisePVTForm(False)
            mIsInitialised = True
        End If

        ' Owner drawing makes tbsPVTAnalysis_DrawItem paint each tab header.
        tbsPVTAnalysis.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed

        Call FormActivate_Routine()

    End Sub

    Private Sub FormActivate_Routine()

        Dim AnalysisOk As Boolean
        Dim cbxWaterPresent_Checked As Integer

        Dim AnalysisMethod As String = ""
        ' The black-oil information is read only for starting tabs 0 and 3, and only when a
        ' delumped fluid is not being loaded.
        If mActivePVT_Tab = 0 Or mActivePVT_Tab = 3 Then ' various tabs
            If Not (Not (My.Forms.m_frmDelump Is Nothing) And frmDelump.load_delumped) Then
                Call GetBlackOilAnalysisInfo()
            End If
        End If

        AnalysisOk = True
        ' On a first activation, the fluid comes either from the delumped data or from
        ' GetPVTAnalysisInfo. A later activation only reselects the tab and runs the component
        ' check.
        If Active = False Then
            If Not (My.Forms.m_frmDelump Is Nothing) And frmDelump.load_delumped = True Then
                Call getDelumped()
            Else
                Call GetPVTAnalysisInfo(AnalysisOk)
                ' A False AnalysisOk after the read closes the form at once, so no tab is selected and
                ' Active stays False.
                If AnalysisOk = False Then
                    cmdClose_Click(cmdClose, New System.EventArgs())
                    Exit Sub
                End If
                ' mActivePVT_Tab maps to the tab index as 2→1, 3→2, 4→3, and any other value→0.
                ' Example: 3 selects index 2, which the tab handler treats as page 3 and shows
                ' container 5.
                If mActivePVT_Tab = 2 Then
                    tbsPVTAnalysis.SelectedIndex = 1
                ElseIf mActivePVT_Tab = 3 Then
                    tbsPVTAnalysis.SelectedIndex = 2
                ElseIf mActivePVT_Tab = 4 Then
                    tbsPVTAnalysis.SelectedIndex = 3
                Else
                    tbsPVTAnalysis.SelectedIndex = 0
                End If
                Active = True
            End If
        Else

            If mActivePVT_Tab = 2 Then
                tbsPVTAnalysis.SelectedIndex = 1
            ElseIf mActivePVT_Tab = 3 Then
                tbsPVTAnalysis.SelectedIndex = 2
            ElseIf mActivePVT_Tab = 4 Then
                tbsPVTAnalysis.SelectedIndex = 3
            Else
                tbsPVTAnalysis.SelectedIndex = 0
            End If
            ' If ComponentExists reports the component named by the fixed string, the water
            ' checkbox is set.
            If ComponentExists("007732-18-5", cbxWaterPresent_Checked, AnalysisMethod) Then
                cbxWaterPresent.CheckState = System.Windows.Forms.CheckState.Checked
            End If
        End If
        ' Called directly because setting SelectedIndex to its current value raises no event. The
        ' containers and control states must still match the selected tab.
        Call tbsPVTAnalysis_SelectedIndexChanged(tbsPVTAnalysis, New System.EventArgs())
        ' Cleared last, so that control changes made during activation do not count as user edits.
        hasModifications = False
    End Sub

    Private Sub SetFPSArrays()

        ' Slot 0 is left empty. No component grid uses index 0.
        fpsComponents(0) = Nothing
        ' These must be the same control instances that raise the events, or Array.IndexOf in the
        ' handlers would return -1.
        fpsComponents(1) = Me._fpsComponents_1
        fpsComponents(2) = Me._fpsComponents_2
        fpsComponents(3) = Me._fpsComponents_3
        fpsComponents(4) = Me._fpsComponents_4

        fpsDefCuts(0) = Me._fpsDefCuts_0
        fpsDefCuts(1) = Me._fpsDefCuts_1
    End Sub
    Private Sub tbsPVTAnalysis_DrawItem(sender As System.Object, e As System.Windows.Forms.DrawItemEventArgs) Handles tbsPVTAnalysis.DrawItem
        ' add background color to this tabpage
        Dim tabBackground As New System.Drawing.SolidBrush(System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control))
        Dim tabForeground As New System.Drawing.SolidBrush(System.Drawing.Color.Black)
        Dim stringFormat As New System.Drawing.StringFormat

        With tbsPVTAnalysis
            ' text alignment
            stringFormat.Alignment = StringAlignment.Center
            stringFormat.LineAlignment = StringAlignment.Center
            ' increase size of selected tab
            Dim rect As System.Drawing.Rectangle = .GetTabRect(e.Index)
            Dim tabPage As System.Windows.Forms.TabPage = .TabPages(e.Index)
            ' The selected tab's rectangle grows by 2 pixels on each side. Example: 80×20 at
            ' (10,0) becomes 84×24 at (8,-2).
            If (e.State And DrawItemState.Selected) <> 0 Then
                rect.Inflate(2, 2)
            End If
            'Fill the header background
            e.Graphics.FillRectangle(tabBackground, rect)
            e.Graphics.DrawString(tabPage.Text, e.Font, tabForeground, rect, stringFormat)
        End With
        ' The brushes and string format are created on every paint, so they are disposed here each
        ' time.
        tabBackground.Dispose()
        tabForeground.Dispose()
        stringFormat.Dispose()
    End Sub
End Class
