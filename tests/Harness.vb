Imports System.Reflection
Imports MFWin.MFWin
Imports MFWin.MFVBVER

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program behind its licence checks (design.md, Licence): the main window's Load runs
''' InitialiseMF, whose licence calls the engine stand-in refuses, so the harness takes that handler off
''' and does what start-up does after the checks, through the program's own routines. It also answers
''' the modal dialogs and message boxes that a job opens.
''' </summary>
Friend Module Harness
    Private started As Form
    Friend ReadOnly Property Main As Global.MFWin.frmMFWin
        Get
            Return Forms.frmMFWin
        End Get
    End Property

    Friend ReadOnly Property Forms As Global.MFWin.My.MyProject.MyForms
        Get
            Return Global.MFWin.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Runs the method of that name that takes as many arguments as given (a form can have a
    ''' second handler of the same name without parameters).</summary>
    Friend Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Dim t As Type = If(TypeOf target Is Type, DirectCast(target, Type), target.GetType())
        Dim m = t.GetMethods(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static).
            First(Function(mi) mi.Name = name AndAlso mi.GetParameters().Length = args.Length)
        Return m.Invoke(If(TypeOf target Is Type, Nothing, target), args)
    End Function

    ''' <summary>Runs the main window's Click handler as its menu item or button (sender) raises it.</summary>
    Friend Sub Click(handler As String, sender As Object)
        CallPrivate(Main, handler, sender, EventArgs.Empty)
    End Sub

    ''' <summary>Runs a form's private Click handler, as its button does.</summary>
    Friend Sub Press(f As Form, handler As String)
        CallPrivate(f, handler, f, EventArgs.Empty)
    End Sub

    ''' <summary>Clicks a toolbar button through the tool strip's ItemClicked handler (Mono's
    ''' PerformClick does not raise ItemClicked).</summary>
    Friend Sub PressToolbarButton(name As String)
        CallPrivate(Main, "tbrToolbar_ItemClicked", Main.tbrToolbar, New ToolStripItemClickedEventArgs(Main.tbrToolbar.Items(name)))
    End Sub

    Friend Sub SetField(target As Object, name As String, value As Object)
        target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(target, value)
    End Sub

    Friend Function GetField(target As Object, name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    ''' <summary>The folder the tests use for problem files, log and results.</summary>
    Friend ReadOnly Property WorkDir As String
        Get
            Return MFFile_dir
        End Get
    End Property

    Friend Sub Start()
        If started IsNot Nothing AndAlso Not started.IsDisposed Then Return
        ' Once a test has closed the main window, the program starts again with all its forms new.
        For Each fi In Forms.GetType().GetFields()
            DirectCast(fi.GetValue(Forms), Form)?.Dispose()
        Next
        started = Main
        Dim work = Path.Combine(Path.GetTempPath(), "mfwintests" & Process.GetCurrentProcess().Id)
        Directory.CreateDirectory(work)
        Environment.SetEnvironmentVariable("MFPSE43USR", work)
        ' The engine's data files, installed in a lower-case folder as GetMFPaths expects (design.md).
        Dim app = Path.Combine(work, "app")
        Directory.CreateDirectory(app)
        Dim exeDir = Path.GetDirectoryName(GetType(Global.MFWin.frmMFWin).Assembly.Location)
        For Each name In {"infodata.bin", "infodata.idx", "mflash.msg", "mflash.mix", "mflash.err", "mflash.eix", "infobips.bin", "infobips.idx"}
            File.Copy(Path.Combine(exeDir, name), Path.Combine(app, name), True)
        Next
        Environment.SetEnvironmentVariable("MFPSE43APP", app)
        ' Every run starts from a fresh install's settings: the program keeps them in the registry,
        ' which Mono stores per user.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(gRegSubKey, False)
        Dim f = Main
        Dim load = [Delegate].CreateDelegate(GetType(EventHandler), f, "frmMFWin_Load")
        GetType(Form).GetEvent("Load").RemoveEventHandler(f, load)

        ' The part of frmMFWin_Load and InitialiseMF that follows the licence checks.
        InitialiseMFGUIGlobals()
        InitialiseMFGUIConditions()
        Dim args() As Object = {"", 0, ""}
        CallPrivate(GetType(MFWin.MFWin), "GetMFPaths", args)
        Assert.Equal(0, CInt(args(1)))
        Dim usrPath As String = CStr(args(0))
        ChDir(exeDir)
        Assert.Equal(0, MFSTR2(1, MFapp_path, 256, usrPath, 256))
        gWFECalc = True
        For i = 1 To NDBANK
            DBankEnabled(i) = Len(DBankCheckName(i)) > 0 AndAlso DBankT(i) <> CT_COND
        Next
        MFOutputText = Space(MF_MAXVBO)
        MFOUT(MFOutputText, MF_MAXVBO)
        MFBanner = Left(MFOutputText, InStr(MFOutputText, vbNullChar) - 1)
        SetField(f, "mCurrentRow", 1)
        SetField(f, "mAmountValid", True)
        CompRowsMax = 10
        f.fpsComposition.Visible = False
        MFGetUnitNames()
        DispOut(Nothing, 0, MFBanner)
        CallPrivate(f, "ApplyUnitsSettings")
        f.GetMFMainSheetSettings()
        f.ApplyMFMainSheetSettings()
        CallPrivate(f, "GetPageSetupSettings")
        SetPropOutLevelToPref()
        f.Show()
        DispOut(Nothing, 1, Nothing)
        f.UpdateInputDisplay()
        CallPrivate(f, "DisplayRecentlyUsedFiles")
        AYNUMI()
        AYNUMV(gUnDefinedValue)
        gUnDefinedValue = -gUnDefinedValue
        SetField(f, "mMFRes_Dir", MFFile_dir)
        Forms.frmModels.InitialiseModelsPreferences()
        updateModifiedStatus(False, False)
        Application.DoEvents()
    End Sub

    ''' <summary>Sends an engine command the way the program does and returns the reply text.</summary>
    Friend Function Engine(cmd As String, Optional ByRef status As Integer = 0) As String
        Dim ostatus As Integer
        MFCmdIn(cmd, status, ostatus)
        Return Left(MFOutputText, InStr(MFOutputText, vbNullChar) - 1)
    End Function

    ''' <summary>All text in the output window, one line per row.</summary>
    Friend Function OutputText() As String
        Dim sheet = Main.fpsOutput.ActiveSheet
        Dim sb As New System.Text.StringBuilder
        For r = 0 To sheet.RowCount - 1
            For c = 0 To sheet.ColumnCount - 1
                sb.Append(sheet.GetText(r, c)).Append(" "c)
            Next
            sb.AppendLine()
        Next
        Return sb.ToString()
    End Function

    ''' <summary>The output window text that came after before.</summary>
    Friend Function NewOutput(before As String) As String
        Dim now = OutputText()
        Return If(now.StartsWith(before), now.Substring(before.Length), now)
    End Function

    ''' <summary>A fresh problem in K, bar and mol, and in the further units given ("quantity ""unit""").</summary>
    Friend Sub NewProblem(ParamArray units() As String)
        Start()
        Engine("remove all;")
        For Each pu In {"temperature ""K""", "pressure ""bar""", "amounts ""mol"""}.Concat(units)
            Engine("inputunit " & pu & ";")
            Engine("outputunit " & pu & ";")
        Next
        MFGetUnits()
    End Sub

    ''' <summary>Components as the Select Components form inserts them (petroleum fractions as the PF
    ''' form sends them).</summary>
    Friend Sub InsertComponents(ParamArray comps() As String)
        For i = 0 To comps.Length - 1
            Engine(If(comps(i).StartsWith("petrofracs"), comps(i), "components insert " & Str(i + 1) & " """ & comps(i) & """;"))
        Next
    End Sub

    ''' <summary>What closing the Select Components form does, then the main window's display.</summary>
    Friend Sub ShowComponents()
        MFGetComps()
        MFGetCurrComps()
        MFGetInputConditions()
        Main.UpdateCompDisplay(ncurrcomp)
    End Sub

    ''' <summary>File > Clear, then the given components as the Select Components form inserts and shows them.</summary>
    Friend Sub NewFluid(ParamArray names() As String)
        Start()
        WithDialogs(Sub() Click("mnuFileClear_Click", Main.mnuFileClear))
        InsertComponents(names)
        ShowComponents()
    End Sub

    ''' <summary>A fresh problem in K, bar and mol (and the further units given): the components inserted
    ''' and shown, amounts typed into the composition grid, temperature and pressure typed into the
    ''' main window.</summary>
    Friend Sub DefineFluid(comps() As String, amounts() As String, t As String, p As String, ParamArray units() As String)
        NewProblem(units)
        InsertComponents(comps)
        ShowComponents()
        For i = 0 To amounts.Length - 1
            SetAmount(i, amounts(i))
        Next
        Assert.Empty(TypeCondition(0, t))
        Assert.Empty(TypeCondition(1, p))
    End Sub

    ''' <summary>Types an amount into a row of the composition grid (its Change handler); returns the
    ''' message boxes seen.</summary>
    Friend Function TypeAmount(row As Integer, value As String) As List(Of String)
        Main.fpsComposition.ActiveSheet.SetText(row, 1, value)
        Return WithDialogs(Sub() CallPrivate(Main, "fpsComposition_Change", Main.fpsComposition, New FarPoint.Win.Spread.ChangeEventArgs(row, 1)))
    End Function

    ''' <summary>Types an amount that the program takes as it is.</summary>
    Friend Sub SetAmount(row As Integer, value As String)
        Assert.Empty(TypeAmount(row, value))
        Assert.Equal(value, CompAmount(row + 1))
    End Sub

    ''' <summary>Types a condition into the main window's box and leaves it (its Validating handler);
    ''' returns the message boxes seen.</summary>
    Friend Function TypeCondition(index As Short, value As String) As List(Of String)
        Main.txtCondIn(index).Text = value
        Return WithDialogs(Sub() CallPrivate(Main, "txtCondIn_Validating", Main.txtCondIn(index), New System.ComponentModel.CancelEventArgs()))
    End Function

    ''' <summary>The number after label (up to the next space or line end).</summary>
    Friend Function ValueAfter(text As String, label As String) As Double
        Dim i = text.IndexOf(label)
        Assert.True(i >= 0, "'" & label & "' not in: " & text)
        Dim rest = text.Substring(i + label.Length).TrimStart()
        Dim e = rest.IndexOfAny({" "c, vbCr(0), vbLf(0)})
        Return Double.Parse(If(e < 0, rest, rest.Substring(0, e)), Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The X (or Y) values of a chart series.</summary>
    Friend Function Values(s As Steema.TeeChart.Styles.Series, x As Boolean) As Double()
        Dim v = If(x, s.XValues, s.YValues)
        Return Enumerable.Range(0, s.Count).Select(Function(i) v.Value(i)).ToArray()
    End Function

    ''' <summary>Answers a chart's Options dialog: the legend text of graph number graph, then OK.</summary>
    Friend Function LegendAnswer(graph As Integer, legend As String) As Func(Of Form, Boolean)
        Return Function(fm)
                   Dim d = TryCast(fm, Global.MFWin.frmPhEnvLegend)
                   If d Is Nothing Then Return False
                   d.NUpDnGraphNo.Value = graph
                   d.txtLegend.Text = legend
                   Press(d, "cmdOK_Click")
                   Return True
               End Function
    End Function

    ''' <summary>Types text into a grid cell as the user does: edit mode on, text, edit mode off.</summary>
    Friend Sub TypeCell(grid As FarPoint.Win.Spread.FpSpread, r As Integer, c As Integer, text As String)
        Dim dgv = grid.Controls.OfType(Of DataGridView)().First()
        grid.ActiveSheet.SetActiveCell(r, c)
        dgv.CurrentCell = dgv(c, r)
        Application.DoEvents()
        Assert.True(dgv.BeginEdit(False))
        dgv.EditingControl.Text = text
        dgv.EndEdit()
        Application.DoEvents()
    End Sub

    ' Model sets and a petroleum fraction as the Models and PF forms send them.
    Friend Const HydrateModels As String = "model Mhyd1Mrksa hydrate I Mrksa; model Mhyd2Mrksa hydrate II Mrksa; pd Hydrate1 hydrate Mhyd1Mrksa; pd Hydrate2 hydrate Mhyd2Mrksa;"
    Friend Const WaxModels As String = "model MwaxMrksa gfp Mrksa; pd Wax multisolid MwaxMrksa;"
    Friend Const CoutinhoModels As String = "model MwaxMrksa coutinho wilson Mrksa; pd Wax solidsolution MwaxMrksa;"
    Friend Const NC20 As String = "petrofracs insert ""NC20"" nparaffin data MW 282 SG 0.79 ;;"

    ''' <summary>The commands that the Models form sends for an RKSA equation of state with gas,
    ''' liquid and water phases, plus the extra statements given.</summary>
    Friend Sub DefineModels(ParamArray extra() As String)
        SendModels({"remove pds; remove models; remove bipsets;", "bipdata oilandgas infobips;", "bipset RKSABIP 1;",
                    "model Mrksa rksa psat lden * RKSABIP;", "remove pd;", "pd Gas gas Mrksa * * * * * * ;",
                    "pd Liquid1 liquid Mrksa * * * * * * ;", "key Liquid1 not 007732-18-5;",
                    "pd Water liquid Mrksa * * * * * * ;", "key Water 007732-18-5;"}.Concat(extra).ToArray())
    End Sub

    ''' <summary>Sends model and phase descriptor commands, each accepted by the engine, then reads
    ''' the phase descriptors back as the Models form does.</summary>
    Friend Sub SendModels(ParamArray cmds() As String)
        Dim s As Integer
        For Each cmd In cmds
            Engine(cmd, s)
            Assert.True(s <= 0, cmd & " -> " & Left(MFOutputText, 300))
        Next
        MFGetPDsEx()
    End Sub

    ''' <summary>
    ''' Runs action while every form that shows on top of the forms shown now is handed to answer
    ''' (message boxes included) - again each time it shows anew; answer returns True once it has
    ''' dealt with the form. A form is handed over once its window is on the display, and answer
    ''' runs from the form's own message loop, so that the boxes and dialogs it opens are met in
    ''' turn (by the innermost WithDialogs running). Message boxes get reply(their text), OK without
    ''' reply. Returns the captions and texts of the message boxes seen; a failure in answer ends
    ''' the form as the program does (HideForm) and is thrown once action has ended.
    ''' </summary>
    Friend Function WithDialogs(action As Action, Optional answer As Func(Of Form, Boolean) = Nothing, Optional reply As Func(Of String, DialogResult) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        ' Mono gives a dialog a new window each time it shows it.
        Dim before As New HashSet(Of IntPtr)(Application.OpenForms.Cast(Of Form)().Where(Function(fm) fm.Visible).Select(Function(fm) fm.Handle))
        Dim done As New HashSet(Of IntPtr)
        Dim failure As Exception = Nothing
        Dim level = answering + 1
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               If answering <> level Then Return
                               For Each fm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If Not fm.Visible OrElse before.Contains(fm.Handle) OrElse Not Mapped(fm) OrElse Not done.Add(fm.Handle) Then Continue For
                                   If fm.GetType().Name = "MessageBoxForm" Then
                                       Dim text = MessageText(fm)
                                       seen.Add(fm.Text & ": " & text)
                                       fm.DialogResult = If(reply Is Nothing, DialogResult.OK, reply(text))
                                       fm.Close()
                                   ElseIf answer IsNot Nothing Then
                                       Dim shown = fm, window = fm.Handle
                                       fm.BeginInvoke(New MethodInvoker(Sub()
                                                                            Try
                                                                                If Not answer(shown) Then done.Remove(window)
                                                                            Catch ex As Exception
                                                                                failure = ex
                                                                                HideForm(shown)
                                                                            End Try
                                                                        End Sub))
                                   End If
                               Next
                           End Sub
        answering = level
        t.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            answering = level - 1
            t.Stop()
            t.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("answering " & String.Join(" | ", seen), failure)
        Return seen
    End Function

    ''' <summary>Answers a print preview as a user who prints from it: its Print button (Mono's
    ''' preview has it on a tool bar), then Close.</summary>
    Friend Function PrintFromPreview(fm As Form) As Boolean
        Dim pv = TryCast(fm, PrintPreviewDialog)
        If pv Is Nothing Then Return False
        Dim bar = pv.Controls.OfType(Of ToolBar)().First()
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, {New ToolBarButtonClickEventArgs(bar.Buttons(0))})
        pv.Close()
        Return True
    End Function

    ''' <summary>Runs action and returns the text (pdftotext) and the list of images (pdfimages) of the
    ''' PDF files its print jobs wrote, once the printer's queue is empty (a bounded wait). The PDF
    ''' printer that .ci/run sets up as the default writes them into /var/spool/cups-pdf/(user).</summary>
    Friend Function Printed(action As Action) As String
        Dim folder = "/var/spool/cups-pdf/" & Environment.UserName
        Dim before = If(Directory.Exists(folder), Directory.GetFiles(folder), {})
        action()
        Dim made As String() = {}
        For i = 1 To 300
            Threading.Thread.Sleep(100)
            If Directory.Exists(folder) Then made = Directory.GetFiles(folder).Except(before).ToArray()
            If made.Length > 0 AndAlso Run("lpstat", "-o") = "" Then Exit For
        Next
        Return String.Join(vbLf, made.Select(Function(f) Run("pdftotext", "-layout " & f & " -") & Run("pdfimages", "-list " & f)))
    End Function

    Private Function Run(program As String, args As String) As String
        Using p = Process.Start(New ProcessStartInfo(program, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim text = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return text
        End Using
    End Function

    Private answering As Integer

    ''' <summary>WithDialogs where each form is handed to work, which must close or hide it.</summary>
    Friend Function RunDialogs(start As Action, work As Action(Of Form)) As List(Of String)
        Return WithDialogs(start, Function(fm)
                                      work(fm)
                                      Return True
                                  End Function)
    End Function

    ''' <summary>Whether the form's window is on the display: Mono raises Load (and runs what
    ''' Load's DoEvents dispatches) before it maps the window.</summary>
    Friend Function Mapped(fm As Form) As Boolean
        Dim hwnd = GetType(Form).Assembly.GetType("System.Windows.Forms.Hwnd")
        Return CBool(GetField(hwnd.GetMethod("ObjectFromHandle").Invoke(Nothing, {fm.Handle}), "mapped"))
    End Function

    Private Function MessageText(fm As Form) As String
        Dim fi = fm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(fi Is Nothing, "", CStr(fi.GetValue(fm)))
    End Function
End Module
