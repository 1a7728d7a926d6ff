Imports MFWin.MFWin
Imports Microsoft.Win32

''' <summary>
''' Jobs J16-J18, J26-J28 and J51: model sets and model preferences, the property output level,
''' pure component data, BIP sets, the inhibitor and salt calculator and the general preferences,
''' each run from its menu item behind the licence.
''' </summary>
Public Class ModelAndDataTests
    ''' <summary>Clicks a button as the user does, once its form takes input again (Mono enables the
    ''' owner of a modal dialog a moment after the dialog has gone).</summary>
    Private Sub Press(b As Button)
        ' Polls up to 100 times with a 10 ms sleep, so it waits about a second at most.
        ' Application.DoEvents lets queued messages run, including the one that re-enables the
        ' owner form. CanSelect is true only once the button and all its parents are enabled and
        ' visible.
        For i = 1 To 100
            If b.CanSelect Then Exit For
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
        ' A button that never became clickable fails here with its name, instead of going on to
        ' PerformClick with nothing to show for it.
        Assert.True(b.CanSelect, b.Name & " cannot be clicked")
        b.PerformClick()
    End Sub

    ' ---------------------------------------------------------------- J16, J17: frmModels

    ''' <summary>
    ''' The state InitialiseModels (frmModels.InitialiseControlsAndModels.vb) leaves after WZSMOX granted the licences of
    ''' one tab: the tab flag that tbsModels_SelectedIndexChanged copies to cmdModel, and the
    ''' controls the refused checks disabled. The program's checks themselves are not touched.
    ''' </summary>
    Private Sub GrantTab(f As Global.MFWin.frmModels, tab As Integer)
        ' The flag is written into the array the form holds, as the reflection call returns it.
        ' The array is indexed by tab number directly, so tab 1 is element 1.
        Dim flags = DirectCast(Harness.GetField(f, "mTabEnabled"), Boolean())
        flags(tab) = True
        ' The control array of pages is keyed by the Short tab number, while
        ' tbsModels.SelectedIndex is zero-based. For example, tab 3 is picModels(3) and tab index
        ' 2.
        Dim page = DirectCast(f.picModels(CShort(tab)), Control)
        ' Switches on the page and every control below it, so the option buttons and phase boxes
        ' that the refused checks left disabled can be set.
        EnableAll(page)
        f.tbsModels.SelectedIndex = tab - 1
        ' The handler is called directly. This copies the tab flag to cmdModel even when setting
        ' SelectedIndex left the index unchanged and raised no event.
        Harness.CallPrivate(f, "tbsModels_SelectedIndexChanged", f.tbsModels, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Depth-first: enables c, then recurses into each child, so every nested container and its
    ''' contents end up enabled.
    ''' </summary>
    Private Sub EnableAll(c As Control)
        c.Enabled = True
        For Each child As Control In c.Controls
            EnableAll(child)
        Next
    End Sub

    ''' <summary>
    ''' Any handler name other than mnuSelectModel_Click clicks the Tools &gt; Preferences &gt;
    ''' Models item, which opens the same form in preference mode. msgs is ByRef so each call hands
    ''' the caller a fresh list of the messages RunDialogs collected. After work has run, CmdClose
    ''' is pressed so the form goes away and the click can return.
    ''' </summary>
    Private Sub OpenModels(menuHandler As String, work As Action(Of Global.MFWin.frmModels), ByRef msgs As List(Of String))
        Dim item As Object = If(menuHandler = "mnuSelectModel_Click", CObj(Main.mnuSelectModel), CObj(Main.mnuToolsPreferencesModels))
        msgs = RunDialogs(Sub() Harness.Click(menuHandler, item),
                          Sub(fm)
                              Dim f = DirectCast(fm, Global.MFWin.frmModels)
                              work(f)
                              Press(f.CmdClose)
                          End Sub)
    End Sub

    ''' <summary>Per tab: the model option and the phase boxes to tick.</summary>
    Private Sub ChooseOnTab(f As Global.MFWin.frmModels, tab As Integer)
        ' Each tab from 1 to 9 gets a model option and a set of phase boxes that the program
        ' accepts. Tabs 6 and 8 set no model option, only phases. Tab 4 picks gas and liquid
        ' activity options and ticks no boxes.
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

    ''' <summary>
    ''' boxes is late-bound as Object because the control arrays are of different types; UBound and
    ''' the default indexer are resolved at run time. Every box from 0 to UBound is set: ticked if
    ''' its index is listed, cleared otherwise. So Tick(boxes) with no indexes clears them all, and
    ''' Tick(boxes, 0, 1) leaves boxes 2 and up unticked.
    ''' </summary>
    Private Sub Tick(boxes As Object, ParamArray which() As Integer)
        For i As Short = 0 To CShort(boxes.UBound)
            boxes(i).Checked = which.Contains(i)
        Next
    End Sub

    <Fact>
    Public Sub ModelSetIsDefinedOnEachTab()
        ' Water is included so that tabs whose phase choices include water have a water component
        ' to work with.
        NewFluid("METHANE", "N-HEPTANE", "WATER")
        ' A model or PD that the batch of each tab defines in the engine.
        Dim expected = {"", "MRKSA", "MLKPLK", "MCSMA", "MNRTLVLEMIDG", "MHYD1MRKSANRTL", "MREFASPHALTENE", "MWAXMRKSA", "MADDMRKSAASPHMDH", "MERCURY"}
        For t = 1 To 9
            ' Snapshot of the output pane, so NewOutput(before) gives only the text this tab's
            ' definition added.
            Dim before = Harness.OutputText()
            Dim msgs As List(Of String) = Nothing
            OpenModels("mnuSelectModel_Click",
                       Sub(f)
                           GrantTab(f, t)
                           ChooseOnTab(f, t)
                           ' Pedersen viscosity on the first tab: the batch carries its model too.
                           If t = 1 Then f.EoSViscModels.SelectedIndex = 2
                           Press(f.cmdModel)
                       End Sub, msgs)
            ' Each tab must give exactly one message box, the success message, and no warning or
            ' refusal before it.
            Assert.Single(msgs)
            Assert.EndsWith("model set successfully defined.", msgs(0))
            ' Cuts out the model set name between the prefix and " model set". If the prefix is p
            ' characters long and " model set" starts at position q, Mid takes q - p - 1
            ' characters from position p + 1. For example, with p = 3 and q = 8, that is
            ' characters 4 to 7.
            Dim name = Mid(msgs(0), Len(MULTIFLASH & ": ") + 1, InStr(msgs(0), " model set") - Len(MULTIFLASH & ": ") - 1)
            Assert.Contains("Model set: " & name, NewOutput(before))
            ' Both listings are searched because an expected name may show up as a model or as a
            ' phase descriptor.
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
                       ' With every phase box cleared, the first press must be refused with the
                       ' phase message.
                       Tick(f.cbxPhases_EOS)
                       Press(f.cmdModel)
                       ' One phase is ticked again, but all fourteen EOS options are cleared, so
                       ' the second press can only fail on the missing model.
                       Tick(f.cbxPhases_EOS, 0)
                       For i As Short = 0 To 13
                           f.optEOS(i).Checked = False
                       Next
                       Press(f.cmdModel)
                       ' The combined solids tab leaves hydrates alone to the hydrates tab.
                       GrantTab(f, 8)
                       ' This choice leaves out box 9, which the accepted tab 8 choice ticks;
                       ' without it the tab refuses with the hydrates message.
                       Tick(f.cbxPhases_HydWaxAsphaltene, 0, 1, 3, 4)
                       Press(f.cmdModel)
                   End Sub, msgs)
        ' The order of the three messages matches the three presses above. A refusal that let a
        ' press through would shift or drop an entry.
        Assert.Equal({MULTIFLASH & ": At least one fluid phase must be selected.",
                      MULTIFLASH & ": An EOS model must be selected.",
                      MULTIFLASH & ": This tab is for defining combined Hydrate/Wax/Asphaltene model." & vbCr & "Please use Hydrates tab to define hydrates model."}, msgs.ToArray())
        ' No models after all three presses shows that each refusal came before any command
        ' reached the engine.
        Assert.Contains("NO. OF MODELS        =     0", Harness.Engine("show models;"))
    End Sub

    <Fact>
    Public Sub CsmaGergWithAllTransportModelsDefinesDiffusion()
        NewFluid("METHANE", "N-HEPTANE", "WATER")
        Dim msgs As List(Of String) = Nothing
        OpenModels("mnuSelectModel_Click",
                   Sub(f)
                       GrantTab(f, 3)
                       ' Option 0 here, unlike the option 1 that ChooseOnTab picks for tab 3. Each
                       ' of the three transport-model lists below is set to its second entry, and
                       ' diffusion is ticked.
                       f.optCSMA(0).Checked = True : Tick(f.cbxPhases_CSMA, 0, 1)
                       f.CSMAViscModels.SelectedIndex = 1
                       f.CSMATHCModels.SelectedIndex = 1
                       f.CSMASTModels.SelectedIndex = 1
                       f.cbxDiff_CSMA.Checked = True
                       Press(f.cmdModel)
                   End Sub, msgs)
        Assert.Single(msgs)
        Assert.EndsWith("model set successfully defined.", msgs(0))
        ' The diffusion model and the gas phase both survive the transport models' commands.
        Assert.Contains("MCED", Harness.Engine("show models;"))
        Assert.Contains("GAS", Harness.Engine("show pd;"))
    End Sub

    <Fact>
    Public Sub ModelsFormTicksLiquid2ForASecondHydrocarbonLiquid()
        NewFluid("METHANE", "N-HEPTANE", "WATER")
        ' Defines one model and four phase descriptors directly in the engine. OIL is a second
        ' liquid keyed away from water, like LIQUID1, and there is no water descriptor.
        Harness.Engine("model MRKSA rksa psat lden * RKSABIP; pd GAS gas MRKSA; pd LIQUID1 liquid MRKSA; key LIQUID1 not 007732-18-5; pd OIL liquid MRKSA; key OIL not 007732-18-5;")
        Dim ticked As String = Nothing
        Dim msgs As List(Of String) = Nothing
        OpenModels("mnuSelectModel_Click",
                   Sub(f) ticked = String.Join("", Enumerable.Range(0, 4).Select(Function(i) If(f.cbxPhases_EOS(CShort(i)).Checked, "1", "0"))),
                   msgs)
        ' Gas, Liquid1 and, for OIL, Liquid2; not Water.
        Assert.Equal("1110", ticked)
    End Sub

    ''' <summary>
    ''' Subkey under HKEY_CURRENT_USER where model preferences live. The tests that write it delete
    ''' it in Finally, so a stored preference does not reach later tests or start-ups.
    ''' </summary>
    Private Const ModelsKey As String = Global.MFWin.MFVBVER.gRegSubKey & "Models"

    Private Sub SaveRksaPreference(ByRef msgs As List(Of String))
        OpenModels("mnuToolsPreferencesModels_Click",
                   Sub(f)
                       ' Only the preferences entry of the form shows the Clear button; the assert
                       ' checks that the menu opened the form in that mode.
                       Assert.True(f.cmdClearPreferences.Visible)
                       GrantTab(f, 1)
                       ChooseOnTab(f, 1)
                       Press(f.cmdModel)
                   End Sub, msgs)
    End Sub

    <Fact>
    Public Sub ModelPreferencesAreSavedClearedAndApplied()
        NewFluid("METHANE", "WATER")
        Dim msgs As List(Of String) = Nothing
        Try
            SaveRksaPreference(msgs)
            Assert.Equal({MULTIFLASH & ": New model preference has been stored."}, msgs.ToArray())
            ' The stored values are strings: the tab name, the model caption and "1" or "0" per
            ' phase. Tab 1's choice ticks Liquid1 but not Water.
            Using key = Registry.CurrentUser.OpenSubKey(ModelsKey)
                Assert.Equal("CEOSTab", key.GetValue("TAB"))
                Assert.Equal("RKS (Advanced)", key.GetValue("THERMO MODEL"))
                Assert.Equal("1", key.GetValue("LIQUID1"))
                Assert.Equal("0", key.GetValue("WATER"))
            End Using
            ' The form is reopened only to press Clear; OpenModels still closes it afterwards.
            OpenModels("mnuToolsPreferencesModels_Click", Sub(f) Press(f.cmdClearPreferences), msgs)
            Assert.Equal({MULTIFLASH & ": Model preferences cleared."}, msgs.ToArray())
            ' Clearing removes the whole subkey, not just its values, so OpenSubKey returns
            ' Nothing.
            Assert.Null(Registry.CurrentUser.OpenSubKey(ModelsKey))
            NewFluid("METHANE")
            ' With no preference, File > Clear leaves the new fluid without models; this is the
            ' baseline for the step below.
            Assert.Contains("NO. OF MODELS        =     0", Harness.Engine("show models;"))
            ' Saved again, the preferred model is applied by File > Clear, as at start-up.
            SaveRksaPreference(msgs)
            NewFluid("METHANE")
            Assert.Contains("MRKSA", Harness.Engine("show models;"))
            Assert.Contains("LIQUID1", Harness.Engine("show pd;"))
        Finally
            ' throwOnMissingSubKey is False because the test may end after Clear has already
            ' removed the key. A throw here would hide the test's own failure.
            Registry.CurrentUser.DeleteSubKey(ModelsKey, False)
        End Try
    End Sub

    <Fact>
    Public Sub MercuryPreferenceKeepsItsTransportModels()
        NewFluid("METHANE", "WATER")
        Dim msgs As List(Of String) = Nothing
        Try
            OpenModels("mnuToolsPreferencesModels_Click",
                       Sub(f)
                           GrantTab(f, 9)
                           ChooseOnTab(f, 9)
                           ' The third viscosity entry is chosen so the stored preference carries
                           ' a transport model as well as the mercury model.
                           f.HgViscModels.SelectedIndex = 2
                           Press(f.cmdModel)
                       End Sub, msgs)
            Assert.Equal({MULTIFLASH & ": New model preference has been stored."}, msgs.ToArray())
            ' Applied by File > Clear, the preference brings its viscosity model along.
            NewFluid("METHANE", "WATER")
            ' Checked in the engine after File > Clear re-applied the preference, not in the
            ' registry.
            Assert.Contains("MPDVISC", Harness.Engine("show models;"))
        Finally
            Registry.CurrentUser.DeleteSubKey(ModelsKey, False)
        End Try
    End Sub

    ' ---------------------------------------------------------------- J18: frmPropOut

    <Fact>
    Public Sub PropertyOutputLevelIsSetFromTheDialog()
        NewFluid("METHANE")
        Dim shown As String = Nothing
        Dim msgs = RunDialogs(Sub() Harness.Click("mnuSelectPropOut_Click", Main.mnuSelectPropOut),
            Sub(fm)
                Dim f = DirectCast(fm, Global.MFWin.frmPropOut)
                ' Ticking level 2 ticks the lower levels too (CheckOptions).
                f.cbxTDProp(2).Checked = True
                ' Taken right after ticking level 2, before boxes 3 and up are changed, so "111"
                ' shows only what CheckOptions did to levels 0 to 1.
                shown = String.Join("", Enumerable.Range(0, 3).Select(Function(i) If(f.cbxTDProp(CShort(i)).Checked, "1", "0")))
                f.cbxTDProp(3).Checked = True
                f.cbxTPProp(1).Checked = False
                f.cbxDProp.Checked = True
                Press(f.cmdOK)
            End Sub)
        ' The dialog must accept these choices without any message box.
        Assert.Empty(msgs)
        Assert.Equal("111", shown)
        ' The engine's property setting begins with the prefix that matches the level and boxes
        ' chosen above, which shows OK sent them.
        Assert.StartsWith("2FVSD", Harness.Engine("show physprops;"))
    End Sub

    ' ---------------------------------------------------------------- J51: frmPreferencesSetup

    Private Const GuiKey As String = Global.MFWin.MFVBVER.gRegSubKey

    ''' <summary>The values under the GUI keys, to put back after a test that saves preferences.</summary>
    Private Function SaveKeys(ParamArray names() As String) As Dictionary(Of String, Dictionary(Of String, Object))
        ' Snapshots every value under each named GUI subkey. A subkey that does not exist gives an
        ' empty dictionary, so restoring it leaves the subkey present but empty.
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

    ''' <summary>
    ''' CreateSubKey opens the subkey for writing, or creates it. Values that the test added are
    ''' deleted first, then the saved ones are written back. SetValue picks the registry kind from
    ''' the .NET type, so Integer values go back as DWORDs and strings as strings.
    ''' </summary>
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

    ''' <summary>
    ''' Returns Nothing when either the subkey or the value is absent, so asserts compare against
    ''' Nothing instead of throwing.
    ''' </summary>
    Private Function RegValue(key As String, name As String) As Object
        Using k = Registry.CurrentUser.OpenSubKey(GuiKey & key)
            Return If(k Is Nothing, Nothing, k.GetValue(name))
        End Using
    End Function

    ''' <summary>What start-up reads from the registry (InitialiseMF, as Harness.Start runs it).</summary>
    Private Sub ReadSettingsAsAtStart()
        ' ApplyUnitsSettings is private, so reflection calls it. The calls follow the start-up
        ' order: units, then the main sheet settings read and applied, then the property output
        ' level.
        Harness.CallPrivate(Main, "ApplyUnitsSettings")
        Main.GetMFMainSheetSettings()
        Main.ApplyMFMainSheetSettings()
        SetPropOutLevelToPref()
    End Sub

    <Fact>
    Public Sub GeneralPreferencesAreSavedAndReadAtTheNextStart()
        NewFluid("METHANE")
        ' These four sections are what OK writes. They are put back in Finally, and the settings
        ' are read again, so later tests run with the settings that were there before.
        Dim saved = SaveKeys("Units", "MainWindow", "PropertyOutput", "Paths")
        Dim folder = Path.Combine(Harness.WorkDir, "prefcases")
        ' Two more than the current column count, so the saved value differs from anything already
        ' stored.
        Dim cols = gMaxCols + 2
        Dim chosen As String = Nothing
        Directory.CreateDirectory(folder)
        Try
            Dim msgs = RunDialogs(Sub() Harness.Click("mnuToolsPreferencesUnits_Click", Main.mnuToolsPreferencesUnits),
                Sub(fm)
                    ' RunDialogs hands over both the preferences form and the form that Browse
                    ' opens, so the type decides which branch handles it.
                    If TypeOf fm Is Global.MFWin.frmPreferencesSetup Then
                        Dim f = DirectCast(fm, Global.MFWin.frmPreferencesSetup)
                        ' Units: temperature in and out in degC.
                        f.tbsUnits.SelectedIndex = 1
                        ' Finds which of options 1 to 14 is captioned degC on the temperature tab,
                        ' rather than assuming a position. The same index is used for the output
                        ' option, so input and output arrays line up. First throws if no option
                        ' has that caption.
                        Dim i = Enumerable.Range(1, 14).First(Function(j) f.optInUnit(CShort(j)).Text = "degC")
                        f.optInUnit(CShort(i)).Checked = True
                        f.optOutUnit(CShort(i)).Checked = True
                        ' Sheet: two columns more.
                        f.NudMaxCols.Value = cols
                        ' Property output: fugacity coefficients as well.
                        f.cbxTDProp(3).Checked = True
                        ' Folders: the problem-file folder through Browse on the folders tab.
                        f.tbsPreferences.SelectedIndex = 2
                        ' The handler is called with button 1 of the Browse array as sender, the
                        ' one tied to the problem-file folder box, which the next line reads.
                        Harness.CallPrivate(f, "cmdBrowse_Click", f.cmdBrowse(1), EventArgs.Empty)
                        chosen = f.txtCaseFiles.Text
                        Press(f.cmdOK)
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
            ' Columns are stored as a number, and fugacity as 1, unlike the string values under
            ' Models.
            Assert.Equal(cols, RegValue("MainWindow", "MaxCols"))
            Assert.Equal(1, RegValue("PropertyOutput", "Fugacity"))
            Assert.Equal(folder, RegValue("Paths", "CaseFiles"))
            ' The next start reads them back.
            ReadSettingsAsAtStart()
            ' The unit table row shows degC for both input and output temperature once the saved
            ' units are applied.
            Assert.Contains("TEMPERATURE              degC         degC", Harness.Engine("show units;"))
            Assert.Contains("F", Harness.Engine("show physprops;"))
            ' Applying the main sheet settings resizes the output sheet to the saved column count.
            Assert.Equal(cols, Main.fpsOutput.ActiveSheet.ColumnCount)
        Finally
            RestoreKeys(saved)
            ' Re-reading after the restore puts the running program's units, sheet and output
            ' level back as well as the registry.
            ReadSettingsAsAtStart()
        End Try
    End Sub

    <Fact>
    Public Sub GeneralPreferencesRefuseAMissingFolder()
        NewFluid("METHANE")
        Dim saved = SaveKeys("Units", "MainWindow", "PropertyOutput", "Paths")
        Try
            Dim msgs = RunDialogs(Sub() Harness.Click("mnuToolsPreferencesUnits_Click", Main.mnuToolsPreferencesUnits),
                Sub(fm)
                    Dim f = DirectCast(fm, Global.MFWin.frmPreferencesSetup)
                    ' Box 4 is ticked so that a save which got through would store Activity as 1;
                    ' the last assert shows it did not.
                    f.cbxTDProp(4).Checked = True
                    f.txtCaseFiles.Text = Path.Combine(Harness.WorkDir, "no such folder")
                    Press(f.cmdOK)
                    ' On the refusal the dialog switches to the folders tab, index 2, where the
                    ' bad folder is.
                    Assert.Equal(2, f.tbsPreferences.SelectedIndex)
                    ' Cancel closes the dialog without storing anything.
                    Press(f.cmdCancel)
                End Sub)
            Assert.Equal({MULTIFLASH & ": Problem File folder is not valid - please reenter."}, msgs.ToArray())
            Assert.NotEqual(1, RegValue("PropertyOutput", "Activity"))
        Finally
            RestoreKeys(saved)
        End Try
    End Sub

    ' ---------------------------------------------------------------- J28: frmInhibitorCalc

    Private Sub WaterFluid()
        ' Component 1 gets 0.9 mol and water, component 2, gets 0.1 mol. The calculator tests
        ' depend on water being present; the test with zero water is refused.
        NewFluid("METHANE", "WATER")
        ' Amounts in mol, the engine's default molar unit.
        Harness.Engine("inputunit amounts ""mol"";")
        Harness.Engine("amounts 1 0.9 2 0.1;")
        ' Called after the engine commands so that the amounts just set are in place before a
        ' calculator opens.
        MFGetInputConditions()
    End Sub

    <Fact>
    Public Sub InhibitorIsAddedFromTheCalculator()
        WaterFluid()
        Dim inhibitorShown As String = Nothing, waterShown As String = Nothing
        Dim msgs = RunDialogs(Sub() Harness.Click("mnuToolsInhibitorCalc_Click", Main.mnuToolsInhibitorCalc),
            Sub(fm)
                If TypeOf fm Is Global.MFWin.frmInhibitorCalc Then
                    Dim f = DirectCast(fm, Global.MFWin.frmInhibitorCalc)
                    ' The buttons, placed in fixed pixels by Load, lie inside the fixed-size window.
                    For Each b In {f.cmdAdd, f.cmdClear, f.cmdUnits, f.cmdClose}
                        ' Fails with the button's bounds and the client size, so a layout that
                        ' pushes a button out of view is reported in numbers.
                        Assert.True(f.ClientRectangle.Contains(b.Bounds), b.Name & " " & b.Bounds.ToString() & " outside " & f.ClientSize.ToString())
                    Next
                    ' Inhibitor: 20 mass % methanol in the water phase.
                    f.optBasis(1).Checked = True
                    ' Index 1 is the entry box that goes with basis option 1.
                    f.txtInhibitorValue(1).Text = "20"
                    Press(f.cmdAdd)
                    ' The calculator takes input again once its output form has gone.
                    Press(f.cmdClose)
                Else
                    Dim o = DirectCast(fm, Global.MFWin.frmInhibitorOutput)
                    ' The first name and value labels are joined as name=value. Trim is applied
                    ' later because the label texts may carry spaces.
                    inhibitorShown = o.lblNameList(0).Text & "=" & o.lblOutput(0).Text
                    waterShown = o.lblWaterAmountUnit.Text
                    Press(o.CmdClose)
                End If
            End Sub)
        Assert.Empty(msgs)
        Assert.Equal("mol", waterShown)
        ' The added amount is shown in the water amount unit, mol, set by WaterFluid.
        Assert.Equal("METHANOL=0.014056033", Trim(inhibitorShown))
        Assert.Contains("METHANOL", Harness.Engine("show components;"))
        ' The inhibitor is stored in the engine on a mass fraction basis, matching the mass %
        ' entered.
        Assert.Contains("MASSFRACTIONS", Harness.Engine("show inhibitor;"))
    End Sub

    <Fact>
    Public Sub SalinityIsAddedFromTheCalculator()
        WaterFluid()
        ' The salinity test defines models first, unlike the methanol test.
        Harness.DefineModels()
        Dim shown As String() = Nothing, ionsShown As String = Nothing
        Dim msgs = RunDialogs(Sub() Harness.Click("mnuToolsInhibitorCalc_Click", Main.mnuToolsInhibitorCalc),
            Sub(fm)
                If TypeOf fm Is Global.MFWin.frmInhibitorCalc Then
                    Dim f = DirectCast(fm, Global.MFWin.frmInhibitorCalc)
                    ' Ion analysis as a salt pseudo-component: every ion is sent, zeros included.
                    f.tbsInhibitorCalc.SelectedIndex = 1
                    f.tbsSalinityCalc.SelectedIndex = 0
                    f._optIonsOutput_SC_pic1.Checked = True
                    Dim ions = f.fpsIonAnalysis.ActiveSheet
                    ' Every ion row gets 0 first, so only the values set below are non-zero.
                    For r = 0 To ions.RowCount - 1 : ions.SetText(r, 1, "0") : Next
                    ' A mistyped value is refused before anything is sent.
                    ions.SetText(0, 1, "abc")
                    Press(f.cmdAdd)
                    ' Na+ 10000 and Cl- 15000 mg/l.
                    ions.SetText(0, 1, "10000")
                    ' Row 7 is Cl-. Together with row 0 this gives 25000 mg/l of ions.
                    ions.SetText(7, 1, "15000")
                    Press(f.cmdAdd)
                    ' The calculator reads the salinity back from the engine once the output has gone.
                    ionsShown = ions.GetText(0, 1) & "/" & ions.GetText(7, 1)
                    Press(f.cmdClose)
                Else
                    Dim o = DirectCast(fm, Global.MFWin.frmSalinityOutput)
                    Dim grid = o.fpSSaltOutput.ActiveSheet
                    ' Row 1 of the output grid holds the salt's name and its two amounts; the
                    ' label holds the water amount.
                    shown = {grid.GetText(1, 0), grid.GetText(1, 1), grid.GetText(1, 2), o.lblAmountWater.Text}
                    Press(o.CmdClose)
                End If
            End Sub)
        Assert.Equal({MULTIFLASH & ": Please enter numeric value for Na+"}, msgs.ToArray())
        ' 25000 mg of ions in a litre (1 kg) of solution, as the salt component (NaCl, 58.4428 g/mol),
        ' with 0.1 mol of water.
        Dim salt = 0.1 * 18.01528 * 25000 / 975000 / 58.4428
        Assert.Equal("Salt Component", shown(0))
        Assert.Equal(salt / 0.1, Double.Parse(shown(1), Globalization.CultureInfo.InvariantCulture), 8)
        Assert.Equal(salt, Double.Parse(shown(2), Globalization.CultureInfo.InvariantCulture), 8)
        Assert.Equal("0.1", shown(3))
        Assert.Equal("10000/15000", ionsShown)
    End Sub

    ''' <summary>Adds 20 mass % methanol in the water phase from Tools > Inhibitor Calculator; look
    ''' sees the calculator before that.</summary>
    Private Function AddMethanol(Optional look As Action(Of Global.MFWin.frmInhibitorCalc) = Nothing) As List(Of String)
        ' look runs before anything is entered, so it sees the calculator as it opened. The
        ' calculator's messages are returned to the caller.
        Return RunDialogs(Sub() Harness.Click("mnuToolsInhibitorCalc_Click", Main.mnuToolsInhibitorCalc),
            Sub(fm)
                If TypeOf fm Is Global.MFWin.frmInhibitorCalc Then
                    Dim f = DirectCast(fm, Global.MFWin.frmInhibitorCalc)
                    If look IsNot Nothing Then look(f)
                    f.optBasis(1).Checked = True
                    f.txtInhibitorValue(1).Text = "20"
                    Press(f.cmdAdd)
                    Press(f.cmdClose)
                Else
                    Press(DirectCast(fm, Global.MFWin.frmInhibitorOutput).CmdClose)
                End If
            End Sub)
    End Function

    <Fact>
    Public Sub InhibitorNeedsWater()
        NewFluid("METHANE", "WATER")
        Harness.Engine("inputunit amounts ""mol"";")
        ' Water, component 2, is set to zero, so the calculator has no water to add the inhibitor
        ' to.
        Harness.Engine("amounts 1 0.9 2 0;")
        MFGetInputConditions()
        Dim msgs = AddMethanol()
        ' Refused before anything is defined.
        Assert.Equal({MULTIFLASH & ": No water is present - cannot add inhibitors."}, msgs.ToArray())
        ' Besides the message, the components list shows that no methanol was added.
        Assert.DoesNotContain("METHANOL", Harness.Engine("show components;"))
    End Sub

    <Fact>
    Public Sub InhibitorUsesTheBankShown()
        WaterFluid()
        ' With the first data bank not licensed, the calculator shows (and must use) the second.
        Forms.frmInhibitorCalc = Nothing
        DBankEnabled(1) = False
        Dim shown As String = Nothing
        Try
            AddMethanol(Sub(f) shown = f.cboDataBank.Text)
        Finally
            DBankEnabled(1) = True
            Forms.frmInhibitorCalc = Nothing
        End Try
        ' The bank the calculator displays must also be the one the engine loaded pure data from.
        Assert.Equal(DBankDescription(2), shown)
        Assert.Contains(DBank(2), Harness.Engine("show puredata;"))
    End Sub

    <Fact>
    Public Sub InhibitorJoinsAnActiveStreamTypeWhoseComponentsAndPDsHaveAliases()
        ' The calculator adds METHANOL to the active stream type, which it reads back and sends
        ' again: its last component and last PD have an alias, and LIQUID1 (between two aliased
        ' PDs) has none.
        WaterFluid()
        Harness.DefineModels()
        Dim st As Integer
        ' st receives the engine's status, 0 for success. "&" joins a name to its alias; LIQUID1
        ' has no alias and sits between two aliased descriptors.
        Harness.Engine("streamtype ST1 components ""METHANE""&""C1"" ""WATER""&""H2O""; PDs ""GAS""&""G"" ""LIQUID1"" ""WATER""&""AQ"";;", st)
        Assert.Equal(0, st)
        Harness.Engine("set streamtype ST1;", st)
        Assert.Equal(0, st)
        ' No message boxes, so the stream type was sent again and accepted.
        Assert.Empty(AddMethanol())
        ' Every component and PD keeps its alias, and METHANOL joins the components.
        Assert.Equal("COMPONENTS:" & vbCrLf & "METHANE" & vbCrLf & "ALIAS C1" & vbCrLf & "WATER" & vbCrLf & "ALIAS H2O" & vbCrLf &
                     "METHANOL" & vbCrLf & "PHASE DESCRIPTORS:" & vbCrLf & "GAS" & vbCrLf & "ALIAS G" & vbCrLf &
                     "LIQUID1" & vbCrLf & "WATER" & vbCrLf & "ALIAS AQ" & vbCrLf, Harness.Engine("show streamtype ST1;"))
        ' The stream type that was set before is still the active one after the calculator resent
        ' it.
        Assert.StartsWith("ST1", Harness.Engine("show setstreamtype;"))
        Assert.Contains("METHANOL", Harness.Engine("show components;"))
    End Sub

    ' ---------------------------------------------------------------- J26: frmPureCompData, frmCompData

    Private Function RowOf(sheet As FarPoint.Win.Spread.SheetView, name As String) As Integer
        ' Linear search of column 0 for an exact match. It returns -1 when the name is absent.
        For r = 0 To sheet.RowCount - 1
            If sheet.GetText(r, 0) = name Then Return r
        Next
        Return -1
    End Function

    ''' <summary>Tools > Pure Component Data; each Edit opens frmCompData, handed to the next of edits.</summary>
    Private Function PureData(work As Action(Of Global.MFWin.frmPureCompData), ParamArray edits() As Action(Of Global.MFWin.frmCompData)) As List(Of String)
        ' Each frmCompData that appears takes the next action in order. One Edit too many empties
        ' the queue, and Dequeue throws, failing the test. An unused action is left in the queue
        ' without being checked.
        Dim queue As New Queue(Of Action(Of Global.MFWin.frmCompData))(edits)
        Return RunDialogs(Sub() Harness.Click("mnuToolsPureData_Click", Main.mnuToolsPureData),
            Sub(fm)
                If TypeOf fm Is Global.MFWin.frmCompData Then
                    queue.Dequeue()(DirectCast(fm, Global.MFWin.frmCompData))

                Else
                    Dim f = DirectCast(fm, Global.MFWin.frmPureCompData)
                    work(f)
                    Press(f.cmdClose)
                End If
            End Sub)
    End Function

    <Fact>
    Public Sub PureComponentDataIsShownEditedAndRenamed()
        NewFluid("METHANE", "WATER")
        Dim before = Harness.OutputText()
        Dim msgs = PureData(
            Sub(f)
                f.lstComponents.SelectedIndex = 0
                f.lstProperties.SelectedIndex = 0
                ' Writes METHANE's constants to the output pane before any edit, which gives the
                ' first "show components" line checked below.
                Press(f.cmdWriteToOutput)
                ' Edits with properties 0, 2, 15 and 16, then 0 again. They match the five editor
                ' actions below in that order.
                Press(f.cmdEdit)
                f.lstProperties.SelectedIndex = 2
                Press(f.cmdEdit)
                f.lstProperties.SelectedIndex = 15
                Press(f.cmdEdit)
                f.lstProperties.SelectedIndex = 16
                Press(f.cmdEdit)
                ' Each edit refills the property list, back on Constants.
                Assert.Equal(0, f.lstProperties.SelectedIndex)
                f.lstProperties.SelectedIndex = 16
                Press(f.cmdWriteToOutput)
                f.lstProperties.SelectedIndex = 0
                Press(f.cmdEdit)
                ' The list shows the new name.
                Assert.Equal("GAS1", f.lstComponents.Items(0))
            End Sub,
            Sub(d)
                ' Constants: a new critical temperature.
                Dim r = RowOf(d.fpsConstants.ActiveSheet, "TCRIT")
                d.fpsConstants.ActiveSheet.SetText(r, 1, "191.5")
                Press(d.cmdOK)
            End Sub,
            Sub(d)
                ' Vapour pressure: equation 2 has three coefficients, then Tmin and Tmax.
                Assert.Equal("PSAT", d.lblPropertyCode.Text)
                d.txtEquationNo.Text = "2"
                ' The coefficient grid is resized from the equation number as soon as it is typed:
                ' three rows for equation 2.
                Assert.Equal(3, d.fpsCoefficients.ActiveSheet.RowCount)
                For i = 0 To 2
                    d.fpsCoefficients.ActiveSheet.SetText(i, 0, CStr(i + 1) & ".5")
                Next
                d.txtTmin.Text = "100"
                d.txtTmax.Text = "190"
                Press(d.cmdOK)
            End Sub,
            Sub(d)
                TypeCell(d.fpsUnifac, 0, 0, "CH4")
                TypeCell(d.fpsUnifac, 0, 1, "1")
                Press(d.cmdOK)
            End Sub,
            Sub(d)
                TypeCell(d.fpsSaftBF, 0, 0, "SEG1")
                TypeCell(d.fpsSaftBF, 0, 1, "0.5")
                Press(d.cmdOK)
            End Sub,
            Sub(d)
                ' The editor reopens on the TCRIT value from the first edit, which shows it was
                ' stored before the rename.
                Assert.Equal("191.5", d.fpsConstants.ActiveSheet.GetText(RowOf(d.fpsConstants.ActiveSheet, "TCRIT"), 1))
                d.txtComponentName.Text = "GAS1"
                Press(d.cmdOK)
            End Sub)
        Assert.Empty(msgs)
        Dim shown = NewOutput(before)
        Assert.Contains("show components ""METHANE"" data ;", shown)
        Assert.Contains("TCRIT", shown)
        Assert.Contains("show components ""METHANE"" data SAFTBOND;", shown)
        Assert.Contains("SEG1", shown)
        Assert.Contains("GAS1", Harness.Engine("show components;"))
        Assert.Contains("191.5", Harness.Engine("show components ""GAS1"" data TCRIT;"))
        ' Four fields a line: Tmin and Tmax follow on the next.
        Dim psat = String.Join(" ", Split(Harness.Engine("show components ""GAS1"" data PSAT;"), vbCrLf).Skip(1).Take(2))
        Assert.Equal({"PSAT", "2", "1.5", "2.5", "3.5", "100", "190"}, psat.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
        Assert.Contains("CH4", Harness.Engine("show components ""GAS1"" data UNIFAC;"))
    End Sub

    <Fact>
    Public Sub PureComponentEditorRejectsABadEquationAndAnEmptyName()
        NewFluid("METHANE")
        Dim msgs = PureData(
            Sub(f)
                f.lstProperties.SelectedIndex = 2
                Press(f.cmdEdit)
            End Sub,
            Sub(d)
                ' An equation number the editor does not know leaves no coefficient rows, and OK
                ' is refused with the first message.
                d.txtEquationNo.Text = "9"
                Assert.Equal(0, d.fpsCoefficients.ActiveSheet.RowCount)
                d.txtComponentName.Text = ""
                ' With the equation refused, the same OK next reports the empty name; Cancel then
                ' closes without changes.
                Press(d.cmdOK)
                Press(d.cmdCancel)
            End Sub)
        Assert.Equal({MULTIFLASH & ": Invalid equation number", MULTIFLASH & ": Component name is not specified."}, msgs.ToArray())
        ' METHANE is still there, so neither refused OK renamed or removed it.
        Assert.Contains("METHANE", Harness.Engine("show components;"))
    End Sub

    <Fact>
    Public Sub RenameAndConstantInOneOk()
        NewFluid("METHANE", "WATER")
        Dim msgs = PureData(
            Sub(f)
                f.lstComponents.SelectedIndex = 0
                f.lstProperties.SelectedIndex = 0
                Press(f.cmdEdit)
            End Sub,
            Sub(d)
                d.fpsConstants.ActiveSheet.SetText(RowOf(d.fpsConstants.ActiveSheet, "TCRIT"), 1, "191.5")
                d.txtComponentName.Text = "GAS1"
                Press(d.cmdOK)
            End Sub)
        Assert.Empty(msgs)
        ' The constant reaches the renamed component.
        Assert.Contains("191.5", Harness.Engine("show components ""GAS1"" data TCRIT;"))
    End Sub

    ' ---------------------------------------------------------------- J27: frmBIPData, frmBIPSets

    <Fact>
    Public Sub BipSetsAreListedWrittenAndEdited()
        NewFluid("METHANE", "WATER")
        ' The EOS model batch as the Models form sends it.
        For Each c In {"bipdata oilandgas infobips;", "bipset RKSABIP 1;", "model Mrksa rksa psat lden * RKSABIP;"}
            Harness.Engine(c)
        Next
        Dim before = Harness.OutputText()
        Dim listed As String = Nothing, reopened As String = Nothing
        Dim msgs = RunDialogs(Sub() Harness.Click("mnuToolsShowBIPs_Click", Main.mnuToolsShowBIPs),
            Sub(fm)
                If TypeOf fm Is Global.MFWin.frmBIPData Then
                    Dim f = DirectCast(fm, Global.MFWin.frmBIPData)
                    ' Lists every BIP set name the form shows, joined by commas.
                    listed = String.Join(",", f.lstBIPsets.Items.Cast(Of Object)())
                    ' Edit with no set chosen is refused.
                    f.lstBIPsets.SelectedIndex = -1
                    Press(f.cmdEdit)
                    f.lstBIPsets.SelectedIndex = 0
                    Press(f.cmdWriteToOutput)
                    ' Edit is pressed twice. The first opens the editor to change values; the
                    ' second reopens it to read them back.
                    Press(f.cmdEdit)
                    Press(f.cmdEdit)
                    Press(f.cmdClose)
                ElseIf reopened Is Nothing Then
                    ' The editor: the METHANE-WATER values (component 1's constant and linear rows, component 2's column).
                    Dim e = DirectCast(fm, Global.MFWin.frmBIPSets)
                    ' Row 0 is METHANE's constant row and row 1 its linear row; column 3 is WATER.
                    TypeCell(e.fpsBIPSData, 0, 3, "0.02")
                    TypeCell(e.fpsBIPSData, 1, 3, "0.05")
                    reopened = ""
                    Press(e.cmdOK)
                Else
                    ' Reopened: each value in its own row.
                    Dim e = DirectCast(fm, Global.MFWin.frmBIPSets)
                    reopened = e.fpsBIPSData.ActiveSheet.GetText(0, 3) & "," & e.fpsBIPSData.ActiveSheet.GetText(1, 3)
                    Press(e.cmdCancel)
                End If
            End Sub)
        Assert.Equal({MULTIFLASH & ": You must select a BIP dataset first before you can display the BIP values."}, msgs.ToArray())
        ' The set list must hold only RKSABIP, and the main window must be enabled again once the
        ' BIP form has closed.
        Assert.True("RKSABIP" = listed AndAlso Main.Enabled)
        ' The editor shows the values as the engine returns them, without a leading zero.
        Assert.Equal(".02,.05", reopened)
        Dim shown = NewOutput(before)
        Assert.Contains("show bipset RKSABIP;", shown)
        Assert.Contains("TEMPERATURE FUNCTION: EOS", shown)
        ' OK sends the whole set in linear form, with both METHANE-WATER terms.
        Assert.Contains("bipset RKSABIP 1 linear eos none 1 2 .02 .05;", Harness.Engine("show problem;"))
    End Sub

    <Fact>
    Public Sub BipSetsNeedASet()
        NewFluid("METHANE", "WATER")
        ' Whatever form opens is hidden at once; with no BIP sets, only the message matters.
        Dim msgs = RunDialogs(Sub() Harness.Click("mnuToolsShowBIPs_Click", Main.mnuToolsShowBIPs), Sub(fm) fm.Hide())
        Assert.Equal({MULTIFLASH & ": There are currently no BIP datasets to display."}, msgs.ToArray())
    End Sub

    ''' <summary>Opens the editor on the only BIP set of a METHANE + WATER fluid (Tools > BIPs, Edit) and
    ''' runs edit in it; the Units dialog is cancelled.</summary>
    Private Function EditBipSet(bipset As String, edit As Action(Of Global.MFWin.frmBIPSets)) As List(Of String)
        ' Each call starts a fresh METHANE + WATER fluid, so the only set is the one bipset
        ' defines.
        NewFluid("METHANE", "WATER")
        Harness.Engine(bipset)
        Return RunDialogs(Sub() Harness.Click("mnuToolsShowBIPs_Click", Main.mnuToolsShowBIPs),
            Sub(fm)
                If TypeOf fm Is Global.MFWin.frmBIPData Then
                    Dim f = DirectCast(fm, Global.MFWin.frmBIPData)
                    f.lstBIPsets.SelectedIndex = 0
                    Press(f.cmdEdit)
                    Press(f.cmdClose)
                ElseIf TypeOf fm Is Global.MFWin.frmBIPUnits Then
                    ' The Units dialog is cancelled whenever it appears, so edit does not have to
                    ' deal with it.
                    Press(DirectCast(fm, Global.MFWin.frmBIPUnits).CmdCancel)
                Else
                    edit(DirectCast(fm, Global.MFWin.frmBIPSets))
                End If
            End Sub)
    End Function

    <Fact>
    Public Sub BipUnitsGiveTheEditorBack()
        ' The Units dialog hides itself: the editor takes input again, and a value typed before Units
        ' stays in it and is sent on OK.
        Dim msgs = EditBipSet("bipset NRTLBIP 1 activity;",
            Sub(e)
                ' The value is typed before Units is pressed, so the check after Units shows the
                ' value survived it.
                TypeCell(e.fpsBIPSData, 0, 3, "300")
                Press(e.CmdUnits)
                Assert.Equal("300", e.fpsBIPSData.ActiveSheet.GetText(0, 3))
                Press(e.cmdOK)
            End Sub)
        Assert.Empty(msgs)
        Assert.True(Main.Enabled)
        ' OK sends the typed value as the METHANE-WATER term of the set.
        Assert.Contains(" 1 2 300;", Harness.Engine("show problem;"))
    End Sub

    <Fact>
    Public Sub BipSetAfterARelatorSetIsTheOneShown()
        NewFluid("METHANE", "WATER")
        ' The relator set is defined first, so a list that took the first set would pick ELECBIP.
        For Each c In {"bipset ELECBIP 1;", "bipset RKSABIP 1;"}
            Harness.Engine(c)
        Next
        Dim before = Harness.OutputText()
        Dim listed As String = Nothing
        Dim msgs = RunDialogs(Sub() Harness.Click("mnuToolsShowBIPs_Click", Main.mnuToolsShowBIPs),
            Sub(fm)
                Dim f = DirectCast(fm, Global.MFWin.frmBIPData)
                listed = String.Join(",", f.lstBIPsets.Items.Cast(Of Object)())
                f.lstBIPsets.SelectedIndex = 0
                Press(f.cmdWriteToOutput)
                Press(f.cmdClose)
            End Sub)
        Assert.Empty(msgs)
        ' The relator set is left out of the list; Write acts on the set picked.
        Assert.Equal("RKSABIP", listed)
        Dim shown = NewOutput(before)
        Assert.Contains("show bipset RKSABIP;", shown)
        Assert.DoesNotContain("show bipset ELECBIP;", shown)
    End Sub

    <Fact>
    Public Sub OnlyRelatorBipSetsGiveAnEmptyList()
        NewFluid("METHANE", "WATER")
        ' This fluid has only a relator set, and no set that the form lists.
        Harness.Engine("bipset ELECBIP 1;")
        Dim listed As String = Nothing
        Dim msgs = RunDialogs(Sub() Harness.Click("mnuToolsShowBIPs_Click", Main.mnuToolsShowBIPs),
            Sub(fm)
                Dim f = DirectCast(fm, Global.MFWin.frmBIPData)
                listed = String.Join(",", f.lstBIPsets.Items.Cast(Of Object)())
                Press(f.cmdClose)
            End Sub)
        Assert.Empty(msgs)
        ' An empty list opens without the "no BIP datasets" message, and the main window is
        ' enabled again once the form has closed.
        Assert.Equal("", listed)
        Assert.True(Main.Enabled)
    End Sub

    <Fact>
    Public Sub ClearedLinearBipTermIsSent()
        ' METHANE's linear row, WATER's column.
        Dim msgs = EditBipSet("bipset RKSABIP 1 linear eos none 1 2 .02 .05;",
            Sub(e)
                ' Clearing the linear term's cell makes OK send "*" in its place, while the
                ' constant term is unchanged.
                TypeCell(e.fpsBIPSData, 1, 3, "")
                Press(e.cmdOK)
            End Sub)
        Assert.Empty(msgs)
        Assert.Contains("bipset RKSABIP 1 linear eos none 1 2 .02 *;", Harness.Engine("show problem;"))
    End Sub

    <Fact>
    Public Sub NonNumericReciprocalBipIsNoCrash()
        ' METHANE's Reciprocal row, WATER's column; the mirror is WATER's Reciprocal row.
        Dim mirrored As String = Nothing
        Dim msgs = EditBipSet("bipset GTBIP 1 quadratic gergt none 1 2 1 1 1;",
            Sub(e)
                ' Row 2 is METHANE's reciprocal row; the mirror cell is row 5, column 2. Typing a
                ' non-number must neither throw nor copy anything into the mirror, which stays
                ' empty.
                TypeCell(e.fpsBIPSData, 2, 3, "x")
                mirrored = e.fpsBIPSData.ActiveSheet.GetText(5, 2)
                Press(e.cmdCancel)
            End Sub)
        Assert.Empty(msgs)
        Assert.Equal("", mirrored)
    End Sub

End Class
