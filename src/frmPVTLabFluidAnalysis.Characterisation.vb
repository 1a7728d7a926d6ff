' Handles the characterisation button on the PVT analysis form. It checks the inputs on the active
' tab, builds one command string from them and hands it to MFCmdIn. First the pure-component
' databank is selected with its own MFCmdIn call. Then the composition grids (or, on the C10+ tab,
' the distillation-curve grid), the property boxes and the option controls are turned into
' keywords appended to CmdLine. A "chardata" prefix and the analysis-method keyword wrap that
' string before the run. Results are reported through GetMFError and UpdateInputDisplay, and the
' method sets the form-level flags mActivePVT_Tab, mPlotCumulativeAmounts, grPVTAmountUnit,
' characterized and hasModifications.
Imports FarPoint.Win.Spread
Imports VB = Microsoft.VisualBasic

Imports Microsoft.Office.Interop

Partial Friend Class frmPVTLabFluidAnalysis
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Stops at the first invalid input with a message box and sends nothing further. Normalisation
	''' prompts rewrite grid cells and text boxes as they go, so a later failed check can leave
	''' those edits on the form even though no characterisation ran. The databank command, however,
	''' has already been executed by then.
	''' </summary>
	Private Sub cmdCharacterisation_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCharacterisation.Click
		
		Dim AmounttoNormalise As Boolean
		Dim TotalAmtFluid, SatWtPer, AromWtPer, ResinWtPer, AsphWtPer, TotalWaxCont, WaterCut, SGvalue, GORValue As Double
		Dim MWvalue As Double
		Dim SPcomp, Stcomp, ide, EndComp As String
		Dim FluidCompName, TotAmtLiq, TotAmtGas As String
		Dim wmompm, wdum, wmompg As String
		Dim NewUnit, PVTAmtUnit As String
		Dim SatFr, AromFr, ResinFr, AsphFr As Boolean
		Dim Sarastr As String
		Dim IncludeWaxTot, ShowSCNPlot, NormalAmounts, HaveInitialAmt As Boolean
		Dim MTV1, MTV2 As String
		Dim Cumvalue, CumNormFac, SaraSum, LiqWtPer, GasWtPer, CompAmt, CumTempVal As Double
		Dim Lbound, LBstr, LBstr2 As String
		Dim NoNBPvalue, i, DbaseLNo, NoRows, ColNum, FirstCarbNo, CutLBNSpec, SplitNo As Integer
		Dim Response, Errornum, NoErrorLines, ComSpec As Integer
		Dim dumStr, SGstr, Cnum, CompName, CompWtPer, GasCompAmt, CutLB As String
		Dim AmtStars, GasStars, BndStars As String
		Dim CmdLine, CmdLine2, MsgText1, FirstCompName As String
		Dim ActTable As Integer
		Dim CompValid, CompNameOK, ValidCompName, BandComp As Boolean
		Dim ERLines() As String
		Dim ERNumbers() As String
		
		' Reset on every click; only the C10+ tab branch below sets it back to True.
		mPlotCumulativeAmounts = False
		
		Dim ICmpAns As Integer
		
		CompWtPer = ""
		FluidCompName = ""
		FirstCompName = ""
		NewUnit = ""
		Lbound = ""
		MTV1 = ""
		MTV2 = ""
		wmompg = ""
		' SelectedIndex is zero-based, so ActTable runs 1 to 4. Tab 3 takes the black-oil path and
		' returns before any command is built. Tab 4 keeps its own number in mActivePVT_Tab, but
		' ActTable becomes 1 so that indexed controls and the later ActTable = 2 gas checks behave
		' as for the first tab.
		ActTable = tbsPVTAnalysis.SelectedIndex + 1
		If ActTable = 3 Then
			DoBlackOilAnalysis()
			mActivePVT_Tab = 3
			Exit Sub
		ElseIf ActTable = 4 Then 
			mActivePVT_Tab = ActTable
			ActTable = 1 'Treat C10+ as the liguid column for the purposes of PVT calculations
			mPlotCumulativeAmounts = True
		Else
			mActivePVT_Tab = ActTable
		End If
		
		' This command runs immediately and on its own. A nonzero ICmpAns aborts with the engine's
		' latest output before any characterisation input is read.
		If cboDataSource.SelectedIndex = 1 Then
			CmdLine = "puredata DIPPR;"
		Else
			CmdLine = "puredata infodata;"
		End If
		MFCmdIn(CmdLine, ICmpAns, ComSpec)
		
		If ICmpAns <> 0 Then
			MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		End If
		' From here CmdLine accumulates only the PVTANALYSIS arguments; the prefix is kept apart
		' in CmdLine2 and joined at the end.
		CmdLine = vbNullString
		
		CmdLine2 = vbNullString
		If mActivePVT_Tab <> 4 Then
			CmdLine2 = "chardata infochar tbsoereide;"
			
			TotAmtLiq = VB.Trim(txtTotPerLiq(ActTable).Text)
			LiqWtPer = MF_CDbl(TotAmtLiq)
			If LiqWtPer > 0 Then
				' The tolerance grows with the number of liquid components. With 10 components it
				' is 1e-5, so a total of 100.000005 passes silently while 100.0001 asks whether to
				' normalise.
				If System.Math.Abs(LiqWtPer - 100) > NoLiqComps(ActTable) * 0.000001 Then
					MsgText1 = "Sum of total "
					If ActTable = 1 Then
						MsgText1 = MsgText1 & "fluid"
					Else
						MsgText1 = MsgText1 & "liquid"
					End If
					MsgText1 = MsgText1 & " inputs is not equal to 100. Do you want to normalise it?"
					
					Response = MsgBox(MsgText1, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "PVT Analysis")
					If Response = MsgBoxResult.Cancel Then Exit Sub
					If Response = MsgBoxResult.Yes Then
						Cumvalue = 0
						' Every amount is scaled so the column sums to 100. For example, a total
						' of 80 gives a factor of 1.25 and a cell holding 40 becomes 50. Liquid
						' amounts sit in column 1 on tab 1 but in column 2 on tab 2, because
						' column 1 of tab 2 holds the gas amounts. The running sum is written back
						' to the total box.
						CumNormFac = 100 / LiqWtPer
						
						For DbaseLNo = 1 To 296
							Select Case ActTable
								Case 1
									CompWtPer = fpsComponents(1).ActiveSheet.GetText(DbaseLNo - 1, 1)
								Case 2
									CompWtPer = fpsComponents(2).ActiveSheet.GetText(DbaseLNo - 1, 2)
							End Select
							
							If Len(CompWtPer) <> 0 Then
								LiqWtPer = MF_CDbl(CompWtPer)
								LiqWtPer = CumNormFac * LiqWtPer
								CompWtPer = LiqWtPer
								Cumvalue = Cumvalue + LiqWtPer
								Select Case ActTable
									Case 1
										fpsComponents(1).ActiveSheet.SetText(DbaseLNo - 1, 1, CompWtPer)
										
									Case 2
										'Only if gas is also present
										fpsComponents(2).ActiveSheet.SetText(DbaseLNo - 1, 2, CompWtPer)
										
								End Select
							End If
						Next DbaseLNo
						txtTotPerLiq(ActTable).Text = Cumvalue
						' Lets the rewritten cells and total repaint before the next dialog or
						' check.
						System.Windows.Forms.Application.DoEvents()
						
					End If
				End If
			Else
				' Reached when the liquid total is not positive, which means there is nothing to
				' characterise.
				MsgText1 = "There must be entries in the " & lblSeparatorLiquid(ActTable).Text & " column."
				MsgBox(MsgText1, MsgBoxStyle.Exclamation, "PVT Analysis")
				Exit Sub
			End If
		Else 'IF C10+ is selected
			CmdLine2 = "chardata infochar tbsoereide tbmatch;"
		End If
		' Gas amounts exist only on tab 2, in column 1. The GasWtPer <> 0 test keeps the 100 /
		' GasWtPer factor from dividing by zero.
		If mActivePVT_Tab = 2 Then 'No need to do the following if we only require the liquid composition and contain no gas components
			GasWtPer = 0
			TotAmtGas = VB.Trim(txtTotPerGas(ActTable).Text)
			If Len(TotAmtGas) <> 0 Then
				GasWtPer = MF_CDbl(TotAmtGas)
				If System.Math.Abs(GasWtPer - 100) > NoGasComps(ActTable) * 0.000001 Then
					MsgText1 = "Sum of gas inputs is not equal to 100. Do you want to normalise it?"
					
					Response = MsgBox(MsgText1, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "PVT Analysis")
					If Response = MsgBoxResult.Cancel Then Exit Sub
					If Response = MsgBoxResult.Yes And GasWtPer <> 0 Then
						Cumvalue = 0
						CumNormFac = 100 / GasWtPer
						
						For DbaseLNo = 1 To 296
							CompWtPer = fpsComponents(ActTable).ActiveSheet.GetText(DbaseLNo - 1, 1)
							If CompWtPer <> vbNullString Then
								GasWtPer = MF_CDbl(CompWtPer)
								
								GasWtPer = CumNormFac * GasWtPer
								CompWtPer = GasWtPer
								Cumvalue = Cumvalue + GasWtPer
								fpsComponents(ActTable).ActiveSheet.SetText(DbaseLNo - 1, 1, CompWtPer)
							End If
						Next DbaseLNo
						txtTotPerGas(ActTable).Text = Cumvalue
						System.Windows.Forms.Application.DoEvents()
						
					End If
				End If
			End If
		End If
		
		'Liquid Property option selected
		If optTotLiq.Checked = True Then
			' Chooses the basis keyword for the molecular weight entry. The specific gravity entry
			' below picks its own basis from a separate option group.
			FluidCompName = "fluid"
		ElseIf optHeavSCN.Checked = True Then 
			FluidCompName = "fraction"
		ElseIf optSTOil.Checked = True Then 
			FluidCompName = "sto"
		End If
		
		dumStr = VB.Trim(txtMW.Text)
		If Len(dumStr) <> 0 Then
			If MF_IsNumeric(dumStr) = False Then
				MsgBox("Invalid entry for Molecular Weight.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
				Exit Sub
			End If
			MWvalue = MF_CDbl(dumStr)
			If MWvalue < 0 Then
				MsgBox("The Molecular Weight value must be positive.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
				Exit Sub
			End If
			' Str always writes a period as the decimal separator whatever the locale, and it puts
			' a leading space before non-negative numbers, hence the Trim. The same pattern is
			' used for every number sent below.
			dumStr = VB.Trim(Str(MWvalue)) 'Remove spaces
			' When no molecular weight is given, CmdLine is still empty and the string starts with
			' the specific gravity keyword instead.
			CmdLine = "mw " & FluidCompName & " " & dumStr
		End If
		
		'Decide which liquid property has been chosen
		
		If optSgTotLiq.Checked = True Then
			FluidCompName = "fluid"
		ElseIf optSgHeavSCN.Checked = True Then 
			FluidCompName = "fraction"
		ElseIf optSgSTOil.Checked = True Then 
			FluidCompName = "sto"
		End If
		dumStr = VB.Trim(txtSG.Text)
		If Len(dumStr) <> 0 Then
			If MF_IsNumeric(dumStr) = False Then
				MsgBox("Invalid entry for Specific Gravity.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
				Exit Sub
			End If
			SGvalue = MF_CDbl(dumStr)
			If SGvalue < 0 Then
				MsgBox("The Specific Gravity value must be positive.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
				Exit Sub
			End If
			dumStr = VB.Trim(Str(SGvalue)) 'Remove spaces
			CmdLine = CmdLine & " sg " & FluidCompName & " " & dumStr
			' The value 1.5 separates the two units. With API ticked, 0.85 is refused; without it,
			' 35 is refused; exactly 1.5 is accepted either way.
			If chkAPIdeg.Checked Then
				If SGvalue < 1.5 Then
					MsgBox("The Specific Gravity value is not consistent with selected unit (APIº).", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
					Exit Sub
				End If
				CmdLine = CmdLine & " APISG "
			Else
				If SGvalue > 1.5 Then
					MsgBox("The Specific Gravity value is not consistent with selected unit.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
					Exit Sub
				End If
			End If
		End If
		
		If mActivePVT_Tab <> 4 Then
			ColNum = 0
			' Scans upward from the bottom row to find the last named component, skipping "*"
			' rows. That row is treated as the possible end of a carbon-number band only if its
			' name starts with C.
			For i = 296 To 1 Step -1
				SPcomp = fpsComponents(ActTable).ActiveSheet.GetText(i - 1, 0)
				If Len(SPcomp) <> 0 AndAlso SPcomp <> "*" Then
					FirstCompName = SPcomp
					ColNum = i
					Exit For
				End If
			Next i
			If UCase(Mid(FirstCompName, 1, 1)) <> "C" Then
				ColNum = 0
			End If
			
			If ColNum <> 0 Then
				' Walks upward, expecting each row's carbon number to be one less than the row
				' below. For example, if rows 5 to 10 hold C6 to C11 and row 4 breaks the run, the
				' loop stops at i = 4 and ColNum becomes 5, the first row of the band. A run
				' shorter than three rows gives ColNum = 0, meaning no band. An expected carbon
				' number of 1 also ends the band.
				FirstCarbNo = Val(Mid(FirstCompName, 2))
				For i = (ColNum - 1) To 1 Step -1
					
					FirstCarbNo = FirstCarbNo - 1
					SPcomp = fpsComponents(ActTable).ActiveSheet.GetText(i - 1, 0)
					If Not (Val(Mid(SPcomp, 2)) = FirstCarbNo) Or Not (UCase(Mid(SPcomp, 1, 1)) = "C") Or FirstCarbNo = 1 Then 'Has the first carbon number in a band been encountered?
						If (i + 2) >= ColNum Then
							ColNum = 0
							Exit For
						Else
							ColNum = i + 1
							Exit For
						End If
					End If
				Next i
			End If
			
			' FirstCarbNo is reused as a row limit: every named row up to the band's first row is
			' listed individually, or all 296 rows when there is no band.
			Stcomp = vbNullString
			If ColNum = 0 Then
				FirstCarbNo = 296
			Else
				FirstCarbNo = ColNum
			End If
			
			For i = 1 To FirstCarbNo
				SPcomp = fpsComponents(ActTable).ActiveSheet.GetText(i - 1, 0)
				
				If Len(SPcomp) <> 0 Then
					' Names are upper-cased and quoted before the databank check, and each must
					' exist there or the run stops.
					Cnum = Chr(34) & UCase(SPcomp) & Chr(34)
					CheckComp(Cnum, CompValid, CompNameOK)
					If Not CompValid Then
						MsgBox("The component: " & SPcomp & " cannot be found in the databank.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
						Exit Sub
					End If
					Stcomp = Stcomp & " " & Cnum
				End If
			Next i
			
			If ColNum = 0 Then
				CmdLine = CmdLine & " components " & Stcomp & ";"
			Else
				' With a band, the individual list ends at the band's first row and is followed by
				' "&" and the band's last name. For the example above, the list ends with C6 and
				' then & "C11".
				CmdLine = CmdLine & " components " & Stcomp & " & " & Chr(34) & UCase(FirstCompName) & Chr(34) & ";"
			End If
			
			'Check the component amounts and build the liquid and gas amount lists
			AmtStars = vbNullString
			GasStars = vbNullString
			Stcomp = vbNullString
			wmompg = vbNullString
			GasCompAmt = vbNullString
			For i = 1 To 296
				CompName = VB.Trim(fpsComponents(ActTable).ActiveSheet.GetText(i - 1, 0))
				GasCompAmt = VB.Trim(fpsComponents(ActTable).ActiveSheet.GetText(i - 1, 1))
				Select Case ActTable
					Case 1
						CompWtPer = VB.Trim(fpsComponents(1).ActiveSheet.GetText(i - 1, 1))
					Case 2
						CompWtPer = VB.Trim(fpsComponents(2).ActiveSheet.GetText(i - 1, 2))
				End Select
				' An amount in a row without a name is refused. The message depends on whether the
				' stray amount is numeric.
				If Len(CompName) = 0 And Len(CompWtPer) <> 0 Then
					If MF_IsNumeric(CompWtPer) Then
						MsgBox("A component name must be defined before entering an amount in the fluid or liquid column.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
						Exit Sub
					End If
					MsgBox("Component amounts must be numeric values.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
					Exit Sub
				End If
				If Len(CompName) <> 0 And Len(CompWtPer) <> 0 Then
					If Not MF_IsNumeric(CompWtPer) Then
						MsgBox("Component amounts must be numeric values.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
						Exit Sub
					End If
					If MF_CDbl(CompWtPer) < 0 Then
						MsgBox("Component amounts must be positive values.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
						Exit Sub
					End If
				ElseIf MF_CDbl(CompWtPer) < 0 Then
					MsgBox("Component amounts must be positive values.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
					Exit Sub
				End If
				' The gas column (column 1) is checked the same way only on tab 2; on other tabs
				' only a negative value there is refused.
				If ActTable = 2 Then
					If Len(CompName) = 0 And Len(GasCompAmt) <> 0 Then
						If MF_IsNumeric(GasCompAmt) Then
							MsgBox("A component name must be defined before entering an amount in the gas column.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
							Exit Sub
						End If
						MsgBox("Component amounts must be numeric values.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
						Exit Sub
					End If
					If Len(CompName) <> 0 And Len(GasCompAmt) <> 0 Then
						If Not MF_IsNumeric(GasCompAmt) Then
							MsgBox("Component amounts must be numeric values.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
							Exit Sub
						End If
						If MF_CDbl(GasCompAmt) < 0 Then
							MsgBox("Component amounts must be positive values.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
							Exit Sub
						End If
					End If
				ElseIf MF_CDbl(GasCompAmt) < 0 Then
					MsgBox("Component amounts must be positive values.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
					Exit Sub
				End If
				CompWtPer = VB.Trim(CompWtPer)
				If Len(CompName) <> 0 Then
					If Not MF_IsNumeric(CompWtPer) Then
						AmtStars = AmtStars & "* "
					Else
						LiqWtPer = MF_CDbl(CompWtPer)
						dumStr = VB.Trim(Str(LiqWtPer))
						Stcomp = Stcomp & " " & AmtStars & dumStr
						AmtStars = vbNullString
					End If
					If ActTable = 2 Then
						CompWtPer = fpsComponents(ActTable).ActiveSheet.GetText(i - 1, 1)
						If Not MF_IsNumeric(CompWtPer) Then
							GasStars = GasStars & "* "
						Else
							LiqWtPer = MF_CDbl(CompWtPer)
							dumStr = VB.Trim(Str(LiqWtPer))
							wmompg = wmompg & " " & GasStars & dumStr
							GasStars = vbNullString
						End If
					End If
				End If
			Next i
			CmdLine = CmdLine & " amounts " & Stcomp & ";"
			' Index 0 of the separator combo means a mass basis and index 1 a mole basis. The
			' default g or mole is swapped for the configured unit only when that unit has the
			' same basis. For example, a mass basis with "lb" configured sends "units lb", while a
			' mass basis with "kmol" configured still sends "units g".
			PVTAmtUnit = ListUnitAmt(IndUnitLiqAmt)
			If cboSeparatorLiquid(ActTable).SelectedIndex = 0 Then
				NewUnit = "g"
				grPVTAmountUnit = True
				If ListUnitAmt(IndUnitLiqAmt) = "kg" Or ListUnitAmt(IndUnitLiqAmt) = "lb" Then
					If NewUnit <> PVTAmtUnit Then
						NewUnit = PVTAmtUnit
					End If
				End If
			ElseIf cboSeparatorLiquid(ActTable).SelectedIndex = 1 Then 
				NewUnit = "mole"
				grPVTAmountUnit = False
				If ListUnitAmt(IndUnitLiqAmt) = "kmol" Or ListUnitAmt(IndUnitLiqAmt) = "lbmol" Then
					If NewUnit <> PVTAmtUnit Then
						NewUnit = PVTAmtUnit
					End If
				End If
			End If
			CmdLine = CmdLine & " units " & NewUnit
		Else 'Do the following if generating a C10+ fraction-based characterisation
			'Check if at least the amount of the first component has been defined
			ColNum = 0
			' On the C10+ tab the component count is taken from the last non-blank entry in column
			' 0 of the 50-row distillation grid, or 296 if the column is empty.
			For i = 50 To 1 Step -1
				SPcomp = VB.Trim(fpsDistillationCurves.ActiveSheet.GetText(i - 1, 0))
				If Len(SPcomp) <> 0 Then
					ColNum = i
					Exit For
				End If
			Next i
			
			Stcomp = vbNullString
			Cnum = Chr(34) & "*" & Chr(34)
			NormalAmounts = True
			
			'Put in extra column for * component name to act as heavier fraction == total composition minus total amount for the defined pseudo-components
			SPcomp = VB.Trim(fpsDistillationCurves.ActiveSheet.GetText(0, 0))
			If MF_IsNumeric(SPcomp) Then
				CompAmt = MF_CDbl(SPcomp)
				If CompAmt > 0.000001 Then
					NormalAmounts = False
					Stcomp = Stcomp & " " & Cnum
				End If
			End If
			If ColNum = 0 Then
				ColNum = 296
			End If
			
			' One anonymous "*" pseudo-component is added per distillation row up to ColNum.
			For i = 1 To ColNum Step 1
				Stcomp = Stcomp & " " & Cnum
			Next i
			
			CmdLine = CmdLine & " components " & Stcomp & ";"
			If OptD86.Checked = True Then
				CmdLine = CmdLine & " D86"
			End If
			CmdLine = CmdLine & " cutlbunits " & cboSeparatorLiquid(0).Text
			
			'Get the boiling point ranges
			BndStars = vbNullString
			' The boiling-point lower bounds from column 1 use the same pending-star scheme as the
			' composition amounts.
			If NormalAmounts = False Then
				BndStars = BndStars & "* "
			End If
			For i = 1 To 50 Step 1
				CompWtPer = VB.Trim(fpsDistillationCurves.ActiveSheet.GetText(i - 1, 1))
				If Not MF_IsNumeric(CompWtPer) Then
					BndStars = BndStars & "* "
				Else
					LiqWtPer = MF_CDbl(CompWtPer)
					dumStr = VB.Trim(Str(LiqWtPer))
					Lbound = Lbound & " " & BndStars & dumStr
					BndStars = vbNullString
				End If
			Next i
			If Len(Lbound) <> 0 Then
				CmdLine = CmdLine & " cutlbound " & Lbound & ";"
			End If
			
			AmtStars = vbNullString
			Stcomp = vbNullString
			' Column 0 holds cumulative percentages, and each emitted amount is the difference
			' from the previous one. For example, 10, 30, blank gives " 10 20 70": 10 as the
			' leading value, 30 - 10, then 100 - 30 at the first gap. If the first value is 0, it
			' is not emitted, so 0, 40, blank gives " 40 60". If the first cell is not numeric,
			' nothing is emitted and the amounts keyword is left out.
			SPcomp = VB.Trim(fpsDistillationCurves.ActiveSheet.GetText(0, 0))
			If MF_IsNumeric(SPcomp) Then
				CumTempVal = MF_CDbl(SPcomp)
				HaveInitialAmt = True
				
				If Not NormalAmounts Then
					dumStr = VB.Trim(Str(CumTempVal))
					Stcomp = Stcomp & " " & dumStr
				End If
			Else
				CumTempVal = 0
				HaveInitialAmt = False
			End If
			For i = 1 To 50 Step 1
				If i <> 50 Then
					' GetText(i, 0) reads the row after the current one, since rows are
					' zero-based. Iteration 50 has no next row and closes with the remainder up to
					' 100.
					CompWtPer = VB.Trim(fpsDistillationCurves.ActiveSheet.GetText(i, 0))
					If Not MF_IsNumeric(CompWtPer) Then
						If HaveInitialAmt Then
							HaveInitialAmt = False
							LiqWtPer = 100
							dumStr = VB.Trim(Str(LiqWtPer - CumTempVal))
							Stcomp = Stcomp & " " & AmtStars & dumStr
							AmtStars = vbNullString
						Else
							AmtStars = AmtStars & "* "
							CumTempVal = 0
						End If
					Else
						If HaveInitialAmt Then
							LiqWtPer = MF_CDbl(CompWtPer)
							dumStr = VB.Trim(Str(LiqWtPer - CumTempVal))
							CumTempVal = LiqWtPer
							Stcomp = Stcomp & " " & AmtStars & dumStr
							AmtStars = vbNullString
						Else
							AmtStars = AmtStars & "* "
							CumTempVal = 0
						End If
					End If
				Else
					If HaveInitialAmt Then
						LiqWtPer = 100
						dumStr = VB.Trim(Str(LiqWtPer - CumTempVal))
						Stcomp = Stcomp & " " & AmtStars & dumStr
						AmtStars = vbNullString
					Else
						AmtStars = AmtStars & "* "
						CumTempVal = 0
					End If
				End If
			Next i
			
			If Len(Stcomp) <> 0 Then
				CmdLine = CmdLine & " amounts " & Stcomp & ";"
			End If
			
			'Get the MWs
			If OptTBP.Checked Then
				wmompm = vbNullString
				wdum = vbNullString
				If NormalAmounts = False Then
					wmompm = wmompm & "* "
					wdum = wdum & "* "
				End If
				For i = 1 To 50 Step 1
					CompWtPer = VB.Trim(fpsDistillationCurves.ActiveSheet.GetText(i - 1, 2))
					If Not MF_IsNumeric(CompWtPer) Then
						wmompm = wmompm & "* "
					Else
						LiqWtPer = MF_CDbl(CompWtPer)
						dumStr = VB.Trim(Str(LiqWtPer))
						MTV1 = MTV1 & " " & wmompm & dumStr
						wmompm = vbNullString
					End If
					CompWtPer = VB.Trim(fpsDistillationCurves.ActiveSheet.GetText(i - 1, 3))
					If Not MF_IsNumeric(CompWtPer) Then
						wdum = wdum & "* "
					Else
						LiqWtPer = MF_CDbl(CompWtPer)
						dumStr = VB.Trim(Str(LiqWtPer))
						MTV2 = MTV2 & " " & wdum & dumStr
						wdum = vbNullString
					End If
				Next i
				If Len(MTV1) <> 0 Then
					CmdLine = CmdLine & " cutmw " & MTV1 & ";"
				End If
				If Len(MTV2) <> 0 Then
					CmdLine = CmdLine & " cutsg" & MTV2 & ";"
				End If
			End If
			
			' The C10+ path always sends its units as cm3.
			NewUnit = "cm3"
			CmdLine = CmdLine & " units " & NewUnit
		End If
		
		'Add command to define the gas fraction - amounts
		If ActTable = 2 Then
			If txtTotPerGas(ActTable).Text <> vbNullString Then
				CmdLine = CmdLine & " gasamounts " & wmompg & ";"
				PVTAmtUnit = ListUnitAmt(IndUnitGasAmt)
				If cboSeparatorGas(ActTable).SelectedIndex = 0 Then
					NewUnit = "g"
					If ListUnitAmt(IndUnitGasAmt) = "kg" Or ListUnitAmt(IndUnitGasAmt) = "lb" Then
						If NewUnit <> PVTAmtUnit Then
							NewUnit = PVTAmtUnit
						End If
					End If
				ElseIf cboSeparatorGas(ActTable).SelectedIndex = 1 Then 
					NewUnit = "mole"
					If ListUnitAmt(IndUnitGasAmt) = "kmol" Or ListUnitAmt(IndUnitGasAmt) = "lbmol" Then
						If NewUnit <> PVTAmtUnit Then
							NewUnit = PVTAmtUnit
						End If
					End If
				End If
				CmdLine = CmdLine & " gasunits " & NewUnit
			End If
		End If
		
		If Not MF_IsNumeric(NUpDnNoOfComp.Value) Then
			MsgBox("Invalid entry for number of pseudo components.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
			Exit Sub
		End If
		' The pseudo-component count must be 1 to 200.
		NoRows = NUpDnNoOfComp.Value
		If NoRows < 1 Or NoRows > 200 Then
			MsgText1 = "Invalid entry for number of pseudo components. Valid range is from 1 to " & Str(200) & "."
			MsgBox(MsgText1, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
			Exit Sub
		End If
		CmdLine = CmdLine & " nplus " & NoRows
		
		' CheckState 1 means checked. After the loop, CutLBNSpec is the last row for which
		' ValidateCutValue reported ValidCompName False. Rows up to it are sent as lower bounds,
		' with blank rows as "*". A CompValid of False abandons the run, and when CutLBNSpec stays
		' 0 no bounds are sent.
		If cbxUserDefCuts(0).CheckState = 1 Then
			CutLBNSpec = 0
			For SplitNo = 1 To NoRows
				CutLB = fpsDefCuts(0).ActiveSheet.GetText(SplitNo - 1, 0)
				ValidateCutValue(CutLB, CompValid, ValidCompName)
				If CompValid = False Then
					Exit Sub
				ElseIf ValidCompName = False Then 
					CutLBNSpec = SplitNo
				End If
			Next SplitNo
			If CutLBNSpec <> 0 Then
				LBstr = vbNullString
				For i = 1 To CutLBNSpec Step 1
					CutLB = fpsDefCuts(0).ActiveSheet.GetText(i - 1, 0)
					If Len(CutLB) = 0 Then
						LBstr = LBstr & " *"
					Else
						LBstr = LBstr & " " & CutLB
					End If
				Next 
				CmdLine = CmdLine & " pluslbound " & LBstr & " ;"
			End If
		End If
		
		' The n-paraffin settings are required only when a positive numeric wax content is given
		' or wax estimation is ticked.
		IncludeWaxTot = False
		dumStr = VB.Trim(txtTotWaxContent.Text)
		If MF_IsNumeric(dumStr) And MF_CDbl(dumStr) > 0 Then
			IncludeWaxTot = True
		ElseIf cbxEstWaxContent.CheckState = 1 Then
			IncludeWaxTot = True
		End If
		
		If IncludeWaxTot = True Then
			If Not VB.IsNumeric(NUpDnNoOfNPComp.Value) Then
				MsgBox("Invalid entry for number of n-paraffin pseudo components.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
				Exit Sub
			End If
			NoNBPvalue = NUpDnNoOfNPComp.Value
			If NoNBPvalue < 1 Or NoNBPvalue > 200 Then
				MsgText1 = "Invalid entry for number of n-paraffin pseudo components. Valid range is from 1 to " & Str(200) & "."
				MsgBox(MsgText1, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
				Exit Sub
			End If
			CmdLine = CmdLine & " npnplus " & NoNBPvalue
			If cbxUserDefCuts(1).CheckState = 1 Then
				CutLBNSpec = 0
				For SplitNo = 1 To NoNBPvalue
					CutLB = fpsDefCuts(1).ActiveSheet.GetText(SplitNo - 1, 0)
					ValidateCutValue(CutLB, CompValid, ValidCompName)
					If CompValid = False Then
						Exit Sub
					ElseIf ValidCompName = False Then 
						CutLBNSpec = SplitNo
					End If
				Next SplitNo
				If CutLBNSpec <> 0 Then
					LBstr2 = vbNullString
					For i = 1 To CutLBNSpec Step 1
						CutLB = fpsDefCuts(1).ActiveSheet.GetText(i - 1, 0)
						If Len(CutLB) = 0 Then
							LBstr2 = LBstr2 & " *"
						Else
							LBstr2 = LBstr2 & " " & CutLB
						End If
					Next 
					CmdLine = CmdLine & " nppluslbound " & LBstr2 & " ;"
				End If
			End If
		End If
		
		'Define starting component name
		ide = UCase(VB.Trim(txtStartComp.Text))
		If Len(ide) = 0 Then
			MsgBox("Invalid setting for starting pseudocomponent.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
			Exit Sub
		End If
		
		' On composition tabs the start component must match a grid name, ignoring case, and the
		' name is sent as it appears in the grid. On the C10+ tab the typed text is sent
		' upper-cased without a lookup.
		If mActivePVT_Tab <> 4 Then
			For ColNum = 1 To 296 Step 1
				EndComp = fpsComponents(ActTable).ActiveSheet.GetText(ColNum - 1, 0)
				If ide = UCase(EndComp) Then
					CmdLine = CmdLine & " startsplit " & EndComp
					BandComp = True
					Exit For
				End If
			Next 
			If Not BandComp And Len(ide) <> 0 Then
				MsgBox("Invalid setting for starting pseudocomponent.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
				Exit Sub
			End If
		Else
			CmdLine = CmdLine & " startsplit " & ide
		End If
		
		If IncludeWaxTot = True Then
			ide = UCase(VB.Trim(txtStartNPComp.Text))
			dumStr = VB.Left(ide, 1)
			SGstr = Mid(ide, 2)
			' The n-paraffin start must be N followed by a number. An invalid one warns and stops
			' the run.
			If UCase(dumStr) <> "N" Or Not MF_IsNumeric(SGstr) Then
				MsgBox("Invalid setting for starting n-paraffin pseudocomponent.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
				Exit Sub
			Else
				CmdLine = CmdLine & " npstartsplit " & ide
			End If
		End If
		
		' GOR applies only on tab 2. It is mandatory when a gas total is present and otherwise
		' optional; index 0 of the unit combo sends scf/stb and any other index sends m3/m3.
		If ActTable = 2 Then
			dumStr = VB.Trim(txtGOR.Text)
			If Len(dumStr) = 0 Then
				If Len(VB.Trim(txtTotPerGas(ActTable).Text)) <> 0 Then
					MsgBox("GOR value must be supplied if gas components are present.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
					Exit Sub
				End If
			Else
				If Not MF_IsNumeric(dumStr) Then
					MsgBox("The GOR value is not acceptable.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
					Exit Sub
				End If
				GORValue = MF_CDbl(dumStr)
				If GORValue < 0 Then
					MsgBox("The GOR value must be positive.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
					Exit Sub
				End If
				dumStr = VB.Trim(Str(GORValue)) 'Remove spaces
				CmdLine = CmdLine & " gorvalue " & dumStr & " gorunits "
				If cboGOR.SelectedIndex = 0 Then
					CmdLine = CmdLine & "scf/stb"
				Else
					CmdLine = CmdLine & "m3/m3"
				End If
			End If
		End If
		
		dumStr = VB.Trim(txtTotalAmtFluid.Text)
		If Len(dumStr) <> 0 Then
			If MF_IsNumeric(dumStr) = False Then
				MsgBox("The entry for Total amount of fluid is not acceptable.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
				Exit Sub
			End If
			TotalAmtFluid = MF_CDbl(dumStr)
			If TotalAmtFluid < 0 Then
				MsgBox("The Total Amount of Fluid must be positive.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
				Exit Sub
			End If
			dumStr = VB.Trim(Str(TotalAmtFluid)) 'Remove spaces
			CmdLine = CmdLine & " total " & dumStr
			CmdLine = CmdLine & " totalunits " & Trim(cboTotalAmountFluid.Text)
		End If
		
		dumStr = VB.Trim(txtWaterCut.Text)
		If Len(dumStr) <> 0 Then
			If MF_IsNumeric(dumStr) = False Then
				MsgBox("Water Cut value is not acceptable.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
				Exit Sub
			End If
			WaterCut = MF_CDbl(dumStr)
			If WaterCut < 0 Then
				MsgBox("Water cut value must be positive.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
				Exit Sub
			End If
			If WaterCut > 100 Then
				MsgBox("Water cut value must be less than 100%.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
				Exit Sub
			End If
			' The water cut is entered as a percentage but sent as a fraction, so 25 becomes 0.25.
			' The value 100 is accepted.
			WaterCut = WaterCut / 100
			dumStr = VB.Trim(Str(WaterCut)) 'Remove spaces
			CmdLine = CmdLine & " includewater watercut " & dumStr
		Else
			If cbxWaterPresent.CheckState = 1 Then
				CmdLine = CmdLine & " includewater "
			End If
		End If
		
		dumStr = VB.Trim(txtTotWaxContent.Text)
		If Len(dumStr) <> 0 Then
			If MF_IsNumeric(dumStr) = False Then
				MsgBox("Total Wax Content value is not acceptable.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
				Exit Sub
			End If
			TotalWaxCont = MF_CDbl(dumStr)
			If TotalWaxCont < 0 Then
				MsgBox("Total wax content value must be positive.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
				Exit Sub
			End If
			If TotalWaxCont > 100 Then
				MsgBox("Total Wax Content must be less than 100%.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
				Exit Sub
			End If
			dumStr = VB.Trim(Str(TotalWaxCont)) 'Remove spaces
			CmdLine = CmdLine & " wax " & dumStr
		Else
			' Wax estimation is requested only when no explicit wax content is given.
			If cbxEstWaxContent.CheckState = 1 Then
				CmdLine = CmdLine & " estimatewax "
			End If
		End If
		
		' A SARA fraction takes part only if its box is non-empty. Each filled box must be a
		' non-negative number, and SaraSum adds the filled values.
		SatFr = (VB.Trim(txtSaturates.Text) <> vbNullString)
		AromFr = (VB.Trim(txtAromatics.Text) <> vbNullString)
		ResinFr = (VB.Trim(txtResins.Text) <> vbNullString)
		AsphFr = (VB.Trim(txtAsphaltenes.Text) <> vbNullString)
		
		If SatFr = True Or AromFr = True Or ResinFr = True Or AsphFr = True Then
			SaraSum = 0
			If SatFr = True Then
				dumStr = VB.Trim(txtSaturates.Text)
				If MF_IsNumeric(dumStr) = False Then
					MsgBox("Entry for Saturates in SARA Analysis is not acceptable.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
					Exit Sub
				End If
				SatWtPer = MF_CDbl(dumStr)
				If SatWtPer < 0 Then
					MsgBox("Entry for Saturates in SARA Analysis must be positive.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
					Exit Sub
				End If
				SaraSum = SaraSum + SatWtPer
			End If
			If AromFr = True Then
				dumStr = VB.Trim(txtAromatics.Text)
				If MF_IsNumeric(dumStr) = False Then
					MsgBox("Entry for Aromatics in SARA Analysis is not acceptable.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
					Exit Sub
				End If
				AromWtPer = MF_CDbl(dumStr)
				If AromWtPer < 0 Then
					MsgBox("Entry for Aromatics in SARA Analysis must be positive.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
					Exit Sub
				End If
				SaraSum = SaraSum + AromWtPer
			End If
			If ResinFr = True Then
				dumStr = VB.Trim(txtResins.Text)
				If MF_IsNumeric(dumStr) = False Then
					MsgBox("Entry for Resins in SARA Analysis is not acceptable.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
					Exit Sub
				End If
				ResinWtPer = MF_CDbl(dumStr)
				If ResinWtPer < 0 Then
					MsgBox("Entry for Resins in SARA Analysis must be positive.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
					Exit Sub
				End If
				SaraSum = SaraSum + ResinWtPer
			End If
			If AsphFr = True Then
				dumStr = VB.Trim(txtAsphaltenes.Text)
				If MF_IsNumeric(dumStr) = False Then
					MsgBox("Entry for Asphaltenes in SARA Analysis is not acceptable.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
					Exit Sub
				End If
				AsphWtPer = MF_CDbl(dumStr)
				If AsphWtPer < 0 Then
					MsgBox("Entry for Asphaltenes in SARA Analysis must be positive.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "PVT Analysis")
					Exit Sub
				End If
				SaraSum = SaraSum + AsphWtPer
			End If
			
			If SaraSum > 0 Then
				' Normalisation is offered only when resins, asphaltenes and at least one of
				' saturates or aromatics are filled, and their sum differs from 100 by more than
				' 1e-6. SaraSum is then reused as the factor. For example, 40, 30, 20 and 5 sum to
				' 95, giving a factor of about 1.0526, so saturates become about 42.105.
				AmounttoNormalise = (SatFr Or AromFr) And ResinFr And AsphFr
				If AmounttoNormalise And System.Math.Abs(SaraSum - 100) > 0.000001 Then
					If MsgBox("SARA Analysis values do not sum to 100. Do you want to normalise them?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "PVT Analysis") = MsgBoxResult.Yes Then
						SaraSum = 100 / SaraSum
						If SatFr = True Then
							SatWtPer = SatWtPer * SaraSum
							txtSaturates.Text = SatWtPer
						End If
						If AromFr = True Then
							AromWtPer = AromWtPer * SaraSum
							txtAromatics.Text = AromWtPer
						End If
						If ResinFr = True Then
							ResinWtPer = ResinWtPer * SaraSum
							txtResins.Text = ResinWtPer
						End If
						If AsphFr = True Then
							AsphWtPer = AsphWtPer * SaraSum
							txtAsphaltenes.Text = AsphWtPer
						End If
						System.Windows.Forms.Application.DoEvents()
					End If
				End If
				' The four values are always sent in the fixed order saturates, aromatics, resins,
				' asphaltenes, with "*" for an empty one. If the filled values sum to zero, no
				' sara keyword is sent.
				If SatFr = True Then
					Sarastr = Str(SatWtPer) & " "
				Else
					Sarastr = "* "
				End If
				If AromFr = True Then
					Sarastr = Sarastr & Str(AromWtPer) & " "
				Else
					Sarastr = Sarastr & "* "
				End If
				If ResinFr = True Then
					Sarastr = Sarastr & Str(ResinWtPer) & " "
				Else
					Sarastr = Sarastr & "* "
				End If
				If AsphFr = True Then
					Sarastr = Sarastr & Str(AsphWtPer) & " "
				Else
					Sarastr = Sarastr & "* "
				End If
				CmdLine = CmdLine & " sara " & Sarastr
			End If
		Else
			' SARA estimation is requested only when all four SARA boxes are empty.
			If optEstimateSARA.CheckState = 1 Then
				CmdLine = CmdLine & " estimatesara "
			End If
		End If
		
		ShowSCNPlot = True
		' The first analysis method sends INFOANAL1 and suppresses the SCN plot. A hidden combo or
		' any other choice sends INFOANAL2.
		If cboAnalMethod.Visible = True Then
			If cboAnalMethod.SelectedIndex = 0 Then
				CmdLine = "INFOANAL1 " & CmdLine
				ShowSCNPlot = False
			Else
				CmdLine = "INFOANAL2 " & CmdLine
			End If
		Else
			CmdLine = "INFOANAL2 " & CmdLine
		End If
		
		' The final string is the chardata prefix, PVTANALYSIS, the INFOANAL keyword, the
		' collected arguments and a closing semicolon.
		CmdLine = CmdLine2 & " PVTANALYSIS " & CmdLine & ";"
		
		'Check if user wants to estimate wax content
		If cbxEstWaxContent.CheckState = 1 Or txtTotWaxContent.Text <> vbNullString Then
			' Cancelling here abandons the run after all validation and any normalisation edits,
			' but before the characterisation is sent.
			If MsgBox("Charaterisation will include an estimated n-paraffin distribution. Proceed?", MsgBoxStyle.OKCancel, "PVT Analysis") = MsgBoxResult.Cancel Then Exit Sub
		End If
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		MFCmdIn(CmdLine, ICmpAns, ComSpec)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		'Following should prevent VB messing up array indexing
		DispOut(vbNullString, 1, "Missing")
		' ICmpAns is 0 on success, positive on failure and negative when the run produced only
		' warnings. In the last two cases, up to two error lines are fetched into ERLines from
		' index 1 and shown together.
		If ICmpAns = 0 Then
			MsgBox("Characterisation successfully completed.", MsgBoxStyle.Information, "PVT Analysis")
		Else
			ReDim ERNumbers(2)
			ReDim ERLines(2)
			GetMFError(2, NoErrorLines, ERNumbers, ERLines)
			
			If ICmpAns > 0 Then
				MsgText1 = "The PVT characterisation procedure has failed:" & vbNewLine
				Errornum = MsgBoxStyle.Exclamation
			Else
				MsgText1 = "The PVT characterisation procedure has produced the following warnings:" & vbNewLine
				Errornum = MsgBoxStyle.Information
			End If
			
			For i = 1 To NoErrorLines
				MsgText1 = MsgText1 & vbNewLine & ERLines(i)
			Next 
			MsgBox(MsgText1, Errornum, "PVT Analysis")
		End If
		
		' The input display is refreshed after success, warnings and failure alike. A failure then
		' returns, leaving characterized and hasModifications unchanged and skipping the plot.
		UpdateInputDisplay()
		
		If ICmpAns > 0 Then Exit Sub
		
		'Check whether to display SCN/Rachford-Rice plot
		If cbxDisplaySCN.CheckState = 1 And ShowSCNPlot = True Then
			DisplayPVTPlot()
			FormActivate_Routine()
		End If
		
		' Reached after success or warnings only, so a warning-only run still counts as
		' characterised.
		characterized = True
		hasModifications = False
	End Sub
End Class
