' Fills the PVT lab analysis form's grids from the PVTLab object and keeps the wax and
' user-defined cut controls in step with the user's choices. GetPVTAnalysisInfo clears PVTLab's
' per-component arrays and has PVTLab.GetPVTAnalysisInfo2 refill them and set
' mDistillationTabSelected. It then copies either component amounts or distillation cuts into the
' spreadsheets and records which tab to show in mActivePVT_Tab. WaxContentSettings and the
' check-box handlers enable or hide the n-paraffin and cut controls, and the data-source combo
' sends a puredata command to Multiflash.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports FarPoint.Win.Spread
Partial Friend Class frmPVTLabFluidAnalysis
	Inherits System.Windows.Forms.Form
		
	Private Sub GetPVTAnalysisInfo(ByRef Ok As Boolean)
		
		Dim qPlus As Double
		Dim LastAmountDistilled As Double
		
		Dim Index As Object
		
		Dim startRow As Integer
		
		' Blanks all 296 component slots so that values left over from an earlier analysis cannot
		' reach the grids if GetPVTAnalysisInfo2 does not overwrite them.
		For Index = 1 To 296
			PVTLab.FluidAmount(Index) = Nothing
			PVTLab.ParaffinAmount(Index) = Nothing
			PVTLab.GasAmount(Index) = Nothing
		Next Index
		
		For Index = 1 To 4
			PVTLab.NoGasComps(Index) = 0
			PVTLab.NoLiqComps(Index) = 0
			PVTLab.NoParaffinComps(Index) = 0
		Next Index
		
		' Reset before GetPVTAnalysisInfo2, which may set it; the grid filling and the tab choice
		' below both branch on this flag.
		PVTLab.mDistillationTabSelected = False
		
		'Get various information from the analysis and store in variables
		PVTLab.GetPVTAnalysisInfo2(False)
		
		If Not PVTLab.mDistillationTabSelected Then
			For Index = 1 To 296
				' Grid 1 gets name and fluid amount, while grid 2 gets name, gas amount in column
				' 1 and fluid amount in column 2, each as one row per component.
				fpsComponents(1).ActiveSheet.SetText((Index - 1), 0, PVTLab.gComponents(Index))
				fpsComponents(2).ActiveSheet.SetText((Index - 1), 0, PVTLab.gComponents(Index))
				fpsComponents(1).ActiveSheet.SetText((Index - 1), 1, PVTLab.FluidAmount(Index))
				fpsComponents(2).ActiveSheet.SetText((Index - 1), 2, PVTLab.FluidAmount(Index))
				fpsComponents(2).ActiveSheet.SetText((Index - 1), 1, PVTLab.GasAmount(Index))
			Next Index
		Else

            ' An empty first lower bound means entry 1 only carries a leading amount, so startRow
            ' 1 shifts the data so that entry 2 lands in grid row 0 and entry 1 becomes the
            ' starting total.
            If PVTLab.LBofCuts(1) = vbNullString Then
                startRow = 1
            Else
                startRow = 0
            End If

            ' Column 0 shows the running total distilled before each cut. For example, with
            ' startRow 0 and amounts 5, 10, 20, the rows show 0, 5 and 15. With startRow 1 and
            ' amounts 3, 5, 10, they show 3 and 8. An empty amount is written as is and leaves
            ' both totals unchanged.
            For Index = 1 To (50 - startRow)
                If PVTLab.AmountDistilled(Index + startRow) <> vbNullString Then
                    If Index <> 1 Then
                        LastAmountDistilled = qPlus + LastAmountDistilled
                        qPlus = MF_CDbl(PVTLab.AmountDistilled(Index + startRow))
                    Else
                        qPlus = MF_CDbl(PVTLab.AmountDistilled(Index + startRow))
                        If startRow = 1 Then LastAmountDistilled = MF_CDbl(PVTLab.AmountDistilled(1)) Else LastAmountDistilled = 0#
                    End If
                    fpsDistillationCurves.ActiveSheet.SetText((Index - 1), 0, CStr(LastAmountDistilled))
                Else
                    fpsDistillationCurves.ActiveSheet.SetText((Index - 1), 0, (PVTLab.AmountDistilled(Index + startRow)))
                End If
                fpsDistillationCurves.ActiveSheet.SetText((Index - 1), 1, (PVTLab.LBofCuts(Index + startRow)))
                fpsDistillationCurves.ActiveSheet.SetText((Index - 1), 2, (PVTLab.MWofCuts(Index + startRow)))
                fpsDistillationCurves.ActiveSheet.SetText((Index - 1), 3, (PVTLab.SGofCuts(Index + startRow)))
            Next Index

		End If
		
		' Each pseudo-component amount goes into column 0 of the matching cut-definition grid,
		' with grid 0 for ordinary cuts and grid 1 for n-paraffin cuts.
		For Index = 1 To UBound(PVTLab.PseudoAmounts)
			fpsDefCuts(0).ActiveSheet.SetText((Index - 1), 0, PVTLab.PseudoAmounts(Index))
		Next Index
		
		For Index = 1 To UBound(PVTLab.PseudoAmountsNPara)
			fpsDefCuts(1).ActiveSheet.SetText((Index - 1), 0, PVTLab.PseudoAmountsNPara(Index))
		Next Index
		
		' Distillation data selects tab 4, and gas plus liquid components in set 2 select tab 2.
		' Otherwise tab 1 is chosen only when set 1 has liquid components, and if it has none
		' mActivePVT_Tab keeps its old value.
		If PVTLab.mDistillationTabSelected Then
			fpsDistillationCurves.ActiveSheet.SetActiveCell(0, 0)
			mActivePVT_Tab = 4
		ElseIf PVTLab.NoGasComps(2) > 0 And PVTLab.NoLiqComps(2) > 0 Then 
			fpsComponents(2).ActiveSheet.SetActiveCell(0, 1)
			mActivePVT_Tab = 2
		Else
			fpsComponents(1).ActiveSheet.SetActiveCell(0, 1)
			If PVTLab.NoLiqComps(1) > 0 Then
				mActivePVT_Tab = 1
			End If
		End If
		
	End Sub
	
	
    ''' <summary>
    ''' The n-paraffin controls are enabled only when wax is estimated or a total wax content has
    ''' been typed, and only on tabs 0 to 3.
    ''' </summary>
    Private Sub WaxContentSettings()

        ' Disable/enable n-paraffin controls
        ' and disable/enable carbon number selectors.
        With Me

            If .cbxEstWaxContent.CheckState = System.Windows.Forms.CheckState.Checked Or .txtTotWaxContent.Text <> vbNullString Then
                If .tbsPVTAnalysis.SelectedIndex = 0 Or .tbsPVTAnalysis.SelectedIndex = 1 _
                Or .tbsPVTAnalysis.SelectedIndex = 2 Or .tbsPVTAnalysis.SelectedIndex = 3 Then
                    .lblNPara1.Enabled = True
                    .txtStartNPComp.Enabled = True
                    .NUpDnStartNPComp.Enabled = True
                    .lblNPara2.Enabled = True
                    .NUpDnNoOfNPComp.Enabled = True
                    .cbxUserDefCuts(1).Enabled = True
                    'Determine if need to enable the Calc Start and End Points Button
                    .cbxUserDefCuts(1).Enabled = True
                    ' The define-cuts button is only switched on here if user-defined n-paraffin
                    ' cuts are already checked, and is otherwise left as it was.
                    If .cbxUserDefCuts(1).CheckState = System.Windows.Forms.CheckState.Checked Then .cmdDefCuts(1).Enabled = True
                    ' Hide the Analysis method ComboBox if wax is present
                    .cboAnalMethod.Visible = False
                    .lblAnalMethod.Visible = False
                Else
                    .lblNPara1.Enabled = False
                    .txtStartNPComp.Enabled = False
                    .NUpDnStartNPComp.Enabled = False
                    .cbxUserDefCuts(1).CheckState = System.Windows.Forms.CheckState.Unchecked
                    .cbxUserDefCuts(1).Enabled = False
                    .cmdDefCuts(1).Enabled = False
                    .fpsDefCuts(1).Visible = False
                    .cmdDefCutsRollup(1).Visible = False
                    .lblNPara2.Enabled = False
                    .NUpDnNoOfNPComp.Enabled = False
                End If
            Else
                If .tbsPVTAnalysis.SelectedIndex = 2 Or .tbsPVTAnalysis.SelectedIndex = 3 Then
                    .cboAnalMethod.Visible = False
                    .lblAnalMethod.Visible = False
                End If
                ' Unchecking raises cbxUserDefCuts_CheckStateChanged, which hides the cut grid and
                ' re-enables the start selectors. The disables that follow run after it, so those
                ' controls end up disabled.
                .cbxUserDefCuts(1).CheckState = System.Windows.Forms.CheckState.Unchecked
                .lblNPara1.Enabled = False
                .txtStartNPComp.Enabled = False
                .NUpDnStartNPComp.Enabled = False
                .cbxUserDefCuts(1).Enabled = False
                .cmdDefCuts(1).Enabled = False
                .fpsDefCuts(1).Visible = False
                .cmdDefCutsRollup(1).Visible = False
                .lblNPara2.Enabled = False
                .NUpDnNoOfNPComp.Enabled = False
            End If
        End With

	End Sub
	
    Private Sub cboDataSource_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDataSource.SelectedIndexChanged

        ' Change the data source of the analysis to one of the primary databanks
        Dim cmd As String
        Dim nGas, Ierr As Integer
        Dim DBankNumber As Integer


        ' The combo is zero-based, while DBank is indexed from 1.
        DBankNumber = cboDataSource.SelectedIndex + 1

        cmd = "puredata " & DBank(DBankNumber) & ";"
        Call MFCmdIn(cmd, Ierr, nGas)
        ' A nonzero Ierr shows Multiflash's latest output as the error text, and the previous data
        ' source is not restored.
        If Ierr <> 0 Then
            Call MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, "Multiflash")
        End If

    End Sub

    Private Sub cbxUserDefCuts_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbxUserDefCuts.CheckStateChanged
        ' Index 0 is the ordinary cut set and index 1 the n-paraffin set; it chooses which
        ' start-component selector and cut grid are affected.
        Dim Index As Short = cbxUserDefCuts.GetIndex(eventSender)

        With Me
            ' User-defined cuts replace the automatic start component, so that selector is
            ' disabled while the box is checked and enabled again when it is cleared.
            If .cbxUserDefCuts(Index).CheckState = System.Windows.Forms.CheckState.Checked Then
                .cmdDefCuts(Index).Enabled = True
                If Index = 0 Then
                    .txtStartComp.Enabled = False
                    .NUpDnStartComp.Enabled = False
                Else
                    .txtStartNPComp.Enabled = False
                    .NUpDnStartNPComp.Enabled = False
                End If
            Else
                .fpsDefCuts(Index).Visible = False
                .cmdDefCutsRollup(Index).Visible = False
                .cmdDefCuts(Index).Enabled = False
                If Index = 0 Then
                    .txtStartComp.Enabled = True
                    .NUpDnStartComp.Enabled = True
                Else
                    .txtStartNPComp.Enabled = True
                    .NUpDnStartNPComp.Enabled = True
                End If
            End If
        End With


    End Sub

    Public Sub cbxEstWaxContent_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbxEstWaxContent.CheckStateChanged

        ' Both the check box and typed wax content feed the same enable rules, so these are kept
        ' in one method.
        WaxContentSettings()

    End Sub

End Class
