' Draws asphaltene precipitation curves on a TeeChart and can export them to Excel, with one line
' series for each calculated temperature plus optional experimental point series. The calculate
' button runs MFASPHC into the shared gr* arrays and sets ButtonPressed. FormActivate_Routine then
' turns that shared state into a new or updated series, rescales both axes through
' GetXAxisLimitsAsp and GetYAxisLimits, and enables the toolbar. The arrays TValPlot, TUnitPlot,
' TLegendPlot and ctr_asphaltenePCurvepoints are indexed 1 to mSetNo and stay aligned with chart
' series 0 to mSetNo - 1, so deletions and clears must shift or reset them together. Closing
' normally only hides the form, so plots survive until cleared.
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Office.Interop
Imports VB = Microsoft.VisualBasic
Friend Class frmAsphaltenePrecipitationCurve
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Plot number, counted from 1, of the experimental point series; its chart series index is
	''' mExpSetNo - 1.
	''' </summary>
	Public mExpSetNo As Integer
    ''' <summary>
    ''' Number of plots on the chart: entries 1 to mSetNo of the per-plot arrays are live, and a
    ''' plot's series index is its number minus 1.
    ''' </summary>
    Private mSetNo As Integer
    ''' <summary>
    ''' Set when the Options dialog is opened, so FormActivate_Routine can return without redrawing
    ''' when that dialog deleted nothing.
    ''' </summary>
    Private cmdLegendPressed As Boolean
    ''' <summary>
    ''' Set by the units button; while it is set, adding an experimental series reuses the current
    ''' mSetNo instead of incrementing it.
    ''' </summary>
    Private cmdAsphalteneUnitsPressed As Boolean
    ''' <summary>
    ''' Size of the per-plot arrays; the plot count itself is capped at 50 before any series is
    ''' added.
    ''' </summary>
    Const MAXPLOTS As Integer = 500

    Const mDefaultUnits As Integer = 3
    ''' <summary>
    ''' Values for the shared ButtonPressed flag: RND means the last result is already drawn,
    ''' EXP_POINTS means experimental data was entered, PLOT means a calculated curve or a redraw is
    ''' pending.
    ''' </summary>
    Const RND As Integer = 4, EXP_POINTS As Integer = 5, PLOT As Integer = 7
    Const mdefaultNull As String = vbNullString
    ''' <summary>
    ''' Temperature value, temperature unit and legend text for each plot, indexed by plot number
    ''' from 1; experimental plots leave the value and unit empty.
    ''' </summary>
    Dim TValPlot(MAXPLOTS) As String
    Dim TUnitPlot(MAXPLOTS) As String
    Dim TLegendPlot(MAXPLOTS) As String
    Dim mBottomTitle As String

    ''' <summary>
    ''' Series that is currently receiving experimental points or a new calculated curve; it is
    ''' reassigned on each add.
    ''' </summary>
    Private mExpPointSeries As Steema.TeeChart.Styles.Points
    Private mLineSeries As Steema.TeeChart.Styles.Line

	Private Sub frmAsphaltenePrecipitationCurve_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
	End Sub
	
	''' <summary>
	''' Unless ClearOptionSelected is set, closing becomes a hide and is cancelled, so the plots and
	''' arrays persist for the next showing; when it is set, only the plot count is reset and the
	''' form really closes.
	''' </summary>
	Private Sub frmAsphaltenePrecipitationCurve_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
			If ClearOptionSelected Then
                mSetNo = 0
			Else
                cmdClose_Click(cmdClose, New System.EventArgs())
                e.Cancel = True
			End If
			
	End Sub

    Private Sub cmdAddData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddData.Click
        gCalledFrom = Me
        ' Clearing the units flag means an experimental series added from this dialog takes a new
        ' plot number.
        cmdAsphalteneUnitsPressed = False
        ' Disposing first makes My.Forms build a fresh dialog instance, so nothing from a previous
        ' entry carries over. The redraw afterwards acts on whatever ButtonPressed and the
        ' experimental arrays hold when the dialog closes.
        My.Forms.frmAddExpGraphData.Dispose()
        My.Forms.frmAddExpGraphData.ShowDialog()
        FormActivate_Routine()
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' Clearing the units flag here means the next experimental add after reopening counts as a
        ' new plot.
        cmdAsphalteneUnitsPressed = False
        HideForm(Me)
    End Sub

    Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click
        TChart1.Export.Image.Metafile.CopyToClipboard()
    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click

        TChart1.Printer.Preview()

    End Sub
    ''' <summary>
    ''' Rebuilds the chart in a new Excel workbook. Every series is written as an X/Y column pair on
    ''' the first sheet, then a smooth-line scatter chart is added whose series point at those
    ''' columns. Colours, line or marker styles, axis scales, number formats and grid settings are
    ''' copied from TChart1.
    ''' </summary>
    Private Sub cmdWriteToExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWriteToExcel.Click

        Dim iCountSeries As Integer
        Dim j As Integer, SeriesCount As Integer
        Dim l As Integer, ChartTitle As String = ""
        Dim pointer As Integer
        Dim ExcelStarted As Boolean = False
        Dim XLaxisMax As Double, XLaxisMin As Double
        Dim DataSeriesRange As String
        Dim NoOfPoints As Integer

        Dim objExcel As Object = Nothing

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Errors are ignored only while attaching to or starting Excel, and Err.Number is checked
        ' by hand below.
        On Error Resume Next

        Err.Clear()
        ' Attach to an Excel that is already running. Only if that fails is a new one started, and
        ' ExcelStarted records that this routine owns it.
        objExcel = VB.GetObject(, "Excel.Application")
        If Not Err.Number = 0 Then
            Err.Clear() 'Clear the error.
            objExcel = VB.CreateObject("Excel.Application") 'Start Excel
            ExcelStarted = True 'An instance of Excel was started by our application
        End If

        Dim xlWBATWorksheet As Object, mygraph As Object, xlSheet As Object
        Dim RowIndex As Integer, StartColIndex As Integer

        ' A non-zero error here means CreateObject also failed, so nothing is exported.
        If Not Err.Number = 0 Then
            MsgBox("Sorry, Excel cannot be started because of the error: " & ErrorToString(), MsgBoxStyle.Exclamation)
        Else
            Err.Clear()
            On Error GoTo Big 'Something weird has happened - scrub whole routine.

            ' Excel stays hidden while the sheet and chart are built; it is shown only at the end
            ' or by the error handler.
            objExcel.Visible = False

            'Get the workbook, its first sheet and a new chart.
            xlWBATWorksheet = objExcel.Workbooks.add
            xlSheet = xlWBATWorksheet.Worksheets(1)
            mygraph = xlWBATWorksheet.Charts.add
            mygraph.ChartType = 73 'xlXYScatterSmoothNoMarkers

            If CheckChartTitle(TChart1) Then
                ChartTitle = GetChartTitle(TChart1)
                ' Only the text after the first line feed is kept, so a two-line header exports
                ' its second line; with no line feed InStr gives 0 and the whole title is kept.
                pointer = InStr(ChartTitle, vbLf)
                ChartTitle = VB.Right(ChartTitle, Len(ChartTitle) - pointer)
            Else
                ChartTitle = ("Asphaltene Precipitation Curve")
            End If

            'Write the print titles to the first row.
            RowIndex = 1
            StartColIndex = 1

            With xlSheet.Range(xlSheet.Cells(RowIndex, StartColIndex), xlSheet.Cells(RowIndex, StartColIndex + 1))
                .HorizontalAlignment = Excel.Constants.xlLeft
                .MergeCells = True
            End With
            xlSheet.Cells(RowIndex, StartColIndex).Value = ChartTitle & " Output"
            xlSheet.Cells(RowIndex, StartColIndex).Font.Bold = True
            xlSheet.Cells(RowIndex, StartColIndex).Font.Underline = 2
            xlSheet.Cells(RowIndex, StartColIndex).Font.Size = 11

            ' Row 2 is left blank, and the series blocks start on row 3.
            RowIndex = RowIndex + 2

            ' Each series gets a title row, a header row and its data below, in its own two
            ' columns. Example for two series of 10 points: titles on row 3, headers on row 4, and
            ' data on rows 5 to 14 in columns A-B and C-D.
            For iCountSeries = 0 To TChart1.Series.Count - 1

                With xlSheet.Range(xlSheet.Cells(RowIndex, StartColIndex), xlSheet.Cells(RowIndex, StartColIndex + 1))
                    .HorizontalAlignment = Excel.Constants.xlCenter
                    .MergeCells = True
                End With
                xlSheet.Cells(RowIndex, StartColIndex).Value = TChart1.Series.Item(iCountSeries).Title
                xlSheet.Cells(RowIndex, StartColIndex).Font.Bold = True
                xlSheet.Cells(RowIndex, StartColIndex).Font.Color = QBColor(1)
                xlSheet.Cells(RowIndex, StartColIndex).ColumnWidth = 15

                RowIndex = RowIndex + 1

                xlSheet.Cells(RowIndex, StartColIndex).Value = TChart1.Axes.Bottom.Title.Caption
                xlSheet.Cells(RowIndex, StartColIndex).Font.Bold = True
                xlSheet.Cells(RowIndex, StartColIndex).Font.Color = QBColor(1)
                xlSheet.Cells(RowIndex, StartColIndex).ColumnWidth = 15

                xlSheet.Cells(RowIndex, StartColIndex + 1).Value = TChart1.Axes.Left.Title.Caption
                xlSheet.Cells(RowIndex, StartColIndex + 1).Font.Bold = True
                xlSheet.Cells(RowIndex, StartColIndex + 1).Font.Color = QBColor(1)
                xlSheet.Cells(RowIndex, StartColIndex + 1).ColumnWidth = 15

                For j = 0 To TChart1.Series.Item(iCountSeries).Count - 1

                    xlSheet.Cells(j + 1 + RowIndex, StartColIndex).Value = TChart1.Series.Item(iCountSeries).XValues.Value(j)
                    xlSheet.Cells(j + 1 + RowIndex, StartColIndex + 1).Value = TChart1.Series.Item(iCountSeries).YValues.Value(j)

                Next j
                StartColIndex = StartColIndex + 2
                ' Add a series to the chart.
                mygraph.SeriesCollection.add(Source:=xlSheet.Range("a4:a4"))
                ' Undoes the header-row increment so that the next series block starts on the same
                ' title row.
                RowIndex = RowIndex - 1
            Next iCountSeries

            xlSheet.Columns.AutoFit()
            StartColIndex = 1
            ' RowIndex is back on the title row, so this moves it to the header row; data starts
            ' one row lower.
            RowIndex = RowIndex + 1

            For iCountSeries = 0 To TChart1.Series.Count - 1
                NoOfPoints = TChart1.Series.Item(iCountSeries).Count

                'Set the source data range.
                DataSeriesRange = "=" & xlSheet.Name & "!R" & (RowIndex + 1) & "C" & VB6.Format(StartColIndex, "") & ":R" & VB6.Format(NoOfPoints + RowIndex, "") & "C" & VB6.Format(StartColIndex, "")
                mygraph.SeriesCollection(iCountSeries + 1).XValues = DataSeriesRange
                DataSeriesRange = "=" & xlSheet.Name & "!R" & (RowIndex + 1) & "C" & VB6.Format(StartColIndex + 1, "") & ":R" & VB6.Format(NoOfPoints + RowIndex, "") & "C" & VB6.Format(StartColIndex + 1, "")
                mygraph.SeriesCollection(iCountSeries + 1).Values = DataSeriesRange

                mygraph.SeriesCollection(iCountSeries + 1).Name = TChart1.Series.Item(iCountSeries).Title

                mygraph.SeriesCollection(iCountSeries + 1).Border.Color = ColorTranslator.ToOle(TChart1.Series.Item(iCountSeries).Color)
                ' Calculated curves are Line series and keep their pen style; every other series
                ' is treated as a Points series and drawn with markers only.
                If TypeOf TChart1.Series.Item(iCountSeries) Is Steema.TeeChart.Styles.Line Then

                    With CType(TChart1.Series.Item(iCountSeries), Steema.TeeChart.Styles.Line)

                        ' SeriesCount holds the TeeChart pen style; GetLineStyle is given it, and
                        ' the value left in SeriesCount becomes the Excel line style. The same
                        ' pattern is used for markers with GetMarkStyle and for the grids below.
                        SeriesCount = .LinePen.Style
                        GetLineStyle(SeriesCount)
                        mygraph.SeriesCollection(iCountSeries + 1).Border.LineStyle = SeriesCount

                    End With

                Else

                    With CType(TChart1.Series.Item(iCountSeries), Steema.TeeChart.Styles.Points)
                        l = .Pointer.Style
                        GetMarkStyle(l)
                        With mygraph.SeriesCollection(iCountSeries + 1)
                            .Border.LineStyle = Excel.Constants.xlNone

                            .MarkerBackgroundColorIndex = Excel.Constants.xlNone
                            .MarkerForegroundColor = ColorTranslator.ToOle(CType(TChart1.Series.Item(iCountSeries), Steema.TeeChart.Styles.Points).Pointer.Pen.Color)

                            .MarkerStyle = l
                            .Smooth = True
                            .MarkerSize = 10
                            .Shadow = False
                        End With
                    End With
                End If
                ' Keeps the column pairs in step with the layout written in the first loop.
                StartColIndex = StartColIndex + 2
            Next iCountSeries

            ' Remove the value axis gridlines.
            With mygraph.Axes(Excel.XlAxisType.xlValue)
                .HasMajorGridlines = False
                .HasMinorGridlines = False
            End With

            ' Scale, increment and number format are copied from TChart1, so the Excel chart shows
            ' the same window as the screen.
            XLaxisMin = TChart1.Axes.Bottom.Minimum
            XLaxisMax = TChart1.Axes.Bottom.Maximum

            ' Set the X axis properties.
            With mygraph.Axes(Excel.XlAxisType.xlCategory)
                .MinimumScale = XLaxisMin
                .MaximumScale = XLaxisMax
                .ScaleType = Excel.XlTrendlineType.xlLinear
                .MajorUnit = TChart1.Axes.Bottom.Increment
                .TickLabels.NumberFormat = UCase(TChart1.Axes.Bottom.Labels.ValueFormat)
                .MajorTickMark = Excel.Constants.xlInside
            End With

            'Set Y Axis properties
            XLaxisMin = TChart1.Axes.Left.Minimum
            XLaxisMax = TChart1.Axes.Left.Maximum

            With mygraph.Axes(Excel.XlAxisType.xlValue)
                .MinimumScale = XLaxisMin
                .MaximumScale = XLaxisMax
                .MajorUnit = TChart1.Axes.Left.Increment
                .ScaleType = Excel.XlTrendlineType.xlLinear
                .TickLabels.NumberFormat = UCase(TChart1.Axes.Left.Labels.ValueFormat)
                .MajorTickMark = Excel.Constants.xlInside
            End With

            'Set grid properties
            If cbxGrid.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                SeriesCount = TChart1.Axes.Bottom.Grid.Style
                GetLineStyle(SeriesCount)
                With mygraph.Axes(Excel.XlAxisType.xlCategory)
                    .HasMajorGridlines = True
                    .MajorGridlines.Border.LineStyle = SeriesCount
                    .MajorGridlines.Border.Color = ColorTranslator.ToOle(TChart1.Axes.Bottom.Grid.Color)
                End With

                SeriesCount = TChart1.Axes.Left.Grid.Style
                GetLineStyle(SeriesCount)
                With mygraph.Axes(Excel.XlAxisType.xlValue)
                    .HasMajorGridlines = True
                    .MajorGridlines.Border.LineStyle = SeriesCount
                    .MajorGridlines.Border.Color = ColorTranslator.ToOle(TChart1.Axes.Left.Grid.Color)
                End With
            End If
            With mygraph
                .HasTitle = True
                .ChartTitle.Characters.Text = ChartTitle
                .Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).HasTitle = True
                .Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = TChart1.Axes.Bottom.Title.Caption

                .Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).HasTitle = True
                .Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = TChart1.Axes.Left.Title.Caption
            End With

            'Set the ChartTitle font properties.
            With mygraph.ChartTitle.Font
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

            With mygraph.PlotArea
                .Interior.Color = ColorTranslator.ToOle(Color.White)
                .Border.LineStyle = Excel.Constants.xlNone
            End With

            'Set the chart's border to a continuous line.
            mygraph.ChartArea.Border.LineStyle = Excel.XlLineStyle.xlContinuous

            'Deselect series
            mygraph.Deselect()
            ' Handing control to the user leaves Excel running after this routine returns.
            objExcel.Visible = True
            objExcel.UserControl = True
        End If

