' Queries a command-driven calculation engine and turns its fixed-layout text replies into
' module-level state the rest of the program reads. Each query sends a command through MFCmdIn and
' then at once reads MFOutputText through GetNewMFOutput, so the command must come first. The
' reply is cut into CR-delimited lines and fixed column offsets. The results fill shared arrays
' and flags: units, datum choices, components, conditions, amounts and the cached title.
' MFGetComps and MFGetCurrComps fill the same component arrays, so whichever runs last wins.
' Property-output flags go from registry preferences into gPPOutputCat and then into a "set
' physprops" command.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Partial Module MFWin

    ''' <summary>
    ''' Fills InUnit/OutUnit for ten property slots from "show units;", then sets OHDatum/OSDatum
    ''' from "show datum;" and OCompDisp from "show fractions;". Each step reads the reply of the
    ''' command sent just before it.
    ''' </summary>
    Public Sub MFGetUnits()

        Dim LocMFUnits As Integer
        Dim aCommand As String
        Dim OutText As String
        Dim UnitPos As Integer
        Dim TextLen As Integer
        Dim UnitLen As Integer, TextStart As Integer, TabPos As Integer
        Dim TempUnitName As String
        Dim NErrs As Integer, NCmds As Integer

        aCommand = "show units;"
        Call MFCmdIn(aCommand, NErrs, NCmds)
        OutText = GetNewMFOutput(False, True)

        For LocMFUnits = 1 To 10

            ' Both units are cleared first, so a property name that is missing from the reply
            ' leaves both fields empty rather than stale.
            InUnit(LocMFUnits) = vbNullString
            OutUnit(LocMFUnits) = vbNullString
            UnitPos = InStr(OutText, PropUnitName(LocMFUnits))

            If UnitPos > 0 Then
                ' The input unit is a 12-character field at offset COUT_MODEL from the start of
                ' the property name.
                UnitPos = (UnitPos + COUT_MODEL)

                InUnit(LocMFUnits) = Trim(Mid(OutText, UnitPos, 12))

                ' The output unit starts one column after the 12-character input field and runs to
                ' the end of the line, capped at 12 characters.
                UnitPos = UnitPos + 12 + 1
                TabPos = InStr(UnitPos, OutText, vbCr)
                UnitLen = TabPos - UnitPos

                If UnitLen > 12 Then UnitLen = 12
                If UnitLen > 0 Then OutUnit(LocMFUnits) = Trim(Mid(OutText, UnitPos, UnitLen))

            End If
        Next

        'Get the current datum settings
        aCommand = "show datum;"
        Call MFCmdIn(aCommand, NErrs, NCmds)
        OutText = GetNewMFOutput((False), True)

        UnitPos = InStr(OutText, "ENTHALPY:")

        If UnitPos > 0 Then
            ' The 10 skips the 9-character label "ENTHALPY:" plus one space. If the label is
            ' absent, OHDatum keeps whatever value it had before.
            UnitPos = UnitPos + 10
            TempUnitName = Trim(Mid(OutText, UnitPos, 8))
            If TempUnitName = "ELEMENTS" Then
                OHDatum = 1
            Else
                OHDatum = 0
            End If
        End If

        UnitPos = InStr(OutText, "ENTROPY:")

        If UnitPos > 0 Then
            ' The 9 skips "ENTROPY:" and one space. ELEMENTS maps to 1, STANDARD to 2 and anything
            ' else to 0, and OSDatum is left unchanged when the label is absent.
            UnitPos = UnitPos + 9
            TempUnitName = Trim(Mid(OutText, UnitPos, 8))
            If TempUnitName = "ELEMENTS" Then
                OSDatum = 1
            ElseIf TempUnitName = "STANDARD" Then
                OSDatum = 2
            Else
                OSDatum = 0
            End If
        End If

        'GET FRACTIONS
        aCommand = "show fractions;"
        Call MFCmdIn(aCommand, NErrs, NCmds)
        OutText = GetNewMFOutput((False), True)
        ' Only the first line of the reply is examined. With no CR, InStr gives 0, so TabPos
        ' becomes -1 and OCompDisp falls to 0, the same as for an empty first line.
        TabPos = InStr(1, OutText, vbCr) - 1

        If TabPos > 0 Then
            TempUnitName = Trim(Mid(OutText, 1, TabPos))
            UnitPos = InStr(TempUnitName, "AMOUNTS")
            If UnitPos > 0 Then
                OCompDisp = 1
            Else
                OCompDisp = 0
            End If
        Else
            OCompDisp = 0
        End If

    End Sub

    ''' <summary>
    ''' Returns the engine reply held in MFOutputText. With aTextUptoNullChar it keeps only the text
    ''' before the first null char. For example, "abc" &amp; vbNullChar &amp; "junk" gives EndPos 4
    ''' and returns "abc".
    ''' </summary>
    Public Function GetNewMFOutput(ByRef aTextUptoNullChar As Boolean, ByRef aReplaceTabs As Boolean) As String

        Dim EndPos As Integer
        Dim TextOut As String

        If aTextUptoNullChar Then
            EndPos = InStr(MFOutputText, vbNullChar)
            If EndPos = 0 Then
                ' With no null char, the length of the trimmed text plus one is used as the cut
                ' point, so trailing blanks are dropped.
                EndPos = Len(Trim(MFOutputText)) + 1
            End If
            TextOut = Left(MFOutputText, EndPos - 1)
        Else
            TextOut = MFOutputText
        End If

        If aReplaceTabs Then
            ' Tabs become single spaces so that the fixed column offsets used by the parsers line
            ' up.
            TextOut = Replace(TextOut, vbTab, Space(1))
        End If

        GetNewMFOutput = TextOut

    End Function

    ''' <summary>
    ''' Reloads the preferences from the registry before copying, so the nine categories 0 to 8 are
    ''' reset to the saved or default choices. SetPropOutLevel then sends them to the engine.
    ''' </summary>
    Public Sub SetPropOutLevelToPref()
        Call GetPropOutPrefSettings()

        Dim LocMFOutType As Integer
        For LocMFOutType = 0 To 8
            gPPOutputCat(LocMFOutType) = gPPOutputCatPref(LocMFOutType)
        Next

        Call SetPropOutLevel()

    End Sub

    ''' <summary>
    ''' Collects up to NErrMax error and warning entries from the last reply into the 1-based arrays
    ''' ErrNos and ErrMsgs, and returns the count in NErr.
    ''' </summary>
    Public Sub GetMFError(ByRef NErrMax As Integer, ByRef NErr As Integer, ByRef ErrNos() As String, ByRef ErrMsgs() As String)

        Dim LocNErr As Integer
        Dim N1 As Integer, N2 As Integer
        Dim N3 As Integer, N4 As Integer
        Dim ILen As Integer, K As Integer
        Dim aErrText As String
        Dim aNOutText As Integer

        NErr = 0

        aErrText = Trim(GetNewMFOutput(False, True))

        ' Everything after the first null char is discarded before scanning.
        aNOutText = InStr(aErrText, vbNullChar)
        If aNOutText = 0 Then
            aNOutText = Len(RTrim(aErrText)) + 1
        End If
        aErrText = Left(aErrText, aNOutText - 1)

        ' Starting N2 at -1 makes the first search begin at position 1. Later searches begin two
        ' past the previous line end, which skips its CR LF.
        N2 = -1

        For LocNErr = 1 To NErrMax
            N3 = InStr(N2 + 2, aErrText, "*** ERROR")
            N4 = InStr(N2 + 2, aErrText, "*** WARNING")
            ' When both markers are present, the earlier one is taken. K is the marker length (9
            ' for "*** ERROR", 11 for "*** WARNING"), so N1 lands just past it.
            If N3 > 0 And N4 > 0 Then
                If N3 < N4 Then
                    N1 = N3
                    K = 9
                Else
                    N1 = N4
                    K = 11
                End If
            ElseIf N3 > 0 Then
                N1 = N3
                K = 9
            ElseIf N4 > 0 Then
                N1 = N4
                K = 11
            Else
                Exit For
            End If
            ' NErr counts every marker found, even one whose number field is empty and leaves its
            ' array slots unset.
            NErr = NErr + 1
            N1 = N1 + K
            ' The number is the text between the marker and the next " ***". For "*** ERROR 123
            ' ***" & vbCrLf & "Bad input" & vbCr, N1=10, N2=14 and ILen=4, which gives "123".
            N2 = InStr(N1, aErrText, " ***")
            ILen = N2 - N1
            If ILen > 0 Then
                ErrNos(LocNErr) = Trim(Mid(aErrText, N1, ILen))
                ' The message is the whole next line. Continuing the example, the CR is at 18,
                ' N1=20, the next CR is at 29 and ILen=9, which gives "Bad input".
                N2 = InStr(N1, aErrText, vbCr)
                If N2 = 0 Then N2 = Len(aErrText) + 1
                N1 = N2 + 2

                N2 = InStr(N1, aErrText, vbCr)
                If N2 = 0 Then N2 = Len(aErrText) + 1
                ILen = N2 - N1

                If ILen > 0 Then ErrMsgs(LocNErr) = Trim(Mid(aErrText, N1, ILen))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reads the title with "show title;", cutting the reply at the null char and keeping tabs. It
    ''' stores the result in both aTitle and gFluidTitle.
    ''' </summary>
    Public Sub MFGetFluidTitle(ByRef aTitle As String)

        ' *****************************************************************************************
        ' Called By *
        ' FileIO  *
        ' MPBlend  *
        ' MPMixtBuild  *
        ' MPPIMS  *
        ' MFWin *
        ' *****************************************************************************************

        Dim N2 As Integer
        Dim N1 As Integer
        Dim OutText As String
        Dim N3 As Integer
        Dim TitleLen As Integer
        Dim aTitlePart As String
        Dim aCommand As String
        Dim NErrs As Integer, NCmds As Integer

        Call MFCmdIn("show title;", NErrs, NCmds)
        OutText = GetNewMFOutput(True, False)

        N1 = InStr(OutText, "title")
        aTitle = vbNullString

        If CBool(N1) Then
            TitleLen = Len(OutText)
            N1 = N1 + 1
            aTitlePart = vbNullString

            ' Every double-quoted segment after the word "title" is appended in order. For
            ' example, "Gas " "mix" becomes "Gas mix". The loop stops at the first quote that has
            ' no closing partner.
            Do While N1 < TitleLen
                N2 = InStr(N1, OutText, Chr(34))
                If N2 = 0 Then Exit Do

                N3 = InStr(N2 + 1, OutText, Chr(34))
                If N3 = 0 Then Exit Do

                aTitlePart = aTitlePart & Mid(OutText, (N2 + 1), (N3 - N2 - 1))

                N1 = N3 + 1
            Loop

            aTitle = Trim(aTitlePart)

        End If

        ' Updating the cache lets MFSetFluidTitle skip sending a title that has not changed.
        gFluidTitle = aTitle

    End Sub

    ''' <summary>
    ''' Sends a new title only when the trimmed text differs from the cached gFluidTitle.
    ''' </summary>
    Public Sub MFSetFluidTitle(ByRef aTitle As String)
        Dim aCommand As String
        Dim NCmds As Integer
        Dim NErrs As Integer

        Dim aTitleCopy As String

        aTitleCopy = Trim(aTitle)
        ' CR LF pairs become spaces so the title is sent on one line. A lone CR or LF is left as
        ' it is.
        aTitleCopy = Replace(aTitleCopy, vbCrLf, " ")
        If aTitleCopy <> gFluidTitle Then
            aCommand = "title " & Chr(34) & aTitleCopy & Chr(34) & " ;"

            Call MFCmdIn(aCommand, NErrs, NCmds)
            ' The cache is updated whatever NErrs reports.
            gFluidTitle = aTitleCopy
        End If

    End Sub

    ''' <summary>
    ''' Reads the full component list from "show components;" into CompType, CompName and
    ''' CompNameValid for slots 1 to ncomp.
    ''' </summary>
    Public Sub MFGetComps()
        Dim aTempCompType As String
        Dim aTempCompCode As String
        Dim LocMFComps As Integer
        Dim CompPosIn As Integer
        Dim CompPosOut As Integer
        Dim CompPosLen As Integer
        Dim aCommand As String
        Dim OutText As String
        Dim CompPosTemp As Integer, TabPos As Integer
        Dim NErrs As Integer, NCmds As Integer

        aCommand = "show components;"
        Call MFCmdIn(aCommand, NErrs, NCmds)
        OutText = GetNewMFOutput(False, True)
        ' ncomp is reset to 0, so when the "NUMBER OF COMPONENTS" header is absent the loop below
        ' does nothing.
        ncomp = 0
        CompPosTemp = InStr(OutText, "NUMBER OF COMPONENTS")

        If CBool(CompPosTemp) Then
            CompPosTemp = CompPosTemp + COUT_MODEL
            aTempCompType = Trim(Mid(OutText, CompPosTemp, 3))
            ' The count is a 3-character field at offset COUT_MODEL. Val gives 0 for non-numeric
            ' text, and the count is clamped to MAXCOMPS.
            ncomp = Val(aTempCompType)

            If ncomp > MAXCOMPS Then ncomp = MAXCOMPS

            ' TabPos marks the CR that ends the header line. Each component line then starts at
            ' TabPos+2, just past CR LF.
            TabPos = InStr(CompPosTemp, OutText, vbCr)
        Else
            TabPos = CompPosTemp
        End If

        For LocMFComps = 1 To ncomp
            CompType(LocMFComps) = vbNullString
            CompName(LocMFComps) = vbNullString
            CompNameValid(LocMFComps) = True

            CompPosTemp = TabPos + 2
            TabPos = InStr(CompPosTemp, OutText, vbCr)

            CompPosOut = TabPos - CompPosTemp
            If CompPosOut > 0 Then

                aTempCompType = RTrim(Mid(OutText, CompPosTemp, CompPosOut))

                ' Columns 4 and 5 of a line hold the type code, and the name starts at column 6
                ' and runs for up to 72 characters. A blank code means CT_FLUID.
                aTempCompCode = Trim(Mid(aTempCompType, 4, 2))

                If aTempCompCode = vbNullString Then
                    CompType(LocMFComps) = CT_FLUID
                ElseIf aTempCompCode = "C" Then
                    CompType(LocMFComps) = CT_COND
                ElseIf aTempCompCode = "P" Then
                    CompType(LocMFComps) = CT_NORMAL
                ElseIf aTempCompCode = "AS" Then
                    CompType(LocMFComps) = CT_ASPHALTENE
                ElseIf aTempCompCode = "AI" Then
                    CompType(LocMFComps) = CT_NNPASPHALTENE
                ElseIf aTempCompCode = "R" Then
                    CompType(LocMFComps) = CT_RESIN
                ElseIf aTempCompCode = "RI" Then
                    CompType(LocMFComps) = CT_NNPRESIN
                ElseIf aTempCompCode = "N" Then
                    CompType(LocMFComps) = CT_NPARAFFIN
                ElseIf aTempCompCode = "I" Then
                    CompType(LocMFComps) = CT_NNPARAFFIN
                ElseIf aTempCompCode = "IO" Then
                    CompType(LocMFComps) = CT_ION
                End If

                CompName(LocMFComps) = Trim(Mid(aTempCompType, 6, 72))

                ' An unrecognised code leaves CompType at the empty value set by the reset, which
                ' marks the slot invalid. An empty line keeps the slot reset but still valid.
                If CompName(LocMFComps) = vbNullString Or CompType(LocMFComps) = vbNullString Then CompNameValid(LocMFComps) = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same parsing as MFGetComps, but for "show setcomponents;". It sets ncurrcomp and overwrites
    ''' the same CompType/CompName/CompNameValid arrays.
    ''' </summary>
    Public Sub MFGetCurrComps()
        Dim aTempCompType As String
        Dim aTempCompCode As String
        Dim LocMFComps As Integer
        Dim CompPosIn As Integer
        Dim CompPosOut As Integer
        Dim CompPosLen As Integer
        Dim aCommand As String
        Dim OutText As String
        Dim CompPosTemp As Integer, TabPos As Integer
        Dim NErrs As Integer, NCmds As Integer

        aCommand = "show setcomponents;"
        Call MFCmdIn(aCommand, NErrs, NCmds)
        OutText = GetNewMFOutput(False, True)
        ncurrcomp = 0
        CompPosTemp = InStr(OutText, "NUMBER OF COMPONENTS")

        If CBool(CompPosTemp) Then
            CompPosTemp = CompPosTemp + COUT_MODEL

            aTempCompType = Trim(Mid(OutText, CompPosTemp, 3))
            ncurrcomp = Val(aTempCompType)

            If ncurrcomp > MAXCOMPS Then ncurrcomp = MAXCOMPS

            TabPos = InStr(CompPosTemp, OutText, vbCr)
        Else
            TabPos = CompPosTemp
        End If

        For LocMFComps = 1 To ncurrcomp
            CompType(LocMFComps) = vbNullString
            CompName(LocMFComps) = vbNullString
            CompNameValid(LocMFComps) = True

            CompPosTemp = TabPos + 2
            TabPos = InStr(CompPosTemp, OutText, vbCr)

            CompPosOut = TabPos - CompPosTemp
            If CompPosOut > 0 Then

                aTempCompType = RTrim(Mid(OutText, CompPosTemp, CompPosOut))

                aTempCompCode = Trim(Mid(aTempCompType, 4, 2))

                If aTempCompCode = vbNullString Then
                    CompType(LocMFComps) = CT_FLUID
                ElseIf aTempCompCode = "C" Then
                    CompType(LocMFComps) = CT_COND
                ElseIf aTempCompCode = "P" Then
                    CompType(LocMFComps) = CT_NORMAL
                ElseIf aTempCompCode = "AS" Then
                    CompType(LocMFComps) = CT_ASPHALTENE
                ElseIf aTempCompCode = "AI" Then
                    CompType(LocMFComps) = CT_NNPASPHALTENE
                ElseIf aTempCompCode = "R" Then
                    CompType(LocMFComps) = CT_RESIN
                ElseIf aTempCompCode = "RI" Then
                    CompType(LocMFComps) = CT_NNPRESIN
                ElseIf aTempCompCode = "N" Then
                    CompType(LocMFComps) = CT_NPARAFFIN
                ElseIf aTempCompCode = "I" Then
                    CompType(LocMFComps) = CT_NNPARAFFIN
                ElseIf aTempCompCode = "IO" Then
                    CompType(LocMFComps) = CT_ION
                Else
                    ' This explicit reset has the same effect as the cleared value set at the top
                    ' of the loop.
                    CompType(LocMFComps) = vbNullString
                End If

                CompName(LocMFComps) = Trim(Mid(aTempCompType, 6, 72))

                If CompName(LocMFComps) = vbNullString Or CompType(LocMFComps) = vbNullString Then CompNameValid(LocMFComps) = False

            End If
        Next
    End Sub

    ''' <summary>
    ''' Splits the process command line into at most MaxCLArgs arguments in CLArgs, starting at
    ''' index 1.
    ''' </summary>
    Private Sub GetCommandLineArgs(ByRef MaxCLArgs As Integer, ByRef NCLArgs As Integer, ByRef CLArgs() As String)
        On Error Resume Next
        Dim PosNow As Integer
        Dim TextIn As String, Ichar As String, TextLen As Integer
        Dim aPosMin As Integer, aPosNow As Integer, aPosComma As Integer, aPosTab As Integer
        Dim aQuotePos As Integer

        NCLArgs = 0

        TextIn = Trim(Command)
        TextLen = Len(TextIn)
        If TextLen = 0 Then Exit Sub

        PosNow = 1

        Do While NCLArgs < MaxCLArgs
            ' A token that opens with a double quote runs to the next quote, and the quotes are
            ' stripped. If there is no closing quote, the token falls through to separator
            ' splitting with the quote kept.
            If Mid(TextIn, PosNow, 1) = Chr(34) Then
                aQuotePos = InStr(PosNow + 1, TextIn, Chr(34))
            Else
                aQuotePos = 0
            End If

            If aQuotePos > 0 Then
                NCLArgs = NCLArgs + 1
                CLArgs(NCLArgs) = Mid(TextIn, PosNow + 1, aQuotePos - PosNow - 1)

                PosNow = aQuotePos + 1
            Else
                ' The nearest space, comma or tab ends the token. When none remains, the token
                ' runs to the end of the text.
                aPosMin = InStr(PosNow, TextIn, Chr(32)) 'space
                aPosComma = InStr(PosNow, TextIn, Chr(44)) ', (comma)
                If aPosComma > 0 Then
                    If aPosComma < aPosMin Or aPosMin = 0 Then
                        aPosMin = aPosComma
                    End If
                End If
                aPosTab = InStr(PosNow, TextIn, Chr(9)) 'tab
                If aPosTab > 0 Then
                    If aPosTab < aPosMin Or aPosMin = 0 Then
                        aPosMin = aPosTab
                    End If
                End If

                If aPosMin = 0 Then
                    aPosMin = TextLen + 1
                End If

                ' Adjacent separators give no empty arguments. For example, "a b",c d yields "a b"
                ' (PosNow moves to the comma at 6), then nothing for the comma, then "c", then
                ' "d".
                If aPosMin > PosNow Then
                    NCLArgs = NCLArgs + 1
                    CLArgs(NCLArgs) = Mid(TextIn, PosNow, aPosMin - PosNow)
                End If

                PosNow = aPosMin + 1
            End If
            If PosNow > TextLen Then Exit Do
        Loop

        Exit Sub

    End Sub

    ''' <summary>
    ''' Encodes gPPOutputCat into a "set physprops" argument: a level digit followed by one letter
    ''' per optional category. Category 0 takes no part in this.
    ''' </summary>
    Public Sub SetPropOutLevel()

        ' *****************************************************************************************
        ' Called By:   *
        ' Input   *
        ' Output   *
        ' ShowPropsMP  *
        ' ShowPropsSS  *
        ' MPIsomer  *
        ' MPFlash   *
        ' MPMixer   *
        ' MPPhEqub  *
        ' MPSpliter  *
        ' MPDistil  *
        ' MPRveVlve  *
        ' MPPIMS (???)  *
        ' MFWin *
        ' *****************************************************************************************

        Dim SPOutText As String
        Dim NOutText As Integer
        Dim NCmds As Integer
        Dim aPropOutText As String

        ' The level digit is 2 if category 2 is on, otherwise 1 if category 1 is on, otherwise 0.
        ' With the default preferences (0, 1, 5, 6, 7 on), the command is "set physprops 1VCS;".
        If gPPOutputCat(2) Then
            aPropOutText = "2"
        ElseIf gPPOutputCat(1) Then
            aPropOutText = "1"
        Else
            aPropOutText = "0"
        End If

        If gPPOutputCat(3) Then aPropOutText = aPropOutText + "F"
        If gPPOutputCat(4) Then aPropOutText = aPropOutText + "A"
        If gPPOutputCat(5) Then aPropOutText = aPropOutText + "V"
        If gPPOutputCat(6) Then aPropOutText = aPropOutText + "C"
        If gPPOutputCat(7) Then aPropOutText = aPropOutText + "S"
        If gPPOutputCat(8) Then aPropOutText = aPropOutText + "D"

        SPOutText = "set physprops " & aPropOutText & ";"

        Call MFCmdIn(SPOutText, NCmds, NOutText)

    End Sub

    ''' <summary>
    ''' Loads the nine property-output preferences into gPPOutputCatPref. Built-in defaults come
    ''' first, and any DWORD value found under the current-user registry key then replaces them.
    ''' </summary>
    Public Sub GetPropOutPrefSettings()

        ' *****************************************************************************************
        ' Called By: FPDisplay PropOutput FPPropOutinForm FileNew MFIsomer
        ' BasMP MFWin *
        ' *****************************************************************************************

        On Error GoTo ErrorHandler

        Dim lRtn As Integer
        Dim lAccessed As Integer
        Dim lValue As Integer
        Dim lhKey As Integer
        Dim aKeyLocn As String
        Dim aKeyValue As String
        Dim LOutputNo As Integer

        For LOutputNo = 0 To 8
            gPPOutputCatPref(LOutputNo) = 0
        Next

        ' The defaults turn on categories 0, 1, 5, 6 and 7. They stay in effect when the key or a
        ' value is missing.
        gPPOutputCatPref(0) = 1
        gPPOutputCatPref(1) = 1
        gPPOutputCatPref(5) = 1
        gPPOutputCatPref(6) = 1
        gPPOutputCatPref(7) = 1

        lhKey = HKEY_CURRENT_USER
        aKeyLocn = "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\PropertyOutput"
        lRtn = RegFunctions.RegOpenKeyEx(lhKey, aKeyLocn, 0, &H20019, lAccessed)

        If lRtn = ERROR_SUCCESS Then

            ' Each value is read on its own, so a missing name overrides only its own category.
            lRtn = RegFunctions.RegQueryValueEx(lAccessed, gPPOUT_PHASEAMOUNT, 0, REG_DWORD, lValue, 4)

            If lRtn = ERROR_SUCCESS Then
                gPPOutputCatPref(0) = lValue

            End If

            lRtn = RegFunctions.RegQueryValueEx(lAccessed, gPPOUT_VOLHSGU, 0, REG_DWORD, lValue, 4)

            If lRtn = ERROR_SUCCESS Then
                gPPOutputCatPref(1) = lValue

            End If

            lRtn = RegFunctions.RegQueryValueEx(lAccessed, gPPOUT_CPCVSS, 0, REG_DWORD, lValue, 4)

            If lRtn = ERROR_SUCCESS Then
                gPPOutputCatPref(2) = lValue

            End If

            lRtn = RegFunctions.RegQueryValueEx(lAccessed, gPPOUT_FUGCO, 0, REG_DWORD, lValue, 4)

            If lRtn = ERROR_SUCCESS Then
                gPPOutputCatPref(3) = lValue

            End If

            lRtn = RegFunctions.RegQueryValueEx(lAccessed, gPPOUT_ACTCO, 0, REG_DWORD, lValue, 4)

            If lRtn = ERROR_SUCCESS Then
                gPPOutputCatPref(4) = lValue

            End If

            lRtn = RegFunctions.RegQueryValueEx(lAccessed, gPPOUT_VISC, 0, REG_DWORD, lValue, 4)

            If lRtn = ERROR_SUCCESS Then
                gPPOutputCatPref(5) = lValue

            End If

            lRtn = RegFunctions.RegQueryValueEx(lAccessed, gPPOUT_TCOND, 0, REG_DWORD, lValue, 4)

            If lRtn = ERROR_SUCCESS Then
                gPPOutputCatPref(6) = lValue

            End If

            lRtn = RegFunctions.RegQueryValueEx(lAccessed, gPPOUT_STENSION, 0, REG_DWORD, lValue, 4)

            If lRtn = ERROR_SUCCESS Then
                gPPOutputCatPref(7) = lValue

            End If

            lRtn = RegFunctions.RegQueryValueEx(lAccessed, gPPOUT_DIFF, 0, REG_DWORD, lValue, 4)

            If lRtn = ERROR_SUCCESS Then
                gPPOutputCatPref(8) = lValue

            End If

            RegFunctions.RegCloseKey(lAccessed)

        End If

        Exit Sub

' Any run-time error shows a message box and returns. Categories already read by then keep their
' registry values.
ErrorHandler:
        MsgBox("A run-time error has occured in GetPropOutSettings. Error details are as follows:" & vbCr & vbCr _
        & ErrorToString(), MsgBoxStyle.Exclamation, MULTIFLASH)

    End Sub

    ''' <summary>
    ''' Fills UNames(1..14, iProp) from a CR LF separated list and sets NUnits(iProp) to the count
    ''' stored. UnitList is ByRef and is consumed, so it is empty on return.
    ''' </summary>
    Private Sub ParseUnitList(ByRef UnitList As String, ByVal iProp As Integer)

        ' *****************************************************************************************
        ' Called By: this subroutine   *
        ' Subroutines Called: none     *
        ' Arguments:                               *
        ' UnitList (in) -           *
        ' iProp (in) -         (integer - the code for the property) *
        ' Function: Extracts the names of each of the available units for property # iPRop from*
        ' UnitList and places them in UNAMES (iUnit,iProp). *
        ' Calling Syntax: Call ParseUnitList(UnitList,iProp) *
        ' Called By: this module EnableInputs
        ' MDIMF        *
        ' Date Last Modified: 3/17/98         *
        ' References:       *
        ' INSTR: MSDN Library Visual Basic Documentation, Title: Visual Basic Language Reference, Page: InStr Function *
        ' *****************************************************************************************


        Dim Iunit As Integer
        Dim IPos As Integer
        Dim ILen As Integer
        Dim UName As String
        Dim ULen As Integer

        UnitList = Trim(UnitList)

        ' Get rid of the selected unit from the string
        IPos = InStr(1, UnitList, vbCrLf)
        ' The first line is cut at its last space, keeping only its final word. For example, "Temp
        ' C" & vbCrLf & "K" & vbCrLf & "F" scans back from 7, finds the space at 6 and leaves C, K
        ' and F. With no CR LF, nothing is cut.
        For ILen = IPos - 1 To 1 Step -1
            If Mid(UnitList, ILen, 1) = " " Then
                UnitList = Trim(Mid(UnitList, ILen))
                Exit For
            End If
        Next

        ULen = 0
        Iunit = 1

        Do While Len(UnitList) > 0
            IPos = InStr(1, UnitList, vbCrLf)
            If IPos > 0 Then
                UName = Trim(Mid(UnitList, 1, IPos - 1))
                UnitList = Mid(UnitList, IPos + 2)
            Else
                UName = Trim(UnitList)
                UnitList = vbNullString
            End If
            ' Blank entries are skipped, and names past the 14th are dropped without being
            ' counted.
            If UName <> vbNullString Then
                If Iunit <= 14 Then
                    UNames(Iunit, iProp) = UName
                    ULen = ULen + 1
                    Iunit = Iunit + 1
                End If
            End If
        Loop

        NUnits(iProp) = ULen

        Exit Sub

    End Sub

    ''' <summary>
    ''' Reads "show conditions;" into gCondValue, gCondUnit and gCondValid for conditions 0 to 5. It
    ''' then reads the component amounts into CompAmount and AmountValid and the amount unit into
    ''' UnitAmount.
    ''' </summary>
    Public Sub MFGetInputConditions()

        ' *****************************************************************************************
        ' Called By: MPFlash MDIMF        *
        ' Date Last Modified: 9/13/97         *
        ' *****************************************************************************************

        Dim TempCommand As String
        Dim CPos As Integer, CLen As Integer, ILen As Integer, ILen1 As Integer
        Dim CondValueString As New VB6.FixedLengthString(22), aPointPos As Integer, aCondVal As Double

        Dim MFOutText As String, NOutText As Integer
        Dim aCompCount As Integer, NMFComps As Integer
        Dim aCompAmount As String, bCompAmount As String
        Dim NCmds As Integer, NErrs As Integer, LocCond As Integer

        CondValueString.Value = Space(22)

        Call MFCmdIn("show conditions;", NErrs, NCmds)
        MFOutText = GetNewMFOutput(False, True)

        For LocCond = 0 To 5
            gCondValue(LocCond) = vbNullString
            gCondUnit(LocCond) = vbNullString
            ' Conditions are matched on the first 8 characters of gCondName, in upper case.
            TempCommand = UCase(Left(gCondName(LocCond), 8))
            CPos = InStr(MFOutText, TempCommand)

            If CBool(CPos) Then
                ' The value is an 18-character field starting 41 columns after the name. The unit
                ' starts one column after that field (CPos+19) and runs to the line end.
                CPos = CPos + 41
                gCondValue(LocCond) = Trim(Mid(MFOutText, CPos, 18))
                If Len(gCondValue(LocCond)) <> 0 Then
                    aCondVal = Val(gCondValue(LocCond))
                    ' The value is reformatted into the 22-character buffer. With gbCommaDSep set,
                    ' its first point is shown as a comma.
                    MFVBVER.WZRTK1(aCondVal, 10, CondValueString.Value, 22, NOutText)
                    bCompAmount = Trim(CondValueString.Value)
                    If gbCommaDSep Then
                        aPointPos = InStr(bCompAmount, ".")
                        If (aPointPos <> 0) Then
                            Mid(bCompAmount, aPointPos, 1) = ","
                        End If
                    End If
                    gCondValue(LocCond) = bCompAmount
                End If
                CPos = CPos + 19
                ILen = InStr(CPos, MFOutText, vbCr)
                ILen1 = ILen - CPos
                If ILen1 > 0 Then
                    gCondUnit(LocCond) = Trim(Mid(MFOutText, CPos, ILen1))
                End If
            End If
            ' Validity is set for every condition, whether or not its name was found.
            gCondValid(LocCond) = True
        Next


        UnitAmount = vbNullString

        NMFComps = 0
        CPos = InStr(MFOutText, "NUMBER OF COMPONENTS")

        If (CBool(CPos)) Then

            CPos = CPos + COUT_MODEL
            aCompAmount = Trim(Mid(MFOutText, CPos, 3))
            ' The count text is converted implicitly to an integer, both for the loop and for
            ' ncurrcomp. Only the loop count is clamped to MAXCOMPS.
            NMFComps = aCompAmount
            ncurrcomp = aCompAmount


            If NMFComps > MAXCOMPS Then NMFComps = MAXCOMPS

            ' The amount unit follows "AMOUNTS IN" at offset FRZ_MODEL. If that label is missing,
            ' no amounts are read, but ncurrcomp keeps the header count.
            CPos = InStr(CPos, MFOutText, "AMOUNTS IN")
            If (CBool(CPos)) Then

                CPos = CPos + FRZ_MODEL
                ILen = InStr(CPos, MFOutText, vbCr)
                ILen1 = ILen - CPos

                If ILen1 > 0 Then
                    UnitAmount = Trim(Mid(MFOutText, CPos, ILen1))
                End If

            Else
                NMFComps = 0
            End If
        End If


        For aCompCount = 1 To NMFComps

            CompAmount(aCompCount) = vbNullString
            AmountValid(aCompCount) = True

            ' ILen still holds the CR that ends the previous line, starting with the "AMOUNTS IN"
            ' line, so each pass moves down one line.
            CPos = ILen + 2
            ILen = InStr(CPos, MFOutText, vbCr)
            ILen1 = ILen - CPos

            If ILen1 > 0 Then

                aCompAmount = RTrim(Mid(MFOutText, CPos, ILen1))
                ' The amount is the last space-separated word of the line. A line with no space is
                ' taken whole.
                LocCond = InStrRev(aCompAmount, " ")

                If LocCond + 1 <= ILen1 Then
                    CompAmount(aCompCount) = Mid(aCompAmount, LocCond + 1)
                Else
                    CompAmount(aCompCount) = "0."
                End If

                If Len(CompAmount(aCompCount)) <> 0 Then
                    aCondVal = Val(CompAmount(aCompCount))
                    MFVBVER.WZRTK1(aCondVal, FRZ_MODEL, CondValueString.Value, 22, NOutText)
                    bCompAmount = Trim(CondValueString.Value)
                    If gbCommaDSep Then
                        LocCond = InStr(bCompAmount, ".")
                        If LocCond > 0 Then
                            Mid(bCompAmount, LocCond, 1) = ","
                        End If
                    End If
                    CompAmount(aCompCount) = bCompAmount
                End If

            End If
        Next aCompCount

    End Sub
    ''' <summary>
    ''' Sends one condition to the engine and sets aCValid to True only when MFCmdIn reports no
    ''' errors through NErrs.
    ''' </summary>
    Public Sub EnterCond(ByRef aCName As String, ByRef aCValue As String, ByRef aCValid As Boolean)

        Dim aCond As String, CVal As String
        Dim NErrs As Integer, NCmds As Integer, KPos As Integer
        Dim aNormCName As String, bCValue As String, CommPos As Integer

        aCValid = False

        aNormCName = Left(Trim(aCName), 8)
        ' A blank value sends the name followed by an asterisk instead of a number.
        If Trim(aCValue) = vbNullString Then
            aCond = aNormCName + " *" + ";"
        Else
            ' Non-numeric input returns with aCValid False, and no command is sent.
            If Not IsNumeric(aCValue) Then
                Exit Sub
            End If
            bCValue = aCValue
            CommPos = InStr(bCValue, ",")
            If CommPos <> 0 Then
                ' A comma is refused when gbPointDSep is set. Otherwise the first comma becomes a
                ' point, so "1,5" for "Temp" is sent as "Temp 1.5;".
                If gbPointDSep Then Exit Sub
                bCValue = Replace(bCValue, ",", ".", 1, 1)
            End If
            aCond = aNormCName + " " + Trim(bCValue) + ";"
        End If

        MFCmdIn(aCond, NErrs, NCmds)
        aCValid = (NErrs = 0)

    End Sub


End Module
