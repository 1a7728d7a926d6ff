' Collects the phase-envelope settings, checks that the mixture suits the chosen fixed phase, and
' turns the inputs into text commands sent through MFCmdIn before opening the graph form. The
' constructor runs FormLoad_Routine, which sets defaults and the six fixed axis quantities. Load,
' Units and plotting then run FormActivate_Routine, which rebuilds the phase-dependent axis
' entries and converts the shown values into the current units. The two routines share form-level
' state (the mTxt* bounds, mFixedPhaseName, mFPFFBasis and the mFormActivateExec guard). Closing
' the form is routed through cmdClose_Click unless ClearOptionSelected is set.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmPhaseEnvelope
    Inherits System.Windows.Forms.Form


    Private Sub cmdPlot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPlot.Click

        Dim t2 As String = ""
        Dim d As Double
        Dim n As Integer
        Dim cmd As String
        Dim ncalls As Integer
        Dim WaterPresent As Boolean
        Dim qNP As Boolean
        Dim qA As Boolean
        Dim id As String
        Dim iFP As Integer
        Dim temp As String
        Dim it As Integer, ise As Integer

        ' jFROM + 1 makes the test below require gNPD >= 2, so at least two phase descriptors must
        ' exist.
        Const jFROM As Integer = 1

        id = ""

        If gNPD < jFROM + 1 Then
            MsgBox("At least 2 phases must be available for this calculation", MsgBoxStyle.Exclamation, "Multiflash")
            Return
        End If
        ' A maximum-point count below 1 is replaced by 100 before it is used in the command.
        If NUpDnMaxPoints.Value < 1 Then
            NUpDnMaxPoints.Value = 100
        End If

        ' Each bound is handled the same way. A blank box becomes "*", which the command receives
        ' in place of a number. Otherwise the text is parsed with MF_CDbl and rewritten with Str,
        ' so "12.50" becomes " 12.5" with a leading space and a period decimal.
        mTxtPminC = Trim(txtPminC.Text)
        If Len(mTxtPminC) = 0 Then
            mTxtPminC = "*"
        Else
            d = MF_CDbl(mTxtPminC)
            mTxtPminC = Str(d)
        End If
        mTxtPmaxC = Trim(txtPmaxC.Text)
        If Len(mTxtPmaxC) = 0 Then
            mTxtPmaxC = "*"
        Else
            d = MF_CDbl(mTxtPmaxC)
            mTxtPmaxC = Str(d)
        End If
        mTxtTminC = Trim(txtTminC.Text)
        If Len(mTxtTminC) = 0 Then
            mTxtTminC = "*"
        Else
            d = MF_CDbl(mTxtTminC)
            mTxtTminC = Str(d)
        End If
        mTxtTmaxC = Trim(txtTmaxC.Text)
        If Len(mTxtTmaxC) = 0 Then
            mTxtTmaxC = "*"
        Else
            d = MF_CDbl(mTxtTmaxC)
            mTxtTmaxC = Str(d)
        End If


        ' With 100 points, Tmax 400 and the other bounds blank, this gives "set phenv maxpoints
        ' 100 tmax  400 tmin * pmax * pmin *;". The doubled space comes from Str.
        cmd = "set phenv maxpoints " + NUpDnMaxPoints.Value.ToString + " tmax " + mTxtTmaxC + " tmin " + mTxtTminC + " pmax " + mTxtPmaxC + " pmin " + mTxtPminC + ";"

        Dim nocount As Integer

        MFCmdIn(cmd, ncalls, nocount)

        ' A nonzero ncalls is treated as a failed command. The newest output is shown and nothing
        ' else is sent.
        If ncalls <> 0 Then
            MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, "Multiflash")
            Return
        End If

        mFixedPhaseName = cboPhases.Text
        If mFixedPhaseName = "WAX" Then
            MFGetPDsEx()
            ' check that some n-paraffin components exist
            Call CheckCompType("N-paraffin", qNP)
            ise = 0
            iFP = 0
            ' Every phase descriptor is scanned, and each match overwrites ise and iFP, so the
            ' last SOLIDSOLUTION or MULTISOLID phase decides. ise 1 means SOLIDSOLUTION and ise 2
            ' means MULTISOLID.
            For it = 1 To gNPD
                If gPDPhaseType(it) = "SOLIDSOLUTION" Then
                    ise = 1
                    iFP = it
                ElseIf gPDPhaseType(it) = "MULTISOLID" Then
                    ise = 2
                    iFP = it
                End If
            Next it
            If iFP = 0 Then
                MsgBox("A wax phase has not been defined", MsgBoxStyle.Exclamation, "Multiflash")
                Return
            End If
            ' Only two combinations are refused: n-paraffins with a MULTISOLID phase, or no
            ' n-paraffins with a SOLIDSOLUTION phase.
            If qNP And (ise = 2) Then
                MsgBox("n-Paraffins are present in the mixture. " & vbCrLf & "The Coutinho Wax model should be used.", MsgBoxStyle.Exclamation, "Multiflash")
                Return
            ElseIf Not qNP And (ise = 1) Then
                MsgBox("To use the Coutinho Wax model, some n-paraffin" & vbCrLf & "components must be present in the mixture.", MsgBoxStyle.Exclamation, "Multiflash")
                Return
            End If
        ElseIf mFixedPhaseName = "ASPHALTENE" Then
            ' The second component type is tried only when the first finds nothing.
            Call CheckCompType("Asphaltene", qA)
            If Not qA Then
                Call CheckCompType("Asphaltene(non-normal)", qA)
            End If
            If Not qA Then
                MsgBox("To use the Asphaltene model" & vbCrLf & " some asphaltene components must" & vbCrLf & "be present in the mixture.", MsgBoxStyle.Exclamation, "Multiflash")
                Return
            End If
        ElseIf VB.Left(mFixedPhaseName, 7) = "HYDRATE" Then
            ' Water must be found with a positive index and an amount of at least 1e-35, otherwise
            ' the hydrate search is refused.
            WaterPresent = ComponentExists("007732-18-5", n, id)
            If Not WaterPresent Or (n <= 0) Then
                MsgBox("Cannot search for hydrates because water is not present", MsgBoxStyle.Exclamation, "Multiflash")
                Return
            Else
                d = MF_CDbl(CompAmount(n))
                If d < 1.0E-35 Then
                    MsgBox("Cannot search for hydrates because water is not present", MsgBoxStyle.Exclamation, "Multiflash")
                    Return
                End If
            End If
        End If

        ' From here WaterPresent serves as the success flag for each setter. Each call is checked
        ' before the next one, so a failure stops the sequence.
        SetFixedPhase(mFixedPhaseName, WaterPresent)
        If Not WaterPresent Then Return
        ' The combo index is zero-based, so the basis runs 1..8, matching the eight names added in
        ' FormLoad_Routine. Basis 4 skips the solution-type setting.
        mFPFFBasis = cboBasis.SelectedIndex + 1
        SetFixedPhaseBasis(mFPFFBasis, WaterPresent)
        If Not WaterPresent Then Return
        If Not mFPFFBasis = 4 Then
            temp = optSolnType(mFPFFSolutionType).Tag
            SetFPTypeOfSolution(temp, WaterPresent)
            If Not WaterPresent Then Return
        End If
        mFixedPhaseFraction = Trim(txtFPFrac.Text)
        SetFixedPhaseFraction(mFixedPhaseFraction, WaterPresent, mFPFFBasis)
        If Not WaterPresent Then Return

        '  set and check for input pressure defaults
        If optTempPress(0).Checked And Trim(txtPressInit.Text) = vbNullString Then
            If optUpDown(0).Checked Then
                t2 = "1"
            Else
                t2 = "100"
            End If
            UnP("bar", InUnit(3), t2, 0)

            If t2 <> "*Error*" Then
                txtPressInit.Text = t2
            Else
                MsgBox("You must specify initial value for pressure", MsgBoxStyle.Exclamation, "Multiflash")
                Return
            End If
        End If

        ' Temperature mode has no default, so a blank initial temperature stops the run.
        If optTempPress(1).Checked And Trim(txtTempInit.Text) = vbNullString Then
            MsgBox("You must specify initial value for temperature", MsgBoxStyle.Exclamation, "Multiflash")
            Return
        End If

        Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' set up basic phase envelope command basis
        If mFPFFBasis <= 4 Then
            ' concentration or fraction basis
            t2 = "fracphenv "
        ElseIf mFPFFBasis = 5 Then
            ' hpflash basis
            t2 = "hphenv "
        ElseIf mFPFFBasis = 6 Then
            ' spflash basis
            t2 = "sphenv "
        ElseIf mFPFFBasis = 7 Then
            ' vpflash basis
            t2 = "vphenv "
        ElseIf mFPFFBasis = 8 Then
            ' upflash basis
            t2 = "uphenv "
        End If

        'Determine if temps or pressures must be specified
        If optTempPress(0).Checked Then
            ' The prefix depends on the basis: 1 to 4 give fracphenv, and 5 to 8 give hphenv,
            ' sphenv, vphenv and uphenv. For example, basis 5 in pressure mode, going up, with a
            ' start value checked gives "hphenv pressure 10 up 300".
            cmd = t2 + "pressure " & Trim(txtPressInit.Text)
        Else
            cmd = t2 + "temperature " & Trim(txtTempInit.Text)
        End If

        'Determine at which direction the calculation might start
        If optUpDown(0).Checked Then
            cmd = cmd & " up"
        Else
            cmd = cmd & " down"
        End If

        'Check if the start values should be given
        If cbxStartingValue.CheckState Then
            ' The optional start value is the other variable: temperature in pressure mode,
            ' pressure in temperature mode. It is appended only if its box is not blank.
            If optTempPress(0).Checked Then
                If Trim(txtTempInit.Text) <> vbNullString Then
                    cmd = cmd & " " & Trim(txtTempInit.Text)
                End If
            Else
                If Trim(txtPressInit.Text) <> vbNullString Then
                    cmd = cmd & " " & Trim(txtPressInit.Text)
                End If
            End If
        End If

        ' indicate that an MF error has not yet occurred
        mIsError = False

        '  calculate envelope
        ctr_press = 0

        ' The result arrays are reallocated and ctr_press was zeroed beforehand, so the count
        ' tested below reflects only this command's output.
        ReDim grPHENVXaxisData(mMAXPOINTS), grPHENVYaxisData(mMAXPOINTS), grPHENVSpecialPoint(mMAXPOINTS)
        MFCmdIn(cmd & ";", ncalls, nocount)
        DispPhaseEnvelopeOut("Phase envelope output: ", 1)
        Cursor = System.Windows.Forms.Cursors.Default
        If ctr_press > 0 Then
            ' A positive ctr_press is what opens the graph. CheckDifferentQty can still stop it.
            If Not CheckDifferentQty() Then Return

            ' ButtonPressed records which button led to the graph: 1 here, 0 for redisplay, 3 for
            ' units.
            ButtonPressed = 1
            cmdRedisplay.Enabled = True
            VB6.ShowForm(frmPhEnvGraph, 0, Me.ParentForm)
            frmPhEnvGraph.FormActivate_Routine()
            FormActivate_Routine()

        End If

    End Sub

    Private Sub cmdRedisplay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRedisplay.Click

        ' The check applies only when both saved axis quantities are set. It refuses when either
        ' differs from the current combo text.
        If (mXAxisQuantity <> cboXaxis.Text Or mYAxisQuantity <> cboYaxis.Text) And (mXAxisQuantity <> vbNullString And mYAxisQuantity <> vbNullString) Then
            MsgBox("At least one of the quantities has been changed. Unable to display the previous plots.", MsgBoxStyle.Exclamation, "Multiflash")
            Return
        End If
        ButtonPressed = 0
        VB6.ShowForm(frmPhEnvGraph, 0, Me.ParentForm)
        frmPhEnvGraph.FormActivate_Routine()
        FormActivate_Routine()

    End Sub

    Private Sub cmdUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUnits.Click

        ' mFormActivateExec is cleared after the units dialog so that FormActivate_Routine runs
        ' again and reconverts every value into the new units.
        DisplayUnitsForm()
        ButtonPressed = 3
        SetQuantityUnits(cboXaxis.Text, lblXMinPUnit, lblXMaxPUnit, txtXMinP, txtXMaxP)
        SetQuantityUnits(cboYaxis.Text, lblYMinPUnit, lblYMaxPUnit, txtYMinP, txtYMaxP)
        mFormActivateExec = False
        FormActivate_Routine()


    End Sub

    Private Sub frmPhaseEnvelope_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        UpdateDisplay()
    End Sub

    Private Sub frmPhaseEnvelope_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' enable owner-drawn tabs
        tbsPhaseEnvelope.DrawMode = TabDrawMode.OwnerDrawFixed

        ' call activate routine
        FormActivate_Routine()
    End Sub


    Private Sub frmPhaseEnvelope_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' indicate if NOT ClearOptionSelected, to close the form

        If Not ClearOptionSelected Then
            cmdClose_Click(cmdClose, New System.EventArgs())
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub


    Private Sub optSolnType_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles optSolnType.CheckedChanged

        ' The event also fires on the button being unchecked, so only the newly checked button
        ' stores its index.
        If eventSender.Checked Then mFPFFSolutionType = optSolnType.GetIndex(eventSender)

    End Sub

    Private Sub tbsPhaseEnvelope_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbsPhaseEnvelope.SelectedIndexChanged

        Dim Idx As Integer
        Dim i As Integer

        ' Tab indices are zero-based while the picture array is 1-based. Tab 0 shows picture 1 and
        ' hides pictures 2 and 3.
        Idx = tbsPhaseEnvelope.SelectedIndex + 1
        For i = 1 To 3
            If Idx = i Then
                picPhaseEnvelope(i).Visible = True
            Else
                picPhaseEnvelope(i).Visible = False
            End If
        Next i
        picPhaseEnvelope(Idx).BringToFront()

    End Sub

    Private Sub txtFPFrac_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFPFrac.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim FixedPhaseFractionOk As Boolean

        ' check fixed phase fraction value
        CheckFixedPhaseFraction((txtFPFrac.Text), mFPFFBasis, FixedPhaseFractionOk)

        If FixedPhaseFractionOk Then
            Cancel = False
            mFixedPhaseFraction = Trim(txtFPFrac.Text)
        Else
            Cancel = True
        End If

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub FormActivate_Routine()

        Dim i As Integer
        Dim temp As String
        Dim Value As String

        ' The guard lets the routine run once per reset of mFormActivateExec. ClearOptionSelected
        ' bypasses it so that a cleared case is always refreshed.
        If ClearOptionSelected = True Then
            ' do NOT take action
        ElseIf mFormActivateExec = True Then
            Exit Sub
        End If
        mFormActivateExec = True
        UpdateDisplay()
        ' get/put current unit selections
        MFGetUnits()

        ' clear out variable quantity X- and Y-axis choices
        For i = cboXaxis.Items.Count - 1 To 6 Step -1
            ' Entries from index 6 upward are removed, which keeps the six fixed quantities added
            ' in FormLoad_Routine. The Y list is trimmed with the same indices.
            cboXaxis.Items.RemoveAt(i)
            cboYaxis.Items.RemoveAt(i)
        Next i
        ' add phase selection to X- and Y-axis choices

        For i = 0 To cboPhases.Items.Count - 1
            ' Each phase name is appended after the fixed quantities in both lists.
            cboXaxis.Items.Add((VB6.GetItemString((Me.cboPhases), ((i)))))
            cboYaxis.Items.Add((VB6.GetItemString((Me.cboPhases), ((i)))))
        Next i

        '  restore mXaxis string
        For i = 1 To cboXaxis.Items.Count - 1
            ' The search starts at index 1, so index 0 is reached only through the fallback. The
            ' fallbacks give Temperature for X and Pressure for Y.
            If mXaxis = VB6.GetItemString((Me.cboXaxis), ((i))) Then
                cboXaxis.SelectedIndex = i
            End If
        Next i
        If cboXaxis.SelectedIndex = -1 Then cboXaxis.SelectedIndex = 0

        '  restore mYaxis string
        For i = 1 To cboYaxis.Items.Count - 1
            If mYaxis = VB6.GetItemString((Me.cboYaxis), ((i))) Then
                cboYaxis.SelectedIndex = i
            End If
        Next i
        If cboYaxis.SelectedIndex = -1 Then cboYaxis.SelectedIndex = 1

        'Widths the boxes
        cboYaxis_SelectedIndexChanged(cboYaxis, New System.EventArgs())
        cboXaxis_SelectedIndexChanged(cboXaxis, New System.EventArgs())

        '  restore pressure, temperature values
        temp = Trim(lblPressInitUnit.Text)
        ' Each value is converted from the unit on its label to the current unit, and then the
        ' label is rewritten. A later run therefore converts from the new unit rather than
        ' converting twice.
        Value = Trim(txtPressInit.Text)
        If Len(Value) <> 0 Then
            UnP(temp, InUnit(3), Value, 0)
            txtPressInit.Text = Value
        End If
        lblPressInitUnit.Text = InUnit(3)

        temp = Trim(lblTempInitUnit.Text)
        Value = Trim(txtTempInit.Text)
        If Len(Value) <> 0 Then
            UnT(temp, InUnit(2), Value, 0)
            txtTempInit.Text = Value
        End If
        lblTempInitUnit.Text = InUnit(2)

        '  convert and set user input quantities
        temp = Trim(lblPMinCUnit.Text)
        Value = Trim(txtPminC.Text)
        ' Blank and "*" bounds are left alone, because "*" means unbounded in the command.
        If Not (Len(Value) = 0) And Not (Value = "*") Then
            UnP(temp, InUnit(3), Value, 0)
            txtPminC.Text = Value
        End If
        lblPMinCUnit.Text = InUnit(3)

        ' The maximum pressure reuses the unit read from the minimum label. Both labels are
        ' rewritten together with InUnit(3).
        Value = Trim(txtPmaxC.Text)
        If Not (Len(Value) = 0) And Not (Value = "*") Then
            UnP(temp, InUnit(3), Value, 0)
            txtPmaxC.Text = Value
        End If
        lblPMaxCUnit.Text = InUnit(3)

        temp = Trim(lblTMinCUnit.Text)
        Value = Trim(txtTminC.Text)
        If Not (Len(Value) = 0) And Not (Value = "*") Then
            UnT(temp, InUnit(2), Value, 0)
            txtTminC.Text = Value
        End If
        lblTMinCUnit.Text = InUnit(2)

        ' The maximum temperature reuses the unit from the minimum-temperature label, in the same
        ' way.
        Value = Trim(txtTmaxC.Text)
        If Not (Len(Value) = 0) And Not (Value = "*") Then
            UnT(temp, InUnit(2), Value, 0)
            txtTmaxC.Text = Value
        End If
        lblTMaxCUnit.Text = InUnit(2)

    End Sub

    Private Sub FormLoad_Routine()

        ' Runs from the constructor after InitializeComponent, so the defaults are in place before
        ' Load calls FormActivate_Routine.
        Dim i As Integer

        '   position form
        Dim vFHeight, vFWidth, vFTop, vFLeft As Single

        vFHeight = Me.Height
        vFWidth = Me.Width
        ' PosForm takes the current size and returns the size and position that are applied below.
        PosForm(vFHeight, vFWidth, vFTop, vFLeft)

        'set form height, width, and position
        Me.Width = vFWidth
        Me.Height = vFHeight
        Me.Top = vFTop
        Me.Left = vFLeft

        '   initialize variables
        mFormActivateExec = False
        mXaxis = vbNullString
        mYaxis = vbNullString
        ' clear saved checks for loaded case
        If gCaseFileLoaded = False Or ClearOptionSelected = True Then
            mXAxisQuantity = vbNullString
            mYAxisQuantity = vbNullString
        End If

        mTxtPminC = vbNullString
        mTxtPmaxC = vbNullString
        mTxtTminC = vbNullString
        mTxtTmaxC = vbNullString
        mFixedPhaseName = vbNullString
        ' The fixed-phase fraction starts as "0", and basis 1 and solution type 0 are selected.
        mFixedPhaseFraction = CStr(0.0#)
        mFPFFSolutionType = 0
        mFPFFBasis = 1

        cboBasis.Items.Clear()
        For i = 1 To 8
            cboBasis.Items.Add((gFPFFBasisName(i)))
        Next i

        NUpDnMaxPoints.Value = 100

        newPoints = 0

        ' The sizes are given in twips and converted to pixels. Each picture is sized from the
        ' first tab page.
        tbsPhaseEnvelope.Width = VB6.TwipsToPixelsX(6270)
        tbsPhaseEnvelope.Height = VB6.TwipsToPixelsY(4275)
        tbsPhaseEnvelope.Top = VB6.TwipsToPixelsY(150)

        For i = 1 To 3
            picPhaseEnvelope(i).Width = tbsPhaseEnvelope.TabPages(0).Width
            picPhaseEnvelope(i).Height = tbsPhaseEnvelope.TabPages(0).Height - VB6.TwipsToPixelsY(250)
            picPhaseEnvelope(i).Left = tbsPhaseEnvelope.Left + 5
            picPhaseEnvelope(i).Top = VB6.TwipsToPixelsY(510)
        Next i
        picPhaseEnvelope(1).BringToFront()


        ' Fixed quantities take indices 0 to 5, with Temperature at 0 and Pressure at 1, matching
        ' the axis fallbacks.
        cboXaxis.Items.Add("Temperature")
        cboYaxis.Items.Add("Temperature")
        cboXaxis.Items.Add("Pressure")
        cboYaxis.Items.Add("Pressure")
        cboXaxis.Items.Add("Volume")
        cboYaxis.Items.Add("Volume")
        cboXaxis.Items.Add("Enthalpy")
        cboYaxis.Items.Add("Enthalpy")
        cboXaxis.Items.Add("Entropy")
        cboYaxis.Items.Add("Entropy")
        cboXaxis.Items.Add("Internal Energy")
        cboYaxis.Items.Add("Internal Energy")

        If gPhEnvGraphPresent Then
            cmdRedisplay.Enabled = True
        End If

        Dim t As String
        ' The same up/down default as in plotting, 1 or 100 bar, is applied here but converted to
        ' "Pa".
        If optTempPress(0).Checked And Trim(txtPressInit.Text) = vbNullString Then
            If optUpDown(0).Checked Then
                t = "1"
            Else
                t = "100"
            End If
            UnP("bar", "Pa", t, 0)
            If t <> "*Error*" Then
                txtPressInit.Text = t
            End If
        End If
    End Sub

    ''' <summary>
    ''' FormLoad_Routine must follow InitializeComponent because it uses the designer-created
    ''' controls.
    ''' </summary>
    Public Sub New()

        '  This call is required by the Windows Form Designer.
        InitializeComponent()

        FormLoad_Routine()
    End Sub


    Private Sub tbsPhaseEnvelope_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbsPhaseEnvelope.DrawItem

        ' Drawing happens because Load sets OwnerDrawFixed. Each tab is filled with the control
        ' colour and its text is centred.
        Dim tp As TabPage = Me.tbsPhaseEnvelope.TabPages(e.Index)

        ' Pick up the tab's bounding rectangle.
        Dim lRect As Drawing.Rectangle = Me.tbsPhaseEnvelope.GetTabRect(e.Index)

        Dim backBrush As System.Drawing.SolidBrush = New System.Drawing.SolidBrush(System.Drawing.Color.FromKnownColor(KnownColor.Control))

        Dim foreBrush As System.Drawing.SolidBrush = New System.Drawing.SolidBrush(System.Drawing.Color.Black)

        ' Format the string to display.
        Dim lFormat As New System.Drawing.StringFormat()
        lFormat.Alignment = System.Drawing.StringAlignment.Center
        lFormat.LineAlignment = System.Drawing.StringAlignment.Center

        ' Increase the bounds of the selected tab.
        If (e.State And DrawItemState.Selected) <> 0 Then

            ' The selected tab's rectangle grows by 2 pixels on each side so that it stands out.
            lRect.Inflate(2, 2)

        End If

        e.Graphics.FillRectangle(backBrush, lRect)

        e.Graphics.DrawString(tp.Text, e.Font, foreBrush, lRect, lFormat)

        ' The brushes and the format are created on every draw, so they are disposed here.
        backBrush.Dispose()
        foreBrush.Dispose()
        lFormat.Dispose()

    End Sub

    Private Sub NUpDnMaxPoints_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUpDnMaxPoints.Leave
        ' If the text is left blank, the control's current Value is written back into the box.
        If NUpDnMaxPoints.Text = "" Then NUpDnMaxPoints.Text = NUpDnMaxPoints.Value
    End Sub

End Class