Middle:
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
' Any failure after Excel was obtained lands here. An instance this routine started is closed
' without save prompts; an instance that was already running is just made visible.
Big:

        MsgBox("Unable to export results to excel because of the error: " & vbCrLf & ErrorToString(), MsgBoxStyle.Exclamation)
        If ExcelStarted Then
            objExcel.DisplayAlerts = False
            objExcel.Quit()
        Else
            objExcel.Visible = True
        End If

        ' Returning through Middle restores the wait cursor on the error path too.
        GoTo Middle
    End Sub
	
    ''' <summary>
    ''' Resets the form to its empty state: plot counts zeroed, all series removed, titles and axes
    ''' hidden, buttons disabled, and both grids back to grey dotted lines.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        Dim i As Integer
        i = 1
        ' Zeroing stops at the first zero count, which relies on live plots filling entries 1 to
        ' mSetNo without gaps.
        Do While ctr_asphaltenePCurvepoints(i) <> 0
            ctr_asphaltenePCurvepoints(i) = 0
            i = i + 1
        Loop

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
        TChart1.Axes.Bottom.Grid.Color = System.Drawing.Color.Gray
        TChart1.Axes.Bottom.Grid.Style = Drawing2D.DashStyle.Dot
        TChart1.Axes.Left.Grid.Color = System.Drawing.Color.Gray
        TChart1.Axes.Left.Grid.Style = Drawing2D.DashStyle.Dot
    End Sub

    Private Sub cbxGrid_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbxGrid.CheckStateChanged
        ' Checked means grid off: checking the box hides both axis grids.
        If cbxGrid.CheckState = System.Windows.Forms.CheckState.Checked Then
            TChart1.Axes.Left.Grid.Visible = False
            TChart1.Axes.Bottom.Grid.Visible = False
        Else
            TChart1.Axes.Left.Grid.Visible = True
            TChart1.Axes.Bottom.Grid.Visible = True
        End If
    End Sub

    Private Sub cmdOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOptions.Click
        gCalledOptFrom = Me
        ' With cmdLegendPressed set, FormActivate_Routine returns at once when the dialog deleted
        ' nothing. When a plot was deleted, the new-curve branch is still skipped, because it runs
        ' only when DeletedPlot is 0.
        cmdLegendPressed = True
        ButtonPressed = PLOT
        My.Forms.frmPhEnvLegend.ShowDialog()
        FormActivate_Routine()
    End Sub

    ''' <summary>
    ''' Chooses a round increment and limits for the pressure axis. The range is measured in steps
    ''' of a per-unit AbsInc and mapped to a round multiple, which is scaled back by AbsInc. The
    ''' minimum is rounded down and the maximum up to that increment, and limits already present in
    ''' mMinE or mMaxE are kept and used for the range. Example in bar (AbsInc 1), data 0 to 300:
    ''' the range of 300 gives an increment of 50, minimum 0, maximum Int(6 + 1.25) * 50 = 350,
    ''' format "0".
    ''' </summary>
    Private Sub GetXAxisLimitsAsp(ByVal AxisMin As String, ByVal AxisMax As String, ByRef mMinE As String, ByRef mMaxE As String, ByRef mIncrement As Double, ByRef mLabelFormat As String)

        Dim AbsInc As Double
        Dim X As Double, Xmin As Double, Xmax As Double
        Dim XRange As Double

        Xmin = MF_CDbl(AxisMin)
        Xmax = MF_CDbl(AxisMax)

        ' The step depends on the pressure unit currently chosen for output, compared without
        ' regard to case; any unit not listed uses 1.
        Select Case LCase(OutUnit(mDefaultUnits))
            Case "pa"
                AbsInc = 5 * 10 ^ 7
            Case "kpa"
                AbsInc = 100
            Case "mpa"
                AbsInc = 0.1
            Case "bar", "barg", "atm", "atmg"
                AbsInc = 1
            Case "psi", "psig"
                AbsInc = 50
            Case "inwg"
                AbsInc = 100
            Case "mmhg"
                AbsInc = 500
            Case Else
                AbsInc = 1
        End Select

        'If user has no selected a maximum - find a maximum
        If Len(mMaxE) = 0 Then
            XRange = Xmax
        Else
            XRange = MF_CDbl(mMaxE)
        End If

        'If user has no selected a minimum - find a minimum
        If Len(mMinE) = 0 Then
            XRange = XRange - Xmin
        Else
            XRange = XRange - MF_CDbl(mMinE)
        End If

        ' A zero-width range, such as a single pressure, falls back to the maximum, so the
        ' increment is still scaled to the size of the values.
        If XRange = 0 Then
            XRange = Xmax
        End If
        'Get range on a per X-inch basis
        XRange = XRange / AbsInc 'AbsInc = 1 inch

        'Find increment
        If XRange >= 20000 Then
            ' From 20000 steps upward the increment is a fifth of the range rather than a fixed
            ' round number.
            X = XRange / 5
        ElseIf XRange >= 10000 Then
            X = 50 * 40
        ElseIf XRange >= 5000 Then
            X = 50 * 20
        ElseIf XRange >= 1000 Then
            X = 50 * 4
        ElseIf XRange >= 500 Then
            X = 50 * 2
        ElseIf XRange >= 250 Then
            X = 25 * 2
        ElseIf XRange >= 100 Then
            X = 10 * 2
        ElseIf XRange >= 50 Then
            X = 50 / 5
        ElseIf XRange >= 25 Then
            X = 25 / 5
        ElseIf XRange >= 10 Then
            X = 10 / 5
        ElseIf XRange >= 1 Then
            X = 1
        Else
            X = 0.1
        End If

        X = X * AbsInc
        mIncrement = X

        If Len(mMinE) = 0 Then
            Dim temp As Double
            temp = Int(Xmin / X) * X
            If Xmin > 0 And temp < 0 Then
                mMinE = Int(Xmin / X) * X
            Else
                mMinE = temp
            End If
        End If
        If Len(mMaxE) = 0 Then
            ' Adding 1.25 steps before truncating leaves at least a quarter increment of headroom
            ' above Xmax. Example: Xmax 320 with step 50 gives Int(6.4 + 1.25) = 7, so the maximum
            ' is 350.
            mMaxE = Int(Xmax / X + 1.25) * X
        End If

        ' Increments of 0.01 or less and those above 100000 get exponent formats; all others get
        ' plain decimals.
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
    ''' Chooses an increment and limits for the mass% axis from the data minimum and maximum, then
    ''' rounds the minimum down and the maximum up to that increment. Example, data 0.3 to 12.7: the
    ''' range of 12.4 gives an increment of 2.5, minimum Int(0.12) * 2.5 = 0, maximum Int(5.08 + 1)
    ''' * 2.5 = 15, format "0".
    ''' </summary>
    Private Sub GetYAxisLimits(ByVal aAxisMin As String, ByVal aAxisMax As String, ByRef aMin As String, ByRef aMax As String, ByRef aIncrement As Double, ByRef aLabelFormat As String)
        Dim increment As Double
        Dim Xmin As Double, Xmax As Double

        Dim YMin As Double, YMax As Double
        Dim YRange As Double

        Xmin = MF_CDbl(aAxisMin)
        Xmax = MF_CDbl(aAxisMax)

        YRange = Xmax - Xmin

        'Do not allow Ylimits to be the same => error raised
        If YRange < 0.000001 Then
            If Xmax > 0.000001 Then
                YRange = Xmax
            Else
                YRange = 1
            End If
        End If

        'Find increment
        If YRange >= 100 Then
            increment = 20
        ElseIf YRange >= 50 Then
            increment = 15
        ElseIf YRange >= 25 Then
            increment = 5
        ElseIf YRange >= 10 Then
            increment = 5 / 2
        ElseIf YRange >= 5 Then
            increment = 1
        ElseIf YRange >= 2.5 Then
            increment = 0.5
        ElseIf YRange >= 1 Then
            increment = 0.2
        ElseIf YRange >= 0.5 Then
            increment = 0.1
        ElseIf YRange >= 0.1 Then
            increment = 0.01
        Else
            ' Below 0.1 the increment is a fifth of the range.
            increment = Math.Abs(YRange / 5)
        End If

        aIncrement = increment

        'Work out minimum
        YMin = Int(Xmin / increment) * increment

        'Work out maximum
        Dim xma As Double
        xma = Xmax / increment
        ' A maximum that already lies on a step is kept; any other is rounded up to the next step.
        If xma = Int(Xmax / increment) Then
            YMax = xma * increment
        Else
            YMax = Int(xma + 1) * increment
        End If

        'Make sure max > min
        If YMax <= YMin Then
            YMax = YMin + increment
        End If

        aMin = MF_CStr(YMin)
        aMax = MF_CStr(YMax)

        'Set scale label format
        If increment <= 0.001 Then
            aLabelFormat = "0.00E-00"
        ElseIf increment <= 0.01 Then
            aLabelFormat = "0.000"
        ElseIf increment <= 0.1 Then
            aLabelFormat = "0.00"
        ElseIf increment <= 1 Then
            aLabelFormat = "0.0"
        ElseIf increment <= 100 Then
            aLabelFormat = "0"
        Else
            aLabelFormat = "0.00E+00"
        End If
    End Sub
    ''' <summary>
    ''' Brings the chart in line with the shared state after any action. It applies a pending plot
    ''' deletion and converts stored temperatures and pressures when the units changed. It then
    ''' recomputes data bounds over every plot and adds experimental points or a new calculated
    ''' curve, depending on ButtonPressed. Finally it rounds the axes and enables the controls.
    ''' Callers set ButtonPressed, DeletedPlot and the gr* point arrays before calling, and any
    ''' exception hides the form.
    ''' </summary>
    Public Sub FormActivate_Routine()
        Dim j As Integer, i As Integer, k As Integer
        Dim Units As String
        Dim pointsScale As Double
        Dim XAxisMaxE As String, XAxisMinE As String, YAxisMaxE As String, YAxisMinE As String, LabelFormat As String
        Dim RewriteXaxisValues As Boolean
        Dim StartOver As Boolean
        Dim TUnitFlag As Boolean
        Dim TempValue As String
        Dim GraphVal As String

        Try
            XAxisMaxE = ""
            XAxisMinE = ""
            YAxisMaxE = ""
            YAxisMinE = ""
            LabelFormat = ""
            TUnitFlag = False
            RewriteXaxisValues = False
            ' After the Options dialog there is nothing to redraw unless it deleted a plot.
            If cmdLegendPressed Then
                If DeletedPlot = 0 Then
                    cmdLegendPressed = False
                    Exit Sub
                End If
            End If

            ' RND marks that the last result was already drawn, so a repeat call does nothing.
            If ButtonPressed = RND Then
                Exit Sub
            End If

            If DeletedPlot > 0 Then
                ' DeletedPlot is a plot number counted from 1. Entries above it move down one
                ' place, its series (index DeletedPlot - 1) is removed, and the unused last entry
                ' is cleared. Example: deleting plot 2 of 4 moves plots 3 and 4 into slots 2 and 3
                ' and clears slot 4.
                For i = DeletedPlot To mSetNo - 1
                    ctr_asphaltenePCurvepoints(i) = ctr_asphaltenePCurvepoints(i + 1)
                    TValPlot(i) = TValPlot(i + 1)
                    TUnitPlot(i) = TUnitPlot(i + 1)
                    TLegendPlot(i) = TLegendPlot(i + 1)

                Next
                TChart1.Series.Remove(TChart1.Series(DeletedPlot - 1))

                ctr_asphaltenePCurvepoints(mSetNo) = (0)
                TUnitPlot(mSetNo) = Nothing
                TValPlot(mSetNo) = Nothing
                TLegendPlot(mSetNo) = Nothing

                mSetNo = mSetNo - 1
                ' Removing the last plot resets the whole form and discards the Options dialog.
                If mSetNo = 0 Then
                    cmdClear_Click(cmdClear, New System.EventArgs())
                    My.Forms.frmPhEnvLegend.Dispose()
                    Exit Sub
                End If

            End If


            Dim XAxisTitle As String
            XAxisTitle = "Pressure / "

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' The unit now on the axis title is the unit the stored X values are in. If it differs
            ' from the output unit, every point is converted from it below. Example: with the
            ' caption "Pressure / bar" and psi now chosen, Units is "bar", and each X value goes
            ' from bar to psi.
            Units = Trim(Mid(TChart1.Axes.Bottom.Title.Caption, 1 + Len(XAxisTitle)))

            If Units <> OutUnit(mDefaultUnits) And mSetNo > 0 Then
                RewriteXaxisValues = True
            End If

            If RewriteXaxisValues Then
                TChart1.Axes.Bottom.Title.Caption = "Pressure / " & OutUnit(mDefaultUnits)
            End If

            Dim scriptValue As String

            If mSetNo > 0 Then
                ' All plots share one temperature unit, because a unit change rewrites every entry
                ' to gCondUnit(0). The first plot that carries a unit (experimental sets carry
                ' none) therefore stands for all of them.
                k = 1
                While k < mSetNo AndAlso Len(Trim(TUnitPlot(k))) = 0
                    k = k + 1
                End While
                If Len(Trim(TUnitPlot(k))) > 0 AndAlso Trim(TUnitPlot(k)) <> gCondUnit(0) Then
                    TUnitFlag = True
                    lblAsphalteneTUnit.Text = "Temperature / " & Trim(gCondUnit(0))
                    TempValue = txtAsphalteneTemperature.Text
                    UnT(TUnitPlot(k), gCondUnit(0), TempValue, 8)
                    TempValue = MF_CDbl(TempValue)
                    txtAsphalteneTemperature.Text = TempValue
                End If
            End If

            For i = 1 To mSetNo

                ' Dont process the experimental points on the
                ' first sweep. Experimental is processed after
                ' theoretical so scaling is calculated correctly
                If i = mExpSetNo And ButtonPressed = EXP_POINTS And Not frmAddExpGraphData.mbAddSeries Then
                    Continue For
                End If

                ' When the temperature unit changed, a plot is relabelled and its stored value
                ' converted only if its title still matches the legend text this form wrote, so a
                ' title edited elsewhere is left alone.
                TempValue = TValPlot(i)
                scriptValue = TChart1.Series(i - 1).Title
                If TUnitFlag Then
                    If Trim(scriptValue) = Trim(TLegendPlot(i)) Then

                        UnT(TUnitPlot(i), gCondUnit(0), TempValue, 8)
                        TempValue = MF_CDbl(TempValue)
                        TValPlot(i) = TempValue
                        TUnitPlot(i) = gCondUnit(0)
                        scriptValue = "T = " & TempValue
                        scriptValue = scriptValue & " " & gCondUnit(0)
                        TChart1.Series(i - 1).Title = scriptValue
                        TLegendPlot(i) = scriptValue
                    End If
                End If
                ' The count array says how many points each series holds, so conversion and bound
                ' updates walk exactly those points.
                For j = 1 To ctr_asphaltenePCurvepoints(i)
                    If RewriteXaxisValues = True Then
                        GraphVal = TChart1.Series(i - 1).XValues.Value(j - 1)
                        UnP(Units, OutUnit(mDefaultUnits), GraphVal, 0)
                        TChart1.Series(i - 1).XValues.Value(j - 1) = MF_CDbl(GraphVal)
                    End If

                    ' StartOver starts False on each call, so the first point seen seeds the
                    ' bounds of both axes and later points only widen them. Each pair of
                    ' assignments is ordered so that Minimum never exceeds Maximum in between: a
                    ' value at or above the current minimum goes to Maximum first, and a value
                    ' below it goes to Minimum first.
                    If Not StartOver Then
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
                        StartOver = True
                    End If
                    If TChart1.Series(i - 1).XValues.Value(j - 1) > TChart1.Axes.Bottom.Maximum Then
                        TChart1.Axes.Bottom.Maximum = TChart1.Series(i - 1).XValues.Value(j - 1)
                    End If
                    If TChart1.Series(i - 1).XValues.Value(j - 1) < TChart1.Axes.Bottom.Minimum Then
                        TChart1.Axes.Bottom.Minimum = TChart1.Series(i - 1).XValues.Value(j - 1)
                    End If
                    If TChart1.Series(i - 1).YValues.Value(j - 1) > TChart1.Axes.Left.Maximum Then
                        TChart1.Axes.Left.Maximum = TChart1.Series(i - 1).YValues.Value(j - 1)
                    End If
                    If TChart1.Series(i - 1).YValues.Value(j - 1) < TChart1.Axes.Left.Minimum Then
                        TChart1.Axes.Left.Minimum = TChart1.Series(i - 1).YValues.Value(j - 1)
                    End If
                Next j
            Next i

            ' Without mbAddSeries the existing experimental series is emptied and refilled in
            ' place; otherwise a new cross-marker Points series is added, subject to the 50-plot
            ' cap.
            If ButtonPressed = EXP_POINTS Then
                If Not frmAddExpGraphData.mbAddSeries Then
                    TChart1.Series(mExpSetNo - 1).Clear()
                    mExpPointSeries = TChart1.Series(mExpSetNo - 1)
                Else
                    If mSetNo >= 50 Then
                        MsgBox("The number of plots exceeds the maximum limit.", MsgBoxStyle.Exclamation)
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        Exit Sub
                    End If
                    mExpPointSeries = New Steema.TeeChart.Styles.Points()
                    TChart1.Series.Add(mExpPointSeries)

                    ' While the units flag is set, the new experimental series takes the current
                    ' plot number instead of a new one.
                    If Not cmdAsphalteneUnitsPressed Then
                        mSetNo = mSetNo + 1
                    End If

                    mExpSetNo = mSetNo
                    ' Experimental plots have no temperature, so their value and unit stay empty;
                    ' the temperature-unit search above passes over such entries.
                    TValPlot(mSetNo) = Nothing
                    TUnitPlot(mSetNo) = Nothing
                    mExpPointSeries.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Cross
                    mExpPointSeries.Pointer.Pen.Color = GetNextTChartGraphColour(mSetNo)
                    mExpPointSeries.Pointer.Pen.Width = 2
                    mExpPointSeries.Pointer.HorizSize = 3
                    mExpPointSeries.Pointer.VertSize = 3

                    ' Order None keeps points in the order they are added instead of sorting them
                    ' by X.
                    mExpPointSeries.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.None
                    mExpPointSeries.YValues.Order = Steema.TeeChart.Styles.ValueListOrder.None
                End If
                TChart1.Series(mExpSetNo - 1).Title = My.Forms.frmAddExpGraphData.txtSeriesTitle.Text
                ' Experimental points are read from 1 to ctr_asphaltenepoints, and they widen the
                ' bounds already found for the calculated curves.
                For j = 1 To ctr_asphaltenepoints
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
                ' The count is stored so that later redraws and unit conversions walk this series
                ' too.
                ctr_asphaltenePCurvepoints(mExpSetNo) = ctr_asphaltenepoints
            End If


            ' A new curve is drawn only for a fresh calculation. Unit changes and deletions also
            ' arrive with ButtonPressed set to PLOT, but they must only redraw the existing plots.
            If ButtonPressed = PLOT And Not TUnitFlag And Not RewriteXaxisValues And DeletedPlot = 0 Then
                DeletedPlot = 0
                If Not CheckChartTitle(TChart1) Then

                    TChart1.Header.Text = ("Asphaltene Precipitation Curve")

                End If
                ' Setting RND here means another call before the next calculation will not add the
                ' same curve again.
                ButtonPressed = RND
                If mSetNo >= 50 Then
                    MsgBox("The number of plots exceeds the maximum limit.", MsgBoxStyle.Exclamation)
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
                mSetNo = mSetNo + 1
                TChart1.Axes.Visible = True
                TChart1.Walls.Visible = True
                mLineSeries = New Steema.TeeChart.Styles.Line
                TChart1.Series.Add(mLineSeries)
                mLineSeries.LinePen.Width = 2
                ' The temperature from cmdCalcAsphalteneCurve is preferred; gCondValue(0) and
                ' gCondUnit(0) are used when it or its unit is empty.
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
                TempValue = TValPlot(mSetNo)
                UnT(TUnitPlot(mSetNo), TUnitPlot(mSetNo), TempValue, 8)
                TempValue = MF_CDbl(TempValue)

                scriptValue = "T = " & TempValue
                scriptValue = scriptValue & " " & TUnitPlot(mSetNo)

                mLineSeries.Title = scriptValue

                TLegendPlot(mSetNo) = scriptValue
                mLineSeries.Color = GetNextTChartGraphColour(mSetNo)
                mLineSeries.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.None
                mLineSeries.YValues.Order = Steema.TeeChart.Styles.ValueListOrder.None
                ' For the first plot, its first point seeds the axis bounds; later plots start
                ' from the bounds already set by the earlier ones.
                For i = 0 To ctr_asphaltenepoints
                    If mSetNo = 1 Then
                        If Not StartOver Then
                            ' First add of first plot
                            If grAsphaltenePCurveYaxisData(i) >= TChart1.Axes.Left.Minimum Then
                                TChart1.Axes.Left.Maximum = grAsphaltenePCurveYaxisData(i)
                                TChart1.Axes.Left.Minimum = grAsphaltenePCurveYaxisData(i)
                            Else
                                TChart1.Axes.Left.Minimum = grAsphaltenePCurveYaxisData(i)
                                TChart1.Axes.Left.Maximum = grAsphaltenePCurveYaxisData(i)
                            End If
                            If grAsphaltenePCurveXaxisData(i) >= TChart1.Axes.Bottom.Minimum Then
                                TChart1.Axes.Bottom.Maximum = grAsphaltenePCurveXaxisData(i)
                                TChart1.Axes.Bottom.Minimum = grAsphaltenePCurveXaxisData(i)
                            Else
                                TChart1.Axes.Bottom.Minimum = grAsphaltenePCurveXaxisData(i)
                                TChart1.Axes.Bottom.Maximum = grAsphaltenePCurveXaxisData(i)
                            End If
                            StartOver = True
                        End If
                    End If
                    mLineSeries.Add(grAsphaltenePCurveXaxisData(i), grAsphaltenePCurveYaxisData(i))

                    If grAsphaltenePCurveYaxisData(i) > TChart1.Axes.Left.Maximum Then
                        TChart1.Axes.Left.Maximum = grAsphaltenePCurveYaxisData(i)
                    End If
                    If grAsphaltenePCurveYaxisData(i) < TChart1.Axes.Left.Minimum Then
                        TChart1.Axes.Left.Minimum = grAsphaltenePCurveYaxisData(i)
                    End If

                    If grAsphaltenePCurveXaxisData(i) > TChart1.Axes.Bottom.Maximum Then
                        TChart1.Axes.Bottom.Maximum = grAsphaltenePCurveXaxisData(i)
                    End If
                    If grAsphaltenePCurveXaxisData(i) < TChart1.Axes.Bottom.Minimum Then
                        TChart1.Axes.Bottom.Minimum = grAsphaltenePCurveXaxisData(i)
                    End If
                Next i

                ' MFASPHC returns points 0 to Npts, that is Npts + 1 of them.
                ctr_asphaltenePCurvepoints(mSetNo) = ctr_asphaltenepoints + 1

            End If


            System.Windows.Forms.Application.DoEvents()


            ' Both limit strings are passed empty, so the limits come from the data bounds just
            ' found rather than from any earlier choice.
            GetXAxisLimitsAsp(TChart1.Axes.Bottom.Minimum, TChart1.Axes.Bottom.Maximum, XAxisMinE, XAxisMaxE, pointsScale, LabelFormat)
            ' Writing Maximum and Minimum in this order keeps Minimum no greater than Maximum
            ' while the rounded limits are applied.
            If MF_CDbl(XAxisMaxE) >= TChart1.Axes.Bottom.Minimum Then
                TChart1.Axes.Bottom.Maximum = MF_CDbl(XAxisMaxE)
                TChart1.Axes.Bottom.Minimum = MF_CDbl(XAxisMinE)
            Else
                TChart1.Axes.Bottom.Minimum = MF_CDbl(XAxisMinE)
                TChart1.Axes.Bottom.Maximum = MF_CDbl(XAxisMaxE)
            End If



            'Doevents necessary here, otherwise all curve will be processed before threads cleared.
            System.Windows.Forms.Application.DoEvents()

            GetYAxisLimits(TChart1.Axes.Left.Minimum, TChart1.Axes.Left.Maximum, YAxisMinE, YAxisMaxE, pointsScale, LabelFormat)

            If MF_CDbl(YAxisMaxE) >= TChart1.Axes.Left.Minimum Then
                TChart1.Axes.Left.Maximum = MF_CDbl(YAxisMaxE)
                TChart1.Axes.Left.Minimum = MF_CDbl(YAxisMinE)
            Else
                TChart1.Axes.Left.Minimum = MF_CDbl(YAxisMinE)
                TChart1.Axes.Left.Maximum = MF_CDbl(YAxisMaxE)
            End If

            Call reDoLabels(TChart1, 8, 10)

            ' The X title is rebuilt from the output unit each time, and the unit check near the
            ' top of the next call compares against it.
            TChart1.Axes.Bottom.Title.Caption = XAxisTitle & OutUnit(mDefaultUnits)

            TChart1.Axes.Left.Title.Caption = "Asphaltene mass% in ( liquid + asphaltene )"

            'Handle repaint here to plot only the lines once
            cbxGrid_CheckStateChanged(cbxGrid, New System.EventArgs())

            'Always in corner
            TChart1.Legend.TopLeftPos = CInt(50 - (mSetNo * 1.4))

            ' The controls are enabled only after a redraw completes; cmdClear_Click disables them
            ' again.
            cmdOptions.Enabled = True
            cmdPrint.Enabled = True
            cmdCopy.Enabled = True
            cmdWriteToExcel.Enabled = True
            cmdAddData.Enabled = True
            TeeCommander1.Enabled = True
            cbxGrid.Enabled = True
            Me.Cursor = System.Windows.Forms.Cursors.Default

        Catch er As Exception
            ' Any failure during the redraw hides the form through cmdClose_Click, and the message
            ' warns that the graph data will be lost.
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox(er.Message & vbCr & "Existing Graph data will be destroyed.", MsgBoxStyle.Exclamation, "Multiflash")
            cmdClose_Click(cmdClose, New System.EventArgs())

        End Try
    End Sub
    ''' <summary>
    ''' Sizing, editor links and the default temperature are set once at construction, not on every
    ''' Load.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        FormLoad_Routine()
    End Sub
	
	''' <summary>
	''' Positions the form through PosForm and links the TeeChart editor and commander to the chart.
	''' It also appends the current temperature unit to the label, fills in the stored temperature,
	''' and makes the pressure axis title carry the output unit.
	''' </summary>
	Private Sub FormLoad_Routine()

        Dim sTemp As String
        Dim Height As Single = Me.Height, Left As Single
        Dim Width As Single = Me.Width, Top As Single
        Dim OldUnit As String
        Dim temp As String

        Call PosForm(Height, Width, Top, Left)
        Me.Width = Width
        Me.Height = Height
        Me.Top = Top
        Me.Left = Left

        TeeEditor1.Chart = TChart1
        TeeCommander1.Editor = TeeEditor1

        TeeEditor1.Options = New Steema.TeeChart.Editors.ChartEditorOptions() {CType(4, Steema.TeeChart.Editors.ChartEditorOptions)}
        'Set units
        temp = lblAsphalteneTUnit.Text
        ' The unit is appended to the label's existing text, so this step must run only once per
        ' form instance.
        sTemp = temp & " " & gCondUnit(0)
        lblAsphalteneTUnit.Text = sTemp

        'Set default value of the temperature
        OldUnit = gCondValue(0)
        If OldUnit <> mdefaultNull Then
            txtAsphalteneTemperature.Text = OldUnit
        End If

        mBottomTitle = "Pressure / "
        cmdAsphalteneUnitsPressed = False
        sTemp = "Pressure /"
        Dim units As String
        ' Mid and Trim also drop the space after the slash, so the extracted unit equals
        ' OutUnit(mDefaultUnits) when it is already current.
        units = Trim(Mid(TChart1.Axes.Bottom.Title.Caption, 1 + Len(sTemp)))

        If units <> OutUnit(mDefaultUnits) Then
            TChart1.Axes.Bottom.Title.Caption = "Pressure / " & OutUnit(mDefaultUnits)
        End If

    End Sub

    ''' <summary>
    ''' Checks that the mixture has an asphaltene component and that the temperature box holds a
    ''' number. It then runs MFASPHC at that temperature, which fills ctr_asphaltenepoints and the
    ''' curve arrays, and either reports the error code or plots the result through
    ''' FormActivate_Routine.
    ''' </summary>
    Private Sub cmdCalcAsphalteneCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcAsphalteneCurve.Click

        Dim IsAsphalteneExist As Boolean
        Dim dTempValue As Double
        Dim errCode As Integer
        Dim tmpTempValue As Double
        Dim strCompType As String = "Asphaltene"


        CheckCompType(strCompType, IsAsphalteneExist)

        If Not IsAsphalteneExist Then
            MsgBox("Asphaltenes are not present in the mixture, calculations terminated.", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If

        If Not IsNumeric(Me.txtAsphalteneTemperature.Text) Then
            MsgBox("A valid value for the temperature must be entered.", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If
        tmpTempValue = Me.txtAsphalteneTemperature.Text
        ' The conversion to K works on the copy dTempValue and serves only to check the input;
        ' MFASPHC and the legend get the value in the display unit.
        dTempValue = tmpTempValue

        UnT(gCondUnit(0), "K", dTempValue, 8)
        If dTempValue = mdefaultNull Then
            MsgBox("A valid value for the temperature must be entered.", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If

        grTempValPlot = tmpTempValue

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' The first element of each array is passed, so the points start at index 0;
        ' FormActivate_Routine reads points 0 to ctr_asphaltenepoints for that reason.
        Call MFASPHC(tmpTempValue, ctr_asphaltenepoints, grAsphaltenePCurveXaxisData(0), grAsphaltenePCurveYaxisData(0), grAsphaltenePCurveIPData(0), errCode)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' Codes 11 and 14, and any code above 15, have no message of their own and get the generic
        ' one.
        If errCode > 0 Then 'An error has occurred
            If errCode = 1 Then 'an error has occurred
                MsgBox("Temperature is not specified, no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
            ElseIf errCode = 2 Then 'an error has occurred
                MsgBox("Initialisation of Multiflash failed, no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
            ElseIf errCode = 3 Then 'an error has occurred
                MsgBox("Failed to obtain the informaiton of current stream, no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
            ElseIf errCode = 4 Then 'an error has occurred
                MsgBox("Liquid phase is not defined, no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
            ElseIf errCode = 5 Then 'an error has occurred
                MsgBox("Asphaltene phase is not defined, no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
            ElseIf errCode = 6 Then 'an error has occurred
                MsgBox("Amount of some components are not defined, no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
            ElseIf errCode = 7 Then 'an error has occurred
                MsgBox("Component type is not defined, no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
            ElseIf errCode = 8 Then 'an error has occurred
                MsgBox("Failed to calculate bubblepoint at given T, no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
            ElseIf errCode = 9 Then 'an error has occurred
                MsgBox("Failed to calculate asphaltene MW, no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
            ElseIf errCode = 10 Then 'an error has occurred
                MsgBox("No asphaltene phase present at saturation point, no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
            ElseIf errCode = 12 Then 'an error has occurred
                MsgBox("Failed to calculate the asphaltene upper onset point, no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
            ElseIf errCode = 13 Then 'an error has occurred
                MsgBox("Failed to calculate the mass% of asphaltenes, no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
            ElseIf errCode = 15 Then 'an error has occurred
                MsgBox("Calculations failed at some points, no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
            Else
                MsgBox("Failed to calculate at some points, no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
            End If

        Else
            ' With no points, ButtonPressed is left as it was, so FormActivate_Routine only
            ' redraws the existing plots unless PLOT was already pending.
            If ctr_asphaltenepoints > 0 Then
                ButtonPressed = PLOT
            Else
                MsgBox("Asphaltene Precipitation Curve - no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
            End If

            Call FormActivate_Routine()

            ' MFOUT is given a 3000-character buffer together with its length.
            Dim gDate As String = Space(3000)
            Call MFOUT(gDate, 3000)
        End If

    End Sub

    ''' <summary>
    ''' ButtonPressed is set before the units dialog opens, and the flag keeps an experimental add
    ''' made during a unit change from taking a new plot number.
    ''' </summary>
    Private Sub cmdAsphalteneUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAsphalteneUnits.Click
        ButtonPressed = PLOT
        cmdAsphalteneUnitsPressed = True
        DisplayUnitsForm()
    End Sub

    ''' <summary>
    ''' This parameterless overload only removes the series; unlike the button handler, it leaves
    ''' counters, arrays and controls untouched.
    ''' </summary>
    Private Sub cmdClear_Click()
        TChart1.Series.Clear()

    End Sub

End Class
