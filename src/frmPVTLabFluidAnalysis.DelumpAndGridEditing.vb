' Loads delumped fluid results into the PVT analysis grids and checks edits made to them.
' getDelumped clears the component grids and then fills names, amounts, totals and property boxes
' from frmDelump. The change-event routines validate one edited cell, copy liquid amounts between
' grid 1 column 1 and grid 2 column 2, recompute the column totals, and set the shared
' mCancelMove, hasModifications, Active and mActivePVT_Tab fields. Paste handlers run the same
' per-cell routine over every cell in the pasted selection, and key handlers send Ctrl and Shift
' shortcuts to frmMFWin's popup menu items.
#Region "Imports"

Imports FarPoint.Win.Spread

#End Region

Partial Friend Class frmPVTLabFluidAnalysis
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations"

#End Region

    ''' <summary>
    ''' Fills grid 1 columns 0 to 1 and grid 2 columns 0 to 2 from frmDelump, with amounts going to
    ''' grid 1 column 1 and grid 2 column 2, the same pair that fpsComponents_ChangeEventCode keeps
    ''' mirrored.
    ''' </summary>
    Private Sub getDelumped()
        Dim i As Integer
        Dim ii As Integer
        Dim pp As Integer, nn As Integer
        Dim ss As Double
        Dim cmd As String

        ' Shows the first tab before the grids are loaded.
        tbsPVTAnalysis.SelectedIndex = 0
        ' Clears a fixed 296 rows, the same row count the total and mirroring loop in
        ' fpsComponents_ChangeEventCode scans, so no stale rows survive from an earlier load.
        For i = 1 To 296
            fpsComponents(1).ActiveSheet.SetText(i - 1, 0, Nothing)
            fpsComponents(1).ActiveSheet.SetText(i - 1, 1, Nothing)
            fpsComponents(2).ActiveSheet.SetText(i - 1, 0, Nothing)
            fpsComponents(2).ActiveSheet.SetText(i - 1, 1, Nothing)
            fpsComponents(2).ActiveSheet.SetText(i - 1, 2, Nothing)
        Next i

        ' Set the Data Source 
        cmd = "show puredata;"
        ' MFCmdIn writes its reply to MFOutputText, and index 1 is chosen only when that text
        ' contains DBank(2); InStr returns 0 when it is absent.
        Call MFCmdIn(cmd, pp, nn)
        If (InStr(MFOutputText, DBank(2)) > 0) Then
            cboDataSource.SelectedIndex = 1
        Else
            cboDataSource.SelectedIndex = 0
        End If

        ' liquid unit conversion
        For ii = 1 To 2
            ' Both separator liquid unit boxes take index 0 when frac_units is exactly "g" and
            ' index 1 for any other value.
            If (frmDelump.frac_units = "g") Then
                cboSeparatorLiquid.Item(ii).SelectedIndex = 0
            Else
                cboSeparatorLiquid.Item(ii).SelectedIndex = 1
            End If
        Next ii

        ' names
        For ii = 1 To 2
            ' Row i of column 0 in both grids gets PVTcomp(i), so names line up by index with the
            ' amounts written below.
            For i = 0 To frmDelump.PVTcomp.GetLength(0) - 1
                fpsComponents(ii).ActiveSheet.SetText(i, 0, frmDelump.PVTcomp(i))
            Next i
        Next ii

        ss = 0.0#

        ' Amounts not above 1e-35 (zero or negative) leave their cells blank and are left out of
        ' the total; for example amounts 0.5, 0 and 0.3 fill rows 0 and 2 and give a total of 0.8.
        Dim nc As Integer = frmDelump.PVTamounts.GetLength(0) - 1
        For i = 0 To nc
            If (frmDelump.PVTamounts(i) > 1.0E-35) Then
                ' G9 keeps up to nine significant digits, so the grids keep nearly full precision
                ' while the totals below use G6.
                fpsComponents(1).ActiveSheet.SetText(i, 1, frmDelump.PVTamounts(i).ToString("G9"))
                fpsComponents(2).ActiveSheet.SetText(i, 2, frmDelump.PVTamounts(i).ToString("G9"))
                ss = ss + frmDelump.PVTamounts(i)
            End If
        Next i
        ' Both liquid total boxes show the same sum because both grids hold the same liquid
        ' amounts.
        txtTotPerLiq(1).Text = ss.ToString("G6")
        txtTotPerLiq(2).Text = ss.ToString("G6")

        txtMW.Text = PVTMWSTO
        txtSG.Text = PVTSGSTO

        chkAPIdeg.Checked = False

        ' The water value is shown as a percentage, so mWat 0.125 displays as 12.5 with at most
        ' four significant digits.
        If (frmDelump.mWat > 1.0E-35) Then
            txtWaterCut.Text = (frmDelump.mWat * 100.0#).ToString("G4")
        Else
            txtWaterCut.Text = vbNullString
        End If
        ' Resin and asphaltene amounts are shown as stored, with no scaling, and values at or
        ' below 1e-35 show as empty.
        If (frmDelump.resAmount > 1.0E-35) Then
            txtResins.Text = (frmDelump.resAmount).ToString("G4")
        Else
            txtResins.Text = vbNullString
        End If
        If (frmDelump.asphAmount > 1.0E-35) Then
            txtAsphaltenes.Text = (frmDelump.asphAmount).ToString("G4")
        Else
            txtAsphaltenes.Text = vbNullString
        End If

        ' Aromatics and saturates are always cleared here because frmDelump supplies no values for
        ' them.
        txtAromatics.Text = vbNullString
        txtSaturates.Text = vbNullString

        ' The split indices gain letter prefixes, so a startSplit of 7 displays as C7.
        txtStartComp.Text = "C" & frmDelump.startSplit
        txtStartNPComp.Text = "N" & frmDelump.startNSplit
        ' Setting a NumericUpDown Value outside its Minimum to Maximum range throws, so npseudo
        ' and nNpseudo must fit the control limits.
        NUpDnNoOfComp.Value = frmDelump.npseudo
        NUpDnNoOfNPComp.Value = frmDelump.nNpseudo

        txtTotalAmtFluid.Text = ""

    End Sub

    ''' <summary>
    ''' Validates one cut cell through ValidateCutValue and sets mCancelMove to True when validation
    ''' fails; a run-time error shows a message and leaves mCancelMove as it was.
    ''' </summary>
    Private Sub fpsDefCuts_ChangeEventCode(pIndex As Integer, pRow As Integer, pColumn As Integer)
        Dim lValidate As Boolean
        Dim lCancel As Boolean

        On Error GoTo MyErrorHandler
        Call ValidateCutValue(fpsDefCuts(pIndex).ActiveSheet.GetText(pRow, pColumn), lValidate, lCancel)
        mCancelMove = (lValidate = False)

        Exit Sub

MyErrorHandler:
        MsgBox("A run-time error " & Format(Err.Number) & " has occured in ValidateDefCutsVal." & vbCr & vbCr & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
        Exit Sub
    End Sub

    ''' <summary>
    ''' A paste can change many cells at once, so each cell in the selection is validated again.
    ''' </summary>
    Private Sub fpsDefCuts_ClipboardPasted(sender As Object, e As ClipboardPastedEventArgs) Handles _fpsDefCuts_0.ClipboardPasted, _fpsDefCuts_1.ClipboardPasted
        Call fpsDefCutsCutPaste(sender)
    End Sub

    ''' <summary>
    ''' Ctrl+X and Shift+Delete map to popup item 3, Ctrl+C and Ctrl+Insert to item 4, and Ctrl+V
    ''' and Shift+Insert to item 5. The equality test needs exactly one modifier, so Ctrl+Shift
    ''' combinations match neither block.
    ''' </summary>
    Private Sub fpsDefCuts_KeyDown(sender As Object, e As KeyEventArgs) Handles _fpsDefCuts_0.KeyDown, _fpsDefCuts_1.KeyDown
        If (Control.ModifierKeys = Keys.Control) Then
            Select Case e.KeyCode
                Case Keys.X
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(3), Nothing)
                Case Keys.C
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(4), Nothing)
                Case Keys.V
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(5), Nothing)
                Case Keys.Insert
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(4), Nothing)
                Case Else
            End Select
        End If
        If (Control.ModifierKeys = Keys.Shift) Then
            Select Case e.KeyCode
                Case Keys.Delete
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(3), Nothing)
                Case Keys.Insert
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(5), Nothing)
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Validates an edited amount cell, mirrors the liquid column between grids 1 and 2, and
    ''' recomputes the totals. Column 0 holds names and is skipped. Non-numeric or negative text
    ''' sets mCancelMove and exits before any total changes, while blank text passes.
    ''' </summary>
    Private Sub fpsComponents_ChangeEventCode(pIndex As Integer, pRow As Integer, pColumn As Integer)
        Dim lStr As String
        Dim lSum As Double
        Dim i As Integer

        If pColumn = 0 Then Exit Sub

        lStr = fpsComponents(pIndex).ActiveSheet.GetText(pRow, pColumn)
        If Len(lStr) Then
            If Not MF_IsNumeric(lStr) Then
                MsgBox("A numerical value is required.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                mCancelMove = True
                Exit Sub
            Else
                If MF_CDbl(lStr) < 0.0# Then
                    MsgBox("A positive value is required.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                    mCancelMove = True
                    Exit Sub
                Else
                    Active = True
                End If
            End If
        End If

        lSum = 0.0#

        ' Rescans all 296 rows of the edited column. Numeric cells are summed, and both numeric
        ' and blank cells are mirrored so a cleared cell also clears its copy. Non-blank text that
        ' is not numeric is neither summed nor copied. Any column of grid 1 is copied into grid 2
        ' column 2, but only grid 2 column 2 is copied back into grid 1 column 1.
        For i = 1 To 296
            If IsNumeric(fpsComponents(pIndex).ActiveSheet.GetText(i - 1, pColumn)) Then
                lSum = lSum + MF_CDbl(fpsComponents(pIndex).ActiveSheet.GetText(i - 1, pColumn))
                If pIndex = 1 Then
                    ' For example, grid 1 column 1 holding 60 and 40 gives lSum 100, copies 60 and
                    ' 40 into grid 2 column 2, and sets both liquid totals to 100.
                    fpsComponents(pIndex + 1).ActiveSheet.SetText(i - 1, 2, fpsComponents(pIndex).ActiveSheet.GetText(i - 1, pColumn))
                ElseIf pIndex = 2 Then
                    If (pColumn = 2) Then
                        fpsComponents(pIndex - 1).ActiveSheet.SetText(i - 1, 1, fpsComponents(pIndex).ActiveSheet.GetText(i - 1, pColumn))
                    End If
                End If
            Else
                If fpsComponents(pIndex).ActiveSheet.GetText(i - 1, pColumn) = vbNullString Then
                    If pIndex = 1 Then
                        fpsComponents(pIndex + 1).ActiveSheet.SetText(i - 1, 2, fpsComponents(pIndex).ActiveSheet.GetText(i - 1, pColumn))
                    ElseIf pIndex = 2 Then
                        If (pColumn = 2) Then
                            fpsComponents(pIndex - 1).ActiveSheet.SetText(i - 1, 1, fpsComponents(pIndex).ActiveSheet.GetText(i - 1, pColumn))
                        End If
                    End If
                End If
            End If
        Next

        ' The sum is displayed in CStr's default format without rounding, unlike the G6 totals
        ' written by getDelumped.
        lStr = Trim(CStr(lSum))

        ' Grid 1 column 1 and grid 2 column 2 update both liquid totals and copy the unit
        ' selection across so both grids agree. Grid 2 column 1 updates only the gas total. Other
        ' grid indices reach here through paste and only set the flags.
        Select Case pIndex
            Case 1  'Liquid comp amount
                mActivePVT_Tab = 1
                If (pColumn = 1) Then
                    txtTotPerLiq(pIndex).Text = lStr
                    txtTotPerLiq(pIndex + 1).Text = lStr
                    cboSeparatorLiquid.Item(pIndex + 1).SelectedIndex = cboSeparatorLiquid.Item(pIndex).SelectedIndex
                End If
            Case 2  'Gas comp amount
                mActivePVT_Tab = 2
                If (pColumn = 1) Then
                    txtTotPerGas(pIndex).Text = lStr
                ElseIf (pColumn = 2) Then
                    txtTotPerLiq(pIndex).Text = lStr
                    txtTotPerLiq(pIndex - 1).Text = lStr
                    cboSeparatorLiquid.Item(pIndex - 1).SelectedIndex = cboSeparatorLiquid.Item(pIndex).SelectedIndex
                End If
        End Select

        mCancelMove = False
        hasModifications = True
    End Sub

    Private Sub fpsComponents_ClipboardPasted(sender As Object, e As ClipboardPastedEventArgs) Handles _fpsComponents_1.ClipboardPasted, _fpsComponents_2.ClipboardPasted, _fpsComponents_3.ClipboardPasted, _fpsComponents_4.ClipboardPasted
        fpsComponentsDataCutPaste(sender)
    End Sub

    Private Sub fpsComponents_KeyDown(sender As Object, e As KeyEventArgs) Handles _fpsComponents_1.KeyDown, _fpsComponents_2.KeyDown, _fpsComponents_3.KeyDown, _fpsComponents_4.KeyDown
        If (Control.ModifierKeys = Keys.Control) Then
            Select Case e.KeyCode
                Case Keys.X
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(3), Nothing)
                Case Keys.C
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(4), Nothing)
                Case Keys.V
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(5), Nothing)
                Case Keys.Insert
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(4), Nothing)
                Case Else
            End Select
        End If
        If (Control.ModifierKeys = Keys.Shift) Then
            Select Case e.KeyCode
                Case Keys.Delete
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(3), Nothing)
                Case Keys.Insert
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(5), Nothing)
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Validates one distillation cell. Negative numbers are allowed only in column 1, and only
    ''' when UnT1 returns lErr 0 for the unit text in separator liquid box 0 with "K"; lErr 1 gives
    ''' the positive-value message and any other code gives the unit message. An accepted negative
    ''' value clears mCancelMove without setting Active or mActivePVT_Tab.
    ''' </summary>
    Private Sub fpsDistillationCurves_ChangeEventCode(pRow As Integer, pColumn As Integer)
        Dim lStr As String
        Dim lSum As Double
        Dim lErr As Integer

        lStr = fpsDistillationCurves.ActiveSheet.GetText(pRow, pColumn)
        If Len(lStr) Then
            If Not MF_IsNumeric(lStr) Then
                MsgBox("A numerical value is required.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                mCancelMove = True
                Exit Sub
            Else
                lSum = MF_CDbl(lStr)
                If lSum < 0.0# Then
                    If (pColumn = 1) Then
                        Call UnT1(Trim(cboSeparatorLiquid.Item(0).Text), "K", lSum, lErr)
                        If Not (lErr = 0) Then
                            If lErr = 1 Then
                                MsgBox("A positive value is required.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                            Else
                                MsgBox("Invalid unit for temperature", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                            End If
                            mCancelMove = True
                            Exit Sub
                        End If
                    Else
                        MsgBox("A positive value is required.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                        mCancelMove = True
                        Exit Sub
                    End If
                Else
                    Active = True
                    mActivePVT_Tab = 4
                End If
            End If
        End If

        mCancelMove = False
        hasModifications = True
    End Sub


    ''' <summary>
    ''' Revalidates the pasted distillation selection cell by cell.
    ''' </summary>
    Private Sub fpsDistillationCurves_ClipboardPasted(sender As Object, e As ClipboardPastedEventArgs) Handles fpsDistillationCurves.ClipboardPasted
        Call fpsDistillationCurvesCutPaste()
    End Sub

    Private Sub fpsDistillationCurves_KeyDown(sender As Object, e As KeyEventArgs) Handles fpsDistillationCurves.KeyDown
        If (Control.ModifierKeys = Keys.Control) Then
            Select Case e.KeyCode
                Case Keys.X
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(3), Nothing)
                Case Keys.C
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(4), Nothing)
                Case Keys.V
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(5), Nothing)
                Case Keys.Insert
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(4), Nothing)
                Case Else
            End Select
        End If
        If (Control.ModifierKeys = Keys.Shift) Then
            Select Case e.KeyCode
                Case Keys.Delete
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(3), Nothing)
                Case Keys.Insert
                    frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(5), Nothing)
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Finds which grid raised the event, takes its first selection range, and replays the change
    ''' routine column by column and row by row. Each call re-sums the whole column, so the totals
    ''' match the pasted data once the loop ends, and mCancelMove keeps the value set by the last
    ''' cell processed.
    ''' </summary>
    Public Sub fpsComponentsDataCutPaste(pSpread As FpSpread)
        Dim i As Integer, j As Integer
        Dim spreadIndex As Short

        spreadIndex = Array.IndexOf(fpsComponents, pSpread)
        Dim SelectionPoint As Model.CellRange = fpsComponents(spreadIndex).ActiveSheet.GetSelection(0)

        If SelectionPoint Is Nothing Then Exit Sub

        For i = SelectionPoint.Column To SelectionPoint.Column + SelectionPoint.ColumnCount - 1
            For j = SelectionPoint.Row To SelectionPoint.Row + SelectionPoint.RowCount - 1
                fpsComponents_ChangeEventCode(spreadIndex, j, i)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Works like fpsComponentsDataCutPaste but uses the cut grids and their validation routine.
    ''' </summary>
    Public Sub fpsDefCutsCutPaste(pSpread As FpSpread)
        Dim i As Integer, j As Integer
        Dim spreadIndex As Short

        spreadIndex = Array.IndexOf(fpsDefCuts, pSpread)
        Dim SelectionPoint As Model.CellRange = fpsDefCuts(spreadIndex).ActiveSheet.GetSelection(0)

        If SelectionPoint Is Nothing Then Exit Sub

        For i = SelectionPoint.Column To SelectionPoint.Column + SelectionPoint.ColumnCount - 1
            For j = SelectionPoint.Row To SelectionPoint.Row + SelectionPoint.RowCount - 1
                fpsDefCuts_ChangeEventCode(spreadIndex, j, i)
            Next
        Next
    End Sub


    ''' <summary>
    ''' Works like the other paste routines but on the single distillation grid.
    ''' </summary>
    Public Sub fpsDistillationCurvesCutPaste()
        Dim i As Integer, j As Integer

        Dim SelectionPoint As Model.CellRange = fpsDistillationCurves.ActiveSheet.GetSelection(0)

        If SelectionPoint Is Nothing Then Exit Sub

        For i = SelectionPoint.Column To SelectionPoint.Column + SelectionPoint.ColumnCount - 1
            For j = SelectionPoint.Row To SelectionPoint.Row + SelectionPoint.RowCount - 1
                fpsDistillationCurves_ChangeEventCode(j, i)
            Next
        Next

    End Sub

    ''' <summary>
    ''' These boxes mark the form as modified whenever their text changes, including the changes
    ''' getDelumped makes in code, because TextChanged also fires when Text is set programmatically.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtSG.TextChanged, txtTotWaxContent.TextChanged, txtMW.TextChanged, txtSaturates.TextChanged, txtAromatics.TextChanged, txtResins.TextChanged, txtAsphaltenes.TextChanged
        hasModifications = True
    End Sub

    ''' <summary>
    ''' Black-oil boxes mark changes only while tab 2 is selected, so text set while another tab is
    ''' shown does not count as a modification.
    ''' </summary>
    Private Sub txt_BO_textChanged(sender As Object, e As EventArgs) Handles txtSolGor.TextChanged, txtStoSpecificGravity.TextChanged, txtGasGravity.TextChanged, txtBlackOilGas.TextChanged
        If tbsPVTAnalysis.SelectedIndex = 2 Then
            hasModifications = True
        End If
    End Sub

End Class
