' Plots wax precipitation curves in a TeeChart. A calculation sends a command to the engine,
' WaxPCurveOut parses the text output into shared point arrays, and FormActivate_Routine adds
' those points as a new line series, then re-fits and re-labels both axes. Experimental points
' entered in a separate dialog are added as point series. Each set's pressure, unit, legend text
' and point count sit in parallel 1-based buffers indexed by set number; these are shifted when a
' plot is deleted and converted when units change. The shared ButtonPressed and DeletedPlot values
' choose what FormActivate_Routine does, so callers set them before calling it.
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' The form instance is kept alive between uses, because closing it is cancelled unless a clear was
''' requested. Its plot buffers and chart therefore persist until the user clears them.
''' </summary>
Friend Class frmWaxPrecipitationCurve
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' 1-based set number of the experimental point series. Series index mExpSetNo - 1 in TChart1
	''' is refilled when experimental data is updated rather than added.
	''' </summary>
	Public mExpSetNo As Integer
	''' <summary>
	''' Number of plotted sets, which is also the highest used index in the per-set buffers and in
	''' ctr_WaxPCurvpoints.
	''' </summary>
	Dim mSetNo As Integer
	''' <summary>
	''' Set before the legend dialog opens, so that FormActivate_Routine can tell a return from that
	''' dialog from a data update.
	''' </summary>
	Dim cmdLegendPressed As Boolean
	
	'Check MaxCoordinates
	Const MAXPLOTS As Integer = 500
	'Buffers used if plot is re-drawn.
	'Since these variables are dimensioned here, the variables
	'are private to frmWaxPCurve.
	Dim PValPlot(MAXPLOTS) As String
	''' <summary>
	''' Slot 0 of each buffer is never used, because set numbers start at 1. Experimental sets leave
	''' their value and unit slots empty.
	''' </summary>
	Dim PUnitPlot(MAXPLOTS) As String
	Dim PLegendPlot(MAXPLOTS) As String
	''' <summary>
	''' Axis caption prefix set in FormLoad_Routine. FormActivate_Routine uses its length to cut the
	''' temperature unit out of the current caption.
	''' </summary>
	Dim mBottomTitle As String
	''' <summary>
	''' The most recently created or refilled experimental point series.
	''' </summary>
	Dim mExpPointSeries As Steema.TeeChart.Styles.Points
	''' <summary>
	''' The most recently created calculated curve.
	''' </summary>
	Dim mLineSeries As Steema.TeeChart.Styles.Line

	Private Sub frmWaxPrecipitationCurve_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
	End Sub

	''' <summary>
	''' When a clear was requested, the set count is zeroed and the close goes ahead. Otherwise the
	''' form is hidden through cmdClose_Click.
	''' </summary>
	Private Sub frmWaxPrecipitationCurve_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If MFWin.ClearOptionSelected Then
			mSetNo = 0
		Else
			' Cancelling the close keeps this instance and its buffers in existence.
			Call cmdClose_Click(cmdClose, New System.EventArgs())
			'Form should remain visible but with all data cleared
			e.Cancel = True
		End If
	End Sub

	Private Sub cmdAddData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddData.Click
        ' The data dialog reads this reference to learn which form opened it.
        MFWin.gCalledFrom = Me
		'Save calling form reference
		frmAddExpGraphData.Dispose()
        ' Disposing the dialog's default instance first makes it open as a new instance instead of
        ' with the state of its last use. After it closes, the chart is redrawn from whatever the
        ' dialog left in the shared data and flags.
        frmAddExpGraphData.ShowDialog()
		Call FormActivate_Routine()

	End Sub

	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' Hides the form without clearing the chart.
        MFWin.HideForm(Me)
	End Sub
	
	Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click
		' Copies the chart as a metafile image to the clipboard.
		TChart1.Export.Image.Metafile.CopyToClipboard()
	End Sub
	
	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        ' Opens a print preview of the chart.
        TChart1.Printer.Preview()
	End Sub

	''' <summary>
	''' Rebuilds the chart in Excel through late binding. Each series is written as a two-column
	''' block: a title on row 3, axis captions on row 4 and data from row 5, with blocks placed side
	''' by side. An XY scatter chart is then created whose series point at those blocks. Axis
	''' limits, increments, number formats, colours and line or marker styles are copied from
	''' TChart1.
	''' </summary>
	Private Sub cmdWriteToExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWriteToExcel.Click
		Dim B, Row, Col, i, nRows, Pos As Integer
		Dim objExcel As Object
		Dim ExcelAppBySetObject As Boolean
		Dim Chart As String
		Dim RangeRef As String
		Dim xMin, xMax As Double
		Dim LineSeries As Steema.TeeChart.Styles.Line
		Dim PointSeries As Steema.TeeChart.Styles.Points
		Dim LineStyle, MarkStyle As Integer

		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

		' On Error Resume Next is used only while getting Excel. GetObject attaches to a running
		' instance, and if that fails, CreateObject starts a new one.
		On Error Resume Next
		Microsoft.VisualBasic.Err.Clear()
		ExcelAppBySetObject = False
		objExcel = GetObject(, "Excel.Application")
		If Microsoft.VisualBasic.Err.Number <> 0 Then
			Microsoft.VisualBasic.Err.Clear()
			objExcel = CreateObject("Excel.Application")
			' Records that Excel was started here. The error handler uses this to decide whether
			' to quit Excel.
			ExcelAppBySetObject = True
		End If

		' Both ways of getting Excel failed. The cursor is reset and no workbook is created.
		If Microsoft.VisualBasic.Err.Number <> 0 Then
			Call MsgBox("Sorry, Excel cannot be started because of the error: " & ErrorToString(), MsgBoxStyle.Exclamation, Nothing)
			GoTo L0
		End If

		Microsoft.VisualBasic.Err.Clear()
		' From here on, any failure jumps to L1.
		On Error GoTo L1
		' Excel stays hidden while the sheet and chart are built, and is shown at the end.
		objExcel.Visible = False

		Dim objChartSheet As Object = objExcel.Workbooks.add
		Dim objWorksheet As Object = objChartSheet.Worksheets(1)
		Dim objChart As Object = objChartSheet.Charts.add
		objChart.ChartType = 73 'XYScatter

		' When the chart has a title, only the text after the first line feed is used. For
		' example, "A" & vbLf & "B" gives "B". A title with no line feed is used whole, because
		' Pos is 0.
		If CheckChartTitle(TChart1) Then
			Chart = GetChartTitle(TChart1)
			Pos = InStr(Chart, vbLf)
			Chart = VB.Right(Chart, Len(Chart) - Pos)
		Else
			Chart = "Wax Precipitation Curve"
		End If

		Row = 1
		Col = 1
		With objWorksheet.Range(objWorksheet.Cells(Row, Col), objWorksheet.Cells(Row, Col + 1))
			.HorizontalAlignment = -4131
			.MergeCells = True
		End With
		objWorksheet.Cells(Row, Col).value = Chart & " Output"
		objWorksheet.Cells(Row, Col).Font.Bold = True
		objWorksheet.Cells(Row, Col).Font.Underline = 2
		objWorksheet.Cells(Row, Col).Font.Size = 11

		' Row 3 holds the first block's title. Row is moved back by one at the end of each pass,
		' so every block starts on row 3.
		Row = Row + 2
		For B = 0 To TChart1.Series.Count - 1
			With objWorksheet.Range(objWorksheet.Cells(Row, Col), objWorksheet.Cells(Row, Col + 1))
				.HorizontalAlignment = -4108
				.MergeCells = True
			End With

			objWorksheet.Cells(Row, Col).value = TChart1.Series(B).Title
			objWorksheet.Cells(Row, Col).Font.Bold = True
			objWorksheet.Cells(Row, Col).Font.Color = QBColor(1)
			objWorksheet.Cells(Row, Col).ColumnWidth = 15
			
			Row = Row + 1
			objWorksheet.Cells(Row, Col).value = TChart1.Axes.Bottom.Title.Caption
			objWorksheet.Cells(Row, Col).Font.Bold = True
			objWorksheet.Cells(Row, Col).Font.Color = QBColor(1)
			objWorksheet.Cells(Row, Col).ColumnWidth = 15

			objWorksheet.Cells(Row, Col + 1).value = TChart1.Axes.Left.Title.Caption
			objWorksheet.Cells(Row, Col + 1).Font.Bold = True
			objWorksheet.Cells(Row, Col + 1).Font.Color = QBColor(1)
			objWorksheet.Cells(Row, Col + 1).ColumnWidth = 15

			' Point i of the series goes on worksheet row Row + 1 + i. With the header on row 4,
			' the first point lands on row 5.
			For i = 0 To TChart1.Series(B).Count - 1
				objWorksheet.Cells(i + 1 + Row, Col).value = TChart1.Series(B).XValues.Value(i)
				objWorksheet.Cells(i + 1 + Row, Col + 1).value = TChart1.Series(B).YValues.Value(i)
			Next i

			Col = Col + 2
			' A placeholder series is added to the chart for each TeeChart series. Its ranges are
			' replaced in the second loop.
			objChart.SeriesCollection.add(Source:=objWorksheet.Range("a4:a4"))
			Row = Row - 1
		Next B

		objWorksheet.Columns.AutoFit()

		Col = 1
		' Row returns to 4, the header row, so that R(Row + 1) is the first data row of each
		' block.
		Row = Row + 1

		For B = 0 To TChart1.Series.Count - 1
			nRows = TChart1.Series(B).Count
			' This builds an R1C1 reference to the block's X column. Example: the first series
			' with 10 points gives "=Name!R5C1:R14C1".
			RangeRef = "=" & objWorksheet.Name & "!R" & Row + 1 & "C" & VB6.Format(Col, "") & ":R" & VB6.Format(nRows + Row, "") & "C" & VB6.Format(Col, "")
			' Excel series are 1-based, so TeeChart series B maps to SeriesCollection(B + 1).
			objChart.SeriesCollection(B + 1).XValues = RangeRef

			RangeRef = "=" & objWorksheet.Name & "!R" & Row + 1 & "C" & VB6.Format(Col + 1, "") & ":R" & VB6.Format(nRows + Row, "") & "C" & VB6.Format(Col + 1, "")
			objChart.SeriesCollection(B + 1).Values = RangeRef

			objChart.SeriesCollection(B + 1).Name = TChart1.Series(B).Title
			objChart.SeriesCollection(B + 1).Border.Color = System.Drawing.ColorTranslator.ToOle(TChart1.Series(B).Color)
			' Line series take their border style from the TeeChart pen style, after it passes
			' through GetLineStyle. Point series get no connecting line and take their marker
			' style from the pointer style, after it passes through GetMarkStyle.
			If TypeOf TChart1.Series(B) Is Steema.TeeChart.Styles.Line Then
				LineSeries = CType(TChart1.Series(B), Steema.TeeChart.Styles.Line)
				' Lines drawn with dashed of a single pt thickness leave a dotted curve
				' when solid of single pt thickness drawn curve is solid.
				LineStyle = LineSeries.LinePen.Style
				Call GetLineStyle(LineStyle)
				objChart.SeriesCollection(B + 1).Border.LineStyle = LineStyle
			Else
				PointSeries = CType(TChart1.Series(B), Steema.TeeChart.Styles.Points)
				MarkStyle = PointSeries.Pointer.Style
				Call GetMarkStyle(MarkStyle)
				With objChart.SeriesCollection(B + 1)
					.Border.LineStyle = -4142
					.MarkerBackgroundColorIndex = -4142
					.MarkerForegroundColor = System.Drawing.ColorTranslator.ToOle(PointSeries.Pointer.Pen.Color)
					.MarkerStyle = MarkStyle
					.Smooth = True
					.MarkerSize = 10
					.Shadow = False
				End With
			End If
			
			Col = Col + 2
		Next B

		With objChart.Axes(2)
			.HasMajorGridlines = False
			.HasMinorGridlines = False
		End With

		' The Excel axes take the exact limits and increment that FormActivate_Routine last set on
		' TChart1.
		xMin = TChart1.Axes.Bottom.Minimum
		xMax = TChart1.Axes.Bottom.Maximum
		With objChart.Axes(1)
			.MinimumScale = xMin
			.MaximumScale = xMax
			.ScaleType = -4132
			.MajorUnit = TChart1.Axes.Bottom.Increment
			' The TeeChart label format is upper-cased before being used as the Excel number
			' format.
			.TickLabels.NumberFormat = UCase(TChart1.Axes.Bottom.Labels.ValueFormat)
			.MajorTickMark = 2
		End With

		xMin = TChart1.Axes.Left.Minimum
		xMax = TChart1.Axes.Left.Maximum
		With objChart.Axes(2)
			.MinimumScale = xMin
			.MaximumScale = xMax
			.MajorUnit = TChart1.Axes.Left.Increment
			.ScaleType = -4132
			.TickLabels.NumberFormat = UCase(TChart1.Axes.Left.Labels.ValueFormat)
			.MajorTickMark = 2
		End With

		' An unchecked grid box means the grids are shown on screen, which matches
		' cbxGrid_CheckStateChanged. Gridlines are therefore exported only in that case, with the
		' same style and colour.
		If cbxGrid.CheckState = System.Windows.Forms.CheckState.Unchecked Then
			LineStyle = TChart1.Axes.Bottom.Grid.Style
			Call GetLineStyle(LineStyle)
			With objChart.Axes(1)
				.HasMajorGridlines = True
				.MajorGridlines.Border.LineStyle = LineStyle
				.MajorGridlines.Border.Color = System.Drawing.ColorTranslator.ToOle(TChart1.Axes.Bottom.Grid.Color)
			End With

			LineStyle = TChart1.Axes.Left.Grid.Style
			Call GetLineStyle(LineStyle)
			With objChart.Axes(2)
				.HasMajorGridlines = True
				.MajorGridlines.Border.LineStyle = LineStyle
				.MajorGridlines.Border.Color = System.Drawing.ColorTranslator.ToOle(TChart1.Axes.Left.Grid.Color)
			End With
		End If

		With objChart
			.HasTitle = True
			.ChartTitle.Characters.Text = Chart
			.Axes(1, 1).HasTitle = True
			.Axes(1, 1).AxisTitle.Characters.Text = TChart1.Axes.Bottom.Title.Caption

			.Axes(2, 1).HasTitle = True
			.Axes(2, 1).AxisTitle.Characters.Text = TChart1.Axes.Left.Title.Caption
		End With

		With objChart.ChartTitle.Font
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
		With objChart.PlotArea
			.Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)
			.Border.LineStyle = -4142
		End With
		objChart.ChartArea.Border.LineStyle = 1
		objChart.Deselect()
		objExcel.Visible = True
		' Giving control to the user leaves Excel open after this code lets go of its reference.
		objExcel.UserControl = True
L0: 
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Exit Sub
		
' If Excel was already running, it is only made visible, so the user's other workbooks are left
' alone. If it was started here, it is closed with alerts off, so no save prompt appears for the
' unfinished workbook.
L1: 
		Call MsgBox("Unable to export results to excel because of the error: " & vbCrLf & ErrorToString(), MsgBoxStyle.Exclamation, Nothing)
		If ExcelAppBySetObject = False Then
			objExcel.Visible = True
			GoTo L0
		End If
		objExcel.DisplayAlerts = False
		objExcel.Quit()
		GoTo L0

	End Sub

    ''' <summary>
    ''' Resets the form to an empty chart. Point counts are zeroed from set 1 up to the first entry
    ''' that is already zero, so this relies on the counts being contiguous from 1. All buttons that
    ''' need data are disabled, and the grid returns to grey dotted lines.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        Dim Index As Integer
        Index = 1
        While ctr_WaxPCurvpoints(Index) <> 0
            ctr_WaxPCurvpoints(Index) = 0
            Index = Index + 1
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

        TChart1.Axes.Bottom.Grid.Color = Color.Gray
        TChart1.Axes.Bottom.Grid.Style = Drawing2D.DashStyle.Dot
        TChart1.Axes.Left.Grid.Color = Color.Gray
        TChart1.Axes.Left.Grid.Style = Drawing2D.DashStyle.Dot
    End Sub

	''' <summary>
	''' A checked box hides both grids, and an unchecked box shows them. FormActivate_Routine calls
	''' this after each redraw to reapply the setting.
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
	''' The legend dialog can also delete a plot by setting DeletedPlot. The later
	''' FormActivate_Routine call checks cmdLegendPressed and DeletedPlot to decide whether anything
	''' needs redrawing.
	''' </summary>
	Private Sub cmdOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOptions.Click
        'Dont unload the form when finished
        'Save calling form reference
        MFWin.gCalledOptFrom = Me
        'Use frmPhEnvLegend to set chart legend position
        cmdLegendPressed = True
        frmPhEnvLegend.ShowDialog()
        Call FormActivate_Routine()
	End Sub
	''' <summary>
	''' Rounds the temperature axis out to whole multiples of a tick step. The step is chosen from a
	''' table by data range. For example, min 12.3 and max 87.6 give a range of 75.3 and a step of
	''' 10; Tickstart is Int(1.23)*10 = 10, and 8.76 is not a whole number, so the maximum becomes
	''' Int(9.76)*10 = 90. The label format is "0".
	''' </summary>
	Sub GetXAxisLimits(ByVal aAxisMin As String, ByVal aAxisMax As String, ByRef aMin As String, ByRef aMax As String, ByRef aIncrement As Double, ByRef aLabelFormat As String)
		Dim Ticks As Double
		Dim NewNoTics As Double
		Dim Tickstart As Double
		Dim MinValue As Double
		Dim MaxValue As Double
		Dim Ticknum As Double
		Dim RangeValue As Double
		
		MinValue = MF_CDbl(aAxisMin)
		MaxValue = MF_CDbl(aAxisMax)
		
		RangeValue = MaxValue - MinValue
		' A zero or negative range is replaced by the maximum, or by 1 when the maximum is not
		' positive. This keeps Ticks above zero for the divisions below. For example, min = max =
		' 5 gives a range of 5 and Ticks of 1.
		If RangeValue < 0.000001 Then
			If MaxValue > 0.000001 Then
				RangeValue = MaxValue
			Else
				RangeValue = 1
			End If
		End If
		
		If RangeValue >= 2000000 Then
			Ticks = RangeValue / 5
		ElseIf RangeValue >= 1000000 Then 
			Ticks = 200000
		ElseIf RangeValue >= 500000 Then 
			Ticks = 100000
		ElseIf RangeValue >= 100000 Then 
			Ticks = 20000
		ElseIf RangeValue >= 50000 Then 
			Ticks = 10000
		ElseIf RangeValue >= 10000 Then 
			Ticks = 2000
		ElseIf RangeValue >= 5000 Then 
			Ticks = 1000
		ElseIf RangeValue >= 1000 Then 
			Ticks = 200
		ElseIf RangeValue >= 500 Then 
			Ticks = 100
		ElseIf RangeValue >= 250 Then 
			Ticks = 50
		ElseIf RangeValue >= 100 Then 
			Ticks = 20
		ElseIf RangeValue >= 50 Then 
			Ticks = 10
		ElseIf RangeValue >= 20 Then 
			Ticks = 5
		Else
			Ticks = System.Math.Abs(RangeValue / 5)
		End If

		'Set the increment
		aIncrement = Ticks

		'Set Tickstart and Ticknum
		Tickstart = Int(MinValue / Ticks) * Ticks
		Ticknum = MaxValue / Ticks
		If Ticknum = Int(MaxValue / Ticks) Then
			NewNoTics = Ticknum * Ticks
		Else
			NewNoTics = Int(Ticknum + 1) * Ticks
		End If
		' When the rounded maximum does not exceed the start, the axis is widened by one step. In
		' the min = max = 5 case this gives 5 to 6.
		If NewNoTics <= Tickstart Then NewNoTics = Tickstart + Ticks
		aMin = MF_CStr(Tickstart)
		aMax = MF_CStr(NewNoTics)
		
		'Set the format for the labels
		If aIncrement <= 0.001 Then
			aLabelFormat = "0.00E-00"
		ElseIf aIncrement < 1 Then 
			aLabelFormat = "0.0"
		ElseIf aIncrement < 10 Then 
			aLabelFormat = "0"
		ElseIf aIncrement <= 100000 Then 
			aLabelFormat = "0"
		Else
			aLabelFormat = "0.00E+00"
		End If
	End Sub
	''' <summary>
	''' Does the same rounding as GetXAxisLimits for the wax mass percent axis, with a step table
	''' for smaller ranges and finer label formats. For example, 0 to 3.7 gives a range of 3.7 and a
	''' step of 0.5, so the axis runs from 0 to Int(8.4)*0.5 = 4 with format "0.0".
	''' </summary>
	Private Sub GetYAxisLimits(ByVal aAxisMin As String, ByVal aAxisMax As String, ByRef aMin As String, ByRef aMax As String, ByRef aIncrement As Double, ByRef aLabelFormat As String)
		Dim Ticks As Double
		Dim NewNoTics As Double
		Dim Tickstart As Double
		Dim MinValue As Double
		Dim MaxValue As Double
		Dim Ticknum As Double
		Dim RangeValue As Double
		
		MinValue = MF_CDbl(aAxisMin)
		MaxValue = MF_CDbl(aAxisMax)
		
		RangeValue = MaxValue - MinValue
		If RangeValue < 0.000001 Then
			If MaxValue > 0.000001 Then
				RangeValue = MaxValue
			Else
				RangeValue = 1
			End If
		End If
		
		If RangeValue >= 100 Then 
			Ticks = 20
		ElseIf RangeValue >= 50 Then 
			Ticks = 15
		ElseIf RangeValue >= 25 Then 
			Ticks = 5
		ElseIf RangeValue >= 10 Then 
			Ticks = 2.5
		ElseIf RangeValue >= 5 Then 
			Ticks = 1
		ElseIf RangeValue >= 2.5 Then 
			Ticks = 0.5
		ElseIf RangeValue >= 1 Then 
			Ticks = 0.2
		ElseIf RangeValue >= 0.5 Then 
			Ticks = 0.1
		Else
			Ticks = System.Math.Abs(RangeValue / 5)
		End If
		
		'Set the increment
		aIncrement = Ticks
		
		'Set Tickstart and Ticknum
		Tickstart = Int(MinValue / Ticks) * Ticks
		Ticknum = MaxValue / Ticks
		If Ticknum = Int(MaxValue / Ticks) Then
			NewNoTics = Ticknum * Ticks
		Else
			NewNoTics = Int(Ticknum + 1) * Ticks
		End If
		If NewNoTics <= Tickstart Then NewNoTics = Tickstart + Ticks
		aMin = MF_CStr(Tickstart)
		aMax = MF_CStr(NewNoTics)
		
		'Set the format for the labels
		If Ticks <= 0.001 Then
			aLabelFormat = "0.00E-00"
		ElseIf Ticks <= 0.01 Then 
			aLabelFormat = "0.000"
		ElseIf Ticks <= 0.1 Then 
			aLabelFormat = "0.00"
		ElseIf Ticks <= 1 Then 
			aLabelFormat = "0.0"
		ElseIf Ticks <= 100 Then 
			aLabelFormat = "0"
		Else
			aLabelFormat = "0.00E+00"
		End If
	End Sub
	
	''' <summary>
	''' Brings the chart in line with the shared state. It applies a pending plot deletion, converts
	''' stored temperatures and pressures when the output units have changed, and adds experimental
	''' points (ButtonPressed 5) or a new calculated curve (ButtonPressed 6). It then fits both axes
	''' to all points and rounds them with GetXAxisLimits and GetYAxisLimits. Any runtime error
	''' shows a message and hides the form.
	''' </summary>
	Public Sub FormActivate_Routine()
		Dim i, k As Integer
		Dim First As Boolean
        Dim Increment As Double
		Dim xVar, xAxisMin, xAxisMax As String
		Dim yAxisMin, yAxisMax As String
		Dim LabelFormat As String
		Dim AddDataPlot As Boolean
		Dim CondsChanged As Boolean
		Dim TempUnitChanged As Boolean
        Dim xUnit As String
        Dim sLegend As String
        Dim Noticks As Integer
        Dim NoticsCtr As Integer
        Dim y1 As Double

        On Error GoTo L0

		LabelFormat = ""
		yAxisMin = ""
		yAxisMax = ""
		xAxisMin = ""
		xAxisMax = ""

		TempUnitChanged = False
		CondsChanged = False
		' On a return from the legend dialog with nothing deleted, no data changed, so the routine
		' leaves the chart as it is.
		If cmdLegendPressed Then
			'Return from legend option form
			If DeletedPlot = 0 Then
				cmdLegendPressed = False
				Exit Sub
			End If
		Else
			'Not loading from old file
			If ButtonPressed = 4 Then
                'calling subroutine (ADAPTED_PHASE_ENVELOPE_OUT) is
                'checking for network errors and failed.
                Exit Sub
			End If
		End If

		'Check if a plot has been deleted
		If DeletedPlot > 0 Then
            ' DeletedPlot is a 1-based set number. Every later set moves down one slot. For
            ' example, with 3 sets and set 2 deleted, slot 2 takes set 3's data, series index 1 is
            ' removed, slot 3 is emptied and mSetNo becomes 2.
            For i = DeletedPlot To mSetNo - 1
                ctr_WaxPCurvpoints(i) = ctr_WaxPCurvpoints(i + 1)
                PValPlot(i) = PValPlot(i + 1)
                PUnitPlot(i) = PUnitPlot(i + 1)
                PLegendPlot(i) = PLegendPlot(i + 1)
            Next i
			TChart1.Series.Remove(TChart1.Series(DeletedPlot - 1))
			ctr_WaxPCurvpoints(mSetNo) = 0
			PUnitPlot(mSetNo) = Nothing
			PValPlot(mSetNo) = Nothing
			PLegendPlot(mSetNo) = Nothing
			mSetNo = mSetNo - 1
			DeletedPlot = 0
			' With no sets left, the whole form is reset and the legend dialog is disposed.
			If mSetNo = 0 Then
				Call cmdClear_Click(cmdClear, New System.EventArgs())
				frmPhEnvLegend.Dispose()
				Exit Sub
			End If
		End If

        First = True
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

		' The unit currently shown is the caption text after mBottomTitle. A difference from
		' OutUnit(2) means every stored temperature must be converted below.
		xUnit = Trim(Mid(TChart1.Axes.Bottom.Title.Caption, Len(mBottomTitle) + 1))
		If xUnit <> OutUnit(2) And mSetNo > 0 Then TempUnitChanged = True
		If TempUnitChanged Then TChart1.Axes.Bottom.Title.Caption = "Temperature / " & OutUnit(2)

		'Loading from file ?
		If mSetNo > 0 Then
            'Yes
			'Pressure Unit changed
			' The first set that carries a unit (experimental sets carry none) is taken as the
			' unit of all sets, and the text box is converted from it.
			k = 1
			While k < mSetNo AndAlso Len(Trim(PUnitPlot(k))) = 0
				k = k + 1
			End While
			' The text box value is converted from the old unit to gCondUnit(1) with UnP, so the
			' next calculation uses the new unit.
			If Len(Trim(PUnitPlot(k))) > 0 AndAlso Trim(PUnitPlot(k)) <> gCondUnit(1) Then
				CondsChanged = True
				lblWaxPUnit.Text = "Pressure / " & Trim(gCondUnit(1))
				xVar = txtWaxPressure.Text

				'Convert pressure to new unit
				Call UnP(PUnitPlot(k), gCondUnit(1), xVar, 8)
                xVar = MF_CDbl(xVar)
                txtWaxPressure.Text = xVar
			End If
		End If
        'Update all points and legends for new unit
		For i = 1 To mSetNo
            'Don t re-calculate plot of experimental data series
            'when point has just been added to it
            If i = mExpSetNo And ButtonPressed = 5 And frmAddExpGraphData.mbAddSeries = False Then Continue For
            xVar = PValPlot(i)
            sLegend = TChart1.Series(i - 1).Title
			' Only sets whose legend still equals the stored automatic legend are converted and
			' relabelled. A legend the user has renamed is left unchanged.
			If CondsChanged And Trim(sLegend) = Trim(PLegendPlot(i)) Then
				'To update Data
				Call UnP(PUnitPlot(i), gCondUnit(1), xVar, 8)
                xVar = MF_CDbl(xVar)
                PValPlot(i) = xVar
                PUnitPlot(i) = gCondUnit(1)

                'To update Legend
				sLegend = "P = " & xVar
				sLegend = sLegend & " " & gCondUnit(1)
                TChart1.Series(i - 1).Title = sLegend
                PLegendPlot(i) = sLegend
			End If

			'Update axes to take account of changed units
            'Update X-Y axes settings
            For NoticsCtr = 1 To ctr_WaxPCurvpoints(i)
				If TempUnitChanged Then
                    xVar = CStr(TChart1.Series(i - 1).XValues.Value(NoticsCtr - 1))
                    Call UnT(xUnit, OutUnit(2), xVar, 0)
					TChart1.Series(i - 1).XValues.Value(NoticsCtr - 1) = MF_CDbl(xVar)
				End If
				' AddDataPlot starts False. The first point visited collapses both axes onto
				' itself, and every later point only widens them, so the axes end as the bounding
				' box of all points. When the value is at least the current minimum, the maximum
				' is set first; otherwise the minimum is set first. In both cases the minimum
				' never exceeds the maximum.
				If Not AddDataPlot Then
					'Wax Phase Curve
                    If TChart1.Series(i - 1).XValues.Value(NoticsCtr - 1) >= TChart1.Axes.Bottom.Minimum Then
                        TChart1.Axes.Bottom.Maximum = TChart1.Series(i - 1).XValues.Value(NoticsCtr - 1)
                        TChart1.Axes.Bottom.Minimum = TChart1.Series(i - 1).XValues.Value(NoticsCtr - 1)
                    Else
                        TChart1.Axes.Bottom.Minimum = TChart1.Series(i - 1).XValues.Value(NoticsCtr - 1)
                        TChart1.Axes.Bottom.Maximum = TChart1.Series(i - 1).XValues.Value(NoticsCtr - 1)
                    End If
                    If TChart1.Series(i - 1).YValues.Value(NoticsCtr - 1) >= TChart1.Axes.Left.Minimum Then
                        TChart1.Axes.Left.Maximum = TChart1.Series(i - 1).YValues.Value(NoticsCtr - 1)
                        TChart1.Axes.Left.Minimum = TChart1.Series(i - 1).YValues.Value(NoticsCtr - 1)
                    Else
                        TChart1.Axes.Left.Minimum = TChart1.Series(i - 1).YValues.Value(NoticsCtr - 1)
                        TChart1.Axes.Left.Maximum = TChart1.Series(i - 1).YValues.Value(NoticsCtr - 1)
                    End If
					AddDataPlot = True
				End If
                If TChart1.Series(i - 1).XValues.Value(NoticsCtr - 1) > TChart1.Axes.Bottom.Maximum Then TChart1.Axes.Bottom.Maximum = TChart1.Series(i - 1).XValues.Value(NoticsCtr - 1)
                If TChart1.Series(i - 1).XValues.Value(NoticsCtr - 1) < TChart1.Axes.Bottom.Minimum Then TChart1.Axes.Bottom.Minimum = TChart1.Series(i - 1).XValues.Value(NoticsCtr - 1)
                If TChart1.Series(i - 1).YValues.Value(NoticsCtr - 1) > TChart1.Axes.Left.Maximum Then TChart1.Axes.Left.Maximum = TChart1.Series(i - 1).YValues.Value(NoticsCtr - 1)
                If TChart1.Series(i - 1).YValues.Value(NoticsCtr - 1) < TChart1.Axes.Left.Minimum Then TChart1.Axes.Left.Minimum = TChart1.Series(i - 1).YValues.Value(NoticsCtr - 1)
            Next NoticsCtr
		Next i

		If ButtonPressed = 5 Then
			'Add Experimental Data
			If frmAddExpGraphData.mbAddSeries = False Then
				'Update Experimental Data
				TChart1.Series(mExpSetNo - 1).Clear()
				mExpPointSeries = TChart1.Series(mExpSetNo - 1)
			Else
                ' A new experimental series takes the next set number and becomes mExpSetNo. Its
                ' pressure and unit slots stay empty, which is how the pressure-unit search above
                ' skips it.
                mExpPointSeries = New Steema.TeeChart.Styles.Points()
                TChart1.Series.Add(mExpPointSeries)
				' Each new series takes the next set number.
				mSetNo = mSetNo + 1
				mExpSetNo = mSetNo
				If mSetNo > MAXPLOTS Then
					Call MsgBox("The number of plots exceeds the maximum limit.", MsgBoxStyle.Exclamation, Nothing)
					Exit Sub
				End If
				PValPlot(mSetNo) = Nothing
				PUnitPlot(mSetNo) = Nothing
				mExpPointSeries.Pointer.Style = Steema.TeeChart.Styles.PointerStyles.Cross
                mExpPointSeries.Pointer.Pen.Color = GetNextTChartGraphColour(mSetNo)
                mExpPointSeries.Pointer.Pen.Width = 2
				mExpPointSeries.Pointer.HorizSize = 3
				mExpPointSeries.Pointer.VertSize = 3
                mExpPointSeries.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.None
                mExpPointSeries.YValues.Order = Steema.TeeChart.Styles.ValueListOrder.None
			End If
			TChart1.Series(mExpSetNo - 1).Title = frmAddExpGraphData.txtSeriesTitle.Text
			'Update data
            For i = 1 To ctr_waxpoints
                'Add point to series
                mExpPointSeries.Add(grPHENVXaxisExpData(i), grPHENVYaxisExpData(i))
                If grPHENVYaxisExpData(i) > TChart1.Axes.Left.Maximum Then
                    TChart1.Axes.Left.Maximum = grPHENVYaxisExpData(i)
                End If
                If grPHENVYaxisExpData(i) < TChart1.Axes.Left.Minimum Then
                    TChart1.Axes.Left.Minimum = grPHENVYaxisExpData(i)
                End If
                If grPHENVXaxisExpData(i) > TChart1.Axes.Bottom.Maximum Then
                    TChart1.Axes.Bottom.Maximum = grPHENVXaxisExpData(i)
                End If
                If grPHENVXaxisExpData(i) < TChart1.Axes.Bottom.Minimum Then
                    TChart1.Axes.Bottom.Minimum = grPHENVXaxisExpData(i)
                End If
            Next i
			First = False
			' Storing the count lets later redraws and unit conversions visit these points.
			ctr_WaxPCurvpoints(mExpSetNo) = ctr_waxpoints
		End If
		
		'New Graph
		If ButtonPressed = 6 And Not TempUnitChanged And Not CondsChanged Then
			If CheckChartTitle(TChart1) = False Then
                TChart1.Header.Text = "Wax Precipitation Curve"
			End If
			ButtonPressed = 4
			mSetNo = mSetNo + 1
			TChart1.Axes.Visible = True
			TChart1.Walls.Visible = True
			mLineSeries = New Steema.TeeChart.Styles.Line()
			TChart1.Series.Add(mLineSeries)
            mLineSeries.LinePen.Width = 2

			If mSetNo > MAXPLOTS Then
				Call MsgBox("The number of plots exceeds the maximum limit.", MsgBoxStyle.Exclamation, Nothing)
				Exit Sub
			End If

			' A pressure taken from the engine output, when one was found, takes priority over the
			' pressure condition. This covers the case where the calculation ran without a
			' pressure input.
			If Len(grPressValPlot) Then
				PValPlot(mSetNo) = grPressValPlot
			Else
				PValPlot(mSetNo) = gCondValue(1)
			End If
			If Len(grPressUnitPlot) Then
				PUnitPlot(mSetNo) = grPressUnitPlot
			Else
				PUnitPlot(mSetNo) = gCondUnit(1)
			End If
			xVar = PValPlot(mSetNo)
			Call UnP(PUnitPlot(mSetNo), PUnitPlot(mSetNo), xVar, 8)
            xVar = MF_CDbl(xVar)

			'To add Legend
			sLegend = "P = " & xVar
			sLegend = sLegend & " " & PUnitPlot(mSetNo)
			mLineSeries.Title = sLegend
            PLegendPlot(mSetNo) = sLegend

			'Set line to generate curve series
			mLineSeries.Color = GetNextTChartGraphColour(mSetNo)
			mLineSeries.XValues.Order = Steema.TeeChart.Styles.ValueListOrder.None
			mLineSeries.YValues.Order = Steema.TeeChart.Styles.ValueListOrder.None

			'Update Series and Axes with new points
            For NoticsCtr = 1 To ctr_waxpoints
				' When this is the first set and no point has been visited yet, the axes collapse
				' onto the first calculated point and then grow, using the same ordering as above.
				If mSetNo = 1 AndAlso Not AddDataPlot Then
					'Wax Phase Curve
                    If grWaxPCurveYaxisData(NoticsCtr) >= TChart1.Axes.Left.Minimum Then
                        TChart1.Axes.Left.Maximum = grWaxPCurveYaxisData(NoticsCtr)
                        TChart1.Axes.Left.Minimum = grWaxPCurveYaxisData(NoticsCtr)
                    Else
                        TChart1.Axes.Left.Minimum = grWaxPCurveYaxisData(NoticsCtr)
                        TChart1.Axes.Left.Maximum = grWaxPCurveYaxisData(NoticsCtr)
                    End If
                    If grWaxPCurveXaxisData(NoticsCtr) >= TChart1.Axes.Bottom.Minimum Then
                        TChart1.Axes.Bottom.Maximum = grWaxPCurveXaxisData(NoticsCtr)
                        TChart1.Axes.Bottom.Minimum = grWaxPCurveXaxisData(NoticsCtr)
                    Else
                        TChart1.Axes.Bottom.Minimum = grWaxPCurveXaxisData(NoticsCtr)
                        TChart1.Axes.Bottom.Maximum = grWaxPCurveXaxisData(NoticsCtr)
                    End If
					AddDataPlot = True
				End If
                mLineSeries.Add(grWaxPCurveXaxisData(NoticsCtr), grWaxPCurveYaxisData(NoticsCtr))
                If grWaxPCurveYaxisData(NoticsCtr) > TChart1.Axes.Left.Maximum Then TChart1.Axes.Left.Maximum = grWaxPCurveYaxisData(NoticsCtr)
                If grWaxPCurveYaxisData(NoticsCtr) < TChart1.Axes.Left.Minimum Then TChart1.Axes.Left.Minimum = grWaxPCurveYaxisData(NoticsCtr)
                If grWaxPCurveXaxisData(NoticsCtr) > TChart1.Axes.Bottom.Maximum Then TChart1.Axes.Bottom.Maximum = grWaxPCurveXaxisData(NoticsCtr)
                If grWaxPCurveXaxisData(NoticsCtr) < TChart1.Axes.Bottom.Minimum Then TChart1.Axes.Bottom.Minimum = grWaxPCurveXaxisData(NoticsCtr)
            Next NoticsCtr
            ctr_WaxPCurvpoints(mSetNo) = ctr_waxpoints
		End If

		System.Windows.Forms.Application.DoEvents()
        'Update X-Y axes settings
		Call GetXAxisLimits(TChart1.Axes.Bottom.Minimum, TChart1.Axes.Bottom.Maximum, xAxisMin, xAxisMax, Increment, LabelFormat)
		If MF_CDbl(xAxisMax) >= TChart1.Axes.Bottom.Minimum Then
			TChart1.Axes.Bottom.Maximum = MF_CDbl(xAxisMax)
			TChart1.Axes.Bottom.Minimum = MF_CDbl(xAxisMin)
		Else
			TChart1.Axes.Bottom.Minimum = MF_CDbl(xAxisMin)
			TChart1.Axes.Bottom.Maximum = MF_CDbl(xAxisMax)
		End If
        TChart1.Axes.Bottom.Increment = Increment
        TChart1.Axes.Bottom.Labels.ValueFormat = LabelFormat
        If Increment = 0 Then GoTo cont
        ' When the axis has at most 20 steps, a label is written explicitly at every step. For
        ' example, 10 to 90 in steps of 10 gives 8 steps and labels 10, 20, ... 90. Longer axes
        ' keep their existing label items.
        Noticks = System.Math.Round((xAxisMax - xAxisMin) / Increment)
        If Noticks > 20 Then GoTo cont
        TChart1.Axes.Bottom.Labels.Items.Clear()
        For y1 = TChart1.Axes.Bottom.Minimum To TChart1.Axes.Bottom.Maximum Step Increment
            TChart1.Axes.Bottom.Labels.Items.Add(y1, VB6.Format(y1, LabelFormat))
        Next y1
