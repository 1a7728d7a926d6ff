' Sets up the main window of the application and routes all text output into its output grid. The
' load handler registers global exception handlers, initialises the shared globals, restores the
' saved window geometry from the registry, and lays out the conditions, comments and composition
' controls relative to one another. It then initialises the engine, prints the banner through
' DispOut, and last of all opens any problem file named on the command line. DispOut word-wraps a
' message, appends the engine's pending output text, and raises message boxes for a few recognised
' error and warning codes. It then reloads the grid with the old contents plus the new text.
Option Strict Off
Option Explicit On
Imports PVTVBVER
Imports PropPkgGlobals
Imports System.Runtime.InteropServices
Imports MFVBVER
Partial Friend Class frmMFWin
    Inherits System.Windows.Forms.Form

#Region "Form Events"
#Region "Load/Unload"
    Private Sub frmMFWin_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated

    End Sub
    Private Sub frmMFWin_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim fil As String
        Dim Title As String
        Dim inputMap As FarPoint.Win.Spread.InputMap

        ' The handlers are registered before any other setup, so failures later in this method
        ' still reach the global error routines.
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf GLOBALERRORHANDLER
        AddHandler System.Windows.Forms.Application.ThreadException, AddressOf THREADERRORHANDLER

        ' The form stays hidden while it is being laid out and is only shown after its settings
        ' have been applied.
        Me.Hide()
        'Common setings for all MF UIs
        For i = 0 To MAXFORM
            gVisibleForm(i) = False
        Next i

        Call InitialiseMFGUIGlobals()
        Call InitialiseMFGUIConditions()

        Me.Text = "Multiflash 4.3 for gPROMS"
        Title = "Multiflash 4.3 for gPROMS"
        mnuCalcChemEqm.Visible = False
        mnuCalcsep6.Visible = False
        mnuTablePipesim.Enabled = False
        mnuTableOLGA.Enabled = False
        mnuTableProsper.Enabled = False
        ' In CO edit mode the configuration belongs to the host simulator, so file loading,
        ' saving, export, printing and the PVT menu are switched off.
        If COEditMode = True Then
            tbrToolbar.Items("ID_OPEN").Enabled = False
            tbrToolbar.Items("ID_SAVE").Enabled = False
            mnuFileLoad.Enabled = False
            mnuFileSaveProblem.Enabled = False
            mnuFileSaveProblemAs.Enabled = False
            mnuFileExportCOTPP.Enabled = False
            mnuFileSaveResults.Enabled = False
            mnuFilePrintResults.Enabled = False
            mnuPVTSim.Enabled = False
            mnuFileExit.Text = "&Exit (Return to Simulator)..."

            mnuTablePipesim.Enabled = False
            mnuTableProsper.Enabled = False
            mnuTableOLGA.Enabled = False
            fraFluidComments.Text = "PP Description"
        End If

        Call SetWindowPosition()

        ' Each block below is positioned from the bottom or right edge of the block before it, so
        ' this order of assignments matters.
        tbrToolbar.Top = MainMenu1.Bottom
        'setup conditions frame   Revised prior to release of version 3.1:
        fraConditions.Left = 0
        fraConditions.Top = (tbrToolbar.Top + tbrToolbar.Height)
        'Conditions frame width set at size required for longest label
        Dim LabelSize As SizeF = lblCondIn(0).CreateGraphics.MeasureString(lblCondIn(0).Text, lblCondIn(0).Font)
        Dim SizeOfalabel As Integer = LabelSize.Width
        fraConditions.Width = SizeOfalabel * 2 + SizeOfalabel + txtCondIn(0).Width * 2 + 80
        fraConditions.Height = 96

        Dim MidForm As Integer
        For i = 0 To 2
            lblCondIn(i).Left = fraConditions.Left + 20
            txtCondIn(i).Left = fraConditions.Left + 20 + lblCondIn(0).Width
            lblCondUnit(i).Left = fraConditions.Left + 20 + lblCondIn(0).Width + txtCondIn(0).Width
        Next i
        ' The right-hand column starts at half the frame width plus 20, which is 270 for a
        ' 500-pixel frame.
        MidForm = (fraConditions.Width / 2) + 20
        For i = 3 To 5
            lblCondIn(i).Left = fraConditions.Left + MidForm
            txtCondIn(i).Left = fraConditions.Left + MidForm + lblCondIn(5).Width
            lblCondUnit(i).Left = fraConditions.Left + MidForm + lblCondIn(5).Width + txtCondIn(5).Width
        Next i

        inputMap = fpsOutput.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)

        With inputMap
            ' Ctrl+C and Ctrl+X are mapped to no action while the output grid has focus.
            .Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.None)
            .Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.X, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.None)
        End With

        fpsOutput.Left = 0
        fpsOutput.ActiveSheet.Columns(0).Width = 165

        fpsOutput.Top = (fraConditions.Top + fraConditions.Height + 4)

        fraFluidComments.Top = fraConditions.Top
        fraFluidComments.Left = (fraConditions.Left + fraConditions.Width) + 6
        fraFluidComments.Width = (cmdComposition.Width)
        fraFluidComments.Height = 67

        txtFluidComments.Left = 5
        txtFluidComments.Top = 15
        txtFluidComments.Width = fraFluidComments.Width - 2
        txtFluidComments.Height = 46
        mFluidCommentOld = ""

        cmdComposition.Top = fraFluidComments.Top + fraFluidComments.Height + 7
        cmdComposition.Left = fraConditions.Left + fraConditions.Width + 6
        cmdComposition.Height = 21
        cmdComposition.Enabled = False
        cmdCompRollup.Top = cmdComposition.Top
        cmdCompRollup.Height = cmdComposition.Height
        cmdCompRollup.Width = 25
        cmdCompRollup.Left = cmdComposition.Left + cmdComposition.Width - cmdCompRollup.Width
        cmdCompRollup.Visible = False

        fpsComposition.Top = cmdComposition.Top + cmdComposition.Height
        fpsComposition.Left = cmdComposition.Left

        mCurrentRow = 1

        CompRowsMax = 10
        ' One pixel is added to the first row's height to get the per-row height used for the
        ' composition grid.
        RowHeight = fpsComposition.ActiveSheet.GetRowHeight(0) + 1
        fpsComposition.ActiveSheet.SetActiveCell(0, 0)
        fpsComposition.Visible = False

        mAmountValid = True
        Call InitialiseMF()
        Call MFGetUnitNames()
        ' With a Nothing message and separator 0, only the banner text is written to the output.
        Call DispOut(Nothing, 0, MFBanner)
        'Paint window
        Call ApplyUnitsSettings()
        Call GetMFMainSheetSettings()
        Call ApplyMFMainSheetSettings()

        Call GetPageSetupSettings()

        Call SetPropOutLevelToPref()
        Me.Show()

        ' The resize handler is called directly so the grids are fitted to the restored window
        ' size once it is visible.
        frmMFWin_Resize(eventSender, eventArgs)

        frmMFSplash.Close()
        Me.Refresh()

        If Not GetHelpFile() Then
            Dim strTitle As String
            strTitle = "The Multiflash help file could not be found" & vbCrLf & vbCrLf
            strTitle = strTitle & "The file MFWin43.chm must be in the same folder as" & vbCrLf
            strTitle = strTitle & "the Multiflash program or in another folder on the Path"
            MsgBox(strTitle, MsgBoxStyle.Exclamation, "Multiflash help not available")
        End If
        '
        If gWFECalc = True Then
            ' Calculations are available, so only a separator line is output; otherwise the
            ' Calculate menu is disabled and an explanatory note is printed.
            Call DispOut(Nothing, 1, Nothing)
        Else
            mnuCalculate.Enabled = False
            fil = "Note: This copy of Multiflash can be used to configure the models, components" & vbCrLf
            fil = fil & "and phases and to save the configuration file." & vbCrLf
            fil = fil & "It does not carry out flash calculations."
            Call DispOut(fil, 1, Nothing)
        End If
        '
        Call UpdateInputDisplay()
        '
        For i = 0 To 8
            ' All nine recent-file entries are cleared first, and they are refilled only outside
            ' CO edit mode.
            mnuRecentlyUsedFile(i).Visible = False
            mnuRecentlyUsedFile(i).Text = Nothing
        Next i
        If COEditMode = False Then
            Call DisplayRecentlyUsedFiles()
        End If

        Call AYNUMI()
        Call AYNUMV(gUnDefinedValue)
        ' The undefined-value marker is negated right after the two calls above.
        gUnDefinedValue = -gUnDefinedValue

        mMFRes_Dir = MFFile_dir
        'Apply spreadsheet your settings
        Call MapEnterKey(fpsComposition, FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        Call MapEnterKey(fpsOutput, FarPoint.Win.Spread.SpreadActions.MoveToNextRow)

        'Prefer Models
        gPreferModelCtr = 0
        frmModels.InitialiseModelsPreferences()
        Call updateModifiedStatus(False, False)
        'check if file is on command line
        If Len(FileFromCmdLine) Then
            ' The command-line file is loaded only after every other initialisation step and after
            ' the modified flag has been reset.
            Call LoadProblemFile(FileFromCmdLine, Not SaveProblemOnExit, False)
            If COEditMode = True Then
                Title = Title & " : Edit CO Property Package"
                Me.Text = Title
            End If
        End If
    End Sub

    Private Sub frmMFWin_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim QuitCancel As Boolean
        Dim status As Boolean

        QuitCancel = False
        ' A True status from SaveConfiguration cancels the close and clears IsMFClosing, which
        ' keeps the form open.
        If SaveProblemOnExit Or FileModified = True Then
            Call SaveConfiguration(status)
            If status = True Then
                QuitCancel = True
                IsMFClosing = False
                eventArgs.Cancel = QuitCancel
                Return
            End If
            'problem had not been saved so now call normal quit procedure
        End If
        ' The closed handler is invoked directly with CloseReason.None, before the close is
        ' allowed to continue with Cancel left False.
        frmMFWin_FormClosed(Me, New System.Windows.Forms.FormClosedEventArgs((System.Windows.Forms.CloseReason.None)))

        eventArgs.Cancel = QuitCancel
    End Sub

    Private Sub SetWindowPosition()
        ' Retrieve window position and size from registry
        ' store as needed   16 March 2002

        Dim regResult As Integer
        Dim WPKey As Integer
        Dim sbuffer As String

        Dim top As Integer
        Dim left As Integer
        Dim width As Integer
        Dim Height As Integer
        Dim WinState As Integer

        On Error GoTo ErrHand

        'SET DEFAULT. LATER CODE MAY CHANGE IT
        WinState = 0

        ' &H20019 = KEY_READ
        ' The key SaveApplicationPosition writes.
        sbuffer = "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\AppSize\"
        ' A nonzero result means the key could not be opened, and the key for the older version is
        ' tried next.
        regResult = RegFunctions.RegOpenKeyEx(HKEY_CURRENT_USER, sbuffer, 0, &H20019, WPKey)
        If regResult Then
            sbuffer = "Software\Telbenix\PelroTec\Version 4.2\GUI\AppSize\"
            regResult = RegFunctions.RegOpenKeyEx(HKEY_CURRENT_USER, sbuffer, 0, &H20019, WPKey)
            If regResult = 0 Then
                ' The older settings are imported only when that key exists and the first three
                ' characters of the version string match the comparison value.
                If MF_INT_VERS.Substring(0, 3) = 4.1 Then
                    Call ReadSettingsPriorToMF41()
                End If
            End If
        End If

        If regResult = 0 Then
            ' The four results are added together, so a nonzero sum means at least one of top,
            ' left, width or height failed and the defaults are used.
            regResult = RegFunctions.RegQueryValueEx(WPKey, mMF_MAIN_WINDOW_TOP, 0, REG_DWORD, top, 4)
            regResult = regResult + RegFunctions.RegQueryValueEx(WPKey, mMF_MAIN_WINDOW_LEFT, 0, REG_DWORD, left, 4)
            regResult = regResult + RegFunctions.RegQueryValueEx(WPKey, mMF_MAIN_WINDOW_WIDTH, 0, REG_DWORD, width, 4)
            regResult = regResult + RegFunctions.RegQueryValueEx(WPKey, mMF_MAIN_WINDOW_HEIGHT, 0, REG_DWORD, Height, 4)

            ' The window state's result is not added to the sum, so a missing state leaves
            ' WinState at its default of 0, which is Normal.
            Call RegFunctions.RegQueryValueEx(WPKey, mMF_MAIN_WINDOW_WINDOWSTATE, 0, REG_DWORD, WinState, 4)
            Call RegFunctions.RegCloseKey(WPKey)
        End If

        If (regResult = 0) Then
            Me.Left = left.ToString()
            Me.Top = top.ToString()
            Me.Height = Height.ToString()
            Me.Width = width.ToString()
            ' Only the Maximized and Normal states are restored, so a saved Minimized state never
            ' starts the window minimised.
            If WinState.ToString() = FormWindowState.Maximized Or WinState.ToString() = FormWindowState.Normal Then
                Me.WindowState = WinState.ToString()
            End If
        Else
            'IF READING SETTINGS WENT WRONG THEN SET DEFAULT VALUES
            Me.Height = mDefHt
            Me.Width = mDefWi
            ' The default-size window is centred on the primary screen. For example, a 1920-pixel
            ' screen and a 1000-pixel window give Left = 460.
            Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Me.Width) \ 2
            Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height) \ 2
            Me.WindowState = FormWindowState.Normal
        End If
        Exit Sub


