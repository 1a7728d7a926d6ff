' Helpers in the MFWin module that turn user input and dialog choices into text commands, send
' them through MFCmdIn, and read the replies with GetNewMFOutput. Amount entry and the fixed-phase
' setters build "amounts" and "fixedphase" commands and report a return code of 0 as success
' through a ByRef flag. MFGetPDs parses the "show pd;" reply into gNPD and gPDName. CheckPDs,
' MFGetPDsEx and UpdatePDComboBox call it first and then read those arrays. The other routines
' convert decimal separators by gbPointDSep, place forms, set popup-menu visibility and check that
' components and amounts exist before a calculation.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Module MFWin
	
	Public Sub EnterAmount(ByRef CNumber As Integer, ByRef CAmount As String, ByRef ExitStatus As Boolean)
		
		Dim Safety, RetNum As Integer
        Dim Cdp As Double
		Dim Dum, s2 As String
		
        On Error GoTo Trap_Error

        ' Assigning 0 to the Boolean sets it to False, so every early exit below, and the error
        ' trap, report failure.
        ExitStatus = 0
        ' Component numbers are 1-based and must lie within the currently defined components.
        If CNumber < 1 Or CNumber > ncurrcomp Then Exit Sub

        ' Exit if the characters in the amount field do not
        ' represent a number or a blank value
        s2 = "amounts " & Str(CNumber) & " "
        If Trim(CAmount) = vbNullString Then
            ' A blank line was entered
            s2 = s2 & "*;"
            ' A blank amount sends "*" for the component and bypasses the numeric, separator and
            ' sign checks.
            GoTo SkipSquare
        End If
        ' Must be a number
        If Not IsNumeric(CAmount) Then Exit Sub
        Dum = CAmount
        Dim i As Integer
        ' A comma is accepted only when gbPointDSep is False. Its first occurrence becomes a
        ' period because Val reads only periods, so "1,5" becomes "1.5" and parses to 1.5. When
        ' gbPointDSep is True, any comma rejects the input.
        i = InStr(Dum, ",")
        If i Then
            If gbPointDSep Then
                Exit Sub
            Else
                Dum = Replace(Dum, ",", ".", 1, 1)
            End If
        End If
        Cdp = Val(Dum)
        If Cdp < 0 Then Exit Sub

        ' Str keeps a leading space for positive numbers, so component 3 with amount 1.5 gives the
        ' command "amounts  3 1.5;".
        s2 = s2 & Trim(Dum) & ";"

SkipSquare:

        MFCmdIn(s2, RetNum, Safety)
        ' Success is set only after the command returns 0. A trapped error jumps past this line
        ' and leaves ExitStatus False.
        ExitStatus = (RetNum = 0)
        Exit Sub