cont:
		System.Windows.Forms.Application.DoEvents()
        ' The same rounding and explicit labelling are applied to the wax mass percent axis.
        Call GetYAxisLimits(TChart1.Axes.Left.Minimum, TChart1.Axes.Left.Maximum, yAxisMin, yAxisMax, Increment, LabelFormat)
		If MF_CDbl(yAxisMax) >= TChart1.Axes.Left.Minimum Then
			TChart1.Axes.Left.Maximum = MF_CDbl(yAxisMax)
			TChart1.Axes.Left.Minimum = MF_CDbl(yAxisMin)
		Else
			TChart1.Axes.Left.Minimum = MF_CDbl(yAxisMin)
			TChart1.Axes.Left.Maximum = MF_CDbl(yAxisMax)
		End If
        TChart1.Axes.Left.Increment = Increment
        TChart1.Axes.Left.Labels.ValueFormat = LabelFormat
        If Increment = 0 Then GoTo conty
        Noticks = System.Math.Round((yAxisMax - yAxisMin) / Increment)
        If Noticks > 20 Then GoTo conty
        TChart1.Axes.Left.Labels.Items.Clear()
        For y1 = TChart1.Axes.Left.Minimum To TChart1.Axes.Left.Maximum Step Increment
            TChart1.Axes.Left.Labels.Items.Add(y1, VB6.Format(y1, LabelFormat))
        Next y1
