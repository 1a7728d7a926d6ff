' Loads a PVT fluid analysis into four component grids and two pseudo-cut grids, and reacts to the
' form's data-source, unit and cut-option selections. GetPVTAnalysisInfo resets the shared
' component arrays and counters and blanks the grids. It then has GetPVTAnalysisInfo2 refill those
' arrays without touching the form, and copies them into grid columns picked by grPVTParaFraction.
' The selection handlers set the shared flags grPVTAmountUnit, grPVTAmountUnitParaf and
' grPVTParaFraction, and the last of these decides where paraffin amounts land on the next load.
' Choosing a data source sends a puredata command to Multiflash and shows its output if the
' command fails.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmPVTLabFluidAnalysisNPar
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Public WithEvents tbsPVTAnalysis As System.Windows.Forms.TabControl
	Public WithEvents TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents TabPage3 As System.Windows.Forms.TabPage
	Public WithEvents TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents NUpDnNoOfComp As System.Windows.Forms.NumericUpDown
    Public WithEvents NUpDnNoOfNPComp As System.Windows.Forms.NumericUpDown
    Public WithEvents NUpDnStartNPComp As CustomNumericUpDown
    Public WithEvents NUpDnStartComp As CustomNumericUpDown
    Public WithEvents txtStartComp As System.Windows.Forms.TextBox
    Public WithEvents txtStartNPComp As System.Windows.Forms.TextBox
    Public WithEvents _fpsComponents_1 As FarPoint.Win.Spread.FpSpread
    Public WithEvents _fpsComponents_2 As FarPoint.Win.Spread.FpSpread
    Public WithEvents _fpsComponents_3 As FarPoint.Win.Spread.FpSpread
    Public WithEvents _fpsComponents_4 As FarPoint.Win.Spread.FpSpread
    Public WithEvents _fpsDefCuts_0 As FarPoint.Win.Spread.FpSpread
    Public WithEvents _fpsDefCuts_1 As FarPoint.Win.Spread.FpSpread
	Public WithEvents chkAPIdeg As System.Windows.Forms.CheckBox
#End Region

