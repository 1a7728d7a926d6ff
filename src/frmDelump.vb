' Lets the user delump the current fluid and pass a carbon-number breakdown to a PVT lab fluid
' analysis dialog. When shown, the form saves the current problem text in OldFluid and switches
' amounts to g unless they are already g, mole or mol. cmdDelump_Click checks that at least one
' component has a type code in valid_types before sending "delump;". cmdPVT_Click reads
' per-component properties, estimates a phase split, fills the public PVT arrays and stock-tank
' values, removes the components and opens one of two analysis dialogs. Revert and close replay
' OldFluid and restore the saved units, with the delumped and delumped_in_use flags deciding when
' to ask first.
Imports System.Text.RegularExpressions
Imports System.Text

Public Class frmDelump
    ''' <summary>
    ''' True only while cmdPVT_Click shows the analysis dialog modally.
    ''' </summary>
    Public load_delumped As Boolean = False
    ''' <summary>
    ''' Resized in cmdPVT_Click to is_paraffin + (ssplam - vmolc5) + 1 slots: named hydrocarbon
    ''' components first, then one "C&lt;n&gt;" entry per carbon-number index.
    ''' </summary>
    Public PVTcomp() As String
    Public PVTamounts() As Double
    Public PVTNfrac() As Double
    ''' <summary>
    ''' Sums of converted amounts for resin- and asphaltene-coded components, times 100; reset to
    ''' zero on each PVT run and left at zero unless licomp is set.
    ''' </summary>
    Public resAmount As Double = 0.0
    Public asphAmount As Double = 0.0
    ''' <summary>
    ''' Set only when a water component is found; otherwise it keeps its earlier value.
    ''' </summary>
    Public mWat As Double = 0.0
    Public startSplit, startNSplit As Integer
    Public npseudo, nNpseudo As Integer
    Public frac_units As String
    Public OldFluid As String
    Private Const P1ATM As Double = 101325 ' n/m2
    ''' <summary>
    ''' 60 °F in kelvin, the temperature used in the RHOCM estimate.
    ''' </summary>
    Private Const T60F As Double = 288.7055555555556

    ''' <summary>
    ''' delumped becomes True after a successful "delump;". delumped_in_use is set once the analysis
    ''' dialog returns or the user keeps the fluid on closing, and it stops the restore prompt in
    ''' CloseForm.
    ''' </summary>
    Private delumped As Boolean
    Private delumped_in_use As Boolean
    ''' <summary>
    ''' save_units is the amounts unit from before Shown, which restore_units puts back. work_units
    ''' is either "g" or that same unit.
    ''' </summary>
    Private save_units As String
    Private work_units As String
    Private delumped_fluid As String

    ''' <summary>
    ''' Type codes that make a component delumpable; also the filter for which components add to
    ''' SPLAMS.
    ''' </summary>
    Private valid_types As Integer() = New Integer() {12, 4, 5, 7, 13, 14, 15, 8, 9, 10, 11}

    ''' <summary>
    ''' Replays the saved problem text as commands and resets flags and buttons to the not-delumped
    ''' state; the grid is refreshed even if the user answers No.
    ''' </summary>
    Private Sub cmdRevert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRevert.Click
        Dim s As String
        Dim error_code, ierr As Integer

        If (MsgBox("Revert the fluid to Original state? ", MsgBoxStyle.YesNo, "Multiflash") = MsgBoxResult.Yes) Then
            If OldFluid <> "" Then
                MFCmdIn(OldFluid, error_code, ierr)
                If error_code Then
                    ' The buffer is pre-filled to 80 characters so MFDEMS has room to write the
                    ' message for error_code.
                    s = New String(" "c, 80)
                    MFDEMS(error_code, s, 80)
                    MsgBox("Multiflash returned the following errors:" & vbNewLine & s, MsgBoxStyle.OkOnly, "Multiflash")
                End If
                delumped = False
                delumped_in_use = False
                delumped_fluid = ""
                cmdDelump.Enabled = True
                cmdPVT.Enabled = False
                cbxNPar.Enabled = False
                cmdRevert.Enabled = False
                txtDelump.Text = "Not Delumped"
                txtDelump.ForeColor = Color.Black
            Else
                MsgBox("There is no previous fluid", MsgBoxStyle.OkOnly, "Multiflash")
            End If
        End If

        updateGrid()
    End Sub

    Private Sub frmDelump_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim error_code, ierr As Integer
        Dim cmd As String

        If delumped Then
            txtDelump.Text = "Delumped"
            txtDelump.ForeColor = Color.Green
        Else
            txtDelump.Text = "Not Delumped"
            txtDelump.ForeColor = Color.Black
            cmdPVT.Enabled = False
            cbxNPar.Enabled = False
            cmdRevert.Enabled = False
            cmdDelump.Enabled = True
            'save previous fluid, to restore when form is closed...
            cmd = "show problem;"
            MFCmdIn(cmd, error_code, ierr)
            OldFluid = MFOutputText
        End If

        'get units
        save_units = InUnit(1)
        ' Any unit other than g, mole or mol is replaced by g for the session; save_units keeps
        ' the original for restore_units.
        If InUnit(1) <> "g" And InUnit(1) <> "mole" And InUnit(1) <> "mol" Then
            'these amount units unacceptable, so convert g for delumping
            gridComponents.Columns(1).HeaderText = "amounts " & vbNewLine & "( g )"
            cmd = "units amounts g;"
            MFCmdIn(cmd, error_code, ierr)
            work_units = "g"
        Else
            gridComponents.Columns(1).HeaderText = "amounts " & vbNewLine & "( " & InUnit(1) & " )"
            work_units = InUnit(1)
        End If
        frac_units = work_units
        updateGrid()
    End Sub

    Private Sub cmdDelump_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelump.Click
        Dim i As Integer
        Dim tp(199) As Integer
        Dim item(199) As Integer
        Dim error_code, ierr, idummy As Integer
        Dim values(199) As Double
        Dim has_valid_res As Boolean
        Dim ex As Exception

        If Not delumped Then
            'first, let's see if the fluid can be delumped...
            Call AYPCNR(0, tp(0), 22, values(0), idummy, 200, item(0))
            ' When delumped is already True this check is skipped, has_valid_res stays False and
            ' the message below is shown.
            has_valid_res = False
            For i = 0 To ncomp - 1
                ' CInt throws on values outside Integer range; such components are skipped rather
                ' than ending the search.
                Try
                    If Array.IndexOf(valid_types, CInt(values(i))) <> -1 Then
                        has_valid_res = True
                        Exit For
                    End If
                Catch ex
                End Try
            Next
        End If

        If Not has_valid_res Then
            MsgBox("Fluid cannot be delumped", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If

        Call MFCmdIn("delump;", error_code, ierr)
        If error_code Then
            MsgBox("Unable to Delump fluid:" & vbNewLine & MFOutputText, MsgBoxStyle.OkOnly, "Multiflash")
            txtDelump.Text = "Error"
            txtDelump.ForeColor = Color.Red
            Exit Sub
        End If
        ' The delumped problem text is stored after the engine accepts the command.
        Call MFCmdIn("show problem;", error_code, ierr)
        delumped_fluid = MFOutputText
        delumped = True
        txtDelump.Text = "OK"
        txtDelump.ForeColor = Color.Green
        cmdDelump.Enabled = False
        cmdPVT.Enabled = True
        cbxNPar.Enabled = True
        cmdRevert.Enabled = True
        updateGrid()
    End Sub
    Private Sub cmdPVT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPVT.Click
        Dim DIR As Double
        Dim ioflg As Integer
        Dim RLACSTO, RLSTO, SUMMAS As Double
        Dim FVAP As Double
        Dim lb, ub, FP1, VDUM, err As Double
        Dim licomp, JPNOC5SO, water_found As Boolean
        Dim i, II As Integer
        Dim ssplam, vmolc5 As Integer
        Dim s As String
        Dim ierr, ioerr As Integer
        Dim is_paraffin As Integer
        Dim nsol, iismx, jaststsz As Integer
        Dim water_number As Integer
        Dim FAC As Double
        Dim Units As String
        Dim vphi As Double
        Dim Vgas, VLiq As Double
        Dim VM1, VM2, vdac2 As Double

        Dim CompAmounts(199) As Double
        Dim FLAC(199) As Double
        Dim CompNames(199) As String
        Dim SPLAMS(300) As Double
        Dim FLACSTO(300) As Double
        Dim NFRAC(199) As Integer
        Me.Cursor = Cursors.WaitCursor
        Dim INDCOMP(199), NPAR(19), JASTSiso(199) As Integer
        Dim SGP(199), WMP(199), FPET(199), VPHIBS(199), CNCset(199), cncol2(199) As Double
        Dim VMASS(199), RHOCM(199), VDAC(199), VMOLE(199) As Double
        Dim frm As Form
        Dim ss As StringBuilder
        Dim dr As DialogResult

        ' AXGTST returns the component count nsol and index arrays; each AYPCNR call then fills
        ' one parallel per-component array indexed 0 to nsol-1.
        Call AXGTST(0, nsol, INDCOMP(0), jaststsz, NPAR(0), iismx, 200, JASTSiso(0))
        Call AYPCNR(nsol, INDCOMP(0), 3, SGP(0), iismx, 200, JASTSiso(0))
        Call AYPCNR(nsol, INDCOMP(0), 2, WMP(0), iismx, 200, JASTSiso(0))
        Call AYPCNR(nsol, INDCOMP(0), 5, FPET(0), iismx, 200, JASTSiso(0))
        Call AYPCNR(nsol, INDCOMP(0), 45, FLAC(0), iismx, 200, JASTSiso(0))
        Call AYPCNR(nsol, INDCOMP(0), 1, CNCset(0), iismx, 200, JASTSiso(0))
        Call AYPCNR(nsol, INDCOMP(0), 39, cncol2(0), iismx, 200, JASTSiso(0))
        Call AYPCNR(nsol, INDCOMP(0), 22, VPHIBS(0), iismx, 200, JASTSiso(0))

        JPNOC5SO = False
        licomp = False
        ' Scans all 200 slots, unused ones included. Codes 4, 5, 14 and 15 enable the
        ' resin/asphaltene sums, and codes 7, 8 and 13 enable FLACSTO and select the N-paraffin
        ' dialog.
        For Each vphi In VPHIBS
            Select Case CInt(vphi)
                Case 4, 5, 14, 15
                    licomp = True
                Case 7, 8, 13
                    JPNOC5SO = True
            End Select
        Next

        s = ""
        ' The water component is found by its registry-number string; the returned number is
        ' decremented so it indexes the 0-based arrays.
        water_found = ComponentExists("007732-18-5", water_number, s)
        water_number -= 1

        'load up CompName
        For i = 0 To nsol - 1
            ' Pre-sized 30-character buffer for AYPCNK to write the name into.
            CompNames(i) = New String(" "c, 30)
            Call AYPCNK(1, INDCOMP(i), -2, CompNames(i), 30, iismx, 200, JASTSiso(0))
        Next

        ss = New StringBuilder("")
        For i = 0 To nsol - 1
            ' The amount is taken from the global CompName/CompAmount lists by matching the
            ' trimmed name.
            CompAmounts(i) = MF_CDbl(CompAmount(Array.IndexOf(CompName, CompNames(i).Trim())))
            ' Code-1 components are recorded in NFRAC, with is_paraffin as their count.
            ' Non-hydrocarbons among them get zero amount and are listed for the message.
            If CInt(VPHIBS(i)) = 1 Then
                NFRAC(is_paraffin) = i
                is_paraffin += 1
                If Not isHC(CompNames(i)) Then
                    CompAmounts(i) = 0.0
                    ss.Append("[" & CompNames(i).Trim() & "] ")
                End If
            End If
        Next
        ' In VB, comparing a string to Nothing is the same as comparing to "", so the message
        ' appears only when at least one name was listed.
        If ss.ToString() <> Nothing Then
            MsgBox("The following components will be removed from the current fluid:" & vbNewLine & ss.ToString(), MsgBoxStyle.OkOnly, "Multiflash")
        End If

        ' FLAC is used as a Double index, so it is rounded to an Integer. For example, two valid
        ' components with FLAC 7 and amounts 2 and 3 give SPLAMS(7) = 5.
        For i = 0 To nsol - 1
            If FLAC(i) > 0.0 And Array.IndexOf(valid_types, CInt(VPHIBS(i))) <> -1 Then
                SPLAMS(FLAC(i)) += CompAmounts(i)
            End If
        Next

        ' FLACSTO holds the share of each SPLAMS slot coming from code-7 components; an amount of
        ' 2 out of SPLAMS 5 gives 0.4.
        If JPNOC5SO Then
            For i = 0 To nsol - 1
                If CInt(VPHIBS(i)) = 7 Then
                    II = FLAC(i)
                    FLACSTO(II) += CompAmounts(i) / SPLAMS(II)
                End If
            Next
        End If

        ' Works on a copy so CompAmounts keeps the raw amounts for later use. UNF converts VMASS
        ' in place from the current unit, found by looking up MFDUN's name in unfs.
        Array.Copy(CompAmounts, VMASS, 200)

        FAC = 1.0
        Units = New String(Chr(0), 12)
        Call MFDUN(0, 0, Units, 12)
        Dim unf_idx As Integer = Array.IndexOf(unfs, Units.Trim())
        Call UNF(unf_idx, 1, nsol, CNCset(0), VMASS(0), FAC, DIR, ioflg)

        For i = 0 To nsol - 1
            ' Has the form of Wilson's K-value estimate at 1 atm and 60 °F; the bisection below
            ' treats RHOCM(i) as K and VMASS as the feed.
            RHOCM(i) = Math.Exp(5.37 * (1 + FPET(i)) * (1 - WMP(i) / T60F)) / (P1ATM / SGP(i))
        Next

        lb = 0
        ub = 1
        II = 1
        ' Bisection on [0,1] for the Rachford–Rice root, sum of (K-1)z/(1+V(K-1)) = 0. The sum
        ' falls as FVAP rises, so a negative err moves ub down: for example, FVAP 0.5 with err < 0
        ' tries 0.25 next. It stops at |err| < 1e-5 or after 200 passes.
        Do
            FVAP = (lb + ub) * 0.5
            err = 0
            For i = 0 To nsol - 1
                FP1 = RHOCM(i) - 1
                VDUM = 1 + FVAP * FP1
                err += FP1 * VMASS(i) / VDUM
            Next
            If Math.Abs(err) < 0.00001 Then
                Exit Do
            End If
            If err < 0.0 Then
                ub = FVAP
            Else
                lb = FVAP
            End If
            II += 1
        Loop While II <= 200

        ' Midpoints never land exactly on 0 or 1, so near-bound results are snapped to let the
        ' branches below pick the single-phase cases.
        If Math.Abs(FVAP - 1.0) < 1.0E-12 Then
            FVAP = 1.0
        ElseIf Math.Abs(FVAP - 0.0) < 1.0E-12 Then
            FVAP = 0.0
        End If

        ' VDAC gets z/(1+V(K-1)) and VMOLE gets K times that; Vgas and VLiq are their totals, used
        ' below to normalise each set.
        Vgas = 0.0
        VLiq = 0.0
        If FVAP <= 0.0 Then
            For i = 0 To nsol - 1
                VDAC(i) = VMASS(i)
                Vgas = Vgas + VDAC(i)
                VMOLE(i) = 0.0
            Next
        ElseIf FVAP >= 1.0 Then
            For i = 0 To nsol - 1
                VMOLE(i) = VMASS(i)
                VLiq = VLiq + VMOLE(i)
                VDAC(i) = 0.0
            Next
        Else
            For i = 0 To nsol - 1
                FP1 = Math.Max(1.0 + FVAP * RHOCM(i) - FVAP, 1.0E-35)
                VDAC(i) = VMASS(i) / FP1
                Vgas = Vgas + VDAC(i)
                VMOLE(i) = RHOCM(i) * VDAC(i)
                VLiq = VLiq + VMOLE(i)
            Next
        End If

        ' The floor keeps the divisions below finite when a total is zero.
        Vgas = Math.Max(Vgas, 1.0E-35)
        VLiq = Math.Max(VLiq, 1.0E-35)

        RLACSTO = 0.0
        RLSTO = 0.0
        SUMMAS = 0.0
        ' Skipping water, RLSTO becomes the VDAC-weighted mean of CNCset, and RLACSTO becomes that
        ' sum over the sum of CNCset*VDAC/cncol2. For one component with CNCset 100, cncol2 0.8
        ' and VDAC 1, this gives 100 and 0.8.
        For i = 0 To nsol - 1
            VDAC(i) = VDAC(i) / Vgas
            VMOLE(i) = VMOLE(i) / VLiq
            If i <> water_number Then
                RLSTO += VDAC(i) * CNCset(i)
                SUMMAS += VDAC(i)
                RLACSTO += (CNCset(i) * VDAC(i)) / Math.Max(cncol2(i), 1.0E-35)
            End If
        Next

        RLACSTO = RLSTO / Math.Max(RLACSTO, 1.0E-35)
        RLSTO /= Math.Max(SUMMAS, 1.0E-35)
        PVTMWSTO = MF_CStr(Str(RLSTO))
        PVTSGSTO = MF_CStr(Str(RLACSTO))

        ' The normalised VDAC values replace VMASS and are converted again, this time to unit
        ' index 6, before the resin and asphaltene sums.
        Array.Copy(VDAC, VMASS, 200)

        Call UNF(1, 6, nsol, CNCset(0), VMASS(0), FAC, DIR, ioflg)

        resAmount = 0.0
        asphAmount = 0.0
        If licomp Then
            For i = 0 To nsol - 1
                If CInt(VPHIBS(i)) = 5 Or CInt(VPHIBS(i)) = 15 Then
                    'this is an asphaltene
                    asphAmount += VMASS(i)
                End If
                If CInt(VPHIBS(i)) = 10 Or CInt(VPHIBS(i)) = 4 Or CInt(VPHIBS(i)) = 14 Then
                    'this is a resin
                    resAmount += VMASS(i)
                End If
            Next
            resAmount = resAmount * 100.0
            asphAmount = asphAmount * 100.0
        End If

        ' Unlike the loop above, these sums include the water component. vdac2 totals the raw
        ' amounts, and mWat is water's share of vwat + mOil.
        If water_found Then
            Dim avmol, mOil, vwat As Double
            VM2 = 0.0
            VM1 = 0.0
            vdac2 = 0.0
            For i = 0 To nsol - 1
                VM1 = VM1 + CNCset(i) * VDAC(i)
                VM2 = VM2 + CNCset(i) * VDAC(i) / cncol2(i)
                vdac2 = vdac2 + CompAmounts(i)
            Next
            avmol = VM1 / VM2
            mOil = (1.0 - FVAP) * vdac2 * VM1 / (avmol * 1000.0 * 999.05)
            vwat = VDAC(water_number) * (1.0 - FVAP) * vdac2 * CNCset(water_number) * 0.001 / 999.05
            mWat = vwat / (mOil + vwat)
        End If

        ' ssplam becomes the highest occupied SPLAMS index and vmolc5 the lowest; both stay 0 if
        ' no slot is filled.
        For i = 299 To 0 Step -1
            If SPLAMS(i) > 1.0E-35 Then
                ssplam = i
                Exit For
            End If
        Next
        For i = 0 To ssplam
            If SPLAMS(i) > 1.0E-35 Then
                vmolc5 = i
                Exit For
            End If
        Next
        ' With slots 7 to 20 filled, for example, each array gets is_paraffin + 14 entries: room
        ' for every named component plus 14 carbon-number rows.
        ReDim PVTcomp(is_paraffin + (ssplam - vmolc5))
        ReDim PVTamounts(is_paraffin + (ssplam - vmolc5))
        ReDim PVTNfrac(is_paraffin + (ssplam - vmolc5))
        II = 0

        ' Water and non-hydrocarbons are skipped, and isHC queries the engine again for each name.
        ' PVTamounts receives a string that VB converts back to Double.
        For i = 0 To is_paraffin - 1
            If NFRAC(i) <> water_number Then
                If Not isHC(CompNames(NFRAC(i))) Then
                    Continue For
                End If
                PVTcomp(II) = CompNames(NFRAC(i))
                PVTamounts(II) = CStr(CompAmounts(NFRAC(i)))
                II += 1
            End If
        Next

        ' Every index from vmolc5 to ssplam gets a name such as "C7"; empty slots in between keep
        ' amount 0 and fraction 0.
        For i = vmolc5 To ssplam
            PVTcomp(II) = "C" & CStr(i).Trim()
            If SPLAMS(i) > 1.0E-35 Then
                PVTamounts(II) = SPLAMS(i)
                If FLACSTO(i) > 1.0E-35 Then
                    PVTNfrac(II) = FLACSTO(i)
                End If
            End If
            II += 1
        Next

        startSplit = vmolc5
        npseudo = 15
        startNSplit = vmolc5
        nNpseudo = 15

        ' Clears the components before the analysis dialog runs.
        Call MFCmdIn("remove comp;", ierr, ioerr)

        Me.Cursor = Cursors.Default

        ' Disposing an existing default instance makes the next reference create a fresh form, so
        ' each run starts from a new dialog.
        If JPNOC5SO Or cbxNPar.Checked Then

            If frmPVTLabFluidAnalysisNPar IsNot Nothing Then
                frmPVTLabFluidAnalysisNPar.Dispose()
            End If
            frm = frmPVTLabFluidAnalysisNPar
        Else
            If frmPVTLabFluidAnalysis IsNot Nothing Then
                frmPVTLabFluidAnalysis.Dispose()
            End If
            frm = frmPVTLabFluidAnalysis
        End If

        ' After the dialog closes, the global unit and component caches are reloaded, and
        ' delumped_in_use stops CloseForm from offering a restore.
        load_delumped = True
        dr = frm.ShowDialog(Me)
        load_delumped = False
        UpdateInputDisplayStr()
        MFGetUnits()
        MFGetComps()
        delumped_in_use = True

        ' Ends ShowDialog with OK; mnuDelump_Click then disposes the form (under Mono, disposing a
        ' modal form does not end its ShowDialog).
        DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' Refreshes the global caches, empties the grid and rebuilds it from the "show amounts;"
    ''' output. The count is read 25 characters after "NUMBER OF COMPONENTS". Each following
    ''' CR-ended line is split at tabs: the first field is a type tag, the second is the name and
    ''' the third is the amount.
    ''' </summary>
    Private Sub updateGrid()
        Dim s As String
        Dim error_code, ierr, c, j, idx, ncmp, nn, idummy As Integer
        Dim nnpar, niso, nreal As Integer
        Dim s2, s3 As String
        Dim rowData(2) As String
        Dim AReq As Double

        gridComponents.Columns(0).Width = CInt(gridComponents.Width / 2)
        gridComponents.Columns(1).Width = CInt(gridComponents.Width / 2)
        Call UpdateInputDisplayStr()
        Call MFGetUnits()
        Call MFGetComps()
        gUpdateModels = True

        'first, remove all items in grid...
        For c = 0 To gridComponents.Rows.Count - 1
            gridComponents.Rows.Remove(gridComponents.Rows(0))
        Next


        'get list of components... 
        MFCmdIn("show amounts;", error_code, ierr)
        If error_code Then
            s = New String(" "c, 80)
            MFDEMS(error_code, s, 80)
            MsgBox("Multiflash returned the following errors:" & vbNewLine & s, MsgBoxStyle.OkOnly, "Multiflash")
        End If
        idx = MFOutputText.IndexOf("NUMBER OF COMPONENTS")
        ncmp = CInt(MFOutputText.Substring(idx + 25, 10))
        ' Parsing starts after the first CR; each pass takes the text up to and including the next
        ' CR, then moves idx to that CR.
        idx = MFOutputText.IndexOf(vbCr)
        For c = 0 To ncmp - 1
            s2 = MFOutputText.Substring(idx + 1, MFOutputText.IndexOf(vbCr, idx + 1) - idx)
            j = s2.IndexOf(vbTab)
            s3 = s2.Substring(0, j).Trim()
            rowData(0) = s2.Substring(j, s2.IndexOf(vbTab, j + 1) - j).Trim(New [Char]() {" ", vbTab, vbCr, vbLf})
            j = s2.IndexOf(vbTab, j + 1)
            rowData(1) = s2.Substring(j).Trim(New [Char]() {" ", vbTab, vbCr, vbLf})
            rowData(1) = MF_CDbl(rowData(1)).ToString("G6")
            ' Digits are stripped so tags group by letter, for example "P12" becomes "P" and "AS3"
            ' becomes "AS".
            s3 = Regex.Replace(s3, "[0-9]*", "")
            Select Case s3
                Case "P"
                    'This is a petroleum fraction
                    nn += 1
                Case "N"
                    'This is a normal paraffin
                    nnpar += 1
                Case "A", "AS", "AI"
                    ' Amounts are summed from the G6-formatted text, so the total carries that
                    ' rounding.
                    AReq += CDbl(rowData(1))
                Case "R", "RI"
                    'This is a resin...
                    idummy += 1
                Case "I"
                    'This is an iso-parafin
                    niso += 1
                Case Else
                    nreal += 1
            End Select
            idx = MFOutputText.IndexOf(vbCr, idx + 1)
            gridComponents.Rows.Add(rowData)
        Next

        txtNcomp.Text = nreal.ToString()
        txtNPet.Text = nn.ToString()
        txtNNPar.Text = nnpar.ToString()
        txtNIso.Text = niso.ToString()
        txtNRes.Text = idummy.ToString()
        txtAsph.Text = AReq.ToString()

    End Sub

    ''' <summary>
    ''' If the fluid was delumped but never used, the user may decline it; declining replays
    ''' OldFluid and disposes the form. Units are restored in every case.
    ''' </summary>
    Private Sub CloseForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        Dim closeandrestore As Boolean = False
        Dim s As String
        Dim error_code, ierr As Integer

        If delumped And Not delumped_in_use Then
            If MsgBox("Use Delumped fluid?", MsgBoxStyle.YesNo, "Multiflash") = MsgBoxResult.No Then
                'restore to previous state...
                If OldFluid <> "" Then
                    MFCmdIn(OldFluid, error_code, ierr)
                    If error_code Then
                        s = New String(" "c, 80)
                        MFDEMS(error_code, s, 80)
                        MsgBox("Multiflash returned the following errors:" & vbNewLine & s, MsgBoxStyle.OkOnly, "Multiflash")
                    End If
                End If
                closeandrestore = True
            Else
                delumped_in_use = True
            End If
        End If

        restore_units()

        UpdateInputDisplayStr()
        MFGetUnits()
        MFGetComps()

        If closeandrestore Then
            Dispose()
        End If
    End Sub

    Private Sub restore_units()
        Dim s As String
        Dim error_code, ierr As Integer

        ' Nothing equals "" here, so the routine does nothing when Shown never recorded a unit.
        If save_units = Nothing Then
            Exit Sub
        End If

        Dim cmd As String = "units amounts " & save_units & " ;"
        MFCmdIn(cmd, error_code, ierr)
        If error_code Then
            s = New String(" "c, 80)
            MFDEMS(error_code, s, 80)
            MsgBox("Multiflash returned the following errors:" & vbNewLine & s, MsgBoxStyle.OkOnly, "Multiflash")
        End If

        UpdateInputDisplayStr()
        MFGetUnits()
        MFGetComps()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Asks the engine for the component's formula and reads the text 24 characters after
    ''' "FORMULA", up to the first CR. N2, C1O2, H2S1 and H2O1 count as true. Otherwise the result
    ''' is true only if the non-digit characters are just C and H, so "C7H16" is true and "C2H6O1"
    ''' is false. A two-letter symbol such as "Cl" fails because its lower-case letter counts as
    ''' another element. If "FORMULA" is not found, the result is False.
    ''' </summary>
    Private Function isHC(ByRef CompName As String) As Boolean
        Dim i, j, idx, l As Integer
        Dim error_code, ierr As Integer
        Dim strC, Cmd, FormulaStr As String
        Dim FoundC, FoundH, FoundOther As Boolean

        Cmd = "show component """ + CompName.Trim() + """ data formula; "
        MFCmdIn(Cmd, error_code, ierr)
        idx = InStr(MFOutputText, "FORMULA")

        If idx > 0 Then
            idx = idx + 24
            FormulaStr = Trim(Mid(MFOutputText, idx, idx + 12))
            j = InStr(1, FormulaStr, vbCr)
            If j > 1 Then
                FormulaStr = Mid(FormulaStr, 1, j - 1)
            End If
            FormulaStr = Trim(FormulaStr)
            If UCase(FormulaStr) = "N2" Or UCase(FormulaStr) = "C1O2" Or UCase(FormulaStr) = "H2S1" Or UCase(FormulaStr) = "H2O1" Then
                Return True
            End If
            l = Len(FormulaStr)
            FoundC = False : FoundH = False : FoundOther = False
            For i = 1 To l
                strC = Mid(FormulaStr, i, 1)
                If IsNumeric(strC) = False And strC <> Nothing Then
                    If strC = "C" Then
                        'Handle element code for Carbon Atom
                        FoundC = True
                    ElseIf strC = "H" Then
                        'Handle element code for Hydrogen Atom
                        FoundH = True
                    Else
                        FoundOther = True
                    End If
                End If
            Next i

            If Not FoundOther And FoundC And FoundH Then
                Return True
            Else
                Return False
            End If
        End If
        Return False
    End Function
End Class
