' Drives the main window's file and edit commands: loading and saving problem setups, exporting a
' CAPE-OPEN property package, saving results from the output sheet, clearing the problem, saving
' the window position on close, and resizing the layout. Most file commands first call CheckCond,
' which commits pending condition and composition edits and reports whether the command may go on.
' Save paths go through FileSaveDialogBox, whose aAction code (1 save, 2 save as, 3 export
' package, 4 results) chooses the title, filter, default name and folder. Problem data is read and
' written by sending text commands to MFCmdIn, and its status output decides between rollback and
' success handling.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.IO

Partial Friend Class frmMFWin
	Inherits System.Windows.Forms.Form
	
    Private Sub mnuFileLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileLoad.Click

        Dim CondOK As Boolean
        Dim FName As String = ""

        ' Pending edits must be committed first; if any condition or amount is invalid the load is
        ' abandoned.
        CheckCond(CondOK)
        If Not CondOK Then Exit Sub

        ' A file picked from the recently-used list arrives through FileFromMenuList. It is
        ' cleared once used so the next load shows the dialog.
        If FileFromMenuList <> vbNullString Then
            ' Drops the first three characters of the menu entry, so an 11-character entry keeps
            ' its last 8 characters as the path.
            FName = Microsoft.VisualBasic.Right(FileFromMenuList, Len(FileFromMenuList) - 3)
            FileFromMenuList = vbNullString
        Else
            FileOpenDialogBox(FName)
        End If

        ' An empty name means the dialog was cancelled or failed, and nothing is loaded.
        If FName <> vbNullString Then
            LoadProblemFile(FName, True, False)
        End If

    End Sub
	
    ''' <summary>
    ''' Commits pending user input before a command runs and sets ExitStatus True only when every
    ''' check passes. It returns False early in three cases: a condition box fails validation, or
    ''' any component amount is flagged invalid. Callers treat False as "abort the command".
    ''' </summary>
    Sub CheckCond(ByRef ExitStatus As Boolean)
        Dim i As Integer
        Dim CondOK As Boolean
        Dim CompOK As Boolean
        Dim CompAmt As String
        Dim CompIndex As Integer
        Dim LastAmount As String

        ' Starts pessimistic so that every early Exit Sub reports failure.
        ExitStatus = False
        ' Pushes the comments text as the fluid title before any save or load uses it.
        MFSetFluidTitle(txtFluidComments.Text)

        ' Only conditions marked invalid by a text change are re-validated. The Validating handler
        ' is called directly, and its result is read back from gCondValid instead of the Cancel
        ' flag.
        For i = 0 To gMAXCOND
            If Not gCondValid(i) Then
                txtCondIn_Validating(txtCondIn(i), New System.ComponentModel.CancelEventArgs(CondOK))
                If gCondValid(i) = False Then Exit Sub 'if cond not valid'
            End If
        Next i

        ' Only meaningful when components exist. The cell being edited may hold an amount not yet
        ' committed to CompAmount.
        If (MFWin.ncurrcomp > 0) Then 'current sheet is specified composition sheet
            If Not IsDBNull(fpsComposition.ActiveSheet.ActiveRow) And fpsComposition.Visible Then
                LastAmount = fpsComposition.ActiveSheet.Cells(fpsComposition.ActiveSheet.ActiveRowIndex, 1).Value
                ' Component arrays are 1-based while sheet rows are 0-based, so sheet row 0 is
                ' component 1.
                CompIndex = fpsComposition.ActiveSheet.ActiveRowIndex + 1
                EnterAmount(CompIndex, LastAmount, AmountValid(CompIndex))
                If AmountValid(CompIndex) Then
                    CompAmount(CompIndex) = LastAmount
                Else 'amount not valid
                    mAmountValid = False
                    MsgBox("Amount entered for " & CompName(CompIndex) & " is not valid." & vbCrLf & "Please re-enter the value.", MsgBoxStyle.Exclamation, "Multiflash")
                    ' Puts the last accepted amount back into the cell so the sheet does not keep
                    ' showing the rejected text.
                    fpsComposition.ActiveSheet.SetText(CompIndex - 1, 1, CompAmount(CompIndex))
                    System.Windows.Forms.Application.DoEvents()
                End If
            End If
        End If

        'Refresh the composition sheet
        If Not mToolBarClicked Then
            fpsComposition.Refresh()
            System.Windows.Forms.Application.DoEvents()
        Else
            mToolBarClicked = False
        End If
        ' The first component still flagged invalid is reset to True and the method returns with
        ' ExitStatus False. The current command stops, but the flag no longer blocks the next one.
        For i = 1 To MFWin.ncurrcomp 'put AmountValid() == True '
            If Not AmountValid(i) Then AmountValid(i) = True : Exit Sub
        Next
        ExitStatus = True
    End Sub

    ''' <summary>
    ''' Shows the open dialog and returns the chosen full path in aPathName. It returns an empty
    ''' string on cancel or on any runtime error.
    ''' </summary>
    Private Sub FileOpenDialogBox(ByRef aPathName As String)

        On Error GoTo ErrHandler
        Dim fname As String
        Dim Title, sFilter As String

        ' Cleared up front so every exit path, including the error handler, leaves an empty result
        ' unless OK was pressed.
        aPathName = vbNullString

        Title = "Multiflash - Load Problem File"
        sFilter = "All MF files (*.mfl;*.mfc)|*.mfl;*.mfc|" & _
                  "Problem files (*.mfl)|*.mfl|" & _
                  "Configuration files (*.mfc)|*.mfc|" & _
                  "All files (*.*)|*.*"
        ' Opens in the folder of the last loaded or saved problem.
        cdbFileOpen.InitialDirectory = MFWin.MFFile_dir
        cdbFileOpen.CheckPathExists = True
        cdbFileOpen.ShowReadOnly = False
        cdbFileOpen.Title = Title
        cdbFileOpen.DefaultExt = vbNullString
        cdbFileOpen.Filter = sFilter
        cdbFileOpen.FileName = vbNullString

        ' On OK, control falls through to the ErrHandler label, which simply exits.
        If cdbFileOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            aPathName = cdbFileOpen.FileName
        Else
            Exit Sub
        End If

ErrHandler:
        Exit Sub

    End Sub

    ''' <summary>
    ''' Configures and shows the save dialog for the given action code. It returns the full path in
    ''' aPathName and the bare file name in aFileName, both empty on cancel, on an unknown code or
    ''' on error. Actions 1 and 2 are problem files, 3 is the CAPE-OPEN package export and 4 is
    ''' results output.
    ''' </summary>
    Private Sub FileSaveDialogBox(ByRef aAction As Long, ByRef aPathName As String, ByRef aFileName As String)

        On Error GoTo ErrHandler
        Dim fname, Title, DefExt, sFilter, DirName As String

        ' show the Save As dialog box with appropriate options
        aPathName = vbNullString
        aFileName = vbNullString

        If (aAction = 1) Or (aAction = 2) Then
            Title = "Multiflash - Save Problem Setup"
            DefExt = MFWin.ProblemFileExtension
            sFilter = "Problem files (*.mfl)|*.mfl|" & _
                      "All files (*.*)|*.*"
            ' Reuses the current problem name when there is one. Otherwise it proposes the default
            ' name plus an incremented sequence number, so a default name "prob" with counter 2
            ' proposes "prob3.mfl".
            If MFWin.ProblemFileName <> vbNullString Then
                fname = MFWin.ProblemFileName
                ' When the current extension is not mfl, the "All files" filter is preselected so
                ' the existing name is still shown.
                If VB.LCase(DefExt) <> "mfl" Then cdbFileSave.FilterIndex = 2
            Else
                MFWin.ProblemFileSeqNo = MFWin.ProblemFileSeqNo + 1
                fname = MFWin.ProblemFileDefName & CStr(MFWin.ProblemFileSeqNo) & "." & MFWin.ProblemFileExtension
            End If
            DirName = MFWin.MFFile_dir
        ElseIf aAction = 3 Then
            Title = "Multiflash - Export CO Property Package"
            DefExt = MFWin.ProblemFileExtension
            sFilter = "Problem files (*.mfl)|*.mfl|" & _
                      "All files (*.*)|*.*"
            ' The package name is taken from the last export first, then from the problem name,
            ' and only then from a numbered default.
            If MFWin.COPP_FileName <> vbNullString Then
                fname = MFWin.COPP_FileName
            ElseIf MFWin.ProblemFileName <> vbNullString Then
                fname = MFWin.ProblemFileName
            Else
                MFWin.COPP_SeqNo = MFWin.COPP_SeqNo + 1
                fname = MFWin.COPP_DefName & CStr(MFWin.COPP_SeqNo) & "." & MFWin.ProblemFileExtension
            End If
            DirName = MFWin.COPP_Dir
        ElseIf aAction = 4 Then
            Title = "Multiflash - Save Results"
            DefExt = vbNullString
            sFilter = "Result files (*.out)|*.out|" & _
                      "Microsoft Excel Sheet (*.xls)|*.xls|" & _
                      "Web Page HTML Format (*.html)|*.html|" & _
                      "Web Page XML Format (*.xml)|*.xml"
            ' Strips the extension at the first dot, so "run1.out" is proposed as "run1" and the
            ' user picks the format through the filter.
            If MFWin.ResultsFileName <> vbNullString Then
                fname = Microsoft.VisualBasic.Left(MFWin.ResultsFileName, InStr(1, MFWin.ResultsFileName, ".") - 1)
            Else
                MFWin.ResultsFileSeqNo = MFWin.ResultsFileSeqNo + 1
                fname = MFWin.ResultsFileDefName & CStr(MFWin.ResultsFileSeqNo)
            End If
            ' Results use their own folder, separate from the problem-file folder.
            DirName = mMFRes_Dir
        Else
            Exit Sub
        End If

        cdbFileSave.InitialDirectory = DirName
        cdbFileSave.CheckPathExists = True
        cdbFileSave.OverwritePrompt = True
        cdbFileSave.Title = Title
        cdbFileSave.DefaultExt = DefExt
        cdbFileSave.Filter = sFilter
        cdbFileSave.FileName = fname

        If cdbFileSave.ShowDialog = DialogResult.OK Then
            ' The filter index is reset after each use because the problem branch may have set it
            ' to 2.
            cdbFileSave.FilterIndex = 1
            aFileName = Path.GetFileName(cdbFileSave.FileName)
            aPathName = cdbFileSave.FileName
        End If
        Exit Sub

ErrHandler:
        ' Also resets the filter index when an error interrupts the dialog.
        cdbFileSave.FilterIndex = 1
    End Sub

    ''' <summary>
    ''' Writes the main window bounds and state to four-byte values under the current user's
    ''' registry key. A later startup can then restore them.
    ''' </summary>
    Private Sub SaveApplicationPosition()

        On Error GoTo ErrHandler
        Dim RegRetVal As Integer
        Dim MainWindowState As Integer
        Dim RegKeyId As Integer
        Dim MF_MAIN_WINDOW_TOP, MF_MAIN_WINDOW_LEFT, MF_MAIN_WINDOW_WIDTH, MF_MAIN_WINDOW_HEIGHT As Integer
        Dim regPath, sKey As String

        MainWindowState = Me.WindowState
        ' A minimized or maximized window has no usable normal bounds. The default size is stored
        ' instead, centred on the primary screen: a 1920-pixel-wide screen with a default width of
        ' 800 gives Left = 560.
        If MainWindowState <> FormWindowState.Normal Then
            'use default values
            MF_MAIN_WINDOW_HEIGHT = mDefHt
            MF_MAIN_WINDOW_WIDTH = mDefWi
            MF_MAIN_WINDOW_LEFT = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - MF_MAIN_WINDOW_WIDTH) \ 2
            MF_MAIN_WINDOW_TOP = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - MF_MAIN_WINDOW_HEIGHT) \ 2
        Else
            MF_MAIN_WINDOW_LEFT = Me.Left
            MF_MAIN_WINDOW_TOP = Me.Top
            MF_MAIN_WINDOW_WIDTH = Me.Width
            MF_MAIN_WINDOW_HEIGHT = Me.Height
        End If

        regPath = "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\AppSize\"
        'Create the AppSize key for this application (HKEY_CURRENT_USER)
        RegRetVal = RegFunctions.RegCreateKeyEx(&H80000001, regPath, 0, vbNullString, 0, &H2001F, 0, RegKeyId, 0)
        'Save key values
        sKey = mMF_MAIN_WINDOW_TOP
        ' Each value is written as a four-byte integer under the name held in the matching
        ' module-level field.
        RegFunctions.RegSetValueEx(RegKeyId, sKey, 0, 4, MF_MAIN_WINDOW_TOP, 4)
        sKey = mMF_MAIN_WINDOW_LEFT
        RegFunctions.RegSetValueEx(RegKeyId, sKey, 0, 4, MF_MAIN_WINDOW_LEFT, 4)
        sKey = mMF_MAIN_WINDOW_WIDTH
        RegFunctions.RegSetValueEx(RegKeyId, sKey, 0, 4, MF_MAIN_WINDOW_WIDTH, 4)
        sKey = mMF_MAIN_WINDOW_HEIGHT
        RegFunctions.RegSetValueEx(RegKeyId, sKey, 0, 4, MF_MAIN_WINDOW_HEIGHT, 4)
        sKey = mMF_MAIN_WINDOW_WINDOWSTATE
        RegFunctions.RegSetValueEx(RegKeyId, sKey, 0, 4, MainWindowState, 4)

        'Close the key
        RegFunctions.RegCloseKey(RegKeyId)

        Exit Sub
' Any registry failure is reported but does not stop the caller, which is the close handler.
ErrHandler:
        MsgBox("A run-time error has occured in SaveApplicationPosition. Error details are as follows:" & vbCr & vbCr & ErrorToString(), MsgBoxStyle.Exclamation, "Multiflash")

    End Sub

    ''' <summary>
    ''' Saves the problem (aAction 1 = save, 2 = save as) or exports it as a CAPE-OPEN property
    ''' package (3) by sending a "write ... problem" command. If that command reports a nonzero
    ''' status, the previous file name and folder are restored so the window keeps pointing at the
    ''' last good file.
    ''' </summary>
    Private Sub SaveProblemSetup(ByRef aAction As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim ii As Integer
        Dim CondOK As Boolean
        Dim Infile As String
        Dim FileName As String ' MFL-file name without Path
        Dim PathName As String ' MFL-file name
        Dim FFS_file_dir_save As String
        Dim Back_file_name As String
        Dim ExitStatus, HasComp, HasModel, HasPhases, HasExchgCode As Boolean
        Dim Response As Integer
        Dim sMessage As String
        Dim CleanProb As Boolean

        PathName = ""
        FileName = ""

        CheckCond(CondOK)
        If Not CondOK Then Exit Sub

        ' Export needs at least one component and one phase. Missing models only produce a warning
        ' the user can accept.
        If aAction = 3 Then
            'Check if we have a minimum requirement so that Property Package can be created
            CheckCompModPhase(HasComp, HasExchgCode, HasModel, HasPhases)
            If Not HasComp Then
                sMessage = "There are no components in this Property Package"
                MsgBox(sMessage, MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            ElseIf Not HasModel Then
                sMessage = "There are no models included in this Property Package"
                'Warn the user about that
                Response = MsgBox(sMessage, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Multiflash")

                If Response = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
            If Not HasPhases Then
                sMessage = "There are no phases in this Property Package"
                MsgBox(sMessage, MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            End If

            ' The export form reports the user's choice through rtnValue. False means it was
            ' cancelled or closed.
            frmExportCOPP.ShowDialog(Me)
            'Exit if user has cancelled or closed the Export Form
            If Not rtnValue Then
                Exit Sub
            End If

        End If

        ' Saved so a failed write can roll back the name and folder set below.
        Back_file_name = MFWin.ProblemFileName
        FFS_file_dir_save = MFWin.MFFile_dir
        ' The dialog is shown for save-as and export, and for a plain save when the problem has
        ' never been named.
        If ((aAction <> 1) Or (MFWin.ProblemFileName = vbNullString)) Then
            'File is being renamed
            Call FileSaveDialogBox(aAction, PathName, FileName)
            If PathName = vbNullString Then Exit Sub
        ElseIf aAction = 1 Then 'make a backup
            ' Before overwriting, the existing file is copied to the same name with a .mfb
            ' extension. The copy does not overwrite and any error is ignored, so an existing
            ' backup is left unchanged and the save still goes ahead.
            Dim bk As String = IO.Path.ChangeExtension(MFWin.ProblemFileName, ".mfb")
            Try
                IO.File.Copy(MFWin.ProblemFileName, bk)
            Catch ex As Exception

            End Try
            FileName = MFWin.ProblemFileName
            PathName = MFWin.MFFile_dir & "\" & FileName
        End If

        ' The name and folder are committed before writing so the command can use the bare file
        ' name relative to the new current directory.
        If aAction = 2 Or aAction = 1 Then  ' Save full setup to FFS-file '
            MFWin.ProblemFileName = FileName
            MFWin.MFFile_dir = GetFileDir(PathName)
            'change the current directory
            My.Computer.FileSystem.CurrentDirectory = MFFile_dir

            ' Doubled quotes embed the file name in quotes, giving write "name.mfl" problem ;. The
            ' status comes back in i.
            Infile = "write """ & MFWin.ProblemFileName & """ problem ;"
            MFCmdIn(Infile, i, j)
        ElseIf aAction = 3 Then
            'saving a prb/hcp file for export as a CO Property Model Package
            MFWin.COPP_FileName = FileName
            ' The full path: Mono's file dialog leaves the current directory where it was.
            Infile = "write """ & PathName & """ problem ;"
            MFCmdIn(Infile, i, j)

        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' A nonzero status from MFCmdIn is treated as a failed write.
        If i <> 0 Then
            ' A recoverable error has occurred
            DispOut(vbNullString, 1, "Missing")
            If (aAction = 1) Or (aAction = 2) Then
                sMessage = "Error saving problem setup - see messages in output window"
            Else
                sMessage = "Error creating CO Property Package - see messages in output window"
            End If
            MsgBox(sMessage, MsgBoxStyle.Exclamation, "Multiflash")
            MFWin.ProblemFileName = Back_file_name
            MFWin.MFFile_dir = FFS_file_dir_save
        Else
            ' Only successful saves reach the recent-files list, window title and modified flag.
            AddRecentlyUsedFile(PathName)
            UpdateRecentlyUsedFiles()
            If Not ExcelMode Then
                Me.Text = "Multiflash 4.3 for gPROMS - " & MFWin.MFFile_dir & "\" & MFWin.ProblemFileName
            End If
            If aAction = 3 Then
                DispOut("Saved problem as a CAPE-OPEN package in: " & MFWin.COPP_FileName, 1, "")
            Else
                DispOut("Saved file " & MFWin.ProblemFileName, 1, "")
            End If
            updateModifiedStatus(False, False)
        End If
    End Sub

    ''' <summary>
    ''' Lays out the frames and sheets to fill the client area. It also hides the other visible
    ''' forms when the main window is minimized and shows them again on restore.
    ''' </summary>
    Private Sub frmMFWin_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize

        ' After Hide the form reports bogus sizes, and laying out from them would corrupt the
        ' controls.
        If Not Me.Visible Then Exit Sub  'so that Me.Width after Hide() is not corrupted

        Dim i, FrameGap, FormWidth As Integer

        'resize background frame
        FraBackground.Width = Me.ClientRectangle.Width
        If (Me.ClientRectangle.Width) > 0 Then  'resize output spreadsheet
            FrameGap = 0
            If (FraBackground.Width > FrameGap) Then fpsOutput.Width = FraBackground.Width - FrameGap - 2
            ' resize toolbar
            FormWidth = Me.Width - 10
            If (FormWidth > 0) Then tbrToolbar.Width = FormWidth
        
            ' resize composition frame and spreadsheet
            FormWidth = Me.Width - 10 - cmdComposition.Left
            If (FormWidth > 0) Then
                cmdComposition.Width = FormWidth
                cmdCompRollup.Left = cmdComposition.Left + cmdComposition.Width - cmdCompRollup.Width
                fpsComposition.Width = cmdComposition.Width
                ' The name column takes 60% of the sheet width, so a 500-pixel sheet gives a
                ' 300-pixel first column. ExtendRightColumn then fits the amount column to the
                ' rest.
                fpsComposition.ActiveSheet.SetColumnWidth(0, CInt(fpsComposition.Width * 0.6))
                ExtendRightColumn(fpsComposition)
            End If

            ' resize comment textbox
            FormWidth = Me.Width - 10 - fraFluidComments.Left
            If (FormWidth > 0) Then
                fraFluidComments.Width = FormWidth
                txtFluidComments.Width = fraFluidComments.Width - 10
            End If
        End If
        FraBackground.Height = Me.ClientRectangle.Height
        If (Me.ClientRectangle.Height) > 0 Then
            FrameGap = 0
            If (FraBackground.Height > (fpsOutput.Top + FrameGap)) Then fpsOutput.Height = FraBackground.Height - fpsOutput.Top - FrameGap
        End If
            
        ' Records by OpenForms index which forms were hidden here, so the restore branch shows
        ' exactly those. This relies on the OpenForms order being unchanged between minimize and
        ' restore.
        If (Me.WindowState = FormWindowState.Minimized) Then
            For i = 0 To My.Application.OpenForms.Count - 1
                If My.Application.OpenForms(i).Visible = True Then
                    If Me.Name <> My.Application.OpenForms(i).Name Then
                        My.Application.OpenForms(i).Hide()
                        gVisibleForm(i) = True
                    End If
                Else
                    gVisibleForm(i) = False
                End If
            Next
        Else
            For i = 0 To My.Application.OpenForms.Count - 1
                If gVisibleForm(i) = True Then
                    If My.Application.OpenForms(i).Visible = False Then
                        My.Application.OpenForms(i).Show()
                    End If
                    ' Each flag is cleared once acted on, so a later restore does not show a form
                    ' again.
                    gVisibleForm(i) = False
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shuts down in order: child forms are disposed, the final problem state is written to the
    ''' log, files are closed, the window position is saved, the engine is ended and the process
    ''' exits. Errors are ignored so every step is attempted.
    ''' </summary>
    Private Sub frmMFWin_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim MFStatus As Integer
        Dim aWho As Integer
        Dim i As Integer

        On Error Resume Next
        ' Destroy any remaining windows
        DisposeLoadedForms()

        If MFLogFileOK Then
            ' Pre-sizes the output buffer that the show command fills. Only the text before the
            ' first null character is written to the log.
            MFOutputText = New String(" "c, 300000)
            MFCmdIn("show prob;", MFStatus, aWho)
            WriteLine(MFLogFileNo, MFOutputText.Split(CChar(vbNullChar))(0))
        End If
        Reset() ' Close all open files
        SaveApplicationPosition()
        MFStatus = MFEND()
        End
    End Sub

    ''' <summary>
    ''' Runs Cut (0), Copy (1), Paste (2), Select All (4) and Clear (5) against the focused
    ''' spreadsheet. When no sheet has focus it falls back to the focused text box, for cut, copy
    ''' and paste only.
    ''' </summary>
    Private Sub mnuEditItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditItem.Click
        Dim aSpread As FpSpread
        Dim DeleteCount As Integer
        Dim strSelection As String

        strSelection = ""

        On Error GoTo BadEditCommand

        ' Uses the active form's control, so sheets on other open forms are reached too. The text
        ' box fallback, however, looks only at this form.
        If Form.ActiveForm.ActiveControl IsNot Nothing AndAlso TypeOf Form.ActiveForm.ActiveControl Is FpSpread Then
            aSpread = DirectCast(Form.ActiveForm.ActiveControl, FpSpread)
        Else
            If Me.ActiveControl IsNot Nothing AndAlso TypeOf Me.ActiveControl Is TextBox Then
                Select Case mnuEditItem.GetIndex(CType(eventSender, ToolStripMenuItem))
                    Case 0
                        Clipboard.SetDataObject(CType(Me.ActiveControl, TextBox).SelectedText)
                        Dim s As String = CType(Me.ActiveControl, TextBox).SelectedText
                        Dim index As Integer = CType(Me.ActiveControl, TextBox).SelectionStart
                        ' Cut on a text box copies the selection and then removes it by joining
                        ' the text before SelectionStart with the text after the selected length.
                        Me.ActiveControl.Text = Me.ActiveControl.Text.Substring(0, index) & Me.ActiveControl.Text.Substring(index + s.Length)
                    Case 1
                        Clipboard.SetDataObject(CType(Me.ActiveControl, TextBox).SelectedText)
                    Case 2
                        Dim idata As IDataObject = Clipboard.GetDataObject
                        If idata.GetDataPresent(DataFormats.Text) Then
                            ' Pasted text is trimmed of surrounding whitespace before it replaces
                            ' the selection.
                            CType(Me.ActiveControl, TextBox).SelectedText = CStr(idata.GetData(DataFormats.Text)).Trim
                        End If
                End Select
            End If
            Exit Sub
        End If

        Select Case mnuEditItem.GetIndex(CType(eventSender, ToolStripMenuItem))
            Case 0
                ' Cut is refused on locked columns. The message names the column when
                ' IsSelectionLocked returns a header text.
                If IsSelectionLocked(aSpread, strSelection) Then
                    If strSelection = vbNullString Then
                        MsgBox("Column is locked so you can not cut the contents of this column.", MsgBoxStyle.Exclamation, "Multiflash")
                    Else
                        MsgBox("""" & strSelection & """ Column is locked so you can not cut the contents of this column.", MsgBoxStyle.Exclamation, "Multiflash")
                    End If
                    Exit Sub
                End If
                CutCopyPasteFpS(aSpread.ActiveSheet, ClipBoardOp.cut)
                ExecuteCodeAfterCutOperation(aSpread)
            Case 1
                CutCopyPasteFpS(aSpread.ActiveSheet, ClipBoardOp.copy)
            Case 2
                ' Paste is skipped on locked selections and on sheets with no rows.
                If Not IsSelectionLocked(aSpread, strSelection) AndAlso aSpread.ActiveSheet.RowCount > 0 Then
                    aSpread.ActiveSheet.ClipboardPaste(CType(5, ClipboardPasteOptions))
                End If
            Case 4
                aSpread.ActiveSheet.SetActiveCell(0, 0)
                aSpread.ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)
                If aSpread.ActiveSheet.RowCount > 0 Then
                    ' On this sheet the last two columns are left out of Select All: with 7
                    ' columns only 5 are selected.
                    If aSpread.Name.ToUpper = "FPSSTANDARDPROP" Then
                        aSpread.ActiveSheet.AddSelection(0, 0, aSpread.ActiveSheet.RowCount, aSpread.ActiveSheet.ColumnCount - 2)
                    Else
                        aSpread.ActiveSheet.AddSelection(0, 0, aSpread.ActiveSheet.RowCount, aSpread.ActiveSheet.ColumnCount)
                    End If
                End If
            Case 5
                ClearAll(aSpread)
            Case 3

        End Select

        Exit Sub
BadEditCommand:

        MsgBox("A run-time error " & String.Format(Err.Number) & " has occured in mnuEditItem." & vbCr & vbCr & ErrorToString(), MsgBoxStyle.Exclamation, "Multiflash")

    End Sub


    ''' <summary>
    ''' Clears the whole problem in the engine and resets units, display, file names, model
    ''' preferences and output level. Child forms are closed, so the window returns to the untitled
    ''' state.
    ''' </summary>
    Private Sub mnuFileClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileClear.Click
        Dim i As Integer
        Dim ii As Integer
        Dim Infile As String
        Dim CleanProb As Boolean
        'If there are unsaved changes, check with the user before clearing
        If MFWin.FileModified Then
            ' Unsaved changes need confirmation. Cancel leaves everything untouched.
            If vbCancel = MsgBox("Current fluid has unsaved changes. Clear fluid definition?", vbOKCancel, "Multiflash") Then Exit Sub
        End If

        Infile = "remove all;"
        MFCmdIn(Infile, ii, i)
        DispOut("Clear current problem setup", 1, "Missing")
        Call SetDefaultUnits()
        UpdateInputDisplay()
        MFGetUnits()
        OCompDisp = 0
        mnuSelectUseStart.Checked = False 'reset menu flag
        MFWin.ProblemFileName = vbNullString
        MFWin.ProblemFileExtension = "mfl"
        MFWin.gFluidTitle = vbNullString
        MFWin.COPP_FileName = vbNullString
        MFWin.ResultsFileName = vbNullString
        ' Reset the models preferences
        MFWin.gPreferModelCtr = 0
        frmModels.InitialiseModelsPreferences()
        'Reset the property output level to the value in the preferences
        SetPropOutLevelToPref()

        'Will enable us to check if form is being closed by user, or it is being loaded by a click on the 'Clear' menu Option
        MFWin.ClearOptionSelected = True

        Call DisposeLoadedForms() 'Explicitly release displayed forms

        MFWin.ClearOptionSelected = False
        MFWin.gCaseFileLoaded = False
        updateModifiedStatus(False, False)
        Me.Text = "Multiflash 4.3 for gPROMS"

    End Sub

    ''' <summary>
    ''' Writes either the whole output sheet or only the selected block to a file. The format is
    ''' chosen from the extension of the name picked in the save dialog.
    ''' </summary>
    Private Sub mnuFileSaveResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSaveResults.Click
        Dim ExitStatus, SaveAll As Boolean
        Dim FileExt As String
        Dim ResultsFile, ResultsPath, sMessage As String
        Dim colindex As Integer
        Dim iRange As Integer
        Dim selRange As CellRange
        Dim Response As Integer

        CheckCond(ExitStatus)
        If Not ExitStatus Then Exit Sub
        'Prompt for a filename, save with associated
        'file extension indicating output file format
        SaveAll = Not IsBlockSelected(fpsOutput)

        'If "Save All" selected
        If SaveAll Then
            sMessage = "All the results in the output window will be saved."
        Else
            sMessage = "The selected text in the output window will be saved."
        End If

        iRange = MsgBoxStyle.OkCancel + MsgBoxStyle.Information
        Response = MsgBox(sMessage, iRange, "Multiflash - Save Results")

        If Response = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        ResultsPath = ""
        ResultsFile = ""

        'show the Save As dialog box with appropriate options
        FileSaveDialogBox(4, ResultsPath, ResultsFile)
        If ResultsPath = vbNullString Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        MFWin.ResultsFileName = Trim(ResultsFile)
        mMFRes_Dir = GetFileDir(ResultsPath)
        ' The extension is taken from the last dot and upper-cased, so "run1.Html" gives ".HTML".
        ' A name with no dot matches no branch and nothing is written.
        colindex = InStrRev(MFWin.ResultsFileName, ".")

        If colindex > 0 Then
            FileExt = Mid(MFWin.ResultsFileName, colindex)
            FileExt = UCase(FileExt)
        Else
            FileExt = vbNullString
        End If

        On Error GoTo ErrSaveResults

        ' Only the first selection range is used when saving part of the sheet.
        selRange = fpsOutput.ActiveSheet.GetSelection(0)
        If (FileExt = ".OUT") Then
            If SaveAll Then
                fpsOutput.ActiveSheet.SaveTextFile(ResultsPath, TextFileFlags.None, IncludeHeaders.None, vbNullString, vbNullString, "|~")
            Else
                fpsOutput.ActiveSheet.SaveTextFileRange(selRange.Row, selRange.Column, selRange.RowCount, selRange.ColumnCount, ResultsPath, TextFileFlags.None, IncludeHeaders.None, vbNullString, vbNullString, "|~")
            End If
        ElseIf (FileExt = ".XLS") Then
            If SaveAll Then
                fpsOutput.SaveExcel(ResultsPath)
            Else
                ' A selected range saved as .xls is written through the text-range writer, not
                ' SaveExcel.
                fpsOutput.ActiveSheet.SaveTextFileRange(selRange.Row, selRange.Column, selRange.RowCount, selRange.ColumnCount, _
                                    ResultsPath, TextFileFlags.None, IncludeHeaders.None, vbNullString, vbNullString, vbNullString)
            End If
        ElseIf (FileExt = ".HTML") Then
            If SaveAll Then
                fpsOutput.ActiveSheet.SaveHtml(ResultsPath)
            Else
                fpsOutput.ActiveSheet.SaveHtmlRange(selRange.Row, selRange.Column, selRange.RowCount, selRange.ColumnCount, False, True, _
                                      ResultsPath)
            End If
        ElseIf (FileExt = ".XML") Then
            If SaveAll Then
                fpsOutput.ActiveSheet.SaveXml(ResultsPath)
            Else
                fpsOutput.ActiveSheet.SaveTextFileRange(selRange.Row, selRange.Column, selRange.RowCount, selRange.ColumnCount, _
                                    ResultsPath, TextFileFlags.None, IncludeHeaders.None, vbNullString, vbNullString, "|~")
            End If
        End If

