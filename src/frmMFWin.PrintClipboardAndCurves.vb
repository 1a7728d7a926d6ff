' Handles several chores of the main window: reporting a fatal exception and closing the
' application, printing a text stream page by page, styling the spread print preview, checking
' composition amounts after edits or pastes, converting older window and grid settings in the
' registry, sending cut or paste follow-up work to the form that owns a spread, building clipboard
' text from a sheet selection, and allowing the curve calculations only when the needed phases are
' defined. Some state is shared between methods. The mAmountValid flag links
' ValidateCompositionAmounts to its callers. streamToPrint must be open before printing starts,
' and each PrintPage call reads on from where the previous one stopped. ClearAll resets
' mSpreadCurrPosition for the output sheet.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.Drawing.Printing
Imports FarPoint.Win
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmMFWin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The exception's message, source, stack trace and target site are joined into one string,
    ''' separated by " *****". Each of these is converted with ToString, so the exception must carry
    ''' all four. In debug mode this raw string is shown. In production a shorter message is shown
    ''' instead, and it names the log file only when logging is available.
    ''' </summary>
    Public Sub exceptionHandler(ByVal ex As Exception)
        Dim exString, errorString As String

        exString = ex.Message.ToString & " *****" & ex.Source.ToString & " *****" & ex.StackTrace.ToString & " *****" & ex.TargetSite.ToString
        If DEBUG_MF Then
            MsgBox(exString, , ) 'always show the error in DEBUG mode
        Else
            'Error in production mode. Customize your message, show a log file if log file is on. 
            errorString = "A problem has occured in Multiflash. It will now close."
            If MFLogFileOK Then
                errorString = errorString & vbCrLf & "A log of the error is stored in """ & MFLogFile & """."
            End If

            errorString = errorString & vbCrLf & "Please contact support@helpdesk.example with a description of the error "
            If MFLogFileOK Then
                errorString = errorString & "along with the log file."
            Else
                errorString = errorString & "."
            End If
            MsgBox(errorString, vbCritical, "Multiflash")
        End If
        ' The raw string is written to the log in both modes, so debug runs are logged as well.
        If MFLogFileOK Then PrintLine(MFLogFileNo, exString)
        ' The application exits after every call, whichever branch ran.
        Application.Exit()
    End Sub

    Private Sub fpsOutput_DragEnter(ByVal sender As Object, ByVal EventArgs As System.Windows.Forms.DragEventArgs) Handles fpsOutput.DragEnter
        ' Only file drops get the Copy effect. Any other data keeps the default effect of None, so
        ' the drop is refused.
        If EventArgs.Data.GetDataPresent(DataFormats.FileDrop) Then EventArgs.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Prints one page per call from streamToPrint, which must already be open. The reader is not
    ''' rewound, so each call carries on at the next unread line.
    ''' </summary>
    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument.PrintPage
        Dim linesPerPage As Single = 0
        Dim yPos As Single = 0
        Dim count As Integer
        Dim line As String
        Dim topMargin As Single
        Dim printFont As Font
        Dim sheetFont As Font

        count = 0
        topMargin = 15
        line = Nothing

        'uses the default font of the sheet
        sheetFont = Me.fpsOutput.ActiveSheet.DefaultStyle.Font

        'just copy the font
        printFont = New Font(sheetFont.Name, sheetFont.Size, sheetFont.Style)
        sheetFont = Nothing

        'get lines per page
        linesPerPage = (e.PageBounds.Height - 3 * topMargin) / (printFont.GetHeight(e.Graphics))

        'round to number below if necessary
        linesPerPage = Math.Floor(linesPerPage)

        'if printing landscape, reduce the number of lines per page
        If e.PageSettings.Landscape Then
            linesPerPage = linesPerPage - 1
        End If

        'output the page
        While count < linesPerPage

            'read the next line and check if it is the last line
            line = streamToPrint.ReadLine()
            ' ReadLine returns Nothing at the end of the stream, which ends the page early.
            If line Is Nothing Then
                Exit While
            End If

            'calculate y-coordinate and output line
            yPos = topMargin + (count * printFont.GetHeight(e.Graphics))
            ' Lines are placed from the fixed top offset of 15, but horizontally at the page's
            ' left margin.
            e.Graphics.DrawString(line, printFont, System.Drawing.Brushes.Black, e.MarginBounds.Left, yPos)
            count += 1
        End While

        'check if there are more lines to be printed
        If Not line Is Nothing Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
        ' This method owns the font copy and disposes it at the end of every page.
        printFont.Dispose()
    End Sub
    Private Sub fpsOutput_PrintPreviewShowing(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.PrintPreviewShowingEventArgs) Handles fpsOutput.PrintPreviewShowing
        ' GetPrintPreview can return Nothing, so the dialog is only styled when one is available.
        Dim previewDialog As PrintPreviewDialog = fpsOutput.GetPrintPreview()

        If Not (previewDialog Is Nothing) Then
            previewDialog.Text = Me.Text
            ' ClientRectangle's Left and Top are always zero, so the preview opens at the screen
            ' origin, with the same size as this form's client area.
            previewDialog.Location = New Point(Me.ClientRectangle.Left, Me.ClientRectangle.Top)
            previewDialog.ShowInTaskbar = False
            previewDialog.Icon = Me.Icon
            previewDialog.ClientSize = New Size(Me.ClientSize.Width, Me.ClientSize.Height)
        End If
    End Sub

    ''' <summary>
    ''' Bold is assigned rather than combined with Or, so a set gFontBold replaces the style passed
    ''' in. The other flags are added with Or. For example, an incoming Italic with gFontBold and
    ''' gFontUnderline set becomes Bold Or Underline, and Italic is lost unless gFontItalic is also
    ''' set.
    ''' </summary>
    Private Sub SetFontStyle(ByRef pObjFontStyle As System.Drawing.FontStyle)
        If gFontBold Then pObjFontStyle = System.Drawing.FontStyle.Bold
        If gFontItalic Then pObjFontStyle = pObjFontStyle Or System.Drawing.FontStyle.Italic
        If gFontStrikethru Then pObjFontStyle = pObjFontStyle Or System.Drawing.FontStyle.Strikeout
        If gFontUnderline Then pObjFontStyle = pObjFontStyle Or System.Drawing.FontStyle.Underline
    End Sub

    Private Sub fpsComposition_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsComposition.Change
        'sender will always be FPSComposition.
        ValidateCompositionAmounts(e.Row, e.Column)
    End Sub
    ''' <summary>
    ''' Only column 1, the amount column, is checked. Sheet rows are zero-based and the component
    ''' arrays are one-based, so row 0 maps to index 1. When mAmountValid is False, this call only
    ''' resets it to True and returns, so the call after a rejected amount is skipped.
    ''' </summary>
    Private Sub ValidateCompositionAmounts(ByVal pRow As Integer, ByVal pColumn As Integer)
        Dim vTempResult As String
        Dim vIndex As Integer

        If Not mAmountValid Then
            'do not revalidate it
            mAmountValid = True
            Exit Sub
        End If

        vTempResult = Me.fpsComposition.ActiveSheet.Cells(pRow, pColumn).Text

        If pColumn = 1 Then 'amount column changed
            vIndex = pRow + 1 'offset
            ' EnterAmount checks the text, and the outcome is then read from AmountValid for that
            ' component.
            EnterAmount(vIndex, vTempResult, AmountValid(pRow + 1)) ' check amount entered is numeric
            If Not AmountValid(pRow + 1) Then
                MsgBox("Amount entered for " & CompName(pRow + 1) & " is not valid." & vbCrLf & "Please re-enter the value.", vbExclamation, "Multiflash")
                ' A rejected entry is replaced with the last accepted amount, and focus goes back
                ' to the grid.
                Me.fpsComposition.ActiveSheet.SetText(pRow, pColumn, CompAmount(pRow + 1))
                Me.fpsComposition.Focus()
            Else
                CompAmount(pRow + 1) = vTempResult
            End If
            ' The result is copied into mAmountValid for the next call. The per-component flag is
            ' then set back to True, so the next check starts from a valid state.
            mAmountValid = AmountValid(pRow + 1)
            AmountValid(pRow + 1) = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the stored window height, width, top and left. Missing values fall back to the default
    ''' size and a centred position. The values are converted from twips to pixels and written back
    ''' under the same key. The resize and grid settings are then turned into the current globals
    ''' and saved as DWORDs under the main-window key.
    ''' </summary>
    Private Sub ReadSettingsPriorToMF41()
        Dim vHandle As Integer
        Dim sKey As String
        Dim dispo As Integer
        Dim lngResult As Integer
        Dim vAllow As Integer, ShowHorizGrid As Integer, ShowVertGrid As Integer

        Dim MFHeight As Integer, MFWidth As Integer, MFTop As Integer, MFLeft As Integer
        Dim CenterTop As Integer
        Dim CenterLeft As Integer

        'get the centre coordinates of the window.
        CenterTop = (Screen.PrimaryScreen.Bounds.Height - Me.Height) \ 2

        CenterLeft = (Screen.PrimaryScreen.Bounds.Width - Me.Width) \ 2

        'Read the size of the main window from the registry.
        'Set appropriate regsettings if Reg Key is unavaiiable

        sKey = mAPPSIZE.Substring(0, mAPPSIZE.Length - 1)
        MFHeight = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Telbenix\MultiflashDALSALIN\Version 4.2\GUI\" & sKey, mMF_MAIN_WINDOW_HEIGHT, mDefHt)

        MFWidth = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Telbenix\MultiflashDALSALIN\Version 4.2\GUI\" & sKey, mMF_MAIN_WINDOW_WIDTH, mDefWi)

        MFTop = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Telbenix\MultiflashDALSALIN\Version 4.2\GUI\" & sKey, mMF_MAIN_WINDOW_TOP, CenterTop)

        MFLeft = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Telbenix\MultiflashDALSALIN\Version 4.2\GUI\" & sKey, mMF_MAIN_WINDOW_LEFT, CenterLeft)

        ' The stored values are taken to be in twips, and the pixel results replace them in the
        ' registry.
        MFHeight = TwipsToPixelsY(MFHeight)
        MFWidth = TwipsToPixelsX(MFWidth)
        MFTop = TwipsToPixelsY(MFTop)
        MFLeft = TwipsToPixelsX(MFLeft)

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Telbenix\MultiflashDALSALIN\Version 4.2\GUI\" & sKey, mMF_MAIN_WINDOW_HEIGHT, MFHeight)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Telbenix\MultiflashDALSALIN\Version 4.2\GUI\" & sKey, mMF_MAIN_WINDOW_WIDTH, MFWidth)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Telbenix\MultiflashDALSALIN\Version 4.2\GUI\" & sKey, mMF_MAIN_WINDOW_TOP, MFTop)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Telbenix\MultiflashDALSALIN\Version 4.2\GUI\" & sKey, mMF_MAIN_WINDOW_LEFT, MFLeft)

        sKey = mMAINWINDOW
        vAllow = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Telbenix\MultiflashDALSALIN\Version 4.2\GUI\" & sKey, mALLOWUSERTORESIZE, 0)
        ShowHorizGrid = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Telbenix\MultiflashDALSALIN\Version 4.2\GUI\" & sKey, mSHOWHORIZGRID, 0)
        ShowVertGrid = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Telbenix\MultiflashDALSALIN\Version 4.2\GUI\" & sKey, mSHOWVERTGRID, 0)

        ' A value of 1 allows column resizing, 2 allows row resizing, and 3 allows both. Any other
        ' value leaves both globals as they were.
        If vAllow = 1 OrElse vAllow = 3 Then gAllowUserToResizeCol = 1
        If vAllow = 2 OrElse vAllow = 3 Then gAllowUserToResizeRow = 1
        ' -1 means a grid line is shown. When only one is -1, that one becomes Flat and the other
        ' global keeps its previous value. Both become None only when neither is -1.
        If ShowHorizGrid = -1 And ShowVertGrid = -1 Then
            gShowHorizGrid = GridLineType.Flat
            gShowVertGrid = GridLineType.Flat
        ElseIf ShowHorizGrid = -1 Then
            gShowHorizGrid = GridLineType.Flat
        ElseIf ShowVertGrid = -1 Then
            gShowVertGrid = GridLineType.Flat
        Else
            gShowHorizGrid = GridLineType.None
            gShowVertGrid = GridLineType.None
        End If

        'reset the values
        lngResult = RegCreateKeyEx(HKEY_CURRENT_USER, "Software\Telbenix\MultiflashDALSALIN\Version 4.2\GUI\" & sKey, 0, vbNullString, REG_OPTION_NON_VOLATILE, &H2001F, 0, vHandle, dispo)

        'save new settings in registry
        If lngResult = ERROR_SUCCESS Then
            'save new settings in registry
            RegSetValueEx(vHandle, mALLOWUSERTORESIZECOL, 0, REG_DWORD, gAllowUserToResizeCol, 4)
            RegSetValueEx(vHandle, mALLOWUSERTORESIZEROW, 0, REG_DWORD, gAllowUserToResizeRow, 4)
            RegSetValueEx(vHandle, mSHOWHORIZGRID, 0, REG_DWORD, gShowHorizGrid, 4)
            RegSetValueEx(vHandle, mSHOWVERTGRID, 0, REG_DWORD, gShowVertGrid, 4)
            RegCloseKey(vHandle)
        End If
    End Sub

    ''' <summary>
    ''' A paste can change many amounts at once, so the whole amount column is checked again.
    ''' </summary>
    Private Sub fpsComposition_ClipboardPasted(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles fpsComposition.ClipboardPasted
        'sender will always be FPSComposition.
        fpsCompositionCutPaste()
    End Sub

    ''' <summary>
    ''' Chooses the follow-up routine from the spread's upper-cased name. For the component and cut
    ''' spreads, the name of the spread's grandparent decides which form handles them, and that name
    ''' comparison is case-sensitive. A name that matches no case does nothing.
    ''' </summary>
    Private Sub ExecuteCodeAfterCutOperation(ByRef pSpread As FpSpread)
        Select Case pSpread.Name.ToUpper
            Case "FPSBIPSDATA"
                frmBIPSets.fpsBIPSDataCutPaste()
            Case "FPSNRTLDATA"
                frmBIPSets.fpsNRTLDataCutPaste()
            Case "_FPSCOMPONENTS_1", "_FPSCOMPONENTS_2", "_FPSCOMPONENTS_3", "_FPSCOMPONENTS_4"
                If pSpread.Parent.Parent.Name = "frmPVTLabFluidAnalysis" Then
                    frmPVTLabFluidAnalysis.fpsComponentsDataCutPaste(pSpread)
                ElseIf pSpread.Parent.Parent.Name = "frmPVTLabFluidAnalysisNPar" Then
                    frmPVTLabFluidAnalysisNPar.fpsComponentsCutPaste(pSpread)
                End If
            Case "_FPSDEFCUTS_0", "_FPSDEFCUTS_1"
                If pSpread.Parent.Parent.Name = "frmPVTLabFluidAnalysis" Then
                    frmPVTLabFluidAnalysis.fpsDefCutsCutPaste(pSpread)
                ElseIf pSpread.Parent.Parent.Name = "frmPVTLabFluidAnalysisNPar" Then
                    frmPVTLabFluidAnalysisNPar.fpsDefCutsCutPaste(pSpread)
                End If
            Case "FPSDISTILLATIONCURVES"
                frmPVTLabFluidAnalysis.fpsDistillationCurvesCutPaste()
            Case "FPSCOMPOSITION"
                fpsCompositionCutPaste()
            Case "FPSSTANDARDPROP", "FPSEXTENDEDPROP"
                frmPFInput.PFInputSpreadCutPaste(pSpread)
        End Select
    End Sub

    ''' <summary>
    ''' PSpread is late-bound, so its members are resolved at run time, and only after the TypeOf
    ''' check confirms it is a spread. The whole sheet is cleared, and the view returns to the
    ''' top-left cell. For the output spread, the saved output position is also reset to 0.
    ''' </summary>
    Private Sub ClearAll(ByVal PSpread As Object)
        'object cannot be used as a boxed object ; we need to box it as a type object
        If Not PSpread Is Nothing Then
            If TypeOf PSpread Is FarPoint.Win.Spread.FpSpread Then
                PSpread.ActiveSheet.ClearRange(0, 0, PSpread.ActiveSheet.RowCount, PSpread.ActiveSheet.ColumnCount, False)
                PSpread.ActiveSheet.SetActiveCell(0, 0)
                PSpread.ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)
                If PSpread.Name.ToUpper = "FPSOUTPUT" Then
                    mSpreadCurrPosition = 0
                End If
            End If
        End If
    End Sub
    Private Function GetCurrentfpsOutputData() As String
        Dim ms As New IO.MemoryStream
        Dim msData() As Byte
        Dim str As String = ""

        ' The active sheet is saved as text into memory, with ForceCellDelimiter and "|~" passed
        ' as the custom delimiter argument.
        fpsOutput.ActiveSheet.SaveTextFile(ms, TextFileFlags.ForceCellDelimiter, IncludeHeaders.None, Nothing, Nothing, "|~")    'defaults to tab-delimited columns
        If ms.Length > 0 Then
            ' The array's upper bound is Length - 1, so it holds exactly Length bytes. If the
            ' stream is empty, the function returns "".
            ReDim msData(ms.Length - 1)
            ms.Position = 0
            ms.Read(msData, 0, ms.Length)
            'get string
            str = System.Text.Encoding.ASCII.GetString(msData)
        End If

        GetCurrentfpsOutputData = str
    End Function

    'UPGRADE_WARNING: Event mnuCalcAsphaltenePrecipitationCurve.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub mnuCalcAsphaltenePrecipitationCurve_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalcAsphaltenePrecipitationCurve.Click
        Dim K As Integer
        Dim liqindex As Integer, asphindex As Integer
        Dim pos As Integer
        Dim lIsValid As Boolean

        ' The components and phase definitions must both pass their checks before the phase list
        ' is refreshed and searched.
        CheckComps(lIsValid, 1)
        If Not lIsValid Then Exit Sub
        CheckPDs(lIsValid, 1)
        If Not lIsValid Then Exit Sub

        'do not check overall;AQ;VAP;sAq
        MFGetPDsEx()

        liqindex = 0
        asphindex = 0
        ' InStr returns a 1-based position, or 0 when the text is absent, and the match is
        ' case-sensitive. The last matching phase wins. A phase named "ASPHALTENE LIQUID" with
        ' type LIQUID would set both indexes.
        For K = 1 To gNPD
            'get liquid index
            pos = InStr(gPDName(K), "LIQUID")

            If pos > 0 And gPDPhaseType(K) = "LIQUID" Then
                liqindex = K
            End If

            pos = InStr(gPDName(K), "ASPHALTENE")
            If pos > 0 And gPDPhaseType(K) = "LIQUID" Then
                asphindex = K
            End If
        Next K

        ' Only one message is shown. A missing liquid phase is reported before a missing
        ' asphaltene phase.
        If liqindex = 0 Or asphindex = 0 Then
            If liqindex = 0 Then
                MsgBox("A liquid phase has not been defined.", vbExclamation, "Multiflash")
                Exit Sub
            ElseIf asphindex = 0 Then
                MsgBox("An asphaltene phase has not been defined.", vbExclamation, "Multiflash")
                Exit Sub
            End If
        End If
        ' ButtonPressed tells the opened form which menu called it.
        ButtonPressed = 8 'frmasphaltcurve called from Calculate menu
        ShowForm(frmAsphaltenePrecipitationCurve, 0, Me)
    End Sub

    'UPGRADE_WARNING: Event mnuLiqDropOutCurve.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub mnuLiqDropOutCurve_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalcLiquidDropCurve.Click
        Dim K, pos, liqindex As Integer
        Dim lIsValid As Boolean

        ' Uses the same checks and liquid-phase search as the asphaltene curve, but needs only a
        ' liquid phase.
        CheckComps(lIsValid, 1)
        If Not lIsValid Then Exit Sub
        CheckPDs(lIsValid, 1)
        If Not lIsValid Then Exit Sub

        'do not check overall;AQ;VAP;sAq
        MFGetPDsEx()
        liqindex = 0
        For K = 1 To gNPD
            'get liquid index
            pos = InStr(gPDName(K), "LIQUID")

            If pos > 0 And gPDPhaseType(K) = "LIQUID" Then
                liqindex = K
            End If
        Next K

        If liqindex = 0 Then
            MsgBox("A liquid phase has not been defined", vbExclamation, "Multiflash")
            Exit Sub
        End If

        ButtonPressed = 7 'frmliqdropoutcurve called from Calculate menu
        ShowForm(frmLiqdropoutCurve, 0, Me)
    End Sub
    Private Function GetLiqDropOutValues() As Boolean
        Dim vTemp As Double
        Dim ErrorN As Integer

        'Here we wrote a special routine for the mflwrapper without checking anything,
        'we just pass ctr_LiqDropOutPts to the routine of the liquid system and get its content back.

        If Double.TryParse(gCondValue(0), vTemp) Then
            Me.Cursor = Cursors.WaitCursor
            ' The number of points and the first element of each axis array are passed to the
            ' solver.
            MFLIQDP(vTemp, ctr_LiqDropOutPts, grLiqDropOutTCurveXaxisData(0), grLiqDropOutTCurveYaxisData(0), ErrorN)
            Me.Cursor = Cursors.Default
            ' The cursor is restored before the error code is checked. Codes 0 and 1 count as
            ' success. Anything above 1 fetches the output text with a 300000-character limit,
            ' shows it, and returns False.
            If ErrorN > 1 Then
                MFOUT(MFOutputText, 300000)
                DispOut("Description: ", 1, "Missing")
                Return False
            End If
            Return True
        Else
            MsgBox("A valid value for the temperature must be entered.", vbExclamation, "Multiflash")
            Return False
        End If
    End Function
    'UPGRADE_WARNING: Event mnuCalcPhaseEnvelopeforSolids.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub mnuCalcPhaseEnvelopeforSolids_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalcPhaseEnvelopeforSolids.Click
        Dim K, pos, liqindex As Integer
        Dim lIsValid As Boolean

        ' Allows the solids envelope only when a phase whose name contains LIQUID has type LIQUID.
        CheckComps(lIsValid, 1)
        If Not lIsValid Then Exit Sub
        CheckPDs(lIsValid, 1)
        If Not lIsValid Then Exit Sub

        'do not check overall;AQ;VAP;sAq
        MFGetPDsEx()
        liqindex = 0
        For K = 1 To gNPD
            'get liquid index
            pos = InStr(gPDName(K), "LIQUID")

            If pos > 0 And gPDPhaseType(K) = "LIQUID" Then
                liqindex = K
            End If
        Next K

        If liqindex = 0 Then
            MsgBox("A liquid phase has not been defined", vbExclamation, "Multiflash")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' The wait cursor stays on while the form is shown. The form is disposed once ShowForm
        ' returns.
        ShowForm(frmPhEnvSolids, 1, Me)
        Me.Cursor = Cursors.Default
        frmPhEnvSolids.Dispose()
    End Sub

    Private Sub AddRow(ByRef aSpread As FpSpread)
        ' The two property spreads delegate to frmPFInput. Any other spread gets one empty row
        ' added at the end.
        If UCase(aSpread.Name) = "FPSSTANDARDPROP" Or UCase(aSpread.Name) = "FPSEXTENDEDPROP" Then
            'we allow the user to insert and delete rows and automatically increasing the row count
            frmPFInput.AddRow(True)
        Else
            aSpread.ActiveSheet.RowCount = aSpread.ActiveSheet.RowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' Builds tab-separated text from the first selection. Every copied cell, including the last
    ''' one in a row, is followed by a tab, and every row ends with CRLF. A cut also blanks each
    ''' copied cell; any other operation only copies.
    ''' </summary>
    Private Sub CutCopyPasteFpS(ByRef sheet As SheetView, ByRef operation As ClipBoardOp)
        Dim colCount As Integer
        Dim addedSelection As Boolean
        Dim rowCount As Integer
        Dim vRange As CellRange = sheet.GetSelection(0)
        Dim clipText As String = ""
        Dim i, vRow, j, vCol As Integer

        addedSelection = False
        'no selection: take the whole sheet
        If vRange Is Nothing Then
            sheet.AddSelection(0, 0, sheet.RowCount, sheet.ColumnCount)
            vRange = sheet.GetSelection(0)
            addedSelection = True
        End If

        rowCount = vRange.RowCount
        ' A count of -1 means whole columns or whole rows are selected, so the sheet's full count
        ' is used instead.
        If rowCount = -1 Then
            rowCount = sheet.RowCount
        End If
        colCount = vRange.ColumnCount
        If colCount = -1 Then
            colCount = sheet.ColumnCount
        End If

        For i = 0 To rowCount - 1
            For j = 0 To colCount - 1
                vRow = vRange.Row + i
                ' A start of -1 goes with a whole-row or whole-column selection, so the index
                ' counts from 0.
                If vRange.Row = -1 Then
                    vRow = i
                End If
                vCol = vRange.Column + j
                If vRange.Column = -1 Then
                    vCol = j
                End If
                ' Cells in locked columns are neither copied nor cleared, and they get no tab. For
                ' example, copying row 0 over three columns where column 1 is locked gives "a" &
                ' vbTab & "c" & vbTab & vbCrLf.
                If Not sheet.Columns(vCol).Locked Then
                    clipText = clipText & sheet.Cells(vRow, vCol).Text & vbTab
                    If operation = ClipBoardOp.cut Then
                        sheet.Cells(vRow, vCol).Text = ""
                    End If
                End If
            Next j
            clipText = clipText & vbCrLf
        Next i

        If addedSelection Then
            sheet.SetActiveCell(0, 0)
        End If
        Clipboard.SetText(clipText)
    End Sub

    ''' <summary>
    ''' Does nothing without a selection. Otherwise every row of the amount column is checked, not
    ''' just the selected rows.
    ''' </summary>
    Private Sub fpsCompositionCutPaste()
        Dim vRow As Integer
        Dim vRange As CellRange = fpsComposition.ActiveSheet.GetSelection(0)

        If vRange Is Nothing Then Exit Sub

        For vRow = 0 To fpsComposition.ActiveSheet.RowCount - 1
            ' The flag is forced to True before each row, so no row's check is skipped because the
            ' previous row failed.
            mAmountValid = True
            ValidateCompositionAmounts(vRow, 1)
        Next vRow
    End Sub
End Class
