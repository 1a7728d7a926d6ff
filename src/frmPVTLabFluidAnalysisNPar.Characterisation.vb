' Validates the characterisation inputs on the selected PVT tab and builds one long command string
' that is sent through MFCmdIn. It can also rescale the liquid, gas and SARA entries so each set
' sums to 100. The click handler first loads a pure-component databank. It then reads the active
' tab's spreadsheet grid row by row and appends keyword sections (mw, sg, components, totamounts,
' units, cuts, startsplit, GOR, water, SARA) in a fixed order, then wraps them as "PVTANALYSIS
' INFOANAL2 ... ;". Any invalid entry shows a message box and drops the whole command. After the
' run it refreshes the input display, may plot, and sets the characterized and hasModifications
' flags.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Partial Friend Class frmPVTLabFluidAnalysisNPar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole characterisation in one pass. Nothing reaches the engine except the databank
    ''' load at the start and the final PVTANALYSIS command, so an early Exit Sub leaves the engine
    ''' holding only the loaded pure-component data.
    ''' </summary>
    Private Sub cmdCharacterisation_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCharacterisation.Click

        ' Several locals are reused for unrelated jobs: N_Errs also holds message-box answers, l
        ' is both a loop counter and an output of MFCmdIn, sara_tot holds the liquid total, the
        ' gas total and later the SARA scale factor, and thisCompAmt/thisPCompAmt also hold names
        ' and split prefixes.
        Dim includeGasInfo, includeParInfo, startSplitNumber As Boolean
        Dim ValidNumber, validCut, defaultCut, TblsDataChanged As Boolean
        Dim BindSaturates, BindAromatics, BindResins, BindAsphaltenes, BindSaraSpec As Boolean
        Dim bindTotAmt, BindWC, sara_sat, sara_arom, sara_res, sara_asp, sara_tot As Double
        Dim dblAmt, GORval, NC_fractAmt, normValue, tmpAmt, cutAmt As Double
        Dim N_Errs, N_Msgs, l, thisTab, i1, i2, j, k, FirstComp, LastNPcomp, LastN, lastComp2, thisItem As Integer
        ' Both arrays have bounds 0 to 2. The message loop at the end reads them from index 1 up
        ' to N_Msgs.
        Dim Err_Numbers(2), Err_Messages(2) As String
        Dim mfCommand, lastComp, thisComp, thisPComp, thisNPComp, tmpComp, tmpPComp, ConvComp As String
        Dim errColl, thisCombo, thisCut, strPcomp, thisSpec, tmpName, liqComp As String
        Dim Unit, UnitAmt, thisAmt, thisCompAmt, thisPCompAmt, thisSCNfract, cutCmd, npCutCmd As String

        ' initialise variables
        thisAmt = ""
        liqComp = ""
        lastComp = ""
        UnitAmt = ""
        cutCmd = ""
        npCutCmd = ""

        ' Tabs are numbered 1 to 4 from the zero-based SelectedIndex. The same number indexes
        ' fpsComponents and the per-tab text boxes and combos.
        thisTab = tbsPVTAnalysis.SelectedIndex + 1

        ' Tabs 3 and 4 carry a gas column. There, column 1 is gas, column 2 is n-paraffin and
        ' column 3 is liquid. On tabs 1 and 2, column 1 is n-paraffin and column 2 is the fluid
        ' amount.
        If thisTab = 3 Or thisTab = 4 Then
            includeGasInfo = True
        Else
            includeGasInfo = False
        End If

        ' Tabs 2 and 4 take n-paraffin input as fractions (nfractions). Tabs 1 and 3 take it as
        ' stock-tank-oil amounts (nstoamounts).
        If thisTab = 2 Or thisTab = 4 Then
            includeParInfo = True
        Else
            includeParInfo = False
        End If

        ' Load pure components to obtain SCN identifiers
        If cboDataSource.SelectedIndex = 1 Then
            mfCommand = "puredata DIPPR;"
        Else
            mfCommand = "puredata infodata;"
        End If

        ' A non-zero error count shows the engine's pending output and stops here, so no
        ' characterisation command is sent.
        Call MFCmdIn(mfCommand, N_Errs, l)
        If N_Errs <> 0 Then
            errColl = GetNewMFOutput(False, True)
            MsgBox(Trim(errColl), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If
        ' mfCommand is cleared so the mw/sg sections below start a fresh argument string.
        mfCommand = vbNullString

        strPcomp = Trim(txtTotPerLiq(CShort(thisTab)).Text)
        sara_tot = MF_CDbl(strPcomp)
        ' normalise feed
        If sara_tot > 0 Then
            ' The tolerance grows with the number of liquid entries. With NoLiqComps = 10 it is
            ' 1e-5, so a sum of 99.99999 is accepted without asking.
            If Math.Abs(sara_tot - 100) > (1.0E-06) * NoLiqComps(thisTab) Then
                thisCombo = "Sum of total "
                If thisTab = 1 Or thisTab = 2 Then
                    thisCombo = thisCombo & "total fluid"
                Else
                    thisCombo = thisCombo & "total liquid"
                End If
                thisCombo = thisCombo & " inputs is not equal to 100. Do you want to normalise it?"
                ' Cancel abandons the run, Yes rescales the column, and No carries on with the
                ' amounts as entered.
                N_Errs = MsgBox(thisCombo, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "PVT Analysis")
                If N_Errs = MsgBoxResult.Cancel Then
                    Exit Sub
                ElseIf N_Errs = MsgBoxResult.Yes Then
                    tmpAmt = 0
                    cutAmt = 0
                    ' Each non-empty cell is multiplied by 100/sum. For a sum of 80 the factor is
                    ' 1.25, so an entry of 20 becomes 25. The rescaled total is written back to
                    ' the total box.
                    normValue = 100 / sara_tot
                    For l = 1 To 296
                        If thisTab = 1 Then
                            thisAmt = fpsComponents(1).ActiveSheet.GetText(l - 1, 2)
                        ElseIf thisTab = 2 Then
                            thisAmt = fpsComponents(2).ActiveSheet.GetText(l - 1, 2)
                        ElseIf thisTab = 3 Then
                            thisAmt = fpsComponents(3).ActiveSheet.GetText(l - 1, 3)
                        ElseIf thisTab = 4 Then
                            thisAmt = fpsComponents(4).ActiveSheet.GetText(l - 1, 3)
                        End If

                        If Len(thisAmt) <> 0 Then
                            dblAmt = MF_CDbl(thisAmt)
                            dblAmt = normValue * dblAmt
                            thisAmt = CStr(dblAmt)
                            tmpAmt = tmpAmt + dblAmt
                            If thisTab = 1 Then
                                fpsComponents(1).ActiveSheet.SetText(l - 1, 2, thisAmt)
                            ElseIf thisTab = 2 Then
                                fpsComponents(2).ActiveSheet.SetText(l - 1, 2, thisAmt)
                            ElseIf thisTab = 3 Then
                                fpsComponents(3).ActiveSheet.SetText(l - 1, 3, thisAmt)
                            ElseIf thisTab = 4 Then
                                fpsComponents(4).ActiveSheet.SetText(l - 1, 3, thisAmt)
                            End If
                        End If
                    Next
                    txtTotPerLiq(CShort(thisTab)).Text = CStr(tmpAmt)
                    ' DoEvents lets the grid and the total box repaint before the long engine call
                    ' later in this handler.
                    System.Windows.Forms.Application.DoEvents()
                End If
            End If
        Else
            ' A liquid total of zero or below means nothing usable was entered, so the run stops.
            thisCombo = "There must be entries in the " & lblSeparatorLiquid(CShort(thisTab)).Text & " column."
            MsgBox(thisCombo, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
            Exit Sub
        End If

        If includeGasInfo Then
            ' Optional input for gas components
            sara_tot = 0
            strPcomp = Trim(txtTotPerGas(CShort(thisTab)).Text)
            If Len(strPcomp) <> 0 Then
                sara_tot = MF_CDbl(strPcomp)
                ' normalise feed
                If Math.Abs(sara_tot - 100) > (1.0E-06) * NoGasComps(thisTab) Then
                    thisCombo = "Sum of gas inputs is not equal to 100. Do you want to normalise it?"
                    N_Errs = MsgBox(thisCombo, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "PVT Analysis")
                    If N_Errs = MsgBoxResult.Cancel Then
                        Exit Sub
                    ElseIf N_Errs = MsgBoxResult.Yes Then
                        ' This guard avoids dividing by zero when the gas total text parses to 0.
                        If sara_tot <> 0 Then
                            tmpAmt = 0
                            normValue = 100 / sara_tot
                            For l = 1 To 296
                                ' Gas amounts always sit in column 1 of tabs 3 and 4.
                                thisAmt = fpsComponents(thisTab).ActiveSheet.GetText(l - 1, 1)
                                If CStr(thisAmt) <> vbNullString Then
                                    dblAmt = MF_CDbl(thisAmt)
                                    ' normalise feed
                                    dblAmt = normValue * dblAmt
                                    thisAmt = CStr(dblAmt)
                                    tmpAmt = tmpAmt + dblAmt
                                    fpsComponents(thisTab).ActiveSheet.SetText(l - 1, 1, thisAmt)
                                End If
                            Next
                            txtTotPerGas(CShort(thisTab)).Text = CStr(tmpAmt)
                            System.Windows.Forms.Application.DoEvents()
                        End If
                    End If
                End If
            End If
        End If

        ' On the stock-tank-oil tabs (1 and 3), the n-paraffin total is a share of the oil, so a
        ' value of 100 or more is rejected.
        If thisTab = 1 Or thisTab = 3 Then
            strPcomp = Trim(txtTotPerParaffin(CShort(thisTab)).Text)
            NC_fractAmt = MF_CDbl(strPcomp)

            If Math.Abs(NC_fractAmt) >= 100 Then
                thisCombo = "Total amounts of " & lblnParaffins(CShort(thisTab)).Text & " must be less than 100%."
                MsgBox(thisCombo, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                Exit Sub
            End If
        End If

        ' default value for liquid (molar) amounts or fractions to be given in terms of
        ' the total liquid amount
        If optTotLiq.Checked = True Then
            liqComp = "fluid"
        ElseIf optHeavSCN.Checked = True Then
            liqComp = "fraction"
        ElseIf optSTOil.Checked = True Then
            liqComp = "sto"
        End If
        strPcomp = Trim(txtMW.Text)
        If Len(strPcomp) <> 0 Then
            If MF_IsNumeric(strPcomp) = False Then
                MsgBox("Invalid entry for Molecular Weight.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                Exit Sub
            Else
                cutAmt = MF_CDbl(strPcomp)
                If cutAmt < 0 Then
                    MsgBox("The Molecular Weight value must be positive.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                End If
                ' Str always formats with a period decimal separator and adds a leading space for
                ' non-negative numbers. Trim removes the space, so 12.5 is sent as "12.5".
                strPcomp = Trim(Str(cutAmt))
                ' This sets mfCommand rather than appending to it. The mw section is therefore the
                ' first text of the command, and it is left out when the box is empty.
                mfCommand = "mw " & liqComp & " " & strPcomp
            End If
        End If

        ' default value for liquid (molar) amounts or fractions to be given in terms of
        ' the total liquid amount
        If optSgTotLiq.Checked = True Then
            liqComp = "fluid"
        ElseIf optSgHeavSCN.Checked = True Then
            liqComp = "fraction"
        ElseIf optSgSTOil.Checked = True Then
            liqComp = "sto"
        End If
        strPcomp = Trim(txtSG.Text)
        If Len(strPcomp) <> 0 Then
            If MF_IsNumeric(strPcomp) = False Then
                MsgBox("Invalid entry for Specific Gravity.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                Exit Sub
            Else
                cutAmt = MF_CDbl(strPcomp)
                If cutAmt < 0 Then
                    MsgBox("The Specific Gravity value must be positive.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                End If
                strPcomp = Trim(Str(cutAmt))
                mfCommand = mfCommand & " sg " & liqComp & " " & strPcomp
                ' Values above 1.5 are treated as API degrees and values up to 1.5 as specific
                ' gravity. With API checked, 35 passes and 0.85 is rejected; unchecked, 0.85
                ' passes and 35 is rejected.
                If chkAPIdeg.Checked = True Then
                    If cutAmt < 1.5 Then
                        MsgBox("The Specific Gravity value is not consistent with selected unit (APIº).", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                        Exit Sub
                    End If
                    mfCommand = mfCommand & " APISG "
                Else
                    If cutAmt > 1.5 Then
                        MsgBox("The Specific Gravity value is not consistent with selected unit.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' set a starting phase fraction to characterise to
        i1 = 0
        ' Scans upward from the last grid row for the last named row. Rows holding only "*" are
        ' skipped.
        For i2 = 296 To 1 Step -1
            tmpName = fpsComponents(thisTab).ActiveSheet.GetText(i2 - 1, 0) 'componentName
            If Len(tmpName) <> 0 Then
                If tmpName <> "*" Then
                    lastComp = tmpName
                    i1 = i2
                    Exit For
                End If
            End If
        Next i2

        ' A run is only sought when the last name starts with C.
        If UCase(Mid(lastComp, 1, 1)) <> "C" Then
            i1 = 0
        End If

        If i1 <> 0 Then
            ' j starts from the last carbon number and drops by one per row moving up. The run
            ' ends at the first row whose name is not "C" followed by j, or when j reaches 1.
            j = CInt(Val(Mid(lastComp, 2)))
            For k = i1 - 1 To 1 Step -1
                j = j - 1
                tmpName = fpsComponents(thisTab).ActiveSheet.GetText(k - 1, 0) 'componentName
                If Val(Mid(tmpName, 2)) <> j Or UCase(Mid(tmpName, 1, 1)) <> "C" Or j = 1 Then
                    ' Worked case: C20 at row 10. If rows 5 to 9 hold C15 to C19 and row 4 holds
                    ' something else, the loop stops at k = 4 and i1 becomes 5. If only row 9
                    ' matches, the loop stops at k = 8, 8 + 2 >= 10, and i1 becomes 0. So a run
                    ' needs at least three rows.
                    If k + 2 >= i1 Then
                        i1 = 0
                    Else
                        i1 = k + 1
                    End If
                    Exit For
                End If
            Next k
        End If

        ConvComp = vbNullString
        ' Without a run, every named row up to 296 is listed. With a run, rows up to its first
        ' member are listed and the last member is added after an "&".
        If i1 = 0 Then
            LastNPcomp = 296
        Else
            LastNPcomp = i1
        End If
        For FirstComp = 1 To LastNPcomp
            tmpName = fpsComponents(thisTab).ActiveSheet.GetText(FirstComp - 1, 0) 'componentName
            If Len(tmpName) <> 0 Then
                ' Names are upper-cased and quoted both for the databank lookup and for the
                ' components list.
                tmpComp = """" & UCase(tmpName) & """"

                ' check if component is in databank to ensure well-defined pseudo step
                ' actual comp will be defined in MultiFlash
                Call CheckComp(tmpComp, ValidNumber, validCut)

                ' Any name CheckComp does not confirm through ValidNumber stops the run, before
                ' any amounts are read.
                If ValidNumber = False Then
                    MsgBox("The component: " & tmpName & " cannot be found in the databank.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                Else
                    ' update ConvComp but avoid changes in case
                    ConvComp = ConvComp & " " & tmpComp
                End If
            End If
        Next FirstComp

        If i1 = 0 Then
            mfCommand = mfCommand & " components " & ConvComp & ";"
        Else
            ' Sample result for the run above: components "C1" ... "C15" & "C20";
            mfCommand = mfCommand & " components " & ConvComp & " & """ &
        UCase(lastComp) & """" & ";"
        End If

        thisComp = vbNullString
        thisPComp = vbNullString
        thisNPComp = vbNullString
        ConvComp = vbNullString
        tmpComp = vbNullString
        tmpPComp = vbNullString

        ' Second pass over all 296 rows. It validates every amount column and builds three
        ' positional value lists: liquid totals in ConvComp, gas in tmpComp and n-paraffin in
        ' tmpPComp.
        For FirstComp = 1 To 296

            tmpName = Trim(fpsComponents(thisTab).ActiveSheet.GetText(FirstComp - 1, 0)) 'componentName

            ' On tabs 1 and 2 the gas amount stays Nothing, so the gas checks below see an empty
            ' value.
            thisPCompAmt = Nothing
            thisSpec = vbNullString
            thisCompAmt = vbNullString

            If thisTab = 1 Then
                thisCompAmt = Trim(fpsComponents(1).ActiveSheet.GetText(
                                    FirstComp - 1, 2))
                thisSpec = Trim(fpsComponents(1).ActiveSheet.GetText(
                                    FirstComp - 1, 1))
            ElseIf thisTab = 2 Then
                thisCompAmt = Trim(fpsComponents(2).ActiveSheet.GetText(
                                    FirstComp - 1, 2))
                thisSpec = Trim(fpsComponents(2).ActiveSheet.GetText(
                                    FirstComp - 1, 1))
            ElseIf thisTab = 3 Then
                thisPCompAmt = Trim(fpsComponents(3).ActiveSheet.GetText(
                                    FirstComp - 1, 1))
                thisSpec = Trim(fpsComponents(3).ActiveSheet.GetText(
                                    FirstComp - 1, 2))
                thisCompAmt = Trim(fpsComponents(3).ActiveSheet.GetText(
                                    FirstComp - 1, 3))
            ElseIf thisTab = 4 Then
                thisCompAmt = Trim(fpsComponents(4).ActiveSheet.GetText(
                                    FirstComp - 1, 3))
                thisPCompAmt = Trim(fpsComponents(4).ActiveSheet.GetText(
                                    FirstComp - 1, 1))
                thisSpec = Trim(fpsComponents(4).ActiveSheet.GetText(
                                    FirstComp - 1, 2))
            End If

            ' An amount without a name is rejected. The message depends on whether the stray
            ' amount is numeric.
            If Len(tmpName) = 0 And Len(thisCompAmt) <> 0 Then
                If MF_IsNumeric(thisCompAmt) = True Then
                    MsgBox("A component name must be defined before entering an amount in the fluid or liquid column.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                Else
                    MsgBox("Component amounts must be numeric values.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                End If
            ElseIf Len(tmpName) <> 0 And Len(thisCompAmt) <> 0 Then
                If MF_IsNumeric(thisCompAmt) = False Then
                    MsgBox("Component amounts must be numeric values.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                ElseIf MF_CDbl(thisCompAmt) < 0 Then
                    MsgBox("Component amounts must be positive values.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                End If
            ElseIf MF_CDbl(thisCompAmt) < 0 Then
                MsgBox("Component amounts must be positive values.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                Exit Sub
            End If

            ' Gas cells are only checked on the gas tabs. On other tabs the Else branch only tests
            ' the empty value for a negative number.
            If includeGasInfo Then
                If Len(tmpName) = 0 And Len(thisPCompAmt) <> 0 Then
                    If MF_IsNumeric(thisPCompAmt) = True Then
                        MsgBox("A component name must be defined before entering an amount in the gas column.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                        Exit Sub
                    Else
                        MsgBox("Component amounts must be numeric values.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                        Exit Sub
                    End If
                ElseIf Len(tmpName) <> 0 And Len(thisPCompAmt) <> 0 Then
                    If MF_IsNumeric(thisPCompAmt) = False Then
                        MsgBox("Component amounts must be numeric values.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                        Exit Sub
                    ElseIf MF_CDbl(thisPCompAmt) < 0 Then
                        MsgBox("Component amounts must be positive values.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                        Exit Sub
                    End If
                End If
            ElseIf MF_CDbl(thisPCompAmt) < 0 Then
                MsgBox("Component amounts must be positive values.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                Exit Sub
            End If

            ' The n-paraffin column gets the same name, number and sign checks as the amounts.
            If Len(tmpName) = 0 And Len(thisSpec) <> 0 Then
                If MF_IsNumeric(thisSpec) = True Then
                    MsgBox("A component name must be defined before entering an amount the paraffin column.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                Else
                    MsgBox("Component amounts must be numeric values.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                End If
            ElseIf Len(tmpName) <> 0 And Len(thisSpec) <> 0 Then
                If MF_IsNumeric(thisSpec) = False Then
                    MsgBox("Component amounts must be numeric values.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                ElseIf MF_CDbl(thisSpec) < 0 Then
                    MsgBox("Component amounts must be positive values.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                End If
            End If

            ' On the fraction tabs each n-paraffin value is a fraction, so values above 1 are
            ' rejected. Negative values were already caught above.
            If thisTab = 2 Or thisTab = 4 Then
                cutAmt = MF_CDbl(thisSpec)
                If cutAmt > 1 Then
                    thisCombo = "The n-paraffin fraction of " & tmpName & " must be between 0 and 1."
                    MsgBox(thisCombo, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                End If
            End If

            ' only deal with the SCN to be characterised
            thisCompAmt = Trim(thisCompAmt)
            ' For named rows with a non-numeric or empty amount, a "* " placeholder is carried
            ' into the next numeric value. With amounts 10, blank, 5 the list becomes " 10 * 5".
            ' Placeholders after the last numeric value are never appended.
            If Len(tmpName) <> 0 Then
                If MF_IsNumeric(thisCompAmt) = False Then
                    thisComp = thisComp & "* "
                Else
                    cutAmt = MF_CDbl(thisCompAmt)
                    strPcomp = Trim(Str(cutAmt))
                    ConvComp = ConvComp & " " & thisComp & strPcomp
                    thisComp = vbNullString
                End If

                If includeGasInfo Then
                    ' The gas amount is read again from column 1 of the grid and goes through the
                    ' same placeholder scheme, using thisPComp as the carry.
                    thisCompAmt = fpsComponents(thisTab).ActiveSheet.GetText(FirstComp - 1, 1)
                    If MF_IsNumeric(thisCompAmt) = False Then
                        thisPComp = thisPComp & "* "
                    Else
                        cutAmt = MF_CDbl(thisCompAmt)
                        strPcomp = Trim(Str(cutAmt))
                        tmpComp = tmpComp & " " & thisPComp & strPcomp
                        thisPComp = vbNullString
                    End If
                End If

                ' n-paraffin values use the same placeholder scheme, with thisNPComp as the carry.
                If MF_IsNumeric(thisSpec) = False Then
                    thisNPComp = thisNPComp & "* "
                Else
                    cutAmt = MF_CDbl(thisSpec)
                    strPcomp = Trim(Str(cutAmt))
                    tmpPComp = tmpPComp & " " & thisNPComp & strPcomp
                    thisNPComp = vbNullString
                End If

            End If
        Next FirstComp

        ' The liquid totals list is always sent, even when it is empty.
        mfCommand = mfCommand & " totamounts " & ConvComp & ";"

        ' amount units
        Unit = ListUnitAmt(IndUnitLiqAmt)
        If cboSeparatorLiquid(CShort(thisTab)).SelectedIndex = 0 Then
            UnitAmt = "g"
            If ListUnitAmt(IndUnitLiqAmt) = "kg" Or ListUnitAmt(IndUnitLiqAmt) = "lb" Then
                If UnitAmt <> Unit Then
                    UnitAmt = Unit
                End If
            End If
        ElseIf cboSeparatorLiquid(CShort(thisTab)).SelectedIndex = 1 Then
            UnitAmt = "mole"
            If ListUnitAmt(IndUnitLiqAmt) = "kmol" Or ListUnitAmt(IndUnitLiqAmt) = "lbmol" Then
                If UnitAmt <> Unit Then
                    UnitAmt = Unit
                End If
            End If
        End If
        mfCommand = mfCommand & " units " & UnitAmt

        ' On fraction tabs the n-paraffin unit follows the liquid unit. Otherwise it comes from
        ' cboSeparatorPara(3) on tab 3 or cboSeparatorPara(1) on tab 1.
        If includeParInfo Then
            mfCommand = mfCommand & " npunits " & UnitAmt
        ElseIf includeGasInfo Then
            If cboSeparatorPara(3).SelectedIndex = 0 Then
                mfCommand = mfCommand & " npunits g "
            Else
                mfCommand = mfCommand & " npunits mole "
            End If
        Else
            If cboSeparatorPara(1).SelectedIndex = 0 Then
                mfCommand = mfCommand & " npunits g "
            Else
                mfCommand = mfCommand & " npunits mole "
            End If
        End If

        ' place amounts for gas column on stream
        If includeGasInfo Then
            ' Gas amounts and gas units are only sent when the gas total box has text. UnitAmt is
            ' recomputed here from the gas unit setting, which is why the liquid units must be
            ' appended first.
            If txtTotPerGas(CShort(thisTab)).Text <> vbNullString Then
                mfCommand = mfCommand & " gasamounts " & tmpComp & ";"
                Unit = ListUnitAmt(IndUnitGasAmt)
                If cboSeparatorGas(CShort(thisTab)).SelectedIndex = 0 Then
                    UnitAmt = "g"
                    If ListUnitAmt(IndUnitGasAmt) = "kg" Or ListUnitAmt(IndUnitGasAmt) = "lb" Then
                        If UnitAmt <> Unit Then
                            UnitAmt = Unit
                        End If
                    End If
                ElseIf cboSeparatorGas(CShort(thisTab)).SelectedIndex = 1 Then
                    UnitAmt = "mole"
                    If ListUnitAmt(IndUnitGasAmt) = "kmol" Or ListUnitAmt(IndUnitGasAmt) = "lbmol" Then
                        If UnitAmt <> Unit Then
                            UnitAmt = Unit
                        End If
                    End If
                End If
                mfCommand = mfCommand & " gasunits " & UnitAmt
            End If
        End If

        If includeParInfo Then
            ' now put in paraffin fractions/sto amounts
            If txtTotPerParaffin(CShort(thisTab)).Text <> vbNullString Then
                mfCommand = mfCommand & " nfractions " & tmpPComp & ";"
                grPVTParaFraction = True
            Else
                MsgBox("Some n-paraffin fractions must be specified.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                Exit Sub
            End If
        Else
            ' now put in paraffin fractions/sto amounts
            If txtTotPerParaffin(CShort(thisTab)).Text <> vbNullString Then
                mfCommand = mfCommand & " nstoamounts " & tmpPComp & ";"
            Else
                MsgBox("Some amounts of n-paraffins in STO must be specified.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                Exit Sub
            End If
        End If

        ' Get number of pseudo components
        If MF_IsNumeric(NUpDnNoOfComp.Value) = False Then
            MsgBox("Invalid entry for number of pseudo components.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
            Exit Sub
        Else
            ' The pseudo-component count must be an integer from 1 to 200 and is sent as nplus.
            LastN = CInt(NUpDnNoOfComp.Value)
            If LastN < 1 Or LastN > 200 Then
                thisCombo = "Invalid entry for number of pseudo components. Valid range is from 1 to " & Str(200) & "."
                MsgBox(thisCombo, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                Exit Sub
            Else
                mfCommand = mfCommand & " nplus " & CStr(LastN)
            End If
        End If

        ' Get user cuts if required
        If cbxUserDefCuts(0).CheckState = CheckState.Checked Then
            ' lastComp2 records the last row whose cut is not a default. Trailing default rows are
            ' left out, while blank rows before it are sent as "*". A failed ValidateCutValue
            ' exits without a message from this handler.
            lastComp2 = 0
            For FirstComp = 1 To LastN
                thisCut = fpsDefCuts(0).ActiveSheet.GetText(FirstComp - 1, 0)
                Call ValidateCutValue(thisCut, ValidNumber, defaultCut)
                If ValidNumber = False Then
                    Exit Sub
                End If
                If defaultCut = False Then
                    lastComp2 = FirstComp
                End If
            Next FirstComp
            ' Construct cut data for MF
            If lastComp2 <> 0 Then
                For FirstComp = 1 To lastComp2
                    thisCut = fpsDefCuts(0).ActiveSheet.GetText(FirstComp - 1, 0)
                    If Len(thisCut) = 0 Then
                        cutCmd = cutCmd & " *"
                    Else
                        cutCmd = cutCmd & " " & thisCut
                    End If
                Next FirstComp
                ' The cut list only appears when at least one non-default cut exists among the
                ' first LastN rows.
                mfCommand = mfCommand & " pluslbound " & cutCmd & " ;"
            End If
        End If

        ' Get number of n-paraffin pseudo components
        If MF_IsNumeric(NUpDnNoOfNPComp.Value) = False Then
            MsgBox("Invalid entry for number of n-paraffin pseudo components.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
            Exit Sub
        Else
            ' LastN is overwritten here. From this point it bounds the n-paraffin cut rows, not
            ' the pseudo-component cuts.
            LastN = CInt(NUpDnNoOfNPComp.Value)
            If LastN < 1 Or LastN > 200 Then
                thisCombo = "Invalid entry for number of n-paraffin pseudo components. Valid range is from 1 to " & Str(200) & "."
                MsgBox(thisCombo, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                Exit Sub
            Else
                mfCommand = mfCommand & " npnplus " & CStr(LastN)
            End If
        End If

        ' Get user cuts if required
        If cbxUserDefCuts(1).CheckState = CheckState.Checked Then
            lastComp2 = 0
            For FirstComp = 1 To LastN
                thisCut = fpsDefCuts(1).ActiveSheet.GetText(FirstComp - 1, 0)
                Call ValidateCutValue(thisCut, ValidNumber, defaultCut)
                If ValidNumber = False Then
                    Exit Sub
                End If
                If defaultCut = False Then
                    lastComp2 = FirstComp
                End If
            Next FirstComp
            ' Construct cut data for MF
            If lastComp2 <> 0 Then
                For FirstComp = 1 To lastComp2
                    thisCut = fpsDefCuts(1).ActiveSheet.GetText(FirstComp - 1, 0)
                    If Len(thisCut) = 0 Then
                        npCutCmd = npCutCmd & " *"
                    Else
                        npCutCmd = npCutCmd & " " & thisCut
                    End If
                Next FirstComp
                mfCommand = mfCommand & " nppluslbound " & npCutCmd & " ;"
            End If
        End If

        ' Construct command splitting instructions for MF
        tmpName = UCase(Trim(txtStartComp.Text))
        If Len(tmpName) = 0 Then
            MsgBox("Invalid setting for starting pseudocomponent.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
            Exit Sub
        Else
            For FirstComp = 1 To 296
                thisCompAmt = fpsComponents(thisTab).ActiveSheet.GetText(FirstComp - 1, 0) 'componentName
                If tmpName = UCase(thisCompAmt) Then
                    mfCommand = mfCommand & " startsplit " & thisCompAmt
                    startSplitNumber = True
                    Exit For
                End If
            Next FirstComp
        End If
        If startSplitNumber = False And Len(tmpName) <> 0 Then
            MsgBox("Invalid setting for starting pseudocomponent.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
            Exit Sub
        End If

        ' Construct command splitting instructions for MF
        tmpName = UCase(Trim(txtStartNPComp.Text))
        ' The n-paraffin split start must be N followed by a number. "N7" is accepted and "C7" is
        ' rejected.
        thisCompAmt = Strings.Left(tmpName, 1)
        thisPCompAmt = Mid(tmpName, 2)
        If UCase(thisCompAmt) <> "N" Or MF_IsNumeric(thisPCompAmt) = False Then
            MsgBox("Invalid setting for starting n-paraffin pseudocomponent.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
            Exit Sub
        Else
            mfCommand = mfCommand & " npstartsplit " & tmpName
        End If
        ' GOR
        If includeGasInfo Then
            strPcomp = Trim(txtGOR.Text)
            If Len(strPcomp) = 0 Then
                If Len(Trim(txtTotPerGas(CShort(thisTab)).Text)) <> 0 Then
                    MsgBox("GOR value must be supplied if gas components are present.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                End If
            Else
                If MF_IsNumeric(strPcomp) = False Then
                    MsgBox("The GOR value is not acceptable.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                Else
                    GORval = MF_CDbl(strPcomp)
                    If GORval < 0 Then
                        MsgBox("The GOR value must be positive.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                        Exit Sub
                    Else
                        strPcomp = Trim(Str(GORval))
                        mfCommand = mfCommand & " gorvalue " & strPcomp & " gorunits "
                        If cboGOR.SelectedIndex = 0 Then
                            mfCommand = mfCommand & "scf/stb"
                        Else
                            mfCommand = mfCommand & "m3/m3"
                        End If
                    End If
                End If
            End If
        End If

        ' Total amount of fluid
        strPcomp = Trim(txtTotalAmtFluid.Text)
        If Len(strPcomp) <> 0 Then
            If MF_IsNumeric(strPcomp) = False Then
                MsgBox("The entry for Total amount of fluid is not acceptable.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                Exit Sub
            Else
                bindTotAmt = MF_CDbl(strPcomp)
                If bindTotAmt < 0 Then
                    MsgBox("The Total Amount of Fluid must be positive.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                Else
                    strPcomp = Trim(Str(bindTotAmt))
                    mfCommand = mfCommand & " total " & strPcomp
                    mfCommand = mfCommand & " totalunits " & Trim(cboTotalAmountFluid.Text)
                End If
            End If
        End If

        ' Water Cuts
        strPcomp = Trim(txtWaterCut.Text)
        If Len(strPcomp) <> 0 Then
            If MF_IsNumeric(strPcomp) = False Then
                MsgBox("Water Cut value is not acceptable.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                Exit Sub
            Else
                BindWC = MF_CDbl(strPcomp)
                If BindWC < 0 Then
                    MsgBox("Water cut value must be positive.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                ElseIf BindWC > 100 Then
                    MsgBox("Water cut value must be less than 100%.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                Else
                    BindWC = BindWC / 100
                    strPcomp = Trim(Str(BindWC))
                    mfCommand = mfCommand & " includewater watercut " & strPcomp
                End If
            End If
        Else
            If cbxWaterPresent.CheckState = CheckState.Checked Then
                mfCommand = mfCommand & " includewater "
            End If
        End If

        ' SARA Analysis
        BindSaturates = (Trim(txtSaturates.Text) <> vbNullString)
        BindAromatics = (Trim(txtAromatics.Text) <> vbNullString)
        BindResins = (Trim(txtResins.Text) <> vbNullString)
        BindAsphaltenes = (Trim(txtAsphaltenes.Text) <> vbNullString)
        If BindSaturates Or BindAromatics Or BindResins Or BindAsphaltenes Then
            sara_tot = 0
            If BindSaturates Then
                strPcomp = Trim(txtSaturates.Text)
                If MF_IsNumeric(strPcomp) = False Then
                    MsgBox("Entry for Saturates in SARA Analysis is not acceptable.",
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                Else
                    sara_sat = MF_CDbl(strPcomp)
                    If sara_sat < 0 Then
                        MsgBox("Entry for Saturates in SARA Analysis must be positive.",
                               MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                        Exit Sub
                    Else
                        sara_tot = sara_tot + sara_sat
                    End If
                End If
            End If

            If BindAromatics Then
                strPcomp = Trim(txtAromatics.Text)
                If MF_IsNumeric(strPcomp) = False Then
                    MsgBox("Entry for Aromatics in SARA Analysis is not acceptable.",
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                Else
                    sara_arom = MF_CDbl(strPcomp)
                    If sara_arom < 0 Then
                        MsgBox("Entry for Aromatics in SARA Analysis must be positive.",
                               MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                        Exit Sub
                    Else
                        sara_tot = sara_tot + sara_arom
                    End If
                End If
            End If

            If BindResins Then
                strPcomp = Trim(txtResins.Text)
                If MF_IsNumeric(strPcomp) = False Then
                    MsgBox("Entry for Resins in SARA Analysis is not acceptable.",
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                Else
                    sara_res = MF_CDbl(strPcomp)
                    If sara_res < 0 Then
                        MsgBox("Entry for Resins in SARA Analysis must be positive.",
                               MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                        Exit Sub
                    Else
                        sara_tot = sara_tot + sara_res
                    End If
                End If
            End If
            If (BindAsphaltenes) Then
                strPcomp = Trim(txtAsphaltenes.Text)
                If MF_IsNumeric(strPcomp) = False Then
                    MsgBox("Entry for Asphaltenes in SARA Analysis is not acceptable.",
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                    Exit Sub
                Else
                    sara_asp = MF_CDbl(strPcomp)
                    If sara_asp < 0 Then
                        MsgBox("Entry for Asphaltenes in SARA Analysis must be positive.",
                               MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                        Exit Sub
                    Else
                        sara_tot = sara_tot + sara_asp
                    End If
                End If
            End If

            ' An all-zero SARA entry sends nothing. Estimation is only requested when every box is
            ' empty.
            If sara_tot > 0 Then
                ' normalise SARA Analysis data
                BindSaraSpec = ((BindSaturates Or BindAromatics) And BindResins) And BindAsphaltenes
                If BindSaraSpec Then
                    If Math.Abs(sara_tot - 100) > (1.0E-06) Then
                        N_Errs = MsgBox("SARA Analysis values do not sum to 100. Do you want to normalise them?",
                                        MsgBoxStyle.YesNo + MsgBoxStyle.Question, "PVT Analysis")
                        If N_Errs = MsgBoxResult.Yes Then
                            ' sara_tot now holds the scale factor. For 40, 30, 20 and 20 the sum
                            ' is 110, the factor is 100/110, and saturates become about 36.36. The
                            ' rescaled values are written back to the boxes.
                            sara_tot = 100 / sara_tot
                            If BindSaturates Then
                                sara_sat = sara_sat * sara_tot
                                txtSaturates.Text = CStr(sara_sat)
                            End If
                            If BindAromatics Then
                                sara_arom = sara_arom * sara_tot
                                txtAromatics.Text = CStr(sara_arom)
                            End If
                            If BindResins Then
                                sara_res = sara_res * sara_tot
                                txtResins.Text = CStr(sara_res)
                            End If
                            If BindAsphaltenes Then
                                sara_asp = sara_asp * sara_tot
                                txtAsphaltenes.Text = CStr(sara_asp)
                            End If
                            System.Windows.Forms.Application.DoEvents()
                        End If
                    End If
                End If
                ' SARA is sent as four positional values in the order saturates, aromatics,
                ' resins, asphaltenes. A missing one is sent as "*".
                If BindSaturates Then
                    thisSCNfract = Str(sara_sat) & " "
                Else
                    thisSCNfract = "* "
                End If
                If BindAromatics Then
                    thisSCNfract = thisSCNfract & Str(sara_arom) & " "
                Else
                    thisSCNfract = thisSCNfract & "* "
                End If
                If BindResins Then
                    thisSCNfract = thisSCNfract & Str(sara_res) & " "
                Else
                    thisSCNfract = thisSCNfract & "* "
                End If
                If BindAsphaltenes Then
                    thisSCNfract = thisSCNfract & Str(sara_asp) & " "
                Else
                    thisSCNfract = thisSCNfract & "* "
                End If
                mfCommand = mfCommand & " sara " & thisSCNfract
            End If
        Else
            If optEstimateSARA.CheckState = CheckState.Checked Then
                mfCommand = mfCommand & " estimatesara "
            End If
        End If

        'add info/analysis command
        TblsDataChanged = True ' flag that tables have been/will be changed
        ' The accumulated sections are prefixed here, and the PVTANALYSIS keyword and closing
        ' semicolon are added further down. The result has the form "PVTANALYSIS INFOANAL2 mw ...
        ' ;".
        mfCommand = "INFOANAL2 " & mfCommand

        ' check that no information has been entered for n-paraffins SCN fractions
        thisCompAmt = vbNullString
        thisPCompAmt = vbNullString
        ' Last check before sending. A row whose unquoted name CheckComp reports through validCut
        ' may not have an n-paraffin entry: column 2 on gas tabs, column 1 otherwise.
        For FirstComp = 1 To 296
            thisCompAmt = fpsComponents(thisTab).ActiveSheet.GetText(FirstComp - 1, 0) 'componentName
            If includeGasInfo Then
                thisPCompAmt = fpsComponents(thisTab).ActiveSheet.GetText(FirstComp - 1, 2)
            Else
                thisPCompAmt = fpsComponents(thisTab).ActiveSheet.GetText(FirstComp - 1, 1)
            End If

            ' check if component is in databank to ensure well-defined SCN fraction
            Call CheckComp(thisCompAmt, ValidNumber, validCut)
            If validCut And Len(thisPCompAmt) <> 0 Then
                thisCombo = "Only entries for SCN fractions ( from C6 upwards ) " &
                    Chr(13) & Chr(10) & " are allowed in the n-Paraffins column."
                MsgBox(thisCombo, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PVT Analysis")
                Exit Sub
            End If

        Next FirstComp

        mfCommand = "PVTANALYSIS " & mfCommand & ";"
        ' The wait cursor covers the engine call. The cursor is reset before any result message is
        ' shown.
        Me.Cursor = Cursors.WaitCursor
        Call MFCmdIn(mfCommand, N_Errs, l)
        Me.Cursor = Cursors.Default
        Call DispOut(vbNullString, 1, "Missing")
        If N_Errs = 0 Then
            MsgBox("Characterisation successfully completed.",
                  MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "PVT Analysis")
        Else
            ' A positive N_Errs is treated as failure and uses style 48 (exclamation). A negative
            ' count is treated as warnings and uses style 64 (information). Messages are collected
            ' from index 1.
            Call GetMFError(2, N_Msgs, Err_Numbers, Err_Messages)
            If N_Errs > 0 Then
                thisCombo = "The PVT characterisation procedure has failed:" & Chr(13) & Chr(10)
                thisItem = 48
            Else
                thisCombo = "The PVT characterisation procedure has produced the following warnings:" & Chr(13) & Chr(10)
                thisItem = 64
            End If
            For l = 1 To N_Msgs
                thisCombo = thisCombo & Chr(13) & Chr(10) & Err_Messages(l)
            Next l
            MsgBox(thisCombo, thisItem, "PVT Analysis")
        End If

        ' Update table for possible changes
        Call UpdateInputDisplay()
        If N_Errs > 0 Then Exit Sub

        If cbxDisplaySCN.CheckState = CheckState.Checked And TblsDataChanged Then
            Call DisplayPVTPlot()
            Call FormActivate_Routine()
        End If

        ' These form-level flags record a completed characterisation with no edits since.
        characterized = True
        hasModifications = False

    End Sub

End Class
