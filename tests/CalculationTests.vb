Imports System.Globalization
Imports System.Reflection
Imports MFWin.MFWin

''' <summary>
''' Calculation jobs J31-J34, J37, J38 and J42 (notes/jobs.md), each run from its menu item,
''' toolbar button or dialog button behind the licence, on a fluid that the test defines through
''' the program, checking the result in the output window.
''' </summary>
Public Class CalculationTests
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    ''' <summary>Harness.DefineFluid in K, bar, mol, mol/m3, J/mol and J/mol/K, with the other four
    ''' conditions emptied.</summary>
    Private Shared Sub DefineFluid(comps() As String, amounts() As String, t As String, p As String)
        Harness.DefineFluid(comps, amounts, t, p, "density ""mol/m3""", "enthalpy ""J/mol""", "entropy ""J/mol/K""")
        For i As Short = 2 To 5
            Assert.Empty(TypeCondition(i, ""))
        Next
    End Sub

    ''' <summary>Methane, propane and n-pentane at 300 K and 10 bar, with the RKSA model set.</summary>
    Private Shared Sub DefineLightHydrocarbons()
        DefineFluid({"METHANE", "PROPANE", "N-PENTANE"}, {"0.5", "0.3", "0.2"}, "300", "10")
        DefineModels()
    End Sub

    Private Shared Sub SetCondition(index As Short, value As Double)
        Assert.Empty(TypeCondition(index, value.ToString("R", Inv)))
    End Sub

    ''' <summary>Runs action (answering dialogs) and returns the output window text it added.</summary>
    Private Shared Function Run(action As Action, Optional ByRef boxes As List(Of String) = Nothing) As String
        Dim before = Harness.OutputText()
        boxes = Harness.WithDialogs(action)
        Return NewOutput(before)
    End Function

    ''' <summary>Clicks a toolbar button: the tool strip's ItemClicked handler (Mono's PerformClick
    ''' does not raise ItemClicked).</summary>
    Private Shared Function ClickToolbar(name As String, Optional ByRef boxes As List(Of String) = Nothing) As String
        Return Run(Sub() Harness.PressToolbarButton(name), boxes)
    End Function

    Private Shared Function ClickMenu(item As ToolStripItem, Optional ByRef boxes As List(Of String) = Nothing) As String
        Return Run(Sub() item.PerformClick(), boxes)
    End Function

    Private Shared Function ClickButton(b As Button, Optional ByRef boxes As List(Of String) = Nothing) As String
        Return Run(Sub() b.PerformClick(), boxes)
    End Function

    ''' <summary>Xvfb runs no window manager, so a shown form is never activated: raise its
    ''' Activated event as activation does.</summary>
    Private Shared Sub Activated(f As Form)
        GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
    End Sub

    ''' <summary>The numbers of the phase-table row that starts with label (phase columns, overall last).</summary>
    Private Shared Function Row(text As String, label As String) As Double()
        Dim line = text.Split({vbLf}, StringSplitOptions.None).First(Function(l) l.TrimStart().StartsWith(label))
        Dim x As Double
        Return line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Reverse().TakeWhile(Function(w) Double.TryParse(w, NumberStyles.Float, Inv, x)).Reverse().Select(Function(w) Double.Parse(w, Inv)).ToArray()
    End Function

    Private Shared Sub AssertTP(o As String, t As Double, p As Double)
        Assert.InRange(ValueAfter(o, "T (K) ="), t - 0.2, t + 0.2)
        Assert.InRange(ValueAfter(o, "P (bar) ="), p * 0.995, p * 1.005)
    End Sub

    <Fact>
    Public Sub J31_StandardFlashes_ToolbarAndTwelveMenuItems()
        DefineLightHydrocarbons()
        Dim boxes As List(Of String) = Nothing
        Dim o = ClickToolbar("PTFlash", boxes)
        Assert.Empty(boxes)
        Assert.Contains("Flash at fixed P and T:", o)
        AssertTP(o, 300, 10)
        Dim gas = Row(o, "Phase fraction")(0)
        Assert.InRange(gas, 0.01, 0.99)
        ' The state found at 300 K and 10 bar, entered as density, enthalpy, entropy and internal
        ' energy: every other flash specification must find the same T and P.
        SetCondition(2, Row(o, "Density")(2))
        SetCondition(3, Row(o, "Enthalpy")(2))
        SetCondition(4, Row(o, "Entropy")(2))
        SetCondition(5, Row(o, "Int. energy")(2))
        For Each i As Short In {0, 2, 3, 5, 6, 7, 9, 10, 11, 12, 14, 15}
            Dim item = Main.mnuCalcFlashItem(i)
            o = ClickMenu(item, boxes)
            Assert.Empty(boxes)
            Dim xy = CStr(item.Tag)
            Assert.Contains("Flash at fixed " & xy(0) & " and " & xy(1) & ":", o)
            AssertTP(o, 300, 10)
            Assert.InRange(Row(o, "Phase fraction")(0), gas - 0.005, gas + 0.005)
        Next
    End Sub

    <Fact>
    Public Sub J32_BubbleAndDewPoints_AndRetrogradeDew()
        DefineLightHydrocarbons()
        Dim o = ClickToolbar("TBub")
        Assert.Contains("Bubble point at fixed T:", o)
        Dim pBub = ValueAfter(o, "P (bar) =")
        o = ClickMenu(Main.mnuCalcBDewItem(1))
        Assert.Contains("Dew point at fixed T:", o)
        Dim pDew = ValueAfter(o, "P (bar) =")
        Assert.InRange(pDew, 0.1, pBub * 0.9)
        o = ClickToolbar("TDew_Retro")
        Assert.Contains("Retrograde Dew point at fixed T:", o)
        AssertTP(o, 300, pDew)
        ' At those pressures the bubble and dew temperatures are 300 K again.
        SetCondition(1, pBub)
        o = ClickMenu(Main.mnuCalcBDewItem(3))
        Assert.Contains("Bubble point at fixed P:", o)
        AssertTP(o, 300, pBub)
        SetCondition(1, pDew)
        o = ClickToolbar("PDew")
        Assert.Contains("Dew point at fixed P:", o)
        AssertTP(o, 300, pDew)
    End Sub

    <Fact>
    Public Sub J33_FixedPhaseFractionFlash_AtPAndAtT()
        DefineLightHydrocarbons()
        Dim fm = Forms.frmFixPhase
        Try
            ClickToolbar("FPFP")
            Assert.True(fm.Visible)
            Activated(fm)
            Assert.Equal({"GAS", "LIQUID1", "WATER"}, fm.cboPhases.Items.Cast(Of String)().ToArray())
            fm.txtFPFrac.Text = "0.25"
            Dim boxes As List(Of String) = Nothing
            Dim o = ClickButton(fm.cmdDoFlash, boxes)
            Assert.Empty(boxes)
            Assert.Contains("Fixed Phase Fraction Flash - at specified P (Mole Fraction):", o)
            Assert.Equal(0.25, Row(o, "Phase fraction")(0), 4)
            Dim t = ValueAfter(o, "T (K) =")
            fm.cmdClose.PerformClick()
            ' The same state from the T side.
            SetCondition(0, t)
            ClickMenu(Main.mnuCalcTFrac)
            Activated(fm)
            Assert.Equal("0.25", fm.txtFPFrac.Text)
            o = ClickButton(fm.cmdDoFlash, boxes)
            Assert.Empty(boxes)
            Assert.Contains("Fixed Phase Fraction Flash - at specified T (Mole Fraction):", o)
            AssertTP(o, t, 10)
        Finally
            fm.cmdClose.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub J34_ToleranceCalculation()
        DefineLightHydrocarbons()
        Dim fm = Forms.frmTolCalc
        Try
            ClickMenu(Main.mnuCalcTolerance)
            Dim grid = fm.fps2ndSetComposition.ActiveSheet
            Assert.Equal(3, grid.RowCount)
            Assert.Equal("N-PENTANE", grid.GetText(2, 0))
            ' Second fluid: pure pentane; how much of it brings the gas fraction down to 0.5?
            grid.SetText(2, 1, "1")
            fm.cboPhases.SelectedIndex = 0
            fm.txtFPFrac.Text = "0.5"
            Dim boxes As List(Of String) = Nothing
            Dim o = ClickButton(fm.cmdCalculate, boxes)
            Assert.Empty(boxes)
            Assert.Contains("Tolerance Calculation:", o)
            Dim added = ValueAfter(o, "Amount of second fluid added =")
            Assert.Equal(0.5, Row(o, "Phase fraction")(0), 4)
            Assert.Equal((0.2 + added) / (1 + added), Row(o, "N-PENTANE")(2), 4)
            ' The second set is kept by the engine and read back when the dialog opens again.
            fm.cmdClose.PerformClick()
            grid.SetText(2, 1, "")
            ClickMenu(Main.mnuCalcTolerance)
            Assert.Equal(1.0, Double.Parse(grid.GetText(2, 1), Inv))
            Assert.Equal(0.0, Double.Parse(grid.GetText(0, 1), Inv))
        Finally
            fm.cmdClose.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub J42_ReidVapourPressure()
        DefineFluid({"PROPANE", "N-BUTANE", "N-PENTANE", "N-HEPTANE"}, {"0.1", "0.2", "0.3", "0.4"}, "300", "10")
        DefineModels()
        Dim o = ClickMenu(Main.mnuReidVP)
        Dim rvp = ValueAfter(o, vbLf & "Reid vapour pressure =")
        Dim tvp = ValueAfter(o, "True vapour pressure (bubble point at 100 degF) =")
        Assert.InRange(rvp, 0.1, tvp)
        ' By its definition: at 100 degF and that pressure the vapour has 4 times the liquid's volume.
        SetCondition(0, 310.927)
        SetCondition(1, rvp)
        o = ClickToolbar("PTFlash")
        Dim f = Row(o, "Phase fraction"), d = Row(o, "Density")
        Assert.InRange(f(0) / d(0) / (f(1) / d(1)), 3.95, 4.05)
    End Sub

    <Fact>
    Public Sub J37_HydrateDissociation_TAtFixedP_AndPAtFixedT()
        DefineFluid({"METHANE", "ETHANE", "PROPANE", "WATER"}, {"0.7", "0.1", "0.05", "0.15"}, "280", "50")
        DefineModels(HydrateModels)
        Dim boxes As List(Of String) = Nothing
        Dim o = ClickToolbar("HydP", boxes)
        Assert.Empty(boxes)
        Assert.Contains("Hydrate dissociation temperature:", o)
        Dim t = ValueAfter(o, "T (K) =")
        Assert.InRange(t, 280.5, 310)
        o = ClickMenu(Main.mnuCalcHydItem(1), boxes)
        Assert.Empty(boxes)
        Assert.Contains("Hydrate dissociation pressure:", o)
        Assert.InRange(ValueAfter(o, "P (bar) ="), 1, 49)
        SetCondition(0, t)
        o = ClickToolbar("HydT")
        AssertTP(o, t, 50)
        ' The hydrate phases that the search erased one by one are all defined again.
        MFGetPDsEx()
        Assert.Equal(5, gNPD)
        Assert.Equal({"HYDRATE", "HYDRATE"}, {gPDPhaseType(4), gPDPhaseType(5)})
    End Sub

    <Fact>
    Public Sub J38_WaxAppearanceTemperature_MultisolidAndCoutinho()
        DefineFluid({"METHANE", "N-DECANE"}, {"0.5", "0.4"}, "300", "10")
        Harness.Engine("petrofracs insert ""C20"" Normal data MW 282 SG 0.86 ;;")
        ShowComponents()
        SetAmount(2, "0.1")
        DefineModels(WaxModels)
        Dim boxes As List(Of String) = Nothing
        Dim o = ClickToolbar("WAT", boxes)
        Assert.Empty(boxes)
        Assert.Contains("Wax Appearance Temperature:", o)
        Dim t1 = ValueAfter(o, "T (K) =")
        ' More of the heavy fraction: wax appears at a higher temperature.
        SetAmount(2, "0.3")
        Dim t2 = ValueAfter(ClickMenu(Main.mnuCalcWaxItem(0)), "T (K) =")
        Assert.InRange(t2, t1 + 1, t1 + 100)

        ' Coutinho: n-paraffins and a solid-solution wax phase, through the WAT calculator.
        Harness.Engine(NC20)
        ShowComponents()
        SetAmount(3, "0.05")
        DefineModels(CoutinhoModels)
        Dim fm = Forms.frmWaxATemp
        Try
            ClickToolbar("WAT", boxes)
            Assert.Empty(boxes)
            Assert.True(fm.Visible)
            fm.txtWATFrac.Text = ""
            o = ClickButton(fm.cmdCalculate, boxes)
            Assert.Empty(boxes)
            Assert.Contains("Wax Appearance Temperature for 0.045 mass % wax:", o)
            Dim tc = ValueAfter(o, "T (K) =")
            fm.txtWATFrac.Text = "2"
            o = ClickButton(fm.cmdCalculate)
            Assert.Contains("Wax Appearance Temperature for 2 mass % wax:", o)
            Assert.InRange(ValueAfter(o, "T (K) ="), tc - 100, tc - 0.1)
        Finally
            fm.cmdClose.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub Calculations_AreRefusedWithoutTheCalculationLicence()
        DefineFluid({"METHANE", "PROPANE"}, {"0.5", "0.5"}, "300", "10")
        DefineModels()
        gWFECalc = False
        Try
            Dim boxes As List(Of String) = Nothing
            Dim o = ClickToolbar("PTFlash", boxes)
            Assert.Equal({MULTIFLASH & ": This copy of " & MULTIFLASH & " does not carry out flash calculation."}, boxes)
            Assert.DoesNotContain("Flash at fixed", o)
        Finally
            gWFECalc = True
        End Try
    End Sub

    <Fact>
    Public Sub VapourLiquidJobs_ReportMissingInput()
        Dim boxes As List(Of String) = Nothing
        ' J31: no components.
        DefineFluid({}, {}, "300", "10")
        DefineModels()
        Dim o = ClickToolbar("PTFlash", boxes)
        Assert.Single(boxes)
        Assert.Contains("no components have been defined", boxes(0))
        Assert.DoesNotContain("Flash at fixed", o)
        ' J42: components but no amounts.
        DefineFluid({"METHANE", "PROPANE"}, {}, "300", "10")
        DefineModels()
        ClickMenu(Main.mnuReidVP, boxes)
        Assert.Single(boxes)
        Assert.Contains("no component amounts have been entered", boxes(0))
        ' J32: a retrograde dew point needs a gas phase descriptor.
        DefineFluid({"METHANE", "PROPANE"}, {"0.5", "0.5"}, "300", "10")
        DefineModels("pd Gas erase;")
        o = ClickToolbar("TDew_Retro", boxes)
        Assert.Equal({MULTIFLASH & ": A gas phase was not found." & vbCrLf & " Calculation not possible."}, boxes)
        Assert.DoesNotContain("Retrograde", o)
        ' J33: one phase descriptor is too few for a fixed phase fraction.
        Harness.Engine("pd Water erase;")
        ClickMenu(Main.mnuCalcPFrac, boxes)
        Assert.Single(boxes)
        Assert.Contains("at least 2 phases are required", boxes(0))
    End Sub

    <Fact>
    Public Sub FixedFractionJobs_RejectAFractionAboveOne()
        DefineLightHydrocarbons()
        Dim boxes As List(Of String) = Nothing
        Dim fix = Forms.frmFixPhase
        Try
            ClickToolbar("FPFT")
            Activated(fix)
            fix.txtFPFrac.Text = "1.5"
            Dim o = ClickButton(fix.cmdDoFlash, boxes)
            Assert.Equal({MULTIFLASH & ": Phase fraction must be between 0 and 1"}, boxes)
            Assert.DoesNotContain("Fixed Phase Fraction Flash", o)
        Finally
            fix.txtFPFrac.Text = "0"
            fix.cmdClose.PerformClick()
        End Try
        Dim tol = Forms.frmTolCalc
        Try
            ClickMenu(Main.mnuCalcTolerance)
            tol.fps2ndSetComposition.ActiveSheet.SetText(2, 1, "1")
            tol.txtFPFrac.Text = "1.5"
            Dim o = ClickButton(tol.cmdCalculate, boxes)
            Assert.Equal({MULTIFLASH & ": Phase fraction must be between 0 and 1"}, boxes)
            Assert.DoesNotContain("Tolerance Calculation:", o)
        Finally
            tol.txtFPFrac.Text = "0"
            Harness.WithDialogs(Sub() tol.cmdClose.PerformClick())
        End Try
    End Sub

    <Fact>
    Public Sub SolidsJobs_ReportTheMissingComponents()
        Dim boxes As List(Of String) = Nothing
        ' J37: hydrates need water.
        DefineFluid({"METHANE", "ETHANE"}, {"0.9", "0.1"}, "280", "50")
        DefineModels("model Mhyd2Mrksa hydrate II Mrksa; pd Hydrate2 hydrate Mhyd2Mrksa;")
        Dim o = ClickToolbar("HydP", boxes)
        Assert.Equal({MULTIFLASH & ": Cannot search for hydrates because water is not present"}, boxes)
        Assert.DoesNotContain("Hydrate dissociation", o)
        ' J38: the Coutinho wax model needs n-paraffins.
        DefineFluid({"METHANE", "N-DECANE"}, {"0.5", "0.5"}, "300", "10")
        DefineModels(CoutinhoModels)
        o = ClickToolbar("WAT", boxes)
        Assert.Equal({MULTIFLASH & ": To use the Coutinho Wax model, some n-paraffin" & vbCrLf & "components must be present in the mixture."}, boxes)
        Assert.False(Forms.frmWaxATemp.Visible)
    End Sub
End Class
