' Helpers that send text commands through MFCmdIn, read the reply with GetNewMFOutput and pick
' values out of it by searching for fixed headings and line breaks with InStr and Mid. The
' stream-type, ion/salt and BIP-set routines share one pattern: issue a show or edit command,
' check ErrorFlag, then cut the reply text into lines and names. AddCompToCurrStreamType reads the
' component and phase-descriptor lists of the active stream type, resends the whole definition
' with the new component appended, and then re-selects that stream type. The remaining routines
' are small converters for charts and grids: style and colour mapping, title reading,
' separator-aware numeric checking and token splitting of reply lines.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.IO
Imports System.Reflection
Partial Module MFWin

    ' CONSTANTS 
    'mf.exe has only 200 comp in input, so 200 is defined as max number of components.
    'max component for asphaltene model in mus file

    Public Function GetStreamTypes( _
    ByRef mNoOfStreamTypes As Integer, _
    ByRef GetStreamNames As Boolean, _
    ByRef StreamName() As String) As Boolean
        ' ---------------------------------------------------------------
        'Date           :   05-07-2002
        'Description    :   Get the Names of the StreamTypes
        ' ---------------------------------------------------------------

        Dim CmdLine As String
        CmdLine = "show streamtypes;"

        Dim ErrorFlag As Integer
        Dim MaxRows As Integer

        ' MFCmdIn sets ErrorFlag nonzero on failure; that branch shows the reply as the warning
        ' text and returns False without touching mNoOfStreamTypes or StreamName.
        Call MFCmdIn(CmdLine, ErrorFlag, MaxRows)
        'Some clunky tidying up of the Error reporting. Could be better, but as long
        'as the MBox reports the Error, we don't care to much!!!

        If ErrorFlag Then
            Call MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, MULTIFLASH)
            GetStreamTypes = False

        Else
            Dim mNewMFOutPut As String
            mNewMFOutPut = GetNewMFOutput(True, True)

            'mNewMFOutPut is the string containg the output from the
            'terminal
            Dim mLine As Integer
            Dim mCurrPos As Integer
            Dim mEndLine As Integer
            Dim mStartIndex As Integer
            Dim I As Integer

            ' The count sits after the heading on the same line and is read with Val up to the CR
            ' LF, so a line with the heading followed by '   3' gives 3. If the heading is absent,
            ' mNoOfStreamTypes keeps the caller's value and mEndLine stays 0.
            mStartIndex = InStr(mNewMFOutPut, "NO. OF STREAM TYPES")
            If mStartIndex > 0 Then
                mEndLine = InStr(mStartIndex + Len("NO. OF STREAM TYPES"), mNewMFOutPut, vbCrLf)
                mNoOfStreamTypes = Val(Trim(Mid(mNewMFOutPut, mStartIndex + Len("NO. OF STREAM TYPES"), mEndLine - mStartIndex - Len("NO. OF STREAM TYPES"))))
            End If

            If GetStreamNames Then
                ' StreamName is filled from index 1; element 0 stays unused.
                ReDim StreamName(mNoOfStreamTypes)
                For I = 1 To mNoOfStreamTypes

                    ' Each name is on its own line after the count line: +2 steps over the CR LF
                    ' that ended the previous line and +4 over a four-character indent, so '
                    ' WATER' yields 'WATER'. The CR found here ends the name and becomes the
                    ' starting point for the next pass.
                    mCurrPos = mEndLine + 2 + 4
                    mEndLine = InStr(mCurrPos, mNewMFOutPut, vbCr)

                    mLine = mEndLine - mCurrPos
                    ' When no further CR is found the length is zero or negative and that slot
                    ' keeps the value ReDim gave it.
                    If mLine > 0 Then
                        StreamName(I) = Trim(Mid(mNewMFOutPut, mCurrPos, mLine))
                    End If
                Next
            End If

            GetStreamTypes = True
        End If

    End Function

    ''' <summary>
    ''' Checks five fixed ion formulas and the salt component, prepares one erase command per item
    ''' found, asks the user with a Yes/No/Cancel box worded for the calling model tab, and runs the
    ''' commands only on Yes.
    ''' </summary>
    Public Sub RemoveIonSalt(ByRef ModTab As Integer, ByRef IonSalt As Integer, ByRef Update As Boolean, ByRef Cancel As Boolean)
        '************************************************************************
        'Done:   02-09-04
        'Purpose: Remove ions and saltcomponent
        '   Parameters: 
        '       ModTab : From which tab the message is popuped (1-5)
        '       IonSalt: Type of system: 1-only ions, 2-only salt, 3-both ions and salt
        '
        '   Outputs: 
        '       Update : True when there was an ion or a saltcomponent and they were deleted
        '       Cancel : True when the user chooses cancel from the message box
        '*****************************************************************************

        Dim CmdIn(6) As String 'Command string returned from Formula exists.
        Dim I As Integer
        Dim IsIon As Boolean = False
        Dim Options As Integer
        Dim Msg As String
        Dim Index As Integer
        Dim IsSalt As Boolean = False
        Dim Ion As String
        Dim IonIndex As Integer
        Dim ErrorFlag As Integer

        Update = False
        Cancel = False
        ' Slots 1 to 5 hold the ion erase commands in the order Na+, Ca++, K+, Cl-, Br-, and slot
        ' 6 holds the salt command; slots left empty are skipped when the commands are run.
        For I = 1 To 6
            CmdIn(I) = ""
        Next

        Ion = ""

        If IonSalt = 1 Or IonSalt = 3 Then

            ' FormulaExists fills Ion with the component name to erase; Ion and IonIndex are
            ' reused by every check, so each command string is built straight after its own check,
            ' before the next call overwrites them.
            If FormulaExists("Na+", IonIndex, Ion) Then
                CmdIn(1) = "components """ & Ion & """ erase;"
                Update = True
                IsIon = True
            End If

            If FormulaExists("Ca++", IonIndex, Ion) Then
                CmdIn(2) = "components """ & Ion & """ erase;"
                Update = True
                IsIon = True
            End If

            If FormulaExists("K+", IonIndex, Ion) Then
                CmdIn(3) = "components """ & Ion & """ erase;"
                Update = True
                IsIon = True
            End If

            If FormulaExists("Cl-", IonIndex, Ion) Then
                CmdIn(4) = "components """ & Ion & """ erase;"
                Update = True
                IsIon = True
            End If

            If FormulaExists("Br-", IonIndex, Ion) Then
                CmdIn(5) = "components """ & Ion & """ erase;"
                Update = True
                IsIon = True
            End If

        End If

        If IonSalt = 2 Or IonSalt = 3 Then
            ' Same reuse of Ion as the ion checks; the salt command always goes in slot 6, so it
            ' runs after any ion erases.
            If SaltComponentExists(IonIndex, Ion) Then
                CmdIn(6) = "components """ & Ion & """ erase;"
                Update = True
                IsSalt = True
            End If

        End If

        Msg = ""

        ' The wording depends on ModTab. For ModTab 5 it is keyed on IonSalt rather than only on
        ' what was found, and ModTab 8 always asks about the salt component; a ModTab outside the
        ' listed values leaves Msg empty.
        If Update Then
            If ModTab = 1 Then
                If IsIon And IsSalt Then
                    Msg = "Cubic EOS model does not work with ions and saltcomponent." & vbLf
                    Msg = Msg & "Do you want to delete the ions and saltcomponent?"
                ElseIf IsIon Then
                    Msg = "Cubic EOS model does not work with ions." & vbLf
                    Msg = Msg & "Do you want to delete the ions?"
                ElseIf IsSalt Then
                    Msg = "Cubic EOS model does not work with saltcomponent." & vbLf
                    Msg = Msg & "Do you want to delete the saltcomponent?"
                End If
            ElseIf ModTab = 2 Then
                If IsIon And IsSalt Then
                    Msg = "NON-Cubic EOS model does not work with ions and saltcomponent." & vbLf
                    Msg = Msg & "Do you want to delete the ions and saltcomponent?"
                ElseIf IsIon Then
                    Msg = "NON-Cubic EOS model does not work with ions." & vbLf
                    Msg = Msg & "Do you want to delete the ions?"
                ElseIf IsSalt Then
                    Msg = "NON-Cubic EOS model does not work with saltcomponent." & vbLf
                    Msg = Msg & "Do you want to delete the saltcomponent?"
                End If
            ElseIf ModTab = 3 Then
                If IsIon And IsSalt Then
                    Msg = "CSMA model does not work with ions and saltcomponent." & vbLf
                    Msg = Msg & "Do you want to delete the ions and saltcomponent?"
                ElseIf IsIon Then
                    Msg = "CSMA model does not work with ions." & vbLf
                    Msg = Msg & "Do you want to delete the ions?"
                ElseIf IsSalt Then
                    Msg = "CSMA model does not work with saltcomponent." & vbLf
                    Msg = Msg & "Do you want to delete the saltcomponent?"
                End If
            ElseIf ModTab = 4 Then
                If IsIon And IsSalt Then
                    Msg = "Activity model does not work with ions and saltcomponent." & vbLf
                    Msg = Msg & "Do you want to delete the ions and saltcomponent?"
                ElseIf IsIon Then
                    Msg = "Activity model does not work with ions." & vbLf
                    Msg = Msg & "Do you want to delete the ions?"
                ElseIf IsSalt Then
                    Msg = "Activity model does not work with saltcomponent." & vbLf
                    Msg = Msg & "Do you want to delete the saltcomponent?"
                End If
            ElseIf ModTab = 6 Then
                If IsIon And IsSalt Then
                    Msg = "Asphaltene model does not work with ions and saltcomponent." & vbLf
                    Msg = Msg & "Do you want to delete the ions and saltcomponent?"
                ElseIf IsIon Then
                    Msg = "Asphaltene model does not work with ions." & vbLf
                    Msg = Msg & "Do you want to delete the ions?"
                ElseIf IsSalt Then
                    Msg = "Asphaltene model does not work with saltcomponent." & vbLf
                    Msg = Msg & "Do you want to delete the saltcomponent?"
                End If
            ElseIf ModTab = 7 Then
                If IsIon And IsSalt Then
                    Msg = "Wax model does not work with ions and saltcomponent." & vbLf
                    Msg = Msg & "Do you want to delete the ions and saltcomponent?"
                ElseIf IsIon Then
                    Msg = "Wax model does not work with ions." & vbLf
                    Msg = Msg & "Do you want to delete the ions?"
                ElseIf IsSalt Then
                    Msg = "Wax model does not work with saltcomponent." & vbLf
                    Msg = Msg & "Do you want to delete the saltcomponent?"
                End If
            ElseIf ModTab = 9 Then
                If IsIon And IsSalt Then
                    Msg = "Mercury model does not work with ions and saltcomponent." & vbLf
                    Msg = Msg & "Do you want to delete the ions and saltcomponent?"
                ElseIf IsIon Then
                    Msg = "Mercury model does not work with ions." & vbLf
                    Msg = Msg & "Do you want to delete the ions?"
                ElseIf IsSalt Then
                    Msg = "Mercury model does not work with saltcomponent." & vbLf
                    Msg = Msg & "Do you want to delete the saltcomponent?"
                End If
            ElseIf ModTab = 5 Then
                If IonSalt = 1 And IsIon Then
                    Msg = "RKSA(Telbenix) model only works with salt component." & vbLf
                    Msg = Msg & "Do you want to delete the ions from the component list?"
                ElseIf IonSalt = 2 And IsSalt Then
                    Msg = "Electrolyte model cannot work with saltcomponent." & vbLf
                    Msg = Msg & "Do you want to delete the saltcomponent?"
                ElseIf IonSalt = 3 Then
                    Msg = "Association model (CPA-Telbenix) model cannot work with saltcomponent or ions." & vbLf
                    Msg = Msg & "Do you want to delete the ions and saltcomponent?"
                End If
            ElseIf ModTab = 8 Then
                Msg = "Combined Solids model cannot work with saltcomponent." & vbLf
                Msg = Msg & "Do you want to delete the saltcomponent?"
            End If

            ' vbOKCancel (1) Or vbAbortRetryIgnore (2) gives 3, which is the Yes/No/Cancel button
            ' set, so the answer is tested against vbYes and vbCancel.
            Options = MsgBox(Msg, vbOKCancel Or vbAbortRetryIgnore Or vbQuestion, MULTIFLASH)
            If Options = vbYes Then
                For I = 1 To 6
                    If CmdIn(I) <> "" Then Call MFCmdIn(CmdIn(I), ErrorFlag, Index)
                Next I

                Update = True
            ElseIf Options = vbCancel Then
                ' Cancel only raises the Cancel flag; Update keeps the True it got while
                ' detecting.
                Cancel = True
            Else
                ' No clears Update so the caller sees that nothing was deleted.
                Update = False
            End If

        End If

    End Sub
    ''' <summary>
    ''' Forwards to the main form's UpdateInputDisplay so module code can refresh the display
    ''' without a form reference.
    ''' </summary>
    Public Sub UpdateInputDisplay()
        'MODULE NAME: Unit1.bas
        '
        'Date 11/09-2000
        '
        '  DESCRIPTION: Updates the display after a series of changes
        '__________________________________________________________________________
        frmMFWin.UpdateInputDisplay()
    End Sub
    ''' <summary>
    ''' Adds AddComponent to the active stream type by parsing the current component and
    ''' phase-descriptor lists out of the reply to a show streamtype command, then resending the
    ''' complete streamtype definition with the new name appended and re-selecting the type.
    ''' </summary>
    Public Sub AddCompToCurrStreamType(ByRef AddComponent As String)
        Dim CurrStreamType As String
        Dim StreamTypeCommand As String
        Dim CurrCompList As String
        Dim StreamTypePDList As String
        Dim stCom As String
        Dim EndLine As Integer
        Dim MaxRows As Integer
        Dim ErrorFlag As Integer

        ' Unused slots hold a single space; the command builder below skips entries equal to ' ',
        ' so parsing must use the same marker for anything it cannot fill.
        Dim CompName(200) As String
        Dim AltName(200) As String

        Dim I As Integer
        For I = 1 To MAXCOMPS
            CompName(I) = " "
            AltName(I) = " "
        Next

        Dim PDName(20) As String
        Dim PDAltName(20) As String
        Dim NoOfStreamPDLeft As Integer
        Dim NoOfCompsConsidered As Integer
        Dim NoOfPDsConsidered As Integer
        Dim PDEndLine As Integer
        Dim NoOfDescriptor As Integer
        For I = 1 To 20
            PDName(I) = " "
            PDAltName(I) = " "
        Next

        CurrCompList = ""
        CurrStreamType = ""

        ' With no active stream type the routine ends before sending anything.
        If Not GetActiveStreamType(CurrStreamType) Then Exit Sub

        StreamTypeCommand = "show setcomponents """ & AddComponent & """ " & "data carn; ;"
        Call MFCmdIn(StreamTypeCommand, ErrorFlag, MaxRows)

        ' The routine goes on only when the preceding show command reports an error; a clean reply
        ' ends it without changing the stream type.
        If ErrorFlag = 0 Then Exit Sub

        ' The reply to this command is the text parsed by the rest of the routine.
        StreamTypeCommand = "show streamtype """ & CurrStreamType & """;"
        Call MFCmdIn(StreamTypeCommand, ErrorFlag, MaxRows)

        If ErrorFlag Then Exit Sub

        Dim mNewMFOutPut As String
        mNewMFOutPut = GetNewMFOutput(True, True)

        Dim CmdPos As Integer

        Dim SetCompStart As Integer
        Dim SetCompEnd As Integer
        Dim SetCompLength As Integer = 0

        Dim PDSetCompStart As Integer
        Dim PDSetCompEnd As Integer
        Dim PDSetCompLength As Integer = 0

        'mNewMFOutPut is the string containg the output from the
        'terminal
        Dim CompPos As Integer
        Dim AltPos As Integer

        Dim PDAltPos As Integer

        ' The component block lies between the COMPONENTS: heading and the PHASE DESCRIPTORS:
        ' heading; +2 skips the CR LF after the heading, and the distance to the PD heading is the
        ' block length.
        SetCompStart = InStr(mNewMFOutPut, "COMPONENTS:")
        PDSetCompStart = InStr(mNewMFOutPut, "PHASE DESCRIPTORS:")

        Dim ComponentListAllCompStart As Integer
        ComponentListAllCompStart = InStr(mNewMFOutPut, "INCLUDES ALL COMPONENTS")

        Dim PDAllCompStart As Integer
        PDAllCompStart = InStr(mNewMFOutPut, "INCLUDES ALL PDS")

        CmdPos = 0
        SetCompEnd = 0

        If SetCompStart > 0 And PDSetCompStart <> 0 Then
            CmdPos = SetCompStart + 2 + Len("COMPONENTS:")
            SetCompEnd = PDSetCompStart - CmdPos
            CurrCompList = Trim(Mid(mNewMFOutPut, CmdPos, SetCompEnd))
            SetCompLength = SetCompEnd
        ElseIf ComponentListAllCompStart > 0 And PDSetCompStart <> 0 Then
            CurrCompList = "  "
            SetCompLength = 1
        End If

        If PDSetCompStart <> 0 Then
            ' The PD block starts after its heading and CR LF and runs to the end of the reply;
            ' without a PD heading the length is 1, so the PD loop does not run.
            PDSetCompEnd = PDSetCompStart + 2 + Len("PHASE DESCRIPTORS:")
            ' The PD block runs to the end of the output.
            PDSetCompLength = Len(mNewMFOutPut) - PDSetCompEnd + 1
            StreamTypePDList = Trim(Mid(mNewMFOutPut, PDSetCompEnd, PDSetCompLength))
            NoOfDescriptor = PDSetCompLength
        Else
            StreamTypePDList = " "
            NoOfDescriptor = 1
        End If

        NoOfCompsConsidered = 0
        ' Each pass takes one entry off the front of CurrCompList and shortens SetCompLength to
        ' match. An entry is a name line, optionally followed by an ALIAS line giving its
        ' alternative name.
        Do While SetCompLength > 1
            If NoOfCompsConsidered >= MAXCOMPS Then Exit Do
            If Trim(CurrCompList) = vbNullString Then Exit Do
            EndLine = InStr(CurrCompList, vbCr)
            CompPos = InStr(CurrCompList, "ALIAS")
            NoOfCompsConsidered = NoOfCompsConsidered + 1
            ' ALIAS lies past the first line end, so that line is a plain name; the ALIAS text
            ' belongs to this entry only if it comes before the next CR, otherwise it belongs to a
            ' later entry and only the name line is consumed.
            If CompPos > EndLine Then
                CompName(NoOfCompsConsidered) = Trim(Mid(CurrCompList, 1, EndLine - 1))
                AltPos = InStr(EndLine + 2, CurrCompList, vbCr)
                If CompPos < AltPos Then
                    ' For 'METHANE', CR LF, 'ALIAS C1', CR LF: EndLine = 8, CompPos = 10, AltPos =
                    ' 18, so Mid starts at 10 + 5 + 1 = 16 with length 18 - 10 - 1 - 5 = 2, giving
                    ' 'C1', and the list resumes at 20.
                    AltName(NoOfCompsConsidered) = Trim(Mid(CurrCompList, CompPos + Len("ALIAS") + 1, AltPos - CompPos - 1 - Len("ALIAS")))
                    CurrCompList = Trim(Mid(CurrCompList, AltPos + 2, SetCompLength - AltPos - 1))
                    SetCompLength = SetCompLength - AltPos - 1
                Else
                    AltName(NoOfCompsConsidered) = " "
                    CurrCompList = Trim(Mid(CurrCompList, EndLine + 2, SetCompLength - EndLine - 1))
                    SetCompLength = SetCompLength - EndLine - 1
                End If

            ElseIf CompPos = 0 And EndLine > 0 Then
                ' No ALIAS anywhere in the remaining text: the first line is a name with a blank
                ' alias.
                AltName(NoOfCompsConsidered) = " "
                CompName(NoOfCompsConsidered) = Trim(Mid(CurrCompList, 1, EndLine - 1))
                CurrCompList = Trim(Mid(CurrCompList, EndLine + 2, SetCompLength - (0 - EndLine) - 2))
                SetCompLength = SetCompLength - EndLine - 1
            Else
                ' Neither case matched, for example ALIAS before the first line end or no CR left;
                ' the list is not shortened here, so the MAXCOMPS count check is what ends the
                ' loop.
                AltName(NoOfCompsConsidered) = " "
                CompName(NoOfCompsConsidered) = " "
            End If
        Loop

        NoOfPDsConsidered = 0
        ' Same front-to-back parse as the component loop, using NoOfDescriptor as the remaining
        ' length and capped at the 20 PDName slots.
        Do While NoOfDescriptor > 1
            If NoOfPDsConsidered >= 20 Then Exit Do
            If StreamTypePDList = " " Then Exit Do

            EndLine = InStr(StreamTypePDList, vbCr)
            PDAltPos = InStr(StreamTypePDList, "ALIAS")
            NoOfPDsConsidered = NoOfPDsConsidered + 1
            If PDAltPos > EndLine Then
                PDName(NoOfPDsConsidered) = Trim(Mid(StreamTypePDList, 1, EndLine - 1))
                PDEndLine = InStr(EndLine + 2, StreamTypePDList, vbCr)
                If PDAltPos < PDEndLine Then
                    PDAltName(NoOfPDsConsidered) = Trim(Mid(StreamTypePDList, PDAltPos + Len("ALIAS") + 1, PDEndLine - PDAltPos - 1 - Len("ALIAS")))
                    StreamTypePDList = Trim(Mid(StreamTypePDList, PDEndLine + 2, NoOfDescriptor - PDEndLine - 1))
                    NoOfDescriptor = NoOfDescriptor - PDEndLine - 1
                Else
                    PDAltName(NoOfPDsConsidered) = " "
                    StreamTypePDList = Trim(Mid(StreamTypePDList, EndLine + 2, NoOfDescriptor - EndLine - 1))
                    NoOfDescriptor = NoOfDescriptor - EndLine - 1
                End If
            ElseIf PDAltPos = 0 And EndLine > 1 Then
                PDAltName(NoOfPDsConsidered) = " "
                PDName(NoOfPDsConsidered) = Trim(Mid(StreamTypePDList, 1, EndLine - 1))
                StreamTypePDList = Trim(Mid(StreamTypePDList, EndLine + 2, NoOfDescriptor - EndLine - 1))
                NoOfDescriptor = NoOfDescriptor - EndLine - 1
            ElseIf PDAltPos >= EndLine Then
                PDAltName(NoOfPDsConsidered) = " "
                PDName(NoOfPDsConsidered) = " "
            End If

        Loop

        ' Builds streamtype <type> components "name"&"alias" ... with each alias in quotes (a
        ' blank alias goes out as a quoted space); the new component is always last, with a blank
        ' alias.
        StreamTypeCommand = "streamtype " & CurrStreamType & " components "
        For I = 1 To MAXCOMPS
            If CompName(I) <> " " Then
                StreamTypeCommand = StreamTypeCommand & """" & CompName(I) & """" & "&""" & AltName(I) & """" & " "
            End If
        Next
        StreamTypeCommand = StreamTypeCommand & """" & AddComponent & """" & "&"" """

        ' stCom keeps the components-only form so the PDs clause can be dropped below.
        stCom = StreamTypeCommand
        NoOfStreamPDLeft = 0
        StreamTypeCommand = StreamTypeCommand & "; PDs "
        For I = 1 To 20
            If PDName(I) <> " " Then
                NoOfStreamPDLeft = NoOfStreamPDLeft + 1
                StreamTypeCommand = StreamTypeCommand & PDName(I) & "&" & PDAltName(I) & " "
            End If
        Next

        ' With no PDs collected, or when the reply said the type includes all PDs, the command is
        ' reduced to the components clause closed with ;;.
        If NoOfStreamPDLeft = 0 Or PDAllCompStart <> 0 Then
            StreamTypeCommand = stCom & ";;"
        End If

        ' When PDs were collected, the PDs clause is closed with ;; before sending.
        If NoOfStreamPDLeft <> 0 Then
            StreamTypeCommand = StreamTypeCommand & ";;"
        End If

        Call MFCmdIn(StreamTypeCommand, ErrorFlag, MaxRows)

        'We must always make an active stream type
        StreamTypeCommand = "set streamtype " & CurrStreamType & ";"
        ' Sent after the redefinition, this selects CurrStreamType again by name.
        Call MFCmdIn(StreamTypeCommand, ErrorFlag, MaxRows)

        ' Refreshes the input display after the stream type has been redefined.
        UpdateInputDisplayStr()
    End Sub
    ''' <summary>
    ''' Rejects empty text and any text containing the separator that the gbPointDSep setting
    ''' excludes, then defers to IsNumeric; with gbPointDSep True, '1,5' gives False while '1.5' is
    ''' passed to IsNumeric.
    ''' </summary>
    Public Function MF_IsNumeric(ByRef sValue As String) As Boolean
        Dim iCom As Integer
        If Len(sValue) = 0 Then
            MF_IsNumeric = False
        ElseIf gbPointDSep Then
            iCom = InStr(sValue, ",")
            If iCom Then
                MF_IsNumeric = False
            Else
                MF_IsNumeric = IsNumeric(sValue)
            End If
        Else
            iCom = InStr(sValue, ".")
            If iCom Then
                MF_IsNumeric = False
            Else
                MF_IsNumeric = IsNumeric(sValue)
            End If
        End If
    End Function
    ''' <summary>
    ''' aChartName is untyped, so Header.Lines is reached by late binding under Option Strict Off.
    ''' Returns True at the first line that compares unequal to Nothing; otherwise, including when
    ''' there are zero lines, the function keeps its default False.
    ''' </summary>
    Public Function CheckChartTitle(ByVal aChartName) As Boolean
        'Function returns True if Chart title is found

        Dim TitleLength As Integer
        Dim Index As Integer
        TitleLength = aChartName.Header.Lines.Length
        For Index = 0 To TitleLength - 1
            If aChartName.Header.Lines(Index) <> Nothing Then
                CheckChartTitle = True
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Every line is preceded by vbLf, so lines 'A' and 'B' give vbLf &amp; 'A' &amp; vbLf &amp;
    ''' 'B'; the result always starts with a line feed, and zero lines give an empty string.
    ''' </summary>
    Public Function GetChartTitle(ByVal aChartName) As String
        'Function returns Chart title

        Dim TitleLength As Integer
        Dim Index As Integer
        GetChartTitle = ""
        TitleLength = aChartName.Header.Lines.Length
        For Index = 0 To TitleLength - 1
            GetChartTitle = GetChartTitle & vbLf & aChartName.Header.Lines(Index)
        Next
    End Function
    ''' <summary>
    ''' Rewrites LineStyleIndex in place with the chart's value; index 2 and every value from 5 up
    ''' fall to Case Else and become 1, the same as index 0.
    ''' </summary>
    Public Sub GetLineStyle(ByRef LineStyleIndex As Integer)
        'This function converts the Multiflash Index for
        'LineStyles down to the one sedTChart
        '
        'The linestyles available for MF are: 0-solid,1-dots,
        '2-dashed,3-dash-dot,4-dash-dot-dot,5-dash(solid),6-none,7-light

        Select Case LineStyleIndex
            Case 0
                LineStyleIndex = 1 'Solid
            Case 1
                LineStyleIndex = -4115 'Dotted
            Case 3
                LineStyleIndex = -4118 'Dash-Dot
            Case 4
                LineStyleIndex = 5 'Circles
            Case Else
                LineStyleIndex = 1 'solid
        End Select

    End Sub
    ''' <summary>
    ''' Rewrites aMarkStyle in place. Several inputs share a result (2, 3, 10 and 11 all give 3, and
    ''' 4 gives the same 9 as Case Else), so the chart value cannot be mapped back to the original
    ''' index.
    ''' </summary>
    Public Sub GetMarkStyle(ByRef aMarkStyle As Integer)
        'This function converts the Multiflash Index for
        'MarkStyles down to the one sedTChart
        'The PointStyles available for MF are:
        '0-Solid Square,
        '1-Hollow Square,
        '2-Solid Diamond,
        '3-Hollow Diamond,
        '4-Solid Circle,
        '5-Hollow Circle
        '6-Blue Star,
        '7-Green Star
        'Other mark styles in Tools/Draw/Picture chart window:
        '10-Solid up triangle
        '11-hollow up triangle
        '12-solid text
        Select Case aMarkStyle
            Case 0
                aMarkStyle = 1 'Solid Square
            Case 1
                aMarkStyle = 8 'Square
            Case 2
                aMarkStyle = 3 'Solid Diamond
            Case 3
                aMarkStyle = 3 'Solid Diamond
            Case 4
                aMarkStyle = 9 'Circle
            Case 5
                aMarkStyle = -4168 'Empty Circle
            Case 6
                aMarkStyle = 5 'Star Style
            Case 7
                aMarkStyle = 2 'Star Style, small
            Case 10 'Solid up triangle
                aMarkStyle = 3 'Solid Diamond
            Case 11 'empty up triangle
                aMarkStyle = 3 'Solid Diamond
            Case Else
                aMarkStyle = 9 'Circle
        End Select

    End Sub
    ''' <summary>
    ''' For 'T 300' followed by CR LF and keyword 'T', the keyword is at 1 and the CR at 6, so the
    ''' function returns 6 and mLine = Mid(text, 2, 4) trimmed to '300'.
    ''' </summary>
    Public Function SearchAKeyword( _
                                    ByVal mMFOutPut As String, _
                                    ByVal mkw As String, _
                                    ByRef mLine As String, _
                                    Optional ByVal mSearchStartPos As Integer = 1) As Integer
        '        Looks for keyword mKw in string mMFOutPut ending with <CR><LF>.
        '        mSearchStartPos is set to 1 by default or can be re-set
        '        Function returns position of the end of the found keyword+data line.


        If mSearchStartPos = 0 Then mSearchStartPos = 1
        ' Nothing assigned to the Integer result makes it 0, which therefore signals that the
        ' keyword was not found.
        mLine = Nothing
        SearchAKeyword = Nothing
        Dim KwPos As Integer
        KwPos = InStr(mSearchStartPos, mMFOutPut, mkw)
        If KwPos > 0 Then
            ' The result is the position of the CR, so passing it back as mSearchStartPos
            ' continues the search after this line. With no CR LF after the keyword the result is
            ' 0, but mLine still gets the rest of the text.
            SearchAKeyword = InStr(KwPos, mMFOutPut, vbCrLf)
            If SearchAKeyword > 0 Then
                mLine = Trim(Mid(mMFOutPut, KwPos + Len(mkw), SearchAKeyword - (KwPos + Len(mkw))))
            Else
                mLine = Trim(Mid(mMFOutPut, KwPos + Len(mkw)))
            End If

        End If
    End Function
    ''' <summary>
    ''' For 'A  B C' the first call returns 'A' and leaves 'B C', the second returns 'B' and leaves
    ''' 'C', and the third returns 'C' and sets aLine to Nothing.
    ''' </summary>
    Public Function GetNextValue(ByRef aLine As String) As String
        'Extracts the values seperated by spaces from
        'the multiflash output. They are kept in mLine
        'mLine is also altered so the next value can be
        'returned.
        Dim FirstSpace As Integer
        FirstSpace = InStr(aLine, " ")
        ' A leading space makes FirstSpace 1 and returns an empty token; LTrim removes runs of
        ' spaces between tokens.
        If FirstSpace > 0 Then 'space found
            GetNextValue = VB.Left(aLine, FirstSpace - 1) 'Get first part of line
            aLine = LTrim(Mid(aLine, FirstSpace + 1))

        Else
            GetNextValue = aLine
            ' Once aLine is Nothing, InStr finds no space, so a further call returns Nothing.
            aLine = Nothing
        End If
    End Function
    ''' <summary>
    ''' Series 1 to 11 get fixed colours; 0 and negative numbers fall to Case Else, and 12 and above
    ''' get a random colour, so colours from 12 on are not repeatable between calls.
    ''' </summary>
    Public Function GetNextTChartGraphColour(ByVal aSeriesNo As Integer) As System.Drawing.Color
        'Make new colors for the series
        'Pass the number of the series to get new colors
        If aSeriesNo < 12 Then
            Select Case aSeriesNo
                Case 1
                    GetNextTChartGraphColour = System.Drawing.Color.FromArgb(0, 0, 255) 'Blue
                Case 2
                    GetNextTChartGraphColour = System.Drawing.Color.FromArgb(255, 0, 0) 'red
                Case 3
                    GetNextTChartGraphColour = System.Drawing.Color.FromArgb(0, 255, 0) 'green
                Case 4
                    GetNextTChartGraphColour = System.Drawing.Color.FromArgb(255, 0, 255) 'magenta
                Case 5
                    GetNextTChartGraphColour = System.Drawing.Color.FromArgb(255, 128, 0) 'orange
                Case 6
                    GetNextTChartGraphColour = System.Drawing.Color.FromArgb(128, 128, 92) 'gray
                Case 7
                    GetNextTChartGraphColour = System.Drawing.Color.FromArgb(192, 192, 192)    'silver
                Case 8
                    GetNextTChartGraphColour = System.Drawing.Color.FromArgb(0, 255, 255)   'light blue
                Case 9
                    GetNextTChartGraphColour = System.Drawing.Color.FromArgb(0, 128, 64)
                Case 10
                    GetNextTChartGraphColour = System.Drawing.Color.FromArgb(255, 255, 0) 'yellow
                Case 11
                    GetNextTChartGraphColour = System.Drawing.Color.FromArgb(0, 0, 0) 'black
                Case Else
                    GetNextTChartGraphColour = System.Drawing.Color.FromArgb(0, 33, 0) 'green
            End Select
        Else
            ' Randomize reseeds from the system timer on every call, and each channel is Rnd() *
            ' 255 rounded by CShort, so values lie from 0 to 255.
            Randomize()
            GetNextTChartGraphColour = System.Drawing.Color.FromArgb(CShort(Rnd() * 255), CShort(Rnd() * 255), CShort(Rnd() * 255))
        End If

    End Function
    ''' <summary>
    ''' Cells takes row, column, row, column, so the arguments are passed in a different order from
    ''' this method's parameter list.
    ''' </summary>
    Public Sub LockSheetCells(ByRef aSpread As FarPoint.Win.Spread.FpSpread, ByRef FromCol As Integer, ByRef ToCol As Integer, ByRef FromRow As Integer, ByRef ToRow As Integer, ByRef CellLock As Boolean)
        aSpread.ActiveSheet.Cells(FromRow, FromCol, ToRow, ToCol).Locked = CellLock
    End Sub
    ''' <summary>
    ''' Sends show bipsets, then fills BIPsetNames with up to 11 non-blank lines from the reply and
    ''' counts them in NBIPsets. Parsing stops at the first NUL character in the reply.
    ''' </summary>
    Public Sub MFGetBIPsets()
        'make a global array of BIPsetNames
        ' NBIPsets - global variable for number of bipsets in all 5 bip lists

        Dim mNewMFOutPut As String
        Dim DelimPos As Integer
        Dim PreviousDelimPos As Integer
        Dim KeywordIndex As Integer
        Dim LineLength As Integer

        Dim mLine As String
        Dim aNumBIPSets As Integer
        Dim NOK As String
        Dim ErrorFlag As Integer
        Dim MaxRows As Integer

        NOK = "show bipsets;"
        MFCmdIn(NOK, ErrorFlag, MaxRows)

        ' NBIPsets is reset before any check, so a reply with no sets or an error leaves it at 0.
        NBIPsets = 0

        mNewMFOutPut = GetNewMFOutput(False, True)

        '   Find the 1st NUL character
        PreviousDelimPos = InStr(mNewMFOutPut, vbNullChar)

        'parse the string
        mLine = VB.Left(mNewMFOutPut, PreviousDelimPos)
        ' Only text before the first NUL is examined. If the reply has no NUL, PreviousDelimPos is
        ' 0, mLine is empty, and the loop below exits on its first pass.
        KeywordIndex = InStr(mLine, "No BIP sets are currently defined")

        ' if there are no BIPsets, return
        If KeywordIndex > 0 Then Exit Sub
        KeywordIndex = InStr(mLine, "*** ERROR")
        If KeywordIndex > 0 Then Exit Sub

        '   Find the location of the first carriage-return character (start search at 1)
        DelimPos = -1

        ' there are 3 lists of IphaseSets and 3 lists of IcompSets

        For aNumBIPSets = 1 To 11
            'initialize names:
            BIPsetNames(aNumBIPSets) = Nothing
            '   Find the next Delim Positions
            KeywordIndex = DelimPos + 2
            ' DelimPos starts at -1, so the first line begins at 1; each later line begins 2 past
            ' the previous CR, skipping CR LF, and a line ending beyond the NUL stops the parse.
            DelimPos = InStr(KeywordIndex, mNewMFOutPut, vbCr)

            'Check buffer to see if we have passed the 1st NUL character
            If DelimPos = 0 Or KeywordIndex > PreviousDelimPos Or DelimPos > PreviousDelimPos Then Exit Sub

            'Keyword line end could not be found
            If KeywordIndex > PreviousDelimPos Then Exit Sub

            '   Calculate the character count of the line.  Parse the line if not negative.
            LineLength = DelimPos - KeywordIndex

            ' Blank lines are skipped without counting, so names are packed into BIPsetNames from
            ' 1 to NBIPsets. Slots are cleared one per pass, so an early exit leaves the higher
            ' slots unchanged.
            If LineLength > 0 Then
                'Get the Name of the IPhaseSet
                mLine = Trim(Mid(mNewMFOutPut, KeywordIndex, LineLength))
                If mLine <> vbNullString And mLine <> vbCrLf Then
                    NBIPsets = NBIPsets + 1
                    BIPsetNames(NBIPsets) = mLine
                End If
            End If

        Next aNumBIPSets

    End Sub

End Module
