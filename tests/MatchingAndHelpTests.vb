Imports MFWin.MFWin

''' <summary>
''' Matching jobs J44-J49 (Tools > Matching, with the result chart frmMatchGraph) and the Help jobs
''' J53-J55 (notes/jobs.md), each from its menu item behind the licence, on a fluid and model set
''' that the test defines through the program.
''' </summary>
Public Class MatchingAndHelpTests
    ''' <summary>Harness.DefineFluid with densities in mol/m3 and viscosities in Pa s.</summary>
    Private Shared Sub DefineFluid(comps() As String, amounts() As String, t As String, p As String)
        Harness.DefineFluid(comps, amounts, t, p, "density ""mol/m3""", "viscosity ""Pa s""")
    End Sub

    ''' <summary>
    ''' Clicks Tools > Matching > item index; each form that opens is handed to the step for its
    ''' type (once: a step may open further dialogs, which the same steps then answer). Returns the
    ''' message boxes seen.
    ''' </summary>
    Private Shared Function ClickMatching(index As Short, steps As Dictionary(Of Type, Action(Of Form))) As List(Of String)
        Dim item = Main.mnuToolsMatchingItem(index)
        Dim busy As New HashSet(Of Form)
        Return Harness.WithDialogs(Sub() Harness.Click("mnuToolsMatchingItem_Click", item),
                                   Function(fm)
                                       If busy.Contains(fm) OrElse Not steps.ContainsKey(fm.GetType()) Then Return False
                                       busy.Add(fm)
                                       ' Run outside the timer's tick, so that the dialogs the step opens are answered too.
                                       fm.BeginInvoke(Sub() steps(fm.GetType())(fm))
                                       Return True
                                   End Function)
    End Function

    ''' <summary>A dead oil with light ends, a heavy fraction and an asphaltene fraction.</summary>
    Private Shared Sub DefineAsphalteneOil()
        DefineFluid({"METHANE", "PROPANE", "N-DECANE", "petrofracs insert ""C20"" Normal data MW 282 SG 0.86 ;;",
                     "petrofracs insert ""ASPH"" Asphaltene data MW 800 SG 1.1 ;;"},
                    {"0.3", "0.1", "0.4", "0.17", "0.03"}, "350", "200")
        DefineModels()
    End Sub

    <Fact>
    Public Sub J45_MatchAsphaltene()
        DefineAsphalteneOil()
        Dim before = Harness.OutputText()
        Dim boxes = ClickMatching(2, New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(Global.MFWin.frmMatchAsphaltene), Sub(fm)
                                                           Dim f = DirectCast(fm, Global.MFWin.frmMatchAsphaltene)
                                                           Press(f, "cmdClear_Click")
                                                           f.txtInputTemp(0).Text = "350"
                                                           f.txtInputPress(0).Text = "120"
                                                           f.txtInputTemp(2).Text = "350"
                                                           f.txtInputPress(2).Text = "250"
                                                           Press(f, "cmdMatch_Click")
                                                           Press(f, "cmdClose_Click")
                                                       End Sub}})
        Assert.Empty(boxes)
        Dim o = NewOutput(before)
        Assert.Contains("match bubblepoint 1.0 temperature  350 pressure  120;", o)
        Assert.Contains("match asphaltene ade temperature  350 pressure  250;", o)
        ' The bubble point is fitted to 120 bar, then the asphaltene onset to 250 bar.
        Assert.InRange(ValueAfter(o, "after"), 119.9, 120.1)
        Assert.NotEqual(1.0, ValueAfter(o, "solubility multiplier ="))
        ' The form shows the stored match when it opens again.
        Dim f2 = Forms.frmMatchAsphaltene
        Harness.CallPrivate(f2, "FormActivate_Routine")
        Assert.Equal("250", f2.txtInputPress(2).Text)
        Assert.Equal("120", f2.txtInputPress(0).Text)

        ' A heptane amount that is not a number stops the match with the form's message.
        boxes = ClickMatching(2, New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(Global.MFWin.frmMatchAsphaltene), Sub(fm)
                                                           Dim f = DirectCast(fm, Global.MFWin.frmMatchAsphaltene)
                                                           f.txtHeptane.Text = "lots"
                                                           Press(f, "cmdMatch_Click")
                                                           Press(f, "cmdClear_Click")
                                                           Press(f, "cmdClose_Click")
                                                       End Sub}})
        Assert.Equal({"MFWin: The value entered for the amount of heptane must be a number"}, boxes)
    End Sub

    <Fact>
    Public Sub J45_MatchAsphaltene_StoppedMatchKeepsAmounts()
        ' Water is left out of the match (its amount set to zero for it); a match stopped by a heptane
        ' amount that is not a number puts the water back.
        DefineFluid({"METHANE", "PROPANE", "N-DECANE", "WATER", "petrofracs insert ""C20"" Normal data MW 282 SG 0.86 ;;",
                     "petrofracs insert ""ASPH"" Asphaltene data MW 800 SG 1.1 ;;"},
                    {"0.3", "0.1", "0.35", "0.05", "0.17", "0.03"}, "350", "200")
        DefineModels()
        Dim boxes = ClickMatching(2, New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(Global.MFWin.frmMatchAsphaltene), Sub(fm)
                                                           Dim f = DirectCast(fm, Global.MFWin.frmMatchAsphaltene)
                                                           Press(f, "cmdClear_Click")
                                                           f.txtInputTemp(0).Text = "350"
                                                           f.txtInputPress(0).Text = "120"
                                                           f.txtHeptane.Text = "lots"
                                                           Press(f, "cmdMatch_Click")
                                                           Press(f, "cmdClear_Click")
                                                           Press(f, "cmdClose_Click")
                                                       End Sub}})
        ' The heptane message has no caption of its own, so it carries the program's title.
        Assert.Equal({MULTIFLASH & ": The Component: WATER is ignored in the matching.",
                      Global.MFWin.My.MyProject.Application.Info.Title & ": The value entered for the amount of heptane must be a number"}, boxes)
        Dim water = Harness.Engine("show amounts;").Split({vbCrLf}, StringSplitOptions.None).First(Function(l) l.Contains("WATER"))
        Assert.Equal(0.05, Double.Parse(water.Split(vbTab(0)).Last(), Globalization.CultureInfo.InvariantCulture), 6)
    End Sub

    <Fact>
    Public Sub J45_MatchAsphaltene_CommaDecimalLocale()
        ' Temperatures typed as 350,5 and 360,5 in a comma-decimal locale reach the engine as 350.5 and 360.5.
        DefineAsphalteneOil()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Dim pointSep = gbPointDSep, commaSep = gbCommaDSep, comma = bCommaDSep
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            gbPointDSep = False : gbCommaDSep = True : bCommaDSep = True
            ClickMatching(2, New Dictionary(Of Type, Action(Of Form)) From {
                {GetType(Global.MFWin.frmMatchAsphaltene), Sub(fm)
                                                               Dim f = DirectCast(fm, Global.MFWin.frmMatchAsphaltene)
                                                               Press(f, "cmdClear_Click")
                                                               f.txtInputTemp(0).Text = "350,5"   ' bubble point, no pressure
                                                               f.txtInputTemp(1).Text = "360,5"   ' reservoir, no pressure
                                                               Press(f, "cmdMatch_Click")
                                                               Press(f, "cmdClose_Click")
                                                           End Sub}})
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            gbPointDSep = pointSep : gbCommaDSep = commaSep : bCommaDSep = comma
        End Try
        Assert.Contains("350.5", Harness.Engine("show match bubblepoint;"))
        Assert.Contains("360.5", Harness.Engine("show match asphaltene;"))
    End Sub

    ''' <summary>A live oil: light ends, n-decane and a heavy petroleum fraction, with the RKSA model set.</summary>
    Private Shared Sub DefineOil()
        DefineFluid({"METHANE", "PROPANE", "N-DECANE", "petrofracs insert ""C20"" Normal data MW 282 SG 0.86 ;;"},
                    {"0.4", "0.1", "0.3", "0.2"}, "300", "50")
        DefineModels()
    End Sub

    ''' <summary>What the result chart showed: its header, axis titles and series (title, X, Y).</summary>
    Private Class ChartSeen
        Public Header As String, XTitle As String, YTitle As String
        Public Series As New List(Of Tuple(Of String, Double(), Double()))
    End Class

    Private Shared Function ReadChart(g As Global.MFWin.frmMatchGraph) As ChartSeen
        Dim c = g.TChart1, r As New ChartSeen With {.Header = c.Header.Text, .XTitle = c.Axes.Bottom.Title.Caption, .YTitle = c.Axes.Left.Title.Caption}
        For i = 0 To c.Series.Count - 1
            r.Series.Add(Tuple.Create(c.Series(i).Title, Values(c.Series(i), True), Values(c.Series(i), False)))
        Next
        Return r
    End Function

    ''' <summary>The step for the result chart: read it, then Close.</summary>
    Private Shared Function ChartStep(seen As ChartSeen) As Action(Of Form)
        Return Sub(fm)
                   Dim g = DirectCast(fm, Global.MFWin.frmMatchGraph)
                   Dim r = ReadChart(g)
                   seen.Header = r.Header : seen.XTitle = r.XTitle : seen.YTitle = r.YTitle
                   seen.Series.AddRange(r.Series)
                   Press(g, "cmdClose_Click")
               End Sub
    End Function

    ''' <summary>The chart holds the unmatched and matched curves and the experimental points, and the
    ''' matched curve lies nearer to the points than the unmatched one.</summary>
    Private Shared Sub AssertFitted(seen As ChartSeen, matchedTitle As String, xs() As Double, ys() As Double)
        Assert.Equal({"Unmatched", matchedTitle, "Experimental"}, seen.Series.Select(Function(x) x.Item1).ToArray())
        Assert.Equal(xs, seen.Series(2).Item2)
        Assert.Equal(ys, seen.Series(2).Item3)
        Dim sse = Function(k As Integer) Enumerable.Range(0, ys.Length).Sum(Function(j) (seen.Series(k).Item3(j) - ys(j)) ^ 2)
        Assert.Equal(xs, seen.Series(0).Item2)
        Assert.Equal(xs, seen.Series(1).Item2)
        Assert.True(sse(1) < sse(0), "matched " & String.Join(" ", seen.Series(1).Item3) & " unmatched " & String.Join(" ", seen.Series(0).Item3))
    End Sub

    <Fact>
    Public Sub J49_MatchDensityVolume_WithChartButtons()
        DefineOil()
        Dim before = Harness.OutputText()
        Dim seen As New ChartSeen, clipboardImage As Boolean, legend As String = "", reloaded As String = ""
        Dim running = Microsoft.Office.Interop.Excel.XlApplication.Running
        Dim nXl = running.Count
        Dim boxes = ClickMatching(6, New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(Global.MFWin.frmMatchDensityVolume), Sub(fm)
                                                              Dim f = DirectCast(fm, Global.MFWin.frmMatchDensityVolume)
                                                              Press(f, "cmdClear_Click")
                                                              Press(f, "cmdMatch_Click")
                                                              f.cboPhases.SelectedIndex = f.cboPhases.FindStringExact("LIQUID1")
                                                              Dim sh = f.fpsData.ActiveSheet
                                                              sh.SetText(1, 1, "300") : sh.SetText(1, 2, "50") : sh.SetText(1, 3, "6500")
                                                              sh.SetText(2, 1, "330") : sh.SetText(2, 2, "50") : sh.SetText(2, 3, "6300")
                                                              Press(f, "cmdMatch_Click")
                                                              reloaded = String.Join(" ", From r In {0, 1, 2} From c In {1, 2, 3} Select Trim(sh.GetText(r, c)))
                                                              Press(f, "cmdClose_Click")
                                                          End Sub},
            {GetType(Global.MFWin.frmMatchGraph), Sub(fm)
                                                      Dim g = DirectCast(fm, Global.MFWin.frmMatchGraph)
                                                      Dim r = ReadChart(g)
                                                      seen.Header = r.Header : seen.XTitle = r.XTitle : seen.YTitle = r.YTitle
                                                      seen.Series.AddRange(r.Series)
                                                      ' Options: a new legend text for graph 1.
                                                      Press(g, "cmdOptions_Click")
                                                      legend = g.TChart1.Series(0).Title
                                                      Clipboard.Clear()
                                                      Press(g, "cmdCopy_Click")
                                                      clipboardImage = Clipboard.ContainsImage()
                                                      Press(g, "cmdPrint_Click")
                                                      Press(g, "cmdWriteToExcel_Click")
                                                      Press(g, "cmdClear_Click")
                                                      seen.Header &= "|cleared:" & g.TChart1.Series.Count & g.cmdWriteToExcel.Enabled
                                                      Press(g, "cmdClose_Click")
                                                  End Sub},
            {GetType(Global.MFWin.frmPhEnvLegend), Sub(fm) LegendAnswer(1, "Lab density")(fm)},
            {GetType(PrintPreviewDialog), Sub(fm) PrintFromPreview(fm)}})
        ' Match on an empty grid is refused with the form's message.
        Assert.Equal({MULTIFLASH & ": You must enter at least one data point."}, boxes)
        Dim o = NewOutput(before)
        Assert.Contains("match table volume LIQUID1", o)
        Assert.Contains("liquid volume multiplier =", o)
        Assert.Equal("Density/Volume Matching", seen.Header.Split("|"c)(0))
        Assert.Equal("|cleared:0False", seen.Header.Substring(seen.Header.IndexOf("|"c)))
        AssertFitted(seen, "P=50 bar", {300.0, 330.0}, {6500.0, 6300.0})
        ' After the chart the form shows the points and the unit the engine stored.
        Assert.Equal("K bar mol/m3 300 50 6500 330 50 6300", reloaded)
        ' Options renames the first curve, Copy puts a picture of the chart on the clipboard, Print
        ' previews it (printed from), Write to Excel gives a new Excel the three series under their titles,
        ' Clear empties the chart.
        Assert.Equal("Lab density", legend)
        Assert.True(clipboardImage)
        Assert.Equal(nXl + 1, running.Count)
        Dim sheet = running(nXl).Workbooks(0).Worksheets(1)
        Assert.Equal("Lab density", sheet.Cells(3, 1).Value)
        Assert.Equal(seen.Series(0).Item3(1), CDbl(sheet.Cells(6, 2).Value))
        Assert.Equal("Experimental", sheet.Cells(3, 5).Value)
        Assert.Equal(330.0, CDbl(sheet.Cells(6, 5).Value))
    End Sub

    <Fact>
    Public Sub J48_MatchViscosity()
        DefineOil()
        Dim before = Harness.OutputText()
        Dim seen As New ChartSeen
        Dim boxes = ClickMatching(5, New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(Global.MFWin.frmMatchViscosity), Sub(fm)
                                                          Dim f = DirectCast(fm, Global.MFWin.frmMatchViscosity)
                                                          Press(f, "cmdClear_Click")
                                                          f.optViscOilTotal(1).Checked = True
                                                          Dim sh = f.fpsData.ActiveSheet
                                                          sh.SetText(0, 1, "300") : sh.SetText(0, 2, "50") : sh.SetText(0, 3, "0.0005")
                                                          sh.SetText(1, 1, "300") : sh.SetText(1, 2, "100") : sh.SetText(1, 3, "0.0006")
                                                          f.cboPhases.SelectedIndex = -1
                                                          Press(f, "cmdMatch_Click")
                                                          f.cboPhases.SelectedIndex = f.cboPhases.FindStringExact("LIQUID1")
                                                          Press(f, "cmdMatch_Click")
                                                          Press(f, "cmdClose_Click")
                                                      End Sub},
            {GetType(Global.MFWin.frmMatchGraph), ChartStep(seen)}})
        ' Without a phase chosen the form refuses to match.
        Assert.Equal({MULTIFLASH & ": There are no fluid phases defined - cannot proceed with matching."}, boxes)
        Dim o = NewOutput(before)
        Assert.Contains("match table viscosity LIQUID1", o)
        Assert.Contains("viscosity multiplier =", o)
        Assert.Equal("Total fluid viscosity Matching", seen.Header)
        AssertFitted(seen, "T=300 K", {50.0, 100.0}, {0.0005, 0.0006})
    End Sub

    <Fact>
    Public Sub J48_MatchViscosity_GasOnly()
        ' A model with a gas phase only opens the form on that phase.
        DefineFluid({"METHANE", "PROPANE"}, {"0.9", "0.1"}, "300", "50")
        Harness.SendModels("remove pds; remove models; remove bipsets;", "bipdata oilandgas infobips;", "bipset RKSABIP 1;",
                           "model Mrksa rksa psat lden * RKSABIP;", "remove pd;", "pd Gas gas Mrksa * * * * * * ;")
        Dim shown As String = "(not opened)"
        Dim boxes = ClickMatching(5, New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(Global.MFWin.frmMatchViscosity), Sub(fm)
                                                          shown = DirectCast(fm, Global.MFWin.frmMatchViscosity).cboPhases.Text
                                                          Press(fm, "cmdClose_Click")
                                                      End Sub}})
        Assert.Empty(boxes)
        Assert.Equal("GAS", shown)
    End Sub

    <Fact>
    Public Sub J46_MatchWax()
        DefineFluid({"METHANE", "N-DECANE", NC20, "petrofracs insert ""C30"" Normal data MW 420 SG 0.9 ;;"},
                    {"0.3", "0.5", "0.1", "0.1"}, "300", "10")
        DefineModels(CoutinhoModels)
        Dim before = Harness.OutputText()
        Dim seen As New ChartSeen, reloaded As String = ""
        Dim boxes = ClickMatching(3, New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(Global.MFWin.frmMatchWax), Sub(fm)
                                                    Dim f = DirectCast(fm, Global.MFWin.frmMatchWax)
                                                    Press(f, "cmdClear_Click")
                                                    Dim sh = f.fpsData.ActiveSheet
                                                    sh.SetText(1, 1, "270") : sh.SetText(1, 2, "10")
                                                    Press(f, "cmdMatch_Click")
                                                    sh.SetText(1, 3, "6")
                                                    sh.SetText(2, 1, "290") : sh.SetText(2, 2, "10") : sh.SetText(2, 3, "2")
                                                    Press(f, "cmdMatch_Click")
                                                    reloaded = String.Join(" ", From r In {1, 2} From c In {1, 2, 3} Select Trim(sh.GetText(r, c)))
                                                    Press(f, "cmdClose_Click")
                                                End Sub},
            {GetType(Global.MFWin.frmMatchGraph), ChartStep(seen)}})
        ' A point without its wax amount is refused.
        Assert.Equal({MULTIFLASH & ": Each data point must contain a value for temperature, pressure and wax %."}, boxes)
        Dim o = NewOutput(before)
        Assert.Contains("match table waxpc liquid temperatures", o)
        Assert.Contains("wax solubility multiplier =", o)
        Assert.Equal("Wax Precipitation Matching", seen.Header)
        AssertFitted(seen, "P=10 bar", {270.0, 290.0}, {6.0, 2.0})
        ' After the chart the form shows the points the engine stored.
        Assert.Equal("270 10 6 290 10 2", reloaded)
    End Sub

    <Fact>
    Public Sub J47_MatchOtherPhases()
        DefineOil()
        Dim before = Harness.OutputText()
        Dim boxes = ClickMatching(4, New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(Global.MFWin.frmMatchOther), Sub(fm)
                                                      Dim f = DirectCast(fm, Global.MFWin.frmMatchOther)
                                                      Press(f, "cmdClear_Click")
                                                      f.cboPhases.SelectedIndex = f.cboPhases.FindStringExact("GAS")
                                                      Dim sh = f.fpsData.ActiveSheet
                                                      sh.SetText(0, 1, "300") : sh.SetText(0, 2, "50") : sh.SetText(0, 3, "-0.6")
                                                      Press(f, "cmdMatch_Click")
                                                      sh.SetText(0, 3, "0.6")
                                                      sh.SetText(1, 1, "320") : sh.SetText(1, 2, "50") : sh.SetText(1, 3, "0.65")
                                                      Press(f, "cmdMatch_Click")
                                                      Press(f, "cmdClose_Click")
                                                  End Sub}})
        ' A negative phase fraction is refused.
        Assert.Equal({MULTIFLASH & ": Entry for phase fraction must be postive."}, boxes)
        Dim o = NewOutput(before)
        Assert.Contains("match table phasefraction GAS", o)
        Assert.Contains("Wilson K-value multiplier =", o)
        ' The listing reports both points, measured and calculated after the fit.
        Assert.Contains("EXPERIMENTAL VALUES: 2", o)
        Assert.Contains("CALCULATED VALUES: 2", o)
    End Sub

    <Fact>
    Public Sub J47_MatchOtherPhases_HydrateAndWaterListedFirst()
        ' A hydrate phase (not in the list) and a water phase come before the fluid phases.
        DefineFluid({"METHANE", "PROPANE", "N-DECANE", "WATER", "petrofracs insert ""C20"" Normal data MW 282 SG 0.86 ;;"},
                    {"0.4", "0.1", "0.2", "0.1", "0.2"}, "300", "50")
        Harness.SendModels("remove pds; remove models; remove bipsets;", "bipdata oilandgas infobips;", "bipset RKSABIP 1;",
                           "model Mrksa rksa psat lden * RKSABIP;", "remove pd;", "model Mhyd1Mrksa hydrate I Mrksa;", "pd Hydrate1 hydrate Mhyd1Mrksa;",
                           "pd Water liquid Mrksa * * * * * * ;", "key Water 007732-18-5;",
                           "pd Gas gas Mrksa * * * * * * ;", "pd Liquid1 liquid Mrksa * * * * * * ;", "key Liquid1 not 007732-18-5;")
        Dim shown As String = ""
        Dim boxes = ClickMatching(4, New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(Global.MFWin.frmMatchOther), Sub(fm)
                                                      Dim f = DirectCast(fm, Global.MFWin.frmMatchOther)
                                                      Press(f, "cmdClear_Click")
                                                      ' The chosen liquid is shown again when the form is refreshed.
                                                      Try
                                                          f.cboPhases.SelectedIndex = f.cboPhases.FindStringExact("LIQUID1")
                                                          f.FormActivate_Routine()
                                                          shown = f.cboPhases.Text
                                                      Catch ex As Exception
                                                          shown = ex.GetType().Name
                                                      End Try
                                                      ' With the water phase chosen, water stays in the match.
                                                      f.cboPhases.SelectedIndex = f.cboPhases.FindStringExact("WATER")
                                                      Dim sh = f.fpsData.ActiveSheet
                                                      sh.SetText(0, 1, "300") : sh.SetText(0, 2, "50") : sh.SetText(0, 3, "0.1")
                                                      Press(f, "cmdMatch_Click")
                                                      Press(f, "cmdClose_Click")
                                                  End Sub}})
        Assert.Equal("LIQUID1", shown)
        Assert.DoesNotContain(boxes, Function(b) b.Contains("WATER is ignored"))
    End Sub

    ' ---- Help ---------------------------------------------------------------------------------

    ''' <summary>Clicks Help > item index, answering the forms it opens with answer.</summary>
    Private Shared Function ClickHelp(index As Short, Optional answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim item = Main.mnuHelpSelection(index)
        Return Harness.WithDialogs(Sub() Harness.Click("mnuHelpSelection_Click", item), answer)
    End Function

    <Fact>
    Public Sub J53_HelpTopicsErrorCodesAndF1()
        Harness.Start()
        ' Start-up's check finds the placeholder help files that the build puts beside the program;
        ' F1 on the main window goes to the help provider, which names the main file.
        Assert.True(CBool(Harness.CallPrivate(Main, "GetHelpFile")))
        Dim dir = Path.GetDirectoryName(GetType(Global.MFWin.frmMFWin).Assembly.Location)
        Assert.Equal(dir & "\MFWin43.chm", HelpFilePath)
        Assert.Equal(dir & "\MFErr43.chm", HelpErrFilePath)
        Assert.Equal(HelpFilePath, Main.HelpProvider1.HelpNamespace)
        Assert.True(Main.HelpProvider1.GetShowHelp(Main))
        ' Help > Help Topics and Help > Error Codes hand their file to Help.ShowHelp, which under Mono
        ' tries a CHM viewer and reports that none is installed, naming the file; the program goes on.
        Dim boxes = ClickHelp(1)
        Assert.Single(boxes)
        Assert.Contains("The help viewer could not load", boxes(0))
        Assert.Contains(dir & "/MFWin43.chm""", boxes(0).Replace("\", "/"))
        boxes = ClickHelp(2)
        Assert.Single(boxes)
        Assert.Contains(dir & "/MFErr43.chm""", boxes(0).Replace("\", "/"))
    End Sub

    ''' <summary>Starts the update server stand-in (stubs/UpdateServer) on a free loopback port in a
    ''' folder of its own, with the versions given, and points http_proxy at it.</summary>
    Private Shared Function StartUpdateServer(dir As String, versions As String) As Process
        Directory.CreateDirectory(dir)
        Dim exe = Path.Combine(Path.GetDirectoryName(GetType(MatchingAndHelpTests).Assembly.Location), "UpdateServer.exe")
        Assert.True(File.Exists(exe), "UpdateServer.exe is built beside the tests (project reference)")
        File.Copy(exe, Path.Combine(dir, "UpdateServer.exe"), True)
        File.WriteAllText(Path.Combine(dir, "latest.txt"), versions)
        Dim l As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        l.Start()
        Dim port = DirectCast(l.LocalEndpoint, System.Net.IPEndPoint).Port
        l.Stop()
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(dir, "UpdateServer.exe") & """ " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim ready = p.StandardOutput.ReadLineAsync()
        Assert.True(ready.Wait(20000), "update server did not start")
        Assert.Equal("listening on port " & port, ready.Result)
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port & "/")
        Return p
    End Function

    <Fact>
    Public Sub J54_CheckForUpdates()
        Harness.Start()
        Dim dir = Path.Combine(Path.GetTempPath(), "mfupdates" & Process.GetCurrentProcess().Id)
        Dim gui = MF_INT_VERS
        Dim server = StartUpdateServer(dir, "4.3.3" & vbLf & gui & vbLf)
        Try
            ' The engine (4.3.3) and this GUI are the latest versions.
            Assert.Equal({MULTIFLASH & ": You are running the latest " & MULTIFLASH & " version."}, ClickHelp(7))
            ' A server that cannot answer (its data file lacks the versions: an HTTP error): the
            ' program says it cannot reach the web site.
            File.WriteAllText(Path.Combine(dir, "latest.txt"), "4.3.12" & vbLf)
            Assert.StartsWith(MULTIFLASH & ": Unable to contact ", ClickHelp(7).Single())
            ' A newer engine on the server (the third request of the session gets a connection too).
            File.WriteAllText(Path.Combine(dir, "latest.txt"), "4.3.12" & vbLf & gui & vbLf)
            Dim boxes = ClickHelp(7)
            Assert.Single(boxes)
            Assert.Contains("Version running is: 4.3.3 (GUI: " & gui & ")", boxes(0))
            Assert.Contains("Latest version is: 4.3.12 (GUI: ", boxes(0))
        Finally
            server.Kill()
            server.WaitForExit(10000)
        End Try
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub J55_AboutBox()
        Harness.Start()
        Dim seen As New Dictionary(Of String, String)
        Dim boxes = ClickHelp(6, Function(fm)
                                     Dim a = TryCast(fm, Global.MFWin.frmAboutBox)
                                     If a Is Nothing Then Return False
                                     For Each l In {a.lblVersion, a.lblMFIntVers, a.lblSerNo, a.lblLicensedTo, a.lblExpiry}
                                         seen(l.Name) = l.Text
                                     Next
                                     seen("txtfile") = a.txtfile.Text
                                     seen("noCalc") = a.lblNoCalc.Visible.ToString()
                                     a.Cmd_OK_Click(a, EventArgs.Empty)
                                     Return True
                                 End Function)
        Assert.Empty(boxes)
        Assert.Equal("DLL version 4.3.3    stand-in engine", seen("lblVersion").TrimEnd())
        Assert.Equal("Graphical User Interface: " & MF_INT_VERS, seen("lblMFIntVers"))
        ' The stand-in grants no licence: no serial, no licensee and so no expiry line.
        Assert.Equal("Serial No: 0/0", seen("lblSerNo"))
        Assert.Equal("Licensed to:  for gPROMS configuration", seen("lblLicensedTo"))
        Assert.Equal("", seen("lblExpiry"))
        Assert.StartsWith(MFapp_path, seen("txtfile"))
        Assert.Equal("False", seen("noCalc"))
    End Sub
End Class
