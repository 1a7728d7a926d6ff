' Builds ordered lists of command strings and matching failure messages for a phase-equilibrium
' setup, one fixed slot per step, and hands them with a short model description to ModelDefine.
' One method handles combined hydrate, ice, wax and asphaltene models; the other handles a
' non-cubic equation of state chosen by index. Both follow the same order: an ion check the user
' can cancel, optional removal of old definitions, BIP databank and bipset, fluid model,
' transport-property commands from ModelTransportProps, phase descriptors, output level, then
' ModelDefine. When stmode is true, removals are skipped and suffixed descriptor names are
' collected in stpds.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmModels
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
#End Region 

	''' <summary>
	''' Phases is read by index: 0 gas, 1 and 2 liquids, 3 water, 4 to 6 hydrates I, II and H, 7
	''' ice, 8 wax, 9 asphaltene. It needs at least two of hydrate (or ice), wax and asphaltene, and
	''' otherwise only shows a message.
	''' </summary>
	Private Sub ModelHydWaxAsphaltene(ByRef stmode As Boolean, ByRef stpds As String, ByRef Phases() As Boolean, ByRef aTPModel() As Integer, ByRef aDiffMod As Integer)
		'Defines default models and pds given "Phases()" array holding options
		' for each phase.

		Dim Cancel As Boolean
		Dim I As Integer
		Dim mCmds(), mMsgs() As String
		Dim mcmd As String
		Dim modelstr As String
		Dim EOSmodel_stype As String
		Dim St_name As String
		Dim AsphaltModelName As String
		Dim NOILDFTModel As String
		Dim AddModNme As String

		Dim asp_chk As Boolean
		Dim RefMod_str As String
		Dim errmsg As String
		Dim pd_name As String
		Dim GasPropMod As String
		Dim LigPropMod As String
		Dim lg_mod As String
		Dim Hyd1Mod As String
		Dim Hyd2Mod As String
		Dim HydHMod As String
		Dim IceMod As String
		Dim n_tp As Integer
		Dim n_salt As Integer
		Dim istat1, istat2 As Integer

		Dim Hyd1_mix_str As String
		Dim Hyd2_mix_str As String
		Dim HydH_mix_str As String
		Dim Ice_mix_str As String

		Dim aprops_mod As String
		Dim aprops_th As String
		Dim aprops_diff As String
		Dim aphase() As Boolean
		Dim Vis_names(3) As String
		Dim Vis_mods(3) As String
		Dim Thc_names(2) As String
		Dim Thc_mods(2) As String
		Dim Dif_names(2) As String
		Dim Dif_mods(2) As String

		' Each index is one step. Slot 0 is unused, and slots left empty are steps that do not
		' apply to this phase choice.
		ReDim mCmds(38)
		ReDim mMsgs(38)
		ReDim aphase(3)

		asp_chk = False
		I = 1
		Do While I <= 38
			mCmds(I) = vbNullString
			I = I + 1
		Loop 
		pd_name = vbNullString
		stpds = vbNullString
		Me.Cursor = Windows.Forms.Cursors.WaitCursor 'Change mouse to hourglass

		'Remove sodium, chloride and ammonium ions if necessary
		Call RemoveIonSalt(8, 2, asp_chk, Cancel)
		' A cancel leaves before any command is built or sent, and the cursor is restored because
		' the normal path never reaches the end.
		If Cancel = True Then
			Me.Cursor = Windows.Forms.Cursors.Default
			Exit Sub
		End If

		' The ice flag, Phases(7), alone also counts as a hydrate here, so ice with wax takes the
		' hydrate-and-wax branch.
		Dim HydsExist As Boolean = False
		If Phases(4) Or Phases(5) Or Phases(6) Or Phases(7) Then
			HydsExist = True
			NOILDFTModel = "Hydrates"
			errmsg = "Hydrates tab to define hydrates model."
		Else
			NOILDFTModel = "RKSA(Telbenix)"
			errmsg = "Equations of State tab to define fluid model."
		End If
		' The description grows from the selected phases, for example "Hydrates/Hydrate
		' 1/Wax/Asphaltene", and gets " with " plus the transport text after ModelTransportProps.
		If Phases(4) Then NOILDFTModel = NOILDFTModel & "/Hydrate 1"
		If Phases(5) Then NOILDFTModel = NOILDFTModel & "/Hydrate 2"
		If Phases(6) Then NOILDFTModel = NOILDFTModel & "/Hydrate H"
		If Phases(8) Then
			NOILDFTModel = NOILDFTModel & "/Wax"
			errmsg = "Waxes tab to define wax model."
		End If
		' The asphaltene text overrides the wax text, so when several phases are chosen errmsg
		' points to the last matching tab.
		If Phases(9) Then
			NOILDFTModel = NOILDFTModel & "/Asphaltene"
			errmsg = "Asphaltenes tab to define asphaltene model."
		End If
		' In stmode nothing is removed, so the new definitions are added to the existing ones.
		If Not stmode Then
			mCmds(1) = "remove pds; remove models; remove bipsets;"
			mMsgs(1) = "Cannot remove current models."
		End If

		If cbxOwnBIPs.CheckState = System.Windows.Forms.CheckState.Checked Then
			' MFApp_path is used as a prefix with no separator added, so it must already end in a
			' path separator.
			mCmds(2) = "bipdata owninfobips """ & MFApp_path & "owninfobips.bin" & """ oilandgas;"
		Else
			mCmds(2) = "bipdata oilandgas infobips;"
		End If
		mMsgs(2) = "Cannot define BIP databank."

		'Remove ions if needed...
		modelstr = ""
		' This erase is sent at once through MFCmdIn rather than queued, so it runs before
		' ModelDefine processes the list. asp_chk forces the display refresh at the end.
		If SaltComponentExists(n_salt, modelstr) Then
			mcmd = "components """ & modelstr & """ erase;"
			Call MFCmdIn(mcmd, istat1, istat2)
			asp_chk = True
		End If

		'Define BIP-sets and Thermal models
		mCmds(3) = "bipset RKSABIP3 3;"
		mMsgs(3) = "Cannot define bipset."
		'Define thermodynamic model for fluid phase...
		lg_mod = "Mrksanrtl"
		LigPropMod = "MaddMrksanrtlMdh"
		GasPropMod = "Mreffluid"
		AsphaltModelName = "Mrefasphaltene"
		AddModNme = "Madd"
		aprops_diff = " "
		' Example with hydrate 1, wax and asphaltene: RefMod_str is "Mreffluid", the wax model is
		' "mwaxMreffluid", and slot 7 adds Mtest, Mreffluid, Mrefasphaltene and Mdh into
		' "MaddMrksaAsphMdh".
		If (HydsExist) And Phases(8) And Phases(9) Then
			'Hydrate & Wax & Asphaltene combined...
			RefMod_str = GasPropMod
			aprops_mod = "MaddMrksaAsphMdh"
			aprops_diff = "mwax" & GasPropMod 'Model for diffusivity model
			mCmds(4) = "model " & GasPropMod & " rksa psat lden nrtl RKSABIP3;"
			mCmds(5) = "model " & AsphaltModelName & " raequil;"
			mCmds(6) = "model Mdh lrelectrolyte dh born virial; model Mtest lrephcheck;"
			mCmds(7) = "model " & aprops_mod & " add zanal Mtest " & GasPropMod & " " & AsphaltModelName & " Mdh;"
			mCmds(8) = "model " & aprops_diff & " coutinho wilson " & GasPropMod & ";"
		ElseIf (HydsExist) And Phases(8) Then
			'Hydrate & Wax combined...
			aprops_diff = "mwax" & lg_mod
			RefMod_str = lg_mod
			aprops_mod = LigPropMod
			mCmds(4) = "model " & lg_mod & " rksa psat lden nrtl RKSABIP3;"
			mCmds(6) = "model Mdh lrelectrolyte dh born virial; model Mtest lrephcheck;"
			mCmds(7) = "model " & LigPropMod & " add zanal Mtest " & lg_mod & " Mdh;"
			mCmds(8) = "model " & aprops_diff & " coutinho wilson " & lg_mod & ";"
		ElseIf (HydsExist) And Phases(9) Then
			'Hydrate & Asphaltene combined...
			RefMod_str = GasPropMod
			aprops_mod = "MaddMrksaAsphMdh"
			mCmds(4) = "model " & GasPropMod & " rksa psat lden nrtl RKSABIP3;"
			mCmds(5) = "model " & AsphaltModelName & " raequil;"
			mCmds(6) = "model Mdh lrelectrolyte dh born virial; model Mtest lrephcheck;"
			mCmds(7) = "model " & aprops_mod & " add zanal Mtest " & GasPropMod & " " & AsphaltModelName & " Mdh;"
		ElseIf (Phases(8)) And (Phases(9)) Then
			'Combined Wax-Asphaltene
			aprops_diff = "mwax" & GasPropMod
			RefMod_str = GasPropMod
			aprops_mod = AddModNme
			mCmds(4) = "model " & GasPropMod & " rksa psat lden nrtl RKSABIP3;"
			mCmds(5) = "model " & AsphaltModelName & " raequil;"
			mCmds(7) = "model " & AddModNme & " add zanal " & GasPropMod & " " & AsphaltModelName & ";"
			mCmds(8) = "model " & aprops_diff & " coutinho wilson " & GasPropMod & ";"
		Else
			' Reached when at most one of the three families is chosen. For example, wax alone
			' shows the waxes-tab text set above and leaves without defining anything.
			Me.Cursor = Windows.Forms.Cursors.Default
			NOILDFTModel = "This tab is for defining combined Hydrate/Wax/Asphaltene model." & Chr(13)
			NOILDFTModel = NOILDFTModel & "Please use " & errmsg
			MsgBox(NOILDFTModel, MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		End If 'If (HydsExist) And Phases(8) And Phases(9)
		mMsgs(4) = "cannot define RKSA(Telbenix) fluid model."
		mMsgs(5) = "cannot define EOS asphaltene model."
		mMsgs(6) = "cannot define Electrolyte model."
		mMsgs(7) = "cannot define free energy addition model."
		mMsgs(8) = "cannot define Coutinho wax model."
		'Transport properties
		aprops_th = ""
		St_name = ""
		EOSmodel_stype = ""
		' After this call, n_tp, the name and model arrays, St_name, EOSmodel_stype and aprops_th
		' are read as the transport-property results, and mCmdTP and mMsgTP hold n_tp commands.
		Call ModelTransportProps(aTPModel, aDiffMod, RefMod_str, RefMod_str, 5, aprops_th, aphase, n_tp, Vis_names, Vis_mods, Thc_names, Thc_mods, St_name, EOSmodel_stype, Dif_names, Dif_mods)
		NOILDFTModel = NOILDFTModel & " with " & aprops_th
		' The transport commands fill slots 9 to 8+n_tp, so n_tp must stay at or below 9 to keep
		' clear of the hydrate slots that start at 18.
		For I = 1 To n_tp
			mCmds(8 + I) = mCmdTP(I)
			mMsgs(8 + I) = mMsgTP(I)
		Next

		'Hydrate models
		Hyd1Mod = ""
		Hyd1_mix_str = ""
		' Each hydrate or ice mixing model is named by joining its prefix to the reference model,
		' for example "Mhyd1" & "Mreffluid" gives "Mhyd1Mreffluid", and is built on that reference
		' model.
		If Phases(4) Then
			Hyd1Mod = "Mhyd1"
			Hyd1_mix_str = Hyd1Mod & RefMod_str
			mCmds(18) = "model " & Hyd1_mix_str & " hydrate I " & RefMod_str & ";"
			mMsgs(18) = "Cannot define model for Hydrate I phase."
		End If
		Hyd2Mod = ""
		Hyd2_mix_str = ""
		If Phases(5) Then
			Hyd2Mod = "Mhyd2"
			Hyd2_mix_str = Hyd2Mod & RefMod_str
			mCmds(19) = "model " & Hyd2_mix_str & " hydrate II " & RefMod_str & ";"
			mMsgs(19) = "Cannot define model for Hydrate II phase."
		End If
		HydHMod = ""
		HydH_mix_str = ""
		If Phases(6) Then
			HydHMod = "Mhydh"
			HydH_mix_str = HydHMod & RefMod_str
			mCmds(20) = "model " & HydH_mix_str & " hydrate H " & RefMod_str & ";"
			mMsgs(20) = "Cannot define model for Hydrate H phase."
		End If

		'Ice (freezeout)
		IceMod = ""
		Ice_mix_str = ""
		If Phases(7) Then
			IceMod = "Mice"
			Ice_mix_str = IceMod & RefMod_str
			mCmds(21) = "model " & Ice_mix_str & " freezeout 007732-18-5 " & RefMod_str & ";"
			mMsgs(21) = "Cannot define ice model."
		End If

		If Not stmode Then
			mCmds(22) = "remove pd;"
			mMsgs(22) = "Cannot remove existing phase descriptors."
		End If
		errmsg = "Cannot define phase descriptors."
		'Define the gas phase descriptor...
		If Phases(0) = True Then
			If stmode Then
				pd_name = LigPropMod & Vis_names(1) & Thc_names(1) & Dif_names(1)
				stpds = stpds & " Gas" & pd_name & "&Gas"
			End If
			' The gas descriptor takes the surface-tension field only when EOSmodel_stype contains
			' "lgst", while the liquid descriptors always pass it.
			If VB.InStr(EOSmodel_stype, "lgst", CompareMethod.Binary) <> 0 Then
				mCmds(23) = "pd Gas" & pd_name & " gas " & aprops_mod & " * * " & Vis_mods(1) & " " & Thc_mods(1) & " " & EOSmodel_stype & " * " & Dif_mods(1) & ";"
			Else
				mCmds(23) = "pd Gas" & pd_name & " gas " & aprops_mod & " * * " & Vis_mods(1) & " " & Thc_mods(1) & " * * " & Dif_mods(1) & ";"
			End If
			mMsgs(23) = errmsg
		End If
		'Define the liquid phase descriptor...
		If Phases(1) = True Then
			If stmode Then
				pd_name = LigPropMod & Vis_names(2) & Thc_names(2) & St_name & Dif_names(2)
				stpds = stpds & " Liquid1" & pd_name & "&Liquid1"
			End If
			mCmds(24) = "pd Liquid1" & pd_name & " liquid " & aprops_mod & " * * " & Vis_mods(2) & " " & Thc_mods(2) & " " & EOSmodel_stype & " * " & Dif_mods(2) & ";"
			mMsgs(24) = errmsg
			'Add key component...
			mCmds(25) = "key Liquid1" & pd_name & " not 007732-18-5;"
			mMsgs(25) = "Cannot define key component."
		End If
		'Define the liquid phase descriptor...
		If Phases(2) = True Then
			If stmode Then
				' Liquid2 reuses the index-2 names, so in stmode it gets the same suffix as
				' Liquid1 and differs only by its prefix.
				pd_name = LigPropMod & Vis_names(2) & Thc_names(2) & St_name & Dif_names(2)
				stpds = stpds & " Liquid2" & pd_name & "&Liquid2"
			End If
			mCmds(26) = "pd Liquid2" & pd_name & " liquid " & aprops_mod & " * * " & Vis_mods(2) & " " & Thc_mods(2) & " " & EOSmodel_stype & " * " & Dif_mods(2) & ";"
			mMsgs(26) = errmsg
			'Add key component...
			mCmds(27) = "key Liquid2" & pd_name & " not 007732-18-5;"
			mMsgs(27) = "Cannot define key component."
		End If
		'Define the water phase descriptor...
		If Phases(3) = True Then
			If stmode Then
				' Water takes viscosity entry 3 but thermal-conductivity and diffusion entry 2,
				' because the Thc and Dif arrays stop at index 2.
				pd_name = LigPropMod & Vis_names(3) & Thc_names(2) & St_name & Dif_names(2)
				stpds = stpds & " Water" & pd_name & "&Water"
			End If
			mCmds(28) = "pd Water" & pd_name & " liquid " & aprops_mod & " * * " & Vis_mods(3) & " " & Thc_mods(2) & " " & EOSmodel_stype & " * " & Dif_mods(2) & ";"
			mMsgs(28) = errmsg
			'Add key component...
			mCmds(29) = "key Water" & pd_name & " 007732-18-5;"
			mMsgs(29) = "Cannot define key component."
		End If
		' The asphaltene phase is a liquid descriptor on the same property model, told apart by
		' its asphaltene key component.
		If Phases(9) = True Then
			If stmode Then
				pd_name = LigPropMod & Vis_names(2) & Thc_names(2) & St_name & Dif_names(2)
				stpds = stpds & " Asphaltene" & pd_name & "&Asphaltene"
			End If
			mCmds(30) = "pd Asphaltene" & pd_name & " liquid " & aprops_mod & " * * " & Vis_mods(2) & " " & Thc_mods(2) & " " & EOSmodel_stype & " * " & Dif_mods(2) & ";"
			mMsgs(30) = "cannot define asphaltene phase. "
			'Add key component...
			mCmds(31) = "key Asphaltene" & pd_name & " asphaltene;"
			mMsgs(31) = "cannot define key component "
		End If
		'Define the Hydrate I phase descriptor...
		If Phases(4) = True Then
			If stmode Then
				' Solid descriptors build their stmode suffix from lg_mod, not RefMod_str, for
				' example "Hydrate1MrksanrtlMhyd1", even when the mixing model is built on
				' Mreffluid.
				pd_name = lg_mod & Hyd1Mod
				stpds = stpds & " Hydrate1" & pd_name & "&Hydrate1"
			End If
			mCmds(32) = "pd Hydrate1" & pd_name & " hydrate " & Hyd1_mix_str & ";"
			mMsgs(32) = errmsg
		End If
		'Define the Hydrate II phase descriptor...
		If Phases(5) = True Then
			If stmode Then
				pd_name = lg_mod & Hyd2Mod
				stpds = stpds & " Hydrate2" & pd_name & "&Hydrate2"
			End If
			mCmds(33) = "pd Hydrate2" & pd_name & " hydrate " & Hyd2_mix_str & ";"
			mMsgs(33) = errmsg
		End If
		'Define the Hydrate H phase descriptor...
		If Phases(6) = True Then
			If stmode Then
				pd_name = lg_mod & HydHMod
				stpds = stpds & " HydrateH" & pd_name & "&HydrateH"
			End If
			mCmds(34) = "pd HydrateH" & pd_name & " hydrate " & HydH_mix_str & ";"
			mMsgs(34) = errmsg
		End If
		'Define the Ice phase descriptor...
		If Phases(7) = True Then
			If stmode Then
				pd_name = lg_mod & IceMod
				stpds = stpds & " Ice" & pd_name & "&Ice"
			End If
			mCmds(35) = "pd Ice" & pd_name & " condensed " & Ice_mix_str & ";"
			mMsgs(35) = errmsg
		End If
		'Define the Wax phase descriptor...
		If Phases(8) = True Then
			If stmode Then
				' The wax descriptor refers to the wax model from slot 8, for example
				' "mwaxMreffluid" when asphaltene is also chosen.
				pd_name = lg_mod & aprops_diff
				stpds = stpds & " Wax" & pd_name & "&Wax"
			End If
			mCmds(36) = "pd Wax" & pd_name & " solidsolution " & aprops_diff & ";"
			mMsgs(36) = "cannot define wax phase. "
		End If

		'Propogate any changes to output properties
		Call PropOutLevel(aphase, aDiffMod, mCmds(37), mMsgs(37))

		'Calc default model and add to overall model string...
		Call ModelDefine(NOILDFTModel, 37, mCmds, mMsgs)

		' The input display is refreshed only when ions were removed here or by RemoveIonSalt.
		If asp_chk = True Then
			Call UpdateInputDisplay()
			Call UpdateInputDisplayStr()
		End If

	End Sub

	''' <summary>
	''' aEOSModel picks the equation of state: 0 LKP, 1 BWRS, 2 PC-SAFT, 3 PC-SAFT lyngby, 4 LK. Any
	''' other value shows a message and leaves.
	''' </summary>
	Private Sub ModelNCEOS(ByRef stmode As Boolean, ByRef stpds As String, ByRef aEOSModel As Integer, ByRef aTPModel() As Integer, ByRef aDiffMod As Integer, ByRef Phases() As Boolean)
		'Defines default NCEOS flash and pd's
		Dim Cancel As Boolean
		Dim DefUILevel As Integer
		Dim I As Integer
		Dim mCmds(), mMsgs() As String

		Dim asp_chk As Boolean
		Dim RefMod_str As String
		Dim errmsg As String
		Dim pd_name As String
		Dim lg_mod As String
		Dim nmod As String
		Dim n_tp As Integer
		Dim St_name As String
		Dim EOSmodel_stype As String

		Dim aprops_th As String
		Dim aphase() As Boolean
		Dim Vis_names(3) As String
		Dim Vis_mods(3) As String
		Dim Thc_names(2) As String
		Dim Thc_mods(2) As String
		Dim Dif_names(2) As String
		Dim Dif_mods(2) As String

		' Slot 22 is the last step passed to ModelDefine, and slot 23 is never filled.
		ReDim mCmds(23)
		ReDim mMsgs(23)
		ReDim aphase(3)

		I = 1
		Do While I <= 23
			mCmds(I) = vbNullString
			I = I + 1
		Loop 
		pd_name = vbNullString
		stpds = vbNullString
		Me.Cursor = Windows.Forms.Cursors.WaitCursor 'Change mouse to hourglass

		'Remove sodium, chloride and ammonium ions if necessary
		Call RemoveIonSalt(2, 3, asp_chk, Cancel)
		If Cancel = True Then
			Me.Cursor = Windows.Forms.Cursors.Default
			Exit Sub
		End If

		If Not stmode Then
			mCmds(1) = "remove pds; remove models; remove bipsets;"
			mMsgs(1) = "Cannot remove current models."
		End If

		' DefUILevel is the slot of the EOS model command, and the transport commands start from
		' the slot after it.
		DefUILevel = 4

		Select Case aEOSModel
			Case 0
				If cbxOwnBIPs.CheckState = System.Windows.Forms.CheckState.Checked Then
					' Only the LKP option adds the oilandgas databank. The other options load
					' their BIP file without it.
					mCmds(2) = "bipdata owninfobips """ & MFApp_path & "owninfobips.bin" & """ oilandgas;"
				Else
					mCmds(2) = "bipdata oilandgas infobips;"
				End If
				mCmds(3) = "bipset LKPBIP 1;"
				RefMod_str = "Mlkplk"
				mCmds(4) = "model " & RefMod_str & " lkp lkp LKPBIP;"
				nmod = "LKP"
			Case 4
				If cbxOwnBIPs.CheckState = System.Windows.Forms.CheckState.Checked Then
					mCmds(2) = "bipdata owninfobips """ & MFApp_path & "owninfobips.bin" & """;"
				Else
					mCmds(2) = "bipdata infobips;"
				End If
				mCmds(3) = "bipset LKBIP 1;"
				RefMod_str = "Mlk"
				mCmds(4) = "model " & RefMod_str & " lkp lk LKBIP;"
				nmod = "LK"
			Case 1
				If cbxOwnBIPs.CheckState = System.Windows.Forms.CheckState.Checked Then
					mCmds(2) = "bipdata owninfobips """ & MFApp_path & "owninfobips.bin" & """;"
				Else
					mCmds(2) = "bipdata infobips;"
				End If
				mCmds(3) = "bipset BWRSBIP 1;"
				RefMod_str = "Mbwrs"
				mCmds(4) = "model " & RefMod_str & " bwrs bwrs BWRSBIP;"
				nmod = "BWRS"
			Case 2
				If cbxOwnBIPs.CheckState = System.Windows.Forms.CheckState.Checked Then
					mCmds(2) = "bipdata owninfobips """ & MFApp_path & "owninfobips.bin" & """;"
				Else
					mCmds(2) = "bipdata infobips;"
				End If
				' The SAFT options define two bipsets, the second with constant association, and
				' the model takes both.
				mCmds(3) = "bipset SAFTBIP 1; bipset SAFTBIP-2 1 constant association;"
				RefMod_str = "Mpcsaft"
				mCmds(4) = "model " & RefMod_str & " saft pc original SAFTBIP SAFTBIP-2;"
				nmod = "PC-SAFT"
			Case 3
				If cbxOwnBIPs.CheckState = System.Windows.Forms.CheckState.Checked Then
					mCmds(2) = "bipdata owninfobips """ & MFApp_path & "owninfobips.bin" & """;"
				Else
					mCmds(2) = "bipdata infobips;"
				End If
				mCmds(3) = "bipset SAFTLBBIP 1; bipset SAFTLBBIP-2 1 constant association;"
				RefMod_str = "Mpcsaftlb"
				mCmds(4) = "model " & RefMod_str & " saft lyngby original SAFTLBBIP SAFTLBBIP-2;"
				nmod = "PC-SAFTLB"
			Case Else
				' This exit happens before ModelDefine, so nothing is queued for an unknown
				' option.
				MsgBox("Unrecognised EOS model option: " & CStr(aEOSModel), MsgBoxStyle.Exclamation, "Multiflash")
				Me.Cursor = Windows.Forms.Cursors.Default
				Exit Sub
		End Select 'aEOSModel

		' The same model serves as the reference for transport properties and as the property
		' model in every descriptor.
		lg_mod = RefMod_str
		mMsgs(2) = "Cannot define BIP databank."
		mMsgs(3) = "Cannot define BIPset for EOS model."
		mMsgs(DefUILevel) = "Cannot define EOS model."

		'Define thermodynamic model for fluid phase...
		aprops_th = ""
		St_name = ""
		EOSmodel_stype = ""
		Call ModelTransportProps(aTPModel, aDiffMod, lg_mod, lg_mod, 5, aprops_th, aphase, n_tp, Vis_names, Vis_mods, Thc_names, Thc_mods, St_name, EOSmodel_stype, Dif_names, Dif_mods)
		' Transport commands fill slots 5 to 4+n_tp, so n_tp must not exceed 9 to keep clear of
		' slot 14.
		For I = 1 To n_tp
			mCmds(DefUILevel + I) = mCmdTP(I)
			mMsgs(DefUILevel + I) = mMsgTP(I)
		Next I
		nmod = nmod & " with " & aprops_th
		If Not stmode Then
			mCmds(14) = "remove pd;"
		End If
		' The message is set even in stmode, when slot 14 holds no command.
		mMsgs(14) = "Cannot remove existing phase descriptors."
		errmsg = "Cannot define phase descriptors."
		'Define the gas phase descriptor...
		If Phases(0) = True Then
			If stmode Then
				pd_name = RefMod_str & Vis_names(1) & Thc_names(1) & Dif_names(1)
				stpds = stpds & " Gas" & pd_name & "&Gas"
			End If
			' As in the hydrate method, the surface-tension field is put into the gas descriptor
			' only when it holds "lgst".
			If VB.InStr(EOSmodel_stype, "lgst", CompareMethod.Binary) <> 0 Then
				mCmds(15) = "pd Gas" & pd_name & " gas " & lg_mod & " * * " & Vis_mods(1) & " " & Thc_mods(1) & " " & EOSmodel_stype & " * " & Dif_mods(1) & ";"
			Else
				mCmds(15) = "pd Gas" & pd_name & " gas " & lg_mod & " * * " & Vis_mods(1) & " " & Thc_mods(1) & " * * " & Dif_mods(1) & ";"
			End If
			mMsgs(15) = errmsg
		End If
		'Define the liquid phase descriptor...
		If Phases(1) = True Then
			If stmode Then
				pd_name = RefMod_str & Vis_names(2) & Thc_names(2) & St_name & Dif_names(2)
				stpds = stpds & " Liquid1" & pd_name & "&Liquid1"
			End If
			mCmds(16) = "pd Liquid1" & pd_name & " liquid " & lg_mod & " * * " & Vis_mods(2) & " " & Thc_mods(2) & " " & EOSmodel_stype & " * " & Dif_mods(2) & ";"
			mMsgs(16) = errmsg
			'Add key component...
			mCmds(17) = "key Liquid1" & pd_name & " not 007732-18-5;"
			mMsgs(17) = "Cannot define key component."
		End If
		'Define the liquid phase descriptor...
		If Phases(2) = True Then
			If stmode Then
				pd_name = RefMod_str & Vis_names(2) & Thc_names(2) & St_name & Dif_names(2)
				stpds = stpds & " Liquid2" & pd_name & "&Liquid2"
			End If
			mCmds(18) = "pd Liquid2" & pd_name & " liquid " & lg_mod & " * * " & Vis_mods(2) & " " & Thc_mods(2) & " " & EOSmodel_stype & " * " & Dif_mods(2) & ";"
			mMsgs(18) = errmsg
			'Add key component...
			mCmds(19) = "key Liquid2" & pd_name & " not 007732-18-5;"
			mMsgs(19) = "Cannot define key component."
		End If
		'Define the water phase descriptor...
		If Phases(3) = True Then
			If stmode Then
				' Water takes viscosity entry 3 and shares the index-2 thermal-conductivity and
				' diffusion entries with the liquids.
				pd_name = RefMod_str & Vis_names(3) & Thc_names(2) & St_name & Dif_names(2)
				stpds = stpds & " Water" & pd_name & "&Water"
			End If
			mCmds(20) = "pd Water" & pd_name & " liquid " & lg_mod & " * * " & Vis_mods(3) & " " & Thc_mods(2) & " " & EOSmodel_stype & " * " & Dif_mods(2) & ";"
			mMsgs(20) = errmsg
			'Add key component...
			mCmds(21) = "key Water" & pd_name & " 007732-18-5;"
			mMsgs(21) = "Cannot define key component."
		End If

		'Propogate any changes to output properties
		Call PropOutLevel(aphase, aDiffMod, mCmds(22), mMsgs(22))

		'Calc default model and add to overall model string...
		Call ModelDefine(nmod, 22, mCmds, mMsgs)

		If asp_chk = True Then
			Call UpdateInputDisplay()
			Call UpdateInputDisplayStr()
		End If

	End Sub

End Class
