' Builds Multiflash command scripts that define a model set, either with an activity-coefficient
' liquid model or with an asphaltene model, then runs the script and reports the result.
' ModelActivity and ModelAsphaltene fill numbered command and diagnostic arrays slot by slot:
' removals, BIP data, model definitions, transport-property commands copied from mCmdTP/mMsgTP
' after ModelTransportProps, phase descriptors, and an output-level command from PropOutLevel.
' Both then pass the arrays to ModelDefine, which appends a purge command and sends the non-empty
' slots in index order. When stmode is True, no removal commands are queued and each suffixed
' descriptor name is appended to stpds. Both builders set a wait cursor, and ModelDefine restores
' it after sending.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmModels
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slot layout: 1 removal, 2 gas model, 3 BIP data and set, 4 activity model, 5 onward
    ''' transport commands, 14 descriptor removal, 15 to 17 phase descriptors, 18 output level, and
    ''' 19 the purge added by ModelDefine. The arrays run from 0 to 19, and slot 0 is never used. An
    ''' aGasModel outside 0 to 2 leaves slot 2 empty and stEOS blank.
    ''' </summary>
    Private Sub ModelActivity(ByRef stmode As Boolean, ByRef stpds As String, ByRef aLiquidModel As Integer, ByRef aTPModel() As Integer, ByRef aDiffMod As Integer, ByRef aGasModel As Integer, ByRef Phases() As Boolean)
        Dim I As Integer
        Dim stVal As String
        Dim stEOSFull As String
        Dim stPREOS As String
        Dim stBIPset As String
        Dim Cmd As String
        Dim stName As String
        Dim stModels As String
        Dim redundant As Boolean
        Dim aCommands(19), stEOS, stSurfTensSuffix, stSurfTensModel As String
        Dim aDiagnostics(19) As String
        Dim aThCondSuffix(2) As String
        Dim aViscSuffix(3) As String
        Dim aViscModel(3) As String
        Dim aThCondModel(2) As String
        Dim aDiffusionSuffix(2) As String
        Dim aDiffusionModel(2) As String
        Dim aTPFlags(3) As Boolean
        Dim aPhaseDescLine As String
        Dim aNTPCmds As Integer
        Dim bInitialise As Boolean

        ' Slots are cleared so that any slot a branch below does not fill has zero length, and
        ' ModelDefine skips it.
        For I = 1 To 19 : aCommands(I) = Nothing : Next I
        ' While aPhaseDescLine is Nothing, descriptor names have no suffix. For example, outside
        ' stmode the gas command starts "pd Gas gas Midg ...". stpds starts empty before names are
        ' appended to it.
        aPhaseDescLine = Nothing : stpds = Nothing
        stEOS = "" : stEOSFull = "" : stName = "" : stModels = ""
        stPREOS = "" : stVal = "" : stSurfTensSuffix = "" : stSurfTensModel = ""
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Outside stmode, the existing descriptors, models and BIP sets are cleared first. In
        ' stmode they are kept, and the new descriptors get suffixed names instead.
        If Not (stmode) Then
            aCommands(1) = "remove pds; remove models; remove bipsets;"
            aDiagnostics(1) = "Cannot remove current models."
        End If
        ' RemoveIonSalt returns bInitialise, which controls the display refresh at the end, and
        ' redundant, which ends the routine before any command is sent.
        RemoveIonSalt(4, 3, bInitialise, redundant)
        If redundant Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If
        ' stEOS is the vapour model named in the gas descriptor and in the liquid model command.
        ' stEOSFull is appended to the liquid model name so that each gas choice gives a distinct
        ' name. For example, aGasModel 2 with aLiquidModel 1 gives "model MwilsonMrk wilson E Mrk
        ' WILSONBIP2;".
        Select Case aGasModel
            Case 0
                stEOSFull = "Midg"
                stEOS = stEOSFull
                aCommands(2) = "model " & stEOS & " idg;"
                aDiagnostics(2) = "Cannot define Perfect Gas EOS model."
            Case 1
                stEOSFull = "Mhoc"
                stEOS = stEOSFull
                aCommands(2) = "model " & stEOS & " hoc;"
                aDiagnostics(2) = "Cannot define Virial (HOC) Gas EOS model."
            Case 2
                stEOSFull = "Mrk"
                stEOS = stEOSFull
                aCommands(2) = "model " & stEOS & " rks rk;"
                aDiagnostics(2) = "Cannot define Redlich-Kwong Gas EOS model."
        End Select

        ' When the box is checked, Cmd and stBIPset are the same command and load the
        ' owninfobips.bin file from MFapp_path. Otherwise Cmd loads infobips only, and stBIPset
        ' loads infollbips as well. Only cases 3 and 7 use stBIPset.
        If (cbxOwnBIPs.CheckState = System.Windows.Forms.CheckState.Checked) Then
            Cmd = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" ;"
            stBIPset = Cmd
        Else
            Cmd = "bipdata infobips; "
            stBIPset = "bipdata infollbips infobips; "
        End If
        ' This is the default slot-3 message. Cases that need no BIPs (0, 4, 5 and 10) send
        ' "bipdata erase;" and set the message to Nothing.
        aDiagnostics(3) = "Cannot define BIPset for activity model."
        ' Each case sets slot 3, stPREOS (the liquid descriptor prefix in stmode), stName (the
        ' model the liquid descriptors reference), slot 4, and stModels (the label shown to the
        ' user). Cases 6 and 7 share one model name and label and differ only in BIP source and
        ' set. A value outside 0 to 10 leaves slots 3 and 4 empty.
        Select Case aLiquidModel
            Case 0
                aCommands(3) = "bipdata erase;"
                aDiagnostics(3) = Nothing

                stPREOS = "Midl"
                stName = stPREOS & stEOSFull
                aCommands(4) = "model " & stName & " idl " & stEOS & ";"
                stModels = "Ideal mixing"

            Case 1
                aCommands(3) = Cmd & "bipset WILSONBIP2 2;"

                stPREOS = "Mwilson"
                stName = stPREOS & stEOSFull
                aCommands(4) = "model " & stName & " wilson E " & stEOS & " WILSONBIP2;"
                stModels = "Wilson-E"

            Case 2
                aCommands(3) = Cmd & "bipset NRTLBIP3 3;"

                stPREOS = "Mnrtlvle"
                stName = stPREOS & stEOSFull
                aCommands(4) = "model " & stName & " nrtl vle " & stEOS & " NRTLBIP3;"
                stModels = "NRTL-VLE"

            Case 3
                aCommands(3) = stBIPset & "bipset NRTLLLEBIP3 3;"

                stPREOS = "Mnrtllle"
                stName = stPREOS & stEOSFull
                aCommands(4) = "model " & stName & " nrtl lle " & stEOS & " NRTLLLEBIP3;"
                stModels = "NRTL-LLE"

            Case 4
                aCommands(3) = "bipdata erase;"
                aDiagnostics(3) = Nothing

                stPREOS = "Munifacvle"
                stName = stPREOS & stEOSFull
                aCommands(4) = "model " & stName & " unifac vle " & stEOS & ";"
                stModels = "UNIFACA-VLE"

            Case 5
                aCommands(3) = "bipdata erase;"
                aDiagnostics(3) = Nothing

                stPREOS = "Munifaclle"
                stName = stPREOS & stEOSFull
                aCommands(4) = "model " & stName & " unifac lle " & stEOS & ";"
                stModels = "UNIFACA-LLE"

            Case 6
                aCommands(3) = Cmd & "bipset UNIQUACBIP2 2;"

                stPREOS = "Muniquac"
                stName = stPREOS & stEOSFull
                aCommands(4) = "model " & stName & " uniquac " & stEOS & " UNIQUACBIP2;"
                stModels = "UNIQUAC"

            Case 7
                aCommands(3) = stBIPset & "bipset UNIQUACLLEBIP2 2;"

                stPREOS = "Muniquac"
                stName = stPREOS & stEOSFull
                aCommands(4) = "model " & stName & " uniquac " & stEOS & " UNIQUACLLEBIP2;"
                stModels = "UNIQUAC"

            Case 8
                aCommands(3) = Cmd & "bipset REGULARBIP 1;"
                aDiagnostics(3) = "Cannot define BIPset for activity model."

                stPREOS = "Mregular"
                stName = stPREOS & stEOSFull
                aCommands(4) = "model " & stName & " regular regular " & stEOS & " REGULARBIP;"
                stModels = "REGULAR"

            Case 9
                aCommands(3) = Cmd & "bipset FHBIP 1;"

                stPREOS = "MFH"
                stName = stPREOS & stEOSFull
                aCommands(4) = "model " & stName & " regular fh " & stEOS & " FHBIP;"
                stModels = "FH"

            Case 10
                aCommands(3) = "bipdata erase;"
                aDiagnostics(3) = Nothing

                stPREOS = "Munfacadm"
                stName = stPREOS & stEOSFull
                aCommands(4) = "model " & stName & " unifaca dortmund dortmund original " & stEOS & ";"
                stModels = "UNIFACA-DM"

        End Select
        ' The diagnostic is set even when slot 4 stays empty, but ModelDefine skips empty slots,
        ' so it is never shown for them.
        aDiagnostics(4) = "Cannot define activity model."

        '
        ' Define Thermal Conductivity and Viscocity Coods;
        '
        ModelTransportProps(aTPModel, aDiffMod, stEOS, stName, 1, stVal, aTPFlags, aNTPCmds, aViscSuffix, aViscModel, aThCondSuffix, aThCondModel, stSurfTensSuffix, stSurfTensModel, aDiffusionSuffix, aDiffusionModel)
        ' stVal is the transport-model description returned by ModelTransportProps. It extends the
        ' label, for example "NRTL-VLE with " followed by that text.
        stModels = stModels & " with " & stVal
        ' Transport commands fill slots 5 to 4+aNTPCmds. With aNTPCmds above 9 they reach slot 14,
        ' where the descriptor removal and definitions start.
        For I = 1 To aNTPCmds
            ' mCmdTP and mMsgTP are read from index 1, so the entries line up with the aNTPCmds
            ' count returned by ModelTransportProps.
            aCommands(4 + I) = mCmdTP(I)
            aDiagnostics(4 + I) = mMsgTP(I)
        Next I

        ' Slot 14 comes after the model and transport definitions, so those are queued before any
        ' descriptor is removed or defined.
        If Not (stmode) Then
            aCommands(14) = "remove pd;"
            aDiagnostics(14) = "Cannot remove existing phase descriptors."
        End If

        ' The gas descriptor uses index 1 of the viscosity, conductivity and diffusion arrays, and
        ' the liquid descriptors use index 2. In stmode the gas name is built from stEOSFull, so
        ' the text added to stpds reads like " GasMidg…&Gas".
        If Phases(0) Then
            If (stmode) Then
                aPhaseDescLine = stEOSFull & aViscSuffix(1) & aThCondSuffix(1) & aDiffusionSuffix(1)
                stpds = stpds & " Gas" & aPhaseDescLine & "&Gas"
            End If
            aCommands(15) = "pd Gas" & aPhaseDescLine & " gas " & stEOS & " * * " & aViscModel(1) & " " & aThCondModel(1) & " * * " & aDiffusionModel(1) & ";"
            aDiagnostics(15) = "Cannot define phase descriptor for gas phase"
        End If

        ' The Liquid1 descriptor references stName, the combined activity model, rather than the
        ' gas EOS. In stmode its name starts with stPREOS.
        If Phases(1) Then
            If (stmode) Then
                aPhaseDescLine = stPREOS & aViscSuffix(2) & aThCondSuffix(2) & stSurfTensSuffix & aDiffusionSuffix(2)
                stpds = stpds & " Liquid1" & aPhaseDescLine & "&Liquid1"
            End If
            aCommands(16) = "pd Liquid1" & aPhaseDescLine & " liquid " & stName & " * * " & aViscModel(2) & " " & aThCondModel(2) & " " & stSurfTensModel & " * " & aDiffusionModel(2) & ";"
            aDiagnostics(16) = "Cannot define phase descriptor for liquid phase"
        End If

        ' A second liquid descriptor is defined only for models other than ideal mixing (0) and
        ' Wilson (1). It reuses Liquid1's model and index-2 properties.
        If ((aLiquidModel <> 0) And (aLiquidModel <> 1)) Then
            If Phases(2) Then
                If (stmode) Then
                    aPhaseDescLine = stPREOS & aViscSuffix(2) & aThCondSuffix(2) & stSurfTensSuffix & aDiffusionSuffix(2)
                    stpds = stpds & " Liquid2" & aPhaseDescLine & "&Liquid2"
                End If
                aCommands(17) = "pd Liquid2" & aPhaseDescLine & " liquid " & stName & " * * " & aViscModel(2) & " " & aThCondModel(2) & " " & stSurfTensModel & " * " & aDiffusionModel(2) & ";"
                aDiagnostics(17) = "Cannot define phase descriptor for liquid phase"
            End If
        End If
        ' PropOutLevel writes the output-level command and its message straight into slot 18.
        PropOutLevel(aTPFlags, aDiffMod, aCommands(18), aDiagnostics(18))
        ' 18 is the last filled slot. ModelDefine writes the purge command into slot 19, the final
        ' element of these arrays.
        ModelDefine(stModels, 18, aCommands, aDiagnostics)

        ' In a single-line If, statements joined by colons all depend on the condition, so both
        ' refresh calls run only when bInitialise is set.
        If bInitialise Then UpdateInputDisplay() : UpdateInputDisplayStr()
    End Sub
    ''' <summary>
    ''' Slot layout: 1 removal, 2 BIP databank, 3 BIP set, 4 reference fluid model, 5 reference
    ''' asphaltene model, 6 combined model, 7 onward transport commands, 16 descriptor removal, 17
    ''' to 23 descriptors and keys, 24 output level, and 25 the purge added by ModelDefine.
    ''' </summary>
    Private Sub ModelAsphaltene(ByRef stmode As Boolean, ByRef stpds As String, ByRef AsphaltenePhase() As Boolean, ByRef aTPModel() As Integer, ByRef aDiffMod As Integer)
        Dim I As Integer
        Dim stPREOS As String
        Dim stName As String
        Dim stModels As String
        Dim stASPHALTENEPREOS As String
        Dim stASPHALTENE As String
        Dim stMod As String
        Dim aCommands(25) As String
        Dim aDiagnostics(25) As String
        Dim stSurfTensSuffix, stSurfTensModel As String
        Dim stMissingDiagnosis As String
        Dim bInitialise As Boolean
        Dim redundant As Boolean
        Dim aThCondSuffix(2) As String
        Dim aViscSuffix(3) As String
        Dim aViscModel(3) As String
        Dim aThCondModel(2) As String
        Dim aDiffusionSuffix(2) As String
        Dim aDiffusionModel(2) As String
        Dim aTPFlags(3) As Boolean
        Dim aPhaseDesc As String
        Dim aNTPCmds As Integer

        For I = 1 To 25 : aCommands(I) = Nothing : Next I

        aPhaseDesc = Nothing : stpds = Nothing
        stMod = "" : stSurfTensSuffix = "" : stSurfTensModel = ""
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Here RemoveIonSalt is called before slot 1 is filled. This has no effect on the script,
        ' because nothing is sent until ModelDefine runs.
        RemoveIonSalt(6, 3, bInitialise, redundant)
        If redundant Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If
        If Not (stmode) Then
            aCommands(1) = "remove pds; remove models; remove bipsets;"
            aDiagnostics(1) = "Cannot remove current models."
        End If

        '
        ' Redefine BIP databank;
        '
        If (cbxOwnBIPs.CheckState = System.Windows.Forms.CheckState.Checked) Then
            ' Both branches load the oilandgas data. When the box is checked, the user's own BIP
            ' file replaces infobips.
            aCommands(2) = "bipdata owninfobips """ & MFapp_path & "owninfobips.bin"" oilandgas;"
        Else
            aCommands(2) = "bipdata oilandgas infobips;"
        End If
        aDiagnostics(2) = "Cannot define BIP databank."

        '
        ' Define BIPset for EOS model;
        '
        aCommands(3) = "bipset ASPHALTBIP 1;"
        aDiagnostics(3) = "Cannot define BIPset for EOS model."

        '
        ' Define EOS model for reference fluid;
        '
        stPREOS = "Mreffluid"
        ' stPREOS is reassigned for each model. The names are kept in separate variables because
        ' slot 6 references both earlier models.
        stASPHALTENE = stPREOS
        aCommands(4) = "model " & stASPHALTENE & " rksa psat lden vdw ASPHALTBIP;"
        aDiagnostics(4) = "Cannot define EOS reference fluid model."

        '
        ' Define EOS model(s) for reference asphaltene;
        '
        stPREOS = "Mrefasphaltene"
        stASPHALTENEPREOS = stPREOS
        aCommands(5) = "model " & stASPHALTENEPREOS & " raequil;"
        aDiagnostics(5) = "Cannot define EOS reference asphaltene model."

        '
        ' Define EOS model for Asphaltene fluid, plus raequil model;
        '
        stPREOS = "Madd"
        stName = stPREOS
        ' The combined model names the models from slots 4 and 5, so it depends on them being
        ' defined first. ModelDefine's index order ensures this.
        aCommands(6) = "model " & stName & " add zanal " & stASPHALTENE & " " & stASPHALTENEPREOS & ";"
        aDiagnostics(6) = "Cannot define EOS fluid model."

        '
        ' Define Thermal Conductivity and Viscocity Coods;
        '
        ModelTransportProps(aTPModel, aDiffMod, stName, stName, 5, stMod, aTPFlags, aNTPCmds, aViscSuffix, aViscModel, aThCondSuffix, aThCondModel, stSurfTensSuffix, stSurfTensModel, aDiffusionSuffix, aDiffusionModel)
        ' ModelTransportProps receives stName for both model arguments. stMod returns its
        ' description, which is appended to the label.
        stModels = "Asphaltene model with " & stMod
        ' Transport commands fill slots 7 to 6+aNTPCmds. With aNTPCmds above 9 they reach slot 16,
        ' where descriptor removal starts.
        For I = 1 To aNTPCmds
            aCommands(6 + I) = mCmdTP(I)
            aDiagnostics(6 + I) = mMsgTP(I)
        Next I

        '
        ' Define phase descriptors: gas & liquid;
        '
        If Not (stmode) Then
            aCommands(16) = "remove pd;"
            aDiagnostics(16) = "Cannot remove existing phase descriptors."
        End If
        ' One shared message covers every phase descriptor, while key commands keep their own
        ' message.
        stMissingDiagnosis = "Cannot define phase descriptors."

        '
        ' Gas Phase;
        '
        If (AsphaltenePhase(0)) Then

            ' Every descriptor here uses stName ("Madd") as both model and name prefix, unlike
            ' ModelActivity, where the gas descriptor uses the gas EOS.
            If (stmode) Then
                aPhaseDesc = stName & aViscSuffix(1) & aThCondSuffix(1) & aDiffusionSuffix(1)
                stpds = stpds & " Gas" & aPhaseDesc & "&Gas"
            End If
            aCommands(17) = "pd Gas" & aPhaseDesc & " gas " & stName & " * * " & aViscModel(1) & " " & aThCondModel(1) & " * * " & aDiffusionModel(1) & ";"
            aDiagnostics(17) = stMissingDiagnosis

        End If
        '
        ' Liquid1 Phase;
        '
        If (AsphaltenePhase(1)) Then

            If (stmode) Then
                aPhaseDesc = stName & aViscSuffix(2) & aThCondSuffix(2) & stSurfTensSuffix & aDiffusionSuffix(2)
                stpds = stpds & " Liquid1" & aPhaseDesc & "&Liquid1"
            End If
            aCommands(18) = "pd Liquid1" & aPhaseDesc & " liquid " & stName & " * * " & aViscModel(2) & " " & aThCondModel(2) & " " & stSurfTensModel & " * " & aDiffusionModel(2) & ";"
            aDiagnostics(18) = stMissingDiagnosis
            ' Liquid1 gets a key only when the Water phase is also requested. That key excludes
            ' the component the Water descriptor keys on, so the two liquids are kept apart.
            If (AsphaltenePhase(2)) Then
                aCommands(19) = "key Liquid1" & aPhaseDesc & " not 007732-18-5;"
                aDiagnostics(19) = "Cannot define key component."
            End If

        End If

        '
        ' Liquid2 Phase;
        '
        If (AsphaltenePhase(2)) Then

            If (stmode) Then
                ' The Water phase takes viscosity entries from index 3, while the
                ' other liquids use index 2.
                aPhaseDesc = stName & aViscSuffix(3) & aThCondSuffix(2) & stSurfTensSuffix & aDiffusionSuffix(2)
                stpds = stpds & " Water" & aPhaseDesc & "&Water"
            End If
            aCommands(20) = "pd Water" & aPhaseDesc & " liquid " & stName & " * * " & aViscModel(3) & " " & aThCondModel(2) & " " & stSurfTensModel & " * " & aDiffusionModel(2) & ";"
            aDiagnostics(20) = stMissingDiagnosis
            ' The Water descriptor always gets its key whenever this phase is requested.
            aCommands(21) = "key Water" & aPhaseDesc & " 007732-18-5;"
            aDiagnostics(21) = "Cannot define key component."

        End If

        '
        ' Liquid3 Phase;
        '
        If (AsphaltenePhase(3)) Then

            ' The Asphaltene descriptor uses the same index-2 properties as Liquid1. Its key names
            ' the asphaltene component in slot 23.
            If (stmode) Then
                aPhaseDesc = stName & aViscSuffix(2) & aThCondSuffix(2) & stSurfTensSuffix & aDiffusionSuffix(2)
                stpds = stpds & " Asphaltene" & aPhaseDesc & "&Asphaltene"
            End If
            aCommands(22) = "pd Asphaltene" & aPhaseDesc & " liquid " & stName & " * * " & aViscModel(2) & " " & aThCondModel(2) & " " & stSurfTensModel & " * " & aDiffusionModel(2) & ";"
            aDiagnostics(22) = stMissingDiagnosis
            aCommands(23) = "key Asphaltene" & aPhaseDesc & " asphaltene;"
            aDiagnostics(23) = "Cannot define key component."

        End If

        '
        ' Propeerty Output Level Controls;
        '
        PropOutLevel(aTPFlags, aDiffMod, aCommands(24), aDiagnostics(24))

        ' 24 is the last filled slot, so the purge command goes into slot 25, the final element of
        ' these arrays.
        ModelDefine(stModels, 24, aCommands, aDiagnostics)

        ' Both refresh calls depend on bInitialise, because single-line If statements joined by
        ' colons share the condition.
        If bInitialise Then UpdateInputDisplay() : UpdateInputDisplayStr()

    End Sub
    ''' <summary>
    ''' Sends slots 1 to aNCmd+1 in order through MFCmdIn and classifies each diag value. A positive
    ''' value is a failure: it shows that slot's message and stops. A negative value is a warning:
    ''' it is counted, and its command and output are recorded once per distinct error number.
    ''' aNCmd+1 must be within the bounds of both arrays.
    ''' </summary>
    Private Sub ModelDefine(ByRef aModName As String, ByRef aNCmd As Integer, ByRef aCommands() As String, ByRef aDiagnostics() As String)

        Dim NErr, NMsg, diag, Resp As Integer
        Dim redErrors() As Integer
        Dim errnos(1) As String
        Dim DiagStr(1) As String
        Dim ErrorList As String
        Dim MFCmd, NMFCmds, NCheck As Integer
        Dim MFCmdLines, Cmdstr As String
        ErrorList = Nothing
        MFCmdLines = Nothing
        NCheck = 0
        NMFCmds = 0
        NErr = 0
        redErrors = Nothing

        '
        ' Purge Redundant BIPsets;
        '
        aCommands(aNCmd + 1) = "purge bipsets;"
        aDiagnostics(aNCmd + 1) = "Cannot remove redundant BIP sets."

        For MFCmd = 1 To aNCmd + 1
            ' Len returns 0 for Nothing, so any slot the builder left unset is skipped without
            ' being sent.
            If (Len(aCommands(MFCmd)) <> 0) Then
                MFCmdIn(aCommands(MFCmd), diag, Resp)
                ' ErrorList collects every command sent, including the one that failed, so the
                ' error display shows the script up to that point.
                ErrorList = ErrorList & vbNewLine & aCommands(MFCmd)
                If (diag <> 0) Then
                    ' Exit For leaves every later slot unsent, including the purge.
                    If (diag > 0) Then
                        NCheck = NCheck + diag
                        MsgBox(aDiagnostics(MFCmd), MsgBoxStyle.Exclamation, "Multiflash")
                        Exit For
                    Else
                        ' NMFCmds is increased before the duplicate check, so it counts every
                        ' warning. MFCmdLines receives only the first command for each error
                        ' number.
                        NMFCmds = NMFCmds + 1
                        Call GetMFError(1, NMsg, errnos, DiagStr)
                        Dim MFError As Integer
                        ' While NErr is 0 this loop does not run, so redErrors, which is still
                        ' Nothing, is never indexed.
                        For MFError = 1 To NErr
                            If (errnos(1) = redErrors(MFError)) Then
                                GoTo nextCmd
                            End If
                        Next MFError
                        NErr = NErr + 1
                        ' ReDim Preserve grows the array by one and keeps earlier numbers. Entries
                        ' are used from index 1.
                        ReDim Preserve redErrors(NErr)
                        redErrors(NErr) = errnos(1)
                        ' For example, if two commands return the same error number, only the
                        ' first command and its output are appended here.
                        MFCmdLines = MFCmdLines & vbNewLine & aCommands(MFCmd) & vbNewLine & GetNewMFOutput(True, True)
                    End If
                End If
            End If
nextCmd:
        Next MFCmd

        ' This restores the cursor set to wait by the builder routines. The early exits in those
        ' routines restore it themselves.
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' Any failure takes priority and shows the sent script as missing. With no failure,
        ' warnings show the set name followed by the recorded output. With neither, only a success
        ' line is shown. Message boxes appear only when gLoadPreferredModel is False.
        If (NCheck <> 0) Then
            DispOut(ErrorList, 1, "Missing")
        Else
            If (NMFCmds <> 0) Then
                DispOut("Model set: " & aModName, 1, Nothing)
                DispOut(MFCmdLines, 0, Nothing)
                If Not gLoadPreferredModel Then
                    Cmdstr = aModName & " model set defined - but check warning messages."
                    MsgBox(Cmdstr, MsgBoxStyle.Exclamation, "Multiflash")
                End If
            Else
                DispOut("Model set: " & aModName, 1, "Missing")
                If Not gLoadPreferredModel Then
                    Cmdstr = aModName & " model set successfully defined."
                    MsgBox(Cmdstr, MsgBoxStyle.Information, "Multiflash")
                End If
            End If
        End If

    End Sub
End Class
