' Draws the matching graph: one calculated property curve per calc set, plus an optional
' cross-marker series of experimental points, on a chart whose axes fit the data and the limits
' typed on the calling matching form. FormActivate_Routine has two entry paths. After a series is
' removed from the legend, it drops that series and re-fits the axes from the series that remain.
' Otherwise it loads the data, picks the source form from mCalledFrom, reads that form's limit
' fields and builds the series. Both paths finish through CalculateAxisLimits for each axis, then
' set custom tick labels, captions and the legend position; any error, missing data or unknown
' caller ends by closing the form.
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Steema.TeeChart.Styles

Partial Friend Class frmMatchGraph
    Inherits System.Windows.Forms.Form
    '*     FILE NAME    : frmFlash4Graph8.frm                                 *
    '*     PURPOSE      : Display graphs from flash/wax calcs                 *

    ' Note    Called from1    "Bubble Point"/ "Dew point" - frmFlashPresFixGraph -  called from frmEnvelope
    '                        (others for Bubblepoint/ Dewpoint)

    ' Note2   Called from2    "Density/Volume" - frmVolTempGraph    -  called from Command (div setup screens)

    ' Note3   Called from3    "Total fluid viscosity, Stock tank oil viscosity" - frmViscTempGraph - called from Command (div setup screens)

    '         Called from4    "Wax Data" - frmContoursGraph   -  called from frmenv

    Private Const WAXMASS As String = "Wax mass% in "
    ''' <summary>
    ''' Together with WAXMASS, prefixes for the wax y-axis caption; a suffix naming total fluid or
    ''' liquid plus wax is appended near the end of FormActivate_Routine.
    ''' </summary>
    Private Const WAXMOLE As String = "Wax mole% in "

    ''' <summary>
    ''' Rebuilds or re-fits the chart each time it runs. It relies on form-level state shared with
    ''' other members: cmdLegendPressed and DeletedPlot from the legend, mSetNo as the zero-based
    ''' index of the last series added, and dMinX/dMaxX/dMinY/dMaxY as the user limits stored by the
    ''' last full build, which the legend path reuses.
    ''' </summary>
    Public Sub FormActivate_Routine()

        On Error GoTo SubError
        Dim pointer As Steema.TeeChart.Styles.Points
        Dim j As Integer
        Dim i As Integer
        Dim dStep As Double
        Dim strXaxisLabelFmt As String
        Dim NoDivisions As Integer
        Dim iPresMaskIndex As Integer

        ' All four are Strings holding limit text from the source form, with blank meaning no user
        ' limit. They are handed to CalculateAxisLimits and then read back as the final axis
        ' limits.
        Dim dXMin, dYMin, dYMax, dXMax As String

        Dim bIsoLimitsChanged As Boolean
        Dim bMinChanged As Boolean
        Dim bMaxChanged As Boolean
        Dim dIsoStepSize As Double

        Dim Frm As Object

        Dim bAllSetsDisplayed As Boolean

        ' Reset on every run so flags and limit text from an earlier call do not reach
        ' CalculateAxisLimits.
        dIsoStepSize = 0
        strXaxisLabelFmt = ""

        bIsoLimitsChanged = False
        bMinChanged = False
        bMaxChanged = False
        dXMin = ""
        dYMin = ""
        dYMax = ""
        dXMax = ""

        ' Legend path: DeletedPlot is the one-based number of the series to remove, so 0 means
        ' nothing was removed and the chart is left as it is.
        If cmdLegendPressed Then
            If DeletedPlot = 0 Then
                cmdLegendPressed = False
                Exit Sub
            End If
            TChart1.Series.Remove(TChart1.Series(DeletedPlot - 1))
            ' mSetNo counts down with the series. Reaching -1 means the last series has gone, so
            ' the chart is cleared and the legend form disposed.
            mSetNo = mSetNo - 1
            DeletedPlot = 0
            If mSetNo = -1 Then
                'no more sets on plot so re-initialise and exit
                cmdClear_Click(cmdClear, New System.EventArgs())
                frmPhEnvLegend.Dispose()
                Exit Sub
            End If
            'recalc min and max for x and y axes (only reduces because number of plotted series have reduced)
            For i = 0 To TChart1.Series.Count - 1
                For j = 0 To TChart1.Series(i).Count - 1
                    If TChart1.Series(i).YValues.Value(j) < dMinY Or TChart1.Series(i).YValues.Value(j) > dMaxY _
                        Or TChart1.Series(i).XValues.Value(j) < dMinX Or TChart1.Series(i).XValues.Value(j) > dMaxX Then
                        GoTo NextJ
                    End If
                    If Not (bIsoLimitsChanged) Then
                        ' Maximum is set before Minimum when the value is at or above the current
                        ' Minimum, and Minimum first otherwise, so Minimum <= Maximum holds after
                        ' each assignment. E.g. with an axis of 0..10 and value 15, Max=15 then
                        ' Min=15; with value -5, Min=-5 then Max=-5.
                        If TChart1.Series(i).XValues.Value(j) >= TChart1.Axes.Bottom.Minimum Then
                            TChart1.Axes.Bottom.Maximum = TChart1.Series(i).XValues.Value(j)
                            TChart1.Axes.Bottom.Minimum = TChart1.Series(i).XValues.Value(j)
                        Else
                            TChart1.Axes.Bottom.Minimum = TChart1.Series(i).XValues.Value(j)
                            TChart1.Axes.Bottom.Maximum = TChart1.Series(i).XValues.Value(j)
                        End If

                        If TChart1.Series(i).YValues.Value(j) >= TChart1.Axes.Left.Minimum Then
                            TChart1.Axes.Left.Maximum = TChart1.Series(i).YValues.Value(j)
                            TChart1.Axes.Left.Minimum = TChart1.Series(i).YValues.Value(j)
                        Else
                            TChart1.Axes.Left.Minimum = TChart1.Series(i).YValues.Value(j)
                            TChart1.Axes.Left.Maximum = TChart1.Series(i).YValues.Value(j)
                        End If
                        bIsoLimitsChanged = True
                    End If
                    If TChart1.Series(i).XValues.Value(j) > TChart1.Axes.Bottom.Maximum Then
                        TChart1.Axes.Bottom.Maximum = TChart1.Series(i).XValues.Value(j)
                    End If
                    If TChart1.Series(i).XValues.Value(j) < TChart1.Axes.Bottom.Minimum Then
                        TChart1.Axes.Bottom.Minimum = TChart1.Series(i).XValues.Value(j)
                    End If

                    If TChart1.Series(i).YValues.Value(j) > TChart1.Axes.Left.Maximum Then
                        TChart1.Axes.Left.Maximum = TChart1.Series(i).YValues.Value(j)
                    End If
                    If TChart1.Series(i).YValues.Value(j) < TChart1.Axes.Left.Minimum Then
                        TChart1.Axes.Left.Minimum = TChart1.Series(i).YValues.Value(j)
                    End If

