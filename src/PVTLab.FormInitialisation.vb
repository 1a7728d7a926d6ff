Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports TChartInterop
Imports FarPoint.Win.Spread

Partial Module PVTLab

    'Doc 3772---------------------
    Public Sub InitialisePVTForm(ByRef nParaffins As Boolean)
        ' Sets up whichever of the two fluid-analysis forms nParaffins picks. Both forms are
        ' reached late-bound, so every control named below must exist on the chosen form or the
        ' call fails at run time. Combos are appended to, not cleared, so each form expects its
        ' lists to start empty. YIncrement stays 0 unless the paraffin branch sets it. As a result
        ' the cut grids placed near the end sit 4 below their buttons on the standard form and 37
        ' below on the paraffin form.
        Dim YIncrement As Integer

        ' Both flags are reset on every initialisation, so a previous session's distillation tab
        ' or cumulative-plot setting does not carry over.
        mDistillationTabSelected = False
        mPlotCumulativeAmounts = False

        Dim iDataBank As Integer
        ' Declared Object so one routine can drive either form class. This relies on Option Strict
        ' Off, and each member is resolved by name at run time.
        Dim PVTForm As Object

        ' nParaffins is only read here, never assigned, even though it is passed ByRef.
        If nParaffins = True Then
            PVTForm = frmPVTLabFluidAnalysisNPar
        Else
            PVTForm = frmPVTLabFluidAnalysis
        End If

        'populate DataBank
        For iDataBank = 1 To 2
            ' Disabled banks are skipped, so a combo position equals iDataBank - 1 only while bank
            ' 1 is enabled. With bank 1 off, item 0 is bank 2, and with both banks off the list is
            ' empty.
            If DBankEnabled(iDataBank) Then
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboDataSource. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                PVTForm.cboDataSource.Items.Add(DBankDescription(iDataBank))
            End If
        Next iDataBank

        ' Both analysis methods are always listed, unlike data banks, which are filtered by
        ' DBankEnabled.
        For iDataBank = 1 To 2
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboAnalMethod. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.cboAnalMethod.Items.Add(PVTAnalDescription(iDataBank))
        Next
        ' Items are added in array order, so a combo position is the array index minus one.
        ' SelectedIndex 0 means mass % and 1 means mole % in every separator combo.
        InputUnits(1) = "mass %"
        InputUnits(2) = "mole %"
        InputFracUnits(1) = "mass fraction"
        ' Uses the same indexing as InputUnits; only entry 1, mass fraction, is shown by this
        ' routine.
        InputFracUnits(2) = "molar fraction"

        ' Two passes, one per entry of InputUnits. The standard form fills gas combos 2 and 4. The
        ' paraffin form fills gas combos 3 and 4 plus para combos 1 and 3. Liquid combos 1 to 4
        ' are filled on both forms.
        For iDataBank = 1 To "2"
            If Not nParaffins = True Then
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorGas. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorGas(2).Items. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                PVTForm.cboSeparatorGas(2).Items.Add(InputUnits(iDataBank))
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorGas. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorGas(4).Items. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                PVTForm.cboSeparatorGas(4).Items.Add(InputUnits(iDataBank))
            Else
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorGas. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorGas(3).Items. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                PVTForm.cboSeparatorGas(3).Items.Add(InputUnits(iDataBank))
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorGas. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorGas(4).Items. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                PVTForm.cboSeparatorGas(4).Items.Add(InputUnits(iDataBank))

                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorPara. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorPara(1).Items. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                PVTForm.cboSeparatorPara(1).Items.Add(InputUnits(iDataBank))
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorPara. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorPara(3).Items. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                PVTForm.cboSeparatorPara(3).Items.Add(InputUnits(iDataBank))
            End If
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid(1).Items. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.cboSeparatorLiquid(1).Items.Add(InputUnits(iDataBank))
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid(2).Items. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.cboSeparatorLiquid(2).Items.Add(InputUnits(iDataBank))
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid(3).Items. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.cboSeparatorLiquid(3).Items.Add(InputUnits(iDataBank))
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid(4).Items. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.cboSeparatorLiquid(4).Items.Add(InputUnits(iDataBank))
        Next

        ' These indexes rely on the lists filled above and on InputUnits order (1 is mass %, 2 is
        ' mole %). Setting SelectedIndex before the items exist would throw. Gas combos start on
        ' index 1, mole %. The para combos and liquid combos 1 to 4 start on index 0, mass %.
        If nParaffins = True Then
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorGas. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorGas(3).SelectedIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.cboSeparatorGas(3).SelectedIndex = 1
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorGas. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorGas(4).SelectedIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.cboSeparatorGas(4).SelectedIndex = 1

            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorPara. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorPara(1).SelectedIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.cboSeparatorPara(1).SelectedIndex = 0
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorPara. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorPara(3).SelectedIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.cboSeparatorPara(3).SelectedIndex = 0
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.lblParaffin. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.lblParaffin(2).Text = (InputFracUnits(1))
            ' The paraffin form shows mass fraction as fixed text in labels 2 and 4, with no unit
            ' choice.
            PVTForm.lblParaffin(4).Text = (InputFracUnits(1))
        Else
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorGas. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorGas(2).SelectedIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.cboSeparatorGas(2).SelectedIndex = 1

            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorGas. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorGas(4).SelectedIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.cboSeparatorGas(4).SelectedIndex = 1

        End If
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid(1).SelectedIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.cboSeparatorLiquid(1).SelectedIndex = 0
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid(2).SelectedIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.cboSeparatorLiquid(2).SelectedIndex = 0
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid(3).SelectedIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.cboSeparatorLiquid(3).SelectedIndex = 0
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid(4).SelectedIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.cboSeparatorLiquid(4).SelectedIndex = 0

        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboGOR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.cboGOR.Items.Add((Un_GORscf))
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboGOR. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.cboGOR.Items.Add((Un_GORm3))
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboGOR.SelectedIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.cboGOR.SelectedIndex = 0

        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.txtTotalAmtFluid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.txtTotalAmtFluid.Text = "100"
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.NUpDnNoOfComp. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.NUpDnNoOfComp.Maximum = NO_DISCRETE
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.NUpDnNoOfNPComp. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.NUpDnNoOfNPComp.Maximum = NO_DISCRETE
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.NUpDnStartComp. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.NUpDnStartComp.Maximum = MAXCOMPONENTS
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.NUpDnStartNPComp. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.NUpDnStartNPComp.Maximum = MAXCOMPONENTS
        'UPGRADE_NOTE: The variable YIncrement in reloaded copy of PVTProp module is not initialized at compile time. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
        If Not nParaffins = True Then
            ' The standard form positions five container frames and the paraffin form four. All of
            ' them go to one spot, 3 right of fraCommon's left edge and level with its top, so
            ' they overlap.
            For iDataBank = 1 To 5
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.fraContainer. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.fraContainer(iDataBank).Left. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                PVTForm.fraContainer(iDataBank).Left = PVTForm.fraCommon.Left + 3
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.fraContainer. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.fraContainer(iDataBank).Top. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                PVTForm.fraContainer(iDataBank).Top = PVTForm.fraCommon.Top
            Next iDataBank
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.frame4.Visible. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.frame4.Visible = True
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.frame5.Top. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.frame5.Top = 4
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.frame2.Top. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.frame2.Top = 164
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.frame6.Top. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.frame6.Top = 164
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.frame1.Top. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.frame1.Top = 452
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.frame3.Top. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.frame3.Top = 279
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.frame4.Top. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.frame4.Top = 385
        Else
            ' Only containers 1 to 4 are placed on the paraffin form.
            For iDataBank = 1 To 4
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.fraContainer. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.fraContainer(iDataBank).Left. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                PVTForm.fraContainer(iDataBank).Left = PVTForm.fraCommon.Left + 3
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.fraContainer. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.fraContainer(iDataBank).Top. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                PVTForm.fraContainer(iDataBank).Top = PVTForm.fraCommon.Top
            Next iDataBank
            ' Moves the paraffin layout into the space left by hidden frame4. frame5 goes from 4
            ' to 37, frame2 and frame6 from 164 to 197, and frame3 from 279 to 312. frame1 rises
            ' from 452 to 419, so the gap between frame3 and frame1 shrinks from 173 to 107.
            ' frame4's Top is not set here because the frame is hidden.
            YIncrement = 33
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.frame4.Visible. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.frame4.Visible = False
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.frame5.Top. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.frame5.Top = 4 + YIncrement
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.frame2.Top. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.frame2.Top = 164 + YIncrement
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.frame6.Top. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.frame6.Top = 164 + YIncrement
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.frame1.Top. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.frame1.Top = 452 - YIncrement
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.frame3.Top. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.frame3.Top = 279 + YIncrement
        End If

        ' Only the standard form has a solution-GOR combo. It defaults to index 1, Un_GORm3, while
        ' cboGOR above defaults to index 0, Un_GORscf.
        If Not nParaffins = True Then
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSolGor. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.cboSolGor.Items.Add((Un_GORscf))
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSolGor. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.cboSolGor.Items.Add((Un_GORm3))
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSolGor.SelectedIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.cboSolGor.SelectedIndex = 1
        End If

        ' This order is the combo order, so SelectedIndex 0 below selects mole and index 5 would
        ' be g. The loop below adds exactly six entries, so adding a unit means changing both this
        ' list and the loop bound.
        TotalAmtUnits(1) = "mole"
        TotalAmtUnits(2) = "kmol"
        TotalAmtUnits(3) = "kg"
        TotalAmtUnits(4) = "lb"
        TotalAmtUnits(5) = "lbmol"
        TotalAmtUnits(6) = "g"

        For iDataBank = 1 To 6
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboTotalAmountFluid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.cboTotalAmountFluid.Items.Add(TotalAmtUnits(iDataBank))
        Next
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboTotalAmountFluid.SelectedIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.cboTotalAmountFluid.SelectedIndex = 0

        ' Runs on both forms, so each one needs component grids 1 to 4.
        For iDataBank = 1 To 4
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.fpsComponents. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Call ExtendRightColumn(PVTForm.fpsComponents(iDataBank))
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.fpsComponents(iDataBank). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.fpsComponents(iDataBank).Height. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.fpsComponents(iDataBank).Height = GetSpreadHeight(PVTForm.fpsComponents(iDataBank), 18)
            ' Enter moves down one row, so a column of component values can be keyed in without
            ' the mouse.
            Call MapEnterKey(PVTForm.fpsComponents(iDataBank), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        Next iDataBank

        ' Only the standard form fills liquid combo 0.
        If Not nParaffins = True Then
            ' NUnits(2) must be at least 1. With no names the list stays empty, and setting
            ' SelectedIndex to 0 just after throws ArgumentOutOfRangeException. This combo holds
            ' unit names from column 2 of UNames, unlike liquid combos 1 to 4, which hold the
            ' percentage units.
            For iDataBank = 1 To NUnits(2)
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid(0).Items. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                PVTForm.cboSeparatorLiquid(0).Items.Add(UNames(iDataBank, 2))
            Next
            'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cboSeparatorLiquid.SelectedIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            PVTForm.cboSeparatorLiquid(0).SelectedIndex = 0
        End If

        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cmdDefCuts. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.cmdDefCuts(0).Enabled = False
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cmdDefCuts. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.cmdDefCuts(1).Enabled = False
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cmdDefCutsRollup. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.cmdDefCutsRollup(0).Visible = False
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cmdDefCutsRollup. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.cmdDefCutsRollup(1).Visible = False
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.fpsDefCuts. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.fpsDefCuts(0).Visible = False
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.fpsDefCuts. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.fpsDefCuts(1).Visible = False

        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.fpsDefCuts. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.fpsDefCuts(0).Top. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cmdDefCuts. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.fpsDefCuts(0).Top = PVTForm.cmdDefCuts(0).Top + PVTForm.cmdDefCuts(0).Height + 4 + YIncrement
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.fpsDefCuts(1).Top. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        'UPGRADE_WARNING: Couldn't resolve default property of object PVTForm.cmdDefCuts. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        PVTForm.fpsDefCuts(1).Top = PVTForm.cmdDefCuts(1).Top + PVTForm.cmdDefCuts(1).Height + 4 + YIncrement

        ' The cut grids start hidden and their buttons disabled. Enter is mapped now, so it
        ' already moves down a row once the grids are shown.
        Call MapEnterKey(PVTForm.fpsDefCuts(0), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        Call MapEnterKey(PVTForm.fpsDefCuts(1), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)

    End Sub
End Module
