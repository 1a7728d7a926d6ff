Imports MFWin.MFWin

''' <summary>
''' Jobs J13-J15, J19-J21, J29 and J30: the fluid definition dialogs (components, petroleum
''' fractions, freeze-out, stream types, units), starting values, the command line window and the
''' Tools > Show listings, each run from its menu item or toolbar button behind the licence.
''' </summary>
Public Class FluidDefinitionTests
    Private Function CompositionNames() As String
        Dim sheet = Main.fpsComposition.ActiveSheet
        Dim names As New List(Of String)
        For r = 0 To sheet.RowCount - 1
            names.Add(sheet.GetText(r, 0))
        Next
        Return String.Join(",", names)
    End Function

    ''' <summary>
    ''' Drives one Select Components session through each search kind and edit button, then checks
    ''' the dialog's list, the component count and the main grid against a worked trace. METHANE is
    ''' added, then PROPANE, giving METHANE,PROPANE. ETHANE is inserted before index 1, giving
    ''' METHANE,ETHANE,PROPANE. N-BUTANE replaces index 0, giving N-BUTANE,ETHANE,PROPANE. Deleting
    ''' index 1 leaves N-BUTANE,PROPANE.
    ''' </summary>
    <Fact>
    Public Sub SelectComponentsSearchesByEachKindAndEditsTheList()
        NewFluid()
        ' Snapshots taken inside the handler, read by the asserts after the dialog closes: 0 is
        ' the synonym hits, 1 the substring hits, 2 the final selected list.
        Dim shown As New List(Of String)
        ' The first lambda opens the dialog and the second is handed each form it shows. The
        ' returned list holds the message texts raised meanwhile; the asserts read it as text.
        Dim msgs = RunDialogs(Sub() Harness.PressToolbarButton("ID_SelComp"),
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
                ' Formula hits are not preselected as synonym hits are, so the first hit is chosen
                ' by hand before Insert.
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
        ' No message may appear during a run of valid edits; any warning means a search or edit
        ' failed.
        Assert.Empty(msgs)
        Assert.Equal("PROPANE,C3", shown(0))
        Assert.Contains("ISOBUTANE", shown(1))
        Assert.Contains("N-BUTANE", shown(1))
        Assert.Equal("N-BUTANE,PROPANE", shown(2))
        ' The engine-side count must follow the dialog list after Close, so two components remain,
        ' not the four that were added.
        Assert.Equal(2, ncurrcomp)
        Assert.Equal("N-BUTANE,PROPANE", CompositionNames())
    End Sub

    ''' <summary>
    ''' Triggers each refusal once and checks the four messages in the order they occur. The message
    ''' list is also the only effect: the composition stays METHANE alone.
    ''' </summary>
    <Fact>
    Public Sub SelectComponentsReportsUnknownAndRepeatedNames()
        NewFluid("METHANE")
        Dim msgs = RunDialogs(Sub() Harness.Click("mnuSelectComp_Click", Main.mnuSelectComp),
            Sub(fm)
                Dim f = DirectCast(fm, Global.MFWin.frmSelectComp)
                ' An empty name is refused before any databank lookup and gives message 0.
                f.txtEnterName.Text = ""
                f.cmdAdd.PerformClick()
                f.txtEnterName.Text = "UNOBTAINIUM"
                f.cmdAdd.PerformClick()
                f.txtEnterName.Text = "METHANE"
                ' METHANE is already loaded by NewFluid, so adding it again is the duplicate case,
                ' message 2.
                f.cmdAdd.PerformClick()
                ' With nothing selected in the right-hand list, Insert has no position to use and
                ' gives message 3.
                f.lstCompsSelected.ClearSelected()
                f.cmdInsert.PerformClick()
                f.cmdClose.PerformClick()
            End Sub)
        Assert.Equal(4, msgs.Count)
        Assert.Contains("You must enter a name to search for", msgs(0))
        Assert.Contains("Cannot find a compound with name 'UNOBTAINIUM' in the databank.", msgs(1))
        Assert.Contains("'METHANE' has already been entered in the component list.", msgs(2))
        Assert.Contains("You must select a component in the " & MULTIFLASH & " list.", msgs(3))
        Assert.Equal("METHANE", CompositionNames())
    End Sub

    ''' <summary>
    ''' With the GERG option chosen, each component the dialog adds that the model cannot handle
    ''' raises an ion warning. The test answers it Cancel and checks that the ion is taken out both
    ''' on Add and on Replace. It also checks that the replaced METHANE stays removed and nothing
    ''' else is asked.
    ''' </summary>
    <Fact>
    Public Sub CancelledIonIsTakenOutAndNotAskedAbout()
        NewFluid("METHANE", "WATER")
        ' GERG chosen on the models form: Select Components asks to remove each component it adds
        ' that GERG cannot model.
        Dim models = Forms.frmModels
        ' frmModels is shared by every test, so the five option states are saved here and restored
        ' in the Finally block, even when an assert or dialog throws.
        Dim was = Enumerable.Range(0, 5).Select(Function(i) models.optCSMA(CShort(i)).Checked).ToArray()
        models.optCSMA(0).Checked = True
        Dim listed As New List(Of String)
        Dim msgs As List(Of String)
        Try
            ' The ion warning (no model for ions) is answered Cancel, so the ion is taken out again.
            msgs = WithDialogs(Sub() Harness.Click("mnuSelectComp_Click", Main.mnuSelectComp),
                Function(fm)
                    Dim f = DirectCast(fm, Global.MFWin.frmSelectComp)
                    f.txtEnterName.Text = "SODIUM ION"
                    f.cmdAdd.PerformClick()
                    ' The list and ncomp are recorded together so a mismatch between the dialog
                    ' and the engine shows. After the cancelled Add this is expected to be
                    ' "METHANE,WATER 2".
                    listed.Add(String.Join(",", f.lstCompsSelected.Items.Cast(Of String)()) & " " & ncomp)
                    ' Replacing METHANE: the cancelled ion had overwritten it in the engine.
                    f.lstCompsSelected.SelectedIndex = 0
                    ' txtEnterName still holds SODIUM ION, so Replace tries the ion again over
                    ' METHANE. Cancel then leaves "WATER 1": METHANE is gone and no ion is added.
                    f.cmdReplace.PerformClick()
                    listed.Add(String.Join(",", f.lstCompsSelected.Items.Cast(Of String)()) & " " & ncomp)
                    f.cmdClose.PerformClick()
                    Return True
                End Function,
                Function(text) If(text.Contains("adding an ion"), DialogResult.Cancel, DialogResult.OK))
        Finally
            For i As Short = 0 To 4
                models.optCSMA(i).Checked = was(i)
            Next
        End Try
        ' Exactly two messages are expected, one ion warning per attempt, with no follow-up
        ' question about the removed ion.
        Assert.Equal(2, msgs.Count)
        Assert.All(msgs, Sub(m) Assert.Contains("You are adding an ion", m))
        Assert.Equal({"METHANE,WATER 2", "WATER 1"}, listed.ToArray())
        Dim comps = Harness.Engine("show components;")
        Assert.DoesNotContain("METHANE", comps)
        Assert.DoesNotContain("SODIUM", comps)
        Assert.Contains("WATER", comps)
        Assert.Equal("WATER", CompositionNames())
    End Sub

    ''' <summary>
    ''' Reads one numeric property of a component from the engine's data listing. It takes the first
    ''' line that starts with the property name and a space, then applies Val to the 12 characters
    ''' from column 25. First throws if no such line exists. Val gives 0 when the field does not
    ''' start with a number.
    ''' </summary>
    Private Function ComponentData(name As String, prop As String) As Double
        Dim reply = Harness.Engine("show components """ & name & """ data;")
        Dim line = Split(reply, vbCrLf).First(Function(l) l.StartsWith(prop & " "))
        Return Val(Mid(line, 25, 12))
    End Function

    ''' <summary>
    ''' Adds fractions through the fractions form opened from Select Components. The form is given
    ''' one good row (PC7) and one row with a non-numeric MW (PC8). The bad row is dropped and PC7's
    ''' MW is amended before OK. The test checks that only PC7 reaches the engine, with MW 110 and
    ''' the original SG 0.72.
    ''' </summary>
    <Fact>
    Public Sub PetroleumFractionsAreInsertedAndAmendedFromSelectComponents()
        NewFluid("METHANE")
        Dim before = Harness.OutputText()
        Dim listed As String = ""
        Dim estimate As String = ""
        Dim warned As String = ""
        Dim msgs = RunDialogs(Sub() Harness.Click("mnuSelectComp_Click", Main.mnuSelectComp),
            Sub(fm)
                ' Two forms reach this handler: frmSelectComp first, and frmPFInput while
                ' cmdAddRemovePF's click is still running. The Else branch therefore finishes
                ' before the Assert after the click.
                If TypeOf fm Is Global.MFWin.frmSelectComp Then
                    Dim f = DirectCast(fm, Global.MFWin.frmSelectComp)
                    f.cmdAddRemovePF.PerformClick()
                    ' The fractions form hid itself: Select Components takes input again.
                    Assert.True(f.Enabled)
                    listed = String.Join(",", f.lstCompsSelected.Items.Cast(Of String)())
                    f.cmdClose.PerformClick()
                Else
                    Dim p = DirectCast(fm, Global.MFWin.frmPFInput)
                    ' A new fraction with MW and SG, and a second row with a non-numeric MW.
                    TypeCell(p.fpsStandardProp, 0, 0, "PC7")
                    TypeCell(p.fpsStandardProp, 0, 1, "96")
                    TypeCell(p.fpsStandardProp, 0, 2, "0.72")
                    TypeCell(p.fpsStandardProp, 1, 0, "PC8")
                    TypeCell(p.fpsStandardProp, 1, 1, "abc")
                    ' The output length is marked just before Calc, so warned holds only what Calc
                    ' wrote, including the PC8 numeric-entry warning.
                    Dim mark = Harness.OutputText().Length
                    p.cmdCalc.PerformClick()
                    warned = Harness.OutputText().Substring(mark)
                    ' The grid now shows the engine's estimate, e.g. the critical temperature.
                    estimate = p.fpsStandardProp.ActiveSheet.GetText(0, 4)
                    ' The bad row is emptied (so dropped), PC7's MW amended, then OK.
                    TypeCell(p.fpsStandardProp, 1, 1, "")
                    TypeCell(p.fpsStandardProp, 1, 0, "")
                    TypeCell(p.fpsStandardProp, 0, 1, "110")
                    p.cmdOK.PerformClick()
                End If
            End Sub)
        ' Assert.Single also proves that no other message box appeared in the whole run.
        Assert.Contains("MF has encountered some problems while updating the Petroleum Fraction components.", Assert.Single(msgs))
        Assert.Contains("PC8 - Entry for Molecular Weight value must be numeric .", warned)
        Assert.NotEqual("", estimate)
        Assert.Equal("METHANE,PC7", listed)
        Dim shown = Harness.OutputText().Substring(before.Length)
        Assert.Contains("Result :", shown)
        Assert.Contains("Petroleum Fraction components successfully updated.", shown)
        ' The engine listing shows PC7 as component 2, after METHANE, and PC8 never reached the
        ' engine because its row was emptied before OK.
        Assert.Contains("  2P PC7", Harness.Engine("show components;"))
        Assert.DoesNotContain("PC8", Harness.Engine("show components;"))
        ' 110 comes from the amendment made after Calc, while SG keeps the 0.72 typed at first, so
        ' OK sends edited cells and not Calc's snapshot.
        Assert.Equal(110.0, ComponentData("PC7", "MW"))
        Assert.Equal(0.72, ComponentData("PC7", "SG"))
        Assert.Equal("METHANE,PC7", CompositionNames())
    End Sub

    <Fact>
    Public Sub UseStartingValuesTogglesTheEngineSetting()
        ' Each click of the menu item flips its check mark and sends the matching set command. The
        ' engine's own "show startvalues" reply confirms the state after each click.
        NewFluid("METHANE")
        Dim before = Harness.OutputText().Length
        Harness.Click("mnuSelectUseStart_Click", Main.mnuSelectUseStart)
        Assert.True(Main.mnuSelectUseStart.Checked)
        Assert.Contains("set startvalues;", Harness.OutputText().Substring(before))
        Assert.StartsWith("STARTVALUES", Harness.Engine("show startvalues;"))
        Harness.Click("mnuSelectUseStart_Click", Main.mnuSelectUseStart)
        Assert.False(Main.mnuSelectUseStart.Checked)
        ' before is taken once, so this substring holds both commands. Contains still singles out
        ' the second one.
        Assert.Contains("set nostartvalues;", Harness.OutputText().Substring(before))
        Assert.StartsWith("NOSTARTVALUES", Harness.Engine("show startvalues;"))
    End Sub

    <Fact>
    Public Sub CommandLineSendsAnyCommandAndShowsTheReply()
        NewFluid("METHANE")
        Dim before = Harness.OutputText().Length
        Harness.Click("mnuToolsCommand_Click", Main.mnuToolsCommand)
        Dim f = Forms.frmCmdLine
        Assert.True(f.Visible)
        ' Inserting at position 2 after METHANE makes ETHANE component 2, which the count and
        ' CompName(2) asserts below check.
        f.txtCmdLine.Text = "components insert 2 ""ETHANE"""
        f.cmdSend.PerformClick()
        ' A mistyped command: the engine's error block is shown in the output window.
        f.txtCmdLine.Text = "flurble"
        f.cmdSend.PerformClick()
        f.cmdClose.PerformClick()
        Assert.False(f.Visible)
        Dim shown = Harness.OutputText().Substring(before)
        Assert.Contains("Command line: components insert 2 ""ETHANE"";", shown)
        Assert.Contains("Command line: flurble;", shown)
        Assert.Contains("*** ERROR", shown)
        Assert.Equal(2, ncomp)
        Assert.Equal("ETHANE", CompName(2))
    End Sub

    <Fact>
    Public Sub ShowListingsWriteTheEngineStateToTheOutputWindow()
        Harness.DefineFluid({"METHANE", "WATER"}, {"1", "1"}, "300", "10")
        Harness.DefineModels()
        Harness.Engine("title ""Listing fluid"";")
        ' Menu index mapped to a text its listing must contain. Index 7 expects the title set just
        ' above rather than a fixed heading.
        Dim expected As New Dictionary(Of Short, String) From {
            {1, "BINARY DATA TYPE"}, {5, "NO. OF MODELS"}, {6, "NO. OF PHASE DESCRIPTORS"},
            {7, "Listing fluid"}, {8, "PURE FLUID DATA TYPE"}, {11, "NO. OF STREAM TYPES"}}
        For Each kv In expected
            Dim before = Harness.OutputText().Length
            ' The handler is called directly with the indexed menu item as sender, since one
            ' handler serves every Show item and picks the listing from the sender.
            Dim msgs = Harness.WithDialogs(Sub() Main.mnuToolsShowItems_Click(Main.mnuToolsShowItems(kv.Key), EventArgs.Empty))
            Assert.Empty(msgs)
            Assert.Contains(kv.Value, Harness.OutputText().Substring(before))
        Next
        ' Show > Results lists the results of the last calculation: a PT flash's phase fractions.
        Dim beforeF = Harness.OutputText().Length
        Assert.Empty(Harness.WithDialogs(Sub() Harness.PressToolbarButton("PTFlash")))
        ' The phase-fraction line written by the PT flash becomes the expected text for Show >
        ' Results; First throws if the flash wrote no such line.
        Dim fractions = Harness.OutputText().Substring(beforeF).Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).First(Function(l) l.StartsWith("Phase fraction"))
        Dim beforeR = Harness.OutputText().Length
        Assert.Empty(Harness.WithDialogs(Sub() Main.mnuToolsShowItems_Click(Main.mnuToolsShowItems(10), EventArgs.Empty)))
        Assert.Contains(fractions, Harness.OutputText().Substring(beforeR))
    End Sub

    ''' <summary>A button's Click as the button raises it, whether or not its form is on screen.</summary>
    Private Sub Click(form As Form, button As String)
        ' The control is fetched as a public or non-public instance property by name, so any
        ' designer control of any form can be reached from a string.
        Dim b = form.GetType().GetProperty(button, Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form)
        ' Invoking the protected OnClick raises Click directly. Button.PerformClick does nothing
        ' when the button cannot be selected, for example when its form is not shown.
        GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(b, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub SessionUnitsAreChosenFromEveryUnitsStart()
        NewFluid("METHANE", "WATER")
        ' Select > Units, the toolbar button, and the Units button of each form that has one; the
        ' data editor and the experimental-points form are reached through the forms that open them
        ' (the lists of the pure component form filled as its Load does).
        Dim starts As New Dictionary(Of String, Action) From {
            {"menu", Sub() Harness.Click("mnuSelectUnits_Click", Main.mnuSelectUnits)},
            {"toolbar", Sub() Harness.PressToolbarButton("UnitCh")},
            {"frmCompData", Sub()
                                ' FormActivate_Routine fills the pure component form's lists as
                                ' its Load would, so its Edit button has data to open the editor
                                ' with.
                                Harness.CallPrivate(Forms.frmPureCompData, "FormActivate_Routine")
                                Click(Forms.frmPureCompData, "cmdEdit")
                            End Sub},
            {"frmAddExpGraphData", Sub() Click(Forms.frmAsphaltenePrecipitationCurve, "cmdAddData")}}
        ' Each entry is "form property on Forms.button property", split at the dot below.
        For Each b In {"frmAsphaltenePrecipitationCurve.cmdAsphalteneUnits", "frmBlendFluids.cmdUnits", "frmLiqdropoutCurve.cmdLiquidDrpUnits",
                       "frmMatchAsphaltene.cmdUnits", "frmMatchBubble.cmdUnits", "frmMatchDensityVolume.cmdUnits", "frmMatchDew.cmdUnits",
                       "frmMatchOther.cmdUnits", "frmMatchViscosity.cmdUnits", "frmMatchWax.cmdUnits", "frmOLGA.CmdUnit", "frmPFInput.cmdUnits",
                       "frmPhaseEnvelope.cmdUnits", "frmPipesim.CmdUnit", "frmSelectComp.CmdUnit", "frmTolCalc.cmdUnit",
                       "frmWaxPrecipitationCurve.cmdWaxUnits", "frmInhibitorCalc.cmdUnits"}
            Dim part = b.Split("."c)
            ' part is declared inside the loop body, so each lambda captures its own pair.
            ' CallByName fetches the form from Forms by name at the time the start runs.
            starts.Add(part(0), Sub() Click(CType(CallByName(Forms, part(0), CallType.Get), Form), part(1)))
        Next
        ' Starts alternate British and metric (menu degF, toolbar degC, and so on). Each start
        ' must change the temperature unit, so one that did not apply its choice would leave the
        ' previous unit and fail the check.
        Dim british = True
        For Each entry In starts
            Dim unit = If(british, "degF", "degC")
            Dim caption As String = ""
            Dim msgs = RunDialogs(entry.Value,
                Sub(fm)
                    ' The preferences form is the target in every case; any other form reaching
                    ' the handler opens it through its own Units button, which calls this handler
                    ' again.
                    If TypeOf fm Is Global.MFWin.frmPreferencesSetup Then
                        Dim f = DirectCast(fm, Global.MFWin.frmPreferencesSetup)
                        caption = f.Text
                        If british Then f.AllBritish.PerformClick() Else f.AllMetric.PerformClick()
                        f.cmdOK.PerformClick()
                    Else
                        ' The data editor or experimental-points form: its own Units button, then its close button.
                        Click(fm, If(TypeOf fm Is Global.MFWin.frmCompData, "CmdUnit", "cmdUnits"))
                        Click(fm, If(TypeOf fm Is Global.MFWin.frmCompData, "cmdCancel", "cmdClose"))
                    End If
                End Sub)
            ' The caption proves the session variant of the units form opened. The key and
            ' messages go into the failure text so the failing start is named.
            Assert.True(caption = "Unit Selection - For Current Session" AndAlso msgs.Count = 0, entry.Key & ": " & caption & " " & String.Join(" | ", msgs))
            ' The choice must reach both InUnit(2) and the condition label on the main form.
            Assert.True(unit = InUnit(2) AndAlso unit = Main.lblCondUnit(0).Text, entry.Key & ": " & InUnit(2) & " " & Main.lblCondUnit(0).Text)
            Dim units = Split(Harness.Engine("show units;"), vbCrLf)
            ' The engine's own setting is read from the TEMPERATURE line of "show units", 12
            ' characters from column 26, trimmed.
            Assert.Equal(unit, Mid(units.First(Function(l) l.StartsWith("TEMPERATURE")), 26, 12).Trim())
            british = Not british
        Next
        ' Clearing afterwards, with any question answered by WithDialogs, keeps the alternated
        ' units from reaching later tests.
        Harness.WithDialogs(Sub() Harness.Click("mnuFileClear_Click", Main.mnuFileClear))
    End Sub

    <Fact>
    Public Sub StreamTypesAreDefinedSelectedAndDeleted()
        NewFluid("METHANE", "WATER")
        ' Selecting with no stream type defined is refused.
        Dim none = Harness.WithDialogs(Sub() Harness.Click("mnuSelectStreamTypesItem_Click", Main.mnuSelectStreamTypesItem(1)))
        Assert.Equal({"Warning: No stream types currently defined."}, none.ToArray())
        ' Define: an RKSA model set on the first tab of the models form (its licence granted as
        ' InitialiseModels would), whose Define Model opens frmDefStreamType; there ST1 takes all
        ' components and ST2 only the ticked METHANE.
        Dim msgs = RunDialogs(Sub() Harness.Click("mnuSelectStreamTypesItem_Click", Main.mnuSelectStreamTypesItem(0)),
            Sub(fm)
                If TypeOf fm Is Global.MFWin.frmModels Then
                    Dim m = DirectCast(fm, Global.MFWin.frmModels)
                    ' The tab's licence flag is granted directly. Flag 1 is paired with tab 0
                    ' here, as flag 8 with tab 7 in the solids test.
                    DirectCast(Harness.GetField(m, "mTabEnabled"), Boolean())(1) = True
                    m.tbsModels.SelectedIndex = 0
                    ' The handler is called directly so the chosen tab's setup runs before its
                    ' controls are set.
                    Harness.CallPrivate(m, "tbsModels_SelectedIndexChanged", m.tbsModels, EventArgs.Empty)
                    m.optEOS(2).Checked = True
                    m.cbxPhases_EOS(0).Checked = True
                    m.cmdModel.PerformClick()
                    m.CmdClose.PerformClick()
                Else
                    Dim d = DirectCast(fm, Global.MFWin.frmDefStreamType)
                    d.txtStreamName.Text = "ST1"
                    d.cmdDefineStreamType.PerformClick()
                    d.txtStreamName.Text = "ST2"
                    ' With this option and only row 0 (METHANE) ticked, ST2 takes METHANE alone,
                    ' as the listing check for ST2 expects.
                    d.optStreamType(0).Checked = True
                    d.fpsComponentsName.ActiveSheet.SetValue(0, 0, True)
                    d.cmdDefineStreamType.PerformClick()
                    d.cmdClose.PerformClick()
                End If
            End Sub)
        Assert.Contains(msgs, Function(m) m.EndsWith("ST1 stream type successfully defined."))
        Assert.Contains(msgs, Function(m) m.EndsWith("ST2 stream type successfully defined."))
        Assert.StartsWith("NO. OF STREAM TYPES        2", Harness.Engine("show streamtypes;"))
        Assert.StartsWith("INCLUDES ALL COMPONENTS", Harness.Engine("show streamtype ST1;"))
        Assert.StartsWith("COMPONENTS:" & vbCrLf & "METHANE" & vbCrLf & "PHASE DESCRIPTORS:", Harness.Engine("show streamtype ST2;"))
        Dim listed As String = ""
        Dim before = Harness.OutputText().Length
        msgs = RunDialogs(Sub() Harness.Click("mnuSelectStreamTypesItem_Click", Main.mnuSelectStreamTypesItem(1)),
            Sub(fm)
                Dim f = DirectCast(fm, Global.MFWin.frmSelStreamType)
                listed = String.Join(",", f.lstStreamTypes.Items.Cast(Of String)())
                f.lstStreamTypes.SelectedItem = "ST2"
                f.cmdSelectStreamType.PerformClick()
                ' Select may already close the form; Close is called only if it is still shown so
                ' the dialog run can end.
                If f.Visible Then f.Close()
            End Sub)
        Assert.Equal("ST1,ST2", listed)
        Assert.Contains("Active stream type: ST2", Harness.OutputText().Substring(before))
        Assert.StartsWith("ST2", Harness.Engine("show setstreamtype;"))
        msgs = RunDialogs(Sub() Harness.Click("mnuSelectStreamTypesItem_Click", Main.mnuSelectStreamTypesItem(2)),
            Sub(fm)
                Dim f = DirectCast(fm, Global.MFWin.frmDelStreamType)
                f.lstStreamTypes.SelectedItem = "ST1"
                f.cmdDeleteStreamType.PerformClick()
                ' If cmdClose still leaves the form shown, Close ends it so RunDialogs can return.
                If f.Visible Then f.cmdClose.PerformClick()
                If f.Visible Then f.Close()
            End Sub)
        Dim types = Harness.Engine("show streamtypes;")
        Assert.StartsWith("NO. OF STREAM TYPES        1", types)
        Assert.DoesNotContain("ST1", types)
    End Sub

    <Fact>
    Public Sub StreamTypeOnCombinedSolidsTabKeysItsAsphaltenePhase()
        NewFluid("METHANE", "N-HEPTANE", "WATER")
        ' Define: hydrate, Coutinho wax and asphaltene phases on the combined solids tab (its licence
        ' granted as InitialiseModels would), then stream type ST1 with all components.
        Dim msgs = RunDialogs(Sub() Harness.Click("mnuSelectStreamTypesItem_Click", Main.mnuSelectStreamTypesItem(0)),
            Sub(fm)
                If TypeOf fm Is Global.MFWin.frmModels Then
                    Dim m = DirectCast(fm, Global.MFWin.frmModels)
                    DirectCast(Harness.GetField(m, "mTabEnabled"), Boolean())(8) = True
                    m.tbsModels.SelectedIndex = 7
                    Harness.CallPrivate(m, "tbsModels_SelectedIndexChanged", m.tbsModels, EventArgs.Empty)
                    m.fraHydWaxAsphaltene.Enabled = True
                    For i As Short = 0 To 9
                        m.cbxPhases_HydWaxAsphaltene(i).Enabled = True
                        ' Every one of the ten phase boxes is enabled so the ticks take effect;
                        ' indexes 0, 1, 3, 4 and 9 are ticked and the rest cleared.
                        m.cbxPhases_HydWaxAsphaltene(i).Checked = {0, 1, 3, 4, 9}.Contains(i)
                    Next
                    m.cmdModel.PerformClick()
                    m.CmdClose.PerformClick()
                Else
                    Dim d = DirectCast(fm, Global.MFWin.frmDefStreamType)
                    d.txtStreamName.Text = "ST1"
                    d.cmdDefineStreamType.PerformClick()
                    d.cmdClose.PerformClick()
                End If
            End Sub)
        Assert.Contains(msgs, Function(m) m.EndsWith("model set successfully defined."))
        Assert.Contains(msgs, Function(m) m.EndsWith("ST1 stream type successfully defined."))
        Assert.Contains("ASPHALTENE", Harness.Engine("show streamtype ST1;"))
    End Sub

    <Fact>
    Public Sub FreezeOutModelIsAddedForTheTickedComponent()
        NewFluid()
        ' With no fluid loaded the menu is refused with one message, before any form opens.
        Dim none = Harness.WithDialogs(Sub() Harness.Click("mnuSelectFreezeout_Click", Main.mnuSelectFreezeout))
        Assert.Equal({MULTIFLASH & ": A freeze out model cannot be loaded unless a component is already loaded"}, none.ToArray())
        NewFluid("METHANE", "WATER")
        Dim st As Integer
        ' st receives the engine's status, and 0 means the commands were accepted. This defines
        ' MRKSA with gas and liquid descriptors, which the freeze-out form offers as a fugacity
        ' model.
        Harness.Engine("model MRKSA rksa psat lden *; pd GAS gas MRKSA; pd LIQUID1 liquid MRKSA;", st)
        Assert.Equal(0, st)
        Dim listed As String = ""
        Dim msgs = RunDialogs(Sub() Harness.Click("mnuSelectFreezeout_Click", Main.mnuSelectFreezeout),
            Sub(fm)
                Dim f = DirectCast(fm, Global.MFWin.frmFreezeOut)
                ' Without a fugacity model chosen the form refuses.
                f.lstFugacityModel.SelectedIndex = -1
                f.cmdAddSets.PerformClick()
                listed = String.Join(",", f.lstFugacityModel.Items.Cast(Of Object)().Select(Function(o) o.ToString()))
                f.lstFugacityModel.SelectedIndex = 0
                Dim sheet = f.fpsComponents.ActiveSheet
                For r = 0 To sheet.RowCount - 1
                    ' Only the WATER row is ticked, so the freeze-out set is made for water alone,
                    ' which the ICE checks below rely on.
                    If sheet.GetText(r, 1) = "WATER" Then sheet.SetValue(r, 0, True)
                Next
                f.cmdAddSets.PerformClick()
                If f.Visible Then f.cmdClose.PerformClick()
                If f.Visible Then f.Close()
            End Sub)
        Assert.Contains(msgs, Function(m) m.Contains("You have not selected a liquid fugacity model."))
        Assert.Contains(msgs, Function(m) m.Contains("Freeze-out model defined for:"))
        ' The form's model list must begin with MRKSA, the model defined through the engine above.
        Assert.StartsWith("MRKSA", listed)
        Assert.Contains("ICE", Harness.Engine("show pd;"))
        Assert.Contains("ICE", Harness.Engine("show models;"))
    End Sub
End Class
