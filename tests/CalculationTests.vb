Imports System.ComponentModel
Imports MFWin.MFWin

''' <summary>
''' Calculation jobs J31-J34, J37, J38 and J42 (notes/jobs.md), each run from its menu item or
''' toolbar button on a fluid that the test defines through the program.
''' </summary>
Public Class CalculationTests
    Private Shared ReadOnly Property Main As Global.MFWin.frmMFWin
        Get
            Return Harness.Main
        End Get
    End Property

    ''' <summary>
    ''' A fresh problem: units, components (as the Select Components form inserts them), amounts
    ''' typed into the composition grid and conditions typed into the main window (K, bar, mol).
    ''' </summary>
    Private Shared Sub DefineFluid(comps() As String, amounts() As String, t As String, p As String)
        Harness.Start()
        Harness.Engine("remove all;")
        For Each pu In {"temperature ""K""", "pressure ""bar""", "amounts ""mol"""}
            Harness.Engine("inputunit " & pu & ";")
            Harness.Engine("outputunit " & pu & ";")
        Next
        MFGetUnits()
        For i = 0 To comps.Length - 1
            Harness.Engine("components insert " & Str(i + 1) & " """ & comps(i) & """;")
        Next
        MFGetCurrComps()
        MFGetInputConditions()
        Main.UpdateCompDisplay(ncurrcomp)
        For i = 0 To amounts.Length - 1
            Main.fpsComposition.ActiveSheet.SetText(i, 1, amounts(i))
            Harness.CallPrivate(Main, "fpsComposition_Change", Main.fpsComposition, New FarPoint.Win.Spread.ChangeEventArgs(i, 1))
        Next
        SetCondition(0, t)
        SetCondition(1, p)
    End Sub

    ''' <summary>Types a condition into the main window's box and leaves it (its Validating handler).</summary>
    Private Shared Function SetCondition(index As Short, value As String) As List(Of String)
        Main.txtCondIn(index).Text = value
        Return Harness.WithDialogs(Sub() Harness.CallPrivate(Main, "txtCondIn_Validating", Main.txtCondIn(index), New CancelEventArgs()))
    End Function

    ''' <summary>The model set that the Models form sends for an RKSA equation of state with gas,
    ''' liquid and water phases, plus the extra models and phase descriptors given.</summary>
    Private Shared Sub DefineModels(Optional extra As String = "")
        Dim s As Integer
        For Each cmd In {"remove pds; remove models; remove bipsets;", "bipdata oilandgas infobips;", "bipset RKSABIP 1;",
                         "model Mrksa rksa psat lden * RKSABIP;", "remove pd;", "pd Gas gas Mrksa * * * * * * ;",
                         "pd Liquid1 liquid Mrksa * * * * * * ;", "key Liquid1 not 007732-18-5;",
                         "pd Water liquid Mrksa * * * * * * ;", "key Water 007732-18-5;", extra}
            If cmd = "" Then Continue For
            Harness.Engine(cmd, s)
            Assert.True(s <= 0, cmd & " -> " & Left(MFOutputText, 300))
        Next
    End Sub

    ''' <summary>Output window text written after the given point.</summary>
    Private Shared Function NewOutput(before As String) As String
        Dim now = Harness.OutputText()
        Return If(now.StartsWith(before), now.Substring(before.Length), now)
    End Function

    Private Shared Function Click(item As ToolStripItem) As List(Of String)
        Return Harness.WithDialogs(Sub() item.PerformClick())
    End Function

    ''' <summary>Clicks a toolbar button: the tool strip's ItemClicked handler (Mono's PerformClick
    ''' does not raise ItemClicked).</summary>
    Private Shared Function ClickToolbar(name As String, Optional answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim item = Main.tbrToolbar.Items(name)
        Return Harness.WithDialogs(Sub() Harness.CallPrivate(Main, "tbrToolbar_ItemClicked", Main.tbrToolbar, New ToolStripItemClickedEventArgs(item)), answer)
    End Function

    <Fact>
    Public Sub J31_StandardFlashes()
        DefineFluid({"METHANE", "PROPANE", "N-PENTANE"}, {"0.5", "0.3", "0.2"}, "300", "10")
        DefineModels()
        Dim before = Harness.OutputText()
        Dim boxes = ClickToolbar("PTFlash")
        Assert.Empty(boxes)
        Dim o = NewOutput(before)
        Assert.True(o.Contains("Flash at fixed P and T:"), "ncomp=" & ncurrcomp & " amt=" & CompAmount(1) & " T=" & gCondValue(0) & " npd=" & gNPD & " out=" & Harness.OutputText() & " eng=" & Left(MFOutputText, 500))
        Assert.Contains("T (K) = 300", o)
    End Sub
End Class
