' Plots PVT carbon-number distributions on a TeeChart, drawing calculated and experimental
' single-carbon-number and n-paraffin series from shared PVTLab arrays, and can rebuild the plot
' as an Excel chart. The constructor builds the series and records the raw data limits in the
' chart axes through FormLoad_Routine. The Load event and the legend dialog then call
' FormActivate_Routine, which passes those limits through GetXAxisLimits and GetYAxisLimits to get
' rounded axis ends, steps and label formats. mSetNo counts the series on the chart; it sets the
' legend position and decides when the chart is cleared after a deletion. Closing the form, or any
' error while loading or scaling, resets the shared PVTLab data.
Option Strict Off
Option Explicit On

Imports Excel = Microsoft.Office.Interop.Excel
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmPVTGraph
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Number of data sets on the chart: 1 for the calculated SCN line plus one for each optional
    ''' series added in FormLoad_Routine, so at most 4. It drops by one when the legend form deletes
    ''' a plot and sets the legend position.
    ''' </summary>
    Private mSetNo As Integer
    ''' <summary>
    ''' Set before the legend dialog opens so the next FormActivate_Routine call handles the
    ''' dialog's result (DeletedPlot) before scaling; it is reset only when no plot was deleted.
    ''' </summary>
    Private cmdLegendPressed As Boolean

    ''' <summary>
    ''' Rounds the maximum up and picks a 1-2-5 step that splits the range into 3 to under 10
    ''' intervals. It then snaps the limits to multiples of that step and picks a label format.
    ''' Example: AxisMin "0", AxisMax "47": the maximum becomes 48, and the range 48 is tried at
    ''' powers 1, 10, ... with steps 1, 2 and 5. 48/5 = 9.6 is the first ratio in [3,10), so the
    ''' increment is 5, mMinY is "0", mMaxY is "50" and the format is "0.0".
    ''' </summary>
    Sub GetYAxisLimits(ByVal AxisMin As String, ByVal AxisMax As String, ByRef mMinY As String, ByRef mMaxY As String, ByRef mIncrement As Double, ByRef mLabelFormat As String)

        ' This function calculates the maximum and minimum limits and the major
        ' increment for a graph

        Dim i, ii, jj, kk As Integer
        Dim mTemp As String
        Dim lngPowerTen As Integer
        ' Candidate step multipliers sit in indexes 1 to 3; index 0 is not used.
        Dim k(3) As Double
        Dim dblMinT, dblMaxT, dblMaxYoffset As Double
        Dim dblIncrement As Double

        k(1) = 1
        k(2) = 2
        k(3) = 5


        ' convert limits to words
        dblMinT = MF_CDbl(AxisMin)
        dblMaxT = MF_CDbl(AxisMax)

        ' Only values above 5 take this branch; exactly 5 matches none of the three branches and
        ' is left as is. Math.Round with no mode rounds halves to even, so 47.5 + 1 gives 48, and
        ' 46.5 + 1 also gives 48.
        If dblMaxT > 5 Then
            ' round up to next integer
            dblMaxT = Math.Round(dblMaxT + 1, 0)
        ElseIf dblMaxT >= 1 And dblMaxT < 5 Then
            ' Between 1 and 5 the maximum goes up to the next half or whole number: 3.2 becomes
            ' 3.5 and 3.7 becomes 4. A fractional part of exactly 0.5, or none, leaves it
            ' unchanged.
            dblMaxYoffset = dblMaxT - Int(dblMaxT)
            If dblMaxYoffset > 0 Then
                If dblMaxYoffset > 0.5 Then
                    dblMaxT = Int(dblMaxT) + 1
                ElseIf dblMaxYoffset < 0.5 Then
                    dblMaxT = Int(dblMaxT) + 0.5
                End If
            End If
        ElseIf dblMaxT < 1 Then
            ' Below 1 the maximum goes up to the next tenth. 0.34 rounds to 0.3, which leaves a
            ' positive offset, so it becomes 0.4. 0.36 rounds to 0.4 with a negative offset and
            ' takes that rounded value. Values at or below 0.1 with a positive offset keep their
            ' exact value.
            dblMaxYoffset = dblMaxT - Math.Round(dblMaxT, 1)
            If dblMaxYoffset > 0 Then
                If dblMaxT > 0.1 Then ' Don't want to round up for very small numbers
                    dblMaxT = Math.Round(dblMaxT, 1) + 0.1
                End If
            Else
                dblMaxT = Math.Round(dblMaxT, 1)
            End If
        End If

        ' dblMaxYoffset is reused here as the data range. Below 10 the search walks down through
        ' powers 1, 0.1, 0.01, ... and tries steps 5, 2, 1, largest first. Otherwise it walks up
        ' through 1, 10, 100, ... and tries 1, 2, 5, smallest first.
        dblMaxYoffset = dblMaxT - dblMinT
        If dblMaxYoffset < 10 Then
            jj = -1
            ii = 3
            i = 1
        Else
            jj = 1
            ii = 1
            i = 3
        End If

        Dim dblNewRange, dblPowerTen As Double
        For lngPowerTen = 0 To 99
            dblPowerTen = 10 ^ (lngPowerTen * jj)
            ' The first step whose interval count (range divided by step) lies in [3,10) wins.
            ' Example: range 3.5 at power 1 gives 0.7 for 5, 1.75 for 2 and 3.5 for 1, so the step
            ' is 1.
            For kk = ii To i Step jj
                dblNewRange = dblMaxYoffset / (k(kk) * dblPowerTen)
                If dblNewRange >= 3 And dblNewRange < 10 Then
                    dblIncrement = k(kk) * dblPowerTen
                    Exit For
                End If
            Next kk
            ' The test is repeated because the inner Exit For leaves only the kk loop.
            If dblNewRange >= 3 And dblNewRange < 10 Then
                Exit For
            End If
        Next lngPowerTen

        ' The counter reaches 100 only when no step matched, as for a zero or negative range. The
        ' step then falls back to a tenth of the range, which is 0 for a zero range.
        If lngPowerTen >= 100 Then
            dblIncrement = dblMaxYoffset / 10
        End If

        mIncrement = dblIncrement

        ' With a zero step the converted limits are returned unchanged, so there is no division by
        ' zero. Otherwise the minimum is floored to a multiple of the step, and the maximum
        ' becomes the next multiple above the floored maximum. An already aligned maximum
        ' therefore still gains one step: 48 with step 5 gives 50, and 50 gives 55.
        If dblIncrement <> 0 Then
            mMinY = CStr(Int(dblMinT / dblIncrement) * dblIncrement)


            mMaxY = CStr((Int(dblMaxT / dblIncrement) + 1) * dblIncrement)
        Else
            mMinY = CStr(dblMinT)
            mMaxY = CStr(dblMaxT)
        End If


        ' set number format of labels

        If mIncrement <= 0.01 Then
            ' Steps of 0.01 or less, and steps above 100000, use exponent formats. In between,
            ' smaller steps get more decimals, so step 5 gives "0.0" and step 0.5 gives "0.00".
            mTemp = "0.00e-00"
        ElseIf mIncrement < 1 Then
            mTemp = "0.00"
        ElseIf mIncrement < 10 Then
            mTemp = "0.0"
        ElseIf mIncrement <= 100000 Then
            mTemp = "0"
        Else
            mTemp = "0.00e+00"
        End If

        mLabelFormat = mTemp

    End Sub

    ''' <summary>
    ''' Same contract as GetYAxisLimits but with a fixed table of steps: the maximum is rounded up
    ''' to a multiple of 10 and the step depends on which band the range falls in. Example: AxisMin
    ''' "1", AxisMax "37": 37 mod 10 is 7, so the maximum becomes 40. The range 39 falls in the 20
    ''' to 50 band, giving step 5, so mMinX is "0", mMaxX is "45" and the format is "0".
    ''' </summary>
    Sub GetXAxisLimits(ByVal AxisMin As String, ByVal AxisMax As String, ByRef mMinX As String, ByRef mMaxX As String, ByRef mIncrement As Double, ByRef mLabelFormat As String)

        ' This procedure calculates the maximum and minimum limits for a
        ' graph

        Dim mTemp As String
        Dim mDefaultIncr, mDataRange As Double
        Dim dblMinT, dblMaxT As Double

        ' convert limits to words
        dblMinT = MF_CDbl(AxisMin)
        dblMaxT = MF_CDbl(AxisMax)

        ' Under Option Strict Off a non-zero remainder counts as True. CShort first rounds the
        ' maximum to a 16-bit integer, so 40.3 counts as a multiple of 10 and is kept, while 37
        ' becomes (47 \ 10) * 10 = 40. A maximum outside the Short range raises an overflow.
        If CShort(dblMaxT) Mod 10 Then
            ' round up to nearest 10
            dblMaxT = (CLng(dblMaxT + 10) \ 10) * 10
        End If

        mDataRange = dblMaxT - dblMinT

        ' Ranges of 2000 or more use a fifth of the range as the step. Below 20 the step is a
        ' fifth of the absolute range, which is 0 for a zero range.
        If mDataRange >= 2000 Then
            mDefaultIncr = mDataRange / 5
        ElseIf mDataRange >= 1000 Then
            mDefaultIncr = 200
        ElseIf mDataRange >= 500 Then
            mDefaultIncr = 100
        ElseIf mDataRange >= 250 Then
            mDefaultIncr = 50
        ElseIf mDataRange >= 50 Then
            mDefaultIncr = 10
        ElseIf mDataRange >= 20 Then
            mDefaultIncr = 5
        Else
            mDefaultIncr = Math.Abs(mDataRange / 5)
        End If

        mIncrement = mDefaultIncr

        ' return arguments
        If mDefaultIncr <> 0 Then
            ' As in GetYAxisLimits, an aligned maximum gains an extra step: 40 with step 5 gives
            ' 45.
            mMinX = CStr(Int(dblMinT / mDefaultIncr) * mDefaultIncr)
            mMaxX = CStr((Int(dblMaxT / mDefaultIncr) + 1) * mDefaultIncr)
        Else
            mMinX = CStr(dblMinT)
            mMaxX = CStr(dblMaxT)
        End If

        ' set number format of labels
        If mIncrement <= 0.01 Then
            ' Unlike the Y axis, every step from 1 up to 100000 uses whole-number labels, and
            ' steps under 1 get one decimal.
            mTemp = "0.00e-00"
        ElseIf mIncrement < 1 Then
            mTemp = "0.0"
        ElseIf mIncrement < 10 Then
            mTemp = "0"
        ElseIf mIncrement <= 100000 Then
            mTemp = "0"
        Else
            mTemp = "0.00e+00"
        End If

        mLabelFormat = mTemp

    End Sub
    ''' <summary>
    ''' Public because the error handlers of FormLoad_Routine and FormActivate_Routine call it too,
    ''' so a failure there also discards the graph data. It releases the shared PVTLab coordinate
    ''' arrays and point counts and clears the cumulative flag, so a later graph form sees no data
    ''' until they are filled again.
    ''' </summary>
    Public Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        PVTLab.grPVTParafCalcYaxisData = Nothing
        PVTLab.grPVTParafCalcXaxisData = Nothing
        PVTLab.grPVTSCNCalcYaxisData = Nothing
        PVTLab.grPVTSCNCalcXaxisData = Nothing
        PVTLab.grPVTSCNExpYaxisData = Nothing
        PVTLab.grPVTSCNExpXaxisData = Nothing
        PVTLab.grPVTParafExpYaxisData = Nothing
        PVTLab.grPVTParafExpXaxisData = Nothing

        PVTLab.grMaxCalcSCNPoints = Nothing
        PVTLab.grMaxCalcParafPoints = Nothing
        PVTLab.grNoExpSCN = Nothing
        PVTLab.grNoExpParaf = Nothing

        PVTLab.mPlotCumulativeAmounts = False

        Close()

    End Sub

    Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click

        ' Puts the chart on the clipboard as a metafile image.
        TChart1.Export.Image.Metafile.CopyToClipboard()

    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click

        ' Opens TeeChart's print preview rather than printing straight away.
        TChart1.Printer.Preview()

    End Sub

    ''' <summary>
    ''' Rebuilds the plot in a new Excel workbook. Each TeeChart series is written as a pair of
    ''' columns in the first worksheet. A new chart sheet then gets one series per TeeChart series
    ''' that points at those cells, and the method copies colours, line or marker styles, axis
    ''' scales, label formats and titles.
    ''' </summary>
    Private Sub cmdWriteToExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWriteToExcel.Click

        Dim iChtNo, i, j, r As Integer
        Dim iSheet As Integer
        Dim mTitle As String
        Dim XLApp, XLBook, XLsheet, NewChart, XLAxis As Object
        Dim YTitle As String
        Dim dblMinY, dblMaxY As Double
        Dim mMinX As String
        Dim mMinY As String


        ' Records whether this method launched Excel, so the error handler quits only an instance
        ' it created and just shows one the user already had open.
        Dim ExcelStarted As Boolean

        ExcelStarted = False

        Me.Cursor = Cursors.WaitCursor

        'enable the error handling
        On Error Resume Next
        Err.Clear()

        ' While Resume Next is active, a failed GetObject (no running Excel) only sets Err.Number,
        ' and that selects the CreateObject fallback below.
        XLApp = Nothing

        'get excel application object
        XLApp = GetObject(, "Excel.Application")

        If Err.Number <> 0 Then
            ' Error getting excel
            Err.Clear()
            XLApp = CreateObject("Excel.Application")
            ExcelStarted = True
        End If

        ' A non-zero Err here means CreateObject failed as well. On the success path, errors after
        ' the Err.Clear jump to writeToExcel_Error instead of being ignored.
        If Err.Number <> 0 Then
            ' No excel
            MsgBox("Sorry, Excel cannot be started because of the error: " & ErrorToString(), MsgBoxStyle.Exclamation)
        Else
            ' excel application object created so carry on!
            Err.Clear()
            On Error GoTo writeToExcel_Error

            ' Excel stays hidden while the workbook is built and is shown at the end.
            XLApp.Visible = False

            'get new workbook
            XLBook = XLApp.Workbooks.add

            ' Add chart data into the first worksheet of the new workbook
            XLsheet = XLBook.Worksheets(1)

            ' add new chart
            NewChart = XLBook.Charts.add()
            'make it an xy chart
            NewChart.ChartType = 73

            'get characters and read
            If CheckChartTitle((TChart1)) Then
                ' Drops everything up to and including the first line feed. For "Heading" &
                ' Chr(10) & "Sample" the feed is at position 8 of 14, which leaves Right(6) =
                ' "Sample". With no line feed, InStr returns 0 and the whole title is kept.
                mTitle = GetChartTitle((TChart1))
                ' remove the legend part of the title - make right with length of mytitle less first line(heading)
                i = InStr(mTitle, Chr(10))
                mTitle = Strings.Right(mTitle, Len(mTitle) - i)

            Else
                mTitle = "PVT Analysis - Carbon Number Distribution"

            End If


            ' Same Y caption rule that FormLoad_Routine uses for the chart's left axis.
            If mPlotCumulativeAmounts Then
                YTitle = "Cumulative Volume %"
            ElseIf grPVTAmountUnit = False Then
                YTitle = "Amount / mole"
            Else
                YTitle = "Amount / g"
            End If

            ' Write heading

            iSheet = 1
            iChtNo = 1

            ' Row 1, column A holds the underlined heading; the series blocks start at row 3.
            XLsheet.Cells(iSheet, iChtNo).value = mTitle & " Output"
            XLsheet.Cells(iSheet, iChtNo).Font.Bold = True
            XLsheet.Cells(iSheet, iChtNo).Font.Underline = 2
            XLsheet.Cells(iSheet, iChtNo).Font.Size = 11


            ' Write carbon number amounts to spreadsheet and add
            ' data series to the chart.
            iSheet = iSheet + 2

            ' iSheet goes up by one inside the loop and back down at its end, so every series
            ' shares the same rows: title at row 3, column headers at row 4, values from row 5.
            ' iChtNo moves two columns per series, so series 0 uses A:B and series 1 uses C:D.
            For j = 0 To TChart1.Series.Count - 1

                With XLsheet.Range(XLsheet.Cells(iSheet, iChtNo), XLsheet.Cells(iSheet, iChtNo + 1))
                    .HorizontalAlignment = Excel.Constants.xlCenter
                    .MergeCells = True
                End With

                XLsheet.Cells(iSheet, iChtNo).value = TChart1.Series(j).Title & " Components"
                XLsheet.Cells(iSheet, iChtNo).Font.Bold = True
                XLsheet.Cells(iSheet, iChtNo).Font.Color = QBColor(1)
                XLsheet.Cells(iSheet, iChtNo).ColumnWidth = 15
                iSheet = iSheet + 1

                XLsheet.Cells(iSheet, iChtNo).value = "Numbers"
                XLsheet.Cells(iSheet, iChtNo).Font.Bold = True
                XLsheet.Cells(iSheet, iChtNo).Font.Color = QBColor(1)
                XLsheet.Cells(iSheet, iChtNo).ColumnWidth = 15

                XLsheet.Cells(iSheet, iChtNo + 1).value = YTitle
                XLsheet.Cells(iSheet, iChtNo + 1).Font.Bold = True
                XLsheet.Cells(iSheet, iChtNo + 1).Font.Color = QBColor(1)
                XLsheet.Cells(iSheet, iChtNo + 1).ColumnWidth = 15

                For r = 0 To TChart1.Series(j).Count - 1

                    ' Point r goes to row r + 1 + iSheet, and iSheet is the header row 4 here, so
                    ' the first point lands in row 5.
                    XLsheet.Cells(r + 1 + iSheet, iChtNo).value = TChart1.Series(j).XValues.Value(r)

                    XLsheet.Cells(r + 1 + iSheet, iChtNo + 1).value = TChart1.Series(j).YValues.Value(r)

                Next r

                iChtNo = iChtNo + 2

                ' Adds one Excel series per TeeChart series so that SeriesCollection(j + 1) exists
                ' for the second loop, which replaces its source with the real data ranges.
                NewChart.SeriesCollection.add(Source:=XLsheet.Range("a4:a4"))

                iSheet = iSheet - 1

            Next j

            ' run it again to put values in - makes sure array is fully
            ' populated

            iChtNo = 1
            ' After the first loop iSheet is back at 3, so this makes it the header row 4 and the
            ' data ranges start at row 5.
            iSheet = iSheet + 1
            For j = 0 To TChart1.Series.Count - 1

                ' Dynamically loops through X and Y axis data from TChart and inputs to excel.

                r = TChart1.Series(j).Count
                ' R1C1 reference to this series' X column: for 10 points in column 1 it reads
                ' =<sheet name>!R5C1:R14C1. The Y reference below uses the next column. mMinX and
                ' mMinY only hold these strings.
                mMinX = "=" & XLsheet.Name & "!R" & iSheet + 1 & "C" & VB6.Format(iChtNo, "") & _
                ":R" & VB6.Format(r + iSheet, "") & "C" & VB6.Format(iChtNo, "") 'Address of X values
                NewChart.SeriesCollection(j + 1).XValues = mMinX

                mMinY = "=" & XLsheet.Name & "!R" & iSheet + 1 & "C" & VB6.Format(iChtNo + 1, "") & _
                ":R" & VB6.Format(r + iSheet, "") & "C" & VB6.Format(iChtNo + 1, "")
                ' address of Y values
                NewChart.SeriesCollection(j + 1).Values = mMinY
                NewChart.SeriesCollection(j + 1).Name = TChart1.Series(j).Title
                ' TeeChart colours are converted to OLE colour values, the form that Excel's Color
                ' properties take.
                NewChart.SeriesCollection(j + 1).Border.Color = System.Drawing.ColorTranslator.ToOle(TChart1.Series(j).Color)

                ' Line series keep their pen style, mapped through GetLineStyle. Any other series
                ' is treated as a Points series and drawn as markers only: its border is turned
                ' off, and the markers take the pointer pen colour, size 10 and the pointer style
                ' mapped through GetMarkStyle.
                If TypeOf TChart1.Series(j) Is Steema.TeeChart.Styles.Line Then
                    Dim currentSeries As Steema.TeeChart.Styles.Line
                    Dim excel2007xlchartstyle As Integer
                    currentSeries = TChart1.Series(j)
                    excel2007xlchartstyle = currentSeries.LinePen.Style
                    GetLineStyle(excel2007xlchartstyle)
                    NewChart.SeriesCollection(j + 1).Border.LineStyle = excel2007xlchartstyle
                Else
                    Dim currentSeries As Steema.TeeChart.Styles.Points
                    Dim excel2007xlchartstyle As Integer
                    Dim XLSeries4 As Object
                    currentSeries = TChart1.Series(j)
                    excel2007xlchartstyle = currentSeries.Pointer.Style
                    GetMarkStyle(excel2007xlchartstyle)
                    XLSeries4 = NewChart.SeriesCollection(j + 1)
                    XLSeries4.Border.LineStyle = Excel.Constants.xlNone
                    XLSeries4.MarkerBackgroundColorIndex = Excel.Constants.xlNone
                    XLSeries4.MarkerForegroundColor = System.Drawing.ColorTranslator.ToOle(currentSeries.Pointer.Pen.Color)
                    XLSeries4.MarkerStyle = excel2007xlchartstyle
                    XLSeries4.Smooth = True
                    XLSeries4.MarkerSize = 10
                    XLSeries4.Shadow = False
                    XLSeries4 = Nothing
                End If

                iChtNo = iChtNo + 2

            Next j

            ' Axes(2) is the axis the code below treats as the Y axis; its gridlines are turned
            ' off.
            XLAxis = NewChart.Axes(2)

            XLAxis.HasMajorGridlines = False
            XLAxis.HasMinorGridlines = False

            XLAxis = Nothing

            ' Adjust axis - X FIRST!
            dblMinY = TChart1.Axes.Bottom.Minimum
            dblMaxY = TChart1.Axes.Bottom.Maximum

            ' The Excel X axis copies the minimum, maximum and increment that FormActivate_Routine
            ' computed for the TeeChart bottom axis; dblMinY and dblMaxY are reused for the X
            ' values.
            XLAxis = NewChart.Axes(1)
            XLAxis.MinimumScale = dblMinY
            XLAxis.MaximumScale = dblMaxY
            XLAxis.ScaleType = -4132
            ' The step and the tick label format follow the TeeChart axis. The format is
            ' upper-cased, so "0.00e-00" arrives as "0.00E-00".
            XLAxis.MajorUnit = TChart1.Axes.Bottom.Increment

            ' set up format of X Axis tick labels
            XLAxis.TickLabels.NumberFormat = UCase(TChart1.Axes.Bottom.Labels.ValueFormat)
            XLAxis.MajorTickMark = 2

            XLAxis = Nothing

            ' now the Y Axis
            dblMinY = TChart1.Axes.Left.Minimum
            dblMaxY = TChart1.Axes.Left.Maximum

            ' The Y axis gets the same treatment from the TeeChart left axis.
            XLAxis = NewChart.Axes(2)
            XLAxis.MinimumScale = dblMinY
            XLAxis.MaximumScale = dblMaxY

            XLAxis.MajorUnit = TChart1.Axes.Left.Increment
            XLAxis.ScaleType = -4132
            ' set up format of Y Axis tick labels
            XLAxis.TickLabels.NumberFormat = UCase(TChart1.Axes.Left.Labels.ValueFormat)

            XLAxis.MajorTickMark = 2

            XLAxis = Nothing

            'set the chart title
            NewChart.HasTitle = True
            'characters with caption
            NewChart.ChartTitle.Characters.Text = mTitle

            ' bottom axis title
            NewChart.Axes(1, 1).HasTitle = True
            ' The axis titles are copied from the TeeChart captions set in FormLoad_Routine.
            NewChart.Axes(1, 1).AxisTitle.Characters.Text = TChart1.Axes.Bottom.Title.Caption

            ' left axis title
            NewChart.Axes(2, 1).HasTitle = True
            NewChart.Axes(2, 1).AxisTitle.Characters.Text = TChart1.Axes.Left.Title.Caption

            With NewChart.ChartTitle.Font
                .Name = "Arial"
                .FontStyle = "Bold"
                .Size = 20
                .Strikethrough = False
                .Superscript = False
                .Subscript = False
                .OutlineFont = False
                .Shadow = False
                .Underline = Excel.XlUnderlineStyle.xlUnderlineStyleNone
                .ColorIndex = Excel.Constants.xlAutomatic
                .Background = Excel.Constants.xlAutomatic
            End With


            ' Gives a white plot area with no border and a continuous border round the whole chart
            ' area.
            NewChart.PlotArea.Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)
            NewChart.PlotArea.Border.LineStyle = Excel.Constants.xlNone
            NewChart.ChartArea.Border.LineStyle = Excel.XlLineStyle.xlContinuous
            NewChart.Deselect()

            ' UserControl hands the instance over to the user, so Excel stays open with the new
            ' workbook after this method's references are released.
            XLApp.Visible = True
            XLApp.UserControl = True

        End If