ErrHand:
        ' The handler shows the error and exits, so any position values already assigned remain in
        ' effect.
        MsgBox("A run-time error has occured in SetWindowPosition. Error details are as follows:" + vbCr + vbCr + ErrorToString(), MsgBoxStyle.Exclamation, "Multiflash")
    End Sub
#End Region
#End Region
#Region "Normal Code Starts Here"
    ''' <summary>
    ''' A Nothing or blank msg adds no message lines. Passing OutputText replaces MFOutputText as
    ''' the trailing text.
    ''' </summary>
    Public Sub DispOut(ByRef msg As String, ByRef sep As Integer, Optional ByRef OutputText As String = "Missing")
        'Outputs text in the Output Window and optionally separates with line
        '"sep".  If "OutputText" is specified then this is displayed at the bottom
        'of the output window. Otherwise "MFOutputText" in USR.BAS is displayed
        'Use DispOut "",0,"TEXT" to JUST add TEXT to the output window

        Dim ss, text_to_display As String
        Dim sText As String
        Dim i, k As Integer
        Dim l As Integer
        Dim m, n, z, Warning, WarnLoc As Integer
        Dim mymsgstring, msgstr, combinedText, FileText As String
        Dim intStart, intEnd As Integer
        Dim myMemoryStream As System.IO.MemoryStream = New System.IO.MemoryStream

        On Error GoTo ErrHand

        sText = ""
        text_to_display = ""
        If OutputText = "Missing" Then
            ss = MFOutputText
        Else
            ss = OutputText
        End If
        ' Find out if stream terminator is present
        intEnd = InStr(ss, vbNullChar)
        ' Without a null terminator the text is kept up to its last non-space character, so only
        ' trailing spaces are dropped.
        If intEnd = 0 Then intEnd = Len(RTrim(ss)) + 1  ' not found so allow for last character
        ss = Strings.Left(ss, intEnd - 1)
        'remove it and text beyond
        If sep = 0 Then

            sText = Nothing
        ElseIf sep = -1 Then
            sText = " " & vbNewLine
            'extra CR LF
        ElseIf sep = 1 Then
            ' The separator line is 77 dashes, which matches the width used for wrapping below.
            sText = "-" & StrDup(75, "-") & "-" & vbNewLine
            'insert separator
        End If


        Dim msgLength As Integer
        msgLength = Len(Trim(msg))
        ' Messages longer than 77 characters are split into lines of at most 77 characters.
        If msgLength > 77 Then

            i = 1
            Do
                mymsgstring = Mid(msg, i, 77)

                If Len(mymsgstring) < 77 Then
                    i = i + 77
                Else
                    ' A carriage return inside the chunk ends the line there, with the CR kept,
                    ' and the scan resumes two characters later to skip the following line feed.
                    intStart = InStr(mymsgstring, vbCr)
                    If intStart Then
                        mymsgstring = Strings.Left(mymsgstring, intStart)
                        i = i + (intStart + 1)
                    Else
                        'find last space or return
                        For k = i + 77 To i Step -1
                            msgstr = Mid(msg, k, 1)
                            If msgstr = " " Or msgstr = vbCr Then
                                mymsgstring = Strings.Left(mymsgstring, k - i)
                                If msgstr = " " Then
                                    i = k + 1
                                Else
                                    i = k + 2
                                End If
                                GoTo 20
                            End If
                        Next k
                        i = i + 77
                    End If
                End If
