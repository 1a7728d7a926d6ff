' Builds the pressure and temperature grid for a PVT table file and sends it to the calculation
' engine as one table command through MFCmdIn. The grid can be entered on two tabs: the first
' gives each axis as start, finish, step and number of points, and the second lists up to 50
' explicit values per axis in two spread grids. On activation, FormActivate_Routine calls
' TableInfo to load the current table from the engine's "show table" output, or to convert the
' values on screen to new units. It then picks a tab, and tbsOLGA_SelectedIndexChanged translates
' between the two descriptions.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmOLGA
    Inherits System.Windows.Forms.Form

    'User defined consts
    Private Const MaxPres As Integer = 50
    Private Const MaxTemp As Integer = 50

    'user defined variables
    Private mTUnit As String
    Private mPUnit As String

    ''' <summary>
    ''' When False, TableInfo reloads everything from the engine's table output. When True, it keeps
    ''' what is on screen and only converts units. It is set by the unit button, by each accepted
    ''' grid edit and after the first load, and it is cleared after a table command is sent and when
    ''' the form really closes.
    ''' </summary>
    Private UnitButtonPressed As Boolean
    ''' <summary>
    ''' One-shot flags set by the change handlers when a cell entry is rejected. The next LeaveCell
    ''' event on that grid is cancelled, which keeps the cursor in the bad cell, and the flag is
    ''' then reset.
    ''' </summary>
    Private mLeaveCellTemp As Boolean
    Private mLeaveCellPress As Boolean
    ''' <summary>
    ''' While True, the matching change handler skips all checks. The Enter handlers reset them to
    ''' False.
    ''' </summary>
    Private fpsTemperaturesLostFocus As Boolean
    Private fpsPressuresLostFocus As Boolean

    ''' <summary>
    ''' Tab last in use: 0 until a tab has been chosen, 1 for the start/finish/step boxes and 2 for
    ''' the explicit grids. tbsOLGA_SelectedIndexChanged reads it as the previous tab before
    ''' overwriting it, so the order of those steps matters.
    ''' </summary>
    Private mSelectedTab As Integer

    ''' <summary>
    ''' Validates column 1 of all 50 rows of both grids and returns Cancel True if any entry is
    ''' unusable, after showing one message and moving focus. ErrorFlag carries the finding: a
    ''' positive row number for non-numeric text, -1 for a negative or unconvertible temperature,
    ''' and -2 for the same in pressure. The temperature scan stops at its first problem, but the
    ''' pressure scan still runs afterwards and a later finding overwrites ErrorFlag. So at most one
    ''' message appears per call.
    ''' </summary>
    Private Sub CheckData(ByRef Cancel As Boolean)
        Dim pres As Double
        Dim index As Integer
        Dim ErrorFlag As Integer = 0 ' This variable indicates there is an error in the grid
        Dim ErrorInGrid As Object
        Dim ValidValue As Boolean
        Dim tempStrPress As String
        Dim IsTempGridError As Boolean = False ' This variable indicates the error is in the temperature grid
        ' Look for entries in the temperature column
        ValidValue = False
        ' Row index runs 1 to 50 and maps to grid row index - 1. Column 1 holds the values and
        ' column 0 the row labels written in FormLoad_Routine.
        For index = 1 To 50
            ErrorInGrid = Nothing
            ErrorInGrid = fpsTemperatures.ActiveSheet.GetText(index - 1, 1)
            If IsError(ErrorInGrid) Then
                ErrorFlag = index
                IsTempGridError = True
                Exit For
            End If
            ' Blank cells are skipped, so gaps in the column are allowed here.
            If ErrorInGrid <> Nothing Then
                If Not IsNumeric(ErrorInGrid) Then
                    ErrorFlag = index
                    IsTempGridError = True
                    Exit For
                End If
                tempStrPress = fpsTemperatures.ActiveSheet.GetText(index - 1, 1)
                ' The text is passed through UnT from the display unit to "K" before the sign
                ' test, so the test applies to the value in K rather than the value as typed. UnT
                ' writes back into tempStrPress, and "*Error*" there means it could not be used.
                If InUnit(2) <> "K" Then UnT(InUnit(2), "K", tempStrPress, 0)
                If tempStrPress <> "*Error*" Then
                    pres = MF_CDbl(tempStrPress)
                    If pres < 0 Then
                        ErrorFlag = -1
                        Exit For
                    End If
                ElseIf tempStrPress = "*Error*" Then
                    ErrorFlag = -1
                    Exit For
                End If
            End If
        Next index
        ' Look for entries in the pressure column
        For index = 1 To 50
            ErrorInGrid = Nothing
            ErrorInGrid = fpsPressures.ActiveSheet.GetText(index - 1, 1)
            ' In this loop ValidValue marks a non-numeric pressure cell. Which grid gets focus is
            ' decided only by IsTempGridError, which stays False here.
            If IsError(ErrorInGrid) Then
                ErrorFlag = index
                ValidValue = True
                Exit For
            End If
            If ErrorInGrid <> Nothing Then
                If Not IsNumeric(ErrorInGrid) Then
                    ErrorFlag = index
                    ValidValue = True
                    Exit For
                End If
                tempStrPress = fpsPressures.ActiveSheet.GetText(index - 1, 1)
                ' Same rule as for temperature, but the text goes through UnP to "Pa" before the
                ' sign test.
                If InUnit(3) <> "Pa" Then UnP(InUnit(3), "Pa", tempStrPress, 0)
                If tempStrPress <> "*Error*" Then
                    pres = MF_CDbl(tempStrPress)
                    If pres < 0 Then
                        ErrorFlag = -2
                        Exit For
                    End If
                ElseIf tempStrPress = "*Error*" Then
                    ErrorFlag = -2
                    Exit For
                End If
            End If
        Next index
        ' A positive flag means a non-numeric cell. For example, "abc" in temperature row 3 gives
        ' ErrorFlag 3 and IsTempGridError True, so the number message is shown and focus goes to
        ' the temperature grid.
        If Math.Abs(ErrorFlag) > 0 Then
            If ErrorFlag = -1 Then
                MsgBox("Entry for temperature must be postive.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                fpsTemperatures.Focus()
                Cancel = True
            ElseIf ErrorFlag = -2 Then
                MsgBox("Entry for pressure must be postive.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                fpsPressures.Focus()
                Cancel = True
            Else
                MsgBox("Entry must be a number.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                If IsTempGridError Then ' Temperature
                    fpsTemperatures.Focus()
                    Cancel = True
                Else ' Pressure
                    fpsPressures.Focus()
                    Cancel = True
                End If
            End If
        Else
            Cancel = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the form from the engine or converts what is already shown, then reports in fixedGrid
    ''' whether both axes are evenly spaced. On a fresh load (UnitButtonPressed False), it runs
    ''' "show table olga;", reads the title, file names, point counts and values from the output,
    ''' and writes the values into the grids. After a unit change, it instead rewrites each grid
    ''' cell from mTUnit/mPUnit to the current units. The spacing result chooses between filling the
    ''' tab 1 boxes from the grids and converting the box values in place.
    ''' </summary>
    Private Sub TableInfo(ByRef fixedGrid As Boolean)
        Dim I As Integer
        Dim ET As Integer
        Dim EP As Integer
        Dim EIP As Integer
        Dim EIT As Integer
        Dim EIR As Integer
        Dim PosTemp As Integer
        Dim PosPres As Integer
        Dim CmdErr As Integer
        Dim CmdInfo As Integer
        Dim F1 As Double
        Dim F2 As Double
        Dim F12 As Double
        Dim PresStep As Double
        Dim tableChanged As Boolean
        Dim FileSize As Double
        Dim ObjErr As String
        Dim RcdTemp, StrPresc As String
        Dim Equidistant As Boolean
        Dim EqualPres As Boolean
        Dim RetSt As String
        Dim tSt As String = ""
        ' fixedGrid is ByRef and starts False. ET and EP stay 0 on the unit-change path, which
        ' skips both spacing scans and leaves fixedGrid True.
        Equidistant = False : EqualPres = False : fixedGrid = False
        tableChanged = False
        ' Boxes are emptied first, so any keyword missing from the output leaves its box blank
        ' rather than stale.
        If Not UnitButtonPressed Then
            txtFileName.Text = "" : txtFileIden.Text = ""
            txtHydrateFileName.Text = "" : txtWaxFileName.Text = ""
            txtNPP.Text = ""
            txtPstart.Text = "" : txtPfinish.Text = "" : txtPstep.Text = ""
            txtNTP.Text = ""
            txtTstart.Text = "" : txtTfinish.Text = "" : txtTstep.Text = ""
            StrPresc = "show table olga;"
            MFCmdIn(StrPresc, CmdErr, CmdInfo)
            RetSt = GetNewMFOutput(True, True)
            ' SearchAKeyword returns the keyword position in EIP and the text after the keyword in
            ' tSt. A blank title, file or spec leaves its box empty.
            EIP = SearchAKeyword(RetSt, "TITLE:", tSt, 1)
            If Trim$(tSt) <> "" Then txtFileIden.Text = tSt
            EIP = SearchAKeyword(RetSt, "FILE:", tSt, 1)
            If Trim$(tSt) <> "" Then txtFileName.Text = tSt
            EIP = SearchAKeyword(RetSt, "HYDRATE SPEC:", tSt, 1)
            If Trim$(tSt) <> "" Then txtHydrateFileName.Text = tSt
            EIP = SearchAKeyword(RetSt, "WAX SPEC:", tSt, 1)
            If Trim$(tSt) <> "" Then txtWaxFileName.Text = tSt
            EIP = SearchAKeyword(RetSt, "NO. TEMPERATURES:", tSt, 1)
            ' An empty count is read as 0 points, and the value loop for that axis then does not
            ' run.
            If Len(tSt) = 0 Then
                ET = 0
            Else
                ET = CInt(tSt)
            End If
            ' EIT is the end of the count line. It is saved in PosTemp so that value parsing
            ' starts on the following line.
            EIT = InStr(EIP + 1, RetSt, vbCrLf)
            If EIT > 0 Then
                tSt = Trim$(Mid(RetSt, EIP + 2, EIT - EIP - 2))
            Else
                tSt = Trim$(Mid(RetSt, EIP + 2))
            End If
            PosTemp = EIT
            EIP = SearchAKeyword(RetSt, "NO. PRESSURES:", tSt, 1)
            If Len(tSt) = 0 Then
                EP = 0
            Else
                EP = CInt(tSt)
            End If
            EIT = InStr(EIP + 1, RetSt, vbCrLf)
            If EIT > 0 Then
                tSt = Trim$(Mid(RetSt, EIP + 2, EIT - EIP - 2))
            Else
                tSt = Trim$(Mid(RetSt, EIP + 2))
            End If
            PosPres = EIT
            I = 0
            RcdTemp = Nothing
            EIR = PosTemp
            Do While I < ET
                EIT = InStr(EIR + 1, RetSt, vbCrLf)
                If EIT > 0 Then
                    tSt = Trim$(Mid(RetSt, EIR + 2, EIT - EIR - 2))
                Else
                    tSt = Trim$(Mid(RetSt, EIR + 2))
                End If
                Do While Len(tSt) <> 0
                    RcdTemp = GetNextValue(tSt)
                    ' A value wrapped in double quotes has its first and last characters removed
                    ' before Val reads it.
                    If Mid(RcdTemp, 1, 1) = """" Then RcdTemp = Mid(RcdTemp, 2, Len(RcdTemp) - 2)
                    F1 = Val(RcdTemp)
                    ' Values are snapped to 3 decimals, or else to 4, when the rounding changes
                    ' them by less than 1e-5 of their size. For example, 293.1500001 differs from
                    ' 293.15 by 1e-7, below 0.0029, so 293.15 is shown. For 0.12345678 the 3- and
                    ' 4-decimal forms both differ by more than 1.2e-6, so the value is kept. A
                    ' negative value gives a negative threshold and is never snapped.
                    F2 = Math.Abs(F1 - Math.Round(F1, 3))
                    If (F2 < F1 * 0.00001) Then
                        F1 = Math.Round(F1, 3)
                    Else
                        F2 = Math.Abs(F1 - Math.Round(F1, 4))
                        If (F2 < F1 * 0.00001) Then
                            F1 = Math.Round(F1, 4)
                        End If
                    End If
                    I = I + 1
                    fpsTemperatures.ActiveSheet.SetText(I - 1, 1, CStr(F1))
                Loop
                EIR = EIT
            Loop
            ' Rows after the last loaded value are blanked up to MaxTemp. This stops older values
            ' from lingering, and the later scans that stop at the first blank row then see the
            ' right count.
            Do While I < MaxTemp
                I = I + 1
                fpsTemperatures.ActiveSheet.SetText(I - 1, 1, Nothing)
            Loop
            I = 0
            RcdTemp = Nothing
            EIR = PosPres
            ' Pressures are parsed exactly like temperatures, starting from the line after the
            ' pressure count.
            Do While I < EP
                EIT = InStr(EIR + 1, RetSt, vbCrLf)
                If EIT > 0 Then
                    tSt = Trim$(Mid(RetSt, EIR + 2, EIT - EIR - 2))
                Else
                    tSt = Trim$(Mid(RetSt, EIR + 2))
                End If
                Do While Len(tSt) <> 0
                    RcdTemp = GetNextValue(tSt)
                    If Mid(RcdTemp, 1, 1) = """" Then RcdTemp = Mid(RcdTemp, 2, Len(RcdTemp) - 2)
                    F1 = Val(RcdTemp)
                    F2 = Math.Abs(F1 - Math.Round(F1, 3))
                    If (F2 < F1 * 0.00001) Then
                        F1 = Math.Round(F1, 3)
                    Else
                        F2 = Math.Abs(F1 - Math.Round(F1, 4))
                        If (F2 < F1 * 0.00001) Then
                            F1 = Math.Round(F1, 4)
                        End If
                    End If
                    I = I + 1
                    fpsPressures.ActiveSheet.SetText(I - 1, 1, CStr(F1))
                Loop
                EIR = EIT
            Loop
            Do While I < MaxPres
                I = I + 1
                fpsPressures.ActiveSheet.SetText(I - 1, 1, Nothing)
            Loop
            ' Marks a fresh load. At the end of the method this turns UnitButtonPressed on, so
            ' later activations convert the grids instead of reloading them.
            tableChanged = True
        Else

            ' Unit-change path: each non-empty temperature cell is rewritten from mTUnit to
            ' InUnit(2) and rounded to 5 decimals. If the units are unchanged, the cells are left
            ' alone.
            I = 1
            Do While (I <= MaxTemp)
                If mTUnit <> InUnit(2) Then
                    tSt = fpsTemperatures.ActiveSheet.GetText(I - 1, 1)
                    If Len(tSt) <> 0 Then
                        UnT(mTUnit, InUnit(2), tSt, 0)
                        F1 = MF_CDbl(tSt)
                        F1 = Math.Round(F1, 5)
                        fpsTemperatures.ActiveSheet.SetText(I - 1, 1, MF_CStr(Trim$(CStr(F1))))
                    End If
                End If
                I = I + 1
            Loop

            I = 1
            ' The same conversion is applied to pressure cells, from mPUnit to InUnit(3).
            Do While (I <= MaxPres)
                If mPUnit <> InUnit(3) Then
                    tSt = fpsPressures.ActiveSheet.GetText(I - 1, 1)
                    If Len(tSt) <> 0 Then
                        UnP(mPUnit, InUnit(3), tSt, 0)
                        F1 = MF_CDbl(tSt)
                        F1 = Math.Round(F1, 5)
                        fpsPressures.ActiveSheet.SetText(I - 1, 1, MF_CStr(Trim$(CStr(F1))))
                    End If
                End If
                I = I + 1
            Loop
        End If

        ' The step is taken from the first two rows. Each later difference must match it within
        ' 1e-4 of its magnitude. For example, 10, 20, 30.0005 gives step 10 and tolerance 0.001,
        ' and the third difference is off by 0.0005, so the axis still counts as evenly spaced.
        ' One point or none also counts as evenly spaced.
        Equidistant = True
        If ET > 1 Then
            ObjErr = fpsTemperatures.ActiveSheet.GetText(0, 1)
            F1 = MF_CDbl(ObjErr)
            ObjErr = fpsTemperatures.ActiveSheet.GetText(1, 1)
            F2 = MF_CDbl(ObjErr)
            F12 = F2 - F1
            FileSize = Math.Abs(F12)
            For I = 3 To ET
                F1 = F2
                ObjErr = fpsTemperatures.ActiveSheet.GetText(I - 1, 1)
                F2 = MF_CDbl(ObjErr)
                F1 = F2 - F1
                F1 = Math.Abs(F1 - F12)
                If F1 > FileSize * 0.0001 Then
                    Equidistant = False
                    Exit For
                End If
            Next I
        End If
        EqualPres = True
        If EP > 1 Then
            ObjErr = fpsPressures.ActiveSheet.GetText(0, 1)
            F1 = MF_CDbl(ObjErr)
            ObjErr = fpsPressures.ActiveSheet.GetText(1, 1)
            F2 = MF_CDbl(ObjErr)
            PresStep = F2 - F1
            FileSize = Math.Abs(PresStep)
            For I = 3 To EP
                F1 = F2
                ObjErr = fpsPressures.ActiveSheet.GetText(I - 1, 1)
                F2 = MF_CDbl(ObjErr)
                F1 = F2 - F1
                F1 = Math.Abs(F1 - PresStep)
                If F1 > FileSize * 0.0001 Then
                    EqualPres = False
                    Exit For
                End If

            Next I
        End If
        ' The tab 1 boxes are filled from the grids only on a fresh load with both axes evenly
        ' spaced. Otherwise the else branch converts any existing box values.
        fixedGrid = Equidistant And EqualPres
        If (fixedGrid And Not UnitButtonPressed) Then

            ' Pressure start and finish are copied as grid text, while the temperature ones go
            ' through CDbl and ToString. The step shown is the difference of the first two rows.
            ObjErr = fpsPressures.ActiveSheet.GetText(0, 1)

            If MF_IsNumeric(ObjErr) And (Trim$(ObjErr) <> "") Then
                txtPstart.Text = ObjErr
            Else
                txtPstart.Text = ObjErr
            End If
            ' Finish, step and count are set only when the axis has more than one point, so a
            ' single point fills only the start box.
            If EP > 1 Then
                ObjErr = fpsPressures.ActiveSheet.GetText(EP - 1, 1)
                If MF_IsNumeric(ObjErr) And (Trim$(ObjErr) <> "") Then
                    txtPfinish.Text = ObjErr
                Else
                    txtPfinish.Text = ObjErr
                End If
                txtPstep.Text = PresStep.ToString : txtNPP.Text = CStr(EP)
            End If

            ObjErr = fpsTemperatures.ActiveSheet.GetText(0, 1)
            If MF_IsNumeric(ObjErr) And (Trim$(ObjErr) <> "") Then
                F1 = CDbl(ObjErr)
                txtTstart.Text = F1.ToString
            Else
                txtTstart.Text = ObjErr
            End If

            If ET > 1 Then
                ObjErr = fpsTemperatures.ActiveSheet.GetText(ET - 1, 1)
                If MF_IsNumeric(ObjErr) And (Trim$(ObjErr) <> "") Then
                    F1 = CDbl(ObjErr)
                    txtTfinish.Text = F1.ToString
                Else
                    txtTfinish.Text = ObjErr
                End If
                txtTstep.Text = F12.ToString : txtNTP.Text = CStr(ET)
            End If
        Else
            ' Box values are converted only when the units really changed and a previous unit is
            ' known. A box that cannot be converted ("*Error*") is emptied. The step box goes
            ' through UnPdiff instead of UnP.
            If mPUnit <> InUnit(3) And Not mPUnit = "" Then
                ObjErr = txtPstart.Text
                If Len(ObjErr) <> 0 Then
                    UnP(mPUnit, InUnit(3), ObjErr, 0)
                    If ObjErr <> "*Error*" Then ObjErr = MF_CDbl(ObjErr).ToString
                    If ObjErr = "*Error*" Then
                        txtPstart.Text = ""
                    Else
                        txtPstart.Text = ObjErr
                    End If
                End If

                ObjErr = txtPfinish.Text
                If Len(ObjErr) <> 0 Then
                    UnP(mPUnit, InUnit(3), ObjErr, 0)
                    If ObjErr <> "*Error*" Then ObjErr = MF_CDbl(ObjErr).ToString
                    If ObjErr = "*Error*" Then
                        txtPfinish.Text = ""
                    Else
                        txtPfinish.Text = ObjErr
                    End If
                End If

                ObjErr = txtPstep.Text
                If Len(ObjErr) <> 0 Then
                    UnPdiff(mPUnit, InUnit(3), ObjErr)
                    If ObjErr <> "*Error*" Then ObjErr = MF_CDbl(ObjErr).ToString
                    If ObjErr = "*Error*" Then
                        txtPstep.Text = ""
                    Else
                        txtPstep.Text = ObjErr
                    End If
                End If

            End If
            ' Temperature boxes follow the same rules, with UnT for start and finish and UnTdiff
            ' for the step.
            If mTUnit <> InUnit(2) And Not mTUnit = "" Then

                ObjErr = txtTstart.Text
                If Len(ObjErr) <> 0 Then
                    UnT(mTUnit, InUnit(2), ObjErr, 0)
                    If ObjErr <> "*Error*" Then ObjErr = MF_CDbl(ObjErr).ToString
                    If ObjErr = "*Error*" Then
                        txtTstart.Text = ""
                    Else
                        txtTstart.Text = ObjErr
                    End If
                End If

                ObjErr = txtTfinish.Text
                If Len(ObjErr) <> 0 Then
                    UnT(mTUnit, InUnit(2), ObjErr, 0)
                    If ObjErr <> "*Error*" Then ObjErr = MF_CDbl(ObjErr).ToString
                    If ObjErr = "*Error*" Then
                        txtTfinish.Text = ""
                    Else
                        txtTfinish.Text = ObjErr
                    End If
                End If

                ObjErr = txtTstep.Text
                If Len(ObjErr) <> 0 Then
                    UnTdiff(mTUnit, InUnit(2), ObjErr)
                    If ObjErr <> "*Error*" Then ObjErr = MF_CDbl(ObjErr).ToString
                    If ObjErr = "*Error*" Then
                        txtTstep.Text = ""
                    Else
                        txtTstep.Text = ObjErr
                    End If
                End If

            End If
        End If

        If (Not UnitButtonPressed And tableChanged) Then UnitButtonPressed = True

    End Sub

    ''' <summary>
    ''' Lets the user pick the PVT table file name. CheckFileExists is False so that a new file can
    ''' be named. If the box is blank, a default name is proposed from OlgaFileDefName, an
    ''' incremented OlgaFileSeqNo and the extension. The counter goes up even if the dialog is
    ''' cancelled. Any error jumps to ErrorRoutine and is silently ignored. On Cancel the box keeps
    ''' its text.
    ''' </summary>
    Private Sub cmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse.Click
        '  reads in the PVT table file name.
        On Error GoTo ErrorRoutine
        '
        Dim FileChosen As String
        Dim OpenFLTitle As String

        OpenFLTitle = "Olga PVT Table File"
        frmMFWin.cdbFileOpen.Title = OpenFLTitle
        frmMFWin.cdbFileOpen.InitialDirectory = MFFile_dir
        frmMFWin.cdbFileOpen.CheckFileExists = False
        frmMFWin.cdbFileOpen.ShowReadOnly = False
        Dim sFilter As String = "Olga PVT table files (*.tab)|*.tab|All files (*.*)|*.*"
        frmMFWin.cdbFileOpen.Filter = sFilter
        frmMFWin.cdbFileOpen.DefaultExt = OlgaFileExtension
        FileChosen = Trim$(txtFileName.Text)
        If FileChosen = vbNullString Then
            OlgaFileSeqNo = OlgaFileSeqNo + 1
            FileChosen = OlgaFileDefName & CStr(OlgaFileSeqNo) & "." & OlgaFileExtension
        End If
        frmMFWin.cdbFileOpen.FileName = FileChosen
        If frmMFWin.cdbFileOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FileChosen = frmMFWin.cdbFileOpen.FileName
            txtFileName.Text = FileChosen
        End If
ErrorRoutine:
    End Sub

    ''' <summary>
    ''' Same flow as cmdBrowse_Click, but for the hydrate output file, with its own filter,
    ''' extension and OlgaHydrateFileSeqNo counter.
    ''' </summary>
    Private Sub cmdHydrateBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHydrateBrowse.Click
        '
        On Error GoTo ErrorRoutine
        '
        Dim FileChosen As String
        Dim OpenFLTitle As String

        OpenFLTitle = "Olga Hydrate Formation File"
        frmMFWin.cdbFileOpen.Title = OpenFLTitle
        frmMFWin.cdbFileOpen.InitialDirectory = MFFile_dir
        frmMFWin.cdbFileOpen.CheckFileExists = False
        frmMFWin.cdbFileOpen.ShowReadOnly = False
        Dim sFilter As String = "Olga hydrate formation files (*.hyd)|*.hyd|All files (*.*)|*.*"
        frmMFWin.cdbFileOpen.Filter = sFilter
        frmMFWin.cdbFileOpen.DefaultExt = OlgaHydrateFileExtension
        FileChosen = Trim$(txtHydrateFileName.Text)
        If FileChosen = vbNullString Then
            OlgaHydrateFileSeqNo = OlgaHydrateFileSeqNo + 1
            FileChosen = OlgaHydrateFileDefName & CStr(OlgaHydrateFileSeqNo) & "." & OlgaHydrateFileExtension
        End If
        frmMFWin.cdbFileOpen.FileName = FileChosen
        If frmMFWin.cdbFileOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FileChosen = frmMFWin.cdbFileOpen.FileName
            txtHydrateFileName.Text = FileChosen
        End If
ErrorRoutine:
    End Sub

    ''' <summary>
    ''' Same flow as cmdBrowse_Click, but for the wax output file, with its own filter, extension
    ''' and OlgaWaxFileSeqNo counter.
    ''' </summary>
    Private Sub cmdWaxBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWaxBrowse.Click
        '
        On Error GoTo ErrorRoutine
        '
        Dim FileChosen As String
        Dim OpenFLTitle As String

        OpenFLTitle = "Olga Wax Formation File"
        frmMFWin.cdbFileOpen.Title = OpenFLTitle
        frmMFWin.cdbFileOpen.InitialDirectory = MFFile_dir
        frmMFWin.cdbFileOpen.CheckFileExists = False
        frmMFWin.cdbFileOpen.ShowReadOnly = False
        Dim sFilter As String = "Olga wax formation files (*.wax)|*.wax|All files (*.*)|*.*"
        frmMFWin.cdbFileOpen.Filter = sFilter
        frmMFWin.cdbFileOpen.DefaultExt = OlgaWaxFileExtension
        FileChosen = Trim$(txtWaxFileName.Text)
        If FileChosen = vbNullString Then
            OlgaWaxFileSeqNo = OlgaWaxFileSeqNo + 1
            FileChosen = OlgaWaxFileDefName & CStr(OlgaWaxFileSeqNo) & "." & OlgaWaxFileExtension
        End If
        frmMFWin.cdbFileOpen.FileName = FileChosen
        If frmMFWin.cdbFileOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FileChosen = frmMFWin.cdbFileOpen.FileName
            txtWaxFileName.Text = FileChosen
        End If
ErrorRoutine:
    End Sub

    ''' <summary>
    ''' Validates everything and sends the table command. The order is: grid check, components,
    ''' phase models, file name, optional hydrate and wax checks that extend RcmL, pressure and
    ''' temperature lists from the current tab, the existing-file prompt, and finally MFCmdIn. Any
    ''' failed check shows a message and returns before the engine is asked to build anything.
    ''' </summary>
    Private Sub cmdCalcTable_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalcTable.Click
        Dim I, J, StDo, StRi As Integer
        Dim StCp As String
        Dim RcmL, RcmP As String
        Dim FileNotEx, UTemp, TempF, iden As String
        Dim LgstSelected As Boolean
        Dim multiphase As Boolean
        Dim WaxPhaseFound, LiquidPhaseFound, NParaffin As Boolean
        Dim WaxType As Integer
        Dim kph As Integer
        Dim PY, MY, UY As String
        Dim TS, TY, TX As String
        Dim AJ, EP, CD, HD, JD As Boolean
        Dim LD, ET, UD, KD As Boolean
        Dim EJ, OK As Integer
        Dim OJ, DX, ID As Double
        Dim TD, ND, PD As Double
        Dim OI, TJ As Double
        Dim SB As String = ""
        Dim OL As String = ""
        Dim WT1 As String
        Dim CompName As String = ""
        Dim AK, AI As Integer
        Dim dataError As Boolean

        ' Grid errors are caught first, before any engine queries. CheckData also runs on tab 1,
        ' where the grids mirror the boxes.
        CheckData(dataError) : If dataError Then Exit Sub

        ' MFGetComps fills ncomp, and zero or fewer components stops the calculation.
        MFGetComps() 'gets component data
        If ncomp <= 0 Then
            MsgBox("The components are not defined.", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If

        '
        'check whether models / phases are defined
        '
        Dim ThermModelFound, ViscModelFound As Boolean

        LgstSelected = False

        ThermModelFound = False
        ViscModelFound = False
        MFGetPDsEx()
        'gets phase data
        If gNPD <= 0 Then
            MsgBox("Models and phases are not defined.", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If
        ' Only GAS and LIQUID phases are inspected. A viscosity model and a thermal conductivity
        ' model must each appear on at least one of them, not necessarily the same phase.
        For J = 1 To gNPD
            If gPDPhaseType(J) = "GAS" Or gPDPhaseType(J) = "LIQUID" Then
                If Trim$(gPDViscModName(J)) <> "" Then ViscModelFound = True
                If Trim$(gPDThermModName(J)) <> "" Then ThermModelFound = True

                If gPDSTModName(J) <> vbNullString Then
                    If Not LgstSelected Then
                        ' A surface tension model name containing "MLGST" only triggers the
                        ' warning below, and the calculation continues.
                        LgstSelected = gPDSTModName(J).Contains("MLGST")
                    End If
                End If
            End If
        Next J
        If ViscModelFound = False Or ThermModelFound = False Then
            If Not ViscModelFound And Not ThermModelFound Then
                MsgBox("Viscosity and thermal conductvity models are not defined", _
                    MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                Exit Sub
            ElseIf Not ViscModelFound Then
                MsgBox("Viscosity model is not defined", _
                    MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                Exit Sub
            ElseIf Not ThermModelFound Then
                MsgBox("Thermal conductvity model is not defined", _
                    MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                Exit Sub
            End If
        End If

        If LgstSelected Then MsgBox("The linear gradient theory (LGST) surface" & _
                " tension model is selected. " & vbCrLf & _
                "Surface tension values outside the phase envelope" & _
                " will *not* be calculated.", MsgBoxStyle.Exclamation)


        StDo = 0 : StRi = 0

        FileNotEx = Trim$(txtFileName.Text)
        If Len(FileNotEx) = 0 Then
            MsgBox("You must enter a file name", MsgBoxStyle.Exclamation, "Multiflash")
            txtFileName.Focus()
            Exit Sub
        End If
        iden = Trim$(txtFileIden.Text)
        ' RcmL starts as the quoted file name plus title. Later steps may add hydratefile and
        ' waxfile clauses and an append or overwrite prefix.
        RcmL = """" & FileNotEx & """ title """ & iden & """"

        'check if hydrate file is set
        FileNotEx = Trim$(txtHydrateFileName.Text)
        ' Len is used as a condition here, which Option Strict Off allows, so any non-empty name
        ' is True.
        If Len(FileNotEx) Then
            Try
                'check if output file already exists
                TempF = Dir(FileNotEx, FileAttribute.Normal)
                If (Len(TempF)) Then
                    If MsgBox("The specified hydrate file already exists. Do you want to overwrite it?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Multiflash") = vbNo Then
                        Exit Sub
                    End If
                End If
                multiphase = False
                For I = 1 To gNPD
                    If gPDPhaseType(I) = "HYDRATE" Then multiphase = True
                Next I
                If Not multiphase Then
                    UTemp = " Hydrate phases are not specified, calculation cannot proceed."
                    MsgBox(UTemp, MsgBoxStyle.Exclamation, "Multiflash")
                    Exit Sub
                End If
                If ComponentExists("007732-18-5", I, CompName) = False Or I <= 0 Then
                    UTemp = "Cannot search for hydrates because water is not present"
                    MsgBox(UTemp, MsgBoxStyle.Exclamation, "Multiflash")
                    Exit Sub
                End If
                ' An amount below 1e-35 counts as no water.
                OI = MF_CDbl(CompAmount(I))
                If OI < 1.0E-35 Then
                    UTemp = "Cannot search for hydrates because water is not present"
                    MsgBox(UTemp, MsgBoxStyle.Exclamation, "Multiflash")
                    Exit Sub
                End If
                RcmL = RcmL & " hydratefile """ & FileNotEx & """"
            Catch VBe As System.Exception
                MsgBox("Hydrates file could not be created. " & vbCrLf & CStr(VBe.Message), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                txtHydrateFileName.Focus()
                Exit Sub
            End Try
        End If
        FileNotEx = Trim$(txtWaxFileName.Text)
        If Len(FileNotEx) Then
            Try
                'check if output file already exists
                TempF = Dir(FileNotEx, FileAttribute.Normal)
                If (Len(TempF)) Then
                    If MsgBox("The specified wax file already exists. Do you want to overwrite it?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Multiflash") = vbNo Then
                        Exit Sub
                    End If
                End If
                ' Phase data are fetched again before the wax checks.
                MFGetPDsEx()
                WaxPhaseFound = False : LiquidPhaseFound = False
                WaxType = 0
                ' LiquidPhaseFound means some liquid phase has a key component other than asphaltene or water
                ' (matched by name or CAS number). WaxPhaseFound means a SOLIDSOLUTION or MULTISOLID phase exists. WaxType
                ' keeps the last solid phase type found in gPD order.
                For I = 1 To gNPD
                    If gPDPhaseType(I) = "LIQUID" And _
                    gPDKeyComp(I) <> "ASPHALTENE" And _
                    gPDKeyComp(I) <> "WATER" And _
                    gPDKeyComp(I) <> "007732-18-5" _
                    Then
                        LiquidPhaseFound = True
                    ElseIf gPDPhaseType(I) = "SOLIDSOLUTION" Then
                        WaxPhaseFound = True
                        WaxType = 1
                    ElseIf gPDPhaseType(I) = "MULTISOLID" Then
                        WaxPhaseFound = True
                        WaxType = 2
                    End If
                Next I
                ' Both a wax phase and a liquid phase are required. When both are missing, only
                ' the wax message is shown.
                If Not WaxPhaseFound Or Not LiquidPhaseFound Then
                    If Not WaxPhaseFound Then
                        UTemp = "No wax"
                    Else
                        UTemp = "No liquid"
                    End If
                    UTemp = UTemp & " phase is specified, calculation cannot proceed."
                    MsgBox(UTemp, MsgBoxStyle.Exclamation, "Multiflash")
                    Exit Sub
                End If
                ' The solid model must match the mixture: SOLIDSOLUTION (WaxType 1) needs
                ' n-paraffin components, and MULTISOLID (WaxType 2) must have none. With both
                ' solid types present, the later one in phase order decides.
                CheckCompType("N-paraffin", NParaffin)
                If NParaffin And WaxType = 2 Then
                    MsgBox("n-Paraffins are present in the mixture. " & vbCrLf & "The Coutinho Wax model should be used.", MsgBoxStyle.Exclamation, "Multiflash")
                    Exit Sub
                End If
                If Not NParaffin And WaxType = 1 Then
                    MsgBox("To use the Coutinho Wax model, some n-paraffin" & vbCrLf & "components must be present in the mixture.", MsgBoxStyle.Exclamation, "Multiflash")
                    Exit Sub
                End If


                RcmL = RcmL & " waxfile """ & FileNotEx & """"

            Catch VBe As System.Exception
                MsgBox("Wax file could not be created. " & vbCrLf & CStr(VBe.Message), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                txtWaxFileName.Focus()
                Exit Sub
            End Try
        End If

        ' Tab 1 builds the lists from the boxes, and tab 2 reads them from the grids.
        kph = tbsOLGA.SelectedIndex + 1
        mSelectedTab = tbsOLGA.SelectedIndex + 1
        Select Case kph
            Case 1
                ' Flags: AJ means a start was given, EP a count, CD a step and HD a finish.
                ' Start, step and finish are rounded to 1 decimal.
                StCp = Trim$(txtPstart.Text)
                AJ = False
                If Len(StCp) <> 0 Then
                    If MF_IsNumeric(StCp) = True Then
                        OJ = MF_CDbl(StCp)
                        OJ = Math.Round(OJ, 1)
                        AJ = True
                    Else
                        MsgBox("Starting point for pressure is not a valid " & _
                            "number.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                        txtPstart.Focus()
                        Exit Sub
                    End If
                End If
                EP = False
                PY = Trim$(txtNPP.Text)
                If Len(PY) <> 0 Then
                    If MF_IsNumeric(PY) = True Then
                        ' The range check uses CDbl, but the count is later taken with CInt, which
                        ' rounds. So "50.4" passes and becomes 50, and "3.6" becomes 4.
                        If CDbl(PY) < 1 Then
                            MsgBox("You must enter a positive value for the number" & _
                                " of points for pressure", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                            txtNPP.Focus()
                            Exit Sub
                        ElseIf CDbl(PY) > 50 Then
                            MsgBox("The maximum number of points for pressure is " & CStr(MaxPres), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                            txtNPP.Focus()
                            Exit Sub
                        Else
                            EP = True
                        End If
                    Else
                        MsgBox("Number of points for pressure is not a valid " & _
                            "number.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                        txtNPP.Focus()
                        Exit Sub
                    End If
                    EJ = CInt(PY)
                End If

                CD = False
                MY = Trim$(txtPstep.Text)
                If Len(MY) <> 0 Then
                    If MF_IsNumeric(MY) = True Then
                        DX = MF_CDbl(MY)
                        DX = Math.Round(DX, 1)
                        CD = True
                    Else
                        MsgBox("Step for pressure is not a valid number.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                        txtPstep.Focus()
                        Exit Sub
                    End If
                End If

                HD = False
                UY = Trim$(txtPfinish.Text)
                If Len(UY) <> 0 Then
                    If MF_IsNumeric(UY) = True Then
                        ID = MF_CDbl(UY)
                        ID = Math.Round(ID, 1)
                        HD = True
                    Else
                        MsgBox("Finishing point for pressure is not a valid " & _
                            "number.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                        txtPfinish.Focus()
                        Exit Sub

                    End If
                End If

                ' With a start, there are several cases. Count plus step wins, and any finish is
                ' ignored. Count plus finish derives the step: 10 to 100 with 4 points gives (100
                ' - 10) / 3 = 30. A count of 1 alone gives step 0. Without a count, step plus
                ' finish derives the count, and a start alone or a finish equal to the start gives
                ' one point. Without a start, count, step and finish are all required, and the
                ' start is worked back from the finish.
                JD = False
                If AJ Then 'starting pressure
                    If EP = True Then
                        If CD = True Then
                            JD = True
                        ElseIf HD = True Then
                            JD = True
                            If EJ > 1 Then
                                DX = (ID - OJ) / (EJ - 1)
                                DX = Math.Round(DX, 1)
                            Else
                                DX = 0
                            End If
                        ElseIf EJ = 1 Then
                            DX = 0
                            JD = True
                        End If
                    Else

                        If CD = True Then
                            If HD = True Then
                                OI = ID - OJ
                                If Math.Abs(OI) < 0.0000001 Then
                                    EJ = 1
                                Else
                                    If Math.Abs(DX) < 0.0000001 Then
                                        MsgBox("The pressure step must be non-zero", MsgBoxStyle.Exclamation, "Multiflash")
                                        txtPstep.Focus()
                                        Exit Sub
                                    End If
                                    ' The count is Int(1 + span / step), so the finish may not be
                                    ' reached: 10 to 100 step 25 gives Int(4.6) = 4 points, 10 to
                                    ' 85. A step with the wrong sign gives a count below 1, for
                                    ' example 10 to 100 step -30 gives -2, and that is rejected.
                                    EJ = CInt(Int(1 + OI / DX))
                                    If EJ > MaxPres Then
                                        MsgBox("The specification generates too many pressure points." & vbCrLf & "The maximum is " & CStr(MaxPres), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                                        txtPstep.Focus()
                                        Exit Sub
                                    ElseIf EJ < 1 Then
                                        MsgBox("The finishing point and step for pressure are not consistent", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                                        txtPstep.Focus()
                                        Exit Sub
                                    End If
                                End If
                                JD = True
                            End If
                        Else
                            If HD = True Then
                                OI = ID - OJ
                                If Math.Abs(OI) < 0.0000001 Then
                                    EJ = 1
                                    JD = True
                                End If
                            Else
                                EJ = 1
                                JD = True
                            End If
                            DX = 0
                        End If
                    End If
                Else
                    ' The start is worked back from the finish: finish 100, step 30 and 4 points
                    ' give 100 - 30 * 3 = 10.
                    If EP And CD And HD Then
                        JD = True
                        OJ = ID - DX * (EJ - 1)
                        OJ = Math.Round(OJ, 1)
                    End If
                End If
                If Not JD Then
                    MsgBox("There is not enough information set for pressure" & _
                        " to define the table", MsgBoxStyle.Exclamation, "Multiflash")
                    txtPstep.Focus()
                    Exit Sub
                End If

                'temperature
                TS = Trim$(txtTstart.Text)
                LD = False
                If Len(TS) <> 0 Then
                    If MF_IsNumeric(TS) = True Then
                        TD = MF_CDbl(TS)
                        ' Rounding differs from pressure: the temperature start and finish are
                        ' rounded to 5 decimals and the step to 1 decimal. The case rules for
                        ' temperature match those for pressure.
                        TD = Math.Round(TD, 5)
                        LD = True
                    Else
                        MsgBox("Starting point for temperature is not a valid " & _
                            "number.", MsgBoxStyle.Exclamation, "Multiflash")
                        txtTstart.Focus()
                        Exit Sub
                    End If
                End If
                ET = False
                TY = Trim$(txtNTP.Text)
                If Len(TY) <> 0 Then
                    If MF_IsNumeric(TY) = True Then
                        If CDbl(TY) < 1 Then
                            MsgBox("You must enter a positive value for the number" & _
                                " of points for temperature", MsgBoxStyle.Exclamation, "Multiflash")
                            txtNTP.Focus()
                            Exit Sub
                        ElseIf CDbl(TY) > 50 Then
                            MsgBox("The maximum number of points for temperature is " & CStr(MaxTemp), MsgBoxStyle.Exclamation, "Multiflash")
                            txtNTP.Focus()
                            Exit Sub
                        Else
                            ET = True
                        End If
                    Else
                        MsgBox("Number of points for temperature is not a valid " & _
                            "number.", MsgBoxStyle.Exclamation, "Multiflash")
                        txtNTP.Focus()
                        Exit Sub
                    End If
                    OK = CInt(TY)
                End If
                UD = False
                TX = Trim$(txtTstep.Text)
                If Len(TX) <> 0 Then
                    If MF_IsNumeric(TX) = True Then
                        ND = MF_CDbl(TX)
                        ND = Math.Round(ND, 1)
                        UD = True
                    Else
                        MsgBox("Step for temperature is not a valid number.", MsgBoxStyle.Exclamation, "Multiflash")
                        txtTstep.Focus()
                        Exit Sub

                    End If
                End If
                TY = Trim$(txtTfinish.Text)
                KD = False
                If Len(TY) <> 0 Then
                    If MF_IsNumeric(TY) = True Then
                        PD = MF_CDbl(TY)
                        PD = Math.Round(PD, 5)
                        KD = True
                    Else
                        MsgBox("Finishing point for temperature is not a valid " & _
                            "number.", MsgBoxStyle.Exclamation, "Multiflash")
                        txtTfinish.Focus()
                        Exit Sub
                    End If
                End If
                JD = False
                ' Same case rules as pressure. For example, start 20, finish 80 and 4 points
                ' derive a step of 20, rounded to 1 decimal.
                If LD Then 'starting temperature
                    If ET = True Then
                        If UD = True Then
                            JD = True
                        ElseIf KD = True Then
                            JD = True
                            If OK > 1 Then
                                ND = (PD - TD) / (OK - 1)
                                ND = Math.Round(ND, 1)
                            Else
                                ND = 0
                            End If
                        ElseIf OK = 1 Then
                            ND = 0
                            JD = True
                        End If
                    Else
                        If UD = True Then
                            If KD = True Then
                                OI = PD - TD
                                If Math.Abs(OI) < 0.0000001 Then
                                    OK = 1
                                Else
                                    If Math.Abs(ND) < 0.0000001 Then
                                        MsgBox("The temperature step must be non-zero", MsgBoxStyle.Exclamation, "Multiflash")
                                        txtTstep.Focus()
                                        Exit Sub
                                    End If
                                    OK = CInt(Int(1 + OI / ND))
                                    If OK > MaxTemp Then
                                        MsgBox("The specification generates too many temperature points." & vbCrLf & "The maximum is " & CStr(MaxTemp), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                                        txtTstep.Focus()
                                        Exit Sub
                                    ElseIf OK < 1 Then
                                        MsgBox("The finishing point and step for temperature are not consistent", MsgBoxStyle.Exclamation, "Multiflash")
                                        txtTstep.Focus()
                                        Exit Sub
                                    End If
                                End If
                                JD = True
                            End If
                        Else
                            If KD = True Then
                                OI = PD - TD
                                If Math.Abs(OI) < 0.0000001 Then
                                    OK = 1
                                    JD = True
                                End If
                            Else
                                OK = 1
                                JD = True
                            End If
                            ND = 0
                        End If
                    End If
                Else
                    If ET And UD And KD Then
                        JD = True
                        ' Unlike the temperature start read from its box, a start worked back from
                        ' the finish is rounded to 1 decimal.
                        TD = Math.Round(PD - ND * (OK - 1), 1)
                    End If
                End If
                If Not JD Then
                    MsgBox("There is not enough information set for temperature" & _
                        " to define the table", MsgBoxStyle.Exclamation, "Multiflash")
                    txtTstep.Focus()
                    Exit Sub
                End If
                'construct the pressures and temperatures
                TJ = OJ
                ' Each value is appended with a leading space by repeated addition of the step.
                ' Str$ always writes a period as the decimal separator. For example, start 10,
                ' step 30 and 4 points give " 10 40 70 100", with Str$ adding its own sign space.
                For I = 1 To EJ
                    SB = SB & " " & Str$(TJ)
                    TJ = TJ + DX
                Next I
                TJ = TD
                For I = 1 To OK
                    OL = OL & " " & Str$(TJ)
                    TJ = TJ + ND
                Next I
            Case 2
                ' Grid tab: non-empty cells are appended in row order as typed, without rounding,
                ' and blank rows are skipped. A non-numeric cell stops the calculation.
                For I = 1 To 50
                    If fpsPressures.ActiveSheet.GetText(I - 1, 1) <> Nothing Then
                        WT1 = fpsPressures.ActiveSheet.GetText(I - 1, 1)
                        If MF_IsNumeric(WT1) = True Then
                            SB = SB & " " & fpsPressures.ActiveSheet.GetText(I - 1, 1)
                            StDo = StDo + 1
                        Else
                            MsgBox("Values in the pressure column must be numeric.", MsgBoxStyle.Exclamation, "Multiflash")
                            Exit Sub
                        End If
                    End If
                Next I
                For I = 1 To 50
                    If fpsTemperatures.ActiveSheet.GetText(I - 1, 1) <> Nothing Then
                        WT1 = fpsTemperatures.ActiveSheet.GetText(I - 1, 1)
                        If MF_IsNumeric(WT1) = True Then
                            OL = OL & " " & fpsTemperatures.ActiveSheet.GetText(I - 1, 1)
                            StRi = StRi + 1
                        Else
                            MsgBox("Values in the temperature column must be numeric.", MsgBoxStyle.Exclamation, "Multiflash")
                            Exit Sub
                        End If
                    End If
                Next I
                ' Each axis needs at least one value.
                If StDo = 0 Then
                    MsgBox("Values for pressures must be entered. ", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                    Exit Sub
                End If
                If StRi = 0 Then
                    MsgBox("Values for temperatures must be entered. ", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                    Exit Sub
                End If
        End Select
        FileNotEx = Trim$(txtFileName.Text)
        'check if output file already exists
        Try
            ' If the PVT file exists, a checked append box makes the command start with "append"
            ' without asking. Otherwise the user must agree to "overwrite", or the calculation
            ' stops.
            TempF = Dir(FileNotEx, FileAttribute.Normal)
            If (Len(TempF)) Then
                If Me.cbxAppend.CheckState Then
                    RcmL = "append " & RcmL
                ElseIf MsgBox("The specified PVT file already exists. Do you want to overwrite it?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Multiflash") = vbYes Then
                    RcmL = "overwrite " & RcmL
                Else
                    Exit Sub
                End If
            End If
        Catch VBe As System.Exception
            MsgBox("OLGA file could not be created. " & vbCrLf & CStr(VBe.Message), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            txtFileName.Focus()
            Exit Sub
        End Try

        ' The command has the shape: table, the file clause in RcmL, "pressures", the pressure
        ' list, "; temperatures", the temperature list, then ";;".
        RcmP = "table Olga " & RcmL & " pressures " & SB & "; temperatures " & OL & ";;"
        Cursor = Cursors.WaitCursor
        MFCmdIn(RcmP, AK, AI)
        Cursor = Cursors.Default
        ' Cleared whatever the outcome, so the next activation reloads the table from the engine
        ' output rather than converting what is on screen.
        UnitButtonPressed = False
        ' A non-zero AK from MFCmdIn is an error. The full command text is then passed to DispOut
        ' so the user can see what was sent.
        If AK <> 0 Then
            ' error!
            UTemp = Trim$("Olga PVT table specification:" & vbCrLf & RcmP)
            DispOut(UTemp, 1, "Missing")
            MsgBox("Error calculating Olga PVT table", MsgBoxStyle.Exclamation, "Multiflash")
        Else
            DispOut(Nothing, 1, "Missing")
        End If

    End Sub

    ''' <summary>
    ''' Clears the file boxes and then only the current description, using mSelectedTab as set by
    ''' tab changes. The grids are cleared from column 1 onward, so the row labels in column 0 are
    ''' kept.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        ' Clear all but units on the current tab
        '

        Me.DialogResult = Windows.Forms.DialogResult.None
        txtFileName.Text = ""
        txtFileIden.Text = ""
        txtHydrateFileName.Text = ""

        txtWaxFileName.Text = ""

        If mSelectedTab = 1 Then
            txtNPP.Text = ""
            txtPstart.Text = "" : txtPfinish.Text = "" : txtPstep.Text = ""
            txtNTP.Text = ""
            txtTstart.Text = "" : txtTfinish.Text = "" : txtTstep.Text = ""
        Else
            fpsTemperatures.ActiveSheet.ClearRange(0, 1, fpsTemperatures.ActiveSheet.RowCount, fpsTemperatures.ActiveSheet.ColumnCount, False)
            fpsPressures.ActiveSheet.ClearRange(0, 1, fpsPressures.ActiveSheet.RowCount, fpsPressures.ActiveSheet.ColumnCount, False)
        End If
    End Sub

    ''' <summary>
    ''' Records the current tab so the next FormActivate_Routine reopens it. The form is hidden
    ''' rather than closed.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' Close the current form
        '
        If tbsOLGA.SelectedIndex = 0 Then
            mSelectedTab = 1
        Else
            mSelectedTab = 2
        End If
        HideForm(Me)
    End Sub

    ''' <summary>
    ''' The current units are saved before the units dialog opens, so TableInfo can convert from
    ''' them afterwards. The grids are validated first, and the dialog does not open if they hold a
    ''' bad entry.
    ''' </summary>
    Private Sub cmdUnit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUnit.Click
        ' Display the units dialogue
        Dim dataError As Boolean

        mTUnit = InUnit(2) : mPUnit = InUnit(3)
        mSelectedTab = tbsOLGA.SelectedIndex + 1
        CheckData(dataError) : If dataError Then Exit Sub
        ' Makes the next TableInfo call take the conversion path instead of reloading from the
        ' engine.
        UnitButtonPressed = True
        DisplayUnitsForm()
    End Sub

    ''' <summary>
    ''' Owner drawing is needed for Tabs_DrawItem to paint the tab headers.
    ''' </summary>
    Private Sub frmOLGA_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'form load procedures
        tbsOLGA.DrawMode = TabDrawMode.OwnerDrawFixed
        FormActivate_Routine()
    End Sub

    ''' <summary>
    ''' Unless ClearOptionSelected is set, closing is turned into the close button's hide and then
    ''' cancelled. The shared state is reset only when the form really closes.
    ''' </summary>
    Private Sub frmOLGA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        '  Form query unload code

        If Not ClearOptionSelected Then
            cmdClose_Click(cmdClose, New System.EventArgs())
            e.Cancel = True
        End If
        If Not e.Cancel = True Then
            UnitButtonPressed = False : mSelectedTab = 0
        End If

        ' Any grid selection is cleared whether or not the close went ahead.
        ClearSelection(Me.fpsTemperatures, 0, 1)
        ClearSelection(Me.fpsPressures, 0, 1)
    End Sub

    ''' <summary>
    ''' Focus is moved to the grid before the popup menu is shown, so cut, copy and paste act on
    ''' this grid.
    ''' </summary>
    Private Sub fpsPressures_MouseUp(ByVal eventSender As System.Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsPressures.MouseUp
        'display popupmenu for cut, copy, and paste

        If EventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            Me.fpsPressures.Focus()
            ShowPopupMenu(eventSender, EventArgs)
        End If

    End Sub

    Private Sub fpsPressures_Change(ByVal sender As System.Object, ByVal EventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsPressures.Change
        fpsPressures_ChangeEventCode(EventArgs.Row, EventArgs.Column)
    End Sub

    Private Sub fpsPressures_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        fpsPressuresLostFocus = False
    End Sub

    ''' <summary>
    ''' The Delete key clears the selected cells through DeleteGridData.
    ''' </summary>
    Private Sub fpsPressures_KeyDown(ByVal sender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fpsPressures.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Delete Then DeleteGridData(fpsPressures)
    End Sub

    ''' <summary>
    ''' Cancels the move out of the cell once after a rejected entry, then resets the flag.
    ''' </summary>
    Private Sub fpsPressures_LeaveCell(ByVal sender As Object, ByVal EventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles fpsPressures.LeaveCell
        EventArgs.Cancel = mLeaveCellPress
        mLeaveCellPress = False
    End Sub

    Private Sub fpsTemperatures_MouseUp(ByVal eventSender As System.Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsTemperatures.MouseUp
        'display popupmenu for cut, copy, and paste

        If EventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            Me.fpsTemperatures.Focus()
            ShowPopupMenu(eventSender, EventArgs)
        End If

    End Sub

    Private Sub fpsTemperatures_Change(ByVal sender As System.Object, ByVal EventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsTemperatures.Change
        fpsTemperatures_ChangeEventCode(EventArgs.Row, EventArgs.Column)
    End Sub

    Private Sub fpsTemperatures_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        fpsTemperaturesLostFocus = False
    End Sub

    Private Sub fpsTemperatures_KeyDown(ByVal sender As Object, ByVal EventArgs As System.Windows.Forms.KeyEventArgs) Handles fpsTemperatures.KeyDown
        If EventArgs.KeyCode = System.Windows.Forms.Keys.Delete Then DeleteGridData(fpsTemperatures)
    End Sub

    Private Sub fpsTemperatures_LeaveCell(ByVal sender As Object, ByVal EventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles fpsTemperatures.LeaveCell
        EventArgs.Cancel = mLeaveCellTemp
        mLeaveCellTemp = False
    End Sub

    ''' <summary>
    ''' Shows the frame for the chosen tab and, unless UnitButtonPressed is set, rebuilds one
    ''' description from the other, using mSelectedTab as the previous tab. If the previous tab was
    ''' not tab 1 (including the first activation, with 0), the boxes are cleared and refilled from
    ''' the grids when the grids are evenly spaced. If it was tab 1, the grids are regenerated from
    ''' the boxes. When UnitButtonPressed is set, nothing is rewritten.
    ''' </summary>
    Private Sub tbsOLGA_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbsOLGA.SelectedIndexChanged
        Dim CurrentTab As Integer
        CurrentTab = tbsOLGA.SelectedIndex + 1
        Dim I As Integer
        Dim A, B, D, E As Double
        Dim EE As Boolean
        Dim IT, IP, J As Integer
        Dim TS As String
        Dim TT As String
        Dim TT1 As String
        Dim Pstart As Double
        Dim Pstep As Double
        Dim Tstart As Double
        Dim Tstep As Double
        ' FraOLGA frames 1 and 2 correspond to the tabs, and only the current one stays visible.
        For I = 1 To 2
            If CurrentTab = I Then
                FraOLGA(CShort(I)).Visible = True
            Else
                FraOLGA(CShort(I)).Visible = False
            End If
        Next I
        FraOLGA(CShort(CurrentTab)).BringToFront()
        If (Not UnitButtonPressed And mSelectedTab <> 1) Then
            txtPstart.Text = Nothing : txtPfinish.Text = Nothing : txtPstep.Text = Nothing
            txtNPP.Text = Nothing
            txtTstart.Text = Nothing : txtTfinish.Text = Nothing : txtTstep.Text = Nothing
            txtNTP.Text = Nothing

            EE = True : I = 0
            If Len(fpsTemperatures.ActiveSheet.GetText(0, 1)) <> 0 Then
                I = 1
                TS = fpsTemperatures.ActiveSheet.GetText(0, 1)
                B = MF_CDbl(TS)
                If Len(fpsTemperatures.ActiveSheet.GetText(1, 1)) <> 0 Then
                    I = 2
                    TS = fpsTemperatures.ActiveSheet.GetText(1, 1)
                    A = MF_CDbl(TS)
                    E = A - B
                    For J = 3 To MaxTemp
                        If Len(fpsTemperatures.ActiveSheet.GetText(J - 1, 1)) = 0 Then Exit For
                        I = J
                        B = A
                        TS = fpsTemperatures.ActiveSheet.GetText(J - 1, 1)
                        A = MF_CDbl(TS)
                        B = A - B - E
                        If Math.Abs(B) > 0.000001 Then
                            EE = False
                            Exit For
                        End If
                    Next J
                End If
            End If
            ' For example, grid values 10, 20, 30 give start 10, finish 30, step 10 and 3 points,
            ' with start and finish rounded to 1 decimal. One value fills only the start. Uneven
            ' spacing leaves all boxes empty.
            If EE And I > 0 Then
                TS = fpsTemperatures.ActiveSheet.GetText(0, 1)

                If MF_IsNumeric(TS) = True Then
                    D = MF_CDbl(TS)
                    D = Math.Round(D, 1)
                    txtTstart.Text = CStr(D)
                Else
                    txtTstart.Text = TS
                End If
                If I > 1 Then
                    TS = fpsTemperatures.ActiveSheet.GetText(I - 1, 1)
                    If MF_IsNumeric(TS) = True Then
                        D = MF_CDbl(TS)
                        D = Math.Round(D, 1)
                        txtTfinish.Text = CStr(D)
                    Else
                        txtTfinish.Text = TS
                    End If
                    txtTstep.Text = CStr(Math.Round(E, 1))
                    txtNTP.Text = CStr(I)
                End If
            End If

            ' Pressures go through the same scan and box filling as temperatures.
            EE = True : IP = 0
            If Len(fpsPressures.ActiveSheet.GetText(0, 1)) <> 0 Then
                IP = 1
                TS = fpsPressures.ActiveSheet.GetText(0, 1)
                B = MF_CDbl(TS)
                If Len(fpsPressures.ActiveSheet.GetText(1, 1)) <> 0 Then
                    IP = 2
                    TS = fpsPressures.ActiveSheet.GetText(1, 1)
                    A = MF_CDbl(TS)
                    E = A - B
                    For J = 3 To MaxPres
                        If Len(fpsPressures.ActiveSheet.GetText(J - 1, 1)) = 0 Then Exit For
                        IP = J
                        B = A
                        TS = fpsPressures.ActiveSheet.GetText(J - 1, 1)
                        A = MF_CDbl(TS)
                        B = A - B - E
                        If Math.Abs(B) > 0.000001 Then
                            EE = False
                            Exit For
                        End If
                    Next J
                End If
            End If
            If EE And IP > 0 Then
                TS = fpsPressures.ActiveSheet.GetText(0, 1)
                If MF_IsNumeric(TS) = True Then
                    D = MF_CDbl(TS)
                    D = Math.Round(D, 1)
                    txtPstart.Text = CStr(D)
                Else
                    txtPstart.Text = TS
                End If
                If IP > 1 Then
                    TS = fpsPressures.ActiveSheet.GetText(IP - 1, 1)
                    If MF_IsNumeric(TS) = True Then
                        D = MF_CDbl(TS)
                        D = Math.Round(D, 1)
                        txtPfinish.Text = CStr(D)
                    Else
                        txtPfinish.Text = TS
                    End If
                    txtPstep.Text = CStr(Math.Round(E, 1))
                    txtNPP.Text = CStr(IP)
                End If
            End If
        ElseIf Not UnitButtonPressed And mSelectedTab = 1 Then
            ' Coming from tab 1, the grid is generated from the boxes. A missing count is taken as
            ' Int(1 + (finish - start) / step), rounded down as in cmdCalcTable_Click. For example,
            ' 10 to 100 with step 25 gives 4 points.
            If Len(txtPstart.Text) <> 0 Then
                TT = txtPstart.Text
                A = MF_CDbl(TT)
                Pstart = Math.Round(A, 1)
                ' A numeric count box takes priority over finish and step, which are then used
                ' only to set the step.
                If Len(txtNPP.Text) <> 0 AndAlso IsNumeric(txtNPP.Text) Then
                    IP = CInt(txtNPP.Text)
                Else
                    If Len(txtPfinish.Text) <> 0 And Len(txtPstep.Text) <> 0 Then
                        TT = txtPstep.Text
                        ' A step of 1e-4 or less cannot give a count, so a single point is used.
                        If MF_CDbl(TT) > 0.0001 Then
                            TT = txtPfinish.Text
                            TT1 = txtPstep.Text
                            IP = CInt(Int(1 + (MF_CDbl(TT) - A) / MF_CDbl(TT1)))
                        Else
                            IP = 1
                        End If
                    Else
                        IP = 1
                    End If
                End If
                ' If there is no step, it is derived from the finish: 0 to 90 with 4 points gives
                ' 30. With neither a step nor a usable finish, the axis falls back to a single
                ' point.
                If Len(txtPstep.Text) <> 0 Then
                    TT = txtPstep.Text
                    Pstep = MF_CDbl(TT)
                ElseIf Len(txtPfinish.Text) <> 0 And IP > 1 Then
                    TT = txtPfinish.Text
                    Pstep = (MF_CDbl(TT) - A) / (IP - 1)
                Else
                    IP = 1
                End If
                Pstep = Math.Round(Pstep, 1)
                ' The count is capped at MaxPres rather than rejected, so extra points are
                ' dropped.
                If IP > MaxPres Then IP = MaxPres
            Else
                ' Without a start, the count, step and finish are all needed, and the start is
                ' worked back from the finish. Otherwise IP is 0.
                If Len(txtNPP.Text) <> 0 And Len(txtPstep.Text) <> 0 And Len(txtPfinish.Text) <> 0 And IsNumeric(txtNPP.Text) Then
                    TT = txtPstep.Text
                    Pstep = MF_CDbl(TT)
                    Pstep = Math.Round(Pstep, 1)
                    TT = txtPfinish.Text
                    Pstart = MF_CDbl(TT)
                    IP = CInt(txtNPP.Text)
                    Pstart = Pstart - (IP - 1) * Pstep
                    Pstart = Math.Round(Pstart, 1)
                Else
                    IP = 0
                End If
            End If
            ' Values are written by repeated addition from the rounded start. With IP 0, the
            ' clearing loop starts at row 0, so the column ends up empty.
            A = Pstart
            fpsPressures.ActiveSheet.SetText(0, 1, CStr(Pstart))
            For J = 2 To IP
                A = A + Pstep
                fpsPressures.ActiveSheet.SetText(J - 1, 1, CStr(A))
            Next J
            For J = IP + 1 To MaxPres
                fpsPressures.ActiveSheet.SetText(J - 1, 1, Nothing)
            Next J

            ' Temperatures are rebuilt with the same rules as pressures.
            If Len(txtTstart.Text) <> 0 Then
                TT = txtTstart.Text
                A = MF_CDbl(TT)
                Tstart = Math.Round(A, 1)
                If Len(txtNTP.Text) <> 0 AndAlso IsNumeric(txtNTP.Text) Then
                    IT = CInt(txtNTP.Text)
                Else
                    If Len(txtTfinish.Text) <> 0 And Len(txtTstep.Text) <> 0 Then
                        TT = txtTstep.Text
                        If MF_CDbl(TT) > 0.0001 Then
                            TT = txtTfinish.Text
                            TS = txtTstep.Text
                            IT = CInt(Int(1 + (MF_CDbl(TT) - A) / MF_CDbl(TS)))
                        Else
                            IT = 1
                        End If
                    Else
                        IT = 1
                    End If
                End If
                If Len(txtTstep.Text) <> 0 Then
                    TT = txtTstep.Text
                    Tstep = MF_CDbl(TT)
                ElseIf Len(txtTfinish.Text) <> 0 And IT > 1 Then
                    TT = txtTfinish.Text
                    Tstep = (MF_CDbl(TT) - A) / (IT - 1)
                Else
                    IT = 1
                End If
                Tstep = Math.Round(Tstep, 1)
                If IT > MaxTemp Then IT = MaxTemp
            Else
                If Len(txtNTP.Text) <> 0 And Len(txtTstep.Text) <> 0 And Len(txtTfinish.Text) <> 0 And IsNumeric(txtNTP.Text) Then
                    TT = txtTstep.Text
                    Tstep = MF_CDbl(TT)
                    Tstep = Math.Round(Tstep, 1)
                    TT = txtTfinish.Text
                    A = MF_CDbl(TT)
                    IT = CInt(txtNTP.Text)
                    Tstart = A - (IT - 1) * Tstep
                    Tstart = Math.Round(Tstart, 1)
                Else
                    IT = 0
                End If
            End If
            A = Tstart
            fpsTemperatures.ActiveSheet.SetText(0, 1, CStr(Tstart))
            For J = 2 To IT
                A = A + Tstep
                fpsTemperatures.ActiveSheet.SetText(J - 1, 1, CStr(A))
            Next J
            For J = IT + 1 To MaxTemp
                fpsTemperatures.ActiveSheet.SetText(J - 1, 1, Nothing)
            Next J
            'Set the active cell to the first cell once grid has been filled.
            fpsTemperatures.ActiveSheet.SetActiveCell(0, 1)
            ' Both grids are left with the first value cell active.
            fpsPressures.ActiveSheet.SetActiveCell(0, 1)
        End If
        ' Updated last, so the next call sees this tab as the previous one.
        mSelectedTab = tbsOLGA.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' Paints each tab header with the control colour and centred black text. The selected tab's
    ''' area is grown by 2 pixels on each side so it stands out. The brushes and the format are
    ''' disposed after each paint.
    ''' </summary>
    Private Sub Tabs_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbsOLGA.DrawItem
        ' sender is used late-bound, which Option Strict Off permits.
        Dim myTab As TabPage = sender.TabPages(e.Index)
        Dim myTabArea As Rectangle = sender.GetTabRect(e.Index)
        Dim fillBrush As New SolidBrush(Color.FromKnownColor(KnownColor.Control))
        Dim textBrush As New SolidBrush(Color.Black)
        Dim sf As New StringFormat

        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        If ((e.State And DrawItemState.Selected) <> 0) Then
            myTabArea.Inflate(2, 2)
        End If
        e.Graphics.FillRectangle(fillBrush, myTabArea)
        e.Graphics.DrawString(myTab.Text, e.Font, textBrush, CType(myTabArea, RectangleF), sf)

        fillBrush.Dispose()
        textBrush.Dispose()
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' Runs TableInfo first, since it may reload or convert the values. It then selects the tab:
    ''' the remembered one if there is one, otherwise tab 1 when both axes are evenly spaced and tab
    ''' 2 when not.
    ''' </summary>
    Public Sub FormActivate_Routine()

        Dim Equidistant As Boolean

        TableInfo(Equidistant)

        If (mSelectedTab <> 0) Then
            If (mSelectedTab = 1) Then
                tbsOLGA.SelectedIndex = 0
            Else
                tbsOLGA.SelectedIndex = 1
            End If
        Else
            If Equidistant Then
                tbsOLGA.SelectedIndex = 0
                mSelectedTab = 1
            Else
                tbsOLGA.SelectedIndex = 1
                mSelectedTab = 2
            End If
        End If

        ' Called directly because setting SelectedIndex to its current value does not raise the
        ' event, and the boxes or grids still need syncing.
        tbsOLGA_SelectedIndexChanged(tbsOLGA, New System.EventArgs())

        '  Set the units to display.
        lblPres.Item(1).Text = "Pressure / " & InUnit(3)
        lblPres.Item(2).Text = "Pressure / " & InUnit(3)
        ' The remembered units are updated only after TableInfo has converted from the old ones.
        ' Setting them earlier would make the next conversion a no-op.
        mPUnit = InUnit(3)
        fpsPressures.ActiveSheet.SetActiveCell(0, 1)
        lblTemp.Item(1).Text = "Temperature / " & InUnit(2)
        lblTemp.Item(2).Text = "Temperature / " & InUnit(2)
        mTUnit = InUnit(2)
        fpsTemperatures.ActiveSheet.SetActiveCell(0, 1)

        ' Set focus to the top.
        txtFileName.Focus()

        ' ExtendRightColumn is applied to both grids once the form is set up.
        ExtendRightColumn(fpsPressures)
        ExtendRightColumn(fpsTemperatures)

    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Runs after InitializeComponent because it sizes the form and fills the grids.
        FormLoad_Routine()
    End Sub

    ''' <summary>
    ''' Sizes and places the form through the ByRef values returned by PosForm. It gives each grid
    ''' 50 rows labelled 1 to 50 in column 0 and resets the shared state. With mSelectedTab at 0,
    ''' the first activation chooses the tab by grid spacing.
    ''' </summary>
    Private Sub FormLoad_Routine()

        Dim wl, wt, jpk, wd As Single
        Dim I As Integer
        wt = Me.Height
        wl = Me.Width
        PosForm(wt, wl, jpk, wd)
        Me.Width = CInt(wl)
        Me.Height = CInt(wt)
        Me.Top = CInt(jpk)
        Me.Left = CInt(wd)

        fpsPressures.ActiveSheet.RowCount = 50
        For I = 1 To 50
            fpsPressures.ActiveSheet.SetText(I - 1, 0, Str(I))
        Next I
        fpsTemperatures.ActiveSheet.RowCount = 50
        For I = 1 To 50
            fpsTemperatures.ActiveSheet.SetText(I - 1, 0, Str(I))
        Next I
        UnitButtonPressed = False
        mPUnit = InUnit(3) : mTUnit = InUnit(2) : mSelectedTab = 0

        ' Enter moves down to the next row, which allows quick column entry.
        MapEnterKey(Me.fpsPressures, FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        MapEnterKey(Me.fpsTemperatures, FarPoint.Win.Spread.SpreadActions.MoveToNextRow)

    End Sub

    ''' <summary>
    ''' Checks one pressure cell after an edit or paste. An empty cell is ignored, and non-numeric
    ''' text is cleared and kept active. A number goes through UnP to "Pa" and is rejected if it is
    ''' negative or gives "*Error*". Ia starts at 0, so an accepted value sets UnitButtonPressed,
    ''' and the next TableInfo then converts the edited grid rather than reloading it.
    ''' </summary>
    Private Sub fpsPressures_ChangeEventCode(ByVal pRow As Integer, ByVal pColumn As Integer)

        Dim WD As Double
        Dim RngEr, RngEa As Integer
        Dim Ia As Integer
        Dim ObjErr As Object = Nothing
        Dim WN As String

        If fpsPressuresLostFocus Then Exit Sub

        ObjErr = fpsPressures.ActiveSheet.GetText(pRow, pColumn)

        If Trim$(ObjErr) = vbNullString Then Exit Sub

        If Not (IsNumeric(ObjErr)) Then
            MsgBox("Entry must be a number.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
            fpsPressures.ActiveSheet.SetText(pRow, pColumn, "")
            fpsPressures.ActiveSheet.SetActiveCell(pRow, pColumn)
            mLeaveCellPress = True
        Else
            WN = CStr(ObjErr)
            RngEr = pRow
            RngEa = pColumn
            If InUnit(3) <> "K" Then UnP(InUnit(3), "Pa", WN, 0)
            If WN <> "*Error*" Then
                WD = MF_CDbl(WN)
                If WD < 0 Then
                    Ia = -1
                End If
            ElseIf WN = "*Error*" Then
                Ia = -1
            End If
            ' In both rejection paths, mLeaveCellPress makes the next LeaveCell event cancel, so
            ' the cursor stays in the bad cell.
            If Ia = 0 Then
                mLeaveCellPress = False
                UnitButtonPressed = True
            Else
                mLeaveCellPress = True
                If Ia = -1 Then
                    MsgBox("Entry for pressures must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                End If
                fpsPressures.ActiveSheet.SetActiveCell(pRow, pColumn)
                Me.fpsPressures.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' A paste does not raise Change for each cell, so every cell of the first selection range is
    ''' checked here. Each rejected cell shows its own message.
    ''' </summary>
    Private Sub fpsPressures_ClipboardPasted(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles fpsPressures.ClipboardPasted

        Dim RgeInpaste As FarPoint.Win.Spread.Model.CellRange = Me.fpsPressures.ActiveSheet.GetSelection(0)
        If (RgeInpaste Is Nothing) Then
            Exit Sub
        End If
        Dim coles As Integer
        Dim rowes As Integer
        For coles = RgeInpaste.Column To RgeInpaste.Column + RgeInpaste.ColumnCount - 1 Step 1
            For rowes = RgeInpaste.Row To RgeInpaste.Row + RgeInpaste.RowCount - 1 Step 1
                Me.fpsPressures_ChangeEventCode(rowes, coles)
            Next rowes
        Next coles
    End Sub

    ''' <summary>
    ''' Same checks as fpsPressures_ChangeEventCode, but the number goes through UnT to "K" and the
    ''' one-shot flag is mLeaveCellTemp.
    ''' </summary>
    Private Sub fpsTemperatures_ChangeEventCode(ByVal pRow As Integer, ByVal pColumn As Integer)

        Dim WD As Double
        Dim RngEr, RngEa As Integer
        Dim Ia As Integer
        Dim ObjErr As Object = Nothing
        Dim WN As String

        If fpsTemperaturesLostFocus Then Exit Sub

        ObjErr = fpsTemperatures.ActiveSheet.GetText(pRow, pColumn)
        If Trim$(ObjErr) = vbNullString Then Exit Sub
        If Not (IsNumeric(ObjErr)) Then
            MsgBox("Entry must be a number.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
            fpsTemperatures.ActiveSheet.SetText(pRow, pColumn, "")
            fpsTemperatures.ActiveSheet.SetActiveCell(pRow, pColumn)
            mLeaveCellTemp = True
        Else
            WN = CStr(ObjErr)
            RngEr = pRow
            RngEa = pColumn
            If InUnit(2) <> "K" Then UnT(InUnit(2), "K", WN, 0)
            If WN <> "*Error*" Then
                WD = MF_CDbl(WN)
                If WD < 0 Then
                    Ia = -1
                End If
            ElseIf WN = "*Error*" Then
                Ia = -1
            End If
            If Ia = 0 Then
                mLeaveCellTemp = False
                UnitButtonPressed = True
            Else
                mLeaveCellTemp = True
                If Ia = -1 Then
                    MsgBox("Entry for temperature must be postive.", MsgBoxStyle.Exclamation, "Multiflash")
                End If
                fpsTemperatures.ActiveSheet.SetActiveCell(pRow, pColumn)
                Me.fpsTemperatures.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs the temperature cell check over every cell of the first selection range after a paste.
    ''' </summary>
    Private Sub fpsTemperatures_ClipboardPasted(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles fpsTemperatures.ClipboardPasted

        Dim RgeInpaste As FarPoint.Win.Spread.Model.CellRange = Me.fpsTemperatures.ActiveSheet.GetSelection(0)
        If (RgeInpaste Is Nothing) Then
            Exit Sub
        End If
        Dim coles As Integer
        Dim rowes As Integer
        For coles = RgeInpaste.Column To RgeInpaste.Column + RgeInpaste.ColumnCount - 1 Step 1
            For rowes = RgeInpaste.Row To RgeInpaste.Row + RgeInpaste.RowCount - 1 Step 1
                Me.fpsTemperatures_ChangeEventCode(rowes, coles)
            Next rowes
        Next coles
    End Sub

End Class
