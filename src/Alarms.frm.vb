' Validates numeric entries in four component grids and keeps a total text box per grid column up
' to date. Each edited cell is checked to be a non-negative number, then the whole column is
' re-summed and the sum is written to the gas, paraffin or liquid total for that grid. A paste
' re-runs this check for every cell in the pasted selection. Clipboard shortcuts are forwarded to
' popup menu items on the main window, and text edits set the modification flag.
Option Strict Off
Option Explicit On

Partial Friend Class frmPVTLabFluidAnalysisNPar
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' True after the last cell check rejected its input, and reset to False once a check succeeds
    ''' and the totals are refreshed.
    ''' </summary>
    Private mCancelMove As Boolean

    ''' <summary>
    ''' Checks one edited cell, then recomputes the total of its column. Each call rescans the full
    ''' column, so calling it once per pasted cell is correct but repeats the summing work.
    ''' </summary>
    Private Sub fpsComponents_ChangeEventCode(ByVal pIndex As Integer, ByVal pRow As Integer, ByVal pColumn As Integer)
        Dim vTotal As Double
        Dim intRow As Integer
        Dim vText As String

        ' Column 0 is skipped, and no total is computed for it.
        If pColumn = 0 Then Exit Sub

        'Basic validations
        vText = fpsComponents(pIndex).ActiveSheet.GetText(pRow, pColumn)
        ' An empty cell passes without checks, so clearing a value still lowers the total. Zero is
        ' accepted and only negatives are rejected.
        If Len(vText) <> 0 Then
            If Not MF_IsNumeric(vText) Then
                MsgBox("A numerical value is required.", MsgBoxStyle.Exclamation, "Multiflash")
                mCancelMove = True
                Exit Sub
            End If
            vTotal = MF_CDbl(vText)
            If vTotal < 0 Then
                MsgBox("A positive value is required.", MsgBoxStyle.Exclamation, "Multiflash")
                mCancelMove = True
                Exit Sub
            End If
        End If

        vTotal = 0
        ' Sums sheet rows 0 to 295 and ignores non-numeric text. For example, 10, 20.5 and a blank
        ' in column 2 of grid 3 give 30.5.
        For intRow = 1 To 296
            If IsNumeric(fpsComponents(pIndex).ActiveSheet.GetText(intRow - 1, pColumn)) Then
                vTotal = vTotal + MF_CDbl(fpsComponents(pIndex).ActiveSheet.GetText(intRow - 1, pColumn))
            End If
        Next

        vText = Trim(CStr(vTotal))

        ' The column-to-total mapping depends on the grid. In grids 1 and 2, column 1 is paraffin
        ' and column 2 is liquid. Grids 3 and 4 have an extra gas column first, so paraffin and
        ' liquid move to columns 2 and 3. In the example above, 30.5 goes to txtTotPerParaffin(3).
        Select Case pIndex
            Case 1
                If pColumn = 1 Then 'Paraffin
                    txtTotPerParaffin(pIndex).Text = vText
                ElseIf pColumn = 2 Then 'Liq do not consider water content
                    txtTotPerLiq(pIndex).Text = vText
                End If

            Case 2
                If pColumn = 1 Then 'Paraffin
                    txtTotPerParaffin(pIndex).Text = vText
                ElseIf pColumn = 2 Then 'Liq do not consider water content
                    txtTotPerLiq(pIndex).Text = vText
                End If

            Case 3
                If pColumn = 1 Then 'Gas do not consider water content
                    txtTotPerGas(pIndex).Text = vText
                ElseIf pColumn = 2 Then 'Paraffin
                    txtTotPerParaffin(pIndex).Text = vText
                ElseIf pColumn = 3 Then 'Liq do not consider water content
                    txtTotPerLiq(pIndex).Text = vText
                End If

            Case 4
                If pColumn = 1 Then 'Gas do not consider water content
                    txtTotPerGas(pIndex).Text = vText
                ElseIf pColumn = 2 Then 'Paraffin
                    txtTotPerParaffin(pIndex).Text = vText
                ElseIf pColumn = 3 Then 'Liq do not consider water content
                    txtTotPerLiq(pIndex).Text = vText
                End If
        End Select

        ' Reached only when the cell was valid or empty.
        mCancelMove = False
        hasModifications = True

    End Sub

	''' <summary>
	''' After a paste, every pasted cell is validated and the totals are refreshed.
	''' </summary>
	Private Sub fpsComponents_ClipboardPasted(ByVal eventSender As System.Object, ByVal eventArgs As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles _fpsComponents_1.ClipboardPasted, _fpsComponents_2.ClipboardPasted, _fpsComponents_3.ClipboardPasted, _fpsComponents_4.ClipboardPasted

        Call fpsComponentsCutPaste(eventSender)

    End Sub

	Private Sub fpsComponents_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles _fpsComponents_1.KeyDown, _fpsComponents_2.KeyDown, _fpsComponents_3.KeyDown, _fpsComponents_4.KeyDown

        ' Equality with ModifierKeys means Control must be the only modifier held, so Ctrl+Shift+X
        ' matches neither branch. Cut is item 3, copy is item 4 and paste is item 5. Ctrl+Insert
        ' is copy.
        If System.Windows.Forms.Control.ModifierKeys = System.Windows.Forms.Keys.Control Then
            Select Case eventArgs.KeyCode
                Case Keys.X
                    Call frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(3), Nothing)
                Case Keys.C
                    Call frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(4), Nothing)

                Case Keys.V
                    Call frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(5), Nothing)
                Case Keys.Insert 'Control Insert
                    Call frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(4), Nothing)
            End Select
        End If

        ' Shift+Delete is cut and Shift+Insert is paste, using the same menu items as the Control
        ' branch.
        If System.Windows.Forms.Control.ModifierKeys = System.Windows.Forms.Keys.Shift Then
            Select Case eventArgs.KeyCode
                Case Keys.Delete
                    Call frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(3), Nothing)
                Case Keys.Insert 'Shift Insert
                    Call frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem.Item(5), Nothing)
            End Select
        End If

	End Sub

    ''' <summary>
    ''' Finds the grid's position in fpsDefCuts and runs that grid's change handler for each cell of
    ''' its first selection.
    ''' </summary>
    Public Sub fpsDefCutsCutPaste(ByVal pSpread As FarPoint.Win.Spread.FpSpread)
        Dim pColumn As Integer
        Dim intRow As Integer
        Dim pIndex As Short

        pIndex = System.Array.IndexOf(fpsDefCuts, pSpread)

        Dim spr As FarPoint.Win.Spread.FpSpread = fpsDefCuts(pIndex)
        ' Only the first selection range is processed, and the method returns if nothing is
        ' selected.
        Dim cr As FarPoint.Win.Spread.Model.CellRange = spr.ActiveSheet.GetSelection(0)
        If cr Is Nothing Then Return
        With cr
            ' Cells are walked column by column, from top to bottom within each column.
            For pColumn = .Column To .Column + .ColumnCount - 1
                For intRow = .Row To .Row + .RowCount - 1
                    Call fpsDefCuts_ChangeEventCode(pIndex, intRow, pColumn)
                Next
            Next
        End With

    End Sub

    ''' <summary>
    ''' Same per-cell walk as fpsDefCutsCutPaste, applied to the component grids, so each pasted
    ''' cell is validated and its column total is refreshed.
    ''' </summary>
    Public Sub fpsComponentsCutPaste(ByVal pSpread As FarPoint.Win.Spread.FpSpread)
        Dim pColumn As Integer
        Dim intRow As Integer
        Dim pIndex As Short

        pIndex = System.Array.IndexOf(fpsComponents, pSpread)

        Dim spr As FarPoint.Win.Spread.FpSpread = fpsComponents(pIndex)
        Dim cr As FarPoint.Win.Spread.Model.CellRange = spr.ActiveSheet.GetSelection(0)
        If cr Is Nothing Then Return
        With cr
            For pColumn = .Column To .Column + .ColumnCount - 1
                For intRow = .Row To .Row + .RowCount - 1
                    Call fpsComponents_ChangeEventCode(pIndex, intRow, pColumn)
                Next
            Next
        End With

    End Sub

	''' <summary>
	''' Any edit to these property boxes marks the form as modified, without any validation.
	''' </summary>
	Private Sub txt_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSG.TextChanged, txtAromatics.TextChanged, txtAsphaltenes.TextChanged, txtMW.TextChanged, txtResins.TextChanged, txtSaturates.TextChanged
		hasModifications = True
	End Sub
End Class
