Partial Friend Class frmPVTLabFluidAnalysis
	Inherits System.Windows.Forms.Form
#Region " Local variable definitions "

#End Region

	Private Sub GetBlackOilAnalysisInfo()

		' First, let's see if black oil information has been entered:
		Dim cmd As String
		cmd = "show blackoil;"
		Dim zero As Integer : zero = 0
		Dim MfStatus As Integer
		MFCmdIn(cmd, MfStatus, zero)

		Dim NewOutput, Token As String
		Dim Dummy As Object = ""
		Dim iret, i, j, k, NCompounds, SCN As Integer
		Dim iPos As Integer
		Dim GFR, SpGr As Double
		Dim SolGor As String
		Dim TempStr As String = ""
		Dim SolGorMFOutput As Double
		' Entries are stored from index 1, so at most 296 values fit.
		Dim DataArray(296) As Object ' No more than 297 components allowed in actual flow analysis
		Dim AllValuesAreGood As Boolean
		Dim Num As Double
		Dim iEnd As Object
		Dim CompIndex As Integer
		Dim CompName As String = ""

		NewOutput = GetNewMFOutput(True, True)

		' process STO SPECIFIC GRAVITY:
		iret = SearchAKeyword(NewOutput, "STO SPECIFIC GRAVITY:", TempStr, 1)
		Token = GetNextValue(TempStr)
		If Len(Token) Then
			SpGr = Val(Token)
			Token = MF_CStr(Token)
		Else
			SpGr = 0.0
		End If
		txtStoSpecificGravity.Text = Trim(Token)
		' process GAS GRAVITY:
		iret = SearchAKeyword(NewOutput, "GAS GRAVITY:", TempStr, 1)
		Token = GetNextValue(TempStr)
		If Len(Token) Then
			GFR = Val(Token)
			Token = MF_CStr(Token)
		Else
			GFR = 0.0
		End If
		txtGasGravity.Text = Trim(Token)
		' process SOLUTION GOR:
		iret = SearchAKeyword(NewOutput, "SOLUTION GOR:", TempStr, 1)

		Token = GetNextValue(TempStr)
		If Len(Token) Then
			SolGorMFOutput = Val(Token)
			Token = MF_CStr(Token)
		Else
			SolGorMFOutput = 0.0
		End If
		txtSolGor.Text = Trim(Token)
		' process SOLUTION GOR UNITS:
		SolGor = GetNextValue(TempStr)
		' The combo order is fixed: 0 is scf/stb, 1 is m3/m3. Any other unit leaves the selection
		' unchanged.
		If SolGor = "scf/stb" Then  'order is hard set in the list
			cboSolGor.SelectedIndex = 0
		ElseIf SolGor = "m3/m3" Then
			cboSolGor.SelectedIndex = 1
		End If

		' All three missing or zero is taken as no liquid data. An explicit 0 for all three is
		' treated the same way. The form is cleared and nothing below runs, so the tab, cuts and
		' component lists keep their old contents.
		If SpGr = 0.0 And GFR = 0.0 And SolGorMFOutput = 0.0 Then
			'NO LIQUID DATA WAS ENTERED
			txtGasGravity.Text = Nothing
			txtStoSpecificGravity.Text = Nothing
			txtSolGor.Text = Nothing
			cboSolGor.SelectedIndex = 0 'scf/stb
			txtWatsonK.Text = Nothing
			' Only the first eight gas entries are cleared; indexes 8 and 9 are handled elsewhere.
			For i = 0 To 7 ' the 8-th and 9-th are handled differently
				txtBlackOilGas(CShort(i)).Text = Nothing
			Next i
			Exit Sub
		End If



		' Make PVT Analysis the active tab
		mActivePVT_Tab = 3
		Active = True

		' process GAS ANALYSIS:
		iret = SearchAKeyword(NewOutput, "GAS ANALYSIS:", TempStr, 1)
		k = 1
		' Collects seven gas analysis values, continuing onto later lines until seven are read;
		' "*" means not entered. A whole line is read at once, so k can pass 8.
		Do While k < 8
			Do While TempStr <> Nothing
				Token = GetNextValue(TempStr)
				If Token = "*" Then
					'data not entered
					Token = Nothing
				End If
				DataArray(k) = Token
				k = k + 1
			Loop
			If k < 8 Then
				'get next line
				iPos = InStr(iret + 1, NewOutput, vbNewLine)
				If iPos > 0 Then
					TempStr = Trim(Mid(NewOutput, iret + 2, iPos - iret - 2))
				Else
					TempStr = Trim(Mid(NewOutput, iret + 2))
				End If
				' iret now marks the break that ended this line, so the next pass reads the line
				' after it.
				iret = iPos
			End If
		Loop
		For k = 1 To 8
			Token = DataArray(k)
			If Len(Token) Then
				Token = MF_CStr(Token)
				DataArray(k) = Trim(Token)
			End If
			txtBlackOilGas(k - 1).Text = DataArray(k)
		Next k
		' process WATSON K-FACTOR:
		iret = SearchAKeyword(NewOutput, "WATSON K-FACTOR:", TempStr, 1)
		' A blank Watson K is kept so the engine computes its default at run time.
		Token = Trim(TempStr)
		If Len(Token) Then
			Token = MF_CStr(Token)
		Else
			'Leave it blank and the program will calculate the default value when the computation is run
		End If
		txtWatsonK.Text = Token

		' process START PSEUDOCOMPONENTS AT SCN:
		iret = SearchAKeyword(NewOutput, "START PSEUDOCOMPONENTS AT SCN:", TempStr, 1)
		Token = Trim(TempStr)
		If Len(Token) = 0 Then Token = "C6"
		txtStartComp.Text = Token

		' process START N-PARAFFIN PSEUDOCOMPONENTS AT SCN:
		iret = SearchAKeyword(NewOutput, "START N-PARAFFIN PSEUDOCOMPONENTS AT SCN:", TempStr, 1)
		Token = Trim(TempStr)
		If Len(Token) = 0 Then Token = "N6"
		txtStartNPComp.Text = Token

		'Now process # of psuedocomps.
		iret = SearchAKeyword(NewOutput, "NUMBER OF PSEUDOCOMPONENTS FOR PLUS FRACTION:", TempStr, 1)
		Token = Trim(TempStr)
		' Without a count, 15 pseudocomponents are assumed.
		If Len(Token) = 0 Then Token = 15
		NUpDnNoOfComp.Value = CDbl(Token)

		NCompounds = CInt(Token)

		' Indices run 0 to NCompounds. Cuts occupy 1 to NCompounds and index 0 stays unused.
		ReDim PVTLab.PseudoAmounts(NCompounds)

		' Val keeps only the leading count on the keyword line. Cut values are read from the
		' following lines until that many are collected.
		iEnd = Val(TempStr)
		k = 0
		AllValuesAreGood = True
		Do While k < iEnd
			iPos = InStr(iret + 1, NewOutput, vbNewLine)
			If iPos > 0 Then
				TempStr = Trim(Mid(NewOutput, iret + 2, iPos - iret - 2))
			Else
				TempStr = Trim(Mid(NewOutput, iret + 2))
			End If

			Do While TempStr <> Nothing
				k = k + 1
				Token = GetNextValue(TempStr)
				If (IsNumeric(Token) And Len(Token) > 0) Then
					DataArray(k) = MF_CStr(Token)
				Else
					DataArray(k) = Nothing
					AllValuesAreGood = False
				End If
			Loop
			'get next line
			iret = iPos
		Loop
		PVTLab.SetGridForPseudoComponents(False, 0, NCompounds)
		' No values, or any non-numeric value, discards every cut and unchecks the user-defined
		' cuts box; a partial set is never kept.
		If k = 0 Or AllValuesAreGood = False Then
			'NO Cut Information Entered
			For k = 1 To NCompounds
				PVTLab.PseudoAmounts(k) = Nothing
			Next k
			cbxUserDefCuts(0).CheckState = System.Windows.Forms.CheckState.Unchecked
		Else
			'set Frac array to what was entered
			For k = 1 To NCompounds
				PVTLab.PseudoAmounts(k) = DataArray(k)
			Next k
			cbxUserDefCuts(0).CheckState = System.Windows.Forms.CheckState.Checked
		End If

		'Now process # of paraffin psuedocomps.
		iret = SearchAKeyword(NewOutput, "NUMBER OF N-PARAFFIN PSEUDOCOMPONENTS FOR PLUS FRACTION:", TempStr, 1)
		Token = Trim(TempStr)
		If Len(Token) = 0 Then Token = 15
		NUpDnNoOfNPComp.Value = CDec(Token)
		Dim nPseudos As Integer
		nPseudos = CInt(Token)
		ReDim PVTLab.PseudoAmountsNPara(nPseudos)
		iEnd = Val(TempStr)
		k = 0
		AllValuesAreGood = True
		Do While k < iEnd
			iPos = InStr(iret + 1, NewOutput, vbNewLine)
			If iPos > 0 Then
				TempStr = Trim(Mid(NewOutput, iret + 2, iPos - iret - 2))
			Else
				TempStr = Trim(Mid(NewOutput, iret + 2))
			End If

			Do While TempStr <> Nothing
				k = k + 1
				Token = GetNextValue(TempStr)
				If (IsNumeric(Token) And Len(Token) > 0) Then
					DataArray(k) = MF_CStr(Token)
				Else
					DataArray(k) = Nothing
					AllValuesAreGood = False
				End If
			Loop
			'get next line
			iret = iPos
		Loop
		PVTLab.SetGridForPseudoComponents(False, 1, nPseudos)
		If k = 0 Or AllValuesAreGood = False Then
			'NO Cut Information Entered
			For k = 1 To nPseudos
				PVTLab.PseudoAmountsNPara(k) = Nothing
			Next k
			cbxUserDefCuts(1).CheckState = System.Windows.Forms.CheckState.Unchecked
		Else
			'set Frac array to what was entered
			For k = 1 To nPseudos
				PVTLab.PseudoAmountsNPara(k) = DataArray(k)
			Next k
			cbxUserDefCuts(1).CheckState = System.Windows.Forms.CheckState.Checked
		End If

		' Estimation starts unchecked. It turns on when resins or asphaltenes are "*", or when the
		' estimation keyword says ESTIMATE. A "*" for saturates or aromatics alone does not turn
		' it on.
		optEstimateSARA.CheckState = System.Windows.Forms.CheckState.Unchecked
		'  Now check for SARA.
		iret = SearchAKeyword(NewOutput, "SARA ANALYSIS:", TempStr, 1)
		Token = GetNextValue(TempStr)
		If Token = "*" Then
			txtSaturates.Text = Nothing
		Else
			If (Len(Token)) Then
				Token = MF_CStr(Token)
			End If
			txtSaturates.Text = Token
		End If
		Token = GetNextValue(TempStr)
		If Token = "*" Then
			txtAromatics.Text = Nothing
		Else
			If (Len(Token)) Then
				Token = MF_CStr(Token)
			End If
			txtAromatics.Text = Token
		End If
		Token = GetNextValue(TempStr)
		If Token = "*" Then
			txtResins.Text = Nothing
			optEstimateSARA.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			If (Len(Token)) Then
				Token = MF_CStr(Token)
			End If
			txtResins.Text = Token
		End If
		Token = GetNextValue(TempStr)
		If Token = "*" Then
			txtAsphaltenes.Text = Nothing
			optEstimateSARA.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			If (Len(Token)) Then
				Token = MF_CStr(Token)
			End If
			txtAsphaltenes.Text = Token
		End If

		iret = SearchAKeyword(NewOutput, "SARA ANALYSIS ESTIMATION:", TempStr, 1)
		Token = Trim(TempStr)
		If UCase(Token) = "ESTIMATE" Then
			optEstimateSARA.CheckState = System.Windows.Forms.CheckState.Checked
		End If

		'Now check for water in system.
		iret = SearchAKeyword(NewOutput, "WATERCUT:", TempStr, 1)
		Token = Trim(TempStr)
		cbxWaterPresent.CheckState = System.Windows.Forms.CheckState.Unchecked
		If (Len(Token)) <> 0 Then
			If IsNumeric(Token) Then
				'Water cut entered correctly.
				cbxWaterPresent.CheckState = System.Windows.Forms.CheckState.Checked
				' The engine gives water cut as a fraction and the form shows percent, so 0.25
				' becomes 25.
				Num = Val(Token) * 100.0#
				Token = CStr(Num)
			ElseIf Trim(Token) = "INCLUDEWATER" Then
				cbxWaterPresent.CheckState = System.Windows.Forms.CheckState.Checked
				Token = Nothing
			Else
				Token = Nothing
			End If
		Else
			'No water cut entered.  Do we think that water is present?
			cmd = "007732-18-5"
			If ComponentExists(cmd, CompIndex, CompName) Then
				cbxWaterPresent.CheckState = System.Windows.Forms.CheckState.Checked
			End If
			Token = Nothing
		End If
		txtWaterCut.Text = Token

		' Now get total fluid amount used in current program.  Only one amount was entered into the program.
		iret = SearchAKeyword(NewOutput, "TOTAL AMOUNT OF RECOMBINED FLUID:", TempStr, 1)
		Token = GetNextValue(TempStr)
		Token = Trim(Token)
		If (Len(Token)) Then Token = MF_CStr(Token)
		txtTotalAmtFluid.Text = Token

		Token = GetNextValue(TempStr)
		Token = Trim(Token)
		' Missing units fall back to UnitAmount. Units are matched against TotalAmtUnits(1 to 6),
		' and no match leaves the combo unchanged.
		If Len(Token) = 0 Then Token = UnitAmount
		For k = 1 To 6
			If Token = PVTLab.TotalAmtUnits(k) Then
				cboTotalAmountFluid.SelectedIndex = k - 1
				Exit For
			End If
		Next k

		' Now process total wax content 
		iret = SearchAKeyword(NewOutput, "TOTAL WAX CONTENT (UOP):", TempStr, 1)
		Token = Trim(TempStr)
		' A wax value or ESTIMATE enables the n-paraffin controls. Nothing here disables them.
		If (Len(Token)) Then
			Token = MF_CStr(Token)
			NUpDnNoOfNPComp.Enabled = True
			txtStartNPComp.Enabled = True
		End If
		txtTotWaxContent.Text = Token

		iret = SearchAKeyword(NewOutput, "TOTAL WAX CONTENT ESTIMATION:", TempStr, 1)

		If UCase(TempStr) = "ESTIMATE" Then
			cbxEstWaxContent.CheckState = System.Windows.Forms.CheckState.Checked
			NUpDnNoOfNPComp.Enabled = True
			txtStartNPComp.Enabled = True
		Else
			cbxEstWaxContent.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If


		' Get datasource for current program (it might not be the setting in the GUI).

		cmd = "show puredata;"
		MFCmdIn(cmd, MfStatus, zero)
		NewOutput = GetNewMFOutput(True, True)
		' The data source is read from the engine's output rather than from the current combo
		' setting.
		If InStr(NewOutput, DBank(2)) > 0 Then
			cboDataSource.SelectedIndex = 1
		Else
			cboDataSource.SelectedIndex = 0
		End If

		' Now get information about components in current program.

		cmd = "show chardata;"
		MFCmdIn(cmd, MfStatus, zero)

		SCN = InStr(MFOutputText, Chr(0))
		If SCN = 0 Then SCN = Len(RTrim(MFOutputText)) + 1

		' PVTLab controls analysis (i.e., flows from PVTLab).
		tbsPVTAnalysis.SelectedIndex = 2
		cboAnalMethod.Visible = False
		lblAnalMethod.Visible = False

		'Now let's get the list of components from the current run.
		cmd = "show pvtanalysis;"
		MFCmdIn(cmd, MfStatus, zero)
		NewOutput = GetNewMFOutput(True, True)

		'get anal method
		iret = SearchAKeyword(NewOutput, "METHOD:", TempStr, 1)
		Token = GetNextValue(TempStr)
		' Anything other than INFOANAL1, including an empty token, selects index 1.
		If UCase(Token) = "INFOANAL1" Then
			cboAnalMethod.SelectedIndex = 0
		Else
			cboAnalMethod.SelectedIndex = 1
		End If


		' process COMPONENTS IN FLUID:
		iret = SearchAKeyword(NewOutput, "COMPONENTS IN FLUID:", TempStr, 1)
		iEnd = Val(TempStr)
		k = 0
		Token = Nothing
		Do While k < iEnd
			iPos = InStr(iret + 1, NewOutput, vbNewLine)
			If iPos > 0 Then
				TempStr = Trim(Mid(NewOutput, iret + 2, iPos - iret - 2))
			Else
				TempStr = Trim(Mid(NewOutput, iret + 2))
			End If
			' Dummy trails Token by one name. After a line, Dummy is the second to last name, so a
			' line ending in "... name" closes the list early and iEnd becomes the number of names
			' read.
			Do While TempStr <> Nothing
				Dummy = Token
				Token = GetNextComponent(TempStr)
				If Mid(Token, 1, 1) = ChrW(34) Then
					' Strips the enclosing double quotes, so a quoted name becomes its bare text
					' (Len - 2 removes both quote characters).
					Token = Mid(Token, 2, Len(Token) - 2)
				End If
				k = k + 1
				DataArray(k) = Token
			Loop
			'get next line
			If Dummy = "..." Then
				iEnd = k
				Exit Do
			End If
			iret = iPos
		Loop

		' Expands the first "..." in the list. "Cn ... Cm" with n from 5 to 100 becomes every
		' carbon number between. Example: C7, ..., C10 at entries 5, 6, 7 become C7, C8, C9, C10
		' at entries 5 to 8, and iEnd becomes 8. Names past entry 296 are not stored.
		For k = 1 To CInt(iEnd)
			If DataArray(k) = "..." Then
				j = k - 1
				Token = DataArray(j)
				Dummy = DataArray(k + 1)
				'now look for cut components
				If UCase(Mid(Token, 1, 1)) = "C" Then
					If IsNumeric(Mid(Token, 2)) Then
						SCN = CInt(Mid(Token, 2))
						If SCN >= 5 And SCN <= 100 Then
							Token = Nothing
							Do While UCase(CStr(Dummy)) <> Token And j < 296
								j = j + 1
								SCN = SCN + 1
								Token = "C" & CStr(SCN)
								If j <= 296 Then
									DataArray(j) = Token
								End If  'If j <= 296
							Loop
							iEnd = j
						Else
							' Reading stopped on the line where "..." was second to last, so the
							' entry after it is the last one. Moving it into the marker's slot and
							' shrinking the count by one drops the marker.
							DataArray(k) = Dummy
							iEnd = iEnd - 1
						End If 'If SCN >= 5 And SCN <= 100
					Else
						DataArray(k) = Dummy
						iEnd = iEnd - 1
					End If 'If IsNumeric(Mid(Token, 2))
				Else
					DataArray(k) = Dummy
					iEnd = iEnd - 1
				End If 'If UCase(Mid(Token, 1, 1)) = "C"
				Exit For
			End If  'If DataArray(k) = "..."
		Next k


		j = 1
		' All four sheets get the same names in column 0, row k - 1. "*" and rows past the list
		' are left blank.
		For k = 1 To 296  'starts at C2 going to C100+
			If j <= iEnd Then
				PVTLab.gComponents(k) = DataArray(j)
				If DataArray(j) = "*" Then
					PVTLab.gComponents(k) = Nothing
				End If
				j = j + 1
			Else
				PVTLab.gComponents(k) = Nothing
			End If
			fpsComponents(1).ActiveSheet.SetText(k - 1, 0, PVTLab.gComponents(k))
			fpsComponents(2).ActiveSheet.SetText(k - 1, 0, PVTLab.gComponents(k))
			fpsComponents(3).ActiveSheet.SetText(k - 1, 0, PVTLab.gComponents(k))
			fpsComponents(4).ActiveSheet.SetText(k - 1, 0, PVTLab.gComponents(k))
		Next k

		' Clear current existing components
		For k = 1 To 296  'starts at C2 going to C100+
			fpsComponents(1).ActiveSheet.SetText(k - 1, 1, Nothing)
			fpsComponents(2).ActiveSheet.SetText(k - 1, 1, Nothing)
			fpsComponents(2).ActiveSheet.SetText(k - 1, 2, Nothing)
		Next k  'now for the crude oil scn info

		txtTotPerGas(2).Text = Nothing
		txtMW.Text = Nothing
		txtSG.Text = Nothing
		chkAPIdeg.Checked = False
		For k = 1 To 4
			txtTotPerLiq(CShort(k)).Text = Nothing
			fpsComponents(k).ActiveSheet.SetActiveCell(0, 0)
		Next k

		'now set cut scn's (1 to 30+)
		For k = 1 To UBound(PVTLab.PseudoAmounts)
			fpsDefCuts(0).ActiveSheet.SetText(k - 1, 0, PVTLab.PseudoAmounts(k))
		Next k

		'now set cut scn's (1 to 30+)
		For k = 1 To UBound(PVTLab.PseudoAmountsNPara)

			fpsDefCuts(1).ActiveSheet.SetText(k - 1, 0, PVTLab.PseudoAmountsNPara(k))
		Next k
	End Sub
End Class
