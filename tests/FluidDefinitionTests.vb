Imports MFWin.MFWin

''' <summary>
''' Jobs J13-J15, J19-J21, J29 and J30: the fluid definition dialogs (components, petroleum
''' fractions, freeze-out, stream types, units), starting values, the command line window and the
''' Tools > Show listings, each run from its menu item or toolbar button behind the licence.
''' </summary>
Public Class FluidDefinitionTests

    Private ReadOnly Property Main As Global.MFWin.frmMFWin
        Get
            Return Harness.Main
        End Get
    End Property

    ''' <summary>Runs start while each new form is handed once to work (which must close it);
    ''' message boxes are closed by the harness and their texts returned.</summary>
    Private Function RunDialogs(start As Action, work As Action(Of Form)) As List(Of String)
        Dim busy As New HashSet(Of Form)
        Dim failure As Exception = Nothing
        Dim msgs = Harness.WithDialogs(start, Function(fm)
                                                  If busy.Contains(fm) Then Return False
                                                  busy.Add(fm)
                                                  Try
                                                      work(fm)
                                                  Catch ex As Exception
                                                      If failure Is Nothing Then failure = ex
                                                      fm.Close()
                                                  End Try
                                                  Return True
                                              End Function)
        If failure IsNot Nothing Then Throw New Exception("In " & failure.TargetSite.Name, failure)
        Assert.True(busy.Count > 0, "no dialog opened; messages: " & String.Join(" | ", msgs))
        Return msgs
    End Function

    ''' <summary>File > Clear, then the given components (engine commands as the dialog sends them).</summary>
    Private Sub NewFluid(ParamArray names() As String)
        Harness.Start()
        Harness.WithDialogs(Sub() Harness.CallPrivate(Main, "mnuFileClear_Click", Main.mnuFileClear, EventArgs.Empty))
        For i = 0 To names.Length - 1
            Harness.Engine("components insert " & Str(i + 1) & " """ & names(i) & """;")
        Next
        Main.UpdateInputDisplay()
    End Sub

    Private Function CompositionNames() As String
        Dim sheet = Main.fpsComposition.ActiveSheet
        Dim names As New List(Of String)
        For r = 0 To sheet.RowCount - 1
            names.Add(sheet.GetText(r, 0))
        Next
        Return String.Join(",", names)
    End Function

    <Fact>
    Public Sub SelectComponentsSearchesByEachKindAndEditsTheList()
        NewFluid()
        Dim shown As New List(Of String)
        Dim msgs = RunDialogs(Sub() Harness.CallPrivate(Main, "tbrToolbar_ItemClicked", Main.tbrToolbar,
                                                         New ToolStripItemClickedEventArgs(Main.tbrToolbar.Items("ID_SelComp"))),
            Sub(fm)
                Dim f = DirectCast(fm, Global.MFWin.frmSelectComp)
                ' Name search (the default option): Add looks the name up and appends it.
                f.txtEnterName.Text = "methane"
                f.cmdAdd.PerformClick()
                ' Synonym search lists the component and its synonyms; the first is preselected.
                f.optSearchFor(2).Checked = True
                f.txtEnterName.Text = "C3"
                f.cmdSearch.PerformClick()
                shown.Add(String.Join(",", f.lstDBComponents.Items.Cast(Of String)()))
                f.cmdAdd.PerformClick()
                ' Formula search: formula in the first 20 columns, the name after them.
                f.optSearchFor(3).Checked = True
                f.txtEnterName.Text = "C2H6"
                f.cmdSearch.PerformClick()
                f.lstDBComponents.SelectedIndex = 0
                ' Insert goes before the selected component (PROPANE).
                f.lstCompsSelected.SelectedIndex = 1
                f.cmdInsert.PerformClick()
                ' Substring search, then Replace the selected component (METHANE).
                f.optSearchFor(4).Checked = True
                f.txtEnterName.Text = "BUTANE"
                f.cmdSearch.PerformClick()
                shown.Add(String.Join(",", f.lstDBComponents.Items.Cast(Of String)()))
                f.lstDBComponents.SelectedItem = "N-BUTANE"
                f.lstCompsSelected.SelectedIndex = 0
                f.cmdReplace.PerformClick()
                ' Delete the selected component (ETHANE).
                f.lstCompsSelected.SelectedIndex = 1
                f.cmdDelete.PerformClick()
                shown.Add(String.Join(",", f.lstCompsSelected.Items.Cast(Of String)()))
                f.cmdClose.PerformClick()
            End Sub)
        Assert.Empty(msgs)
        Assert.Equal("PROPANE,C3", shown(0))
        Assert.Contains("ISOBUTANE", shown(1))
        Assert.Contains("N-BUTANE", shown(1))
        Assert.Equal("N-BUTANE,PROPANE", shown(2))
        Assert.Equal(2, ncurrcomp)
        Assert.Equal("N-BUTANE,PROPANE", CompositionNames())
    End Sub

    <Fact>
    Public Sub SelectComponentsReportsUnknownAndRepeatedNames()
        NewFluid("METHANE")
        Dim msgs = RunDialogs(Sub() Harness.CallPrivate(Main, "mnuSelectComp_Click", Main.mnuSelectComp, EventArgs.Empty),
            Sub(fm)
                Dim f = DirectCast(fm, Global.MFWin.frmSelectComp)
                f.txtEnterName.Text = ""
                f.cmdAdd.PerformClick()
                f.txtEnterName.Text = "UNOBTAINIUM"
                f.cmdAdd.PerformClick()
                f.txtEnterName.Text = "METHANE"
                f.cmdAdd.PerformClick()
                f.lstCompsSelected.ClearSelected()
                f.cmdInsert.PerformClick()
                f.cmdClose.PerformClick()
            End Sub)
        Assert.Equal(4, msgs.Count)
        Assert.Contains("You must enter a name to search for", msgs(0))
        Assert.Contains("Cannot find a compound with name 'UNOBTAINIUM' in the databank.", msgs(1))
        Assert.Contains("'METHANE' has already been entered in the component list.", msgs(2))
        Assert.Contains("You must select a component in the Multiflash list.", msgs(3))
        Assert.Equal("METHANE", CompositionNames())
    End Sub

    ''' <summary>Types text into a grid cell as the user does: edit mode on, text, edit mode off.</summary>
    Private Sub TypeCell(grid As FarPoint.Win.Spread.FpSpread, r As Integer, c As Integer, text As String)
        Dim dgv = grid.Controls.OfType(Of DataGridView)().First()
        grid.ActiveSheet.SetActiveCell(r, c)
        dgv.CurrentCell = dgv(c, r)
        Application.DoEvents()
        Assert.True(dgv.BeginEdit(False))
        dgv.EditingControl.Text = text
        dgv.EndEdit()
        Application.DoEvents()
    End Sub

    Private Function ComponentData(name As String, prop As String) As Double
        Dim reply = Harness.Engine("show components """ & name & """ data;")
        Dim line = Split(reply, vbCrLf).First(Function(l) l.StartsWith(prop & " "))
        Return Val(Mid(line, 25, 12))
    End Function

    <Fact>
    Public Sub PetroleumFractionsAreInsertedAndAmendedFromSelectComponents()
        NewFluid("METHANE")
        Dim before = Harness.OutputText()
        Dim listed As String = ""
        Dim msgs = RunDialogs(Sub() Harness.CallPrivate(Main, "mnuSelectComp_Click", Main.mnuSelectComp, EventArgs.Empty),
            Sub(fm)
                If TypeOf fm Is Global.MFWin.frmSelectComp Then
                    Dim f = DirectCast(fm, Global.MFWin.frmSelectComp)
                    f.cmdAddRemovePF.PerformClick()
                    listed = String.Join(",", f.lstCompsSelected.Items.Cast(Of String)())
                    f.cmdClose.PerformClick()
                Else
                    Dim p = DirectCast(fm, Global.MFWin.frmPFInput)
                    ' A new fraction: name, MW and SG typed into the standard grid, then Calculate.
                    TypeCell(p.fpsStandardProp, 0, 0, "PC7")
                    TypeCell(p.fpsStandardProp, 0, 1, "96")
                    TypeCell(p.fpsStandardProp, 0, 2, "0.72")
                    p.cmdCalc.PerformClick()
                    ' The grid now shows the engine's estimate, e.g. the critical temperature.
                    Assert.NotEqual("", p.fpsStandardProp.ActiveSheet.GetText(0, 4))
                    ' Amend its MW and leave with OK.
                    TypeCell(p.fpsStandardProp, 0, 1, "110")
                    p.cmdOK.PerformClick()
                End If
            End Sub)
        Assert.Equal({"Information: Petroleum Fraction components successfully updated."}, msgs.ToArray())
        Assert.Equal("METHANE,PC7", listed)
        Assert.Contains("Result :  Petroleum Fraction components successfully updated.", Harness.OutputText().Substring(before.Length))
        Assert.Contains("  2P PC7", Harness.Engine("show components;"))
        Assert.Equal(110.0, ComponentData("PC7", "MW"))
        Assert.Equal(0.72, ComponentData("PC7", "SG"))
        Assert.Equal("METHANE,PC7", CompositionNames())
    End Sub
End Class
