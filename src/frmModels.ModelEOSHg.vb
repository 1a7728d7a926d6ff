' Builds and submits command scripts that define the thermodynamic model and its phase
' descriptors: ModelEOS for a chosen equation-of-state option, and ModelHG for a set of phases
' that includes mercury, solid mercury and ice. Each routine fills 1-based arrays of commands and
' matching error messages in order. The order is: clear old definitions (only outside stream
' mode), then the BIP databank and sets, the main model, transport-property commands from
' ModelTransportProps, phase descriptors with key components, and a final output-level line from
' PropOutLevel. The arrays then go to ModelDefine under a descriptive model name. RemoveIonSalt
' runs first and can abort the routine, and a databank change it reports triggers a refresh of the
' input displays at the end.
Option Strict Off
Option Explicit On

Partial Friend Class frmModels
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Commands are laid out with slot 1 for removal, slot 2 for the databank, slot 3 for BIP sets,
	''' slots 4–5 for models, and then a running Count for everything after. For example, non-stream
	''' RKS without GERG, with NumCalcs = 2 and gas plus Liquid1, gives transport 6–7, "remove pd"
	''' 8, Gas 9, Liquid1 10 and its key 11, and output level 12. ModelDefine then receives 12.
	''' </summary>
	Private Sub ModelEOS(ByRef stmode As Boolean, ByRef stpds As String, ByRef aEOSModel As Integer, ByRef aTPModel() As Integer, ByRef aDiffMod As Integer, ByRef Phases() As Boolean, ByRef GERG_Opt As Boolean)
        '
        '   Define EOS model and phase descriptors
        '   If model operated in stream mode (stmode=TRUE) then stream tags, omitting
        '       initial "-", are appended to stpds
        '
        Dim Count, I As Integer
		' Set by RemoveIonSalt; True means the routine must stop before any command is built.
		Dim Err_vol As Boolean
		Dim ECmd(30) As String
		' Set by RemoveIonSalt when it alters the databank; checked at the end to refresh the
		' input displays.
		Dim ChangeDB As Boolean
		Dim Msg1, name1, tag, tagm As String
		Dim EMsg(30) As String
		Dim tagnrtlb, tagii, tph As String
		Dim NumCalcs As Integer
		Dim tagkw, tagrho As String
		Dim GasKw As Boolean
		Dim tagtp(3), tagTPName(3) As String
		Dim tagtpm(2), tagTPCalc(2), tagbb(2), tagicem(2) As String
		Dim CalcPhase(3) As Boolean
		'
		For I = 1 To 30
			' Slots that no branch fills stay Nothing, such as slots 2–3 for PSRK or slot 5 for
			' single-model options.
			ECmd(I) = Nothing
		Next I
		tph = Nothing
		' stpds is ByRef output, so clearing it ensures the caller receives only the phase tags
		' appended by this call.
		stpds = Nothing
		ChangeDB = False
		tag = ""
		tagrho = ""
		tagkw = ""
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		' In stream mode existing pds, models and bipsets are kept, so new definitions are added
		' alongside them.
		If Not stmode Then
			ECmd(1) = "remove pds; remove models;remove bipsets;"
			EMsg(1) = "Cannot remove current models."
		End If
		Dim L1, L2 As Integer
		' These four options call RemoveIonSalt with arguments 1, 3; every other option uses 1, 1.
		If aEOSModel = CPAMod Or aEOSModel = ZJMod Or aEOSModel = PSRKMod Or aEOSModel = PSRKNRTLMod Then
			'Always we need salt databank in case we want to
			'include electrolyte in calculations
			L1 = 1 : L2 = 3
			RemoveIonSalt(L1, L2, ChangeDB, Err_vol)
		Else
			L2 = 1 : L1 = 1
			RemoveIonSalt(L2, L1, ChangeDB, Err_vol)
		End If
		' Restores the normal cursor, because the wait cursor was already set above.
		If Err_vol Then
			Me.Cursor = System.Windows.Forms.Cursors.Default
			Exit Sub
		End If
		Dim EosName As String
		' Each recognised option sets the databank (slot 2), BIP set (slot 3), model command (slot
		' 4) and tagm, which later names the model inside each phase descriptor. name1 is the
		' display name.
		Select Case aEOSModel
			Case RKSMod 'RKS
				' When the own-BIPs box is checked, the databank is read from owninfobips.bin in
				' the application folder, with the path quoted so spaces survive; otherwise the
				' built-in infobips data is used.
				If cbxOwnBIPs.CheckState = CheckState.Checked Then ECmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;" Else ECmd(2) = "bipdata oilandgas infobips;" ' Use customised BIPS?
				ECmd(3) = "bipset RKSBIP 1;"
				tagm = "Mrks"
				ECmd(4) = "model " & tagm & " rks rks RKSBIP;"
				name1 = "RKS"
			Case RKSAPIMod 'RKS-API
				If cbxOwnBIPs.CheckState = CheckState.Checked Then ECmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;" Else ECmd(2) = "bipdata oilandgas infobips;" ' Use customised BIPS?
				ECmd(3) = "bipset RKSBIP 1;"
				tagm = "Mapi"
				ECmd(4) = "model " & tagm & " rks api RKSBIP;"
				name1 = "RKS-API"
			Case RKSAMod 'RKSA
				If cbxOwnBIPs.CheckState = CheckState.Checked Then ECmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;" Else ECmd(2) = "bipdata oilandgas infobips;" ' Use customised BIPS?
				ECmd(3) = "bipset RKSABIP 1;"
				tagm = "Mrksa"
				ECmd(4) = "model " & tagm & " rksa psat lden * RKSABIP;"
				name1 = "RKS (Advanced)"
			Case RKSAIMod 'RKSA TELBENIX
				If cbxOwnBIPs.CheckState = CheckState.Checked Then ECmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;" Else ECmd(2) = "bipdata oilandgas infobips;" ' Use customised BIPS?
				ECmd(3) = "bipset RKSABIP3 3;"
				tagm = "Mrksanrtl"
				ECmd(4) = "model " & tagm & " rksa psat lden nrtl RKSABIP3;"
				name1 = "RKSA (Telbenix)"
			Case RKS_HVPMod 'RKSA with HVPmod
				If cbxOwnBIPs.CheckState = CheckState.Checked Then ECmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;" Else ECmd(2) = "bipdata oilandgas infobips;" ' Use customised BIPS?
				ECmd(3) = "bipset RKSABIP3 3;"
				tagm = "Mrkshvp"
				ECmd(4) = "model " & tagm & " rksa rks lden hvpsm RKSABIP3;"
				name1 = "RKS-HVP"
			Case PRMod 'PR
				If cbxOwnBIPs.CheckState = CheckState.Checked Then ECmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;" Else ECmd(2) = "bipdata oilandgas infobips;" ' Use customised BIPS?
				ECmd(3) = "bipset PRBIP 1;"
				tagm = "Mpr"
				ECmd(4) = "model " & tagm & " pr PRBIP;"
				name1 = "PR"
			Case PRAMod 'PRA
				If cbxOwnBIPs.CheckState = CheckState.Checked Then ECmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;" Else ECmd(2) = "bipdata oilandgas infobips;" ' Use customised BIPS?
				ECmd(3) = "bipset PRABIP 1;"
				tagm = "Mpra"
				ECmd(4) = "model " & tagm & " pra psat lden * PRABIP;"
				name1 = "PR (Advanced)"
			Case PR_HVPMod 'PRA with HVPMod
				If cbxOwnBIPs.CheckState = CheckState.Checked Then ECmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;" Else ECmd(2) = "bipdata oilandgas infobips;" ' Use customised BIPS?
				ECmd(3) = "bipset PRABIP3 3;"
				tagm = "Mprhvp"
				ECmd(4) = "model " & tagm & " pra pr lden hvpsm PRABIP3;"
				name1 = "PR-HVP"
			Case PR78Mod 'PR78
				If cbxOwnBIPs.CheckState = CheckState.Checked Then ECmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;" Else ECmd(2) = "bipdata oilandgas infobips;" ' Use customised BIPS?
				ECmd(3) = "bipset PR78BIP 1;"
				tagm = "Mpr78"
				ECmd(4) = "model " & tagm & " pra pr78 lden * PR78BIP;"
				name1 = "PR78"
			Case PR78AMod 'PR78A
				If cbxOwnBIPs.CheckState = CheckState.Checked Then ECmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;" Else ECmd(2) = "bipdata oilandgas infobips;" ' Use customised BIPS?
				ECmd(3) = "bipset PR78ABIP 1;"
				tagm = "Mpr78a"
				ECmd(4) = "model " & tagm & " pra psat78 lden * PR78ABIP;"
				name1 = "PR78 (Advanced)"
			' PSRK sets no databank or BIP set; it defines a group-contribution model in slot 4
			' and the main model referencing it in slot 5.
			Case PSRKMod 'PSRK
				tagm = "Mrksapsrk"
				tagii = "Munifacpsrk"
				ECmd(4) = "model " & tagii & " unifac psrk;"
				ECmd(5) = "model " & tagm & " rksa mc vshift psrk " & tagii & ";"
				name1 = "PSRK"
			Case PSRKNRTLMod 'Modified PSRK with NRTL activity
				' Unlike the other options, this databank command has no "oilandgas" qualifier.
				' The NRTL model in slot 4 must precede slot 5, which references it by tagnrtlb.
				If cbxOwnBIPs.CheckState = CheckState.Checked Then ECmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"";" Else ECmd(2) = "bipdata infobips;" ' Use customised BIPS?
				ECmd(3) = "bipset NRTLBIP3 3;"
				tagm = "Mrksapsrknrtl"
				tagnrtlb = "Mnrtlvle"
				ECmd(4) = "model " & tagnrtlb & " nrtl vle * NRTLBIP3;"
				ECmd(5) = "model " & tagm & " rksa mc vshift psrk " & tagnrtlb & ";"
				name1 = "PSRK-NRTL"
			Case CPAMod ' CPA-Telbenix
				If cbxOwnBIPs.CheckState = CheckState.Checked Then ECmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;" Else ECmd(2) = "bipdata oilandgas infobips;" ' Use customised BIPS?
				ECmd(3) = "bipset ASSOCBIP 1; bipset ASSOCBIP-2 1 quadratic association;"
				tagm = "Massoc"
				ECmd(4) = "model " & tagm & " assoc psat ASSOCBIP ASSOCBIP-2;"
				name1 = "CPA-Telbenix"
			Case ZJMod ' ZJ
				If cbxOwnBIPs.CheckState = CheckState.Checked Then ECmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;" Else ECmd(2) = "bipdata oilandgas infobips;" ' Use customised BIPS?
				ECmd(3) = "bipset ZJBIP 1; "
				tagm = "Mzj"
				ECmd(4) = "model " & tagm & " zj zj zjbip;"
				name1 = "Zudkevitch Joffee"
			' An unknown option aborts before anything is sent, so the current definitions are
			' left untouched.
			Case Else
				MsgBox("Unrecognised EOS model option: " & aEOSModel, MsgBoxStyle.Exclamation, "Multiflash")
				Me.Cursor = System.Windows.Forms.Cursors.Default
				Exit Sub
		End Select
		EMsg(2) = "Cannot define BIP databank."
		EMsg(3) = "Cannot define BIPset for EOS model."
		EMsg(4) = "Cannot define EOS model."
		' Count marks the last fixed slot (5), and every later command is appended after it.
		Count = 5
		' Add GERG BIPSets and Model if option was selected 
		If GERG_Opt Then
			name1 = name1 & "-GERG"
			ECmd(Count + 1) = "bipset CSMABIP 1 quadratic gergt none ; "
			ECmd(Count + 2) = "bipset CSMABIP-2 1 quadratic gergv none ; "
			ECmd(Count + 3) = "bipset CSMABIP-3 1 constant gergf none ;"
			ECmd(Count + 4) = "model MCSMA CSMA GERG CSMABIP CSMABIP-2 CSMABIP-3;"
			EMsg(Count + 1) = "Cannot define first BIPset for GERG model."
			EMsg(Count + 2) = "Cannot define second BIPset for GERG model."
			EMsg(Count + 3) = "Cannot define third BIPset for GERG model."
			EMsg(Count + 4) = "Cannot define GERG model."
			Count = Count + 4
		End If
		' EosName is passed to ModelTransportProps as the model name. It returns the tag for the
		' display name, the per-phase tag arrays, and NumCalcs commands left in mCmdTP/mMsgTP.
		EosName = tagm
        '   Define transport property models
        Call ModelTransportProps(aTPModel, aDiffMod, EosName, EosName, 5, tag, CalcPhase, NumCalcs, tagtp, tagTPName, tagtpm, tagTPCalc, tagrho, tagkw, tagbb, tagicem)
        name1 = name1 & " with " & tag
        ' Copies transport commands from mCmdTP/mMsgTP (1-based) into the slots after the model or
        ' GERG block. This must happen before the phase descriptors, which name the transport
        ' models.
        For I = 1 To NumCalcs
            ECmd(Count + I) = mCmdTP(I)
            EMsg(Count + I) = mMsgTP(I)
        Next I
        Count = Count + NumCalcs
        ' This "remove pd" command comes after the model definitions, so old phase descriptors are
        ' cleared just before the new ones are defined.
        If Not stmode Then
            Count = Count + 1 : ECmd(Count) = "remove pd;"
            EMsg(Count) = "Cannot remove existing phase descriptors."
        End If
        Msg1 = "Cannot define phase descriptors."
        ' Outside stream mode tph stays Nothing, which concatenates as empty, so the descriptor is
        ' just "Gas". In stream mode tph joins tagm and the gas transport tags, and "
        ' Gas<tph>&Gas" is appended to stpds.
        If Phases(0) Then       'Build gas phase model
            Count = Count + 1
            If stmode Then tph = tagm & tagtp(1) & tagtpm(1) & tagbb(1) : stpds = stpds & " Gas" & tph & "&Gas"
            ' InStr returns 0 when a substring is absent, so the bitwise Or is nonzero exactly
            ' when "lgst" or "mcsa" occurs; for example positions 4 and 0 give 4. Only then is
            ' tagkw placed on the gas descriptor.
            GasKw = (InStr(tagkw, "lgst") Or InStr(tagkw, "mcsa")) <> 0
            ' With GERG the gas descriptor fills the two fields after the gas model with "mcsma"
            ' and EosName. Without GERG both fields are "*".
            If GERG_Opt Then
                If GasKw Then
                    ECmd(Count) = "pd Gas" & tph & " gas " & EosName & " mcsma " & EosName & " " & tagTPName(1) & " " & tagTPCalc(1) & " " & tagkw & " * " & tagicem(1) & ";"
                Else
                    ECmd(Count) = "pd Gas" & tph & " gas " & EosName & " mcsma " & EosName & " " & tagTPName(1) & " " & tagTPCalc(1) & " * * " & tagicem(1) & ";"
                End If
            ElseIf GasKw Then
                ECmd(Count) = "pd Gas" & tph & " gas " & EosName & " * * " & tagTPName(1) & " " & tagTPCalc(1) & " " & tagkw & " * " & tagicem(1) & ";"
            Else
                ECmd(Count) = "pd Gas" & tph & " gas " & EosName & " * * " & tagTPName(1) & " " & tagTPCalc(1) & " * * " & tagicem(1) & ";"
            End If
            EMsg(Count) = Msg1
        End If
		' Liquid phases use index 2 of the transport arrays and always carry tagkw and tagrho,
		' unlike gas.
		If Phases(1) Then       'Liquid1
			If stmode Then tph = tagm & tagtp(2) & tagtpm(2) & tagrho & tagbb(2) : stpds = stpds & " Liquid1" & tph & "&Liquid1"
			Count = Count + 1 : ECmd(Count) = "pd Liquid1" & tph & " liquid " & EosName & " * * " & tagTPName(2) & " " & tagTPCalc(2) & " " & tagkw & " * " & tagicem(2) & ";" : EMsg(Count) = Msg1
			' Liquid1 and Liquid2 are keyed with "not" on the same component that keys the Water
			' phase, which separates them from Water.
			Count = Count + 1 : ECmd(Count) = "key Liquid1" & tph & " not 007732-18-5;" : EMsg(Count) = "Cannot define key component."
		End If
		If Phases(2) Then       'Liquid2
			If stmode Then tph = tagm & tagtp(2) & tagtpm(2) & tagrho & tagbb(2) : stpds = stpds & " Liquid2" & tph & "&Liquid2"
			Count = Count + 1 : ECmd(Count) = "pd Liquid2" & tph & " liquid " & EosName & " * * " & tagTPName(2) & " " & tagTPCalc(2) & " " & tagkw & " * " & tagicem(2) & ";" : EMsg(Count) = Msg1
			Count = Count + 1 : ECmd(Count) = "key Liquid2" & tph & " not 007732-18-5;" : EMsg(Count) = "Cannot define key component."
		End If
		If Phases(3) Then       'Water
			' Water uses its own entry 3 for tagtp and tagTPName but shares the liquid entry 2 for
			' the remaining tags.
			If stmode Then tph = tagm & tagtp(3) & tagtpm(2) & tagrho & tagbb(2) : stpds = stpds & " Water" & tph & "&Water"
			Count = Count + 1 : ECmd(Count) = "pd Water" & tph & " liquid " & EosName & " * * " & tagTPName(3) & " " & tagTPCalc(2) & " " & tagkw & " * " & tagicem(2) & ";"
			EMsg(Count) = Msg1
			Count = Count + 1 : ECmd(Count) = "key Water" & tph & " 007732-18-5;" : EMsg(Count) = "Cannot define key component."
		End If
		' The final slot is reserved for the output-level command, which PropOutLevel writes from
		' CalcPhase and aDiffMod.
		Count = Count + 1
		PropOutLevel(CalcPhase, aDiffMod, ECmd(Count), EMsg(Count))
		' Count is the highest filled slot, so ModelDefine receives exactly the commands built
		' above.
		ModelDefine(name1, Count, ECmd, EMsg)
        ' Refreshes the input displays when RemoveIonSalt reported a databank change; this runs
        ' after ModelDefine.
        If ChangeDB Then
            UpdateInputDisplay()
            UpdateInputDisplayStr()
        End If
    End Sub

    ''' <summary>
    ''' Builds a mercury-capable definition on one of three base models using fixed slots. These are
    ''' 1 remove, 2 databank, 3 BIP set, 4 model, 5 onward transport, 14 solid mercury model, 15 ice
    ''' model, 16 "remove pd", 17 Gas, 18–19 Liquid1, 20–21 Water, 22–23 Mercury, 24 SolidHg, 25 Ice
    ''' and 26 output level. Slots of unselected phases stay Nothing. Transport commands run from
    ''' slot 5 to 4+NumCalcs, so the layout assumes NumCalcs is at most 9; otherwise they would
    ''' reach slot 14.
    ''' </summary>
    Private Sub ModelHG(ByRef stmode As Boolean, ByRef stpds As String, ByRef HgEosMod As Integer, ByRef HgPhase() As Boolean, ByRef aTPModel() As Integer, ByRef aDiffMod As Integer)
        '
        '   Define EOS model and phase descriptors
        '   If model operated in stream mode (stmode=TRUE) then stream tags, omitting
        '       initial "-", are appended to stpds
        '
        Dim I As Integer
        Dim Err_vol As Boolean
        Dim ECmd(27) As String
        Dim ChangeDB As Boolean
        Dim Msg1, name1, tag, tagm As String
        Dim EMsg(27) As String
        Dim tagm1, tph As String
        Dim NumCalcs As Integer
        Dim tagmsH, tagmiH, tagmiI, tagice As String
        Dim tagrho, tagkw As String
        Dim tagtp(3), tagTPName(3) As String
        Dim tagtpm(2), tagTPCalc(2), tagbb(2), tagicet(2) As String
        Dim CalcPhase(3) As Boolean

        For I = 1 To 27
            ECmd(I) = Nothing
        Next I
        ' stpds is ByRef output and is cleared so only this call's phase tags are returned; the
        ' tag strings start empty because they are concatenated into descriptor names later.
        tph = Nothing : stpds = Nothing
        tag = "" : tagrho = "" : tagkw = "" : tagmiH = "" : tagmsH = "" : tagmiI = "" : tagice = ""
        '   Remove any salt and ion components from particle and databank ONLY
        RemoveIonSalt(9, 3, ChangeDB, Err_vol)
        ' RemoveIonSalt is called with 9, 3 here, and the wait cursor is set only after it
        ' succeeds.
        If Err_vol Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        name1 = "Mercury"
        If Not stmode Then
            ECmd(1) = "remove pds; remove models; remove bipsets;"
            EMsg(1) = "Cannot remove current models."
        End If
        ' Slot 2 is set before the Select and set again in each valid case with the same text.
        If cbxOwnBIPs.CheckState = CheckState.Checked Then ECmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;" Else ECmd(2) = "bipdata oilandgas infobips;" ' Use customised BIPs?
        EMsg(2) = "Cannot define BIP databank."
        ' Only RKSA, PR78A and CPA are accepted as the base model; any other value aborts with a
        ' message before commands are sent.
        Select Case HgEosMod
            Case RKSAMod 'RKSA
                If cbxOwnBIPs.CheckState = CheckState.Checked Then ECmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;" Else ECmd(2) = "bipdata oilandgas infobips;" ' Use customised BIPS?
                ECmd(3) = "bipset RKSABIP 1;"
                tagm = "Mrksa"
                ECmd(4) = "model " & tagm & " rksa psat lden * RKSABIP;"
                name1 = "RKS (Advanced) + Mercury"
            Case PR78AMod 'PR78A
                If cbxOwnBIPs.CheckState = CheckState.Checked Then ECmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;" Else ECmd(2) = "bipdata oilandgas infobips;" ' Use customised BIPS?
                ECmd(3) = "bipset PR78ABIP 1;"
                tagm = "Mpr78a"
                ECmd(4) = "model " & tagm & " pra psat78 lden * PR78ABIP;"
                name1 = "PR78 (Advanced) + Mercury"
            Case CPAMod ' CPA-Telbenix
                If cbxOwnBIPs.CheckState = CheckState.Checked Then ECmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;" Else ECmd(2) = "bipdata oilandgas infobips;" ' Use customised BIPS?
                ECmd(3) = "bipset ASSOCBIP 1; bipset ASSOCBIP-2 1 quadratic association;"
                tagm = "Massoc"
                ECmd(4) = "model " & tagm & " assoc psat ASSOCBIP ASSOCBIP-2;"
                name1 = "CPA-Telbenix + Mercury"
            Case Else
                MsgBox("Unrecognised EOS model option: " & HgEosMod, MsgBoxStyle.Exclamation, "Multiflash")
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
        End Select
        tagm1 = tagm : EMsg(2) = "Cannot define BIP databank." : EMsg(3) = "Cannot define BIPset for EOS model." : EMsg(4) = "Cannot define EOS model."
        ' tagm1 holds the base model tag and is used as the model name in every descriptor and in
        ' both freeze-out models.
        ModelTransportProps(aTPModel, aDiffMod, tagm1, tagm1, 5, tag, CalcPhase, NumCalcs, tagtp, tagTPName, tagtpm, tagTPCalc, tagrho, tagkw, tagbb, tagicet)
        name1 = name1 & " with " & tag
        ' Transport commands occupy slots 5 to 4+NumCalcs, directly after the base model that they
        ' reference.
        For I = 1 To NumCalcs : ECmd(4 + I) = mCmdTP(I) : EMsg(4 + I) = mMsgTP(I) : Next I
        ' HgPhase(4) needs a freeze-out model in slot 14 before the SolidHg descriptor in slot 24
        ' can reference it. The model tag is "Mshg" followed by tagm1, for example "MshgMrksa".
        If HgPhase(4) Then
            tagmiH = "Mshg"
            tagmsH = tagmiH & tagm1
            ECmd(14) = "model " & tagmsH & " freezeout 007439-97-6 " & tagm1 & ";" : EMsg(14) = "Cannot define solid mercury model."
        End If
        ' The ice freeze-out model in slot 15 uses the water key component and is referenced by
        ' the Ice descriptor in slot 25.
        If HgPhase(5) Then
            tagmiI = "Mice"
            tagice = tagmiI & tagm1
            ECmd(15) = "model " & tagice & " freezeout 007732-18-5 " & tagm1 & ";" : EMsg(15) = "Cannot define ice model."
        End If
        If Not stmode Then ECmd(16) = "remove pd;" : EMsg(16) = "Cannot remove existing phase descriptors."
        Msg1 = "Cannot define phase descriptors."
        If HgPhase(0) Then  'Build gas phase model
            If stmode Then tph = tagm & tagtp(1) & tagtpm(1) & tagbb(1) : stpds = stpds & " Gas" & tph & "&Gas"
            ' Only "lgst" is checked here; ModelEOS also accepts "mcsa" before placing tagkw on
            ' the gas descriptor.
            If InStr(tagkw, "lgst") Then
                ECmd(17) = "pd Gas" & tph & " gas " & tagm1 & " * * " & tagTPName(1) & " " & tagTPCalc(1) & " " & tagkw & " * " & tagicet(1) & ";"
            Else
                ECmd(17) = "pd Gas" & tph & " gas " & tagm1 & " * * " & tagTPName(1) & " " & tagTPCalc(1) & " * * " & tagicet(1) & ";"
            End If
            EMsg(17) = Msg1
        End If
        If HgPhase(1) Then      'Liquid1
            If stmode Then tph = tagm & tagtp(2) & tagtpm(2) & tagrho & tagbb(2) : stpds = stpds & " Liquid1" & tph & "&Liquid1"
            ECmd(18) = "pd Liquid1" & tph & " liquid " & tagm1 & " * * " & tagTPName(2) & " " & tagTPCalc(2) & " " & tagkw & " * " & tagicet(2) & ";" : EMsg(18) = Msg1
            ECmd(19) = "key Liquid1" & tph & " not 007732-18-5;" : EMsg(19) = "Cannot define key component."
        End If
        If HgPhase(2) Then      'Water
            If stmode Then tph = tagm & tagtp(3) & tagtpm(2) & tagrho & tagbb(2) : stpds = stpds & " Water" & tph & "&Water"
            ECmd(20) = "pd Water" & tph & " liquid " & tagm1 & " * * " & tagTPName(3) & " " & tagTPCalc(2) & " " & tagkw & " * " & tagicet(2) & ";" : EMsg(20) = Msg1
            ECmd(21) = "key Water" & tph & " 007732-18-5;" : EMsg(21) = "Cannot define key component."
        End If
        ' The Mercury phase is a liquid descriptor that uses the liquid transport tags (index 2),
        ' keyed on the same component as the solid mercury model.
        If HgPhase(3) Then  'Build mercury phase model
            If stmode Then tph = tagm & tagtp(2) & tagtpm(2) & tagrho & tagbb(2) : stpds = stpds & " Mercury" & tph & "&Mercury"
            ECmd(22) = "pd Mercury" & tph & " liquid " & tagm1 & " * * " & tagTPName(2) & " " & tagTPCalc(2) & " " & tagkw & " * " & tagicet(2) & ";" : EMsg(22) = Msg1
            ECmd(23) = "key Mercury" & tph & " 007439-97-6;" : EMsg(23) = "Cannot define key component."
        End If
        ' Solid phases are "condensed" descriptors that carry only the freeze-out model. In stream
        ' mode their suffix is tagm plus the freeze-out prefix, for example "MrksaMshg".
        If HgPhase(4) Then      'Solid mercury
            If stmode Then tph = tagm & tagmiH : stpds = stpds & " SolidHg" & tph & "&SolidHg"
            ECmd(24) = "pd SolidHg" & tph & " condensed " & tagmsH & ";" : EMsg(24) = Msg1
        End If
        If HgPhase(5) Then      'Ice
            If stmode Then tph = tagm & tagmiI : stpds = stpds & " Ice" & tph & "&Ice"
            ECmd(25) = "pd Ice" & tph & " condensed " & tagice & ";" : EMsg(25) = Msg1
        End If
        ' Slot 26 is always last, so ModelDefine receives 26 entries whichever phases are
        ' selected.
        PropOutLevel(CalcPhase, aDiffMod, ECmd(26), EMsg(26))
        ModelDefine(name1, 26, ECmd, EMsg)
        If ChangeDB Then
            UpdateInputDisplay()
            UpdateInputDisplayStr()
        End If
    End Sub

End Class
