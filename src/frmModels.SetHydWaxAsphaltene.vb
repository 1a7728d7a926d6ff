' Ticks the phase checkboxes for the hydrate, wax and asphaltene models so they match the phases
' held in the global arrays gPDName, gPDPhaseType, gPDKeyComp and gPDHydType, which run from 1 to
' gNPD. Transport property models are set first. A first pass matches phases by name and ticks
' their boxes directly. A second pass runs only when some names went unmatched, and fills in the
' rest from phase type, key component and hydrate type. Boxes 0 to 9 stand for gas, two liquids,
' water, three hydrates, ice, wax and asphaltene, and this code only ever checks boxes, never
' clears them.
Partial Friend Class frmModels
    Inherits System.Windows.Forms.Form

#Region "Model Selection Routines - phases"
    Private Sub SetHydWaxAsphaltene()

        Dim j As Integer

        SetTransportPropertyModels()

        'Set the default floating model
        Dim numFound As Integer = 0
        Dim numFloat As Integer = 0
        Dim numHyd As Integer = 0
        ' With gNPD of 0 this loop does nothing, and since numFound then equals gNPD, the fallback
        ' below is skipped as well.
        For j = 1 To gNPD

            Select Case gPDName(j)

                Case "GAS"
                    numFound = numFound + 1
                    cbxPhases_HydWaxAsphaltene(0).CheckState = CheckState.Checked

                Case "LIQUID1"
                    numFound = numFound + 1
                    ' numFloat counts liquids matched by name and numHyd counts hydrates matched
                    ' by name; both decide how the fallback assigns liquid and hydrate boxes.
                    numFloat = numFloat + 1
                    cbxPhases_HydWaxAsphaltene(1).CheckState = CheckState.Checked

                Case "LIQUID2"
                    numFound = numFound + 1
                    numFloat = numFloat + 1
                    cbxPhases_HydWaxAsphaltene(2).CheckState = CheckState.Checked

                Case "WATER"
                    numFound = numFound + 1
                    cbxPhases_HydWaxAsphaltene(3).CheckState = CheckState.Checked

                Case "HYDRATE1"
                    numFound = numFound + 1
                    numHyd = numHyd + 1
                    cbxPhases_HydWaxAsphaltene(4).CheckState = CheckState.Checked

                Case "HYDRATE2"
                    numFound = numFound + 1
                    numHyd = numHyd + 1
                    cbxPhases_HydWaxAsphaltene(5).CheckState = CheckState.Checked

                Case "HYDRATEH"
                    numFound = numFound + 1
                    numHyd = numHyd + 1
                    cbxPhases_HydWaxAsphaltene(6).CheckState = CheckState.Checked

                Case "ICE"
                    numFound = numFound + 1
                    cbxPhases_HydWaxAsphaltene(7).CheckState = CheckState.Checked

                Case "WAX"
                    numFound = numFound + 1
                    cbxPhases_HydWaxAsphaltene(8).CheckState = CheckState.Checked

                Case "ASPHALTENE"
                    numFound = numFound + 1
                    cbxPhases_HydWaxAsphaltene(9).CheckState = CheckState.Checked

            End Select
        Next

        ' Example: gNPD = 4 with names GAS, WATER, OIL and XYZ gives numFound = 2, so every phase
        ' is read again by type.
        If numFound < gNPD Then
            Dim numFloatOld, numFloatNew As Integer
            Dim numHydOld, numHydNew As Integer

            numFloatOld = 0
            numHydOld = 0
            For j = 1 To gNPD

                Select Case gPDPhaseType(j)

                    Case "GAS"
                        cbxPhases_HydWaxAsphaltene(0).CheckState = CheckState.Checked

                    Case "CONDENSED"
                        cbxPhases_HydWaxAsphaltene(7).CheckState = CheckState.Checked

                    Case "SOLIDSOLUTION"
                        cbxPhases_HydWaxAsphaltene(8).CheckState = CheckState.Checked

                    Case "LIQUID"
                        ' The code string is treated exactly like "WATER".
                        If gPDKeyComp(j) = "WATER" Or gPDKeyComp(j) = "007732-18-5" Then
                            cbxPhases_HydWaxAsphaltene(3).CheckState = CheckState.Checked

                        ElseIf gPDKeyComp(j) = "ASPHALTENE" Then
                            cbxPhases_HydWaxAsphaltene(9).CheckState = CheckState.Checked

                        Else
                            ' Other liquids are only counted here, and their boxes are chosen
                            ' after this loop.
                            numFloatOld = numFloatOld + 1
                        End If

                    Case "HYDRATE"
                        numHydOld = numHydOld + 1

                End Select
            Next j

            'The diference between old and new is floating models
            numFloatNew = 0
            ' With no liquids matched by name, the first typed liquid ticks box 1, the second
            ' ticks box 2, and any further ones tick both again.
            If numFloat = 0 Then
                'Check the number of liquids with contributions (excluding water and asphaltene)
                For j = 1 To gNPD
                    If gPDPhaseType(j) = "LIQUID" AndAlso (gPDKeyComp(j) <> "WATER" And gPDKeyComp(j) <> "007732-18-5" And gPDKeyComp(j) <> "ASPHALTENE") Then
                        'Covered liquids
                        numFloatNew = numFloatNew + 1
                        If numFloatNew = 1 Then
                            cbxPhases_HydWaxAsphaltene(1).CheckState = CheckState.Checked
                        ElseIf numFloatNew = 2 Then
                            cbxPhases_HydWaxAsphaltene(2).CheckState = CheckState.Checked
                        Else
                            cbxPhases_HydWaxAsphaltene(1).CheckState = CheckState.Checked
                            cbxPhases_HydWaxAsphaltene(2).CheckState = CheckState.Checked
                        End If
                    End If
                Next j
            ElseIf numFloatOld > numFloat And numFloat = 1 Then
                ' Reached when exactly one liquid was matched by name but more are typed as
                ' liquid. Each typed liquid takes the first of boxes 1 and 2 that is still
                ' unchecked, so at most both end up ticked. CBool treats any state other than
                ' Unchecked as true.
                For j = 1 To gNPD
                    If gPDPhaseType(j) = "LIQUID" AndAlso (gPDKeyComp(j) <> "WATER" And gPDKeyComp(j) <> "007732-18-5" And gPDKeyComp(j) <> "ASPHALTENE") Then
                        'Covered liquids
                        If Not CBool(cbxPhases_HydWaxAsphaltene(1).CheckState) Then
                            cbxPhases_HydWaxAsphaltene(1).CheckState = CheckState.Checked
                        ElseIf Not CBool(cbxPhases_HydWaxAsphaltene(2).CheckState) Then
                            cbxPhases_HydWaxAsphaltene(2).CheckState = CheckState.Checked
                        End If
                    End If
                Next j
            End If

            'For hydrates - so either or 
            'Get the number of hydrates selected
            numHydNew = 0
            ' Runs only when more hydrates are typed than were matched by name.
            If numHydOld > numHyd Then
                For j = 1 To gNPD
                    If gPDPhaseType(j) = "HYDRATE" Then
                        numHydNew = numHydNew + 1
                        Select Case gPDHydType(j)

                            Case "I"
                                cbxPhases_HydWaxAsphaltene(4).CheckState = CheckState.Checked

                            Case "II"
                                cbxPhases_HydWaxAsphaltene(5).CheckState = CheckState.Checked

                            Case "H"
                                cbxPhases_HydWaxAsphaltene(6).CheckState = CheckState.Checked

                            Case Else
                                ' Unknown types fall back on position: the first, second and third
                                ' hydrate take boxes 4, 5 and 6, and a fourth or later ticks
                                ' nothing.
                                If numHydNew = 1 Then
                                    cbxPhases_HydWaxAsphaltene(4).CheckState = CheckState.Checked
                                ElseIf numHydNew = 2 Then
                                    cbxPhases_HydWaxAsphaltene(5).CheckState = CheckState.Checked
                                ElseIf numHydNew = 3 Then
                                    cbxPhases_HydWaxAsphaltene(6).CheckState = CheckState.Checked
                                End If

                        End Select
                    End If
                Next j
            End If
        End If

    End Sub

#End Region
End Class
