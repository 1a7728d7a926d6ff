' Sends a PVT plot command and several show/list commands through MFCmdIn, reads each text reply
' with GetNewMFOutput, and turns it into module-level arrays, counts and flags. DisplayPVTPlot
' walks the plot reply one line at a time with GetFirstLine and GetRemMFOutput, handing each
' headed section to GetGraphExpData, GetGraphCalcSCNData or GetGraphCalcParafData. Those parsers
' take the reply ByRef, fill the gr arrays and counts, and stop at the header they expect next, so
' the caller can check the following header in the same pass. After parsing, frmPVTGraph is shown.
' CheckComp, CheckUnitAmounts and GetPVTAnalysisInfo1 each read single values or unit names back
' from one or two commands.
Partial Module PVTLab
    Public Const Un_GORm3 = "m3/m3"
    Public Const Un_GORscf = "scf/stb"

    ''' <summary>
    ''' Headers are found with InStr, but the number after each one is read by skipping exactly
    ''' Len(header) characters, so a header must open its line with the number right after it.
    ''' </summary>
    Private Const NO_EXP_SCN As String = "CARBON NUMBER LOWER BOUNDARIES OF EXPERIMENTAL SCN COMPONENTS:"
    Private Const AMT_EXP_SCN As String = "AMOUNTS OF EXPERIMENTAL SCN COMPONENTS:"
    Private Const NO_CALC_SCN As String = "CARBON NUMBER OF CALCULATED SCN COMPONENTS STARTS AT:"
    Private Const AMT_CALC_SCN As String = "AMOUNTS OF CALCULATED SCN COMPONENTS:"

    Private Const NO_EXP_PARAF As String = "CARBON NUMBERS OF EXPERIMENTAL N-PARAFFIN COMPONENTS:"
    Private Const AMT_EXP_PARAF As String = "AMOUNTS OF EXPERIMENTAL N-PARAFFIN COMPONENTS:"
    Private Const NO_CALC_PARAF As String = "CARBON NUMBER OF CALCULATED N-PARAFFIN COMPONENTS STARTS:"
    Private Const AMT_CALC_PARAF As String = "AMOUNTS OF CALCULATED N-PARAFFIN COMPONENTS:"

    ''' <summary>
    ''' Set by DisplayPVTPlot and its parsers; each count is also the upper bound the matching gr
    ''' array was last ReDim'd to.
    ''' </summary>
    Public grMaxCalcSCNPoints As Integer
    Public grMaxCalcParafPoints As Integer
    Public grNoExpSCN As Integer
    Public grNoExpParaf As Integer

    ''' <summary>
    ''' These arrays are 1-based: each is ReDim'd to its point count and filled from index 1, so
    ''' index 0 stays unused.
    ''' </summary>
    Public grPVTParafCalcYaxisData() As Double     'Calculated Paraffin Y axis data(amounts)
    Public grPVTParafCalcXaxisData() As Double     'Component numbers
    Public grPVTSCNCalcYaxisData() As Double       'Calculated SCN Y axis data(amounts)
    Public grPVTSCNCalcXaxisData() As Double       'SCN component numbers
    Public grPVTSCNExpYaxisData() As Double        'Experimental Y axis data(amounts)
    Public grPVTSCNExpXaxisData() As Double        'SCN component numbers
    Public grPVTParafExpYaxisData() As Double      'Experimental Paraffin Y axis data(amounts)
    Public grPVTParafExpXaxisData() As Double      'Paraffin Component numbers

    Public grPVTAmountUnit As Boolean
    Public grPVTAmountUnitParaf As Boolean
    'True if amount units, False if fraction
    Public grPVTParaFraction As Boolean
    'true if fraction, false if amount units
    Public Const FIRST_SCN As Integer = 5
    Public Const LAST_SCN As Integer = 100
    Public Const NO_DISCRETE As Integer = 200
    Public Const MAXCOMPONENTS As Integer = 296
    Public TotalAmtUnits(6) As String
    ''' <summary>
    ''' Kept as text and turned into a bound with CInt, so InputUnits and InputFracUnits run from 0
    ''' to 2.
    ''' </summary>
    Private Const MAXINPUTUNITS As String = "2"
    Public InputUnits(CInt(MAXINPUTUNITS)) As String
    Public InputFracUnits(CInt(MAXINPUTUNITS)) As String
    Public IndUnitGasAmt As Integer
    Public IndUnitLiqAmt As Integer
    Public NoGasComps(4) As Integer
    Public NoLiqComps(4) As Integer
    Public NoParaffinComps(4) As Integer
    Public ListUnitAmt(8) As String
    Public gComponents(MAXCOMPONENTS) As String 'start the index from 1 not 0
    Public GasAmount(MAXCOMPONENTS) As String 'start the index from 1 not 0
    Public FluidAmount(MAXCOMPONENTS) As String 'start the index from 1 not 0
    Public ParaffinAmount(MAXCOMPONENTS) As String 'start the index from 1 not 0
    Public Const MAX_TBP_CUTS As Integer = 50 'start the index from 1 not 0
    Public LBofCuts(MAX_TBP_CUTS) As String
    Public AmountDistilled(MAX_TBP_CUTS) As String
    Public MWofCuts(MAX_TBP_CUTS) As String
    Public SGofCuts(MAX_TBP_CUTS) As String
    Public PVTMWSTO As String
    Public PVTSGSTO As String
    Public mDistillationTabSelected As Boolean
    ''' <summary>
    ''' Read by the experimental and calculated SCN parsers to choose between a running total of
    ''' amounts and per-component amounts.
    ''' </summary>
    Public mPlotCumulativeAmounts As Boolean
    Public Const DEFAULTHEIGHT As Integer = 10
    Public PseudoAmounts() As String
    Public PseudoAmountsNPara() As String
    ''' <summary>
    ''' Runs the pvtplot command, parses every section of its reply into the gr arrays, then shows
    ''' frmPVTGraph unless there is nothing to plot. Any parser returning False ends the sub without
    ''' showing the form.
    ''' </summary>
    Public Sub DisplayPVTPlot()
        'Complete plot data and draw the chart.
        Dim amfCommand As String
        Dim status As Integer
        Dim amfOutput, aFirstLine As String
        Dim prevAmount, temp As Double
        Dim i As Integer
        Dim errCode, errPos As Integer
        amfCommand = "Show pvtplot;"
        MFCmdIn(amfCommand, errCode, errPos)
        amfOutput = GetNewMFOutput(True, True)
        ' Counts are reset so a section missing from this reply reads as empty instead of keeping
        ' an earlier plot's count; the arrays themselves are not cleared.
        grMaxCalcSCNPoints = 0
        grMaxCalcParafPoints = 0
        grNoExpParaf = 0
        grNoExpSCN = 0
        Do While Len(amfOutput) > 0
            aFirstLine = GetFirstLine(amfOutput)
            If InStr(aFirstLine, NO_EXP_SCN) > 0 Then
                ' The text after the header is the number of experimental SCN cuts; a count of 0
                ' skips the boundary read and leaves the arrays as they were.
                grNoExpSCN = CInt(Trim(Mid(aFirstLine, Len(NO_EXP_SCN) + 1)))
                If grNoExpSCN > 0 Then
                    ReDim grPVTSCNExpXaxisData(grNoExpSCN)
                    ReDim grPVTSCNExpYaxisData(grNoExpSCN)
                    ' Reads the cut lower boundaries into X, stopping at the amounts header; the
                    ' line is then re-read so the next If in this same pass sees that header.
                    If Not GetGraphExpData(amfOutput, _
                                         grPVTSCNExpXaxisData, _
                                                AMT_EXP_SCN, _
                                              grNoExpSCN) Then Exit Sub
                    aFirstLine = GetFirstLine(amfOutput)
                End If
            End If

            If InStr(aFirstLine, AMT_EXP_SCN) > 0 Then
                If Not GetGraphExpData(amfOutput, _
                                     grPVTSCNExpYaxisData, _
                                              NO_CALC_SCN, _
                                              grNoExpSCN) Then Exit Sub
                If mPlotCumulativeAmounts Then
                    'Make a cumulative sum of the y data
                    For i = 1 To grNoExpSCN
                        If i <> 1 Then
                            temp = grPVTSCNExpYaxisData(i)
                            grPVTSCNExpYaxisData(i) = prevAmount + grPVTSCNExpYaxisData(i - 1)
                            prevAmount = temp
                        Else
                            prevAmount = grPVTSCNExpYaxisData(1)
                            grPVTSCNExpYaxisData(1) = 0
                        End If
                    Next i
                Else
                    ' Without a running total, each X moves from its lower boundary to the middle
                    ' of its cut; the last cut has no upper boundary, so its width is taken equal
                    ' to the one before. Boundaries 6, 7, 8 give 6.5, 7.5 and 2*8 - 7.5 = 8.5. A
                    ' single cut keeps its boundary.
                    For i = 1 To grNoExpSCN
                        If i <> grNoExpSCN Then
                            grPVTSCNExpXaxisData(i) = 0.5 * (grPVTSCNExpXaxisData(i) + grPVTSCNExpXaxisData(i + 1))
                        ElseIf i > 1 Then
                            grPVTSCNExpXaxisData(i) = 2 * grPVTSCNExpXaxisData(i) - grPVTSCNExpXaxisData(i - 1)
                        End If
                    Next i
                End If

                aFirstLine = GetFirstLine(amfOutput)
            End If

            If InStr(aFirstLine, NO_CALC_SCN) > 0 Then
                ' Reads the calculated SCN block up to the experimental paraffin header, leaving
                ' that header for the check below.
                If Not GetGraphCalcSCNData(amfOutput) Then Exit Sub
                aFirstLine = GetFirstLine(amfOutput)
            End If

            If InStr(aFirstLine, NO_EXP_PARAF) > 0 Then
                ' Same as the SCN count: 0 skips the boundary read and leaves the paraffin arrays
                ' untouched.
                grNoExpParaf = CInt(Trim(Mid(aFirstLine, Len(NO_EXP_PARAF) + 1)))
                If grNoExpParaf > 0 Then
                    ReDim grPVTParafExpXaxisData(grNoExpParaf)
                    ReDim grPVTParafExpYaxisData(grNoExpParaf)
                    If Not GetGraphExpData(amfOutput, _
                                         grPVTParafExpXaxisData, _
                                                   AMT_EXP_PARAF, _
                                                   grNoExpParaf) Then Exit Sub
                    aFirstLine = GetFirstLine(amfOutput)
                End If
            End If

            If InStr(aFirstLine, AMT_EXP_PARAF) > 0 Then
                ' Paraffin amounts are stored as read, with no running total and no shift of X.
                If Not GetGraphExpData(amfOutput, _
                                     grPVTParafExpYaxisData, _
                                                NO_CALC_PARAF, _
                                                grNoExpParaf) Then Exit Sub
                aFirstLine = GetFirstLine(amfOutput)
            End If

            If InStr(aFirstLine, NO_CALC_PARAF) > 0 Then
                If Not GetGraphCalcParafData(amfOutput) Then Exit Sub
                aFirstLine = GetFirstLine(amfOutput)
            End If

            ' Drops one line, so lines matching no header, or a header whose count was 0, are
            ' passed over.
            amfOutput = GetRemMFOutput(amfOutput) 'move to next line.
        Loop

        ' The "no data" message appears only when there are no experimental points of either kind
        ' and fewer than two calculated SCN points; calculated paraffin points are not counted.
        ' With calculated data but no experimental points, the user is told and the chart is still
        ' shown.
        If grNoExpParaf + grNoExpSCN = 0 And grMaxCalcSCNPoints < 2 Then
            MsgBox("No calculated and experimental data available for plotting.", MsgBoxStyle.Exclamation, "Multiflash")
        Else
            If grNoExpParaf + grNoExpSCN = 0 Then MsgBox("There are too few experimental points to plot.", MsgBoxStyle.Information, "Multiflash")
            ' Shown modally, so Dispose runs only after the user closes the form.
            frmPVTGraph.ShowDialog()
            frmPVTGraph.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' Returns the text before the first vbCrLf, or the whole text when there is none; the input is
    ''' left as it is, so callers pair this with GetRemMFOutput to move on.
    ''' </summary>
    Public Function GetFirstLine(ByVal aMFOutput As String) As String
        Dim ind As Integer
        ind = InStr(aMFOutput, vbCrLf)
        If ind > 0 Then
            GetFirstLine = Mid(aMFOutput, 1, ind - 1)
        Else
            GetFirstLine = aMFOutput
        End If
    End Function

    ''' <summary>
    ''' Expects the text to start at the start-number line, followed by the count line, and then
    ''' reads values to the end of the text, since no header closes this block. X is the carbon
    ''' number: a start of 20 gives 20, 21, 22 for three values.
    ''' </summary>
    Public Function GetGraphCalcParafData(ByRef aMFOutput As String) As Boolean
        GetGraphCalcParafData = True
        Dim aFirstLineParafpData As String
        Dim VariablesalParaf As String
        Dim IndexParaf, aVal As Integer
        aFirstLineParafpData = GetFirstLine(aMFOutput)
        aVal = CInt(Trim(Mid(aFirstLineParafpData, Len(NO_CALC_PARAF) + 1)))
        aMFOutput = GetRemMFOutput(aMFOutput) 'move to next line.
        aFirstLineParafpData = GetFirstLine(aMFOutput)

        ' The count line is not checked against AMT_CALC_PARAF; its first Len(AMT_CALC_PARAF)
        ' characters are simply skipped. With a count of 0 the arrays are not resized, and the
        ' first value read hits the limit below.
        grMaxCalcParafPoints = CInt(Trim(Mid(aFirstLineParafpData, Len(AMT_CALC_PARAF) + 1)))
        If grMaxCalcParafPoints > 0 Then
            ReDim grPVTParafCalcXaxisData(grMaxCalcParafPoints)
            ReDim grPVTParafCalcYaxisData(grMaxCalcParafPoints)
        End If
        aMFOutput = GetRemMFOutput(aMFOutput) 'move to next line.

        IndexParaf = 0
        Do While Len(aMFOutput) > 0 'search each line
            aFirstLineParafpData = GetFirstLine(aMFOutput)
            aFirstLineParafpData = Trim(aFirstLineParafpData)
            ' A line may hold several values; this inner loop ends only once GetNextValue has
            ' emptied the line.
            Do While Len(aFirstLineParafpData) <> 0
                VariablesalParaf = GetNextValue(aFirstLineParafpData)
                If Len(VariablesalParaf) <> 0 Then
                    IndexParaf = IndexParaf + 1
                    ' More values than the announced count end the read with False, which makes
                    ' DisplayPVTPlot return without a chart.
                    If IndexParaf > grMaxCalcParafPoints Then
                        MsgBox("Maximum limit of calculated N-Paraffin components " & grMaxCalcParafPoints & " reached", MsgBoxStyle.Exclamation, "Multiflash")
                        GetGraphCalcParafData = False
                        Exit Function
                    End If
                    grPVTParafCalcXaxisData(IndexParaf) = aVal + IndexParaf - 1
                    grPVTParafCalcYaxisData(IndexParaf) = Val(VariablesalParaf)
                End If
            Loop

            aMFOutput = GetRemMFOutput(aMFOutput) 'move to next line.
        Loop
    End Function

    ''' <summary>
    ''' Same layout as the calculated paraffin block, but it stops at the experimental paraffin
    ''' header and may turn the amounts into a running total.
    ''' </summary>
    Public Function GetGraphCalcSCNData(ByRef aMFOutput As String) As Boolean
        GetGraphCalcSCNData = True
        Dim aFirstLineSCNData As String
        Dim VariablesalSCN As String
        Dim IndexSCN, aVal1 As Integer
        Dim prevAmount, temp As Double
        Dim i As Integer
        aFirstLineSCNData = GetFirstLine(aMFOutput)
        aVal1 = CInt(Trim(Mid(aFirstLineSCNData, Len(NO_CALC_SCN) + 1)))
        aMFOutput = GetRemMFOutput(aMFOutput) 'move to next line.
        aFirstLineSCNData = GetFirstLine(aMFOutput)

        grMaxCalcSCNPoints = CInt(Trim(Mid(aFirstLineSCNData, Len(AMT_CALC_SCN) + 1)))
        If grMaxCalcSCNPoints > 0 Then
            ReDim grPVTSCNCalcXaxisData(grMaxCalcSCNPoints)
            ReDim grPVTSCNCalcYaxisData(grMaxCalcSCNPoints)
        End If
        aMFOutput = GetRemMFOutput(aMFOutput) 'move to next line.

        IndexSCN = 0
        Do While Len(aMFOutput) > 0 'search each line
            aFirstLineSCNData = GetFirstLine(aMFOutput)
            aFirstLineSCNData = Trim(aFirstLineSCNData)
            ' Leaves the text at this header so DisplayPVTPlot's next check can parse the paraffin
            ' section.
            If InStr(aFirstLineSCNData, NO_EXP_PARAF) > 0 Then Exit Do
            Do While Len(aFirstLineSCNData) <> 0
                VariablesalSCN = GetNextValue(aFirstLineSCNData)
                If Len(VariablesalSCN) <> 0 Then
                    IndexSCN = IndexSCN + 1
                    If IndexSCN > grMaxCalcSCNPoints Then
                        MsgBox("Maximum limit of calculated SCN components " & grMaxCalcSCNPoints & " reached", MsgBoxStyle.Exclamation, "Multiflash")
                        GetGraphCalcSCNData = False
                        Exit Function
                    End If
                    grPVTSCNCalcXaxisData(IndexSCN) = aVal1 + IndexSCN - 1
                    grPVTSCNCalcYaxisData(IndexSCN) = Val(VariablesalSCN)
                End If
            Loop

            aMFOutput = GetRemMFOutput(aMFOutput) 'move to next line.
        Loop

        ' Each Y becomes the sum of all earlier amounts plus half its own, so the running total
        ' sits at the middle of each carbon number, not at a lower edge as for experimental cuts:
        ' amounts 2, 4, 6 become 1, 4, 9.
        If mPlotCumulativeAmounts Then
            'Make a cumulative sum of the y data
            For i = 1 To grMaxCalcSCNPoints
                If i <> 1 Then
                    temp = grPVTSCNCalcYaxisData(i)
                    grPVTSCNCalcYaxisData(i) = 0.5 * (temp + prevAmount) + grPVTSCNCalcYaxisData(i - 1)
                    prevAmount = temp
                Else
                    prevAmount = grPVTSCNCalcYaxisData(1)
                    grPVTSCNCalcYaxisData(1) = 0.5 * prevAmount
                End If
            Next i
        End If
    End Function

    ''' <summary>
    ''' Skips the header line it is called on, then stores values into aDataArray from index 1 until
    ''' a line containing aExitLoopText or the end of the text. That exit line stays at the front of
    ''' aMFOutput for the caller. aDataArray must already reach index aMaxExpPoints; one value more
    ''' gives a message and returns False.
    ''' </summary>
    Public Function GetGraphExpData(ByRef aMFOutput As String, ByRef aDataArray() As Double, _
                                          ByVal aExitLoopText As String, ByVal aMaxExpPoints As Integer) As Boolean
        Dim aFirstLineSCNData As String
        Dim VariableLines As String
        Dim IndexLine As Integer
        GetGraphExpData = True
        aMFOutput = GetRemMFOutput(aMFOutput) 'move to first Line.

        Do While Len(aMFOutput) > 0 'search each line
            aFirstLineSCNData = GetFirstLine(aMFOutput)
            If InStr(aFirstLineSCNData, aExitLoopText) <> 0 Then Exit Do
            aFirstLineSCNData = Trim(aFirstLineSCNData)
            Do While Len(aFirstLineSCNData) <> 0
                VariableLines = GetNextValue(aFirstLineSCNData)
                If Len(VariableLines) <> 0 Then
                    ' IndexLine starts at 0 as an uninitialised local Integer, so the first value
                    ' lands at index 1.
                    IndexLine = IndexLine + 1
                    If IndexLine > aMaxExpPoints Then
                        MsgBox("Maximum limit of " & aMaxExpPoints & " points reached", MsgBoxStyle.Exclamation, "Multiflash")
                        GetGraphExpData = False
                        Exit Function
                    End If
                    aDataArray(IndexLine) = Val(VariableLines)
                End If
            Loop

            aMFOutput = GetRemMFOutput(aMFOutput) 'move to next line.
        Loop

    End Function


    ''' <summary>
    ''' Cuts off everything up to and including the first vbCrLf, which is two characters, hence ind
    ''' + 2. Text without vbCrLf comes back unchanged, so loops on Len &gt; 0 only move on while
    ''' lines end in vbCrLf.
    ''' </summary>
    Public Function GetRemMFOutput(ByVal aMFOutput As String) As String
        'Remove the first line from aMFOutput
        Dim ind As Integer
        ind = InStr(aMFOutput, vbCrLf)
        If ind > 0 Then
            GetRemMFOutput = Mid(aMFOutput, ind + 2)
        Else
            GetRemMFOutput = aMFOutput
        End If
    End Function

    ''' <summary>
    ''' A name whose second character is C and whose third is a digit, for example one with "C7" in
    ''' those places, is accepted with Ok True and OkDisc False without a lookup. Any other name is
    ''' looked up as pure-component data: an error code sets Ok False, and success sets OkDisc True.
    ''' </summary>
    Public Sub CheckComp(ByRef CompName As String, ByRef Ok As Boolean, ByRef OkDisc As Boolean)
        Dim amfCommand As String
        Dim AcharBegin As String
        Dim errCode, errPos As Integer
        Dim status As Integer

        Ok = True
        OkDisc = False
        AcharBegin = Mid(CompName, 2, 2)
        If Not (Left(AcharBegin, 1) = "C" AndAlso IsNumeric(Mid(AcharBegin, 2, 1))) Then
            amfCommand = "List puredata name " & CompName & ";"
            MFCmdIn(amfCommand, errCode, errPos)
            If errCode <> 0 Then
                Ok = False
            Else
                OkDisc = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills ListUnitAmt from index 1 with the amount units listed one per line after the AMOUNTS
    ''' heading, finds mValue among them, and returns "mass", "mole" or the unit name in CVTmValue.
    ''' The parameter hides the module field of the same name, so the caller's array is the one
    ''' filled. On a command error the reply is shown and nothing is set.
    ''' </summary>
    Public Sub CheckUnitAmounts(ByRef mValue As String, ByRef CVTmValue As String, ByRef IndUnitAmt As Integer, ByRef ListUnitAmt() As String)
        Dim errCode, errPos, posLim, status, BegPosTot, posWk As Integer
        Dim amfCommand As String
        Dim amfOutput As String
        Dim ind As Integer
        amfCommand = "Show allunits amounts ;"

        MFCmdIn(amfCommand, errCode, errPos)
        If errCode <> 0 Then
            MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If
        'OK, issued 'show allunits amounts' to MF
        amfOutput = GetNewMFOutput(True, True)

        posLim = InStr(amfOutput, "AMOUNTS")
        BegPosTot = Len(amfOutput) + 1
        ' Keeps the text after the AMOUNTS heading, dropping one character beyond it; posWk then
        ' tracks how much of that list is left.
        amfOutput = Trim(Mid(amfOutput, posLim + Len("AMOUNTS") + 1, BegPosTot - 1 - posLim - 2))

        ind = 0
        posWk = BegPosTot - 1 - posLim - 2

        ' Each pass cuts one unit name off at the next vbCr and drops it together with its CR LF
        ' pair, posLim + 2 characters in all. The ind > 6 check stops the list at seven names.
        Do While posWk > 1
            If ind > 6 Then Exit Do
            If amfOutput = " " Then Exit Do
            posLim = InStr(amfOutput, vbCr)
            ind = ind + 1
            ListUnitAmt(ind) = Trim(Mid(amfOutput, 1, posLim - 1))
            'get the rest of the string.
            amfOutput = Trim(Mid(amfOutput, posLim + 1 + 1, posWk - posLim - 2))
            posWk = posWk - posLim - 2
        Loop
        ' If mValue matches no name, IndUnitAmt keeps the value passed in, and the class below
        ' comes from that entry.
        For ind = 1 To 8 'Number of possible options at "Show allunits amount" 
            If mValue = ListUnitAmt(ind) Then
                'Set the corresponding number
                IndUnitAmt = ind
                Exit For
            End If
        Next ind
        If ListUnitAmt(IndUnitAmt) = "kg" Or ListUnitAmt(IndUnitAmt) = "lb" Or ListUnitAmt(IndUnitAmt) = "g" Then
            CVTmValue = "mass"
        ElseIf ListUnitAmt(IndUnitAmt) = "kmol" Or ListUnitAmt(IndUnitAmt) = "mole" Or ListUnitAmt(IndUnitAmt) = "lbmol" Then
            CVTmValue = "mole"
        Else
            CVTmValue = ListUnitAmt(IndUnitAmt)
        End If
    End Sub
    ''' <summary>
    ''' Reads from the pvtanalysis reply how many total-fluid and n-paraffin amounts are given. Only
    ''' when both are zero does it request the blackoil data.
    ''' </summary>
    Public Sub GetPVTAnalysisInfo1(ByRef NoAmtFluid As Integer, ByRef NoAmtPara As Integer, ByRef BlackoilAnal As Boolean)

        Dim amfOutput, mKeyWd, amfCommand As String
        Dim errCode, errPos As Integer
        Dim status, IndexAt As Integer
        Dim NoComp, paraFrac As Object
        Dim gsp, gas_sp, soln_gor As Double
        Dim AFound As String = ""
        Dim SGS, GS, SGOR As String
        BlackoilAnal = False
        amfCommand = "show pvtanalysis;"
        MFCmdIn(amfCommand, errCode, errPos)

        Dim Final As Boolean = True
        Dim modify As Boolean = True
        amfOutput = GetNewMFOutput(Final, modify)
        mKeyWd = "AMOUNTS OF TOTAL FLUID COMPONENTS:"

        IndexAt = SearchAKeyword(amfOutput, mKeyWd, AFound, 1)

        ' Val reads the leading number of the text found after the keyword and gives 0 when it
        ' does not start with a number, so a missing count comes back as zero.
        NoComp = Val(AFound)
        If NoComp > 0 Then
            NoAmtFluid = NoComp
        Else
            NoAmtFluid = 0
        End If
        mKeyWd = "AMOUNTS OF N-PARAFFIN IN STO:"
        IndexAt = SearchAKeyword(amfOutput, mKeyWd, AFound, 1)
        paraFrac = Val(AFound)
        ' Paraffin data may be given as amounts in the stock-tank oil or as fractions; the
        ' fractions header is read only when the amounts count is not positive.
        If paraFrac <= 0 Then
            mKeyWd = "FRACTIONS OF N-PARAFFIN COMPONENTS:"
            IndexAt = SearchAKeyword(amfOutput, mKeyWd, AFound, 1)
            NoAmtPara = Val(AFound)
        Else
            NoAmtPara = paraFrac
        End If

        If NoAmtFluid = 0 And NoAmtPara = 0 Then
            'check whether BLack oil analysis
            amfCommand = "show blackoil;"
            MFCmdIn(amfCommand, errCode, errPos)
            Final = True
            modify = True
            amfOutput = GetNewMFOutput(Final, modify)
            mKeyWd = "STO SPECIFIC GRAVITY:"
            IndexAt = SearchAKeyword(amfOutput, mKeyWd, AFound, 1)
            ' Only the first value after each keyword is used; an empty result leaves that gravity
            ' or GOR at 0.
            SGS = GetNextValue(AFound)
            If Len(SGS) <> 0 Then
                gsp = Val(SGS)
                SGS = MF_CStr(SGS)
            Else
                gsp = 0
            End If
            mKeyWd = "GAS GRAVITY:"
            IndexAt = SearchAKeyword(amfOutput, mKeyWd, AFound, 1)
            GS = GetNextValue(AFound)
            If Len(GS) <> 0 Then
                gas_sp = Val(GS)
                GS = MF_CStr(GS)
            Else
                gas_sp = 0
            End If
            mKeyWd = "SOLUTION GOR:"
            IndexAt = SearchAKeyword(amfOutput, mKeyWd, AFound, 1)
            SGOR = GetNextValue(AFound)
            If Len(SGOR) <> 0 Then
                soln_gor = Val(SGOR)
                SGOR = MF_CStr(SGOR)
            Else
                soln_gor = 0
            End If

            'Check to see if an blackoil analysis is valid

            If gsp > 0 Or gas_sp > 0 Or soln_gor > 0 Then
                ' One positive gravity or GOR is enough to treat the input as a blackoil analysis.
                BlackoilAnal = True
            End If
        End If
    End Sub

End Module
