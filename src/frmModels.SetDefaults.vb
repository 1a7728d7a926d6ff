' Fills in default choices on the model-setup form for each enabled tab, but only where the user
' has not already made a choice. It reads four output-category flags from gPPOutputCat once. It
' then walks the tabs flagged in mTabEnabled(1) to mTabEnabled(9) in turn. For each tab it makes
' sure a model option is checked, at least one phase box is checked, and the three property-model
' combos have a selection. It also brings the tab's diffusion checkbox into line with the
' diffusion flag. Tabs whose mTabEnabled entry is False are left untouched.
Partial Friend Class frmModels
    Inherits System.Windows.Forms.Form

#Region "Code to set defaults"
    ''' <summary>
    ''' Must run after the control arrays and combo lists exist, since every branch indexes them
    ''' directly. A combo with fewer items than the index assigned to it would throw on assignment.
    ''' </summary>
    Private Sub SetDefaults()

        ' Defined is reset before each scan and means "the user already picked something here";
        ' Counter is the shared loop index for every scan.
        Dim Defined As Boolean, Counter As Integer
        'Set up defined models for comp output in frmPropOpt
        Dim WantViscosity As Boolean, WantTransCond As Boolean, WantSfcTens As Boolean, WantDiffusion As Boolean
        ' Entries 5 to 8 of gPPOutputCat are read once and reused by every tab; a zero entry turns
        ' into False through CBool.
        WantViscosity = CBool(gPPOutputCat(5))
        WantTransCond = CBool(gPPOutputCat(6))
        WantSfcTens = CBool(gPPOutputCat(7))
        WantDiffusion = CBool(gPPOutputCat(8))

        'EOS
        If mTabEnabled(1) Then
            ' Any one checked option among 0 to 13 counts as a choice, so an existing selection is
            ' kept as is.
            Defined = False
            For Counter = 0 To 13
                If optEOS(Counter).Checked Then
                    Defined = True
                    Exit For
                End If
            Next Counter
            If Not Defined Then
                ' Option 2 is preferred; if it is disabled, the lowest-numbered enabled option is
                ' taken instead. If all fourteen are disabled, nothing gets checked.
                If optEOS(2).Enabled Then
                    optEOS(2).Checked = True
                Else
                    For Counter = 0 To 13
                        If optEOS(Counter).Enabled Then
                            optEOS(Counter).Checked = True
                            Exit For
                        End If
                    Next Counter
                End If
            End If

            Defined = False
            ' The phase boxes are only touched when none of the four is checked; a partial
            ' selection such as only box 1 is kept.
            For Counter = 0 To 3
                If cbxPhases_EOS(Counter).CheckState = System.Windows.Forms.CheckState.Checked Then
                    Defined = True
                    Exit For
                End If
            Next Counter
            If Not Defined Then
                For Counter = 0 To 3
                    cbxPhases_EOS(Counter).CheckState = System.Windows.Forms.CheckState.Checked
                Next Counter
            End If

            ' If any one of the three combos is unselected (-1), all three are rewritten, so a
            ' user choice in the others is overwritten. For example Visc=2, THC=-1 and
            ' WantViscosity=True ends with Visc=5, not 2.
            If (EoSViscModels.SelectedIndex = -1) Or (EoSTHCModels.SelectedIndex = -1) Or (EoSSTModels.SelectedIndex = -1) Then
                If WantViscosity Then
                    ' Index 0 is used whenever a property is not wanted; the wanted index differs
                    ' per tab and per property and is copied as is.
                    EoSViscModels.SelectedIndex = 5
                Else
                    EoSViscModels.SelectedIndex = 0
                End If
                If WantTransCond Then
                    EoSTHCModels.SelectedIndex = 3
                Else
                    EoSTHCModels.SelectedIndex = 0
                End If
                If WantSfcTens Then
                    EoSSTModels.SelectedIndex = 4
                Else
                    EoSSTModels.SelectedIndex = 0
                End If

            End If 'Nothing defined for EOS

            ' Afterwards the box is checked exactly when WantDiffusion is True. The one exception
            ' is an Indeterminate box with WantDiffusion True, which falls into the Else branch
            ' and stays Indeterminate.
            If cbxDiff_EOS.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                If WantDiffusion Then cbxDiff_EOS.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                If Not WantDiffusion Then cbxDiff_EOS.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If 'EOS Tab is enabled

        'NCEOS
        If mTabEnabled(2) Then
            Defined = False
            ' NCEOS has five options, 0 to 4, scanned for an existing choice.
            For Counter = 0 To 4
                If optNCEOS(Counter).Checked Then
                    Defined = True
                    Exit For
                End If
            Next Counter
            If Not Defined Then
                ' Unlike the EOS tab, the search runs downward, so the highest-numbered enabled
                ' option wins. For example, with options 3 and 4 disabled, option 2 is checked.
                For Counter = 4 To 0 Step -1
                    If optNCEOS(Counter).Enabled Then
                        optNCEOS(Counter).Checked = True
                        Exit For
                    End If
                Next Counter
            End If

            'Set phase defaults
            Defined = False
            For Counter = 0 To 3
                If cbxPhases_NCEOS(Counter).CheckState = System.Windows.Forms.CheckState.Checked Then
                    Defined = True
                    Exit For
                End If
            Next Counter
            If Not Defined Then
                For Counter = 0 To 3
                    cbxPhases_NCEOS(Counter).CheckState = System.Windows.Forms.CheckState.Checked
                Next Counter
            End If

            'Set up defaults for properties
            If (NCEoSViscModels.SelectedIndex = -1) Or (NCEoSTHCModels.SelectedIndex = -1) Or (NCEoSSTModels.SelectedIndex = -1) Then
                If WantViscosity Then
                    NCEoSViscModels.SelectedIndex = 5
                Else
                    NCEoSViscModels.SelectedIndex = 0
                End If

                If WantTransCond Then
                    NCEoSTHCModels.SelectedIndex = 3
                Else
                    NCEoSTHCModels.SelectedIndex = 0
                End If

                If WantSfcTens Then
                    NCEoSSTModels.SelectedIndex = 2
                Else
                    NCEoSSTModels.SelectedIndex = 0
                End If
            End If

            ' Diffusion box is synced to WantDiffusion with the same rule as the EOS tab.
            If cbxDiff_NCEOS.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                If WantDiffusion Then cbxDiff_NCEOS.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                If Not WantDiffusion Then cbxDiff_NCEOS.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If 'Nothing defined for NCEOS

        'CSMA eos
        If mTabEnabled(3) Then
            Defined = False
            For Counter = 0 To 4
                If optCSMA(Counter).Checked Then
                    Defined = True
                    Exit For
                End If
            Next Counter
            If Not Defined Then                     'Nothing defined
                ' Only options 2, 3 and 4 are tried, in that order; options 0 and 1 are not picked
                ' by default, and nothing is checked if none of 2 to 4 is enabled.
                If optCSMA(2).Enabled Then
                    optCSMA(2).Checked = True
                ElseIf optCSMA(3).Enabled Then
                    optCSMA(3).Checked = True
                ElseIf optCSMA(4).Enabled Then
                    optCSMA(4).Checked = True
                End If
            End If

            'Set phase defaults
            Defined = False
            For Counter = 0 To 3
                If cbxPhases_CSMA(Counter).CheckState = System.Windows.Forms.CheckState.Checked Then
                    Defined = True
                    Exit For
                End If
            Next Counter
            ' This default block, including the disabling below, runs only when no CSMA phase box
            ' was checked on entry.
            If Not Defined Then
                For Counter = 0 To 3
                    cbxPhases_CSMA(Counter).CheckState = System.Windows.Forms.CheckState.Checked
                Next Counter
                ' This depends on the model chosen just above, so the model default must come
                ' first. The disabled boxes were checked a moment earlier and stay checked.
                If optCSMA(3).Checked Then
                    cbxPhases_CSMA(1).Enabled = False
                    cbxPhases_CSMA(2).Enabled = False
                End If
                If optCSMA(4).Checked Then
                    cbxPhases_CSMA(2).Enabled = False
                    cbxPhases_CSMA(3).Enabled = False
                End If
            End If

            'Set up defaults for properties
            If (CSMAViscModels.SelectedIndex = -1) Or (CSMATHCModels.SelectedIndex = -1) Or (CSMASTModels.SelectedIndex = -1) Then
                ' For options 3 and 4 the combos are disabled and left unselected. The -1 test
                ' therefore stays true on later calls, and this branch repeats.
                If optCSMA(3).Checked Or optCSMA(4).Checked Then
                    CSMAViscModels.Enabled = False
                    CSMATHCModels.Enabled = False
                    CSMASTModels.Enabled = False
                Else
                    ' Only reached when option 3 and option 4 are both unchecked; the indices
                    ' match the NCEOS tab.
                    If WantViscosity Then
                        CSMAViscModels.SelectedIndex = 5
                    Else
                        CSMAViscModels.SelectedIndex = 0
                    End If

                    If WantTransCond Then
                        CSMATHCModels.SelectedIndex = 3
                    Else
                        CSMATHCModels.SelectedIndex = 0
                    End If

                    If WantSfcTens Then
                        CSMASTModels.SelectedIndex = 2
                    Else
                        CSMASTModels.SelectedIndex = 0
                    End If
                End If
            End If
            ' Diffusion is synced even when option 3 or 4 has disabled the property combos.
            If cbxDiff_CSMA.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                If WantDiffusion Then cbxDiff_CSMA.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                If Not WantDiffusion Then cbxDiff_CSMA.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If 'CSMA Tab is enabled

        'Activity Models
        If mTabEnabled(4) Then
            Defined = False
            For Counter = 0 To 10
                If optLiqActivity(Counter).Checked Then
                    Defined = True
                    Exit For
                End If
            Next Counter
            If Not Defined Then         'Nothing is defined
                ' Picks the first enabled liquid activity option among 0 to 10; if none is
                ' enabled, nothing is checked.
                For Counter = 0 To 10
                    If optLiqActivity(Counter).Enabled Then
                        optLiqActivity(Counter).Checked = True
                        Exit For
                    End If
                Next Counter
            End If

            Defined = False
            For Counter = 0 To 2
                If optGasPhase_Activity(Counter).Checked Then
                    Defined = True
                    Exit For
                End If
            Next Counter
            ' Gas-phase option 0 is set without testing whether it is enabled.
            If Not Defined Then optGasPhase_Activity(0).Checked = True

            'Set phase defaults
            Defined = False
            For Counter = 0 To 2
                If cbxPhases_Activity(Counter).CheckState = System.Windows.Forms.CheckState.Checked Then
                    Defined = True
                    Exit For
                End If
            Next Counter
            ' The scan covers boxes 0 to 2, but only 0 and 1 are checked by default; box 2 stays
            ' unchecked.
            If Not Defined Then
                For Counter = 0 To 1
                    cbxPhases_Activity(Counter).CheckState = System.Windows.Forms.CheckState.Checked
                Next Counter
            End If

            'Set the default models
            If (ActivityViscModels.SelectedIndex = -1) Or (ActivityTHCModels.SelectedIndex = -1) Or (ActivitySTModels.SelectedIndex = -1) Then
                ' The activity tab uses index 1 for every wanted property, not 5, 3 or 4.
                If WantViscosity Then
                    ActivityViscModels.SelectedIndex = 1
                Else
                    ActivityViscModels.SelectedIndex = 0
                End If

                If WantTransCond Then
                    ActivityTHCModels.SelectedIndex = 1
                Else
                    ActivityTHCModels.SelectedIndex = 0
                End If

                If WantSfcTens Then
                    ActivitySTModels.SelectedIndex = 1
                Else
                    ActivitySTModels.SelectedIndex = 0
                End If
            End If

            ' Diffusion box is synced to WantDiffusion with the same rule as the other tabs.
            If cbxDiff_Activity.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                If WantDiffusion Then cbxDiff_Activity.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                If Not WantDiffusion Then cbxDiff_Activity.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If 'Nothing defined for Activity Models

        'Hydrates
        If mTabEnabled(5) Then
            Defined = False
            For Counter = 0 To 3
                If optHydFlModel(Counter).Checked Then
                    Defined = True
                    Exit For
                End If
            Next Counter
            ' Fluid-model option 1 is set without an Enabled check, unlike the EOS and activity
            ' tabs.
            If Not Defined Then optHydFlModel(1).Checked = True

            Defined = False
            ' Same phase rule as the earlier tabs: all four boxes are checked only when none was
            ' checked.
            For Counter = 0 To 3
                If cbxPhases_Hydrates(Counter).CheckState = System.Windows.Forms.CheckState.Checked Then
                    Defined = True
                    Exit For
                End If
            Next Counter
            If Not Defined Then
                For Counter = 0 To 3
                    cbxPhases_Hydrates(Counter).CheckState = System.Windows.Forms.CheckState.Checked
                Next Counter
            End If

            'Add a default formor to the present list, if one not already added.
            Defined = False
            For Counter = 0 To 5
                If cbxHydrates(Counter).CheckState = System.Windows.Forms.CheckState.Checked Then
                    Defined = True
                    Exit For
                End If
            Next Counter
            ' Of the six former boxes only 0, 1 and 3 are checked; 2, 4 and 5 stay unchecked. Any
            ' existing checked former suppresses all three.
            If Not Defined Then 'Add default formors
                cbxHydrates(0).CheckState = System.Windows.Forms.CheckState.Checked
                cbxHydrates(1).CheckState = System.Windows.Forms.CheckState.Checked
                cbxHydrates(3).CheckState = System.Windows.Forms.CheckState.Checked
            End If

            'Set up defaults for properties
            If (HydrateViscModels.SelectedIndex = -1) Or (HydrateTHCModels.SelectedIndex = -1) Or (HydrateSTModels.SelectedIndex = -1) Then
                If WantViscosity Then
                    HydrateViscModels.SelectedIndex = 5
                Else
                    HydrateViscModels.SelectedIndex = 0
                End If

                If WantTransCond Then
                    HydrateTHCModels.SelectedIndex = 3
                Else
                    HydrateTHCModels.SelectedIndex = 0
                End If

                If WantSfcTens Then
                    HydrateSTModels.SelectedIndex = 4
                Else
                    HydrateSTModels.SelectedIndex = 0
                End If
            End If    'Nothing defined for HYDRATES

            ' Diffusion box is synced to WantDiffusion with the same rule as the other tabs.
            If cbxDiff_Hydrate.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                If WantDiffusion Then cbxDiff_Hydrate.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                If Not WantDiffusion Then cbxDiff_Hydrate.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If 'Nothing defined for Hydrates


        'Asphaltenes
        If mTabEnabled(6) Then
            Defined = False
            ' This tab has no model option group; only phases, property combos and diffusion get
            ' defaults.
            For Counter = 0 To 3
                If cbxPhases_Asphaltenes(Counter).CheckState = System.Windows.Forms.CheckState.Checked Then
                    Defined = True
                    Exit For
                End If
            Next Counter
            ' Defaulting checks boxes 0, 1 and 3, leaving box 2 unchecked.
            If Not Defined Then
                For Counter = 0 To 3
                    If Counter <> 2 Then 'Dont let asphaltenes in water phase by default
                        cbxPhases_Asphaltenes(Counter).CheckState = System.Windows.Forms.CheckState.Checked
                    End If
                Next Counter
            End If

            'Set up defaults for properties
            If (AsphaltenesViscModels.SelectedIndex = -1) Or (AsphaltenesTHCModels.SelectedIndex = -1) Or (AsphaltenesSTModels.SelectedIndex = -1) Then
                If WantViscosity Then
                    AsphaltenesViscModels.SelectedIndex = 5
                Else
                    AsphaltenesViscModels.SelectedIndex = 0
                End If

                If WantTransCond Then
                    AsphaltenesTHCModels.SelectedIndex = 3
                Else
                    AsphaltenesTHCModels.SelectedIndex = 0
                End If

                If WantSfcTens Then
                    AsphaltenesSTModels.SelectedIndex = 2
                Else
                    AsphaltenesSTModels.SelectedIndex = 0
                End If
            End If  'Nothing defined for Asphaltenes

            ' Diffusion box is synced to WantDiffusion with the same rule as the other tabs.
            If cbxDiff_Asphaltenes.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                If WantDiffusion Then cbxDiff_Asphaltenes.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                If Not WantDiffusion Then cbxDiff_Asphaltenes.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If 'Nothing defined for asphaltenes

        'Waxes
        If mTabEnabled(7) Then
            Defined = False
            For Counter = 0 To 1
                If optWaxModel(Counter).Checked Then
                    Defined = True
                    Exit For
                End If
            Next Counter
            ' Wax model option 1 is set without an Enabled check when neither of the two options
            ' is checked.
            If Not Defined Then optWaxModel(1).Checked = True

            Defined = False
            For Counter = 0 To 3
                If cbxPhases_Waxes(Counter).CheckState = System.Windows.Forms.CheckState.Checked Then
                    Defined = True
                    Exit For
                End If
            Next Counter
            ' All four wax phase boxes are checked only when none was checked on entry.
            If Not Defined Then
                For Counter = 0 To 3
                    cbxPhases_Waxes(Counter).CheckState = System.Windows.Forms.CheckState.Checked
                Next Counter
            End If
            'Set up defaults for properties
            If (WaxViscModels.SelectedIndex = -1) Or (WaxTHCModels.SelectedIndex = -1) Or (WaxSTModels.SelectedIndex = -1) Then
                If WantViscosity Then
                    WaxViscModels.SelectedIndex = 5
                Else
                    WaxViscModels.SelectedIndex = 0
                End If

                If WantTransCond Then
                    WaxTHCModels.SelectedIndex = 3
                Else
                    WaxTHCModels.SelectedIndex = 0
                End If

                If WantSfcTens Then
                    WaxSTModels.SelectedIndex = 4
                Else
                    WaxSTModels.SelectedIndex = 0
                End If
            End If  'Nothing defined for Waxes
            ' Diffusion box is synced to WantDiffusion with the same rule as the other tabs.
            If cbxDiff_Waxes.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                If WantDiffusion Then cbxDiff_Waxes.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                If Not WantDiffusion Then cbxDiff_Waxes.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If 'Nothing defined for Waxes

        'Hydrate/Wax/Asphalt Combo
        If mTabEnabled(8) Then
            ' The combined tab has ten phase boxes, 0 to 9, scanned as one group.
            Defined = False
            For Counter = 0 To 9
                If cbxPhases_HydWaxAsphaltene(Counter).CheckState = System.Windows.Forms.CheckState.Checked Then
                    Defined = True
                    Exit For
                End If
            Next Counter
            If Not Defined Then
                For Counter = 0 To 9
                    ' Every box except 2 and 6 is checked, so eight of the ten end up checked when
                    ' defaulting.
                    If (Counter <> 2) And (Counter <> 6) Then cbxPhases_HydWaxAsphaltene(Counter).CheckState = System.Windows.Forms.CheckState.Checked
                Next Counter
            End If
            'Set up property model defaults
            If (CombSolViscModels.SelectedIndex = -1) Or (CombSolTHCModels.SelectedIndex = -1) Or (CombSolSTModels.SelectedIndex = -1) Then
                If WantViscosity Then
                    CombSolViscModels.SelectedIndex = 5
                Else
                    CombSolViscModels.SelectedIndex = 0
                End If

                If WantTransCond Then
                    CombSolTHCModels.SelectedIndex = 3
                Else
                    CombSolTHCModels.SelectedIndex = 0
                End If

                If WantSfcTens Then
                    CombSolSTModels.SelectedIndex = 2
                Else
                    CombSolSTModels.SelectedIndex = 0
                End If
            End If

            ' Diffusion box is synced to WantDiffusion with the same rule as the other tabs.
            If cbxDiff_HydWaxAsphaltene.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                If WantDiffusion Then cbxDiff_HydWaxAsphaltene.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                If Not WantDiffusion Then cbxDiff_HydWaxAsphaltene.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If 'Nothing defined for Hydrate/Asphaltene/wax model


        'Heavy Oil Fraction (Assume Calc Density Corr API for default)
        If mTabEnabled(9) Then
            ' This tab uses three named option buttons instead of an array, so each one is tested
            ' in turn.
            Defined = False
            'Set the default EOS Model
            If optRKSAHg.Checked Then
                Defined = True
            ElseIf optPR78Hg.Checked Then
                Defined = True
            ElseIf optCPAHg.Checked Then
                Defined = True
            End If
            ' optRKSAHg is the fallback and is set without an Enabled check.
            If Not Defined Then optRKSAHg.Checked = True

            'Set phase defaults
            Defined = False
            ' The scan covers six boxes, 0 to 5.
            For Counter = 0 To 5
                If cbxPhases_HG(Counter).CheckState = System.Windows.Forms.CheckState.Checked Then
                    Defined = True
                    Exit For
                End If
            Next Counter
            If Not Defined Then 'Add all but solid2
                ' Only boxes 0 to 4 are checked, so box 5 stays unchecked even after defaulting.
                For Counter = 0 To 4
                    cbxPhases_HG(Counter).CheckState = System.Windows.Forms.CheckState.Checked
                Next Counter
            End If

            'Set up defaults for properties
            If (HgViscModels.SelectedIndex = -1) Or (HgTHCModels.SelectedIndex = -1) Or (HgSTModels.SelectedIndex = -1) Then
                If WantViscosity Then
                    HgViscModels.SelectedIndex = 5
                Else
                    HgViscModels.SelectedIndex = 0
                End If

                If WantTransCond Then
                    HgTHCModels.SelectedIndex = 3
                Else
                    HgTHCModels.SelectedIndex = 0
                End If

                If WantSfcTens Then
                    HgSTModels.SelectedIndex = 4
                Else
                    HgSTModels.SelectedIndex = 0
                End If
            End If   'Nothing defined for Hvy Oil fraction (CPA correlation)

            ' Diffusion box is synced to WantDiffusion with the same rule as the other tabs,
            ' ending the last enabled tab.
            If cbxDiff_HG.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                If WantDiffusion Then cbxDiff_HG.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                If Not WantDiffusion Then cbxDiff_HG.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If
    End Sub
#End Region
End Class
