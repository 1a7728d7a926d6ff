' Builds command scripts that set up thermodynamic models and phase descriptors on this form, then
' submits them. One routine covers the CSMA, GERG, IAPWS95 and HACO2 equation-of-state options,
' and another covers wax deposition on an RKSA model. Both fill fixed-size Cmd/Msg arrays slot by
' slot and pass viscosity, thermal conductivity, surface tension and diffusion choices to
' ModelTransportProps. That routine writes its commands into the class-level mCmdTP/mMsgTP arrays
' and returns model-name prefixes and full names through ByRef arrays, which the callers splice
' into descriptor names and pd commands. RemoveIonSalt must succeed before any command is built,
' and ModelDefine receives the finished array with its slot count.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Friend Class frmModels
	Inherits System.Windows.Forms.Form

	' ModelCSMA::
	' Define EOS model, transport and EQUI models for CSMA.

	Private Sub ModelCSMA(ByRef stmode As Boolean, ByRef stpds As String, ByRef aEOSModel As Integer, ByRef aTPModel() As Integer, ByRef aDiffMod As Integer, ByRef Phases() As Boolean)
		' Receives the outcome of RemoveIonSalt; True makes the routine restore the cursor and
		' leave without defining anything.
		Dim status As Boolean
		' Passed to RemoveIonSalt and checked at the end to decide whether the input display is
		' refreshed.
		Dim UseOwnBIPs As Boolean ' flag to use own BIP databank
		Dim Cmd(25) As String
		Dim NCmd As Integer, EOSNequCmd As String
		Dim isat As Integer

		Dim SolidCmd As String
		Dim acmd, jcmd, bcmd As String
		Dim Msg(25) As String
		Dim EOSNequMsg As String
		Dim stpm_str() As String ' for Mbl2pheq

		Dim aEOSModelName As String
		Dim aEOSModelCmd As String
		Dim ModName As String
		Dim EOSModName, VtpModName, aModName, DiffModName As String

		' GRPDEF receives the diffusion prefixes (PDiff) and NKEY the full diffusion model names
		' (mDiff) from ModelTransportProps; index 1 is vapour and index 2 is liquid.
		Dim GRPDEF(2) As String
		Dim NKEY(2) As String

		' mrule gets viscosity prefixes and rule the full viscosity names (1 gas, 2 liquid, 3
		' water); mrulem and rulem do the same for thermal conductivity (1 gas, 2 liquid).
		Dim mrule(3) As String
		Dim mrulem(2) As String
		Dim rulem(2) As String
		Dim rule(3) As String

		Dim stpdn As String

		' Flags for the viscosity, thermal conductivity and surface tension groups, handed to
		' PropOutLevel to build the output-level command.
		Dim TPmods(3) As Boolean

		Dim mv As String
		Dim ml As String

		Dim mtcc As String
		Dim mtc As String

		Dim mmcsa As String

		Dim mmcs As String

		Dim mlgst As String
		Dim ibsl As String
		Dim mblgst As String

		Dim mst As String

		' Clears slots 1 to 24, so any slot a branch skips reaches ModelDefine as vbNullString;
		' slot 0 is never used.
		For ii As Integer = 1 To 24
			Cmd(ii) = vbNullString
		Next

		stpdn = vbNullString

		' Cleared before the ion/salt check, so an early exit hands back an empty descriptor list.
		stpds = vbNullString
		Cursor = System.Windows.Forms.Cursors.WaitCursor

		' If this reports a problem, nothing is submitted and the existing models stay as they
		' are.
		Call RemoveIonSalt(3, 3, UseOwnBIPs, status)
		If status Then
			Cursor = System.Windows.Forms.Cursors.Default
			Exit Sub
		End If

		' The remove commands are only issued outside stmode; in stmode the new definitions are
		' added alongside existing ones under suffixed names.
		If stmode = False Then
			Cmd(1) = "remove pds;remove models; remove bipsets;"
			Msg(1) = "Cannot remove current models."
		End If

		' isat is the slot of the EOS model command. It defaults to 4 for the single-command
		' options 3 and 4, where slots 2 and 3 stay empty.
		isat = 4
		Select Case aEOSModel
			Case 1 ' csma vdw
				' The own BIP databank is read from owninfobips.bin under MFapp_path; otherwise
				' the infobips databank is used.
				If cbxOwnBIPs.CheckState = System.Windows.Forms.CheckState.Checked Then
					Cmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"";"
				Else
					Cmd(2) = "bipdata infobips;"
				End If
				Cmd(3) = "bipset CSMABIP 1 constant eos none;"
				Cmd(4) = "bipset CSMABIP-2 1 constant eosv none;"
				Msg(4) = "Cannot define second bipset for EOS model;"
				EOSModName = "Mcsma"
				Cmd(5) = "model " & EOSModName & " csma vdw CSMABIP CSMABIP-2;"
				aEOSModelName = "CSMA"
				' With one extra bipset the model command sits in slot 5, so transport commands
				' start at slot 6.
				isat = 5
			Case 2 ' csma gerg - only gergt and gergv fitted
				If cbxOwnBIPs.CheckState = System.Windows.Forms.CheckState.Checked Then
					Cmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"";"
				Else
					Cmd(2) = "bipdata infobips;"
				End If
				Cmd(3) = "bipset CSMABIP   1 quadratic gergt none ;"
				Cmd(4) = "bipset CSMABIP-2 1 quadratic gergv none ;"
				Msg(4) = "Cannot define second bipset for EOS model;"
				Cmd(5) = "bipset CSMABIP-3 1 constant gergf none;"
				Msg(5) = "Cannot define third bipset for EOS model;"

				EOSModName = "Mcsma"
				Cmd(6) = "model " & EOSModName & " csma gerg CSMABIP CSMABIP-2 CSMABIP-3;"
				aEOSModelName = "CSMA_GERG"
				' Three bipsets put the model in slot 6; transport commands then begin at slot 7.
				isat = 6
			Case 0 ' gerg
				If cbxOwnBIPs.CheckState = System.Windows.Forms.CheckState.Checked Then
					Cmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"";"
				Else
					Cmd(2) = "bipdata infobips;"
				End If
				Cmd(3) = "bipset GERGBIP   1 quadratic gergt none ;"
				Cmd(4) = "bipset GERGBIP-2 1 quadratic gergv none ;"
				Msg(4) = "Cannot define second bipset for EOS model;"
				Cmd(5) = "bipset GERGBIP-3 1 constant gergf none;"
				Msg(5) = "Cannot define third bipset for EOS model;"
				EOSModName = "Mgerg"
				Cmd(6) = "model " & EOSModName & " gerg gerg GERGBIP GERGBIP-2 GERGBIP-3;"
				aEOSModelName = "GERG"
				isat = 6
			Case 3 ' iapws95
				EOSModName = "Msteam"
				Cmd(4) = "model " & EOSModName & " IAPWS95;"
				aEOSModelName = "Steam Tables"
			Case 4 ' haco2
				EOSModName = "Mco2"
				Cmd(4) = "model " & EOSModName & " HACO2;"
				aEOSModelName = "CO2"
			' Any other option value is reported and the routine stops before submitting anything.
			Case Else
				MsgBox("Unrecognised EOS model option: " & CStr(aEOSModel), MsgBoxStyle.Exclamation, "Multiflash")
				Cursor = System.Windows.Forms.Cursors.Default
				Exit Sub
		End Select

		' The diffusion, CLS, LBC and surface-tension models built below are all tied to this EOS
		' model name.
		DiffModName = EOSModName

		Msg(2) = "Cannot define BIP databank."
		Msg(3) = "Cannot define BIPset for EOS model."
		' Pairs the error text with whichever slot holds the model command, e.g. Msg(6) for the
		' CSMA GERG option.
		Msg(isat) = "Cannot define EOS model."

		aModName = ""
		VtpModName = ""
		EOSNequCmd = ""
		' Steam and CO2 define no transport models: every viscosity, conductivity, surface tension
		' and diffusion field in the descriptors names the EOS model itself. All groups are
		' flagged on, and the display name gets no transport suffix.
		If aEOSModel = 3 Or aEOSModel = 4 Then
			mrule(1) = EOSModName
			mrule(2) = EOSModName
			mrule(3) = EOSModName
			mrulem(1) = EOSModName
			mrulem(2) = EOSModName

			VtpModName = EOSModName
			rule(1) = DiffModName
			rule(2) = DiffModName
			rule(3) = DiffModName
			rulem(1) = DiffModName
			rulem(2) = DiffModName

			EOSNequCmd = DiffModName

			TPmods(1) = True
			TPmods(2) = True
			TPmods(3) = True

		Else
			' The same name is passed as vapour and liquid EOS, so no separate liquid CLS or LBC
			' model is made. The value 5 selects SuperTRAPP when viscosity is only needed for
			' diffusion, and the returned arrays land in the mrule/rule/mrulem/rulem/GRPDEF/NKEY
			' locals.
			ModelTransportProps(aTPModel, aDiffMod, DiffModName, DiffModName, 5, aModName, TPmods, NCmd, mrule, rule, mrulem, rulem, VtpModName, EOSNequCmd, GRPDEF, NKEY)
			For ii As Integer = 1 To NCmd
				' Transport commands follow the EOS model, so they start at isat+1. Slots 16 to 24
				' are filled below with descriptor removal, phase descriptors and the output
				' level.
				Cmd(isat + ii) = mCmdTP(ii)
				Msg(isat + ii) = mMsgTP(ii)
			Next

			' For example, PDV viscosity with CLS conductivity gives "CSMA with PDV/CLS transport
			' properties".
			aEOSModelName = aEOSModelName & " with " & aModName

		End If

		' Slot 16 clears old phase descriptors after the models are defined, but only outside
		' stmode.
		If stmode = False Then
			Cmd(16) = "remove pd;"
		End If
		Msg(16) = "Cannot remove existing phase descriptors."
		SolidCmd = "Cannot define phase descriptors."

		' Define phase descriptor of the vapour phase.
		If Phases(0) Then
			' In stmode the descriptor name gets a model suffix. For example, Mcsma with PDV and
			' CLS and no diffusion gives "GasMcsmaMpdviscMcls", recorded in stpds as "
			' GasMcsmaMpdviscMcls&Gas". Outside stmode stpdn stays empty and the descriptor is
			' plain "Gas".
			If stmode Then
				stpdn = EOSModName & mrule(1) & mrulem(1) & GRPDEF(1)
				stpds = stpds & " " & "Gas" & stpdn & "&Gas"
			End If


			' The gas descriptor names a surface tension model only when the LGST model was chosen
			' (its name contains "lgst"); otherwise that field is "*".
			If VB.InStr(EOSNequCmd, "lgst") <> 0 Then
				Cmd(17) = "pd Gas" & stpdn & " " & "gas" & " " & DiffModName & " * * " & rule(1) & " " & rulem(1) & " " & EOSNequCmd & " * " & NKEY(1) & ";"
			Else
				Cmd(17) = "pd Gas" & stpdn & " " & "gas" & " " & DiffModName & " * * " & rule(1) & " " & rulem(1) & " * * " & NKEY(1) & ";"
			End If
			Msg(17) = SolidCmd
		End If

		' Define phase descriptor of the liquid phase.
		If Phases(1) Then

			If stmode Then
				stpdn = EOSModName & mrule(2) & mrulem(2) & VtpModName & GRPDEF(2)
				stpds = stpds & " " & "Liquid1" & stpdn & "&Liquid1"
			End If


			' Field order after the EOS model: two "*" placeholders, viscosity, thermal
			' conductivity, surface tension, "*", diffusion.
			Cmd(18) = "pd Liquid1" & stpdn & " " & "liquid" & " " & DiffModName & " * * " & rule(2) & " " & rulem(2) & " " & EOSNequCmd & " * " & NKEY(2) & ";"
			Msg(18) = SolidCmd
			' Liquid1 and Liquid2 are keyed to exclude component 007732-18-5, which is the key
			' component of the Water descriptor.
			Cmd(19) = "key Liquid1" & stpdn & " not 007732-18-5;"
			Msg(19) = "Cannot define key component."
		End If

		' Define phase descriptor of the second liquid phase.
		If Phases(2) Then

			If stmode Then
				stpdn = EOSModName & mrule(2) & mrulem(2) & VtpModName & GRPDEF(2)
				stpds = stpds & " " & "Liquid2" & stpdn & "&Liquid2"
			End If


			Cmd(20) = "pd Liquid2" & stpdn & " " & "liquid" & " " & DiffModName & " * * " & rule(2) & " " & rulem(2) & " " & EOSNequCmd & " * " & NKEY(2) & ";"
			Msg(20) = SolidCmd
			Cmd(21) = "key Liquid2" & stpdn & " not 007732-18-5;"
			Msg(21) = "Cannot define key component."
		End If

		' Define phase descriptor of the H2O phase.
		If Phases(3) Then

			If stmode Then
				' The water descriptor uses the third viscosity entry but shares the liquid
				' thermal conductivity entry, since thermal conductivity has only gas and liquid
				' slots.
				stpdn = EOSModName & mrule(3) & mrulem(2) & VtpModName & GRPDEF(2)
				stpds = stpds & " " & "Water" & stpdn & "&Water"
			End If


			Cmd(22) = "pd Water" & stpdn & " " & "liquid" & " " & DiffModName & " * * " & rule(3) & " " & rulem(2) & " " & EOSNequCmd & " * " & NKEY(2) & ";"
			Msg(22) = SolidCmd
			Cmd(23) = "key Water" & stpdn & " 007732-18-5;"
			Msg(23) = "Cannot define key component."
		End If

		' Slot 24 is filled by PropOutLevel and is the last slot used; unused slots hold
		' vbNullString from the loop at the top.
		Call PropOutLevel(TPmods, aDiffMod, Cmd(24), Msg(24))
		' Submits all 24 slots in order with the display name; empty slots carry vbNullString.
		Call ModelDefine(aEOSModelName, 24, Cmd, Msg)

		' The input display is refreshed only when the own-BIP databank was in use.
		If UseOwnBIPs Then
			UpdateInputDisplay()
			UpdateInputDisplayStr()
		End If

	End Sub

	' ModelTransportProps::
	' Define viscosity, thermal conductivity, surface tension and diffusion coefficient models.
	Private Sub ModelTransportProps(ByRef aTPModel() As Integer, ByRef aDiffMod As Integer, ByRef meosv As String, ByRef meosl As String, ByRef aDefTP As Integer, ByRef aModName As String, ByRef TPmodels() As Boolean, ByRef NCmd As Integer, ByRef pvisc() As String, ByRef mvisc() As String, ByRef pthcond() As String, ByRef mthcond() As String, ByRef pst As String, ByRef mst As String, ByRef PDiff() As String, ByRef mDiff() As String)
		' Writes NCmd commands into the class-level mCmdTP/mMsgTP from index 1, and callers copy
		' exactly NCmd of them. Each property returns a prefix (p*, used in descriptor names) and
		' a full model name (m*, used in pd fields); "*" means no model for that phase.
		Dim cmdCLSV, cmdCLSL As String
		Dim ii, jj As Integer
		Dim cmdLGST As String
		Dim NTPCmd As Integer
		Dim mCLSV, mCLSL, cmdMCSA, cmdMCS, mLGST, mMCS, mMCSA As String
		Dim TPNames(4) As String
		Dim msgCLS, msgLGST, msgMCSA, msgMCS, msgPDV, msgSTRAPPTC, msgSTRAPPV, mSTRAPPTC, mSTRAPPV As String
		Dim NTPNames As Short
		Dim pCLS, cmdPDV, pLGST, pMCS, pMCSA, pPDV, pSTRAPPTC, pSTRAPPV, bipLGST, cmdBipLGST, cmdSTRAPPTC, cmdSTRAPPV As String
		Dim DiffEOS As Boolean

		' Diffusion can add four commands, so more entries of mCmdTP are cleared when it is
		' requested.
		If aDiffMod = 1 Then
			NTPCmd = 9
		Else
			NTPCmd = 5
		End If

		For ii = 1 To NTPCmd
			mCmdTP(ii) = vbNullString
		Next
		NCmd = 0
		For ii = 1 To 3
			pvisc(ii) = vbNullString
			mvisc(ii) = vbNullString
		Next
		For ii = 1 To 2
			pthcond(ii) = vbNullString
			mthcond(ii) = vbNullString
			PDiff(ii) = vbNullString
			mDiff(ii) = vbNullString
		Next
		For ii = 1 To 3
			TPmodels(ii) = True
		Next

		' True only when vapour and liquid EOS names differ. Both callers in this file pass the
		' same name, so separate liquid CLS and LBC commands are not emitted there.
		DiffEOS = Not (meosv = meosl)
		aModName = vbNullString

		' SuperTRAPP viscosity
		pSTRAPPV = "Mstrapvisc"
		mSTRAPPV = pSTRAPPV
		cmdSTRAPPV = "model " & mSTRAPPV & " spvisc lfit;"
		msgSTRAPPV = "Cannot define SuperTRAPP viscosity model."

		' Pedersen viscosity
		pPDV = "Mpdvisc"
		cmdPDV = "model " & pPDV & " pdvisc lfit;"
		msgPDV = "Cannot define Pedersen viscosity model."

		' CLS thermal conductivity
		pCLS = "Mcls"
		' With meosv "Mcsma" this gives model name "MclsMcsma" and command "model MclsMcsma cls
		' Mcsma;".
		mCLSV = pCLS & meosv
		mCLSL = pCLS & meosl
		cmdCLSV = "model " & mCLSV & " cls " & meosv & ";"
		cmdCLSL = ""
		If DiffEOS Then
			cmdCLSL = "model " & mCLSL & " cls " & meosl & ";"
		End If
		msgCLS = "Cannot define CLS thermal conductivity model."

		' SuperTRAPP thermal conductivity
		pSTRAPPTC = "Mstrapp"
		mSTRAPPTC = pSTRAPPTC
		cmdSTRAPPTC = "model " & mSTRAPPTC & " spthcond ;"
		msgSTRAPPTC = "Cannot define SuperTRAPP thermal conductivity model."

		' MCS surface tension
		pMCS = "Mmcs"
		mMCS = pMCS & meosl
		cmdMCS = "model " & mMCS & " mcs " & meosl & ";"
		msgMCS = "Cannot define MCS surface tension model."

		' LGST surface tension
		pLGST = "Mlgst"
		mLGST = pLGST & meosl
		bipLGST = "LGSTBIP"
		cmdBipLGST = "bipset " & bipLGST & " 1 linear eos none ; "
		' One slot carries two commands: the LGSTBIP bipset, then the LGST model that uses it.
		cmdLGST = cmdBipLGST & "model " & mLGST & " lgst " & meosl & "  " & bipLGST & ";"
		msgLGST = "Cannot define LGST surface tension model."

		' MCSA surface tension
		pMCSA = "Mmcsa"
		mMCSA = pMCSA & meosl
		cmdMCSA = "model " & mMCSA & " mcsa  mcs2p " & meosl & ";"
		msgMCSA = "Cannot define MCSA surface tension model."

		' All groups start off and are switched on only by the option chosen for them below.
		For ii = 1 To 3
			TPmodels(ii) = False
		Next

		NCmd = 0
		NTPNames = 0

		' Viscosity
		Select Case aTPModel(1)
			Case 0
				For jj = 1 To 3
					pvisc(jj) = "*"
					mvisc(jj) = "*"
				Next
				' The liquid diffusion model command references mvisc(2), so a liquid viscosity
				' model is still defined when diffusion is requested. With aDefTP 5 it is
				' SuperTRAPP, otherwise lvs1, and the vapour entry stays "*".
				If aDiffMod <> 0 Then
					NCmd = NCmd + 1
					If aDefTP = 5 Then
						pvisc(2) = pSTRAPPV
						mvisc(2) = mSTRAPPV
						mCmdTP(NCmd) = cmdSTRAPPV
						mMsgTP(NCmd) = msgSTRAPPV
						NTPNames = NTPNames + 1
						TPNames(NTPNames) = "STRAPP"
					Else
						pvisc(2) = "Mlvs1"
						mvisc(2) = pvisc(2)
						mCmdTP(NCmd) = "model " & mvisc(2) & " lvs1;"
						mMsgTP(NCmd) = "Cannot define liquid viscosity mixing rule model."
						NTPNames = NTPNames + 1
						TPNames(NTPNames) = "Visc. mix rules"
					End If
					pvisc(3) = pvisc(2)
					mvisc(3) = mvisc(2)
					pvisc(1) = "*"
					mvisc(1) = "*"
					TPmodels(1) = True
				End If
			' Mixing rules need two models: lvs1 for liquid (shared by water) and vvs1 for vapour.
			Case 1
				NTPNames = NTPNames + 1
				TPNames(NTPNames) = "Visc. mix rules"
				TPmodels(1) = True
				NCmd = NCmd + 1
				pvisc(2) = "Mlvs1"
				mvisc(2) = pvisc(2)
				mCmdTP(NCmd) = "model " & mvisc(2) & " lvs1;"
				mMsgTP(NCmd) = "Cannot define liquid viscosity mixing rule model."
				pvisc(3) = pvisc(2)
				mvisc(3) = mvisc(2)
				NCmd = NCmd + 1
				pvisc(1) = "Mvvs1"
				mvisc(1) = pvisc(1)
				mCmdTP(NCmd) = "model " & mvisc(1) & " vvs1;"
				mMsgTP(NCmd) = "Cannot define vapour viscosity mixing rule model."
			' One Pedersen model serves gas, liquid and water, so a single command suffices.
			Case 2
				NTPNames = NTPNames + 1
				TPNames(NTPNames) = "PDV"
				TPmodels(1) = True
				NCmd = NCmd + 1
				mCmdTP(NCmd) = cmdPDV
				mMsgTP(NCmd) = msgPDV
				pvisc(1) = pPDV
				mvisc(1) = pPDV
				pvisc(2) = pPDV
				mvisc(2) = pPDV
				pvisc(3) = pPDV
				mvisc(3) = pPDV
			Case 5
				NTPNames = NTPNames + 1
				TPNames(NTPNames) = "STRAPP"
				TPmodels(1) = True
				NCmd = NCmd + 1
				mCmdTP(NCmd) = cmdSTRAPPV
				mMsgTP(NCmd) = msgSTRAPPV
				pvisc(1) = pSTRAPPV
				mvisc(1) = pSTRAPPV
				pvisc(2) = pSTRAPPV
				mvisc(2) = pSTRAPPV
				pvisc(3) = pSTRAPPV
				mvisc(3) = pSTRAPPV
			' Pedersen is used for gas and water, and a Twu model for the first liquid, giving two
			' commands.
			Case 3
				NTPNames = NTPNames + 1
				TPNames(NTPNames) = "PDV and TWO"
				TPmodels(1) = True
				NCmd = NCmd + 1
				mCmdTP(NCmd) = cmdPDV
				mMsgTP(NCmd) = msgPDV
				pvisc(1) = pPDV
				mvisc(1) = pPDV
				pvisc(3) = pvisc(1)
				mvisc(3) = mvisc(1)
				NCmd = NCmd + 1
				pvisc(2) = "Mtwvisc"
				mvisc(2) = pvisc(2)
				mCmdTP(NCmd) = "model " & mvisc(2) & " twvisc lfit;"
				mMsgTP(NCmd) = "Cannot define Twu viscosity model."
			' LBC names carry the EOS name. With meosv "Mrksa" the vapour model is "MlbcMrksa",
			' and when the names match the liquid entry reuses it without a second command.
			Case 4
				NTPNames = NTPNames + 1
				TPNames(NTPNames) = "LBC"
				TPmodels(1) = True
				NCmd = NCmd + 1
				pvisc(1) = "Mlbc"
				mvisc(1) = pvisc(1) & meosv
				mCmdTP(NCmd) = "model " & mvisc(1) & " lbc lfit " & meosv & ";"
				mMsgTP(NCmd) = "Cannot define LBC viscosity model."
				pvisc(2) = pvisc(1)
				mvisc(2) = pvisc(2) & meosl
				If DiffEOS Then
					NCmd = NCmd + 1
					mCmdTP(NCmd) = "model " & mvisc(2) & " lbc lfit " & meosl & ";"
					mMsgTP(NCmd) = mMsgTP(NCmd - 1)
				End If
				pvisc(3) = pvisc(2)
				mvisc(3) = mvisc(2)
		End Select

		' Thermal conductivity
		Select Case aTPModel(2)
			' Option 0 leaves the group flagged off; a value not listed adds no command and leaves
			' the entries as the empty strings set above.
			Case 0
				pthcond(2) = "*"
				mthcond(2) = "*"
				pthcond(1) = "*"
				mthcond(1) = "*"
			Case 1
				NTPNames = NTPNames + 1
				TPNames(NTPNames) = "ThC mix rules"
				TPmodels(2) = True
				NCmd = NCmd + 1
				pthcond(2) = "Mltc1"
				mthcond(2) = pthcond(2)
				mCmdTP(NCmd) = "model " & mthcond(2) & " ltc1;"
				mMsgTP(NCmd) = "Cannot define liquid thermal conductivity mixing rule model."
				NCmd = NCmd + 1
				pthcond(1) = "Mvtc1"
				mthcond(1) = pthcond(1)
				mCmdTP(NCmd) = "model " & mthcond(1) & " vtc1;"
				mMsgTP(NCmd) = "Cannot define vapour thermal conductivity mixing rule model."
			Case 2
				NTPNames = NTPNames + 1
				TPNames(NTPNames) = "CLS"
				TPmodels(2) = True
				NCmd = NCmd + 1
				mCmdTP(NCmd) = cmdCLSV
				mMsgTP(NCmd) = msgCLS
				' A second CLS command is only needed when the liquid uses a different EOS.
				If DiffEOS Then
					NCmd = NCmd + 1
					mCmdTP(NCmd) = cmdCLSL
					mMsgTP(NCmd) = msgCLS
				End If
				pthcond(1) = pCLS
				mthcond(1) = mCLSV
				pthcond(2) = pCLS
				mthcond(2) = mCLSL
			Case 3
				NTPNames = NTPNames + 1
				TPNames(NTPNames) = "STRAPP"
				TPmodels(2) = True
				NCmd = NCmd + 1
				mCmdTP(NCmd) = cmdSTRAPPTC
				mMsgTP(NCmd) = msgSTRAPPTC
				pthcond(1) = pSTRAPPTC
				mthcond(1) = mSTRAPPTC
				pthcond(2) = pSTRAPPTC
				mthcond(2) = pSTRAPPTC
		End Select

		' Surface tension
		Select Case aTPModel(3)
			' No surface tension model; callers then put "*" in the descriptor field.
			Case 0
				pst = "*"
				mst = "*"
			Case 1
				NTPNames = NTPNames + 1
				TPNames(NTPNames) = "ST mix rules"
				TPmodels(3) = True
				NCmd = NCmd + 1
				pst = "Mst1"
				mst = pst
				mCmdTP(NCmd) = "model " & mst & " st1;"
				mMsgTP(NCmd) = "Cannot define surface tension mixing rule model."
			Case 2
				NTPNames = NTPNames + 1
				TPNames(NTPNames) = "MCS"
				TPmodels(3) = True
				NCmd = NCmd + 1
				pst = pMCS
				mst = mMCS
				mCmdTP(NCmd) = cmdMCS
				mMsgTP(NCmd) = msgMCS
			Case 4
				NTPNames = NTPNames + 1
				TPNames(NTPNames) = "LGST"
				TPmodels(3) = True
				NCmd = NCmd + 1
				pst = pLGST
				mst = mLGST
				mCmdTP(NCmd) = cmdLGST
				mMsgTP(NCmd) = msgLGST
			Case 3
				NTPNames = NTPNames + 1
				TPNames(NTPNames) = "MCSA"
				TPmodels(3) = True
				NCmd = NCmd + 1
				pst = pMCSA
				mst = mMCSA
				mCmdTP(NCmd) = cmdMCSA
				mMsgTP(NCmd) = msgMCSA
		End Select

		' Diffusion coefficients
		If aDiffMod = 1 Then
			NTPNames = NTPNames + 1
			TPNames(NTPNames) = "Diff. Coeff."
			NCmd = NCmd + 1
			mCmdTP(NCmd) = "bipset LQDBIP 1;"
			mMsgTP(NCmd) = "Cannot define BIPset for liquid diffusion coefficient model."
			PDiff(2) = "Mlqd"
			mDiff(2) = PDiff(2)
			NCmd = NCmd + 1
			mCmdTP(NCmd) = "model " & mDiff(2) & " lqd hm " & meosl & " " & mvisc(2) & " LQDBIP;"
			mMsgTP(NCmd) = "Cannot define liquid diffusion coefficient model."
			NCmd = NCmd + 1
			mCmdTP(NCmd) = "bipset CEDBIP 1;"
			mMsgTP(NCmd) = "Cannot define BIPset for vapour diffusion coefficient model."
			PDiff(1) = "Mced"
			mDiff(1) = PDiff(1)
			NCmd = NCmd + 1
			mCmdTP(NCmd) = "model " & mDiff(1) & " ced fuller CEDBIP;"
			mMsgTP(NCmd) = "Cannot define vapour diffusion coefficient model."
		End If

		' For example, mixing-rule viscosity plus diffusion gives "Visc. mix rules/Diff. Coeff.
		' transport properties"; with nothing selected the text is "no transport properties ".
		If NTPNames = 0 Then
			aModName = aModName & "no transport properties "
		Else
			For ii = 1 To NTPNames - 1
				aModName = aModName & TPNames(ii) & "/"
			Next
			aModName = aModName & TPNames(NTPNames)
			aModName = aModName & " transport properties"
		End If

	End Sub

	' ModelWaxes::
	' Define EOS model, transport and EQUI model to calculate wax deposition.
	Private Sub ModelWaxes(ByRef stmode As Boolean, ByRef stpds As String, ByRef aWaxModel As Integer, ByRef WaxPhase() As Boolean, ByRef aTPModel() As Integer, ByRef aDiffMod As Integer)
		Dim status As Boolean
		Dim UseOwnBIPs As Boolean ' flag to use own BIP databank
		' Slot layout: 1 removal; 2 to 5 BIP databank, RKSA bipset, RKSA model and wax model; 6
		' onward transport; 15 descriptor removal; 16 to 21 descriptors and keys; 22 output level.
		Dim Cmd(23) As String
		Dim isat As Integer
		Dim NCmd As Integer
		Dim EOSNequCmd As String
		Dim acmd As String
		Dim SolidCmd As String
		Dim Msg(23) As String
		Dim EOSNequMsg As String
		Dim ModName As String
		Dim EOSModName, VTPModName, RKSAModName As String

		Dim WAXMOD As String
		Dim aModName As String
		Dim aModelName As String

		Dim GRPDEF(2) As String
		Dim NKEY(2) As String

		' VTPMOD/LTPMOD receive viscosity prefixes and names (1 gas, 2 liquid, 3 water), and
		' VTPREPM/VTPMODM receive thermal conductivity prefixes and names. VTPModName and
		' EOSNequCmd receive the surface tension prefix and model.
		Dim VTPMOD(3) As String
		Dim VTPMODM(2) As String
		Dim VTPREPM(2) As String
		Dim LTPMOD(3) As String

		Dim stpdn As String

		Dim TPmods(3) As Boolean

		For ii As Integer = 1 To 23
			Cmd(ii) = vbNullString
		Next
		stpdn = vbNullString

		Cursor = System.Windows.Forms.Cursors.WaitCursor

		Call RemoveIonSalt(7, 3, UseOwnBIPs, status)
		If status Then
			Cursor = System.Windows.Forms.Cursors.Default
			Exit Sub
		End If
		' Cleared only after the ion/salt check passes, so an early exit leaves the caller's
		' descriptor list as it was.
		stpds = vbNullString
		If stmode = False Then
			Cmd(1) = "remove pds; remove models; remove bipsets;"
			Msg(1) = "Cannot remove current models."
		End If

		RKSAModName = "Mrksa"
		If cbxOwnBIPs.CheckState = System.Windows.Forms.CheckState.Checked Then
			Cmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;"
		Else
			Cmd(2) = "bipdata oilandgas infobips;"
		End If
		Msg(2) = "Cannot define BIP databank."
		Cmd(3) = "bipset RKSABIP 1;"
		Msg(3) = "Cannot define BIPset for RKSA model."
		' The RKSA model names RKSABIP, so it has to follow the bipset defined in slot 3.
		Cmd(4) = "model Mrksa rksa psat lden * RKSABIP;"
		Msg(4) = "Cannot define RKSA model."
		' Option 0 picks the GFP model shown as "Multisolid wax model"; any other value picks the
		' Coutinho model with Wilson.
		If aWaxModel = 0 Then
			Cmd(5) = "model MwaxMrksa gfp Mrksa;"
			Msg(5) = "Cannot define GFP wax model."
			aModelName = "Multisolid wax model"
		Else
			Cmd(5) = "model MwaxMrksa coutinho wilson Mrksa;"
			Msg(5) = "Cannot define Coutinho wax model."
			aModelName = "Coutinho wax model"
		End If
		EOSModName = RKSAModName
		WAXMOD = "MWAX"

		' Combined name used by the Wax descriptor below; with "MWAX" and "Mrksa" it is
		' "MWAXMrksa".
		ModName = WAXMOD & EOSModName
		aModName = ""
		VTPModName = ""
		EOSNequCmd = ""

		Call ModelTransportProps(aTPModel, aDiffMod, EOSModName, EOSModName, 5, aModName, TPmods, NCmd, VTPMOD, LTPMOD, VTPREPM, VTPMODM, VTPModName, EOSNequCmd, GRPDEF, NKEY)
		aModelName = aModelName & " with " & aModName

		' Transport commands start at slot 6; the most ModelTransportProps adds is nine, which
		' ends at slot 14, below the removal slot.
		For ii As Integer = 1 To NCmd
			Cmd(5 + ii) = mCmdTP(ii)
			Msg(5 + ii) = mMsgTP(ii)
		Next

		If stmode = False Then
			Cmd(15) = "remove pd;"
			Msg(15) = "Cannot remove existing phase descriptors."
		End If
		SolidCmd = "Cannot define phase descriptors."

		' With PDV viscosity and CLS conductivity, stmode gives the descriptor
		' "GasMrksaMpdviscMcls".
		If WaxPhase(0) Then
			If stmode Then
				stpdn = RKSAModName & VTPMOD(1) & VTPREPM(1) & GRPDEF(1)
				stpds = stpds & " " & "Gas" & stpdn & "&Gas"
			End If

			If VB.InStr(EOSNequCmd, "lgst") <> 0 Then
				Cmd(16) = "pd Gas" & stpdn & " " & "gas" & " " & EOSModName & " * * " & LTPMOD(1) & " " & VTPMODM(1) & " " & EOSNequCmd & " * " & NKEY(1) & ";"
			Else
				Cmd(16) = "pd Gas" & stpdn & " " & "gas" & " " & EOSModName & " * * " & LTPMOD(1) & " " & VTPMODM(1) & " * * " & NKEY(1) & ";"
			End If
			Msg(16) = "Cannot define phase descriptors."
		End If

		If WaxPhase(1) Then
			If stmode Then
				stpdn = CStr(RKSAModName) & CStr(VTPMOD(2)) & CStr(VTPREPM(2)) & CStr(VTPModName) & CStr(GRPDEF(2))
				stpds = stpds & " " & "Liquid1" & stpdn & "&Liquid1"
			End If

			Cmd(17) = "pd Liquid1" & stpdn & " " & "liquid" & " " & EOSModName & " * * " & LTPMOD(2) & " " & VTPMODM(2) & " " & EOSNequCmd & " * " & NKEY(2) & ";"
			Msg(17) = "Cannot define phase descriptors."
			' Liquid1 gets its key only when a Water descriptor is also defined, so the two liquid
			' descriptors are separated by component 007732-18-5.
			If WaxPhase(2) Then
				Cmd(18) = "key Liquid1" & stpdn & " not 007732-18-5;"
				Msg(18) = "Cannot define key component."
			End If
		End If

		If WaxPhase(2) Then

			If stmode Then
				stpdn = CStr(RKSAModName) & CStr(VTPMOD(3)) & CStr(VTPREPM(2)) & CStr(VTPModName) & CStr(GRPDEF(2))
				stpds = stpds & " " & "Water" & stpdn & "&Water"
			End If

			Cmd(19) = "pd Water" & stpdn & " " & "liquid" & " " & EOSModName & " * * " & LTPMOD(3) & " " & VTPMODM(2) & " " & EOSNequCmd & " * " & NKEY(2) & ";"
			Msg(19) = "Cannot define phase descriptors."

			Cmd(20) = "key Water" & stpdn & " 007732-18-5;"
			Msg(20) = "Cannot define key component."
		End If

		' Both wax options share the descriptor name "Wax" plus "MrksaMWAX" in stmode. Option 0
		' uses a multisolid descriptor, and any other value uses a solid-solution descriptor.
		If aWaxModel = 0 Then
			If WaxPhase(3) Then
				If stmode Then
					stpdn = RKSAModName & WAXMOD
					stpds = stpds & " " & "Wax" & stpdn & "&Wax"
				End If
				Cmd(21) = "pd Wax" & stpdn & " multisolid " & ModName & ";"
			End If
		Else
			If WaxPhase(3) Then
				If stmode Then
					stpdn = RKSAModName & WAXMOD
					stpds = stpds & " " & "Wax" & stpdn & "&Wax"
				End If
				Cmd(21) = "pd Wax" & stpdn & " solidsolution " & ModName & ";"
			End If
		End If
		Msg(21) = "Cannot define phase descriptors."

		' Slot 22 is the last one filled; it receives the output-level command built from the
		' transport flags.
		Call PropOutLevel(TPmods, aDiffMod, Cmd(22), Msg(22))

		' Submits slots 1 to 22 with the display name, e.g. "Coutinho wax model with ... transport
		' properties".
		Call ModelDefine(aModelName, 22, Cmd, Msg)

		If UseOwnBIPs Then
			UpdateInputDisplay()
			UpdateInputDisplayStr()
		End If

	End Sub
#Region "#Custom Menu Items"
	
#End Region
	
End Class
