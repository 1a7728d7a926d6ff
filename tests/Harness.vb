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
    Private started As Boolean
    Friend ReadOnly Property Main As Global.MFWin.frmMFWin
        Get
            Return MFWin.My.MyProject.Forms.frmMFWin
        End Get
    End Property

    Friend Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Dim t As Type = If(TypeOf target Is Type, DirectCast(target, Type), target.GetType())
        Dim m = t.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static)
        Return m.Invoke(If(TypeOf target Is Type, Nothing, target), args)
    End Function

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
        If started Then Return
        started = True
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
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(Left(gRegSubKey, InStr(10, gRegSubKey, "\") - 1), False)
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
        MFWin.My.MyProject.Forms.frmModels.InitialiseModelsPreferences()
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

    ''' <summary>The commands that the Models form sends for an RKSA equation of state with gas,
    ''' liquid and water phases, plus the extra statements given.</summary>
    Friend Sub DefineModels(ParamArray extra() As String)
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

    ''' <summary>
    ''' Runs action while every form that opens on top of the forms open now is handed to answer
    ''' (message boxes included); answer returns True once it has dealt with the form. Returns the
    ''' captions and texts of the message boxes seen.
    ''' </summary>
    Friend Function WithDialogs(action As Action, Optional answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim done As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each fm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If before.Contains(fm) OrElse done.Contains(fm) OrElse Not fm.Visible Then Continue For
                                   If fm.GetType().Name = "MessageBoxForm" Then
                                       seen.Add(fm.Text & ": " & MessageText(fm))
                                       done.Add(fm)
                                       fm.DialogResult = DialogResult.OK
                                       fm.Close()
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

    Private Function MessageText(fm As Form) As String
        Dim fi = fm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(fi Is Nothing, "", CStr(fi.GetValue(fm)))
    End Function
End Module
