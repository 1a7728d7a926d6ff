' Restores the model-selection form's controls from model definitions already stored in the
' program. SetNCEOS, SetCSMA and SetWaxes each try a fixed sequence of ModelToCompare queries
' through SearchModel and check the option button for the first one that matches. Each then calls
' SetTransportPropertyModels and ticks phase check boxes using the shared 1-based arrays gPDName,
' gPDPhaseType and gPDKeyComp, which run up to gNPD. SetTransportPropertyModels picks which tab's
' combo boxes and diffusivity box to fill from tbsModels.SelectedIndex, so its result depends on
' the tab selected when it is called. The phase loops only ever set boxes to Checked, so any box
' already ticked stays ticked.
Partial Friend Class frmModels
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds the stored non-cubic EoS model by trying LK, LKP, BWRS, SAFT and SAFT-Lyngby in that
    ''' order and stops at the first match, so only one option button is set; if none matches, no
    ''' button is changed. It then fills the transport combos and the phase boxes.
    ''' </summary>
    Private Sub SetNCEOS()
        Dim Num As Integer, FoundModel As Boolean, i As Integer
        Dim Input As ModelToCompare
        ' Entry and value are sized 0 to 4, and only slots 1 to 4 are filled; slot 0 is never
        ' written here.
        ReDim Input.Entry(4)
        ReDim Input.value(4)
        'Check for LK version
        Num = 2
        Input.Model = "LKP"
        Input.Entry(1) = "VARIANT"
        Input.value(1) = "LK"
        Input.Entry(2) = "BIP SET"
        Input.value(2) = "LKBIP"
        FoundModel = SearchModel(Input, Num)
        If FoundModel Then
            optNCEOS.Item(LKMod).Checked = True
        Else
            'Check for LKP version
            Num = 2
            Input.Model = "LKP"
            Input.Entry(1) = "VARIANT"
            Input.value(1) = "LKP"
            Input.Entry(2) = "BIP SET"
            Input.value(2) = "LKPBIP"
            FoundModel = SearchModel(Input, Num)

            If FoundModel Then
                optNCEOS.Item(LKPMod).Checked = True
            Else
                'Check for BWRS version
                Input.Model = "BWRS"
                Input.Entry(1) = "VARIANT"
                Input.value(1) = "BWRS"
                Input.Entry(2) = "BIP SET"
                Input.value(2) = "BWRSBIP"
                FoundModel = SearchModel(Input, Num)

                If FoundModel Then
                    optNCEOS.Item(BWRSMod).Checked = True
                Else
                    'Check for SAFT general method
                    Num = 3
                    ' All four entry/value slots are filled, but Num is 3; SearchModel receives
                    ' both unchanged.
                    Input.Model = "SAFT"
                    Input.Entry(1) = "VARIANT"
                    Input.value(1) = "PC"
                    Input.Entry(2) = "VARIANT"
                    Input.value(2) = "ORIGINAL"
                    Input.Entry(3) = "BIP SET"
                    Input.value(3) = "SAFTBIP"
                    Input.Entry(4) = "BIP SET"
                    Input.value(4) = "SAFTBIP-2"
                    FoundModel = SearchModel(Input, Num)

                    If FoundModel Then
                        optNCEOS.Item(SAFTMod).Checked = True
                    Else
                        'Check for SAFT - LB version
                        Input.value(1) = "LYNGBY"
                        Input.value(3) = "SAFTLBBIP"
                        Input.value(4) = "SAFTLBBIP-2"
                        FoundModel = SearchModel(Input, Num)

                        If FoundModel Then
                            optNCEOS.Item(SAFTLMod).Checked = True
                        End If

                    End If
                End If
            End If
        End If

        'set transport property models
        SetTransportPropertyModels()

        'Set phases present.
        Const GasPhase = 0, LiquidPhase1 = 1, LiquidPhase2 = 2, WaterPhase = 3
        ' V2Lset counts phases whose gPDName is one of the four standard names, and P1Lset counts
        ' those that are LIQUID1 or LIQUID2; both steer the fallback below.
        Dim V2Lset, P1Lset As Integer
        V2Lset = 0
        P1Lset = 0
        For i = 1 To gNPD
            Dim Phase As String = gPDName(i)
            If Phase = "GAS" Then
                V2Lset = V2Lset + 1
                cbxPhases_NCEOS.Item(GasPhase).CheckState = CheckState.Checked
            ElseIf Phase = "LIQUID1" Then
                V2Lset = V2Lset + 1
                P1Lset = P1Lset + 1
                cbxPhases_NCEOS.Item(LiquidPhase1).CheckState = CheckState.Checked
            ElseIf Phase = "LIQUID2" Then
                V2Lset = V2Lset + 1
                P1Lset = P1Lset + 1
                cbxPhases_NCEOS.Item(LiquidPhase2).CheckState = CheckState.Checked
            ElseIf Phase = "WATER" Then
                V2Lset = V2Lset + 1
                cbxPhases_NCEOS.Item(WaterPhase).CheckState = CheckState.Checked
            End If
        Next i

        ' The fallback runs only when some phase has a non-standard name; such phases are then
        ' sorted by gPDPhaseType, and a liquid whose key component is "WATER" or "007732-18-5"
        ' counts as water.
        If V2Lset < gNPD Then
            Dim CountL As Integer = 0
            For i = 1 To gNPD
                If gPDPhaseType(i) = "GAS" Then
                    cbxPhases_NCEOS.Item(GasPhase).CheckState = CheckState.Checked
                ElseIf gPDPhaseType(i) = "LIQUID" Then
                    If gPDKeyComp(i) = "WATER" Or gPDKeyComp(i) = "007732-18-5" Then
                        cbxPhases_NCEOS.Item(WaterPhase).CheckState = CheckState.Checked
                    Else
                        ' CountL counts every non-water LIQUID phase, including any already
                        ' matched by name as LIQUID1 or LIQUID2.
                        CountL += 1
                    End If
                End If
            Next i
            Dim CountL2 As Integer = 0 'Counter for hydrocarbon like phases found
            ' With no named hydrocarbon liquid, boxes are given by order of appearance. For three
            ' non-water liquids the first checks Liquid1, the second Liquid2, and the third sets
            ' both again, so at most two liquid boxes show.
            If P1Lset = 0 Then
                For i = 1 To gNPD
                    If gPDPhaseType(i) = "LIQUID" And gPDKeyComp(i) <> "WATER" And gPDKeyComp(i) <> "007732-18-5" Then
                        CountL2 = CountL2 + 1
                        If CountL2 = 1 Then
                            cbxPhases_NCEOS.Item(LiquidPhase1).CheckState = CheckState.Checked
                        ElseIf CountL2 = 2 Then
                            cbxPhases_NCEOS.Item(LiquidPhase2).CheckState = CheckState.Checked
                        Else
                            cbxPhases_NCEOS.Item(LiquidPhase1).CheckState = CheckState.Checked
                            cbxPhases_NCEOS.Item(LiquidPhase2).CheckState = CheckState.Checked
                        End If
                    End If
                Next i
            ElseIf CountL > P1Lset And P1Lset = 1 Then
                For i = 1 To gNPD
                    If gPDPhaseType(i) = "LIQUID" And gPDKeyComp(i) <> "WATER" And gPDKeyComp(i) <> "007732-18-5" Then
                        If cbxPhases_NCEOS.Item(LiquidPhase1).CheckState <> CheckState.Checked Then
                            cbxPhases_NCEOS.Item(LiquidPhase1).CheckState = CheckState.Checked
                        ElseIf cbxPhases_NCEOS.Item(LiquidPhase2).CheckState <> CheckState.Checked Then
                            cbxPhases_NCEOS.Item(LiquidPhase2).CheckState = CheckState.Checked
                        End If
                    End If
                Next i
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same flow as SetNCEOS for the corresponding-states tab. The order is CSMA/VDW, GERG, CSMA
    ''' with the GERG variant, then CSM, and last the name-only IAPWS95 and HACO2 models. CSM and
    ''' CSMA/VDW both check the CSMAMod button. The phase boxes it sets are cbxPhases_NCEOS.
    ''' </summary>
    Private Sub SetCSMA()
        Dim i As Integer, Num As Integer, FoundModel As Boolean

        Dim Input As ModelToCompare
        ReDim Input.Entry(4)
        ReDim Input.value(4)
        'Check for Van der Waals mixing rule
        Num = 2
        Input.Model = "CSMA"
        Input.Entry(1) = "VARIANT"
        Input.value(1) = "VDW"
        Input.Entry(2) = "BIP SET"
        Input.value(2) = "CSMABIP"
        FoundModel = SearchModel(Input, Num)
        If FoundModel Then
            optCSMA.Item(CSMAMod).Checked = True
        Else
            'Check for GERG mixing rule
            Num = 2
            Input.Model = "GERG"
            Input.Entry(1) = "VARIANT"
            Input.value(1) = "GERG"
            Input.Entry(2) = "BIP SET"
            Input.value(2) = "GERGBIP"
            FoundModel = SearchModel(Input, Num)

            If FoundModel Then
                optCSMA.Item(GERGMod).Checked = True
            Else
                ' Same model name and BIP set as the first query; only the VARIANT value differs,
                ' which tells CSMA_GERGMod apart from CSMAMod.
                Num = 2
                Input.Model = "CSMA"
                Input.Entry(1) = "VARIANT"
                Input.value(1) = "GERG"
                Input.Entry(2) = "BIP SET"
                Input.value(2) = "CSMABIP"
                FoundModel = SearchModel(Input, Num)
                If FoundModel Then
                    optCSMA.Item(CSMA_GERGMod).Checked = True
                Else
                    ' Num 1 with a single pair; Entry(2) and value(2) still hold "BIP
                    ' SET"/"CSMABIP" from the query before.
                    Num = 1
                    Input.Model = "CSM"
                    Input.Entry(1) = "BIP SET"
                    Input.value(1) = "CSMBIP"
                    FoundModel = SearchModel(Input, Num)
                    If FoundModel Then
                        optCSMA.Item(CSMAMod).Checked = True
                    Else
                        'no vap liq data
                        Num = 0
                        ' Num 0 checks the model name only; the leftover entry/value slots stay in
                        ' Input.
                        Input.Model = "IAPWS95"
                        FoundModel = SearchModel(Input, Num)

                        If FoundModel Then
                            optCSMA.Item(IAPWSMod).Checked = True
                        Else
                            Num = 0
                            Input.Model = "HACO2"
                            FoundModel = SearchModel(Input, Num)
                            If FoundModel Then
                                optCSMA.Item(CO2Mod).Checked = True
                            End If
                        End If
                    End If
                End If
            End If
        End If

        'set transport property models
        SetTransportPropertyModels()

        'Set phases present.
        Const GasPhase = 0, LiquidPhase1 = 1, LiquidPhase2 = 2, WaterPhase = 3
        ' Phase detection from here down matches SetNCEOS line for line, including the counters
        ' and the fallback rules.
        Dim V2Lset, P1Lset As Integer
        V2Lset = 0
        P1Lset = 0
        For i = 1 To gNPD
            Dim Phase As String = gPDName(i)
            If Phase = "GAS" Then
                V2Lset = V2Lset + 1
                cbxPhases_NCEOS.Item(GasPhase).CheckState = CheckState.Checked
            ElseIf Phase = "LIQUID1" Then
                V2Lset = V2Lset + 1
                P1Lset = P1Lset + 1
                cbxPhases_NCEOS.Item(LiquidPhase1).CheckState = CheckState.Checked
            ElseIf Phase = "LIQUID2" Then
                V2Lset = V2Lset + 1
                P1Lset = P1Lset + 1
                cbxPhases_NCEOS.Item(LiquidPhase2).CheckState = CheckState.Checked
            ElseIf Phase = "WATER" Then
                V2Lset = V2Lset + 1
                cbxPhases_NCEOS.Item(WaterPhase).CheckState = CheckState.Checked
            End If
        Next i

        If V2Lset < gNPD Then
            Dim CountL As Integer = 0
            For i = 1 To gNPD
                If gPDPhaseType(i) = "GAS" Then
                    cbxPhases_NCEOS.Item(GasPhase).CheckState = CheckState.Checked
                ElseIf gPDPhaseType(i) = "LIQUID" Then
                    If gPDKeyComp(i) = "WATER" Or gPDKeyComp(i) = "007732-18-5" Then
                        cbxPhases_NCEOS.Item(WaterPhase).CheckState = CheckState.Checked
                    Else
                        CountL = CountL + 1
                    End If
                End If
            Next i
            Dim CountL2 As Integer = 0 'Counter for hydrocarbon like phases found
            If P1Lset = 0 Then
                For i = 1 To gNPD
                    If gPDPhaseType(i) = "LIQUID" And gPDKeyComp(i) <> "WATER" And gPDKeyComp(i) <> "007732-18-5" Then
                        CountL2 = CountL2 + 1
                        If CountL2 = 1 Then
                            cbxPhases_NCEOS.Item(LiquidPhase1).CheckState = CheckState.Checked
                        ElseIf CountL2 = 2 Then
                            cbxPhases_NCEOS.Item(LiquidPhase2).CheckState = CheckState.Checked
                        Else
                            cbxPhases_NCEOS.Item(LiquidPhase1).CheckState = CheckState.Checked
                            cbxPhases_NCEOS.Item(LiquidPhase2).CheckState = CheckState.Checked
                        End If
                    End If
                Next i
            ElseIf CountL > P1Lset And P1Lset = 1 Then
                For i = 1 To gNPD
                    If gPDPhaseType(i) = "LIQUID" And gPDKeyComp(i) <> "WATER" And gPDKeyComp(i) <> "007732-18-5" Then
                        If cbxPhases_NCEOS.Item(LiquidPhase1).CheckState <> CheckState.Checked Then
                            cbxPhases_NCEOS.Item(LiquidPhase1).CheckState = CheckState.Checked
                        ElseIf cbxPhases_NCEOS.Item(LiquidPhase2).CheckState <> CheckState.Checked Then
                            cbxPhases_NCEOS.Item(LiquidPhase2).CheckState = CheckState.Checked
                        End If
                    End If
                Next i
            End If
        End If

    End Sub

	''' <summary>
	''' Sets the viscosity, thermal conductivity and surface tension combo boxes and the diffusivity
	''' box of the current tab, based on which transport models SearchModel finds by name alone.
	''' Each property has a fixed order of checks, and the first that succeeds decides the combo
	''' index.
	''' </summary>
	Private Sub SetTransportPropertyModels()
        Dim Num As Integer, i As Integer
        Dim VE, VI, TH, ST As Boolean
        Dim Model1Viscosity, Model1ThermalCond, Model1SurfaceTension As Boolean
        Dim Model2Viscosity, Model2ThermalCond, Model2SurfaceTension As Boolean
        Dim Model3Viscosity, Model3ThermalCond, Model3SurfaceTension As Boolean
        Dim Model4Viscosity, Model4ThermalCond, Model4SurfaceTension As Boolean
        Dim Model5Viscosity, Model6Viscosity As Boolean
        Dim Model1Diffusivity, Model2Diffusivity As Boolean
        Dim CheckDiffusivity As Object
        Dim Input As ModelToCompare
        ' Object array read with late binding; slots 1 to 3 hold the viscosity, thermal
        ' conductivity and surface tension combos, and slot 0 is unused.
        Dim i4Cbxs(3)
        ' SelectedIndex is 0-based while the tab constants are matched against it plus one.
        Dim c As Integer = tbsModels.SelectedIndex + 1
        VE = False
        CheckDiffusivity = Nothing
        Select Case c
            Case CEOSTab
                i4Cbxs(1) = EoSViscModels
                i4Cbxs(2) = EoSTHCModels
                i4Cbxs(3) = EoSSTModels
                CheckDiffusivity = cbxDiff_EOS
            Case NCEOSTab
                i4Cbxs(1) = NCEoSViscModels
                i4Cbxs(2) = NCEoSTHCModels
                i4Cbxs(3) = NCEoSSTModels
                CheckDiffusivity = cbxDiff_NCEOS
            Case CSMATab
                i4Cbxs(1) = CSMAViscModels
                i4Cbxs(2) = CSMATHCModels
                i4Cbxs(3) = CSMASTModels
                CheckDiffusivity = cbxDiff_CSMA
            Case ACTTab
                i4Cbxs(1) = ActivityViscModels
                i4Cbxs(2) = ActivityTHCModels
                i4Cbxs(3) = ActivitySTModels
                CheckDiffusivity = cbxDiff_Activity
                VE = True
            Case HYDTab
                i4Cbxs(1) = HydrateViscModels
                i4Cbxs(2) = HydrateTHCModels
                i4Cbxs(3) = HydrateSTModels
                CheckDiffusivity = cbxDiff_Hydrate
            Case ASPHTab
                i4Cbxs(1) = AsphaltenesViscModels
                i4Cbxs(2) = AsphaltenesTHCModels
                i4Cbxs(3) = AsphaltenesSTModels
                CheckDiffusivity = cbxDiff_Asphaltenes
            Case WAXTab
                i4Cbxs(1) = WaxViscModels
                i4Cbxs(2) = WaxTHCModels
                i4Cbxs(3) = WaxSTModels
                CheckDiffusivity = cbxDiff_Waxes
            Case CSOLTab
                i4Cbxs(1) = CombSolViscModels
                i4Cbxs(2) = CombSolTHCModels
                i4Cbxs(3) = CombSolSTModels
                CheckDiffusivity = cbxDiff_HydWaxAsphaltene
            Case HGTab
                i4Cbxs(1) = HgViscModels
                i4Cbxs(2) = HgTHCModels
                i4Cbxs(3) = HgSTModels
                CheckDiffusivity = cbxDiff_HG
        End Select
        Num = 0
        ' With Num 0, every query below matches on Input.Model alone.
        ReDim Input.Entry(Num)
        ReDim Input.value(Num)

        'Check for pure component/mixture Viscosity
        Input.Model = "PDVISC"
        Model1Viscosity = SearchModel(Input, Num)
        Input.Model = "SPVISC"
        Model2Viscosity = SearchModel(Input, Num)
        Input.Model = "LBC"
        Model3Viscosity = SearchModel(Input, Num)
        Input.Model = "TWVISC"
        Model4Viscosity = SearchModel(Input, Num)
        Num = 0
        'Check for pure component/mixture viscosity models
        Input.Model = "LVS1"
        Model5Viscosity = SearchModel(Input, Num)
        Input.Model = "VVS1"
        Model6Viscosity = SearchModel(Input, Num)
        'Deciding parameters
        VI = Not (Model2Viscosity Or Model1Viscosity Or _
                Model4Viscosity Or Model5Viscosity Or Model6Viscosity)

        'Check for pure component/mixture Thermal Conductivity
        Input.Model = "CLS"
        Model1ThermalCond = SearchModel(Input, Num)
        Input.Model = "SPTHCOND"
        Model2ThermalCond = SearchModel(Input, Num)
        Input.Model = "LTC1"
        Model3ThermalCond = SearchModel(Input, Num)
        Input.Model = "VTC1"
        Model4ThermalCond = SearchModel(Input, Num)
        TH = Not (Model1ThermalCond Or Model3ThermalCond Or Model4ThermalCond)

        'Check for pure component/mixture Surface Tension
        Input.Model = "MCS"
        Model2SurfaceTension = SearchModel(Input, Num)
        Input.Model = "MCSA"
        Model1SurfaceTension = SearchModel(Input, Num)
        Input.Model = "LGST"
        Model3SurfaceTension = SearchModel(Input, Num)
        Input.Model = "ST1"
        Model4SurfaceTension = SearchModel(Input, Num)
        ST = Not (Model2SurfaceTension Or Model4SurfaceTension Or Model1SurfaceTension)

        'Check for diffusivity models
        Input.Model = "CED"
        Model1Diffusivity = SearchModel(Input, Num)
        Input.Model = "LQD"
        Model2Diffusivity = SearchModel(Input, Num)

        'Check for old set up
        If Model4Viscosity And Model1Viscosity Then
            i4Cbxs(1).SelectedIndex = 3
        ElseIf Model1Viscosity Then
            i4Cbxs(1).SelectedIndex = 2
        ElseIf Model2Viscosity Then
            ' The target index is found by ItemData rather than fixed, so the position can differ
            ' between tabs. If several items carry the tag, the last one wins, and if none does,
            ' SelectedIndex stays as it was.
            For i = 0 To i4Cbxs(1).items.count - 1
                If i4Cbxs(1).items(i).ItemData = 5 Then i4Cbxs(1).SelectedIndex = i
            Next i
        ElseIf Model3Viscosity Then
            For i = 0 To i4Cbxs(1).items.count - 1
                If i4Cbxs(1).items(i).ItemData = 4 Then i4Cbxs(1).SelectedIndex = i
            Next i
        ElseIf Model5Viscosity And Model6Viscosity Then
            i4Cbxs(1).SelectedIndex = 1
        Else
            i4Cbxs(1).SelectedIndex = 0
        End If

        ' CLS wins over the LTC1/VTC1 pair, which wins over SPTHCOND. With CLS and SPTHCOND both
        ' found, the index is 2; LTC1 without VTC1 falls through to the later checks.
        If Model1ThermalCond Then
            i4Cbxs(2).SelectedIndex = 2
        ElseIf Model3ThermalCond And Model4ThermalCond Then
            i4Cbxs(2).SelectedIndex = 1
        ElseIf Model2ThermalCond Then
            i4Cbxs(2).SelectedIndex = 3
        Else
            i4Cbxs(2).SelectedIndex = 0
        End If

        ' Surface tension order is MCS (2), LGST (4), ST1 (1), MCSA (3), else 0, so the combo
        ' index does not follow the order of the checks.
        If Model2SurfaceTension Then
            i4Cbxs(3).SelectedIndex = 2
        ElseIf Model3SurfaceTension Then
            i4Cbxs(3).SelectedIndex = 4
        ElseIf Model4SurfaceTension Then
            i4Cbxs(3).SelectedIndex = 1
        ElseIf Model1SurfaceTension Then
            i4Cbxs(3).SelectedIndex = 3
        Else
            i4Cbxs(3).SelectedIndex = 0
        End If

        ' Diffusivity is ticked only when both CED and LQD are found; unlike the phase boxes, it
        ' is also cleared otherwise.
        If Model1Diffusivity And Model2Diffusivity Then
            CheckDiffusivity.CheckState = CheckState.Checked
        Else
            CheckDiffusivity.CheckState = CheckState.Unchecked
        End If

	End Sub
	
	''' <summary>
	''' Selects the wax model, fills the wax tab's transport controls and ticks its phase boxes.
	''' COUTINHO is tried first. The GFP button is then set directly to its search result, so when
	''' neither model is found GFP is set to unchecked and COUTMod is left alone.
	''' </summary>
	Private Sub SetWaxes()
		Dim Index As Integer, Num As Integer
		Dim Input As ModelToCompare

		Num = 0
		ReDim Input.Entry(Num)
		ReDim Input.value(Num)
		
		Input.Model = "COUTINHO"
		If SearchModel(Input, Num) Then
			optWaxModel.Item(COUTMod).Checked = True
		Else
			Input.Model = "GFP"
			optWaxModel.Item(GFPMod).Checked = SearchModel(Input, Num)
		End If
		
		SetTransportPropertyModels()
		'Set phases present.
		Const GasPhase As Integer = 0, LiquidPhase As Integer = 1, WaterPhase As Integer = 2, PhaseWAX As Integer = 3
        ' Unlike the EoS tabs, phases are classified only by gPDPhaseType, and names are not read.
        ' Every non-water liquid goes to the single liquid box, and both MULTISOLID and
        ' SOLIDSOLUTION tick the wax box.
        For Index = 1 To gNPD
            Select Case gPDPhaseType(Index)
                Case "GAS"
                    Me.cbxPhases_Waxes(GasPhase).CheckState = CheckState.Checked
                Case "LIQUID"
                    ' Same water test as the EoS phase fallback: a key component of "WATER" or
                    ' "007732-18-5" routes the liquid to the water box.
                    If gPDKeyComp(Index) = "WATER" Or gPDKeyComp(Index) = "007732-18-5" Then
                        Me.cbxPhases_Waxes(WaterPhase).CheckState = CheckState.Checked
                    Else
                        Me.cbxPhases_Waxes(LiquidPhase).CheckState = CheckState.Checked
                    End If
                Case "MULTISOLID"
                    Me.cbxPhases_Waxes(PhaseWAX).CheckState = CheckState.Checked
                Case "SOLIDSOLUTION"
                    Me.cbxPhases_Waxes(PhaseWAX).CheckState = CheckState.Checked
            End Select
        Next Index

		
	End Sub
End Class
