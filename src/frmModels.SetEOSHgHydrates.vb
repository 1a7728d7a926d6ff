' Syncs the model tabs of the form with the model and phases already defined, so the GUI shows
' what is active. SetEOS, SetHg and SetHydrates each try a series of candidate model descriptions.
' Each candidate is built in a ModelToCompare record and passed to SearchModel with a count NP,
' and each match ticks the matching option or checkbox. Each routine then calls
' SetTransportPropertyModels. It then maps the defined phases, read from the shared arrays gNPD,
' gPDName, gPDPhaseType, gPDKeyComp and gPDHydType, onto the phase checkboxes of its tab. These
' checkboxes are only ever set to Checked, except the hydrate box at index 4, so ticks made before
' a call stay in place.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmModels
	Inherits System.Windows.Forms.Form
	'Pre-defined Models with Excess volume added to RKSA (Character Constants used in MODULEMF.BAS)
	'RKS-HVPSM Model
	
	Private Sub SetEOS()
		
		' One record is reused for every candidate. Entries written for an earlier candidate stay
		' in the arrays when a later candidate sets fewer of them; for example, the PR test with
		' NP = 0 still carries the four RKSA entries from before.
		Dim MC As ModelToCompare
		Dim Message As String
		Dim NP As Integer
		' The arrays must be sized before any Entry or value is assigned. Slots 1 to 4 are used
		' and slot 0 is left empty.
		ReDim MC.Entry(4)
		ReDim MC.value(4)
		'
		NP = 4
		' The CSMA test stands apart from the chain below. It only sets the GERG checkbox, and the
		' equation-of-state chain still runs whether or not it matches.
		MC.Model = "CSMA"
		MC.Entry(1) = "VARIANT"
		MC.value(1) = "GERG"
		MC.Entry(2) = "BIP SET"
		MC.value(2) = "CSMABIP"
		MC.Entry(3) = "BIP SET"
		MC.value(3) = "CSMABIP-2"
		MC.Entry(4) = "BIP SET"
		MC.value(4) = "CSMABIP-3"
		' Four entry pairs are passed here, and three of them offer alternative parameter sets
		' under the same BIP SET key.
		If SearchModel(MC, NP) Then
			CheckBox_GERG.Checked = True
		End If
		'
		
		NP = 2
		' From here on the candidates form an else chain, so the first match picks the optEOS
		' option and no later candidate is tried. The order of the tests therefore decides which
		' option wins when several could match.
		MC.Model = "RKS"
		MC.Entry(1) = "VARIANT"
		MC.value(1) = "RKS"
		MC.Entry(2) = "BIP SET"
		MC.value(2) = "RKSBIP"
		
		' Both RKS candidates differ only in the first variant, so index 0 means the RKS variant
		' and index 1 means the API variant.
		If SearchModel(MC, NP) Then
			optEOS(0).Checked = True
		Else
			MC.Model = "RKS"
			MC.Entry(1) = "VARIANT"
			MC.value(1) = "API"
			MC.Entry(2) = "BIP SET"
			MC.value(2) = "RKSBIP"
			If SearchModel(MC, NP) Then
				optEOS(1).Checked = True
			Else
				' NP rises to 4 because the RKSA candidates fill all four entry pairs, with three
				' variants and one parameter set.
				NP = 4
				MC.Model = "RKSA"
				MC.Entry(1) = "VARIANT"
				MC.value(1) = "PSAT"
				MC.Entry(2) = "VARIANT"
				MC.value(2) = "LDEN"
				MC.Entry(3) = "VARIANT"
				MC.value(3) = "VDW"
				MC.Entry(4) = "BIP SET"
				MC.value(4) = "RKSABIP"
				If SearchModel(MC, NP) Then
					optEOS(2).Checked = True
				Else
					MC.Model = "RKSA"
					MC.Entry(1) = "VARIANT"
					MC.value(1) = "PSAT"
					MC.Entry(2) = "VARIANT"
					MC.value(2) = "LDEN"
					MC.Entry(3) = "VARIANT"
					MC.value(3) = "NRTL"
					MC.Entry(4) = "BIP SET"
					MC.value(4) = "RKSABIP3"
					If SearchModel(MC, NP) Then
						optEOS(3).Checked = True
					Else
						MC.Model = "RKSA"
						MC.Entry(1) = "VARIANT"
						MC.value(1) = "RKS"
						MC.Entry(2) = "VARIANT"
						MC.value(2) = "LDEN"
						MC.Entry(3) = "VARIANT"
						MC.value(3) = "HVPSM"
						MC.Entry(4) = "BIP SET"
						MC.value(4) = "RKSABIP3"
						If SearchModel(MC, NP) Then
							' The index comes from the constant RKS_HVPMod rather than a literal.
							optEOS(RKS_HVPMod).Checked = True
						Else
							' The plain PR check passes NP = 0, with only the model name set for
							' this candidate.
							NP = 0
							MC.Model = "PR"
							If SearchModel(MC, NP) Then
								optEOS(4).Checked = True
							Else
								' Either PR form, with no entries or with the PRBIP set, selects
								' the same option 4.
								NP = 1
								MC.Model = "PR"
								MC.Entry(1) = "BIP SET"
								MC.value(1) = "PRBIP"
								If SearchModel(MC, NP) Then
									optEOS(4).Checked = True
								Else
									' Several near-miss definitions below are mapped onto an
									' existing option, and a warning tells the user that the GUI
									' shows only an approximation of the defined model.
									NP = 4
									MC.Model = "PRA"
									MC.Entry(1) = "VARIANT"
									MC.value(1) = "PR"
									MC.Entry(2) = "VARIANT"
									MC.value(2) = "PR"
									MC.Entry(3) = "VARIANT"
									MC.value(3) = "VDW"
									MC.Entry(4) = "BIP SET"
									MC.value(4) = "PRABIP"
									If SearchModel(MC, NP) Then
										optEOS(4).Checked = True
										' Option 4 is ticked and then the user is warned that the
										' match is only a variation.
										Message = "Pre-defined model is a variation of PR in the GUI"
										MsgBox(Message, MsgBoxStyle.Exclamation, "Multiflash")
									Else
										NP = 4
										MC.Model = "PRA"
										MC.Entry(1) = "VARIANT"
										MC.value(1) = "PSAT"
										MC.Entry(2) = "VARIANT"
										MC.value(2) = "LDEN"
										MC.Entry(3) = "VARIANT"
										MC.value(3) = "VDW"
										MC.Entry(4) = "BIP SET"
										MC.value(4) = "PRABIP"
										If SearchModel(MC, NP) Then
											optEOS(5).Checked = True
										Else
											' Only three pairs are passed, so this candidate has
											' no BIP SET entry.
											NP = 3
											MC.Model = "PRA"
											MC.Entry(1) = "VARIANT"
											MC.value(1) = "PR"
											MC.Entry(2) = "VARIANT"
											MC.value(2) = "LDEN"
											MC.Entry(3) = "VARIANT"
											MC.value(3) = "VDW"
											If SearchModel(MC, NP) Then
												optEOS(5).Checked = True
												Message = "Pre-defined model is a variation of PRA in the GUI"
												MsgBox(Message, MsgBoxStyle.Exclamation, "Multiflash")
											Else
												NP = 3
												MC.Model = "PRA"
												MC.Entry(1) = "VARIANT"
												MC.value(1) = "PR78"
												MC.Entry(2) = "VARIANT"
												MC.value(2) = "LDEN"
												MC.Entry(3) = "VARIANT"
												MC.value(3) = "VDW"
												If SearchModel(MC, NP) Then
													optEOS(9).Checked = True
												Else
													NP = 3
													MC.Model = "PRA"
													MC.Entry(1) = "VARIANT"
													MC.value(1) = "PR78"
													MC.Entry(2) = "VARIANT"
													MC.value(2) = "PR"
													MC.Entry(3) = "VARIANT"
													MC.value(3) = "VDW"
													If SearchModel(MC, NP) Then
														optEOS(9).Checked = True
														Message = "Pre-defined model is a variation of PR78 in the GUI"
														MsgBox(Message, MsgBoxStyle.Exclamation, "Multiflash")
													Else
														NP = 4
														MC.Model = "PRA"
														MC.Entry(1) = "VARIANT"
														MC.value(1) = "PSAT78"
														MC.Entry(2) = "VARIANT"
														MC.value(2) = "LDEN"
														MC.Entry(3) = "VARIANT"
														MC.value(3) = "VDW"
														MC.Entry(4) = "BIP SET"
														MC.value(4) = "PR78ABIP"
														If SearchModel(MC, NP) Then
															optEOS(10).Checked = True
														Else
															NP = 3
															MC.Model = "PRA"
															MC.Entry(1) = "VARIANT"
															MC.value(1) = "PR"
															MC.Entry(2) = "VARIANT"
															MC.value(2) = "LDEN"
															MC.Entry(3) = "VARIANT"
															MC.value(3) = "VDW"
															If SearchModel(MC, NP) Then
																optEOS(10).Checked = True 'Cannot revert any further to old model so do not format the Disabled option
																Message = "Pre-defined model is a variation of PR78 in the GUI"
																MsgBox(Message, MsgBoxStyle.Exclamation, "Multiflash")
															Else
																NP = 4
																MC.Model = "PRA"
																MC.Entry(1) = "VARIANT"
																MC.value(1) = "PR"
																MC.Entry(2) = "VARIANT"
																MC.value(2) = "LDEN"
																MC.Entry(3) = "VARIANT"
																MC.value(3) = "HVPSM"
																MC.Entry(4) = "BIP SET"
																MC.value(4) = "PRABIP3"
																If SearchModel(MC, NP) Then
																	optEOS(13).Checked = True
																Else
																	' The two PSRK candidates share their first three
																	' entries and differ only in the SUBMODEL value,
																	' which picks option 6 or option 8.
																	NP = 4
																	MC.Model = "RKSA"
																	MC.Entry(1) = "VARIANT"
																	MC.value(1) = "?"
																	MC.Entry(2) = "VARIANT"
																	MC.value(2) = "?"
																	MC.Entry(3) = "VARIANT"
																	MC.value(3) = "PSRK"
																	MC.Entry(4) = "SUBMODEL"
																	MC.value(4) = "MUNIFACPSRK"
																	If SearchModel(MC, NP) Then
																		optEOS(6).Checked = True
																	Else
																		NP = 4
																		MC.Model = "RKSA"
																		MC.Entry(1) = "VARIANT"
																		MC.value(1) = "?"
																		MC.Entry(2) = "VARIANT"
																		MC.value(2) = "?"
																		MC.Entry(3) = "VARIANT"
																		MC.value(3) = "PSRK"
																		MC.Entry(4) = "SUBMODEL"
																		MC.value(4) = "MNRTLVLE"
																		If SearchModel(MC, NP) Then
																			optEOS(8).Checked = True
																		Else
																			' NP is 2 although a third pair is filled in, so
																			' only the first two pairs are given with the count.
																			NP = 2
																			MC.Model = "ASSOC"
																			MC.Entry(1) = "VARIANT"
																			MC.value(1) = "PSAT"
																			MC.Entry(2) = "BIP SET"
																			MC.value(2) = "ASSOCBIP"
																			MC.Entry(3) = "BIP SET"
																			MC.value(3) = "ASSOCBIP-2"
																			If SearchModel(MC, NP) Then
																				optEOS(7).Checked = True
																			Else
																				' This is the last candidate in the chain; if
																				' nothing matches, no optEOS option is changed here.
																				NP = 1
																				MC.Model = "ZJ"
																				MC.Entry(1) = "VARIANT"
																				MC.value(1) = "ZJ"
																				If SearchModel(MC, NP) Then
																					optEOS(ZJMod).Checked = True
																				End If
																			End If
																		End If
																	End If
																End If
															End If
														End If
													End If
												End If
											End If
										End If
									End If
								End If
							End If
						End If
					End If
				End If
			End If
		End If
		' Transport models are set after the equation-of-state choice and before any phase boxes
		' are updated.
		SetTransportPropertyModels()
		'
		Dim NL0Ph, I0Ph, NG As Integer
		Dim I, K As Integer
		Dim PDName As String
		'Multiflash-specific
		NG = 0
		' NG counts defined phases recognised by name. K counts only the hydrocarbon liquids
		' LIQUID1 and LIQUID2, which are later used to decide how to place liquids that have no
		' such name.
		K = 0
		' The phase arrays are indexed from 1 to gNPD. If gNPD is 0 no box is ticked, and the
		' fallback below is skipped because NG equals gNPD.
		For I = 1 To gNPD
			PDName = gPDName(I)
			Select Case PDName
				Case "GAS"
					NG = NG + 1
					cbxPhases_EOS(0).CheckState = System.Windows.Forms.CheckState.Checked
				Case "LIQUID1"
					NG = NG + 1
					K = K + 1
					cbxPhases_EOS(1).CheckState = System.Windows.Forms.CheckState.Checked
				Case "LIQUID2"
					NG = NG + 1
					K = K + 1
					cbxPhases_EOS(2).CheckState = System.Windows.Forms.CheckState.Checked
				Case "WATER"
					NG = NG + 1
					cbxPhases_EOS(3).CheckState = System.Windows.Forms.CheckState.Checked
			End Select
		Next I
		'====================================================
		If NG < gNPD Then
			'Undefined phases still exist
			NL0Ph = 0
			'====================================================
			For I = 1 To gNPD
				' The fallback goes by phase type. A GAS-type phase ticks the gas box, and a
				' LIQUID-type phase goes to the water box when its key component is water.
				If gPDPhaseType(I) = "GAS" Then
					cbxPhases_EOS(0).CheckState = System.Windows.Forms.CheckState.Checked
				ElseIf gPDPhaseType(I) = "LIQUID" Then
					' Water is recognised either by name or by its registry-number string, so
					' either form must be kept in both tests.
					If gPDKeyComp(I) = "WATER" Or gPDKeyComp(I) = "007732-18-5" Then
						cbxPhases_EOS(3).CheckState = System.Windows.Forms.CheckState.Checked
					Else
						' NL0Ph counts every non-water liquid by type, including any that were
						' already matched by name above.
						NL0Ph = NL0Ph + 1
					End If
				End If
			Next I
			'====================================================
			I0Ph = 0
			' When no liquid was named, non-water liquids fill the two liquid boxes in order. For
			' example, with three such liquids I0Ph goes 1, 2, 3, which ticks box 1, then box 2,
			' then both again.
			If K = 0 Then 'if NON AVAILABLE
				'====================================================
				For I = 1 To gNPD
					'====================================================
					If gPDPhaseType(I) = "LIQUID" Then
						' The same water test as above keeps the aqueous phase out of the
						' hydrocarbon liquid count.
						If gPDKeyComp(I) <> "WATER" And gPDKeyComp(I) <> "007732-18-5" Then
							I0Ph = I0Ph + 1
							If I0Ph = 1 Then
								cbxPhases_EOS(1).CheckState = System.Windows.Forms.CheckState.Checked
							ElseIf I0Ph = 2 Then
								cbxPhases_EOS(2).CheckState = System.Windows.Forms.CheckState.Checked
							Else
								' A third or later non-water liquid only re-ticks both boxes,
								' since there are just two hydrocarbon liquid boxes.
								cbxPhases_EOS(1).CheckState = System.Windows.Forms.CheckState.Checked
								cbxPhases_EOS(2).CheckState = System.Windows.Forms.CheckState.Checked
							End If
						End If
						'====================================================
					End If
				Next I
			ElseIf NL0Ph > K And K = 1 Then
				'====================================================
				For I = 1 To gNPD
					'====================================================
					If gPDPhaseType(I) = "LIQUID" Then
						' This branch runs only when exactly one liquid was named and more
						' non-water liquids are defined by type. Each one ticks the first of boxes
						' 1 and 2 that is still unchecked. When K is 2, no box is added.
						If gPDKeyComp(I) <> "WATER" And gPDKeyComp(I) <> "007732-18-5" Then
							' If both boxes are already checked, nothing changes for this phase.
							If cbxPhases_EOS(1).CheckState = System.Windows.Forms.CheckState.Unchecked Then
								cbxPhases_EOS(1).CheckState = System.Windows.Forms.CheckState.Checked
							ElseIf cbxPhases_EOS(2).CheckState = System.Windows.Forms.CheckState.Unchecked Then
								cbxPhases_EOS(2).CheckState = System.Windows.Forms.CheckState.Checked
							End If
							'====================================================
						End If
						'====================================================
					End If
				Next I
			End If
		End If
	End Sub
	
	
	''' <summary>
	''' SetHg tests three candidates, each on its own rather than in an else chain, so every one is
	''' tried and each match ticks its own option. The phase mapping then uses the mercury tab
	''' boxes: 0 gas, 1 liquid, 2 water, 3 mercury, 4 solid mercury and 5 ice.
	''' </summary>
	Private Sub SetHg()
		
		Dim SM As ModelToCompare
		Dim I As Integer
		Dim NP As Integer
		Dim PDName As String
		Dim K As Integer
		' The record must be sized before its entries are set; slots 1 to 4 are used.
		ReDim SM.Entry(4)
		ReDim SM.value(4)
		'
		
		NP = 4
		SM.Model = "RKSA"
		SM.Entry(1) = "VARIANT"
		SM.value(1) = "PSAT"
		SM.Entry(2) = "VARIANT"
		SM.value(2) = "LDEN"
		SM.Entry(3) = "VARIANT"
		SM.value(3) = "VDW"
		SM.Entry(4) = "BIP SET"
		SM.value(4) = "RKSABIP"
		' A match here does not stop the PR78 and CPA tests that follow.
		If SearchModel(SM, NP) Then optRKSAHg.Checked = True
		
		NP = 4
		SM.Model = "PRA"
		SM.Entry(1) = "VARIANT"
		SM.value(1) = "PSAT78"
		SM.Entry(2) = "VARIANT"
		SM.value(2) = "LDEN"
		SM.Entry(3) = "VARIANT"
		SM.value(3) = "VDW"
		SM.Entry(4) = "BIP SET"
		SM.value(4) = "PR78ABIP"
		' A later match also sets Checked on its own option, so the Checked calls run in the order
		' RKSA, PR78, CPA.
		If SearchModel(SM, NP) Then optPR78Hg.Checked = True
		
		NP = 2
		SM.Model = "ASSOC"
		SM.Entry(1) = "VARIANT"
		SM.value(1) = "PSAT"
		SM.Entry(2) = "BIP SET"
		SM.value(2) = "ASSOCBIP"
		SM.Entry(3) = "BIP SET"
		SM.value(3) = "ASSOCBIP-2"
		' NP = 2 is given with three filled pairs, as in the CPA test in SetEOS.
		If SearchModel(SM, NP) Then
			optCPAHg.Checked = True
		End If
		
		' Transport models are set before any phase boxes are updated.
		SetTransportPropertyModels()
		'
		Dim NG, NL0Ph, I0Ph As Integer
		'====================================================
		NG = 0
		' Unlike SetEOS, K here counts LIQUID1, WATER and MERCURY. A named water or mercury phase
		' therefore also keeps the K = 0 fallback from running.
		K = 0
		For I = 1 To gNPD
			'====================================================
			'Multiflash-specific
			PDName = gPDName(I)
			Select Case PDName
				Case "GAS"
					NG = NG + 1
					cbxPhases_HG(0).CheckState = System.Windows.Forms.CheckState.Checked
				Case "LIQUID1"
					NG = NG + 1
					K = K + 1
					cbxPhases_HG(1).CheckState = System.Windows.Forms.CheckState.Checked
				Case "WATER"
					NG = NG + 1
					K = K + 1
					cbxPhases_HG(2).CheckState = System.Windows.Forms.CheckState.Checked
				' Mercury as a named liquid phase goes to box 3.
				Case "MERCURY"
					NG = NG + 1
					K = K + 1
					cbxPhases_HG(3).CheckState = System.Windows.Forms.CheckState.Checked
				Case "SOLIDHG"
					NG = NG + 1
					cbxPhases_HG(4).CheckState = System.Windows.Forms.CheckState.Checked
				Case "ICE"
					NG = NG + 1
					cbxPhases_HG(5).CheckState = System.Windows.Forms.CheckState.Checked
			End Select
		Next I
		'====================================================
		If NG < gNPD Then 'Undefined phases still exist
			'====================================================
			NL0Ph = 0
			' Both water and mercury liquids are recognised either by name or by registry-number
			' string, and go to boxes 2 and 3.
			For I = 1 To gNPD
				'====================================================
				If gPDPhaseType(I) = "GAS" Then
					cbxPhases_HG(0).CheckState = System.Windows.Forms.CheckState.Checked
				ElseIf gPDPhaseType(I) = "LIQUID" Then
					' Only liquids that are neither water nor mercury add to NL0Ph.
					If gPDKeyComp(I) = "WATER" Or gPDKeyComp(I) = "007732-18-5" Then
						cbxPhases_HG(2).CheckState = System.Windows.Forms.CheckState.Checked
					ElseIf gPDKeyComp(I) = "MERCURY" Or gPDKeyComp(I) = "007439-97-6" Then
						cbxPhases_HG(3).CheckState = System.Windows.Forms.CheckState.Checked
					Else
						NL0Ph = NL0Ph + 1
					End If
				End If
			Next I
			'====================================================
			I0Ph = 0
			' This fallback excludes only water by key component. Each counted liquid ticks box 1,
			' and a third or later one also ticks box 2, which on this tab is the water box.
			If K = 0 Then
				'====================================================
				For I = 1 To gNPD
					'====================================================
					If gPDPhaseType(I) = "LIQUID" Then
						If gPDKeyComp(I) <> "WATER" And gPDKeyComp(I) <> "007732-18-5" Then
							I0Ph = I0Ph + 1
							' The first and second counted liquids both tick box 1, since this tab
							' has a single hydrocarbon liquid box.
							If I0Ph = 1 Then
								cbxPhases_HG(1).CheckState = System.Windows.Forms.CheckState.Checked
							ElseIf I0Ph = 2 Then
								cbxPhases_HG(1).CheckState = System.Windows.Forms.CheckState.Checked
							Else
								' For example, with three non-water liquids box 1 is ticked three
								' times, and box 2 is ticked on the third.
								cbxPhases_HG(1).CheckState = System.Windows.Forms.CheckState.Checked
								cbxPhases_HG(2).CheckState = System.Windows.Forms.CheckState.Checked
							End If
						End If
						'====================================================
					End If
				Next I
			ElseIf NL0Ph > K And K = 1 Then
				'====================================================
				For I = 1 To gNPD
					'====================================================
					If gPDPhaseType(I) = "LIQUID" Then
						' This runs only when one liquid was named by K's count and more non-water
						' liquids exist by type.
						If gPDKeyComp(I) <> "WATER" And gPDKeyComp(I) <> "007732-18-5" Then
							If Not cbxPhases_HG(1).CheckState Then
								cbxPhases_HG(1).CheckState = System.Windows.Forms.CheckState.Checked
							ElseIf Not cbxPhases_HG(2).CheckState Then
								cbxPhases_HG(2).CheckState = System.Windows.Forms.CheckState.Checked
							End If
						End If
						'====================================================
					End If
				Next I
			End If
		End If
	End Sub
	
	''' <summary>
	''' SetHydrates picks the hydrate fluid model, maps liquid, gas and water phases as SetEOS does,
	''' and then maps hydrate structures. The cbxHydrates boxes are 0 structure I, 1 structure II, 2
	''' structure H, 3 ice, 4 the BPNUC ice phase and 5 NaCl.
	''' </summary>
	Private Sub SetHydrates()
		
		Dim I, JH As Integer
		Dim PDName As String
		Dim K As Integer
		Dim NHyF As Integer
		'Take the defined model selection and set the MOdels TAB to reflect it
		Dim SM As ModelToCompare
		ReDim SM.Entry(4)
		ReDim SM.value(4)
		Dim NP As Integer
		' The electrolyte test is nested inside the CPA match. Without a CPA match, no
		' optHydFlModel option is changed.
		NP = 1
		SM.Model = "ASSOC"
		SM.Entry(1) = "VARIANT"
		SM.value(1) = "PSAT"
		SM.Entry(2) = "BIP SET"
		SM.value(2) = "ASSOCBIP"
		SM.Entry(3) = "BIP SET"
		SM.value(3) = "ASSOCBIP-2"
		' NP = 1 is given here although three pairs are filled.
		If SearchModel(SM, NP) Then
			NP = 4
			SM.Model = "LRELECTROLYTE"
			SM.Entry(1) = "VARIANT"
			SM.value(1) = "DH"
			SM.Entry(2) = "VARIANT"
			SM.value(2) = "BORN"
			SM.Entry(3) = "VARIANT"
			SM.value(3) = "VIRIAL"
			SM.Entry(4) = "BIP SET"
			SM.value(4) = "ELECBIP"
			' A CPA match plus this electrolyte model selects option 3.
			If SearchModel(SM, NP) Then
				optHydFlModel(3).Checked = True
			Else
				' A CPA match without the electrolyte model falls back to option 1.
				optHydFlModel(1).Checked = True
			End If
		End If
		' Transport models are set before the phase and hydrate boxes are updated.
		SetTransportPropertyModels()
		'
		Dim NG, NL0Ph, NHYT, I0Ph As Integer
		' JH counts hydrates found by name. It is compared later with NHYT, the count found by
		' phase type.
		NG = 0
		K = 0
		JH = 0
		'====================================================
		For I = 1 To gNPD
			'====================================================
			'MultiFlash-specific code
			PDName = gPDName(I)
			Select Case PDName
				Case "GAS"
					NG = NG + 1
					cbxPhases_Hydrates(0).CheckState = System.Windows.Forms.CheckState.Checked
				Case "LIQUID1"
					NG = NG + 1
					K = K + 1
					cbxPhases_Hydrates(1).CheckState = System.Windows.Forms.CheckState.Checked
				Case "LIQUID2"
					NG = NG + 1
					K = K + 1
					cbxPhases_Hydrates(2).CheckState = System.Windows.Forms.CheckState.Checked
				Case "WATER"
					NG = NG + 1
					cbxPhases_Hydrates(3).CheckState = System.Windows.Forms.CheckState.Checked
				Case "HYDRATE1"
					NG = NG + 1
					JH = JH + 1
					cbxHydrates(0).CheckState = System.Windows.Forms.CheckState.Checked
				Case "HYDRATE2"
					NG = NG + 1
					JH = JH + 1
					cbxHydrates(1).CheckState = System.Windows.Forms.CheckState.Checked
				Case "HYDRATEH"
					NG = NG + 1
					JH = JH + 1
					cbxHydrates(2).CheckState = System.Windows.Forms.CheckState.Checked
				Case "ICE"
					NG = NG + 1
					cbxHydrates(3).CheckState = System.Windows.Forms.CheckState.Checked
				Case "NACL"
					NG = NG + 1
					cbxHydrates(5).CheckState = System.Windows.Forms.CheckState.Checked
			End Select
		Next I
		
		' The liquid and gas fallback below works the same way as in SetEOS. The hydrate fallback
		' runs inside this block too, so it applies only when some phase was not matched by name.
		If NG < gNPD Then
			'Undefined phases still exist
			'====================================================
			NL0Ph = 0
			' NHYT counts HYDRATE-type phases for the structure mapping below.
			NHYT = 0
			For I = 1 To gNPD
				'====================================================
				If gPDPhaseType(I) = "GAS" Then
					cbxPhases_Hydrates(0).CheckState = System.Windows.Forms.CheckState.Checked
				ElseIf gPDPhaseType(I) = "LIQUID" Then
					If gPDKeyComp(I) = "WATER" Or gPDKeyComp(I) = "007732-18-5" Then ' aqous
						cbxPhases_Hydrates(3).CheckState = System.Windows.Forms.CheckState.Checked
					Else
						NL0Ph = NL0Ph + 1
					End If
				ElseIf gPDPhaseType(I) = "HYDRATE" Then
					' Hydrate phases only add to this count here; their boxes are set in the later
					' loop.
					NHYT = NHYT + 1
				End If
			Next I
			'====================================================
			I0Ph = 0
			' As in SetEOS, the first two unnamed non-water liquids go to boxes 1 and 2, and any
			' further one re-ticks both.
			If K = 0 Then
				'====================================================
				For I = 1 To gNPD
					'====================================================
					If gPDPhaseType(I) = "LIQUID" Then
						If gPDKeyComp(I) <> "WATER" And gPDKeyComp(I) <> "007732-18-5" Then
							I0Ph = I0Ph + 1
							If I0Ph = 1 Then
								cbxPhases_Hydrates(1).CheckState = System.Windows.Forms.CheckState.Checked
							ElseIf I0Ph = 2 Then
								cbxPhases_Hydrates(2).CheckState = System.Windows.Forms.CheckState.Checked
							Else
								cbxPhases_Hydrates(1).CheckState = System.Windows.Forms.CheckState.Checked
								cbxPhases_Hydrates(2).CheckState = System.Windows.Forms.CheckState.Checked
							End If
						End If
						'====================================================
					End If
				Next I
			ElseIf NL0Ph > K And K = 1 Then
				'====================================================
				For I = 1 To gNPD
					'====================================================
					If gPDPhaseType(I) = "LIQUID" Then
						If gPDKeyComp(I) <> "WATER" And gPDKeyComp(I) <> "007732-18-5" Then
							If cbxPhases_Hydrates(1).CheckState = System.Windows.Forms.CheckState.Unchecked Then
								cbxPhases_Hydrates(1).CheckState = System.Windows.Forms.CheckState.Checked
							ElseIf cbxPhases_Hydrates(2).CheckState = System.Windows.Forms.CheckState.Unchecked Then
								cbxPhases_Hydrates(2).CheckState = System.Windows.Forms.CheckState.Checked
							End If
						End If
						'====================================================
					End If
				Next I
			End If
			
			'====================================================
			NHyF = 0
			' This runs only when more hydrates exist by type than by name. Each hydrate then
			' ticks its box by declared structure I, II or H.
			If NHYT > JH Then
				For I = 1 To gNPD
					'====================================================
					If gPDPhaseType(I) = "HYDRATE" Then
						NHyF = NHyF + 1
						' A declared structure always wins. NHyF still counts these phases, so it
						' shifts the position used for undeclared ones.
						If gPDHydType(I) = "I" Then
							cbxHydrates(0).CheckState = System.Windows.Forms.CheckState.Checked
						ElseIf gPDHydType(I) = "II" Then
							cbxHydrates(1).CheckState = System.Windows.Forms.CheckState.Checked
						ElseIf gPDHydType(I) = "H" Then
							cbxHydrates(2).CheckState = System.Windows.Forms.CheckState.Checked
						Else
							' An undeclared structure falls back to position. For example, the
							' second hydrate-type phase ticks box 1, and a fourth or later one
							' ticks nothing.
							If NHyF = 1 Then
								cbxHydrates(0).CheckState = System.Windows.Forms.CheckState.Checked
							ElseIf NHyF = 2 Then
								cbxHydrates(1).CheckState = System.Windows.Forms.CheckState.Checked
							ElseIf NHyF = 3 Then
								cbxHydrates(2).CheckState = System.Windows.Forms.CheckState.Checked
							End If
						End If
					End If
				Next I
			End If
		End If
		' Now turn on the Below Freezing ICE phase if BPNUC model is present
		NP = 0
		' This check runs last and outside the phase blocks. It both sets and clears box 4, so it
		' overrides whatever state that box had.
		SM.Model = "BPNUC"
		If SearchModel(SM, NP) Then
			' The BPNUC ice box follows the model list, not the phase definitions.
			cbxHydrates(4).CheckState = System.Windows.Forms.CheckState.Checked
		Else
			cbxHydrates(4).CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
	End Sub
End Class
