' Reads the current PVT analysis setup back from the MF command interpreter and loads it into one
' of two analysis forms, chosen by nParaffins. It sends show commands through MFCmdIn, collects
' each listing with GetNewMFOutput, and locates each section with SearchAKeyword. List sections
' give a count on the keyword line and the values on the lines that follow, several to a line.
' Parsed values go into shared arrays such as gComponents, FluidAmount, ParaffinAmount, GasAmount,
' PseudoAmounts and the cut arrays, and into shared flags such as grPVTParaFraction,
' grPVTAmountUnit and grPVTAmountUnitParaf. The form's totals, selected tab and enabled states are
' then set from them. The form is held as Object, so its members are late-bound, which needs
' Option Strict Off.
Option Strict Off
Option Explicit On
Partial Module PVTLab
	''' <summary>
	''' nParaffins picks the form. True fills frmPVTLabFluidAnalysisNPar and takes the n-paraffin
	''' branches below; False fills frmPVTLabFluidAnalysis. The value is only read here, never
	''' assigned.
	''' </summary>
	Public Sub GetPVTAnalysisInfo2(ByRef nParaffins As Boolean)
		Dim nTickIndexLiq As Integer
		Dim nMeth As Integer
		Dim nUnits As Integer
		Dim nmon As Integer
		Dim nStartIdx As Integer
		Dim nelems As Object
		Dim inext As Integer
		Dim Ndata As Double
		Dim Simulation As Boolean
		Dim j As Integer
		Dim nComp As Integer
		Dim nScnIdx As Integer
		Dim nCut As Integer
		Dim nAmts As Integer
		Dim nAmtsNPara As Integer
		Dim nTries As Object
		Dim sListItems As String
		Dim stemp As Object
		Dim TFrom As String
		Dim rtemp(4) As Double
		Dim rTotAmts(4) As Double
		Dim ParaffinTempStorage(4) As Double
		' Scratch buffer reused by every list section below, filled from index 1. Its upper bound
		' of 296 limits how many tokens one section can hold.
		Dim nstr(296) As Object
		Dim AmountUnit As String = ""
		Dim nIndex As Integer
		Dim sToken As String
        Dim ExistingComp As String = ""
        Dim bExists As Boolean
		Dim frm As Object
		Dim AnalysisTBPSim As Boolean
		Dim NumLiqComps As Integer
		Dim nNumParaffinComps As Integer
		Dim nNumGasComps As Integer
		Dim nScn As Integer
        Dim WhiteStr As String
        Dim ListOutput As String

        ' These flags start cleared. Simulation turns True once any total-fluid or n-paraffin
        ' amounts are read. AnalysisTBPSim is True only for the plain form when its tab index 2 is
        ' selected on entry. Together they gate writes to many controls through the test
        ' Simulation Or Not AnalysisTBPSim.
        grPVTParaFraction = False
        Simulation = False
        AnalysisTBPSim = False
        Dim SearchString As String
        Dim TempStr As String = ""
        If nParaffins Then
            frm = frmPVTLabFluidAnalysisNPar
        Else
            frm = frmPVTLabFluidAnalysis
            If frm.tbsPVTAnalysis.SelectedIndex = 2 Then AnalysisTBPSim = True
        End If

        ' Get the existing gComponents and corresponding gFluidAmount
        SearchString = "show puredata;"
        ' Each query is sent through MFCmdIn and its listing collected with GetNewMFOutput before
        ' the next query goes out. The puredata listing is checked only for the text DBank(2), to
        ' set the data source combo.
        MFCmdIn(SearchString, nMeth, nUnits)
        ListOutput = GetNewMFOutput(True, True)
        ' Find out about the datasource type Pure/chardata (fluid properties)
        If InStr(ListOutput, DBank(2)) > 0 Then
            frm.cboDataSource.SelectedIndex = 1
        Else
            frm.cboDataSource.SelectedIndex = 0
        End If
        SearchString = "show chardata;"
        MFCmdIn(SearchString, nMeth, nUnits)
        ListOutput = GetNewMFOutput(True, True)
        ' Every keyword search from here down parses this pvtanalysis listing.
        SearchString = "show pvtanalysis;"
        MFCmdIn(SearchString, nMeth, nUnits)
        ListOutput = GetNewMFOutput(True, True)

        ' SearchAKeyword puts the rest of the keyword's line in TempStr. GetNextValue then takes
        ' tokens from it one at a time, so successive calls read successive fields of the same
        ' line.
        nStartIdx = SearchAKeyword(ListOutput, "METHOD:", TempStr, 1)
        sToken = GetNextValue(TempStr)

        ' Only the token INFOANAL1, compared without case, selects the first method. Any other
        ' token, including an empty one when the keyword is absent, selects index 1.
        If UCase(sToken) = "INFOANAL1" Then
            frm.cboAnalMethod.SelectedIndex = 0 ' GC/TBP
        Else
            frm.cboAnalMethod.SelectedIndex = 1 ' Distillation
        End If

        ' The n-paraffin form always uses index 1 and hides the method choice, overriding what was
        ' just read.
        If nParaffins Then
            frm.cboAnalMethod.SelectedIndex = 1
            frm.cboAnalMethod.Visible = False
        End If

		nStartIdx = SearchAKeyword(ListOutput, "MOLECULAR WEIGHT:", TempStr, 1)
		sToken = GetNextValue(TempStr)

        ' The first token is the basis and the second the value. An unknown or missing basis falls
        ' back to the stock-tank option.
        If UCase(sToken) = "FLUID" Then
            frm.optTotLiq.Checked = True
		ElseIf UCase(sToken) = "FRACTION" Then 
			frm.optHeavSCN.Checked = True
        Else
            frm.optSTOil.Checked = True
        End If

        sToken = GetNextValue(TempStr)

        ' Non-empty values pass through MF_CStr before display; an empty token leaves the text box
        ' blank.
        If Len(sToken) Then sToken = MF_CStr(sToken)
        frm.txtMW.Text = sToken
        nStartIdx = SearchAKeyword(ListOutput, "SPECIFIC GRAVITY:", TempStr, 1)
        stemp = GetNextValue(TempStr)

        ' The value token is read before the basis is tested, so the warning below can depend on
        ' whether a gravity was actually given.
        sToken = GetNextValue(TempStr)
        ' A FLUID basis for gravity checks the stock-tank option. The message box appears only
        ' when a value comes with it.
        If UCase(stemp) = "FLUID" Then
            frm.optSgSTOil.Checked = True
            If Len(sToken) Then
                WhiteStr = "Specific gravity specified for total liquid will be treated" & vbCr & "as SG for the liquid at stock tank condition"
                MsgBox(WhiteStr, MsgBoxStyle.Exclamation, "PVT analysis")
            End If
        Else
            If UCase(stemp) = "FRACTION" Then
                frm.optSgHeavSCN.Checked = True
            Else
                frm.optSgSTOil.Checked = True
            End If
        End If

        If Len(sToken) Then sToken = MF_CStr(sToken)
        frm.txtSG.Text = sToken

        ' Check if SG units if given is API
        sToken = GetNextValue(TempStr)

        ' A third token of APISG, in any case, checks the API box. The box is not unchecked here.
        If Len(sToken) Then
            If sToken.ToUpper() = "APISG" Then
                frm.chkAPIdeg.checked = True
            End If
        End If

        ' Search the existing fluid components
        nStartIdx = SearchAKeyword(ListOutput, "COMPONENTS IN FLUID:", TempStr, 1)
        ' The keyword line holds the component count. The names follow on the next lines, several
        ' to a line, and are read until that many have been collected.
        nelems = CInt(TempStr)

        nComp = 0
        sToken = vbNullString

        Do While nComp < nelems

            ' Later passes set nStartIdx to the CR found here, so reading starts two characters
            ' on, past CR and LF, and stops before the next CR. With a CR at 100 and the next at
            ' 130, Mid(ListOutput, 102, 28) takes positions 102 to 129. When no further CRLF
            ' exists, the rest of the listing is taken.
            inext = InStr(nStartIdx + 1, ListOutput, vbCrLf)

            If inext > 0 Then
                TempStr = Trim(Mid(ListOutput, nStartIdx + 2, inext - nStartIdx - 2))
            Else
                TempStr = Trim(Mid(ListOutput, nStartIdx + 2))
            End If


            Do While TempStr <> vbNullString
                ' stemp keeps the token read before the current one, so after the inner loop it
                ' holds the second-to-last token of the line.
                stemp = sToken
                ' There may not be enough space, get the next component
                sToken = GetNextComponent(TempStr)

                ' A name wrapped in double quotes is stored without its first and last characters.
                If Mid(sToken, 1, 1) = """" Then sToken = Mid(sToken, 2, Len(sToken) - 2)
                nComp = nComp + 1
                nstr(nComp) = sToken
            Loop

            ' When that second-to-last token is the ellipsis marker, the count is cut to the names
            ' read so far and reading stops, even if fewer than the declared count were listed.
            If stemp = "..." Then
                nelems = nComp
                Exit Do
            End If

            nStartIdx = inext
        Loop

        ' Check if there is a range uncovered
        For nComp = 1 To nelems

            If nstr(nComp) = "..." Then ' There is a uncovered range

                ' nScn indexes the name before the marker and stemp holds the name after it. For
                ' C7, ..., C12 the gap is filled with C8 to C12, starting at the marker's own
                ' slot. The count becomes the index of C12, so names that followed C12 in the list
                ' are no longer counted.
                nScn = nComp - 1
                sToken = nstr(nScn)
                stemp = nstr(nComp + 1)

                If UCase(Mid(sToken, 1, 1)) = "C" Then ' There are some scn components

                    If IsNumeric(Mid(sToken, 2)) Then ' Read the integer value of scn

                        nScnIdx = Mid(sToken, 2)
                        ' Check whether the read scn are within the range of gComponents().
                        ' nScnIdx may be out of this range if the database uses some other names
                        ' C20, C22. When sista assumes that the uncovered scn fall within the
                        ' pure components but these do not exist as fractions in gComponents().
                        If nScnIdx >= 5 And nScnIdx <= LAST_SCN Then
                            sToken = vbNullString
                            ' The loop stops when the generated name equals the upper-cased name
                            ' after the marker, or when nScn reaches MAXCOMPONENTS; names past
                            ' MAXCOMPONENTS are not stored. Because of the Exit For, only the
                            ' first marker is expanded.
                            Do Until UCase(stemp) = sToken Or nScn >= MAXCOMPONENTS  ' Add scn components in the uncovered range
                                nScn = nScn + 1 ' Increment scn
                                nScnIdx = nScnIdx + 1
                                sToken = "C" & nScnIdx
                                If nScn <= MAXCOMPONENTS Then

                                    nstr(nScn) = sToken
                                End If
                            Loop
                            nelems = nScn
                            Exit For
                        Else
                            ' When the name before the marker is not a plain SCN from 5 to
                            ' LAST_SCN, no range is generated. The marker's slot takes the
                            ' following name and the count drops by one.
                            nstr(nComp) = stemp
                            nelems = nelems - 1
                            Exit For
                        End If
                    Else ' User component like C30H36 defined in gComponents
                        nstr(nComp) = stemp
                        nelems = nelems - 1
                        Exit For
                    End If
                Else ' User components in the gComponents
                    nstr(nComp) = stemp
                    nelems = nelems - 1
                    Exit For
                End If
            End If
        Next

        ' Copies the parsed names into gComponents from slot 1. A "*" placeholder and every slot
        ' past the count become Nothing, so names from an earlier fluid do not linger.
        nScn = 1
        For nComp = 1 To MAXCOMPONENTS

            If nScn <= nelems Then

                If nstr(nScn) = "*" Then
                    gComponents(nComp) = Nothing
                Else
                    gComponents(nComp) = CStr(nstr(nScn))
                End If

                nScn = nScn + 1
            Else
                gComponents(nComp) = Nothing
            End If
        Next

        ' Search the fluid component amounts
        nStartIdx = SearchAKeyword(ListOutput, "AMOUNTS OF TOTAL FLUID COMPONENTS:", TempStr, 1)
        ' Any positive amount count marks this as a simulation case. That later lets the
        ' simulation-related fields be filled even when the TBP simulation tab was selected.
        nTries = Val(TempStr)

        If nTries > 0 Then
            Simulation = True
        End If

        nComp = 0

        Do While nComp < nTries

            inext = InStr(nStartIdx + 1, ListOutput, vbCrLf)

            If inext > 0 Then
                TempStr = Trim(Mid(ListOutput, nStartIdx + 2, inext - nStartIdx - 2))
            Else
                TempStr = Trim(Mid(ListOutput, nStartIdx + 2))
            End If


            Do While TempStr <> vbNullString
                nComp = nComp + 1
                sToken = GetNextValue(TempStr)

                ' A "*" or empty token leaves the slot Nothing, so it adds nothing to the totals
                ' summed further down.
                If sToken = "*" Or Len(sToken) = 0 Then
                    nstr(nComp) = Nothing
                Else
                    nstr(nComp) = MF_CStr(sToken)
                End If
            Loop

            nStartIdx = inext
        Loop
        ' FluidAmount is rewritten over all MAXCOMPONENTS slots, slot n taking the nth amount
        ' read. Slots past the count become Nothing.
        nScn = 1
        For nComp = 1 To MAXCOMPONENTS

            If nScn <= nTries Then
                sListItems = nstr(nScn)
                nScn = nScn + 1
            Else
                sListItems = Nothing
            End If

            FluidAmount(nComp) = sListItems
        Next

        ' Search the n-paraffin amounts
        nStartIdx = SearchAKeyword(ListOutput, "AMOUNTS OF N-PARAFFIN IN STO:", TempStr, 1)
        ' Amounts in stock-tank oil take priority. The fractions section is consulted only when no
        ' positive amount count was found, and grPVTParaFraction records which of the two was
        ' used.
        nAmtsNPara = Val(TempStr)
        ' Default only. It survives on the paraffin form only when a fraction unit matches neither
        ' InputUnits entry; every other unit path below sets it again.
        grPVTAmountUnitParaf = True

        If nAmtsNPara <= 0 Then
            ' Search the n-paraffin fractions
            nStartIdx = SearchAKeyword(ListOutput, "FRACTIONS OF N-PARAFFIN COMPONENTS:", TempStr, 1)
            nAmtsNPara = Val(TempStr)

            If nAmtsNPara > 0 Then grPVTParaFraction = True
        Else
            grPVTParaFraction = False
        End If

        If nAmtsNPara > 0 Then ' It is processed same as fluid components/amounts
            Simulation = True
            nComp = 0

            ' Same line-by-line reading as for fluid amounts, continuing from whichever of the two
            ' keywords supplied the count.
            Do While nComp < nAmtsNPara

                inext = InStr(nStartIdx + 1, ListOutput, vbCrLf)


                If inext > 0 Then
                    TempStr = Trim(Mid(ListOutput, nStartIdx + 2, inext - nStartIdx - 2))
                Else
                    TempStr = Trim(Mid(ListOutput, nStartIdx + 2))
                End If


                Do While TempStr <> vbNullString
                    nComp = nComp + 1
                    sToken = GetNextValue(TempStr)

                    If sToken = "*" Or Len(sToken) = 0 Then
                        nstr(nComp) = Nothing
                    Else
                        nstr(nComp) = MF_CStr(sToken)
                    End If
                Loop

                nStartIdx = inext

            Loop

            ' ParaffinAmount is refilled only when n-paraffin values were found; otherwise it
            ' keeps what it held before this call.
            nScn = 1
            For nComp = 1 To MAXCOMPONENTS

                If nScn <= nAmtsNPara Then
                    sListItems = nstr(nScn)
                    nScn = nScn + 1
                Else
                    sListItems = Nothing
                End If

                ParaffinAmount(nComp) = sListItems
            Next
        End If

		' Search the fluid component amounts units
		nStartIdx = SearchAKeyword(ListOutput, "UNITS FOR TOTAL FLUID AMOUNTS:", TempStr, 1)
		sToken = Trim(TempStr)
		
		Call CheckUnitAmounts(sToken, AmountUnit, IndUnitLiqAmt, ListUnitAmt)
		
		' CheckUnitAmounts fills AmountUnit from the unit text. If InputUnits(2) equals AmountUnit
		' followed by " %", ignoring case, all four liquid separator combos get index 1 and
		' grPVTAmountUnit is cleared. Any other unit selects index 0 and sets the flag.
		If UCase(InputUnits(2)) = UCase(AmountUnit) & " %" Then
			For j = 1 To 4
				With frm
                    .cboSeparatorLiquid(j).SelectedIndex = 1
                End With

                grPVTAmountUnit = False
            Next j
        Else
            For j = 1 To 4
                With frm
                    .cboSeparatorLiquid(j).SelectedIndex = 0
                End With

                grPVTAmountUnit = True
            Next j
        End If

        ' On the paraffin form the n-paraffin amount units are checked first, and the fraction
        ' units only when no amount unit is listed.
        If nParaffins Then

            nStartIdx = SearchAKeyword(ListOutput, "UNITS FOR N-PARAFFIN AMOUNTS IN STO:", TempStr, 1)
            sToken = Trim(TempStr)

            If Trim(sToken) <> "" Then
                Call CheckUnitAmounts(sToken, AmountUnit, IndUnitLiqAmt, ListUnitAmt)

                If UCase(InputUnits(2)) = UCase(AmountUnit) & " %" Then
                    ' Step 2 sets only combos 1 and 3. These match the columns that hold
                    ' n-paraffin amount totals further down, while fractions use 2 and 4. The flag
                    ' follows the same match rule as the liquid units.
                    For j = 1 To 3 Step 2
                        With frm
                            .cboSeparatorPara(j).SelectedIndex = 1
                        End With

                        grPVTAmountUnitParaf = False
                    Next j
                Else
                    For j = 1 To 3 Step 2
                        With frm
                            .cboSeparatorPara(j).SelectedIndex = 0
                        End With

                        grPVTAmountUnitParaf = True
                    Next j
                End If

                ' An amount unit means amount input, so the fraction flag is cleared even if a
                ' fraction count was found earlier.
                grPVTParaFraction = False
            Else
                ' Check for the units of n-paraffin fraction
                nStartIdx = SearchAKeyword(ListOutput, "UNITS FOR N-PARAFFIN FRACTIONS:", TempStr, 1)
                sToken = Trim(TempStr)

                If Trim(sToken) <> "" Then
                    grPVTParaFraction = True
                    Call CheckUnitAmounts(sToken, AmountUnit, IndUnitLiqAmt, ListUnitAmt)

                    If UCase(InputUnits(2)) = UCase(AmountUnit) & " %" Then
                        ' For fractions, the labels at positions 2 and 4 show the matching
                        ' InputFracUnits text. A unit that matches neither InputUnits entry leaves
                        ' the labels and grPVTAmountUnitParaf as they were.
                        frm.lblParaffin(2).Text = InputFracUnits(2)
                        frm.lblParaffin(4).Text = InputFracUnits(2)

                        grPVTAmountUnitParaf = False

                    ElseIf UCase(InputUnits(1)) = UCase(AmountUnit) & " %" Then
                        frm.lblParaffin(2).Text = InputFracUnits(1)
                        frm.lblParaffin(4).Text = InputFracUnits(1)

                        grPVTAmountUnitParaf = True

                    End If
                Else
                    ' With neither unit keyword present, the n-paraffin input is treated as
                    ' amounts with the default unit combo.
                    grPVTParaFraction = False
                    grPVTAmountUnitParaf = True
                    For j = 1 To 3 Step 2
                        With frm
                            .cboSeparatorPara(j).SelectedIndex = 0
                        End With
                    Next
                End If
            End If
        Else
            ' The plain form has no n-paraffin input, so both flags are cleared whatever was
            ' parsed above.
            grPVTParaFraction = False
            grPVTAmountUnitParaf = False
        End If

        ' Search the number and starting scn for plus fraction components
        nStartIdx = SearchAKeyword(ListOutput, "START PSEUDOCOMPONENTS AT SCN:", TempStr, 1)
        sToken = Trim(TempStr)

        ' With no start SCN given, the first component named C followed by a number is used; for
        ' N2, CO2, C1, C2 it picks C1. If none exists the field stays blank.
        If Len(sToken) = 0 Then
            For j = 1 To MAXCOMPONENTS

                If UCase(Mid(gComponents(j), 1, 1)) = "C" Then
                    If IsNumeric(Mid(gComponents(j), 2)) Then
                        sToken = gComponents(j)
                        Exit For
                    End If
                End If
            Next j
        End If

        ' The start field is left untouched only when the TBP simulation tab was selected and no
        ' amounts were read. The same guard recurs below for the other simulation-related fields.
        If (Simulation Or Not AnalysisTBPSim) Then frm.txtStartComp.Text = sToken

        nStartIdx = SearchAKeyword(ListOutput, "START N-PARAFFIN PSEUDOCOMPONENTS AT SCN:", TempStr, 1)
        sToken = Trim(TempStr)

        ' N6 is the start for n-paraffin pseudocomponents when none is listed.
        If Len(sToken) = 0 Then sToken = "N6"

        If (Simulation Or Not AnalysisTBPSim) Then frm.txtStartNPComp.Text = sToken

        nStartIdx = SearchAKeyword(ListOutput, "NUMBER OF PSEUDOCOMPONENTS FOR PLUS FRACTION:", TempStr, 1)
        sToken = Trim(TempStr)

        If Len(sToken) = 0 Then sToken = 15
        If (Simulation Or Not AnalysisTBPSim) Then frm.NUpDnNoOfComp.Value = CDbl(sToken)

        nCut = CInt(sToken)
        ' ReDim without Preserve resets PseudoAmounts to nCut+1 empty slots; the fill below uses
        ' slots 1 to nCut.
        ReDim PseudoAmounts(nCut)

        ' nTries reads the count from the same text. When the keyword was missing it is 0 while
        ' nCut is 15, so no cut values are read and the user-defined cuts box ends up unchecked.
        nTries = Val(TempStr)

        ' Search the number of pseudocomponents for plus fraction
        nComp = 0
        bExists = True

        Do While nComp < nTries

            inext = InStr(nStartIdx + 1, ListOutput, vbCrLf)


            If inext > 0 Then
                TempStr = Trim(Mid(ListOutput, nStartIdx + 2, inext - nStartIdx - 2))
            Else
                TempStr = Trim(Mid(ListOutput, nStartIdx + 2))
            End If


            Do While TempStr <> vbNullString
                nComp = nComp + 1
                sToken = GetNextValue(TempStr)

                ' A single non-numeric or empty cut value marks the whole list as absent through
                ' bExists.
                If IsNumeric(sToken) And Len(sToken) > 0 Then
                    nstr(nComp) = MF_CStr(sToken)
                Else
                    nstr(nComp) = Nothing
                    bExists = False
                End If
            Loop

            nStartIdx = inext
        Loop

        ' The grid is set up for nCut rows before PseudoAmounts is filled. It is called with 0
        ' here and with 1 in the n-paraffin pass below, each time with that pass's nCut.
        Call SetGridForPseudoComponents(nParaffins, 0, nCut)

        ' Cut values are kept only if at least one was read and all were numeric. Otherwise every
        ' slot is emptied and the user-defined cuts box at index 0 is unchecked.
        If nComp = 0 Or Not (bExists) Then

            For nComp = 1 To nCut
                PseudoAmounts(nComp) = Nothing
            Next nComp

            frm.cbxUserDefCuts(0).CheckState = System.Windows.Forms.CheckState.Unchecked
        Else

            For nComp = 1 To nCut
                PseudoAmounts(nComp) = nstr(nComp)
            Next nComp

            frm.cbxUserDefCuts(0).CheckState = System.Windows.Forms.CheckState.Checked
        End If


        ' Search the number of n-paraffin pseudocomponents for plus fraction
        nStartIdx = SearchAKeyword(ListOutput, "NUMBER OF N-PARAFFIN PSEUDOCOMPONENTS FOR PLUS FRACTION:", TempStr, 1)
        sToken = Trim(TempStr)

        ' Unlike the plus-fraction count, a zero or negative n-paraffin count is also replaced by
        ' 15.
        If Len(sToken) = 0 Then
            sToken = 15
        ElseIf CInt(sToken) <= 0 Then
            sToken = 15
        End If

        If (Simulation Or Not AnalysisTBPSim) Then frm.NUpDnNoOfNPComp.Value = sToken

        nCut = CInt(sToken)
        ReDim PseudoAmountsNPara(nCut)

        nTries = Val(TempStr)

        nComp = 0
        bExists = True

        Do While nComp < nTries

            inext = InStr(nStartIdx + 1, ListOutput, vbCrLf)

            If inext > 0 Then
                TempStr = Trim(Mid(ListOutput, nStartIdx + 2, inext - nStartIdx - 2))
            Else
                TempStr = Trim(Mid(ListOutput, nStartIdx + 2))
            End If


            Do While TempStr <> vbNullString
                nComp = nComp + 1
                sToken = GetNextValue(TempStr)

                If IsNumeric(sToken) And Len(sToken) > 0 Then
                    nstr(nComp) = MF_CStr(sToken)
                Else
                    nstr(nComp) = Nothing
                    bExists = False

                End If
            Loop

            nStartIdx = inext
        Loop

        Call SetGridForPseudoComponents(nParaffins, 1, nCut)

        ' Same rule as for the plus-fraction cuts, applied to PseudoAmountsNPara and checkbox
        ' index 1.
        If (nComp = 0 Or Not (bExists)) Then

            For nComp = 1 To nCut

                PseudoAmountsNPara(nComp) = Nothing
            Next nComp

            frm.cbxUserDefCuts(1).CheckState = System.Windows.Forms.CheckState.Unchecked

        Else

            For nComp = 1 To nCut

                PseudoAmountsNPara(nComp) = nstr(nComp)
            Next nComp

            frm.cbxUserDefCuts(1).CheckState = System.Windows.Forms.CheckState.Checked

        End If

        ' The estimate option is cleared first. It ends checked only when a resin or asphaltene
        ' value below is "*" or the estimation keyword reads ESTIMATE.
        frm.optEstimateSARA.CheckState = 0

        nStartIdx = SearchAKeyword(ListOutput, "SARA ANALYSIS:", TempStr, 1)
        ' The SARA line lists saturates, aromatics, resins and asphaltenes in that order, each
        ' taken by its own GetNextValue call. The tokens are consumed even when the guard skips
        ' the display, so the order stays aligned.
        sToken = GetNextValue(TempStr)


        If (Simulation Or Not AnalysisTBPSim) Then
            If sToken = "*" Or Len(sToken) = 0 Then
                frm.txtSaturates.Text = Nothing
            Else
                frm.txtSaturates.Text = MF_CStr(sToken)
            End If
        End If

        sToken = GetNextValue(TempStr)

        If (Simulation Or Not AnalysisTBPSim) Then
            If sToken = "*" Or Len(sToken) = 0 Then
                frm.txtAromatics.Text = Nothing
            Else
                frm.txtAromatics.Text = MF_CStr(sToken)
            End If
        End If

        sToken = GetNextValue(TempStr)
        If (Simulation Or Not AnalysisTBPSim) Then

            ' Only a "*" resin or asphaltene value turns the estimate option on; an empty token
            ' just leaves the box blank.
            If sToken = "*" Then

                frm.txtResins.Text = Nothing

                frm.optEstimateSARA.Checked = 1
            Else
                If Len(sToken) Then sToken = MF_CStr(sToken)
                frm.txtResins.Text = sToken
            End If
        End If

        sToken = GetNextValue(TempStr)
        If (Simulation Or Not AnalysisTBPSim) Then
            If sToken = "*" Then
                frm.txtAsphaltenes.Text = Nothing
                frm.optEstimateSARA.Checked = 1
            Else
                If Len(sToken) Then sToken = MF_CStr(sToken)
                frm.txtAsphaltenes.Text = sToken
            End If
        End If


        nStartIdx = SearchAKeyword(ListOutput, "SARA ANALYSIS ESTIMATION:", TempStr, 1)
        sToken = Trim(TempStr)
        If (Simulation Or Not AnalysisTBPSim) Then If UCase(sToken) = "ESTIMATE" Then frm.optEstimateSARA.Checked = 1

        'Get The Amount Of Gas Components
        nStartIdx = SearchAKeyword(ListOutput, "AMOUNTS OF GAS COMPONENTS:", TempStr, 1)
        ' nAmts also decides the tab chosen near the end, where zero means no gas analysis was
        ' given.
        nAmts = CInt(Val(TempStr))

        nComp = 0

        Do While nComp < nAmts

            inext = InStr(nStartIdx + 1, ListOutput, vbCrLf)

            If inext > 0 Then
                TempStr = Trim(Mid(ListOutput, nStartIdx + 2, inext - nStartIdx - 2))
            Else
                TempStr = Trim(Mid(ListOutput, nStartIdx + 2))
            End If


            Do While TempStr <> vbNullString
                nComp = nComp + 1
                sToken = GetNextValue(TempStr)

                If sToken = "*" Or sToken = vbNullString Then
                    nstr(nComp) = Nothing
                Else
                    nstr(nComp) = MF_CStr(sToken)
                End If
            Loop

            nStartIdx = inext
        Loop

        ' Set the amounts of gas components
        nScn = 1

        ' GasAmount gets the same slot-by-slot refill as FluidAmount.
        For nComp = 1 To MAXCOMPONENTS

            If nScn <= nAmts Then
                sListItems = nstr(nScn)
                nScn = nScn + 1
            Else
                sListItems = Nothing
            End If

            GasAmount(nComp) = sListItems
        Next

        nStartIdx = SearchAKeyword(ListOutput, "UNITS FOR GAS AMOUNTS:", TempStr, 1)
        sToken = Trim(TempStr)
        ' Gas units are compared with InputUnits(1), not InputUnits(2) as for liquids. The
        ' paraffin form keeps its gas unit combos at positions 3 and 4, the plain form at 2 and 4.
        Call CheckUnitAmounts(sToken, AmountUnit, IndUnitGasAmt, ListUnitAmt)

        If nParaffins Then

            If UCase(InputUnits(1)) = UCase(AmountUnit) & " %" Then
                frm.cboSeparatorGas(3).SelectedIndex = 0 ' mass %
                frm.cboSeparatorGas(4).SelectedIndex = 0
            Else
                frm.cboSeparatorGas(3).SelectedIndex = 1 ' mass fraction
                frm.cboSeparatorGas(4).SelectedIndex = 1
            End If

        Else

            If UCase(InputUnits(1)) = UCase(AmountUnit) & " %" Then
                frm.cboSeparatorGas(2).SelectedIndex = 0 ' mass %
                frm.cboSeparatorGas(4).SelectedIndex = 0 ' mass %
            Else
                frm.cboSeparatorGas(2).SelectedIndex = 1 ' mass fraction
                frm.cboSeparatorGas(4).SelectedIndex = 1 ' mass fraction
            End If
        End If


        nStartIdx = SearchAKeyword(ListOutput, "GOR:", TempStr, 1)
        sToken = Trim(TempStr)
        TFrom = vbNullString
        ' The GOR text is a value followed by a unit. The value is the text before Un_GORscf or,
        ' failing that, before Un_GORm3, so "150 " followed by Un_GORscf yields 150 with combo
        ' index 0. With neither unit present the value is cleared, yet TFrom stays Un_GORm3 and
        ' the second combo entry is chosen.
        If Len(sToken) Then
            TFrom = Un_GORscf
            inext = InStr(sToken, TFrom)

            If inext = 0 Then
                TFrom = Un_GORm3
                inext = InStr(sToken, TFrom)
                If inext > 0 Then
                    sToken = Trim(Mid(sToken, 1, inext - 1))
                Else
                    sToken = ""
                End If
            Else
                sToken = Trim(Mid(sToken, 1, inext - 1))
            End If
        End If

        If TFrom = Un_GORscf Then
            frm.cboGOR.SelectedIndex = 0
        ElseIf TFrom = Un_GORm3 Then
            frm.cboGOR.SelectedIndex = 1
        End If

        If Len(sToken) Then sToken = MF_CStr(sToken)
        frm.txtGOR.Text = sToken


        ' Tie the watercut to the existence of water component.
        frm.cbxWaterPresent.CheckState = System.Windows.Forms.CheckState.Unchecked

        nStartIdx = SearchAKeyword(ListOutput, "WATERCUT:", TempStr, 1)
        sToken = Trim(TempStr)

        If Len(sToken) Then

            ' A numeric watercut is multiplied by 100 for display, so 0.25 shows as 25.
            ' INCLUDEWATER checks the box with an empty field, and any other text clears the
            ' value.
            If IsNumeric(sToken) Then
                frm.cbxWaterPresent.CheckState = System.Windows.Forms.CheckState.Checked

                Ndata = Val(sToken) * 100
                sToken = Ndata
            ElseIf Trim(sToken) = "INCLUDEWATER" Then
                frm.cbxWaterPresent.CheckState = System.Windows.Forms.CheckState.Checked
                sToken = vbNullString
            Else
                sToken = vbNullString
            End If
        Else
            If ComponentExists("007732-18-5", nmon, ExistingComp) Then ' Water is present in gComponents

                frm.cbxWaterPresent.CheckState = System.Windows.Forms.CheckState.Checked
            End If
            sToken = vbNullString
        End If

        If (Simulation Or Not AnalysisTBPSim) Then
            frm.txtWaterCut.Text = sToken
        End If

        ' Search the recombined flsuid amount
        nStartIdx = SearchAKeyword(ListOutput, "TOTAL AMOUNT OF RECOMBINED FLUID:", TempStr, 1)
        sToken = GetNextValue(TempStr)

        If (Simulation Or Not AnalysisTBPSim) Then
            If Len(sToken) Then sToken = MF_CStr(sToken)
            frm.txtTotalAmtFluid.Text = sToken
            ' Get the units of recombined fluid
            sToken = GetNextValue(TempStr)

            ' A blank unit falls back to UnitAmount. The unit is matched exactly against
            ' TotalAmtUnits(1) to (6), entry j selecting combo index j-1; no match leaves the
            ' combo as it was.
            If Trim(sToken) = vbNullString Then sToken = UnitAmount

            For j = 1 To 6

                If Trim(sToken) = TotalAmtUnits(j) Then
                    frm.cboTotalAmountFluid.SelectedIndex = j - 1
                    Exit For
                End If
            Next j
        End If

        rtemp(2) = 0
        rtemp(3) = 0
        rtemp(4) = 0

        NumLiqComps = 0
        nNumParaffinComps = 0
        nNumGasComps = 0

        For j = 1 To 4
            rTotAmts(j) = 0
            ParaffinTempStorage(j) = 0
        Next j

        ' Sums the numeric amounts just stored and counts the slots that hold them. Liquid goes
        ' into rTotAmts(1), gas into rtemp(2) on the plain form or rtemp(3) on the paraffin form,
        ' and n-paraffin values into ParaffinTempStorage(1). For liquid amounts 40, 35, 25 and an
        ' empty slot, the total is 100 and NumLiqComps is 3.
        For nScn = 1 To MAXCOMPONENTS
            If Not nParaffins Then
                If IsNumeric(FluidAmount(nScn)) Then
                    rTotAmts(1) = rTotAmts(1) + CDbl(FluidAmount(nScn))
                    NumLiqComps = NumLiqComps + 1
                End If

                If IsNumeric(GasAmount(nScn)) Then
                    rtemp(2) = rtemp(2) + CDbl(GasAmount(nScn))
                    nNumGasComps = nNumGasComps + 1
                End If
            Else
                If IsNumeric(FluidAmount(nScn)) Then
                    rTotAmts(1) = rTotAmts(1) + CDbl(FluidAmount(nScn))
                    NumLiqComps = NumLiqComps + 1
                End If

                If IsNumeric(ParaffinAmount(nScn)) Then
                    ParaffinTempStorage(1) = ParaffinTempStorage(1) + CDbl(ParaffinAmount(nScn))
                    nNumParaffinComps = nNumParaffinComps + 1
                End If


                If IsNumeric(GasAmount(nScn)) Then
                    rtemp(3) = rtemp(3) + CDbl(GasAmount(nScn))
                    nNumGasComps = nNumGasComps + 1
                End If

            End If
        Next nScn

        ' Every liquid column gets the same component count.
        For nScn = 1 To 4
            NoLiqComps(nScn) = NumLiqComps
        Next nScn


        If nParaffins Then

            ' The n-paraffin sum moves to the columns its input kind uses. Fractions go to 2 and 4
            ' with column 1 cleared; amounts go to 3 while 1 keeps its value and 2 and 4 are
            ' zeroed. NoParaffinComps is set only for the columns in use.
            If grPVTParaFraction Then
                ParaffinTempStorage(2) = ParaffinTempStorage(1)
                ParaffinTempStorage(4) = ParaffinTempStorage(1)
                ParaffinTempStorage(1) = 0

                NoParaffinComps(2) = nNumParaffinComps
                NoParaffinComps(4) = nNumParaffinComps
            Else
                ParaffinTempStorage(3) = ParaffinTempStorage(1)
                ParaffinTempStorage(2) = 0
                ParaffinTempStorage(4) = 0

                NoParaffinComps(1) = nNumParaffinComps
                NoParaffinComps(3) = nNumParaffinComps

            End If

            ' The paraffin form shows the gas total in columns 3 and 4, so column 4 mirrors column
            ' 3.
            rtemp(4) = rtemp(3)

            NoGasComps(3) = nNumGasComps
            NoGasComps(4) = nNumGasComps

        Else
            NoGasComps(2) = nNumGasComps

        End If

        ' All liquid columns carry the same total; the plain form displays only columns 1 and 2 of
        ' it.
        rTotAmts(2) = rTotAmts(1)
        rTotAmts(3) = rTotAmts(1)
        rTotAmts(4) = rTotAmts(1)

        If nParaffins Then


            ' A zero total is shown as an empty box rather than 0, here and in the total boxes
            ' below.
            If rtemp(3) > 0 Then
                frm.txtTotPerGas(3).Text = CStr(rtemp(3))
            Else
                frm.txtTotPerGas(3).Text = Nothing
            End If

            If rtemp(4) > 0 Then
                frm.txtTotPerGas(4).Text = CStr(rtemp(4))
            Else
                frm.txtTotPerGas(4).Text = Nothing
            End If

            'Update the textbox contents for total parafin
            If ParaffinTempStorage(1) > 0 And Not grPVTParaFraction Then

                frm.txtTotPerParaffin(1).Text = CStr(ParaffinTempStorage(1))
                frm.txtTotPerParaffin(3).Text = CStr(ParaffinTempStorage(3))

            ElseIf ParaffinTempStorage(2) > 0 And grPVTParaFraction Then
                frm.txtTotPerParaffin(2).Text = CStr(ParaffinTempStorage(2))
                frm.txtTotPerParaffin(4).Text = CStr(ParaffinTempStorage(4))

            Else

                frm.txtTotPerParaffin(1).Text = Nothing
                frm.txtTotPerParaffin(2).Text = Nothing
                frm.txtTotPerParaffin(3).Text = Nothing
                frm.txtTotPerParaffin(4).Text = Nothing

            End If

            ' Update the liquid fields in the PVT analysis tab
            For j = 1 To 4

                If rTotAmts(j) > 0 Then
                    frm.txtTotPerLiq(j).Text = CStr(rTotAmts(j))
                Else
                    frm.txtTotPerLiq(j).Text = Nothing
                End If
            Next j


        Else
            'Update the textbox contents
            If rtemp(2) > 0 Then
                frm.txtTotPerGas(2).Text = CStr(rtemp(2))
            Else
                frm.txtTotPerGas(2).Text = Nothing
            End If

            'Update the liquid fields in the PVT analysis tab
            For j = 1 To 2

                If rTotAmts(j) > 0 Then
                    frm.txtTotPerLiq(j).Text = CStr(rTotAmts(j))
                Else
                    frm.txtTotPerLiq(j).Text = Nothing
                End If
            Next j

        End If

        If Not nParaffins Then


		' Wax content fields exist only on the plain form.
		nStartIdx = SearchAKeyword(ListOutput, "TOTAL WAX CONTENT (UOP):", TempStr, 1) ' Read the total wax content
		sToken = Trim(TempStr)
		
        If Len(sToken) Then sToken = MF_CStr(sToken)
        frm.txtTotWaxContent.Text = Trim(sToken)

        nStartIdx = SearchAKeyword(ListOutput, "TOTAL WAX CONTENT ESTIMATION:", TempStr, 1)

        If UCase(TempStr) = "ESTIMATE" Then ' Estimate total wax content
            frm.cbxEstWaxContent.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            frm.cbxEstWaxContent.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ' The check-state handler is called directly with Nothing arguments, so its response to
        ' the estimate box runs for the value just loaded.
        frm.cbxEstWaxContent_CheckStateChanged(Nothing, Nothing)
        End If

		
		' Set the separation method
		If Not (nParaffins) Then
			' Any separation value other than D86 or GC/TBP leaves both options as they were.
			nStartIdx = SearchAKeyword(ListOutput, "SEPARATION:", TempStr, 1)
			If UCase(TempStr) = "D86" Then ' Check to see if D86 was used
				frm.OptD86.Checked = True
			ElseIf UCase(TempStr) = "GC/TBP" Then 
				frm.OptTBP.Checked = True
			End If
			
			nStartIdx = SearchAKeyword(ListOutput, "UNITS FOR LOWER BOUNDS OF CUTS:", TempStr, 1)
            nIndex = nStartIdx
            ' Finds the combo item equal, ignoring case, to the unit text. nTickIndexLiq keeps its
            ' initial 0 when nothing matches, so the first item is selected.
            For j = 0 To frm.cboSeparatorLiquid(0).Items.Count - 1
                If UCase(frm.cboSeparatorLiquid(0).Items(j)) = UCase(TempStr) Then
                    nTickIndexLiq = j
                    Exit For
                End If
            Next
            frm.cboSeparatorLiquid(0).SelectedIndex = nTickIndexLiq

            ' Search the cut components
            nStartIdx = SearchAKeyword(ListOutput, "LOWER BOUNDS OF CUTS:", TempStr, nIndex)
            ' The search above starts at nIndex, the position returned for the units keyword.
            ' LOWER BOUNDS OF CUTS: also appears inside that units keyword, and a search from 1
            ' could land on it. Finding the section puts the routine into distillation mode for
            ' the steps below.
            If nStartIdx > 0 Then mDistillationTabSelected = True
            nTries = Val(TempStr)

            nComp = 0

            Do While nComp < nTries
                inext = InStr(nStartIdx + 1, ListOutput, vbCrLf)

                If inext > 0 Then
                    TempStr = Trim(Mid(ListOutput, nStartIdx + 2, inext - nStartIdx - 2))
                Else
                    TempStr = Trim(Mid(ListOutput, nStartIdx + 2))
                End If


                Do While TempStr <> vbNullString
                    nComp = nComp + 1
                    sToken = GetNextValue(TempStr)

                    If sToken = "*" Or Len(sToken) = 0 Then
                        nstr(nComp) = Nothing
                    Else
                        nstr(nComp) = MF_CStr(sToken)
                    End If
                Loop

                nStartIdx = inext
            Loop
            nScn = 1

            ' LBofCuts, MWofCuts and SGofCuts are each refilled over MAX_TBP_CUTS slots in this
            ' way, with slots past the count becoming Nothing.
            For nComp = 1 To MAX_TBP_CUTS

                If nScn <= nTries Then

                    sListItems = nstr(nScn)
                    nScn = nScn + 1
                Else
                    sListItems = Nothing
                End If
            LBofCuts(nComp)= sListItems
			Next
			
			'Amount Distilled
			For nComp = 1 To MAX_TBP_CUTS
				' The distilled amounts are the total-fluid amounts read earlier. If MAX_TBP_CUTS
				' is larger than MAXCOMPONENTS, the slots beyond MAXCOMPONENTS are empty.
				If nComp <= MAXCOMPONENTS Then
					sListItems = FluidAmount(nComp)
				Else 
					sListItems = Nothing
				End If
				AmountDistilled(nComp) = sListItems
			Next 
			
			
			nTries = 0
			'Molecular Weights of cuts
			nStartIdx = SearchAKeyword(ListOutput, "MOLECULAR WEIGHTS OF CUTS:", TempStr, 1)
            nTries = Val(TempStr)
            nComp = 0

			Do While nComp < nTries
				
				inext = InStr(nStartIdx+1, ListOutput, vbCrLf)
				
				
				If inext > 0 Then
                    TempStr = Trim(Mid(ListOutput, nStartIdx + 2, inext - nStartIdx - 2))
                Else
                    TempStr = Trim(Mid(ListOutput, nStartIdx + 2))
                End If

				
   			    Do Until TempStr = vbNullString

                    nComp = nComp + 1
                    sToken = GetNextValue(TempStr)

                    If sToken = "*" Or Len(sToken) = 0 Then
                        nstr(nComp) = Nothing
                    Else
                        nstr(nComp) = MF_CStr(sToken)
                    End If
                Loop
                nStartIdx = inext
            Loop
            nScn = 1
            For nComp = 1 To MAX_TBP_CUTS

                If nScn <= nTries Then

                    sListItems = nstr(nScn)
                    nScn = nScn + 1
                Else
                    sListItems = Nothing
                End If
            MWofCuts(nComp) = sListItems
            Next

            nTries = 0
            'Specific gravity of cuts
            nStartIdx = SearchAKeyword(ListOutput, "SPECIFIC GRAVITIES OF CUTS:", TempStr, 1)
            nTries = Val(TempStr)

            nComp = 0
            Do While nComp < nTries


                inext = InStr(nStartIdx + 1, ListOutput, vbCrLf)


                If inext > 0 Then
                    TempStr = Trim(Mid(ListOutput, nStartIdx + 2, inext - nStartIdx - 2))
                Else
                    TempStr = Trim(Mid(ListOutput, nStartIdx + 2))
                End If


                Do Until TempStr = vbNullString

                    nComp = nComp + 1

                    sToken = GetNextValue(TempStr)

                    If sToken = "*" Or Len(sToken) = 0 Then
                        nstr(nComp) = Nothing
                    Else
                        nstr(nComp) = MF_CStr(sToken)
                    End If
                Loop

                nStartIdx = inext
            Loop
            nScn = 1
            For nComp = 1 To MAX_TBP_CUTS

                If nScn <= nTries Then
                    sListItems = nstr(nScn)
                    nScn = nScn + 1
                Else
                    sListItems = Nothing
                End If
            SGofCuts(nComp) = sListItems
            Next
        End If

		If (mDistillationTabSelected) Then
			'The following is to set the distribution unit to SCN for PVT simulation.
			For j = 2 To LAST_SCN
				' Overwrites slots 1 to LAST_SCN-1 with C2 up to C followed by LAST_SCN, so slot 1
				' is C2 and slot 5 is C6. This replaces the names read from the fluid list; slots
				' from LAST_SCN on keep their values.
				gComponents(j - 1) = "C" & Trim(Str(j))
			Next 
		End If

       ' On the plain form, distillation data selects tab 3; otherwise tab 0 is chosen without gas
       ' amounts and tab 1 with them. On the paraffin form, no gas gives tab 0 for amounts or 1
       ' for fractions, and gas gives tab 2 or 3.
       If Not nParaffins Then

            If mDistillationTabSelected Then
                frm.tbsPVTAnalysis.SelectedIndex = 3
            Else
                If nAmts = 0 Then
                    frm.tbsPVTAnalysis.SelectedIndex = 0
                Else
                    frm.tbsPVTAnalysis.SelectedIndex = 1
                End If
            End If

        Else

            If nAmts = 0 Then
                If grPVTParaFraction Then
                    frm.tbsPVTAnalysis.SelectedIndex = 1
                Else
                    frm.tbsPVTAnalysis.SelectedIndex = 0
                End If
            Else
                If grPVTParaFraction Then
                    frm.tbsPVTAnalysis.SelectedIndex = 3
                Else
                    frm.tbsPVTAnalysis.SelectedIndex = 2
                End If
            End If
        End If

        ' Re-enable the liquid fields in PVT tab
        frm.txtMW.Enabled = True
            ' The API box is the one exception and is disabled here. The wax checks below may
            ' disable the other inputs again for tab 2.
            frm.optHeavSCN.Enabled = True
            frm.optTotLiq.Enabled = True
            frm.optSTOil.Enabled = True
            frm.txtSG.Enabled = True
            frm.chkAPIdeg.Enabled = False

            frm.optSgHeavSCN.Enabled = True
            frm.optSgTotLiq.Enabled = True
            frm.optSgSTOil.Enabled = True

            ' Don't show the analysis method for pvt lab simulation
            If nParaffins Then
                frm.cboAnalMethod.Visible = False
                frm.lblAnalMethod.Visible = False
            End If

            If Not nParaffins Then
                ' On the plain form, the n-paraffin pseudocomponent controls are enabled only when
                ' wax content is estimated or given. That covers tabs 0 and 1, and tab 2, where
                ' the liquid MW and SG inputs are also disabled; on the distillation tab they are
                ' disabled. Without wax information their state is left unchanged.
                If frm.cbxEstWaxContent.CheckState = System.Windows.Forms.CheckState.Checked Or frm.txtTotWaxContent.Text <> vbNullString Then

                    If frm.tbsPVTAnalysis.SelectedIndex = 0 Or frm.tbsPVTAnalysis.SelectedIndex = 1 Then

                        frm.lblNPara1.Enabled = True
                        frm.txtStartNPComp.Enabled = True
                        frm.NUpDnStartNPComp.Enabled = True

                        frm.lblNPara2.Enabled = True
                        frm.NUpDnNoOfNPComp.Enabled = True

                        frm.NUpDnNoOfNPComp.Enabled = True

                        frm.cboAnalMethod.Visible = False
                        frm.lblAnalMethod.Visible = False
                    ElseIf frm.tbsPVTAnalysis.SelectedIndex = 2 Then

                        frm.lblNPara1.Enabled = True
                        frm.txtStartNPComp.Enabled = True
                        frm.NUpDnStartNPComp.Enabled = True

                        frm.lblNPara2.Enabled = True
                        frm.NUpDnNoOfNPComp.Enabled = True

                        frm.NUpDnNoOfNPComp.Enabled = True

                        frm.cboAnalMethod.Visible = False
                        frm.lblAnalMethod.Visible = False
                        ' Don't show the MW and grv field for pvt lab simulation
                        frm.txtMW.Enabled = False
                        frm.optHeavSCN.Enabled = False
                        frm.optTotLiq.Enabled = False
                        frm.optSTOil.Enabled = False
                        frm.txtSG.Enabled = False
                        frm.chkAPIdeg.Enabled = False

                        frm.optSgHeavSCN.Enabled = False
                        frm.optSgTotLiq.Enabled = False
                        frm.optSgSTOil.Enabled = False
                    Else

                        frm.lblNPara1.Enabled = False
                        frm.txtStartNPComp.Enabled = False
                        frm.NUpDnStartNPComp.Enabled = False

                        frm.lblNPara2.Enabled = False
                        frm.NUpDnNoOfNPComp.Enabled = False
                        frm.NUpDnNoOfNPComp.Enabled = False

                    End If

                End If

            Else

                ' The paraffin form always enables its n-paraffin controls and hides the analysis
                ' method.
                frm.lblNPara1.Enabled = True
                frm.txtStartNPComp.Enabled = True
                frm.NUpDnStartNPComp.Enabled = True

                frm.lblNPara2.Enabled = True
                frm.NUpDnNoOfNPComp.Enabled = True
                frm.NUpDnNoOfNPComp.Enabled = True

                frm.cboAnalMethod.Visible = False
                frm.lblAnalMethod.Visible = False
            End If

            ' When SARA is estimated or asphaltenes are given, the analysis method is fixed to
            ' index 1 and disabled.
            If frm.optEstimateSARA.CheckState = 1 Or frm.txtAsphaltenes.Text <> vbNullString Then

            frm.cboAnalMethod.Enabled = False
            frm.cboAnalMethod.SelectedIndex = 1
        End If

        If Not nParaffins Then
            ' The caption of the total-liquid option follows the selected tab. On the plain form,
            ' tab 1 reads Total liquid, tab 0 Single fluid and the others Total fluid. On the
            ' paraffin form, tabs 2 and 3 read Total liquid.
            If frm.tbsPVTAnalysis.SelectedIndex = 1 Then
				frm.optTotLiq.Text = "Total liquid"
			ElseIf frm.tbsPVTAnalysis.SelectedIndex = 0 Then
                frm.optTotLiq.Text = "Single fluid"
            Else
                frm.optTotLiq.Text = "Total fluid"
            End If
        Else

            If frm.tbsPVTAnalysis.SelectedIndex = 2 Or frm.tbsPVTAnalysis.SelectedIndex = 3 Then
                frm.optTotLiq.Text = "Total liquid"
            Else
                frm.optTotLiq.Text = "Total fluid"
            End If
        End If
    End Sub
End Module
