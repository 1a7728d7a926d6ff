' Reloads one saved model choice for a single tab of the models form. InitialiseModelsPreferences
' calls ReadModelsPreferences and then reads the shared gPreferModelEntryName and
' gPreferModelEntryValue arrays, whose count is gPreferModelCtr. It matches the stored captions
' and phase names against the form's option buttons and phase combo boxes. It then passes the mode
' index, transport flags, diffusivity and phase flags to that tab's Model routine, with
' gLoadPreferredModel raised only around the call. If nothing is saved the form disposes itself;
' any other mismatch just returns and applies no model.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO

Partial Friend Class frmModels
	Inherits System.Windows.Forms.Form
	' tab indicies
	''' <summary>
	''' Applies the saved model for one tab. Entry 1 names the tab and entry 2 gives the model by
	''' option caption. Fixed positions after that hold the transport flags and diffusivity, and the
	''' remaining entries are phase names with value 1 when enabled. Any mismatch leaves the current
	''' model unchanged.
	''' </summary>
	Sub InitialiseModelsPreferences()
		' Index of the matched option button in the tab's control array. It stays -1 when no
		' caption matches, and that is the signal to give up.
		Dim mode As Integer
		' EOS, NCEOS, ACT models
		Dim diff As Integer ' diffusivity model
		Dim GERG As Boolean
		' GERG OPTION
		Dim PhasesModelsPreferred As Boolean
		' Slots 1 to 3 hold the viscosity, thermal conductivity and surface tension flags; slot 0
		' is never set here.
		Dim PThC_SFT_flg_data(3) As Integer
		Dim gas_model As Integer
		' Sized for the largest phase list (ten combos on the CSOL tab); the other tabs fill only
		' the first three to six slots.
		Dim PhasesPreferred(9) As Boolean
		' Hydrate-structure choices, one per cbxHydrates combo; only the HYD tab fills and passes
		' them.
		Dim HydratesPreferred(5) As Boolean
		Dim i As Integer, j As Integer, k As Integer
		Dim PhaseStr As String
		Dim HydrateFlg As Boolean
		Dim AsphFlg As Boolean
		' Fills the global entry arrays and counter that every branch below reads by fixed
		' position.
		ReadModelsPreferences()
		' A zero or negative count means no saved entries. The form is disposed rather than left
		' half-initialised.
		If gPreferModelCtr <= 0 Then
			' no saved preferred models in file
			Me.Dispose()
			Exit Sub
		End If
		' get saved preferred phases from file and load them for each model and phase
		mode = -1
		PThC_SFT_flg_data(1) = 0
		PThC_SFT_flg_data(2) = 0
		PThC_SFT_flg_data(3) = 0
		diff = 0
		gas_model = -1
		PhasesModelsPreferred = False
		HydrateFlg = False
		AsphFlg = False
		' Clears every phase slot, so unused slots reach the Model routines as False.
		For j = 0 To 9
			PhasesPreferred(j) = False
		Next j
		' Only a record that starts with a TAB entry is applied. Any other first entry falls
		' through to the end with nothing changed.
		If gPreferModelEntryName(1) = "TAB" Then
			Select Case gPreferModelEntryValue(1)
				Case "CEOSTab"
					If gPreferModelEntryName(2) = "THERMO MODEL" Then
						' Captions are compared exactly (case and spaces count) against the 14 EOS
						' options, and the first match wins.
						For j = 0 To 13
							If optEOS(j).Text = gPreferModelEntryValue(2) Then
								mode = j
								Exit For
							End If
						Next j
					End If
					' An unknown or missing model caption skips the whole tab, because Cleanup is
					' simply the end of the method.
					If mode < 0 Then GoTo Cleanup
					' Val reads the leading number of the text, giving 0 for non-numeric text.
					' Option Strict Off lets the Double result be stored in an Integer, which
					' rounds any fraction.
					If gPreferModelEntryName(3) = "TP_VISC" Then PThC_SFT_flg_data(1) = Val(gPreferModelEntryValue(3))
					If gPreferModelEntryName(4) = "TP_THC" Then PThC_SFT_flg_data(2) = Val(gPreferModelEntryValue(4))
					If gPreferModelEntryName(5) = "TP_ST" Then PThC_SFT_flg_data(3) = Val(gPreferModelEntryValue(5))
					If gPreferModelEntryName(6) = "DIFFUSIVITY" Then diff = Val(gPreferModelEntryValue(6))
					GERG = False
					' Any non-zero numeric value turns the GERG option on; an absent entry leaves
					' it False.
					If gPreferModelEntryName(7) = "GERG_OPTION" Then
						If Val(gPreferModelEntryValue(7)) <> 0 Then GERG = True
					End If
					' The phase scan starts at entry 7, so the GERG entry is included. It only
					' matters if a phase caption happens to equal its name.
					For j = 0 To 3
						PhasesPreferred(j) = False
						' The combo text is trimmed and upper-cased, but the stored name is only
						' trimmed. Saved phase names therefore match only if they were stored in
						' upper case.
						PhaseStr = UCase(Trim(cbxPhases_EOS(j).Text))
						' A phase is enabled only when a matching entry has the value exactly 1.
						' For example, a value of "1" enables the phase, while "0" or "2" leaves
						' it False.
						For i = 7 To gPreferModelCtr
							If PhaseStr = Trim(gPreferModelEntryName(i)) And Val(gPreferModelEntryValue(i)) = 1 Then PhasesPreferred(j) = True
						Next i
						' Accumulates whether at least one phase is enabled across the four
						' combos.
						PhasesModelsPreferred = PhasesModelsPreferred Or PhasesPreferred(j)
					Next j
					' With no phase enabled the saved record is ignored and the current model
					' stays as it is.
					If Not PhasesModelsPreferred Then Exit Sub
					' Set just before the Model call and cleared right after, so the flag is True
					' only while the preferred model is being applied.
					gLoadPreferredModel = True
					' The first argument is False here and in most other branches; only the HYD
					' branch passes mFromDefine.
					ModelEOS(False, StreamTypePDs, mode, PThC_SFT_flg_data, diff, PhasesPreferred, GERG)
					gLoadPreferredModel = False

				' Same layout as the CEOS tab but without a GERG entry, and with five model
				' options.
				Case "NCEOSTab"
					If gPreferModelEntryName(2) = "THERMO MODEL" Then
						For j = 0 To 4
							If optNCEOS(j).Text = gPreferModelEntryValue(2) Then
								mode = j
								Exit For
							End If
						Next j
					End If
					If mode < 0 Then GoTo Cleanup
					If gPreferModelEntryName(3) = "TP_VISC" Then PThC_SFT_flg_data(1) = Val(gPreferModelEntryValue(3))
					If gPreferModelEntryName(4) = "TP_THC" Then PThC_SFT_flg_data(2) = Val(gPreferModelEntryValue(4))
					If gPreferModelEntryName(5) = "TP_ST" Then PThC_SFT_flg_data(3) = Val(gPreferModelEntryValue(5))
					If gPreferModelEntryName(6) = "DIFFUSIVITY" Then diff = Val(gPreferModelEntryValue(6))
					' The phase scan still starts at entry 7, one past the diffusivity entry.
					For j = 0 To 3
						PhaseStr = UCase(Trim(cbxPhases_NCEOS(j).Text))
						For i = 7 To gPreferModelCtr
							If PhaseStr = Trim(gPreferModelEntryName(i)) And Val(gPreferModelEntryValue(i)) = 1 Then PhasesPreferred(j) = True
						Next i
						PhasesModelsPreferred = PhasesModelsPreferred Or PhasesPreferred(j)
					Next j
					If Not PhasesModelsPreferred Then Exit Sub
					gLoadPreferredModel = True
					ModelNCEOS(False, StreamTypePDs, mode, PThC_SFT_flg_data, diff, PhasesPreferred)
					gLoadPreferredModel = False
                ' Same layout and five model options as the NCEOS tab, using the CSMA controls.
                Case "CSMATab"
                    If gPreferModelEntryName(2) = "THERMO MODEL" Then
                        For j = 0 To 4
                            If optCSMA(j).Text = gPreferModelEntryValue(2) Then
                                mode = j
                                Exit For
                            End If
                        Next j
                    End If
                    If mode < 0 Then GoTo Cleanup
                    If gPreferModelEntryName(3) = "TP_VISC" Then PThC_SFT_flg_data(1) = Val(gPreferModelEntryValue(3))
                    If gPreferModelEntryName(4) = "TP_THC" Then PThC_SFT_flg_data(2) = Val(gPreferModelEntryValue(4))
                    If gPreferModelEntryName(5) = "TP_ST" Then PThC_SFT_flg_data(3) = Val(gPreferModelEntryValue(5))
                    If gPreferModelEntryName(6) = "DIFFUSIVITY" Then diff = Val(gPreferModelEntryValue(6))
                    For j = 0 To 3
                        PhaseStr = UCase(Trim(cbxPhases_CSMA(j).Text))
                        For i = 7 To gPreferModelCtr
                            If PhaseStr = Trim(gPreferModelEntryName(i)) And Val(gPreferModelEntryValue(i)) = 1 Then PhasesPreferred(j) = True
                        Next i
                        PhasesModelsPreferred = PhasesModelsPreferred Or PhasesPreferred(j)
                    Next j
                    If Not PhasesModelsPreferred Then Exit Sub
                    gLoadPreferredModel = True
                    ModelCSMA(False, StreamTypePDs, mode, PThC_SFT_flg_data, diff, PhasesPreferred)
                    gLoadPreferredModel = False
                ' Entry 3 holds the gas-phase model, so every later fixed position moves one place
                ' down compared with the EOS tabs.
                Case "ACTTab"
                    mode = -1
                    If gPreferModelEntryName(2) = "THERMO MODEL" Then
                        For j = 0 To 10
                            If optLiqActivity(j).Text = gPreferModelEntryValue(2) Then
                                mode = j
                                Exit For
                            End If
                        Next j
                    End If
                    If mode < 0 Then GoTo Cleanup
                    ' An unknown gas-model caption does not abort the tab; -1 is passed on to
                    ' ModelActivity as it is.
                    gas_model = -1
                    If gPreferModelEntryName(3) = "GAS MODEL" Then
                        For j = 0 To 2
                            If optGasPhase_Activity(j).Text = gPreferModelEntryValue(3) Then
                                gas_model = j
                                Exit For
                            End If
                        Next j
                    End If
                    If gPreferModelEntryName(4) = "TP_VISC" Then PThC_SFT_flg_data(1) = Val(gPreferModelEntryValue(4))
                    If gPreferModelEntryName(5) = "TP_THC" Then PThC_SFT_flg_data(2) = Val(gPreferModelEntryValue(5))
                    If gPreferModelEntryName(6) = "TP_ST" Then PThC_SFT_flg_data(3) = Val(gPreferModelEntryValue(6))
                    ' Unlike the other tabs, a missing diffusivity entry gives -1 here instead of
                    ' 0.
                    diff = -1
                    If gPreferModelEntryName(7) = "DIFFUSIVITY" Then diff = Val(gPreferModelEntryValue(7))
                    ' Only three phase combos exist on this tab, and the scan starts at entry 8,
                    ' after the diffusivity entry.
                    For j = 0 To 2
                        PhaseStr = UCase(Trim(cbxPhases_Activity(j).Text))
                        For i = 8 To gPreferModelCtr
                            If PhaseStr = Trim(gPreferModelEntryName(i)) And Val(gPreferModelEntryValue(i)) = 1 Then PhasesPreferred(j) = True
                        Next i
                        PhasesModelsPreferred = PhasesModelsPreferred Or PhasesPreferred(j)
                    Next j
                    If Not PhasesModelsPreferred Then Exit Sub
                    gLoadPreferredModel = True
                    ModelActivity(False, StreamTypePDs, mode, PThC_SFT_flg_data, diff, gas_model, PhasesPreferred)
                    gLoadPreferredModel = False
                ' Four captions are checked, but the last two collapse into mode 1. For example, a
                ' match on option 3 is passed on as mode 1.
                Case "HYDTab"
                    If gPreferModelEntryName(2) = "THERMO MODEL" Then
                        For j = 0 To 3
                            If optHydFlModel(j).Text = gPreferModelEntryValue(2) Then
                                mode = j
                                Exit For
                            End If
                        Next j
                        If mode = 2 Or mode = 3 Then mode = 1
                    End If
                    If mode < 0 Then GoTo Cleanup
                    If gPreferModelEntryName(3) = "TP_VISC" Then PThC_SFT_flg_data(1) = Val(gPreferModelEntryValue(3))
                    If gPreferModelEntryName(4) = "TP_THC" Then PThC_SFT_flg_data(2) = Val(gPreferModelEntryValue(4))
                    If gPreferModelEntryName(5) = "TP_ST" Then PThC_SFT_flg_data(3) = Val(gPreferModelEntryValue(5))
                    If gPreferModelEntryName(6) = "DIFFUSIVITY" Then diff = Val(gPreferModelEntryValue(6))
                    For j = 0 To 3
                        PhaseStr = UCase(Trim(cbxPhases_Hydrates(j).Text))
                        For i = 7 To gPreferModelCtr
                            If PhaseStr = Trim(gPreferModelEntryName(i)) And Val(gPreferModelEntryValue(i)) = 1 Then PhasesPreferred(j) = True
                        Next i
                        PhasesModelsPreferred = PhasesModelsPreferred Or PhasesPreferred(j)
                    Next j
                    If Not PhasesModelsPreferred Then Exit Sub
                    ' hydrates preferred list
                    For j = 0 To 5
                        HydratesPreferred(j) = False
                        PhaseStr = UCase(Trim(cbxHydrates(j).Text))
                        For i = 7 To gPreferModelCtr
                            If PhaseStr = Trim(gPreferModelEntryName(i)) And Val(gPreferModelEntryValue(i)) = 1 Then HydratesPreferred(j) = True
                        Next i
                    Next j
                    HydrateFlg = HydratesPreferred(0) Or HydratesPreferred(1) Or HydratesPreferred(2)
                    gLoadPreferredModel = True
                    ' This call passes mFromDefine as its first argument and also passes the
                    ' hydrate list.
                    ModelHydrates(mFromDefine, StreamTypePDs, mode, HydratesPreferred, PThC_SFT_flg_data, diff, PhasesPreferred)
                    gLoadPreferredModel = False
                ' There is no model caption, so the transport entries sit at positions 2 to 5 and
                ' the phase names start at 6.
                Case "ASPHTab"
                    If gPreferModelEntryName(2) = "TP_VISC" Then PThC_SFT_flg_data(1) = Val(gPreferModelEntryValue(2))
                    If gPreferModelEntryName(3) = "TP_THC" Then PThC_SFT_flg_data(2) = Val(gPreferModelEntryValue(3))
                    If gPreferModelEntryName(4) = "TP_ST" Then PThC_SFT_flg_data(3) = Val(gPreferModelEntryValue(4))
                    If gPreferModelEntryName(5) = "DIFFUSIVITY" Then diff = Val(gPreferModelEntryValue(5))
                    For j = 0 To 3
                        PhaseStr = UCase(Trim(cbxPhases_Asphaltenes(j).Text))
                        For i = 6 To gPreferModelCtr
                            If PhaseStr = Trim(gPreferModelEntryName(i)) And Val(gPreferModelEntryValue(i)) = 1 Then PhasesPreferred(j) = True
                        Next i
                        PhasesModelsPreferred = PhasesModelsPreferred Or PhasesPreferred(j)
                    Next j
                    If Not PhasesModelsPreferred Then Exit Sub
                    gLoadPreferredModel = True
                    ModelAsphaltene(False, StreamTypePDs, PhasesPreferred, PThC_SFT_flg_data, diff)
                    gLoadPreferredModel = False
                ' Two wax model options, laid out the same way as the EOS tabs.
                Case "WAXTab"
                    If gPreferModelEntryName(2) = "THERMO MODEL" Then
                        For j = 0 To 1
                            If optWaxModel(j).Text = gPreferModelEntryValue(2) Then
                                mode = j
                                Exit For
                            End If
                        Next j
                    End If
                    If mode < 0 Then GoTo Cleanup
                    If gPreferModelEntryName(3) = "TP_VISC" Then PThC_SFT_flg_data(1) = Val(gPreferModelEntryValue(3))
                    If gPreferModelEntryName(4) = "TP_THC" Then PThC_SFT_flg_data(2) = Val(gPreferModelEntryValue(4))
                    If gPreferModelEntryName(5) = "TP_ST" Then PThC_SFT_flg_data(3) = Val(gPreferModelEntryValue(5))
                    If gPreferModelEntryName(6) = "DIFFUSIVITY" Then diff = Val(gPreferModelEntryValue(6))
                    For j = 0 To 3
                        PhaseStr = UCase(Trim(cbxPhases_Waxes(j).Text))
                        For i = 7 To gPreferModelCtr
                            If PhaseStr = Trim(gPreferModelEntryName(i)) And Val(gPreferModelEntryValue(i)) = 1 Then PhasesPreferred(j) = True
                        Next i
                        PhasesModelsPreferred = PhasesModelsPreferred Or PhasesPreferred(j)
                    Next j
                    If Not PhasesModelsPreferred Then Exit Sub
                    gLoadPreferredModel = True
                    ModelWaxes(False, StreamTypePDs, mode, PhasesPreferred, PThC_SFT_flg_data, diff)
                    gLoadPreferredModel = False
                ' Same layout as the asphaltene tab, but it scans all ten combined phase combos
                ' and so uses the whole PhasesPreferred array.
                Case "CSOLTab"
                    If gPreferModelEntryName(2) = "TP_VISC" Then PThC_SFT_flg_data(1) = Val(gPreferModelEntryValue(2))
                    If gPreferModelEntryName(3) = "TP_THC" Then PThC_SFT_flg_data(2) = Val(gPreferModelEntryValue(3))
                    If gPreferModelEntryName(4) = "TP_ST" Then PThC_SFT_flg_data(3) = Val(gPreferModelEntryValue(4))
                    If gPreferModelEntryName(5) = "DIFFUSIVITY" Then diff = Val(gPreferModelEntryValue(5))
                    For j = 0 To 9
                        PhaseStr = UCase(Trim(cbxPhases_HydWaxAsphaltene(j).Text))
                        For i = 6 To gPreferModelCtr
                            If PhaseStr = Trim(gPreferModelEntryName(i)) And Val(gPreferModelEntryValue(i)) = 1 Then PhasesPreferred(j) = True
                        Next i
                        PhasesModelsPreferred = PhasesModelsPreferred Or PhasesPreferred(j)
                    Next j
                    If Not PhasesModelsPreferred Then Exit Sub
                    gLoadPreferredModel = True
                    ModelHydWaxAsphaltene(False, StreamTypePDs, PhasesPreferred, PThC_SFT_flg_data, diff)
                    gLoadPreferredModel = False
                ' The model entry is optional. k becomes 1 when it is present, so that the
                ' transport entries shift one place down.
                Case "HGTab"
                    k = 0
                    If gPreferModelEntryName(2) = "THERMO MODEL" Then
                        k = 1
                        ' Each of the three option captions maps to a fixed mode value passed to
                        ' ModelHG, not to its position.
                        If optRKSAHg.Text = gPreferModelEntryValue(2) Then
                            mode = 2
                        ElseIf optPR78Hg.Text = gPreferModelEntryValue(2) Then
                            mode = 10
                        ElseIf optCPAHg.Text = gPreferModelEntryValue(2) Then
                            mode = 7
                        Else
                            mode = -1
                        End If
                        If mode <= -1 Then GoTo Cleanup
                    End If
                    ' For example, with a model entry TP_VISC is read from entry 3 (2+1); without
                    ' one it is read from entry 2. When no model entry is present, mode stays -1
                    ' and is passed on.
                    If gPreferModelEntryName(2 + k) = "TP_VISC" Then PThC_SFT_flg_data(1) = Val(gPreferModelEntryValue(2 + k))
                    If gPreferModelEntryName(3 + k) = "TP_THC" Then PThC_SFT_flg_data(2) = Val(gPreferModelEntryValue(3 + k))
                    If gPreferModelEntryName(4 + k) = "TP_ST" Then PThC_SFT_flg_data(3) = Val(gPreferModelEntryValue(4 + k))
                    If gPreferModelEntryName(5 + k) = "DIFFUSIVITY" Then diff = Val(gPreferModelEntryValue(5 + k))
                    For j = 0 To 5
                        PhaseStr = UCase(Trim(cbxPhases_HG(j).Text))
                        ' The scan starts at entry 6 whether or not the model entry exists. When k
                        ' is 1, entry 6 is the diffusivity entry, which only matches if a phase
                        ' caption equals its name.
                        For i = 6 To gPreferModelCtr
                            If PhaseStr = Trim(gPreferModelEntryName(i)) And Val(gPreferModelEntryValue(i)) = 1 Then PhasesPreferred(j) = True
                        Next i
                        PhasesModelsPreferred = PhasesModelsPreferred Or PhasesPreferred(j)
                    Next j
                    If Not PhasesModelsPreferred Then Exit Sub
                    gLoadPreferredModel = True
                    ModelHG(False, StreamTypePDs, mode, PhasesPreferred, PThC_SFT_flg_data, diff)
                    gLoadPreferredModel = False
            End Select
        End If
' Every early abort lands here, leaving the current model and form untouched. Only the empty-file
' case above disposes the form.
Cleanup:

    End Sub
End Class