NextJ:
                Next
            Next

            ' Skips the data reload below; the remaining series only need their axes re-formatted.
            bAllSetsDisplayed = True
        End If

        If Not bAllSetsDisplayed Then
            '-----------------------------
            'ok now do the set of data

            'get data for graph
            'Note that there must be at least one matched calc set and the pt to be graphed must have been calcd for each data set
            Call GetMatchingGraphData()

            ' ******** test for at least ONE calc set being there

            If mNoofCalcSets = 0 Then
                ' With no calc sets after GetMatchingGraphData there is nothing to plot, so the
                ' form is closed through userExit.
                Call MsgBox("Cannot display plot because there are no calculated values.", MsgBoxStyle.Exclamation, "Multiflash")
                GoTo userExit
            End If
            'set graph title
            TChart1.Header.Text = ""
            ' Wax isotherm and isobar plots share one fixed title. InStr sends any caller whose
            ' name contains "Bubble Point" to the GOR title.
            If mCalledFrom = "Wax Data" Then
                If mPlotType = ISOTHERM Or mPlotType = ISOBAR Then
                    TChart1.Header.Text = "Wax Precipitation Matching"
                Else
                    TChart1.Header.Text = mCalledFrom & " Matching"
                End If
            ElseIf InStr(mCalledFrom, "Bubble Point") Then
                TChart1.Header.Text = mCalledFrom & " / GOR  Matching"
            Else
                TChart1.Header.Text = mCalledFrom & " Matching"
            End If

            Me.Text = "Multiflash - " & mCalledFrom & " Matching"

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' Frm is late-bound so each matching form's limit text boxes can be read by name
            ' below; an unrecognised caller closes the graph.
            If mCalledFrom = "Bubble Point" Then
                Frm = frmMatchBubble
            ElseIf mCalledFrom = "Dew Point" Then
                Frm = frmMatchDew
            ElseIf mCalledFrom = "Density/Volume" Then
                Frm = frmMatchDensityVolume
            ElseIf mCalledFrom = "Total fluid viscosity" Or mCalledFrom = "Stock tank oil viscosity" Then
                Frm = frmMatchViscosity
            ElseIf mCalledFrom = "Wax Data" Then
                Frm = frmMatchWax
            Else
                Call MsgBox("Display of matching data not initialised correctly.", MsgBoxStyle.Exclamation, "Multiflash")
                GoTo userExit
            End If

            'Get axis limits etc. for Y axis
            If mCalledFrom = "Wax Data" Then
                dYMin = vbNullString
                dMinY = -1.0E+35

                dYMax = vbNullString
                dMaxY = 1.0E+35

                dXMin = vbNullString
                dMinX = -1.0E+35

                dXMax = vbNullString
                dMaxX = 1.0E+35

            ElseIf mCalledFrom = "Total fluid viscosity" Or mCalledFrom = "Stock tank oil viscosity" _
                Or mCalledFrom = "Density/Volume" Then

                ' Each blank or non-numeric field falls back to its ±1E+35 sentinel, so one
                ' missing limit leaves only that side open. E.g. min "100" and max "" give
                ' 100..1E+35.
                If mCalledFrom = "Total fluid viscosity" Or mCalledFrom = "Stock tank oil viscosity" Then
                    dYMin = Trim(Frm.txtVisMin.Text)
                    If Not VB.IsNumeric(dYMin) Then
                        dYMin = vbNullString
                        dMinY = -1.0E+35
                    Else
                        dMinY = MF_CDbl(dYMin)
                    End If

                    dYMax = Trim(Frm.txtVisMax.Text)
                    If Not VB.IsNumeric(dYMax) Then
                        dYMax = vbNullString
                        dMaxY = 1.0E+35
                    Else
                        dMaxY = MF_CDbl(dYMax)
                    End If
                Else
                    dYMin = Trim(Frm.txtVMin.Text)
                    If Not VB.IsNumeric(dYMin) Then
                        dYMin = vbNullString
                        dMinY = -1.0E+35
                    Else
                        dMinY = MF_CDbl(dYMin)
                    End If

                    dYMax = Trim(Frm.txtVMax.Text)
                    If Not VB.IsNumeric(dYMax) Then
                        dYMax = vbNullString
                        dMaxY = 1.0E+35
                    Else
                        dMaxY = MF_CDbl(dYMax)
                    End If
                End If

                'Get axis limits etc. for X axis
                If mPlotType = ISOTHERM Then
                    dXMin = Trim(Frm.txtPMin.Text)
                    If Not VB.IsNumeric(dXMin) Then
                        dXMin = vbNullString
                        dMinX = -1.0E+35
                    Else
                        dMinX = MF_CDbl(dXMin)
                    End If

                    dXMax = Trim(Frm.txtPMax.Text)
                    If Not VB.IsNumeric(dXMax) Then
                        dXMax = vbNullString
                        dMaxX = 1.0E+35
                    Else
                        dMaxX = MF_CDbl(dXMax)
                    End If

                Else ' p isobar
                    dXMin = Trim(Frm.txtTMin.Text)
                    If Not VB.IsNumeric(dXMin) Then
                        dXMin = vbNullString
                        dMinX = -1.0E+35
                    Else
                        dMinX = MF_CDbl(dXMin)
                    End If

                    dXMax = Trim(Frm.txtTMax.Text)
                    If Not VB.IsNumeric(dXMax) Then
                        dXMax = vbNullString
                        dMaxX = 1.0E+35
                    Else
                        dMaxX = MF_CDbl(dXMax)
                    End If
                End If
            Else
                ' Bubble, dew and other callers use the generic X/Y limit fields.
                dYMin = Trim(Frm.txtYMin.Text)
                If Not VB.IsNumeric(dYMin) Then
                    dYMin = vbNullString
                    dMinY = -1.0E+35
                Else
                    dMinY = MF_CDbl(dYMin)
                End If

                dYMax = Trim(Frm.txtYMax.Text)
                If Not VB.IsNumeric(dYMax) Then
                    dYMax = vbNullString
                    dMaxY = 1.0E+35
                Else
                    dMaxY = MF_CDbl(dYMax)
                End If

                'If the Graph is being called from the Bubble and Dew Point graph then
                'the variables on the screen are frmFlash4GProps PropertyType values (frmFlash4GProps.Ptyp*)
                'because the bubble and dew point data might not have been displayed on the screen
                'Note that the screen might not be open so the IF  sentence below may not make sense

                'get the X axis (is the pressure or temperature (or anything else) value from screen
                'then convert if the value is from the Bubble and Dew Point graph
                dXMin = Trim(Frm.txtXMin.Text)
                If Not VB.IsNumeric(dXMin) Then
                    dXMin = vbNullString
                    dMinX = -1.0E+35
                Else
                    dMinX = MF_CDbl(dXMin)
                End If

                dXMax = Trim(Frm.txtXMax.Text)
                If Not VB.IsNumeric(dXMax) Then
                    dXMax = vbNullString
                    dMaxX = 1.0E+35
                Else
                    dMaxX = MF_CDbl(dXMax)
                End If
            End If

            'set the initial max and mins - change the min then the max OR change the max then the min
            If mCalcData(1).mMatchCalcXaxisData(1) >= TChart1.Axes.Bottom.Minimum Then
                TChart1.Axes.Bottom.Maximum = mCalcData(1).mMatchCalcXaxisData(1)
                TChart1.Axes.Bottom.Minimum = mCalcData(1).mMatchCalcXaxisData(1)
            Else
                TChart1.Axes.Bottom.Minimum = mCalcData(1).mMatchCalcXaxisData(1)
                TChart1.Axes.Bottom.Maximum = mCalcData(1).mMatchCalcXaxisData(1)
            End If

            If mCalcData(1).mMatchCalcYaxisData(1) >= TChart1.Axes.Left.Minimum Then
                TChart1.Axes.Left.Maximum = mCalcData(1).mMatchCalcYaxisData(1)
                TChart1.Axes.Left.Minimum = mCalcData(1).mMatchCalcYaxisData(1)
            Else
                TChart1.Axes.Left.Minimum = mCalcData(1).mMatchCalcYaxisData(1)
                TChart1.Axes.Left.Maximum = mCalcData(1).mMatchCalcYaxisData(1)
            End If

            ' One line series per calc set. iPresMaskIndex, the upper bound of the x array, serves
            ' as the point count because index 0 is not read. mSetNo becomes the zero-based chart
            ' index of the new series, which colours its marks a few lines on.
            For j = 1 To mNoofCalcSets
                iPresMaskIndex = UBound(mCalcData(j).mMatchCalcXaxisData, 1)

                mSetNo = j - 1

                mLineSeries = New Steema.TeeChart.Styles.Line
                TChart1.Series.Add(mLineSeries)
                With mLineSeries
                    ' The mark handler is attached to each new series, since every set gets its
                    ' own Line object.
                    AddHandler .GetSeriesMark, AddressOf mLineSeries_GetSeriesMark
                    .Color = GetNextTChartGraphColour(j)
                    .LinePen.Width = 2
                    TChart1.Axes.Bottom.Labels.Style = Steema.TeeChart.AxisLabelStyle.Value
                    .Marks.Visible = True
                    .Marks.Style = MarksStyles.Label
                    .Marks.Transparent = True
                    .Marks.Font.Color = TChart1.Series(mSetNo).Color
                    .Marks.Clip = True
                End With
                ' Sets numbered up to mNoofCalcSetsUnmatched are dotted and later ones solid. E.g.
                ' 3 sets with 1 unmatched draw set 1 dotted and sets 2 and 3 solid.
                If j > mNoofCalcSetsUnmatched Then
                    mLineSeries.LinePen.Style = Drawing2D.DashStyle.Solid
                Else
                    mLineSeries.LinePen.Style = Drawing2D.DashStyle.Dot
                End If

                mLineSeries.Title = mLegend(j)
                ' Unordered value lists keep points in calculation order, so the line joins them
                ' as computed rather than sorted by x.
                mLineSeries.XValues.Order = ValueListOrder.None
                mLineSeries.YValues.Order = ValueListOrder.None

                For i = 1 To iPresMaskIndex
                    Dim pointLabel As String = ""
                    Dim pointX As Double
                    Dim pointY As Double

                    pointY = mCalcData(j).mMatchCalcYaxisData(i)
                    pointX = mCalcData(j).mMatchCalcXaxisData(i)

                    ' For bubble or dew plots the special-point text becomes the point label,
                    ' which the marks show because their style is Label.
                    If mDewOrBubblePoint Then
                        'bubble or dew point - add special point to point label - which is shown in the popup legend
                        pointLabel = mCalcData(j).mMatchCalcSpecialPoint(i)
                    End If
                    ' Every point is added so the line stays continuous. Only points inside the
                    ' user limits widen the axes, so points outside them can lie beyond the
                    ' visible range.
                    If pointY < dMinY Or pointY > dMaxY Or pointX < dMinX Or pointX > dMaxX Then
                        mLineSeries.Add(pointX, pointY, pointLabel) 'add all the points so a line can be plotted even if some points are off scale
                    Else
                        'add all the ms.yvals to chart - leave offscale points off
                        mLineSeries.Add(pointX, pointY, pointLabel)

                        If pointY > TChart1.Axes.Left.Maximum Then TChart1.Axes.Left.Maximum = pointY
                        If pointY < TChart1.Axes.Left.Minimum Then TChart1.Axes.Left.Minimum = pointY

                        If pointX > TChart1.Axes.Bottom.Maximum Then TChart1.Axes.Bottom.Maximum = pointX
                        If pointX < TChart1.Axes.Bottom.Minimum Then TChart1.Axes.Bottom.Minimum = pointX
                    End If
                Next i

            Next j

            ' Experimental points go into one extra Points series. mSetNo moves to its index and
            ' its colour index is mSetNo + 1. E.g. 3 calc sets leave mSetNo at 2, so this series
            ' becomes index 3 and takes colour 4, the one after the last line (set j took colour
            ' j).
            If mMaxExpPoints > 0 Then

                'add the experimental points to the graph
                mSetNo = mSetNo + 1

                pointer = New Steema.TeeChart.Styles.Points
                TChart1.Series.Add(pointer)
                With pointer
                    .Pointer.Pen.Color = GetNextTChartGraphColour(mSetNo + 1)
                    .Pointer.Pen.Width = 2
                    .Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Cross
                    .Pointer.HorizSize = 3
                    .Pointer.VertSize = 3
                End With

                pointer.Title = "Experimental"
                pointer.XValues.Order = ValueListOrder.None
                pointer.YValues.Order = ValueListOrder.None

                For i = 1 To mMaxExpPoints
                    ' Same rule as the calculated points: all points are plotted, and only
                    ' in-limit ones stretch the axes.
                    If mMatchExpYaxisData(i) < dMinY Or mMatchExpYaxisData(i) > dMaxY Or mMatchExpXaxisData(i) < dMinX Or mMatchExpXaxisData(i) > dMaxX Then
                        pointer.Add(mMatchExpXaxisData(i), mMatchExpYaxisData(i), "")
                    Else
                        'add all the ms.yvals to chart - leave offscale points off
                        pointer.Add(mMatchExpXaxisData(i), mMatchExpYaxisData(i), "")

                        If mMatchExpYaxisData(i) > TChart1.Axes.Left.Maximum Then TChart1.Axes.Left.Maximum = mMatchExpYaxisData(i)
                        If mMatchExpYaxisData(i) < TChart1.Axes.Left.Minimum Then TChart1.Axes.Left.Minimum = mMatchExpYaxisData(i)

                        If mMatchExpXaxisData(i) > TChart1.Axes.Bottom.Maximum Then TChart1.Axes.Bottom.Maximum = mMatchExpXaxisData(i)
                        If mMatchExpXaxisData(i) < TChart1.Axes.Bottom.Minimum Then TChart1.Axes.Bottom.Minimum = mMatchExpXaxisData(i)
                    End If
                Next i
            End If

        End If

        ' Shared finish for both paths. The current bottom-axis range goes in with the user's
        ' min/max text, and dXMin, dXMax, the change flags, the step size and the label format are
        ' read back below.
        Call CalculateAxisLimits(mXaxisPhyQty, CStr(TChart1.Axes.Bottom.Minimum), CStr(TChart1.Axes.Bottom.Maximum), dXMin, bMinChanged, dXMax, bMaxChanged, dIsoStepSize, strXaxisLabelFmt)

        ' Same ordering test as before, which keeps Minimum <= Maximum across the two assignments
        ' provided dXMin <= dXMax.
        If CDbl(dXMax) >= TChart1.Axes.Bottom.Minimum Then
            TChart1.Axes.Bottom.Maximum = CDbl(dXMax)
            TChart1.Axes.Bottom.Minimum = CDbl(dXMin)
        Else
            TChart1.Axes.Bottom.Minimum = CDbl(dXMin)
            TChart1.Axes.Bottom.Maximum = CDbl(dXMax)
        End If
        TChart1.Axes.Bottom.Increment = dIsoStepSize
        TChart1.Axes.Bottom.Labels.ValueFormat = strXaxisLabelFmt
        ' A reported change adds an offset of 5 at that end of the axis. Otherwise the offset is
        ' reset so padding from a previous build does not linger.
        If bMinChanged Then
            TChart1.Axes.Bottom.MinimumOffset = 5
        Else
            TChart1.Axes.Bottom.MinimumOffset = 0
        End If

        If bMaxChanged Then
            TChart1.Axes.Bottom.MaximumOffset = 5
        Else
            TChart1.Axes.Bottom.MaximumOffset = 0
        End If

        'modify the number of the axis values according to axis
        If dIsoStepSize <> 0 Then
            ' Custom labels are used only for 20 divisions or fewer. E.g. 0 to 100 in steps of 10
            ' gives 10 divisions and labels at 0, 10, … 100, while 0 to 1000 in steps of 10 gives
            ' 100 divisions and the chart keeps its own labels.
            NoDivisions = CInt(Math.Round((CDbl(dXMax) - CDbl(dXMin)) / dIsoStepSize))
            If NoDivisions <= 20 Then
                TChart1.Axes.Bottom.Labels.Items.Clear()
                ' The Double loop runs while dStep <= Maximum, so a label lands on the maximum
                ' only when the range is a whole number of steps.
                For dStep = TChart1.Axes.Bottom.Minimum To TChart1.Axes.Bottom.Maximum Step dIsoStepSize
                    TChart1.Axes.Bottom.Labels.Items.Add(dStep, VB6.Format(dStep, strXaxisLabelFmt))
                Next dStep
            End If
        End If

        ' Same sequence for the y axis. The step, flag and format variables from the x axis are
        ' reused and overwritten here.
        Call CalculateAxisLimits(mYaxisPhyQty, CStr(TChart1.Axes.Left.Minimum), CStr(TChart1.Axes.Left.Maximum), dYMin, bMinChanged, dYMax, bMaxChanged, dIsoStepSize, strXaxisLabelFmt)

        If CDbl(dYMax) >= TChart1.Axes.Left.Minimum Then
            TChart1.Axes.Left.Maximum = CDbl(dYMax)
            TChart1.Axes.Left.Minimum = CDbl(dYMin)
        Else
            TChart1.Axes.Left.Minimum = CDbl(dYMin)
            TChart1.Axes.Left.Maximum = CDbl(dYMax)
        End If
        TChart1.Axes.Left.Increment = dIsoStepSize
        TChart1.Axes.Left.Labels.ValueFormat = strXaxisLabelFmt
        If bMinChanged Then
            TChart1.Axes.Left.MinimumOffset = 5
        Else
            TChart1.Axes.Left.MinimumOffset = 0
        End If

        If bMaxChanged Then
            TChart1.Axes.Left.MaximumOffset = 5
        Else
            TChart1.Axes.Left.MaximumOffset = 0
        End If

        'modify the number of the axis values according to axis
        If dIsoStepSize <> 0 Then
            NoDivisions = CInt(Math.Round((CDbl(dYMax) - CDbl(dYMin)) / dIsoStepSize))
            If NoDivisions <= 20 Then
                TChart1.Axes.Left.Labels.Items.Clear()
                For dStep = TChart1.Axes.Left.Minimum To TChart1.Axes.Left.Maximum Step dIsoStepSize
                    TChart1.Axes.Left.Labels.Items.Add(dStep, VB6.Format(dStep, strXaxisLabelFmt))
                Next dStep
            End If
        End If
        ' Reapplies the grid checkbox setting after the axes were reconfigured.
        Call cbxGrid_CheckStateChanged(cbxGrid, New System.EventArgs())

        ' The legend moves up 1.4 per extra series so longer legends still fit; e.g. mSetNo = 5
        ' places it at 43.
        TChart1.Legend.TopLeftPos = 50 - (mSetNo * 1.4)
        TChart1.Axes.Bottom.Title.Caption = mXaxisPhyQty & " / " & GetUnit(mXaxisPhyQty)
        ' Wax isotherm and isobar y captions are built from mWaxMass and mWaxOverall with no unit.
        ' E.g. mass and not overall gives "Wax mass% in ( liquid + wax )". mYaxisPhyQty is
        ' overwritten with that caption.
        If (mCalledFrom = "Wax Data" And mPlotType = ISOTHERM) Or (mCalledFrom = "Wax Data" And mPlotType = ISOBAR) Then
            'y axis is complicated for wax
            If mWaxMass Then
                mYaxisPhyQty = WAXMASS
            Else : mYaxisPhyQty = WAXMOLE
            End If
            If mWaxOverall Then
                mYaxisPhyQty = mYaxisPhyQty & "( total fluid )"
            Else : mYaxisPhyQty = mYaxisPhyQty & "( liquid + wax )"
            End If
            TChart1.Axes.Left.Title.Caption = mYaxisPhyQty
        Else
            TChart1.Axes.Left.Title.Caption = mYaxisPhyQty & " / " & GetUnit(mYaxisPhyQty)
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default

        Exit Sub
' Any runtime error lands here. The cursor is restored, one specific error number gets the
' axis-order message, other errors show their description, and control then falls into userExit.
SubError:

        Me.Cursor = System.Windows.Forms.Cursors.Default

        If Err.Number = -2147418113 Then
            Call MsgBox("Axis Minimum Value must be <= Maximum." & vbCr & "Graph data will be destroyed.")
        Else
            Call MsgBox(Err.Description & vbCr & "Graph data will be destroyed.")
        End If

' Shared exit for errors, missing data and unknown callers: the form is closed and the plotted
' series are discarded.
userExit:
        Call cmdClose_Click(cmdClose, New System.EventArgs())


    End Sub

    ''' <summary>
    ''' InitializeComponent creates the controls before FormLoad_Routine runs, so that routine can
    ''' use them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        FormLoad_Routine()
    End Sub
End Class
