Imports MFWin.MFWin

''' <summary>
''' Jobs J22-J25 (notes/jobs.md): PVT lab fluid analysis (with and without n-paraffins), fluid
''' blending from problem files and delumping, each run from its menu item or toolbar button
''' behind the licence, through the forms' own grids and buttons.
''' </summary>
Public Class CharacterisationTests
    ''' <summary>Clicks a toolbar button through the tool strip's ItemClicked handler.</summary>
    Private Shared Function ClickToolbar(name As String, work As Action(Of Form)) As List(Of String)
        ' Presses the named toolbar button inside RunDialogs, which passes the form that the press
        ' opens to work, where each test casts it to the dialog class and drives it. The returned
        ' list holds the message texts that RunDialogs collected, and several tests add it to
        ' their own message list.
        Return RunDialogs(Sub() Harness.PressToolbarButton(name), work)
    End Function

    ''' <summary>Types rows (name, amount ...) into a component grid (or the grid of handler), each cell
    ''' through its Change handler.</summary>
    Private Shared Sub TypeRows(f As Form, grid As Object, rows As String()(), Optional handler As String = "fpsComponents_Change")
        ' grid is typed Object so that one helper can serve the forms' different grid fields;
        ' ActiveSheet, SetText and the handler argument are resolved at run time.
        Dim sheet = grid.ActiveSheet
        ' Array r of rows goes to sheet row r and its element c to column c, so the first array
        ' fills row 0 starting at column 0.
        For r = 0 To rows.Length - 1
            For c = 0 To rows(r).Length - 1
                ' A Nothing element leaves that cell untouched and raises no Change, as for the
                ' gas column of liquid-only cuts. An empty string, by contrast, is written and
                ' does raise Change.
                If rows(r)(c) Is Nothing Then Continue For
                sheet.SetText(r, c, rows(r)(c))
                ' The form's private handler is called directly with the cell's row and column.
                ' Its per-cell checks and updates therefore run after each cell, row by row, and
                ' the grid refusal that J23 expects comes from here.
                Harness.CallPrivate(f, handler, grid, New FarPoint.Win.Spread.ChangeEventArgs(r, c))
            Next
        Next
    End Sub

    ''' <summary>Runs action while message boxes are answered Yes when their text contains yesText,
    ''' else OK; returns their texts. (Used inside a dialog handler, where the outer timer is busy.)</summary>
    Private Shared Function Answering(action As Action, Optional yesText As String = Nothing) As List(Of String)
        ' Every message text is collected in the order the boxes appeared, including the ones
        ' answered Yes.
        Dim seen As New List(Of String)
        Harness.WithDialogs(action, reply:=Function(text)
                                               seen.Add(text)
                                               ' The match is a plain substring test. With yesText
                                               ' left as Nothing every box gets OK; J25 passes
                                               ' "Revert" and "Use Delumped" so that only the
                                               ' form's own questions are confirmed.
                                               Return If(yesText IsNot Nothing AndAlso text.Contains(yesText), DialogResult.Yes, DialogResult.OK)
                                           End Function)
        Return seen
    End Function

    ''' <summary>The work for the SCN plot: each series as title:count into series (and the chart to
    ''' read, if given), then Close.</summary>
    Private Shared Function ReadPlot(series As List(Of String), Optional read As Action(Of Steema.TeeChart.TChart) = Nothing) As Action(Of Form)
        ' The returned closure is the work for the plot form that RunDialogs opens during
        ' characterisation.
        Return Sub(g)
                   ' Checking that the form is mapped first makes the failure say that the plot
                   ' never appeared, rather than failing later on the chart.
                   Assert.True(Mapped(g), "the plot is not on the display")
                   ' DirectCast throws if the opened form is not frmPVTGraph, which fails the test
                   ' at this point.
                   Dim chart = DirectCast(g, Global.MFWin.frmPVTGraph).TChart1
                   For i = 0 To chart.Series.Count - 1
                       ' Each entry looks like "SCN Calculated:15". Tests match these entries
                       ' exactly, or by their ":3" suffix when the title is not fixed.
                       series.Add(chart.Series(i).Title & ":" & chart.Series(i).Count)
                   Next
                   ' read runs before Close, while the chart and its series are still live.
                   If read IsNot Nothing Then read(chart)
                   g.Close()
               End Sub
    End Function

    ''' <summary>Composition rows of the main window as NAME=amount.</summary>
    Private Shared Function Composition() As Dictionary(Of String, Double)
        ' Reads the main window's composition grid, which a characterisation, blend or delump has
        ' just replaced.
        Dim sheet = Main.fpsComposition.ActiveSheet
        Dim d As New Dictionary(Of String, Double)
        For r = 0 To sheet.RowCount - 1
            ' Rows with an empty name are skipped. Val reads the leading number and gives 0 when
            ' there is none, and a repeated name keeps the amount of its last row. Keys follow
            ' grid order, which the tests compare with Take and Equal.
            If sheet.GetText(r, 0) <> "" Then d(sheet.GetText(r, 0)) = Val(sheet.GetText(r, 1))
        Next
        Return d
    End Function

    ''' <summary>Saves the current problem under the given name (File > Save of a named problem).</summary>
    Private Shared Function SaveProblem(name As String) As String
        ' The full path is used only for the existence check and the return value; ProblemFileName
        ' receives the bare name.
        Dim file = Path.Combine(Harness.WorkDir, name)
        ' Setting the name first makes this a save of a named problem; the check below proves that
        ' the file ended up in the work directory.
        ProblemFileName = name
        ' SaveProblemSetup is private to Main and is called through CallPrivate with argument 1.
        ' WithDialogs answers any box the save raises.
        Harness.WithDialogs(Sub() Harness.CallPrivate(Main, "SaveProblemSetup", 1))
        Assert.True(IO.File.Exists(file), file)
        Return file
    End Function

    ''' <summary>
    ''' Single-fluid tab: a bad molecular weight is refused, then a valid run splits the C10 plus
    ''' fraction and shows the SCN plot, which the test reads before closing.
    ''' </summary>
    <Fact>
    Public Sub J22_PVTLabSingleFluidWithSCNPlot()
        ' An empty fluid, so the composition afterwards comes from the lab analysis alone.
        Harness.DefineFluid({}, {}, "300", "10")
        ' These locals are written inside the form work and read after ClickToolbar returns.
        Dim plusMass As Double
        Dim series As New List(Of String)
        Dim msgs As New List(Of String)
        ClickToolbar("ID_SelPVTLab", Sub(fm)
                                         Dim f = DirectCast(fm, Global.MFWin.frmPVTLabFluidAnalysis)
                                         ' Tab 0 is the single-fluid entry and uses grid 1; the
                                         ' recombination test uses tab 1 with grid 2.
                                         f.tbsPVTAnalysis.SelectedIndex = 0
                                         ' Amounts by mass: 40 + 20 + 15 + 10 + 15 = 100 g in
                                         ' total.
                                         TypeRows(f, f.fpsComponents(1), {
                                             New String() {"METHANE", "40"}, New String() {"PROPANE", "20"},
                                             New String() {"C7", "15"}, New String() {"C8", "10"}, New String() {"C10", "15"}})
                                         f.optHeavSCN.Checked = True
                                         f.txtStartComp.Text = "C10"
                                         f.cbxDisplaySCN.Checked = True
                                         ' A molecular weight that is not a number is refused before anything is sent.
                                         f.txtMW.Text = "heavy"
                                         ' This click is refused before anything is sent, so no
                                         ' plot opens and Answering is enough to collect the box.
                                         msgs.AddRange(Answering(Sub() f.cmdCharacterisation.PerformClick()))
                                         f.txtMW.Text = "180"
                                         ' The plot is displayed, so this click goes through
                                         ' RunDialogs with ReadPlot. The first series' values are
                                         ' summed while the plot is still open.
                                         msgs.AddRange(RunDialogs(Sub() f.cmdCharacterisation.PerformClick(), ReadPlot(series, Sub(chart) plusMass = Values(chart.Series(0), False).Sum())))
                                         f.cmdClose.PerformClick()
                                     End Sub)
        ' Main must be enabled again once the lab dialog has closed.
        Assert.True(Main.Enabled)
        ' Exactly these two boxes, in this order: the refusal and then the success, and no other
        ' box.
        Assert.Equal({"Invalid entry for Molecular Weight.", "PVT Analysis: Characterisation successfully completed."}, msgs)
        ' After a gap in carbon numbers (no C9), the plus fraction C10 (MW 180) is split into SCN
        ' pseudo-components C10 ... C24+.
        Dim comp = Composition()
        ' The first five keys keep the typed order; the SCN pseudo-components follow them.
        Assert.Equal({"METHANE", "PROPANE", "C7", "C8", "C10"}, comp.Keys.Take(5))
        Assert.Contains("C24+", comp.Keys)
        ' 19 = 4 discrete rows (METHANE, PROPANE, C7, C8) + 15 SCN cuts C10 ... C24+, which
        ' matches the 15 points of the calculated series.
        Assert.Equal(19, comp.Count)
        ' 40 g of methane is 40/16.04 mol.
        Assert.InRange(comp("METHANE"), 2.49, 2.5)
        Assert.Contains("Plus fraction C10: MW 180", Harness.OutputText())
        ' The SCN plot: the calculated distribution (15 points) and the experimental C7, C8, C10+.
        Assert.Contains("SCN Calculated:15", series)
        ' The calculated distribution holds the 15 g of C10+ (the input was by mass).
        Assert.Equal(15.0, plusMass, 3)
        ' The failure message lists every series, so a wrong point count is visible in the test
        ' output.
        Assert.True(series.Exists(Function(x) x.EndsWith(":3")), String.Join(",", series))
    End Sub

    ''' <summary>
    ''' Two fluids are saved as problem files, the blend form mixes them by moles, a non-numeric
    ''' amount is refused first, and the main composition becomes the blend.
    ''' </summary>
    <Fact>
    Public Sub J24_BlendFluidsFromProblemFiles()
        Harness.DefineFluid({"METHANE", "ETHANE"}, {"0.5", "0.5"}, "300", "10")
        ' SaveProblem returns the full path, which is what gets typed into the blend form's file
        ' boxes.
        Dim a = SaveProblem("blendA.mfl")
        Harness.DefineFluid({"METHANE", "PROPANE"}, {"1", "3"}, "300", "10")
        Dim b = SaveProblem("blendB.mfl")
        Dim msgs As New List(Of String)
        ClickToolbar("ID_BlendFluids", Sub(fm)
                                           Dim f = DirectCast(fm, Global.MFWin.frmBlendFluids)
                                           ' The file, unit and amount controls are indexed by
                                           ' blend row: here rows 1 and 2.
                                           f.txtFluidFileName(1).Text = a
                                           f.cboUnit(1).SelectedItem = "mol"
                                           f.txtFluidFileName(2).Text = b
                                           f.cboUnit(2).SelectedItem = "mol"
                                           ' An amount that is not a number is refused.
                                           f.txtAmount(1).Text = "two"
                                           msgs.AddRange(Answering(Sub() f.cmdOK.PerformClick()))
                                           f.txtAmount(1).Text = "2"
                                           f.txtAmount(2).Text = "8"
                                           msgs.AddRange(Answering(Sub() f.cmdOK.PerformClick()))
                                       End Sub)
        ' Contains rather than Equal, because the accepted click may add boxes of its own.
        Assert.Contains("Amount must be numerical value", msgs)
        ' 2 mol of A (1 methane, 1 ethane) and 8 mol of B (2 methane, 6 propane).
        Dim comp = Composition()
        ' The composition now holds only the blend, with four decimals checked for each component.
        Assert.Equal(3.0, comp("METHANE"), 4)
        Assert.Equal(1.0, comp("ETHANE"), 4)
        Assert.Equal(6.0, comp("PROPANE"), 4)
        Assert.Contains("Fluid blending specification:", Harness.OutputText())
    End Sub

    ''' <summary>
    ''' Changing a row's unit after its standard-condition cell was cleared with Delete, followed by
    ''' the form's activate routine, must throw nothing.
    ''' </summary>
    <Fact>
    Public Sub J24_BlendVolumeUnitAfterStandardBoxCleared()
        Harness.DefineFluid({"METHANE", "ETHANE"}, {"0.5", "0.5"}, "300", "10")
        ' Exceptions are caught inside the work so that Cancel still runs and the dialog closes;
        ' the test then asserts that none was caught.
        Dim err As Exception = Nothing
        ClickToolbar("ID_BlendFluids", Sub(fm)
                                           Dim f = DirectCast(fm, Global.MFWin.frmBlendFluids)
                                           Try
                                               ' Row 1's unit box is set to the entry at index
                                               ' NUnits(1), and after the clearing to the next one.
                                               ' The test name calls that later unit a volume unit.
                                               f.cboUnit(1).SelectedIndex = NUnits(1)
                                               ' The user clears that row's standard-condition box with Delete.
                                               f.fpsData.ActiveSheet.ClearSelection()
                                               ' Selects the single cell at sheet row 2, column 4,
                                               ' so that the Delete key acts on that cell only.
                                               f.fpsData.ActiveSheet.AddSelection(2, 4, 1, 1)
                                               ' The private KeyDown handler is invoked with a
                                               ' Delete key event, as a key press would invoke it.
                                               Harness.CallPrivate(f, "fpsData_KeyDown", f.fpsData, New KeyEventArgs(Keys.Delete))
                                               f.cboUnit(1).SelectedIndex = NUnits(1) + 1
                                               f.FormActivate_Routine()  ' as the Units dialog's refresh does
                                           Catch ex As Exception
                                               err = ex
                                           End Try
                                           ' Cancel closes the dialog without applying a blend,
                                           ' whatever happened above.
                                           f.cmdCancel.PerformClick()
                                       End Sub)
        Assert.Null(err)
    End Sub

    ''' <summary>
    ''' Delumping is refused without a pseudo-component. With one, it splits PF1 in two, Revert
    ''' undoes that, and closing keeps the result; the PVT tool then passes the delumped fluid on to
    ''' the lab form.
    ''' </summary>
    <Fact>
    Public Sub J25_DelumpRevertAndPVTTool()
        ' A fluid with no pseudo-component cannot be delumped.
        Harness.DefineFluid({"METHANE", "PROPANE"}, {"1", "1"}, "300", "10")
        Dim msgs As New List(Of String)
        ClickToolbar("ID_Delump", Sub(fm)
                                      Dim f = DirectCast(fm, Global.MFWin.frmDelump)
                                      ' With only discrete components, Delump shows a single box
                                      ' and changes nothing.
                                      msgs.AddRange(Answering(Sub() f.cmdDelump.PerformClick()))
                                      f.cmdClose.PerformClick()
                                  End Sub)
        Assert.Equal({"Fluid cannot be delumped"}, msgs)

        ' The second component entry is an engine command that inserts the pseudo-component PF1
        ' (MW 200, SG 0.85); both amounts are 1.
        Harness.DefineFluid({"METHANE", "petrofracs insert ""PF1"" Normal data MW 200 SG 0.85 ;;"}, {"1", "1"}, "300", "10")
        Dim grids As New List(Of String)
        Dim status As New List(Of String)
        msgs.Clear()
        ClickToolbar("ID_Delump", Sub(fm)
                                      Dim f = DirectCast(fm, Global.MFWin.frmDelump)
                                      ' Joins the names in column 0 with commas, leaving out the
                                      ' grid's new-row placeholder.
                                      Dim rows = Function() String.Join(",", f.gridComponents.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)))
                                      msgs.AddRange(Answering(Sub() f.cmdDelump.PerformClick()))
                                      grids.Add(rows()) : status.Add(f.txtDelump.Text)
                                      ' Revert asks a question containing "Revert", which is
                                      ' answered Yes, so the split is undone.
                                      msgs.AddRange(Answering(Sub() f.cmdRevert.PerformClick(), "Revert"))
                                      grids.Add(rows()) : status.Add(f.txtDelump.Text)
                                      ' Delumping again leaves a delumped fluid for Close to
                                      ' offer.
                                      msgs.AddRange(Answering(Sub() f.cmdDelump.PerformClick()))
                                      ' Close asks whether to use the delumped fluid; "Use
                                      ' Delumped" answers Yes.
                                      msgs.AddRange(Answering(Sub() f.cmdClose.PerformClick(), "Use Delumped"))
                                  End Sub)
        ' The status box reads OK after Delump and Not Delumped after Revert, while the grid shows
        ' PF1 split into PF1A and PF1B and then restored.
        Assert.Equal({"OK", "Not Delumped"}, status)
        Assert.Equal("METHANE,PF1A,PF1B", grids(0))
        Assert.Equal("METHANE,PF1", grids(1))
        ' Closing keeps the delumped fluid ("Use Delumped fluid?" answered Yes).
        Assert.Equal({"METHANE", "PF1A", "PF1B"}, Composition().Keys)

        ' The PVT tool hands the delumped fluid to the PVT lab input as carbon-number bins.
        Dim pvtRows As New List(Of String)
        Dim pvtStart As String = ""
        ' A third opening of the form: its status should now report the kept result.
        ClickToolbar("ID_Delump", Sub(fm)
                                      Dim f = DirectCast(fm, Global.MFWin.frmDelump)
                                      status.Add(f.txtDelump.Text)
                                      ' The PVT button opens the lab form, which this nested work
                                      ' drives while the delump form stays open.
                                      msgs.AddRange(RunDialogs(Sub() f.cmdPVT.PerformClick(),
                                          Sub(g)
                                              Dim p = DirectCast(g, Global.MFWin.frmPVTLabFluidAnalysis)
                                              ' Rows 0 to 295 are scanned and rows with an empty
                                              ' name are skipped, so only the filled bins are
                                              ' recorded as NAME=amount.
                                              For r = 0 To 295
                                                  If p.fpsComponents(1).ActiveSheet.GetText(r, 0) <> "" Then pvtRows.Add(p.fpsComponents(1).ActiveSheet.GetText(r, 0) & "=" & p.fpsComponents(1).ActiveSheet.GetText(r, 1))
                                              Next
                                              pvtStart = p.txtStartComp.Text
                                              ' With the plot turned off, the characterisation
                                              ' needs no plot work and Answering can collect its
                                              ' box.
                                              p.cbxDisplaySCN.Checked = False
                                              msgs.AddRange(Answering(Sub() p.cmdCharacterisation.PerformClick()))
                                              msgs.AddRange(Answering(Sub() p.cmdClose.PerformClick()))
                                          End Sub))
                                  End Sub)
        ' The delumped pseudo-components (MW 170 and 230) arrive as the C12 and C16 bins, after methane;
        ' the characterisation of them replaces the fluid.
        Assert.Equal("Delumped", status(2))
        ' Spaces are removed before comparing, so amount formatting does not matter. PF1's amount
        ' of 1 arrives as 0.5 + 0.5, and the bins in between are empty.
        Assert.Equal({"METHANE=1", "C12=0.5", "C13=", "C14=", "C15=", "C16=0.5"}, pvtRows.Select(Function(x) x.Replace(" ", "")))
        Assert.Contains("Characterisation successfully completed.", msgs)
        Assert.Equal("METHANE", Composition().Keys.First())
        ' C30+ in the composition shows that the characterisation has replaced the
        ' two-pseudo-component fluid.
        Assert.Contains("C30+", Composition().Keys)
        Assert.Equal("C12", pvtStart)
    End Sub

    ''' <summary>
    ''' Liquid and gas tab: gas amounts without a GOR are refused; with a GOR of 100 the separator
    ''' gas is recombined with the liquid.
    ''' </summary>
    <Fact>
    Public Sub J22_PVTLabLiquidAndGasRecombinedAtGOR()
        Harness.DefineFluid({}, {}, "300", "10")
        Dim msgs As New List(Of String)
        ClickToolbar("ID_SelPVTLab", Sub(fm)
                                         Dim f = DirectCast(fm, Global.MFWin.frmPVTLabFluidAnalysis)
                                         ' Tab 1 uses grid 2, whose columns are name, gas and
                                         ' liquid.
                                         f.tbsPVTAnalysis.SelectedIndex = 1
                                         ' Columns: name, gas, liquid (mass %).
                                         TypeRows(f, f.fpsComponents(2), {
                                             New String() {"METHANE", "80", "1"}, New String() {"ETHANE", "20", "4"},
                                             New String() {"C7", Nothing, "40"}, New String() {"C8", Nothing, "30"}, New String() {"C9", Nothing, "25"}})
                                         f.txtMW.Text = "150"
                                         f.optHeavSCN.Checked = True
                                         f.txtStartComp.Text = "C9"
                                         f.cbxDisplaySCN.Checked = False
                                         ' Gas amounts without a GOR are refused.
                                         f.txtGOR.Text = ""
                                         msgs.AddRange(Answering(Sub() f.cmdCharacterisation.PerformClick()))
                                         f.txtGOR.Text = "100"
                                         ' Index 1 of the GOR unit box; the output check below
                                         ' shows that it is read as m3/m3.
                                         f.cboGOR.SelectedIndex = 1
                                         msgs.AddRange(Answering(Sub() f.cmdCharacterisation.PerformClick()))
                                         f.cmdClose.PerformClick()
                                     End Sub)
        ' The refusal first, then the success, and nothing else.
        Assert.Equal({"GOR value must be supplied if gas components are present.", "Characterisation successfully completed."}, msgs)
        ' 100 m3 of gas per m3 of liquid (about 133 cm3 from the cut SGs): about 0.56 mol of gas,
        ' mostly methane, against 1 g (0.06 mol) of methane in the liquid.
        Dim comp = Composition()
        Assert.Equal({"METHANE", "ETHANE", "C7", "C8", "C9"}, comp.Keys.Take(5))
        Assert.InRange(comp("METHANE"), 0.4, 0.7)
        ' The gas is 80:20 methane to ethane by mass, so methane must outweigh ethane more than
        ' twice over.
        Assert.True(comp("METHANE") > 2 * comp("ETHANE"))
        Assert.Contains("Separator gas recombined at GOR 100 m3/m3", Harness.OutputText())
    End Sub

    ''' <summary>
    ''' Black-oil tab: a non-numeric gas analysis entry is refused, then the oil is recombined with
    ''' a 90:10 methane and ethane gas.
    ''' </summary>
    <Fact>
    Public Sub J22_PVTLabBlackOilWithGasAnalysis()
        Harness.DefineFluid({}, {}, "300", "10")
        Dim msgs As New List(Of String)
        ClickToolbar("ID_SelPVTLab", Sub(fm)
                                         Dim f = DirectCast(fm, Global.MFWin.frmPVTLabFluidAnalysis)
                                         f.tbsPVTAnalysis.SelectedIndex = 2
                                         ' Stock-tank oil SG 0.85, gas gravity 0.7 and a solution
                                         ' GOR of 100 in the unit at index 1.
                                         f.txtStoSpecificGravity.Text = "0.85"
                                         f.txtGasGravity.Text = "0.7"
                                         f.txtSolGor.Text = "100"
                                         f.txtStartComp.Text = "C7"
                                         f.cboSolGor.SelectedIndex = 1
                                         ' A gas analysis entry that is not a number is refused.
                                         f.txtBlackOilGas(3).Text = "lots"
                                         msgs.AddRange(Answering(Sub() f.cmdCharacterisation.PerformClick()))
                                         ' Only entries 3 and 4 are filled. The engine's listing
                                         ' shows the blank entries as *, so 90 and 10 appear in
                                         ' the fourth and fifth places.
                                         f.txtBlackOilGas(3).Text = "90"
                                         f.txtBlackOilGas(4).Text = "10"
                                         msgs.AddRange(Answering(Sub() f.cmdCharacterisation.PerformClick()))
                                         f.cmdClose.PerformClick()
                                     End Sub)
        Assert.Equal({"Invalid entry for the gas analysis", "Black Oil Characterisation successfully completed."}, msgs)
        ' The gas is the analysed methane and ethane in the ratio 9:1, recombined with the oil.
        Dim comp = Composition()
        ' Exactly three keys: the two analysed gases and the STO pseudo-component.
        Assert.Equal({"METHANE", "ETHANE", "STO"}, comp.Keys)
        Assert.Equal(9.0, comp("METHANE") / comp("ETHANE"), 4)
        ' Here Harness.Engine returns the engine's reply, and the stored gas analysis is read from
        ' it.
        Assert.Contains("GAS ANALYSIS: * * * 90 10 * * *", Harness.Engine("show blackoil;"))
    End Sub

    ''' <summary>
    ''' N-paraffin form: an amount cell holding a word is refused, then each SCN cut is split into a
    ''' normal part and an NCn part, and the plot is read.
    ''' </summary>
    <Fact>
    Public Sub J23_PVTLabWithNParaffins()
        Harness.DefineFluid({}, {}, "300", "10")
        Dim msgs As New List(Of String)
        Dim series As New List(Of String)
        ClickToolbar("ID_SelPVTNP", Sub(fm)
                                        Dim f = DirectCast(fm, Global.MFWin.frmPVTLabFluidAnalysisNPar)
                                        f.tbsPVTAnalysis.SelectedIndex = 0
                                        ' Grid 1 columns are name, n-paraffin in STO and total
                                        ' fluid (mass %).
                                        Dim grid = f.fpsComponents(1)
                                        ' Columns: name, n-paraffin in STO, total fluid (mass %). A word in an
                                        ' amount cell is refused by the grid's check.
                                        msgs.AddRange(Answering(Sub() TypeRows(f, grid, {New String() {"C7", "some"}})))
                                        ' These rows overwrite row 0, replacing the refused C7
                                        ' entry. The empty n-paraffin cells of METHANE and PROPANE
                                        ' are written and raise Change.
                                        TypeRows(f, grid, {
                                             New String() {"METHANE", "", "40"}, New String() {"PROPANE", "", "20"},
                                             New String() {"C7", "3", "15"}, New String() {"C8", "2", "10"}, New String() {"C9", "4.5", "15"}})
                                        f.txtMW.Text = "180"
                                        f.optHeavSCN.Checked = True
                                        f.txtStartComp.Text = "C9"
                                        f.cbxDisplaySCN.Checked = True
                                        msgs.AddRange(RunDialogs(Sub() f.cmdCharacterisation.PerformClick(), ReadPlot(series)))
                                        f.cmdClose.PerformClick()
                                    End Sub)
        ' The grid refusal comes first, because it was raised while the rows were being typed,
        ' before any characterisation.
        Assert.Equal("A numerical value is required.", msgs(0))
        Assert.Contains("PVT Analysis: Characterisation successfully completed.", msgs)
        ' Each SCN cut is split into a normal part and its n-paraffin NCn: 3 g of the 15 g of C7.
        Dim comp = Composition()
        Assert.Equal({"METHANE", "PROPANE", "C7", "NC7", "C8", "NC8"}, comp.Keys.Take(6))
        ' 0.25 = 3 / (15 − 3): the 3 g of n-paraffin against the 12 g left in C7.
        Assert.Equal(0.25, comp("NC7") / comp("C7"), 4)
        ' The split carries on into the characterised SCN range, as far as NC23.
        Assert.Contains("NC23", comp.Keys)
        Assert.True(series.Count >= 4, String.Join(",", series))
    End Sub

    ''' <summary>
    ''' Both lab forms must refuse X7 as the starting n-paraffin pseudo-component and report no
    ''' success.
    ''' </summary>
    <Fact>
    Public Sub J22_J23_InvalidNParaffinStartIsRefused()
        Harness.DefineFluid({}, {}, "300", "10")
        Dim msgs As New List(Of String)
        ClickToolbar("ID_SelPVTLab", Sub(fm)
                                         Dim f = DirectCast(fm, Global.MFWin.frmPVTLabFluidAnalysis)
                                         f.tbsPVTAnalysis.SelectedIndex = 0
                                         TypeRows(f, f.fpsComponents(1), {
                                             New String() {"METHANE", "40"}, New String() {"PROPANE", "20"},
                                             New String() {"C7", "15"}, New String() {"C8", "10"}, New String() {"C10", "15"}})
                                         f.txtMW.Text = "180" : f.optHeavSCN.Checked = True : f.txtStartComp.Text = "C10"
                                         f.cbxDisplaySCN.Checked = False
                                         ' On the plain lab form the starting n-paraffin box is
                                         ' set together with the wax-content estimate.
                                         f.cbxEstWaxContent.Checked = True
                                         f.txtStartNPComp.Text = "X7"
                                         msgs.AddRange(Answering(Sub() f.cmdCharacterisation.PerformClick()))
                                         f.cbxEstWaxContent.Checked = False
                                         msgs.AddRange(Answering(Sub() f.cmdClose.PerformClick()))
                                     End Sub)
        ' On the n-paraffin form no checkbox is set before X7 is entered, and the same message is
        ' expected.
        ClickToolbar("ID_SelPVTNP", Sub(fm)
                                        Dim f = DirectCast(fm, Global.MFWin.frmPVTLabFluidAnalysisNPar)
                                        f.tbsPVTAnalysis.SelectedIndex = 0
                                        TypeRows(f, f.fpsComponents(1), {
                                             New String() {"METHANE", "", "40"}, New String() {"PROPANE", "", "20"},
                                             New String() {"C7", "3", "15"}, New String() {"C8", "2", "10"}, New String() {"C9", "4.5", "15"}})
                                        f.txtMW.Text = "180" : f.optHeavSCN.Checked = True : f.txtStartComp.Text = "C9"
                                        f.txtStartNPComp.Text = "X7"
                                        f.cbxDisplaySCN.Checked = False
                                        msgs.AddRange(Answering(Sub() f.cmdCharacterisation.PerformClick()))
                                        msgs.AddRange(Answering(Sub() f.cmdClose.PerformClick()))
                                    End Sub)
        ' Both forms warn and send nothing.
        Assert.Equal(2, msgs.Where(Function(m) m = "Invalid setting for starting n-paraffin pseudocomponent.").Count())
        Assert.DoesNotContain(msgs, Function(m) m.Contains("successfully"))
    End Sub

    ''' <summary>
    ''' The n-paraffin fraction unit chosen in the separator-liquid box must come back when the form
    ''' is built again: labels and the two PVTLab flags follow the saved unit.
    ''' </summary>
    <Theory>
    <InlineData(1, "molar fraction/molar fraction/True/False")>
    <InlineData(0, "mass fraction/mass fraction/True/True")>
    Public Sub J23_NParaffinFractionUnitsAreReloaded(unitIndex As Integer, expected As String)
        Harness.DefineFluid({}, {}, "300", "10")
        ' Disposing before and after the run makes each opening start from a new instance, so the
        ' second one can only show what it read back.
        Forms.frmPVTLabFluidAnalysisNPar.Dispose()
        ClickToolbar("ID_SelPVTNP", Sub(fm)
                                        Dim f = DirectCast(fm, Global.MFWin.frmPVTLabFluidAnalysisNPar)
                                        f.tbsPVTAnalysis.SelectedIndex = 1
                                        ' The unit is chosen before the rows are typed, so the
                                        ' fractions 0.2, 0.2 and 0.3 are entered in that unit.
                                        f.cboSeparatorLiquid(2).SelectedIndex = unitIndex
                                        TypeRows(f, f.fpsComponents(2), {
                                             New String() {"METHANE", "", "40"}, New String() {"PROPANE", "", "20"},
                                             New String() {"C7", "0.2", "15"}, New String() {"C8", "0.2", "10"}, New String() {"C9", "0.3", "15"}})
                                        f.txtMW.Text = "180" : f.optHeavSCN.Checked = True : f.txtStartComp.Text = "C9"
                                        f.cbxDisplaySCN.Checked = False
                                        ' The outcome is not checked here; only the reload below
                                        ' is.
                                        Answering(Sub() f.cmdCharacterisation.PerformClick())
                                        Answering(Sub() f.cmdClose.PerformClick())
                                    End Sub)
        ' A fresh form reads the analysis back: the fraction labels and unit flags follow the saved unit.
        Forms.frmPVTLabFluidAnalysisNPar.Dispose()
        Dim lab As String = ""
        ClickToolbar("ID_SelPVTNP", Sub(fm)
                                        Dim f = DirectCast(fm, Global.MFWin.frmPVTLabFluidAnalysisNPar)
                                        ' For index 1 this gives "molar fraction/molar
                                        ' fraction/True/False", and for index 0 "mass
                                        ' fraction/mass fraction/True/True".
                                        lab = f.lblParaffin(2).Text & "/" & f.lblParaffin(4).Text & "/" &
                                              Global.MFWin.PVTLab.grPVTParaFraction & "/" & Global.MFWin.PVTLab.grPVTAmountUnitParaf
                                        Answering(Sub() f.cmdClose.PerformClick())
                                    End Sub)
        Assert.Equal(expected, lab)
    End Sub

    ''' <summary>
    ''' Distillation-curve tab: four cuts given as cumulative volume % and boundary temperature in K
    ''' become four CUT pseudo-components, one plot point each.
    ''' </summary>
    <Fact>
    Public Sub J22_PVTLabDistillationCurve()
        Harness.DefineFluid({}, {}, "300", "10")
        Dim msgs As New List(Of String)
        Dim series As New List(Of String)
        ClickToolbar("ID_SelPVTLab", Sub(fm)
                                         Dim f = DirectCast(fm, Global.MFWin.frmPVTLabFluidAnalysis)
                                         ' Tab 3 has its own grid and Change handler, which is why
                                         ' TypeRows is given the handler's name.
                                         f.tbsPVTAnalysis.SelectedIndex = 3
                                         f.cboSeparatorLiquid(0).SelectedItem = "K"
                                         ' Columns: cumulative volume % distilled, lower boundary of the cut.
                                         TypeRows(f, f.fpsDistillationCurves, {New String() {"0", "310"}, New String() {"20", "370"}, New String() {"45", "420"}, New String() {"70", "470"}},
                                                  "fpsDistillationCurves_Change")
                                         f.txtStartComp.Text = "C7"
                                         f.cbxDisplaySCN.Checked = True
                                         msgs.AddRange(RunDialogs(Sub() f.cmdCharacterisation.PerformClick(), ReadPlot(series)))
                                         f.cmdClose.PerformClick()
                                     End Sub)
        Assert.Contains("PVT Analysis: Characterisation successfully completed.", msgs)
        ' One pseudo-component per cut: 20, 25, 25 and the remaining 30 volume %.
        Dim comp = Composition()
        Assert.Equal({"CUT1", "CUT2", "CUT3", "CUT4"}, comp.Keys)
        ' CUT1 covers 20 volume % against 25 for CUT3, yet a larger amount is expected for it; the
        ' failure message lists all the amounts.
        Assert.True(comp("CUT1") > comp("CUT3"), String.Join(",", comp.Values))
        ' Four calculated points, one for each cut.
        Assert.Contains("SCN Calculated:4", series)
    End Sub
End Class
