Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmPhEnvGraph
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdWriteToExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWriteToExcel.Click
		Dim i, j, k As Integer
        Dim MyApp As Object
        Dim NewWorkbook As Object
        Dim NewChart As Object
        Dim NewSheet As Object
        Dim TmpString As String
        Dim yMin, yMax As Double
        Dim line As Steema.TeeChart.Styles.Line
        Dim point As Steema.TeeChart.Styles.Points
        Dim LineStyle, MarkStyle As Integer
        Dim ChartTitle As String
        Dim n, nser As Integer
        Dim nSeries As Integer
        Dim iLegend As Integer
        Dim ic As Integer
        Dim CloseExcel As Boolean
        Dim HasError() As Boolean

        CloseExcel = False

        Me.Cursor = Windows.Forms.Cursors.WaitCursor


        'A new Microsoft Excel object may be started to write the output.
        On Error Resume Next
        Err.Clear()
        MyApp = Nothing
        ' Reuse a running Excel if there is one. CloseExcel stays False in that case, so QuitExcel
        ' never shuts down an instance the user already had open.
        MyApp = GetObject(, "Excel.Application")

        If Err.Number <> 0 Then
            ' Clear the error and start a new instance.
            Err.Clear()
            MyApp = CreateObject("Excel.Application")
            CloseExcel = True
        End If

        If Err.Number <> 0 Then
            MsgBox("Sorry, Excel cannot be started because of the error: " & ErrorToString(), MsgBoxStyle.Exclamation)
            GoTo ExitSub
        End If

        Err.Clear()

        'From here on, any error is reported by the error handler.
        On Error GoTo ExcelError
        MyApp.Visible = False

        'Create a new Excel workbook.
        NewWorkbook = MyApp.Workbooks.add

        ' Create and display a chart object.
        NewSheet = NewWorkbook.Worksheets(1)
        NewChart = NewWorkbook.Charts.Add
        nSeries = TChart1.Series.Count - 1
        ReDim HasError(nSeries)

        'Default the format to a smoothed XY scatter without markers
        NewChart.ChartType = 73

        'Write the chart title to excel
        If CheckChartTitle(TChart1) = True Then
            ChartTitle = GetChartTitle(TChart1)

            'Do not export the name of the template, which is always located in the
            'part1 of the chart title, before a line feed
            i = InStr(ChartTitle, Chr(10))
            ' InStr returns 0 when there is no line feed, so the whole title is kept. With "Tmpl"
            ' & Chr(10) & "Envelope", i = 5 and Len = 13, so the last 8 characters, "Envelope",
            ' remain.
            ChartTitle = Microsoft.VisualBasic.Right(ChartTitle, Len(ChartTitle) - i)
        Else
            ChartTitle = "Phase Envelope"
        End If

        'Write output table to excel.
        'Specify the row and column to start output.
        j = 1
        k = 1

        'Write the header of the table
        NewSheet.Cells(k, j).value = ChartTitle & " Output"

        NewSheet.Cells(k, j).Font.Bold = True
        NewSheet.Cells(k, j).Font.Underline = 2
        NewSheet.Cells(k, j).Font.Size = 11
        ' Skip a row so that series headers start on row 3, leaving row 2 blank.
        k = k + 2

        'Write each series as a block of columns: X, Y and, if present, the point labels.
        For n = 0 To nSeries
            ' nser is the last point index. An empty series gives -1, so no data rows are written
            ' for it.
            nser = TChart1.Series(n).Count - 1

            'Write the name of each series above its columns.
            With NewSheet.Range(NewSheet.Cells(k, j), NewSheet.Cells(k, j + 1))
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                .MergeCells = True
            End With
            NewSheet.Cells(k, j).value = TChart1.Series(n).Title
            NewSheet.Cells(k, j).Font.Bold = True
            NewSheet.Cells(k, j).Font.Color = QBColor(1)
            NewSheet.Cells(k, j).ColumnWidth = 15
            k = k + 1

            'Write X-data title
            NewSheet.Cells(k, j).value = TChart1.Axes.Bottom.Title.Caption
            NewSheet.Cells(k, j).Font.Bold = True
            NewSheet.Cells(k, j).Font.Color = QBColor(1)
            NewSheet.Cells(k, j).ColumnWidth = 15

            'Write Y-data title
            NewSheet.Cells(k, j + 1).value = TChart1.Axes.Left.Title.Caption
            NewSheet.Cells(k, j + 1).Font.Bold = True
            NewSheet.Cells(k, j + 1).Font.Color = QBColor(1)
            NewSheet.Cells(k, j + 1).ColumnWidth = 15

            'Loop through all data points in the series and write
            'the output.  Loop (write) vertically.
            For i = 0 To nser

                'Write X-data
                NewSheet.Cells(i + 1 + k, j).value = TChart1.Series(n).XValues.Value(i)

                'Write Y-data
                NewSheet.Cells(i + 1 + k, j + 1).value = TChart1.Series(n).YValues.Value(i)

                If TChart1(n)(i).Label <> Nothing Then
                    'Write label
                    NewSheet.Cells(i + 1 + k, j + 2).value = TChart1(n)(i).Label
                    ' HasError(n) marks series that have at least one labelled point. Both loops
                    ' use it to choose a 3- or 2-column block, so the column offsets j stay in
                    ' step between them.
                    HasError(n) = True
                End If
            Next i
            
            'If the series has labelled points, then write 3 columns instead of two
            If HasError(n) = True Then
                j = j + 3
            Else
                j = j + 2
            End If

            'Add a chart series for this block
            NewChart.SeriesCollection.add(Source:=NewSheet.Range("a4:a4"))
            ' Return k to the header row so that every block uses the same rows: name on row 3,
            ' axis titles on row 4 and data from row 5.
            k = k - 1
        Next n

        'Reset the column for the output of the first series
        j = 1
        ' k now points at the axis-title row (4), so data rows run from k + 1 to nser + k + 1,
        ' matching the rows written above.
        k = k + 1

        'Loop through the series and link them to the chart
        For n = 0 To nSeries

            nser = TChart1.Series(n).Count - 1

            'Write X-data (temperature in K or C)
            TmpString = "=" & NewSheet.Name & "!R" & k + 1 & "C" & VB6.Format(j, "") & ":R" & VB6.Format(nser + k + 1, "") & "C" & VB6.Format(j, "")

            'Write an array
            NewChart.SeriesCollection(n + 1).XValues = TmpString

            'Write Y-data
            TmpString = "=" & NewSheet.Name & "!R" & k + 1 & "C" & VB6.Format(j + 1, "") & ":R" & VB6.Format(nser + k + 1, "") & "C" & VB6.Format(j + 1, "")
            NewChart.SeriesCollection(n + 1).Values = TmpString

            'Write legends.
            NewChart.SeriesCollection(n + 1).Name = TChart1.Series(n).Title

            'Write series color to chart object
            NewChart.SeriesCollection(n + 1).Border.Color = System.Drawing.ColorTranslator.ToOle(TChart1.Series(n).Color)

            'Write lines or markers depending on the series type.
            If TypeOf TChart1.Series(n) Is Steema.TeeChart.Styles.Line Then
                'Get the actual line style
                line = TChart1.Series(n)
                LineStyle = line.LinePen.Style
                GetLineStyle(LineStyle)
                NewChart.SeriesCollection(n + 1).Border.LineStyle = LineStyle

            Else
                'Get marker style
                point = TChart1.Series(n)
                MarkStyle = point.Pointer.Style
                GetMarkStyle(MarkStyle)

                'Markers only, without a line
                With NewChart.SeriesCollection(n + 1)
                    .Border.LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone
                    .MarkerBackgroundColorIndex = Microsoft.Office.Interop.Excel.Constants.xlNone
                    .MarkerForegroundColor = System.Drawing.ColorTranslator.ToOle(point.Pointer.Pen.Color)
                    .MarkerStyle = MarkStyle
                    .Smooth = True
                    .MarkerSize = 10

                    'Set no shadow for symbols
                    .Shadow = False
                End With
            End If

            ' Each labelled point gets its own one-cell series, appended after all the main
            ' series. That is why ic is taken from SeriesCollection.Count and not from n.
            If HasError(n) = True Then
                For i = 0 To nser
                    If TChart1(n)(i).Label <> Nothing Then
                        'Add a series for the labelled point.
                        NewChart.SeriesCollection.add(Source:=NewSheet.Range("a4:a4"))

                        'Write X-data (temperature in K or C)
                        TmpString = "=" & NewSheet.Name & "!R" & k + 1 + i & "C" & VB6.Format(j, "") & ":R" & VB6.Format(k + 1 + i, "") & "C" & VB6.Format(j, "")

                        'Write an array
                        ic = NewChart.SeriesCollection.Count
                        NewChart.SeriesCollection(ic).XValues = TmpString

                        'Write Y-data
                        TmpString = "=" & NewSheet.Name & "!R" & k + 1 + i & "C" & VB6.Format(j + 1, "") & ":R" & VB6.Format(k + 1 + i, "") & "C" & VB6.Format(j + 1, "")
                        ic = NewChart.SeriesCollection.Count
                        NewChart.SeriesCollection(ic).Values = TmpString

                        'Write series marker and color
                        If UCase(TChart1(n)(i).Label) = "C" Then
                            ic = NewChart.SeriesCollection.Count
                            With NewChart.SeriesCollection(ic)
                                .MarkerBackgroundColorIndex = 3
                                .MarkerForegroundColorIndex = 3
                                .MarkerStyle = Microsoft.Office.Interop.Excel.Constants.xlCircle
                                .Smooth = True
                                .MarkerSize = 3
                                .Shadow = False
                            End With
                        ElseIf TChart1(n)(i).Label = "D" Then
                            'Dew data
                            ic = NewChart.SeriesCollection.Count
                            With NewChart.SeriesCollection(ic)
                                .MarkerBackgroundColorIndex = 32
                                .MarkerForegroundColorIndex = 5
                                .MarkerStyle = Microsoft.Office.Interop.Excel.Constants.xlSquare
                                .Smooth = True
                                .MarkerSize = 3
                                .Shadow = False
                            End With
                        End If

                        ' The label text is also shown as a data label on the main series,
                        ' coloured like the TChart series.
                        With NewChart.SeriesCollection(n + 1).Points(i + 1)
                            .HasDataLabel = True
                            .DataLabel.Text = TChart1(n)(i).Label
                            .DataLabel.Font.Color = System.Drawing.ColorTranslator.ToOle(TChart1.Series(n).Color)
                        End With
                    End If
                Next i
            End If

            'Move to the next block of columns
            If HasError(n) = True Then
                ' This must mirror the column advance in the first loop, or later series would
                ' point at the wrong columns.
                j = j + 3
            Else
                j = j + 2
            End If
        Next n

        ' After the loop, n equals the number of TChart series. Legend entries beyond n belong to
        ' the per-point series. This cleanup runs only when n is below 30.
        If n < 30 Then
            'Remove the legend entries of the series that were added for the labelled points
            iLegend = 0
            Do While iLegend < NewChart.SeriesCollection.Count - n
                ' Entries shift down after each delete, so index n + 1 is removed repeatedly,
                ' Count - n times in all.
                NewChart.Legend.LegendEntries(n + 1).DELETE()
                iLegend = iLegend + 1
            Loop
        End If

        'Disable the grid lines of the y-axis.
        With NewChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue)
            .HasMajorGridlines = False
            .HasMinorGridlines = False
        End With

        'Set all proper range for both X and Y axes.
        'Minimum and maximum values
        YMin = TChart1.Axes.Bottom.Minimum
        ' YMin and YMax hold the bottom-axis range here. They are reused for the left axis below.
        YMax = TChart1.Axes.Bottom.Maximum

        With NewChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory)

            'Set the Minimum and Maximum of the bottom axis
            .MinimumScale = YMin
            .MaximumScale = YMax

            'Use the increment of the bottom axis
            .ScaleType = Microsoft.Office.Interop.Excel.XlTrendlineType.xlLinear
            .MajorUnit = TChart1.Axes.Bottom.Increment

            'Set number format for bottom axis
            .TickLabels.NumberFormat = UCase(TChart1.Axes.Bottom.Labels.ValueFormat)

            'Major tic marks are inside.
            .MajorTickMark = Microsoft.Office.Interop.Excel.Constants.xlInside
        End With

        'Now do the same thing to the Y axis.
        YMin = TChart1.Axes.Left.Minimum
        ' These left-axis bounds are the ones checked before switching to a log scale.
        YMax = TChart1.Axes.Left.Maximum

        'Left axis
        With NewChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue)
            .MinimumScale = YMin
            .MaximumScale = YMax

            .MajorUnit = TChart1.Axes.Left.Increment
            .ScaleType = Microsoft.Office.Interop.Excel.XlTrendlineType.xlLinear
            .TickLabels.NumberFormat = UCase(TChart1.Axes.Left.Labels.ValueFormat)
            .MajorTickMark = Microsoft.Office.Interop.Excel.Constants.xlInside
        End With

        ' Grid lines are written only when cbxGrid is unchecked.
        If cbxGrid.CheckState = System.Windows.Forms.CheckState.Unchecked Then

            'Write grid lines for the abscissa and ordinate.
            LineStyle = TChart1.Axes.Bottom.Grid.Style
            GetLineStyle(LineStyle)

            'Generate the grid lines for the abscissa
            With NewChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory)
                .HasMajorGridlines = True

                'Write the style of the grid line in terms of the integral value.
                .MajorGridlines.Border.LineStyle = LineStyle

                'Specify the color of the grid lines
                .MajorGridlines.Border.Color = System.Drawing.ColorTranslator.ToOle(TChart1.Axes.Bottom.Grid.Color)
            End With

            'Now write the grid lines for the ordinate.
            LineStyle = TChart1.Axes.Left.Grid.Style
            GetLineStyle(LineStyle)

            'Generate the grid lines.
            With NewChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue)
                .HasMajorGridlines = True

                'Write the style of the grid line in terms of the integral value.
                .MajorGridlines.Border.LineStyle = LineStyle

                'Specify the color of the grid lines.
                .MajorGridlines.Border.Color = System.Drawing.ColorTranslator.ToOle(TChart1.Axes.Left.Grid.Color)
            End With
        End If

        'Use a logarithmic scale for the Y axis if requested.
        If cbxPresLog.CheckState Then

            'Ensure that the Y axis has values greater than 0,
            'otherwise Excel would give an error.
            If YMin <= 0 Or YMax <= 0 Then
                MsgBox("Minimum or Maximum value of Y-axis must be greater than 0.", MsgBoxStyle.Exclamation)
                GoTo QuitExcel
            End If

            'Take logarithm of the Y scale.
            With NewChart.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue)
                ' Automatic units replace the linear MajorUnit copied from TChart, since that step
                ' would not suit a log scale.
                .MinorUnitIsAuto = True
                .MajorUnitIsAuto = True
                .ReversePlotOrder = False
                .ScaleType = Microsoft.Office.Interop.Excel.XlTrendlineType.xlLogarithmic
            End With
        End If

        'Specify title and axis titles

        With NewChart
            .HasTitle = True
            .ChartTitle.Characters.Text = ChartTitle
            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasTitle = True
            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = TChart1.Axes.Bottom.Title.Caption
            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).HasTitle = True
            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = TChart1.Axes.Left.Title.Caption
        End With

        'Specify the font of the chart title
        With NewChart.ChartTitle.Font
            'Specify the font name and size
            .Name = "Arial"
            .FontStyle = "Bold"
            .Size = 20
            .Strikethrough = False
            .Superscript = False
            .Subscript = False
            .OutlineFont = False
            .Shadow = False
            .Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleNone
            .ColorIndex = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
            .Background = Microsoft.Office.Interop.Excel.Constants.xlAutomatic
        End With

        'Set the plotting area color white, without a border
        With NewChart.PlotArea
            .Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White)
            .Border.LineStyle = Microsoft.Office.Interop.Excel.Constants.xlNone
        End With

        'Give the chart area a continuous border
        NewChart.ChartArea.Border.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

        'Deselect the chart.
        NewChart.Deselect()

        'Make Excel visible and user controlled.
        MyApp.Visible = True
        ' Excel was kept hidden while the chart was built. Handing control to the user lets the
        ' instance stay open after the reference is released.
        MyApp.UserControl = True

' Every path, including errors, ends here so that the wait cursor is always restored.
ExitSub:
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub

ExcelError:
        MsgBox("Unable to export results to excel because of the error: " & Chr(13) & Chr(10) & ErrorToString(), MsgBoxStyle.Exclamation)

QuitExcel:
        If CloseExcel Then
            ' Suppress the save prompt for the unsaved new workbook so that Quit does not block.
            MyApp.DisplayAlerts = False
            MyApp.Quit()
        Else
            MyApp.Visible = True
        End If
        GoTo ExitSub
    End Sub
End Class
