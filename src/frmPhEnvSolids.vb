' Plots solid-phase envelopes of temperature against pressure, as returned by MFPHES, on a
' TeeChart. The user can then edit, copy, print, zoom, export to Excel or start a fixed T,P flash
' from a chart point. The constructor wires up the chart editor. The Load event runs
' FormActivate_Routine, which adds one Line series per envelope, fits the axes to the data and
' rounds them through GetXAxisLimits and GetYAxisLimits. The Options button sets cmdLegendPressed
' and reruns FormActivate_Routine, so a series chosen in the legend dialog is removed and the axes
' refitted. Mouse moves keep the last axis coordinates in coord for the flash command, and the
' zoom handlers save and restore axis increments.
Imports Steema.TeeChart
Imports Steema.TeeChart.Styles
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' Form holding one TeeChart plot; mSetNo must track the number of series on TChart1, because
''' removal by legend index and colour choice both depend on it.
''' </summary>
Public Class frmPhEnvSolids
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set by the Options button before the legend dialog opens; tells FormActivate_Routine to act
    ''' on DeletedPlot instead of building envelopes.
    ''' </summary>
    Private cmdLegendPressed As Boolean
    ''' <summary>
    ''' Count of series currently plotted; it rises per added envelope, falls per removed one, and
    ''' feeds the series colour and the legend offset.
    ''' </summary>
    Private mSetNo As Integer
    ''' <summary>
    ''' Reassigned for every envelope, so the mark handler is attached with AddHandler to each new
    ''' series rather than only to the latest one.
    ''' </summary>
    Private WithEvents mLineSeries As Line
    ''' <summary>
    ''' Once True, FormActivate_Routine no longer calls MFPHES or rebuilds series.
    ''' </summary>
    Private bDeletedPlots As Boolean
    ''' <summary>
    ''' Axis increments captured on the first zoom so TChart1_UndoneZoom can put them back.
    ''' </summary>
    Private old_xincrement As Double
    Private old_yincrement As Double
    ''' <summary>
    ''' True from the first zoom until it is undone; stops repeated zooms from overwriting the saved
    ''' increments.
    ''' </summary>
    Private zoomed As Boolean
    ''' <summary>
    ''' Last mouse position in axis units (X at 0, Y at 1), written by TChart1_MouseMove and read by
    ''' mnuPTFlash_Click.
    ''' </summary>
    Dim coord(2) As Double

    ''' <summary>
    ''' Only the chart and editor wiring happens here; the plot itself is built later, in the Load
    ''' handler.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        FormLoad_Routine()
    End Sub

    ''' <summary>
    ''' Positions the form, links TeeEditor1 to the chart and TeeCommander1 to that editor, and
    ''' limits the editor to its General page.
    ''' </summary>
    Private Sub FormLoad_Routine()
        PosForm(Me.Height, Me.Width, Me.Top, Me.Left)
        TeeEditor1.Chart = TChart1
        TeeCommander1.Editor = TeeEditor1
        TeeEditor1.Options = New Editors.ChartEditorOptions() {Editors.ChartEditorOptions.General}
    End Sub

    ''' <summary>
    ''' Builds or refreshes the plot. With cmdLegendPressed set, it removes the series whose 1-based
    ''' position is in DeletedPlot (0 means none) and refits the axes over the remaining points.
    ''' Otherwise, until a deletion has happened, it fetches envelopes from MFPHES and adds one
    ''' series per non-empty envelope. Exceptions are reported in a message box; paths that do not
    ''' exit early end with an MFOUT call.
    ''' </summary>
    Public Sub FormActivate_Routine()
        Const SpaceTopLeft As Short = 50 ' Position in from top left-hand corner for first legend entry
        Dim PlotDrawn, PhEnvAvailable As Boolean
        Dim I, j As Integer
        ' Arrays are indexed by envelope slot (0 to 6, as in GetPhaseEnv) and then by point (up to
        ' 70). nPhases holds a code per point, Temperature and Pressure the coordinates, and
        ' P_Phases the point count of each envelope.
        Dim nPhases(6, 69) As Integer
        Dim Temperature(6, 69), Pressure(6, 69) As Double
        Dim P_Phases(6) As Integer
        Dim PhNotAvail(19) As Integer
        Dim NoOfHydrates As Integer
        Dim AxisMin, AxisMax, AxisMinE, AxisMaxE As String
        Dim Increment As Double
        Dim LabelFormat As String
        ' False until the first point sets both ends of each axis; after that, points can only
        ' widen the range.
        Dim ManualMin As Boolean
        Dim TxtCoord As String
        Dim MessageOut As String

        Try

            ' Empty limit strings make GetXAxisLimits and GetYAxisLimits compute both ends from
            ' the data rather than keep a fixed end.
            AxisMinE = "" : AxisMaxE = "" : AxisMin = "" : AxisMax = "" : LabelFormat = "" : TxtCoord = ""

            If (cmdLegendPressed = True) Then
                ' A legend dialog closed without choosing a series leaves DeletedPlot at 0; the
                ' flag is cleared and the chart is left unchanged.
                If (DeletedPlot = 0) Then
                    cmdLegendPressed = False
                    Exit Sub
                End If
                ' DeletedPlot counts from 1 while the series collection counts from 0, hence the -
                ' 1.
                TChart1.Series.Remove(TChart1.Series.Item(DeletedPlot - 1))
                mSetNo = mSetNo - 1
                DeletedPlot = 0
                ' Removing the last series clears the chart and disposes the legend dialog, then
                ' returns before the refit below.
                If mSetNo = 0 Then
                    cmdClear_Click(cmdClear, New System.EventArgs())
                    frmPhEnvLegend.Dispose()
                    Exit Sub
                End If
                ' Refits both axes to the remaining points: the first point sets minimum and
                ' maximum, and every later point can only extend them. No rounding through the
                ' limit helpers is done on this path.
                For I = 0 To TChart1.Series.Count - 1
                    For j = 0 To TChart1.Series.Item(I).Count - 1
                        If (ManualMin = False) Then
                            ' The assignment order keeps Minimum <= Maximum at every step. A value
                            ' at or above the current minimum raises the maximum first; a smaller
                            ' value lowers the minimum first. For example, with the axis at 0–10
                            ' and a first X of 25, Maximum becomes 25 and then Minimum becomes 25,
                            ' so the axis never passes through 25–10.
                            If (TChart1.Series.Item(I).XValues.Value(j) >= TChart1.Axes.Bottom.Minimum) Then
                                TChart1.Axes.Bottom.Maximum = TChart1.Series.Item(I).XValues.Value(j)
                                TChart1.Axes.Bottom.Minimum = TChart1.Series.Item(I).XValues.Value(j)
                            Else
                                TChart1.Axes.Bottom.Minimum = TChart1.Series.Item(I).XValues.Value(j)
                                TChart1.Axes.Bottom.Maximum = TChart1.Series.Item(I).XValues.Value(j)
                            End If
                            If (TChart1.Series.Item(I).YValues.Value(j) >= TChart1.Axes.Left.Minimum) Then
                                TChart1.Axes.Left.Maximum = TChart1.Series.Item(I).YValues.Value(j)
                                TChart1.Axes.Left.Minimum = TChart1.Series.Item(I).YValues.Value(j)
                            Else
                                TChart1.Axes.Left.Minimum = TChart1.Series.Item(I).YValues.Value(j)
                                TChart1.Axes.Left.Maximum = TChart1.Series.Item(I).YValues.Value(j)
                            End If
                            ManualMin = True
                        End If
                        If (TChart1.Series.Item(I).XValues.Value(j) > TChart1.Axes.Bottom.Maximum) Then
                            TChart1.Axes.Bottom.Maximum = TChart1.Series.Item(I).XValues.Value(j)
                        End If
                        If (TChart1.Series.Item(I).XValues.Value(j) < TChart1.Axes.Bottom.Minimum) Then
                            TChart1.Axes.Bottom.Minimum = TChart1.Series.Item(I).XValues.Value(j)
                        End If
                        If (TChart1.Series.Item(I).YValues.Value(j) > TChart1.Axes.Left.Maximum) Then
                            TChart1.Axes.Left.Maximum = TChart1.Series.Item(I).YValues.Value(j)
                        End If
                        If (TChart1.Series.Item(I).YValues.Value(j) < TChart1.Axes.Left.Minimum) Then
                            TChart1.Axes.Left.Minimum = TChart1.Series.Item(I).YValues.Value(j)
                        End If
                    Next j
                Next I
                ' From here on the remaining series are kept as they are and are never rebuilt
                ' from MFPHES.
                bDeletedPlots = True
            End If
            If (bDeletedPlots = False) Then
                TChart1.Header.Text = "Phase Envelopes for Solids"
                ' Call Multiflash Phase Envelopes routine
                MFPHES(Temperature(0, 0), Pressure(0, 0), nPhases(0, 0), P_Phases(0), PhNotAvail(0), NoOfHydrates)
                ' Check if any phase envelopes has to be plotted
                PhEnvAvailable = False
                For I = 0 To 19
                    If (PhNotAvail(I) > 0) Then PhEnvAvailable = True
                Next I
                If (PhEnvAvailable = True) Then
                    MFOUT(MFOutputText, 300000)
                    DispOut("Description: ", 1, "Missing")
                    Close()
                    Exit Sub
                End If
                If (NoOfHydrates > 0) Then ' Hydrates are present, hydrophilic water may or may not be available
                    MsgBox("No hydrates, waxes and asphaltene present", MsgBoxStyle.Exclamation, "Multiflash")
                Else
                    ' In this branch, entries 1, 2, 3, 5 and 6 of PhNotAvail each raise their own
                    ' warning when they equal -1, so several boxes may appear in turn.
                    If (PhNotAvail(1) = -1) Then MsgBox("Hydrate I is not present", MsgBoxStyle.Exclamation, "Multiflash")
                    If (PhNotAvail(2) = -1) Then MsgBox("Hydrate II is not present", MsgBoxStyle.Exclamation, "Multiflash")
                    If (PhNotAvail(3) = -1) Then MsgBox("Water phase is not present", MsgBoxStyle.Exclamation, "Multiflash")
                    If (PhNotAvail(5) = -1) Then MsgBox("Wax phase is not present", MsgBoxStyle.Exclamation, "Multiflash")
                    If (PhNotAvail(6) = -1) Then MsgBox("Asphaltene phase is not present", MsgBoxStyle.Exclamation, "Multiflash")
                End If
                ' One series per envelope slot with a non-zero point count; empty slots add
                ' nothing and do not advance mSetNo or the colour sequence.
                For j = 0 To P_Phases.Length - 1
                    If P_Phases(j) <> 0 Then
                        'Create new Line series

                        PlotDrawn = True
                        mLineSeries = New Line
                        ' Each series gets its own handler, so marks on every envelope are
                        ' filtered down to C and D.
                        AddHandler mLineSeries.GetSeriesMark, AddressOf mLineSeries_GetSeriesMark
                        ' mSetNo is advanced before the colour is chosen, so the first series
                        ' passes 1 to GetNextTChartGraphColour.
                        mSetNo = mSetNo + 1
                        TChart1.Series.Add(mLineSeries)
                        mLineSeries.Title = GetPhaseEnv(j)
                        mLineSeries.Color = GetNextTChartGraphColour(mSetNo)
                        mLineSeries.LinePen.Width = 2
                        TChart1.Axes.Bottom.Labels.Style = AxisLabelStyle.Value
                        ' Marks show the point's label text; mLineSeries_GetSeriesMark blanks
                        ' everything but C and D, and Clip keeps marks inside the chart area.
                        mLineSeries.Marks.Visible = True
                        mLineSeries.Marks.Style = MarksStyles.Label
                        mLineSeries.Marks.Transparent = True
                        mLineSeries.Marks.Font.Color = mLineSeries.Color
                        mLineSeries.Marks.Clip = True
                        ' With no ordering on X or Y, points are drawn in the order MFPHES
                        ' returned them; a curve that doubles back in temperature would otherwise
                        ' be re-sorted by X.
                        mLineSeries.XValues.Order = ValueListOrder.None
                        mLineSeries.YValues.Order = ValueListOrder.None

                        For I = 0 To P_Phases(j) - 1
                            ' Point codes 1 and 2 become the labels C and D; any other code leaves
                            ' the label empty.
                            If nPhases(j, I) = 1 Then
                                TxtCoord = "C"
                            ElseIf nPhases(j, I) = 2 Then
                                TxtCoord = "D"
                            End If
                            ' Only the first series seeds the axis range, from its first point;
                            ' later series can only widen it.
                            If (mSetNo = 1) Then
                                If (ManualMin = False) Then
                                    If (Pressure(j, I) >= TChart1.Axes.Left.Minimum) Then
                                        TChart1.Axes.Left.Maximum = Pressure(j, I)
                                        TChart1.Axes.Left.Minimum = Pressure(j, I)
                                    Else
                                        TChart1.Axes.Left.Minimum = Pressure(j, I)
                                        TChart1.Axes.Left.Maximum = Pressure(j, I)
                                    End If
                                    If (Temperature(j, I) >= TChart1.Axes.Bottom.Minimum) Then
                                        TChart1.Axes.Bottom.Maximum = Temperature(j, I)
                                        TChart1.Axes.Bottom.Minimum = Temperature(j, I)
                                    Else
                                        TChart1.Axes.Bottom.Minimum = Temperature(j, I)
                                        TChart1.Axes.Bottom.Maximum = Temperature(j, I)
                                    End If
                                    ManualMin = True
                                End If
                            End If
                            mLineSeries.Add(Temperature(j, I), Pressure(j, I), TxtCoord)
                            ' Reset so the next point gets an empty label unless its own code is 1
                            ' or 2.
                            TxtCoord = ""
                            ' Widens the range to include this point, so once all series are added
                            ' Minimum and Maximum are the data extremes.
                            If (Pressure(j, I) > TChart1.Axes.Left.Maximum) Then
                                TChart1.Axes.Left.Maximum = Pressure(j, I)
                            End If
                            If (Pressure(j, I) < TChart1.Axes.Left.Minimum) Then
                                TChart1.Axes.Left.Minimum = Pressure(j, I)
                            End If
                            If (Temperature(j, I) > TChart1.Axes.Bottom.Maximum) Then
                                TChart1.Axes.Bottom.Maximum = Temperature(j, I)
                            End If
                            If (Temperature(j, I) < TChart1.Axes.Bottom.Minimum) Then
                                TChart1.Axes.Bottom.Minimum = Temperature(j, I)
                            End If

                        Next I
                    End If
                Next j
                ' PlotDrawn stays False only when every P_Phases entry is zero.
                If (PlotDrawn = False) Then
                    MessageBox.Show("Cannot display plot because there are no calculated values.", "Multiflash", System.Windows.Forms.MessageBoxButtons.OK)
                    Close()
                    Exit Sub
                Else
                    ' Processes pending window messages before the raw axis limits are read back
                    ' for rounding.
                    Application.DoEvents()
                    ' Rounds the data extremes outward to multiples of a chosen step (see
                    ' GetXAxisLimits). The returned strings are converted with MF_CDbl and
                    ' assigned in the order that keeps Minimum <= Maximum.
                    GetXAxisLimits(CStr(TChart1.Axes.Bottom.Minimum), CStr(TChart1.Axes.Bottom.Maximum), AxisMinE, AxisMaxE, Increment, LabelFormat)
                    If (MF_CDbl(AxisMaxE) >= TChart1.Axes.Bottom.Minimum) Then
                        TChart1.Axes.Bottom.Maximum = MF_CDbl(AxisMaxE)
                        TChart1.Axes.Bottom.Minimum = MF_CDbl(AxisMinE)
                    Else
                        TChart1.Axes.Bottom.Minimum = MF_CDbl(AxisMinE)
                        TChart1.Axes.Bottom.Maximum = MF_CDbl(AxisMaxE)
                    End If
                    ' Same rounding for pressure; Increment and LabelFormat from these calls are
                    ' not applied to the axes here.
                    GetYAxisLimits(CStr(TChart1.Axes.Left.Minimum), CStr(TChart1.Axes.Left.Maximum), AxisMin, AxisMax, Increment, LabelFormat)
                    If (MF_CDbl(AxisMax) >= TChart1.Axes.Left.Minimum) Then
                        TChart1.Axes.Left.Maximum = MF_CDbl(AxisMax)
                        TChart1.Axes.Left.Minimum = MF_CDbl(AxisMin)
                    Else
                        TChart1.Axes.Left.Minimum = MF_CDbl(AxisMin)
                        TChart1.Axes.Left.Maximum = MF_CDbl(AxisMax)
                    End If
                    reDoLabels(TChart1, 8, 10)
                End If
                Application.DoEvents()

                ' OutUnit entry 2 gives the temperature unit and entry 3 the pressure unit;
                ' GetYAxisLimits and mnuPTFlash_Click use the same entries.
                TChart1.Axes.Bottom.Title.Caption = "Temperature / " & OutUnit(2)
                TChart1.Axes.Left.Title.Caption = "Pressure / " & OutUnit(3)
                ' Applies the current grid checkbox state to the new axes.
                cbxGrid_CheckStateChanged(cbxGrid, New System.EventArgs())
                ' Position legends for each phase envelope
                TChart1.Legend.TopLeftPos = SpaceTopLeft - mSetNo * 1.4
                ' Re-enables the controls that cmdClear_Click disables, now that a plot exists.
                cmdOptions.Enabled = True
                cmdPrint.Enabled = True
                cmdCopy.Enabled = True
                cmdWriteToExcel.Enabled = True
                TeeCommander1.Enabled = True
                cbxGrid.Enabled = True
            End If
            Me.Cursor = Cursors.Default

        Catch eError As Exception

            ' The cursor is reset on this path as well as on the normal one.
            Me.Cursor = Cursors.Default
            ' One specific error number is reported as an axis ordering problem; any other error
            ' shows Err.Description.
            If (Err.Number = -2147418113) Then
                MessageBox.Show("Axis Minimum Value must be <= Maximum." & vbCrLf & _
                         "Graph data will be destroyed.")
            Else
                MessageBox.Show(Err.Description & vbCrLf & "Graph data will be destroyed.")
            End If
        End Try
        ' A 3000-character space-filled string and its length are passed to MFOUT; the early Exit
        ' Sub paths above skip this call.
        MessageOut = Space(3000)
        MFOUT(MessageOut, 3000)
    End Sub

    Private Sub frmPhEnvSolids_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The plot is first built when the form loads, after the constructor's setup.
        FormActivate_Routine()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ' Purpose       :    To allow user to change status of grid on plot

    Private Sub cbxGrid_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxGrid.CheckStateChanged
        ' Checked means hide: ticking the box turns both grids off. cmdClear_Click unchecks it, so
        ' the next plot starts with grids visible.
        If (cbxGrid.CheckState = System.Windows.Forms.CheckState.Checked) Then
            TChart1.Axes.Left.Grid.Visible = False
            TChart1.Axes.Bottom.Grid.Visible = False
        Else
            TChart1.Axes.Left.Grid.Visible = True
            TChart1.Axes.Bottom.Grid.Visible = True
        End If
    End Sub
    ' Purpose       :    To clear chart

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ' Empties the chart and disables every action that needs data, including this button, and
        ' blanks lblCoord so no stale coordinates remain. FormActivate_Routine also calls it when
        ' the last series is removed.
        TChart1.Series.Clear()
        TChart1.Axes.Left.Title.Caption = ""
        TChart1.Axes.Bottom.Title.Caption = ""
        TChart1.Header.Text = ""
        TChart1.Axes.Visible = False
        TChart1.Walls.Visible = False
        cbxGrid.CheckState = System.Windows.Forms.CheckState.Unchecked
        cmdOptions.Enabled = False
        cmdPrint.Enabled = False
        cmdCopy.Enabled = False
        cmdWriteToExcel.Enabled = False
        TeeCommander1.Enabled = False
        cbxGrid.Enabled = False
        cmdClear.Enabled = False
        lblCoord.Text = Nothing

    End Sub
    ' Purpose       :    To copy chart

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        ' Puts the chart on the clipboard as a metafile image.
        TChart1.Export.Image.Metafile.CopyToClipboard()
    End Sub
    ' Purpose       :    To allow changes to be made to the labels, and titles of the chart

    Private Sub cmdOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOptions.Click
        ' Sets gCalledOptFrom to this form and opens the legend dialog modally. Afterwards
        ' FormActivate_Routine runs with cmdLegendPressed set and removes the series named by
        ' DeletedPlot, if any.
        gCalledOptFrom = Me
        cmdLegendPressed = True
        frmPhEnvLegend.ShowDialog()
        FormActivate_Routine()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Opens TeeChart's print preview rather than printing directly.
        TChart1.Printer.Preview()
    End Sub

    ''' <summary>
    ''' Exports every series to a new Excel workbook and builds an Excel chart from it. Each series
    ''' takes two sheet columns (X and Y), plus a third for point labels when any point has one.
    ''' Each labelled point also gets an extra one-point series drawn as a marker, and the legend
    ''' entries of those extra series are removed afterwards.
    ''' </summary>
    Private Sub cmdWriteToExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWriteToExcel.Click
        Dim row, col, index As Integer
        Dim ErrFound As Boolean = False

        Me.Cursor = Cursors.WaitCursor
        ' Resume Next is used only to probe: a failed GetObject means no Excel instance is
        ' running.
        On Error Resume Next
        Err.Clear()
        Dim seriesTitle As String
        Dim lLine As Line
        Dim iLineStyle, i, iPos As Integer
        Dim XMin, XMax As Double
        Dim nRow As Integer
        Dim sFormula As String
        Dim rowIndex As Integer
        Dim iRow, IMax As Integer
        Dim DeleteAnySeries() As Boolean
        Dim objApp As Object
        Dim objBook As Object
        Dim objSheet As Object
        Dim objChart As Object

        objApp = Nothing
        objApp = GetObject(, "Excel.Application")

        If Err.Number <> 0 Then
            ' Excel is not running so start it
            Err.Clear()
            objApp = CreateObject("Excel.Application")
            ' ErrFound records that this routine started Excel, so the error handler quits it
            ' instead of only closing the new workbook.
            ErrFound = True
        End If
        If Err.Number <> 0 Then
            MsgBox("Sorry, Excel cannot be started because of the error: " & ErrorToString(), MsgBoxStyle.Exclamation, Nothing)
        Else
            Err.Clear()
            ' From here on, any automation failure jumps to CantStartExcel.
            On Error GoTo CantStartExcel
            objApp.Visible = False
            objBook = objApp.Workbooks.add()
            objSheet = objBook.Worksheets(1)
            objChart = objBook.Charts.add
            objChart.ChartType = 73

            If (CheckChartTitle(TChart1) = True) Then
                seriesTitle = GetChartTitle(TChart1)
                ' Keeps only the text after the first line feed; with none, InStr gives 0 and the
                ' whole title is kept. For example, "A" & vbLf & "B" gives iPos = 2 and Len = 3,
                ' so Right(..., 1) = "B".
                iPos = InStr(seriesTitle, vbLf)
                seriesTitle = Microsoft.VisualBasic.Right(seriesTitle, Microsoft.VisualBasic.Len(seriesTitle) - iPos)
            Else
                seriesTitle = "Phase Envelopes for Solids"
            End If

            ' Output Title - Assume Column 1
            row = 1 : col = 1
            ' Sheet layout: title in row 1; each series block starts in row 3 with its title
            ' merged over its X and Y columns; axis captions are in row 4 and data starts in row
            ' 5.
            objSheet.Cells(row, col).Value = seriesTitle & " Output"
            objSheet.Cells(row, col).Font.Bold = True
            objSheet.Cells(row, col).Font.Underline = 2
            objSheet.Cells(row, col).Font.Size = 11
            row = row + 2

            ' DeleteAnySeries flags series that have at least one labelled point; those blocks
            ' take a third column.
            ReDim DeleteAnySeries(TChart1.Series.Count)
            IMax = TChart1.Series.Count - 1
            For index = 0 To IMax
                ' Put Series Title series, then Abscissa and Ordinate values
                With objSheet.Range(objSheet.Cells(row, col), objSheet.Cells(row, col + 1))
                    .HorizontalAlignment = Excel.Constants.xlCenter
                    .MergeCells = True
                End With

                objSheet.Cells(row, col).Value = TChart1.Series.Item(index).Title
                objSheet.Cells(row, col).Font.Bold = True
                objSheet.Cells(row, col).Font.Color = QBColor(1)
                objSheet.Cells(row, col).ColumnWidth = 15
                row = row + 1
                objSheet.Cells(row, col).Value = TChart1.Axes.Bottom.Title.Caption
                objSheet.Cells(row, col).Font.Bold = True
                objSheet.Cells(row, col).Font.Color = QBColor(1)
                objSheet.Cells(row, col).ColumnWidth = 15
                objSheet.Cells(row, col + 1).Value = TChart1.Axes.Left.Title.Caption
                objSheet.Cells(row, col + 1).Font.Bold = True
                objSheet.Cells(row, col + 1).Font.Color = QBColor(1)
                objSheet.Cells(row, col + 1).ColumnWidth = 15
                ' Now put the data in the rows
                nRow = TChart1.Series.Item(index).Count - 1
                For rowIndex = 0 To nRow
                    ' row is 4 here, so point rowIndex goes to sheet row rowIndex + 5; the label
                    ' goes in the column to the right of Y.
                    objSheet.Cells(rowIndex + 1 + row, col).Value = TChart1.Series.Item(index).XValues.Value(rowIndex)
                    objSheet.Cells(rowIndex + 1 + row, col + 1).Value = TChart1.Series.Item(index).YValues.Value(rowIndex)
                    ' Comparing a String with Nothing treats Nothing as an empty string, so an
                    ' empty label also counts as no label.
                    If (TChart1.Item(index).Item(rowIndex).Label <> Nothing) Then
                        objSheet.Cells(rowIndex + 1 + row, col + 2).Value = TChart1.Item(index).Item(rowIndex).Label
                        DeleteAnySeries(index) = True
                    End If
                Next rowIndex
                If DeleteAnySeries(index) = True Then
                    col = col + 3
                Else
                    col = col + 2
                End If
                ' Adds a placeholder series that points at one cell; the second pass replaces its
                ' X and Y ranges.
                objChart.SeriesCollection.add(Source:=objSheet.Range("a4:a4"))
                ' Undoes the row + 1 above so every block starts on the same row; blocks are
                ' spread across columns instead.
                row = row - 1
            Next index
            objSheet.Columns.AutoFit()

            'Put in the data
            col = 1
            ' row becomes 4, so the data ranges below start at R5.
            row = row + 1
            For index = 0 To IMax
                nRow = TChart1.Series.Item(index).Count - 1
                ' R1C1 range of the block's X column; for example, three points in column 1 on
                ' sheet S give =S!R5C1:R7C1.
                sFormula = "=" & objSheet.Name & "!R" & row + 1 & "C" & VB6.Format(col) & ":R" & VB6.Format(nRow + row + 1) & "C" & VB6.Format(col)
                objChart.SeriesCollection(index + 1).XValues = sFormula
                sFormula = "=" & objSheet.Name & "!R" & row + 1 & "C" & VB6.Format(col + 1) & ":R" & VB6.Format(nRow + row + 1) & "C" & VB6.Format(col + 1)
                objChart.SeriesCollection(index + 1).Values = sFormula
                objChart.SeriesCollection(index + 1).Name = TChart1.Series.Item(index).Title
                objChart.SeriesCollection(index + 1).Border.Color = ColorTranslator.ToOle(TChart1.Series.Item(index).Color)
                If (TypeOf TChart1.Series.Item(index) Is Steema.TeeChart.Styles.Line) Then
                    lLine = TChart1.Series.Item(index)
                    ' The TeeChart pen style is passed through GetLineStyle before being applied
                    ' to the Excel series border.
                    iLineStyle = lLine.LinePen.Style
                    GetLineStyle(iLineStyle)
                    objChart.SeriesCollection(index + 1).Border.LineStyle = iLineStyle
                End If

                ' Each labelled point gets its own one-point series over the same cells, styled by
                ' its label, plus a data label on the matching point of the main series.
                If DeleteAnySeries(index) Then
                    For rowIndex = 0 To nRow
                        If (TChart1.Item(index).Item(rowIndex).Label <> Nothing) Then
                            objChart.SeriesCollection.add(Source:=objSheet.Range("a4:a4"))
                            sFormula = "=" & objSheet.Name & "!R" & row + 1 + rowIndex & "C" & VB6.Format(col) & ":R" & VB6.Format(row + 1 + rowIndex) & "C" & VB6.Format(col)
                            iRow = objChart.SeriesCollection.Count
                            objChart.SeriesCollection(iRow).XValues = sFormula
                            sFormula = "=" & objSheet.Name & "!R" & row + 1 + rowIndex & "C" & VB6.Format(col + 1) & ":R" & VB6.Format(row + 1 + rowIndex) & "C" & VB6.Format(col + 1)
                            objChart.SeriesCollection(iRow).Values = sFormula

                            ' C is matched in any case, D only in upper case.
                            If (UCase(TChart1.Item(index).Item(rowIndex).Label) = "C") Then
                                With objChart.SeriesCollection(iRow)
                                    .MarkerBackgroundColorIndex = 3
                                    .MarkerForegroundColorIndex = 3
                                    .MarkerStyle = Excel.Constants.xlCircle
                                    .Smooth = True
                                    .MarkerSize = 3
                                    .Shadow = False
                                End With

                            ElseIf TChart1.Item(index).Item(rowIndex).Label = "D" Then
                                With objChart.SeriesCollection(iRow)
                                    .MarkerBackgroundColorIndex = 32
                                    .MarkerForegroundColorIndex = 5
                                    .MarkerStyle = Excel.Constants.xlSquare
                                    .Smooth = True
                                    .MarkerSize = 3
                                    .Shadow = False
                                End With

                            End If
                            ' Excel point indexes count from 1, hence rowIndex + 1.
                            With objChart.SeriesCollection(index + 1).Points(rowIndex + 1)
                                .HasDataLabel = True
                                .DataLabel.Text = TChart1.Item(index).Item(rowIndex).Label
                                .DataLabel.Font.Color = ColorTranslator.ToOle(TChart1.Series.Item(index).Color)
                            End With
                        End If
                    Next rowIndex
                End If
                ' Advances col exactly as the first pass did, so the ranges line up with the
                ' columns written there.
                If DeleteAnySeries(index) = True Then
                    col = col + 3
                Else
                    col = col + 2
                End If
            Next index
            If index < 30 Then
                ' After the loop, index equals the number of TeeChart series. Deleting the legend
                ' entry at position index + 1 repeatedly removes every marker-series entry,
                ' because later entries shift down after each deletion.
                i = 0
                Do While i < (objChart.SeriesCollection.Count - index)
                    objChart.Legend.LegendEntries(index + 1).DELETE()
                    i = i + 1
                Loop
            End If

            'Formatting Graph Axes
            With objChart.Axes(Excel.XlAxisType.xlValue)
                .HasMajorGridlines = False
                .HasMinorGridlines = False
            End With

            ' Excel axes copy the current TeeChart bounds and increments so the export matches the
            ' chart on screen.
            XMin = TChart1.Axes.Bottom.Minimum
            XMax = TChart1.Axes.Bottom.Maximum
            With objChart.Axes(Excel.XlAxisType.xlCategory)
                .MinimumScale = XMin
                .MaximumScale = XMax
                .ScaleType = Excel.XlTrendlineType.xlLinear
                .MajorUnit = TChart1.Axes.Bottom.Increment
                ' The TeeChart value format string is upper-cased before use as the Excel number
                ' format.
                .TickLabels.NumberFormat = UCase(TChart1.Axes.Bottom.Labels.ValueFormat)
                .MajorTickMark = Excel.Constants.xlInside
            End With
            XMin = TChart1.Axes.Left.Minimum
            XMax = TChart1.Axes.Left.Maximum
            With objChart.Axes(Excel.XlAxisType.xlValue)
                .MinimumScale = XMin
                .MaximumScale = XMax
                .MajorUnit = TChart1.Axes.Left.Increment
                .ScaleType = Excel.XlTrendlineType.xlLinear
                .TickLabels.NumberFormat = UCase(TChart1.Axes.Left.Labels.ValueFormat)
                .MajorTickMark = Excel.Constants.xlInside
            End With
            'END FORMATTING GRAPH AXES

            'GET GRIDLINE PROPERTIES:
            If (cbxGrid.CheckState = System.Windows.Forms.CheckState.Unchecked) Then
                ' Gridlines are exported only when the checkbox is unchecked, which is when the
                ' grids are visible on screen.
                iLineStyle = TChart1.Axes.Bottom.Grid.Style
                GetLineStyle(iLineStyle)
                With objChart.Axes(Excel.XlAxisType.xlCategory)
                    .HasMajorGridlines = True
                    .MajorGridlines.Border.LineStyle = iLineStyle
                    .MajorGridlines.Border.Color = ColorTranslator.ToOle(TChart1.Axes.Bottom.Grid.Color)
                End With

                iLineStyle = TChart1.Axes.Left.Grid.Style
                GetLineStyle(iLineStyle)
                With objChart.Axes(Excel.XlAxisType.xlValue)
                    .HasMajorGridlines = True
                    .MajorGridlines.Border.LineStyle = iLineStyle
                    .MajorGridlines.Border.Color = ColorTranslator.ToOle(TChart1.Axes.Left.Grid.Color)
                End With

            End If
            'END OF GRIDLINES
            'ADD AXES TITLES AND CHART TITLE:
            With objChart
                .HasTitle = True
                .ChartTitle.Characters.Text = seriesTitle
                .Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).HasTitle = True
                .Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = TChart1.Axes.Bottom.Title.Caption
                .Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).HasTitle = True
                .Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).AxisTitle.Characters.Text = TChart1.Axes.Left.Title.Caption
            End With
            'END
            'SET FONT PROPERTIES FOR CHART AND SERIES TITLES
            With objChart.ChartTitle.Font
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
            With objChart.PlotArea
                .Interior.Color = ColorTranslator.ToOle(Color.White)
                .Border.LineStyle = Excel.Constants.xlNone
            End With
            objChart.ChartArea.Border.LineStyle = Excel.XlLineStyle.xlContinuous
            objChart.Deselect()

            ' Excel is made visible and handed to the user only after the chart is complete.
            objApp.Visible = True 'Just show us the Excel spreadsheet.
            objApp.UserControl = True
        End If

