Imports MFWin.MFWin

''' <summary>
''' Chart jobs J35, J36 and J39-J41 (notes/jobs.md): phase envelope, solids envelopes, wax and
''' asphaltene precipitation and liquid dropout curves, each from its toolbar button on a fluid
''' that the test defines, with the chart form's buttons.
''' </summary>
Public Class ChartTests
    ''' <summary>Clicks a toolbar button through the tool strip's ItemClicked handler.</summary>
    Private Shared Function ClickToolbar(name As String, Optional answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Return Dialogs(Sub() Harness.PressToolbarButton(name), answer)
    End Function

    ''' <summary>Harness.Press, with the dialogs it opens met by Dialogs.</summary>
    Private Shared Function Press(f As Form, handler As String, Optional answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Return Dialogs(Sub() Harness.Press(f, handler), answer)
    End Function

    ''' <summary>Harness.WithDialogs, where a modal form that answer leaves alone is closed and
    ''' listed as "unexpected", so that a test fails instead of waiting on it.</summary>
    Private Shared Function Dialogs(action As Action, Optional answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim unexpected As New List(Of String)
        Dim waited As New Dictionary(Of Form, Integer)
        Dim seen = Harness.WithDialogs(action, Function(fm)
                                                   If answer IsNot Nothing AndAlso answer(fm) Then Return True
                                                   If Not fm.Modal Then Return False
                                                   waited(fm) = If(waited.ContainsKey(fm), waited(fm), 0) + 1
                                                   If waited(fm) < 60 Then Return False
                                                   unexpected.Add("unexpected " & fm.Name & ": " & If(TypeOf fm Is Global.MFWin.frmMessage, DirectCast(fm, Global.MFWin.frmMessage).lblMessage.Text, fm.Text))
                                                   fm.DialogResult = DialogResult.Cancel
                                                   fm.Hide()
                                                   Return True
                                               End Function)
        seen.AddRange(unexpected)
        Return seen
    End Function

    ''' <summary>Answers the Add Data dialog: the points (x, y) typed as the series "Lab points", then
    ''' Save and Plot, and Close.</summary>
    Private Shared Function AddDataAnswer(ParamArray points()() As String) As Func(Of Form, Boolean)
        Return Function(fm)
                   Dim d = TryCast(fm, Global.MFWin.frmAddExpGraphData)
                   If d Is Nothing Then Return False
                   d.txtSeriesTitle.Text = "Lab points"
                   For i = 0 To points.Length - 1
                       d.fpExpSeriesData.ActiveSheet.SetText(i + 1, 0, points(i)(0))
                       d.fpExpSeriesData.ActiveSheet.SetText(i + 1, 1, points(i)(1))
                   Next
                   Harness.Press(d, "cmdSaveAndPlot_Click")
                   Harness.Press(d, "cmdClose_Click")
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub J35_PhaseEnvelope()
        Dim env = OpenPhaseEnvelope()
        Dim before = Harness.OutputText()
        env.NUpDnMaxPoints.Value = 40
        ' VLE AutoPlot: 40 points, then the graph asks to plot more and gets Yes (phenv continue).
        Dim asked As String = ""
        Dim boxes = Press(env, "cmdAutoPlot_Click", Function(fm)
                                                        If TypeOf fm Is Global.MFWin.frmMessage Then
                                                            asked = DirectCast(fm, Global.MFWin.frmMessage).lblMessage.Text
                                                            Harness.Press(fm, "cmdYes_Click")
                                                            Return True
                                                        End If
                                                        Return False
                                                    End Function)
        Assert.Empty(boxes)
        Assert.Contains("Maximum number of points reached", asked)
        Assert.Contains("Phase envelope output:", NewOutput(before))
        Dim g = Forms.frmPhEnvGraph
        Assert.True(g.Visible)
        Assert.True(g.Enabled AndAlso env.Enabled, "graph and form usable after the question")
        Dim chart = g.TChart1
        Assert.Equal(1, chart.Series.Count)
        Dim xs = Values(chart.Series(0), True), ys = Values(chart.Series(0), False)
        Assert.True(xs.Length > 40, "points: " & xs.Length)
        Assert.Equal("V/L=0", chart.Series(0).Title)
        ' Temperature (K) along X, pressure (bar) along Y: the bubble curve starts at pmin 0.1 bar
        Assert.Equal("Temperature / K", chart.Axes.Bottom.Title.Caption)
        Assert.Equal("Pressure / bar", chart.Axes.Left.Title.Caption)
        Assert.InRange(ys.Min(), 0.09, 0.11)
        Assert.True(xs.Max() > xs.Min() + 50)
    End Sub

    ''' <summary>Opens the phase envelope form from its toolbar button and empties its chart (Clear).</summary>
    Private Shared Function OpenPhaseEnvelope() As Global.MFWin.frmPhaseEnvelope
        DefineFluid({"METHANE", "PROPANE", "N-PENTANE"}, {"0.5", "0.3", "0.2"}, "300", "10")
        DefineModels()
        Press(Forms.frmPhEnvGraph, "cmdClear_Click")
        Assert.Empty(ClickToolbar("PhaseEnv"))
        Dim env = Forms.frmPhaseEnvelope
        Assert.True(env.Visible)
        env.NUpDnMaxPoints.Value = 100
        Return env
    End Function

    <Fact>
    Public Sub J35_PhaseEnvelopeChartButtons()
        Dim env = OpenPhaseEnvelope()
        Assert.Empty(Press(env, "cmdAutoPlot_Click"))
        Dim g = Forms.frmPhEnvGraph, chart = g.TChart1
        Assert.Equal(1, chart.Series.Count)

        ' Add Data: one experimental series typed into the dialog, saved and plotted.
        Assert.Empty(Press(g, "cmdAddData_Click", AddDataAnswer({"250", "5"}, {"280", "12"})))
        Assert.Equal(2, chart.Series.Count)
        Assert.IsType(Of Steema.TeeChart.Styles.Points)(chart.Series(1))
        Assert.Equal("Lab points", chart.Series(1).Title)
        Assert.Equal({250.0, 280.0}, Values(chart.Series(1), True))
        Assert.Equal({5.0, 12.0}, Values(chart.Series(1), False))

        ' Options: the legend text of graph 1.
        Assert.Empty(Press(g, "cmdOptions_Click", LegendAnswer(1, "Dew and bubble")))
        Assert.Equal("Dew and bubble", chart.Series(0).Title)

        ' Copy puts a picture of the chart on the clipboard; Print previews it, and the preview's Print
        ' puts that picture on a page.
        Clipboard.Clear()
        Press(g, "cmdCopy_Click")
        Assert.True(Clipboard.ContainsImage())
        Assert.Matches("image +" & chart.Width & " +" & chart.Height & " ", Harness.Printed(Sub() Assert.Empty(Press(g, "cmdPrint_Click", AddressOf PrintFromPreview))))

        ' Write to Excel: a new Excel holds both series under their titles.
        Dim running = Microsoft.Office.Interop.Excel.XlApplication.Running
        Dim n = running.Count
        Assert.Empty(Press(g, "cmdWriteToExcel_Click"))
        Assert.Equal(n + 1, running.Count)
        Dim xl = running(n)
        Assert.True(xl.Visible)
        Dim sheet = xl.Workbooks(0).Worksheets(1)
        Assert.Equal("Dew and bubble", sheet.Cells(3, 1).Value)
        Assert.Equal("Temperature / K", sheet.Cells(4, 1).Value)
        Assert.Equal(chart.Series(0).XValues.Value(0), CDbl(sheet.Cells(5, 1).Value))
        Assert.Equal(chart.Series(0).YValues.Value(1), CDbl(sheet.Cells(6, 2).Value))
        Assert.Equal("Lab points", sheet.Cells(3, 3).Value)
        Assert.Equal(280.0, CDbl(sheet.Cells(6, 3).Value))
        Assert.Equal(2, xl.Workbooks(0).Charts(0).SeriesCollection.Count)

        ' Right-click PT flash at the point under the mouse.
        Dim t = chart.Series(0).XValues.Value(5), p = chart.Series(0).YValues.Value(5)
        Dim x = chart.Series(0).CalcXPosValue(t), y = chart.Series(0).CalcYPosValue(p)
        Harness.CallPrivate(g, "TChart1_MouseMove", chart, New MouseEventArgs(MouseButtons.None, 0, x, y, 0))
        Harness.CallPrivate(g, "TChart1_OnMouseUp", chart, New MouseEventArgs(MouseButtons.Right, 1, x, y, 0))
        Assert.True(g.mnuTeeChart.Enabled)
        Dim before = Harness.OutputText()
        Assert.Empty(Dialogs(Sub() g.mnuPTflash.PerformClick()))
        Dim o = NewOutput(before)
        Assert.Contains("Flash at fixed T and P:", o)
        Dim dx = (chart.Axes.Bottom.Maximum - chart.Axes.Bottom.Minimum) / 100, dy = (chart.Axes.Left.Maximum - chart.Axes.Left.Minimum) / 100
        Assert.InRange(CDbl(Main.txtCondIn(0).Text), t - dx, t + dx)
        Assert.InRange(CDbl(Main.txtCondIn(1).Text), p - dy, p + dy)

        ' Clear empties the chart and disables its buttons.
        Press(g, "cmdClear_Click")
        Assert.Equal(0, chart.Series.Count)
        Assert.False(g.cmdWriteToExcel.Enabled)
        Assert.False(gPhEnvGraphPresent)
    End Sub

    <Fact>
    Public Sub J35_PhaseEnvelopePlotAndRedisplay()
        Dim env = OpenPhaseEnvelope()
        ' A temperature-stepped curve needs its start temperature.
        env.optTempPress(1).Checked = True
        env.txtTempInit.Text = ""
        Assert.Equal({MULTIFLASH & ": You must specify initial value for temperature"}, Press(env, "cmdPlot_Click"))
        ' Plot: the gas fraction 0.5 curve, stepped up in pressure from 1 bar.
        env.optTempPress(0).Checked = True
        env.optUpDown(0).Checked = True
        env.txtPressInit.Text = "1"
        env.cboPhases.SelectedIndex = env.cboPhases.FindStringExact("GAS")
        env.cboBasis.SelectedIndex = 0
        env.txtFPFrac.Text = "0.5"
        Dim before = Harness.OutputText()
        Assert.Empty(Press(env, "cmdPlot_Click"))
        Assert.Contains("Phase envelope output:", NewOutput(before))
        Dim chart = Forms.frmPhEnvGraph.TChart1
        Assert.Equal(1, chart.Series.Count)
        Assert.Equal("GAS = 0.5 mol", chart.Series(0).Title)
        Dim ys = Values(chart.Series(0), False)
        Assert.InRange(ys(0), 0.99, 1.01)
        Assert.True(ys.Length > 5 AndAlso ys.Last() > ys(0), String.Join(" ", ys))
        ' Redisplay shows the kept curves again without adding one.
        Forms.frmPhEnvGraph.Hide()
        Assert.True(env.cmdRedisplay.Enabled)
        Assert.Empty(Press(env, "cmdRedisplay_Click"))
        Assert.True(Forms.frmPhEnvGraph.Visible)
        Assert.Equal(1, chart.Series.Count)
        Assert.Equal(ys, Values(chart.Series(0), False))
    End Sub

    Private Const AsphalteneModels As String = "pd Asphaltene liquid Mrksa * * * * * * ; key Asphaltene asphaltene;"
    Private Const ASPH As String = "petrofracs insert ""ASPH"" asphaltene data MW 800 SG 1.1 ;;"

    ''' <summary>Opens the modal solids envelope chart from its toolbar button; inside, runs the
    ''' given steps on the chart once (the chart's own handlers), then closes it. Returns the
    ''' message boxes seen.</summary>
    Private Shared Function WithSolidsChart(steps As Action(Of Global.MFWin.frmPhEnvSolids), Optional answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim entered As Boolean, failure As Exception = Nothing
        Dim boxes = ClickToolbar("PhEnvSolids", Function(fm)
                                               If answer IsNot Nothing AndAlso answer(fm) Then Return True
                                               Dim s = TryCast(fm, Global.MFWin.frmPhEnvSolids)
                                               If s Is Nothing OrElse Not (s.TChart1.Axes.Bottom.Title.Caption & "").StartsWith("Temperature") Then Return False
                                               If entered Then Return True
                                               entered = True
                                               Try
                                                   steps(s)
                                               Catch ex As Exception
                                                   failure = ex
                                               End Try
                                               ' The chart takes input again after its dialogs.
                                               If Not s.Enabled Then failure = New Exception("The solids chart stayed disabled after its dialogs")
                                               Harness.Press(s, "cmdClose_Click")
                                               Return True
                                           End Function)
        If failure IsNot Nothing Then Throw New Exception("In the solids chart: " & failure.ToString())
        Return boxes
    End Function

    <Fact>
    Public Sub J36_SolidsPhaseEnvelopes()
        DefineFluid({"METHANE", "PROPANE", "WATER", NC20, ASPH}, {"0.6", "0.2", "0.1", "0.08", "0.02"}, "280", "50")
        DefineModels(HydrateModels, WaxModels, AsphalteneModels)
        Dim titles As New List(Of String), counts As New List(Of Integer), inner As New List(Of String)
        Dim legend As String = "", clip, cleared As Boolean, xlCell As Object = Nothing, xlBefore = Microsoft.Office.Interop.Excel.XlApplication.Running.Count
        Dim flashT, flashTol As Double, before = Harness.OutputText()
        ' The chart is modal: its buttons are pressed while it is open (nested dialogs answered there).
        Dim boxes = WithSolidsChart(
            Sub(s)
                Dim chart = s.TChart1
                For i = 0 To chart.Series.Count - 1
                    titles.Add(chart.Series(i).Title) : counts.Add(chart.Series(i).Count)
                Next
                Clipboard.Clear()
                inner.AddRange(Press(s, "cmdCopy_Click"))
                clip = Clipboard.ContainsImage()
                inner.AddRange(Press(s, "cmdPrint_Click", AddressOf PrintFromPreview))
                inner.AddRange(Press(s, "cmdOptions_Click", LegendAnswer(2, "Hydrate I (structure I)")))
                legend = chart.Series(1).Title
                inner.AddRange(Press(s, "cmdWriteToExcel_Click"))
                Dim running = Microsoft.Office.Interop.Excel.XlApplication.Running
                If running.Count > xlBefore Then xlCell = running(xlBefore).Workbooks(0).Worksheets(1).Cells(3, 3).Value
                ' Right-click PT flash at the tenth hydrate I point.
                flashT = chart.Series(1).XValues.Value(10)
                Dim x = chart.Series(1).CalcXPosValue(flashT), y = chart.Series(1).CalcYPosValue(chart.Series(1).YValues.Value(10))
                ' The flash is at the pixel under the mouse: within two pixels of the point.
                flashTol = 2 * (chart.Axes.Bottom.Maximum - chart.Axes.Bottom.Minimum) / Math.Abs(chart.Series(0).CalcXPosValue(chart.Axes.Bottom.Maximum) - chart.Series(0).CalcXPosValue(chart.Axes.Bottom.Minimum))
                Harness.CallPrivate(s, "TChart1_MouseMove", chart, New MouseEventArgs(MouseButtons.None, 0, x, y, 0))
                Harness.CallPrivate(s, "TChart1_OnMouseUp", chart, New MouseEventArgs(MouseButtons.Right, 1, x, y, 0))
                inner.AddRange(Dialogs(Sub() s.mnuPTFlash.PerformClick()))
                inner.AddRange(Press(s, "cmdClear_Click"))
                cleared = chart.Series.Count = 0 AndAlso Not s.cmdWriteToExcel.Enabled
            End Sub)
        ' Gas, water, a wax former and asphaltene: every envelope.
        Assert.Equal({"VLE", "Hydrate I", "Hydrate II", "Water dew point", "Ice", "Wax", "Asphaltene"}, titles)
        Assert.All(counts, Sub(c) Assert.True(c > 5))
        Assert.Empty(boxes)
        Assert.Empty(inner)
        Assert.True(clip)
        Assert.Equal("Hydrate I (structure I)", legend)
        Assert.Equal("Hydrate I (structure I)", xlCell)
        Assert.Contains("Flash at fixed T and P:", NewOutput(before))
        Assert.InRange(CDbl(Main.txtCondIn(0).Text), flashT - flashTol, flashT + flashTol)
        Assert.True(cleared)
    End Sub

    <Fact>
    Public Sub J36_SolidsEnvelopesNeedALiquidPhase()
        DefineFluid({"METHANE", "PROPANE", "WATER"}, {"0.7", "0.2", "0.1"}, "280", "50")
        ' Gas and water phases only, as the Models form sends them without a hydrocarbon liquid.
        SendModels("remove pds; remove models; remove bipsets;", "model Mrksa rksa psat lden;", "pd Gas gas Mrksa * * * * * * ;",
                   "pd Water liquid Mrksa * * * * * * ;", "key Water 007732-18-5;", HydrateModels)
        Assert.Equal({MULTIFLASH & ": A liquid phase has not been defined"}, ClickToolbar("PhEnvSolids"))
    End Sub

    ''' <summary>Opens a precipitation or dropout curve form from its toolbar button, its chart
    ''' emptied first (Clear).</summary>
    Private Shared Sub OpenCurveForm(f As Form, toolbarButton As String)
        Press(f, "cmdClear_Click")
        Assert.Empty(ClickToolbar(toolbarButton))
        Assert.True(f.Visible)
    End Sub

    ''' <summary>The buttons of a precipitation or dropout chart form with one calculated curve:
    ''' Add Data, Options, Copy, Print, Write to Excel and Clear.</summary>
    Private Shared Sub CurveChartButtons(f As Form, chart As Steema.TeeChart.TChart, x1 As String, y1 As String)
        Dim first = chart.Series(0)
        ' Add Data: an experimental series typed into the dialog.
        Assert.Empty(Press(f, "cmdAddData_Click", AddDataAnswer({x1, y1})))
        Assert.Equal(2, chart.Series.Count)
        Assert.IsType(Of Steema.TeeChart.Styles.Points)(chart.Series(1))
        Assert.Equal({CDbl(x1)}, Values(chart.Series(1), True))
        Assert.Equal({CDbl(y1)}, Values(chart.Series(1), False))
        ' Options: the legend of graph 1.
        Assert.Empty(Press(f, "cmdOptions_Click", LegendAnswer(1, "Calculated")))
        Assert.Equal("Calculated", chart.Series(0).Title)
        ' Copy, and Print (a preview, printed from).
        Clipboard.Clear()
        Assert.Empty(Press(f, "cmdCopy_Click"))
        Assert.True(Clipboard.ContainsImage())
        Assert.Empty(Press(f, "cmdPrint_Click", AddressOf PrintFromPreview))
        ' Write to Excel: both series with their titles and values.
        Dim running = Microsoft.Office.Interop.Excel.XlApplication.Running
        Dim n = running.Count
        Assert.Empty(Press(f, "cmdWriteToExcel_Click"))
        Assert.Equal(n + 1, running.Count)
        Dim sheet = running(n).Workbooks(0).Worksheets(1)
        Assert.Equal("Calculated", sheet.Cells(3, 1).Value)
        Assert.Equal(chart.Series(0).XValues.Value(0), CDbl(sheet.Cells(5, 1).Value))
        Assert.Equal(chart.Series(0).YValues.Value(2), CDbl(sheet.Cells(7, 2).Value))
        Assert.Equal("Lab points", sheet.Cells(3, 3).Value)
        Assert.Equal(CDbl(y1), CDbl(sheet.Cells(5, 4).Value))
        ' The chart's source ranges end on the last data row: rows 5 to 4 + Count.
        Dim xlc = running(n).Workbooks(0).Charts(0)
        Assert.Equal("=Sheet1!R5C1:R" & (4 + chart.Series(0).Count) & "C1", xlc.Series(0).XValues)
        Assert.Equal("=Sheet1!R5C4:R5C4", xlc.Series(1).Values)
        ' Clear.
        Press(f, "cmdClear_Click")
        Assert.Equal(0, chart.Series.Count)
    End Sub

    <Fact>
    Public Sub J39_WaxPrecipitationCurve()
        DefineFluid({"METHANE", "PROPANE", "N-DECANE", NC20}, {"0.3", "0.1", "0.4", "0.2"}, "300", "50")
        DefineModels(CoutinhoModels)
        Dim f = Forms.frmWaxPrecipitationCurve
        OpenCurveForm(f, "WPC")
        f.txtWaxPressure.Text = "50"
        Dim before = Harness.OutputText()
        Dim chart = f.TChart1
        Assert.Empty(Press(f, "cmdCalcWaxCurve_Click"))
        Assert.Contains("Pressure:", NewOutput(before))
        Assert.Equal(1, chart.Series.Count)
        Dim ts = Values(chart.Series(0), True), ws = Values(chart.Series(0), False)
        Assert.True(ts.Length > 10)
        ' Wax mass % grows as the temperature falls below the appearance temperature.
        Assert.True(ws(Array.IndexOf(ts, ts.Min())) > ws(Array.IndexOf(ts, ts.Max())) AndAlso ws.Max() > 1, String.Join(" ", ws))
        CurveChartButtons(f, chart, "290", "3")
        ' An empty pressure box lets the engine choose the pressure; one Calculate after Clear draws
        ' the curve.
        f.txtWaxPressure.Text = ""
        Assert.Empty(Press(f, "cmdCalcWaxCurve_Click"))
        Assert.Equal(1, chart.Series.Count)
        Assert.StartsWith("P = ", chart.Series(0).Title)
        ' n-Paraffins with a multisolid wax phase: the Coutinho model is asked for.
        DefineModels(WaxModels)
        Assert.Equal({MULTIFLASH & ": n-Paraffins are present in the mixture. " & vbCrLf & "The Coutinho Wax model should be used."}, ClickToolbar("WPC"))
    End Sub

    <Fact>
    Public Sub J40_LiquidDropoutCurve()
        DefineFluid({"METHANE", "PROPANE", "N-PENTANE"}, {"0.8", "0.12", "0.08"}, "300", "50")
        DefineModels()
        Dim f = Forms.frmLiqdropoutCurve
        OpenCurveForm(f, "LDC")
        ' An empty temperature box is refused; then one Calculate after Clear draws the curve.
        f.txtLiquidDrpTemperature.Text = ""
        Assert.Equal({MULTIFLASH & ": A valid value for the temperature must be entered."}, Press(f, "cmdCalcLiquidDrp_Click"))
        f.txtLiquidDrpTemperature.Text = "280"
        Dim chart = f.TChart1
        Assert.Empty(Press(f, "cmdCalcLiquidDrp_Click"))
        Assert.Equal(1, chart.Series.Count)
        Dim ps = Values(chart.Series(0), True), ls = Values(chart.Series(0), False)
        Assert.True(ps.Length > 10)
        ' From the dew point (no liquid) to the bubble point (all liquid).
        Assert.InRange(ls(0), 0, 1)
        Assert.InRange(ls.Last(), 99, 100)
        Assert.True(ps.Last() > ps(0))
        CurveChartButtons(f, chart, "20", "10")
        ' Without a gas phase the engine computes no points.
        SendModels("remove pds;", "pd Liquid1 liquid Mrksa * * * * * * ;", "key Liquid1 not 007732-18-5;",
                   "pd Water liquid Mrksa * * * * * * ;", "key Water 007732-18-5;")
        Assert.Equal({MULTIFLASH & ": No gas or liquid phased defined - no calculated points."}, Press(f, "cmdCalcLiquidDrp_Click"))
        Assert.Equal(0, chart.Series.Count)
    End Sub

    <Fact>
    Public Sub J41_AsphaltenePrecipitationCurve()
        DefineFluid({"METHANE", "PROPANE", "N-DECANE", ASPH}, {"0.3", "0.1", "0.55", "0.05"}, "350", "50")
        DefineModels(AsphalteneModels)
        Dim f = Forms.frmAsphaltenePrecipitationCurve
        OpenCurveForm(f, "ASPHPC")
        ' An empty temperature box is refused; then one Calculate after Clear draws the curve.
        f.txtAsphalteneTemperature.Text = ""
        Assert.Equal({MULTIFLASH & ": A valid value for the temperature must be entered."}, Press(f, "cmdCalcAsphalteneCurve_Click"))
        f.txtAsphalteneTemperature.Text = "350"
        Dim chart = f.TChart1
        Assert.Empty(Press(f, "cmdCalcAsphalteneCurve_Click"))
        Assert.Equal(1, chart.Series.Count)
        Dim ps = Values(chart.Series(0), True), ws = Values(chart.Series(0), False)
        Assert.True(ps.Length > 10)
        Assert.True(ws.Max() > 0 AndAlso ws.Min() >= 0, String.Join(" ", ws))
        CurveChartButtons(f, chart, "100", "1")
        ' An asphaltene phase but no asphaltene component.
        DefineFluid({"METHANE", "PROPANE", "N-DECANE"}, {"0.3", "0.1", "0.6"}, "350", "50")
        DefineModels(AsphalteneModels)
        Assert.Equal({MULTIFLASH & ": Asphaltenes are not present in the mixture, calculations terminated."}, Press(f, "cmdCalcAsphalteneCurve_Click"))
    End Sub
End Class
