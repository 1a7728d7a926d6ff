Imports System.Drawing
Imports System.Reflection
Imports MFWin.MFWin

''' <summary>
''' Jobs J1-J12 and J52 (notes/jobs.md): start-up behind the licence, problem files, the output
''' window and the main window's own inputs, each run from its menu item, toolbar button, popup or
''' handler on a fluid that the test defines.
''' </summary>
Public Class MainWindowTests
    ''' <summary>Harness.WithDialogs where message boxes get the replies in turn (OK once they run out).</summary>
    Private Shared Function Answering(action As Action, replies() As DialogResult, Optional answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim pending As New Queue(Of DialogResult)(replies)
        Return Harness.WithDialogs(action, answer, Function(text) If(pending.Count > 0, pending.Dequeue(), DialogResult.OK))
    End Function

    ''' <summary>Answers a file dialog (a modal form under Mono) as a user does: picks the file type,
    ''' types the name and presses Open or Save.</summary>
    Private Shared Function FileDialogAnswer(name As String, Optional filterIndex As Integer = -1) As Func(Of Form, Boolean)
        Return Function(fm)
                   If fm.GetType().Name <> "DialogForm" Then Return False
                   Dim boxes = fm.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).ToList()
                   If filterIndex >= 0 Then boxes.First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDownList).SelectedIndex = filterIndex
                   boxes.First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = name
                   Later(fm, Sub() fm.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick())
                   Return True
               End Function
    End Function

    ''' <summary>Runs a user's action on a dialog from the dialog's own message loop, so that the
    ''' boxes it opens are answered in turn.</summary>
    Private Shared Sub Later(fm As Form, action As Action)
        fm.BeginInvoke(New MethodInvoker(Sub() action()))
    End Sub

    ''' <summary>A fresh problem in K, bar and mol with the components inserted as the Select
    ''' Components form inserts them, shown on the main window.</summary>
    Private Shared Sub DefineFluid(ParamArray comps() As String)
        Harness.NewProblem()
        updateModifiedStatus(False, False)
        Harness.InsertComponents(comps)
        Main.UpdateInputDisplayStr()
    End Sub

    ''' <summary>A gas with amounts and conditions typed into the main window.</summary>
    Private Shared Sub DefineGas()
        DefineFluid("METHANE", "ETHANE")
        TypeAmount(0, "0.9")
        TypeAmount(1, "0.1")
        TypeCondition(0, "300")
        TypeCondition(1, "20")
        Dim ok As Boolean
        Main.CheckCond(ok)
        Assert.True(ok)
    End Sub

    ''' <summary>Writes a problem file through the engine as Save does, then starts from an empty problem.</summary>
    Private Shared Function ProblemFile(name As String, title As String) As String
        DefineGas()
        Main.txtFluidComments.Text = title
        Dim ok As Boolean
        Main.CheckCond(ok)
        Dim file = Path.Combine(Harness.WorkDir, name)
        Dim s As Integer
        Harness.Engine("write """ & file & """ problem ;", s)
        Assert.Equal(0, s)
        EmptyProblem()
        Return file
    End Function

    ''' <summary>An empty, unmodified problem on the main window.</summary>
    Private Shared Sub EmptyProblem()
        Harness.Engine("remove all;")
        Main.UpdateInputDisplay()
        updateModifiedStatus(False, False)
    End Sub

    ''' <summary>Presses the OK (or Print) button of a common dialog: page setup, print.</summary>
    Private Shared Function OkAnswer(fm As Form) As Boolean
        If fm.GetType().Name <> "DialogForm" Then Return False
        Dim ok = AllControls(fm).OfType(Of Button)().First(Function(b) b.DialogResult = DialogResult.OK OrElse b.Text.Replace("&", "") = "OK" OrElse b.Text.Replace("&", "") = "Print")
        Later(fm, Sub() ok.PerformClick())
        Return True
    End Function

    Private Shared Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    <Runtime.InteropServices.DllImport("libX11")>
    Private Shared Function XOpenDisplay(name As IntPtr) As IntPtr
    End Function
    <Runtime.InteropServices.DllImport("libX11")>
    Private Shared Function XDefaultRootWindow(display As IntPtr) As IntPtr
    End Function
    <Runtime.InteropServices.DllImport("libX11")>
    Private Shared Function XInternAtom(display As IntPtr, name As String, onlyIfExists As Boolean) As IntPtr
    End Function
    <Runtime.InteropServices.DllImport("libX11")>
    Private Shared Function XChangeProperty(display As IntPtr, w As IntPtr, prop As IntPtr, type As IntPtr, format As Integer, mode As Integer, ByRef data As IntPtr, count As Integer) As Integer
    End Function
    <Runtime.InteropServices.DllImport("libX11")>
    Private Shared Function XFlush(display As IntPtr) As Integer
    End Function

    ''' <summary>Makes the form the active window as a window manager does (Xvfb runs none): the
    ''' root window's active-window hint, which Mono reads for Form.ActiveForm.</summary>
    Private Shared Sub MakeActive(fm As Form)
        Dim d = XOpenDisplay(IntPtr.Zero)
        Dim waited = Stopwatch.StartNew()
        Do While Form.ActiveForm IsNot fm AndAlso waited.ElapsedMilliseconds < 3000
            fm.Activate()
            For Each w In {IntPtr.Zero, fm.Handle}
                XChangeProperty(d, XDefaultRootWindow(d), XInternAtom(d, "_NET_ACTIVE_WINDOW", False), XInternAtom(d, "WINDOW", False), 32, 0, w, 1)
                XFlush(d)
                Threading.Thread.Sleep(20)
                Application.DoEvents()
            Next
        Loop
    End Sub

    Private Shared Function RegValue(key As String, name As String) As Object
        Return Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Global.MFWin.MFVBVER.gRegSubKey & key).GetValue(name)
    End Function

    ' ---- J1 start-up ----

    <Fact>
    Public Sub J1_StartUpAppliesSavedUnitsSheetAndRecentFiles()
        DefineGas()
        Dim prob = ProblemFile("startrecent.mfl", "recent")
        Dim unitWas = PreferInUnit(DC_UINDEX)
        Dim unitNew = If(UNames(1, DC_UINDEX) = unitWas, UNames(2, DC_UINDEX), UNames(1, DC_UINDEX))
        Try
            ' Settings saved in a session, as Preferences and Load save them ...
            PreferInUnit(DC_UINDEX) = unitNew
            Main.SaveUnitsSettings()
            gMaxCols = 7
            Main.SaveMFMainSheetSettings()
            Harness.CallPrivate(Main, "AddRecentlyUsedFile", prob)
            Harness.CallPrivate(Main, "UpdateRecentlyUsedFiles")
            ' ... are applied by the start-up routines after the licence.
            gMaxCols = 10
            PreferInUnit(DC_UINDEX) = unitWas
            Main.mnuRecentlyUsedFile(0).Text = ""
            Harness.CallPrivate(Main, "ApplyUnitsSettings")
            Main.GetMFMainSheetSettings()
            Main.ApplyMFMainSheetSettings()
            Harness.CallPrivate(Main, "DisplayRecentlyUsedFiles")
            Assert.Equal(unitNew, InUnit(DC_UINDEX))
            Assert.Equal(7, Main.fpsOutput.ActiveSheet.ColumnCount)
            Assert.Equal("&1 " & prob, Main.mnuRecentlyUsedFile(0).Text)
            Assert.True(Main.mnuRecentlyUsedFile(0).Available)
        Finally
            PreferInUnit(DC_UINDEX) = unitWas
            Main.SaveUnitsSettings()
            Harness.CallPrivate(Main, "ApplyUnitsSettings")
            gMaxCols = 10
            Main.SaveMFMainSheetSettings()
            Main.ApplyMFMainSheetSettings()
        End Try
        Assert.Equal(unitWas, InUnit(DC_UINDEX))
    End Sub

    <Fact>
    Public Sub J1_DataFileCheckNamesTheMissingFiles()
        Harness.Start()
        Dim app = Environment.GetEnvironmentVariable("MFPSE43APP")
        Dim empty = Path.Combine(Harness.WorkDir, "emptyapp")
        Directory.CreateDirectory(empty)
        Dim args() As Object = {"", 0, ""}
        Dim browsed() As Object = {"", 0, ""}
        Try
            Environment.SetEnvironmentVariable("MFPSE43APP", empty)
            Harness.CallPrivate(GetType(MFWin.MFWin), "GetMFPaths", args)
            ' Yes at the prompt and a browse to the folder that holds the files (as start-up saves
            ' it): the next check finds them there.
            SaveMFInstallDir(app)
            Harness.CallPrivate(GetType(MFWin.MFWin), "GetMFPaths", browsed)
        Finally
            Environment.SetEnvironmentVariable("MFPSE43APP", app)
            Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Global.MFWin.MFVBVER.gRegSubKey & "Paths", True)?.DeleteValue("InstallLoc", False)
            Dim again() As Object = {"", 0, ""}
            Harness.CallPrivate(GetType(MFWin.MFWin), "GetMFPaths", again)
        End Try
        Assert.Equal(8, CInt(args(1)))
        Assert.Contains("(infodata.bin, infodata.idx, mflash.msg, mflash.mix, mflash.err, mflash.eix, infobips.bin, infobips.idx)", CStr(args(2)))
        Assert.Contains("were not found in the directory " & empty, CStr(args(2)))
        Assert.Equal(0, CInt(browsed(1)))
    End Sub

    <Fact>
    Public Sub J1_CommandLineFileWithExcelSwitchSavesOnExitOrMarksCancelled()
        Dim file = ProblemFile("excelhost.mfl", "from excel")
        ' /Excel /Save_Problem_On_Exit <file>, as ApplicationStartup sets them
        FileFromCmdLine = file
        ExcelMode = True
        SaveProblemOnExit = True
        Try
            Dim caption = Main.Text
            Harness.CallPrivate(Main, "LoadProblemFile", FileFromCmdLine, Not SaveProblemOnExit, False)
            Assert.Equal("from excel", Main.txtFluidComments.Text)
            Assert.Equal(caption, Main.Text)
            Assert.DoesNotContain(file, Main.mnuRecentlyUsedFile(0).Text)
            TypeCondition(0, "310")
            ' Yes writes the problem back to the host's file ...
            Dim status As Boolean
            Dim boxes = Answering(Sub() Harness.CallPrivate(Main, "SaveConfiguration", status), {DialogResult.Yes})
            Assert.Contains("Do you want to save the " & MULTIFLASH & " configuration?", boxes(0))
            Assert.Contains("temperat", IO.File.ReadAllText(file).ToLower())
            Assert.Contains("310", IO.File.ReadAllText(file))
            ' ... No leaves the host a cancel marker.
            Answering(Sub() Harness.CallPrivate(Main, "SaveConfiguration", status), {DialogResult.No})
            Assert.Equal("# Cancelled #", IO.File.ReadAllText(file).Trim())
        Finally
            FileFromCmdLine = vbNullString
            ExcelMode = False
            SaveProblemOnExit = False
        End Try
    End Sub

    ' ---- J2 load ----

    <Fact>
    Public Sub J2_LoadFromMenuToolbarRecentListAndDragDrop()
        Dim file = ProblemFile("loadme.mfl", "load me")
        ' File > Load
        Answering(Sub() Click("mnuFileLoad_Click", Main.mnuFileLoad), {}, FileDialogAnswer(file))
        Assert.Contains("Load file: " & file, Harness.OutputText())
        Assert.Equal("load me", Main.txtFluidComments.Text)
        Assert.Equal("METHANE", Main.fpsComposition.ActiveSheet.GetText(0, 0))
        Assert.Equal("0.9", Main.fpsComposition.ActiveSheet.GetText(0, 1))
        Assert.Equal("300", Main.txtCondIn(0).Text)
        Assert.EndsWith("loadme.mfl", Main.Text)
        Assert.Equal("&1 " & file, Main.mnuRecentlyUsedFile(0).Text)
        ' toolbar Open
        EmptyProblem()
        Answering(Sub() Harness.PressToolbarButton("ID_OPEN"), {}, FileDialogAnswer(file))
        Assert.Equal("load me", Main.txtFluidComments.Text)
        ' recent-files entry 1
        EmptyProblem()
        Click("mnuRecentlyUsedFile_Click", Main.mnuRecentlyUsedFile(0))
        Assert.Equal("load me", Main.txtFluidComments.Text)
        ' a file dropped on the output window
        EmptyProblem()
        Dim data As New DataObject(DataFormats.FileDrop, New String() {file})
        Harness.CallPrivate(Main, "fpsOutput_DragDrop", Main.fpsOutput, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal("load me", Main.txtFluidComments.Text)
        Assert.Equal(2, ncurrcomp)
    End Sub

    <Fact>
    Public Sub J2_LoadChecksUnsavedChangesAndMissingFiles()
        DefineGas()
        Dim missing = Path.Combine(Harness.WorkDir, "nosuch.mfl")
        Dim data As New DataObject(DataFormats.FileDrop, New String() {missing})
        Dim boxes = Answering(Sub() Harness.CallPrivate(Main, "fpsOutput_DragDrop", Main.fpsOutput, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)), {DialogResult.OK})
        Assert.Contains("Current " & MULTIFLASH & " configuration has been modified.", boxes(0))
        Assert.Contains("The File """ & missing & """ does not exist", boxes(1))
        ' Cancel keeps the modified fluid
        Dim file = ProblemFile("other.mfl", "other")
        DefineGas()
        TypeCondition(0, "333")
        data = New DataObject(DataFormats.FileDrop, New String() {file})
        Answering(Sub() Harness.CallPrivate(Main, "fpsOutput_DragDrop", Main.fpsOutput, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)), {DialogResult.Cancel})
        Assert.Equal("333", Main.txtCondIn(0).Text)
        Assert.NotEqual("other", Main.txtFluidComments.Text)
    End Sub

    ' ---- J3 clear ----

    <Fact>
    Public Sub J3_ClearRemovesTheProblemAfterConfirming()
        DefineGas()
        Assert.True(FileModified)
        Dim boxes = Answering(Sub() Click("mnuFileClear_Click", Main.mnuFileClear), {DialogResult.Cancel})
        Assert.Contains("Current fluid has unsaved changes. Clear fluid definition?", boxes(0))
        Assert.Contains("NUMBER OF COMPONENTS" & Space(7) & "2", Harness.Engine("show components;"))
        Answering(Sub() Click("mnuFileClear_Click", Main.mnuFileClear), {DialogResult.OK})
        Assert.Contains("Clear current problem setup", Harness.OutputText())
        Assert.Contains("NUMBER OF COMPONENTS" & Space(7) & "0", Harness.Engine("show components;"))
        Assert.Equal(0, ncomp)
        Assert.False(Main.fpsComposition.Visible)
        Assert.Equal("", Main.txtCondIn(0).Text)
        Assert.False(FileModified)
        Assert.Equal(MULTIFLASH & " 4.3 for gPROMS", Main.Text)
    End Sub

    ' ---- J4 save ----

    <Fact>
    Public Sub J4_SaveAsThenSaveKeepsABackup()
        DefineGas()
        Main.txtFluidComments.Text = "saved gas"
        Dim file = Path.Combine(Harness.WorkDir, "savedgas.mfl")
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Answering(Sub() Click("mnuFileSaveProblemAs_Click", Main.mnuFileSaveProblemAs), {}, FileDialogAnswer(file))
        Assert.True(IO.File.Exists(file))
        Assert.Contains("saved gas", IO.File.ReadAllText(file))
        Assert.Contains("Saved file savedgas.mfl", Harness.OutputText())
        Assert.EndsWith("savedgas.mfl", Main.Text)
        Assert.False(FileModified)
        ' a plain save of the named file (toolbar Save) keeps the old file as .mfb
        TypeCondition(0, "350")
        Answering(Sub() Harness.PressToolbarButton("ID_SAVE"), {})
        Dim backup = Path.Combine(Harness.WorkDir, "savedgas.mfb")
        Assert.True(IO.File.Exists(backup))
        Assert.DoesNotContain("350", IO.File.ReadAllText(backup))
        Assert.Contains("350", IO.File.ReadAllText(file))
        ' a problem loaded under a name without an extension (All files) is saved the same way
        Dim bare = ProblemFile("bare", "bare gas")
        Answering(Sub() Click("mnuFileLoad_Click", Main.mnuFileLoad), {}, FileDialogAnswer(bare, 3))
        TypeCondition(0, "360")
        Answering(Sub() Harness.PressToolbarButton("ID_SAVE"), {})
        Assert.True(IO.File.Exists(bare & ".mfb"))
        Assert.Contains("360", IO.File.ReadAllText(bare))
    End Sub

    ' ---- J5 export CAPE-OPEN ----

    <Fact>
    Public Sub J5_ExportCapeOpenPackage()
        DefineFluid()
        Dim boxes = Answering(Sub() Click("mnuFileExportCOTPP_Click", Main.mnuFileExportCOTPP), {})
        Assert.Contains("There are no components in this Property Package", boxes(0))

        DefineGas()
        For Each cmd In {"model Mpr pr;", "pd Gas gas Mpr * * * * * * ;"}
            Harness.Engine(cmd)
        Next
        ' Save, or Enter in the description (the form's accept button), writes the package.
        Dim export = Function(target As String, desc As String, enter As Boolean)
                         Return Answering(Sub() Click("mnuFileExportCOTPP_Click", Main.mnuFileExportCOTPP), {},
                                          Function(fm)
                                              If TypeOf fm Is Global.MFWin.frmExportCOPP Then
                                                  Dim ex = DirectCast(fm, Global.MFWin.frmExportCOPP)
                                                  ex.txtPPDesc.Text = desc
                                                  Later(ex, Sub() Call If(enter, ex.AcceptButton, ex.cmdSave).PerformClick())
                                                  Return True
                                              End If
                                              Return FileDialogAnswer(target)(fm)
                                          End Function)
                     End Function
        Dim file = Path.Combine(Harness.WorkDir, "copack.mfl")
        boxes = export(file, "co package", False)
        Assert.True(IO.File.Exists(file))
        Assert.Contains("co package", IO.File.ReadAllText(file))
        Assert.Contains("Saved problem as a CAPE-OPEN package in: copack.mfl", Harness.OutputText())
        Assert.True(Main.Enabled)
        Dim file2 = Path.Combine(Harness.WorkDir, "copack2.mfl")
        export(file2, "second package", True)
        Assert.True(IO.File.Exists(file2))
        Assert.Contains("second package", IO.File.ReadAllText(file2))
    End Sub

    ' ---- J6 import PVTsim ----

    <Fact>
    Public Sub J6_ImportChcFileShowsTheConverterAnswer()
        Harness.Start()
        Dim chc = Path.Combine(Harness.WorkDir, "fluid.chc")
        IO.File.WriteAllText(chc, "CHC" & vbCrLf)
        Dim boxes = Answering(Sub() Click("mnuPVTSim_Click", Main.mnuPVTSim), {},
                              Function(fm)
                                  If Not TypeOf fm Is Global.MFWin.frmPVTSimImport Then Return FileDialogAnswer(chc)(fm)
                                  Dim import = DirectCast(fm, Global.MFWin.frmPVTSimImport)
                                  import.txtFile.Text = ""
                                  Later(import, Sub()
                                                    import.cmdImport.PerformClick()
                                                    import.cmdOpenCHC.PerformClick()
                                                    import.cmdImport.PerformClick()
                                                End Sub)
                                  Return True
                              End Function)
        Assert.Contains("Please provide filename.", boxes(0))
        Assert.Contains("Error importing CHC File:", boxes.Last())
        Assert.DoesNotContain("converted successfuly", String.Join("|", boxes))
    End Sub

    ' ---- J7 save results ----

    <Fact>
    Public Sub J7_SaveResultsAsOutXlsHtmlAndXml()
        DefineGas()
        DispOut("results line for saving", 1, Nothing)
        Dim kinds = {".out", ".xls", ".html", ".xml"}
        For i = 0 To kinds.Length - 1
            Dim name = Path.Combine(Harness.WorkDir, "results" & i)
            Dim boxes = Answering(Sub() Click("mnuFileSaveResults_Click", Main.mnuFileSaveResults), {DialogResult.OK}, FileDialogAnswer(name, i))
            Assert.Contains("All the results in the output window will be saved.", boxes(0))
            Dim file = name & kinds(i)
            Assert.True(IO.File.Exists(file), file)
            If kinds(i) <> ".xls" Then Assert.Contains("results line for saving", IO.File.ReadAllText(file))
        Next
        Assert.True(New FileInfo(Path.Combine(Harness.WorkDir, "results1.xls")).Length > 0)
        ' Cancel at the first question writes nothing
        Dim none = Path.Combine(Harness.WorkDir, "results9")
        Answering(Sub() Click("mnuFileSaveResults_Click", Main.mnuFileSaveResults), {DialogResult.Cancel}, FileDialogAnswer(none, 0))
        Assert.False(IO.File.Exists(none & ".out"))
    End Sub
    ' ---- J8 print results, preview, page setup ----

    <Fact>
    Public Sub J8_PageSetupPreviewAndPrintOfResults()
        DefineGas()
        For i = 1 To 90
            DispOut(Nothing, 0, "result row " & i)
        Next
        Dim sheet = Main.fpsOutput.ActiveSheet
        Dim wide = sheet.PrintInfo.SmartPrintPagesWide
        Try
            ' File > Page Setup: landscape at 150%
            Answering(Sub() Click("mnuFilePageSetup_Click", Main.mnuFilePageSetup), {},
                      Function(fm)
                          If Not TypeOf fm Is Global.MFWin.frmPageSetup Then Return False
                          Dim ps = DirectCast(fm, Global.MFWin.frmPageSetup)
                          ps.optOrientation(1).Checked = True
                          ps.nudScaling1.Value = 150
                          Later(ps, Sub() ps.CmdOk.PerformClick())
                          Return True
                      End Function)
            Assert.Equal(FarPoint.Win.Spread.PrintOrientation.Landscape, sheet.PrintInfo.Orientation)
            Assert.Equal(CInt(FarPoint.Win.Spread.PrintOrientation.Landscape), CInt(RegValue("PageSetup", "Orientation")))
            ' the next start reads the zoom back as it was set
            sheet.PrintInfo.ZoomFactor = 1
            Harness.CallPrivate(Main, "GetPageSetupSettings")
            Assert.Equal(1.5F, sheet.PrintInfo.ZoomFactor)
            ' output popup > Print Preview, with the program's caption; its Print puts the rows on pages
            Dim caption = ""
            Dim printed = Harness.Printed(Sub() Assert.Empty(Answering(Sub() Main.mnuPopupItem_Click(Main.mnuPopupItem(14), EventArgs.Empty), {},
                                                                       Function(fm)
                                                                           caption = fm.Text
                                                                           Return PrintFromPreview(fm)
                                                                       End Function)))
            Assert.Equal(Main.Text, caption)
            Assert.Contains("result row 1" & vbLf, printed)
            Assert.Contains("result row 90", printed)
            ' toolbar Print (File > Print Results): the print dialog, then the rows on pages
            printed = Harness.Printed(Sub() Assert.Empty(Answering(Sub() PressToolbarButton("ID_PRINT"), {}, AddressOf OkAnswer)))
            Assert.Contains("result row 1" & vbLf, printed)
            Assert.Contains("result row 90", printed)
            ' Page Setup opened on a page count other than 1 keeps "Adjust to" chosen.
            Dim adjustTo As Boolean
            sheet.PrintInfo.SmartPrintPagesWide = 2
            Answering(Sub() Click("mnuFilePageSetup_Click", Main.mnuFilePageSetup), {},
                      Function(fm)
                          If Not TypeOf fm Is Global.MFWin.frmPageSetup Then Return False
                          Dim ps = DirectCast(fm, Global.MFWin.frmPageSetup)
                          adjustTo = ps.optScaling(0).Checked
                          Later(ps, Sub() ps.CmdCancel.PerformClick())
                          Return True
                      End Function)
            Assert.True(adjustTo, "Adjust to stays chosen")
        Finally
            sheet.PrintInfo.SmartPrintPagesWide = wide
            sheet.PrintInfo.ZoomFactor = 1
            sheet.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
            Main.SavePageSetupSettings()
        End Try
    End Sub

    <Fact>
    Public Sub J8_PageSetupOfThePreviousVersionIsCarriedOver()
        Harness.Start()
        Dim current = Global.MFWin.MFVBVER.gRegSubKey & "PageSetup"
        Dim previous = Global.MFWin.MFVBVER.gRegSubKey0 & "PageSetup"
        Dim sheet = Main.fpsOutput.ActiveSheet
        Dim top = sheet.PrintInfo.Margin.Top
        Try
            ' Only the previous version's page setup is stored: start-up applies it and stores it
            ' as this version's.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(current, False)
            Using k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(previous)
                k.SetValue("Orientation", CInt(FarPoint.Win.Spread.PrintOrientation.Landscape), Microsoft.Win32.RegistryValueKind.DWord)
                k.SetValue("TopMargin", 77, Microsoft.Win32.RegistryValueKind.DWord)
                k.SetValue("ZoomFactor", 2, Microsoft.Win32.RegistryValueKind.DWord)
            End Using
            sheet.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
            Harness.CallPrivate(Main, "GetPageSetupSettings")
            Assert.Equal(FarPoint.Win.Spread.PrintOrientation.Landscape, sheet.PrintInfo.Orientation)
            Assert.Equal(CInt(FarPoint.Win.Spread.PrintOrientation.Landscape), CInt(RegValue("PageSetup", "Orientation")))
            Assert.Equal(77, CInt(RegValue("PageSetup", "TopMargin")))
            Assert.Equal(2.0F, sheet.PrintInfo.ZoomFactor)
            Assert.Equal(200, CInt(RegValue("PageSetup", "ZoomFactor")))
        Finally
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(previous, False)
            sheet.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
            sheet.PrintInfo.Margin.Top = top
            sheet.PrintInfo.ZoomFactor = 1
            Main.SavePageSetupSettings()
        End Try
    End Sub

    ' ---- J9 print problem setup ----

    <Fact>
    Public Sub J9_PrintProblemSetup()
        DefineGas()
        ' File > Print Problem Setup: the page setup dialog (OK), then the problem listing on pages
        Dim printed = Harness.Printed(Sub() Assert.Empty(Answering(Sub() Click("mnuFilePrintProblem_Click", Main.mnuFilePrintProblem), {}, AddressOf OkAnswer)))
        Assert.Equal(Cursors.Default, Main.Cursor)
        For Each line In {"components ""METHANE"";", "components ""ETHANE"";", "amounts 1 0.9 2 0.1;", "temperature 300;", "pressure 20;"}
            Assert.Contains(line, printed)
        Next
    End Sub

    ' ---- J10 exit ----

    <Fact>
    Public Sub J10_ExitAsksToSaveKeepsTheWindowPositionAndClosesTheWindow()
        Dim file = ProblemFile("exitgas.mfl", "exit gas")
        Harness.CallPrivate(Main, "LoadProblemFile", file, True, False)
        TypeCondition(0, "320")
        Assert.True(FileModified)
        ' the save question that File > Exit asks first (Yes goes on to the exit's End)
        Dim status As Boolean
        Dim boxes = Answering(Sub() Harness.CallPrivate(Main, "SaveConfiguration", status), {DialogResult.Yes})
        Assert.Contains("Current fluid definition has been modified.", boxes(0))
        Assert.Contains("320", IO.File.ReadAllText(file))
        Assert.False(FileModified)
        ' the window position saved at exit is where the next start puts the window
        Main.WindowState = FormWindowState.Normal
        Main.SetBounds(40, 30, 700, 520)
        Harness.CallPrivate(Main, "SaveApplicationPosition")
        Main.SetBounds(0, 0, 600, 400)
        Harness.CallPrivate(Main, "SetWindowPosition")
        Assert.Equal(New Rectangle(40, 30, 700, 520), Main.Bounds)
        ' File > Exit is clicked with the program's own error handler in place, as Load installs it.
        Dim fm = Main
        Dim onError = DirectCast([Delegate].CreateDelegate(GetType(Threading.ThreadExceptionEventHandler), fm, "THREADERRORHANDLER"), Threading.ThreadExceptionEventHandler)
        AddHandler Application.ThreadException, onError
        ' editing a CAPE-OPEN package (/CAPEOPEN): Cancel at the exit question keeps the program open
        COEditMode = True
        SaveProblemOnExit = True
        FileFromCmdLine = file
        Try
            TypeCondition(0, "330")
            boxes = Answering(Sub() Click("mnuFileExit_Click", Main.mnuFileExit), {DialogResult.Cancel})
            Assert.Contains("Property Package", boxes.Single())
            Assert.True(Main.Visible)
            Assert.DoesNotContain("330", IO.File.ReadAllText(file))
            Assert.Equal(MULTIFLASH & ": Re-enter temperature", TypeCondition(0, "warm").Single())
            ' The exit's clean-up ends the process (End): it comes off, as the harness takes off Load,
            ' and File > Exit closes the window without the crash box.
            For Each e In {"FormClosing", "FormClosed"}
                Dim ev = GetType(Form).GetEvent(e)
                ev.RemoveEventHandler(fm, [Delegate].CreateDelegate(ev.EventHandlerType, fm, "frmMFWin_" & e))
            Next
            Assert.Empty(Answering(Sub() Click("mnuFileExit_Click", fm.mnuFileExit), {}))
            Assert.True(fm.IsDisposed)
        Finally
            RemoveHandler Application.ThreadException, onError
            COEditMode = False
            SaveProblemOnExit = False
            FileFromCmdLine = vbNullString
            ' Mono's Form.Close marks the form closed even when the close is cancelled, and then no
            ' longer reports it as the active form (Edit menu); the later tests need it open.
            GetType(Form).GetField("closed", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(fm, False)
        End Try
    End Sub

    ' ---- J11 clipboard ----

    <Fact>
    Public Sub J11_CutAndPasteOnTheActiveTextBox()
        DefineGas()
        MakeActive(Main)
        Dim boxes As New List(Of String)
        ' Edit > Cut and Paste in the fluid title box
        Main.txtFluidComments.Text = "north sea gas"
        Main.ActiveControl = Main.txtFluidComments
        Main.txtFluidComments.Select(6, 4)
        boxes.AddRange(Answering(Sub() Click("mnuEditItem_Click", Main.mnuEditItem(0)), {}))
        Assert.Equal("north gas", Main.txtFluidComments.Text)
        Assert.Equal("sea ", Clipboard.GetText())
        Main.txtFluidComments.Select(0, 0)
        boxes.AddRange(Answering(Sub() Click("mnuEditItem_Click", Main.mnuEditItem(2)), {}))
        Assert.Equal("seanorth gas", Main.txtFluidComments.Text)
        Assert.Empty(boxes)
    End Sub

    <Fact>
    Public Sub J11_SelectAllCopyAndPasteOnTheActiveGrid()
        DefineGas()
        MakeActive(Main)
        ' The Composition button shows the grid and focuses it; Edit > Select All, then Copy.
        Click("cmdComposition_Click", Main.cmdComposition)
        Dim boxes = Answering(Sub() Click("mnuEditItem_Click", Main.mnuEditItem(4)), {})
        boxes.AddRange(Answering(Sub() Click("mnuEditItem_Click", Main.mnuEditItem(1)), {}))
        Assert.Equal("METHANE" & vbTab & "0.9" & vbTab & vbCrLf & "ETHANE" & vbTab & "0.1" & vbTab & vbCrLf, Clipboard.GetText())
        ' The amounts (the names are locked) marked and copied, one changed, then pasted back.
        Main.fpsComposition.ActiveSheet.ClearSelection()
        Main.fpsComposition.ActiveSheet.AddSelection(0, 1, 2, 1)
        boxes.AddRange(Answering(Sub() Click("mnuEditItem_Click", Main.mnuEditItem(1)), {}))
        boxes.AddRange(TypeAmount(0, "0.5"))
        boxes.AddRange(Answering(Sub() Click("mnuEditItem_Click", Main.mnuEditItem(2)), {}))
        Assert.Equal("0.9", Main.fpsComposition.ActiveSheet.GetText(0, 1))
        Assert.Empty(boxes)
    End Sub

    ' ---- J12 conditions, title, composition ----

    <Fact>
    Public Sub J12_ConditionsTitleAndCompositionAreCheckedAndSent()
        DefineFluid("METHANE", "ETHANE")
        Assert.Empty(TypeCondition(0, "300"))
        Assert.Empty(TypeCondition(1, "20"))
        ' a temperature that is no number is refused
        Dim boxes = TypeCondition(0, "warm")
        Assert.Equal(MULTIFLASH & ": Re-enter temperature", boxes.Single())
        Assert.False(gCondValid(0))
        Dim ok As Boolean
        Answering(Sub() Main.CheckCond(ok), {})
        Assert.False(ok)
        Assert.Empty(TypeCondition(0, "310"))
        ' a bad amount is refused and the last good one put back
        Assert.Empty(TypeAmount(0, "0.8"))
        boxes = TypeAmount(0, "lots")
        Assert.Contains("Amount entered for METHANE is not valid.", boxes.Single())
        Assert.Equal("0.8", Main.fpsComposition.ActiveSheet.GetText(0, 1))
        Dim leave As New FarPoint.Win.Spread.LeaveCellEventArgs(0, 1, 1, 1)
        Harness.CallPrivate(Main, "fpsComposition_LeaveCell", Main.fpsComposition, leave)
        Assert.True(leave.Cancel)
        Assert.Empty(TypeAmount(1, "0.2"))
        ' the title goes with the next check; everything is read back from the engine
        Main.txtFluidComments.Text = "dry gas"
        Answering(Sub() Main.CheckCond(ok), {})
        Assert.True(ok)
        Main.txtCondIn(0).Text = ""
        Main.UpdateInputDisplay()
        Assert.Equal("310", Main.txtCondIn(0).Text)
        Assert.Equal("20", Main.txtCondIn(1).Text)
        Assert.Equal("K", Main.lblCondUnit(0).Text)
        Assert.Equal("0.8", Main.fpsComposition.ActiveSheet.GetText(0, 1))
        Assert.Equal("0.2", Main.fpsComposition.ActiveSheet.GetText(1, 1))
        Assert.Equal("dry gas", Main.txtFluidComments.Text)
    End Sub

    <Fact>
    Public Sub J12_EveryPastedAmountIsChecked()
        DefineFluid("METHANE", "ETHANE")
        SetAmount(0, "0.9")
        SetAmount(1, "0.1")
        ' Two amounts that are no numbers pasted at once: each is refused and the good one put back.
        Dim sheet = Main.fpsComposition.ActiveSheet
        sheet.SetText(0, 1, "lots")
        sheet.SetText(1, 1, "few")
        sheet.ClearSelection()
        sheet.AddSelection(0, 1, 2, 1)
        Dim boxes = Answering(Sub() Harness.CallPrivate(Main, "fpsComposition_ClipboardPasted", Main.fpsComposition, Nothing), {})
        Assert.Equal(2, boxes.Count)
        Assert.Contains("Amount entered for METHANE is not valid.", boxes(0))
        Assert.Contains("Amount entered for ETHANE is not valid.", boxes(1))
        Assert.Equal("0.9", sheet.GetText(0, 1))
        Assert.Equal("0.1", sheet.GetText(1, 1))
        Dim leave As New FarPoint.Win.Spread.LeaveCellEventArgs(1, 1, 0, 1)
        Harness.CallPrivate(Main, "fpsComposition_LeaveCell", Main.fpsComposition, leave)
        Assert.True(leave.Cancel)
    End Sub

    ' ---- J52 sheet configuration ----

    <Fact>
    Public Sub J52_SheetConfigurationFromTheOutputPopup()
        Harness.Start()
        Dim sheet = Main.fpsOutput.ActiveSheet
        Try
            Answering(Sub() Main.mnuPopupItem_Click(Main.mnuPopupItem(0), EventArgs.Empty), {}, SheetAnswer(12))
            Assert.True(12 = sheet.ColumnCount, "cols " & sheet.ColumnCount & " g " & gMaxCols)
            Assert.True(sheet.RowHeaderVisible AndAlso Main.Enabled)
            ' fewer columns are asked for first; No keeps them
            Dim boxes = Answering(Sub() Main.mnuPopupItem_Click(Main.mnuPopupItem(0), EventArgs.Empty), {DialogResult.No}, SheetAnswer(5))
            Assert.Contains("Data in deleted columns, if any, will be lost.", boxes.Single())
            Assert.Equal(12, sheet.ColumnCount)
        Finally
            gMaxCols = 10
            gShowRowHeaders = 0
            Main.SaveMFMainSheetSettings()
            Main.ApplyMFMainSheetSettings()
        End Try
    End Sub

    Private Shared Function SheetAnswer(columns As Integer) As Func(Of Form, Boolean)
        Return Function(fm)
                   If Not TypeOf fm Is Global.MFWin.frmPreferencesSetup Then Return False
                   Dim pf = DirectCast(fm, Global.MFWin.frmPreferencesSetup)
                   pf.NudMaxCols.Value = columns
                   pf.cbxDisRowHdr.Checked = True
                   Later(pf, Sub() pf.cmdOK.PerformClick())
                   Return True
               End Function
    End Function
End Class
