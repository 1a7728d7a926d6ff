' Plots liquid dropout curves (liquid volume percent against pressure) in a TeeChart chart, with
' one line series per calculated temperature and optional point series of experimental data, and
' can copy, print or export them to Excel. cmdCalcLiquidDrp_Click runs MFLIQDP into shared global
' arrays and sets ButtonPressed to 7. FormActivate_Routine then drops any deleted set, converts
' stored temperatures and pressures when the global units have changed, appends the new series and
' rescales both axes through GetXAxisLimits and GetYAxisLimits. Per-set temperature, unit and
' legend text sit in parallel arrays indexed from 1, which must stay aligned with the chart's
' 0-based series list. mSetNo holds the number of sets, and the form is hidden rather than closed
' unless ClearOptionSelected is set.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports System.Drawing
Imports Steema.TeeChart
Imports Steema.TeeChart.Drawing
Imports Steema.TeeChart.Styles
Public Class frmLiqdropoutCurve
	Inherits System.Windows.Forms.Form

	'UPGRADE_WARNING: Dimension of array TValPlot has changed and array elements must be initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
	Dim TValPlot(500) As String
	'UPGRADE_WARNING: Dimension of array TUnitPlot has changed and array elements must be initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
	Dim TUnitPlot(500) As String
	'UPGRADE_WARNING: Dimension of array TLegendPlot has changed and array elements must be initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
	Dim TLegendPlot(500) As String
	''' <summary>
	''' Number of sets now plotted. Set i lives in TValPlot(i), TUnitPlot(i), TLegendPlot(i) and
	''' ctr_LiqDropOutTPts(i), and is drawn by TChart1.Series(i - 1), so slot 0 of each array is
	''' never used.
	''' </summary>
	Dim mSetNo As Integer
	''' <summary>
	''' cmdLegendPressed makes the next FormActivate_Routine call return at once unless a plot was
	''' deleted; cmdLiquidDrpUnitsPressed is only set in this form.
	''' </summary>
	Dim cmdLiquidDrpUnitsPressed, cmdLegendPressed As Boolean
	Const MAXPLOTS As Integer = 500
	''' <summary>
	''' 1-based set number of the experimental point series that an overwrite from the add-data
	''' dialog replaces.
	''' </summary>
	Public mExpSetNo As Integer
	''' <summary>
	''' Lets the saturation-point warning from MFLIQDP show only once; FormLoad_Routine arms it and
	''' cmdCalcLiquidDrp_Click disarms it.
	''' </summary>
	Public WarningFlag As Boolean
    ''' <summary>
    ''' Hold the series most recently created by FormActivate_Routine; mExpPointSeries is also
    ''' re-pointed at an existing series when experimental data is overwritten.
    ''' </summary>
    Dim mLineSeries As Steema.TeeChart.Styles.Line
    Dim mExpPointSeries As Steema.TeeChart.Styles.Points

	''' <summary>
	''' The setup runs in the constructor after InitializeComponent, because it reads and writes
	''' designer controls that must already exist; the Load handler does nothing.
	''' </summary>
	Public Sub New()
		MyBase.New()
		InitializeComponent()
		FormLoad_Routine()
	End Sub

	''' <summary>
	''' Sizes and places the form, wires the chart editor, labels the temperature field with the
	''' global condition unit, and makes the pressure axis caption match the current output pressure
	''' unit.
	''' </summary>
	Private Sub FormLoad_Routine()
		Dim lTempString As String
		Dim lCondValue As String
		Dim lTop, lLeft, lHeight, lWidth As Single
		Dim t As String

        'Position form on screen
        lHeight = Me.Height
        lWidth = Me.Width
        ' PosForm receives the designer size and hands back the size and position used for the
        ' form.
        PosForm(lHeight, lWidth, lTop, lLeft)
        Me.Width = lWidth
		Me.Height = lHeight
		Me.Top = lTop
		Me.Left = lLeft

		' The commander toolbar drives the editor, which edits TChart1, so both links must be set
		' before the toolbar is used.
		TeeEditor1.Chart = TChart1
		TeeCommander1.Editor = TeeEditor1
		TeeEditor1.Options = New Steema.TeeChart.Editors.ChartEditorOptions() {CType(4, Steema.TeeChart.Editors.ChartEditorOptions)}

		' The designer label text is extended with gCondUnit(0), for example "Temperature /"
		' becoming "Temperature / K" if that is the unit.
		lTempString = lblLiquidDrpTunit.Text
		lTempString = lTempString & " " & gCondUnit(0)
		lblLiquidDrpTunit.Text = lTempString

        lCondValue = gCondValue(0)

        ' VB string comparison treats Nothing and "" as equal, so an empty condition value also
        ' leaves the text box untouched.
        If lCondValue <> Nothing Then
			txtLiquidDrpTemperature.Text = lCondValue
		End If

		lTempString = "Pressure / "
		cmdLiquidDrpUnitsPressed = False
		WarningFlag = True

		lTempString = "Pressure /"
		' Takes the caption text after the "Pressure /" prefix, so "Pressure / bar" gives "bar";
		' the caption is rewritten only when this differs from OutUnit(3).
		t = Trim(Mid(TChart1.Axes.Bottom.Title.Caption, Len(lTempString) + 1))

		If t <> OutUnit(3) Then TChart1.Axes.Bottom.Title.Caption = "Pressure / " & OutUnit(3)
	End Sub

	''' <summary>
	''' Unless ClearOptionSelected is set, closing is cancelled and the form is only hidden, so its
	''' plotted sets survive until it is shown again.
	''' </summary>
	Private Sub frmLiqdropoutCurve_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		If ClearOptionSelected Then
			mSetNo = 0
		Else
			cmdClose_Click(cmdClose, New System.EventArgs())
			e.Cancel = True
		End If
	End Sub

	Private Sub frmLiqdropoutCurve_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
	End Sub

    ''' <summary>
    ''' Brings the chart in line with the shared globals after a calculation, a legend edit, a
    ''' deletion or added experimental data. Steps run in a fixed order: remove a deleted set,
    ''' detect unit changes, convert existing sets, merge experimental points, add a new calculated
    ''' curve, then recompute axis ranges and labels. Any exception is reported and the form is
    ''' hidden.
    ''' </summary>
    Public Sub FormActivate_Routine()
        Dim i, j, k As Integer
        Dim Guess As Double
        Dim lTempString, lXaxisLabelFormat, lYaxisLabelFormat, lXMinE, lYMinE, lXMaxE, lYMaxE As String
        Dim lString, lOldStr, lNewStr As String
        Dim limitflag, CondUnitChanged, UnitChanged As Boolean
        Dim lxinc, lyinc As Double

        Try

            lXaxisLabelFormat = ""
            lYMinE = ""
            lYMaxE = ""
            lXMinE = ""
            lXMaxE = ""
            CondUnitChanged = False
            UnitChanged = False

            'trap called to return with no calculation
            If cmdLegendPressed = True AndAlso DeletedPlot = 0 Then
                ' The flag is cleared so that only the call made straight after the legend dialog
                ' is skipped.
                cmdLegendPressed = False
                Exit Sub
            End If

            ' ButtonPressed is set to 4 after a curve is added, so later calls leave the chart
            ' untouched until another action sets a different code.
            If ButtonPressed = 4 Then Exit Sub

            ' Shifts every set above the deleted one down a slot. With mSetNo = 3 and DeletedPlot
            ' = 2, slot 2 takes slot 3, the chart series at index 1 is removed, slot 3 is cleared
            ' and mSetNo becomes 2.
            If DeletedPlot > 0 Then  'get rid of the deleted plot data in the array
                For j = DeletedPlot To mSetNo - 1
                    ctr_LiqDropOutTPts(j) = ctr_LiqDropOutTPts(j + 1)
                    TValPlot(j) = TValPlot(j + 1)
                    TUnitPlot(j) = TUnitPlot(j + 1)
                    TLegendPlot(j) = TLegendPlot(j + 1)
                Next j
                ' Array slots are 1-based but chart series are 0-based, hence the minus one.
                TChart1.Series.Remove(TChart1.Series(DeletedPlot - 1))
                ctr_LiqDropOutTPts(mSetNo) = 0
                TUnitPlot(mSetNo) = Nothing
                TValPlot(mSetNo) = Nothing
                TLegendPlot(mSetNo) = Nothing
                mSetNo = mSetNo - 1
                ' Removing the last set clears the whole chart and disposes of the legend dialog
                ' instead of rescaling an empty plot.
                If mSetNo = 0 Then
                    cmdClear_Click(cmdClear, New System.EventArgs())
                    frmPhEnvLegend.Dispose()
                    Exit Sub
                End If
            End If

            lTempString = "Pressure / "
            ' The cursor is reset on every exit path below, including the plot-limit exits and the
            ' exception handler.
            Me.Cursor = Cursors.WaitCursor
            'Temporary until check calls setAxesTitle
            lOldStr = Trim(Mid(TChart1.Axes.Bottom.Title.Caption, Len(lTempString) + 1))

            ' "Pressure / bar" read through the 11-character prefix gives "bar". A difference from
            ' OutUnit(3) counts as a unit change only when sets exist whose X values need
            ' converting.
            If lOldStr <> OutUnit(3) And mSetNo > 0 Then UnitChanged = True
            If UnitChanged = True Then
                TChart1.Axes.Bottom.Title.Caption = "Pressure / " & OutUnit(3)
            End If

            'check if condition unit/temperature has been changed
            'assumption - condition varible is temperature!!!
            If mSetNo > 0 Then
                ' Only the first set that carries a unit is compared with gCondUnit(0). The text
                ' box value is treated as being in that set's unit.
                k = 1
                ' If no set carries a unit, k stops at mSetNo, the test below fails on the empty
                ' unit, and no temperature is converted.
                While k < mSetNo AndAlso Len(Trim(TUnitPlot(k))) = 0
                    k = k + 1
                End While
                If Len(Trim(TUnitPlot(k))) > 0 AndAlso Trim(TUnitPlot(k)) <> gCondUnit(0) Then
                    CondUnitChanged = True
                    lblLiquidDrpTunit.Text = "Temperature / " & Trim(gCondUnit(0))
                    lNewStr = txtLiquidDrpTemperature.Text
                    ' UnT gets the stored unit of set k, the current condition unit and the text
                    ' box value; the resulting string is reparsed and shown as the new
                    ' temperature.
                    Call UnT(TUnitPlot(k), gCondUnit(0), lNewStr, 8)
                    lNewStr = CStr(MF_CDbl(lNewStr))
                    txtLiquidDrpTemperature.Text = lNewStr
                End If
            End If

            'check if legend has been changed
            For i = 1 To mSetNo
                ' When the add-data dialog overwrites an existing experimental series, that set is
                ' skipped here; its points are cleared and reloaded further down.
                If i = mExpSetNo And ButtonPressed = 5 And Not frmAddExpGraphData.mbAddSeries Then
                    GoTo NextPlot
                End If

                lNewStr = TValPlot(i)
                lString = TChart1.Series(i - 1).Title

                ' Only series whose title still equals the generated legend have their stored
                ' temperature, unit and title rewritten; a title changed by the user keeps its
                ' text, and that set keeps its old value and unit.
                If CondUnitChanged = True And Trim(lString) = Trim(TLegendPlot(i)) Then
                    Call UnT(TUnitPlot(i), gCondUnit(0), lNewStr, 8)
                    lNewStr = CStr(MF_CDbl(lNewStr))
                    TValPlot(i) = lNewStr
                    TUnitPlot(i) = gCondUnit(0)
                    lString = "T = " & lNewStr
                    lString = lString & " " & gCondUnit(0)
                    TChart1.Series(i - 1).Title = lString
                    TLegendPlot(i) = lString
                End If

                ' Every point's pressure is passed to UnP with the old axis unit and OutUnit(3),
                ' and the returned string replaces the X value in place.
                For j = 1 To ctr_LiqDropOutTPts(i)
                    If UnitChanged = True Then
                        lNewStr = CStr(TChart1.Series(i - 1).XValues.Value(j - 1))
                        Call UnP(lOldStr, OutUnit(3), lNewStr, 0)
                        TChart1.Series(i - 1).XValues.Value(j - 1) = MF_CDbl(lNewStr)
                    End If

                    ' limitflag starts False, so the first point of the first set scanned seeds
                    ' both axes and the ranges are rebuilt from the data alone. Max or min is
                    ' assigned first depending on direction, so Maximum never drops below Minimum
                    ' partway through.
                    If Not limitflag Then
                        If TChart1.Series(i - 1).XValues.Value(j - 1) >= TChart1.Axes.Bottom.Minimum Then
                            TChart1.Axes.Bottom.Maximum = TChart1.Series(i - 1).XValues.Value(j - 1)
                            TChart1.Axes.Bottom.Minimum = TChart1.Series(i - 1).XValues.Value(j - 1)
                        Else
                            TChart1.Axes.Bottom.Minimum = TChart1.Series(i - 1).XValues.Value(j - 1)
                            TChart1.Axes.Bottom.Maximum = TChart1.Series(i - 1).XValues.Value(j - 1)
                        End If

                        If TChart1.Series(i - 1).YValues.Value(j - 1) >= TChart1.Axes.Left.Minimum Then
                            TChart1.Axes.Left.Maximum = TChart1.Series(i - 1).YValues.Value(j - 1)
                            TChart1.Axes.Left.Minimum = TChart1.Series(i - 1).YValues.Value(j - 1)
                        Else
                            TChart1.Axes.Left.Minimum = TChart1.Series(i - 1).YValues.Value(j - 1)
                            TChart1.Axes.Left.Maximum = TChart1.Series(i - 1).YValues.Value(j - 1)
                        End If

                        limitflag = True
                    End If

                    'adjust scale limits
                    If TChart1.Series(i - 1).XValues.Value(j - 1) > TChart1.Axes.Bottom.Maximum Then TChart1.Axes.Bottom.Maximum = TChart1.Series(i - 1).XValues.Value(j - 1)
                    ' After seeding, each point only widens the axis range, so the range ends up
                    ' being the bounding box of every scanned point.
                    If TChart1.Series(i - 1).XValues.Value(j - 1) < TChart1.Axes.Bottom.Minimum Then TChart1.Axes.Bottom.Minimum = TChart1.Series(i - 1).XValues.Value(j - 1)
                    If TChart1.Series(i - 1).YValues.Value(j - 1) > TChart1.Axes.Left.Maximum Then TChart1.Axes.Left.Maximum = TChart1.Series(i - 1).YValues.Value(j - 1)
                    If TChart1.Series(i - 1).YValues.Value(j - 1) < TChart1.Axes.Left.Minimum Then TChart1.Axes.Left.Minimum = TChart1.Series(i - 1).YValues.Value(j - 1)
                Next j
NextPlot:
            Next i

            ' Code 5 means the add-data dialog returned experimental points in grPHENVXaxisExpData
            ' and grPHENVYaxisExpData, indexed from 1 up to ctr_LiqDropOutPts.
            If ButtonPressed = 5 Then
                If frmAddExpGraphData.mbAddSeries = False Then
                    'Overwrite point
                    TChart1.Series(mExpSetNo - 1).Clear()
                    ' Overwriting empties the existing series and reuses its slot, so mSetNo stays
                    ' the same.
                    mExpPointSeries = TChart1.Series(mExpSetNo - 1)
                Else
                    'create point
                    ' The cap is 50 sets, well below the 501-slot arrays.
                    If mSetNo >= 50 Then
                        MsgBox("The number of plots exceeds the maximum limit.", MsgBoxStyle.Exclamation)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                    ' A new experimental set gets a cross-marker point series in the next palette
                    ' colour. Its value and unit slots are left empty, so the temperature-unit
                    ' conversion above never uses it.
                    mExpPointSeries = New Steema.TeeChart.Styles.Points
                    TChart1.Series.Add(mExpPointSeries)
                    ' mExpSetNo now points at this newly appended set.
                    mSetNo = mSetNo + 1
                    mExpSetNo = mSetNo
                    TValPlot(mSetNo) = Nothing
                    TUnitPlot(mSetNo) = Nothing
                    mExpPointSeries.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Cross
                    mExpPointSeries.Pointer.Pen.Color = GetNextTChartGraphColour(mSetNo)
                    mExpPointSeries.Pointer.Pen.Width = 2
                    mExpPointSeries.Pointer.HorizSize = 3
                    mExpPointSeries.Pointer.VertSize = 3
                    mExpPointSeries.XValues.Order = ValueListOrder.None
                    mExpPointSeries.YValues.Order = ValueListOrder.None
                End If

                ' The series title always comes from the dialog's title box, for both a new and an
                ' overwritten series.
                TChart1.Series(mExpSetNo - 1).Title = frmAddExpGraphData.txtSeriesTitle.Text
                ' Each experimental point also widens the axis ranges that were built from the
                ' stored sets above.
                For j = 1 To ctr_LiqDropOutPts
                    mExpPointSeries.Add(grPHENVXaxisExpData(j), grPHENVYaxisExpData(j))
                    If grPHENVYaxisExpData(j) > TChart1.Axes.Left.Maximum Then
                        TChart1.Axes.Left.Maximum = grPHENVYaxisExpData(j)
                    End If
                    If grPHENVYaxisExpData(j) < TChart1.Axes.Left.Minimum Then
                        TChart1.Axes.Left.Minimum = grPHENVYaxisExpData(j)
                    End If
                    If grPHENVXaxisExpData(j) > TChart1.Axes.Bottom.Maximum Then
                        TChart1.Axes.Bottom.Maximum = grPHENVXaxisExpData(j)
                    End If
                    If grPHENVXaxisExpData(j) < TChart1.Axes.Bottom.Minimum Then
                        TChart1.Axes.Bottom.Minimum = grPHENVXaxisExpData(j)
                    End If
                Next j

                ' The point count is stored so later rescans and deletions walk the right number
                ' of points for this set.
                ctr_LiqDropOutTPts(mExpSetNo) = ctr_LiqDropOutPts
            End If

            'Add data
            If ButtonPressed = 7 And Not CondUnitChanged And Not UnitChanged And DeletedPlot = 0 Then
                ' A new calculated curve is added only when no unit conversion or deletion
                ' happened in this call; otherwise ButtonPressed stays 7 and a later call can add
                ' it.
                DeletedPlot = 0

                If Not CheckChartTitle(TChart1) Then TChart1.Header.Text = "Liquid Dropout Curve"
                ' Setting 4 straight away means a repeated call cannot add the same curve twice.
                ButtonPressed = 4
                ' At most 50 sets are allowed; hitting the limit leaves the data uncounted and the
                ' chart as it was.
                If mSetNo >= 50 Then
                    MsgBox("The number of plots exceeds the maximum limit.", MsgBoxStyle.Exclamation)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                mSetNo = mSetNo + 1
                TChart1.Axes.Visible = True
                TChart1.Walls.Visible = True
                mLineSeries = New Steema.TeeChart.Styles.Line
                TChart1.Series.Add(mLineSeries)
                mLineSeries.LinePen.Width = 2
                ' The temperature typed for the calculation is used when grTempValPlot is
                ' non-empty, otherwise the global condition value; the unit falls back to
                ' gCondUnit(0) the same way.
                If Len(grTempValPlot) Then
                    TValPlot(mSetNo) = grTempValPlot
                Else
                    TValPlot(mSetNo) = gCondValue(0)
                End If
                If Len(grTempUnitPlot) Then
                    TUnitPlot(mSetNo) = grTempUnitPlot
                Else
                    TUnitPlot(mSetNo) = gCondUnit(0)
                End If
                lNewStr = TValPlot(mSetNo)
                ' UnT is given the same unit on both sides, and the CStr/MF_CDbl round trip
                ' reformats the number before it goes into a legend such as "T = 300 K".
                Call UnT(TUnitPlot(mSetNo), TUnitPlot(mSetNo), lNewStr, 8)
                lNewStr = CStr(MF_CDbl(lNewStr))
                lString = "T = " & lNewStr
                lString = lString & " " & TUnitPlot(mSetNo)
                mLineSeries.Title = lString
                TLegendPlot(mSetNo) = lString
                mLineSeries.Color = GetNextTChartGraphColour(mSetNo)
                mLineSeries.XValues.Order = ValueListOrder.None
                mLineSeries.YValues.Order = ValueListOrder.None

                ' Only the first set seeds the axis range from its first point; later sets just
                ' widen the range already set by the earlier sets.
                For i = 1 To ctr_LiqDropOutPts
                    If (mSetNo = 1) Then
                        If Not limitflag Then
                            If grLiqDropOutTCurveYaxisData(i) >= TChart1.Axes.Left.Minimum Then
                                TChart1.Axes.Left.Maximum = grLiqDropOutTCurveYaxisData(i)
                                TChart1.Axes.Left.Minimum = grLiqDropOutTCurveYaxisData(i)
                            Else
                                TChart1.Axes.Left.Minimum = grLiqDropOutTCurveYaxisData(i)
                                TChart1.Axes.Left.Maximum = grLiqDropOutTCurveYaxisData(i)
                            End If
                            If grLiqDropOutTCurveXaxisData(i) >= TChart1.Axes.Bottom.Minimum Then
                                TChart1.Axes.Bottom.Maximum = grLiqDropOutTCurveXaxisData(i)
                                TChart1.Axes.Bottom.Minimum = grLiqDropOutTCurveXaxisData(i)
                            Else
                                TChart1.Axes.Bottom.Minimum = grLiqDropOutTCurveXaxisData(i)
                                TChart1.Axes.Bottom.Maximum = grLiqDropOutTCurveXaxisData(i)
                            End If
                            limitflag = True
                        End If
                    End If

                    ' Points are appended in calculation order; unordered value lists keep
                    ' TeeChart from re-sorting them, so the curve is drawn in that order.
                    mLineSeries.Add(grLiqDropOutTCurveXaxisData(i), grLiqDropOutTCurveYaxisData(i))
                    If grLiqDropOutTCurveYaxisData(i) > TChart1.Axes.Left.Maximum Then TChart1.Axes.Left.Maximum = grLiqDropOutTCurveYaxisData(i)
                    If grLiqDropOutTCurveYaxisData(i) < TChart1.Axes.Left.Minimum Then TChart1.Axes.Left.Minimum = grLiqDropOutTCurveYaxisData(i)
                    If grLiqDropOutTCurveXaxisData(i) > TChart1.Axes.Bottom.Maximum Then TChart1.Axes.Bottom.Maximum = grLiqDropOutTCurveXaxisData(i)
                    If grLiqDropOutTCurveXaxisData(i) < TChart1.Axes.Bottom.Minimum Then TChart1.Axes.Bottom.Minimum = grLiqDropOutTCurveXaxisData(i)
                Next i

                ' Must match the number of points just added, because the rescans and deletion
                ' logic rely on this count.
                ctr_LiqDropOutTPts(mSetNo) = ctr_LiqDropOutPts
            End If

            System.Windows.Forms.Application.DoEvents()
            ' lXMinE and lXMaxE are still empty at this call, so GetXAxisLimits works out both
            ' rounded ends from the raw axis range.
            Call GetXAxisLimits(CStr(TChart1.Axes.Bottom.Minimum), CStr(TChart1.Axes.Bottom.Maximum), lXMinE, lXMaxE, lxinc, lXaxisLabelFormat)
            ' Same ordering rule as the seeding step: assign the end that keeps Minimum no greater
            ' than Maximum first.
            If MF_CDbl(lXMaxE) >= TChart1.Axes.Bottom.Minimum Then
                TChart1.Axes.Bottom.Maximum = MF_CDbl(lXMaxE)
                TChart1.Axes.Bottom.Minimum = MF_CDbl(lXMinE)
            Else
                TChart1.Axes.Bottom.Minimum = MF_CDbl(lXMinE)
                TChart1.Axes.Bottom.Maximum = MF_CDbl(lXMaxE)
            End If
            TChart1.Axes.Bottom.Increment = lxinc
            TChart1.Axes.Bottom.Labels.ValueFormat = lXaxisLabelFormat
            ' With at most 20 steps, explicit labels are placed at every increment. For example, 0
            ' to 350 by 50 gives 7 steps and labels 0, 50, …, 350. Guess is reused as the loop
            ' variable.
            If lxinc <> 0 Then
                Guess = CInt((CDbl(lXMaxE) - CDbl(lXMinE)) / lxinc)
                If Guess <= 20 Then
                    TChart1.Axes.Bottom.Labels.Items.Clear()
                    For Guess = TChart1.Axes.Bottom.Minimum To TChart1.Axes.Bottom.Maximum Step lxinc
                        TChart1.Axes.Bottom.Labels.Items.Add(Guess, VB6.Format(Guess, lXaxisLabelFormat))
                    Next Guess
                End If
            End If

            System.Windows.Forms.Application.DoEvents()
            ' The volume axis is rounded the same way, using GetYAxisLimits' fixed step table.
            Call GetYAxisLimits(CStr(TChart1.Axes.Left.Minimum), CStr(TChart1.Axes.Left.Maximum), lYMinE, lYMaxE, lyinc, lYaxisLabelFormat)
            If MF_CDbl(lYMaxE) >= TChart1.Axes.Left.Minimum Then
                TChart1.Axes.Left.Maximum = MF_CDbl(lYMaxE)
                TChart1.Axes.Left.Minimum = MF_CDbl(lYMinE)
            Else
                TChart1.Axes.Left.Minimum = MF_CDbl(lYMinE)
                TChart1.Axes.Left.Maximum = MF_CDbl(lYMaxE)
            End If
            TChart1.Axes.Left.Increment = lyinc
            TChart1.Axes.Left.Labels.ValueFormat = lYaxisLabelFormat
            If lyinc <> 0 Then
                Guess = CInt((CDbl(lYMaxE) - CDbl(lYMinE)) / lyinc)
                If Guess <= 20 Then
                    TChart1.Axes.Left.Labels.Items.Clear()
                    For Guess = TChart1.Axes.Left.Minimum To TChart1.Axes.Left.Maximum Step lyinc
                        TChart1.Axes.Left.Labels.Items.Add(Guess, VB6.Format(Guess, lYaxisLabelFormat))
                    Next Guess
                End If
            End If

            ' The caption is rebuilt from the "Pressure / " prefix and the current unit, and the
            ' next call's unit check relies on this form.
            TChart1.Axes.Bottom.Title.Caption = lTempString & OutUnit(3)
            TChart1.Axes.Left.Title.Caption = "vol% of liquid"

            ' Reapplies the grid setting, since the checkbox handler only runs when its state
            ' changes.
            cbxGrid_CheckStateChanged(cbxGrid, New System.EventArgs())

            ' The legend moves up as sets are added: 10 sets give a top-left position of 50 - 14 =
            ' 36.
            TChart1.Legend.TopLeftPos = 50 - (mSetNo * 1.4)

            'enable user controls
            cmdOptions.Enabled = True
            cmdPrint.Enabled = True
            cmdCopy.Enabled = True
            cmdWriteToExcel.Enabled = True
            cmdAddData.Enabled = True
            TeeCommander1.Enabled = True
            cbxGrid.Enabled = True

            Me.Cursor = Cursors.Default

        Catch excep As Exception
            ' Any failure during the update is reported, and the form is hidden through the same
            ' path as the Close button.
            Me.Cursor = Cursors.Default
            MsgBox(excep.Message & vbCr & "Existing Graph data will be destroyed.", MsgBoxStyle.Exclamation, "Multiflash")
            cmdClose_Click(cmdClose, New System.EventArgs())
            Exit Sub
        End Try
    End Sub

	''' <summary>
	''' HideForm is used instead of Close, matching the FormClosing handler, so chart state is kept
	''' between showings.
	''' </summary>
	Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
		HideForm(Me)
	End Sub

	Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
		' Puts the chart on the clipboard as a metafile image.
		TChart1.Export.Image.Metafile.CopyToClipboard()
	End Sub

	Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
		TChart1.Printer.Preview()
	End Sub

	''' <summary>
	''' Resets the chart to its empty state: counts zeroed, series removed, titles blanked, axes
	''' hidden and every command except Calculate disabled.
	''' </summary>
	Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
		Dim z As Integer

		' Counts are cleared from slot 1 upward and the loop stops at the first zero, so slots
		' after a zero count are left as they are.
		z = 1
		'Set the number of the data points to zero
		While ctr_LiqDropOutTPts(z)
			ctr_LiqDropOutTPts(z) = 0
			z = z + 1
		End While

		mSetNo = 0

		TChart1.Series.Clear()
		TChart1.Axes.Left.Title.Caption = Nothing
		TChart1.Axes.Bottom.Title.Caption = Nothing
		TChart1.Header.Text = ""

		TChart1.Axes.Visible = False
		TChart1.Walls.Visible = False
		TeeCommander1.Enabled = False
		cbxGrid.CheckState = System.Windows.Forms.CheckState.Unchecked

		cmdOptions.Enabled = False
		cmdPrint.Enabled = False
		cmdCopy.Enabled = False
		cmdWriteToExcel.Enabled = False
		cmdAddData.Enabled = False
		cbxGrid.Enabled = False

		' Restores the default dotted grey grid for both axes, which the chart editor may have
		' changed.
		TChart1.Axes.Bottom.Grid.Color = Color.Gray
        TChart1.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dot
        TChart1.Axes.Left.Grid.Color = Color.Gray
        TChart1.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dot
    End Sub

	''' <summary>
	''' The legend dialog is opened with this form as caller. Afterwards FormActivate_Routine
	''' returns at once unless a plot was deleted, in which case the deletion is applied and the
	''' chart rescaled.
	''' </summary>
	Private Sub cmdOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOptions.Click
		gCalledOptFrom = Me
		cmdLegendPressed = True
		ButtonPressed = 7
        frmPhEnvLegend.ShowDialog()
        Call FormActivate_Routine()
    End Sub

	''' <summary>
	''' A checked box hides the grid lines and an unchecked box shows them; the Excel export follows
	''' the same rule.
	''' </summary>
	Private Sub cbxGrid_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbxGrid.CheckStateChanged
		If cbxGrid.CheckState = System.Windows.Forms.CheckState.Checked Then
			TChart1.Axes.Left.Grid.Visible = False
			TChart1.Axes.Bottom.Grid.Visible = False
		Else
			TChart1.Axes.Left.Grid.Visible = True
			TChart1.Axes.Bottom.Grid.Visible = True
		End If
	End Sub

	''' <summary>
	''' Disposing the dialog first means the default instance is recreated, so the dialog opens
	''' fresh each time; its results are read by FormActivate_Routine right after it closes.
	''' </summary>
	Private Sub cmdAddData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddData.Click
		gCalledFrom = Me
        frmAddExpGraphData.Dispose()
        frmAddExpGraphData.ShowDialog()
        Call FormActivate_Routine()
    End Sub

	''' <summary>
	''' Copies every chart series into a new workbook in column pairs and builds an Excel chart from
	''' them that mirrors the series styles, axis ranges, increments, label formats, grid and
	''' titles. Excel stays hidden while the workbook is built and is shown to the user at the end.
	''' </summary>
	Private Sub cmdWriteToExcel_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWriteToExcel.Click
		Dim xlSheet As Object
		Dim xlBook As Object
		Dim xlObject As Object
		Dim xlchart As Object
		Dim transposeArray As String
		Dim alreadyOpen As Boolean = False
		Dim i, j, col1count, row As Integer
		Dim linestyle As Integer
		Dim lLineSeries As Steema.TeeChart.Styles.Line
		Dim lPointSeries As Steema.TeeChart.Styles.Points
        Dim lMarkstyle As Integer
        Dim lChartTitle As String
        Dim xmax, xmin, ymin, ymax As Double
        Dim xrows As Integer
        'Show hourglass cursor.
        Me.Cursor = Cursors.WaitCursor

        ' Return first running instance of Excel.Application object.
        On Error Resume Next
        ' An already running Excel is reused; only if none is found is a new instance started.
        Err.Clear()
        'UPGRADE_WARNING: Couldn't resolve default property of object xlObject. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        xlObject = GetObject(, "Excel.Application")
        If Err.Number <> 0 Then
            'If the Excel not active Start Excel and get Application object. 
            Err.Clear()
            'UPGRADE_WARNING: Couldn't resolve default property of object xlObject. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlObject = CreateObject("Excel.Application")
            ' This flag is True when this method started Excel itself, and the error handler uses
            ' it to choose between quitting Excel and just showing it.
            alreadyOpen = True
        End If

        If Err.Number <> 0 Then
            MsgBox("Sorry, Excel cannot be started because of the error: " & ErrorToString(), MsgBoxStyle.Exclamation)
        Else
            'Register an error handling routine for this block of code.
            On Error GoTo ErrorHandler

            'Make Excel visible through the Visible property.
            'UPGRADE_WARNING: Couldn't resolve default property of object xlObject.Visible. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlObject.Visible = False

            'add workbook
            'UPGRADE_WARNING: Couldn't resolve default property of object xlObject.Workbooks.add. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlBook = xlObject.Workbooks.add
            ' The data goes on the first worksheet of the new workbook, and the chart is added as
            ' a separate chart sheet.
            xlSheet = xlBook.Worksheets(1)
            'UPGRADE_WARNING: Couldn't resolve default property of object xlBook.Charts.add. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlchart = xlBook.Charts.add
            'UPGRADE_WARNING: Couldn't resolve default property of object xlchart. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlchart.ChartType = 73

            ' Only the text after the first line feed in the chart title is kept; with no line
            ' feed InStr returns 0 and the whole title is used.
            If CheckChartTitle(TChart1) Then
                lChartTitle = GetChartTitle(TChart1)
                i = InStr(lChartTitle, vbLf)
                lChartTitle = VB.Right(lChartTitle, Len(lChartTitle) - i)
            Else
                lChartTitle = "Liquid Dropout Curve"
            End If

            'Format Excel worksheet
            row = 1 : col1count = 1
            'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Range(xlSheet.Cells()). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            With xlSheet.Range(xlSheet.Cells(row, col1count), xlSheet.Cells(row, col1count + 1))
                .HorizontalAlignment = -4131
                .MergeCells = True
            End With

            'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlSheet.Cells(row, col1count).Value = lChartTitle & " Output"
            'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells.Font.Bold. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlSheet.Cells(row, col1count).Font.Bold = True
            'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells.Font.Underline. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlSheet.Cells(row, col1count).Font.Underline = 2
            'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells.Font.Size. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlSheet.Cells(row, col1count).Font.Size = 11
            ' Row 1 holds the merged title, and the series blocks begin on row 3.
            row = row + 2

            'Export data series
            For j = 0 To TChart1.Series.Count - 1
                'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Range(xlSheet.Cells()). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                With xlSheet.Range(xlSheet.Cells(row, col1count), xlSheet.Cells(row, col1count + 1))
                    .HorizontalAlignment = -4108
                    .MergeCells = True
                End With

                'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                xlSheet.Cells(row, col1count).Value = TChart1.Series(j).Title
                'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells.Font.Bold. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                xlSheet.Cells(row, col1count).Font.Bold = True
                'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells.Font.Color. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                xlSheet.Cells(row, col1count).Font.Color = QBColor(1)
                'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells.ColumnWidth. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                xlSheet.Cells(row, col1count).ColumnWidth = 15

                row = row + 1
                'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                xlSheet.Cells(row, col1count).Value = TChart1.Axes.Bottom.Title.Caption
                'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells.Font.Bold. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                xlSheet.Cells(row, col1count).Font.Bold = True
                'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells.Font.Color. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                xlSheet.Cells(row, col1count).Font.Color = QBColor(1)
                'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells.ColumnWidth. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                xlSheet.Cells(row, col1count).ColumnWidth = 15

                'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                xlSheet.Cells(row, col1count + 1).Value = TChart1.Axes.Left.Title.Caption
                'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells.Font.Bold. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                xlSheet.Cells(row, col1count + 1).Font.Bold = True
                'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells.Font.Color. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                xlSheet.Cells(row, col1count + 1).Font.Color = QBColor(1)
                'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells.ColumnWidth. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                xlSheet.Cells(row, col1count + 1).ColumnWidth = 15

                ' For each series, row 3 holds its title and row 4 the axis captions, and its
                ' points run from row 5 down in its own two columns, X then Y.
                For i = 0 To TChart1.Series(j).Count - 1
                    'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    xlSheet.Cells(i + 1 + row, col1count).Value = TChart1.Series(j).XValues.Value(i)
                    'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Cells(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    xlSheet.Cells(i + 1 + row, col1count + 1).Value = TChart1.Series(j).YValues.Value(i)
                Next i

                ' Each series takes the next pair of columns: 1 and 2, then 3 and 4, and so on.
                col1count = col1count + 2
                'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.SeriesCollection. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                xlchart.SeriesCollection.add(Source:=xlSheet.Range("a4:a4"))

                ' Steps back to row 3 so the next series block starts on the same rows; after the
                ' loop row is 3.
                row = row - 1
            Next j

            'UPGRADE_WARNING: Couldn't resolve default property of object xlSheet.Columns.AutoFit. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlSheet.Columns.AutoFit()

            'add chart
            col1count = 1
            ' With row back to 4, a 10-point series in columns 1 and 2 gets X values at R5C1:R14C1
            ' and Y values at R5C2:R14C2 in R1C1 notation.
            row = row + 1
            For j = 0 To TChart1.Series.Count - 1
                xrows = TChart1.Series(j).Count
                ' The series added in the loop above is re-pointed here at its own data ranges,
                ' name and colour.
                transposeArray = "=" & xlSheet.Name & "!R" & (row + 1) & "C" & VB6.Format(col1count, "") & ":R" & VB6.Format(xrows + row, "") & "C" & VB6.Format(col1count, "")
                'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.SeriesCollection().XValues. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                xlchart.SeriesCollection(j + 1).XValues = transposeArray
                transposeArray = "=" & xlSheet.Name & "!R" & (row + 1) & "C" & VB6.Format(col1count + 1, "") & ":R" & VB6.Format(xrows + row, "") & "C" & VB6.Format(col1count + 1, "")
                'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.SeriesCollection().Values. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                xlchart.SeriesCollection(j + 1).Values = transposeArray

                'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.SeriesCollection().Name. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                xlchart.SeriesCollection(j + 1).Name = TChart1.Series(j).Title
                'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.SeriesCollection().Border. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                xlchart.SeriesCollection(j + 1).Border.Color = System.Drawing.ColorTranslator.ToOle(TChart1.Series(j).Color)

                ' Line series copy their pen style through GetLineStyle; every other series is
                ' treated as a point series and gets markers in its pointer colour instead of a
                ' line.
                If TypeOf TChart1.Series(j) Is Steema.TeeChart.Styles.Line Then
                    lLineSeries = TChart1.Series(j)
                    linestyle = lLineSeries.LinePen.Style
                    Call GetLineStyle(linestyle)
                    'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.SeriesCollection().Border.LineStyle. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    xlchart.SeriesCollection(j + 1).Border.LineStyle = linestyle
                Else
                    lPointSeries = TChart1.Series(j)
                    lMarkstyle = CInt(lPointSeries.Pointer.Style)
                    Call GetMarkStyle(lMarkstyle)
                    'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.SeriesCollection(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    With xlchart.SeriesCollection(j + 1)
                        .Border.LineStyle = -4142
                        .MarkerBackgroundColorIndex = -4142
                        .MarkerForegroundColor = System.Drawing.ColorTranslator.ToOle(lPointSeries.Pointer.Pen.Color)
                        .MarkerStyle = lMarkstyle
                        .Smooth = True
                        .MarkerSize = 10
                        .Shadow = False
                    End With
                End If

                col1count = col1count + 2
            Next j

            'assign axes scale
            'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.Axes. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            With xlchart.Axes(Excel.XlAxisType.xlValue)
                .HasMajorGridlines = False
                .HasMinorGridlines = False
            End With

            ' The Excel axes take the same range and major unit as the chart on screen.
            xmin = TChart1.Axes.Bottom.Minimum : xmax = TChart1.Axes.Bottom.Maximum
            'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.Axes. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            With xlchart.Axes(Excel.XlAxisType.xlCategory)
                .MinimumScale = xmin
                .MaximumScale = xmax
                .ScaleType = -4132
                .MajorUnit = TChart1.Axes.Bottom.Increment
                ' TeeChart label formats are upper-cased for Excel, so "0.00e-00" becomes
                ' "0.00E-00".
                .TickLabels.NumberFormat = UCase(TChart1.Axes.Bottom.Labels.ValueFormat)
                .MajorTickMark = 2
            End With

            ymin = TChart1.Axes.Left.Minimum : ymax = TChart1.Axes.Left.Maximum
            'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.Axes. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            With xlchart.Axes(Excel.XlAxisType.xlValue)
                .MinimumScale = ymin
                .MaximumScale = ymax
                .MajorUnit = TChart1.Axes.Left.Increment
                .ScaleType = -4132
                .TickLabels.NumberFormat = UCase(TChart1.Axes.Left.Labels.ValueFormat)
                .MajorTickMark = 2
            End With

            'remove axes line grid
            If cbxGrid.CheckState = 0 Then
                ' An unchecked box means the on-screen grid is visible, so its line style and
                ' colour are copied to Excel's major gridlines.
                linestyle = TChart1.Axes.Bottom.Grid.Style
                Call GetLineStyle(linestyle)
                'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.Axes. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                With xlchart.Axes(Excel.XlAxisType.xlCategory)
                    .HasMajorGridlines = True
                    .MajorGridlines.Border.LineStyle = linestyle
                    .MajorGridlines.Border.Color = System.Drawing.ColorTranslator.ToOle(TChart1.Axes.Bottom.Grid.Color)
                End With

                linestyle = TChart1.Axes.Left.Grid.Style
                Call GetLineStyle(linestyle)
                'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.Axes(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                With xlchart.Axes(Excel.XlAxisType.xlValue)
                    .HasMajorGridlines = True
                    .MajorGridlines.Border.LineStyle = linestyle
                    .MajorGridlines.Border.Color = System.Drawing.ColorTranslator.ToOle(TChart1.Axes.Left.Grid.Color)
                End With
            End If

            'add chart title and axes labels
            'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.HasTitle. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlchart.HasTitle = True
            'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.ChartTitle. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlchart.ChartTitle.Characters.Text = lChartTitle

            'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.Axes. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlchart.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).HasTitle = True '1 x axis primary
            ' The Excel axis titles copy the on-screen captions, including the pressure unit.
            xlchart.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = TChart1.Axes.Bottom.Title.Caption
            xlchart.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).HasTitle = True '2 y axis
            xlchart.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = TChart1.Axes.Left.Title.Caption
            'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.ChartTitle.Font. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            With xlchart.ChartTitle.Font
                .Name = "Arial"
                .FontStyle = "Bold"
                .Size = 20
                .Strikethrough = False
                .Superscript = False
                .Subscript = False
                .OutlineFont = False
                .Shadow = False
                .Underline = -4142
                .ColorIndex = -4105
                .Background = -4105
            End With

            'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.PlotArea. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlchart.PlotArea.Interior.Color = System.Drawing.ColorTranslator.ToOle(Color.White)
            ' The plot area gets a white fill and no border line, and the chart area gets a
            ' continuous border line.
            xlchart.PlotArea.Border.LineStyle = -4142
            'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.ChartArea. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlchart.ChartArea.Border.LineStyle = Excel.XlLineStyle.xlContinuous

            'UPGRADE_WARNING: Couldn't resolve default property of object xlchart.Deselect. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlchart.Deselect()

            'release objects
            'UPGRADE_WARNING: Couldn't resolve default property of object xlObject.Visible. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlObject.Visible = True
            'UPGRADE_WARNING: Couldn't resolve default property of object xlObject.UserControl. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlObject.UserControl = True
        End If
' The normal path and the error path both end here to restore the cursor.
ExitTry:
        'Restore cursor.
        Me.Cursor = Cursors.Default
        Exit Sub
' Reached for any error after Excel was obtained.
ErrorHandler:
        MsgBox("Unable to export results to excel because of the error: " & vbCrLf & ErrorToString(), MsgBoxStyle.Exclamation)

        ' An Excel instance started by this method is quit without prompts; a reused instance is
        ' made visible and handed back to the user.
        If alreadyOpen Then
            'UPGRADE_WARNING: Couldn't resolve default property of object xlObject.DisplayAlerts. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlObject.DisplayAlerts = False
            'UPGRADE_WARNING: Couldn't resolve default property of object xlObject.Quit. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            xlObject.Quit()
        Else
            xlObject.Visible = True
            xlObject.UserControl = True
        End If

        ' Resume clears the error state and continues at ExitTry.
        Resume ExitTry
    End Sub

    ''' <summary>
    ''' Rounds the volume axis out to whole multiples of a step taken from a fixed table keyed on
    ''' the data range, and picks a label format from that step.
    ''' </summary>
    Private Sub GetYAxisLimits(ByVal aAxisMin As String, ByVal aAxisMax As String, ByRef aMin As String, ByRef aMax As String, ByRef aIncrement As Double, ByRef aLabelFormat As String)
        Dim lMinR, lMaxR, lmin, lMax, lrange, lIncrement, calcdiv As Double

        lMinR = MF_CDbl(aAxisMin)
        lMaxR = MF_CDbl(aAxisMax)

        lrange = lMaxR - lMinR

        ' A zero or negative range falls back to the maximum, or to 1 when the maximum is also not
        ' positive. For example, min = max = 0 gives range 1, step 0.2, and ends 0 to 0.2.
        If lrange < 0.000001 Then
            If lMaxR > 0.000001 Then
                lrange = lMaxR
            Else
                lrange = 1
            End If
        End If

        ' Example: min 3.2 and max 47.9 give range 44.7, which takes the 25-or-more branch and a
        ' step of 5.
        Select Case lrange
            Case Is >= 100
                lIncrement = 20
            Case Is >= 50
                lIncrement = 15
            Case Is >= 25
                lIncrement = 5
            Case Is >= 10
                lIncrement = 2.5
            Case Is >= 5
                lIncrement = 1
            Case Is >= 2.5
                lIncrement = 0.5
            Case Is >= 1
                lIncrement = 0.2
            Case Is >= 0.5
                lIncrement = 0.1
            Case Else
                lIncrement = Math.Abs(lrange / 5)
        End Select

        aIncrement = lIncrement

        ' Continuing the example: Int(3.2 / 5) * 5 = 0, and 47.9 / 5 = 9.58 is not whole, so max =
        ' Int(10.58) * 5 = 50. A max that is already a multiple stays unchanged.
        lmin = Int(lMinR / lIncrement) * lIncrement

        calcdiv = (lMaxR / lIncrement)
        If (calcdiv = Int(lMaxR / lIncrement)) Then
            lMax = (calcdiv * lIncrement)
        Else
            lMax = Int(calcdiv + 1) * lIncrement
        End If

        ' Keeps at least one step between the ends.
        If (lMax <= lmin) Then lMax = lmin + lIncrement

        aMin = MF_CStr(CStr(lmin))
        aMax = MF_CStr(CStr(lMax))

        ' A step of 5 gives format "0"; a step of 0.2 gives "0.0"; steps of 0.001 or less use
        ' scientific notation.
        If lIncrement <= 0.001 Then
            aLabelFormat = "0.00E-00"
        ElseIf lIncrement <= 0.01 Then
            aLabelFormat = "0.000"
        ElseIf lIncrement <= 0.1 Then
            aLabelFormat = "0.00"
        ElseIf lIncrement <= 1 Then
            aLabelFormat = "0.0"
        ElseIf lIncrement <= 100 Then
            aLabelFormat = "0"
        Else
            aLabelFormat = "0.00E+00"
        End If
    End Sub

    ''' <summary>
    ''' Chooses a rounded range and step for the pressure axis. The range is divided by a factor for
    ''' the output unit, the step is picked from a table, and the step is multiplied back by the
    ''' same factor. Caller-supplied ends are kept, and empty ones are computed.
    ''' </summary>
    Private Sub GetXAxisLimits(ByVal AxisMin As String, ByVal AxisMax As String, ByRef mMinE As String, ByRef mMaxE As String, ByRef mIncrement As Double, ByRef mLabelFormat As String)
        Dim mMin, mMax As Double
        Dim lunittext As String
        Dim lIncrement, lintervals, lFactor, Min As Double

        mMin = MF_CDbl(AxisMin)
        mMax = MF_CDbl(AxisMax)
        ' Unit names are lower-cased before matching; any unit not listed uses a factor of 1.
        lunittext = LCase(OutUnit(3))

        'factor to get the range in pa
        Select Case lunittext
            Case "pa"
                ' For Pa the factor also grows with the maximum value: up to 1e6 it is 1e5, up to
                ' 1e7 it is 5e5, and beyond that 5e7.
                If mMax <= 1000000 Then
                    lFactor = 100000
                ElseIf mMax <= 10000000 Then
                    lFactor = 500000
                Else
                    lFactor = 50000000
                End If
            Case "kpa"
                lFactor = 100
            Case "mpa"
                lFactor = 0.1
            Case "bar", "barg", "atm", "atmg"
                lFactor = 1
            Case "psi", "psig"
                lFactor = 50
            Case "inwg"
                lFactor = 100
            Case "mmhg"
                lFactor = 500
            Case Else
                lFactor = 1
        End Select

        ' An empty end falls back to the raw axis value, and the range is max minus min.
        If Len(mMaxE) = 0 Then
            lintervals = mMax
        Else
            lintervals = MF_CDbl(mMaxE)
        End If
        If Len(mMinE) = 0 Then
            lintervals = lintervals - mMin
        Else
            lintervals = lintervals - MF_CDbl(mMinE)
        End If
        ' A zero range uses the maximum instead, so an axis with a single pressure still gets a
        ' usable step.
        If lintervals = 0 Then lintervals = mMax

        ' Example in kPa: a range of 27530 divided by the factor 100 gives 275.3, which selects a
        ' step of 50, scaled back to 5000 kPa.
        lintervals = lintervals / lFactor 'convert range to pa

        'Set X scale increment
        Select Case lintervals
            Case Is >= 20000
                lIncrement = lintervals / 5
            Case Is >= 10000
                lIncrement = 2000
            Case Is >= 5000
                lIncrement = 1000
            Case Is >= 1000
                lIncrement = 200
            Case Is >= 500
                lIncrement = 100
            Case Is >= 250
                lIncrement = 50
            Case Is >= 100
                lIncrement = 20
            Case Is >= 50
                lIncrement = 10
            Case Is >= 25
                lIncrement = 5
            Case Is >= 10
                lIncrement = 2
            Case Is >= 1
                lIncrement = 1
            Case Else
                lIncrement = 0.1
        End Select

        ' The step is returned in the caller's unit; in bar (factor 1) a range of 275.3 gives a
        ' step of 50.
        lIncrement = lIncrement * lFactor 'convert range to original units
        mIncrement = lIncrement

        ' Min is rounded down to a multiple of the step: with min 12.3 bar and step 50, Int(0.246)
        ' * 50 = 0.
        If Len(mMinE) = 0 Then
            Min = Int(mMin / lIncrement) * lIncrement
            If mMin > 0 And Min < 0 Then
                mMinE = CStr(Int(mMin / lIncrement) * lIncrement)
            Else
                mMinE = CStr(Min)
            End If
        End If
        ' Max is padded past the next multiple: with max 287.6 and step 50, Int(5.752 + 1.25) = 7,
        ' giving 350.
        If Len(mMaxE) = 0 Then mMaxE = CStr(Int(mMax / lIncrement + 1.25) * lIncrement)

        ' Steps of 0.01 or less use scientific notation with a negative exponent, steps above
        ' 100000 use it with a positive exponent, and everything in between uses "0" or "0.0".
        If mIncrement <= 0.01 Then
            mLabelFormat = "0.00e-00"
        ElseIf mIncrement < 1 Then
            mLabelFormat = "0.0"
        ElseIf mIncrement <= 10 Then
            mLabelFormat = "0"
        ElseIf mIncrement <= 100000 Then
            mLabelFormat = "0"
        Else
            mLabelFormat = "0.00e+00"
        End If
    End Sub

	''' <summary>
	''' Validates the typed temperature, runs MFLIQDP for it into the shared global arrays, reports
	''' error codes, and, on success with points, has FormActivate_Routine plot the result as a new
	''' set.
	''' </summary>
	Private Sub cmdCalcLiquidDrp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcLiquidDrp.Click
		Dim lTStr As Double
		Dim lTK As Double
		Dim ierr As Integer

		' A non-numeric entry is rejected before any unit conversion or calculation is attempted.
		If Not IsNumeric(txtLiquidDrpTemperature.Text) Then
			MsgBox("A valid value for the temperature must be entered.", MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		End If
		lTStr = CDbl(txtLiquidDrpTemperature.Text)

		lTK = lTStr

		' The value is converted from the condition unit to K, while the calculation below is
		' still given the value as typed.
		Call UnT(gCondUnit(0), "K", lTK, 8)

		If lTK = vbNullString Then
			MsgBox("A valid value for the temperature must be entered.", MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		End If

		' Stored as typed so FormActivate_Routine labels the new set with this temperature instead
		' of gCondValue(0).
		grTempValPlot = CStr(lTStr)

        Me.Cursor = Cursors.WaitCursor
        ' MFLIQDP receives element 0 of each result array plus the point-count and error
        ' variables, and FormActivate_Routine reads points from index 1 up to ctr_LiqDropOutPts.
        Call MFLIQDP(lTStr, ctr_LiqDropOutPts, grLiqDropOutTCurveXaxisData(0), grLiqDropOutTCurveYaxisData(0), ierr)
		Me.Cursor = Cursors.Default

        ' Each listed positive code shows its message and plots nothing; other positive codes
        ' return without a message.
        If ierr > 0 Then
            If ierr = 1 Then
                MsgBox("Temperature is not specified - no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            ElseIf ierr = 2 Then
                MsgBox("Initialisation fails - no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            ElseIf ierr = 3 Then
                MsgBox("Failed to get the current streams - no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            ElseIf ierr = 4 Then
                MsgBox("No gas or liquid phased defined - no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            ElseIf ierr = 5 Then
                MsgBox("amounts are not specified - no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            ElseIf ierr = 6 Then
                MsgBox("Un-defined components present - no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            ElseIf ierr = 8 Then
                MsgBox("Failed to calculate upper retrograde dewpoint, check the phase envelope.", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            ElseIf ierr = 9 Then
                MsgBox("Failed to calculate dewpoints - check the phase envelope.", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            End If
        Else
            ' ButtonPressed is set to 7 only when points exist, so FormActivate_Routine adds a
            ' curve only in that case.
            If ctr_LiqDropOutPts > 0 Then
                ButtonPressed = 7
            Else
                MsgBox("Liquid Dropout Curve - no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
            End If

            ' The chart is refreshed even when no points came back.
            Call FormActivate_Routine()

            ' A code of -7 still plots the curve and then warns, at most once while the form
            ' exists.
            If ierr = -7 And WarningFlag Then
                WarningFlag = False
                MsgBox("Warning: Liquid volume is calculated at saturation point.", MsgBoxStyle.Exclamation, "Multiflash")
            End If
        End If
	End Sub

	''' <summary>
	''' Marks a new-curve action pending and opens the units form; the next FormActivate_Routine
	''' call converts existing sets to any new units before anything is added.
	''' </summary>
	Private Sub cmdLiquidDrpUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLiquidDrpUnits.Click
		ButtonPressed = 7
		cmdLiquidDrpUnitsPressed = True
		DisplayUnitsForm()
	End Sub
End Class