20:
                ' Leading spaces of the next line are skipped so that wrapped lines do not start
                ' indented.
                While Mid(msg, i, 1) = Chr(32)
                    i = i + 1
                End While

                text_to_display = text_to_display & mymsgstring & vbNewLine

            Loop Until i > msgLength

        ElseIf msgLength > 0 Then
            text_to_display = msg & vbNewLine
        Else
            text_to_display = ""
        End If

        'add linechar, message and outputtext
        FileText = sText & text_to_display & ss
        ' The log file receives the full text, including the engine output, before any
        ' error-specific filtering below.
        If MFLogFileOK Then
            PrintLine(MFLogFileNo, FileText)
        End If

        n = 0
        z = 0
        WarnLoc = 0
        Warning = 0
        combinedText = ""
        ' Error markers are checked first; the warning markers are examined only when the text
        ' contains no "*** ERROR".
        m = InStr(ss, "*** ERROR")
        l = 0
        If m > 0 Then

            ' An error has occured. m specifies the start of the text and n points to the error code
            n = InStr(m, ss, "*** ERROR   12206 ***") ' Hydrate Phase Requirement
            z = InStr(m, ss, "*** ERROR   15806 ***") 'If outside region of validity for SCRK model
            WarnLoc = InStr(m, ss, "*** ERROR   16205 ***") 'Invalid mole frac.

            'check to see if there is any other warning
            l = InStr(m + 1, ss, "*** ERROR")

        Else
            m = InStr(ss, "*** WARNING")
            If m > 0 Then
                'No hydrate phase but in case there is no value given.
                Warning = InStr(m, ss, "*** WARNING  -21051 ***") 'GOR less than 0
                ' Warning -21051 produces the "too large" message and -21052 the "too small" one,
                ' and the first of these takes precedence.
                If Warning = 0 Then
                    Warning = InStr(m, ss, "*** WARNING  -21052 ***") 'Value of GOR is too small
                    If Warning > 0 Then
                        combinedText = "The GOR has been matched but the value specified appears" & vbCr & "to be too small and inconsistent with the fluid composition."
                    End If
                Else    'large gor -- not too common
                    combinedText = "The GOR has been matched but the value specified appears" & vbCr & "to be too large and inconsistent with the fluid composition."
                End If
            End If
        End If
        If n > 0 Or z > 0 Or WarnLoc > 0 Then
            ' Error Detected - display error message
            FileText = sText & text_to_display
            If n > 0 Then
                MsgBox("To use the Hydrate models" & vbCr & "water must be present in the mixture.", MsgBoxStyle.Exclamation, "Multiflash")
            End If
            If z > 0 Then
                MsgBox("To use the Asphaltene model " & vbCr & "some asphaltene components must" & vbCr & "be present in the mixture.", MsgBoxStyle.Exclamation, "Multiflash")
            End If
            If WarnLoc > 0 Then
                MsgBox("To use the Coutinho Wax model, some n-paraffin" & vbCrLf & "components must be present in the mixture.", MsgBoxStyle.Exclamation, "Multiflash")
            End If
            ' The engine text is kept if another error marker follows, so any additional errors
            ' are still displayed.
            If m > 0 And l > 0 Then
                FileText = sText & text_to_display & ss
            End If

        Else

            FileText = sText & text_to_display & ss

            If Warning > 0 Then
                MsgBox(combinedText, MsgBoxStyle.Exclamation, "Multiflash")
            End If
        End If

        ' The grid is rebuilt from its current contents plus the new text, encoded as UTF-8 and
        ' passing "|~" as a delimiter.
        mymsgstring = (GetCurrentfpsOutputData() & FileText)
        myMemoryStream = New System.IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(mymsgstring))
        fpsOutput.ActiveSheet.LoadTextFile(myMemoryStream, FarPoint.Win.Spread.TextFileFlags.ForceCellDelimiter, FarPoint.Win.Spread.Model.IncludeHeaders.None, Nothing, Nothing, "|~")
        ' The number of pieces after splitting on line breaks gives the row used as the new active
        ' cell, so the view scrolls to the newest output.
        mSpreadCurrPosition = mymsgstring.Split(vbCrLf).Length()
        fpsOutput.ActiveSheet.SetActiveCell(mSpreadCurrPosition - 1, 0)
        fpsOutput.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)

        Exit Sub

ErrHand:
        MsgBox("A run-time error has occured." + vbCr + vbCr + Err.Description, MsgBoxStyle.Exclamation, "Multiflash")
        ' After reporting an error, execution resumes at the next statement, so the remaining
        ' output steps still run.
        Resume Next
    End Sub

#End Region
End Class
