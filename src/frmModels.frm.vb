' Builds a command script that sets up a hydrate and scale fluid setup. It picks a base fluid
' model, optionally combined with electrolyte terms, then adds hydrate, ice, nucleation and
' salt-crystal models, followed by a phase descriptor for each selected phase. Commands go into
' numbered slots of acmd, with the matching failure text in the same slot of pmsg, and each stage
' owns a fixed range of slots. ModelTransportProps fills slots from 10 upward through
' mCmdTP/mMsgTP, and PropOutLevel fills slot 61. The arrays and a readable model description are
' then passed to ModelDefine. In stmode, existing definitions are kept and stpds collects
' "name&type" pairs for the descriptors created.
Partial Friend Class frmModels
    Inherits System.Windows.Forms.Form
    '=========================================================================
    ' This part contains:
    ' Method to set up models requested by user in generating input files
    '=========================================================================
    
    Private Sub ModelHydrates(ByRef stmode As Boolean, ByRef stpds As String, ByRef aHydFlModel As Integer, ByRef HydratePhase() As Boolean, ByRef aTPModel() As Integer, ByRef aDiffMod As Integer, ByRef Phases() As Boolean)
        ' Holds elements 0 to 65, but only slots 1 to 65 are used. Each stage writes fixed slot
        ' numbers, so slots for options that are not selected stay Nothing.
        Dim acmd(65) As String 'command string for Inputs Calc 
        Dim rc As Integer
        Dim ll As Boolean
        Dim aCancel As Boolean
        Dim atmp1, atmp2 As String
        ' Parallel to acmd, so pmsg(n) is the error text for acmd(n). The two unit-switching slots
        ' use an empty message.
        Dim pmsg(65) As String 'message after Inputs Calc 
        Dim vmodel, liqvmodel As String
        Dim n As Integer, lblt As Integer
        Dim aDiffname, aTPname, aElecMod As String
        Dim aProducedP As String
        Dim aTPDesc As String

        ' Filled by ModelTransportProps. Index 1 serves Gas, 2 serves Liquid1/Liquid2 and 3 serves
        ' Water for amp and alp, while the two-element arrays use index 1 for Gas and 2 for every
        ' liquid including Water.
        Dim amp(3), alp(3) As String
        Dim axc(2), alc(2), ayc(2), aRHO(2) As String
        Dim aMModel As String
        Dim aUseSurfTension(3) As Boolean
        Dim aPCode As String

        ' ll is given to RemoveIonSalt below. When it comes back True, the input displays are
        ' refreshed at the end.
        ll = False : rc = 0 : For n = 1 To 65 : acmd(n) = Nothing : Next
        ' aPCode stays Nothing outside stmode, so descriptors are named plainly, for example "Gas"
        ' or "Liquid1".
        aPCode = Nothing
        stpds = Nothing
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Only a fresh setup clears existing descriptors, models and BIP sets. In stmode the new
        ' definitions sit beside the old ones and are told apart by the aPCode suffix.
        If stmode = False Then
            acmd(1) = "remove pds; remove models; remove bipsets;" : pmsg(1) = "Cannot remove current models."
        End If
        If cbxOwnBIPs.CheckState = System.Windows.Forms.CheckState.Checked Then
            acmd(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;"
        Else
            acmd(2) = "bipdata oilandgas infobips;"
        End If
        pmsg(2) = "Cannot define BIP databank."

        Dim aLLModel As String
        ' Each case sets the description aLLModel, the BIP set commands, the base model name
        ' aTPname and aDiffname. aDiffname is the model that the fluid-phase descriptors use: the
        ' base model itself in cases 0 and 1, a combined model in cases 2 and 3.
        Select Case aHydFlModel
            Case 0 'RKSA-NRTL
                aLLModel = "RKSA-NRTL"
                'remove ions and salts
                If HydratePhase(5) Then HydratePhase(5) = False : Call MsgBox("Scales cannot be selected without an electrolyte model", MsgBoxStyle.Exclamation, "Multiflash") : Me.Cursor = Windows.Forms.Cursors.Default : Exit Sub
                ' A cancel from RemoveIonSalt abandons the whole setup and restores the cursor.
                Call RemoveIonSalt(5, 1, ll, aCancel) : If aCancel Then Me.Cursor = Windows.Forms.Cursors.Default : Exit Sub
                acmd(3) = "bipset RKSABIP3 3;"
                aTPname = "Mrksanrtl" : aDiffname = aTPname
                acmd(4) = "model " & aTPname & " rksa psat lden nrtl RKSABIP3;"
            Case 1 'CPA
                aLLModel = "CPA-Telbenix"
                'remove ions and salts
                If HydratePhase(5) Then HydratePhase(5) = False : Call MsgBox("Scales cannot be selected without an electrolyte model", MsgBoxStyle.Exclamation, "Multiflash") : Me.Cursor = Windows.Forms.Cursors.Default : Exit Sub
                Call RemoveIonSalt(5, 3, ll, aCancel) : If aCancel Then Me.Cursor = Windows.Forms.Cursors.Default : Exit Sub
                acmd(3) = "bipset ASSOCBIP 1; bipset ASSOCBIP-2 1 quadratic association;"
                aTPname = "Massoc" : aDiffname = aTPname
                acmd(4) = "model " & aTPname & " assoc psat ASSOCBIP ASSOCBIP-2;"
                'the bipsets are defined only for hydrocarbons
            Case 2 'RKSA-NRTL with electrolytes
                ' The electrolyte variants define three extra BIP sets in slots 4 to 6, which
                ' pushes the model definitions to slots 7 to 9.
                aLLModel = "RKSA-NRTL + Electrolyte"
                'remove ions and salts
                Call RemoveIonSalt(5, 2, ll, aCancel) : If aCancel Then Me.Cursor = Windows.Forms.Cursors.Default : Exit Sub
                acmd(3) = "bipset RKSABIP3 3;" : pmsg(3) = "Cannot define BIPset for EOS model."
                acmd(4) = "bipset ELECBIP 1 constant elecdh none;" : pmsg(4) = "Cannot define Bipset for Electrolyte model"
                acmd(5) = "bipset ELECBIP-2 1 virial2 elecsecvi none;" : pmsg(5) = "Cannot define Bipset for Electrolyte model"
                acmd(6) = "bipset ELECBIP-3 1 linear electhivi none;" : pmsg(6) = "Cannot define Bipset for Electrolyte model"
                ' The fluid phases use the combined model built in slot 9, which adds Mtest, the
                ' base model and Mdh. Hydrate, ice and scale models still build on the base model
                ' aTPname.
                aTPname = "Mrksanrtl" : aDiffname = "MaddMrksanrtlMdh"
                acmd(7) = "model " & aTPname & " rksa psat lden nrtl RKSABIP3;"
                acmd(8) = "model Mdh lrelectrolyte dh born virial ELECBIP ELECBIP-2 ELECBIP-3; model Mtest lrephcheck;"
                acmd(9) = "model " & aDiffname & " add zanal Mtest " & aTPname & " Mdh;"
            Case 3 'CPA with electrolytes
                aLLModel = "CPA-Telbenix + Electrolyte"
                'remove ions and salts
                Call RemoveIonSalt(5, 2, ll, aCancel) : If aCancel Then Me.Cursor = Windows.Forms.Cursors.Default : Exit Sub
                acmd(3) = "bipset ASSOCBIP 1; bipset ASSOCBIP-2 1 quadratic association;" : pmsg(3) = "Cannot define BIPset for EOS model."
                acmd(4) = "bipset ELECBIP 1 constant elecdh none;" : pmsg(4) = "Cannot define Bipset for Electrolyte model"
                acmd(5) = "bipset ELECBIP-2 1 virial2 elecsecvi none;" : pmsg(5) = "Cannot define Bipset for Electrolyte model"
                acmd(6) = "bipset ELECBIP-3 1 linear electhivi none;" : pmsg(6) = "Cannot define Bipset for Electrolyte model"
                aTPname = "Massoc" : aElecMod = "Mdh" : aDiffname = "MaddMassocMdh"
                acmd(7) = "model " & aTPname & " assoc psat ASSOCBIP ASSOCBIP-2;"
                acmd(8) = "model " & aElecMod & " lrelectrolyte dh born virial ELECBIP ELECBIP-2 ELECBIP-3; model Mtest lrephcheck;"
                acmd(9) = "model " & aDiffname & " add zanal Mtest " & aTPname & " Mdh;"
            Case Else
                ' An unknown option aborts with nothing defined and the cursor restored.
                Call MsgBox("Unrecognised fluid phase model option: " & aHydFlModel, MsgBoxStyle.Exclamation, "Multiflash")
                Me.Cursor = Windows.Forms.Cursors.Default : Exit Sub
        End Select
        '
        If HydratePhase(0) Then aLLModel = aLLModel & "/Hydrate 1"
        If HydratePhase(1) Then aLLModel = aLLModel & "/Hydrate 2"
        If HydratePhase(2) Then aLLModel = aLLModel & "/Hydrate H"
        If HydratePhase(5) Then aLLModel = aLLModel & "/Scales"
        'create equation of state model
        aMModel = aTPname : liqvmodel = aDiffname
        ' These messages are set unconditionally, but they only matter when the matching slot
        ' holds a command.
        pmsg(7) = "Cannot define EOS model." : pmsg(8) = "Cannot define eletrolyte model." : pmsg(9) = "Cannot define combined fluid model."
        aTPDesc = "" : aProducedP = "" : vmodel = ""
        ' Returns lblt, the number of transport commands prepared in mCmdTP/mMsgTP. It also
        ' returns the descriptor fields, the suffix aProducedP, the viscosity model string vmodel
        ' and the surface-tension flags used later by PropOutLevel.
        Call ModelTransportProps(aTPModel, aDiffMod, aMModel, aMModel, 5, aTPDesc, aUseSurfTension, lblt, amp, alp, axc, alc, aProducedP, vmodel, ayc, aRHO)
        aLLModel = aLLModel & " with " & aTPDesc
        ' Transport commands occupy slots 10 to 9+lblt. Slots 10 to 18 are free before the hydrate
        ' commands begin at 19.
        For n = 1 To lblt : acmd(9 + n) = mCmdTP(n) : pmsg(9 + n) = mMsgTP(n) : Next
        Dim ahydmod, ahydmod1, ahydmod2, acemod, anuctmod, anuctmod1, anuctmod2, anucimod As String
        Dim aHyd1Code, aHyd2Code, aHydHCode, aIceCode, aNuc1Code, aNuc2Code, aNucHCode, aNucICode As String
        ahydmod1 = "" : ahydmod2 = "" : ahydmod = "" : acemod = "" : aHyd1Code = "" : aHyd2Code = "" : aHydHCode = ""
        If HydratePhase(0) Then
            ' Names are built as code plus base model. For example, with aMModel "Massoc" this
            ' defines "model Mhyd1Massoc hydrate I Massoc;".
            aHyd1Code = "Mhyd1" : ahydmod1 = aHyd1Code & aMModel : acmd(19) = "model " & ahydmod1 & " hydrate I " & aMModel & ";" : pmsg(19) = "Cannot define model for Hydrate I phase."
        End If
        If HydratePhase(1) Then
            aHyd2Code = "Mhyd2" : ahydmod2 = aHyd2Code & aMModel : acmd(20) = "model " & ahydmod2 & " hydrate II " & aMModel & ";" : pmsg(20) = "Cannot define model for Hydrate II phase."
        End If
        If HydratePhase(2) Then
            aHydHCode = "Mhydh" : ahydmod = aHydHCode & aMModel : acmd(21) = "model " & ahydmod & " hydrate H " & aMModel & ";" : pmsg(21) = "Cannot define model for Hydrate H phase."
        End If
        aIceCode = ""
        If HydratePhase(3) Then
            ' Ice is modelled as freeze-out of 007732-18-5, the same component that the Water
            ' descriptor keys on.
            aIceCode = "Mice" : acemod = aIceCode & aMModel : acmd(22) = "model " & acemod & " freezeout 007732-18-5 " & aMModel & ";" : pmsg(22) = "Cannot define ice model."
        End If
        aNuc1Code = "" : anuctmod1 = "" : aNuc2Code = "" : anuctmod2 = "" : aNucHCode = "" : anuctmod = "" : aNucICode = "" : anucimod = ""
        If HydratePhase(4) Then 'create nucleation models
            If HydratePhase(0) Then
                aNuc1Code = "Mnucl1" : anuctmod1 = aNuc1Code & ahydmod1 : acmd(23) = "model " & anuctmod1 & " bpn " & ahydmod1 & ";" : pmsg(23) = "Cannot define nucleation model for Hydrate I phase."
            End If
            If HydratePhase(1) Then
                aNuc2Code = "Mnucl2" : anuctmod2 = aNuc2Code & ahydmod2 : acmd(24) = "model " & anuctmod2 & " bpn " & ahydmod2 & ";" : pmsg(24) = "Cannot define nucleation model for Hydrate II phase."
            End If
            If HydratePhase(2) Then
                aNucHCode = "Mnuclh" : anuctmod = aNucHCode & ahydmod : acmd(25) = "model " & anuctmod & " bpn " & ahydmod & ";" : pmsg(25) = "Cannot define nucleation model for Hydrate H phase."
            End If
            If HydratePhase(3) Then
                aNucICode = "MnuclI" : anucimod = aNucICode & acemod : acmd(26) = "model " & anucimod & " bpn " & acemod & ";" : pmsg(26) = "Cannot define nucleation model for ice phase."
            End If
        End If
        'phase descriptors
        If stmode = False Then acmd(27) = "remove pd;"
        ' Slot 27 holds a command only in a fresh setup. In stmode it stays empty and the message
        ' goes unused.
        pmsg(27) = "Cannot remove existing phase descriptors."
        Dim pdseg As String
        pdseg = "Cannot define phase descriptors."
        If Phases(0) Then
            If stmode Then
                ' Example: aDiffname "Mrksanrtl" with empty transport suffixes adds "
                ' GasMrksanrtl&Gas" to stpds. The descriptor is then named "GasMrksanrtl".
                aPCode = aDiffname & amp(1) & axc(1) & ayc(1) : stpds = stpds & " Gas" & aPCode & "&Gas"
            End If
            ' InStr returns the match position, and any nonzero position counts as True. So vmodel
            ' goes into the gas descriptor only when it contains "lgst"; otherwise those two
            ' fields are "* *".
            If InStr(vmodel, "lgst") Then
                acmd(28) = "pd Gas" & aPCode & " gas " & liqvmodel & " * * " & alp(1) & " " & alc(1) & "  " & vmodel & " * " & aRHO(1) & ";"
            Else
                acmd(28) = "pd Gas" & aPCode & " gas " & liqvmodel & " * * " & alp(1) & " " & alc(1) & " * * " & aRHO(1) & ";"
            End If
            pmsg(28) = pdseg
        End If
        If Phases(1) Then
            If stmode Then
                ' Liquid1 and Liquid2 get identical suffixes from the index-2 fields plus
                ' aProducedP. Their names therefore differ only in the prefix.
                aPCode = aDiffname & amp(2) & axc(2) & aProducedP & ayc(2) : stpds = stpds & " Liquid1" & aPCode & "&Liquid1"
            End If
            acmd(29) = "pd Liquid1" & aPCode & " liquid " & liqvmodel & " * * " & alp(2) & " " & alc(2) & " " & vmodel & " * " & aRHO(2) & ";"
            pmsg(29) = pdseg
            ' Liquid1 is keyed as the phase that is not rich in water, which leaves the water-rich
            ' liquid to the Water descriptor.
            acmd(30) = "key Liquid1" & aPCode & " not 007732-18-5;" : pmsg(30) = "Cannot define key component."
        End If
        If Phases(2) Then
            If stmode Then
                aPCode = aDiffname & amp(2) & axc(2) & aProducedP & ayc(2) : stpds = stpds & " Liquid2" & aPCode & "&Liquid2"
            End If
            acmd(31) = "pd Liquid2" & aPCode & " liquid " & liqvmodel & " * * " & alp(2) & " " & alc(2) & " " & vmodel & " * " & aRHO(2) & ";"
            pmsg(31) = pdseg
            acmd(32) = "key Liquid2" & aPCode & " not 007732-18-5;" : pmsg(32) = "Cannot define key component."
        End If
        If Phases(3) Then
            If stmode Then
                ' Water takes amp(3) and alp(3) but shares axc(2), alc(2) and aRHO(2) with the
                ' other liquids.
                aPCode = aDiffname & amp(3) & axc(2) & aProducedP & ayc(2) : stpds = stpds & " Water" & aPCode & "&Water"
            End If
            acmd(33) = "pd Water" & aPCode & " liquid " & liqvmodel & " * * " & alp(3) & " " & alc(2) & " " & vmodel & " * " & aRHO(2) & ";"
            pmsg(33) = pdseg
            acmd(34) = "key Water" & aPCode & " 007732-18-5;" : pmsg(34) = "Cannot define key component."
        End If
        If HydratePhase(0) Then
            If stmode Then
                ' The suffix for solid phases is built from the base model aTPname, not aDiffname,
                ' plus the hydrate and nucleation codes. Either code is empty when that option is
                ' off.
                aPCode = aTPname & aHyd1Code & aNuc1Code : stpds = stpds & " Hydrate1" & aPCode & "&Hydrate1"
            End If
            acmd(35) = "pd Hydrate1" & aPCode & " hydrate " & ahydmod1
            If HydratePhase(4) Then
                ' The five asterisks skip the intermediate descriptor fields, so the nucleation
                ' model lands in the position after them.
                acmd(35) = acmd(35) & " * * * * * " & anuctmod1 & ";"
            Else
                acmd(35) = acmd(35) & ";"
            End If
            pmsg(35) = pdseg
        End If
        If HydratePhase(1) Then
            If stmode Then
                aPCode = aTPname & aHyd2Code & aNuc2Code : stpds = stpds & " Hydrate2" & aPCode & "&Hydrate2"
            End If
            acmd(36) = "pd Hydrate2" & aPCode & " hydrate " & ahydmod2
            If HydratePhase(4) Then
                acmd(36) = acmd(36) & " * * * * * " & anuctmod2 & ";"
            Else
                acmd(36) = acmd(36) & ";"
            End If
            pmsg(36) = pdseg
        End If
        If HydratePhase(2) Then
            If stmode Then
                aPCode = aTPname & aHydHCode & aNucHCode : stpds = stpds & " HydrateH" & aPCode & "&HydrateH"
            End If
            acmd(37) = "pd HydrateH" & aPCode & " hydrate " & ahydmod
            If HydratePhase(4) Then
                acmd(37) = acmd(37) & " * * * * * " & anuctmod & ";"
            Else
                acmd(37) = acmd(37) & ";"
            End If
            pmsg(37) = pdseg
        End If
        If HydratePhase(3) Then
            If stmode Then
                aPCode = aTPname & aIceCode & aNucICode : stpds = stpds & " Ice" & aPCode & "&Ice"
            End If
            ' Ice uses phase type "condensed", while hydrates use "hydrate".
            acmd(38) = "pd Ice" & aPCode & " condensed " & acemod
            If HydratePhase(4) Then
                acmd(38) = acmd(38) & " * * * * * " & anucimod & ";"
            Else
                acmd(38) = acmd(38) & ";"
            End If
            pmsg(38) = pdseg
        End If
        If HydratePhase(5) Then 'create scale models
            'define inputunits to SI units
            acmd(39) = "inputunits temperature K density m3/mol enthalpy J/mol entropy J/mol/K;" : pmsg(39) = ""

            ' Each salt follows one pattern: an activity-based freeze-out model named "M" plus the
            ' formula, built on the base model with fixed melting data and an ion and water
            ' stoichiometry, then a crystal descriptor named by the formula.
            atmp1 = "NaCl" : atmp2 = "M" & atmp1
            acmd(40) = "model " & atmp2 & " frza activity " & aMModel & " data tmelt 298.15 hmelt 4393.2 smelt -36.343 cpmelt -129.83 vmelt -2.7e-5 component Na+ 1 component Cl- 1 ;"
            pmsg(40) = "Cannot define " & atmp1 & " model."
            acmd(41) = "pd " & atmp1 & " crystal " & atmp2 & " ;"
            pmsg(41) = pdseg
            'define sodium chloride 2H2O
            atmp1 = "NaCl.2(H2O)" : atmp2 = "M" & atmp1
            acmd(42) = "model " & atmp2 & " frza activity " & aMModel & " data tmelt 298.15 hmelt 16063 smelt -37.263 cpmelt -195 vmelt -2.2e-5 component Na+ 1 component Cl- 1 component 007732-18-5 2 ;"
            pmsg(42) = "Cannot define " & atmp1 & " model."
            acmd(43) = "pd " & atmp1 & " crystal " & atmp2 & " ;"
            pmsg(43) = pdseg
            'define potassium chloride
            atmp1 = "KCl" : atmp2 = "M" & atmp1
            acmd(44) = "model " & atmp2 & " frza activity " & aMModel & " data tmelt 298.15 hmelt 17415.1 smelt -49.640 cpmelt -121.12 vmelt -3.76e-5 component K+ 1 component Cl- 1 ;"
            pmsg(44) = "Cannot define " & atmp1 & " model."
            acmd(45) = "pd " & atmp1 & " crystal " & atmp2 & " ;"
            pmsg(45) = pdseg
            'define calcium chloride
            atmp1 = "CaCl2.6(H2O)" : atmp2 = "M" & atmp1
            acmd(46) = "model " & atmp2 & " frza activity " & aMModel & " data tmelt 298.15 hmelt 25667 smelt -16.579 cpmelt -757.96 vmelt -1.968e-5 component Ca++ 1 component Cl- 2 component 007732-18-5 6 ;"
            pmsg(46) = "Cannot define " & atmp1 & " model."
            acmd(47) = "pd " & atmp1 & " crystal " & atmp2 & " ;"
            pmsg(47) = pdseg
            atmp1 = "CaCl2.4(H2O)" : atmp2 = "M" & atmp1
            acmd(48) = "model " & atmp2 & " frza activity " & aMModel & " data tmelt 298.15 hmelt 1781 smelt 22.099 cpmelt 4974.96 vmelt -3.46e-5 component Ca++ 1 component Cl- 2 component 007732-18-5 4 ;"
            pmsg(48) = "Cannot define " & atmp1 & " model."
            acmd(49) = "pd " & atmp1 & " crystal " & atmp2 & " ;"
            pmsg(49) = pdseg
            atmp1 = "CaCl2.2(H2O)" : atmp2 = "M" & atmp1
            acmd(50) = "model " & atmp2 & " frza activity " & aMModel & " data tmelt 298.15 hmelt -34745 smelt 103.315 cpmelt -264.89 vmelt -1.4e-4 component Ca++ 1 component Cl- 2 component 007732-18-5 2 ;"
            pmsg(50) = "Cannot define " & atmp1 & " model."
            acmd(51) = "pd " & atmp1 & " crystal " & atmp2 & " ;"
            pmsg(51) = pdseg
            'define sodium bromide
            atmp1 = "NaBr" : atmp2 = "M" & atmp1
            acmd(52) = "model " & atmp2 & " frza activity " & aMModel & " data tmelt 298.15 hmelt 2300.108 smelt -8.202 cpmelt -93.4984 vmelt -3.21488E-05 component Na+ 1 component Br- 1 ;"
            pmsg(52) = "Cannot define " & atmp1 & " model."
            acmd(53) = "pd " & atmp1 & " crystal " & atmp2 & " ;"
            pmsg(53) = pdseg
            'define sodium bromide 2H2O
            atmp1 = "NaBr.2(H2O)" : atmp2 = "M" & atmp1
            acmd(54) = "model " & atmp2 & " frza activity " & aMModel & " data tmelt 298.15 hmelt 26000 smelt -26.8303 cpmelt 200.0 vmelt -2.77087E-05 component Na+ 1 component Br- 1 component 007732-18-5 2 ;"
            pmsg(54) = "Cannot define " & atmp1 & " model."
            acmd(55) = "pd " & atmp1 & " crystal " & atmp2 & " ;"
            pmsg(55) = pdseg
            'define potassium bromide
            atmp1 = "KBr" : atmp2 = "M" & atmp1
            acmd(56) = "model " & atmp2 & " frza activity " & aMModel & " data tmelt 298.15 hmelt 19408.9 smelt -45.208 cpmelt -135.293 vmelt -4.32737E-05 component K+ 1 component Br- 1 ;"
            pmsg(56) = "Cannot define " & atmp1 & " model."
            acmd(57) = "pd " & atmp1 & " crystal " & atmp2 & " ;"
            pmsg(57) = pdseg
            'define calcium bromide
            atmp1 = "CaBr2.6(H2O)" : atmp2 = "M" & atmp1
            acmd(58) = "model " & atmp2 & " frza activity " & aMModel & " data tmelt 298.15 hmelt 9001.765 smelt 13.1801 cpmelt -755.7075 vmelt -2.57765E-05 component Ca++ 1 component Br- 2 component 007732-18-5 6 ;"
            pmsg(58) = "Cannot define " & atmp1 & " model."
            acmd(59) = "pd " & atmp1 & " crystal " & atmp2 & " ;"
            pmsg(59) = pdseg
            Dim aUnits As String
            aUnits = "inputunits"
            ' Rebuilds the user's input units from entries 1 to 10 of PropUnitName/InUnit,
            ' covering only temperature, density, enthalpy and entropy. If none match, the command
            ' is just "inputunits ;".
            For n = 1 To 10
                If PropUnitName(n) = "TEMPERATURE" Then
                    aUnits = aUnits & " temperature " & InUnit(n)
                ElseIf PropUnitName(n) = "DENSITY" Then
                    aUnits = aUnits & " density " & InUnit(n)
                ElseIf PropUnitName(n) = "ENTHALPY" Then
                    aUnits = aUnits & " enthalpy " & InUnit(n)
                ElseIf PropUnitName(n) = "ENTROPY" Then
                    aUnits = aUnits & " entropy " & InUnit(n)
                End If
            Next
            aUnits = aUnits & " ;"
            acmd(60) = aUnits : pmsg(60) = "" 'default unit
        End If

        'PROPERTY OUTPUT LEVELS
        Call PropOutLevel(aUseSurfTension, aDiffMod, acmd(61), pmsg(61))
        ' Passes the filled slots together with the description, so any slot left as Nothing
        ' stands for a step that was not selected.
        ModelDefine(aLLModel, 61, acmd, pmsg)

        ' Runs only when RemoveIonSalt reported a change to the component list.
        If ll Then Call UpdateInputDisplay() : Call UpdateInputDisplayStr()
    End Sub
End Class