' Reached both normally and by Resume from the error handler, so the wait cursor is always
' cleared.
ErrMFSaveAll:
        Me.Cursor = Cursors.Default
        Exit Sub
ErrSaveResults:
        MsgBox(ErrorToString(Err.Number), MsgBoxStyle.Exclamation, "Multiflash")
        Resume ErrMFSaveAll

    End Sub

    ''' <summary>
    ''' Any edit marks the condition unvalidated, which makes CheckCond re-check it before the next
    ''' file command.
    ''' </summary>
    Private Sub txtCondIn_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCondIn.TextChanged
        Dim Index As Short = txtCondIn.GetIndex(eventSender)
        gCondValid(Index) = False
    End Sub


    Private Sub txtCondIn_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCondIn.Enter
        Dim Index As Short = txtCondIn.GetIndex(eventSender)
        Me.txtCondIn(Index).SelectAll()
    End Sub

    ''' <summary>
    ''' Copies the box text into gCondValue and lets EnterCond decide validity. An invalid value
    ''' cancels the focus change, selects the text and asks the user to re-enter it.
    ''' </summary>
    Private Sub txtCondIn_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCondIn.Validating
        Dim sMF As String

        ' Skipped during shutdown so closing the window does not raise validation prompts.
        If IsMFClosing Then Exit Sub

        Dim Index As Short = txtCondIn.GetIndex(eventSender)
        gCondValue(Index) = txtCondIn(Index).Text
        EnterCond(gCondName(Index), gCondValue(Index), gCondValid(Index))

        If gCondValid(Index) Then
            eventArgs.Cancel = False
            Exit Sub
        End If

        eventArgs.Cancel = True
        txtCondIn(Index).SelectAll()
        sMF = "Re-enter " & gCondName(Index)
        MsgBox(sMF, MsgBoxStyle.Exclamation, "Multiflash")
    End Sub

    ''' <summary>
    ''' Selects all text only on the first click into a box. Later clicks in the same box then place
    ''' the caret normally.
    ''' </summary>
    Private Sub txtCondIn_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtCondIn.MouseDown
        If mExTextBox IsNot Nothing AndAlso sender Is mExTextBox Then
            Exit Sub
        Else
            mExTextBox = CType(sender, TextBox)
        End If
        Dim Index As Short = txtCondIn.GetIndex(sender)
        Me.txtCondIn(Index).SelectAll()
    End Sub

    ''' <summary>
    ''' Moves the caret to the start of the comments on entry.
    ''' </summary>
    Private Sub txtFluidComments_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFluidComments.Enter
        txtFluidComments.SelectionStart = 0
    End Sub
End Class
