' Applies saved model preferences to the controls on the models form and chooses which tab page is
' shown. Preferences come as parallel name and value arrays. Entry 1 names a tab, and entries 2
' through gPreferModelCtr are sent to that tab's controls: option buttons are matched by caption,
' combo boxes get a numeric index, and check boxes get a numeric state. The method then selects
' the tab page and calls SetDefaults. Option Strict Off lets the Double from Val go straight into
' SelectedIndex and CheckState.
Option Strict Off
Option Explicit On
Partial Friend Class frmModels
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Entry 1 must be named "TAB" for any later entry to take effect. With any other name the
	''' caption is empty, no Case matches, and each loop pass does nothing.
	''' </summary>
	Private Sub SetModelsPreferences()
		Dim i As Integer
		Dim j As Integer
		Dim mTabCaption As String
		
		' The tab caption is read once here and stays fixed for the loop, so every later entry is
		' applied to the same tab.
		If gPreferModelEntryName(1) = "TAB" Then
			mTabCaption = gPreferModelEntryValue(1)
		Else
			mTabCaption = ""
		End If
		' The loop starts at 2 because entry 1 holds the tab. With gPreferModelCtr below 2 the
		' body never runs.
		For i = 2 To gPreferModelCtr
			' mSelectedTab is set again on each pass, always to the same value for a given
			' caption. It stays unchanged if the caption matches no Case.
			Select Case mTabCaption
				Case "CEOSTab"
					mSelectedTab = CEOSTab
					' The value must equal an option's Text exactly, including case. If nothing
					' matches, the current option stays checked.
					If gPreferModelEntryName(i) = "THERMO MODEL" Then
						For j = 0 To optEOS.UBound
							If gPreferModelEntryValue(i) = optEOS(j).Text Then
								' Setting Checked on a radio button clears the other buttons in
								' the same container and raises their CheckedChanged events.
								optEOS(j).Checked = True
								Exit For
							End If
						Next j
					End If
					If gPreferModelEntryName(i) = "TP_VISC" Then
						' Val reads leading numeric text: "2" gives 2.0, which becomes index 2.
						' Text with no number gives 0, so the first item is selected, and "-1"
						' clears the selection. An index at or past the item count makes the
						' ComboBox throw ArgumentOutOfRangeException.
						EoSViscModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_THC" Then
						EoSTHCModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_ST" Then
						EoSSTModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "DIFFUSIVITY" Then
						' The number maps onto CheckState: 0 is Unchecked, 1 is Checked, 2 is
						' Indeterminate. For example, Val("1") checks the box.
						cbxDiff_EOS.CheckState = Val(gPreferModelEntryValue(i))
					End If
					' Phase boxes are found by comparing the entry name with each caption after
					' LCase, so case is ignored here, unlike the THERMO MODEL match. Every entry
					' is tested, including those handled above, and only the first matching box is
					' set.
					For j = 0 To cbxPhases_EOS.UBound
						If LCase(gPreferModelEntryName(i)) = LCase(cbxPhases_EOS(j).Text) Then
							cbxPhases_EOS(j).CheckState = Val(gPreferModelEntryValue(i))
							Exit For
						End If
					Next j
				' This tab follows the same steps as the cubic tab, but on its own set of
				' controls.
				Case "NCEOSTab"
					mSelectedTab = NCEOSTab
					If gPreferModelEntryName(i) = "THERMO MODEL" Then
						For j = 0 To optNCEOS.UBound
							If gPreferModelEntryValue(i) = optNCEOS(j).Text Then
								optNCEOS(j).Checked = True
								Exit For
							End If
						Next j
					End If
					If gPreferModelEntryName(i) = "TP_VISC" Then
						NCEoSViscModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_THC" Then
						NCEoSTHCModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_ST" Then
						NCEoSSTModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "DIFFUSIVITY" Then
						cbxDiff_NCEOS.CheckState = Val(gPreferModelEntryValue(i))
					End If
					For j = 0 To cbxPhases_NCEOS.UBound
						If LCase(gPreferModelEntryName(i)) = LCase(cbxPhases_NCEOS(j).Text) Then
							cbxPhases_NCEOS(j).CheckState = Val(gPreferModelEntryValue(i))
							Exit For
						End If
					Next j
				Case "CSMATab"
					mSelectedTab = CSMATab
					If gPreferModelEntryName(i) = "THERMO MODEL" Then
						For j = 0 To optCSMA.UBound
							If gPreferModelEntryValue(i) = optCSMA(j).Text Then
								optCSMA(j).Checked = True
								Exit For
							End If
						Next j
					End If
					If gPreferModelEntryName(i) = "TP_VISC" Then
						CSMAViscModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_THC" Then
						CSMATHCModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_ST" Then
						CSMASTModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "DIFFUSIVITY" Then
						cbxDiff_CSMA.CheckState = Val(gPreferModelEntryValue(i))
					End If
					For j = 0 To cbxPhases_CSMA.UBound
						If LCase(gPreferModelEntryName(i)) = LCase(cbxPhases_CSMA(j).Text) Then
							cbxPhases_CSMA(j).CheckState = Val(gPreferModelEntryValue(i))
							Exit For
						End If
					Next j
				' This tab handles one extra entry, GAS MODEL, which picks a gas-phase option by
				' exact caption.
				Case "ACTTab"
					mSelectedTab = ACTTab
					If gPreferModelEntryName(i) = "THERMO MODEL" Then
						For j = 0 To optLiqActivity.UBound
							If gPreferModelEntryValue(i) = optLiqActivity(j).Text Then
								optLiqActivity(j).Checked = True
								Exit For
							End If
						Next j
					End If
					If gPreferModelEntryName(i) = "TP_VISC" Then
						ActivityViscModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_THC" Then
						ActivityTHCModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_ST" Then
						ActivitySTModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					' GAS MODEL is recognised only on this tab. On the others it falls through to
					' the phase caption check.
					If gPreferModelEntryName(i) = "GAS MODEL" Then
						For j = 0 To optGasPhase_Activity.UBound
							If gPreferModelEntryValue(i) = optGasPhase_Activity(j).Text Then
								optGasPhase_Activity(j).Checked = True
								Exit For
							End If
						Next j
					End If
					If gPreferModelEntryName(i) = "DIFFUSIVITY" Then
						cbxDiff_Activity.CheckState = Val(gPreferModelEntryValue(i))
					End If
					For j = 0 To cbxPhases_Activity.UBound
						If LCase(gPreferModelEntryName(i)) = LCase(cbxPhases_Activity(j).Text) Then
							cbxPhases_Activity(j).CheckState = Val(gPreferModelEntryValue(i))
							Exit For
						End If
					Next j
				Case "HYDTab"
					mSelectedTab = HYDTab
					If gPreferModelEntryName(i) = "THERMO MODEL" Then
						For j = 0 To optHydFlModel.UBound
							If gPreferModelEntryValue(i) = optHydFlModel(j).Text Then
								optHydFlModel(j).Checked = True
								Exit For
							End If
						Next j
					End If
					If gPreferModelEntryName(i) = "TP_VISC" Then
						HydrateViscModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_THC" Then
						HydrateTHCModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_ST" Then
						HydrateSTModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "DIFFUSIVITY" Then
						cbxDiff_Hydrate.CheckState = Val(gPreferModelEntryValue(i))
					End If
					For j = 0 To cbxPhases_Hydrates.UBound
						If LCase(gPreferModelEntryName(i)) = LCase(cbxPhases_Hydrates(j).Text) Then
							cbxPhases_Hydrates(j).CheckState = Val(gPreferModelEntryValue(i))
							Exit For
						End If
					Next j
					' The hydrate tab has a second caption group. One entry can set a box in both
					' groups, because each loop exits on its own.
					For j = 0 To cbxHydrates.UBound
						If LCase(gPreferModelEntryName(i)) = LCase(cbxHydrates(j).Text) Then
							cbxHydrates(j).CheckState = Val(gPreferModelEntryValue(i))
							Exit For
						End If
					Next j
				' This tab and the combined-solids tab have no THERMO MODEL step. Such an entry
				' here can only match a phase caption.
				Case "ASPHTab"
					mSelectedTab = ASPHTab
					If gPreferModelEntryName(i) = "TP_VISC" Then
						AsphaltenesViscModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_THC" Then
						AsphaltenesTHCModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_ST" Then
						AsphaltenesSTModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "DIFFUSIVITY" Then
						cbxDiff_Asphaltenes.CheckState = Val(gPreferModelEntryValue(i))
					End If
					For j = 0 To cbxPhases_Asphaltenes.UBound
						If LCase(gPreferModelEntryName(i)) = LCase(cbxPhases_Asphaltenes(j).Text) Then
							cbxPhases_Asphaltenes(j).CheckState = Val(gPreferModelEntryValue(i))
							Exit For
						End If
					Next j
				Case "WAXTab"
					mSelectedTab = WAXTab
					If gPreferModelEntryName(i) = "THERMO MODEL" Then
						For j = 0 To optWaxModel.UBound
							If gPreferModelEntryValue(i) = optWaxModel(j).Text Then
								optWaxModel(j).Checked = True
								Exit For
							End If
						Next j
					End If
					If gPreferModelEntryName(i) = "TP_VISC" Then
						WaxViscModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_THC" Then
						WaxTHCModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_ST" Then
						WaxSTModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "DIFFUSIVITY" Then
						cbxDiff_Waxes.CheckState = Val(gPreferModelEntryValue(i))
					End If
					For j = 0 To cbxPhases_Waxes.UBound
						If LCase(gPreferModelEntryName(i)) = LCase(cbxPhases_Waxes(j).Text) Then
							cbxPhases_Waxes(j).CheckState = Val(gPreferModelEntryValue(i))
							Exit For
						End If
					Next j
				Case "CSOLTab"
					mSelectedTab = CSOLTab
					If gPreferModelEntryName(i) = "TP_VISC" Then
						CombSolViscModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_THC" Then
						CombSolTHCModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_ST" Then
						CombSolSTModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "DIFFUSIVITY" Then
						cbxDiff_HydWaxAsphaltene.CheckState = Val(gPreferModelEntryValue(i))
					End If
					For j = 0 To cbxPhases_HydWaxAsphaltene.UBound
						If LCase(gPreferModelEntryName(i)) = LCase(cbxPhases_HydWaxAsphaltene(j).Text) Then
							cbxPhases_HydWaxAsphaltene(j).CheckState = Val(gPreferModelEntryValue(i))
							Exit For
						End If
					Next j
				' This tab uses three separate option buttons instead of a control array, tested
				' in order. A value that matches none of them changes nothing.
				Case "HGTab"
					If gPreferModelEntryName(i) = "THERMO MODEL" Then
						If gPreferModelEntryValue(i) = optRKSAHg.Text Then
							optRKSAHg.Checked = True
						ElseIf gPreferModelEntryValue(i) = optPR78Hg.Text Then
							optPR78Hg.Checked = True
						ElseIf gPreferModelEntryValue(i) = optCPAHg.Text Then
							optCPAHg.Checked = True
						End If
					End If
					' The tab is recorded after the thermo step, but nothing in between reads it,
					' so the order has no effect.
					mSelectedTab = HGTab
					If gPreferModelEntryName(i) = "TP_VISC" Then
						HgViscModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_THC" Then
						HgTHCModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "TP_ST" Then
						HgSTModels.SelectedIndex = Val(gPreferModelEntryValue(i))
					End If
					If gPreferModelEntryName(i) = "DIFFUSIVITY" Then
						cbxDiff_HG.CheckState = Val(gPreferModelEntryValue(i))
					End If
					For j = 0 To cbxPhases_HG.UBound
						If LCase(gPreferModelEntryName(i)) = LCase(cbxPhases_HG(j).Text) Then
							cbxPhases_HG(j).CheckState = Val(gPreferModelEntryValue(i))
							Exit For
						End If
					Next j
			End Select
		Next i
		' With no entries beyond the tab, the cubic tab is forced, whatever the tab entry said. An
		' unmatched caption with more entries keeps the previous mSelectedTab.
		If gPreferModelCtr <= 1 Then
			mSelectedTab = CEOSTab
		End If
		' mSelectedTab is one-based here: a value of 1 selects tab page index 0. Changing
		' SelectedIndex raises the tab control's selection events.
		tbsModels.SelectedIndex = mSelectedTab - 1
		
		' Runs last, after the controls hold the preference values and the tab page is chosen.
		Call SetDefaults()
		
	End Sub
End Class
