' Handles the events of the model-selection form. The model button reads the selected tab's phase
' boxes, model options and property lists, and checks them. It then either stores them as
' preferences or passes them to that tab's model routine. The form's caption decides the mode:
' "Models Preferences" sends nothing to the engine and ends in SaveModelsPreferences, while any
' other caption first prepares stream types through MFCmdIn and, on the define path, opens
' frmDefStreamType afterwards. The option and list handlers enable, disable and tick phase boxes
' and move forbidden list choices from index 4 to 2, which shapes what the button later reads.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmModels
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects the selected tab's settings into PM (the chosen option, or -1 for none), PhaseSet,
    ''' ModelPref and MassBasedInt, then hands them on. Any failed check shows a message and leaves
    ''' through Exit Sub, which also skips the save, the stream-type form and the focus change at
    ''' the end. ModelType serves as the loop counter everywhere, including the PD name loop.
    ''' </summary>
    Private Sub cmdModel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModel.Click
        Dim TmpString3 As String
        Dim PM, ModelType As Integer
        Dim AnyFluidSelected As Boolean
        Dim HydSet As Boolean
        Dim HydratePhaseSet() As Boolean
        Dim StreamTypeCount As Integer
        Dim ModelPref(3) As Integer
        Dim Temp As Integer
        Dim PhaseSet() As Boolean
        Dim ControlStrID As String
        Dim MassBasedInt, GasModelIndex As Integer
        Dim iErrChk As Integer
        Dim ModelSave(3) As String
        Dim ModelString As String
        Dim SelectedGasPhaseModel As String
        Dim StrTypeArray() As String
        Dim Temp2 As Boolean
        Dim ionerr As Boolean

        ' PhaseSet(0..9) covers the largest tab, which is Hydrate Wax Asphaltene with ten boxes.
        ' HydratePhaseSet(0..5) holds the six hydrate boxes. Both are recreated on every click, so entries
        ' a tab does not fill stay False.
        ReDim PhaseSet(9)
        ReDim HydratePhaseSet(5)
        StrTypeArray = Nothing

        ' Engine preparation runs only outside preferences mode; in preferences mode nothing goes
        ' through MFCmdIn and existing stream types are left alone.
        If Text <> "Models Preferences" Then
            ' GetStreamTypes fills StreamTypeCount and StrTypeArray; a False return abandons the
            ' click before anything is changed.
            If Not GetStreamTypes(StreamTypeCount, ionerr, StrTypeArray) Then
                Exit Sub
            End If
            ' On the define path the current active stream type is kept in CurrentActiveStrType
            ' (Nothing when it cannot be read) before the engine is told to drop its active stream
            ' type.
            If mFromDefine Then
                If Not GetActiveStreamType(CurrentActiveStrType) Then
                    CurrentActiveStrType = Nothing
                End If
                ControlStrID = "set nostreamtype;"
                MFCmdIn(ControlStrID, iErrChk, Temp)
                ' With no stream types yet, one called ORIGINAL is built from every PD name that
                ' MFGetPDs loads into gPDName(1..gNPD).
                If StreamTypeCount = 0 Then
                    MFGetPDs()
                    If gNPD > 0 Then '"pds metric joule pressure bar mass temperature K"
                        ControlStrID = Nothing
                        For ModelType = 1 To gNPD
                            ' Starting from Nothing, each pass adds a space before the name, so
                            ' names A and B give " A B" and the command becomes "streamtype
                            ' ORIGINAL pds A B; ;".
                            ControlStrID = ControlStrID & " " & gPDName(ModelType)
                        Next ModelType
                        ControlStrID = "streamtype ORIGINAL pds" & ControlStrID & "; ;"
                        MFCmdIn(ControlStrID, iErrChk, Temp)
                        ' A non-zero iErrChk stops the click and shows the engine's latest output;
                        ' both error paths here pass False then True to GetNewMFOutput, only
                        ' through differently named variables.
                        If iErrChk <> 0 Then
                            ionerr = False
                            Temp2 = True
                            MsgBox(Trim(GetNewMFOutput(ionerr, Temp2)),
                                   MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                            Exit Sub
                        End If
                    End If
                End If
            Else
                ' Outside the define path, existing stream types are removed together with PDs and
                ' models, but only after the user confirms; DefaultButton2 makes No the default
                ' answer.
                If StreamTypeCount > 0 Then
                    If MsgBox("Defining the model will delete all defined stream types - Do you wish to proceed?",
                              MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2,
                              "Multiflash") = MsgBoxResult.No Then Exit Sub
                    ControlStrID = "remove sts;remove pds;remove models;"
                    MFCmdIn(ControlStrID, iErrChk, Temp)
                    If iErrChk <> 0 Then
                        Temp2 = False
                        ionerr = True
                        MsgBox(Trim(GetNewMFOutput(Temp2, ionerr)),
                               MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                        Exit Sub
                    End If
                    ' Reached only when the removal reported no error.
                    UpdateInputDisplay()
                End If
            End If
        End If
        ' -1 marks that no model option was found; tabs with option buttons test it after their
        ' search loop.
        PM = -1
        AnyFluidSelected = False

        ' ModelPref(0) and ModelSave(0) are never filled; slots 1 to 3 hold the Visc, THC and ST
        ' list indexes in that order on every tab.
        ModelPref(1) = 0
        ModelPref(2) = 0
        ModelPref(3) = 0
        MassBasedInt = 0
        ModelString = ""
        SelectedGasPhaseModel = ""

        ' mSelectedTab is the 1-based tab number kept on the form; a number outside 1 to 9 matches
        ' no case, so nothing is checked and only the closing steps run.
        mSelectedTab = tbsModels.SelectedIndex + 1
        Select Case mSelectedTab
            Case 1 'CEoS
                ' A disabled phase box counts as unselected even if ticked, and an Indeterminate
                ' box counts as selected because the test is only against Unchecked.
                For ModelType = 0 To 3
                    If cbxPhases_EOS(ModelType).Enabled Then
                        PhaseSet(ModelType) = cbxPhases_EOS(ModelType).CheckState <> System.Windows.Forms.CheckState.Unchecked
                    Else
                        PhaseSet(ModelType) = False
                    End If
                    AnyFluidSelected = AnyFluidSelected Or PhaseSet(ModelType)
                Next ModelType
                If Not AnyFluidSelected Then
                    MsgBox("At least one fluid phase must be selected.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                    Exit Sub
                Else
                    ' PM becomes the index of the first checked option among optEOS(0..13) and
                    ' ModelString its caption; Exit For stops at the first match.
                    For ModelType = 0 To 13
                        If optEOS(ModelType).Checked Then
                            PM = ModelType
                            ModelString = optEOS(ModelType).Text
                            Exit For
                        End If
                    Next ModelType
                    If PM = -1 Then
                        MsgBox("An EOS model must be selected.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                        Exit Sub
                    Else
                        ModelPref(1) = EoSViscModels.SelectedIndex
                        ModelPref(2) = EoSTHCModels.SelectedIndex
                        ModelPref(3) = EoSSTModels.SelectedIndex
                        ' Str puts a leading space before non-negative values, so index 2 is saved
                        ' as " 2" and a list with no selection (-1) as "-1".
                        ModelSave(1) = Str(EoSViscModels.SelectedIndex)
                        ModelSave(2) = Str(EoSTHCModels.SelectedIndex)
                        ModelSave(3) = Str(EoSSTModels.SelectedIndex)
                        If cbxDiff_EOS.CheckState = System.Windows.Forms.CheckState.Checked Then MassBasedInt = 1
                        ' CheckBox_GERG is read on this tab only and goes to both the preferences
                        ' store and ModelEoS.
                        Dim GERG As Boolean = CheckBox_GERG.Checked
                        If Me.Text = "Models Preferences" Then
                            StoreModelsPreferences("CEOSTab", ModelSave, MassBasedInt, ModelString, GERG, False)
                            ' Exit Select leaves this case; SaveModelsPreferences after End Select
                            ' then writes what was stored.
                            Exit Select
                        Else
                            ModelEoS(mFromDefine, StreamTypePDs, PM, ModelPref, MassBasedInt, PhaseSet, GERG)
                        End If
                    End If
                End If
            Case 2 'NC-EOS


                For ModelType = 0 To 3
                    If cbxPhases_NCEOS(ModelType).Enabled Then
                        PhaseSet(ModelType) = cbxPhases_NCEOS(ModelType).CheckState <> System.Windows.Forms.CheckState.Unchecked
                    Else
                        PhaseSet(ModelType) = False
                    End If
                    AnyFluidSelected = AnyFluidSelected Or PhaseSet(ModelType)
                Next ModelType
                If Not AnyFluidSelected Then
                    MsgBox("At least one fluid phase must be selected.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                    Exit Sub
                Else
                    ' Five NCEOS options are searched; options 0 and 4 are the ones the LGST rule
                    ' in the handlers below applies to.
                    For ModelType = 0 To 4
                        If optNCEOS(ModelType).Checked Then
                            PM = ModelType
                            ModelString = optNCEOS(ModelType).Text
                            Exit For
                        End If
                    Next ModelType
                    If PM = -1 Then
                        MsgBox("An EOS model must be selected.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                        Exit Sub
                    Else
                        ModelPref(1) = NCEoSViscModels.SelectedIndex
                        ModelPref(2) = NCEoSTHCModels.SelectedIndex
                        ModelPref(3) = NCEoSSTModels.SelectedIndex
                        ModelSave(1) = Str(NCEoSViscModels.SelectedIndex)
                        ModelSave(2) = Str(NCEoSTHCModels.SelectedIndex)
                        ModelSave(3) = Str(NCEoSSTModels.SelectedIndex)
                        If cbxDiff_NCEOS.CheckState = System.Windows.Forms.CheckState.Checked Then
                            MassBasedInt = 1
                        End If
                        If Me.Text = "Models Preferences" Then
                            StoreModelsPreferences("NCEOSTab", ModelSave, MassBasedInt, ModelString, "", False)
                            Exit Select
                        Else
                            ModelNCEoS(mFromDefine, StreamTypePDs, PM, ModelPref, MassBasedInt, PhaseSet)
                        End If
                    End If
                End If
            Case 3 'CSMA
                ' Boxes that optCSMA_CheckedChanged has disabled, such as 1 and 2 while option 3
                ' is chosen, are read as False here.
                For ModelType = 0 To 3
                    If cbxPhases_CSMA(ModelType).Enabled Then
                        PhaseSet(ModelType) = cbxPhases_CSMA(ModelType).CheckState <> System.Windows.Forms.CheckState.Unchecked
                    Else
                        PhaseSet(ModelType) = False
                    End If
                    AnyFluidSelected = AnyFluidSelected Or PhaseSet(ModelType)
                Next ModelType
                If Not AnyFluidSelected Then
                    MsgBox("At least one fluid phase must be selected.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                    Exit Sub
                Else
                    For ModelType = 0 To 4
                        If optCSMA(ModelType).Checked Then
                            PM = ModelType
                            ModelString = optCSMA(ModelType).Text
                            Exit For
                        End If
                    Next ModelType
                    If PM = -1 Then
                        MsgBox("An EOS model must be selected.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                        Exit Sub
                    Else
                        ModelPref(1) = CSMAViscModels.SelectedIndex
                        ModelPref(2) = CSMATHCModels.SelectedIndex
                        ModelPref(3) = CSMASTModels.SelectedIndex
                        ModelSave(1) = Str(CSMAViscModels.SelectedIndex)
                        ModelSave(2) = Str(CSMATHCModels.SelectedIndex)
                        ModelSave(3) = Str(CSMASTModels.SelectedIndex)
                        If cbxDiff_CSMA.CheckState = System.Windows.Forms.CheckState.Checked Then
                            MassBasedInt = 1
                        End If
                        If Me.Text = "Models Preferences" Then
                            StoreModelsPreferences("CSMATab", ModelSave, MassBasedInt, ModelString, "", False)
                            Exit Select
                        Else
                            ModelCSMA(mFromDefine, StreamTypePDs, PM, ModelPref, MassBasedInt, PhaseSet)
                        End If
                    End If
                End If
            Case 4 'Activity and Others
                ' This tab has three phase boxes and reads them with no Enabled test;
                ' optLiqActivity_CheckedChanged unticks box 2 whenever it disables it.
                For ModelType = 0 To 2
                    PhaseSet(ModelType) = cbxPhases_Activity(ModelType).CheckState <> System.Windows.Forms.CheckState.Unchecked
                    AnyFluidSelected = AnyFluidSelected Or PhaseSet(ModelType)
                Next ModelType
                If Not AnyFluidSelected Then
                    MsgBox("At least one fluid phase must be selected.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                    Exit Sub
                Else
                    ' GasModelIndex stays -1 and SelectedGasPhaseModel stays empty when no gas
                    ' option is checked, and both are passed on that way.
                    GasModelIndex = -1
                    For ModelType = 0 To 2
                        If optGasPhase_Activity(ModelType).Checked Then
                            GasModelIndex = ModelType
                            SelectedGasPhaseModel = optGasPhase_Activity(ModelType).Text
                            Exit For
                        End If
                    Next ModelType
                    For ModelType = 0 To 10
                        If optLiqActivity(ModelType).Checked Then
                            PM = ModelType
                            ModelString = optLiqActivity(ModelType).Text
                            Exit For
                        End If
                    Next ModelType
                    If PM = -1 Then
                        MsgBox("A liquid phase model must be selected.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                        Exit Sub
                    Else
                        ModelPref(1) = ActivityViscModels.SelectedIndex
                        ' The Visc index is remapped for ModelActivity only: 0 to 2 stay, 3
                        ' becomes 4 and 4 becomes 5. The test for 4 must come first; if the two
                        ' lines were swapped, an original 3 would become 4 and then 5. ModelSave
                        ' keeps the raw list index.
                        If ModelPref(1) = 4 Then ModelPref(1) = 5
                        If ModelPref(1) = 3 Then ModelPref(1) = 4
                        ModelPref(2) = ActivityTHCModels.SelectedIndex
                        ModelPref(3) = ActivitySTModels.SelectedIndex
                        ModelSave(1) = Str(ActivityViscModels.SelectedIndex)
                        ModelSave(2) = Str(ActivityTHCModels.SelectedIndex)
                        ModelSave(3) = Str(ActivitySTModels.SelectedIndex)
                        If cbxDiff_Activity.CheckState = System.Windows.Forms.CheckState.Checked Then MassBasedInt = 1
                        If Me.Text = "Models Preferences" Then
                            StoreModelsPreferences("ACTTab", ModelSave, MassBasedInt, ModelString, SelectedGasPhaseModel, False)
                            Exit Select
                        Else
                            ModelActivity(mFromDefine, StreamTypePDs, PM, ModelPref, MassBasedInt, GasModelIndex, PhaseSet)
                        End If
                    End If
                End If
            Case 5 'Hydrates
                ' Unlike the other tabs, the fluid model is checked before the phase boxes, so a
                ' missing model is reported first.
                For ModelType = 0 To 3
                    If optHydFlModel(ModelType).Checked Then
                        PM = ModelType
                        ModelString = optHydFlModel(ModelType).Text
                        Exit For
                    End If
                Next ModelType
                If PM = -1 Then
                    MsgBox("A fluid phase model must be selected.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                    Exit Sub
                Else
                    For ModelType = 0 To 3
                        PhaseSet(ModelType) = cbxPhases_Hydrates(ModelType).CheckState <> System.Windows.Forms.CheckState.Unchecked
                        AnyFluidSelected = AnyFluidSelected Or PhaseSet(ModelType)
                    Next ModelType
                    If Not AnyFluidSelected Then
                        MsgBox("At least one fluid phase must be selected.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                        Exit Sub
                    Else
                        For ModelType = 0 To 5
                            ' HydratePhaseSet holds the six hydrate boxes. Only boxes 0 to 2
                            ' count toward HydSet.
                            HydratePhaseSet(ModelType) = cbxHydrates(ModelType).CheckState <> System.Windows.Forms.CheckState.Unchecked
                        Next ModelType
                        HydSet = HydratePhaseSet(0) Or HydratePhaseSet(1) Or HydratePhaseSet(2)
                        ' A missing water phase (box 3) or no ticked hydrate box among 0 to 2 only
                        ' brings an information message, and the click goes on. With both missing
                        ' the text reads "You have not selected the water phase or any hydrate
                        ' phase".
                        If Not PhaseSet(3) Or Not HydSet Then
                            If Not PhaseSet(3) Then
                                TmpString3 = "You have not selected the water phase"
                                If Not HydSet Then
                                    TmpString3 = TmpString3 & " or any hydrate phase"
                                End If
                            Else
                                TmpString3 = "You have not selected any hydrate phase"
                            End If
                            MsgBox(TmpString3, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Multiflash")
                        End If
                        ModelPref(1) = HydrateViscModels.SelectedIndex
                        ModelPref(2) = HydrateTHCModels.SelectedIndex
                        ModelPref(3) = HydrateSTModels.SelectedIndex
                        ModelSave(1) = Str(HydrateViscModels.SelectedIndex)
                        ModelSave(2) = Str(HydrateTHCModels.SelectedIndex)
                        ModelSave(3) = Str(HydrateSTModels.SelectedIndex)
                        If cbxDiff_Hydrate.CheckState = System.Windows.Forms.CheckState.Checked Then MassBasedInt = 1
                        If Me.Text = "Models Preferences" Then
                            StoreModelsPreferences("HYDTab", ModelSave, MassBasedInt, ModelString, "", False)
                            Exit Select
                        Else
                            ' HydratePhaseSet goes with all six entries, including boxes 3 to 5,
                            ' which do not count toward HydSet.
                            ModelHydrates(mFromDefine, StreamTypePDs, PM, HydratePhaseSet, ModelPref, MassBasedInt, PhaseSet)
                        End If
                    End If
                End If
            Case 6 'Asphaltenes
                ' This tab has no model option, so PM stays -1 and is not passed to
                ' ModelAsphaltene; the preferences record gets an empty model string.
                For ModelType = 0 To 3
                    PhaseSet(ModelType) = cbxPhases_Asphaltenes(ModelType).CheckState <> System.Windows.Forms.CheckState.Unchecked
                    AnyFluidSelected = AnyFluidSelected Or PhaseSet(ModelType)
                Next ModelType
                If Not AnyFluidSelected Then
                    MsgBox("At least one fluid phase must be selected.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                    Exit Sub
                Else
                    ' An unticked box 3 only warns; the model is still set.
                    If Not PhaseSet(3) Then
                        MsgBox("You have not selected an asphaltene phase.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Multiflash")
                    End If
                    ModelPref(1) = AsphaltenesViscModels.SelectedIndex
                    ModelPref(2) = AsphaltenesTHCModels.SelectedIndex
                    ModelPref(3) = AsphaltenesSTModels.SelectedIndex
                    ModelSave(1) = Str(AsphaltenesViscModels.SelectedIndex)
                    ModelSave(2) = Str(AsphaltenesTHCModels.SelectedIndex)
                    ModelSave(3) = Str(AsphaltenesSTModels.SelectedIndex)
                    If cbxDiff_Asphaltenes.CheckState = System.Windows.Forms.CheckState.Checked Then
                        MassBasedInt = 1
                    End If
                    If Me.Text = "Models Preferences" Then
                        StoreModelsPreferences("ASPHTab", ModelSave, MassBasedInt, "", "", False)
                        Exit Select
                    Else
                        ModelAsphaltene(mFromDefine, StreamTypePDs, PhaseSet, ModelPref, MassBasedInt)
                    End If
                End If
            Case 7 'Waxes
                ' Only two wax options exist, so PM is 0 or 1 once one is checked.
                For ModelType = 0 To 1
                    If optWaxModel(ModelType).Checked Then
                        PM = ModelType
                        ModelString = optWaxModel(ModelType).Text
                        Exit For
                    End If
                Next ModelType
                If PM = -1 Then
                    MsgBox("A wax model must be selected.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                    Exit Sub
                Else
                    For ModelType = 0 To 3
                        PhaseSet(ModelType) = cbxPhases_Waxes(ModelType).CheckState <> System.Windows.Forms.CheckState.Unchecked
                        AnyFluidSelected = AnyFluidSelected Or PhaseSet(ModelType)
                    Next ModelType
                    If Not AnyFluidSelected Then
                        MsgBox("At least one fluid phase must be selected.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                        Exit Sub
                    Else
                        ModelPref(1) = WaxViscModels.SelectedIndex
                        ModelPref(2) = WaxTHCModels.SelectedIndex
                        ModelPref(3) = WaxSTModels.SelectedIndex
                        ModelSave(1) = Str(WaxViscModels.SelectedIndex)
                        ModelSave(2) = Str(WaxTHCModels.SelectedIndex)
                        ModelSave(3) = Str(WaxSTModels.SelectedIndex)
                        If cbxDiff_Waxes.CheckState = System.Windows.Forms.CheckState.Checked Then MassBasedInt = 1
                        If Me.Text = "Models Preferences" Then
                            StoreModelsPreferences("WAXTab", ModelSave, MassBasedInt, ModelString, "", False)
                            Exit Select
                        Else
                            ModelWaxes(mFromDefine, StreamTypePDs, PM, PhaseSet, ModelPref, MassBasedInt)
                        End If
                    End If
                End If
            Case 8 'Hydrate Wax Asphaltene
                For ModelType = 0 To 9
                    ' Boxes 0 to 3 count whenever ticked; boxes 4 to 9 count only when also
                    ' enabled. Because AndAlso short-circuits, an unticked box never has its
                    ' Enabled state read.
                    PhaseSet(ModelType) = cbxPhases_HydWaxAsphaltene(ModelType).CheckState <> System.Windows.Forms.CheckState.Unchecked AndAlso (ModelType < 4 OrElse cbxPhases_HydWaxAsphaltene(ModelType).Enabled)
                    AnyFluidSelected = AnyFluidSelected Or PhaseSet(ModelType)
                Next ModelType
                If Not AnyFluidSelected Then
                    MsgBox("At least one fluid phase must be selected.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                    Exit Sub
                Else
                    ' Applies the Enabled rule to boxes 4 to 9 again after the check, so disabled
                    ' boxes reach ModelHydWaxAsphaltene as False.
                    For ModelType = 4 To 7
                        If Not cbxPhases_HydWaxAsphaltene(ModelType).Enabled Then
                            PhaseSet(ModelType) = False
                        End If
                    Next ModelType
                    If Not cbxPhases_HydWaxAsphaltene(8).Enabled Then
                        PhaseSet(8) = False
                    End If
                    If Not cbxPhases_HydWaxAsphaltene(9).Enabled Then
                        PhaseSet(9) = False
                    End If
                    ModelPref(1) = CombSolViscModels.SelectedIndex
                    ModelPref(2) = CombSolTHCModels.SelectedIndex
                    ModelPref(3) = CombSolSTModels.SelectedIndex
                    ModelSave(1) = Str(CombSolViscModels.SelectedIndex)
                    ModelSave(2) = Str(CombSolTHCModels.SelectedIndex)
                    ModelSave(3) = Str(CombSolSTModels.SelectedIndex)
                    If cbxDiff_HydWaxAsphaltene.CheckState = System.Windows.Forms.CheckState.Checked Then MassBasedInt = 1
                    If Me.Text = "Models Preferences" Then
                        StoreModelsPreferences("CSOLTab", ModelSave, MassBasedInt, "", "", False)
                        Exit Select
                    Else
                        ModelHydWaxAsphaltene(mFromDefine, StreamTypePDs, PhaseSet, ModelPref, MassBasedInt)
                    End If
                End If
            Case 9 'PR/RKSA/CPA-Hg
                ' PM takes the fixed values 2, 10 and 7 for the three options rather than a loop
                ' index, and -1 when none is checked; this case does not stop on -1.
                If optRKSAHg.Checked Then
                    PM = 2
                    ModelString = optRKSAHg.Text
                ElseIf optPR78Hg.Checked Then
                    PM = 10
                    ModelString = optPR78Hg.Text
                ElseIf optCPAHg.Checked Then
                    PM = 7
                    ModelString = optCPAHg.Text
                Else
                    PM = -1
                End If
                'EOS Model
                For ModelType = 0 To 5
                    ' All six phase boxes are read with no Enabled test.
                    PhaseSet(ModelType) = cbxPhases_HG(ModelType).CheckState <> System.Windows.Forms.CheckState.Unchecked
                    AnyFluidSelected = AnyFluidSelected Or PhaseSet(ModelType)
                Next ModelType
                If Not AnyFluidSelected Then
                    MsgBox("At least one fluid phase must be selected.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
                    Exit Sub
                Else
                    ModelPref(1) = HgViscModels.SelectedIndex
                    ModelPref(2) = HgTHCModels.SelectedIndex
                    ModelPref(3) = HgSTModels.SelectedIndex
                    ModelSave(1) = Str(HgViscModels.SelectedIndex)
                    ModelSave(2) = Str(HgTHCModels.SelectedIndex)
                    ModelSave(3) = Str(HgSTModels.SelectedIndex)
                    If cbxDiff_HG.CheckState = System.Windows.Forms.CheckState.Checked Then MassBasedInt = 1
                    If Me.Text = "Models Preferences" Then
                        StoreModelsPreferences("HGTab", ModelSave, MassBasedInt, ModelString, "", False)
                        Exit Select
                    Else
                        ModelHg(mFromDefine, StreamTypePDs, PM, PhaseSet, ModelPref, MassBasedInt)
                    End If
                End If

        End Select
        ' Preferences mode always ends by writing the stored preferences. On the define path,
        ' unless gLoadPreferredModel is set, frmDefStreamType opens modally (style 1) and
        ' FormActivate_Routine runs once it closes.
        If Me.Text = "Models Preferences" Then
            SaveModelsPreferences()
        ElseIf mFromDefine And Not gLoadPreferredModel Then
            VB6.ShowForm(frmDefStreamType, 1, Me)
            FormActivate_Routine()
        End If

        ' Reached only when no check failed; focus and the Enter-key default move to the Close
        ' button.
        CmdClose.Focus()
        VB6.SetDefault(CmdClose, True)

    End Sub

    ''' <summary>
    ''' While hydrate-wax-asphaltene box 9 is ticked or Indeterminate, list index 4 is replaced by
    ''' 2. Setting SelectedIndex raises this event again, but 2 does not match, so it stops there.
    ''' </summary>
    Private Sub CombSolSTModels_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CombSolSTModels.SelectedIndexChanged
        If cbxPhases_HydWaxAsphaltene(9).CheckState <> 0 Then
            If CombSolSTModels.SelectedIndex = 4 Then
                MsgBox("The LGST model cannot be used with Asphaltene models." + vbCrLf + "The MCS model will be selected instead", MsgBoxStyle.Exclamation)
                CombSolSTModels.SelectedIndex = 2
            End If
        End If
    End Sub

    Private Sub frmModels_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' OwnerDrawFixed makes the tab control raise DrawItem for each tab header instead of
        ' drawing the captions itself. FormActivate_Routine is the same routine cmdModel_Click
        ' runs after frmDefStreamType closes.
        tbsModels.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        FormActivate_Routine()
    End Sub

    Private Sub frmModels_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs the Close button logic first; ClearOptionSelected, read afterwards, decides whether
        ' the form may close. Cancel starts from the incoming value and is only ever set to True
        ' here, never cleared.
        Dim cancel As Boolean = eventArgs.Cancel
        cmdClose_Click(CmdClose, New System.EventArgs())
        If Not ClearOptionSelected Then
            cancel = True
        End If
        eventArgs.Cancel = cancel
    End Sub

    Private Sub NCEoSSTModels_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NCEoSSTModels.SelectedIndexChanged
        ' Moves NCEoSSTModels from index 4 to 2 while NCEOS option 0 or 4 is checked;
        ' optNCEOS_CheckedChanged applies the same rule when the option changes instead of the
        ' list.
        If optNCEOS(0).Checked Or optNCEOS(4).Checked Then
            If NCEoSSTModels.SelectedIndex = 4 Then
                MsgBox("The LGST model cannot be used with LKP or LK models." + vbCrLf + "The MCS model will be selected instead", MsgBoxStyle.Exclamation)
                NCEoSSTModels.SelectedIndex = 2
            End If
        End If
    End Sub

    Private Sub CSMASTModels_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CSMASTModels.SelectedIndexChanged
        ' Same rule for the CSMA list while option 0, 1 or 2 is checked; optCSMA_CheckedChanged
        ' repeats it from the option side.
        If optCSMA(0).Checked Or optCSMA(1).Checked Or optCSMA(2).Checked Then
            If CSMASTModels.SelectedIndex = 4 Then
                MsgBox("The LGST model cannot be used with CSMA or GERG models." + vbCrLf + "The MCS model will be selected instead", MsgBoxStyle.Exclamation)
                CSMASTModels.SelectedIndex = 2
            End If
        End If
    End Sub

    Private Sub optNCEOS_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optNCEOS.CheckedChanged
        ' CheckedChanged fires both for the button losing its check and for the one gaining it;
        ' the test reads current states, so both calls give the same result.
        If optNCEOS(0).Checked Or optNCEOS(4).Checked Then
            If NCEoSSTModels.SelectedIndex = 4 Then
                MsgBox("The LGST model cannot be used with LKP or LK models." + vbCrLf + "The MCS model will be selected instead", MsgBoxStyle.Exclamation)
                NCEoSSTModels.SelectedIndex = 2
            End If
        End If

    End Sub

    Private Sub optCSMA_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCSMA.CheckedChanged
        ' eventSender.Checked is resolved at run time under Option Strict Off. Only the newly
        ' checked button does any work; the one being unchecked returns at once.
        If eventSender.Checked Then
            Dim Index As Short = optCSMA.GetIndex(eventSender)
            Select Case Index
                ' Limits the phases to boxes 0 and 3, ticks them, and disables the three property
                ' lists and the mass-based box; cmdModel_Click then reads the disabled boxes 1 and
                ' 2 as False.
                Case 3 ' Sol Cond Model
                    cbxPhases_CSMA(1).Enabled = False
                    cbxPhases_CSMA(2).Enabled = False
                    cbxPhases_CSMA(0).Enabled = True
                    cbxPhases_CSMA(3).Enabled = True
                    cbxPhases_CSMA(0).CheckState = System.Windows.Forms.CheckState.Checked
                    cbxPhases_CSMA(3).CheckState = System.Windows.Forms.CheckState.Checked
                    CSMAViscModels.Enabled = False
                    CSMATHCModels.Enabled = False
                    CSMASTModels.Enabled = False
                    cbxDiff_CSMA.Enabled = False
                ' Same pattern with boxes 0 and 1 enabled and ticked.
                Case 4 'SRK Model
                    cbxPhases_CSMA(0).Enabled = True
                    cbxPhases_CSMA(1).Enabled = True
                    cbxPhases_CSMA(2).Enabled = False
                    cbxPhases_CSMA(3).Enabled = False
                    cbxPhases_CSMA(0).CheckState = System.Windows.Forms.CheckState.Checked
                    cbxPhases_CSMA(1).CheckState = System.Windows.Forms.CheckState.Checked
                    CSMAViscModels.Enabled = False
                    CSMATHCModels.Enabled = False
                    CSMASTModels.Enabled = False
                    cbxDiff_CSMA.Enabled = False
                ' Other options enable every control again but leave the boxes' check states as
                ' they were.
                Case Else
                    cbxPhases_CSMA(0).Enabled = True
                    cbxPhases_CSMA(1).Enabled = True
                    cbxPhases_CSMA(2).Enabled = True
                    cbxPhases_CSMA(3).Enabled = True
                    CSMAViscModels.Enabled = True
                    CSMATHCModels.Enabled = True
                    CSMASTModels.Enabled = True
                    cbxDiff_CSMA.Enabled = True
            End Select
            If optCSMA(0).Checked Or optCSMA(1).Checked Or optCSMA(2).Checked Then
                If CSMASTModels.SelectedIndex = 4 Then
                    MsgBox("The LGST model cannot be used with CSMA or GERG models." + vbCrLf + "The MCS model will be selected instead", MsgBoxStyle.Exclamation)
                    CSMASTModels.SelectedIndex = 2
                End If
            End If
            ' A True result from MFCheckAllComponentsForGerg moves the choice from option 0 to
            ' option 2. Setting optCSMA(2).Checked runs this handler again for index 2, which
            ' takes the Case Else branch; optCSMA(0) is already False by then, so this check does
            ' not repeat.
            If optCSMA(0).Checked AndAlso MFCheckAllComponentsForGerg() Then
                MsgBox("One or more of the selected components cannot be modeled with GERG-2008" + Chr(13) + Chr(10) _
                        + "The GERG model with Telbenix extensions will be selected instead",,
                       "Multiflash")
                optCSMA(0).Checked = False
                optCSMA(2).Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets default phase boxes for the newly chosen liquid model, overwriting earlier ticks.
    ''' Options 0 and 1 tick boxes 0 and 1 and disable and untick box 2. Options 3, 5 and 7 untick
    ''' box 0 and tick boxes 1 and 2. Every other option ticks boxes 0 and 1 and unticks box 2.
    ''' </summary>
    Private Sub optLiqActivity_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optLiqActivity.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Short = optLiqActivity.GetIndex(eventSender)
            Select Case Index
                Case 0, 1
                    cbxPhases_Activity(2).Enabled = False
                    cbxPhases_Activity(0).CheckState = System.Windows.Forms.CheckState.Checked
                    cbxPhases_Activity(1).CheckState = System.Windows.Forms.CheckState.Checked
                    cbxPhases_Activity(2).CheckState = System.Windows.Forms.CheckState.Unchecked
                Case 3, 5, 7 '2 liquid phase Margules

                    cbxPhases_Activity(2).Enabled = True
                    cbxPhases_Activity(0).CheckState = System.Windows.Forms.CheckState.Unchecked
                    cbxPhases_Activity(1).CheckState = System.Windows.Forms.CheckState.Checked
                    cbxPhases_Activity(2).CheckState = System.Windows.Forms.CheckState.Checked
                Case Else
                    cbxPhases_Activity(2).Enabled = True
                    cbxPhases_Activity(0).CheckState = System.Windows.Forms.CheckState.Checked
                    cbxPhases_Activity(1).CheckState = System.Windows.Forms.CheckState.Checked
                    cbxPhases_Activity(2).CheckState = System.Windows.Forms.CheckState.Unchecked
            End Select

        End If
    End Sub

    Private Sub tbsModels_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbsModels.SelectedIndexChanged
        ' picModels is indexed 1 to 9 to match the 1-based tab number. The chosen panel is shown
        ' and raised and all others are hidden, so for tab 3 panels 1, 2 and 4 to 9 are hidden.
        Dim index As Integer = tbsModels.SelectedIndex + 1
        picModels(CShort(index)).Visible = True
        picModels(CShort(index)).BringToFront()
        Dim i As Integer
        For i = 1 To index - 1
            picModels(CShort(i)).Visible = False
        Next i
        For i = index + 1 To 9
            picModels(CShort(i)).Visible = False
        Next i
        ' The model button is enabled or disabled from mTabEnabled for the same tab number.
        cmdModel.Enabled = mTabEnabled(index)
    End Sub

End Class
