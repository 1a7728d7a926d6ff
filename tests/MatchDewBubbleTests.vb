Imports MFWin.MFWin

''' <summary>
''' Job J44 (notes/jobs.md): Tools > Matching > Dew Point and Bubble Point / GOR, each from its
''' menu item on a fluid with a petroleum fraction; the points typed into the grid go to the engine
''' as match table commands, and the result reaches the output window and the match graph.
''' </summary>
Public Class MatchDewBubbleTests
    ''' <summary>Light ends and a C7+ fraction in K, bar and mol, entered as the program enters them,
    ''' with the RKSA gas/liquid/water phases that the Models form sends.</summary>
    Private Shared Sub DefineFluid()
        Harness.DefineFluid({"METHANE", "PROPANE", "N-PENTANE", "petrofracs insert ""C7+"" Normal data MW 110 SG 0.75 ;;"},
                            {"0.78", "0.12", "0.05", "0.05"}, "300", "50")
        Harness.DefineModels()
    End Sub

    ''' <summary>
    ''' Clicks Tools > Matching > item index and runs fill on the form that opens; a match graph
    ''' that opens has its series copied to graph and is closed with its Close button. Returns the
    ''' message boxes seen.
    ''' </summary>
    Private Shared Function ClickMatching(index As Short, fill As Action(Of Form), graph As Dictionary(Of String, Double(,))) As List(Of String)
        Dim item = Main.mnuToolsMatchingItem(index)
        Dim busy As New HashSet(Of Form)
        Dim failure As Exception = Nothing
        Dim boxes = Harness.WithDialogs(Sub() Harness.Click("mnuToolsMatchingItem_Click", item),
                                   Function(fm)
                                       If busy.Contains(fm) Then Return False
                                       If TypeOf fm Is Global.MFWin.frmMatchGraph Then
                                           busy.Add(fm)
                                           Dim g = DirectCast(fm, Global.MFWin.frmMatchGraph)
                                           For k = 0 To g.TChart1.Series.Count - 1
                                               Dim sr = g.TChart1.Series(k)
                                               Dim v(sr.Count - 1, 1) As Double
                                               For i = 0 To sr.Count - 1
                                                   v(i, 0) = sr.XValues.Value(i) : v(i, 1) = sr.YValues.Value(i)
                                               Next
                                               graph(sr.Title) = v
                                           Next
                                           g.cmdClose_Click(g, EventArgs.Empty)
                                           Return True
                                       End If
                                       If TypeOf fm Is Global.MFWin.frmMatchDew OrElse TypeOf fm Is Global.MFWin.frmMatchBubble Then
                                           ' Posted, so that the timer runs on and answers the dialogs that Match opens.
                                           busy.Add(fm)
                                           fm.BeginInvoke(New MethodInvoker(Sub()
                                                                                Try
                                                                                    fill(fm)
                                                                                Catch ex As Exception
                                                                                    failure = ex
                                                                                End Try
                                                                                Harness.Press(fm, "cmdClose_Click")
                                                                            End Sub))
                                           Return True
                                       End If
                                       Return False
                                   End Function)
        If failure IsNot Nothing Then Throw failure
        Return boxes
    End Function

    ''' <summary>Types the points into the grid (row 0 holds the units), as the cell's Change event.</summary>
    Private Shared Sub TypeCells(f As Form, ParamArray cells()() As String)
        Dim grid = If(TypeOf f Is Global.MFWin.frmMatchDew, DirectCast(f, Global.MFWin.frmMatchDew).fpsData, DirectCast(f, Global.MFWin.frmMatchBubble).fpsData)
        For r = 0 To cells.Length - 1
            For c = 0 To 1
                grid.ActiveSheet.SetText(r + 1, c + 1, cells(r)(c))
                Harness.CallPrivate(f, "fpsData_Change", grid, New FarPoint.Win.Spread.ChangeEventArgs(r + 1, c + 1))
            Next
        Next
    End Sub

    ''' <summary>The pressure of a series at temperature t (a point of the series).</summary>
    Private Shared Function PAt(v As Double(,), t As Double) As Double
        For i = 0 To v.GetLength(0) - 1
            If Math.Abs(v(i, 0) - t) < 0.000001 Then Return v(i, 1)
        Next
        Throw New Xunit.Sdk.XunitException("no point at T = " & t)
    End Function

    <Fact>
    Public Sub J44_MatchDewPoint()
        DefineFluid()
        Dim before = Harness.OutputText()
        Dim graph As New Dictionary(Of String, Double(,))
        Dim boxes = ClickMatching(0, Sub(f)
                                         Harness.Press(f, "cmdClear_Click")
                                         TypeCells(f, {"250", "60"}, {"270", "90"})
                                         Harness.Press(f, "cmdMatch_Click")
                                     End Sub, graph)
        Assert.Empty(boxes)
        Dim o = NewOutput(before)
        Assert.Contains("match table dewpoint temperatures  250  270;pressures  60  90;", o)
        Assert.Contains("Wilson K-value multiplier =", o)
        ' The graph: the entered points, and the dew point curve before and after the fit.
        Assert.Equal({"Unmatched", "Matched", "Experimental"}, graph.Keys.ToArray())
        Assert.Equal(New Double(,) {{250, 60}, {270, 90}}, graph("Experimental"))
        Dim m = graph("Matched"), u = graph("Unmatched")
        Assert.NotEqual(PAt(u, 250), PAt(m, 250), 3)
    End Sub

    <Fact>
    Public Sub J44_MatchBubblePointAndGOR()
        DefineFluid()
        Dim before = Harness.OutputText()
        Dim graph As New Dictionary(Of String, Double(,))
        Dim reloaded As String = ""
        Dim boxes = ClickMatching(1, Sub(f)
                                         Dim b = DirectCast(f, Global.MFWin.frmMatchBubble)
                                         Harness.Press(f, "cmdClear_Click")
                                         TypeCells(f, {"320", "150"})
                                         b.txtGOR.Text = "2000"
                                         b.cboGORUnits.Text = "scf/stb"
                                         Harness.Press(f, "cmdMatch_Click")
                                         ' After the graph the form reloads the stored table from the engine.
                                         reloaded = b.fpsData.ActiveSheet.GetText(1, 1) & " " & b.fpsData.ActiveSheet.GetText(1, 2) & " " & b.txtGOR.Text & " " & b.cboGORUnits.Text
                                     End Sub, graph)
        Assert.Empty(boxes)
        Dim o = NewOutput(before)
        Assert.Contains("match table bubblepoint temperatures  320;pressures  150;gor  2000 scf/stb;", o)
        Assert.Contains("least squares in ln P and ln GOR", o)
        Assert.Equal("320 150 2000 scf/stb", reloaded)
        Assert.Equal({"Unmatched", "Matched", "Experimental"}, graph.Keys.ToArray())
        Assert.Equal(New Double(,) {{320, 150}}, graph("Experimental"))
        Assert.True(graph("Matched").GetLength(0) > 1)
    End Sub

    <Fact>
    Public Sub J44_BadEntriesAreRejected()
        DefineFluid()
        Dim graph As New Dictionary(Of String, Double(,))
        ' A typed entry that is not a number is refused and cleared; Match with nothing entered is refused.
        Dim grid As String = Nothing
        Dim boxes = ClickMatching(0, Sub(f)
                                         Harness.Press(f, "cmdClear_Click")
                                         TypeCells(f, {"abc", "60"})
                                         grid = DirectCast(f, Global.MFWin.frmMatchDew).fpsData.ActiveSheet.GetText(1, 1)
                                         Harness.Press(f, "cmdClear_Click")
                                         Harness.Press(f, "cmdMatch_Click")
                                     End Sub, graph)
        Assert.Equal({MULTIFLASH & ": Entry must be a number.", MULTIFLASH & ": You must enter at least one data point."}, boxes)
        Assert.Equal("", grid)
        ' Bubble point: a grid cell that is not a number stops Match before any command.
        Dim before = Harness.OutputText()
        boxes = ClickMatching(1, Sub(f)
                                     Harness.Press(f, "cmdClear_Click")
                                     DirectCast(f, Global.MFWin.frmMatchBubble).fpsData.ActiveSheet.SetText(1, 1, "3OO")
                                     DirectCast(f, Global.MFWin.frmMatchBubble).fpsData.ActiveSheet.SetText(1, 2, "100")
                                     Harness.Press(f, "cmdMatch_Click")
                                     Harness.Press(f, "cmdClear_Click")
                                     Harness.Press(f, "cmdMatch_Click")
                                 End Sub, graph)
        Assert.Equal({MULTIFLASH & ": Entry must be a number.", MULTIFLASH & ": You must enter at least one data point."}, boxes)
        Assert.DoesNotContain("match table bubblepoint", NewOutput(before))
        Assert.Empty(graph)
    End Sub
End Class
