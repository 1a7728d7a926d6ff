Friend Class frmAddExpGraphData
    ''' <summary>
    ''' Series numbers run from 1 to MAXEXPSERIES. mExpSeriesIndex(n) holds the TChart index of
    ''' series n, and entry 0 is unused.
    ''' </summary>
    Private Const MAXEXPSERIES As Integer = 10
    Dim mExpSeriesIndex(MAXEXPSERIES) As Integer
    Dim mExpSeries As Integer
    ''' <summary>
    ''' This flag is shared and public, so it outlives this instance. FormClosing clears it when the
    ''' dialog really closes.
    ''' </summary>
    Public Shared mbAddSeries As Boolean
    Dim mbValidate As Boolean
    Dim mbSeriesSaved As Boolean
    ''' <summary>
    ''' True only while FormClosing runs, so AnyValueEntered can tell a close apart from other
    ''' checks.
    ''' </summary>
    Dim mCalledFromUnload As Boolean
    Dim mIsInitialised As Boolean
    ''' <summary>
    ''' Highest series number in use. A new series is numbered mMaxSeriesNo + 1.
    ''' </summary>
    Dim mMaxSeriesNo As Integer

    ''' <summary>
    ''' Returns True when the caller must stop because the user chose to save and the save failed.
    ''' Returns False when nothing was entered, the user declined, nothing changed, or the save
    ''' succeeded.
    ''' </summary>
    Private Function AnyChange() As Boolean
        Dim lMsg90 As String = "You have not saved the series currently being added. " _
        & "Do you want to save and apply the series?"
        Dim lMsg91 As String = "Do you want to apply current changes?"

        'DONE CHECKED
        If AnyValueEntered() = False Then Exit Function

        If mbAddSeries Then
            If MsgBox(lMsg90, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                cmdSaveAndPlot_Click(cmdSaveAndPlot, New System.EventArgs())
                If mbSeriesSaved = False Then Return True
            Else
                Exit Function
            End If
        ElseIf Val(txtSeriesNo.Text) > 0 Then 'Existing series being previewed
            ' An existing series that fails validation stops the caller without asking.
            If ValidateSeriesData() = False Then
                Return True
            End If
            If CheckChangesInExistingSeries(mExpSeriesIndex(CInt(txtSeriesNo.Text))) = True Then
                If MsgBox(lMsg91, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    cmdSaveAndPlot_Click(cmdSaveAndPlot, New System.EventArgs())
                    If Not mbSeriesSaved Then Return True
                End If
            End If
        End If
        ' Returns True when the last save attempt failed its checks. This catches a missing
        ' caption, which leaves cmdSaveAndPlot_Click before SaveSeriesData runs and so leaves
        ' mbSeriesSaved at whatever an earlier save set.
        If Not mbValidate Then Return True
    End Function

    Private Sub cmdNewSeries_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNewSeries.Click
        Dim lMsg34 As String = "You have added a maximum number of experimental series " & CStr(MAXEXPSERIES) & "."
        'DONE CHECKED
        ' sequence of events is given below:
        ' 1. Clear Previous Series Data (if any)
        ' 2. Stay on same series if previous series not saved
        ' 3. Set txtSeriesNo to new series no 
        ' 4. Clear spread
        ' 5. Set focus to first row

        If AnyChange() Then Exit Sub
        ' This runs after AnyChange, so a pending series is saved and counted before the limit is
        ' checked.
        If mExpSeries >= MAXEXPSERIES Then
            MsgBox(lMsg34)
            Exit Sub
        End If

        ' The new number follows the highest saved number, not the count, so mMaxSeriesNo has to
        ' be kept current on every save and delete.
        txtSeriesNo.Text = CStr(mMaxSeriesNo + 1)
        ' Clearing starts at row 1 so the units in row 0 survive.
        fpExpSeriesData.ActiveSheet.ClearRange(1, 0, fpExpSeriesData.ActiveSheet.RowCount, 2, False)
        txtSeriesTitle.Text = "Series " & txtSeriesNo.Text
        fpExpSeriesData.Focus()
        fpExpSeriesData.ActiveSheet.SetActiveCell(1, 0)
        ' Series navigation is locked while a new series is entered, so the unsaved grid cannot be
        ' replaced by another series.
        txtSeriesNo.Enabled = False
        NUpDnSeriesNo.Enabled = False
        mbAddSeries = True
        cmdSaveAndPlot.Enabled = True

    End Sub

    Private Sub cmdSaveAndPlot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveAndPlot.Click
        Dim lMsg35 As String = "Please enter caption for the experimental series."
        'DONE CHECKED
        ' sequence of events is given below:
        ' 1. Call function to save the experimental data series
        ' 2. Set flag for Add Series button and new mode 
        ' 3. Set Nupdn max to number of last series plotted

        If Trim(txtSeriesTitle.Text) = vbNullString Then
            MsgBox(lMsg35, MsgBoxStyle.Exclamation, "Multiflash")
            ' Lets AnyChange see the failed save through mbValidate.
            mbValidate = False
            txtSeriesTitle.Focus()
            Exit Sub
        End If

        If ValidateSeriesData() = False Then Exit Sub
        If SaveSeriesData() Then
            ButtonPressed = 5
            If mbAddSeries Then
                'UPGRADE_WARNING: Couldn't resolve default property of object NUpDnSeriesNo.Maximum. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                NUpDnSeriesNo.Maximum = CInt(txtSeriesNo.Text)
                ' A saved new series becomes the upper limit of the spinner.
                mMaxSeriesNo = CInt(txtSeriesNo.Text)
            Else
                'UPGRADE_WARNING: Couldn't resolve default property of object gCalledFrom.mExpSetNo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                gCalledFrom.mExpSetNo = mExpSeriesIndex(CInt(txtSeriesNo.Text)) + 1
            End If
            'UPGRADE_WARNING: Couldn't resolve default property of object gCalledFrom. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            gCalledFrom.FormActivate_Routine()
            mbAddSeries = False
            ' The count is rebuilt from the chart rather than incremented, so it reflects the
            ' series the chart holds after the call above.
            DisplayExpDataSeries()
            If mExpSeries > 0 Then
                cmdDelSeries.Enabled = True
                NUpDnSeriesNo.Enabled = True
                txtSeriesNo.Enabled = True
                cmdSaveAndPlot.Enabled = True
            Else
                cmdDelSeries.Enabled = False
                cmdSaveAndPlot.Enabled = False
            End If
        End If

    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdDelSeries_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelSeries.Click
        Dim lMsg56 As String = "Please specify a valid series number. The valid range is 1 to"
        Dim lMsg57 As String = "Are you sure you want to delete experimental series "
        'DONE CHECKED
        ' sequence of events is given below:
        ' 1. Change the flag for Add Series button to indicate preview of existing series
        '   2. Delete series
        ' 3. If no more series left, disable the NUpDn, cmdDelSeries button and move to new series

        Dim lSerNo As Integer = CInt(Val(txtSeriesNo.Text))

        ' An unsaved new series has no chart entry, so the range check is skipped and deleting it
        ' only clears the grid and caption.
        If (lSerNo < 1 Or lSerNo > mExpSeries) And (Not mbAddSeries) Then
            MsgBox(lMsg56 & " " & CStr(mExpSeries), MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        '   1. Confirm whether the series is to be deleted
        If MsgBox(lMsg57 & txtSeriesTitle.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) _
                = MsgBoxResult.Yes Then
            ' The grid and caption are cleared before the calls below. That way the AnyChange
            ' checks reached through cmdNewSeries_Click or NUpDnSeriesNo_ValueChanged find nothing
            ' entered and do not prompt.
            fpExpSeriesData.ActiveSheet.ClearRange(1, 0, fpExpSeriesData.ActiveSheet.RowCount, 2, False)
            txtSeriesTitle.Text = vbNullString
            '   2. ReCalculate
            If Not mbAddSeries Then
                ButtonPressed = 0
                ' Chart indexes are 0-based, and DeletedPlot takes the index plus one. Chart index
                ' 4 gives 5.
                DeletedPlot = mExpSeriesIndex(lSerNo) + 1
                'UPGRADE_WARNING: Couldn't resolve default property of object gCalledFrom.FormActivate_Routine(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                gCalledFrom.FormActivate_Routine()
            End If
            DisplayExpDataSeries()
            If mExpSeries = 0 Then
                cmdDelSeries.Enabled = False
                ' With no series left, numbering restarts and the automatic new series becomes
                ' series 1.
                mMaxSeriesNo = 0
                DeletedPlot = 0
                cmdNewSeries_Click(cmdNewSeries, New System.EventArgs())
            Else
                ' Deleting the last-numbered series moves the view to the new last one. Deleting 3
                ' of 3 shows series 2.
                If lSerNo > mExpSeries Then
                    lSerNo = mExpSeries
                End If
                txtSeriesNo.Text = CStr(lSerNo)
                NUpDnSeriesNo.Value = lSerNo
                'UPGRADE_WARNING: Couldn't resolve default property of object NUpDnSeriesNo.Maximum. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                NUpDnSeriesNo.Maximum = mExpSeries
                mMaxSeriesNo = mExpSeries
                ' Called directly because setting Value raises ValueChanged only when the value
                ' changes. Deleting series 1 of 3 leaves Value at 1, and without this call the
                ' grid would not be reloaded.
                txtSeriesNo_Leave(txtSeriesNo, New System.EventArgs())
                NUpDnSeriesNo.Enabled = True
                txtSeriesNo.Enabled = True
                mbAddSeries = False
                DeletedPlot = 0
            End If
        End If
    End Sub

    Private Sub frmAddExpGraphData_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'DONE CHECKED
        Call FormActivate_Routine()
    End Sub

    Private Sub frmAddExpGraphData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Called when Form Closing (including after cancelling of close)
        'DONE CHECKED
        mCalledFromUnload = True
        ' Cancelling keeps the dialog open when the user chose to save and the save failed.
        If AnyChange() Then
            e.Cancel = True
        Else
            mbAddSeries = False
            ButtonPressed = 4
        End If
        ' Reset whether or not the close was cancelled.
        mCalledFromUnload = False
    End Sub

    Private Sub txtSeriesNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSeriesNo.Leave
        If Not mIsInitialised Then Exit Sub
        Dim lMsg26 As String = "You have entered an invalid series number."
        'DONE CHECKED
        Dim lSeriesNo As Integer = CInt(Val(txtSeriesNo.Text))

        ' 1. Clear Series Data and Display data of series for which series no is changed
        '  2. If series number is invalid then set focus outside the textbox
        If lSeriesNo >= 1 And lSeriesNo <= mExpSeries Then
            fpExpSeriesData.ActiveSheet.ClearRange(1, 0, fpExpSeriesData.ActiveSheet.RowCount, 2, False)
            txtSeriesTitle.Text = gCalledFrom.TChart1.Series(mExpSeriesIndex(lSeriesNo)).Title
            PopulateSeriesValues(mExpSeriesIndex(lSeriesNo))
        Else
            MsgBox(lMsg26)
            ' An out-of-range number reverts to the spinner value.
            txtSeriesNo.Text = CStr(NUpDnSeriesNo.Value)
        End If

    End Sub

    Private Function ValidateSeriesData() As Boolean
        Dim lMsg32 As String = ""
        Dim lMsg39 As String = "Please enter a valid value for "
        Dim lErrCtr As Integer
        Dim lErrRowCtr As Integer
        Dim lxAxisQty As String = ""
        Dim lyAxisQty As String = ""
        Dim lPressure As String
        Dim lTemp As String

        'DONE CHECKED
        ' 1. Check if value in press field is numeric
        ' 2. Check if value in vol frac field is numeric
        ' 3. If a value is missing, display an error msg
        '   4. Stop if error is encountered.

        'get qty corresponding to x & y axes for the current type of plot
        If gCalledFrom Is frmPhEnvGraph Then
            lxAxisQty = frmPhaseEnvelope.cboXaxis.Text
            lyAxisQty = frmPhaseEnvelope.cboYaxis.Text
        ElseIf gCalledFrom Is frmWaxPrecipitationCurve Then
            lxAxisQty = "Temperature"
            lyAxisQty = "Wax mass %"
        ElseIf gCalledFrom Is frmAsphaltenePrecipitationCurve Then
            lxAxisQty = "Pressure"
            lyAxisQty = "Asphaltene mass %"
        Else
            lxAxisQty = "Pressure"
            lyAxisQty = "vol% of liquid"
        End If

        ' Data rows are sheet rows 1 to RowCount - 1, because row 0 holds the units text. The
        ' counter therefore starts at 2 and reads row counter - 1.
        For lErrRowCtr = 2 To fpExpSeriesData.ActiveSheet.RowCount
            lPressure = fpExpSeriesData.ActiveSheet.GetText(lErrRowCtr - 1, 0)
            lTemp = fpExpSeriesData.ActiveSheet.GetText(lErrRowCtr - 1, 1)
            ' Rows with both cells blank are skipped. A row with either cell filled needs both
            ' cells numeric, and IsNumeric rejects the empty string.
            If lPressure <> vbNullString Or lTemp <> vbNullString Then
                lErrCtr = 1
                If Not IsNumeric(lPressure) Then
                    lMsg32 = lMsg39 & lxAxisQty
                    Exit For
                End If
                lErrCtr = 2
                If Not IsNumeric(lTemp) Then
                    lMsg32 = lMsg39 & lyAxisQty
                    Exit For
                End If
            End If
        Next lErrRowCtr

        ' A For loop that runs to completion leaves its counter at RowCount + 1, so this is true
        ' only when no Exit For was taken.
        If lErrRowCtr > fpExpSeriesData.ActiveSheet.RowCount Then
            ValidateSeriesData = True
            mbValidate = True
        Else
            fpExpSeriesData.Focus()
            ' lErrCtr is the 1-based failing column. A bad value in sheet row 4, column 1 gives
            ' lErrRowCtr 5 and lErrCtr 2, so focus lands on that cell.
            fpExpSeriesData.ActiveSheet.SetActiveCell(lErrRowCtr - 1, lErrCtr - 1)
            MsgBox(lMsg32, MsgBoxStyle.Exclamation, "Multiflash")
            mbValidate = False
            ValidateSeriesData = False
        End If

    End Function

    Private Function AnyValueEntered() As Boolean
        'DONE CHECKED
        Dim lPressure As String
        Dim lVolFrac As String

        'Report a value if the series caption is set
        If Not mCalledFromUnload Then
            If txtSeriesTitle.Text <> "" Then
                AnyValueEntered = True
                Exit Function
            End If
        End If
        'if no values entered then exit
        For lRowCtr As Integer = 2 To fpExpSeriesData.ActiveSheet.RowCount
            lPressure = fpExpSeriesData.ActiveSheet.GetText(lRowCtr - 1, 0)
            lVolFrac = fpExpSeriesData.ActiveSheet.GetText(lRowCtr - 1, 1)
            If lPressure <> vbNullString Or lVolFrac <> vbNullString Then
                AnyValueEntered = True
                Exit Function
            End If
        Next

    End Function

    Private Function SaveSeriesData() As Boolean
        Dim lMsg22 As String = "At least one data point must be defined to plot the series."
        Dim lRowCtr As Integer
        Dim lRowCounter As Integer
        Dim lColCounter As Integer
        Dim lPressure As String
        Dim lVolFrac As String

        'Saves series data to TChart
        'DONE CHECKED
        ' 1. Go through the grid and add experimental data entered. (Look for Pressure or Vol Fract value)
        ' 2. Stop if error is encountered.

        ReDim grPHENVXaxisExpData(fpExpSeriesData.ActiveSheet.RowCount - 1)
        ReDim grPHENVYaxisExpData(fpExpSeriesData.ActiveSheet.RowCount - 1)
        ' Element 0 of each array stays unused and points fill 1 to lRowCounter. For example, 4
        ' complete rows give entries 1 to 4 and a count of 4. Only rows with both cells filled are
        ' taken, and after ValidateSeriesData no half-filled row remains.
        For lRowCtr = 2 To fpExpSeriesData.ActiveSheet.RowCount
            lPressure = fpExpSeriesData.ActiveSheet.GetText(lRowCtr - 1, 0)
            lVolFrac = fpExpSeriesData.ActiveSheet.GetText(lRowCtr - 1, 1)
            If lPressure <> vbNullString And lVolFrac <> vbNullString Then
                lRowCounter = lRowCounter + 1
                'Pressure data
                grPHENVXaxisExpData(lRowCounter) = MF_CDbl(lPressure)

                'Vol fraction
                grPHENVYaxisExpData(lRowCounter) = MF_CDbl(lVolFrac)
            End If
        Next lRowCtr

        ' The point count goes into the counter kept for the chart type that opened this dialog.
        If gCalledFrom Is frmPhEnvGraph Then
            ctr_press = lRowCounter
        ElseIf gCalledFrom Is frmWaxPrecipitationCurve Then
            ctr_waxpoints = lRowCounter
        ElseIf gCalledFrom Is frmAsphaltenePrecipitationCurve Then
            ctr_asphaltenepoints = lRowCounter
        Else
            ctr_LiqDropOutPts = lRowCounter
        End If

        ' With no complete row, focus goes to the first data cell (row 1, column 0) and False is
        ' returned.
        If lRowCounter = 0 Then
            lMsg22 = lMsg22
            lColCounter = 1
            lRowCtr = 2
        Else
            SaveSeriesData = True
            mbSeriesSaved = True
            Exit Function
        End If
        fpExpSeriesData.Focus()
        fpExpSeriesData.ActiveSheet.SetActiveCell(lRowCtr - 1, lColCounter - 1)
        MsgBox(lMsg22, MsgBoxStyle.Exclamation, "Multiflash")
        SaveSeriesData = False
        mbSeriesSaved = False

    End Function

    Private Sub cmdUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUnits.Click
        Dim lXHeading As Object = Nothing
        Dim lYHeading As Object = Nothing
        Dim lXUnit As Object = Nothing
        Dim lYUnit As Object = Nothing

        'DONE CHECKED
        ' 1. Select the new units for Pressure and Volume Fraction
        ' 2. Convert the existing values on the spread to new units and
        '    display results.

        ' 1. Select the new units for Pressure and Volume Fraction
        DisplayUnitsForm()
        ' 3 makes this form's FormActivate_Routine return at once, keeping the grid as converted.
        ButtonPressed = 3
        lXHeading = fpExpSeriesData.ActiveSheet.ColumnHeader.Columns(0).Label
        lYHeading = fpExpSeriesData.ActiveSheet.ColumnHeader.Columns(1).Label
        ' Row 0 still holds the units from before the change, and these are the units converted
        ' from.
        lXUnit = fpExpSeriesData.ActiveSheet.GetText(0, 0)
        lYUnit = fpExpSeriesData.ActiveSheet.GetText(0, 1)

        ' 2. Convert the existing values on the spread to new units and
        '    display results.
        If gCalledFrom Is frmPhEnvGraph Then
            ' Only the phase envelope chart converts both columns. On the other charts column 1 is
            ' a percentage, so only column 0 is converted.
            Call SetQunatityUnits(CStr(lXHeading), CStr(lXUnit), 1)
            Call SetQunatityUnits(CStr(lYHeading), CStr(lYUnit), 2)
        ElseIf gCalledFrom Is frmWaxPrecipitationCurve Then
            Call SetQunatityUnits(CStr(lXHeading), CStr(lXUnit), 1)
        ElseIf gCalledFrom Is frmAsphaltenePrecipitationCurve Then
            Call SetQunatityUnits(CStr(lXHeading), CStr(lXUnit), 1)
        Else
            Call SetQunatityUnits(CStr(lXHeading), CStr(lXUnit), 1)
        End If
        '3. Display output for the case
        'UPGRADE_WARNING: Couldn't resolve default property of object gCalledFrom.FormActivate_Routine(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        gCalledFrom.FormActivate_Routine()
    End Sub

    Private Sub SetQunatityUnits(ByVal aQuantity As String, ByVal aFromUnit As String, ByVal aColCtr As Integer)
        '-----------------------------------------------------------
        'OBJECTIVE: To set the input quantity to the new unit and 
        '           covnert corresponding values in the spread
        'INPUT   :  aQuantity: 'Pressure','Temperature', etc.
        '           aFromUnit: Current unit of the quantity
        '           aColCtr: Column Number of the spread corresponding to quantity
        'OUTPUT  :  NA
        '-----------------------------------------------------------
        Dim lToUnit As String
        Dim lDummy As String
        Dim aFromUnit1 As String
        Dim lCtr As Integer
        ' Trimmed because a unit taken from an axis caption split at "/" may carry spaces, as in
        ' "Pressure / bar".
        aFromUnit1 = Trim(aFromUnit)
        Select Case aQuantity
            Case "Temperature"
                ' The target unit is an OutUnit entry: 2 temperature, 3 pressure, 4 volume, 5
                ' enthalpy and internal energy, 6 entropy. Blank cells are skipped.
                If aFromUnit1 <> OutUnit(2) Then
                    For lCtr = 2 To fpExpSeriesData.ActiveSheet.RowCount
                        If fpExpSeriesData.ActiveSheet.GetText(lCtr - 1, aColCtr - 1) <> vbNullString Then
                            lDummy = fpExpSeriesData.ActiveSheet.GetText(lCtr - 1, aColCtr - 1)
                            UnT(aFromUnit1, OutUnit(2), lDummy, 0)
                            fpExpSeriesData.ActiveSheet.SetText(lCtr - 1, aColCtr - 1, MF_CDbl(Trim(lDummy)))

                        End If
                    Next lCtr
                End If
                lToUnit = OutUnit(2)
            Case "Pressure"
                If aFromUnit1 <> OutUnit(3) Then
                    For lCtr = 2 To fpExpSeriesData.ActiveSheet.RowCount
                        If fpExpSeriesData.ActiveSheet.GetText(lCtr - 1, aColCtr - 1) <> vbNullString Then
                            lDummy = fpExpSeriesData.ActiveSheet.GetText(lCtr - 1, aColCtr - 1)
                            UnP(aFromUnit1, OutUnit(3), lDummy, 0)
                            fpExpSeriesData.ActiveSheet.SetText(lCtr - 1, aColCtr - 1, MF_CDbl(Trim(lDummy)))
                        End If
                    Next lCtr
                End If
                lToUnit = OutUnit(3)
            Case "Volume"
                If aFromUnit1 <> OutUnit(4) Then
                    For lCtr = 2 To fpExpSeriesData.ActiveSheet.RowCount
                        If fpExpSeriesData.ActiveSheet.GetText(lCtr - 1, aColCtr - 1) <> vbNullString Then
                            lDummy = fpExpSeriesData.ActiveSheet.GetText(lCtr - 1, aColCtr - 1)
                            UnVol(aFromUnit1, OutUnit(4), lDummy, 0)
                            fpExpSeriesData.ActiveSheet.SetText(lCtr - 1, aColCtr - 1, MF_CDbl(Trim(lDummy)))
                        End If
                    Next lCtr
                End If
                lToUnit = OutUnit(4)
            Case "Enthalpy"
                If aFromUnit1 <> OutUnit(5) Then
                    For lCtr = 2 To fpExpSeriesData.ActiveSheet.RowCount
                        If fpExpSeriesData.ActiveSheet.GetText(lCtr - 1, aColCtr - 1) <> vbNullString Then
                            lDummy = fpExpSeriesData.ActiveSheet.GetText(lCtr - 1, aColCtr - 1)
                            UnH(aFromUnit1, OutUnit(5), lDummy, 0)
                            fpExpSeriesData.ActiveSheet.SetText(lCtr - 1, aColCtr - 1, MF_CDbl(Trim(lDummy)))
                        End If
                    Next lCtr
                End If
                lToUnit = OutUnit(5)
            Case "Internal Energy"
                If aFromUnit1 <> OutUnit(5) Then
                    For lCtr = 2 To fpExpSeriesData.ActiveSheet.RowCount
                        If fpExpSeriesData.ActiveSheet.GetText(lCtr - 1, aColCtr - 1) <> vbNullString Then
                            lDummy = fpExpSeriesData.ActiveSheet.GetText(lCtr - 1, aColCtr - 1)
                            UnH(aFromUnit1, OutUnit(5), lDummy, 0)
                            fpExpSeriesData.ActiveSheet.SetText(lCtr - 1, aColCtr - 1, MF_CDbl(Trim(lDummy)))
                        End If
                    Next lCtr
                End If
                lToUnit = OutUnit(5)
            Case "Entropy"
                If aFromUnit1 <> OutUnit(6) Then
                    For lCtr = 2 To fpExpSeriesData.ActiveSheet.RowCount
                        If fpExpSeriesData.ActiveSheet.GetText(lCtr - 1, aColCtr - 1) <> vbNullString Then
                            lDummy = fpExpSeriesData.ActiveSheet.GetText(lCtr - 1, aColCtr - 1)
                            UnS(aFromUnit1, OutUnit(6), lDummy, 0)
                            fpExpSeriesData.ActiveSheet.SetText(lCtr - 1, aColCtr - 1, MF_CDbl(Trim(lDummy)))
                        End If
                    Next lCtr
                End If
                lToUnit = OutUnit(6)
            ' Other quantities convert no values; only the units row changes to "mole fraction".
            Case Else
                lToUnit = "mole fraction"
        End Select
        ' Row 0 ends up showing the target unit, so the next units change converts from it.
        fpExpSeriesData.ActiveSheet.SetText(0, aColCtr - 1, lToUnit)
    End Sub

    Private Sub PopulateSeriesValues(ByVal aSeries As Integer)
        'DONE CHECKED
        Dim lDataSize As Integer
        Dim lRowCtr As Integer
        Dim lValue As String

        ' A series of 150 points gives lDataSize 149, and the grid grows to 151 rows to leave room
        ' for the units row. The grid is never shrunk. An empty series gives -1 and both loops are
        ' skipped.
        lDataSize = gCalledFrom.TChart1.Series(aSeries).Count - 1
        If lDataSize + 2 > fpExpSeriesData.ActiveSheet.RowCount Then
            fpExpSeriesData.ActiveSheet.RowCount = lDataSize + 2
        End If

        For lRowCtr = 0 To lDataSize
            lValue = gCalledFrom.TChart1.Series(aSeries).XValues.Value(lRowCtr)
            fpExpSeriesData.ActiveSheet.SetText(lRowCtr + 1, 0, lValue)
        Next lRowCtr

        For lRowCtr = 0 To lDataSize
            lValue = gCalledFrom.TChart1.Series(aSeries).YValues.Value(lRowCtr)
            fpExpSeriesData.ActiveSheet.SetText(lRowCtr + 1, 1, lValue)
        Next lRowCtr

    End Sub

    Private Sub DisplayExpDataSeries()
        Dim lCount As Int32

        mExpSeries = 0
        For lCount = 0 To gCalledFrom.TChart1.Series.Count - 1
            ' Only Points series count as experimental series, numbered in chart order. For
            ' example, Points series at chart indexes 2 and 5 become series 1 and 2.
            If TypeOf gCalledFrom.TChart1.Series(lCount) Is Steema.TeeChart.Styles.Points Then
                mExpSeries = mExpSeries + 1
                mExpSeriesIndex(mExpSeries) = lCount
            End If
        Next lCount
    End Sub


    Private Sub fpExpSeriesData_MouseUp(ByVal eventSender As Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles fpExpSeriesData.MouseUp
        If EventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            fpExpSeriesData.Focus()
            If IsBlockSelected(fpExpSeriesData) Then
                ' Popup items 7 and 8 are relabelled singular or plural to match the selection
                ' before the menu is shown.
                frmMFWin.mnuPopupItem(7).Text = "Insert Rows"
                frmMFWin.mnuPopupItem(8).Text = "Delete Rows"
            Else
                frmMFWin.mnuPopupItem(7).Text = "Insert Row"
                frmMFWin.mnuPopupItem(8).Text = "Delete Row"
            End If

            ShowPopupMenu(eventSender, EventArgs)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' True when the caption differs, or when a complete row differs from the chart point in the
    ''' same position. Rows with a blank cell are not counted, so point n pairs with the n-th
    ''' complete row.
    ''' </summary>
    Private Function CheckChangesInExistingSeries(ByVal aSeriesNo As Integer) As Boolean
        Dim lPressure As String
        Dim lVolFrac As String
        Dim lErrRowCtr As Integer
        Dim lRowNo As Integer

        'DONE CHECKED
        ' 1. Check if Series Label has been changed
        ' 2.Check if value in press field is numeric
        ' 3. Check if value in vol frac field is numeric
        ' 4. If a value is missing, then skip to the next row

        'Series Title has changed
        If gCalledFrom.TChart1.Series(aSeriesNo).Title <> txtSeriesTitle.Text Then
            CheckChangesInExistingSeries = True
            Exit Function
        End If
        For lErrRowCtr = 2 To fpExpSeriesData.ActiveSheet.RowCount
            lPressure = fpExpSeriesData.ActiveSheet.GetText(lErrRowCtr - 1, 0)
            lVolFrac = fpExpSeriesData.ActiveSheet.GetText(lErrRowCtr - 1, 1)
            If lPressure <> vbNullString And lVolFrac <> vbNullString Then
                'If number of rows has changed for the series, exit with value true
                If lRowNo > gCalledFrom.TChart1.Series(aSeriesNo).Count - 1 Then
                    CheckChangesInExistingSeries = True
                    Exit Function
                End If
                'If Pressure has changed, then exit with value true
                If MF_CDbl(lPressure) <> gCalledFrom.TChart1.Series(aSeriesNo).XValues.Value(lRowNo) Then
                    CheckChangesInExistingSeries = True
                    Exit Function
                End If
                'If vol fraction has changed, then exit with value true
                If MF_CDbl(lVolFrac) <> gCalledFrom.TChart1.Series(aSeriesNo).YValues.Value(lRowNo) Then
                    CheckChangesInExistingSeries = True
                    Exit Function
                End If
                lRowNo = lRowNo + 1
            End If
        Next

    End Function

    Private Sub FormActivate_Routine()
        ' 1. Get data for first series found
        ' 2. Set Focus and make Add Series button active
        ' 3. Set nupdn max, value to number of last series plotted
        'DONE CHECKED

        If ButtonPressed = 3 Then Exit Sub
        'Display first series (if any)
        If mExpSeries > 0 Then
            ' Shows the highest-numbered series. With 3 experimental series, the title and points
            ' of series 3 are loaded.
            txtSeriesTitle.Text = gCalledFrom.TChart1.Series(mExpSeriesIndex(mExpSeries)).Title
            txtSeriesNo.Text = CStr(mExpSeries)
            'UPGRADE_WARNING: Couldn't resolve default property of object NUpDnSeriesNo.Maximum. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            NUpDnSeriesNo.Maximum = mExpSeries
            mMaxSeriesNo = mExpSeries
            NUpDnSeriesNo.Value = mExpSeries
            ' Called explicitly because Value may already equal mExpSeries, so no ValueChanged
            ' event fires and the grid would stay empty.
            NUpDnSeriesNo_ValueChanged(NUpDnSeriesNo, New System.EventArgs())
            cmdDelSeries.Enabled = True
            NUpDnSeriesNo.Enabled = True
            cmdSaveAndPlot.Enabled = True
        Else
            cmdDelSeries.Enabled = False
            cmdSaveAndPlot.Enabled = False
            ' With no experimental series, the dialog opens straight into a new series.
            cmdNewSeries_Click(cmdNewSeries, New System.EventArgs())
        End If

    End Sub
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Set after InitializeComponent, so the ValueChanged raised when the designer sets the
        ' spinner value is ignored.
        mIsInitialised = True
        FormLoad_Routine()
    End Sub
    Private Sub FormLoad_Routine()
        Dim xO As Single
        Dim yO As Single
        Dim yp As Single = Me.Height
        Dim xP As Single = Me.Width
        Dim lXHeading As String
        Dim lYHeading As String
        Dim aHeading() As String
        Dim lXUnit As String
        Dim lYUnit As String

        PosForm(yp, xP, yO, xO)
        Me.Width = xP
        Me.Height = yp
        Me.Top = yO
        Me.Left = xO

        lXHeading = ""
        lYHeading = ""
        If gCalledFrom Is frmPhEnvGraph Then
            lXHeading = frmPhaseEnvelope.XAxisQty
            lYHeading = frmPhaseEnvelope.YAxisQty

            lXUnit = frmPhEnvGraph.GetUnit(lXHeading)
            lYUnit = frmPhEnvGraph.GetUnit(lYHeading)
        ElseIf gCalledFrom Is frmWaxPrecipitationCurve Then
            lXHeading = frmWaxPrecipitationCurve.TChart1.Axes.Bottom.Title.Caption
            ' The bottom-axis caption is read as "quantity / unit". Without a "/", Split returns
            ' one element and aHeading(1) throws IndexOutOfRangeException.
            aHeading = Split(lXHeading, "/")
            lXHeading = Trim(aHeading(0))
            lYHeading = "Wax Amount"
            lXUnit = aHeading(1)
            lYUnit = "mass %"
        ElseIf gCalledFrom Is frmAsphaltenePrecipitationCurve Then
            lXHeading = frmAsphaltenePrecipitationCurve.TChart1.Axes.Bottom.Title.Caption
            aHeading = Split(lXHeading, "/")
            lXHeading = Trim(aHeading(0))
            lYHeading = "Asph. Amount"
            lXUnit = aHeading(1)
            lYUnit = "mass %"
        Else
            lXHeading = frmLiqdropoutCurve.TChart1.Axes.Bottom.Title.Caption
            aHeading = Split(lXHeading, "/")
            lXHeading = Trim(aHeading(0))
            lYHeading = "Liquid Amount"
            lXUnit = aHeading(1)
            lYUnit = "vol %"
        End If

        ' Column headers show the quantity and sheet row 0 shows the unit. The frozen row keeps
        ' the units visible while scrolling.
        fpExpSeriesData.ActiveSheet.ColumnHeader.Columns(0).Label = lXHeading
        fpExpSeriesData.ActiveSheet.ColumnHeader.Columns(1).Label = lYHeading
        fpExpSeriesData.ActiveSheet.SetText(0, 0, lXUnit)
        fpExpSeriesData.ActiveSheet.SetText(0, 1, lYUnit)
        ' Filling mExpSeries here lets the Load handler's FormActivate_Routine choose the series
        ' to show.
        DisplayExpDataSeries()
        Me.fpExpSeriesData.ActiveSheet.SetActiveCell(1, 0)
        ' Enter moves to the next column and wraps to the next row, so value pairs can be typed in
        ' order.
        MapEnterKey(fpExpSeriesData, FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        ' Starts True so AnyChange does not report a failed save before any validation has run.
        mbValidate = True
    End Sub

    Private Sub NUpDnSeriesNo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUpDnSeriesNo.ValueChanged
        If mIsInitialised Then
            ' When AnyChange returns True the grid stays on the current series, although the
            ' spinner already shows the new number.
            If AnyChange() = True Then Exit Sub
            txtSeriesNo.Text = CStr(NUpDnSeriesNo.Value)
            txtSeriesNo_Leave(txtSeriesNo, New System.EventArgs())
        End If
    End Sub
End Class
