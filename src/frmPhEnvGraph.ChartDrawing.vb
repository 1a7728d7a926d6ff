' Refreshes the phase-envelope chart after a calculation, deletion, legend click or
' experimental-data import, driven by flags and point arrays shared through MFWin and
' frmPhaseEnvelope. It first removes a deleted series, then converts every existing series into
' the current output units and refits the axes to points inside the user's limits. Next it either
' adds an experimental point series or appends a new calculated line series, and then rounds the
' axis limits and rebuilds the "<quantity> / <unit>" captions. mSetNo counts the series, and
' series index is always set number minus one. The routine finally sets ButtonPressed to 4 and
' DeletedPlot to 0, so an activation with nothing new returns early; if the point limit was
' reached, the user may continue and the drawing pass repeats.
Option Strict Off
Option Explicit On
Partial Friend Class frmPhEnvGraph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs each time the graph needs refreshing and decides what to do from MFWin.ButtonPressed,
    ''' MFWin.DeletedPlot and cmdLegendPressed. ButtonPressed 4 means nothing new to plot and 5
    ''' means experimental data. Values 0 and 3 never add a calculated series, and the remaining
    ''' values add one.
    ''' </summary>
    Public Sub FormActivate_Routine()

        ' Any runtime error below jumps to the handler at the end, which reports it, clears the
        ' chart and closes the form.
        On Error GoTo err_FormActivate_Routine:

        Dim MinY, MaxY, MinX, MaxX As Double
        Dim OldMaxX, OldMinX, OldMaxY, OldMinY As String
        Dim sMinY, sMaxY, sMinX, sMaxX As String

        Dim setnum, ctr, ctr1 As Integer
        Dim cmdErr, cmdWarn As Integer
        Dim oldXUnit, oldYUnit, oldUnit, oldrest As String
        Dim temp, restoftext As String
        Dim LineLabel As String = ""
        ' limit keeps the outer drawing loop going: it starts True so the loop body runs once and
        ' is set True again only when the user asks for more points. busyplotting True means a new
        ' calculated line series is to be built; the ButtonPressed 4 and 5 paths turn it off.
        Dim limit, Started, busyplotting As Boolean
        Dim DeltaVal As Double
        restoftext = ""

        limit = True
        busyplotting = True
        ' A change of plotted quantity makes the existing series meaningless on the new axes, so
        ' the chart is emptied before anything else.
        If frmPhaseEnvelope.DifferentQty Then
            cmdClear_Click(cmdClear, New System.EventArgs())
            frmPhaseEnvelope.DifferentQty = False
        End If
        MFWin.gPhEnvGraphPresent = True

        oldXUnit = CStr(frmPhaseEnvelope.XAxisQty & " / ")
        oldYUnit = CStr(frmPhaseEnvelope.YAxisQty & " / ")

        ' A legend click only needs work when it caused a deletion; otherwise the flag is consumed
        ' and nothing is redrawn.
        If cmdLegendPressed = True Then
            If MFWin.DeletedPlot = 0 Then
                cmdLegendPressed = False
                Exit Sub
            End If
        ElseIf MFWin.ButtonPressed = 4 Then
            Exit Sub
        End If


        ' DeletedPlot is the 1-based set number of the removed series. ctr_Points is shifted down
        ' so that point counts stay aligned with TChart1.Series indices. Example: with mSetNo 3
        ' and DeletedPlot 2, ctr_Points(2) takes ctr_Points(3), Series(1) is removed,
        ' ctr_Points(3) becomes 0 and mSetNo drops to 2.
        If MFWin.DeletedPlot > 0 Then
            If MFWin.DeletedPlot < mSetNo Then
                For ctr = MFWin.DeletedPlot To mSetNo - 1
                    MFWin.ctr_Points(ctr) = MFWin.ctr_Points(ctr + 1)
                Next ctr
            End If
            TChart1.Series.Remove(TChart1.Series(MFWin.DeletedPlot - 1))

            MFWin.ctr_Points(mSetNo) = 0
            mSetNo = mSetNo - 1
            ' With the last series gone the chart is reset completely and there is nothing left to
            ' rescale.
            If mSetNo = 0 Then
                cmdClear_Click(cmdClear, New System.EventArgs())
                Exit Sub
            End If

        End If

        ' The default header is applied only for a fresh plot request, never after a deletion, and
        ' only when CheckChartTitle reports no usable title.
        If (MFWin.ButtonPressed = 1 Or MFWin.ButtonPressed = 0 Or MFWin.ButtonPressed = 2) And MFWin.DeletedPlot = 0 Then
            If Not MFWin.CheckChartTitle(Me.TChart1) Then
                Me.TChart1.Header.Text = "Phase Envelope"
            End If
        End If

        Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' A blank or non-numeric limit becomes ±1e35, so in practice that side places no bound on
        ' the data, and its string is set to Nothing. Example: YMin "abc" gives MinY = -1E35, and
        ' every Y value passes the lower test.
        sMinY = frmPhaseEnvelope.YMin
        If Not IsNumeric(sMinY) Then
            sMinY = Nothing
            MinY = -Val("1e35")
        Else
            MinY = MFWin.MF_CDbl(sMinY)
        End If
        sMaxY = frmPhaseEnvelope.YMax
        If Not IsNumeric(sMaxY) Then
            sMaxY = Nothing
            MaxY = Val("1e35")
        Else
            MaxY = MFWin.MF_CDbl(sMaxY)
        End If

        sMinX = frmPhaseEnvelope.XMin
        If Not IsNumeric(sMinX) Then
            sMinX = Nothing
            MinX = -Val("1e35")
        Else
            MinX = MFWin.MF_CDbl(sMinX)
        End If
        sMaxX = frmPhaseEnvelope.XMax
        If Not IsNumeric(sMaxX) Then
            sMaxX = Nothing
            MaxX = Val("1e35")
        Else
            MaxX = MFWin.MF_CDbl(sMaxX)
        End If

        ' The limit strings are read back after the CalculateAxisLimits calls further down as that
        ' routine's results, so the entry values are kept here and restored before a repeated
        ' pass.
        OldMinY = sMinY
        OldMaxY = sMaxY
        OldMinX = sMinX
        OldMaxX = sMaxX

        oldUnit = Trim(Mid(TChart1.Axes.Left.Title.Caption, Len(oldYUnit) + 1))
        oldrest = Trim(Mid(TChart1.Axes.Bottom.Title.Caption, Len(oldXUnit) + 1))


        ' Rescales every existing series into the current output units and refits the axes to
        ' them. When new experimental data replaces an existing experimental series, that set is
        ' skipped because it is cleared and refilled below.
        For setnum = 1 To mSetNo
            If setnum = mExpSetNo And MFWin.ButtonPressed = 5 Then
                If Not frmAddExpGraphData.mbAddSeries Then
                    GoTo nextsetnum1
                End If
            End If
            For ctr1 = 1 To MFWin.ctr_Points(setnum)

                ' A series is converted only when the left caption differs from the caption the
                ' current output unit would produce. oldUnit is the unit shown now, and temp is
                ' passed as text and read back converted. Internal Energy shares the enthalpy
                ' converter and OutUnit(5).
                Select Case frmPhaseEnvelope.YAxisQty

                    Case "Temperature"
                        If TChart1.Axes.Left.Title.Caption <> CStr(oldYUnit & MFWin.OutUnit(2)) Then
                            temp = CStr(TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)))
                            MFUnitConv.UnT(oldUnit, MFWin.OutUnit(2), temp, 0)
                            TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)) = MFWin.MF_CDbl(temp)
                        End If
                    Case "Pressure"
                        If TChart1.Axes.Left.Title.Caption <> CStr(oldYUnit & MFWin.OutUnit(3)) Then
                            temp = CStr(TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)))
                            MFUnitConv.UnP(oldUnit, MFWin.OutUnit(3), temp, 0)
                            TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)) = MFWin.MF_CDbl(temp)
                        End If
                    Case "Volume"
                        If TChart1.Axes.Left.Title.Caption <> CStr(oldYUnit & MFWin.OutUnit(4)) Then
                            temp = CStr(TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)))
                            MFUnitConv.UnVol(oldUnit, MFWin.OutUnit(4), temp, 0)
                            TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)) = MFWin.MF_CDbl(temp)
                        End If
                    Case "Enthalpy"
                        If TChart1.Axes.Left.Title.Caption <> CStr(oldYUnit & MFWin.OutUnit(5)) Then
                            temp = CStr(TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)))
                            MFUnitConv.UnH(oldUnit, MFWin.OutUnit(5), temp, 0)
                            TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)) = MFWin.MF_CDbl(temp)
                        End If
                    Case "Entropy"
                        If TChart1.Axes.Left.Title.Caption <> CStr(oldYUnit & MFWin.OutUnit(6)) Then
                            temp = CStr(TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)))
                            MFUnitConv.UnS(oldUnit, MFWin.OutUnit(6), temp, 0)
                            TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)) = MFWin.MF_CDbl(temp)
                        End If
                    Case "Internal Energy"
                        If TChart1.Axes.Left.Title.Caption <> CStr(oldYUnit & MFWin.OutUnit(5)) Then
                            temp = CStr(TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)))
                            MFUnitConv.UnH(oldUnit, MFWin.OutUnit(5), temp, 0)
                            TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)) = MFWin.MF_CDbl(temp)
                        End If
                End Select


                ' Same conversion for X values, using oldrest, the unit now shown on the bottom
                ' axis.
                Select Case frmPhaseEnvelope.XAxisQty

                    Case "Temperature"
                        If TChart1.Axes.Bottom.Title.Caption <> CStr(oldXUnit & MFWin.OutUnit(2)) Then
                            temp = CStr(TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)))
                            MFUnitConv.UnT(oldrest, MFWin.OutUnit(2), temp, 0)
                            TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)) = MFWin.MF_CDbl(temp)
                        End If
                    Case "Pressure"
                        If TChart1.Axes.Bottom.Title.Caption <> CStr(oldXUnit & MFWin.OutUnit(3)) Then
                            temp = CStr(TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)))
                            MFUnitConv.UnP(oldrest, MFWin.OutUnit(3), temp, 0)
                            TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)) = MFWin.MF_CDbl(temp)
                        End If
                    Case "Volume"
                        If TChart1.Axes.Bottom.Title.Caption <> CStr(oldXUnit & MFWin.OutUnit(4)) Then
                            temp = CStr(TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)))
                            MFUnitConv.UnVol(oldrest, MFWin.OutUnit(4), temp, 0)
                            TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)) = MFWin.MF_CDbl(temp)
                        End If
                    Case "Enthalpy"
                        If TChart1.Axes.Bottom.Title.Caption <> CStr(oldXUnit & MFWin.OutUnit(5)) Then
                            temp = CStr(TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)))
                            MFUnitConv.UnH(oldrest, MFWin.OutUnit(5), temp, 0)
                            TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)) = MFWin.MF_CDbl(temp)
                        End If
                    Case "Entropy"
                        If TChart1.Axes.Bottom.Title.Caption <> CStr(oldXUnit & MFWin.OutUnit(6)) Then
                            temp = CStr(TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)))
                            MFUnitConv.UnS(oldrest, MFWin.OutUnit(6), temp, 0)
                            TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)) = MFWin.MF_CDbl(temp)
                        End If
                    Case "Internal Energy"
                        If TChart1.Axes.Bottom.Title.Caption <> CStr(oldXUnit & MFWin.OutUnit(5)) Then
                            temp = CStr(TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)))
                            MFUnitConv.UnH(oldrest, MFWin.OutUnit(5), temp, 0)
                            TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)) = MFWin.MF_CDbl(temp)
                        End If

                End Select
                ' A point counts towards the axis range only when both coordinates lie inside the
                ' user limits and neither is zero. Points that fail these tests stay in the
                ' series.
                If ((TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)) >= MinY) And (TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)) <= MaxY)) And TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)) <> 0 Then
                    If TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)) >= MinX And TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)) <= MaxX Then
                        If TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)) <> 0 Then
                            ' Started is False on entry, so the first qualifying point collapses
                            ' both axes onto itself and later points widen them. Setting Maximum
                            ' first when the value is at or above Minimum, and Minimum first
                            ' otherwise, keeps Minimum no greater than Maximum between the two
                            ' assignments.
                            If Not Started Then
                                If TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)) >= TChart1.Axes.Bottom.Minimum Then
                                    TChart1.Axes.Bottom.Maximum = TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1))
                                    TChart1.Axes.Bottom.Minimum = TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1))
                                Else
                                    TChart1.Axes.Bottom.Minimum = TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1))
                                    TChart1.Axes.Bottom.Maximum = TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1))
                                End If
                                If TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)) >= TChart1.Axes.Left.Minimum Then
                                    TChart1.Axes.Left.Maximum = TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1))
                                    TChart1.Axes.Left.Minimum = TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1))
                                Else
                                    TChart1.Axes.Left.Minimum = TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1))
                                    TChart1.Axes.Left.Maximum = TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1))
                                End If
                                Started = True
                            End If

                            ' Widens the axes to include this point.
                            If TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)) > TChart1.Axes.Bottom.Maximum Then TChart1.Axes.Bottom.Maximum = TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1))
                            If TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1)) < TChart1.Axes.Bottom.Minimum Then TChart1.Axes.Bottom.Minimum = TChart1.Series(setnum - 1).XValues.Value((ctr1 - 1))
                            If TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)) > TChart1.Axes.Left.Maximum Then TChart1.Axes.Left.Maximum = TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1))
                            If TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1)) < TChart1.Axes.Left.Minimum Then TChart1.Axes.Left.Minimum = TChart1.Series(setnum - 1).YValues.Value((ctr1 - 1))

                        End If
                    End If
                End If

            Next
