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

    ''' <summary>Runs start while each form that shows is handed to work (which must close or hide
    ''' it) - again each time it shows anew; message boxes are closed and their texts returned.
    ''' The work runs from the dialog's own message loop, so that the boxes and dialogs it opens
    ''' are met by this timer in turn.</summary>
    Private Function RunDialogs(start As Action, work As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of String)
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)().Where(Function(fm) fm.Visible))
        Dim handled As New HashSet(Of Form)
        Dim failures As New List(Of Exception)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each fm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If Not fm.Visible Then
                                       handled.Remove(fm) : before.Remove(fm)
                                   ElseIf Not before.Contains(fm) AndAlso handled.Add(fm) Then
                                       If fm.GetType().Name = "MessageBoxForm" Then
                                           seen.Add(fm.Text & ": " & CStr(fm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(fm)))
                                           fm.DialogResult = DialogResult.OK
                                           fm.Close()
                                       Else
                                           fm.BeginInvoke(New MethodInvoker(Sub()
                                                                                Try
                                                                                    work(fm)
                                                                                Catch ex As Exception
                                                                                    failures.Add(ex)
                                                                                    fm.Hide()
                                                                                End Try
                                                                            End Sub))
                                       End If
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            start()
            Application.DoEvents()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        If failures.Count > 0 Then Throw New Exception("In a dialog", failures(0))
        Return seen
    End Function

    ''' <summary>A menu item's Click handler, as the item raises it.</summary>
    Private Sub Menu(handler As String, item As Object)
        Dim m = GetType(Global.MFWin.frmMFWin).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {GetType(Object), GetType(EventArgs)}, Nothing)
        m.Invoke(Main, {item, EventArgs.Empty})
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

    ''' <summary>Per tab: the model option and the phase boxes to tick.</summary>
    Private Sub ChooseOnTab(f As Global.MFWin.frmModels, tab As Integer)
        Select Case tab
            Case 1 : f.optEOS(2).Checked = True : Tick(f.cbxPhases_EOS, 0, 1)
            Case 2 : f.optNCEOS(0).Checked = True : Tick(f.cbxPhases_NCEOS, 0, 1)
            Case 3 : f.optCSMA(1).Checked = True : Tick(f.cbxPhases_CSMA, 0, 1)
            Case 4 : f.optGasPhase_Activity(0).Checked = True : f.optLiqActivity(2).Checked = True
            Case 5 : f.optHydFlModel(0).Checked = True : Tick(f.cbxPhases_Hydrates, 0, 1, 3) : Tick(f.cbxHydrates, 0, 1)
            Case 6 : Tick(f.cbxPhases_Asphaltenes, 0, 1, 3)
            Case 7 : f.optWaxModel(0).Checked = True : Tick(f.cbxPhases_Waxes, 0, 1, 3)
            Case 8 : Tick(f.cbxPhases_HydWaxAsphaltene, 0, 1, 3, 4, 9)
            Case 9 : f.optRKSAHg.Checked = True : Tick(f.cbxPhases_HG, 0, 1, 2, 3)
        End Select
    End Sub

    Private Sub Tick(boxes As Object, ParamArray which() As Integer)
        For i As Short = 0 To CShort(boxes.UBound)
            boxes(i).Checked = which.Contains(i)
        Next
    End Sub

    <Fact>
    Public Sub ModelSetIsDefinedOnEachTab()
        NewFluid("METHANE", "N-HEPTANE", "WATER")
        ' A model or PD that the batch of each tab defines in the engine.
        Dim expected = {"", "MRKSA", "MLKPLK", "MCSMA", "MNRTLVLEMIDG", "MHYD1MRKSANRTL", "MREFASPHALTENE", "MWAXMRKSA", "MADDMRKSAASPHMDH", "MERCURY"}
        For t = 1 To 9
            Dim before = Harness.OutputText()
            Dim msgs As List(Of String) = Nothing
            OpenModels("mnuSelectModel_Click",
                       Sub(f)
                           GrantTab(f, t)
                           ChooseOnTab(f, t)
                           ' Pedersen viscosity on the first tab: the batch carries its model too.
                           If t = 1 Then f.EoSViscModels.SelectedIndex = 2
                           f.cmdModel.PerformClick()
                       End Sub, msgs)
            Assert.Single(msgs)
            Assert.EndsWith("model set successfully defined.", msgs(0))
            Dim name = Mid(msgs(0), Len("Multiflash: ") + 1, InStr(msgs(0), " model set") - Len("Multiflash: ") - 1)
            Assert.Contains("Model set: " & name, NewOutput(before))
            Assert.Contains(expected(t), Harness.Engine("show models;") & Harness.Engine("show pd;"))
            If t = 1 Then Assert.Contains("MPDVISC", Harness.Engine("show models;"))
        Next
    End Sub

    <Fact>
    Public Sub ModelSetNeedsAModelAndAPhase()
        NewFluid("METHANE")
        Dim msgs As List(Of String) = Nothing
        OpenModels("mnuSelectModel_Click",
                   Sub(f)
                       GrantTab(f, 1)
                       Tick(f.cbxPhases_EOS)
                       f.cmdModel.PerformClick()
                       Tick(f.cbxPhases_EOS, 0)
                       For i As Short = 0 To 13
                           f.optEOS(i).Checked = False
                       Next
                       f.cmdModel.PerformClick()
                       ' The combined solids tab leaves hydrates alone to the hydrates tab.
                       GrantTab(f, 8)
                       Tick(f.cbxPhases_HydWaxAsphaltene, 0, 1, 3, 4)
                       f.cmdModel.PerformClick()
                   End Sub, msgs)
        Assert.Equal({"Multiflash: At least one fluid phase must be selected.",
                      "Multiflash: An EOS model must be selected.",
                      "Multiflash: This tab is for defining combined Hydrate/Wax/Asphaltene model." & vbCr & "Please use Hydrates tab to define hydrates model."}, msgs.ToArray())
        Assert.Contains("NO. OF MODELS        =     0", Harness.Engine("show models;"))
    End Sub

    Private Const ModelsKey As String = "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\Models"

    <Fact>
    Public Sub ModelPreferencesAreSavedAppliedAndCleared()
        NewFluid("METHANE", "WATER")
        Dim msgs As List(Of String) = Nothing
        OpenModels("mnuToolsPreferencesModels_Click",
                   Sub(f)
                       Assert.True(f.cmdClearPreferences.Visible)
                       GrantTab(f, 1)
                       ChooseOnTab(f, 1)
                       f.cmdModel.PerformClick()
                   End Sub, msgs)
        Assert.Equal({"Multiflash: New model preference has been stored."}, msgs.ToArray())
        Using key = Registry.CurrentUser.OpenSubKey(ModelsKey)
            Assert.Equal("CEOSTab", key.GetValue("TAB"))
            Assert.Equal("RKS (Advanced)", key.GetValue("THERMO MODEL"))
            Assert.Equal("1", key.GetValue("LIQUID1"))
            Assert.Equal("0", key.GetValue("WATER"))
        End Using
        ' File > Clear applies the preferred model, as start-up does.
        NewFluid("METHANE")
        Assert.Contains("MRKSA", Harness.Engine("show models;"))
        Assert.Contains("LIQUID1", Harness.Engine("show pd;"))

        OpenModels("mnuToolsPreferencesModels_Click", Sub(f) f.cmdClearPreferences.PerformClick(), msgs)
        Assert.Equal({"Multiflash: Model preferences cleared."}, msgs.ToArray())
        Assert.Null(Registry.CurrentUser.OpenSubKey(ModelsKey))
        NewFluid("METHANE")
        Assert.Contains("NO. OF MODELS        =     0", Harness.Engine("show models;"))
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

    ' ---------------------------------------------------------------- J51: frmPreferencesSetup

    Private Const GuiKey As String = "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\"

    ''' <summary>The values under the GUI keys, to put back after a test that saves preferences.</summary>
    Private Function SaveKeys(ParamArray names() As String) As Dictionary(Of String, Dictionary(Of String, Object))
        Dim all As New Dictionary(Of String, Dictionary(Of String, Object))
        For Each n In names
            Dim d As New Dictionary(Of String, Object)
            Using k = Registry.CurrentUser.OpenSubKey(GuiKey & n)
                If k IsNot Nothing Then
                    For Each v In k.GetValueNames() : d(v) = k.GetValue(v) : Next
                End If
            End Using
            all(n) = d
        Next
        Return all
    End Function

    Private Sub RestoreKeys(saved As Dictionary(Of String, Dictionary(Of String, Object)))
        For Each kv In saved
            Using k = Registry.CurrentUser.CreateSubKey(GuiKey & kv.Key)
                For Each v In k.GetValueNames()
                    If Not kv.Value.ContainsKey(v) Then k.DeleteValue(v)
                Next
                For Each v In kv.Value : k.SetValue(v.Key, v.Value) : Next
            End Using
        Next
    End Sub

    Private Function RegValue(key As String, name As String) As Object
        Using k = Registry.CurrentUser.OpenSubKey(GuiKey & key)
            Return If(k Is Nothing, Nothing, k.GetValue(name))
        End Using
    End Function

    ''' <summary>What start-up reads from the registry (InitialiseMF, as Harness.Start runs it).</summary>
    Private Sub ReadSettingsAsAtStart()
        Harness.CallPrivate(Main, "ApplyUnitsSettings")
        Main.GetMFMainSheetSettings()
        Main.ApplyMFMainSheetSettings()
        SetPropOutLevelToPref()
    End Sub

    <Fact>
    Public Sub GeneralPreferencesAreSavedAndReadAtTheNextStart()
        NewFluid("METHANE")
        Dim saved = SaveKeys("Units", "MainWindow", "PropertyOutput", "Paths")
        Dim folder = Path.Combine(Harness.WorkDir, "prefcases")
        Dim cols = gMaxCols + 2
        Dim chosen As String = Nothing
        Directory.CreateDirectory(folder)
        Try
            Dim msgs = RunDialogs(Sub() Menu("mnuToolsPreferencesUnits_Click", Main.mnuToolsPreferencesUnits),
                Sub(fm)
                    If TypeOf fm Is Global.MFWin.frmPreferencesSetup Then
                        Dim f = DirectCast(fm, Global.MFWin.frmPreferencesSetup)
                        ' Units: temperature in and out in degC.
                        f.tbsUnits.SelectedIndex = 1
                        Dim i = Enumerable.Range(1, 14).First(Function(j) f.optInUnit(CShort(j)).Text = "degC")
                        f.optInUnit(CShort(i)).Checked = True
                        f.optOutUnit(CShort(i)).Checked = True
                        ' Sheet: two columns more.
                        f.NudMaxCols.Value = cols
                        ' Property output: fugacity coefficients as well.
                        f.cbxTDProp(3).Checked = True
                        ' Folders: the problem-file folder through Browse on the folders tab.
                        f.tbsPreferences.SelectedIndex = 2
                        Harness.CallPrivate(f, "cmdBrowse_Click", f.cmdBrowse(1), EventArgs.Empty)
                        chosen = f.txtCaseFiles.Text
                        f.cmdOK.PerformClick()
                    Else
                        ' The folder dialog: the user picks the new folder.
                        Dim dlg = DirectCast(GetType(Global.MFWin.MFWin).GetField("mBrowseDialog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), FolderBrowserDialog)
                        dlg.SelectedPath = folder
                        fm.DialogResult = DialogResult.OK
                    End If
                End Sub)
            Assert.Empty(msgs)
            Assert.Equal(folder, chosen)
            Assert.Equal("degC", RegValue("Units", "TEMPERATURE_InUnit"))
            Assert.Equal("degC", RegValue("Units", "TEMPERATURE_OutUnit"))
            Assert.Equal(cols, RegValue("MainWindow", "MaxCols"))
            Assert.Equal(1, RegValue("PropertyOutput", "Fugacity"))
            Assert.Equal(folder, RegValue("Paths", "CaseFiles"))
            ' The next start reads them back.
            ReadSettingsAsAtStart()
            Assert.Contains("TEMPERATURE              degC         degC", Harness.Engine("show units;"))
            Assert.Contains("F", Harness.Engine("show physprops;"))
            Assert.Equal(cols, Main.fpsOutput.ActiveSheet.ColumnCount)
        Finally
            RestoreKeys(saved)
            ReadSettingsAsAtStart()
        End Try
    End Sub

    <Fact>
    Public Sub GeneralPreferencesRefuseAMissingFolder()
        NewFluid("METHANE")
        Dim saved = SaveKeys("Units", "MainWindow", "PropertyOutput", "Paths")
        Try
            Dim msgs = RunDialogs(Sub() Menu("mnuToolsPreferencesUnits_Click", Main.mnuToolsPreferencesUnits),
                Sub(fm)
                    Dim f = DirectCast(fm, Global.MFWin.frmPreferencesSetup)
                    f.cbxTDProp(4).Checked = True
                    f.txtCaseFiles.Text = Path.Combine(Harness.WorkDir, "no such folder")
                    f.cmdOK.PerformClick()
                    Assert.Equal(2, f.tbsPreferences.SelectedIndex)
                    f.cmdCancel.PerformClick()
                End Sub)
            Assert.Equal({"Multiflash: Problem File folder is not valid - please reenter."}, msgs.ToArray())
            Assert.NotEqual(1, RegValue("PropertyOutput", "Activity"))
        Finally
            RestoreKeys(saved)
        End Try
    End Sub

    ' ---------------------------------------------------------------- J28: frmInhibitorCalc

    Private Sub WaterFluid()
        NewFluid("METHANE", "WATER")
        Harness.Engine("inputunit amounts ""kmol"";")
        Harness.Engine("amounts 1 0.9 2 0.1;")
        MFGetInputConditions()
    End Sub

    <Fact>
    Public Sub InhibitorAndSaltAreAddedFromTheCalculator()
        File.AppendAllText("/tmp/mdl.log", "begin" & vbLf)
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() File.AppendAllText("/tmp/mdl.log", "EXIT " & Environment.StackTrace & vbLf)
        AddHandler AppDomain.CurrentDomain.UnhandledException, Sub(o, e) File.AppendAllText("/tmp/mdl.log", "UNH " & e.ExceptionObject.ToString() & vbLf)
        AddHandler Application.ThreadException, Sub(o, e) File.AppendAllText("/tmp/mdl.log", "THR " & e.Exception.ToString() & vbLf)
        WaterFluid()
        File.AppendAllText("/tmp/mdl.log", "fluid" & vbLf)
        Dim inhibitorShown As String = Nothing, waterShown As String = Nothing, saltRows As Integer = -1
        Dim msgs = RunDialogs(Sub() Menu("mnuToolsInhibitorCalc_Click", Main.mnuToolsInhibitorCalc),
            Sub(fm)
                File.AppendAllText("/tmp/mdl.log", "form " & fm.GetType().Name & vbLf)
                If TypeOf fm Is Global.MFWin.frmInhibitorCalc Then
                    Dim f = DirectCast(fm, Global.MFWin.frmInhibitorCalc)
                    If f.tbsInhibitorCalc.SelectedIndex = 0 Then
                        ' Inhibitor: 20 mass % methanol in the water phase.
                        f.optBasis(1).Checked = True
                        f.txtInhibitorValue(1).Text = "20"
                        File.AppendAllText("/tmp/mdl.log", "add1" & vbLf)
                        f.cmdAdd.PerformClick()
                        File.AppendAllText("/tmp/mdl.log", "added1" & vbLf)
                        ' Salt: total dissolved solids on the salinity tab.
                        f.tbsInhibitorCalc.SelectedIndex = 1
                        f.tbsSalinityCalc.SelectedIndex = 1
                        f.txtTDS.Text = "3.5"
                        f.cmdAdd.PerformClick()
                        f.cmdClose.PerformClick()
                    End If
                ElseIf TypeOf fm Is Global.MFWin.frmInhibitorOutput Then
                    Dim o = DirectCast(fm, Global.MFWin.frmInhibitorOutput)
                    File.AppendAllText("/tmp/mdl.log", "o1" & vbLf)
                    inhibitorShown = o.lblNameList(0).Text & "=" & o.lblOutput(0).Text
                    waterShown = o.lblAmountWater.Text
                    File.AppendAllText("/tmp/mdl.log", "o2 " & inhibitorShown & vbLf)
                    o.DialogResult = DialogResult.OK
                    File.AppendAllText("/tmp/mdl.log", "o3" & vbLf)
                ElseIf TypeOf fm Is Global.MFWin.frmSalinityOutput Then
                    Dim o = DirectCast(fm, Global.MFWin.frmSalinityOutput)
                    saltRows = o.fpSSaltOutput.ActiveSheet.RowCount
                    o.DialogResult = DialogResult.OK
                End If
            End Sub)
        File.WriteAllText("/tmp/mdl-inh.txt", String.Join(vbLf, msgs) & vbLf & inhibitorShown & vbLf & waterShown & vbLf & saltRows & vbLf & Harness.Engine("show components;") & Harness.Engine("show inhibitor;") & Harness.Engine("show salinity;") & Harness.OutputText())
        Assert.Empty(msgs)
    End Sub

End Class