writeToExcel_End:
        ' Reached after success, when Excel could not be obtained, and through GoTo after the
        ' error handler, so the wait cursor is restored on each path.
        Me.Cursor = Cursors.Default

        Exit Sub

writeToExcel_Error:

        MsgBox("Unable to export results to excel because of the error: " + Chr(13) + Chr(10) + ErrorToString(), MsgBoxStyle.Exclamation)

        ' An instance this method started is quit with alerts off, so the unsaved workbook raises
        ' no save prompt. An existing instance is just made visible.
        If ExcelStarted Then
            XLApp.DisplayAlerts = False
            XLApp.Quit()
        Else
            XLApp.Visible = True
        End If

        GoTo writeToExcel_End


    End Sub
    ''' <summary>
    ''' Empties the chart and disables the buttons and toolbar that need data. FormActivate_Routine
    ''' calls it when the last series has been deleted.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        TChart1.Series.Clear()
        TChart1.Axes.Left.Title.Caption = ""
        TChart1.Axes.Bottom.Title.Caption = ""
        TChart1.Header.Text = ""
        TChart1.Axes.Visible = False
        TChart1.Walls.Visible = False

        cmdOptions.Enabled = False
        cmdPrint.Enabled = False
        cmdCopy.Enabled = False
        cmdWriteToExcel.Enabled = False
        TeeCommander1.Enabled = False

    End Sub
    ''' <summary>
    ''' Opens the legend form modally, then runs FormActivate_Routine, which reads cmdLegendPressed
    ''' and DeletedPlot to remove a deleted series or, if none was deleted, to return early.
    ''' </summary>
    Private Sub cmdOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOptions.Click

        ' global variable - who is calling the legend form
        gCalledOptFrom = Me
        cmdLegendPressed = True
        frmPhEnvLegend.ShowDialog()

        FormActivate_Routine()

    End Sub
    ''' <summary>
    ''' FormLoad_Routine runs here, after InitializeComponent has created TChart1, so the series
    ''' exist before the Load event calls FormActivate_Routine to set the axes.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

        FormLoad_Routine()

    End Sub
    ''' <summary>
    ''' Builds the series from the shared PVTLab arrays and records the raw data limits in the
    ''' TeeChart axes for FormActivate_Routine to round. The calculated SCN line is always added.
    ''' The experimental SCN, calculated n-paraffin and experimental n-paraffin series are added
    ''' only when their counts are positive, the paraffin ones only when the units match, and each
    ''' one adds one to mSetNo. Each array is read from index 1 up to its count.
    ''' </summary>
    Private Sub FormLoad_Routine()

        ' This is the form load sub routine for the carbon number plot form

        Dim SnxtColor As System.Drawing.Color
        Dim YaldColor As System.Drawing.Color
        Dim XaldColor As System.Drawing.Color
        Dim PnxtColor As System.Drawing.Color


        Dim i As Integer
        Dim Limits_Set As Boolean


        'enable the error handling
        On Error GoTo Formload_Error

        Me.Cursor = Cursors.WaitCursor

        XaldColor = System.Drawing.Color.Blue
        YaldColor = System.Drawing.Color.Black
        PnxtColor = System.Drawing.Color.Red
        SnxtColor = System.Drawing.Color.Purple


        'Point chart to form
        TeeCommander1.Chart = TChart1

        ' Automatic scaling is off, so the limits assigned here and in FormActivate_Routine are
        ' the ones the chart uses.
        TChart1.Axes.Bottom.AutomaticMaximum = False
        TChart1.Axes.Bottom.AutomaticMinimum = False
        TChart1.Axes.Left.AutomaticMaximum = False
        TChart1.Axes.Left.AutomaticMinimum = False

        ' Initialise data set number for TChart
        mSetNo = 1 ' independent data set for TChart; may have more than one series

        Dim currentSCNSeries As Steema.TeeChart.Styles.Line
        Dim currentParaFSeries As Steema.TeeChart.Styles.Line
        Dim currentParaFExpSeries As Steema.TeeChart.Styles.Points
        Dim currentSCNExpSeries As Steema.TeeChart.Styles.Points

        'SCN Plot of calculated data

        currentSCNSeries = New Steema.TeeChart.Styles.Line

        'Add the series to the chart
        TChart1.Series.Add(currentSCNSeries)

        'Define the calculated series
        currentSCNSeries.Title = "SCN Calculated"
        currentSCNSeries.Color = XaldColor
        currentSCNSeries.LinePen.Width = 2


        ' The Y caption is cumulative volume when cumulative amounts are plotted; otherwise it is
        ' moles or grams, chosen by grPVTAmountUnit.
        If mPlotCumulativeAmounts Then
            TChart1.Axes.Left.Title.Caption = "Cumulative Volume %"
        ElseIf grPVTAmountUnit = False Then
            TChart1.Axes.Left.Title.Caption = "Amount / mole"
        Else
            TChart1.Axes.Left.Title.Caption = "Amount / g"
        End If

        For i = 1 To grMaxCalcSCNPoints
            ' Points with a zero X or Y are plotted but are left out of the axis limits.
            If grPVTSCNCalcXaxisData(i) = 0 Or grPVTSCNCalcYaxisData(i) = 0 Then
                currentSCNSeries.Add(grPVTSCNCalcXaxisData(i), grPVTSCNCalcYaxisData(i))
            Else

                ' The first non-zero point sets both limits to its own value. The order of the two
                ' assignments depends on the current minimum, so Maximum is never set below
                ' Minimum, nor Minimum above Maximum, at any step. Later points only widen the
                ' limits.
                If Not Limits_Set Then
                    If grPVTSCNCalcYaxisData(i) >= TChart1.Axes.Left.Minimum Then
                        TChart1.Axes.Left.Maximum = grPVTSCNCalcYaxisData(i)
                        TChart1.Axes.Left.Minimum = grPVTSCNCalcYaxisData(i)
                    Else
                        TChart1.Axes.Left.Minimum = grPVTSCNCalcYaxisData(i)
                        TChart1.Axes.Left.Maximum = grPVTSCNCalcYaxisData(i)
                    End If
                    If grPVTSCNCalcXaxisData(i) >= TChart1.Axes.Bottom.Minimum Then
                        TChart1.Axes.Bottom.Maximum = grPVTSCNCalcXaxisData(i)
                        TChart1.Axes.Bottom.Minimum = grPVTSCNCalcXaxisData(i)
                    Else
                        TChart1.Axes.Bottom.Minimum = grPVTSCNCalcXaxisData(i)
                        TChart1.Axes.Bottom.Maximum = grPVTSCNCalcXaxisData(i)
                    End If

                    Limits_Set = True
                End If

                currentSCNSeries.Add(grPVTSCNCalcXaxisData(i), grPVTSCNCalcYaxisData(i))

                If grPVTSCNCalcYaxisData(i) > TChart1.Axes.Left.Maximum Then
                    TChart1.Axes.Left.Maximum = grPVTSCNCalcYaxisData(i)
                End If

                If grPVTSCNCalcYaxisData(i) < TChart1.Axes.Left.Minimum Then
                    TChart1.Axes.Left.Minimum = grPVTSCNCalcYaxisData(i)
                End If

                If grPVTSCNCalcXaxisData(i) > TChart1.Axes.Bottom.Maximum Then
                    TChart1.Axes.Bottom.Maximum = grPVTSCNCalcXaxisData(i)
                End If

                If grPVTSCNCalcXaxisData(i) < TChart1.Axes.Bottom.Minimum Then
                    TChart1.Axes.Bottom.Minimum = grPVTSCNCalcXaxisData(i)
                End If

            End If
        Next i

        'SCN Plot of experimental data

        If grNoExpSCN > 0 Then

            ' The experimental and paraffin loops only widen whatever limits the calculated SCN
            ' loop left; they never reset them from a first point.
            mSetNo = mSetNo + 1

            currentSCNExpSeries = New Steema.TeeChart.Styles.Points()

            'Add the series to the chart
            TChart1.Series.Add(currentSCNExpSeries)

            'Define the experimental series
            currentSCNExpSeries.Title = "SCN Experimental"
            currentSCNExpSeries.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Cross
            currentSCNExpSeries.Pointer.Pen.Color = PnxtColor
            currentSCNExpSeries.Pointer.HorizSize = 3
            currentSCNExpSeries.Pointer.VertSize = 3

            For i = 1 To grNoExpSCN

                If grPVTSCNExpXaxisData(i) = 0 Or grPVTSCNExpYaxisData(i) = 0 Then
                    currentSCNExpSeries.Add(grPVTSCNExpXaxisData(i), grPVTSCNExpYaxisData(i))
                Else

                    currentSCNExpSeries.Add(grPVTSCNExpXaxisData(i), grPVTSCNExpYaxisData(i))

                    If grPVTSCNExpYaxisData(i) > TChart1.Axes.Left.Maximum Then
                        TChart1.Axes.Left.Maximum = grPVTSCNExpYaxisData(i)
                    End If

                    If grPVTSCNExpYaxisData(i) < TChart1.Axes.Left.Minimum Then
                        TChart1.Axes.Left.Minimum = grPVTSCNExpYaxisData(i)
                    End If
                    ' Must take note of non-normalised data where low carbon number can go higher than 100
                    If grPVTSCNExpXaxisData(i) > TChart1.Axes.Bottom.Maximum AndAlso _
                       mPlotCumulativeAmounts = True AndAlso grPVTSCNExpXaxisData(i) < 200 Then
                        ' Reached only when cumulative amounts are plotted and X is below 200; in
                        ' every other case experimental SCN X values leave the bottom axis maximum
                        ' unchanged.
                        TChart1.Axes.Bottom.Maximum = grPVTSCNExpXaxisData(i)
                    End If

                    If grPVTSCNExpXaxisData(i) < TChart1.Axes.Bottom.Minimum Then
                        TChart1.Axes.Bottom.Minimum = grPVTSCNExpXaxisData(i)
                    End If

                End If
            Next i
        End If

        ' The n-paraffin series are drawn when grPVTParaFraction is set, or when the paraffin
        ' amount unit equals the SCN amount unit. Otherwise both paraffin series are skipped and
        ' mSetNo is not raised for them.
        Dim ParaUnitsConsistent As Boolean


        'n-paraffin plot of calculated data

        If grPVTParaFraction = True Then
            ParaUnitsConsistent = True
        Else
            If grPVTAmountUnit = grPVTAmountUnitParaf Then
                ParaUnitsConsistent = True
            Else
                ParaUnitsConsistent = False
            End If
        End If

        If ParaUnitsConsistent Then
            If grMaxCalcParafPoints > 0 Then

                mSetNo = mSetNo + 1

                currentParaFSeries = New Steema.TeeChart.Styles.Line()

                'Add the series to the chart
                TChart1.Series.Add(currentParaFSeries)

                'Define the calculated series
                currentParaFSeries.Color = YaldColor
                currentParaFSeries.Title = "n-Paraffin Calculated"
                currentParaFSeries.LinePen.Width = 2

                For i = 1 To grMaxCalcParafPoints

                    If grPVTParafCalcXaxisData(i) = 0 Or grPVTParafCalcYaxisData(i) = 0 Then

                        currentParaFSeries.Add(grPVTParafCalcXaxisData(i), grPVTParafCalcYaxisData(i))
                    Else

                        currentParaFSeries.Add(grPVTParafCalcXaxisData(i), grPVTParafCalcYaxisData(i))

                        If grPVTParafCalcYaxisData(i) > TChart1.Axes.Left.Maximum Then
                            TChart1.Axes.Left.Maximum = grPVTParafCalcYaxisData(i)
                        End If

                        If grPVTParafCalcYaxisData(i) < TChart1.Axes.Left.Minimum Then
                            TChart1.Axes.Left.Minimum = grPVTParafCalcYaxisData(i)
                        End If
                        If grPVTParafCalcXaxisData(i) > TChart1.Axes.Bottom.Maximum Then
                            TChart1.Axes.Bottom.Maximum = grPVTParafCalcXaxisData(i)
                        End If

                        If grPVTParafCalcXaxisData(i) < TChart1.Axes.Bottom.Minimum Then
                            TChart1.Axes.Bottom.Minimum = grPVTParafCalcXaxisData(i)
                        End If
                    End If
                Next i

            End If

            If grNoExpParaf > 0 Then

                mSetNo = mSetNo + 1

                currentParaFExpSeries = New Steema.TeeChart.Styles.Points()

                'Add the series to the chart
                TChart1.Series.Add(currentParaFExpSeries)

                'Define the experimental series
                currentParaFExpSeries.Title = "n-Paraffin Experimental"
                currentParaFExpSeries.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.DiagCross
                currentParaFExpSeries.Pointer.Pen.Color = SnxtColor
                currentParaFExpSeries.Pointer.HorizSize = 3
                currentParaFExpSeries.Pointer.VertSize = 3

                For i = 1 To grNoExpParaf

                    If grPVTParafExpXaxisData(i) = 0 Or grPVTParafExpYaxisData(i) = 0 Then
                        currentParaFExpSeries.Add(grPVTParafExpXaxisData(i), grPVTParafExpYaxisData(i))
                    Else

                        currentParaFExpSeries.Add(grPVTParafExpXaxisData(i), grPVTParafExpYaxisData(i))

                        If grPVTParafExpYaxisData(i) > TChart1.Axes.Left.Maximum Then
                            TChart1.Axes.Left.Maximum = grPVTParafExpYaxisData(i)
                        End If

                        If grPVTParafExpYaxisData(i) < TChart1.Axes.Left.Minimum Then
                            TChart1.Axes.Left.Minimum = grPVTParafExpYaxisData(i)
                        End If

                        If grPVTParafExpXaxisData(i) > TChart1.Axes.Bottom.Maximum Then
                            TChart1.Axes.Bottom.Maximum = grPVTParafExpXaxisData(i)
                        End If

                        If grPVTParafExpXaxisData(i) < TChart1.Axes.Bottom.Minimum Then
                            TChart1.Axes.Bottom.Minimum = grPVTParafExpXaxisData(i)
                        End If

                    End If

                Next i

            End If

        End If

        ' The editor is bound to this chart and attached to the commander toolbar; its options
        ' array holds a single value.
        TeeEditor1.Chart = TChart1

        TeeCommander1.Editor = TeeEditor1

        TeeEditor1.Options = New Steema.TeeChart.Editors.ChartEditorOptions() {CType(4, Steema.TeeChart.Editors.ChartEditorOptions)}

        Me.Cursor = Cursors.Default

Formload_End:
        Exit Sub

' Any error while building shows the message and calls cmdClose_Click, which releases the shared
' PVTLab data and closes the form.
Formload_Error:
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description + Chr(13) + "Graph data will be destroyed.")
        cmdClose_Click(cmdClose, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Runs the first scaling pass. cmdLegendPressed is still False here, so the full limit
    ''' calculation runs.
    ''' </summary>
    Private Sub frmPVTGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FormActivate_Routine()

    End Sub

    ''' <summary>
    ''' Turns the raw limits held in the TeeChart axes into rounded limits, steps, label formats and
    ''' custom labels. After the legend dialog it first handles a deletion, where DeletedPlot is a
    ''' 1-based series number and 0 means none. Finally it sets the legend's TopLeftPos to 50 minus
    ''' 1.4 per set: 48.6 for one set and 44.4 for four.
    ''' </summary>
    Public Sub FormActivate_Routine()


        ' This the form activate sub routine


        Dim i, j As Integer
        Dim xdivisions As Double
        Dim mMinY As String
        Dim mMaxY As String
        Dim mMinX As String
        Dim mMaxX As String
        Dim mLabelFormatY, mLabelFormatX As String
        Dim mDefaultincr As Double
        Dim Limits_Set As Boolean

        'enable the error handling
        On Error GoTo ActivatePVT_error

        mMinY = ""      ' default values for limits
        mMaxY = ""
        mMinX = ""
        mMaxX = ""      ' default values for limits
        mLabelFormatY = ""
        mLabelFormatX = ""


        ' Exit sub immediately if Cancel or close of legend form occurred
        If cmdLegendPressed = True Then
            ' When cmd pressed TEMPORARILY set back to false to avoid problems...
            If DeletedPlot = 0 Then
                ' No deletion: the flag is reset and the chart is left as it is, without
                ' rescaling.
                cmdLegendPressed = False
                Exit Sub
            Else
                ' Remove deleted series from TChart TEMPORARILY. Then reset
                TChart1.Series.Remove(TChart1.Series(DeletedPlot - 1)) ' Collection starts at zero!
                ' DeletedPlot goes back to 0 once its series is removed, so a later call does not
                ' remove another series.
                DeletedPlot = 0

                ' Determine amount of sets left on chart. Only hide selection if all sets deleted.
                mSetNo = mSetNo - 1

                ' When the last set is gone, the chart is cleared, the legend form is disposed and
                ' scaling is skipped.
                If mSetNo = 0 Then

                    cmdClear_Click(cmdClear, New System.EventArgs())
                    frmPhEnvLegend.Dispose()
                    Exit Sub
                End If

                ' Recomputes the limits from scratch over the remaining series, skipping points
                ' with a zero X or Y and using the same first-point and widening rules as
                ' FormLoad_Routine. Unlike FormLoad_Routine, experimental SCN X values here widen
                ' the bottom axis without the cumulative and below-200 condition.
                For j = 0 To TChart1.Series.Count - 1

                    For i = 0 To TChart1.Series(j).Count - 1

                        If TChart1.Series(j).XValues.Value(i) <> 0 And TChart1.Series(j).YValues.Value(i) <> 0 Then
                            ' Current point not equal to zero :: see if limits need to be reset
                            If Not Limits_Set Then
                                If TChart1.Series(j).XValues.Value(i) >= TChart1.Axes.Bottom.Minimum Then
                                    TChart1.Axes.Bottom.Maximum = TChart1.Series(j).XValues.Value(i)
                                    TChart1.Axes.Bottom.Minimum = TChart1.Series(j).XValues.Value(i)
                                Else
                                    TChart1.Axes.Bottom.Minimum = TChart1.Series(j).XValues.Value(i)
                                    TChart1.Axes.Bottom.Maximum = TChart1.Series(j).XValues.Value(i)
                                End If
                                If TChart1.Series(j).YValues.Value(i) >= TChart1.Axes.Left.Minimum Then
                                    TChart1.Axes.Left.Maximum = TChart1.Series(j).YValues.Value(i)
                                    TChart1.Axes.Left.Minimum = TChart1.Series(j).YValues.Value(i)
                                Else
                                    TChart1.Axes.Left.Minimum = TChart1.Series(j).YValues.Value(i)
                                    TChart1.Axes.Left.Maximum = TChart1.Series(j).YValues.Value(i)
                                End If
                                Limits_Set = True
                            End If

                            If TChart1.Series(j).XValues.Value(i) > TChart1.Axes.Bottom.Maximum Then
                                TChart1.Axes.Bottom.Maximum = TChart1.Series(j).XValues.Value(i)
                            End If

                            If TChart1.Series(j).XValues.Value(i) < TChart1.Axes.Bottom.Minimum Then
                                TChart1.Axes.Bottom.Minimum = TChart1.Series(j).XValues.Value(i)
                            End If

                            If TChart1.Series(j).YValues.Value(i) > TChart1.Axes.Left.Maximum Then
                                TChart1.Axes.Left.Maximum = TChart1.Series(j).YValues.Value(i)
                            End If

                            If TChart1.Series(j).YValues.Value(i) < TChart1.Axes.Left.Minimum Then
                                TChart1.Axes.Left.Minimum = TChart1.Series(j).YValues.Value(i)
                            End If
                        End If

                    Next i
                Next j
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' The raw bottom-axis limits go through GetXAxisLimits and come back rounded, with a step
        ' and a label format.
        GetXAxisLimits(CStr(TChart1.Axes.Bottom.Minimum), CStr(TChart1.Axes.Bottom.Maximum), mMinX, mMaxX, mDefaultincr, mLabelFormatX)

        ' The assignment order again keeps Minimum at or below Maximum at each step: if the new
        ' maximum is at least the current minimum, it is set first.
        If CDbl(mMaxX) >= TChart1.Axes.Bottom.Minimum Then
            TChart1.Axes.Bottom.Maximum = MF_CDbl(mMaxX)
            TChart1.Axes.Bottom.Minimum = MF_CDbl(mMinX)
        Else
            TChart1.Axes.Bottom.Minimum = MF_CDbl(mMinX)
            TChart1.Axes.Bottom.Maximum = MF_CDbl(mMaxX)
        End If

        ' add labels if the number of divisions less that 20
        TChart1.Axes.Bottom.Increment = mDefaultincr
        TChart1.Axes.Bottom.Labels.ValueFormat = mLabelFormatX
        ' With a non-zero step and at most 20 divisions, TeeChart's automatic labels are replaced
        ' by one label per step from minimum to maximum, formatted with the returned format. For
        ' example, 0 to 45 by 5 gives 9 divisions and labels 0, 5, ..., 45.
        If mDefaultincr <> 0 Then
            Dim nofdivisions As Integer = CInt(Math.Round((CDbl(mMaxX) - CDbl(mMinX)) / mDefaultincr))
            If nofdivisions <= 20 Then
                TChart1.Axes.Bottom.Labels.Items.Clear()

                For xdivisions = TChart1.Axes.Bottom.Minimum To TChart1.Axes.Bottom.Maximum Step mDefaultincr
                    TChart1.Axes.Bottom.Labels.Items.Add(xdivisions, VB6.Format(xdivisions, mLabelFormatX))
                Next
            End If
        End If

        ' Y axis

        Application.DoEvents()

        ' The Y axis repeats the same steps with GetYAxisLimits.
        GetYAxisLimits(CStr(TChart1.Axes.Left.Minimum), CStr(TChart1.Axes.Left.Maximum), mMinY, mMaxY, mDefaultincr, mLabelFormatY)

        If CDbl(mMaxY) >= TChart1.Axes.Left.Minimum Then
            TChart1.Axes.Left.Maximum = MF_CDbl(mMaxY)
            TChart1.Axes.Left.Minimum = MF_CDbl(mMinY)
        Else
            TChart1.Axes.Left.Minimum = MF_CDbl(mMinY)
            TChart1.Axes.Left.Maximum = MF_CDbl(mMaxY)
        End If

        ' add labels if the number of divisions less that 20
        TChart1.Axes.Left.Increment = mDefaultincr
        TChart1.Axes.Left.Labels.ValueFormat = mLabelFormatY

        ' Zero offsets make the left axis end exactly at the computed limits.
        TChart1.Axes.Left.MinimumOffset = 0
        TChart1.Axes.Left.MaximumOffset = 0

        If mDefaultincr <> 0 Then
            Dim nofdivisions As Integer = CInt(Math.Round((CDbl(mMaxY) - CDbl(mMinY)) / mDefaultincr))
            If nofdivisions <= 20 Then
                TChart1.Axes.Left.Labels.Items.Clear()

                For xdivisions = TChart1.Axes.Left.Minimum To TChart1.Axes.Left.Maximum Step mDefaultincr
                    TChart1.Axes.Left.Labels.Items.Add(xdivisions, VB6.Format(xdivisions, mLabelFormatY))
                Next
            End If
        End If

        ' Modify TOPLEFTPOS so as to always leave room for the legend

        TChart1.Legend.TopLeftPos = 50 - mSetNo * 1.4

        Me.Cursor = Cursors.Default

ActivatePVT_end:
        Exit Sub

ActivatePVT_error:
        ' Occurs on first loading form.
        Me.Cursor = Cursors.Default
        ' Shows the error and calls cmdClose_Click, which releases the shared PVTLab data and
        ' closes the form.
        MsgBox(Err.Description + Chr(13) + "Existing Graph data will be destroyed")
        cmdClose_Click(cmdClose, New System.EventArgs())
    End Sub


End Class
