Imports System.ComponentModel
Imports System.Globalization
Imports MFWin.MFWin

''' <summary>
''' Matching jobs J44-J49 (Tools > Matching, with the result chart frmMatchGraph) and the Help jobs
''' J53-J55 (notes/jobs.md), each from its menu item behind the licence, on a fluid and model set
''' that the test defines through the program.
''' </summary>
Public Class MatchingAndHelpTests
    Private Shared ReadOnly Property Main As Global.MFWin.frmMFWin
        Get
            Return Harness.Main
        End Get
    End Property

    Private Shared ReadOnly Property Forms As Global.MFWin.My.MyProject.MyForms
        Get
            Return Global.MFWin.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>A fresh problem in K, bar and mol: components as the Select Components form inserts
    ''' them (petroleum fractions as the PF form sends them), amounts typed into the composition
    ''' grid, temperature and pressure typed into the main window.</summary>
    Private Shared Sub DefineFluid(comps() As String, amounts() As String, t As String, p As String)
        Harness.Start()
        Harness.Engine("remove all;")
        For Each pu In {"temperature ""K""", "pressure ""bar""", "amounts ""mol""", "density ""mol/m3""", "viscosity ""Pa s"""}
            Harness.Engine("inputunit " & pu & ";")
            Harness.Engine("outputunit " & pu & ";")
        Next
        MFGetUnits()
        File.AppendAllText("/tmp/matchtrace.txt", "units" & vbLf)
        For i = 0 To comps.Length - 1
            File.AppendAllText("/tmp/matchtrace.txt", comps(i) & vbLf)
            If comps(i).StartsWith("petrofracs") Then
                Harness.Engine(comps(i))
            Else
                Harness.Engine("components insert " & Str(i + 1) & " """ & comps(i) & """;")
            End If
        Next
        MFGetComps()
        MFGetCurrComps()
        MFGetInputConditions()
        Main.UpdateCompDisplay(ncurrcomp)
        File.AppendAllText("/tmp/matchtrace.txt", "display" & vbLf)
        For i = 0 To amounts.Length - 1
            File.AppendAllText("/tmp/matchtrace.txt", amounts(i) & vbLf)
            Main.fpsComposition.ActiveSheet.SetText(i, 1, amounts(i))
            Harness.CallPrivate(Main, "fpsComposition_Change", Main.fpsComposition, New FarPoint.Win.Spread.ChangeEventArgs(i, 1))
            Assert.Equal(amounts(i), CompAmount(i + 1))
        Next
        For Each c In {New With {.i = 0S, .v = t}, New With {.i = 1S, .v = p}}
            File.AppendAllText("/tmp/matchtrace.txt", c.v & vbLf)
            Main.txtCondIn(c.i).Text = c.v
            Assert.Empty(Harness.WithDialogs(Sub() Harness.CallPrivate(Main, "txtCondIn_Validating", Main.txtCondIn(c.i), New CancelEventArgs())))
        Next
    End Sub

    ''' <summary>The commands that the Models form sends for an RKSA equation of state with gas,
    ''' liquid and water phases, plus the extra statements given.</summary>
    Private Shared Sub DefineModels(ParamArray extra() As String)
        Dim s As Integer
        For Each cmd In {"remove pds; remove models; remove bipsets;", "bipdata oilandgas infobips;", "bipset RKSABIP 1;",
                         "model Mrksa rksa psat lden * RKSABIP;", "remove pd;", "pd Gas gas Mrksa * * * * * * ;",
                         "pd Liquid1 liquid Mrksa * * * * * * ;", "key Liquid1 not 007732-18-5;",
                         "pd Water liquid Mrksa * * * * * * ;", "key Water 007732-18-5;"}.Concat(extra)
            Harness.Engine(cmd, s)
            Assert.True(s <= 0, cmd & " -> " & Left(MFOutputText, 300))
        Next
        MFGetPDsEx()
    End Sub

    Private Shared Function NewOutput(before As String) As String
        Dim now = Harness.OutputText()
        Return If(now.StartsWith(before), now.Substring(before.Length), now)
    End Function

    ''' <summary>
    ''' Clicks Tools > Matching > item index; each form that opens is handed to the step for its
    ''' type (once: a step may open further dialogs, which the same steps then answer). Returns the
    ''' message boxes seen.
    ''' </summary>
    Private Shared Function ClickMatching(index As Short, steps As Dictionary(Of Type, Action(Of Form))) As List(Of String)
        Dim item = Main.mnuToolsMatchingItem(index)
        Dim busy As New HashSet(Of Form)
        Return Harness.WithDialogs(Sub() Harness.CallPrivate(Main, "mnuToolsMatchingItem_Click", item, EventArgs.Empty),
                                   Function(fm)
                                       File.AppendAllText("/tmp/matchtrace.txt", "seen " & fm.Name & vbLf)
                                       If busy.Contains(fm) OrElse Not steps.ContainsKey(fm.GetType()) Then Return False
                                       busy.Add(fm)
                                       File.AppendAllText("/tmp/matchtrace.txt", "form " & fm.Name & vbLf)
                                       steps(fm.GetType())(fm)
                                       Return True
                                   End Function)
    End Function

    ''' <summary>Runs a form's private Click handler (as its button does), answering message boxes.</summary>
    Private Shared Sub Press(f As Form, handler As String)
        File.AppendAllText("/tmp/matchtrace.txt", f.Name & "." & handler & vbLf)
        Harness.CallPrivate(f, handler, f, EventArgs.Empty)
        File.AppendAllText("/tmp/matchtrace.txt", " done " & handler & vbLf)
    End Sub

    Private Shared Function Values(s As Steema.TeeChart.Styles.Series, x As Boolean) As Double()
        Dim v = If(x, s.XValues, s.YValues)
        Return Enumerable.Range(0, s.Count).Select(Function(i) v.Value(i)).ToArray()
    End Function

    Private Shared Function Num(text As String, after As String) As Double
        Dim p = text.IndexOf(after)
        Assert.True(p >= 0, "no '" & after & "' in: " & text)
        Dim rest = text.Substring(p + after.Length).TrimStart()
        Dim e = 0
        While e < rest.Length AndAlso ("0123456789.-+Ee".IndexOf(rest(e)) >= 0)
            e += 1
        End While
        Return Double.Parse(rest.Substring(0, e), CultureInfo.InvariantCulture)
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
        File.AppendAllText("/tmp/matchtrace.txt", "start" & vbLf)
        DefineAsphalteneOil()
        File.AppendAllText("/tmp/matchtrace.txt", "defined" & vbLf)
        Dim before = Harness.OutputText()
        Dim shown As String = ""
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
        Assert.Contains("solubility multiplier =", o)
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
        Assert.Equal({"Multiflash: The value entered for the amount of heptane must be a number"}, boxes)
    End Sub

    <Fact>
    Public Sub J47_MatchOtherPhases()
        DefineFluid({"METHANE", "PROPANE", "N-DECANE"}, {"0.5", "0.2", "0.3"}, "300", "50")
        DefineModels()
        Dim before = Harness.OutputText()
        Dim boxes = ClickMatching(4, New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(Global.MFWin.frmMatchOther), Sub(fm)
                                                      Dim f = DirectCast(fm, Global.MFWin.frmMatchOther)
                                                      Press(f, "cmdClear_Click")
                                                      f.cboPhases.SelectedIndex = f.cboPhases.FindStringExact("GAS")
                                                      Dim sh = f.fpsData.ActiveSheet
                                                      sh.SetText(0, 1, "300") : sh.SetText(0, 2, "50") : sh.SetText(0, 3, "0.6")
                                                      sh.SetText(1, 1, "320") : sh.SetText(1, 2, "50") : sh.SetText(1, 3, "0.65")
                                                      Press(f, "cmdMatch_Click")
                                                      Press(f, "cmdClose_Click")
                                                  End Sub}})
        Assert.Empty(boxes)
        Dim o = NewOutput(before)
        Assert.Contains("match table phasefraction GAS", o)
        Assert.Contains("Wilson K-value multiplier =", o)
    End Sub
End Class
