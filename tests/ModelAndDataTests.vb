Imports MFWin.MFWin
Imports Microsoft.Win32

''' <summary>
''' Jobs J16-J18, J26-J28 and J51: model sets and model preferences, the property output level,
''' pure component data, BIP sets, the inhibitor and salt calculator and the general preferences,
''' each run from its menu item behind the licence.
''' </summary>
Public Class ModelAndDataTests

    Private ReadOnly Property Main As Global.MFWin.frmMFWin
        Get
            Return Harness.Main
        End Get
    End Property

    ''' <summary>Runs start while each new form is handed once to work (which must close it);
    ''' message boxes are closed by the harness and their texts returned.</summary>
    Private Function RunDialogs(start As Action, work As Action(Of Form)) As List(Of String)
        Dim busy As New HashSet(Of Form)
        Return Harness.WithDialogs(start, Function(fm)
                                              If busy.Contains(fm) Then Return False
                                              busy.Add(fm)
                                              work(fm)
                                              Return True
                                          End Function)
    End Function

    Private Sub Menu(handler As String, item As Object)
        Harness.CallPrivate(Main, handler, item, EventArgs.Empty)
    End Sub

    ''' <summary>File > Clear, then the given components (engine commands as the dialog sends them).</summary>
    Private Sub NewFluid(ParamArray names() As String)
        Harness.Start()
        Harness.WithDialogs(Sub() Menu("mnuFileClear_Click", Main.mnuFileClear))
        For i = 0 To names.Length - 1
            Harness.Engine("components insert " & Str(i + 1) & " """ & names(i) & """;")
        Next
        MFGetCurrComps()
        Main.UpdateCompDisplay(ncurrcomp)
    End Sub

    Private Function NewOutput(before As String) As String
        Return Harness.OutputText().Substring(before.Length)
    End Function

    ' ---------------------------------------------------------------- J16, J17: frmModels

    ''' <summary>
    ''' The state InitialiseModels (frmModels.5.vb) leaves after WZSMOX granted the licences of
    ''' one tab: the tab flag that tbsModels_SelectedIndexChanged copies to cmdModel, and the
    ''' controls the refused checks disabled. The program's checks themselves are not touched.
    ''' </summary>
    Private Sub GrantTab(f As Global.MFWin.frmModels, tab As Integer)
        Dim flags = DirectCast(Harness.GetField(f, "mTabEnabled"), Boolean())
        flags(tab) = True
        Dim page = DirectCast(f.picModels(CShort(tab)), Control)
        EnableAll(page)
        f.tbsModels.SelectedIndex = tab - 1
        Harness.CallPrivate(f, "tbsModels_SelectedIndexChanged", f.tbsModels, EventArgs.Empty)
    End Sub

    Private Sub EnableAll(c As Control)
        c.Enabled = True
        For Each child As Control In c.Controls
            EnableAll(child)
        Next
    End Sub

    Private Sub OpenModels(menuHandler As String, work As Action(Of Global.MFWin.frmModels), ByRef msgs As List(Of String))
        Dim item As Object = If(menuHandler = "mnuSelectModel_Click", CObj(Main.mnuSelectModel), CObj(Main.mnuToolsPreferencesModels))
        msgs = RunDialogs(Sub() Menu(menuHandler, item),
                          Sub(fm)
                              Dim f = DirectCast(fm, Global.MFWin.frmModels)
                              work(f)
                              f.CmdClose.PerformClick()
                          End Sub)
    End Sub

    <Fact>
    Public Sub ModelSetIsDefinedOnTheEquationOfStateTab()
        NewFluid("METHANE", "WATER")
        Dim before = Harness.OutputText()
        Dim msgs As List(Of String) = Nothing
        OpenModels("mnuSelectModel_Click",
                   Sub(f)
                       GrantTab(f, 1)
                       f.optEOS(2).Checked = True
                       f.cbxPhases_EOS(0).Checked = True
                       f.cbxPhases_EOS(1).Checked = True
                       f.cbxPhases_EOS(2).Checked = False
                       f.cbxPhases_EOS(3).Checked = False
                       f.cmdModel.PerformClick()
                   End Sub, msgs)
        Assert.Equal({"Multiflash: RKS (Advanced) model set successfully defined."}, msgs.ToArray())
        Assert.Contains("Model set: RKS (Advanced)", NewOutput(before))
        Assert.Contains("MRKSA", Harness.Engine("show models;"))
        Dim pds = Harness.Engine("show pd;")
        Assert.Contains("GAS", pds)
        Assert.Contains("LIQUID1", pds)
    End Sub

    ' ---------------------------------------------------------------- J18: frmPropOut

    <Fact>
    Public Sub PropertyOutputLevelIsSetFromTheDialog()
        NewFluid("METHANE")
        Dim shown As String = Nothing
        Dim msgs = RunDialogs(Sub() Menu("mnuSelectPropOut_Click", Main.mnuSelectPropOut),
            Sub(fm)
                Dim f = DirectCast(fm, Global.MFWin.frmPropOut)
                ' Ticking level 2 ticks the lower levels too (CheckOptions).
                f.cbxTDProp(2).Checked = True
                shown = String.Join("", Enumerable.Range(0, 3).Select(Function(i) If(f.cbxTDProp(CShort(i)).Checked, "1", "0")))
                f.cbxTDProp(3).Checked = True
                f.cbxTPProp(1).Checked = False
                f.cbxDProp.Checked = True
                f.cmdOK.PerformClick()
            End Sub)
        Assert.Empty(msgs)
        Assert.Equal("111", shown)
        Assert.StartsWith("2FVSD", Harness.Engine("show physprops;"))
    End Sub

End Class
