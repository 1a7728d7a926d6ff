Imports System.Reflection
Imports MFWin.MFWin
Imports MFWin.MFVBVER
Public Class ZzStartDebugMatch
    Private Shared ReadOnly Property Main As Global.MFWin.frmMFWin
        Get
            Return Harness.Main
        End Get
    End Property
    <Fact>
    Public Sub DbgStart()
        Dim work = Path.Combine(Path.GetTempPath(), "mfwintests" & Process.GetCurrentProcess().Id)
        File.AppendAllText("/tmp/starttrace.txt", "1 Dim work = Path.Combine(Path.GetTempPath" & vbLf)
        Directory.CreateDirectory(work)
        File.AppendAllText("/tmp/starttrace.txt", "2 Directory.CreateDirectory(work)" & vbLf)
        Environment.SetEnvironmentVariable("MFPSE43USR", work)
        File.AppendAllText("/tmp/starttrace.txt", "3 Environment.SetEnvironmentVariable(MFPS" & vbLf)
        ' The engine's data files, installed in a lower-case folder as GetMFPaths expects (design.md).
        Dim app = Path.Combine(work, "app")
        File.AppendAllText("/tmp/starttrace.txt", "4 Dim app = Path.Combine(work, app)" & vbLf)
        Directory.CreateDirectory(app)
        File.AppendAllText("/tmp/starttrace.txt", "5 Directory.CreateDirectory(app)" & vbLf)
        Dim exeDir = Path.GetDirectoryName(GetType(Global.MFWin.frmMFWin).Assembly.Location)
        File.AppendAllText("/tmp/starttrace.txt", "6 Dim exeDir = Path.GetDirectoryName(GetTy" & vbLf)
        For Each name In {"infodata.bin", "infodata.idx", "mflash.msg", "mflash.mix", "mflash.err", "mflash.eix", "infobips.bin", "infobips.idx"}
            File.Copy(Path.Combine(exeDir, name), Path.Combine(app, name), True)
        File.AppendAllText("/tmp/starttrace.txt", "7 File.Copy(Path.Combine(exeDir, name), Pa" & vbLf)
        Next
        Environment.SetEnvironmentVariable("MFPSE43APP", app)
        File.AppendAllText("/tmp/starttrace.txt", "8 Environment.SetEnvironmentVariable(MFPS" & vbLf)
        Dim f = Main
        File.AppendAllText("/tmp/starttrace.txt", "9 Dim f = Main" & vbLf)
        Dim load = [Delegate].CreateDelegate(GetType(EventHandler), f, "frmMFWin_Load")
        File.AppendAllText("/tmp/starttrace.txt", "10 Dim load = [Delegate].CreateDelegate(Get" & vbLf)
        GetType(Form).GetEvent("Load").RemoveEventHandler(f, load)
        File.AppendAllText("/tmp/starttrace.txt", "11 GetType(Form).GetEvent(Load).RemoveEve" & vbLf)

        ' The part of frmMFWin_Load and InitialiseMF that follows the licence checks.
        InitialiseMFGUIGlobals()
        File.AppendAllText("/tmp/starttrace.txt", "12 InitialiseMFGUIGlobals()" & vbLf)
        InitialiseMFGUIConditions()
        File.AppendAllText("/tmp/starttrace.txt", "13 InitialiseMFGUIConditions()" & vbLf)
        Dim args() As Object = {"", 0, ""}
        Harness.CallPrivate(GetType(MFWin.MFWin), "GetMFPaths", args)
        File.AppendAllText("/tmp/starttrace.txt", "14 Harness.CallPrivate(GetType(MFWin.MFWin), GetMF" & vbLf)
        Assert.Equal(0, CInt(args(1)))
        File.AppendAllText("/tmp/starttrace.txt", "15 Assert.Equal(0, CInt(args(1)))" & vbLf)
        Dim usrPath As String = CStr(args(0))
        File.AppendAllText("/tmp/starttrace.txt", "16 Dim usrPath As String = CStr(args(0))" & vbLf)
        ChDir(exeDir)
        File.AppendAllText("/tmp/starttrace.txt", "17 ChDir(exeDir)" & vbLf)
        Assert.Equal(0, MFSTR2(1, MFapp_path, 256, usrPath, 256))
        File.AppendAllText("/tmp/starttrace.txt", "18 Assert.Equal(0, MFSTR2(1, MFapp_path, 25" & vbLf)
        gWFECalc = True
        File.AppendAllText("/tmp/starttrace.txt", "19 gWFECalc = True" & vbLf)
        For i = 1 To NDBANK
            DBankEnabled(i) = Len(DBankCheckName(i)) > 0 AndAlso DBankT(i) <> CT_COND
        File.AppendAllText("/tmp/starttrace.txt", "20 DBankEnabled(i) = Len(DBankCheckName(i))" & vbLf)
        Next
        MFOutputText = Space(MF_MAXVBO)
        File.AppendAllText("/tmp/starttrace.txt", "21 MFOutputText = Space(MF_MAXVBO)" & vbLf)
        MFOUT(MFOutputText, MF_MAXVBO)
        File.AppendAllText("/tmp/starttrace.txt", "22 MFOUT(MFOutputText, MF_MAXVBO)" & vbLf)
        MFBanner = Left(MFOutputText, InStr(MFOutputText, vbNullChar) - 1)
        File.AppendAllText("/tmp/starttrace.txt", "23 MFBanner = Left(MFOutputText, InStr(MFOu" & vbLf)
        Harness.SetField(f, "mCurrentRow", 1)
        File.AppendAllText("/tmp/starttrace.txt", "24 Harness.SetField(f, mCurrentRow, 1)" & vbLf)
        Harness.SetField(f, "mAmountValid", True)
        File.AppendAllText("/tmp/starttrace.txt", "25 Harness.SetField(f, mAmountValid, True)" & vbLf)
        CompRowsMax = 10
        File.AppendAllText("/tmp/starttrace.txt", "26 CompRowsMax = 10" & vbLf)
        f.fpsComposition.Visible = False
        File.AppendAllText("/tmp/starttrace.txt", "27 f.fpsComposition.Visible = False" & vbLf)
        MFGetUnitNames()
        File.AppendAllText("/tmp/starttrace.txt", "28 MFGetUnitNames()" & vbLf)
        DispOut(Nothing, 0, MFBanner)
        File.AppendAllText("/tmp/starttrace.txt", "29 DispOut(Nothing, 0, MFBanner)" & vbLf)
        Harness.CallPrivate(f, "ApplyUnitsSettings")
        File.AppendAllText("/tmp/starttrace.txt", "30 Harness.CallPrivate(f, ApplyUnitsSettings)" & vbLf)
        f.GetMFMainSheetSettings()
        File.AppendAllText("/tmp/starttrace.txt", "31 f.GetMFMainSheetSettings()" & vbLf)
        f.ApplyMFMainSheetSettings()
        File.AppendAllText("/tmp/starttrace.txt", "32 f.ApplyMFMainSheetSettings()" & vbLf)
        Harness.CallPrivate(f, "GetPageSetupSettings")
        File.AppendAllText("/tmp/starttrace.txt", "33 Harness.CallPrivate(f, GetPageSetupSettings)" & vbLf)
        SetPropOutLevelToPref()
        File.AppendAllText("/tmp/starttrace.txt", "34 SetPropOutLevelToPref()" & vbLf)
        f.Show()
        File.AppendAllText("/tmp/starttrace.txt", "35 f.Show()" & vbLf)
        DispOut(Nothing, 1, Nothing)
        File.AppendAllText("/tmp/starttrace.txt", "36 DispOut(Nothing, 1, Nothing)" & vbLf)
        f.UpdateInputDisplay()
        File.AppendAllText("/tmp/starttrace.txt", "37 f.UpdateInputDisplay()" & vbLf)
        Harness.CallPrivate(f, "DisplayRecentlyUsedFiles")
        File.AppendAllText("/tmp/starttrace.txt", "38 Harness.CallPrivate(f, DisplayRecentlyUsedFiles" & vbLf)
        AYNUMI()
        File.AppendAllText("/tmp/starttrace.txt", "39 AYNUMI()" & vbLf)
        AYNUMV(gUnDefinedValue)
        File.AppendAllText("/tmp/starttrace.txt", "40 AYNUMV(gUnDefinedValue)" & vbLf)
        gUnDefinedValue = -gUnDefinedValue
        File.AppendAllText("/tmp/starttrace.txt", "41 gUnDefinedValue = -gUnDefinedValue" & vbLf)
        Harness.SetField(f, "mMFRes_Dir", MFFile_dir)
        File.AppendAllText("/tmp/starttrace.txt", "42 Harness.SetField(f, mMFRes_Dir, MFFile_dir)" & vbLf)
        MFWin.My.MyProject.Forms.frmModels.InitialiseModelsPreferences()
        File.AppendAllText("/tmp/starttrace.txt", "43 MFWin.My.MyProject.Forms.frmModels.Initi" & vbLf)
        updateModifiedStatus(False, False)
        File.AppendAllText("/tmp/starttrace.txt", "44 updateModifiedStatus(False, False)" & vbLf)
        Application.DoEvents()
        File.AppendAllText("/tmp/starttrace.txt", "45 Application.DoEvents()" & vbLf)

    End Sub
End Class
