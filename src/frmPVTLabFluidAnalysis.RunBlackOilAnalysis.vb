' Builds a black-oil characterisation command from the form's gas analysis, oil properties,
' pseudo-component settings, water, wax and SARA entries, and runs it through MFCmdIn. A
' data-source command is sent first, and its failure stops the whole run. Each input block is then
' checked in turn and appends a keyword clause to one shared command string. Any invalid numeric
' entry shows a message and leaves without sending anything. After the command runs, the outcome
' is reported, the input display is refreshed and the modification flag is cleared.
Imports VB = Microsoft.VisualBasic
Imports FarPoint.Win.Spread
Imports System.Windows.Forms
Imports System.Math


Partial Friend Class frmPVTLabFluidAnalysis
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Disable Warning IDE1006 ' Naming Styles

    ''' <summary>
    ''' Validation order matters: blocks run top to bottom and the first rejected entry exits, so
    ''' later fields are not checked until earlier ones pass.
    ''' </summary>
    Private Sub DoBlackOilAnalysis()
        Dim strIn As String
        Dim nComp As Integer 'number of pseudocomps
        Dim npnCount As Integer 'Counter for n-paraffin cut-off's
        Dim num, SARATotal As Double
        Dim msg, lbound, nplbound, az, level As String
        Dim SComp, Comp, CompNum As String 'strings for start comp values
        Dim cmd, DataSrc As String
        Dim sat, aro, res, asp, hasAsp As Boolean
        Dim i, k As Integer
        Dim satVal, aroVal, resVal, aspVal As Double

        ' Selected index 1 sends the "puredata DIPPR;" command; any other selection sends
        ' "puredata infodata;".
        If Me.cboDataSource.SelectedIndex = 1 Then
            DataSrc = "puredata DIPPR;"
        Else
            DataSrc = "puredata infodata;"
        End If

        Dim status As Integer
        Dim terminated As Integer
        ' A nonzero status means failure; the new output is shown and the sub exits, so the
        ' characterisation never runs against a data source that failed to load.
        MFCmdIn(DataSrc, status, terminated)
        If status Then 'failure
            msg = Trim(GetNewMFOutput(False, True))
            MsgBox(msg, MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If

        ' cmd starts empty, and each block below appends " keyword value" pieces; the BLACKOIL
        ' prefix and final semicolon are added only once all checks have passed.
        cmd = vbNullString

        'Get the gas analysis
        Dim GasChk As Boolean = False
        Dim validAmt As Boolean
        ' Blank boxes are allowed and are skipped; only non-blank entries must be numeric and
        ' non-negative, and any one of them sets GasChk.
        For i = 0 To 7
            strIn = Trim(Me.txtBlackOilGas.Item(i).Text)
            If Len(strIn) <> 0 Then 'one component may not be displayed
                If Not IsNumeric(strIn) Then
                    msgBox("Invalid entry for the gas analysis", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                    Exit Sub
                End If
                num = MF_CDbl(strIn)
                If num < 0 Then
                    msgBox("Amounts for the gas analysis cannot be negative.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                    Exit Sub
                End If
                ' Rewrites the box with the MF_CStr form of the entry, so the later emptiness
                ' tests and the command loop read the rewritten text.
                Me.txtBlackOilGas.Item(i).Text = MF_CStr(strIn)
                GasChk = True 'something has been entered
            End If
        Next
        ' validAmt records whether box 3 holds anything; the warnings below depend on it, and each
        ' message names the component it drops.
        validAmt = False
        If Not Me.txtBlackOilGas.Item(3).Text = vbNullString Then
            validAmt = True
        End If
        ' These four checks only warn and never exit, so the command is still built with whatever
        ' was entered.
        If Not Me.txtBlackOilGas.Item(0).Text = vbNullString And
            Not validAmt And
            Me.txtBlackOilGas.Item(4).Text = vbNullString Then
            msgBox("No Methane specified so Nitrogen ignored in the gas analysis", MsgBoxStyle.Exclamation, "Black Oil Analysis")
        End If
        If Not Me.txtBlackOilGas.Item(1).Text = vbNullString And
            Me.txtBlackOilGas.Item(5).Text = vbNullString And
            Not validAmt Then
            msgBox("No Methane/Propane specified so H2S ignored in the gas analysis", MsgBoxStyle.Exclamation, "Black Oil Analysis")
        End If
        If Not Me.txtBlackOilGas.Item(2).Text = vbNullString And
            Me.txtBlackOilGas.Item(4).Text = vbNullString And
            Not validAmt Then
            msgBox("No Methane/Ethane specified so CO2 ignored in the gas analysis", MsgBoxStyle.Exclamation, "Black Oil Analysis")
        End If
        If Not Me.txtBlackOilGas.Item(6).Text = vbNullString And
            Me.txtBlackOilGas.Item(7).Text = vbNullString And
            Not validAmt Then
            msgBox("No Methane/n-Butane specified so i-Butane ignored in the gas analysis", MsgBoxStyle.Exclamation, "Black Oil Analysis")
        End If
        ' A blank box 3 with any of boxes 4 to 7 filled gives a warning only; the run continues.
        If Trim(Me.txtBlackOilGas.Item(3).Text) = vbNullString Then
            If Not Me.txtBlackOilGas.Item(4).Text = vbNullString Or
                Not Me.txtBlackOilGas.Item(5).Text = vbNullString Or
                Not Me.txtBlackOilGas.Item(6).Text = vbNullString Or
                Not Me.txtBlackOilGas.Item(7).Text = vbNullString Then
                strIn = "Methane is missing in the gas analysis, " & vbCr
                strIn = strIn & "default values used"
                msgBox(strIn, MsgBoxStyle.Exclamation, "Black Oil Analysis")
            End If
        End If
        ' All eight positions are always written so that order is kept, with "*" for blanks; for
        ' example, entries only in boxes 3 and 4 of 1.5 and 0.2 give " gasanalysis * * * 1.5 0.2 *
        ' * * ;".
        If GasChk Then
            cmd = cmd & " gasanalysis "
            For k = 0 To 7
                strIn = Trim(Me.txtBlackOilGas.Item(k).Text)
                If Len(strIn) <> 0 Then
                    num = MF_CDbl(strIn)
                    ' Str always writes a period as the decimal separator and adds a leading space
                    ' for non-negatives, which Trim removes, so the command text does not depend
                    ' on the locale.
                    strIn = Trim(Str(num))
                    cmd = cmd & strIn & " " 'place a space between each component
                Else
                    cmd = cmd & "* "
                End If
            Next k
            cmd = cmd & ";" 'terminate the command
        End If

        'get the gas gravity
        strIn = Trim(txtGasGravity.Text)
        If Len(strIn) <> 0 Then
            If Not IsNumeric(strIn) Then
                MsgBox("Invalid entry for the gas gravity", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                Exit Sub
            End If
            num = MF_CDbl(strIn)
            If num < 0 Then
                MsgBox("The gas gravity must be positive.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                Exit Sub
            End If
            strIn = Trim(Str(num))
            cmd = cmd & " gasgravity " & strIn
        End If

        'get the oil SG
        strIn = Trim(txtStoSpecificGravity.Text)
        If Len(strIn) <> 0 Then
            If Not IsNumeric(strIn) Then
                MsgBox("Invalid entry for stock tank Oil SG.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                Exit Sub
            End If
            num = MF_CDbl(strIn)
            If num < 0 Then
                MsgBox("The stock tank oil SG must be positive.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                Exit Sub
            End If
            strIn = Trim(Str(num))
            cmd = cmd & " sg " & strIn
        Else
            MsgBox("Stock tank oil specific gravity must be provided.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
            Exit Sub
        End If

        'get the GOR
        strIn = Trim(txtSolGor.Text)
        If Len(strIn) <> 0 Then
            If Not IsNumeric(strIn) Then
                MsgBox("Invalid entry for GOR.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                Exit Sub
            End If
            num = MF_CDbl(strIn)
            If num < 0 Then
                MsgBox("The GOR value must be positive.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                Exit Sub
            End If
            strIn = Trim(Str(num))
            cmd = cmd & " gorvalue " & strIn & " gorunits "
            ' Index 0 of the units combo gives "scf/stb"; every other index gives "m3/m3".
            If Me.cboSolGor.SelectedIndex = 0 Then
                cmd = cmd & "scf/stb"
            Else
                cmd = cmd & "m3/m3"
            End If
        Else
            MsgBox("A GOR value must be provided.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
            Exit Sub
        End If

        'get the Watson K
        strIn = Trim(txtWatsonK.Text)
        If Len(strIn) <> 0 Then
            If Not IsNumeric(strIn) Then
                MsgBox("Invalid entry for Watson K-factor.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                Exit Sub
            End If
            num = MF_CDbl(strIn)
            If num < 0 Then
                MsgBox("The Watson K-factor must be positive.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                Exit Sub
            End If
            strIn = Trim(Str(num))
            cmd = cmd & " watsonkfactor " & strIn
        End If

        'get the number of pseudo-components
        If Not IsNumeric(NUpDnNoOfComp.Value) Then
            MsgBox("Invalid entry for number of pseudo components.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
            Exit Sub
        Else
            nComp = Convert.ToInt32(NUpDnNoOfComp.Value)
        End If
        If nComp < 1 Or nComp > 200 Then
            MsgBox("Invalid entry for number of pseudo components. Valid range is from 1 to " & Str(200) & ".", MsgBoxStyle.Exclamation, "Black Oil Analysis")
            Exit Sub
        End If
        cmd = cmd & " nplus " & nComp

        'get the pseudo-component cut offs
        If Me.cbxUserDefCuts(0).CheckState = CheckState.Checked Then
            npnCount = 0
            For k = 1 To nComp
                level = Me.fpsDefCuts(0).ActiveSheet.GetText(k - 1, 0)
                If Not level = vbNullString Then
                    npnCount = k
                End If
            Next k
            If npnCount <> 0 Then 'there were valid cut offs
                lbound = vbNullString
                For k = 1 To npnCount
                    level = Me.fpsDefCuts(0).ActiveSheet.GetText(k - 1, 0)
                    If level = vbNullString Then
                        lbound = lbound & " " & "*"
                    Else
                        lbound = lbound & " " & level
                    End If
                Next k
                cmd = cmd & " pluslbound " & lbound & " ;"
            End If
        End If

        'get the number of n-paraffin pseudo-components
        If Not IsNumeric(NUpDnNoOfNPComp.Value) Then
            MsgBox("Invalid entry for number of n-paraffin pseudo components.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
            Exit Sub
        Else
            ' nComp is reused here for the n-paraffin count, so the n-paraffin cut-off loop below
            ' scans that many rows of the second grid, not the earlier pseudo-component count.
            nComp = Convert.ToInt32(NUpDnNoOfNPComp.Value)
        End If
        If nComp < 1 Or nComp > 200 Then
            MsgBox("Invalid entry for number of n-paraffin pseudo components. Valid range is from 1 to " & Str(200) & ".", MsgBoxStyle.Exclamation, "Black Oil Analysis")
            Exit Sub
        End If
        cmd = cmd & " npnplus " & nComp

        'get the n-parrafin pseudo component cut offs
        If Me.cbxUserDefCuts(1).CheckState = CheckState.Checked Then
            npnCount = 0
            For k = 1 To nComp
                level = Me.fpsDefCuts(1).ActiveSheet.GetText(k - 1, 0)
                If Not level = vbNullString Then
                    npnCount = k
                End If
            Next k
            If npnCount <> 0 Then 'there were valid cut offs
                nplbound = vbNullString
                For k = 1 To npnCount
                    level = Me.fpsDefCuts(1).ActiveSheet.GetText(k - 1, 0)
                    If level = vbNullString Then
                        nplbound = nplbound & " " & "*"
                    Else
                        nplbound = nplbound & " " & level
                    End If
                Next k
                cmd = cmd & " nppluslbound " & nplbound & " ;"
            End If
        End If

        'get the start pseudo component level
        SComp = UCase(Trim(txtStartComp.Text))
        Comp = VB.Left(SComp, 1)
        CompNum = Mid(SComp, 2)
        If Not ((UCase(Comp) = "C") And IsNumeric(CompNum)) Then
            MsgBox("Invalid setting for starting pseudocomponent.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
        Else
            cmd = cmd & " startsplit " & SComp
        End If

        'get the start of n-paraffin pseudo component level
        SComp = UCase(Trim(txtStartNPComp.Text))
        Comp = VB.Left(SComp, 1)
        CompNum = Mid(SComp, 2)
        If Not ((UCase(Comp) = "N") And IsNumeric(CompNum)) Then
            MsgBox("Invalid setting for starting n-paraffin pseudocomponent.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
        Else
            cmd = cmd & " npstartsplit " & SComp
        End If

        'get the total amount of fluid in the mixture
        strIn = Trim(Me.txtTotalAmtFluid.Text)
        If Len(strIn) <> 0 Then 'entry for total amount of fluid
            If Not IsNumeric(strIn) Then
                MsgBox("The entry for Total amount of fluid is not acceptable.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                Exit Sub
            Else
                num = MF_CDbl(strIn)
                If num < 0 Then
                    MsgBox("The Total Amount of Fluid cannot be negative.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                    Exit Sub
                End If
                strIn = Trim(Str(num))
                cmd = cmd & " total " & strIn
                cmd = cmd & " totalunits " & Trim(Me.cboTotalAmountFluid.Text)
            End If
        End If

        'add the water cut (%) to the charcterisation command
        strIn = Trim(Me.txtWaterCut.Text)
        If Len(strIn) <> 0 Then 'entry for water cut
            If Not IsNumeric(strIn) Then
                MsgBox("Water Cut value is not acceptable.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                Exit Sub
            Else
                num = MF_CDbl(strIn)
                If num < 0 Then
                    MsgBox("Water cut value must be positive.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                    Exit Sub
                ElseIf num > 100 Then
                    MsgBox("Water cut value must be less than 100%.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                    Exit Sub
                Else
                    ' The percentage is sent as a fraction, so 25 becomes 0.25.
                    num = num / 100 'convert to fraction
                    strIn = Trim(Str(num))
                    cmd = cmd & " watercut " & strIn
                End If
            End If
        ElseIf Me.cbxWaterPresent.CheckState = CheckState.Checked Then
            cmd = cmd & " includewater "
        End If

        'add the Total Wax Content (wt%) to charcterisation command
        strIn = Trim(Me.txtTotWaxContent.Text)
        If Len(strIn) <> 0 Then 'entry for total wax content
            If Not IsNumeric(strIn) Then
                MsgBox("Total Wax Content value is not acceptable.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                Exit Sub
            Else
                num = MF_CDbl(strIn)
                If num < 0 Then
                    MsgBox("Total wax content value must be positive.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                    Exit Sub
                Else
                    strIn = Trim(Str(num))
                    cmd = cmd & " wax " & strIn
                End If
            End If
        ElseIf Me.cbxEstWaxContent.CheckState = CheckState.Checked Then
            cmd = cmd & " estimatewax " 'add this to the commmand
        End If

        'SARA stuff
        sat = Not Trim(Me.txtSaturates.Text) = vbNullString
        aro = Not Trim(Me.txtAromatics.Text) = vbNullString
        res = Not Trim(Me.txtResins.Text) = vbNullString
        asp = Not Trim(Me.txtAsphaltenes.Text) = vbNullString
        If sat Or aro Or res Or asp Then 'we have some SARA values
            SARATotal = 0
            If sat Then
                strIn = Trim(Me.txtSaturates.Text)
                If Not IsNumeric(strIn) Then
                    MsgBox("Entry for Saturates in SARA Analysis is not acceptable.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                    Exit Sub
                Else
                    satVal = MF_CDbl(strIn)
                    If satVal < 0 Then
                        MsgBox("Entry for Saturates in SARA Analysis must be positive.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                        Exit Sub
                    Else
                        SARATotal = SARATotal + satVal 'add to running total of the SARA values
                    End If
                End If
            End If
            If aro Then
                strIn = Trim(Me.txtAromatics.Text)
                If Not IsNumeric(strIn) Then
                    MsgBox("Entry for Aromatics in SARA Analysis is not acceptable.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                    Exit Sub
                Else
                    aroVal = MF_CDbl(strIn)
                    If aroVal < 0 Then
                        MsgBox("Entry for Aromatics in SARA Analysis must be positive.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                        Exit Sub
                    Else
                        SARATotal = SARATotal + aroVal 'add to running total of the SARA values
                    End If
                End If
            End If
            If res Then
                strIn = Trim(Me.txtResins.Text)
                If Not IsNumeric(strIn) Then
                    MsgBox("Entry for Resins in SARA Analysis is not acceptable.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                    Exit Sub
                Else
                    resVal = MF_CDbl(strIn)
                    If resVal < 0 Then
                        MsgBox("Entry for Resins in SARA Analysis must be positive.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                        Exit Sub
                    Else
                        SARATotal = SARATotal + resVal 'add to running total of the SARA values
                    End If
                End If
            End If
            If asp Then
                strIn = Trim(Me.txtAsphaltenes.Text)
                If Not IsNumeric(strIn) Then
                    MsgBox("Entry for Asphaltenes in SARA Analysis is not acceptable.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                    Exit Sub
                Else
                    aspVal = MF_CDbl(strIn)
                    If aspVal < 0 Then
                        MsgBox("Entry for Asphaltenes in SARA Analysis must be positive.", MsgBoxStyle.Exclamation, "Black Oil Analysis")
                        Exit Sub
                    Else
                        SARATotal = SARATotal + aspVal 'add to running total of the SARA values
                    End If
                End If
            End If
            ' A total of zero, with every present entry equal to 0, adds no sara clause. Because
            ' this branch was entered, it does not fall back to estimatesara either.
            If SARATotal > 0 Then
                ' Normalisation is offered only when resins, asphaltenes and at least one of
                ' saturates or aromatics are all present, and the sum differs from 100 by more
                ' than 1e-6.
                hasAsp = (sat Or aro) And res And asp
                If hasAsp And Abs(SARATotal - 100) > 0.000001 Then
                    If MsgBox("SARA Analysis values do not sum to 100. Do you want to normalise them?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Black Oil Analysis") = MsgBoxResult.Yes Then
                        'we must normalise this
                        SARATotal = 100 / SARATotal
                        If sat Then 'saturates is present
                            satVal = satVal * SARATotal 'normalised value
                            ' Each scaled value is written back to its box so the form shows what
                            ' is sent. DoEvents below lets the boxes repaint before the long
                            ' command runs.
                            txtSaturates.Text = satVal
                        End If
                        If aro Then 'aromatics is present
                            aroVal = aroVal * SARATotal 'normalised value
                            txtAromatics.Text = aroVal
                        End If
                        If res Then 'resins is present
                            resVal = resVal * SARATotal 'normalised value
                            txtResins.Text = resVal
                        End If
                        If asp Then 'asphatenes is present
                            aspVal = aspVal * SARATotal 'normalised value
                            txtAsphaltenes.Text = aspVal
                        End If
                        Application.DoEvents()
                    End If
                End If
                ' The four values always go in saturates, aromatics, resins, asphaltenes order,
                ' with "*" for a missing one. If the user declined normalisation, the unscaled
                ' values are sent.
                If sat Then
                    az = Str(satVal) & " "
                Else
                    az = "* "
                End If
                If aro Then
                    az = az & Str(aroVal) & " "
                Else
                    az = az & "* "
                End If
                If res Then
                    az = az & Str(resVal) & " "
                Else
                    az = az & "* "
                End If
                If asp Then
                    az = az & Str(aspVal) & " "
                Else
                    az = az & "* "
                End If
                cmd = cmd & " sara " & az
            End If
        Else
            ' Estimation is requested only when every SARA box is blank and the option is checked.
            If Me.optEstimateSARA.checkState = CheckState.Checked Then
                cmd = cmd & " estimatesara "
            End If
        End If
        ' This wraps all clauses into a single command ending with a semicolon. Clauses that
        ' already carry their own " ;", such as the gas analysis or cut-offs, stay embedded inside
        ' it.
        cmd = "BLACKOIL " & cmd & ";" 'terminate the command
        ' Confirmation is asked whenever wax was typed or its estimate requested. Cancel exits
        ' before anything is sent, so no results or flags change.
        If (Me.cbxEstWaxContent.CheckState = CheckState.Checked) Or (Not (Me.txtTotWaxContent.Text = vbNullString)) Then
            If msgBox("Charaterisation will include an estimated n-paraffin distribution. Proceed?", MsgBoxStyle.okCancel, "Black Oil Analysis") = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        ' The wait cursor covers only the command call and is restored right after, before any
        ' message is shown.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        MFCmdIn(cmd, status, terminated)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        If status = 0 Then 'success
            ' On success cmd is cleared before DispOut is called. On failure the full command text
            ' is passed instead.
            cmd = vbNullString
            DispOut(cmd, 1, "Missing")
            msgBox("Black Oil Characterisation successfully completed.", MsgBoxStyle.Information, "Black Oil Analysis")
        Else 'failure
            DispOut(cmd, 1, "Missing")
            msg = GetNewMFOutput(False, True)
            ' Everything from "FOLLOWING COMPONENTS" onward is cut off, so only the text before
            ' that marker is shown to the user.
            i = InStr(msg, "FOLLOWING COMPONENTS")
            If i > 0 Then
                msg = VB.Left(msg, i - 1)
            End If
            msg = Trim(msg)
            ' Text containing "*** ERROR" gets an exclamation icon, a warning marker in
            ' MFOutputText gets an information icon, and any other failure text gets an
            ' exclamation icon.
            If InStr(msg, "*** ERROR") > 0 Then
                MsgBox(msg, MsgBoxStyle.Exclamation, "Black Oil Analysis")
            ElseIf InStr(MFOutputText, "*** WARNING") > 0 Then
                MsgBox(msg, MsgBoxStyle.Information, "Black Oil Analysis")
            Else
                MsgBox(msg, MsgBoxStyle.Exclamation, "Black Oil Analysis")
            End If
        End If
        ' This runs after both success and failure, so the display is refreshed and
        ' hasModifications is cleared even when the command failed.
        UpdateInputDisplay()
        Me.hasModifications = False
    End Sub
#Enable Warning IDE1006 ' Naming Styles
End Class
