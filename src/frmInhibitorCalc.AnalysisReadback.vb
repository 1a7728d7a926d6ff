' Reads salinity and inhibitor definitions back from the MFWin engine and loads them into this
' form's grids, text boxes, option buttons and tabs. The engine's text replies are cut after a
' header, then after a keyword that fixes the data kind, and then line by line into name/value
' pairs by GetNextNameValue. CheckIonName, CheckSaltName and CheckInhitName turn each name into a
' 1-based index, so UpdateIons and UpdateSalt must fill SignLessIon and SaltNameTotal before any
' readback, and CompName must hold the inhibitor names. The flags mSalinitLoadMF and mInhibtLoadMF
' decide which readbacks run, and mSelectedSalinit and mSelectedInhibt carry what the salinity
' pass found into the tab choice made after the inhibitor pass. The remaining helpers send
' component and water-amount commands, set the inhibitor inputs' enabled state and report engine
' errors.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmInhibitorCalc
	Inherits System.Windows.Forms.Form
	
	
	
	''' <summary>
	''' Runs two readbacks in turn, each only when its load flag is set, and clears that flag
	''' afterwards; if the salinity pass is skipped, mSelectedSalinit and mSelectedInhibt keep their
	''' earlier values for the tab logic at the end.
	''' </summary>
	Private Sub GetSaltsIonsInhibtAnalysis()
		
		Dim retval As String
		Dim ix, mstype As Integer
		Dim AmountDef As Boolean
		Dim ISelect As Boolean
		Dim CISalts As String
		Dim dblVal As Double
		Dim SaltName, SaltValue As String
		Dim mfac As Double
		Dim sdum1, sdum2, sdum3, sdum4 As String
		Dim sencoun, invcomp As Integer
		Dim valu, slen, p, q As Integer

		SaltName = ""
		SaltValue = ""
		sdum4 = ""

		If mSalinitLoadMF Then
			
			retval = "show salinity;"
            MFWin.MFCmdIn(retval, invcomp, sencoun)
			retval = MFWin.GetNewMFOutput(True, True)
			AmountDef = False
			' An invcomp of zero means the engine accepted the command; any other value resets
			' both selections to 0.
			If invcomp = 0 Then
				ix = InStr(retval, "SALINITY INFO")
				If ix > 0 Then
					mClearSal = False
					' Skips the 13-character header plus one separator character.
					sdum1 = Mid(retval, ix + 14)
					slen = InStr(sdum1, "SALTCOMP")
					p = InStr(sdum1, "ELECTROLYTE")
					q = InStr(sdum1, "ELECNACL")
					' SALTCOMP takes precedence, so the ELECTROLYTE/ELECNACL branch runs only when
					' SALTCOMP is absent; AmountDef is set only here.
					If slen > 0 Then
						sdum1 = Mid(sdum1, slen + 9)
						tbsInhibitorCalc.SelectedTab = tbsInhibitorCalc.TabPages.Item(1)
						' mSelectedInhibt is overwritten only when InhibitorClick is False, so a
						' choice already made on the form is kept.
						If Not InhibitorClick Then
							mSelectedInhibt = 1
						End If
						AmountDef = True
					ElseIf (p > 0) Or (q > 0) Then 
						tbsInhibitorCalc.SelectedTab = tbsInhibitorCalc.TabPages.Item(1)
						If q > 0 Then
							sdum1 = Trim(Mid(sdum1, q + 9))
							ISelect = True
						End If
						' This test runs after the ELECNACL one, so ISelect ends up True only when
						' ELECNACL is present and ELECTROLYTE is not.
						If p > 0 Then
							sdum1 = Trim(Mid(sdum1, p + 12))
							ISelect = False
						End If
						If Not InhibitorClick Then
							mSelectedInhibt = 2
						End If
					Else
						tbsInhibitorCalc.SelectedTab = tbsInhibitorCalc.TabPages.Item(0)
					End If
					
					' mstype stays 0 when no keyword matches, and then none of the branches below
					' fills anything; a later match overrides an earlier one. TDS does not shorten
					' sdum1, so the TDS pair is still the first pair read at the TDS branch.
					slen = InStr(sdum1, "IONCONCENTRATIONS")
					If slen > 0 Then
						sdum1 = Trim(Mid(sdum1, slen + 18))
						mstype = 1
					End If
					slen = InStr(sdum1, "TDS")
					If slen > 0 Then mstype = 2
					slen = InStr(sdum1, "SALTMOLALITIES")
					If slen > 0 Then
						mstype = 3
						sdum1 = Trim(Mid(sdum1, slen + 15))
					End If
					slen = InStr(sdum1, "SALTMOLEFRACTIONS")
					If slen > 0 Then
						mstype = 4
						sdum1 = Trim(Mid(sdum1, slen + 18))
					End If
					slen = InStr(sdum1, "SALTMASSFRACTIONS")
					If slen > 0 Then
						mstype = 5
						sdum1 = Trim(Mid(sdum1, slen + 18))
					End If
					
					' With ISelect set, only mstype 1 or 3 checks a button; mstype 4 or 5 leaves
					' the ion-output options unchanged.
					If (Not (mstype = 2)) And ISelect Then
						If mstype = 1 Then
							optIonsOutput(1).Checked = True
						ElseIf mstype = 3 Then 
							optIonsOutput(2).Checked = True
						End If
					ElseIf AmountDef Then 
						optIonsOutput(4).Checked = True
						optIonsOutput(5).Checked = True
						optIonsOutput(6).Checked = True
					Else
						optIonsOutput(3).Checked = True
						optIonsOutput(0).Checked = True
					End If

					If mstype = 1 Then
						mSelectedSalinit = 1
						' Each pass takes text up to the next line break, and valu + 2 skips both
						' line-break characters; a remainder that is only ";" or blank ends the
						' loop.
						Do Until sdum1 = vbNullString
							valu = InStr(sdum1, vbNewLine)
							If valu > 0 Then
								sdum4 = Trim(Mid(sdum1, 1, valu))
							Else
								sdum4 = Trim(sdum1)
							End If
							If valu > 0 Then sdum1 = Mid(sdum1, valu + 2) Else sdum1 = vbNullString
							If Trim(sdum1) = ";" Or Trim(sdum1) = "" Then sdum1 = vbNullString
							' GetNextNameValue removes one pair per call from sdum4, so this loop
							' ends once the line is used up.
							Do Until sdum4 = vbNullString
								GetNextNameValue(sdum4, SaltName, SaltValue)
								valu = CheckIonName(SaltName)
								' A known ion goes to row valu - 1, column 1; names that match no
								' ion are ignored unless they are SPGRAVITY.
								If (Not (Trim(SaltName) = "")) And (valu > 0) Then
									If IsNumeric((SaltValue)) Then fpsIonAnalysis.ActiveSheet.SetText(valu - 1, 1, CStr(SaltValue))
								ElseIf (Trim(SaltName) = "SPGRAVITY") And IsNumeric((SaltValue)) Then 
									dblVal = MF_CDbl(SaltValue)
									' A zero or negative specific gravity clears the density box
									' instead of showing the value.
									If dblVal > 0 Then
										txtDensity.Text = CStr(SaltValue)
									Else
										txtDensity.Text = vbNullString
									End If
								End If
							Loop 
						Loop 
						tbsSalinityCalc.SelectedTab = tbsSalinityCalc.TabPages.Item(0)
					ElseIf mstype = 2 Then 
						mSelectedSalinit = 2
						sdum1 = Trim(sdum1)
						sdum3 = ""
						sdum2 = ""
						' The first pair is taken as TDS and the second as the solution's specific
						' gravity; only non-empty names and numeric values are checked.
						GetNextNameValue(sdum1, sdum3, SaltValue)
						If Not (Trim(sdum3) = "") And IsNumeric((SaltValue)) Then txtTDS.Text = CStr(SaltValue)
						GetNextNameValue(sdum1, sdum2, SaltValue)
						If Not (Trim(sdum2) = "") And IsNumeric((SaltValue)) Then txtSgOfSolution.Text = CStr(SaltValue)
						
						tbsSalinityCalc.SelectedTab = tbsSalinityCalc.TabPages.Item(1)
					ElseIf mstype = 3 Or mstype = 4 Or mstype = 5 Then 
						mSelectedSalinit = 3
						' Molalities are shown as they are, while mole and mass fractions are
						' scaled to percent, e.g. 0.25 becomes 25; Str adds a leading space before
						' positive numbers.
						If mstype = 3 Then
							mfac = 1
						Else
							mfac = 100
						End If
						Do Until sdum1 = vbNullString
							valu = InStr(sdum1, vbNewLine)
							If valu > 0 Then
								sdum4 = Trim(Mid(sdum1, 1, valu))
							Else
								sdum4 = Trim(sdum1)
							End If
							If valu > 0 Then sdum1 = Mid(sdum1, valu + 2) Else sdum1 = vbNullString
							If Trim(sdum1) = ";" Or Trim(sdum1) = "" Then sdum1 = vbNullString
							sdum2 = ""
							sdum3 = ""
							Do Until sdum4 = vbNullString
								GetNextNameValue(sdum4, sdum2, sdum3)
								valu = CheckSaltName(sdum2)
								If (Not (Trim(sdum2) = "")) And (valu > 0) Then
									If IsNumeric((sdum3)) Then
										dblVal = MF_CDbl(sdum3) * mfac
										fpsSaltAnalysis.ActiveSheet.SetText(valu - 1, 1, Str(dblVal))
									End If
								End If
							Loop 
						Loop 
						tbsSalinityCalc.SelectedTab = tbsSalinityCalc.TabPages.Item(2)
						If mstype = 3 Then
							OptMolality.Checked = True
						ElseIf mstype = 4 Then 
							OptMole.Checked = True
						ElseIf mstype = 5 Then 
							OptMass.Checked = True
						End If
					End If
				Else
					' The header was not found, so no salinity or inhibitor tab is considered
					' selected.
					mSelectedSalinit = 0
					mSelectedInhibt = 0
				End If
			Else
				mSelectedSalinit = 0
				mSelectedInhibt = 0
			End If
			mSalinitLoadMF = False
		End If
		
		If mInhibtLoadMF Then
			
			retval = "show inhibitor;"
            MFWin.MFCmdIn(retval, invcomp, sencoun)
			retval = MFWin.GetNewMFOutput(True, True)
			If invcomp = 0 Then
				ix = InStr(retval, "INHIBITOR INFO")
				If ix > 0 Then
					' Skips the 14-character header plus one separator character.
					CISalts = Mid(retval, ix + 15)

					' Each basis keyword found shortens the text and checks its option; if several
					' appear, the last one tested sets the final text start.
					slen = InStr(CISalts, "MASSFRACTIONS")
					If slen > 0 Then
						CISalts = Mid(CISalts, slen + 14)
						optBasis(1).Checked = True
					End If
					slen = InStr(CISalts, "MOLEFRACTIONS")
					If slen > 0 Then
						CISalts = Mid(CISalts, slen + 14)
						optBasis(2).Checked = True
					End If
					slen = InStr(CISalts, "VOLUMEFRACTIONS")
					If slen > 0 Then
						CISalts = Mid(CISalts, slen + 16)
						optBasis(3).Checked = True
					End If

					Do Until CISalts = vbNullString
						valu = InStr(CISalts, vbNewLine)
						If valu > 0 Then
							sdum4 = Trim(Mid(CISalts, 1, valu))
						Else
							sdum4 = Trim(CISalts)
						End If
						If valu > 0 Then CISalts = Mid(CISalts, valu + 2) Else CISalts = vbNullString
						If Trim(CISalts) = ";" Or Trim(CISalts) = "" Then CISalts = vbNullString
						SaltName = ""

						Do Until sdum4 = vbNullString
							GetNextNameValue(sdum4, SaltName, SaltValue)
							valu = CheckInhitName(SaltName)
							' The index from CheckInhitName (1 to 5) picks the matching
							' txtInhibitorValue box; a fraction such as 0.05 is shown as 5, and a
							' non-numeric value clears the box.
							If (Not (Trim(SaltName) = "")) And (valu > 0) Then
								If IsNumeric((SaltValue)) Then
									dblVal = MF_CDbl(SaltValue) * 100
									txtInhibitorValue(valu).Text = Str(dblVal)
								Else
									txtInhibitorValue(valu).Text = vbNullString
								End If
							End If
						Loop 

					Loop 
					' Nothing selected keeps tab 0 unless mClearSal is set; inhibitor mode 1 or a
					' pending clear forces tab 0.
					If mSelectedSalinit = 0 And mSelectedInhibt = 0 Then
						If Not mClearSal Then tbsInhibitorCalc.SelectedTab = tbsInhibitorCalc.TabPages.Item(0)
					ElseIf (mSelectedInhibt = 1) Or mClearInhibt Then 
						tbsInhibitorCalc.SelectedTab = tbsInhibitorCalc.TabPages.Item(0)
					End If
				End If
			End If

			' This final choice runs even when the command failed: mode 1 shows tab 0 and mode 2
			' shows tab 1, and mode 2 without salinity data also opens the second salinity tab on
			' a mass basis.
			If mSelectedInhibt = 0 Then
				If Not mClearSal Then tbsInhibitorCalc.SelectedTab = tbsInhibitorCalc.TabPages.Item(0)
			ElseIf mSelectedInhibt <= 2 Then 
				tbsInhibitorCalc.SelectedTab = tbsInhibitorCalc.TabPages.Item(mSelectedInhibt - 1)
				If (mSelectedSalinit = 0) And (mSelectedInhibt = 2) Then
					tbsSalinityCalc.SelectedTab = tbsSalinityCalc.TabPages.Item(1)
					OptMass.Checked = True
				End If
			End If

			mInhibtLoadMF = False
		End If
	End Sub

	''' <summary>
	''' Removes the first name/value pair from mLine and returns both trimmed. When neither side of
	''' the first space is a quote, the search jumps to the next space, so for "Comp A" 0.3 the name
	''' becomes Comp A and the value 0.3. A line with no space returns the whole line as both name
	''' and value and empties the line.
	''' </summary>
	Private Sub GetNextNameValue(ByRef mLine As String, ByRef SaltIonName As String, ByRef SaltIonValue As String)
		Dim i As Integer
        Dim fcLogicFirst As New VB6.FixedLengthString(1)
        Dim fcLogicSecond As New VB6.FixedLengthString(1)
		Dim nwsname As String

		i = InStr(mLine, " ")
		nwsname = ""
		If i > 0 Then
			fcLogicFirst.Value = UCase(Mid(mLine, i - 1, 1))
			fcLogicSecond.Value = UCase(Mid(mLine, i + 1, 1))
			If (Not (fcLogicFirst.Value = """")) And (Not (fcLogicSecond.Value = """")) Then i = InStr(i + 1, mLine, " ")
			If i > 0 Then nwsname = Trim(Mid(mLine, 1, i - 1))
			If i > 0 Then mLine = Trim(Mid(mLine, i))
			i = InStr(mLine, " ")
			If i > 0 Then
				SaltIonValue = Trim(Mid(mLine, 1, i - 1))
				mLine = Trim(Mid(mLine, i))
			Else
				SaltIonValue = Trim(Mid(mLine, 1))
				mLine = vbNullString
			End If
		Else
			nwsname = Trim(Mid(mLine, 1))
			SaltIonValue = Trim(Mid(mLine, 1))
			mLine = vbNullString
		End If
		' A quoted name loses its first and last characters.
		If (Mid(nwsname, 1, 1) = """") Then nwsname = Mid(nwsname, 2, Len(nwsname) - 2)
		SaltIonName = nwsname.Trim()
		SaltIonValue = SaltIonValue.Trim()
		i = Len(Trim(mLine))
		' A remainder of just ";" counts as the end of the line.
		If (Mid(mLine, 1, 1) = ";") And (i = 1) Then mLine = vbNullString
	End Sub
	
	''' <summary>
	''' Compares names without regard to case against CompName(1) to CompName(5); the first match
	''' wins and 0 means no match.
	''' </summary>
	Private Function CheckInhitName(ByRef InhNam As String) As Integer
		Dim i As Integer

		CheckInhitName = 0
		For i = 1 To 5
			If UCase(Trim(InhNam)) = UCase(CompName(i)) Then
				CheckInhitName = i
				Exit For
			End If
		Next i
	End Function
	
	''' <summary>
	''' Engine output names ions without charge signs, so they are compared against SignLessIon and
	''' not against the grid labels; 0 means unknown.
	''' </summary>
	Private Function CheckIonName(ByRef IonNam As String) As Integer
		Dim i As Integer

		CheckIonName = 0
		For i = 1 To MAXIONS
			If UCase(Trim(IonNam)) = UCase(SignLessIon(i)) Then
				CheckIonName = i
				Exit For
			End If
		Next i
	End Function
	
	''' <summary>
	''' Returns the 1-based position in SaltNameTotal, which is grid row plus one, or 0 when the
	''' name is not listed.
	''' </summary>
	Private Function CheckSaltName(ByRef SaltNam As String) As Integer
		Dim i As Integer

		CheckSaltName = 0
		For i = 1 To MAXSALTS
			If UCase(Trim(SaltNam)) = UCase(SaltNameTotal(i)) Then
				CheckSaltName = i
				Exit For
			End If
		Next i
	End Function
	
	
	''' <summary>
	''' Grid row k - 1 holds salt k; the ten literal rows line up with SaltNameTotal only when
	''' MAXSALTS is 10. Every amount cell is reset to "0".
	''' </summary>
	Private Sub UpdateSalt()
		Dim k As Integer

		fpsSaltAnalysis.ActiveSheet.SetText(0, 0, "NaCl")
		fpsSaltAnalysis.ActiveSheet.SetText(1, 0, "CaCl2")
		fpsSaltAnalysis.ActiveSheet.SetText(2, 0, "MgCl2")
		fpsSaltAnalysis.ActiveSheet.SetText(3, 0, "KCl")
		fpsSaltAnalysis.ActiveSheet.SetText(4, 0, "SrCl2")
		fpsSaltAnalysis.ActiveSheet.SetText(5, 0, "BaCl2")
		fpsSaltAnalysis.ActiveSheet.SetText(6, 0, "FeCl2")
		fpsSaltAnalysis.ActiveSheet.SetText(7, 0, "Na2SO4")
		fpsSaltAnalysis.ActiveSheet.SetText(8, 0, "NaHCO3")
		fpsSaltAnalysis.ActiveSheet.SetText(9, 0, "NaBr")
		
		SaltNameTotal(1) = "NaCl"
		SaltNameTotal(2) = "CaCl2"
		SaltNameTotal(3) = "MgCl2"
		SaltNameTotal(4) = "KCl"
		SaltNameTotal(5) = "SrCl2"
		SaltNameTotal(6) = "BaCl2"
		SaltNameTotal(7) = "FeCl2"
		SaltNameTotal(8) = "Na2SO4"
		SaltNameTotal(9) = "NaHCO3"
		SaltNameTotal(MAXSALTS) = "NaBr"

		For k = 1 To MAXSALTS
			fpsSaltAnalysis.ActiveSheet.SetText(k - 1, 1, "0")
		Next k
		
	End Sub
	
	''' <summary>
	''' The grid shows charged labels, while SignLessIon holds the same ions without signs for
	''' CheckIonName; rows 9 and MAXSALTS line up with indices MAXSALTS and MAXIONS only when those
	''' are 10 and 11.
	''' </summary>
	Private Sub UpdateIons()
		Dim k As Integer
		
		fpsIonAnalysis.ActiveSheet.SetText(0, 0, "Na+")
		fpsIonAnalysis.ActiveSheet.SetText(1, 0, "Ca++")
		fpsIonAnalysis.ActiveSheet.SetText(2, 0, "Mg++")
		fpsIonAnalysis.ActiveSheet.SetText(3, 0, "K+")
		fpsIonAnalysis.ActiveSheet.SetText(4, 0, "Sr++")
		fpsIonAnalysis.ActiveSheet.SetText(5, 0, "Ba++")
		fpsIonAnalysis.ActiveSheet.SetText(6, 0, "Fe++")
		fpsIonAnalysis.ActiveSheet.SetText(7, 0, "Cl-")
		fpsIonAnalysis.ActiveSheet.SetText(8, 0, "SO4--")
		fpsIonAnalysis.ActiveSheet.SetText(9, 0, "HCO3-")
		fpsIonAnalysis.ActiveSheet.SetText(MAXSALTS, 0, "Br-")
		
		SignLessIon(1) = "Na"
		SignLessIon(2) = "Ca"
		SignLessIon(3) = "Mg"
		SignLessIon(4) = "K"
		SignLessIon(5) = "Sr"
		SignLessIon(6) = "Ba"
		SignLessIon(7) = "Fe"
		SignLessIon(8) = "Cl"
		SignLessIon(9) = "SO4"
		SignLessIon(MAXSALTS) = "HCO3"
		SignLessIon(MAXIONS) = "Br"
		
		For k = 1 To MAXIONS
			fpsIonAnalysis.ActiveSheet.SetText(k - 1, 1, "0")
		Next k
	End Sub
	
	''' <summary>
	''' Any non-zero invcomp, including negative, is treated as failure here: the engine output is
	''' shown and False is returned.
	''' </summary>
	Private Function DefineComponent(ByRef CompName As String) As Boolean
		Dim encont, invcomp As Integer
		Dim retval As String

		DefineComponent = True

		retval = "component " & Chr(34) & CompName & Chr(34) & ";"
		Cursor = System.Windows.Forms.Cursors.WaitCursor
		MFWin.MFCmdIn(retval, invcomp, encont)
		Cursor = System.Windows.Forms.Cursors.Default

		If invcomp Then
			MsgBox(Trim(MFWin.GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, "Multiflash Error")
			DefineComponent = False
		End If
	End Function
	
	''' <summary>
	''' An empty or non-numeric water entry returns True without sending any command.
	''' </summary>
	Private Function DefineWater() As Boolean
		Dim encont, invcomp, i As Integer
		Dim retval, AuxCasNo As String
		Dim AmountWater As Double
		Dim WatVal As String
		Dim WatCompName As String

		WatVal = Trim(txtWater.Text)
		DefineWater = True

		If WatVal = vbNullString Or Not IsNumeric(WatVal) Then
			GoTo DeFiEnd
		End If
		' Water is added once per WaterExists flag, and also to the active stream type when one
		' exists; a negative invcomp is only a warning and the amount is still sent.
		If Not WaterExists Then
			retval = "component water;"
			Cursor = System.Windows.Forms.Cursors.WaitCursor
            MFWin.MFCmdIn(retval, invcomp, encont)
			AuxCasNo = ""
            If MFWin.GetActiveStreamType(AuxCasNo) Then
                MFWin.AddCompToCurrStreamType("Water")
            End If
			Cursor = System.Windows.Forms.Cursors.Default
			If invcomp > 0 Then
				MsgBox(Trim(MFWin.GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, "Multiflash Error")
				DefineWater = False
				GoTo DeFiEnd
			ElseIf invcomp < 0 Then 
				MsgBox(Trim(MFWin.GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, "Multiflash Warning")
				DefineWater = True
			End If
			WaterExists = True
		End If
		
		WatCompName = ""
		' The water component is looked up by its CAS registry number, so the amount command uses
		' whatever name the engine gave it.
		AuxCasNo = "007732-18-5"

        If MFWin.ComponentExists(AuxCasNo, i, WatCompName) Then
			AmountWater = MFWin.MF_CDbl(WatVal)
			retval = "amount " & Chr(34) & WatCompName & Chr(34) & " " & Str(AmountWater) & ";"
			Cursor = System.Windows.Forms.Cursors.WaitCursor
			MFWin.MFCmdIn(retval, invcomp, encont)
			Cursor = System.Windows.Forms.Cursors.Default
			If invcomp Then
				MsgBox(Trim(MFWin.GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, "Multiflash Error")
				DefineWater = False
			End If
		Else
			MsgBox(Trim(MFWin.GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, "Multiflash Error")
			DefineWater = False
		End If
DeFiEnd: 
	End Function
	
	''' <summary>
	''' Enables or disables the five inhibitor inputs and shows their labels and lblPerOfWater in
	''' one of two OLE colour values.
	''' </summary>
	Private Sub EnablePerOfWater(ByRef State As Boolean)
		Dim k As Integer
		Dim lstate As Object
		
		If State Then
			lstate = &H80000005
		Else
			lstate = &H808000
		End If
		 
		For k = 1 To 5
			txtInhibitorValue(k).Enabled = State
			lblInhibitorName.Item(k).ForeColor = System.Drawing.ColorTranslator.FromOle(lstate)
		Next k
		
		lblPerOfWater.ForeColor = System.Drawing.ColorTranslator.FromOle(lstate)
	End Sub
	
	
	''' <summary>
	''' Only errors 13611 and 13612 return True; errors 495 and 398 get their own messages, and
	''' other output containing *** is shown, all returning False. Output without *** returns False
	''' silently.
	''' </summary>
	Private Function CheckError() As Boolean
        Dim [cStr] As String
        Dim imci As Integer

        CheckError = False
        [cStr] = MFWin.GetNewMFOutput(True, True)
        imci = InStr([cStr], "***")
        If imci > 0 Then
            [cStr] = Trim(Mid([cStr], imci))
            If InStr([cStr], "*** ERROR   13611 ***") Or InStr([cStr], "*** ERROR   13612 ***") Then
                MsgBox([cStr], MsgBoxStyle.Exclamation, "Multiflash")
                CheckError = True

            ElseIf InStr([cStr], "*** ERROR     495 ***") Then
                MsgBox("No salt component present in the mixture, ionic concentrations cannot be defined", MsgBoxStyle.Exclamation, "Multiflash")

            ElseIf InStr([cStr], "*** ERROR     398 ***") Then
                MsgBox("No water is present in the mixture so ionic concentrations cannot be defined", MsgBoxStyle.Exclamation, "Multiflash")
            Else
                MsgBox([cStr], MsgBoxStyle.Exclamation, "Multiflash")

            End If
        End If
    End Function
End Class
