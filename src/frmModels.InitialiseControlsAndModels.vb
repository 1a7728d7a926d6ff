' Prepares the model-selection form in two passes. InitialiseAllControls resets every option
' button and checkbox, and refills each tab's viscosity, thermal conductivity and surface tension
' lists. InitialiseModels then queries WZSMOX and WZSDBP with numeric codes and enables only the
' options whose query returned 1. The query results are kept in local flags and reused across
' tabs, so a single flag such as lHYSYS gates EoS, hydrate, activity, wax, asphaltene,
' pre-processing and mercury options. For each tab, mTabEnabled(1) to mTabEnabled(9) is set when
' at least one option survives; otherwise the tab's frames are disabled and its lists are reset to
' index 0, which throws on an empty list, so InitialiseAllControls must run first.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.Office.Interop

Partial Friend Class frmModels
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns every tab to a blank state: all option buttons off, all checkboxes unchecked, and
    ''' each transport-property list rebuilt from the three name arrays. Each entry's ItemData is
    ''' its index in the source array.
    ''' </summary>
    Private Sub InitialiseAllControls()
        Dim I As Integer
        Dim strHydViscModels As String()

        ' Despite its name, this array feeds the thermal conductivity lists, while strSTModels
        ' feeds the surface tension lists.
        Dim strHydSTModels As String() = {"None", "Mixing rules", "CLS", "SuperTRAPP"}
        Dim strSTModels As String() = {"None", "Mixing rules", "MCS", "MCSA", "LGST"}

        strHydViscModels = {"None", "Mixing rules", "Pedersen", "Pedersen+Twu", "LBC", "SuperTRAPP"}

        'Clear all options
        For I = 0 To 13
            ' optEOS has indices 0 to 13 here and in InitialiseModels, so both loop bounds must
            ' change if options are added.
            optEOS(I).Checked = False
        Next
        'Clear all checkboxes
        For I = 0 To 3
            cbxPhases_EOS(I).CheckState = System.Windows.Forms.CheckState.Unchecked
        Next
        cbxDiff_EOS.CheckState = System.Windows.Forms.CheckState.Unchecked
        CheckBox_GERG.Checked = False
        'Viscosity models
        EoSViscModels.Items.Clear()
        For I = 0 To 5
            ' Clearing before adding keeps a repeated call from doubling the entries. Because
            ' ItemData equals the array index, "None" is always position 0 with ItemData 0.
            EoSViscModels.Items.Add(New VB6.ListBoxItem(strHydViscModels(I), I))
        Next I
        'Thermal conductivity models
        EoSTHCModels.Items.Clear()
        For I = 0 To 3
            EoSTHCModels.Items.Add(New VB6.ListBoxItem(strHydSTModels(I), I))
        Next I
        'Surface tension models
        EoSSTModels.Items.Clear()
        For I = 0 To 4
            EoSSTModels.Items.Add(New VB6.ListBoxItem(strSTModels(I), I))
        Next I

        For I = 0 To 4
            optNCEOS(I).Checked = False
        Next I
        'Clear all checkboxes
        For I = 0 To 3
            cbxPhases_NCEOS(I).CheckState = System.Windows.Forms.CheckState.Unchecked
        Next
        cbxDiff_NCEOS.CheckState = System.Windows.Forms.CheckState.Unchecked
        'Viscosity models
        NCEoSViscModels.Items.Clear()
        For I = 0 To 5
            NCEoSViscModels.Items.Add(New VB6.ListBoxItem(strHydViscModels(I), I))
        Next I
        'Thermal conductivity models
        NCEoSTHCModels.Items.Clear()
        For I = 0 To 3
            NCEoSTHCModels.Items.Add(New VB6.ListBoxItem(strHydSTModels(I), I))
        Next I
        'Surface tension models
        NCEoSSTModels.Items.Clear()
        For I = 0 To 4
            NCEoSSTModels.Items.Add(New VB6.ListBoxItem(strSTModels(I), I))
        Next I

        For I = 0 To 4
            optCSMA(I).Checked = False
        Next I
        'Clear all checkboxes
        For I = 0 To 3
            cbxPhases_CSMA(I).CheckState = System.Windows.Forms.CheckState.Unchecked
        Next
        cbxDiff_CSMA.CheckState = System.Windows.Forms.CheckState.Unchecked
        'Viscosity models
        CSMAViscModels.Items.Clear()
        For I = 0 To 5
            CSMAViscModels.Items.Add(New VB6.ListBoxItem(strHydViscModels(I), I))
        Next I
        'Thermal conductivity models
        CSMATHCModels.Items.Clear()
        For I = 0 To 3
            CSMATHCModels.Items.Add(New VB6.ListBoxItem(strHydSTModels(I), I))
        Next I
        'Surface tension models
        CSMASTModels.Items.Clear()
        ' Only the first four surface tension names are added here, so "LGST" is absent from the
        ' CSMA list; the activity and asphaltene lists below do the same.
        For I = 0 To 3
            CSMASTModels.Items.Add(New VB6.ListBoxItem(strSTModels(I), I))
        Next I

        'Activity models
        For I = 0 To 10
            optLiqActivity(I).Checked = False
        Next
        For I = 0 To 2
            optGasPhase_Activity(I).Checked = False
        Next
        'Clear all checkboxes
        For I = 0 To 2
            cbxPhases_Activity(I).CheckState = System.Windows.Forms.CheckState.Unchecked
        Next
        cbxDiff_Activity.CheckState = System.Windows.Forms.CheckState.Unchecked
        'Viscosity models
        ActivityViscModels.Items.Clear()
        For I = 0 To 5
            ' Skipping index 3 leaves "Pedersen+Twu" out of the activity list. From there on,
            ' position and ItemData differ: position 3 holds "LBC" with ItemData 4, and position 4
            ' holds "SuperTRAPP" with ItemData 5.
            If I = 3 Then
            Else
                ActivityViscModels.Items.Add(New VB6.ListBoxItem(strHydViscModels(I), I))
            End If
        Next I
        'Thermal conductivity models
        ActivityTHCModels.Items.Clear()
        For I = 0 To 3
            ActivityTHCModels.Items.Add(New VB6.ListBoxItem(strHydSTModels(I), I))
        Next I
        'Surface tension models
        ActivitySTModels.Items.Clear()
        For I = 0 To 3
            ActivitySTModels.Items.Add(New VB6.ListBoxItem(strSTModels(I), I))
        Next I

        For I = 0 To 3
            optHydFlModel(I).Checked = False
        Next I
        'Clear all checkboxes
        For I = 0 To 3
            cbxPhases_Hydrates(I).CheckState = System.Windows.Forms.CheckState.Unchecked
        Next
        For I = 0 To 5
            ' These six hydrate checkboxes are separate from the four phase boxes above;
            ' InitialiseModels disables entries 3 and 5 individually.
            cbxHydrates(I).CheckState = System.Windows.Forms.CheckState.Unchecked
        Next
        cbxDiff_Hydrate.CheckState = System.Windows.Forms.CheckState.Unchecked
        'Viscosity models
        HydrateViscModels.Items.Clear()
        For I = 0 To 5
            HydrateViscModels.Items.Add(New VB6.ListBoxItem(strHydViscModels(I), I))
        Next I
        'Thermal conductivity models
        HydrateTHCModels.Items.Clear()
        For I = 0 To 3
            HydrateTHCModels.Items.Add(New VB6.ListBoxItem(strHydSTModels(I), I))
        Next I
        'Surface tension models
        HydrateSTModels.Items.Clear()
        For I = 0 To 4
            HydrateSTModels.Items.Add(New VB6.ListBoxItem(strSTModels(I), I))
        Next I

        'Clear all checkboxes
        For I = 0 To 3
            cbxPhases_Asphaltenes(I).CheckState = System.Windows.Forms.CheckState.Unchecked
        Next
        cbxDiff_Asphaltenes.CheckState = System.Windows.Forms.CheckState.Unchecked
        'Viscosity models
        AsphaltenesViscModels.Items.Clear()
        For I = 0 To 5
            AsphaltenesViscModels.Items.Add(New VB6.ListBoxItem(strHydViscModels(I), I))
        Next I
        'Thermal conductivity models
        AsphaltenesTHCModels.Items.Clear()
        For I = 0 To 3
            AsphaltenesTHCModels.Items.Add(New VB6.ListBoxItem(strHydSTModels(I), I))
        Next I
        'Surface tension models
        AsphaltenesSTModels.Items.Clear()
        For I = 0 To 3
            AsphaltenesSTModels.Items.Add(New VB6.ListBoxItem(strSTModels(I), I))
        Next I

        For I = 0 To 1
            optWaxModel(I).Checked = False
        Next I
        'Clear all checkboxes
        For I = 0 To 3
            cbxPhases_Waxes(I).CheckState = System.Windows.Forms.CheckState.Unchecked
        Next
        cbxDiff_Waxes.CheckState = System.Windows.Forms.CheckState.Unchecked
        'Viscosity models
        WaxViscModels.Items.Clear()
        For I = 0 To 5
            WaxViscModels.Items.Add(New VB6.ListBoxItem(strHydViscModels(I), I))
        Next I
        'Thermal conductivity models
        WaxTHCModels.Items.Clear()
        For I = 0 To 3
            WaxTHCModels.Items.Add(New VB6.ListBoxItem(strHydSTModels(I), I))
        Next I
        'Surface tension models
        WaxSTModels.Items.Clear()
        For I = 0 To 4
            WaxSTModels.Items.Add(New VB6.ListBoxItem(strSTModels(I), I))
        Next I

        'Clear all checkboxes
        For I = 0 To 9
            ' The combined solid tab has ten phase checkboxes. InitialiseModels enables them in
            ' groups: 0 to 3, 4 to 6, then 7, 8 and 9 singly.
            cbxPhases_HydWaxAsphaltene(I).CheckState = System.Windows.Forms.CheckState.Unchecked
        Next
        cbxDiff_HydWaxAsphaltene.CheckState = System.Windows.Forms.CheckState.Unchecked
        'Viscosity models
        CombSolViscModels.Items.Clear()
        For I = 0 To 5
            CombSolViscModels.Items.Add(New VB6.ListBoxItem(strHydViscModels(I), I))
        Next I
        'Thermal conductivity models
        CombSolTHCModels.Items.Clear()
        For I = 0 To 3
            CombSolTHCModels.Items.Add(New VB6.ListBoxItem(strHydSTModels(I), I))
        Next I
        'Surface tension models
        CombSolSTModels.Items.Clear()
        For I = 0 To 4
            CombSolSTModels.Items.Add(New VB6.ListBoxItem(strSTModels(I), I))
        Next I

        ' The mercury models are three separate option buttons rather than a control array, so
        ' each is cleared by name.
        optRKSAHg.Checked = False
        optPR78Hg.Checked = False
        optCPAHg.Checked = False
        'Clear all checkboxes
        For I = 0 To 5
            ' Six mercury phase boxes; entries 4 and 5 are later tied to the WZSMOX code 13
            ' result.
            cbxPhases_HG(I).CheckState = System.Windows.Forms.CheckState.Unchecked
        Next
        cbxDiff_HG.CheckState = System.Windows.Forms.CheckState.Unchecked
        'Viscosity models
        HgViscModels.Items.Clear()
        For I = 0 To 5
            HgViscModels.Items.Add(New VB6.ListBoxItem(strHydViscModels(I), I))
        Next I
        'Thermal conductivity models
        HgTHCModels.Items.Clear()
        For I = 0 To 3
            HgTHCModels.Items.Add(New VB6.ListBoxItem(strHydSTModels(I), I))
        Next I
        'Surface tension models
        HgSTModels.Items.Clear()
        For I = 0 To 4
            HgSTModels.Items.Add(New VB6.ListBoxItem(strSTModels(I), I))
        Next I
    End Sub

    ''' <summary>
    ''' Enables only the options backed by a WZSMOX or WZSDBP result of 1, and records per tab
    ''' whether anything is usable. Results read early (lHYSYS, lExtremeProp, lTransprop, lBuiltIn,
    ''' lHydProp, lPlusFraction) are reused further down, so the query order matters. The version
    ''' argument is overwritten by every call, and only its value after the final WZSDBP call is
    ''' tested.
    ''' </summary>
    Private Sub InitialiseModels()
        Dim lModelLicensed As Integer
        Dim i As Short
        Dim lExtremeProp As Integer
        Dim lHYSYS As Integer
        Dim lPlusFraction As Integer
        Dim lPetro As Integer
        Dim lHydrates As Integer
        Dim lHydProp As Integer
        Dim version As Integer
        Dim lWaxManual As Integer
        Dim lZJMod As Integer
        Dim lAsphaltenes As Integer
        Dim lFlash As Boolean
        Dim lBuiltIn As Integer
        Dim lTransprop As Integer

        ' Every tab flag from 1 to 9 starts False and is only ever set True below. Index 0 is not
        ' touched here.
        For i = 1 To 9
            mTabEnabled(i) = False
        Next 'EoS
        For i = 0 To 13
            optEOS(i).Enabled = False
        Next 'Disable all EoS models

        'Check the available models

        'Mixing option
        Call WZSMOX(17, lHYSYS, version)
        ' lHYSYS is read first because most later sections test it again without re-querying.
        If lHYSYS = 1 Then
            optEOS(0).Enabled = True
            optEOS(1).Enabled = True
            optEOS(2).Enabled = True
            optEOS(3).Enabled = True
            ' RKS_HVPMod is a named index into optEOS, enabled under the same condition as options
            ' 0 to 3.
            optEOS(RKS_HVPMod).Enabled = True
        End If 'HYSYS mixing rules
        Call WZSMOX(16, lExtremeProp, version)
        If lExtremeProp = 1 Then
            optEOS(4).Enabled = True
            optEOS(5).Enabled = True
            optEOS(9).Enabled = True
            optEOS(10).Enabled = True
            optEOS(13).Enabled = True
        End If 'ExtremeProp mixing rules

        'UBC & CSP
        Call WZSMOX(6, lBuiltIn, version)
        ' Options 6 and 8 need lHYSYS as well as their own code. For example, lPetro = 1 with
        ' lHYSYS = 0 leaves option 8 disabled.
        If lHYSYS = 1 And lBuiltIn = 1 Then optEOS(6).Enabled = True
        Call WZSMOX(9, lPetro, version)
        If lHYSYS = 1 And lPetro = 1 Then optEOS(8).Enabled = True

        'Mixing method
        Call WZSMOX(26, lTransprop, version)
        If lTransprop = 1 Then optEOS(7).Enabled = True 'CSMA available

        Call WZSMOX(51, lZJMod, version)
        ' ZJMod is used here as an optEOS index, and later as the WZSMOX code that fills
        ' lPlusFraction.
        If lZJMod = 1 Then optEOS(ZJMod).Enabled = True

        ' The EoS tab counts as available as soon as any one of the fourteen options is enabled.
        For i = 0 To 13 'EoS
            If optEOS(i).Enabled Then
                mTabEnabled(1) = True
                Exit For
            End If
        Next

        For i = 0 To 4
            optNCEOS(i).Enabled = False
        Next 'Disable all models

        'No mixing, HYSYS
        Call WZSMOX(4, lModelLicensed, version)
        If lModelLicensed = 1 Then
            optNCEOS(0).Enabled = True
            optNCEOS(4).Enabled = True
        End If
        'ExtremeProp mixing rules
        Call WZSMOX(35, lModelLicensed, version)
        If lModelLicensed = 1 Then optNCEOS(1).Enabled = True
        'Exprop & HYSYS -> HYSYS mixing rules
        Call WZSMOX(42, lModelLicensed, version)
        ' Code 42 enables two options, 2 and 3, from one result.
        If lModelLicensed = 1 Then optNCEOS(2).Enabled = True
        If lModelLicensed = 1 Then optNCEOS(3).Enabled = True

        For i = 0 To 4
            If optNCEOS(i).Enabled Then
                mTabEnabled(2) = True
                Exit For
            End If
        Next

        'Methods
        For i = 0 To 4
            optCSMA(i).Enabled = False
        Next i

        Call WZSMOX(27, lModelLicensed, version)
        ' Code 27 enables all five methods. Only when it fails are codes 44 and 47 checked, and
        ' each of those can enable just option 3 or option 4.
        If lModelLicensed = 1 Then
            optCSMA(0).Enabled = True
            optCSMA(1).Enabled = True
            optCSMA(2).Enabled = True
            optCSMA(3).Enabled = True
            optCSMA(4).Enabled = True
        Else
            ' CSMA not enabled so have a look at the CSP
            Call WZSMOX(44, lModelLicensed, version)
            If lModelLicensed = 1 Then
                optCSMA(3).Enabled = True
            End If
            Call WZSMOX(47, lModelLicensed, version)
            If lModelLicensed = 1 Then
                optCSMA(4).Enabled = True
            End If
        End If

        For i = 0 To 4
            If optCSMA(i).Enabled Then
                mTabEnabled(3) = True
                Exit For
            End If
        Next

        ' With no method enabled, the CSMA frames are switched off so nothing on that tab can be
        ' edited.
        If Not mTabEnabled(3) Then
            fraTransprop_CSMA.Enabled = False
            fraPhases_CSMA.Enabled = False
        End If

        'hydrate phases
        For i = 0 To 3
            optHydFlModel(i).Enabled = False
        Next
        Call WZSMOX(32, lHydProp, version)
        ' The hydrate options form a 2×2 grid. Options 0 and 2 need lHYSYS, options 1 and 3 need
        ' lTransprop, and options 2 and 3 also need lHydProp. For example, lTransprop = 1 and
        ' lHydProp = 1 with lHYSYS = 0 enables options 1 and 3 only.
        If lHYSYS = 1 Then
            optHydFlModel(0).Enabled = True
            If lHydProp = 1 Then
                optHydFlModel(2).Enabled = True
            End If
        End If
        If lTransprop = 1 Then
            optHydFlModel(1).Enabled = True
            If lHydProp = 1 Then
                optHydFlModel(3).Enabled = True
            End If
        End If
        'test to see if we can safely allow shuffling
        lFlash = False
        For i = 0 To 3
            If optHydFlModel(i).Enabled Then
                lFlash = True
                Exit For
            End If
        Next i

        ' Even when some hydrate option is enabled, the tab survives only if lPlusFraction is also
        ' 1. Otherwise the options just enabled are turned off again.
        Call WZSMOX(ZJMod, lPlusFraction, version)
        If lPlusFraction = 1 And lFlash Then

            mTabEnabled(5) = True
        Else
            'turn off
            For i = 0 To 3
                optHydFlModel(i).Enabled = False
            Next

            ' transport properties
            HydrateViscModels.Enabled = False
            ' Resetting to index 0 selects "None", since every list was filled with that entry
            ' first.
            HydrateViscModels.SelectedIndex = 0
            HydrateTHCModels.Enabled = False
            HydrateTHCModels.SelectedIndex = 0
            HydrateSTModels.Enabled = False
            HydrateSTModels.SelectedIndex = 0
            cbxDiff_Hydrate.Enabled = False
            cbxDiff_Hydrate.CheckState = System.Windows.Forms.CheckState.Unchecked

            ' flash model
            For i = 0 To 3
                cbxPhases_Hydrates(i).Enabled = False
                cbxPhases_Hydrates(i).CheckState = System.Windows.Forms.CheckState.Unchecked
            Next
            For i = 0 To 5
                cbxHydrates(i).Enabled = False
                cbxHydrates(i).CheckState = System.Windows.Forms.CheckState.Unchecked
            Next

            ' frames
            fraModel_Hydrates.Enabled = False
            fraPhases_Hydrates.Enabled = False
            fraTransprop_Hydrates.Enabled = False
        End If

        Call WZSMOX(13, lHydrates, version)
        ' This check runs whether or not the hydrate tab survived, and it also disables mercury
        ' phase boxes 4 and 5.
        If lHydrates <> 1 Then
            cbxHydrates(3).Enabled = False
            cbxHydrates(5).Enabled = False
            'MERCURY
            cbxPhases_HG(4).Enabled = False
            cbxPhases_HG(5).Enabled = False
        End If

        'Disable all models
        For i = 0 To 10
            optLiqActivity(i).Enabled = False
        Next
        'Gas fugacity
        For i = 0 To 2
            optGasPhase_Activity(i).Enabled = False
        Next
        ' Gas-phase options: 0 needs code 1, 1 needs code 34, and 2 needs only lHYSYS.
        Call WZSMOX(1, lModelLicensed, version)
        If lModelLicensed = 1 Then optGasPhase_Activity(0).Enabled = True
        Call WZSMOX(34, lModelLicensed, version)
        If lModelLicensed = 1 Then optGasPhase_Activity(1).Enabled = True
        If lHYSYS = 1 Then optGasPhase_Activity(2).Enabled = True

        'Activity coefficients
        Call WZSMOX(5, lModelLicensed, version)
        If lModelLicensed = 1 Then optLiqActivity(0).Enabled = True
        Call WZSMOX(8, lModelLicensed, version)
        If lModelLicensed = 1 Then optLiqActivity(1).Enabled = True
        ' Code 9 is queried a second time here; the earlier result, lPetro, gated EoS option 8.
        Call WZSMOX(9, lModelLicensed, version)
        If lModelLicensed = 1 Then
            optLiqActivity(2).Enabled = True
            optLiqActivity(3).Enabled = True
        End If
        Call WZSMOX(7, lModelLicensed, version)
        If lModelLicensed = 1 Then
            optLiqActivity(6).Enabled = True
            optLiqActivity(7).Enabled = True
        End If
        ' Options 4 and 5 have two routes: code 37 (which also enables 10), or failing that
        ' lBuiltIn, read earlier with code 6.
        Call WZSMOX(37, lModelLicensed, version)
        If lModelLicensed = 1 Then
            optLiqActivity(10).Enabled = True
            optLiqActivity(4).Enabled = True
            optLiqActivity(5).Enabled = True
        Else
            If lBuiltIn = 1 Then
                optLiqActivity(4).Enabled = True
                optLiqActivity(5).Enabled = True
            End If
        End If
        Call WZSMOX(43, lModelLicensed, version)
        If lModelLicensed = 1 Then
            optLiqActivity(8).Enabled = True
            optLiqActivity(9).Enabled = True
        End If


        ' lGas is declared as Object, so with Option Strict Off it holds a boxed Boolean and the
        ' If below converts it late-bound.
        Dim lGas As Object
        lGas = False
        For i = 0 To 2
            If optGasPhase_Activity(i).Enabled Then
                lGas = True
                Exit For
            End If
        Next
        ' The activity tab needs both a gas option and a liquid option. For example, if code 5 is
        ' licensed but codes 1 and 34 are not and lHYSYS = 0, no gas option is on and
        ' mTabEnabled(4) stays False.
        If lGas Then  'only then is it of any use to activate the Actv models
            For i = 0 To 10
                If optLiqActivity(i).Enabled Then
                    mTabEnabled(4) = True ' activity coef. model enabled
                    Exit For
                End If
            Next
        End If
        ' All four activity frames are disabled together whenever the tab did not qualify.
        If Not mTabEnabled(4) Then
            fraActivity_Model.Enabled = False
            fraActivity_GasPhase.Enabled = False
            fraActivity_Phases.Enabled = False
            fraTransprop_Activity.Enabled = False
        End If

        'disable all wax models
        For i = 0 To 1
            ' Only optWaxModel(1) can be enabled below; option 0 stays disabled in every case.
            optWaxModel(i).Enabled = False
        Next

        'check if we have the rights to multiphase wax option
        If lHYSYS = 1 Then
            ' lWaxManual is queried only when lHYSYS = 1, so otherwise it keeps its default of 0.
            ' That also keeps pre-processing entry 8 and the ElseIf branch below out of reach.
            Call WZSMOX(25, lWaxManual, version)
            If lWaxManual = 1 Then
                optWaxModel(1).Enabled = True
            End If

            'is any wax model enabled ?
            For i = 0 To 1
                If optWaxModel(i).Enabled Then
                    mTabEnabled(7) = True
                    Exit For
                End If
            Next
        End If
        ' The wax lists are reset to "None" and the phase boxes disabled, but their check states
        ' are left as InitialiseAllControls set them.
        If Not mTabEnabled(7) Then
            ' turn off wax models
            WaxViscModels.Enabled = False
            WaxViscModels.SelectedIndex = 0
            WaxTHCModels.Enabled = False
            WaxTHCModels.SelectedIndex = 0
            WaxSTModels.Enabled = False
            WaxSTModels.SelectedIndex = 0
            cbxDiff_Waxes.Enabled = False
            ' flash model
            For i = 0 To 3
                cbxPhases_Waxes(i).Enabled = False
            Next
            ' frames
            fraWax.Enabled = False
            fraWax_Phases.Enabled = False
            fraTransprop_Wax.Enabled = False
        End If

        ' lAsphaltenes, like lWaxManual, is read only under lHYSYS and otherwise stays 0. The
        ' asphaltene tab has no option buttons, so this one result alone decides mTabEnabled(6).
        If lHYSYS = 1 Then
            ' asphaltenes are split apart from other waxes as they seem distinct at first. There are acual differences
            ' in models.
            Call WZSMOX(33, lAsphaltenes, version)
            If lAsphaltenes = 1 Then
                mTabEnabled(6) = True 'we have a tab
            End If
        End If
        ' Unchecking before disabling ensures no hidden asphaltene phase remains selected.
        If Not mTabEnabled(6) Then
            ' disable solid phase and transport for asphaltenes
            For i = 0 To 3
                cbxPhases_Asphaltenes(i).CheckState = System.Windows.Forms.CheckState.Unchecked
                cbxPhases_Asphaltenes(i).Enabled = False
            Next
            ' transport properties
            AsphaltenesViscModels.Enabled = False
            AsphaltenesViscModels.SelectedIndex = 0
            AsphaltenesTHCModels.Enabled = False
            AsphaltenesTHCModels.SelectedIndex = 0
            AsphaltenesSTModels.Enabled = False
            AsphaltenesSTModels.SelectedIndex = 0
            cbxDiff_Asphaltenes.Enabled = False
            cbxDiff_Asphaltenes.CheckState = System.Windows.Forms.CheckState.Unchecked
            ' frames
            fraAsphaltenes.Enabled = False
            fraTransprop_Asphaltenes.Enabled = False
        End If

        'check availability of pre processing
        ' first disable pre procs
        For i = 0 To 9
            ' All ten pre-processing boxes start disabled, so each enable below is the only way a
            ' box becomes usable.
            cbxPhases_HydWaxAsphaltene(i).Enabled = False
        Next

        ' manual multiphase wax models are required
        ' number of phases depend on whether we get asphaltenes
        If lHYSYS = 1 And lHydProp = 1 Then
            ' With lHYSYS and lHydProp, the four base phases are always available. Entries 4 to 6,
            ' 7, 8 and 9 then follow lPlusFraction, lHydrates, lWaxManual and lAsphaltenes
            ' respectively.
            For i = 0 To 3
                cbxPhases_HydWaxAsphaltene(i).Enabled = True
            Next

            'Can get the pre-proc models
            If lPlusFraction = 1 Then
                For i = 4 To 6
                    cbxPhases_HydWaxAsphaltene(i).Enabled = True
                Next
            End If
            If lHydrates = 1 Then
                cbxPhases_HydWaxAsphaltene(7).Enabled = True
            End If
            If lWaxManual = 1 Then
                cbxPhases_HydWaxAsphaltene(8).Enabled = True
            End If
            If lAsphaltenes = 1 Then
                cbxPhases_HydWaxAsphaltene(9).Enabled = True
            End If
        ElseIf lWaxManual = 1 And lAsphaltenes = 1 Then
            ' This branch can only be reached with lHYSYS = 1 and lHydProp not 1, because
            ' lWaxManual and lAsphaltenes are both 0 unless lHYSYS = 1. It leaves entries 4 to 7
            ' disabled.
            For i = 0 To 3
                cbxPhases_HydWaxAsphaltene(i).Enabled = True
            Next
            cbxPhases_HydWaxAsphaltene(8).Enabled = True
            cbxPhases_HydWaxAsphaltene(9).Enabled = True
        End If
        ' Any single enabled pre-processing box is enough to mark the combined solid tab as
        ' available.
        For i = 0 To 9
            If cbxPhases_HydWaxAsphaltene(i).Enabled Then
                mTabEnabled(8) = True 'we have a preproc.
                Exit For
            End If
        Next
        If Not mTabEnabled(8) Then
            ' combined solid transport
            CombSolViscModels.Enabled = False
            CombSolViscModels.SelectedIndex = 0
            CombSolTHCModels.Enabled = False
            CombSolTHCModels.SelectedIndex = 0
            CombSolSTModels.Enabled = False
            CombSolSTModels.SelectedIndex = 0
            cbxDiff_HydWaxAsphaltene.Enabled = False
            cbxDiff_HydWaxAsphaltene.CheckState = System.Windows.Forms.CheckState.Unchecked
            ' frames
            fraHydWaxAsphaltene.Enabled = False
            fraTransprop_HydWaxAsphaltene.Enabled = False
        End If

        ' WZSDBP takes a name as well as a numeric code. The test below uses version as it stands
        ' after this call, together with the flags from the earlier WZSMOX queries.
        Call WZSDBP("Mercury", 7, lModelLicensed, version)
        ' Mercury needs lHYSYS, lExtremeProp and lTransprop all equal to 1 and version equal to 0.
        ' For example, all three flags at 1 but version = 1 takes the Else branch.
        If lHYSYS = 1 And lExtremeProp = 1 And lTransprop = 1 And version = 0 Then
            'MERCURY 7
            optRKSAHg.Enabled = True
            ' RKSA starts selected so the mercury tab always opens with a model chosen.
            optRKSAHg.Checked = True
            optPR78Hg.Enabled = True
            optCPAHg.Enabled = True
            mTabEnabled(9) = True

        Else
            'MERCURY 6
            optRKSAHg.Enabled = False
            optPR78Hg.Enabled = False
            optCPAHg.Enabled = False
            ' Disabling the model frame, phase boxes, transport frame and lists together leaves no
            ' mercury setting editable, and each list is reset to "None".
            fraModel_HG.Enabled = False
            ' flash model
            For i = 0 To 5
                cbxPhases_HG(i).CheckState = System.Windows.Forms.CheckState.Unchecked
                cbxPhases_HG(i).Enabled = False
            Next
            ' transport properties
            fraTransprop_HG.Enabled = False
            HgViscModels.Enabled = False
            HgViscModels.SelectedIndex = 0
            HgTHCModels.Enabled = False
            HgTHCModels.SelectedIndex = 0
            HgSTModels.Enabled = False
            HgSTModels.SelectedIndex = 0
            cbxDiff_HG.Enabled = False
            cbxDiff_HG.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
    End Sub
End Class
