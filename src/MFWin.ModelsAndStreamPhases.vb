' Validates user input and queries a text-command engine about the current model set, stream type,
' databanks and phases. Each query sends a "show ..." command through MFCmdIn and then reads the
' reply with GetNewMFOutput, so the two calls must come in that order. Replies are parsed either
' at fixed columns or by searching for labels and CRLF line ends. MFGetDBanks and
' GetLiqFugacityModels fill module-level globals instead of returning values.
' AddPhaseToCurrStreamType reads the active stream type's definition, rebuilds its component and
' phase descriptor lists as a new command with an extra phase, and sends it back.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Module MFWin
	
	
	''' <summary>
	''' Ok starts True and becomes False only after a message box. Basis 4 and empty text are
	''' accepted without checks. Bases up to 3 must lie in 0..1 inclusive, and basis 7 must not be
	''' negative. Any other basis only has to be numeric. For example, "1.2" with basis 2 gives Ok =
	''' False.
	''' </summary>
	Public Sub CheckFixedPhaseFraction(ByRef aFixedValue As String, ByRef aBasis As Integer, ByRef Ok As Boolean)
		' Check value of fixed phase fractions
		' Written: 16 Mar 2007
		
		Dim PFract As Double
		Dim aStr As String
		
		Ok = True
		' Basis 4 is checked before the numeric test, so even non-numeric text passes.
		If aBasis = 4 Then Exit Sub
		aStr = Trim(aFixedValue)
		If Len(aStr) = 0 Then Exit Sub
		If IsNumeric(aStr) = False Then
			MsgBox("Not a valid number", MsgBoxStyle.Exclamation, MULTIFLASH)
			Ok = False
			Exit Sub
		End If
		If aBasis <= 3 Then
			PFract = MF_CDbl(aStr)
			If PFract < 0.0# Or PFract > 1.0# Then
				MsgBox("Phase fraction must be between 0 and 1", MsgBoxStyle.Exclamation, MULTIFLASH)
				Ok = False
			End If
		ElseIf aBasis = 7 Then 
			PFract = MF_CDbl(aStr)
			' Zero passes here; only values below zero are rejected.
			If PFract < 0.0# Then
				MsgBox("The value of volume must be positive", MsgBoxStyle.Exclamation, MULTIFLASH)
				Ok = False
			End If
		End If
	End Sub
	
	''' <summary>
	''' Reads only the first line of the "show type 16;" reply. Columns 1-3 hold the serial number
	''' and the name starts at column 5. A false result leaves SerNo at 0 and Name as Nothing.
	''' </summary>
	Public Function SaltComponentExists(ByRef SerNo As Integer, ByRef Name As String) As Boolean
		' Determins whether a component exists in the current stream type
		'Written: 15 July 03
		
		Dim Posn As Integer
		Dim cmd As String
		Dim status As eMFStatus
		Dim ErrNo As Integer
        Dim MFOutput As String

        ' The outputs are reset first so that every failure path returns them cleared.
        SerNo = 0
        Name = Nothing

        cmd = "show type 16;"
        MFCmdIn(cmd, ErrNo, status)
        If ErrNo Then
            SaltComponentExists = False
        Else
            Dim serialText As String
            MFOutput = GetNewMFOutput(False, True)
            Posn = InStr(MFOutput, vbCr)
            ' The first CR must sit past column 55, so a shorter first line counts as no component
            ' even when it holds a serial number.
            If Posn > 55 Then
                serialText = Trim(Mid(MFOutput, 1, 3))
                If Trim(serialText) <> vbNullString Then
                    ' CShort throws if the three columns hold non-blank, non-numeric text.
                    SerNo = CShort(serialText)
                    Name = Trim(Mid(MFOutput, 5, MAXPTS))
                    SaltComponentExists = True
                Else
                    SaltComponentExists = False
                End If
            Else
                SaltComponentExists = False
            End If
        End If

    End Function
	
	'Tells whether the current stream has any Thermo hydrate models, Electrolytes & Associating
	' model etc.
	' Returns the corresponding model code according to the following list-:
	'   Hydrate and RKS, no Electrolyte            1
	'   Hydrate and Associating, no Electrolyte    2
	'   Hydrate, RKS and Electrolyte               3
	'   Hydrate, Associating and Electrolyte       4
	'   Electrolyte                                5
	'   Associating                                6
	'   RKS                                        7
	'   Peng-Robinson                              8
	'   No models                                 -1
	'   Any other combination                      0
	Public Function ModelExists() As Integer
		
		
		' Reads the model count and model names from "show models;". GetModelEntries then fetches
		' each model's type keyword, which sets the flags that the ordered If chain below turns
		' into a code.
		Dim I As Integer
		Dim model As String
		Dim cmd As String
		Dim count As Integer
		Dim ErrNo As Integer
		Dim Posn As Integer
		Dim Posn2 As Integer
		Dim ModelStrEndPosn As Integer
		Dim NoOfModels As Integer
		Dim S As String
		
		
		Dim status As eMFStatus
		
		
		Dim Hydrate As Boolean
		Dim Assoc As Boolean
		Dim Electrolyte As Boolean
		Dim RKS As Boolean
		Dim PengRobinson As Boolean
		Dim modelSet As Integer
		Dim ModelsInfo() As ModelEntry
		Dim modelArray() As String
		Dim MFOutput As String
		
		
		Assoc = False
		Electrolyte = False
		Hydrate = False
		RKS = False
		PengRobinson = False
		
		modelSet = -1
		
		cmd = "show models;"
		MFCmdIn(cmd, 0, status)
		MFOutput = GetNewMFOutput(True, True)
		' If the Mfoutput has a model then the following should be the string
		' "NO. OF MODELS        =     0"
		Posn = InStr(MFOutput, "NO. OF MODELS        =")
		' Without this label, NoOfModels stays 0, both arrays get only element 0, both loops are
		' skipped and the result is -1.
		If Posn > 0 Then
			ModelStrEndPosn = Posn + Len("NO. OF MODELS        =")
			Posn2 = InStr(ModelStrEndPosn, MFOutput, vbCrLf)
			' The count is the text between the label and the next CRLF. The output is then cut
			' past that line so that the name search starts on the model list.
			NoOfModels = CInt(Trim(Mid(MFOutput, ModelStrEndPosn, Posn2 - ModelStrEndPosn)))
			MFOutput = Mid(MFOutput, Posn2 + 2)
		End If
		' is this automatically initialized to zero??
		ReDim modelArray(NoOfModels)
		ReDim ModelsInfo(NoOfModels)
		' this loop is for setting the model names
		' Strings would appear like
		' #1:   CHIEN-NULL
		'
		' #2:   PU
		For I = 1 To NoOfModels
			' Finds the first occurrence of the index digits and keeps the rest of that line. The
			' output is cut after each line so the next index is searched for only in later text.
			Posn = InStr(MFOutput, CStr(I))
			If Posn > 0 Then
				ModelStrEndPosn = Posn + Len(CStr(I))
				Posn2 = InStr(ModelStrEndPosn, MFOutput, vbCrLf)
				modelArray(I) = Trim(Mid(MFOutput, ModelStrEndPosn, Posn2 - ModelStrEndPosn))
				MFOutput = Mid(MFOutput, Posn2 + 2)
			End If
		Next 
		
		' this function has the algorithm to separately get the entry name & entry value
		' associated with model entries
		Call GetModelEntries(NoOfModels, modelArray, ModelsInfo)
		
		' Only ModelsInfo(I).Model is used, so a repeated model type just sets the same flag
		' again.
		For I = 1 To NoOfModels
			model = ModelsInfo(I).Model
			Select Case model
				Case "HYDRATE"
					Hydrate = True
				Case "ASSOC"
					Assoc = True
				Case "LRELECTROLYTE"
					Electrolyte = True
				Case "RKSA", "RKS"
                    RKS = True
                Case "PRA", "PR"
                    PengRobinson = True
			End Select
		Next I
		
		' The order of the tests sets the priority. Hydrate with both RKS and Assoc and no
		' electrolyte gives 1. Hydrate with only an electrolyte gives 5. Hydrate alone reaches the
		' final Else and gives 0.
		If Hydrate = True And RKS = True And Electrolyte = False Then
			modelSet = 1
		ElseIf Hydrate = True And Assoc = True And Electrolyte = False Then 
			modelSet = 2
		ElseIf Hydrate = True And RKS = True And Electrolyte = True Then 
			modelSet = 3
		ElseIf Hydrate = True And Assoc = True And Electrolyte = True Then 
			modelSet = 4
		ElseIf Electrolyte = True Then 
			modelSet = 5
		ElseIf Assoc = True Then 
			modelSet = 6
		ElseIf RKS = True Then 
			modelSet = 7
        ElseIf PengRobinson = True Then
            modelSet = 8
        ElseIf NoOfModels = 0 Then
            modelSet = -1
        Else
            modelSet = 0
		End If
		' This should take care of other combinations of models
		
		ModelExists = modelSet
		
	End Function
	Public Sub GetModelEntries(ByVal mNoOfModels As Integer, ByRef mModelNames() As String, ByRef ModelsInfo() As ModelEntry)
		Dim I, J, Posn As Integer
		Dim cmd As String
		Dim status As eMFStatus
		Dim MFOutput As String
		Dim Temp As Integer
		Dim Entry As String
		Dim EqPosn, Count As Integer
		Dim stLen As String
		
		
		For I = 1 To mNoOfModels
			cmd = "show models """ & mModelNames(I) & """;"
			MFCmdIn(cmd, 0, status)
			MFOutput = GetNewMFOutput(True, True)
			Posn = 0
			While VB.Len(MFOutput) > 0
				EqPosn = InStr(MFOutput, vbCrLf)
				If EqPosn > 0 Then
					Entry = Trim(Mid(MFOutput, 1, EqPosn - 1))
					' Only the first colon splits the line, so a value may itself contain colons.
					Temp = InStr(Entry, ":")
					If Temp > 0 Then
						stLen = Trim(Mid(Entry, 1, Temp - 1))
						If stLen = "MODEL" Then
							ModelsInfo(I).Model = Trim(Mid(Entry, Temp + 1))
						ElseIf stLen <> "MODEL IDENTIFIER" Then 
							Posn = Posn + 1
							' Both arrays grow by one per entry with Preserve, and index 0 stays
							' unused.
							ReDim Preserve ModelsInfo(I).Entry(Posn)
							ReDim Preserve ModelsInfo(I).value(Posn)
							ModelsInfo(I).Entry(Posn) = stLen
							ModelsInfo(I).value(Posn) = Trim(Mid(Entry, Temp + 1))
						End If
					End If
					
					
					' The Trim also strips the leading spaces of the next line before it is
					' parsed.
					MFOutput = Trim(Mid(MFOutput, EqPosn + 2))
				End If
			End While
			ModelsInfo(I).Entries = Posn
		Next 
	End Sub
	
	'''''''''''''''''''''''''''tells whether various items,components etc are contained in the current stream type
	
	Public Function FormulaExists(ByRef Formula As String, ByRef SerNo As Integer, ByRef Name As String) As Boolean
        ' Determins whether a component exists in the current stream type
        'Written: 15 July 03

        Dim Posn As Integer
        Dim cmd As String
        Dim status As eMFStatus
        Dim ErrNo As Integer
        Dim MFOutput As String

        ' Works like SaltComponentExists but with the formula in quotes. Here the first CR must
        ' lie past column 56 and the name starts at column 6.
        SerNo = 0
        Name = Nothing

        cmd = "show formula """ & Formula & """;"
        MFCmdIn(cmd, ErrNo, status)
        If ErrNo Then
            FormulaExists = False
        Else
            Dim serialText As String
            MFOutput = GetNewMFOutput(True, True)
            Posn = InStr(MFOutput, vbCr)
            If Posn > 56 Then
                serialText = Trim(Mid(MFOutput, 1, 3))
                If Trim(serialText) <> vbNullString Then
                    SerNo = CShort(serialText)
                    Name = Trim(Mid(MFOutput, 6, MAXPTS))
                    FormulaExists = True
                Else
                    FormulaExists = False
                End If
            Else
                FormulaExists = False
            End If
        End If
    End Function
	
	''' <summary>
	''' Fills the globals DataSourceFluid and DataSourceCondensed from two show commands. Each is
	''' reset to Nothing first and stays Nothing when its label is absent or nothing follows it on
	''' that line.
	''' </summary>
	Sub MFGetDBanks()
		'DESCRIPTION:   Gets databank types for puredata, cpuredata
		
		DataSourceFluid = Nothing
		Dim Posn, EndPosn, Length, ErrNo As Integer
		Dim command As String
		Dim status As eMFStatus
		Dim MFOutput As String
		
		command = "show puredata;"
		MFCmdIn(command, ErrNo, status)
		MFOutput = GetNewMFOutput(False, True)
		Posn = InStr(MFOutput, "PURE FLUID DATA TYPE")
		If Posn > 0 Then
			' "PURE FLUID DATA TYPE" has 20 characters, so adding 21 skips the label plus one
			' character.
			Posn = Posn + 21
			EndPosn = InStr(Posn, MFOutput, vbCr)
			Length = EndPosn - Posn
			' If no CR follows, EndPosn is 0, the length is negative and the value is left unset.
			If Length > 0 Then
				DataSourceFluid = Trim(Mid(MFOutput, Posn, Length))
			End If
		End If
		
		DataSourceCondensed = Nothing
		command = "show cpuredata;"
		MFCmdIn(command, ErrNo, status)
		MFOutput = GetNewMFOutput(False, True)
		Posn = InStr(MFOutput, "CONDENSED DATA TYPE")
		If Posn > 0 Then
			' "CONDENSED DATA TYPE" has 19 characters, so adding 21 skips the label plus two
			' characters.
			Posn = Posn + 21
			EndPosn = InStr(Posn, MFOutput, vbCr)
			Length = EndPosn - Posn
			If Length > 0 Then
				DataSourceCondensed = Trim(Mid(MFOutput, Posn, Length))
			End If
		End If
	End Sub
	
	'Gets different Fugacity types available
	Public Sub GetLiqFugacityModels()
		Dim I, J, K As Integer
		Dim pnt As Boolean
		' Get the number of Pure Deltas
		Call MFGetPDsEx()
		
		' Builds a list of distinct fugacity model names from the LIQUID phase descriptors that
		' MFGetPDsEx has just refreshed, kept in order of first appearance. For example, liquid
		' PDs with fugacity names A, B, A give A, B and a count of 2. Only the first 20 slots are
		' cleared.
		gNLiqFugModel = 0
		For I = 1 To 20
			gLiqFugacityModel(I) = vbNullString
		Next I
		
		For I = 1 To gNPD
			If gPDPhaseType(I) = "LIQUID" Then
				pnt = False
				For J = 1 To gNLiqFugModel
					If gPDFugModName(I) = gLiqFugacityModel(J) Then
						pnt = True
						Exit For
					End If
				Next J
				If Not pnt Then
					gNLiqFugModel = gNLiqFugModel + 1
					gLiqFugacityModel(gNLiqFugModel) = gPDFugModName(I)
				End If
			End If
		Next I
	End Sub
	
	''' <summary>
	''' On error, the reply text is shown and ActiveStrType is left unchanged. Otherwise it receives
	''' the first line of the reply.
	''' </summary>
	Public Function GetActiveStreamType(ByRef ActiveStrType As String) As Boolean
		' Get active stream type
        ' Written: 25 Jan 2007

        Dim cmd As String
        Dim status As eMFStatus
        Dim ErrNo As Integer
		Dim Posn As Integer
        Dim MFOutput As String
		
		cmd = "show setstreamtype;"
		MFCmdIn(cmd, ErrNo, status)
		MFOutput = GetNewMFOutput(False, True)
		If ErrNo Then
			MsgBox(Trim(MFOutput), MsgBoxStyle.Exclamation, MULTIFLASH)
			GetActiveStreamType = False
		Else
			Posn = InStr(MFOutput, vbCrLf)
			ActiveStrType = Trim(Mid(MFOutput, 1, Posn - 1))
			GetActiveStreamType = True
		End If
		
	End Function
	
        'Check active stream type to find the corresponding component name
	Public Sub FindNameInCurrStreamType(ByRef CCompAlias As String, ByRef CCompName As String)
        ' Maps a component alias to its component name by parsing the "show streamtype" reply for
        ' the active stream type. CCompName stays " " when the stream type can't be read or
        ' nothing matches. If the component block has no ALIAS at all, the input is returned
        ' unchanged.
        Dim cmd, MFOutput, CStreamTypeName As String
		Dim CompStr(MAXCOMPS) As String
		Dim AliasStr(MAXCOMPS) As String
        Dim StartPosn, Posn, Length, EndPosn, Posn1 As Integer
		Dim EndPosn1, Sno As Integer
		Dim count, ErrNo As Integer
		Dim ComLength As Integer
        Dim status As eMFStatus
        Dim temp As String
		
		CCompName = " "
		
		For count = 1 To MAXCOMPS
			CompStr(count) = " "
			AliasStr(count) = " "
		Next count
		
		temp = ""
        CStreamTypeName = ""
        If Not GetActiveStreamType(CStreamTypeName) Then
            Exit Sub
        End If

        cmd = "show streamtype """ & CStreamTypeName & """;"
        MFCmdIn(cmd, ErrNo, status)
        If ErrNo Then Exit Sub

        MFOutput = GetNewMFOutput(True, True)
        Posn = InStr(MFOutput, "COMPONENTS:")
        Posn1 = InStr(MFOutput, "INCLUDES ALL COMPONENTS")
        EndPosn = InStr(MFOutput, "PHASE DESCRIPTORS:")
        EndPosn1 = InStr(MFOutput, "INCLUDES ALL PDS")
        StartPosn = 0
        Length = 0
        If Posn > 0 And EndPosn <> 0 Then
            ' The extra 2 skips the line end after the label, and the block ends where "PHASE
            ' DESCRIPTORS:" begins.
            StartPosn = Posn + 2 + Len("COMPONENTS:")
            Length = EndPosn - StartPosn
            temp = Trim(Mid(MFOutput, StartPosn, Length))
            ComLength = Length
        ElseIf Posn1 > 0 And EndPosn <> 0 Then 
			' When all components are included there is no list, and with no ALIAS present the
			' alias is returned unchanged.
			temp = "  "
			ComLength = 1
		End If
		Posn = InStr(temp, "ALIAS")
		If Posn = 0 Then
			CCompName = CCompAlias
			Exit Sub
		End If
		Sno = 0
		count = 0
		While ComLength > 1
            If count >= MAXCOMPS Then Exit While
            If Trim(temp) = vbNullString Then Exit While
            Posn1 = InStr(temp, vbCr)
            Posn = InStr(temp, "ALIAS")
            count = count + 1
            Sno = count
            ' An ALIAS beyond the first CR means the current line is a component name. If ALIAS
            ' also lies before the next CR, two lines are consumed. For example, "METHANE"
            ' followed by " ALIAS C1" gives CompStr METHANE and AliasStr C1.
            If Posn > Posn1 Then
                CompStr(count) = Trim(Mid(temp, 1, Posn1 - 1))
                EndPosn = InStr(Posn1 + 2, temp, vbCr)
                If Posn < EndPosn Then
                    ' The length removes "ALIAS" and the one character after it, leaving the text
                    ' up to the CR.
                    AliasStr(count) = Trim(Mid(temp, Posn + Len("ALIAS") + 1, EndPosn - Posn - 1 - Len("ALIAS")))
                    ' ComLength is reduced in step with the text cut from temp, and the loop stops
                    ' once it falls to 1 or less.
                    temp = Trim(Mid(temp, EndPosn + 2, ComLength - EndPosn - 1))
                    ComLength = ComLength - EndPosn - 1
                Else
                    AliasStr(count) = " "
                    temp = Trim(Mid(temp, Posn1 + 2, ComLength - Posn1 - 1))
                    ComLength = ComLength - Posn1 - 1
                End If
            ElseIf Posn = 0 And Posn1 > 0 Then 
				AliasStr(count) = " "
				CompStr(count) = Trim(Mid(temp, 1, Posn1 - 1))
				temp = Trim(Mid(temp, Posn1 + 2, ComLength - -(Posn1) - 2))
				ComLength = ComLength - Posn1 - 1
			Else
				AliasStr(count) = " "
				CompStr(count) = " "
			End If
		End While
		
		' A matching alias wins. A component without an alias matches when its own name equals the
		' input.
		For count = 1 To MAXCOMPS
			If AliasStr(count) <> " " And AliasStr(count) = CCompAlias Then
				CCompName = CompStr(count)
				Exit For
			ElseIf AliasStr(count) = " " And CompStr(count) = CCompAlias Then 
				CCompName = CCompAlias
				Exit For
			End If
		Next count
    End Sub
	
	'Add phase to current stream type
	' Written: 25 Jan 2007
	
	Public Sub AddPhaseToCurrStreamType(ByRef AddPhase As String)
        ' Adds the phase descriptor AddPhase to the active stream type. It parses the current
        ' component list (as in FindNameInCurrStreamType) and PD list, rebuilds the full
        ' streamtype command with the new phase appended, resends it, and then re-selects the
        ' stream type.
        Dim cmd, MFOutput, CStreamTypeName As String
        Dim status As eMFStatus
        Dim CStreamType As String
        Dim CompStr(MAXCOMPS) As String
        Dim AliasStr(MAXCOMPS) As String
		Dim StartPosn, Posn, Length, EndPosn, Posn1, EndPosn1 As Integer
		Dim Sno As Integer
		Dim count, ErrNo As Integer
		Dim Sno1, Posn2, Length1 As Integer
		Dim ComLength, length2 As Integer
        Dim PDStr(20) As String
        Dim PDAlias(20) As String
        Dim temp, temp1 As String
        Dim PhStr As String
        Dim ccCommands As String
		Dim count5 As Integer
        Dim Savecmd As String
		
		PhStr = AddPhase
		Sno = 0
		For count = 1 To MAXCOMPS
			CompStr(count) = " "
			AliasStr(count) = " "
		Next count
		
		For count = 1 To 20
			PDStr(count) = " "
			PDAlias(count) = " "
		Next count
		
		temp = ""
        CStreamTypeName = ""
        If Not GetActiveStreamType(CStreamTypeName) Then
            Exit Sub
        End If

        cmd = "show streamtype """ & CStreamTypeName & """;"
        MFCmdIn(cmd, ErrNo, status)
        If ErrNo Then Exit Sub

        MFOutput = GetNewMFOutput(True, True)
        ' This is a plain substring test over the whole reply, so text anywhere in it, such as in
        ' a component name, counts as present. Past this line Sno is always 0.
        Sno = InStr(MFOutput, PhStr)
        If Sno <> 0 Then Exit Sub
        Posn = InStr(MFOutput, "COMPONENTS:")
        Posn1 = InStr(MFOutput, "INCLUDES ALL COMPONENTS")
        EndPosn = InStr(MFOutput, "PHASE DESCRIPTORS:")
        EndPosn1 = InStr(MFOutput, "INCLUDES ALL PDS")
        StartPosn = 0
        Length = 0
        If Posn > 0 And EndPosn <> 0 Then
            StartPosn = Posn + 2 + Len("COMPONENTS:")
            Length = EndPosn - StartPosn
            temp = Trim(Mid(MFOutput, StartPosn, Length))
            ComLength = Length
        ElseIf Posn1 > 0 And EndPosn <> 0 Then 
			temp = "  "
			ComLength = 1
		End If
		
		If EndPosn <> 0 Then
			' The PD block starts two characters past its label and runs to the end of the output.
			Posn2 = EndPosn + 2 + Len("PHASE DESCRIPTORS:")
			Length1 = Len(MFOutput) - Posn2 + 1
			temp1 = Trim(Mid(MFOutput, Posn2, Length1))
			Sno1 = Length1
		Else
			temp1 = " "
			Sno1 = 1
		End If
		
		count = 0
		length2 = 0
		While ComLength > 1
            If count >= MAXCOMPS Then Exit While
            If Trim(temp) = vbNullString Then Exit While
            Posn = InStr(temp, vbCr)
            Posn2 = InStr(temp, "ALIAS")
            count = count + 1
            length2 = count
            If Posn2 > Posn Then
                CompStr(count) = Trim(Mid(temp, 1, Posn - 1))
                EndPosn = InStr(Posn + 2, temp, vbCr)
                If Posn2 < EndPosn Then
                    AliasStr(count) = Trim(Mid(temp, Posn2 + Len("ALIAS") + 1, EndPosn - Posn2 - 1 - Len("ALIAS")))
                    temp = Trim(Mid(temp, EndPosn + 2, ComLength - EndPosn - 1))
                    ComLength = ComLength - EndPosn - 1
                Else
                    AliasStr(count) = " "
                    temp = Trim(Mid(temp, Posn + 2, ComLength - Posn - 1))
                    ComLength = ComLength - Posn - 1
                End If
            ElseIf Posn2 = 0 And Posn > 0 Then 
				AliasStr(count) = " "
				CompStr(count) = Trim(Mid(temp, 1, Posn - 1))
				temp = Trim(Mid(temp, Posn + 2, ComLength - -(Posn) - 2))
				ComLength = ComLength - Posn - 1
			Else
				AliasStr(count) = " "
				CompStr(count) = " "
			End If
		End While
		
		count = 0
		' The PD block is parsed like the component block, with ALIAS lines, but it is capped at
		' 20 entries.
		While Sno1 > 1
            If count >= 20 Then Exit While
            If Trim(temp1) = vbNullString Then Exit While
            Posn = InStr(temp1, vbCr)
            Posn2 = InStr(temp1, "ALIAS")
            count = count + 1
            If Posn2 > Posn Then
                PDStr(count) = Trim(Mid(temp1, 1, Posn - 1))
                EndPosn = InStr(Posn + 2, temp1, vbCr)
                If Posn2 < EndPosn Then
                    PDAlias(count) = Trim(Mid(temp1, Posn2 + Len("ALIAS") + 1, EndPosn - Posn2 - 1 - Len("ALIAS")))
                    temp1 = Trim(Mid(temp1, EndPosn + 2, Sno1 - EndPosn - 1))
                    Sno1 = Sno1 - EndPosn - 1
                Else
                    PDAlias(count) = " "
                    temp1 = Trim(Mid(temp1, Posn + 2, Sno1 - Posn - 1))
                    Sno1 = Sno1 - Posn - 1
                End If
            ElseIf Posn2 = 0 And Posn > 1 Then 
				PDAlias(count) = " "
				PDStr(count) = Trim(Mid(temp1, 1, Posn - 1))
				temp1 = Trim(Mid(temp1, Posn + 2, Sno1 - Posn - 1))
				Sno1 = Sno1 - Posn - 1
			ElseIf Posn2 >= Posn Then 
				PDAlias(count) = " "
				PDStr(count) = " "
			End If
		End While
		' Each component is written as "name"&"alias", with " " as the alias when there is none.
		' For example, METHANE with alias C1 gives "METHANE"&"C1".
		cmd = "streamtype " & CStreamTypeName & " components "
		For count = 1 To MAXCOMPS
			If CompStr(count) <> " " Then
				cmd = cmd + """" + CompStr(count) + """" + "&" + """" + AliasStr(count) + """" + " "
			End If
		Next count
		' ccCommands keeps the components-only command so that it can be reused below.
		cmd = cmd + ";"
        ccCommands = cmd
		count5 = 0
		cmd = cmd + " PDs "
		For count = 1 To 20
			If PDStr(count) <> " " Then
				count5 = count5 + 1
				cmd = cmd + """" + PDStr(count) + """" + "&" + """" + PDAlias(count) + """" + " "
			End If
		Next count
        ' When no PDs were parsed, or the stream type includes all PDs, only the component part is
        ' resent and AddPhase is not added.
        If count5 = 0 Or EndPosn1 <> 0 Then
            cmd = ccCommands + ";;"
        Else
            If Sno <> 0 Then
                cmd = cmd + ";;"
            Else
                cmd = cmd + """" + PhStr + """" + ";;"
            End If
        End If
        ' On success, the stream type is selected again so the redefinition takes effect, and the
        ' input display is refreshed. On error, the engine's reply is shown instead.
        MFCmdIn(cmd, ErrNo, status)
		If ErrNo Then
			MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, MULTIFLASH)
			Exit Sub
		Else
			cmd = "set streamtype " + CStreamTypeName + ";"
			MFCmdIn(cmd, ErrNo, status)
            UpdateInputDisplayStr()
        End If
	End Sub
	
	''' <summary>
	''' Builds "MODEL:  v1/v2" from the "show model" reply, skipping its first line and taking each
	''' later line's text from column 11 on. Empty input returns Nothing. For example, model PR with
	''' later lines carrying A and B gives "PR:  A/B".
	''' </summary>
	Public Function GetModelDescription(ByRef aModel As String) As String
		Dim cmd As String
		Dim MFOutput As String
		Dim Posn As Integer, Stat As eMFStatus
		Dim Entry As String
		Dim value As String
		Dim Model As String
		
		If Len(aModel) = 0 Then
			GetModelDescription = Nothing
		Else
			Model = aModel
			cmd = "show model " & Model & ";"
			MFCmdIn(cmd, 0, Stat)
			
			MFOutput = GetNewMFOutput(True, True)
			Posn = InStr(MFOutput, vbCrLf)
			MFOutput = Mid(MFOutput, Posn + 2)
			Model = Model & ":  "
			While Len(MFOutput) > 0
				Posn = InStr(MFOutput, vbCrLf)
				Entry = Mid(MFOutput, 1, Posn - 1)
				MFOutput = Mid(MFOutput, Posn + 2)
				' Posn is always at least the line's own length, so this takes the rest of the
				' line. Lines of 10 characters or fewer add nothing.
				value = Trim(Mid(Entry, 11, Posn))
				If Len(value) Then
					Model = Model & value & "/"
				End If
			End While
			' Removes the slash left after the last value.
			If Right(Model, 1) = "/" Then
				Posn = Len(Model) - 1
				If Posn > 0 Then
					Model = Left(Model, Posn)
				End If
			End If
			GetModelDescription = Model
		End If
		
	End Function
	
End Module
