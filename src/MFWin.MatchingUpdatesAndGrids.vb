' Helpers for the matching forms and their grids. Before a match, MFCheckComponentBeforeMatch
' decides which components may keep their amounts and sends an "amounts" command through MFCmdIn
' that zeroes the rest. RestoreComponentAmountAfterMatch, called afterwards with the same count
' and flag, resends the untouched global CompAmount values. DefineWaxModels builds a model and
' phase setup as a chain of command strings that stops at the first failing status. The remaining
' routines tokenize input lines, hide dialogs, check for a newer release over HTTP, build
' per-process temp file paths, and size, inspect or clear FarPoint Spread sheets through their
' ActiveSheet.
Imports System.Math
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Net
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Module MFWin

    ''' <summary>
    ''' The three name, amount and allow arrays are written at indexes 1 to ncomp, so callers must
    ''' size them past ncomp. ChangeAmt and nCompList must be passed on unchanged to
    ''' RestoreComponentAmountAfterMatch, because this routine changes the engine's amounts but
    ''' never CompAmount itself.
    ''' </summary>
    Public Sub MFCheckComponentBeforeMatch(ByRef iMatch As Integer, ByRef nCompList As Integer, ByRef CompListName() As String, ByRef CompListAmt() As String, ByRef CompListAllow() As Boolean, ByRef ChangeAmt As Boolean, ByRef CompPetF As Boolean)
        Dim MFOutput As String
        Dim nCharCount As Integer
        Dim n As Integer
        Dim CompFormula As String
        Dim CompBulkAmt As Double
        Dim UnknownComp As Boolean
        Dim HasHydrogen As Boolean
        Dim HasCarbon As Boolean
        Dim CpS As Integer
        Dim Cp As Integer
        Dim sCompType As String
        Dim CompSel As String
        Dim nElements As Integer
        Dim CStat As Integer
        Dim CVal As Integer
        Dim CompElement As New FixedLengthString(1)

        nCompList = ncomp
        ChangeAmt = False
        CompPetF = False

        For Cp = 1 To ncomp

            sCompType = CompType(Cp)
            CompListAllow(Cp) = True
            CompListName(Cp) = CompName(Cp)
            CompListAmt(Cp) = CompAmount(Cp)

            ' A component with no type or no name is never allowed.
            If sCompType <> Nothing And CompName(Cp) <> Nothing Then

                ' Every type other than fluid, condensed or ion is kept. Its presence sets
                ' CompPetF, and the zeroing command is sent only when this flag is set.
                If sCompType <> CT_FLUID And sCompType <> CT_COND And sCompType <> CT_ION Then

                    CompListAllow(Cp) = True
                    CompPetF = True

                ElseIf sCompType = CT_FLUID Then

                    CompSel = "show component " & Cp & " data formula; "
                    MFCmdIn(CompSel, CStat, CVal)
                    MFOutput = GetNewMFOutput(True, True) ' get the result from the output buffer
                    ' The formula is read from the text the engine prints after the FORMULA label,
                    ' at a fixed offset past it and cut at the first carriage return. If the label
                    ' is missing, the component is not allowed.
                    CpS = InStr(MFOutput, "FORMULA")

                    If CpS > 0 Then
                        CpS = CpS + 24
                        CompFormula = Trim(Mid(MFOutput, CpS, CpS + 12))
                        nCharCount = InStr(1, CompFormula, Chr(13))
                        If nCharCount > 1 Then CompFormula = Mid(CompFormula, 1, nCharCount - 1)
                        CompFormula = Trim(CompFormula)
                        ' These four formulas are accepted as they stand. H2O1 is refused whenever
                        ' iMatch is positive.
                        If UCase(CompFormula) = "N2" Or UCase(CompFormula) = "C1O2" Or UCase(CompFormula) = "H2S1" Or UCase(CompFormula) = "H2O1" Then

                            CompListAllow(Cp) = True
                            If UCase(CompFormula) = "H2O1" And iMatch > 0 Then
                                CompListAllow(Cp) = False
                            End If

                        Else

                            ' The formula is scanned one character at a time and digits are
                            ' skipped. Only the letters C and H are accepted, and both must occur.
                            ' For example, C3H8 passes, CH4O fails on O, and C2Cl fails because
                            ' the lowercase l is unknown.
                            nElements = Len(CompFormula)
                            HasCarbon = False
                            HasHydrogen = False
                            UnknownComp = False

                            For n = 1 To nElements

                                CompElement.Value = Trim(Mid(CompFormula, n, n + 1))

                                If Not IsNumeric(CompElement.Value) And CompElement.Value <> Nothing Then
                                    If CompElement.Value = "C" Then
                                        HasCarbon = True
                                    ElseIf CompElement.Value = "H" Then
                                        HasHydrogen = True
                                    Else
                                        UnknownComp = True
                                    End If
                                End If
                            Next n

                            If Not UnknownComp And HasCarbon And HasHydrogen Then
                                CompListAllow(Cp) = True
                            Else
                                CompListAllow(Cp) = False
                            End If

                        End If

                    Else

                        CompListAllow(Cp) = False

                    End If

                Else

                    CompListAllow(Cp) = False

                End If

            Else

                CompListAllow(Cp) = False

            End If

            CompBulkAmt = MF_CDbl(CompAmount(Cp))

            ' ChangeAmt records that at least one refused component has a positive amount, so
            ' zeroing would really change the feed.
            If Not CompListAllow(Cp) And CompBulkAmt > 0 Then
                ChangeAmt = True
            End If

        Next Cp

        If ChangeAmt And CompPetF Then


            ' With ncomp = 3 and only component 2 refused, the command built here is "amounts 1 a1
            ' 2 0.0 3 a3  ;", where a1 and a3 are the stored amounts.
            CompSel = "amounts "
            For Cp = 1 To ncomp
                If CompListAllow(Cp) Then
                    CompSel = CompSel & Cp & " " & CompAmount(Cp) & " "
                Else
                    CompSel = CompSel & Cp & " 0.0 "
                End If
            Next Cp

            CompSel = CompSel & " ;"

            MFCmdIn(CompSel, CStat, CVal)

        End If

    End Sub

    ''' <summary>
    ''' Resends every stored amount, so it undoes the zeroing above. It does nothing when ChangeAmt
    ''' is False.
    ''' </summary>
    Public Sub RestoreComponentAmountAfterMatch(ByRef nCompList As Integer, ByRef ChangeAmt As Boolean)

        Dim CompSel As String
        Dim Cp As Integer
        Dim CVal As Integer
        Dim CStat As Integer

        If ChangeAmt Then

            CompSel = "amounts "
            For Cp = 1 To nCompList
                CompSel = CompSel & Cp & " " & CompAmount(Cp) & " "
            Next Cp
            CompSel = CompSel & " ;"
            MFCmdIn(CompSel, CStat, CVal)

        End If

    End Sub

    ''' <summary>
    ''' Each command is sent only if the one before it returned a zero status. Ok becomes True only
    ''' once the phase definitions succeed. The status of the last two commands does not affect Ok.
    ''' </summary>
    Public Sub DefineWaxModels(ByRef Ok As Boolean)

        Dim mMfCommand As String
        Ok = False

        mMfCommand = "remove models;"
        Dim CVal As Long
        Dim CStat As Long
        MFCmdIn(mMfCommand, CStat, CVal)
        If CStat <> 0 Then Exit Sub
        mMfCommand = "bipdata OILANDGAS INFOBIPS; bipset RKSABIP 1 constant; bipset LGSTBIP 1 constant ;"
        MFCmdIn(mMfCommand, CStat, CVal)
        If CStat <> 0 Then Exit Sub

        mMfCommand = "model MRKSA RKSA PSAT LDEN VDW RKSABIP;model MWAXMRKSA COUTINHO WILSON MRKSA;"
        MFCmdIn(mMfCommand, CStat, CVal)
        If CStat <> 0 Then Exit Sub

        mMfCommand = "model MPDVISC PDVISC LFIT;model MSTRAPP SPTHCOND;model MLGSTMRKSA LGST MRKSA LGSTBIP;"
        MFCmdIn(mMfCommand, CStat, CVal)
        If CStat <> 0 Then Exit Sub

        mMfCommand = "remove pd;"
        MFCmdIn(mMfCommand, CStat, CVal)
        If CStat <> 0 Then Exit Sub

        ' LIQUID1 and WATER share the same models but are keyed on the same component identifier
        ' with opposite sense. That component therefore goes to WATER and is excluded from
        ' LIQUID1.
        mMfCommand = "pd GAS gas MRKSA MRKSA MRKSA MPDVISC MSTRAPP MLGSTMRKSA;" _
            & "pd LIQUID1 liquid MRKSA MRKSA MRKSA MPDVISC MSTRAPP MLGSTMRKSA;key LIQUID1 not 007732-18-5;" _
            & "pd WATER liquid MRKSA MRKSA MRKSA MPDVISC MSTRAPP MLGSTMRKSA;key WATER 007732-18-5;" _
            & "pd WAX solidsolution MWAXMRKSA;"
        MFCmdIn(mMfCommand, CStat, CVal)
        Ok = (CStat = 0)
        If Not Ok Then Exit Sub

        'ensure physprops 1VCS
        mMfCommand = "set physprops 1VCS;"
        MFCmdIn(mMfCommand, CStat, CVal)
        mMfCommand = "purge bipsets;"
        MFCmdIn(mMfCommand, CStat, CVal)

    End Sub

    ''' <summary>
    ''' Sets the late-bound grid's current column and row before reading Text, because Text reports
    ''' the current cell. The grid's current cell is left moved as a side effect.
    ''' </summary>
    Public Function GetCellText(ByRef aGrid As Object, ByRef aCol As Integer, ByRef aRow As Integer) As String

        aGrid.Col = aCol
        aGrid.Row = aRow

        Return aGrid.Text

    End Function

    ''' <summary>
    ''' Removes the first token from mLine in place and returns it. A token wrapped in double quotes
    ''' at the start of the line is returned without its quotes and may contain spaces. For example,
    ''' "n butane" 0.5 yields n butane and leaves 0.5 in mLine.
    ''' </summary>
    Public Function GetNextComponent(ByRef mLine As String) As Object

        Dim Ch As FixedLengthString
        Dim AChar As New FixedLengthString(1)
        Ch = New FixedLengthString(1)
        Dim SpS As Integer = InStr(Trim(mLine), " ")
        Dim CdS As Integer
        Dim Cde As Integer
        Dim mSubString As String

        ' Quoted tokens are only handled when the trimmed line contains a space. A line with no
        ' space is returned whole, quotes included, and mLine becomes Nothing.
        If SpS > 0 Then
            mLine = Trim(mLine)
            CdS = InStr(1, mLine, Chr(34))
            Cde = 0
            ' An opening quote without a matching closing quote falls through to the plain space
            ' split, so the returned token keeps the opening quote.
            If CdS = 1 Then Cde = InStr(CdS + 1, mLine, Chr(34))
            If CdS > 0 And Cde > 0 Then
                mSubString = Trim(Mid(mLine, CdS + 1, Cde - CdS - 1))
                mLine = Trim(Mid(mLine, Cde + 1))
            Else
                mSubString = Trim(Mid(mLine, 1, SpS - 1))
                mLine = Trim(Mid(mLine, SpS))
            End If
        Else
            mSubString = Trim(Mid(mLine, 1))
            mLine = Nothing
        End If

        Return mSubString

    End Function

    ''' <summary>
    ''' Only the first character is tested; later characters are not checked. An empty name returns
    ''' False.
    ''' </summary>
    Public Function ValidateCompName(ByVal PsCompName As String) As Boolean
        ' Check for illegal characters
        Dim oRegex As Regex = New Regex("[a-zA-Z0-9]")
        Dim oMatch As Match

        If PsCompName.Length <> 0 Then
            oMatch = oRegex.Match(PsCompName(0))
            Return oMatch.Success
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' When the form is not modal, it must have an Owner, because that owner is the form that gets
    ''' activated after the hide.
    ''' </summary>
    Public Sub HideForm(ByRef PForm As System.Windows.Forms.Form)

        Dim vMainForm As System.Windows.Forms.Form
        ' Mono enables the forms that a dialog's ShowDialog disabled (its list, which Windows does
        ' not have) only when the dialog closes, not when it hides (as here).
        Dim vDisabled As System.Reflection.FieldInfo = GetType(System.Windows.Forms.Form).GetField("disabled_by_showdialog", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)

        PForm.Hide()
        If Not vDisabled Is Nothing Then
            For Each vForm As System.Windows.Forms.Form In vDisabled.GetValue(PForm)
                vForm.Enabled = True
            Next
            vDisabled.GetValue(PForm).Clear()
        End If
        If PForm.Modal = True Then
            vMainForm = My.Forms.frmMFWin
        Else
            vMainForm = PForm.Owner
        End If
        vMainForm.Activate()
        vMainForm.BringToFront()

    End Sub

    ''' <summary>
    ''' Sends the serial details from MFSERN as query parameters and compares the reply with the
    ''' running versions. If the request cannot be created, the routine returns silently. If the
    ''' fetch fails, it shows a message and returns.
    ''' </summary>
    Public Sub checkMFUpdates()

        Dim buildInfoArray() As String
        Dim guiBuildMajor, guiBuildMinor, guiBuildSubMinor As Integer
        Dim buildMajor, buildMinor, buildSubMinor As Integer
        Dim newGUIVersionFlag As Boolean
        Dim serno As Integer
        Dim serinfo As String = New String(ControlChars.NullChar, 40)
        Dim nserchars As Integer
        Dim vMinCompatMapiMinor As Integer
        Dim vMinCompatGUIMapiMinor As Integer
        Dim CVal As Integer
        Dim versstr, appstr As String
        Dim lvers As Integer
        Dim lserin As Integer


        MFSERN(serno, nserchars, serinfo, vMinCompatMapiMinor, vMinCompatGUIMapiMinor, CVal)

        Dim webAddress As String = "http://www.mfupdates.example/latest.php?serno=" & serno.ToString() & "-" & nserchars.ToString()
        Dim request As HttpWebRequest

        Try
            request = WebRequest.Create(webAddress)
            request.UserAgent = MULTIFLASH
        Catch ex As Exception
            Return
        End Try

        Dim response As Stream = Nothing, reader As StreamReader = Nothing
        Dim line As String
        Try
            response = request.GetResponse().GetResponseStream()
            reader = New StreamReader(response)
            line = reader.ReadToEnd()
            ' Closing frees the connection; the third check of a session otherwise waits for one.
            reader.Close()
        Catch ex As Exception
            MsgBox("Unable to contact Telbenix's website.", , MULTIFLASH)
            Return
        Finally
            If reader IsNot Nothing Then reader.Close()
            If response IsNot Nothing Then response.Close()
        End Try

        ' The first three characters of the reply are dropped. The remainder must hold six numbers
        ' separated by dots or line feeds: the engine major, minor and sub-minor, then the same
        ' three for the GUI. For example, 7.2.10 then 7.3.5 on the next line gives 7, 2, 10, 7, 3,
        ' 5.
        line = line.Substring(3)

        buildInfoArray = line.Split(New Char() {"."c, ControlChars.Lf})
        buildMajor = CInt(buildInfoArray(0))
        buildMinor = CInt(buildInfoArray(1))
        buildSubMinor = CInt(buildInfoArray(2))
        guiBuildMajor = CInt(buildInfoArray(3))
        guiBuildMinor = CInt(buildInfoArray(4))
        guiBuildSubMinor = CInt(buildInfoArray(5))


        lvers = 8
        versstr = New String(" "c, lvers)
        lserin = 20
        appstr = New String(" "c, lserin)
        ' MFVERS fills a space-padded buffer of eight characters, which is then split on dots into
        ' three parts.
        MFVERS(versstr, lvers, appstr, lserin)

        Dim vmajor, vminor, vminor1 As Integer

        buildInfoArray = versstr.Split(New Char() {"."c})
        vmajor = CInt(buildInfoArray(0))
        vminor = CInt(buildInfoArray(1))
        vminor1 = CInt(buildInfoArray(2))


        ' Compares the versions field by field, major first. For example, running 7.2.10 against a
        ' published 7.2.11 counts as newer, but against 7.1.20 it does not.
        If buildMajor < vmajor Then
            newGUIVersionFlag = False
        ElseIf buildMajor = vmajor And buildMinor < vminor Then
            newGUIVersionFlag = False
        ElseIf buildMajor = vmajor And buildMinor = vminor And buildSubMinor <= vminor1 Then
            newGUIVersionFlag = False
        Else
            newGUIVersionFlag = True
        End If

        ' The GUI version in MF_INT_VERS is checked only when the engine is already current.
        ' Either one being newer triggers the message below.
        If Not newGUIVersionFlag Then

            buildInfoArray = MF_INT_VERS.Split(New Char() {"."c})
            vmajor = CInt(buildInfoArray(0))
            vminor = CInt(buildInfoArray(1))
            vminor1 = CInt(buildInfoArray(2))

            If guiBuildMajor < vmajor Then
                newGUIVersionFlag = False
            ElseIf guiBuildMajor = vmajor And guiBuildMinor < vminor Then
                newGUIVersionFlag = False
            ElseIf guiBuildMajor = vmajor And guiBuildMinor = vminor And guiBuildSubMinor <= vminor1 Then
                newGUIVersionFlag = False
            Else
                newGUIVersionFlag = True
            End If

        End If

        If newGUIVersionFlag Then

            ' Sub-minor numbers are printed with two digits, so 5 appears as 05.
            MsgBox("Version running is: " & versstr.Trim & " (GUI: " & MF_INT_VERS & ")" & vbNewLine & vbNewLine _
                       & " Latest version is: " & buildMajor.ToString("0") & "." & buildMinor.ToString("0") & "." _
                       & buildSubMinor.ToString("00") & " (GUI: " & guiBuildMajor.ToString("0") & "." & guiBuildMinor.ToString("0") _
                       & "." & guiBuildSubMinor.ToString("00") & ")", , MULTIFLASH)

        Else
            MsgBox("You are running the latest Multiflash version.", , MULTIFLASH)
        End If

    End Sub

    ''' <summary>
    ''' The directory is the part of UserAppDataPath before the company-name folder, with a fixed
    ''' subfolder appended. It is created if absent. The process id prefix keeps the files of
    ''' concurrent instances apart, for example 4321_Match_Wax_FPS_Data.tmp. Any other form name
    ''' returns Nothing.
    ''' </summary>
    Public Function GetFPSTempFilePath(PFormName As String) As String

        Dim PathName As String

        PathName = System.Windows.Forms.Application.UserAppDataPath
        PathName = PathName.Substring(0, PathName.IndexOf(System.Windows.Forms.Application.CompanyName))
        PathName = PathName & "Telbenix\Multiflash"

        Dim CurrentProcess As Process = Process.GetCurrentProcess()

        If Not DirectoryExists(PathName) Then
            CreateDirectory(PathName)
        End If

        PathName = PathName & "\"

        If PFormName = "frmBlendFluids" Then
            Return PathName & CurrentProcess.Id.ToString & "_" & "Blend_Fluids_FPS_Data.tmp"
        ElseIf PFormName = "frmMatchDensityVolume" Then
            Return PathName & CurrentProcess.Id.ToString & "_" & "Match_Density_Volume_FPS_Data.tmp"
        ElseIf PFormName = "frmMatchWax" Then
            Return PathName & CurrentProcess.Id.ToString & "_" & "Match_Wax_FPS_Data.tmp"
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Widens the last column so the columns fill the control. When the columns already overflow
    ''' the visible width, the last column is reset instead.
    ''' </summary>
    Public Sub ExtendRightColumn(ByRef aSheetObject As FarPoint.Win.Spread.FpSpread)
        Dim I As Integer
        Dim ControlWidth As Integer
        Dim VScroll As Integer
        Dim Border3DWidth As Integer
        Dim BorderWidth As Integer
        Dim SpreadBorderWidth As Integer

        VScroll = SystemInformation.VerticalScrollBarWidth
        Border3DWidth = SystemInformation.Border3DSize.Width
        BorderWidth = SystemInformation.BorderSize.Width

        Select Case aSheetObject.BorderStyle
            Case System.Windows.Forms.BorderStyle.Fixed3D
                SpreadBorderWidth = Border3DWidth
            Case System.Windows.Forms.BorderStyle.FixedSingle
                SpreadBorderWidth = BorderWidth
        End Select

        ' SpreadBorderWidth gathers the pixel width taken by the border, row headers and every
        ' column except the last.
        If aSheetObject.ActiveSheet.RowHeader.Visible Then
            For I = 0 To aSheetObject.ActiveSheet.RowHeader.ColumnCount - 1
                SpreadBorderWidth = SpreadBorderWidth + aSheetObject.ActiveSheet.RowHeader.Columns(I).Width
            Next
        End If

        ' When a horizontal scroll bar is present, the last column is first reset to 93 for the
        ' two named grids, or else to the width of the column before it. If the frozen columns
        ' plus the columns from the viewport's left edge exceed the control width, the routine
        ' stops and the reset width stays.
        If aSheetObject.HorizontalScrollBar.Size.Width > 0 Then

            With aSheetObject.ActiveSheet

                If aSheetObject.Name = "fpsBIPSData" Or aSheetObject.Name = "fpsNRTLData" Then
                    .Columns(.ColumnCount - 1).Width = 93
                Else
                    .Columns(.ColumnCount - 1).Width = .Columns(.ColumnCount - 2).Width
                End If

            End With

            For I = 0 To aSheetObject.ActiveSheet.FrozenColumnCount - 1
                SpreadBorderWidth = SpreadBorderWidth + aSheetObject.ActiveSheet.Columns(I).Width
            Next

            For I = aSheetObject.GetViewportLeftColumn(0) To aSheetObject.ActiveSheet.ColumnCount - 1
                SpreadBorderWidth = SpreadBorderWidth + aSheetObject.ActiveSheet.Columns(I).Width
                If SpreadBorderWidth > aSheetObject.Width Then
                    Exit Sub
                End If
            Next

            ' The last column was counted in the loop above, so its width is taken back out here.
            SpreadBorderWidth = SpreadBorderWidth - aSheetObject.ActiveSheet.Columns(aSheetObject.ActiveSheet.ColumnCount - 1).Width
        Else
            ' With no horizontal scroll bar, every column but the last is summed and the view is
            ' scrolled back to column 0.
            For I = 0 To aSheetObject.ActiveSheet.ColumnCount - 2
                SpreadBorderWidth = SpreadBorderWidth + aSheetObject.ActiveSheet.Columns(I).Width
            Next
            aSheetObject.SetViewportLeftColumn(0, 0)
        End If

        ' For example, a control 400 wide with a border of 2, a 40-wide row header, two 60-wide
        ' columns, a 3D border of 2 and no vertical bar gives 400 - 162 - 4 - 0 = 234. The width
        ' is left unchanged when the result is not positive.
        ControlWidth = aSheetObject.Width - SpreadBorderWidth - 2 * Border3DWidth - aSheetObject.VerticalScrollBar.Size.Width
        If ControlWidth > 0 Then
            aSheetObject.ActiveSheet.Columns(aSheetObject.ActiveSheet.ColumnCount - 1).Width = ControlWidth
        End If
    End Sub

    ''' <summary>
    ''' Returns the pixel height needed to show aDisRows rows below the column headers. Every row is
    ''' assumed to be as tall as row 0. For example, a border of 2, one 20-high header row and 10
    ''' rows of 18 give 202.
    ''' </summary>
    Public Function GetSpreadHeight(ByRef aSheetObject As FarPoint.Win.Spread.FpSpread, ByRef aDisRows As Integer) As Integer
        Dim VScroll As Integer
        Dim Border3DWidth As Integer
        Dim BorderWidth As Integer
        Dim SpreadBorderWidth As Integer
        Dim I As Integer

        VScroll = SystemInformation.VerticalScrollBarWidth
        Border3DWidth = SystemInformation.Border3DSize.Width
        BorderWidth = SystemInformation.BorderSize.Width

        Select Case aSheetObject.BorderStyle
            Case System.Windows.Forms.BorderStyle.Fixed3D
                SpreadBorderWidth = Border3DWidth
            Case System.Windows.Forms.BorderStyle.FixedSingle
                SpreadBorderWidth = BorderWidth
        End Select

        For I = 0 To aSheetObject.ActiveSheet.ColumnHeader.RowCount - 1
            SpreadBorderWidth = SpreadBorderWidth + aSheetObject.ActiveSheet.ColumnHeader.Rows(I).Height
        Next

        SpreadBorderWidth = SpreadBorderWidth + aDisRows * aSheetObject.ActiveSheet.GetRowHeight(0)

        Return SpreadBorderWidth
    End Function

    ''' <summary>
    ''' Checks only the first selection range. Whole columns are checked first, then each cell of
    ''' that column. On the first locked one it returns True and, when headers are visible, puts
    ''' that column's label in PColHeaderLabel. With no selection it returns the default False.
    ''' </summary>
    Public Function IsSelectionLocked(ByRef fpSpread As FarPoint.Win.Spread.FpSpread, Optional ByRef PColHeaderLabel As String = "") As Boolean
        Dim CR1 As Model.CellRange
        Dim RC As Integer
        Dim CC As Integer

        CR1 = fpSpread.ActiveSheet.GetSelection(0)

        If CR1 Is Nothing Then
            Exit Function
        End If

        For RC = CR1.Column To CR1.Column + CR1.ColumnCount - 1
            If fpSpread.ActiveSheet.Columns(RC).Locked = True Then
                If fpSpread.ActiveSheet.ColumnHeaderVisible = True Then
                    PColHeaderLabel = fpSpread.ActiveSheet.Columns(RC).Label
                End If
                Return True
            End If

            For CC = CR1.Row To CR1.Row + CR1.RowCount - 1
                If fpSpread.ActiveSheet.Cells(CC, RC).Locked = True Then
                    If fpSpread.ActiveSheet.ColumnHeaderVisible = True Then
                        PColHeaderLabel = fpSpread.ActiveSheet.Columns(RC).Label
                    End If
                    Return True
                End If
            Next CC
        Next RC

        Return False
    End Function
    ''' <summary>
    ''' True only when the selection is a block larger than a single cell.
    ''' </summary>
    Public Function IsBlockSelected(ByRef fpSpread As FarPoint.Win.Spread.FpSpread) As Boolean

        If fpSpread.ActiveSheet.IsBlockSelected Then
            If fpSpread.ActiveSheet.GetSelection(0).ColumnCount <> 1 OrElse fpSpread.ActiveSheet.GetSelection(0).RowCount <> 1 Then
                Return True
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Clears only the data of the first selected range. Locked selections and ranges whose row or
    ''' column is -1 are refused with a message, which quotes the column label when it is not empty.
    ''' </summary>
    Public Sub DeleteGridData(ByRef aGrid As Object)
        Dim CR1 As Model.CellRange

        CR1 = aGrid.ActiveSheet.GetSelection(0)

        If CR1 Is Nothing Then
            Exit Sub
        End If

        If IsSelectionLocked(aGrid) OrElse CR1.Row = -1 OrElse CR1.Column = -1 Then
            If CR1.Column = -1 OrElse aGrid.ActiveSheet.Columns(CR1.Column).label = "" Then
                MsgBox("Column is locked so you can not delete the contents of this column.", MsgBoxStyle.Exclamation, MULTIFLASH)
                Exit Sub
            Else
                MsgBox("""" & aGrid.ActiveSheet.Columns(CR1.Column).label & """" & " column is locked so you can not delete the contents of this column.", MsgBoxStyle.Exclamation, MULTIFLASH)
                Exit Sub
            End If
        End If

        aGrid.ActiveSheet.ClearRange(CR1.Row, CR1.Column, CR1.RowCount, CR1.ColumnCount, True)
    End Sub

End Module
