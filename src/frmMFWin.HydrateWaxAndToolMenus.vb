' Runs the main form's Calculate and Tools menu commands: hydrate dissociation and wax appearance
' searches, matching, PVT Lab input, blending, BIP display and other tool dialogs. The calculation
' handlers first pass CheckComps and CheckPDs, then call MFGetPDsEx so the shared arrays gNPD,
' gPDName, gPDPhaseType, gPDHydType and gPDDefinition describe the current phases. They then send
' text commands through MFCmdIn and show or parse what GetNewMFOutput returns. WaxPCurveOut turns
' that output into the global plotting arrays. WndProc sets the IsMFClosing flag, and the two
' error handlers pass every exception they receive to exceptionHandler.
Option Strict Off
Option Explicit On

Imports BRADERIOCom
Imports RescueDump
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmMFWin
    Inherits System.Windows.Forms.Form
#Region "Form Declarations"
#End Region
#Region "Form Events"
    ''' <summary>
    ''' Menu index 0 finds the dissociation temperature at the entered pressure with PFRACF; any
    ''' other index finds the pressure at the entered temperature with TFRACF. With a single hydrate
    ''' PD one command is run. With several, all hydrate PDs are erased, each type is then restored
    ''' and solved on its own, and the highest temperature or lowest pressure wins. Every definition
    ''' is restored at the end.
    ''' </summary>
    Public Sub mnuCalcHydItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalcHydItem.Click
        '-----------------------------------------------------------
        'DESCRIPTION:
        'Controls the process of finding the point of hydrate
        'dissociation, given the temperature or pressure

        'ARGUMENTS:
        'none

        'RETURNS
        'Nothing
        '----------------------------------------------------------

        Dim ct As Integer

        Dim cmd, pdcmd, Msg1 As String
        Dim ierror, i As Integer
        Dim ic, cteq, np(20), indx As Integer
        Dim itmp, iwater As Integer
        Dim HydName As String
        Dim NErrMessages As Integer
        Dim ErrNos(), ErrMessages() As String
        Dim Pres As Boolean
        Dim indx1, indx2 As Integer
        Dim OK As Boolean
        Dim PhaseTypeAny As Boolean
        Dim tstr As String
        ' Slots 1 to 3 follow the OutTypes order II, I, H and hold the PD index of that hydrate
        ' type. 0 means no PD of that type exists. Slot 0 is never used.
        Dim Hydrates(3) As Integer
        Dim HydIsOK() As Boolean
        Dim WaterAmount, PresHyd As Double
        Dim CurrentT() As String
        Dim OutTypes() As String
        Dim ix As Integer
        Dim tmax, tmin As Double
        Dim mnuIndex As Short

        ReDim HydIsOK(3)
        ReDim CurrentT(3)
        ReDim OutTypes(3)
        ReDim ErrNos(2)
        ReDim ErrMessages(2)

        ' GetIndex gives the position of the clicked item in the menu control array, so one
        ' handler serves both menu entries.
        mnuIndex = mnuCalcHydItem.GetIndex(eventSender)

        'Check that components have been input
        Call CheckComps(OK, 1)
        ' CalcHydOut is the empty label at the end of the handler. Jumping there skips every later
        ' step, including the cursor changes.
        If Not OK Then GoTo CalcHydOut

        'Check that PDs have been defined
        Call CheckPDs(OK, 1)
        If Not OK Then GoTo CalcHydOut

        'Check that hydrate phase has been defined
        For ct = 1 To 3
            ' Clearing to 0 matters because the trial loop skips a type whose slot is 0 ("If ic").
            Hydrates(ct) = 0
        Next
        OutTypes(1) = "II"
        OutTypes(2) = "I"
        OutTypes(3) = "H"

        'Get existing PDs
        Call MFGetPDsEx()

        'Set up pointer to hydrate PD
        cteq = 0
        ' np collects the index of every hydrate PD, with room for 20. If two PDs share a hydrate
        ' type, the later one replaces the earlier in Hydrates.
        For ic = 1 To gNPD
            If gPDPhaseType(ic) = "HYDRATE" Then
                cteq = cteq + 1
                np(cteq) = ic
                'set up pointers to possible hydrate phases
                For ct = 1 To 3
                    If gPDHydType(ic) = OutTypes(ct) Then
                        Hydrates(ct) = ic
                        Exit For
                    End If
                Next ct
            End If
        Next ic

        ' A missing hydrate PD is reported before the phase count is checked, so with no hydrate
        ' the two-phase message never appears.
        If cteq = 0 Then
            'No equilibrium found
            MsgBox("A hydrate phase has not been defined", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        ElseIf gNPD < 2 Then
            MsgBox("At least 2 phases must be available for this calculation", MsgBoxStyle.Exclamation, "Multiflash")
            GoTo CalcHydOut
        End If

        HydName = ""
        ' Looks up the component the code treats as water. iwater receives its index, which later
        ' selects its entry in CompAmount.
        OK = ComponentExists("007732-18-5", iwater, HydName)

        If Not OK Or iwater <= 0 Then
            'Must be some water in the mixture
            MsgBox("Cannot search for hydrates because water is not present", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If
        WaterAmount = MF_CDbl(CompAmount(iwater))
        ' Amounts below 1e-35 count as no water at all, so the search is refused for a mixture
        ' that holds only a trace.
        If WaterAmount < 10 ^ -35 Then
            'Must be some water in the mixture
            MsgBox("Cannot search for hydrates because water is not present", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If
        ' True only for menu index 0, the pressure-given case.
        Pres = mnuIndex = 0
        If Pres Then
            'calculate temperature at the given pressure
            If gCondValue(1) = vbNullString Then
                MsgBox("A value for the pressure must be entered.", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            End If
            cmd = "PFRACF;"
            Msg1 = "Hydrate dissociation temperature:"
        Else
            'calculate pressure at the given temperature
            If gCondValue(0) = vbNullString Then
                MsgBox("A value for the temperature must be entered.", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            End If
            cmd = "TFRACF;"
            Msg1 = "Hydrate dissociation pressure:"
        End If


        'Set the fixed phase fractions to zero
        Call SetFixedPhaseBasis(1, OK)
        ' Each of the three fixed-phase settings must succeed before any command is sent; a
        ' failure ends the handler with nothing changed on the hydrate PDs.
        If Not OK Then Exit Sub
        Call SetFPTypeOfSolution("NORMAL", OK)
        If Not OK Then Exit Sub
        Call SetFixedPhaseFraction("0.", OK, 1)
        If Not OK Then Exit Sub

        ' With exactly one hydrate PD no erase and restore is needed. That PD is fixed, the
        ' command runs, and DispOut gets "Missing" instead of captured text, as in the multisolid
        ' wax path.
        If cteq = 1 Then
            ix = np(1)
            Call SetFixedPhase(gPDName(ix), OK)
            If Not OK Then Exit Sub
            Call MFCmdIn(cmd, NErrMessages, ierror)
            Call DispOut(Msg1, 1, "Missing")
            Exit Sub
        End If

        'Clear all hydrate phase attributes
        For i = 1 To cteq

            ' Every hydrate PD is erased first so that during each trial below only the hydrate
            ' being tested is defined.
            pdcmd = "pd " & gPDName(np(i)) & " erase;"
            Call MFCmdIn(pdcmd, NErrMessages, ierror)
        Next

        ' The wait cursor is only reset at the end of the normal path, after the definitions are
        ' restored.
        Me.Cursor = Cursors.WaitCursor

        'loop through the three possible hydrate types
        tmax = -1 * 10 ^ 35
        tmin = 10 ^ 35
        indx = 0
        PhaseTypeAny = False
        For ct = 1 To 3
            HydIsOK(ct) = False
            ic = Hydrates(ct)
            ' Under Option Strict Off a nonzero index counts as True, so types without a PD are
            ' skipped.
            If ic Then
                'Unset the restriction for this hydrate
                pdcmd = gPDDefinition(ic)
                Call MFCmdIn(pdcmd, NErrMessages, ierror)

                Call SetFixedPhase(gPDName(ic), OK)

                Call MFCmdIn(cmd, NErrMessages, ierror)
                ' Zero messages means a solution. Otherwise only the first error number is
                ' checked: 16205 and 15806 still count as a result, and any other number rejects
                ' this type. If GetMFError returns no entries, the type is also kept.
                If NErrMessages <= 0 Then
                    'Solution found
                    PhaseTypeAny = True
                Else
                    Call GetMFError(2, itmp, ErrNos, ErrMessages)
                    If itmp > 0 Then
                        If CDbl(ErrNos(1)) = 16205 Or CDbl(ErrNos(1)) = 15806 Then
                            PhaseTypeAny = True
                        Else
                            PhaseTypeAny = False
                        End If
                    Else
                        PhaseTypeAny = True
                    End If
                End If

                If PhaseTypeAny Then
                    HydIsOK(ct) = True
                    ' The value is the text between the first "=" and the next CRLF, with tabs
                    ' made spaces and trimmed. For example, "T = 285.3 K" gives "285.3 K". In the
                    ' pressure-given case this is cut at the first space to "285.3 ", which is
                    ' then converted.
                    CurrentT(ct) = GetNewMFOutput(True, False)
                    'get the hydrate dissociation value
                    indx1 = InStr(CurrentT(ct), "=")
                    indx2 = InStr(indx1, CurrentT(ct), vbCrLf)
                    tstr = Mid(CurrentT(ct), indx1 + 1, indx2 - indx1 - 1)
                    tstr = Replace(tstr, vbTab, " ")
                    tstr = Trim(tstr)
                    If Pres Then
                        indx1 = InStr(tstr, " ")
                        tstr = Mid(tstr, 1, indx1)
                        PresHyd = MF_CDbl(tstr)
                        ' When the pressure is given, the type with the highest dissociation
                        ' temperature wins. Otherwise the text after a further "=" is converted,
                        ' and the type with the lowest pressure wins. indx records which type won.
                        If PresHyd > tmax Then
                            indx = ct
                            tmax = PresHyd
                        End If
                    Else
                        indx1 = InStr(tstr, "=")
                        tstr = Mid(tstr, indx1 + 1)
                        PresHyd = MF_CDbl(tstr)
                        If PresHyd < tmin Then
                            indx = ct
                            tmin = PresHyd
                        End If
                    End If
                End If

                'Reset the restriction for this hydrate
                pdcmd = "pd " & gPDName(ic) & " erase;"
                Call MFCmdIn(pdcmd, NErrMessages, ierror)
            End If
        Next

        ' indx stays 0 only when no hydrate type produced a value. CurrentT(indx) is the full
        ' output text saved for the winning type.
        If indx = 0 Then
            MsgBox("No solution found.", MsgBoxStyle.Exclamation, "Multiflash")
        Else
            Call DispOut(Msg1, 1, CurrentT(indx))
        End If

        'Reset all hydrate phase attributes
        For i = 1 To cteq

            ix = np(i)

            pdcmd = gPDDefinition(ix)
            Call MFCmdIn(pdcmd, NErrMessages, ierror)
        Next

        Me.Cursor = Cursors.Default
CalcHydOut:
    End Sub

    ''' <summary>
    ''' Menu index 0 finds the wax appearance temperature at the given pressure; index 1 opens the
    ''' wax precipitation curve form. The wax PD must be named exactly "WAX", and its phase type
    ''' must agree with whether n-paraffins are present.
    ''' </summary>
    Public Sub mnuCalcWaxItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalcWaxItem.Click
        '-----------------------------------------------------------
        'DESCRIPTION:
        'Controls the process of finding the wax appearance temperature
        'given the pressure

        'ARGUMENTS:
        'none

        'RETURNS
        'Nothing
        '-----------------------------------------------------------

        Dim ct, indx As Integer
        Dim OpChoice As Short
        Dim nparaffins As Boolean
        Dim wax_type As Integer
        Dim indx1 As Integer
        Dim liquid_type As Integer
        Dim OK As Boolean
        Dim cmd As String
        Dim NErrMessages, ierror As Integer

        Call CheckComps(OK, 1)
        If Not OK Then GoTo CalcWaxOut

        'Check that PDs have been defined
        Call CheckPDs(OK, 1)
        If Not OK Then GoTo CalcWaxOut

        'Get a list of phases
        Call MFGetPDsEx()

        'Check whether n-paraffins are present
        Call CheckCompType("N-paraffin", nparaffins)

        '0 = no wax, 1 = solid solution (coutinho wax model); 2 = multisolid
        indx = 0
        wax_type = 0
        liquid_type = 0
        ' If more than one PD qualifies, the last one found sets wax_type, indx and liquid_type. A
        ' liquid PD needs "LIQUID" somewhere in its name and the phase type LIQUID.
        For ct = 1 To gNPD
            If gPDName(ct) = "WAX" Then
                If gPDPhaseType(ct) = "SOLIDSOLUTION" Then
                    wax_type = 1
                    indx = ct
                ElseIf gPDPhaseType(ct) = "MULTISOLID" Then
                    wax_type = 2
                    indx = ct
                End If
            Else
                indx1 = InStr(gPDName(ct), "LIQUID")
                If indx1 > 0 And gPDPhaseType(ct) = "LIQUID" Then liquid_type = ct
            End If
        Next

        ' The checks run in this order: wax defined, at least two phases, a liquid present, then
        ' model consistency. Multisolid is refused when n-paraffins exist, and solid solution is
        ' refused when they don't.
        If indx = 0 Then
            MsgBox("A wax phase has not been defined", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        ElseIf gNPD < 2 Then
            MsgBox("At least 2 phases must be available for this calculation", MsgBoxStyle.Exclamation, "Multiflash")
            GoTo CalcWaxOut
        ElseIf liquid_type = 0 Then
            MsgBox("Liquid phase must be present for this calculation.", MsgBoxStyle.Exclamation, "Multiflash")
            GoTo CalcWaxOut
        ElseIf nparaffins And wax_type = 2 Then
            MsgBox("n-Paraffins are present in the mixture. " & vbCrLf & "The Coutinho Wax model should be used.", MsgBoxStyle.Exclamation, "Multiflash")
            GoTo CalcWaxOut
        ElseIf (Not nparaffins) And wax_type = 1 Then
            MsgBox("To use the Coutinho Wax model, some n-paraffin" & vbCrLf & "components must be present in the mixture.", MsgBoxStyle.Exclamation, "Multiflash")
            GoTo CalcWaxOut
        End If

        OpChoice = mnuCalcWaxItem.GetIndex(eventSender)
        If OpChoice = 0 Then
            'Calculate the wax appearance temperature given the pressure
            If wax_type = 2 Then
                ' For multisolid wax, the WAX phase is fixed at zero fraction and PFRACF solves
                ' for temperature at the entered pressure. The result is shown through DispOut.
                cmd = "WAX"
                Call SetFixedPhase(cmd, OK)
                If Not OK Then Exit Sub

                'Set the fixed phase fractions to zero
                Call SetFixedPhaseBasis(1, OK)
                If Not OK Then Exit Sub
                Call SetFPTypeOfSolution("NORMAL", OK)
                If Not OK Then Exit Sub
                Call SetFixedPhaseFraction("0.", OK, 1)
                If Not OK Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                cmd = "PFRACF;"
                Call MFCmdIn(cmd, NErrMessages, ierror)
                Me.Cursor = Cursors.Default
                Call DispOut("Wax Appearance Temperature:", 1, "Missing")
            ElseIf wax_type = 1 Then
                ' The solid-solution case is handed to frmWaxATemp, which is shown with Me as
                ' owner and then activated.
                VB6.ShowForm(frmWaxATemp, 0, Me)
                frmWaxATemp.Activate()
            End If
        ElseIf OpChoice = 1 Then
            ' ButtonPressed is a shared flag set to 6 before the precipitation curve form opens.
            ButtonPressed = 6
            VB6.ShowForm(frmWaxPrecipitationCurve, 0, Me)
        End If

CalcWaxOut:
    End Sub

    ''' <summary>
    ''' Parses the latest output. It reads the pressure value and unit after the "Pressure:" label,
    ''' then each line after the "Wax mass percent" header. Each data line adds one point to
    ''' grWaxPCurveXaxisData and grWaxPCurveYaxisData, and ctr_waxpoints holds the count.
    ''' </summary>
    Private Sub WaxPCurveOut()
        '------------------------------------------------------------------------
        ' Purpose: Loops through the calculated results looking for the _
        '          values for pressure, temperature, wax mass percent _
        '          and store them in arrays for plotting and reporting.
        ' Calls:
        '   GetNewMFOutput
        '------------------------------------------------------------------------
        Dim KeywordIndex, oldText, LastPos, KeywordPos As Integer
        Dim Temperature, Pressure As String
        Dim StringValue As String
        Dim Results As String
        Dim stop_indx As String

        ctr_waxpoints = 0
        grPressValPlot = ""
        grPressUnitPlot = ""
        Results = GetNewMFOutput(True, True)
        ' The text is cut at the first null character. Without one, trailing spaces are dropped,
        ' because Left keeps Len(RTrim) characters.
        oldText = InStr(Results, vbNullChar)
        If oldText = 0 Then oldText = Len(RTrim(Results)) + 1
        Results = Microsoft.VisualBasic.Left(Results, oldText - 1)

        ' The label must match with its five spaces. The value runs from the end of the label to
        ' the next space, and the unit from after that space to the next CRLF.
        KeywordIndex = InStr(Results, "Pressure:     ")
        If KeywordIndex > 0 Then
            KeywordPos = InStr(KeywordIndex + Len("Pressure:     "), Results, " ")
            grPressValPlot = Trim(Mid(Results, _
                                KeywordIndex + Len("Pressure:     "), _
                                KeywordPos - KeywordIndex - Len("Pressure:     ")))
            KeywordIndex = InStr(KeywordPos + 1, Results, vbCrLf)
            grPressUnitPlot = Trim(Mid(Results, (KeywordPos + 1), _
                                KeywordIndex - KeywordPos - 1))

        End If

        KeywordIndex = InStr(Results, "Wax mass percent")
        ' Skips the header and the two characters after it, taken as its CRLF, so the loop starts
        ' on the first data row.
        Results = Mid(Results, KeywordIndex + Len("Wax mass percent") + 2)
        Temperature = ""
        Pressure = ""

        Do While Len(Results) > 0
            LastPos = InStr(Results, vbCrLf)
            ' A last row with no CRLF after it is not parsed.
            If LastPos = 0 Then Exit Do
            StringValue = Trim(Microsoft.VisualBasic.Left(Results, LastPos - 1))

            ' Tokens are split on spaces, and each token followed by a space overwrites
            ' Temperature. Temperature ends as the next-to-last column and Pressure as the last.
            ' For example, "300.0 1.5 2.1" gives "1.5" and "2.1".
            Do While Len(StringValue) > 0
                stop_indx = InStr(StringValue, " ")
                If stop_indx > 0 Then
                    Temperature = Trim(Microsoft.VisualBasic.Left(StringValue, stop_indx - 1))
                Else
                    Pressure = StringValue
                    Exit Do
                End If
                StringValue = Trim(Microsoft.VisualBasic.Right(StringValue, Len(StringValue) - stop_indx))
            Loop

            ' Only rows whose two picked values are both numeric are kept. The arrays grow with
            ' ReDim Preserve and are filled from index 1, so index 0 stays unused.
            If IsNumeric(MF_CStr(Temperature)) And IsNumeric(MF_CStr(Pressure)) Then
                ctr_waxpoints = ctr_waxpoints + 1
                ReDim Preserve grWaxPCurveYaxisData(ctr_waxpoints)
                ReDim Preserve grWaxPCurveXaxisData(ctr_waxpoints)
                grWaxPCurveXaxisData(ctr_waxpoints) = MF_CDbl(Temperature)
                grWaxPCurveYaxisData(ctr_waxpoints) = MF_CDbl(Pressure)
            End If

            ' Drops the parsed row and its two-character CRLF.
            Results = Microsoft.VisualBasic.Right(Results, Len(Results) - LastPos - 1)
        Loop

    End Sub


    Private Sub mnuToolsInhibitorCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuToolsInhibitorCalc.Click
        ' Opened modally, so the handler waits until the dialog closes.
        frmInhibitorCalc.ShowDialog()
    End Sub

    Private Sub mnuTableOLGA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTableOLGA.Click
    End Sub


    Private Sub mnuCalcTolerance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalcTolerance.Click
        ' The form is shown with Me as owner, then its FormActivate_Routine is called directly.
        VB6.ShowForm(frmTolCalc, 0, Me)
        frmTolCalc.FormActivate_Routine()
    End Sub

    Private Sub mnuTableProsper_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTableProsper.Click
    End Sub


    Private Sub mnuBlendFluids_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBlendFluids.Click
        ' If IsFPSFormDisposed was set while the dialog was open, the flag is cleared and the
        ' dialog is shown once more.
        frmBlendFluids.ShowDialog()
        If IsFPSFormDisposed Then
            IsFPSFormDisposed = False
            frmBlendFluids.ShowDialog()
        End If

    End Sub

    Private Sub mnuToolsShowBIPs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsShowBIPs.Click
        Dim OK As Boolean
        Dim Msg As String

        ' CheckCond must pass first. MFGetBIPsets refreshes NBIPsets, which decides between the
        ' message and the dialog.
        Call CheckCond(OK)
        If Not OK Then
            Exit Sub
        End If

        Call MFGetBIPsets()

        If NBIPsets = 0 Then
            Msg = "There are currently no BIP datasets to display."
            MsgBox(Msg, MsgBoxStyle.Exclamation, "Multiflash")
        Else
            frmBIPData.ShowDialog()
        End If
    End Sub

    Private Sub mnuToolsMatchingItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuToolsMatchingItem.Click
        '-----------------------------------------------------------
        'DESCRIPTION:
        'Control the matching again other data in Multiflash

        'ARGUMENTS:
        'none

        'RETURNS
        'Nothing
        '----------------------------------------------------------
        Dim mnuIndex As Short = mnuToolsMatchingItem.GetIndex(eventSender)
        ' Menu indexes 0 to 6 pick dew, bubble, asphaltene, wax, other, viscosity and
        ' density-volume matching.
        Dim frmMToIHandle As System.Windows.Forms.Form = Nothing '                 Matching then Form Handle

        'Store the handle to the required form in a generic form variable
        If mnuIndex = 0 Then
            frmMToIHandle = frmMatchDew
        ElseIf mnuIndex = 1 Then
            frmMToIHandle = frmMatchBubble
        ElseIf mnuIndex = 2 Then
            frmMToIHandle = frmMatchAsphaltene
        ElseIf mnuIndex = 3 Then
            frmMToIHandle = frmMatchWax
        ElseIf mnuIndex = 4 Then
            frmMToIHandle = frmMatchOther
        ElseIf mnuIndex = 5 Then
            frmMToIHandle = frmMatchViscosity
        ElseIf mnuIndex = 6 Then
            frmMToIHandle = frmMatchDensityVolume
        End If
        frmMToIHandle.ShowDialog()

        If IsFPSFormDisposed Then
            IsFPSFormDisposed = False
            ' Forms are compared by Name. Only wax and density-volume matching are shown again
            ' when IsFPSFormDisposed is set, and the flag is cleared first.
            Select Case frmMToIHandle.Name
                Case frmMatchWax.Name
                    frmMatchWax.ShowDialog()
                Case frmMatchDensityVolume.Name
                    frmMatchDensityVolume.ShowDialog()
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Copies the control's text, read late-bound through Object, into gCondValue(Index), then lets
    ''' EnterCond validate it and set gCondValid(Index). A valid value is echoed into
    ''' txtCondIn(Index). An invalid one returns focus to the control and makes the function return
    ''' False.
    ''' </summary>
    Function SetConditions(ByRef Conditions As Object, ByRef Index As Short) As Boolean
        SetConditions = True

        gCondValue(Index) = Conditions.Text

        Call EnterCond(gCondName(Index), gCondValue(Index), gCondValid(Index))

        If gCondValid(Index) Then
            Me.txtCondIn(Index).Text = Conditions.Text
        Else
            Conditions.Focus()
            MsgBox("Re-enter " & gCondName(Index), MsgBoxStyle.Exclamation, "Error")
            SetConditions = False
        End If

    End Function
    '
    '
    Private Sub mnuCalcPhaseEnvelope_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCalcPhaseEnvelope.Click
        ' Despite its name, ierror holds the OK result of each check, so False ends the handler.
        ' CheckPDs is called here with 2, where the other handlers pass 1.
        Dim ierror As Boolean
        Call CheckComps(ierror, 1)

        If Not ierror Then
            Exit Sub
        End If

        Call CheckPDs(ierror, 2)
        If Not ierror Then
            Exit Sub
        End If

        VB6.ShowForm(frmPhaseEnvelope, 0, Me)
    End Sub
    '
    Private Sub mnuTablePipesim_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTablePipesim.Click
    End Sub


    Private Sub mnuDelump_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelump.Click
        Dim OK As Boolean

        Call CheckComps(OK, 1)
        If Not OK Then Exit Sub
        ' The form is disposed only when the dialog returns OK; any other result leaves the
        ' instance in place.
        If frmDelump.ShowDialog(Me) = DialogResult.OK Then frmDelump.Dispose()
    End Sub

    Private Sub mnuSelectPVTLab_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectPVTLAB.Click
        Dim OK, PVTLabBO1 As Boolean
        Dim lab_no, n_par As Integer
        Dim msg As String

        ' CheckCond must pass. GetPVTAnalysisInfo1 then returns the lab number, the n-paraffin
        ' count and a blackoil flag for the current characterisation.
        Call CheckCond(OK)
        If Not OK Then Exit Sub

        'Check what sort of characterisation is present
        Call PVTLab.GetPVTAnalysisInfo1(lab_no, n_par, PVTLabBO1)
        ' An existing n-paraffin analysis needs a Yes before the plain PVT Lab form opens; No
        ' leaves without showing it.
        If n_par > 0 Then
            msg = "The current characterisation includes n-paraffin analysis." & vbCrLf
            msg = msg & "Are you sure you want to use PVT Lab Input without n-paraffins." & vbCrLf

            If MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Multiflash") = MsgBoxResult.No Then Exit Sub
        End If

        ' now just modal 
        frmPVTLabFluidAnalysis.ShowDialog() ' Mod 3.42.2 removed Me. as causes grayed window
    End Sub

    Sub mnuSelectPVTLabNParaffin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectPVTLABNParaffin.Click
        Dim OK, PVTLabBO1 As Boolean
        Dim lab_no, n_par As Integer
        Dim msg As String

        Call CheckCond(OK)
        If Not OK Then Exit Sub

        Call PVTLab.GetPVTAnalysisInfo1(lab_no, n_par, PVTLabBO1)
        ' A characterisation with a lab number but no n-paraffins asks for confirmation. Only when
        ' that doesn't apply does a blackoil characterisation refuse the n-paraffin form outright.
        If n_par = 0 And lab_no > 0 Then
            msg = "The current characterisation doesn't have n-paraffin analysis." & vbCrLf
            msg = msg & "Are you sure you want to use the PVT Lab Input with n-paraffins?" & vbCrLf

            If MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Multiflash") = MsgBoxResult.No Then Exit Sub
        ElseIf PVTLabBO1 Then
            msg = "The current characterisation includes blackoil analysis." & vbCrLf
            msg = msg & "You should use the PVT Lab Input. "
            MsgBox(msg, MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If

        ' Modal - PVTLabFluidAnalysisNPar form
        frmPVTLabFluidAnalysisNPar.ShowDialog()

    End Sub

    'NB : Because we have set ByPassFPS_Form_Input flag User can choose any of the Concatenated flow
    'so we need to verify that we have disposed all dialog which are hidden.
    Private Sub DisposeLoadedForms()
        ' Disposes each dialog variable that is not Nothing. The phase envelope graph is only
        ' hidden, and only when it is visible.
        If Not frmFreezeOut Is Nothing Then
            frmFreezeOut.Dispose()
        End If
        If Not frmSelectComp Is Nothing Then
            frmSelectComp.Dispose()
        End If
        If Not frmPFInput Is Nothing Then
            frmPFInput.Dispose()
        End If
        If Not frmInhibitorCalc Is Nothing Then
            frmInhibitorCalc.Dispose()
        End If
        If Not frmBlendFluids Is Nothing Then
            frmBlendFluids.Dispose()
        End If
        If Not frmPhaseEnvelope Is Nothing Then
            frmPhaseEnvelope.Dispose()
        End If
        If frmPhEnvGraph.Visible = True Then
            HideForm(frmPhEnvGraph)
        End If
        If Not frmMatchBubble Is Nothing Then
            frmMatchBubble.Dispose()
        End If
        If Not frmMatchDew Is Nothing Then
            frmMatchDew.Dispose()
        End If
        If Not frmMatchDensityVolume Is Nothing Then
            frmMatchDensityVolume.Dispose()
        End If
        If Not frmMatchViscosity Is Nothing Then ' Mod 3.46.5 Python Matching 
            frmMatchViscosity.Dispose()
        End If
        If Not frmMatchWax Is Nothing Then
            frmMatchWax.Dispose()
        End If
        If Not frmMatchOther Is Nothing Then
            frmMatchOther.Dispose()
        End If
        If Not frmOLGA Is Nothing Then
            frmOLGA.Dispose()
        End If
        If Not frmPipesim Is Nothing Then
            frmPipesim.Dispose()
        End If
        If Not frmProsper Is Nothing Then
            frmProsper.Dispose()
        End If
        If Not frmPVTLabFluidAnalysisNPar Is Nothing Then
            frmPVTLabFluidAnalysisNPar.Dispose()
        End If
        If Not frmPVTLabFluidAnalysis Is Nothing Then
            frmPVTLabFluidAnalysis.Dispose()
        End If

        If Not frmDelump Is Nothing Then
            frmDelump.Dispose()
        End If

        If Not frmWaxPrecipitationCurve Is Nothing Then   ' mod 3.42.2 
            frmWaxPrecipitationCurve.Dispose() ' Mod 3.42.1
        End If

        If Not frmAsphaltenePrecipitationCurve Is Nothing Then  ' MOD 3.42.5 
            frmAsphaltenePrecipitationCurve.Dispose()
        End If

        If Not frmLiqdropoutCurve Is Nothing Then    'MOD 3.47.11
            frmLiqdropoutCurve.Dispose()
        End If

    End Sub
    Protected Overrides Sub WndProc(ByRef MsgVal As Message)
        ' &H112 is WM_SYSCOMMAND. The flag records a close request from the system menu or the
        ' close box, and &H10 (WM_CLOSE) one from the program's own Close. The message is still
        ' passed on, so the close goes ahead.
        If MsgVal.Msg = &H10 Then IsMFClosing = True
        If MsgVal.Msg = &H112 Then  'Windows Message (Form is about to close)
            'Trap the close of the spread child form
            If (MsgVal.WParam.ToInt32() And &HFFF0) = SC_CLOSE Then  'SC_CLOSE
                IsMFClosing = True 'Set spread close flag
            End If
        End If
        MyBase.WndProc(MsgVal)
    End Sub


    ''' <summary>
    ''' The signature matches an AppDomain.UnhandledException handler. ExceptionObject is cast to
    ''' Exception, then passed on.
    ''' </summary>
    Private Sub GLOBALERRORHANDLER(ByVal sender As Object, ByVal args As System.UnhandledExceptionEventArgs)
        Dim ex As Exception = CType(args.ExceptionObject, Exception)
        exceptionHandler(ex)

    End Sub
    ''' <summary>
    ''' The signature matches an Application.ThreadException handler. The exception is passed to the
    ''' same exceptionHandler.
    ''' </summary>
    Private Sub THREADERRORHANDLER(ByVal sender As Object, ByVal args As System.Threading.ThreadExceptionEventArgs)
        Dim ex As Exception = args.Exception
        exceptionHandler(ex)
    End Sub
#End Region


End Class
