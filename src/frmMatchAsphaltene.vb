' A form for matching an asphaltene model. It reads bubble point data, asphaltene onset (ADE)
' points, reservoir conditions and a heptane titration amount from four rows of temperature and
' pressure boxes, plus one heptane box. cmdMatch_Click checks these entries, builds "match"
' command strings and passes them to MFCmdIn. FormActivate_Routine sends "show match" commands and
' parses the output returned by GetNewMFOutput to refill the boxes. The hasModifications flag is
' raised by any text edit and cleared after a match, a clear or a reload. The FormClosing handler
' uses it to warn before the form is hidden.
Imports VB = Microsoft.VisualBasic

Friend Class frmMatchAsphaltene
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Set by newInputValues on any text change and cleared once the entries match the stored match
	''' state, so FormClosing can warn about unsent values.
	''' </summary>
	Dim hasModifications As Boolean
	
	''' <summary>
	''' Set when a component lookup succeeds in FormActivate_Routine, or when DefineHeptane has
	''' added heptane, so heptane is defined at most once per activation.
	''' </summary>
	Dim HeptaneExists As Boolean
	Dim Bubblept As Boolean
	
	''' <summary>
	''' Values read back from "show match" output in FormActivate_Routine; each starts at DSMALL and
	''' is copied to a text box only if it ends up above zero.
	''' </summary>
	Dim Tbub As Double
	Dim Pbub As Double
	Dim Asphaltene As Short
	
	Dim AmtHep As Double
	Dim Tasp As Double
	Dim Pasp As Double
	Dim Tasp2 As Double
	Dim Pasp2 As Double
	
	''' <summary>
	''' Marker for "not read from the output": every displayed value must be positive, so this large
	''' negative number is never shown.
	''' </summary>
	Const DSMALL As Double = - 1.0E+35
	
	
	''' <summary>
	''' Sets the given temperature and runs a bubble point flash, then returns the pressure text and
	''' its unit found after "P (" in the output. For output like "P (bar) = 123.4" followed by a
	''' carriage return, Press gets " 123.4" and unit_P gets "bar". Both come back empty if the
	''' flash reports parameters or no "P (" is found, and the caller treats an empty pressure as
	''' failure.
	''' </summary>
	Private Sub EstimateReservoirPressure(ByRef Temp As Double, ByRef Press As String, ByRef unit_P As String)
		Dim DummyStr As String
		Dim TempStr As String
		Dim HoldChar As Boolean
		Dim CmdOut, MidStr, MFCmd As String
		Dim p1, p2, p3 As Integer
		Dim FoundAlt As Boolean
		Dim IntStr, IntStr1, IntStr2 As String
		Dim ErrorCode, NbParam As Integer
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		'
		IntStr = "temperature"
		DummyStr = CStr(Temp)
		' The temperature must be entered before the flash command, because the flash runs at the
		' current conditions.
		Call EnterCond((IntStr), (DummyStr), False)
		';
		MFCmd = "fixedphase normal molefraction; Tbubflash;"
		Call MFCmdIn(MFCmd, NbParam, ErrorCode)
		IntStr2 = vbNullString
		IntStr1 = vbNullString
		IntStr = vbNullString
		CmdOut = GetNewMFOutput(True, True)
		MidStr = ""
		If NbParam = 0 Then
			' p2 is only set inside this test, so when "P (" is missing it keeps its zero default
			' and the value parse below is skipped.
			p1 = InStr(CmdOut, "P (")
			If p1 > 0 Then
				MidStr = Mid(CmdOut, p1)
				p2 = InStr(MidStr, "=")
			End If
			If p2 Then
				' The value runs from the "=" up to the next carriage return; without a carriage
				' return IntStr2 stays empty.
				p3 = InStr(p2, MidStr, vbCr)
				If p3 Then
					IntStr2 = Trim(Mid(MidStr, p2, p3 - p2))
				End If
				If (IntStr2 <> vbNullString) Then
					' Drops the leading "=" character; any space left after it is trimmed by the
					' caller.
					IntStr1 = Mid(IntStr2, 2)
				End If
			End If
			If p1 > 0 Then
				' The unit is the text between the first "(" and the first ")" of the same slice,
				' e.g. "bar" from "P (bar)".
				p2 = InStr(MidStr, "(")
				p3 = InStr(MidStr, ")")
				If (p2 <> 0 And p3 <> 0) Then
					IntStr2 = Trim(Mid(MidStr, p2 + 1, p3 - p2 - 1))
					If (IntStr2 <> vbNullString) Then
						IntStr = IntStr2
					End If
				End If
			End If
		End If
		Press = IntStr1
		unit_P = IntStr
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
	Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
		Dim i As Short
		Dim MFCmd As String
		Dim NbParams, ErrorCode As Integer
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		' Both the bubble point match and the asphaltene match are erased, so a later reload shows
		' no stored values.
		MFCmd = "Match bubblepoint erase;"
		Call MFCmdIn(MFCmd, NbParams, ErrorCode)
		MFCmd = "Match asphaltene erase;"
		Call MFCmdIn(MFCmd, NbParams, ErrorCode)
		txtHeptane.Text = vbNullString
		AmtHep = 0
		' Rows 0 to 3 are the bubble point, reservoir, first ADE and second ADE condition boxes.
		For i = 0 To 3
			txtInputTemp(i).Text = vbNullString
			txtInputPress(i).Text = vbNullString
		Next 
		Me.Cursor = System.Windows.Forms.Cursors.Default
		' Cleared last, because emptying the boxes above fires TextChanged and sets the flag
		' again.
		hasModifications = False
	End Sub
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' Validates the entries, checks the composition, sends the bubble point match, then picks one
	''' asphaltene match form in priority order: full ADE point, second point only, heptane
	''' titration, reservoir conditions (entered or estimated), then defaults. Component amounts
	''' changed by the composition check are restored on every path after that check.
	''' </summary>
	Private Sub cmdMatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMatch.Click
        'used for checking the input bubble point data
		Dim CheckAmtHep, AmtHep As Double
		Dim CheckBubten As Boolean
		Dim CheckTasp, Checkten As Boolean
		Dim CheckPasp As Boolean
		Dim CheckTasp2, Checkten2 As Boolean
		Dim CheckPasp2 As Boolean
		Dim CheckTRes, CheckTRes2 As Boolean
		Dim CheckPRes, CheckPRes2 As Boolean
		Dim TRes, TAsp2nd, TRes2, TBub2 As Double
		Dim PRes, PAsp2nd, PRes2, PBub2 As Double
		Dim TBubPoint, PBubPoint As Double
		Dim CheckPBub2, CheckPBub As Boolean
		Dim TempStr As String
		Dim MFCmd, ErrStr, CmdOut As String
        Dim NbTotComp(200) As String
        Dim CompUsed(200) As String
		Dim FrmActive(200) As Boolean
        Dim OngoingCheck_oldPres As Boolean
		Dim AtLeastOneFracDisabled As Boolean
		Dim StpIdx, StpIdx1, StpIdx2, StpIdx3, StpIdx4 As Integer
		Dim [CStr] As String
		Dim CStp2 As Integer
		'
		Dim CmdStr, CompStr, CStr2 As String
		Dim IdStp, NbFracOmitted As Integer
		'
		Dim IntStr As String
		Dim NbComp, TBubLevel As Integer
		Dim CheckBP As Boolean
		'
		Dim Tpl, TRes3, Pres3, Plast As Double
		Dim MidStr As String
		Dim CheckTflo, CheckTRes3, CheckDefault_Asp As Boolean
		'
		Dim DummyStr, Unit_P As String
		Dim NbParam, ErrorCode As Integer
		Dim EstPres As String
		Dim EstPres2 As Double
		Dim CheckPRes3 As Boolean
		'
		IntStr = ""
		'make sure that conditions are set for temperature and pressure
		If frmMFWin.SetConditions((txtInputTemp.Item(0)), 0) = False Then
			Exit Sub
		End If
		If frmMFWin.SetConditions((txtInputPress.Item(0)), 1) = False Then
			Exit Sub
		End If
		TempStr = Trim(txtInputTemp.Item(0).Text)
		If Len(TempStr) Then
			If IsNumeric(TempStr) Then
				TBubPoint = MF_CDbl(TempStr)
				CheckBubten = True
			Else
				Call MsgBox("The value for the bubblepoint temperature must be a number", MsgBoxStyle.Exclamation)
				Exit Sub
			End If
		End If
		TempStr = Trim(txtInputPress.Item(0).Text)
		If Len(TempStr) Then
			If IsNumeric(TempStr) Then
				PBubPoint = MF_CDbl(TempStr)
				CheckPRes = True
			Else
                Call MsgBox("The value for the bubblepoint pressure must be a number", MsgBoxStyle.Exclamation)
				Exit Sub
			End If
		End If
		'
		' checks to see if composition is ok (no missing pseudo or plus fractions)
		CStp2 = 1
		' Fills NbTotComp and FrmActive per component and reports whether any fraction was
		' disabled for the match; the arrays are 1-based up to NbComp.
		Call MFCheckComponentBeforeMatch(CStp2, NbComp, NbTotComp, CompUsed, FrmActive, AtLeastOneFracDisabled, OngoingCheck_oldPres)
		If Not OngoingCheck_oldPres Then
             Call MsgBox("Petroleum fractions are missing, asphaltene matching terminated.", MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		End If
		If AtLeastOneFracDisabled Then
			ErrStr = vbNullString
			StpIdx2 = 0
			StpIdx3 = 0
			' Builds a comma-separated list of the disabled components for the message box,
			' wrapping long lines.
			For StpIdx = 1 To NbComp
				StpIdx1 = Len(ErrStr)
				' CInt rounds, so a line break is added once more than 25 characters have built up
				' since the last break; for example, 26 characters give 0.52, which rounds to 1.
				StpIdx4 = CInt((StpIdx1 - StpIdx3) / 50)
				If StpIdx4 > 0 Then
					StpIdx3 = StpIdx1
					ErrStr = Trim(ErrStr) & vbCrLf
				End If
				If FrmActive(StpIdx) = False Then
					ErrStr = ErrStr & " " & Trim(NbTotComp(StpIdx)) & ","
					StpIdx2 = StpIdx2 + 1
				End If
			Next 
			ErrStr = Trim(ErrStr)
			StpIdx3 = Len(ErrStr)
			' Removes the trailing comma: for "C7, C8," the length is 7, InStr finds the comma at
			' 7, and Mid keeps the first 6 characters, "C7, C8".
			StpIdx = InStr(StpIdx3, ErrStr, ",")
			If StpIdx > 0 Then
				ErrStr = Mid(ErrStr, 1, StpIdx3 - 1)
			End If
			If StpIdx2 <= 1 Then
				ErrStr = "The Component: " & ErrStr & " is ignored in the matching."
			Else
				ErrStr = "The Components: " & ErrStr & " are ignored in the matching."
			End If
			Call MsgBox(ErrStr, MsgBoxStyle.Exclamation, "Multiflash")
		End If
		' check bubble point input
		If (CheckBubten And CheckPRes) Then
			MFCmd = "fixedphase normal Molefraction;"
			Call MFCmdIn(MFCmd, ErrorCode, NbParam)
			Call DispOut(MFCmd, 1, "Missing")
			MFCmd = "match bubblepoint 1.0 temperature " & Str(TBubPoint) & " pressure " & Str(PBubPoint) & ";"
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
			Call MFCmdIn(MFCmd, ErrorCode, NbParam)
			Me.Cursor = System.Windows.Forms.Cursors.Default
			Call DispOut(MFCmd, 0, "Missing")
		ElseIf (CheckBubten) Then 
			MFCmd = "match info bubblepoint 1.0 temperature " & Str(TBubPoint) & " pressure * ;"
			Call MFCmdIn(MFCmd, ErrorCode, NbParam)
		Else
			MFCmd = "match info bubblepoint 1.0 temperature * pressure * ;"
			Call MFCmdIn(MFCmd, ErrorCode, NbParam)
		End If
		'
		TempStr = Trim(txtHeptane.Text)
		' An empty heptane box leaves AmtHep at zero, which skips the titration branch below.
		If Len(TempStr) Then
			If IsNumeric(TempStr) Then
				AmtHep = MF_CDbl(TempStr)
			Else
				Call MsgBox("The value entered for the amount of heptane must be a number", MsgBoxStyle.Exclamation)
				GoTo RestoreAmounts
			End If
		End If
		'Check input reservoir temperature and pressure
		If frmMFWin.SetConditions((txtInputTemp.Item(2)), 0) = False Then
			GoTo RestoreAmounts
		End If
		If frmMFWin.SetConditions((txtInputPress.Item(2)), 1) = False Then
			GoTo RestoreAmounts
		End If
		TempStr = Trim(txtInputTemp.Item(2).Text)
		If Len(TempStr) Then
			If IsNumeric(TempStr) Then
				TBub2 = MF_CDbl(TempStr)
				Checkten2 = True
			Else
				Call MsgBox("The value for asphaltene ADE temperature must be a number", MsgBoxStyle.Exclamation)
				GoTo RestoreAmounts
			End If
		End If
		TempStr = Trim(txtInputPress.Item(2).Text)
		If Len(TempStr) Then
			If IsNumeric(TempStr) Then
				PBub2 = MF_CDbl(TempStr)
				CheckPBub2 = True
			Else
				Call MsgBox("The value for asphaltene ADE pressure must be a number", MsgBoxStyle.Exclamation)
				GoTo RestoreAmounts
			End If
		End If
		TempStr = Trim(txtInputTemp.Item(3).Text)
		If Len(TempStr) Then
			If IsNumeric(TempStr) Then
				TAsp2nd = MF_CDbl(TempStr)
				CheckTasp2 = True
			Else
				Call MsgBox("The value for second asphaltene ADE temperature must be a number", MsgBoxStyle.Exclamation)
				GoTo RestoreAmounts
			End If
		End If
		TempStr = Trim(txtInputPress.Item(3).Text)
		If Len(TempStr) Then
			If IsNumeric(TempStr) Then
				PAsp2nd = MF_CDbl(TempStr)
				CheckPasp2 = True
			Else
				Call MsgBox("The value for second asphaltene ADE pressure must be a number", MsgBoxStyle.Exclamation)
				GoTo RestoreAmounts
			End If
		End If
		TempStr = Trim(txtInputTemp.Item(1).Text)
		If Len(TempStr) Then
			If IsNumeric(TempStr) Then
				CheckTRes2 = True
				TRes2 = MF_CDbl(TempStr)
			Else
				Call MsgBox("The value for asphaltene reservoir temperature must be a number", MsgBoxStyle.Exclamation)
				GoTo RestoreAmounts
			End If
		End If
		TempStr = Trim(txtInputPress.Item(1).Text)
		If Len(TempStr) Then
			If IsNumeric(TempStr) Then
				CheckPRes2 = True
				PRes2 = MF_CDbl(TempStr)
			Else
				Call MsgBox("The value for asphaltene reservoir pressure must be a number", MsgBoxStyle.Exclamation)
				GoTo RestoreAmounts
			End If
		End If
		'Create asphaltene match command string
		If (Checkten2 And CheckPBub2) Then
			If (CheckTasp2 And CheckPasp2) Then
				MFCmd = "match asphaltene ade temperature " & Str(TBub2) & " pressure " & Str(PBub2) & " secondtemperature " & Str(TAsp2nd) & " secondpressure " & Str(PAsp2nd) & ";"
			Else
				MFCmd = "match asphaltene ade temperature " & Str(TBub2) & " pressure " & Str(PBub2) & ";"
			End If
		ElseIf (CheckTasp2 And CheckPasp2) Then 
			MFCmd = "match asphaltene ade temperature * pressure *  secondtemperature " & Str(TAsp2nd) & " secondpressure " & Str(PAsp2nd) & ";"
		ElseIf (AmtHep > 0) Then 
			If Not DefineHeptane() Then GoTo RestoreAmounts
			If (CheckTasp2) Then
				If (CheckPasp2) Then
					MFCmd = "match asphaltene titration " & Str(AmtHep) & " secondtemperature " & Str(TAsp2nd) & " secondpressure " & Str(PAsp2nd) & ";"
				Else
					MFCmd = "match asphaltene titration " & Str(AmtHep) & " secondtemperature " & Str(TAsp2nd) & ";"
				End If
			ElseIf (Checkten2) Then 
				If (CheckPBub2) Then
					MFCmd = "match asphaltene titration " & Str(AmtHep) & " secondtemperature " & Str(TBub2) & " secondpressure " & Str(PBub2) & ";"
				Else
					MFCmd = "match asphaltene titration " & Str(AmtHep) & " secondtemperature " & Str(TBub2) & ";"
				End If
			Else
				MFCmd = "match asphaltene titration " & Str(AmtHep) & ";"
			End If
		Else
			' The reservoir row is checked only here, as it matters only when no ADE or titration
			' data was used.
			If frmMFWin.SetConditions((txtInputTemp.Item(1)), 0) = False Then
				GoTo RestoreAmounts
			End If
			If frmMFWin.SetConditions((txtInputPress.Item(1)), 1) = False Then
				GoTo RestoreAmounts
			End If
			If (CheckTRes2 And CheckPRes2) Then
				If (CheckTasp2) Then
					If (CheckPasp2) Then
						MFCmd = "match asphaltene reservoir temperature " & Str(TRes2) & " pressure " & Str(PRes2) & " secondtemperature " & Str(TAsp2nd) & " secondpressure " & Str(PAsp2nd) & ";"
					Else
						MFCmd = "match asphaltene reservoir temperature " & Str(TRes2) & " pressure " & Str(PRes2) & " secondtemperature " & Str(TAsp2nd) & ";"
					End If
				Else
					MFCmd = "match asphaltene reservoir temperature " & Str(TRes2) & " pressure " & Str(PRes2) & ";"
				End If
			ElseIf (CheckTRes2 Or Checkten2 Or CheckTasp2 Or CheckBubten) Then 
				TRes3 = TRes2
				If (Not CheckTRes2 And Checkten2) Then
					TRes2 = TBub2
				ElseIf (Not CheckTRes2 And CheckTasp2) Then 
					TRes2 = TAsp2nd
				ElseIf (Not CheckTRes2 And CheckBubten) Then 
					TRes2 = TBubPoint
				End If
				' When the chosen temperature equals the bubble point temperature and a bubble
				' pressure was given, that pressure is used directly instead of running a flash
				' estimate.
				If ((TRes3 = TBubPoint Or TRes2 = TBubPoint) And CheckPRes And CheckBubten) Then
					EstPres = Str(PBubPoint)
					Unit_P = (Trim(lblPCondUnit.Item(2).Text))
				Else
					'
					' estimates pressure for matching
					'
					Call EstimateReservoirPressure(TRes2, EstPres, Unit_P)
				End If
				'
				' the following lines just set the Unit for the estimated 
				' reservoir pressure to the selected unit for the model parameter
				' matching
				If Trim(Unit_P) <> Trim(lblPCondUnit.Item(2).Text) Then
					CmdOut = "inputunit pressure " & Unit_P & ";"
					Call MFCmdIn(CmdOut, ErrorCode, NbParam)
				Else
					' input unit of pressure kept as selected by the user
					' by default by MF
					CmdOut = "inputunit pressure " & Me.lblPCondUnit.Item(2).Text & ";"
					Call MFCmdIn(CmdOut, ErrorCode, NbParam)
				End If
				'
				EstPres = Trim(EstPres)
				'
				If (Len(EstPres) = 0) Then
					Call MsgBox("The procedure for estimating the reservoir pressure failed. ", MsgBoxStyle.Exclamation)
					GoTo RestoreAmounts
				Else
					' The estimated pressure is scaled by 2.5 before being entered as the
					' condition; for example, 100 becomes 250. The temperature unit is then reset
					' to the form's unit before the temperature is entered.
					EstPres2 = MF_CDbl(EstPres) * 2.5
					EstPres = EstPres2
					Call EnterCond(("Pressure"), (EstPres), CheckPRes3)
					CmdOut = "inputunit temperature " & Me.lblTCondUnit.Item(0).Text & ";"
					Call MFCmdIn(CmdOut, ErrorCode, NbParam)
					DummyStr = CStr(TRes2)
					Call EnterCond(("Temperature"), (DummyStr), CheckPRes3)
				End If
				MFCmd = "match asphaltene reservoir;"
			Else
				Call MsgBox("Default asphaltene model parameters are used.", MsgBoxStyle.Exclamation)
				MFCmd = "match asphaltene default;"
			End If
		End If
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		' Every branch above either assigns MFCmd or jumps to RestoreAmounts, so the match sent
		' here is always the one just built.
		Call MFCmdIn(MFCmd, ErrorCode, NbParam)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Call DispOut(MFCmd, 0, "Missing")
		If ErrorCode = 0 Then
			StpIdx = InStr(MFCmd, "match asphaltene reservoir")
			' Warns only for a reservoir match whose temperature equals the bubble point
			' temperature with a bubble pressure entered, when the reservoir pressure is over 2.5
			' times the bubble pressure; for example, 300 against a bubble pressure of 100.
			If (StpIdx > 0 And TBubPoint = TRes2 And CheckPRes) Then
				If PRes2 > 2.5 * PBubPoint Then
					'
					ErrStr = "Your reservoir may be highly over-pressured. This may lead to " & vbCrLf
					ErrStr = ErrStr & "conservative estimates of flocculation conditions. " & vbCrLf
					ErrStr = ErrStr & "An alternative way of determining the model parameters is to " & vbCrLf
					ErrStr = ErrStr & "repeat the match without entering a reservoir pressure."
					Call MsgBox(ErrStr, MsgBoxStyle.Exclamation)
				End If
			End If
		End If
		' After a reservoir match that used an estimated pressure, a "match info" command records
		' which entered temperature was used, based on which fallback replaced TRes2. No record is
		' sent when the entered reservoir temperature was kept and a pressure existed.
		If MFCmd = "match asphaltene reservoir;" Then
			CmdOut = vbNullString
			If (CheckTRes2 And Not CheckPRes2) Then
				CmdOut = "match info asphaltene reservoir temperature " & Str(TRes2) & " pressure * ;"
			ElseIf TRes3 <> TRes2 And TRes2 = TBub2 Then 
				If (CheckTasp2) Then
					CmdOut = "match info asphaltene ade temperature " & Str(TBub2) & " pressure *  secondtemperature " & Str(TAsp2nd) & " ;"
				Else
					CmdOut = "match info asphaltene ade temperature " & Str(TBub2) & " pressure * ;"
				End If
			ElseIf TRes3 <> TRes2 And TRes2 = TAsp2nd Then 
				CmdOut = "match info asphaltene ade temperature * pressure *  secondtemperature " & Str(TAsp2nd) & " ;"
			ElseIf TRes3 <> TRes2 And TRes2 = TBubPoint Then 
				CmdOut = "match info asphaltene reservoir temperature * pressure * ;"
			End If
			If Len(CmdOut) Then
				Call MFCmdIn(CmdOut, ErrorCode, NbParam)
			End If
		End If
		' The success path also restores the amounts changed by the composition check, and then
		' refreshes the input display.
		If (AtLeastOneFracDisabled) Then
			Call RestoreComponentAmountAfterMatch(NbComp, AtLeastOneFracDisabled)
		End If
		Call UpdateInputDisplayStr()
		hasModifications = False
		Exit Sub
RestoreAmounts: 
		' A match stopped after the composition check puts back the amounts the check changed.
		If (AtLeastOneFracDisabled) Then
			Call RestoreComponentAmountAfterMatch(NbComp, AtLeastOneFracDisabled)
		End If
	End Sub
	
	Private Sub cmdUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUnits.Click
		Dim i As Integer
		' Rows 0 to 2 must hold valid conditions before the units dialog opens; the reload
		' afterwards relabels the units and refills the boxes.
		For i = 0 To 2
			If frmMFWin.SetConditions((txtInputTemp.Item(i)), 0) = False Then
				Exit Sub
			End If
		Next 
		For i = 0 To 2
			If frmMFWin.SetConditions((txtInputPress.Item(i)), 1) = False Then
				Exit Sub
			End If
		Next 
        frmMFWin.mnuSelectUnits_Click(Nothing, New System.EventArgs())
		FormActivate_Routine()
	End Sub
	
	Public Sub frmMatchAsphaltene_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		FormActivate_Routine()
	End Sub
	
	Private Sub frmMatchAsphaltene_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Cancelling keeps the form open with its entries; otherwise the flag is cleared so the
        ' next close does not ask again.
        If hasModifications Then
            If MsgBox("Match operation not performed. The entered values will not be saved." & vbCr & "Proceed?", MsgBoxStyle.OkCancel, "Multiflash") = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
            hasModifications = False
        End If
        ' The close is always cancelled and the form hidden, so the same instance and its fields
        ' are reused when it is shown again.
        HideForm(Me)
        e.Cancel = True
	End Sub
	
	''' <summary>
	''' Returns True without doing anything when the heptane box is empty or not numeric; the caller
	''' has already checked the number. Otherwise it defines heptane once and adds it to the current
	''' stream type. A positive status from MFCmdIn is an error and returns False; a negative status
	''' only shows a warning.
	''' </summary>
	Private Function DefineHeptane() As Boolean
		Dim Comp As String
		
		Dim CmdStr, CompStr, TempStr As String
		Dim IdStp, NbFracOmitted As Integer
		Dim Tp1, Tp2 As Boolean
		'
		CompStr = ""
		TempStr = Trim(txtHeptane.Text)
		DefineHeptane = True
		
		If Not TempStr = vbNullString Then
			If Not IsNumeric(TempStr) Then
				Exit Function
			End If
		Else
			Exit Function
		End If
		If Not HeptaneExists Then
			CmdStr = "component heptane;"
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
			
			Call MFCmdIn(CmdStr, IdStp, NbFracOmitted)
			
			If GetActiveStreamType(CompStr) Then
				Comp = "Heptane"
				Call AddCompToCurrStreamType(Comp)
			End If
			
			'can not flash out the asphaltene with the addition since
			'the streams already contain heptane in some cases
			' (instead, requires recombination and recalculation).
			Me.Cursor = System.Windows.Forms.Cursors.Default
			
			If IdStp > 0 Then
				Tp1 = False
				Tp2 = True
				Call MsgBox(Trim(GetNewMFOutput(Tp1, Tp2)), MsgBoxStyle.Exclamation, "Multiflash Error")
				DefineHeptane = False
				Exit Function
			ElseIf IdStp < 0 Then 
				Tp2 = False
				Tp1 = True
				Call MsgBox(Trim(GetNewMFOutput(Tp2, Tp1)), MsgBoxStyle.Exclamation, "Multiflash Warning")
				DefineHeptane = True
			End If
			' Not reached after an error, so a failed definition is retried on the next match.
			HeptaneExists = True
		End If
	End Function
	
	Private Sub FormActivate_Routine()
		Dim IntStr As String
		Dim StpIdx, StpIdx2, IdStp, Nbeq As Integer
		Dim CmdStr, CmdOut, MidStr, DummyStr As String
		Dim ErrorCode, NbParam As Integer
		Dim comp_id As String
		Dim comp_name As String
		Dim p, q, r As Double
		Dim i As Integer
		Dim CompId As Object
		MidStr = ""
		comp_name = ""
		
		' Every unit label is reset to the current global temperature and pressure units, which is
		' how cmdUnits_Click shows a unit change.
		For i = 0 To lblTCondUnit.Count() - 1
			lblTCondUnit.Item((i)).Text = gCondUnit(0)
		Next 
		For i = 0 To lblPCondUnit.Count() - 1
			lblPCondUnit.Item((i)).Text = gCondUnit(1)
		Next 
		
		'   Check if heptane is present in the component list
		'   Require heptane since this program calculates the equilibrium
		'   with heptane in order to determine when the asphaltene begin
		'   to precipitate.
		HeptaneExists = False
		' If the component lookup fails, heptane is assumed absent and DefineHeptane will add it
		' when a titration match is run.
		comp_id = "000142-82-5"
		If ComponentExists(comp_id, IdStp, comp_name) Then
			HeptaneExists = True
		End If
		
		' All read-back values are reset before parsing, so a value missing from this output is
		' not kept from an earlier activation.
		Tbub = DSMALL
		Pbub = DSMALL
		Tasp = DSMALL
		Pasp = DSMALL
		Tasp2 = DSMALL
		Pasp2 = DSMALL
		
		CmdStr = "show match bubblepoint;"
		Call MFCmdIn(CmdStr, ErrorCode, NbParam)
		CmdOut = GetNewMFOutput(True, True)
		' Bubblept is set only when the word after "MATCH: " is BUBBLEPOINT, and the temperature
		' and pressure are read only in that case.
		StpIdx = SearchAKeyword(CmdOut, "MATCH: ", MidStr, 1)
		IntStr = GetNextValue(MidStr)
		If (Trim(IntStr) <> vbNullString) Then
			If IntStr = "BUBBLEPOINT" Then Bubblept = True
		End If
		
		If (Bubblept) Then
			StpIdx = SearchAKeyword(CmdOut, "TEMPERATURE:", MidStr, 1)
			IntStr = GetNextValue(MidStr)
			If (Trim(IntStr) <> vbNullString) Then
				Tbub = MF_CDbl(IntStr)
			End If
			StpIdx = SearchAKeyword(CmdOut, "PRESSURE:", MidStr, 1)
			IntStr = GetNextValue(MidStr)
			If (Trim(IntStr) <> vbNullString) Then
				Pbub = MF_CDbl(IntStr)
			End If
		End If
		
		CmdStr = "show match asphaltene;"
		Call MFCmdIn(CmdStr, ErrorCode, NbParam)
		CmdOut = GetNewMFOutput(True, True)
		StpIdx = SearchAKeyword(CmdOut, "ASPHALTENE", MidStr, 1)
		IntStr = GetNextValue(MidStr)
		' The number stored depends on the word following "ASPHALTENE": 5 for ADE, 6 for
		' RESERVOIR, 8 for TITRATION, and 0 otherwise; it decides which row shows Tasp and Pasp
		' below.
		Asphaltene = 0
		If (Trim(IntStr) <> vbNullString) Then
			If IntStr = "ADE" Then
				Asphaltene = 5
			ElseIf IntStr = "RESERVOIR" Then 
				Asphaltene = 6
			ElseIf IntStr = "TITRATION" Then 
				Asphaltene = 8
				StpIdx = SearchAKeyword(CmdOut, "TITRATION", MidStr, 1)
				Dim CTempStr As String
				CTempStr = GetNextValue(MidStr)
				If (Trim(CTempStr) <> vbNullString) Then
					AmtHep = MF_CDbl(CTempStr)
				End If
			End If
		End If
		
		' The same TEMPERATURE: and PRESSURE: keys fill the reservoir row when the code is 6 and
		' the first ADE row when it is 5, but neither row when it is 0 or 8.
		StpIdx = SearchAKeyword(CmdOut, "TEMPERATURE:", MidStr, 1)
		IntStr = GetNextValue(MidStr)
		If (Trim(IntStr) <> vbNullString) Then
			Tasp = MF_CDbl(IntStr)
		End If
		StpIdx = SearchAKeyword(CmdOut, "PRESSURE:", MidStr, 1)
		IntStr = GetNextValue(MidStr)
		If (Trim(IntStr) <> vbNullString) Then
			Pasp = MF_CDbl(IntStr)
		End If
		StpIdx = SearchAKeyword(CmdOut, "TEMPERATURE2:", MidStr, 1)
		IntStr = GetNextValue(MidStr)
		If (Trim(IntStr) <> vbNullString) Then
			Tasp2 = MF_CDbl(IntStr)
		End If
		StpIdx = SearchAKeyword(CmdOut, "PRESSURE2:", MidStr, 1)
		IntStr = GetNextValue(MidStr)
		If (Trim(IntStr) <> vbNullString) Then
			Pasp2 = MF_CDbl(IntStr)
		End If
		
		' Only positive values are shown, so DSMALL and zero both leave a box empty.
		If Tbub > 0 Then
			txtInputTemp.Item(0).Text = CStr(Tbub)
		Else
			txtInputTemp.Item(0).Text = vbNullString
		End If
		If Tasp > 0 And Asphaltene = 6 Then
			txtInputTemp.Item(1).Text = CStr(Tasp)
		Else
			txtInputTemp.Item(1).Text = vbNullString
		End If
		If Tasp > 0 And Asphaltene = 5 Then
			txtInputTemp.Item(2).Text = CStr(Tasp)
		Else
			txtInputTemp.Item(2).Text = vbNullString
		End If
		If (Tasp2 > 0) Then
			txtInputTemp.Item(3).Text = CStr(Tasp2)
		Else
			txtInputTemp.Item(3).Text = vbNullString
		End If
		If Pbub > 0 Then
			txtInputPress.Item(0).Text = CStr(Pbub)
		Else
			txtInputPress.Item(0).Text = vbNullString
		End If
		If Pasp > 0 And Asphaltene = 6 Then
			txtInputPress.Item(1).Text = CStr(Pasp)
		Else
			txtInputPress.Item(1).Text = vbNullString
		End If
		If Pasp > 0 And Asphaltene = 5 Then
			txtInputPress.Item(2).Text = CStr(Pasp)
		Else
			txtInputPress.Item(2).Text = vbNullString
		End If
		If (Pasp2 > 0) Then
			txtInputPress.Item(3).Text = CStr(Pasp2)
		Else
			txtInputPress.Item(3).Text = vbNullString
		End If
		If (Asphaltene = 8 And AmtHep > 0) Then
			txtHeptane.Text = CStr(AmtHep)
		Else
			txtHeptane.Text = vbNullString
		End If
		' Cleared last, because filling the boxes above fires TextChanged and sets the flag.
		hasModifications = False
	End Sub
	
	Public Sub New()
		MyBase.New()
		' This call is required by the Windows Form Designer.
		InitializeComponent()
		' The form is positioned once, at construction, while Load refills its values each time.
		Call FormLoad_Routine()
	End Sub
	
	Private Sub FormLoad_Routine()
        Dim FormLeft, FormTop, FormHeight, FormWidth As Single
        FormHeight = Me.Height
        FormWidth = Me.Width
        ' PosForm receives the current size and returns the size and position to apply.
        Call PosForm(FormHeight, FormWidth, FormTop, FormLeft)
        Me.Width = FormWidth
        Me.Height = FormHeight
        Me.Top = FormTop
        Me.Left = FormLeft
	End Sub

    ''' <summary>
    ''' Any edit to a condition or heptane box marks the entries as not yet matched.
    ''' </summary>
    Private Sub newInputValues(sender As System.Object, e As System.EventArgs) Handles txtHeptane.TextChanged, _txtInputPress_0.TextChanged, _txtInputTemp_0.TextChanged, txtInputPress.TextChanged, txtInputTemp.TextChanged, _txtInputPress_1.TextChanged, _txtInputTemp_1.TextChanged, _txtInputPress_3.TextChanged, _txtInputPress_2.TextChanged, _txtInputTemp_2.TextChanged, _txtInputTemp_2.TextChanged
        hasModifications = True
    End Sub
End Class