' Common exit for both success and failure; restores the cursor.
ReleaseObjects:

        Me.Cursor = Cursors.Default

        Exit Sub

CantStartExcel:

        ' If this routine started Excel, it quits Excel without prompts; otherwise it closes only
        ' the new workbook unsaved and leaves the existing Excel visible.
        MsgBox("Unable to export results to excel because of the error: " & vbCrLf & ErrorToString(), MsgBoxStyle.Exclamation, Nothing)
        If (ErrFound = True) Then
            objApp.DisplayAlerts = False
            objApp.Quit()
        ElseIf objApp IsNot Nothing Then
            If objBook IsNot Nothing Then objBook.Close(False)
            objApp.Visible = True
        End If
        GoTo ReleaseObjects

    End Sub
    Private Sub TChart1_MouseMove(ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.MouseEventArgs) _
            Handles TChart1.MouseMove
        ' coord is updated even when the chart is empty; only the label update depends on having
        ' series.
        coord = getCoord(TChart1, e)
        If TChart1.Series.Count <> 0 Then
            ' G4 keeps at most four significant digits, so 1234.567 is shown as 1235.
            lblCoord.Text = "X: " & coord(0).ToString("G4") & "  Y: " & coord(1).ToString("G4")
        End If
    End Sub
    Private Sub mLineSeries_GetSeriesMark(ByVal series As Steema.TeeChart.Styles.Series, ByVal EventArgs As Steema.TeeChart.Styles.GetSeriesMarkEventArgs)
        ' Mark text comes from the point label; only C and D (in any case) survive, and every
        ' other point shows no mark text.
        EventArgs.MarkText = series.Labels.Item(EventArgs.ValueIndex)
        If EventArgs.MarkText.ToUpper = "C" Or EventArgs.MarkText.ToUpper = "D" Then
            Exit Sub
        End If
        EventArgs.MarkText = ""
    End Sub
    ''' <summary>
    ''' Maps envelope slots 0 to 6 to series titles; any other index yields vbNullString.
    ''' </summary>
    Private Function GetPhaseEnv(ByVal PhaseIndex As Integer) As String

        If PhaseIndex = 0 Then
            GetPhaseEnv = "VLE"
        ElseIf PhaseIndex = 1 Then
            GetPhaseEnv = "Hydrate I"
        ElseIf PhaseIndex = 2 Then
            GetPhaseEnv = "Hydrate II"
        ElseIf PhaseIndex = 3 Then
            GetPhaseEnv = "Water dew point"
        ElseIf PhaseIndex = 4 Then
            GetPhaseEnv = "Ice"
        ElseIf PhaseIndex = 5 Then
            GetPhaseEnv = "Wax"
        ElseIf PhaseIndex = 6 Then
            GetPhaseEnv = "Asphaltene"
        Else
            GetPhaseEnv = vbNullString
        End If
    End Function
    ''' <summary>
    ''' Picks a round step for the temperature axis from the span and snaps the limits outward to
    ''' multiples of it. A non-empty mMinE or mMaxE is kept and used in the span. For example, 20 to
    ''' 180 gives a span of 160 and a step of 20; the minimum is Int(20 / 20) * 20 = 20, the maximum
    ''' Int(9 + 1.25) * 20 = 200, and the format "0".
    ''' </summary>
    Private Sub GetXAxisLimits(ByVal AxisMin As String, ByVal AxisMax As String, _
                          ByRef mMinE As String, ByRef mMaxE As String, _
                          ByRef mIncrement As Double, ByRef mLabelFormat As String)
        'Purpose:      To select an appropriate scale for the graph
        'Version 3.5.1.1: Extraneous variables with limit structure removed.
        'mMinE/Max are strings to allow for auto scale calculations.
        Dim Limit, Limit2, Min_value, Max_value, ValueRange As Double
        Min_value = MF_CDbl(AxisMin) : Max_value = MF_CDbl(AxisMax)

        If Len(mMaxE) = 0 Then
            Limit = Max_value
        Else
            Limit = MF_CDbl(mMaxE)
        End If
        If Len(mMinE) = 0 Then
            Limit -= Min_value
        Else
            Limit -= MF_CDbl(mMinE)
        End If
        ' A zero span (a single value) falls back to the maximum itself; if that is also 0, the
        ' last branch gives a step of 2.
        If Limit = 0 Then Limit = Max_value

        ' From a span of 1,500,000 upward, the step is a fifth of the span, giving about five
        ' intervals.
        If Limit >= 1500000 Then
            Limit2 = Limit / 5
        ElseIf Limit >= 1000000 Then
            Limit2 = 100000
        ElseIf Limit >= 100000 Then
            Limit2 = 20000
        ElseIf Limit >= 50000 Then
            Limit2 = 10000
        ElseIf Limit >= 10000 Then
            Limit2 = 2000
        ElseIf Limit >= 5000 Then
            Limit2 = 1000
        ElseIf Limit >= 1000 Then
            Limit2 = 200
        ElseIf Limit >= 500 Then
            Limit2 = 100
        ElseIf Limit >= 250 Then
            Limit2 = 50
        ElseIf Limit >= 100 Then
            Limit2 = 20
        ElseIf Limit >= 50 Then
            Limit2 = 10
        ElseIf Limit >= 20 Then
            Limit2 = 5
        Else
            Limit2 = 2
        End If
        mIncrement = Limit2
        If Len(mMinE) = 0 Then
            ' Int rounds toward negative infinity, so a negative minimum moves further down: -7
            ' with a step of 2 gives Int(-3.5) * 2 = -8.
            ValueRange = Int(Min_value / Limit2) * Limit2
            If Min_value > 0 And ValueRange < 0 Then
                mMinE = Int(Min_value / Limit2) * Limit2
            Else
                mMinE = ValueRange
            End If
        End If

        If Len(mMaxE) = 0 Then
            ' Adding 1.25 before truncating puts the maximum more than a quarter step above the
            ' data: 190 / 20 = 9.5 gives Int(10.75) * 20 = 200.
            mMaxE = Int((Max_value / Limit2) + 1.25) * Limit2
        End If

        ' The label format follows the step: scientific for steps up to 0.01 or above 100000, one
        ' decimal below 1, integers otherwise.
        If mIncrement <= 0.01 Then
            mLabelFormat = "0.00e-00"
        ElseIf mIncrement < 1 Then
            mLabelFormat = "0.0"
        ElseIf mIncrement < 10 Then
            mLabelFormat = "0"
        ElseIf mIncrement <= 100000 Then
            mLabelFormat = "0"
        Else
            mLabelFormat = "0.00e+00"
        End If
    End Sub
    ''' <summary>
    ''' Same scheme for pressure, but the span is first divided by a factor chosen from the unit in
    ''' OutUnit(3), and the chosen step is multiplied back. For example, kPa (factor 100) from 500
    ''' to 12000 gives 11500 / 100 = 115, so the step is 20 * 100 = 2000; the minimum is Int(0.25) *
    ''' 2000 = 0 and the maximum Int(6 + 1.25) * 2000 = 14000.
    ''' </summary>
    Private Sub GetYAxisLimits(ByVal AxisMin As String, ByVal AxisMax As String, _
                          ByRef mMinE As String, ByRef mMaxE As String, _
                          ByRef mIncrement As Double, ByRef mLabelFormat As String)
        'Version 3.5.1.1: Extraneous variables with limit structure removed.
        'Version 3.5.1.1: Problem setting label format after bar given a small range
        'fixed.
        Dim Limit, Limit2, ValueRange, Min_value, Max_value, Factor As Double
        Dim Unit As String

        Min_value = MF_CDbl(AxisMin) : Max_value = MF_CDbl(AxisMax)
        ' Unit names are matched in lower case; an unlisted unit gets factor 1, the same as bar.
        Unit = LCase(OutUnit(3))
        If Unit = "pa" Then
            Factor = 100000
        ElseIf Unit = "kpa" Then
            Factor = 100
        ElseIf Unit = "mpa" Then
            Factor = 0.1
        ElseIf Unit = "bar" OrElse Unit = "barg" OrElse Unit = "atm" OrElse Unit = "atmg" Then
            Factor = 1
        ElseIf Unit = "psi" OrElse Unit = "psig" Then
            Factor = 10
        ElseIf Unit = "inwg" Then
            Factor = 100
        ElseIf Unit = "mmhg" Then
            Factor = 500
        Else
            Factor = 1
        End If
        If Len(mMaxE) = 0 Then
            Limit = Max_value
        Else
            Limit = MF_CDbl(mMaxE)
        End If
        If Len(mMinE) = 0 Then
            Limit -= Min_value
        Else
            Limit -= MF_CDbl(mMinE)
        End If
        If Limit = 0 Then Limit = Max_value
        Limit /= Factor

        If Limit >= 20000 Then
            Limit2 = Limit / 5
        ElseIf Limit >= 10000 Then
            Limit2 = 2000
        ElseIf Limit >= 5000 Then
            Limit2 = 1000
        ElseIf Limit >= 1000 Then
            Limit2 = 200
        ElseIf Limit >= 500 Then
            Limit2 = 100
        ElseIf Limit >= 250 Then
            Limit2 = 50
        ElseIf Limit >= 100 Then
            Limit2 = 20
        ElseIf Limit >= 50 Then
            Limit2 = 10
        ElseIf Limit >= 25 Then
            Limit2 = 5
        ElseIf Limit >= 10 Then
            Limit2 = 2
        ElseIf Limit >= 1 Then
            Limit2 = 1
        Else
            ' Scaled spans under 1 get a step of 0.1 times the factor, for example 0.01 with MPa's
            ' factor of 0.1.
            Limit2 = 0.1
        End If
        Limit2 *= Factor
        mIncrement = Limit2
        If Len(mMinE) = 0 Then
            ValueRange = Int(Min_value / Limit2) * Limit2
            If Min_value > 0 And ValueRange < 0 Then
                mMinE = Int(Min_value / Limit2) * Limit2
            Else
                mMinE = ValueRange
            End If
        End If
        If Len(mMaxE) = 0 Then
            mMaxE = Int((Max_value / Limit2) + 1.25) * Limit2
        End If

        ' Unlike the X version, a step of exactly 10 falls in this integer band; the format is "0"
        ' either way.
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
    ''' Starts a fixed-temperature, fixed-pressure flash at the last hovered chart point. Both
    ''' values are passed through UnP and UnT with their OutUnit and InUnit entries, then copied
    ''' into frmMFWin's condition boxes. They are sent as a command string to MFCmdIn, and the
    ''' result is shown through DispOut.
    ''' </summary>
    Private Sub mnuPTFlash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPTFlash.Click
        Dim txtCondIn, TxtTemp, TxtPress, CmType As String
        Dim ErrVal As Integer
        Dim ViewError As Integer

        If coord Is Nothing Then Exit Sub
        TxtTemp = coord(0).ToString
        TxtPress = coord(1).ToString
        Call UnP(OutUnit(3), InUnit(3), TxtPress, 10)
        Call UnT(OutUnit(2), InUnit(2), TxtTemp, 10)
        frmMFWin.txtCondIn(0).Text = TxtTemp
        frmMFWin.txtCondIn(1).Text = TxtPress
        ' Builds command text such as temp 300 ;press 10 ; ptf; for T = 300 and P = 10 after unit
        ' handling.
        txtCondIn = "temp " & TxtTemp & " ;press " & TxtPress & " ; ptf; "
        Call MFCmdIn(txtCondIn, ErrVal, ViewError)
        CmType = "Flash at fixed T and P:"
        DispOut(CmType, 1, "Missing")
        frmMFWin.BringToFront()
    End Sub
    Private Sub TChart1_OnMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TChart1.MouseUp
        ' A right-click enables the context menu only when the axis captions contain Temperature
        ' and Pressure; that holds after a plot, but not after cmdClear_Click blanks them.
        If e.Button = MouseButtons.Right Then

            With TChart1.Axes
                If .Bottom.Title.Caption.IndexOf("Temperature") <> -1 And .Left.Title.Caption.IndexOf("Pressure") <> -1 Then
                    TChart1.ContextMenuStrip.Enabled = True
                Else
                    TChart1.ContextMenuStrip.Enabled = False
                    TChart1.ContextMenuStrip.Visible = False
                End If
            End With
        End If
    End Sub
    Private Sub TChart1_UndoneZoom(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TChart1.UndoneZoom
        ' Restores the increments saved at the first zoom, then rebuilds the labels for the
        ' unzoomed range.
        If zoomed Then
            TChart1.Axes.Bottom.Increment = old_xincrement
            TChart1.Axes.Left.Increment = old_yincrement
            reDoLabels(TChart1, 8, 10)
            zoomed = False
        End If
    End Sub

    Private Sub TChart1_Zoomed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TChart1.Zoomed
        ' Increments are saved only on the first of consecutive zooms, so undo returns to the
        ' values from before any zoom.
        If zoomed = False Then
            old_xincrement = TChart1.Axes.Bottom.Increment
            old_yincrement = TChart1.Axes.Left.Increment
        End If
        zoomed = True
        reDoLabels(TChart1, 8, 10)
    End Sub

End Class
