' Collects the axis quantities, plot limits and fixed-phase basis for a phase envelope, runs it
' through the "set phenv" and "phenv auto" commands sent via MFCmdIn, and parses the fixed-width
' text output into the grPHENVXaxisData, grPHENVYaxisData and grPHENVSpecialPoint arrays, with
' ctr_press as the filled count. The axis combo handlers clear stale limits, convert the remaining
' limits into the current output units and record the choice in mXaxis/mYaxis. UpdateAxisQty
' copies that choice into mXAxisQuantity/mYAxisQuantity, which CheckDifferentQty later compares
' against the combos, so it only detects a change after UpdateAxisQty has run. After a run that
' yields points, the graph form is shown modeless.
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmPhaseEnvelope
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region 
	
	Public Property DifferentQty() As Boolean
		Get
			DifferentQty = mDifferentQty
		End Get
		Set(ByVal Value As Boolean)
			mDifferentQty = Value
		End Set
	End Property
	
	''' <summary>
	''' Reads the up-down value as text; an empty trimmed string gives 0, otherwise Val parses it.
	''' </summary>
	Public ReadOnly Property MAXPOINTS() As Integer
		Get
			Dim tMaxPoints As String
			
			tMaxPoints = Trim(NUpDnMaxPoints.Value.ToString)
			If Len(tMaxPoints) Then
				MAXPOINTS = Val(tMaxPoints)
			Else
				MAXPOINTS = 0
			End If
		End Get
	End Property
	
	Public WriteOnly Property Redisplay() As Boolean
		Set(ByVal Value As Boolean)
			cmdRedisplay.Enabled = Value
		End Set
	End Property
	
	Public ReadOnly Property YAxisQty() As String
		Get
			YAxisQty = mYaxis
		End Get
	End Property
	
	Public ReadOnly Property YMax() As String
		Get
			YMax = Trim(txtYMaxP.Text)
		End Get
	End Property
	
	Public ReadOnly Property YMin() As String
		Get
			YMin = Trim(txtYMinP.Text)
		End Get
	End Property
	
	Public ReadOnly Property XAxisQty() As String
		Get
			XAxisQty = mXaxis
		End Get
	End Property
	
	Public ReadOnly Property XMax() As String
		Get
			XMax = Trim(txtXMaxP.Text)
		End Get
	End Property
	
	Public ReadOnly Property XMin() As String
		Get
			XMin = Trim(txtXMinP.Text)
		End Get
	End Property
	
	''' <summary>
	''' Returns False only when both remembered quantities are non-empty, at least one differs from
	''' its combo text, and the user answers No. Empty remembered quantities, as before the first
	''' recorded plot, skip the prompt. Answering Yes sets mDifferentQty to True, which is not reset
	''' here.
	''' </summary>
	Public Function CheckDifferentQty() As Boolean
		Dim aQuantityChanges As Integer
		'   this function checks whether the previous calculations
		'   have been performed on the same quantities as the current
		'   calculations.  If not, the previous results must be
		'   cleared.
		If (Len(mXAxisQuantity) <> 0 And Len(mYAxisQuantity) <> 0) Then
			If (mXAxisQuantity <> cboXaxis.Text) Or (mYAxisQuantity <> cboYaxis.Text) Then
				' at least one of the quantities has been changed
				aQuantityChanges = MsgBox("At least one of the quantities has been changed. The previous plots will be lost. Do you want to continue", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question)
				If aQuantityChanges = MsgBoxResult.Yes Then
					mDifferentQty = True
				Else
					CheckDifferentQty = False
					Exit Function
				End If
			End If
		End If
		CheckDifferentQty = True
	End Function
	
	''' <summary>
	''' Finds the table from the "   T(" header up to the first "***" after it. The table goes to
	''' the parsing loop and the trailing text goes to the error check. When there is no header,
	''' parsing starts at the first character; when there is no "***", the whole trimmed output is
	''' the table.
	''' </summary>
	Public Sub DispPhaseEnvelopeOut(ByRef msg As String, ByRef sep As Integer)
		Dim tEndX As Integer
		Dim tBegY As Integer
		Dim tEndY As Integer
		Dim tRestOfLine As String
		Dim tBegX As Integer
		Dim farRight As Integer
		Dim sX As String
		Dim sY As String
		Dim tBegYlim As Integer
		Dim tEndYlim As Integer
		Dim tBegXlim As Integer
		Dim tEndXlim As Integer
		
		'*** Returns ctr_press numbers of pressures and temperatures ***
		'*** in phase envelope calculations in Xaxisdata() and Yaxisdata() ***
		newPoints = 0
		Dim tFullOut As String
		' obtain the output from previous execution
		tFullOut = GetNewMFOutput(True, True)
		tBegX = InStr(tFullOut, "   T(")
		If tBegX = 0 Then tBegX = 1
		farRight = InStr(tBegX, tFullOut, "***")
		If farRight = 0 Then farRight = Len(RTrim(tFullOut)) + 1
		tRestOfLine = Mid(tFullOut, farRight)
		tFullOut = Mid(tFullOut, tBegX, farRight - tBegX)
		Call DispOut(msg, sep, MFOutputText)
		
		'*** OBTAIN THE BEGIN-END LIMITS OF THE X AND Y VARIABLES ***
		Select Case cboXaxis.Text
			Case "Temperature"
				tBegXlim = 6
				tEndXlim = 18
			Case "Pressure"
				tBegXlim = 19
				tEndXlim = 30
			Case "Volume"
				tBegXlim = 32
				tEndXlim = 46
			Case "Enthalpy"
				tBegXlim = 48
				tEndXlim = 59
			Case "Entropy"
				tBegXlim = 61
				tEndXlim = 72
			Case "Internal Energy"
				tBegXlim = 74
				tEndXlim = 85
			Case Else
				' Other quantities are taken as component columns 10 characters wide starting at
				' 87; SelectedIndex 8 gives columns 107 to 116.
				tBegXlim = 87 + ((cboXaxis.SelectedIndex - 6) * 10)
				tEndXlim = 96 + ((cboXaxis.SelectedIndex - 6) * 10)
		End Select
		Select Case cboYaxis.Text
			Case "Temperature"
				tBegYlim = 6
				tEndYlim = 18
			Case "Pressure"
				tBegYlim = 19
				tEndYlim = 30
			Case "Volume"
				tBegYlim = 32
				tEndYlim = 46
			Case "Enthalpy"
				tBegYlim = 48
				tEndYlim = 59
			Case "Entropy"
				tBegYlim = 61
				tEndYlim = 72
			Case "Internal Energy"
				tBegYlim = 74
				tEndYlim = 85
			Case Else
				tBegYlim = 87 + ((cboYaxis.SelectedIndex - 6) * 10)
				tEndYlim = 96 + ((cboYaxis.SelectedIndex - 6) * 10)
		End Select
		
		'*** REMARK & PARAGRAPH & CODE TO BE USED FOR EXTENDED DIGITS ***
		tBegY = InStr(tFullOut, vbCrLf)
		' Drops the header line so that only data lines are scanned.
		tFullOut = Mid(tFullOut, tBegY + 2)
		' Capacity of the arrays; ctr_press may not pass this index.
		tEndX = UBound(grPHENVYaxisData)
		
		' Each pass handles one CRLF-terminated line, and tEndY becomes that line's length. A
		' final line without CRLF gives tBegY = 0, so it is not parsed and is consumed one
		' character per pass.
		Do While Len(tFullOut) > 0
			tBegY = InStr(tFullOut, vbCrLf)
			tEndY = tBegY - 1
			' Lines too short to reach the Y column are skipped. The Y field is clipped to the
			' line end, so a short last value is still read.
			If tEndY >= tBegYlim Then
				sX = Trim(Mid(tFullOut, tBegXlim, tEndXlim - tBegXlim + 1))
				If tEndY > tEndYlim Then tEndY = tEndYlim
				sY = Trim(Mid(tFullOut, tBegYlim, tEndY - tBegYlim + 1))
				If Len(sX) <> 0 And Len(sY) <> 0 Then
					ctr_press = ctr_press + 1
					newPoints = newPoints + 1
					' ctr_press continues from its previous value rather than restarting, so
					' points accumulate across calls until the caller resets it. On overflow it
					' steps back to the last stored index and leaves, skipping the error check
					' below.
					If ctr_press > tEndX Then
						MsgBox("Maximum limit of " & CStr(tEndX) & " points reached", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Multiflash")
						ctr_press = ctr_press - 1
						Exit Sub
					End If
					grPHENVXaxisData(ctr_press) = MF_CDbl(sX)
					grPHENVYaxisData(ctr_press) = MF_CDbl(sY)
					grPHENVSpecialPoint(ctr_press) = Nothing
					' The character in column 4 of the line marks a special point as "C" or "D";
					' any other character leaves the entry as Nothing.
					If (Mid(tFullOut, 4, 1) = "C") Then
						grPHENVSpecialPoint(ctr_press) = "C"
					ElseIf (Mid(tFullOut, 4, 1) = "D") Then 
						grPHENVSpecialPoint(ctr_press) = "D"
					End If
				End If
			End If
			tFullOut = Mid(tFullOut, tBegY + 2)
		Loop 
		
		' check if there was an error or warning in output file
		mIsError = False
		tBegY = InStr(tRestOfLine, "*** ERROR")
		If tBegY > 0 Then
			mIsError = True
		Else
			tBegY = InStr(tRestOfLine, "*** WARNING    -225")
			If tBegY > 0 Then
				mIsError = True
			End If
			' Multiflash Version 1.6 added this condition to display the warning of a
			' thermal shock in a liquid phase when transfering heat between liquid phases
			' on flash.
			tBegY = InStr(tRestOfLine, "*** WARNING  -20131")
			If tBegY > 0 Then
				mIsError = True
			End If
		End If
		If mIsError Then
			'Display New Error Message
			tBegY = InStr(tRestOfLine, "T(")
			If tBegY <> 0 Then
				tFullOut = Mid(tRestOfLine, 1, tBegY - 1)
			Else
				tFullOut = tRestOfLine
			End If
			Call DispOut(Nothing, 0, tFullOut)
		End If
	End Sub
	
	''' <summary>
	''' ButtonPressed 1 builds a fixed-phase label, e.g. phase "GAS", basis index 1 and fraction 0.5
	''' give "GAS = 0.5 mass". ButtonPressed 2 gives "V/L=0". Any other value leaves Label
	''' unchanged.
	''' </summary>
	Public Sub PlotLabel(ByRef Label As String)
		If ButtonPressed = 1 Then
			Label = cboPhases.Text
			Select Case cboBasis.SelectedIndex
				Case 0 ' mol fraction
					Label = Label & " = " & txtFPFrac.Text & " mol"
				Case 1 'wt fraction
					Label = Label & " = " & txtFPFrac.Text & " mass"
				Case 2 'vol. fraction
					Label = Label & " = " & txtFPFrac.Text & " vol"
				Case 3 'nucleation
					Label = Label & " nucleation"
				Case 4 'H
					' Property bases replace the phase name instead of appending to it.
					Label = " H = " & txtFPFrac.Text & " " & OutUnit(5)
				Case 5 'S
					Label = " S = " & txtFPFrac.Text & " " & OutUnit(6)
				Case 6 'V (not sure if the Vbasis is set for this case ...)
					Label = " V = " & txtFPFrac.Text & " " & OutUnit(4)
				Case 7 'U
					Label = " U = " & txtFPFrac.Text & " " & OutUnit(5)
				Case Else
					Label = Label & " ?"
			End Select
		ElseIf ButtonPressed = 2 Then 
			Label = "V/L=0"
		End If
	End Sub
	
	''' <summary>
	''' Both the min and the max values are converted from the unit shown in aMinUnit. This is
	''' consistent because both unit labels are set to the same text at the end. Empty limits and
	''' "*" are left untouched.
	''' </summary>
	Public Sub SetQuantityUnits(ByRef aQuantity As String, ByRef aMinUnit As System.Windows.Forms.Label, ByRef aMaxUnit As System.Windows.Forms.Label, ByRef aMinValue As System.Windows.Forms.TextBox, ByRef aMaxValue As System.Windows.Forms.TextBox)
		Dim units As String
		Dim tMinUnit As String
		tMinUnit = Trim(aMinUnit.Text)
		Dim tMinValue As String
		tMinValue = Trim(aMinValue.Text)
		Dim tMaxValue As String
		tMaxValue = Trim(aMaxValue.Text)
		
		Select Case aQuantity
			Case "Temperature"
				If (Len(tMinValue) <> 0 And tMinValue <> "*") Then
					Call UnT(tMinUnit, OutUnit(2), tMinValue, 0)
					aMinValue.Text = MF_CStr(Trim(tMinValue))
				End If
				If (Len(tMaxValue) <> 0 And tMaxValue <> "*") Then
					Call UnT(tMinUnit, OutUnit(2), tMaxValue, 0)
					aMaxValue.Text = MF_CStr(Trim(tMaxValue))
				End If
				units = OutUnit(2)
			Case "Pressure"
				If (Len(tMinValue) <> 0 And tMinValue <> "*") Then
					Call UnP(tMinUnit, OutUnit(3), tMinValue, 0)
					aMinValue.Text = MF_CStr(Trim(tMinValue))
				End If
				If (Len(tMaxValue) <> 0 And tMaxValue <> "*") Then
					Call UnP(tMinUnit, OutUnit(3), tMaxValue, 0)
					aMaxValue.Text = MF_CStr(Trim(tMaxValue))
				End If
				units = OutUnit(3)
			Case "Volume"
				If (Len(tMinValue) <> 0 And tMinValue <> "*") Then
					Call UnVol(tMinUnit, OutUnit(4), tMinValue, 0)
					aMinValue.Text = MF_CStr(Trim(tMinValue))
				End If
				If (Len(tMaxValue) <> 0 And tMaxValue <> "*") Then
					Call UnVol(tMinUnit, OutUnit(4), tMaxValue, 0)
					aMaxValue.Text = MF_CStr(Trim(tMaxValue))
				End If
				units = OutUnit(4)
			Case "Enthalpy"
				If (Len(tMinValue) <> 0 And tMinValue <> "*") Then
					Call UnH(tMinUnit, OutUnit(5), tMinValue, 0)
					aMinValue.Text = MF_CStr(Trim(tMinValue))
				End If
				If (Len(tMaxValue) <> 0 And tMaxValue <> "*") Then
					Call UnH(tMinUnit, OutUnit(5), tMaxValue, 0)
					aMaxValue.Text = MF_CStr(Trim(tMaxValue))
				End If
				units = OutUnit(5)
			' Internal energy shares the enthalpy conversion and unit, OutUnit(5).
			Case "Internal Energy"
				If (Len(tMinValue) <> 0 And tMinValue <> "*") Then
					Call UnH(tMinUnit, OutUnit(5), tMinValue, 0)
					aMinValue.Text = MF_CStr(Trim(tMinValue))
				End If
				If (Len(tMaxValue) <> 0 And tMaxValue <> "*") Then
					Call UnH(tMinUnit, OutUnit(5), tMaxValue, 0)
					aMaxValue.Text = MF_CStr(Trim(tMaxValue))
				End If
				units = OutUnit(5)
			Case "Entropy"
				If (Len(tMinValue) <> 0 And tMinValue <> "*") Then
					Call UnS(tMinUnit, OutUnit(6), tMinValue, 0)
					aMinValue.Text = MF_CStr(Trim(tMinValue))
				End If
				If (Len(tMaxValue) <> 0 And tMaxValue <> "*") Then
					Call UnS(tMinUnit, OutUnit(6), tMaxValue, 0)
					aMaxValue.Text = MF_CStr(Trim(tMaxValue))
				End If
				units = OutUnit(6)
			' Any other quantity is treated as a composition: its values are not converted and
			' both labels read "mole fraction".
			Case Else
				units = "mole fraction"
		End Select
		aMinUnit.Text = units
		aMaxUnit.Text = units
	End Sub
	
	''' <summary>
	''' Must run after a successful plot for CheckDifferentQty to compare against the plotted axes.
	''' </summary>
	Public Sub UpdateAxisQty()
		mXAxisQuantity = mXaxis
		mYAxisQuantity = mYaxis
	End Sub
	
	''' <summary>
	''' Restores the controls from stored state. The basis index is mFPFFBasis - 1, mirroring the +1
	''' in the basis handler, which setting SelectedIndex can trigger.
	''' </summary>
	Private Sub UpdateDisplay()
		Call UpdatePDComboBox(cboPhases, mFixedPhaseName)
		cboBasis.SelectedIndex = mFPFFBasis - 1
		optSolnType(mFPFFSolutionType).Checked = True
		txtFPFrac.Text = mFixedPhaseFraction
	End Sub
	
	Private Sub cboBasis_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBasis.SelectedIndexChanged
		Dim tHelgeson As Boolean
		Dim tI As Integer
		Dim fractionEnabled As Boolean
		
		' Basis values are 1-based. Values 1 to 4 are phase-fraction bases, and 4 (nucleation)
		' takes no fraction value, so the fraction and solution-type controls are disabled for it.
		mFPFFBasis = cboBasis.SelectedIndex + 1
		tHelgeson = (mFPFFBasis = 4)
		If (mFPFFBasis >= 1 And mFPFFBasis <= 4) Then
			lblSelFrac.Text = "Enter phase fraction (0 to 1)"
			lblPhenvUnits.Text = vbNullString
			cboPhases.Enabled = True
			lblSelPD.Enabled = True
			fractionEnabled = Not tHelgeson
			txtFPFrac.Enabled = fractionEnabled
			lblSelFrac.Enabled = fractionEnabled
			fraTypeOfSoln.Enabled = fractionEnabled
			For tI = optSolnType.LBound To optSolnType.UBound
				optSolnType(tI).Enabled = fractionEnabled
			Next 
		Else
			' Bases 5 to 8 ask for a property value in the gCondUnit unit. The fixed phase and
			' solution type do not apply to them, so those controls are disabled.
			If mFPFFBasis = 5 Then
				lblSelFrac.Text = "Enter the value of enthalpy"
				lblPhenvUnits.Text = gCondUnit(3)
			ElseIf mFPFFBasis = 6 Then 
				lblSelFrac.Text = "Enter the value of entropy"
				lblPhenvUnits.Text = gCondUnit(4)
			ElseIf mFPFFBasis = 7 Then 
				lblSelFrac.Text = "Enter the value of volume"
				lblPhenvUnits.Text = gCondUnit(2)
			ElseIf mFPFFBasis = 8 Then 
				lblSelFrac.Text = "Enter the value of int. energy"
				lblPhenvUnits.Text = gCondUnit(3)
				' for the basis of energy, the enthalpy unit is used (kJ/kmol) where the flag is used
				' by the function to not associate the units with the mass.
			End If
			txtFPFrac.Enabled = True
			lblSelFrac.Enabled = True
			lblSelPD.Enabled = False
			cboPhases.Enabled = False
			fraTypeOfSoln.Enabled = False
			For tI = optSolnType.LBound To optSolnType.UBound
				optSolnType(tI).Enabled = False
			Next 
		End If
	End Sub
	
	Private Sub cboPhases_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPhases.SelectedIndexChanged
		mFixedPhaseName = Trim(cboPhases.Text)
	End Sub
	
	Private Sub cboXaxis_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboXaxis.SelectedIndexChanged
		' StrComp is nonzero when the texts differ, ignoring case. Only a genuinely new quantity
		' clears the limits; reselecting the same one keeps them and converts them to the current
		' units. mXaxis is updated afterwards so that the comparison sees the previous choice.
		If StrComp(mXaxis, cboXaxis.Text, CompareMethod.Text) Then
			txtXMinP.Text = vbNullString
			txtXMaxP.Text = vbNullString
		End If
		Call SetQuantityUnits(cboXaxis.Text, lblXMinPUnit, lblXMaxPUnit, txtXMinP, txtXMaxP)
		mXaxis = cboXaxis.Text
	End Sub
	
	Private Sub cboYaxis_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboYaxis.SelectedIndexChanged
		If StrComp(mYaxis, cboYaxis.Text, CompareMethod.Text) Then
			txtYMinP.Text = vbNullString
			txtYMaxP.Text = vbNullString
		End If
		Call SetQuantityUnits(cboYaxis.Text, lblYMinPUnit, lblYMaxPUnit, txtYMinP, txtYMaxP)
		mYaxis = cboYaxis.Text
	End Sub
	
	Private Sub cmdAutoPlot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAutoPlot.Click
		Dim aCommand As String
		Dim aNumCmdLines As Integer
		Dim aCommandLine As Integer
		Dim aCopy As Double
		
		' A maximum below 1 is replaced by 100 before the command is built.
		If NUpDnMaxPoints.Value < 1 Then NUpDnMaxPoints.Value = 100
		mTxtPminC = Trim(txtPminC.Text)
		' An empty limit becomes "*" in the command. A given limit is parsed and re-emitted with
		' Str, which always writes "." as the decimal separator.
		If Len(mTxtPminC) = 0 Then
			mTxtPminC = "*"
		Else
			aCopy = MF_CDbl(mTxtPminC)
			mTxtPminC = Str(aCopy)
		End If
		mTxtPmaxC = Trim(txtPmaxC.Text)
		If Len(mTxtPmaxC) = 0 Then
			mTxtPmaxC = "*"
		Else
			aCopy = MF_CDbl(mTxtPmaxC)
			mTxtPmaxC = Str(aCopy)
		End If
		mTxtTminC = Trim(txtTminC.Text)
		If Len(mTxtTminC) = 0 Then
			mTxtTminC = "*"
		Else
			aCopy = MF_CDbl(mTxtTminC)
			mTxtTminC = Str(aCopy)
		End If
		mTxtTmaxC = Trim(txtTmaxC.Text)
		If Len(mTxtTmaxC) = 0 Then
			mTxtTmaxC = "*"
		Else
			aCopy = MF_CDbl(mTxtTmaxC)
			mTxtTmaxC = Str(aCopy)
		End If
		
		If txtFPFrac.Text = vbNullString Then txtFPFrac.Text = "0"
		aCommand = "set phenv maxpoints " & NUpDnMaxPoints.Value.ToString & " tmax " & mTxtTmaxC & " tmin " & mTxtTminC & " pmax " & mTxtPmaxC & " pmin " & mTxtPminC & ";"
		Call MFCmdIn(aCommand, aNumCmdLines, aCommandLine)
		' A nonzero aNumCmdLines is treated as a rejected command: the output is shown and the
		' routine leaves before the arrays or the counter are touched.
		If aNumCmdLines Then
			MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.ApplicationModal + MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		Else
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
			mIsError = False
			ctr_press = 0
		End If
		' Resizing discards earlier points and ctr_press is already 0, so this run fills the
		' arrays from index 1.
		ReDim grPHENVXaxisData(mMAXPOINTS)
		ReDim grPHENVYaxisData(mMAXPOINTS)
		ReDim grPHENVSpecialPoint(mMAXPOINTS)
		aCommand = "phenv auto;"
		Call MFCmdIn(aCommand, aNumCmdLines, aCommandLine)
		Call DispPhaseEnvelopeOut("Phase envelope output: ", 1)
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Me.Cursor = System.Windows.Forms.Cursors.Default
		' The graph opens only if points were parsed and the axis check passes. ButtonPressed = 2
		' makes PlotLabel produce "V/L=0".
		If ctr_press > 0 Then
			If Not CheckDifferentQty() Then Exit Sub
			ButtonPressed = 2
			cmdRedisplay.Enabled = True
			VB6.ShowForm(frmPhEnvGraph, VB6.FormShowConstants.Modeless, Me.ParentForm)
			frmPhEnvGraph.FormActivate_Routine()
			Me.FormActivate_Routine()
		End If
	End Sub
	
	''' <summary>
	''' Hides the form rather than closing it. Clearing the remembered axes, when that option is
	''' set, makes the next axis selection count as a new quantity.
	''' </summary>
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		UpdateInputDisplayStr()
		mFormActivateExec = False
		If ClearOptionSelected Then
			mXaxis = vbNullString
			mYaxis = vbNullString
		End If
		Call HideForm(Me)
		If frmMFWin.Visible Then frmMFWin.Activate()
	End Sub
	End Class