nextsetnum1:
        Next

        ' ButtonPressed 4 is a redraw only, so no series is added.
        If MFWin.ButtonPressed = 4 Then
            busyplotting = False
        ElseIf MFWin.ButtonPressed = 5 Then

            ' When the experimental series is being replaced, its points are cleared. Otherwise a
            ' new cross-marker point series is appended and becomes the experimental set, with
            ' mSetNo incremented to match.
            If Not frmAddExpGraphData.mbAddSeries Then
                TChart1.Series(mExpSetNo - 1).Clear()
            Else
                mExpPointSeries = New Steema.TeeChart.Styles.Points
                TChart1.Series.Add(mExpPointSeries)
                mSetNo = mSetNo + 1
                mExpSetNo = mSetNo
                mExpPointSeries.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Cross
                mExpPointSeries.Pointer.Pen.Color = MFWin.GetNextTChartGraphColour(mSetNo)
                mExpPointSeries.Pointer.Pen.Width = 2
                mExpPointSeries.Pointer.HorizSize = 3
                mExpPointSeries.Pointer.VertSize = 3
                ' Order None keeps points in the order they are added instead of sorting them by
                ' value.
                mExpPointSeries.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.None
                mExpPointSeries.YValues.Order = Steema.TeeChart.Styles.ValueListOrder.None
            End If
            TChart1.Series(mExpSetNo - 1).Title = frmAddExpGraphData.txtSeriesTitle.Text


            ' Every experimental point is added, but only points inside the limits with both
            ' coordinates nonzero widen the axes; the rest go in with an empty label.
            For ctr1 = 1 To MFWin.ctr_press
                If ((MFWin.grPHENVYaxisExpData(ctr1) >= MinY) And (MFWin.grPHENVYaxisExpData(ctr1) <= MaxY)) Then
                    If MFWin.grPHENVXaxisExpData(ctr1) >= MinX And MFWin.grPHENVXaxisExpData(ctr1) <= MaxX Then
                        If MFWin.grPHENVYaxisExpData(ctr1) <> 0 And MFWin.grPHENVXaxisExpData(ctr1) <> 0 Then

                            mExpPointSeries.Add(MFWin.grPHENVXaxisExpData(ctr1), MFWin.grPHENVYaxisExpData(ctr1))
                            If MFWin.grPHENVYaxisExpData(ctr1) > TChart1.Axes.Left.Maximum Then TChart1.Axes.Left.Maximum = MFWin.grPHENVYaxisExpData(ctr1)
                            If MFWin.grPHENVYaxisExpData(ctr1) < TChart1.Axes.Left.Minimum Then TChart1.Axes.Left.Minimum = MFWin.grPHENVYaxisExpData(ctr1)
                            If MFWin.grPHENVXaxisExpData(ctr1) > TChart1.Axes.Bottom.Maximum Then TChart1.Axes.Bottom.Maximum = MFWin.grPHENVXaxisExpData(ctr1)
                            If MFWin.grPHENVXaxisExpData(ctr1) < TChart1.Axes.Bottom.Minimum Then TChart1.Axes.Bottom.Minimum = MFWin.grPHENVXaxisExpData(ctr1)
                        Else
                            TChart1.Series(mExpSetNo - 1).Add(MFWin.grPHENVXaxisExpData(ctr1), MFWin.grPHENVYaxisExpData(ctr1), "")
                        End If
                    Else
                        TChart1.Series(mExpSetNo - 1).Add(MFWin.grPHENVXaxisExpData(ctr1), MFWin.grPHENVYaxisExpData(ctr1), "")
                    End If
                Else
                    TChart1.Series(mExpSetNo - 1).Add(MFWin.grPHENVXaxisExpData(ctr1), MFWin.grPHENVYaxisExpData(ctr1), "")
                End If
            Next ctr1

            busyplotting = False
            ' Recording the count lets later calls convert units for this series in the loop
            ' above.
            MFWin.ctr_Points(mExpSetNo) = MFWin.ctr_press
        End If

        Do While limit = True
            limit = False


            ' A new calculated series is drawn only for a plot request with no deletion.
            ' ButtonPressed 0 and 3 never reach here, and after the 4 and 5 paths busyplotting is
            ' False.
            If MFWin.ButtonPressed <> 0 And MFWin.DeletedPlot = 0 And MFWin.ButtonPressed <> 3 Then

                If busyplotting = True Then

                    mLineSeries = New Steema.TeeChart.Styles.Line
                    TChart1.Series.Add(mLineSeries)
                    AddHandler mLineSeries.GetSeriesMark, AddressOf mLineSeries_GetSeriesMark

                    TChart1.Axes.Visible = True
                    TChart1.Walls.Visible = True

                    If mSetNo = 0 Then
                        Started = False
                    End If

                    ' The new series takes the next set number, and ctr_Points records how many
                    ' calculated points it holds.
                    mSetNo = mSetNo + 1
                    MFWin.ctr_Points(mSetNo) = MFWin.ctr_press

                    mLineSeries.Clear()
                    mLineSeries.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.None
                    mLineSeries.YValues.Order = Steema.TeeChart.Styles.ValueListOrder.None
                    ' All calculated points are added with grPHENVSpecialPoint as their label,
                    ' because the marks show labels. As for existing series, only in-range nonzero
                    ' points move the axis limits, using the same Minimum/Maximum ordering.
                    For ctr1 = 1 To MFWin.ctr_press
                        If ((MFWin.grPHENVYaxisData(ctr1) >= MinY) And (MFWin.grPHENVYaxisData(ctr1) <= MaxY)) Then
                            If MFWin.grPHENVXaxisData(ctr1) >= MinX And MFWin.grPHENVXaxisData(ctr1) <= MaxX Then
                                If MFWin.grPHENVXaxisData(ctr1) <> 0 And MFWin.grPHENVYaxisData(ctr1) <> 0 Then


                                    If Not Started Then
                                        If MFWin.grPHENVYaxisData(ctr1) >= TChart1.Axes.Left.Minimum Then
                                            TChart1.Axes.Left.Maximum = MFWin.grPHENVYaxisData(ctr1)
                                            TChart1.Axes.Left.Minimum = MFWin.grPHENVYaxisData(ctr1)
                                        Else
                                            TChart1.Axes.Left.Minimum = MFWin.grPHENVYaxisData(ctr1)
                                            TChart1.Axes.Left.Maximum = MFWin.grPHENVYaxisData(ctr1)
                                        End If
                                        If MFWin.grPHENVXaxisData(ctr1) >= TChart1.Axes.Bottom.Minimum Then
                                            TChart1.Axes.Bottom.Maximum = MFWin.grPHENVXaxisData(ctr1)
                                            TChart1.Axes.Bottom.Minimum = MFWin.grPHENVXaxisData(ctr1)
                                        Else
                                            TChart1.Axes.Bottom.Minimum = MFWin.grPHENVXaxisData(ctr1)
                                            TChart1.Axes.Bottom.Maximum = MFWin.grPHENVXaxisData(ctr1)
                                        End If
                                        Started = True
                                    End If

                                    mLineSeries.Add(MFWin.grPHENVXaxisData(ctr1), MFWin.grPHENVYaxisData(ctr1), MFWin.grPHENVSpecialPoint(ctr1))
                                    If MFWin.grPHENVYaxisData(ctr1) > TChart1.Axes.Left.Maximum Then TChart1.Axes.Left.Maximum = MFWin.grPHENVYaxisData(ctr1)
                                    If MFWin.grPHENVYaxisData(ctr1) < TChart1.Axes.Left.Minimum Then TChart1.Axes.Left.Minimum = MFWin.grPHENVYaxisData(ctr1)
                                    If MFWin.grPHENVXaxisData(ctr1) > TChart1.Axes.Bottom.Maximum Then TChart1.Axes.Bottom.Maximum = MFWin.grPHENVXaxisData(ctr1)
                                    If MFWin.grPHENVXaxisData(ctr1) < TChart1.Axes.Bottom.Minimum Then TChart1.Axes.Bottom.Minimum = MFWin.grPHENVXaxisData(ctr1)


                                Else
                                    mLineSeries.Add(MFWin.grPHENVXaxisData(ctr1), MFWin.grPHENVYaxisData(ctr1), MFWin.grPHENVSpecialPoint(ctr1))
                                End If
                            Else
                                mLineSeries.Add(MFWin.grPHENVXaxisData(ctr1), MFWin.grPHENVYaxisData(ctr1), MFWin.grPHENVSpecialPoint(ctr1))
                            End If
                        Else
                            mLineSeries.Add(MFWin.grPHENVXaxisData(ctr1), MFWin.grPHENVYaxisData(ctr1), MFWin.grPHENVSpecialPoint(ctr1))
                        End If
                    Next ctr1
                    ' Colour is chosen by set number, and the mark font reuses it so the labels
                    ' match their line.
                    mLineSeries.Color = MFWin.GetNextTChartGraphColour(mSetNo)
                    mLineSeries.LinePen.Width = 2

                    ' LineLabel is read back after PlotLabel and used as the legend title.
                    frmPhaseEnvelope.PlotLabel(LineLabel)
                    mLineSeries.Title = LineLabel


                    TChart1.Axes.Bottom.Labels.Style = Steema.TeeChart.AxisLabelStyle.Value
                    mLineSeries.Marks.Visible = True
                    mLineSeries.Marks.Style = Steema.TeeChart.Styles.MarksStyles.Label
                    mLineSeries.Marks.Transparent = True
                    mLineSeries.Marks.Font.Color = mLineSeries.Color
                    mLineSeries.Marks.Clip = True
                    mLineSeries.Marks.ArrowLength = 0
                End If
            End If


            ' mOldMinX and mOldMaxX hold the last range that was rounded. Only when the data range
            ' has changed are the raw limits passed through CalculateAxisLimits, whose rounded
            ' results in sMinX and sMaxX become the axis range. The same assignment order keeps
            ' Minimum no greater than Maximum.
            If mOldMinX <> TChart1.Axes.Bottom.Minimum Or mOldMaxX <> TChart1.Axes.Bottom.Maximum Then
                System.Windows.Forms.Application.DoEvents()
                CalculateAxisLimits(frmPhaseEnvelope.XAxisQty, CStr(TChart1.Axes.Bottom.Minimum), CStr(TChart1.Axes.Bottom.Maximum), sMinX, sMaxX, DeltaVal, restoftext)
                If MFWin.MF_CDbl(sMaxX) >= TChart1.Axes.Bottom.Minimum Then
                    TChart1.Axes.Bottom.Maximum = MFWin.MF_CDbl(sMaxX)
                    TChart1.Axes.Bottom.Minimum = MFWin.MF_CDbl(sMinX)
                Else
                    TChart1.Axes.Bottom.Minimum = MFWin.MF_CDbl(sMinX)
                    TChart1.Axes.Bottom.Maximum = MFWin.MF_CDbl(sMaxX)
                End If
                mOldMinX = TChart1.Axes.Bottom.Minimum
                mOldMaxX = TChart1.Axes.Bottom.Maximum
            End If
            ' Same rounding for the left axis, remembered in mOldMinY and mOldMaxY.
            If mOldMinY <> TChart1.Axes.Left.Minimum Or mOldMaxY <> TChart1.Axes.Left.Maximum Then
                System.Windows.Forms.Application.DoEvents()
                CalculateAxisLimits(frmPhaseEnvelope.YAxisQty, CStr(TChart1.Axes.Left.Minimum), CStr(TChart1.Axes.Left.Maximum), sMinY, sMaxY, DeltaVal, restoftext)
                If MFWin.MF_CDbl(sMaxY) >= TChart1.Axes.Left.Minimum Then
                    TChart1.Axes.Left.Maximum = MFWin.MF_CDbl(sMaxY)
                    TChart1.Axes.Left.Minimum = MFWin.MF_CDbl(sMinY)
                Else
                    TChart1.Axes.Left.Minimum = MFWin.MF_CDbl(sMinY)
                    TChart1.Axes.Left.Maximum = MFWin.MF_CDbl(sMaxY)
                End If
                mOldMinY = TChart1.Axes.Left.Minimum
                mOldMaxY = TChart1.Axes.Left.Maximum
            End If
            MFWin.reDoLabels(TChart1, 8, 10)
            ' Rebuilding the captions in the "<quantity> / <unit>" form keeps the unit parsing and
            ' the conversion checks at the top of this routine valid on the next call.
            Me.TChart1.Axes.Bottom.Title.Caption = CStr(oldXUnit & GetUnit(frmPhaseEnvelope.XAxisQty))
            Me.TChart1.Axes.Left.Title.Caption = CStr(oldYUnit & GetUnit(frmPhaseEnvelope.YAxisQty))
            ' Re-running the checkbox handlers reapplies the log-pressure and grid settings to the
            ' refitted axes.
            cbxPresLog_CheckStateChanged(cbxPresLog, New System.EventArgs())
            cbxGrid_CheckStateChanged(cbxGrid, New System.EventArgs())

            ' The legend moves up as series are added. Example: 5 sets gives CInt(50 - 7) = 43,
            ' and 1 set gives CInt(48.6) = 49.
            TChart1.Legend.TopLeftPos = CInt(50 - (mSetNo * 1.4))

            ' Resetting the shared flags marks the request as handled, so a later activation with
            ' nothing new exits at the ButtonPressed = 4 check.
            MFWin.DeletedPlot = 0
            MFWin.ButtonPressed = 4
            ' When the calculation stopped at MAXPOINTS without error, the user is asked whether
            ' to continue. Yes sends "phenv continue;", reloads the output and removes the partial
            ' series. It then restores the entry limits and sets limit and busyplotting so the
            ' outer loop redraws the whole curve as one series. No sets mIsError, which ends this
            ' inner loop, and clears limit, which ends the outer one.
            Do While MFWin.mIsError = False And MFWin.newPoints >= frmPhaseEnvelope.MAXPOINTS
                Cursor = System.Windows.Forms.Cursors.Default
                Me.Show()
                temp = "Maximum number of points reached." & vbNewLine & "Do you wish to plot more points on this phase boundary?"
                frmMessage.SetMessage(temp)
                frmMessage.ShowDialog(Me)
                If frmMessage.YesNo Then
                    Cursor = System.Windows.Forms.Cursors.WaitCursor
                    MFWin.MFCmdIn("phenv continue;", cmdErr, cmdWarn)
                    frmPhaseEnvelope.DispPhaseEnvelopeOut(Nothing, 0)
                    limit = True
                    TChart1.Series.Remove(TChart1.Series(mSetNo - 1))
                    busyplotting = True
                    mSetNo = mSetNo - 1
                    sMinY = OldMinY
                    sMaxY = OldMaxY
                    sMinX = OldMinX
                    sMaxX = OldMaxX
                    Exit Do
                End If
                MFWin.mIsError = True
                limit = False
            Loop
        Loop
        ' Once a plot exists the output and option controls become usable, and Keep is switched
        ' on.
        cbxKeep.Enabled = True
        cbxKeep.CheckState = System.Windows.Forms.CheckState.Checked
        cmdOptions.Enabled = True
        cmdPrint.Enabled = True
        cmdCopy.Enabled = True
        cmdWriteToExcel.Enabled = True
        cbxPresLog.Enabled = True
        cmdAddData.Enabled = True
        cbxGrid.Enabled = True
        TeeCommander1.Enabled = True


        If Me.Visible Then Me.Activate()
        Cursor = System.Windows.Forms.Cursors.Default
        frmPhaseEnvelope.UpdateAxisQty()
        TChart1.ContextMenuStrip.Enabled = False

        Exit Sub
' On any error the user is warned, the chart is cleared and the form is closed, so all plotted
' data is discarded.
err_FormActivate_Routine:
        Cursor = System.Windows.Forms.Cursors.Default
        MsgBox(Err.Description & vbCr & "Existing Graph data will be destroyed", MsgBoxStyle.OkOnly)
        cmdClear_Click(cmdClear, New System.EventArgs())
        cmdClose_Click(cmdClose, New System.EventArgs())

    End Sub

End Class