conty:
        TChart1.Axes.Bottom.Title.Caption = mBottomTitle & OutUnit(2)
        TChart1.Axes.Left.Title.Caption = "Wax mass % in (liquid + wax)"

		cbxGrid_CheckStateChanged(cbxGrid, New System.EventArgs())
		' The legend's top position moves up by 1.4 for each set. For example, 5 sets give 43.
		TChart1.Legend.TopLeftPos = 50 - (mSetNo * 1.4)

        cmdOptions.Enabled = True
        cmdPrint.Enabled = True
        cmdCopy.Enabled = True
        cmdWriteToExcel.Enabled = True
        cmdAddData.Enabled = True
        TeeCommander1.Enabled = True
        cbxGrid.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
		Exit Sub

L0: 
		Me.Cursor = System.Windows.Forms.Cursors.Default
		' The error text is shown, and the form is then hidden through cmdClose_Click.
		Call MsgBox(Err.Description & Chr(13) & "Existing Graph data will be destroyed")
		Call cmdClose_Click(cmdClose, New System.EventArgs())

	End Sub
	''' <summary>
	''' FormLoad_Routine runs right after InitializeComponent. It sets mBottomTitle, which
	''' FormActivate_Routine depends on.
	''' </summary>
	Public Sub New()
		MyBase.New()
        
        'This call is required by the Windows Form Designer.
		InitializeComponent()
		
        Call FormLoad_Routine()
    End Sub

	''' <summary>
	''' Sizes and places the form through PosForm, links the chart editor and toolbar to TChart1,
	''' and shows the current pressure unit and value.
	''' </summary>
	Private Sub FormLoad_Routine()
		Dim s1, s2, s3 As String
		Dim ht, wt, wtpe, hgpe As Single

		ht = Me.Height
		wt = Me.Width
		Call PosForm(ht, wt, hgpe, wtpe)
		
		Me.Width = CInt(wt)
		Me.Height = CInt(ht)
		Me.Top = CInt(hgpe)
		Me.Left = CInt(wtpe)


        TeeEditor1.Chart = TChart1
        TeeCommander1.Editor = TeeEditor1
        TeeEditor1.Options = New Steema.TeeChart.Editors.ChartEditorOptions(){ _
            CType(4, Steema.TeeChart.Editors.ChartEditorOptions) _
        }


		s1 = lblWaxPUnit.Text
		' The unit is appended to the label text set in the designer.
		s2 = s1 & " " & gCondUnit(1)
		lblWaxPUnit.Text = s2

		s3 = gCondValue(1)
		If s3 <> Nothing Then
			txtWaxPressure.Text = s3
		End If

		mBottomTitle = "Temperature / "

		s2 = Trim(Mid(TChart1.Axes.Bottom.Title.Caption, Len(mBottomTitle) + 1))
		If s2 <> OutUnit(2) Then
			TChart1.Axes.Bottom.Title.Caption = "Temperature / " & OutUnit(2)
		End If

	End Sub

    ''' <summary>
    ''' Builds the engine command as "WAXPC &lt;pressure&gt;;". For example, 12.5 gives "WAXPC
    ''' 12.5;", because Str adds a leading space for positive numbers and always uses a period. An
    ''' empty box gives "WAXPC;" and the engine picks the pressure. On success, the output is parsed
    ''' and the chart is redrawn with ButtonPressed set to 6.
    ''' </summary>
    Private Sub cmdCalcWaxCurve_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCalcWaxCurve.Click
        Dim szInputs As String
        Dim Errnum As Integer
        Dim NewPress As Double
        Dim Errs As Integer

        If Len(Trim(txtWaxPressure.Text)) > 0 Then
            'Input pressure value; a non-empty text box must parse as a number.
            NewPress = CDbl(txtWaxPressure.Text)
            szInputs = "WAXPC " & Str(NewPress) & ";"
        Else
            'Pressure value may not be known - let MULTIFLASH decides
            szInputs = "WAXPC;"
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Errs reports how many errors the engine command raised. Any count above zero is shown as
        ' a failure instead of plotting.
        Call MFCmdIn(szInputs, Errs, Errnum)
        Me.Cursor = System.Windows.Forms.Cursors.Default

        If Errs > 0 Then
            Call DispOut("Cannot calculate Wax Precipitation Curve:", 1, "Missing")
        Else
            Call DispOut(" ", 1, "Missing")

            WaxPCurveOut()
            If ctr_waxpoints > 0 Then
                ButtonPressed = 6
                Call FormActivate_Routine()
            Else
                MsgBox("Wax Precipitation Curve cannot be displayed - no calculated points.", MsgBoxStyle.Exclamation, "Multiflash")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills grWaxPCurveXaxisData and grWaxPCurveYaxisData (1-based) and ctr_waxpoints from the
    ''' engine output. It also sets grPressValPlot and grPressUnitPlot when the output states a
    ''' pressure. The counters and pressure strings are reset first, so a failed parse leaves zero
    ''' points.
    ''' </summary>
    Public Sub WaxPCurveOut()

        Dim outmult As String
        Dim temp, s1, atemp As String
        Dim i, B As Integer

        Dim sRefined As Boolean
        Dim sIterate As Boolean
        Dim s As String


        ctr_waxpoints = 0
        grPressValPlot = ""
        grPressUnitPlot = ""

        sRefined = True
        sIterate = True

        outmult = GetNewMFOutput(sRefined, sIterate)

        ' The buffer is cut at the first null character. When there is none, it is cut after its
        ' last non-blank character.
        B = InStr(outmult, vbNullChar)                  'To remove terminating NULLs from buffer
        If B = 0 Then B = Len(RTrim(outmult)) + 1
        outmult = VB.Left(outmult, B - 1)

        'If pressure value is not given as input condition to MF
        'MF assigns a pressure value.
        'Strip out the pressure value and unit from output if they exists
        i = InStr(outmult, "Pressure:     ")
        If i > 0 Then
            ' The value runs from after the label to the next space, and the unit from after that
            ' space to the end of the line. For example, "Pressure:     10.0 bar" followed by
            ' vbCrLf gives "10.0" and "bar".
            B = InStr(i + Len("Pressure:     "), outmult, " ")
            grPressValPlot = Trim(Mid(outmult, (i + Len("Pressure:     ")), B - i - Len("Pressure:     ")))
            i = InStr(B + 1, outmult, vbCrLf)
            grPressUnitPlot = Trim(Mid(outmult, B + 1, i - B - 1))
        End If


        i = InStr(outmult, "Wax mass percent")
        If i = 0 Then Exit Sub
        ' Skips the header text plus two characters, which are taken to be its line break, so
        ' parsing starts on the next line.
        outmult = Mid(outmult, i + Len("Wax mass percent") + 2)
        atemp = ""
        temp = ""

        While Len(outmult) > 0
            B = InStr(outmult, vbCrLf)
            ' Only lines ending in vbCrLf are read, so a final line without one is ignored.
            If B = 0 Then Exit While
            s = Trim(VB.Left(outmult, B - 1))
            atemp = ""
            temp = ""
            ' Walks the space-separated tokens. atemp ends as the second-to-last token and temp as
            ' the last. For example, "25.0   3.2" gives 25.0 as the temperature and 3.2 as the wax
            ' percent.
            While Len(s) > 0
                s1 = InStr(s, " ")
                If s1 > 0 Then
                    atemp = Trim(VB.Left(s, s1 - 1))
                Else
                    temp = s
                    Exit While
                End If
                s = Trim(Microsoft.VisualBasic.Right(s, Len(s) - s1))
            End While
            ' Lines that do not end in two numbers are skipped. This includes lines with a single
            ' token, where atemp stays empty.
            If IsNumeric(MF_CStr(atemp)) = True And IsNumeric(MF_CStr(temp)) = True Then
                ctr_waxpoints = ctr_waxpoints + 1

                ReDim Preserve grWaxPCurveYaxisData(ctr_waxpoints)
                ReDim Preserve grWaxPCurveXaxisData(ctr_waxpoints)

                'Buffer sized array to store points
                grWaxPCurveXaxisData(ctr_waxpoints) = MF_CDbl(atemp)
                grWaxPCurveYaxisData(ctr_waxpoints) = MF_CDbl(temp)

            End If
            ' Drops the line just read plus its two-character line break.
            outmult = Microsoft.VisualBasic.Right(outmult, (Len(outmult) - B - 1))
        End While

    End Sub


	''' <summary>
	''' This uses the same ButtonPressed value as a new calculation.
	''' </summary>
	Private Sub cmdWaxUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWaxUnits.Click
		' With this value, FormActivate_Routine does not stop at its ButtonPressed = 4 early exit,
		' so its unit-conversion pass runs after the units dialog.
		ButtonPressed = 6
		DisplayUnitsForm()
	End Sub

	Private Sub TChart1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TChart1.Click

	End Sub
End Class