Trap_Error:
	End Sub
	
	Public Sub UpdateInputDisplayStr()

        frmMFWin.UpdateInputDisplayStr()
    End Sub
	
	'Procedure to position the form
	Public Sub PosForm(ByRef H As Single, ByRef w As Single, ByRef T As Single, ByRef L As Single)
		'**************************Get Screen dimensions**************
		
        Dim offset As Integer = CInt(VB6.TwipsToPixelsY(1000))
        ' The offset is 1000 twips expressed in pixels, which is about 67 at 96 dpi.
        Dim S As System.Windows.Forms.Screen
        Dim i, ScrHeight, ScrWidth As Integer
        ScrHeight = 0
        ScrWidth = 0
		' Heights and widths of all screens are summed, and the sums serve as the limits for the
		' form's bottom and right edges.
		For	Each S In System.Windows.Forms.Screen.AllScreens
			ScrHeight = ScrHeight + S.Bounds.Height
			ScrWidth = ScrWidth + S.Bounds.width
		Next S
        ' If the form would run past the limit, it is pulled back so its far edge sits a quarter
        ' offset inside. Otherwise it is shifted one offset from the main form. Example: with
        ' ScrHeight 1080, H 400, offset 67 and Top 700, the sum 1167 exceeds 1080, so T = 1080 -
        ' 400 - 16.75 = 663.25.
        If (frmMFWin.Top + H + offset) > ScrHeight Then
            T = ScrHeight - H - offset / 4
            If T < 0 Then T = 0
        Else
            T = frmMFWin.Top + offset
        End If

        If (frmMFWin.Left + w + offset) > ScrWidth Then
            L = ScrWidth - w - offset / 4
            If L < 0 Then L = 0
        Else
            L = frmMFWin.Left + offset
        End If
    End Sub

    Public Sub ShowPopupMenu(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

        Dim i As Integer

        ' Items 2 to 5 are shown for every sender. The extra items are 6, 7 and 8 for the
        ' experimental series grid, 6, 8 and 16 for the property grids, and 9 for components.
        For i = 0 To PRA_MODEL
            If UCase(eventSender.Name) = "FPEXPSERIESDATA" Then
                If i = 2 Or i = 3 Or i = 4 Or i = 5 Or i = 6 Or i = 7 Or i = 8 Then
                    frmMFWin.PopUpMenu.Items(i).Visible = True
                Else
                    frmMFWin.PopUpMenu.Items(i).Visible = False
                End If
            ElseIf UCase(eventSender.Name) = "FPSSTANDARDPROP" Or UCase(eventSender.Name) = "FPSEXTENDEDPROP" Then
                If i = 2 OrElse i = 3 OrElse i = 4 OrElse i = 5 OrElse i = 6 OrElse i = 8 OrElse i = 16 Then
                    frmMFWin.PopUpMenu.Items(i).Visible = True
                Else
                    frmMFWin.PopUpMenu.Items(i).Visible = False
                End If
            Else
                ' Unlike the exact name matches above, this branch accepts any sender whose name
                ' contains the text, in any case.
                If ((eventSender.Name).ToUpper.IndexOf("FPSCOMPONENTS") <> -1) Then
                    If i = 2 Or i = 3 Or i = 4 Or i = 5 Or i = 9 Then
                        frmMFWin.PopUpMenu.Items(i).Visible = True
                    Else
                        frmMFWin.PopUpMenu.Items(i).Visible = False
                    End If
                Else
                    If i = 2 Or i = 3 Or i = 4 Or i = 5 Then
                        frmMFWin.PopUpMenu.Items(i).Visible = True
                    Else
                        frmMFWin.PopUpMenu.Items(i).Visible = False
                    End If
                End If
            End If
        Next i
        ' X and Y are relative to the sender, so the menu opens at the mouse position over that
        ' control.
        frmMFWin.PopUpMenu.Show(eventSender, eventArgs.X, eventArgs.Y)
    End Sub

	Public Sub DisplayUnitsForm()
		
        frmPreferencesSetup.DisplayUnitsDialog()
    End Sub
	
	Function MF_CStr(ByRef sValue As String) As String
		'This function replaces the period or comma in
		'a string sValue with a comma or a period
		'depending on which decimal separator is used
		'(given by gbPointDSep)
		Dim nPointLoc As Integer
		If gbPointDSep Then
			nPointLoc = InStr(sValue, ",")
			If nPointLoc Then
				' Only the first separator is swapped because the count argument is 1, so with
				' gbPointDSep False, "1.5" is returned as "1,5".
				MF_CStr = Replace(sValue, ",", ".", 1, 1)
			Else
				MF_CStr = sValue
			End If
		Else
			nPointLoc = InStr(sValue, ".")
			If nPointLoc Then
				MF_CStr = Replace(sValue, ".", ",", 1, 1)
			Else
				MF_CStr = sValue
			End If
		End If
	End Function
	
	Function MF_CDbl(ByRef sValue As String) As Double
		'This function converts a string sValue to a double
		'according to the decimal separator (given by gbPointDSep).
		Dim nPointLoc As Integer
		Dim sTemp As String
		' An empty string returns 0 rather than being parsed.
		If (Len(sValue) = 0) Then
			MF_CDbl = 0
		ElseIf gbPointDSep Then
			nPointLoc = InStr(sValue, ",")
			If nPointLoc Then
				' With point separators, "2,5" becomes "2.5", and Val gives 2.5.
				sTemp = Replace(sValue, ",", ".", 1, 1)
                MF_CDbl = Val(sTemp)
            Else
                MF_CDbl = Val(sValue)
            End If
        Else
            nPointLoc = InStr(sValue, ".")
            If nPointLoc Then
                ' Val reads a period as the decimal point whatever the locale. Strings without a
                ' period go to CDbl, which uses the current culture, so "2,5" gives 2.5 under a
                ' comma locale. CDbl raises an error on non-numeric text, where Val returns the
                ' leading number or 0.
                MF_CDbl = Val(sValue)
            Else
                MF_CDbl = CDbl(sValue)
            End If
        End If
    End Function

    Public Sub CheckOptions(ByVal aForm As Object, ByRef Index As Short)
        Dim i As Integer

        ' The checkboxes form a chain. Unchecking one clears every later box up to index 2, and
        ' checking one below 3 sets every earlier box. Example: checking 2 checks 1 and 0, and
        ' unchecking 0 clears 1 and 2.
        If aForm.cbxTDProp(Index).CheckState = System.Windows.Forms.CheckState.Unchecked Then
            For i = Index + 1 To 2
                aForm.cbxTDProp(i).CheckState = System.Windows.Forms.CheckState.Unchecked
            Next i
        Else
            If Index < 3 Then
                For i = Index - 1 To 0 Step -1
                    aForm.cbxTDProp(i).CheckState = System.Windows.Forms.CheckState.Checked
                Next i
            End If
        End If
    End Sub

	Public Sub CheckComps(ByRef ExitStatus As Boolean, Optional ByRef NCReq As Integer = 1)

		Dim dc As Double
		Dim msg As String
		Dim i As Integer
		
		ExitStatus = False
		' Called before the checks below, which read ncurrcomp and CompAmount.
		MFGetInputConditions()
		
		If (ncurrcomp = 0) Then
			msg = "Calculation cannot proceed because no components have been defined." & vbCrLf & "Use the 'Select/Components' menu option to define some components."
			MsgBox(msg, MsgBoxStyle.Exclamation, MULTIFLASH)
			Exit Sub
		End If
		
		If (ncurrcomp < NCReq) Then
			msg = "Calculation cannot proceed because at least " & NCReq & " components are required."
			MsgBox(msg, MsgBoxStyle.Exclamation, MULTIFLASH)
			Exit Sub
		End If
		
		'Check the sum of component amounts
		dc = 0
        For i = 1 To ncurrcomp
            ' The total, not each amount, must be positive, so some zero amounts are allowed.
            dc = dc + CDbl(CompAmount(i))
        Next i
        If dc <= 0 Then
            msg = "Calculation cannot proceed because no component amounts have been entered."
            MsgBox(msg, MsgBoxStyle.Exclamation, MULTIFLASH)
            Exit Sub
        End If

        ExitStatus = True
    End Sub
	
	Public Sub CheckPDs(ByRef ExitStatus As Boolean, Optional ByRef NPDReq As Integer = 1)
        ' Refreshes gNPD before it is compared with the required count.
        MFGetPDs()
        If (gNPD = 0) Then
            MsgBox("Calculation cannot proceed because no phases have been defined." & vbCrLf & "Use the 'Select/Model Set' menu option to define models and phases.", MsgBoxStyle.Exclamation, MULTIFLASH)
            ExitStatus = False
        ElseIf (gNPD < NPDReq) Then
            Dim msg As String = "Calculation cannot proceed because at least " & NPDReq & " phases are required."
            MsgBox(msg, MsgBoxStyle.Exclamation, MULTIFLASH)
            ExitStatus = False
        Else
            ExitStatus = True
        End If
    End Sub
    Public Sub MFGetPDsEx()
        Dim pdatts As String
        Dim ci As String
        Dim k1, k2, k3 As Integer
        Dim pname As String
        Dim i, ret As Integer
        Dim Safety As Integer
        Dim cOutput As String
        Dim bNoClump As Boolean

        'Get pd name, phase type and key component
        MFGetPDs()
        ' MFGetPDs has already filled gPDName, which the loops below use to build per-phase
        ' commands.
        If gNPD = 0 Then Exit Sub

        For i = 1 To gNPD 'Cycle over all defined pds
            ci = "show pds " & gPDName(i) & ";"
            MFCmdIn(ci, ret, Safety)
            cOutput = GetNewMFOutput(True, True)
            'Phase type
            k1 = InStr(cOutput, "PHASE TYPE:")
            If k1 > 0 Then 'Not empty string
                ' 11 is the length of "PHASE TYPE:". The value is the rest of that line, trimmed.
                k2 = k1 + 11
                k3 = InStr(k2, cOutput, vbCrLf)
                pname = Trim(Mid(cOutput, k2, k3 - k2))
                gPDPhaseType(i) = pname
            Else
                gPDPhaseType(i) = vbNullString
            End If
            'Key component
            k1 = InStr(cOutput, "KEY COMPONENT:")
            If k1 > 0 Then 'Not empty string
                ' Unlike the other fields, the key component is read from the line after its
                ' label: the rest of the label line is skipped, and 2 steps over CR LF.
                k3 = InStr(k1, cOutput, vbCrLf)
                k2 = k3 + 2
                k3 = InStr(k2, cOutput, vbCrLf)
                pname = Trim(Mid(cOutput, k2, k3 - k2))
                gPDKeyComp(i) = UCase(pname)
            Else
                gPDKeyComp(i) = vbNullString
            End If
            'Fugacity model
            k1 = InStr(cOutput, "FUGACITY MODEL:")
            If k1 > 0 Then 'Not empty string
                ' 15, 16 and 23 below are the lengths of their labels, so each value starts right
                ' after its label.
                k2 = k1 + 15
                k3 = InStr(k2, cOutput, vbCrLf)
                gPDFugModName(i) = Trim(Mid(cOutput, k2, k3 - k2))
            Else
                gPDFugModName(i) = vbNullString
            End If
            'Viscosity model
            k1 = InStr(cOutput, "VISCOSITY MODEL:")
            If k1 > 0 Then 'Not empty string
                k2 = k1 + 16
                k3 = InStr(k2, cOutput, vbCrLf)
                gPDViscModName(i) = Trim(Mid(cOutput, k2, k3 - k2))
            Else
                gPDViscModName(i) = vbNullString
            End If
            'Th. conductivity model
            k1 = InStr(cOutput, "TH. CONDUCTIVITY MODEL:")
            If k1 > 0 Then 'Not empty string
                k2 = k1 + 23
                k3 = InStr(k2, cOutput, vbCrLf)
                gPDThermModName(i) = Trim(Mid(cOutput, k2, k3 - k2))
            Else
                gPDThermModName(i) = vbNullString
            End If
            'Surface tension model
            k1 = InStr(cOutput, "SURFACE TENSION MODEL:")
            If k1 > 0 Then 'Not empty string
                k2 = k1 + Len("SURFACE TENSION MODEL:")
                k3 = InStr(k2, cOutput, vbCrLf)
                gPDSTModName(i) = Trim(Mid(cOutput, k2, k3 - k2))
            Else
                gPDSTModName(i) = vbNullString
            End If

            'Hydrate type
            gPDHydType(i) = vbNullString
            ' Hydrate phases also query their fugacity model. The text after "VARIANT:" (8
            ' characters) becomes the hydrate type, and gPDHydType stays empty otherwise.
            If UCase(gPDPhaseType(i)) = "HYDRATE" Then
                If gPDFugModName(i) <> vbNullString Then
                    ci = "show models " & gPDFugModName(i) & ";"
                    MFCmdIn(ci, ret, Safety)
                    cOutput = GetNewMFOutput(True, True)
                    k1 = InStr(cOutput, "VARIANT:")
                    If k1 > 0 Then   ' Not empty string
                        k2 = k1 + 8
                        k3 = InStr(k2, cOutput, vbCrLf)
                        gPDHydType(i) = Trim(Mid(cOutput, k2, k3 - k2))
                    End If
                End If
            End If
        Next i

        ci = "show problem;"
        MFCmdIn(ci, ret, Safety)
        cOutput = GetNewMFOutput(True, True)

        For i = 1 To gNPD 'Cycle over all defined pds
            gPDDefinition(i) = vbNullString
            pname = "pd " & gPDName(i)
            k1 = InStr(cOutput, pname)
            If k1 > 0 Then
                ' The definition runs from "pd <name>" through the next semicolon, inclusive. If
                ' no semicolon follows, InStr returns 0, k3 becomes 1, and the definition stays
                ' empty.
                k3 = InStr(k1, cOutput, ";") + 1
                If k3 > k1 Then
                    gPDDefinition(i) = Mid(cOutput, k1, k3 - k1)
                    k1 = InStr(gPDDefinition(i), vbCrLf)
                    If k1 Then
                        ' Only the first CR LF is replaced with a space, which joins a definition
                        ' split over two lines.
                        gPDDefinition(i) = Mid(gPDDefinition(i), 1, k1 - 1) & " " & Mid(gPDDefinition(i), k1 + 2)
                    End If
                End If
            End If
        Next i
    End Sub
    Public Sub MFGetPDs()

        Dim cinput As String
        Dim cOutput As String
        Dim pname As String
        Dim i, n1, n2, ret, lng As Integer
        Dim Safety As Integer

        cinput = "show pd;"
        MFCmdIn(cinput, ret, Safety)
        ' gNPD is reset before parsing, so if the header is missing, callers see zero phases.
        gNPD = 0 'Obtain nr of pds
        pname = vbNullString
        cOutput = GetNewMFOutput(False, True)
        n1 = InStr(cOutput, "NO. OF PHASE DESCRIPTORS")
        If n1 > 0 Then
            ' COUT_MODEL is the column offset from the header text to the count, which runs to the
            ' end of that line.
            n1 = n1 + COUT_MODEL : n2 = InStr(n1, cOutput, vbCr)
            lng = n2 - n1 : If lng > 0 Then pname = Trim(Mid(cOutput, n1, lng)) : gNPD = Val(pname)
        End If
        For i = 1 To gNPD
            gPDName(i) = vbNullString
            ' Each name sits on its own line: 2 skips CR LF and 4 skips the line's leading
            ' columns. n2 carries the end of the previous line.
            n1 = n2 + 2 + 4
            n2 = InStr(n1, cOutput, vbCr)
            lng = n2 - n1
            If lng > 0 Then gPDName(i) = Trim(Mid(cOutput, n1, lng))
        Next i
    End Sub

    Public Sub UpdatePDComboBox(ByRef PDCbx As System.Windows.Forms.ComboBox, ByRef aFixedPhaseName As String)

        Dim i, n1 As Integer
        MFGetPDs()
        n1 = 1
        PDCbx.Items.Clear()
        For i = 1 To gNPD
            PDCbx.Items.Add(gPDName(i))
            ' The first entry is preselected unless a name matches aFixedPhaseName. If names
            ' repeat, the last match wins.
            If gPDName(i) = aFixedPhaseName Then n1 = i
        Next i
        ' Updating the combo will automatically update the phase table text too
        If (gNPD <> 0) Then
            ' SelectedIndex is zero-based while gPDName is 1-based, hence n1 - 1.
            PDCbx.SelectedIndex = n1 - 1
        End If
    End Sub
	
	Public Sub CheckCompType(ByRef aComponentType As String, ByRef aExitStatus As Boolean)
		
		Dim i As Integer
		Dim str As String
		
		aExitStatus = False

        str = Trim(aComponentType)
        ' Blank text never matches, so the status stays False.
        If Len(str) = 0 Then Exit Sub

        For i = 1 To ncomp
            ' StartsWith with no comparison argument is case-sensitive, so "hyd" does not match
            ' "HYD...".
            If CompType(i).StartsWith(str) Then
                aExitStatus = True
                Exit For
            End If
        Next i
    End Sub
	
	Function ComponentExists(ByRef CarNo As String, ByRef SerNo As Integer, ByRef Name As String) As Boolean
		'Determine if Carnumber given by CarNo already exists
		'If the component exists, gives the number and Name of the
		'component
		
		Dim s3 As String
		Dim po As Integer
		Dim s2, Dum As String
		Dim Safety, retnum As Integer
		
		SerNo = 0
		Name = vbNullString
		
		' The CAS-style number is quoted so the command treats it as a single token.
		s2 = "show carn " & Chr(34) & CarNo & Chr(34) & ";"
		MFCmdIn(s2, retnum, Safety)
		If retnum <> 0 Then
			ComponentExists = False
			Exit Function
		End If
		'Obtain Carnumber, Sernumber and component name
		
		Dum = GetNewMFOutput(False, True)
		'Obtain Serial number
		po = InStr(Dum, vbCr)
		' A first line of 55 characters or fewer counts as no match. Otherwise columns 1 to 3 hold
		' the serial number, and the name starts at column 5.
		If po > 55 Then
			s3 = Trim(Mid(Dum, 1, 3))
			If Trim(s3) <> vbNullString Then
				SerNo = CShort(s3)
				Name = Trim(Mid(Dum, 5, MAXPTS))
				ComponentExists = True
			Else
				ComponentExists = False
			End If
		Else
			ComponentExists = False
		End If
	End Function
	
	Public Sub SetFixedPhase(ByRef PHASE As String, ByRef Ok As Boolean)
		
		'Set fixedphase parameter for convergence criteria
		'for two phase systems
		Dim s2 As String
		Dim Safety, RetNum As Integer
		
		' The phase name is quoted. On failure, the command's own output is shown as the message.
		s2 = "fixedphase " & Chr(34) & PHASE & Chr(34) & "; "
        MFCmdIn(s2, RetNum, Safety)
        If RetNum <> 0 Then
            MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, MULTIFLASH)
            Ok = False
        Else
            Ok = True
        End If
    End Sub
	
	Public Sub SetFixedPhaseBasis(ByRef aBasisCode As Integer, ByRef Ok As Boolean)
		
		Dim s2 As String
		Dim Safety, RetNum As Integer
		Dim p1 As Integer
		Dim s1 As String
		
		' Codes 5 to 8 pass this check but match no case below, so Ok stays True and no command is
		' sent.
		If aBasisCode < 1 Or aBasisCode > 8 Then
			Ok = False
			Exit Sub
		End If
		
		s2 = ""
		
		Ok = True
		Select Case aBasisCode
			
			Case 1, 2, 3
				s1 = gFPFFBasisName(aBasisCode)
				p1 = InStr(s1, " ")
				If p1 > 0 Then
					' The first word of the stored basis name is joined to "Fraction" with no
					' space, so a name "Mole basis" would send "fixedphase MoleFraction;".
					s1 = Left(s1, p1 - 1) & "Fraction"
				End If
				s2 = "fixedphase " & s1 & ";"
				MFCmdIn(s2, RetNum, Safety)
				If RetNum <> 0 Then
					Ok = False
				End If
			Case 4
				s2 = "fixedphase 0 Nucleation;"
				MFCmdIn(s2, RetNum, Safety)
				If RetNum <> 0 Then
					Ok = False
				End If
		End Select
	End Sub

    Public Sub SetFPTypeOfSolution(ByRef aSolutionType As String, ByRef Ok As Boolean)

        'Set fixedphase to change the type of solution to be performed
        'for two phase systems
        Dim s2 As String
        Dim Safety, RetNum As Integer

        ' The solution type is inserted unquoted, so it must already be a valid command word.
        s2 = "fixedphase " & aSolutionType & ";"
        MFCmdIn(s2, RetNum, Safety)
        If RetNum <> 0 Then
            MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, MULTIFLASH)
            Ok = False
        Else
            Ok = True
        End If
    End Sub

    Public Sub SetFixedPhaseFraction(ByRef aFixedValue As String, ByRef Ok As Boolean, Optional ByRef aBasis As Integer = 1)

        Dim s2 As String
        Dim Safety, RetNum As Integer
        Dim s1 As String
        Dim s3 As String
        Dim p1 As Integer

        Ok = True
        ' Basis 4 (nucleation) takes no value, so nothing is sent and Ok stays True.
        If aBasis = 4 Then Exit Sub

        CheckFixedPhaseFraction(aFixedValue, aBasis, Ok)
        ' CheckFixedPhaseFraction can clear Ok, and in that case no command is sent.
        If Not Ok Then Exit Sub

        s1 = Trim(aFixedValue)
        ' A blank value is sent as "0.".
        If VB.Len(s1) = 0 Then s1 = "0."

        If aBasis <= 3 Then
            ' Bases 1 to 3 send the bare value, so "0.3" becomes "fixedphase 0.3;". A rejected
            ' value is reported as out of the 0 to 1 range.
            s2 = "fixedphase " & s1 & ";"
            MFCmdIn(s2, RetNum, Safety)
            If RetNum <> 0 Then
                MsgBox("Phase fraction must be between 0 and 1", MsgBoxStyle.Exclamation, MULTIFLASH)
                Ok = False
            End If

        Else
            ' Higher bases use the basis name itself as the command word. For basis 8, the first
            ' word is joined to "Energy".
            s3 = gFPFFBasisName(aBasis)
            If aBasis = 8 Then
                p1 = InStr(s3, " ")
                If p1 > 0 Then
                    s3 = Left(s3, p1 - 1) & "Energy"
                End If
            End If
            s2 = s3 & " " & s1 & ";"
            MFCmdIn(s2, RetNum, Safety)
            If RetNum <> 0 Then
                MsgBox("The value for " & s3 & " is not reasonable", MsgBoxStyle.Exclamation, MULTIFLASH)
                Ok = False
            End If

        End If
    End Sub
End Module
