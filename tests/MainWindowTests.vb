Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Reflection
Imports MFWin.MFWin

''' <summary>
''' Jobs J1-J12 and J52 (notes/jobs.md): start-up behind the licence, problem files, the output
''' window and the main window's own inputs, each run from its menu item, toolbar button, popup or
''' handler on a fluid that the test defines.
''' </summary>
Public Class MainWindowTests
    Private Shared ReadOnly Property Main As Global.MFWin.frmMFWin
        Get
            Return Harness.Main
        End Get
    End Property

    ''' <summary>
    ''' Runs action while message boxes get the replies in turn (OK once they run out) and every other
    ''' new form is handed to answer; returns the captions and texts of the boxes.
    ''' </summary>
    Private Shared Function Answering(action As Action, replies() As DialogResult, Optional answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim pending As New Queue(Of DialogResult)(replies)
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim done As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each fm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If before.Contains(fm) OrElse done.Contains(fm) OrElse Not fm.Visible Then Continue For
                                   If fm.GetType().Name = "MessageBoxForm" Then
                                       Dim fi = fm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       seen.Add(fm.Text & ": " & CStr(fi.GetValue(fm)))
                                       done.Add(fm)
                                       fm.DialogResult = If(pending.Count > 0, pending.Dequeue(), DialogResult.OK)
                                   ElseIf answer IsNot Nothing AndAlso answer(fm) Then
                                       done.Add(fm)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>Answers a file dialog (a modal form under Mono) as a user does: picks the file type,
    ''' types the name and presses Open or Save.</summary>
    Private Shared Function FileDialogAnswer(name As String, Optional filterIndex As Integer = -1) As Func(Of Form, Boolean)
        Return Function(fm)
                   If fm.GetType().Name <> "DialogForm" Then Return False
                   Dim boxes = fm.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).ToList()
                   If filterIndex >= 0 Then boxes.First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDownList).SelectedIndex = filterIndex
                   boxes.First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = name
                   fm.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                   Return True
               End Function
    End Function

    Private Shared Sub Click(handler As String, sender As Object)
        Harness.CallPrivate(Main, handler, sender, EventArgs.Empty)
    End Sub

    ''' <summary>A fresh problem in K, bar and mol with the components inserted as the Select
    ''' Components form inserts them, shown on the main window.</summary>
    Private Shared Sub DefineFluid(ParamArray comps() As String)
        Harness.Start()
        updateModifiedStatus(False, False)
        Harness.Engine("remove all;")
        For Each pu In {"temperature ""K""", "pressure ""bar""", "amounts ""mol"""}
            Harness.Engine("inputunit " & pu & ";")
            Harness.Engine("outputunit " & pu & ";")
        Next
        MFGetUnits()
        For i = 0 To comps.Length - 1
            Harness.Engine("components insert " & Str(i + 1) & " """ & comps(i) & """;")
        Next
        Main.UpdateInputDisplayStr()
    End Sub

    ''' <summary>Types an amount into the composition grid (its Change handler).</summary>
    Private Shared Function TypeAmount(row As Integer, value As String) As List(Of String)
        Main.fpsComposition.ActiveSheet.SetText(row, 1, value)
        Return Answering(Sub() Harness.CallPrivate(Main, "fpsComposition_Change", Main.fpsComposition, New FarPoint.Win.Spread.ChangeEventArgs(row, 1)), {})
    End Function

    ''' <summary>Types a condition into its box and leaves it (its Validating handler).</summary>
    Private Shared Function TypeCondition(index As Short, value As String) As List(Of String)
        Main.txtCondIn(index).Text = value
        Return Answering(Sub() Harness.CallPrivate(Main, "txtCondIn_Validating", Main.txtCondIn(index), New CancelEventArgs()), {})
    End Function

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
        Harness.Engine("remove all;")
        Main.UpdateInputDisplay()
        updateModifiedStatus(False, False)
        Return file
    End Function

    Private Shared Function RegValue(key As String, name As String) As Object
        Return Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Telbenix\MultiflashPSE\Version 4.3\GUI\" & key).GetValue(name)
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
        Try
            Environment.SetEnvironmentVariable("MFPSE43APP", empty)
            Harness.CallPrivate(GetType(MFWin.MFWin), "GetMFPaths", args)
        Finally
            Environment.SetEnvironmentVariable("MFPSE43APP", app)
            Dim again() As Object = {"", 0, ""}
            Harness.CallPrivate(GetType(MFWin.MFWin), "GetMFPaths", again)
        End Try
        Assert.Equal(8, CInt(args(1)))
        Assert.Contains("(infodata.bin, infodata.idx, mflash.msg, mflash.mix, mflash.err, mflash.eix, infobips.bin, infobips.idx)", CStr(args(2)))
        Assert.Contains("were not found in the directory " & empty, CStr(args(2)))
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
            Assert.Contains("Do you want to save the Multiflash configuration?", boxes(0))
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
        Harness.Engine("remove all;")
        Main.UpdateInputDisplay()
        updateModifiedStatus(False, False)
        Dim item = Main.tbrToolbar.Items("ID_OPEN")
        Answering(Sub() Harness.CallPrivate(Main, "tbrToolbar_ItemClicked", Main.tbrToolbar, New ToolStripItemClickedEventArgs(item)), {}, FileDialogAnswer(file))
        Assert.Equal("load me", Main.txtFluidComments.Text)
        ' recent-files entry 1
        Harness.Engine("remove all;")
        Main.UpdateInputDisplay()
        updateModifiedStatus(False, False)
        Click("mnuRecentlyUsedFile_Click", Main.mnuRecentlyUsedFile(0))
        Assert.Equal("load me", Main.txtFluidComments.Text)
        ' a file dropped on the output window
        Harness.Engine("remove all;")
        Main.UpdateInputDisplay()
        updateModifiedStatus(False, False)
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
        Assert.Contains("Current Multiflash configuration has been modified.", boxes(0))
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
        Assert.Equal(2, ncomp)
        Answering(Sub() Click("mnuFileClear_Click", Main.mnuFileClear), {DialogResult.OK})
        Assert.Contains("Clear current problem setup", Harness.OutputText())
        Assert.Contains("NUMBER OF COMPONENTS      0", Harness.Engine("show components;"))
        Assert.Equal(0, ncomp)
        Assert.False(Main.fpsComposition.Visible)
        Assert.Equal("", Main.txtCondIn(0).Text)
        Assert.False(FileModified)
        Assert.Equal("Multiflash 4.3 for gPROMS", Main.Text)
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
        Dim item = Main.tbrToolbar.Items("ID_SAVE")
        Answering(Sub() Harness.CallPrivate(Main, "tbrToolbar_ItemClicked", Main.tbrToolbar, New ToolStripItemClickedEventArgs(item)), {})
        Dim backup = Path.Combine(Harness.WorkDir, "savedgas.mfb")
        Assert.True(IO.File.Exists(backup))
        Assert.DoesNotContain("350", IO.File.ReadAllText(backup))
        Assert.Contains("350", IO.File.ReadAllText(file))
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
        Dim file = Path.Combine(Harness.WorkDir, "copack.mfl")
        boxes = Answering(Sub() Click("mnuFileExportCOTPP_Click", Main.mnuFileExportCOTPP), {},
                          Function(fm)
                              If TypeOf fm Is Global.MFWin.frmExportCOPP Then
                                  Dim ex = DirectCast(fm, Global.MFWin.frmExportCOPP)
                                  ex.txtPPDesc.Text = "co package"
                                  ex.cmdSave.PerformClick()
                                  Return True
                              End If
                              Return FileDialogAnswer(file)(fm)
                          End Function)
        Assert.True(IO.File.Exists(file))
        Assert.Contains("co package", IO.File.ReadAllText(file))
        Assert.Contains("Saved problem as a CAPE-OPEN package in: copack.mfl", Harness.OutputText())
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
                                  import.cmdImport.PerformClick()
                                  import.cmdOpenCHC.PerformClick()
                                  import.cmdImport.PerformClick()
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
End Class
