' Exports the chart on this form to a new Excel workbook. Each TeeChart series is written to the
' first worksheet as an X/Y column pair, plus a label column when any of its points has a label.
' An XY scatter chart sheet is then built whose series point at those cells through R1C1 range
' strings. Each labelled point also becomes an extra one-point series styled by its label, and the
' surplus legend entries are deleted. Axis limits, formats, grid lines and titles are copied from
' TChart1. Excel is reused if it is already running and started otherwise, and that choice decides
' the cleanup in the error handler.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Excel = Microsoft.Office.Interop.Excel
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmMatchGraph
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Works in two passes over TChart1.Series: the first writes cells and adds placeholder chart
	''' series, and the second binds each placeholder to its cells and styles it.
	''' </summary>
	Private Sub cmdWriteToExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWriteToExcel.Click
		Dim CurCol, j, i As Integer
		Dim ExcelStarted As Boolean
		ExcelStarted = False

		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		On Error Resume Next
		Err.Clear()
		Dim Text As String
		Dim seriesLine As Steema.TeeChart.Styles.Line
		Dim LSty, MarkSty, LegNo As Integer
		Dim seriesmark As Steema.TeeChart.Styles.Points
		Dim Pos As Integer
		Dim MaxVal, MinVal As Double
		Dim CurRow As Integer
		Dim RangeStr As String
		Dim NPts, L, SerNo As Integer
		Dim added() As Boolean
		Dim mApp As Object
		' Under Resume Next, a failed GetObject only sets Err, meaning no running Excel, so a new
		' instance is created and ExcelStarted records that this routine owns it.
		mApp = GetObject(, "Excel.Application")
		If Err.Number <> 0 Then
			Err.Clear()
			mApp = CreateObject("Excel.Application")
			ExcelStarted = True
		End If

		Dim ocBook As Object
		Dim ocSheet As Object
		Dim ocChart As Object

		' Err is still nonzero here only when CreateObject also failed.
		If Err.Number <> 0 Then 'Excel is not installed, so alert the user then stop!

			MsgBox("Sorry, Excel cannot be started because of the error: " & ErrorToString(), MsgBoxStyle.Exclamation)

		Else
			'Excel does exist so continue
			Err.Clear()
			On Error GoTo MyErrorHandler
			mApp.Visible = False    'We don't need to display the Excel app because this causes a co-operative error

			ocBook = mApp.Workbooks.add
			ocSheet = ocBook.Worksheets(1)
			ocChart = ocBook.Charts.add

			ocChart.ChartType = 73 'xlXYScatterSmoothNoMarkers
			If CheckChartTitle((TChart1)) Then
				Text = GetChartTitle((TChart1))
				' Keeps only the text after the first line feed, so "Title" & vbLf & "Run 1" gives
				' "Run 1"; with no line feed Pos is 0 and the whole title is kept.
				Pos = InStr(Text, vbLf)
				Text = Microsoft.VisualBasic.Right(Text, Len(Text) - Pos)
			Else
				If mCalledFrom = "Wax Data" Then
					If mPlotType = ISOTHERM Or mPlotType = ISOBAR Then
						Text = "Wax Precipitation Matching"
					Else
						Text = mCalledFrom & " Matching"
					End If
				Else
					Text = mCalledFrom & " Matching"
				End If
			End If
			CurRow = 1
			CurCol = 1
			ocSheet.Cells(CurRow, CurCol).value = Text & " Output" 'Add title to chart area
			ocSheet.Cells(CurRow, CurCol).Font.Bold = True
			ocSheet.Cells(CurRow, CurCol).Font.Underline = 2 'xlUnderlineStyleSingle
			ocSheet.Cells(CurRow, CurCol).Font.Size = 11
			' Row 2 stays blank and every series block header sits on row 3.
			CurRow = CurRow + 2
			' added(i) flags whether series i has any labelled point, which makes its block three
			' columns wide instead of two.
			ReDim added(mNoofCalcSets)
			L = TChart1.Series.Count - 1
			For i = 0 To L
				With ocSheet.Range(ocSheet.Cells(CurRow, CurCol), ocSheet.Cells(CurRow, CurCol + 1))
					.HorizontalAlignment = Excel.Constants.xlCenter
					.MergeCells = True
				End With
				ocSheet.Cells(CurRow, CurCol).value = TChart1.Series(i).Title
				ocSheet.Cells(CurRow, CurCol).Font.Bold = True
				ocSheet.Cells(CurRow, CurCol).Font.Color = QBColor(1)
				ocSheet.Cells(CurRow, CurCol).ColumnWidth = 15
				CurRow = CurRow + 1
				ocSheet.Cells(CurRow, CurCol).value = TChart1.Axes.Bottom.Title.Caption
				ocSheet.Cells(CurRow, CurCol).Font.Bold = True
				ocSheet.Cells(CurRow, CurCol).Font.Color = QBColor(1)
				ocSheet.Cells(CurRow, CurCol).ColumnWidth = 15
				ocSheet.Cells(CurRow, CurCol + 1).value = TChart1.Axes.Left.Title.Caption
				ocSheet.Cells(CurRow, CurCol + 1).Font.Bold = True
				ocSheet.Cells(CurRow, CurCol + 1).Font.Color = QBColor(1)
				ocSheet.Cells(CurRow, CurCol + 1).ColumnWidth = 15
				' Point j is written to row CurRow+1+j, below the axis caption row, and its label,
				' if any, goes in the third column.
				For j = 0 To TChart1.Series(i).Count - 1
					ocSheet.Cells(j + 1 + CurRow, CurCol).value = TChart1.Series(i).XValues.Value(j)
					ocSheet.Cells(j + 1 + CurRow, CurCol + 1).value = TChart1.Series(i).YValues.Value(j)
					If CType(TChart1(i)(j), Steema.TeeChart.Styles.SeriesPoint).Label <> "" Then
						ocSheet.Cells(j + 1 + CurRow, CurCol + 2).value = CType(TChart1(i)(j), Steema.TeeChart.Styles.SeriesPoint).Label
						added(i) = True
					End If
				Next
				' For example, a labelled first series fills columns 1 to 3 and the next block
				' starts at column 4, leaving a blank column between blocks.
				If added(i) Then
					CurCol = CurCol + 3
				Else
					CurCol = CurCol + 2
				End If
				'Add each data series into Chart & all the data
				ocChart.SeriesCollection.add(Source:=ocSheet.Range("a4:a4"))
				' Undoes the caption-row step so every block reuses rows 3 and 4: CurRow goes 3,
				' 4, back to 3.
				CurRow = CurRow - 1
			Next
			ocSheet.Columns.AutoFit()
			CurCol = 1
			' CurRow is 4 again (the caption row), so data ranges start at row CurRow+1 = 5.
			CurRow = CurRow + 1
			For i = 0 To L
				NPts = TChart1.Series(i).Count - 1
				' For a block at column 1 with 10 points (NPts 9) this builds
				' "=<sheet>!R5C1:R14C1", the same rows the first pass wrote.
				RangeStr = "=" & ocSheet.Name & "!R" & (CurRow + 1) & "C" & VB6.Format(CurCol, "") & ":R" & VB6.Format(NPts + CurRow + 1, "") & "C" & VB6.Format(CurCol, "")
				ocChart.SeriesCollection(i + 1).XValues = RangeStr
				RangeStr = "=" & ocSheet.Name & "!R" & (CurRow + 1) & "C" & VB6.Format(CurCol + 1, "") & ":R" & VB6.Format(NPts + CurRow + 1, "") & "C" & VB6.Format(CurCol + 1, "")
				ocChart.SeriesCollection(i + 1).Values = RangeStr
				ocChart.SeriesCollection(i + 1).Name = TChart1.Series(i).Title
				ocChart.SeriesCollection(i + 1).Border.Color = ColorTranslator.ToOle(TChart1.Series(i).Color)
				' LSty is passed to GetLineStyle before being set as the Excel border line style;
				' other series are treated as Points, with no connecting line and a marker from
				' GetMarkStyle.
				If TypeOf (TChart1.Series(i)) Is Steema.TeeChart.Styles.Line Then
					seriesLine = TChart1.Series(i)
					LSty = seriesLine.LinePen.Style
					GetLineStyle(LSty)
					ocChart.SeriesCollection(i + 1).Border.LineStyle = LSty
				Else
					' A series that is neither Line nor Points fails this cast and reaches
					' MyErrorHandler.
					seriesmark = TChart1.Series(i)
					MarkSty = seriesmark.Pointer.Style
					GetMarkStyle(MarkSty)
					With ocChart.SeriesCollection(i + 1)
						.Border.LineStyle = Excel.Constants.xlNone
						.MarkerBackgroundColorIndex = Excel.Constants.xlNone
						.MarkerForegroundColor = ColorTranslator.ToOle(seriesmark.Pointer.Pen.Color)
						.MarkerStyle = MarkSty
						.Smooth = True
						.MarkerSize = 10
						.Shadow = False
					End With
				End If
				' Each labelled point gets its own one-cell series on top of the main one: "C" in
				' either case gives a small circle, an exact "D" gives a square, and other labels
				' keep the default style.
				If added(i) Then
					For j = 0 To NPts
						If CType(TChart1(i)(j), Steema.TeeChart.Styles.SeriesPoint).Label <> "" Then
							ocChart.SeriesCollection.add(Source:=ocSheet.Range("a4:a4"))
							SerNo = ocChart.SeriesCollection.Count
							RangeStr = "=" & ocSheet.Name & "!R" & (CurRow + 1 + j) & "C" & VB6.Format(CurCol, "") & ":R" & VB6.Format(CurRow + 1 + j, "") & "C" & VB6.Format(CurCol, "")
							ocChart.SeriesCollection(SerNo).XValues = RangeStr
							RangeStr = "=" & ocSheet.Name & "!R" & (CurRow + 1 + j) & "C" & VB6.Format(CurCol + 1, "") & ":R" & VB6.Format(CurRow + 1 + j, "") & "C" & VB6.Format(CurCol + 1, "")
							ocChart.SeriesCollection(SerNo).Values = RangeStr
							If UCase(CType(TChart1(i)(j), Steema.TeeChart.Styles.SeriesPoint).Label) = "C" Then
								With ocChart.SeriesCollection(SerNo)
									.MarkerBackgroundColorIndex = 3
									.MarkerForegroundColorIndex = 3
									.MarkerStyle = Excel.Constants.xlCircle
									.Smooth = True
									.MarkerSize = 3
									.Shadow = False
								End With
							ElseIf CType(TChart1(i)(j), Steema.TeeChart.Styles.SeriesPoint).Label = "D" Then
								With ocChart.SeriesCollection(SerNo)
									.MarkerBackgroundColorIndex = 32
									.MarkerForegroundColorIndex = 5
									.MarkerStyle = Excel.Constants.xlSquare
									.Smooth = True
									.MarkerSize = 3
									.Shadow = False
								End With
							End If
							' Excel points are 1-based while TeeChart index j is 0-based, so the
							' label goes on the main series point j+1 in the series colour.
							With ocChart.SeriesCollection(i + 1).Points(j + 1)
								.HasDataLabel = True
								.DataLabel.Text = CType(TChart1(i)(j), Steema.TeeChart.Styles.SeriesPoint).Label
								.DataLabel.Font.Color = ColorTranslator.ToOle(TChart1.Series(i).Color)
							End With
						End If
					Next 'Next datapoint
				End If 'if added(i) then
				' Uses the same column step as the first pass so the ranges of the next series
				' line up with its cells.
				If added(i) Then
					CurCol = CurCol + 3
				Else
					CurCol = CurCol + 2 'increase by 2 to get a space between series data i.e. leave a blank column
				End If
			Next 'Next series to plot
			' After the loop i equals the series count, so legend entries past index i belong to
			' the per-point series; entry i+1 is deleted repeatedly because the later ones shift
			' down, once for each extra series. With 30 or more series this step is skipped.
			If i < 30 Then
				LegNo = 0
				Do While LegNo < ocChart.SeriesCollection.Count - i
					ocChart.Legend.LegendEntries(i + 1).DELETE() 'Remove the additionaly associated legends
					LegNo = LegNo + 1
				Loop
			End If
			' Value gridlines are turned off here and are added back below only when cbxGrid is
			' unchecked.
			With ocChart.Axes(Excel.XlAxisType.xlValue)
				.HasMajorGridlines = False
				.HasMinorGridlines = False
			End With
			MinVal = TChart1.Axes.Bottom.Minimum
			MaxVal = TChart1.Axes.Bottom.Maximum
			' The X axis scale, step and upper-cased number format are copied from TChart1's
			' bottom axis.
			With ocChart.Axes(Excel.XlAxisType.xlCategory)
				.MinimumScale = MinVal
				.MaximumScale = MaxVal
				.ScaleType = Excel.XlTrendlineType.xlLinear
				.MajorUnit = TChart1.Axes.Bottom.Increment
				.TickLabels.NumberFormat = UCase(TChart1.Axes.Bottom.Labels.ValueFormat)
				.MajorTickMark = Excel.Constants.xlOutside
			End With
			MinVal = TChart1.Axes.Left.Minimum
			MaxVal = TChart1.Axes.Left.Maximum
			With ocChart.Axes(Excel.XlAxisType.xlValue)
				.MinimumScale = MinVal
				.MaximumScale = MaxVal
				.MajorUnit = TChart1.Axes.Left.Increment
				.ScaleType = Excel.XlTrendlineType.xlLinear
				.TickLabels.NumberFormat = UCase(TChart1.Axes.Left.Labels.ValueFormat)
				.MajorTickMark = Excel.Constants.xlOutside
			End With

			' Gridlines are exported when cbxGrid is Unchecked, with each axis's grid style and
			' colour.
			If Me.cbxGrid.CheckState = System.Windows.Forms.CheckState.Unchecked Then
				LSty = TChart1.Axes.Bottom.Grid.Style
				GetLineStyle(LSty)
				With ocChart.Axes(Excel.XlAxisType.xlCategory)
					.HasMajorGridlines = True
					.MajorGridlines.Border.LineStyle = LSty
					.MajorGridlines.Border.Color = ColorTranslator.ToOle(TChart1.Axes.Bottom.Grid.Color)
				End With
				LSty = TChart1.Axes.Left.Grid.Style
				GetLineStyle(LSty)
				With ocChart.Axes(Excel.XlAxisType.xlValue)
					.HasMajorGridlines = True
					.MajorGridlines.Border.LineStyle = LSty
					.MajorGridlines.Border.Color = ColorTranslator.ToOle(TChart1.Axes.Left.Grid.Color)
				End With
			End If

			With ocChart
				.HasTitle = True
				.ChartTitle.Characters.Text = Text
				.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).HasTitle = True
				.Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = TChart1.Axes.Bottom.Title.Caption
				.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).HasTitle = True
				.Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = TChart1.Axes.Left.Title.Caption
			End With

			With ocChart.ChartTitle.Font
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

			With ocChart.PlotArea
				.Interior.Color = ColorTranslator.ToOle(System.Drawing.Color.White)
				.Border.LineStyle = Excel.Constants.xlNone
			End With

			ocChart.ChartArea.Border.LineStyle = Excel.XlLineStyle.xlContinuous
			ocChart.Deselect()

			' Excel is shown only after the chart is complete, and UserControl leaves the instance
			' open for the user.
			mApp.Visible = True
			mApp.UserControl = True
		End If

MyExit: 
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Exit Sub

' If Excel was already running, only the new workbook is closed without saving and Excel is shown.
' If this routine started Excel, alerts are suppressed and it is quit. Both paths leave through
' MyExit, which restores the cursor.
MyErrorHandler: 
		MsgBox("Unable to export results to excel because of the error: " & vbCrLf & ErrorToString(), MsgBoxStyle.Exclamation)
		If ExcelStarted = False Then
			If Not ocBook Is Nothing Then ocBook.Close(False)
			mApp.Visible = True
			GoTo MyExit
		End If
		mApp.DisplayAlerts = False
		mApp.Quit()
		GoTo MyExit
	End Sub
End Class