#Region "Component Filling with zeros GUI Instructions"

	''' <summary>
	''' Array entries 1 to 296 map to sheet rows 0 to 295, so each grid row is always the array
	''' index minus one.
	''' </summary>
	Private Sub GetPVTAnalysisInfo(ByRef Ok As Boolean)
        ' GET DATA FROM PREVIOUS MULTIFLASH FILE, IF AVAILABLE
        Dim IRow, IIRow, i As Integer

        ' Blanks every entry first, so rows that GetPVTAnalysisInfo2 does not fill on this load
        ' cannot keep values from an earlier load.
        For IRow = 1 To 296
            FluidAmount(IRow) = vbNullString
            ParaffinAmount(IRow) = vbNullString
            gComponents(IRow) = vbNullString
            GasAmount(IRow) = vbNullString
        Next IRow

        ' INITIALIZING THE VARIABLES OTHERWISE GETPVTANALYSIS SUBROUTINE CREATES TWO OR MORE CUTS INCASE IF THE VALUES ARE Dimmed IN THE DECLARATION

        For IRow = 1 To 4
            NoGasComps(IRow) = 0
            NoLiqComps(IRow) = 0
            NoParaffinComps(IRow) = 0
        Next IRow

        ' clear all the components
        For IIRow = 1 To 4
            For IRow = 1 To 296
                fpsComponents(IIRow).ActiveSheet.SetText(IRow - 1, 0, vbNullString)
                fpsComponents(IIRow).ActiveSheet.SetText(IRow - 1, 1, vbNullString)
                fpsComponents(IIRow).ActiveSheet.SetText(IRow - 1, 2, vbNullString)
                ' Only grids 3 and 4 use a fourth column (index 3), which receives FluidAmount
                ' below, so grids 1 and 2 skip it.
                If IIRow >= 3 Then fpsComponents(IIRow).ActiveSheet.SetText(IRow - 1, 3, vbNullString)
            Next IRow
        Next IIRow

        ' GET PVT ANALYSIS INFO (DEALS WITH HC AND NP COMPONENTS)
        Call GetPVTAnalysisInfo2((True))
        'sends as true, to indicate that this routine is not to place anything on the form


        ' Display values to the form
        For IRow = 1 To 296
            'Backbone Sheet --- As of now the amount in PVT sheet is in mass
            fpsComponents(1).ActiveSheet.SetText(IRow - 1, 0, gComponents(IRow))
            ' Component names go into column 0 of all four grids, so each grid lists the same
            ' components row for row.
            fpsComponents(2).ActiveSheet.SetText(IRow - 1, 0, gComponents(IRow))
            fpsComponents(3).ActiveSheet.SetText(IRow - 1, 0, gComponents(IRow))
            fpsComponents(4).ActiveSheet.SetText(IRow - 1, 0, gComponents(IRow))

            'Backbone Sheet
            fpsComponents(1).ActiveSheet.SetText(IRow - 1, 2, FluidAmount(IRow))
            fpsComponents(2).ActiveSheet.SetText(IRow - 1, 2, FluidAmount(IRow))
            'MassBbCol
            fpsComponents(3).ActiveSheet.SetText(IRow - 1, 3, FluidAmount(IRow))
            fpsComponents(4).ActiveSheet.SetText(IRow - 1, 3, FluidAmount(IRow))
            'MolBbCol
            fpsComponents(3).ActiveSheet.SetText(IRow - 1, 1, GasAmount(IRow))
            fpsComponents(4).ActiveSheet.SetText(IRow - 1, 1, GasAmount(IRow))

            ' grPVTParaFraction picks which grid pair gets the paraffin amounts. When it is True,
            ' grid 4 column 2 and grid 2 column 1 are filled, and grid 1 column 1 and grid 3
            ' column 2 are blanked. When it is False, the roles of grids 1/3 and 2/4 are swapped.
            If grPVTParaFraction = True Then
                ' Both counts must be positive. For example, with NoParaffinComps(2)=5 and
                ' NoParaffinComps(4)=0 the test fails, and both paraffin cells are blanked for
                ' every row.
                If NoParaffinComps(2) > 0 And NoParaffinComps(4) > 0 Then
                    'ActualCol
                    fpsComponents(4).ActiveSheet.SetText(IRow - 1, 2, ParaffinAmount(IRow))
                    'MolCol
                    fpsComponents(2).ActiveSheet.SetText(IRow - 1, 1, ParaffinAmount(IRow))
                Else
                    'ActualCol
                    fpsComponents(4).ActiveSheet.SetText(IRow - 1, 2, vbNullString)
                    'MolCol
                    fpsComponents(2).ActiveSheet.SetText(IRow - 1, 1, vbNullString)
                End If
                'MassCol
                fpsComponents(1).ActiveSheet.SetText(IRow - 1, 1, vbNullString)
                'NormCol
                fpsComponents(3).ActiveSheet.SetText(IRow - 1, 2, vbNullString)
            Else
                ' Mirrors the branch above for grids 1 and 3, using counts 1 and 3.
                If NoParaffinComps(1) > 0 And NoParaffinComps(3) > 0 Then
                    'ActualCol
                    fpsComponents(3).ActiveSheet.SetText(IRow - 1, 2, ParaffinAmount(IRow))
                    'MolCol
                    fpsComponents(1).ActiveSheet.SetText(IRow - 1, 1, ParaffinAmount(IRow))
                Else
                    'ActualCol
                    fpsComponents(3).ActiveSheet.SetText(IRow - 1, 2, vbNullString)
                    'MolCol
                    fpsComponents(1).ActiveSheet.SetText(IRow - 1, 1, vbNullString)
                End If
                'MassCol
                fpsComponents(2).ActiveSheet.SetText(IRow - 1, 1, vbNullString)
                'NormCol
                fpsComponents(4).ActiveSheet.SetText(IRow - 1, 2, vbNullString)
            End If
        Next IRow

        ' The pseudo-cut arrays are read from index 1, and row i goes to sheet row i-1. If UBound
        ' is 0, the loop does not run and the cut grid is left as it was.
        For i = 1 To UBound(PseudoAmounts)
            fpsDefCuts(0).ActiveSheet.SetText(i - 1, 0, PseudoAmounts(i))
        Next

        For i = 1 To UBound(PseudoAmountsNPara)
            fpsDefCuts(1).ActiveSheet.SetText(i - 1, 0, PseudoAmountsNPara(i))
        Next

        'Clear the total amount of paraffin found previously for each stream
        If grPVTParaFraction = True Then
            ' When grPVTParaFraction is True, totals 1 and 3 are cleared; otherwise totals 2 and 4
            ' are cleared.
            txtTotPerParaffin(1).Text = vbNullString
            txtTotPerParaffin(3).Text = vbNullString
        Else
            txtTotPerParaffin(2).Text = vbNullString
            txtTotPerParaffin(4).Text = vbNullString
        End If
    End Sub

	Private Sub cboDataSource_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDataSource.SelectedIndexChanged
        Dim BankCd, Kn As Integer
        Dim S As String
        Dim cErrCode As Integer

        ' SelectedIndex is zero-based while DBank is read from 1, so the first list entry selects
        ' DBank(1).
        BankCd = cboDataSource.SelectedIndex + 1

        'This initiates the pure data from the databank. If there is any error it
        'is reported from the error code.
        S = "puredata " & DBank(BankCd) & ";"
        ' Multiflash reports failure through a nonzero cErrCode.
        Call MFWin.MFCmdIn(S, cErrCode, Kn)

        If cErrCode <> 0 Then
            ' The error text is taken from the Multiflash output buffer and trimmed, and the
            ' handler stops without any further state change.
            MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
            Exit Sub
        End If
	End Sub

	Private Sub cboSeparatorLiquid_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSeparatorLiquid.SelectedIndexChanged
		' The control-array index tells which separator combo raised the event.
		Dim Index As Short = cboSeparatorLiquid.GetIndex(eventSender)

		' Text matching InputUnits(1) means mass and InputUnits(2) means mol. Any other text
		' leaves grPVTAmountUnit unchanged. The flag is shared by every combo in the array, so the
		' last change wins.
		If cboSeparatorLiquid(Index).Text = InputUnits(1) Then
			grPVTAmountUnit = True 'mass
		ElseIf cboSeparatorLiquid(Index).Text = InputUnits(2) Then 
			grPVTAmountUnit = False 'mol
		End If

		' Only combos 2 and 4 also relabel their paraffin field, using the matching fraction unit.
		If Index = 2 Or Index = 4 Then
			If cboSeparatorLiquid(Index).Text = InputUnits(1) Then
				lblParaffin(Index).Text = InputFracUnits(1)
			ElseIf cboSeparatorLiquid(Index).Text = InputUnits(2) Then 
				lblParaffin(Index).Text = InputFracUnits(2)
			End If
		End If
	End Sub

	Private Sub cboSeparatorPara_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSeparatorPara.SelectedIndexChanged
		Dim Index As Short = cboSeparatorPara.GetIndex(eventSender)

		' Only combos 1 and 3 act. Nothing in this handler sets grPVTParaFraction to True.
		If Index = 1 Or Index = 3 Then
			' With the flag False, GetPVTAnalysisInfo routes paraffin amounts to grids 1 and 3.
			grPVTParaFraction = False

			If cboSeparatorPara(Index).Text = InputUnits(1) Then
				grPVTAmountUnitParaf = True
			ElseIf cboSeparatorPara(Index).Text = InputUnits(2) Then  
				grPVTAmountUnitParaf = False
			End If
		End If
	End Sub

	Private Sub cbxUserDefCuts_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbxUserDefCuts.CheckStateChanged
		Dim Index As Short = cbxUserDefCuts.GetIndex(eventSender)

		' Checking the box only enables the define-cuts button, and the cut grid and its rollup
		' button stay as they were. Unchecking hides both and disables the button.
		If cbxUserDefCuts(Index).CheckState = CheckState.Checked Then
			cmdDefCuts(Index).Enabled = True
		Else
			fpsDefCuts(Index).Visible = False
			cmdDefCutsRollup(Index).Visible = False
			cmdDefCuts(Index).Enabled = False
		End If
	End Sub

#End Region
End Class
