' Adjusts controls on one of two fluid analysis forms, picked by the nParaffins flag and reached
' late-bound, which needs Option Strict Off. TabChanging shows, enables and repositions input
' groups according to the GOR, wax and MW/SG flags. The two spin handlers step a start-component
' box to the previous or next carbon-number entry of gComponents, wrapping around at the ends.
' SetGridForPseudoComponents sizes or hides one cuts grid, and ValidateCutValue checks a typed
' carbon number, reporting through ByRef flags and message boxes.
Option Strict Off
Option Explicit On

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports TeeChart
Imports VB = Microsoft.VisualBasic

Partial Module PVTLab

    Public Sub TabChanging(ByRef nParaffins As Boolean, ByRef mFluid As Boolean, _
                    ByRef mShowGOR As Boolean, ByRef mShowWax As Boolean, ByRef mShowMWSG As Boolean)
        ' changes the controls displayed on the fluid definition tab
        ' does not change pseudo component display
        Dim frm As Object
        If nParaffins Then
            frm = My.Forms.frmPVTLabFluidAnalysisNPar
        Else
            frm = My.Forms.frmPVTLabFluidAnalysis
        End If
        ' handle GOR
        frm.lblGOR.Visible = mShowGOR
        frm.txtGOR.Visible = mShowGOR
        frm.cboGOR.Visible = mShowGOR
        ' handle wax
        frm.txtTotWaxContent.Enabled = mShowWax
        frm.lblTotWaxContentUnit.Enabled = mShowWax
        frm.cbxEstWaxContent.Enabled = mShowWax
        ' handle mw, sg
        frm.txtMW.Enabled = mShowMWSG
        frm.optHeavSCN.Enabled = mShowMWSG
        frm.optTotLiq.Enabled = mShowMWSG
        frm.optSTOil.Enabled = mShowMWSG
        frm.txtSG.Enabled = mShowMWSG
        frm.chkAPIdeg.Enabled = mShowMWSG
        frm.optSgHeavSCN.Enabled = mShowMWSG
        frm.optSgTotLiq.Enabled = mShowMWSG
        frm.optSgSTOil.Enabled = mShowMWSG

        ' handle single fluid or recombined fluid
        If mShowGOR Then
            frm.fraRecombFluid.Text = "Recombined fluid"
            frm.fraRecombFluid.Height = 57
            frm.lblTotalAmtFluid.Top = 37
            frm.txtTotalAmtFluid.Top = 33
            frm.cboTotalAmountFluid.Top = 32
        Else
            frm.fraRecombFluid.Text = "Total fluid"
            frm.fraRecombFluid.Height = 45
            frm.lblTotalAmtFluid.Top = 22
            frm.txtTotalAmtFluid.Top = 18
            frm.cboTotalAmountFluid.Top = 17
        End If
        ' handle option button for EOS name
        If mFluid Then
            frm.optTotLiq.Text = "Total liquid"
        Else
            If nParaffins Then
                frm.optTotLiq.Text = "Total fluid"
            Else
                frm.optTotLiq.Text = "Single fluid"
            End If
        End If

    End Sub

    Public Sub UpDownStartComp_Click(ByRef nParaffins As Boolean, ByRef mAction As Integer)
        Dim I As Integer
        Dim J As Integer
        Dim vEndIndex As Integer
        Dim myValue As String
        Dim Found As Boolean = False
        Dim frm As Object
        ' mAction is the step direction, 1 for up and -1 for down. vEndIndex is the farthest index
        ' the search from the current entry may reach in that direction.
        If mAction = 1 Then
            vEndIndex = MAXCOMPONENTS
        ElseIf mAction = -1 Then
            vEndIndex = 1
        End If
        If nParaffins Then
            frm = My.Forms.frmPVTLabFluidAnalysisNPar
        Else
            frm = My.Forms.frmPVTLabFluidAnalysis
        End If
        ' get current value
        myValue = UCase(Trim(frm.txtStartComp.Text))
        ' search for value in component array
        For I = 1 To MAXCOMPONENTS
            If gComponents(I) = myValue Then
                ' Scans from the neighbour of the match in the step direction and takes the first
                ' entry that is C followed by a number. For example, with entries C6, BENZENE and
                ' C7 and current C6, pressing up skips BENZENE and gives C7.
                For J = I + mAction To vEndIndex Step mAction
                    If UCase(VB.Left(gComponents(J), 1)) = "C" AndAlso IsNumeric(Mid(gComponents(J), 2)) Then
                        frm.txtStartComp.Text = gComponents(J)
                        Found = True
                        Exit For
                    End If
                Next J
                ' Stops after the first matching entry, whether or not a neighbour was found.
                Exit For
            End If
        Next I
        ' Reached when the text is not in the list or no carbon-number entry lies beyond it. The
        ' scan then restarts from the far end, so down from the first carbon entry gives the last
        ' one, and up from the last gives the first.
        If Not Found Then
            ' no neighbour in list, reset loop
            If mAction = -1 Then
                J = MAXCOMPONENTS : vEndIndex = 1
            ElseIf mAction = 1 Then
                J = 1 : vEndIndex = MAXCOMPONENTS
            End If
            For I = J To vEndIndex Step mAction
                If UCase(VB.Left(gComponents(I), 1)) = "C" AndAlso IsNumeric(Mid(gComponents(I), 2)) Then
                    frm.txtStartComp.Text = gComponents(I)
                    Exit For
                End If
            Next I
        End If
        frm.txtStartComp.Refresh()
    End Sub
    Public Sub UpDownStartNPComp_Click(ByRef nParaffins As Boolean, ByRef mAction As Integer)
        Dim I As Integer
        Dim J As Integer
        Dim vEndIndex As Integer
        Dim myValue As String
        Dim Found As Boolean = False
        Dim frm As Object
        If mAction = 1 Then
            vEndIndex = MAXCOMPONENTS
        ElseIf mAction = -1 Then
            vEndIndex = 1
        End If
        If nParaffins Then
            frm = My.Forms.frmPVTLabFluidAnalysisNPar
        Else
            frm = My.Forms.frmPVTLabFluidAnalysis
        End If
        ' get current value
        myValue = UCase(Trim(frm.txtStartNPComp.Text))
        ' The box shows an N prefix, which is swapped for C so the value can be found in
        ' gComponents; for example, N8 is looked up as C8.
        myValue = "C" & VB.Mid(myValue, 2)
        ' search for value in component array
        For I = 1 To MAXCOMPONENTS
            If gComponents(I) = myValue Then
                For J = I + mAction To vEndIndex Step mAction
                    If UCase(VB.Left(gComponents(J), 1)) = "C" AndAlso IsNumeric(Mid(gComponents(J), 2)) Then
                        ' The found entry is shown with N again, so C9 is written as N9.
                        frm.txtStartNPComp.Text = "N" & Mid(gComponents(J), 2)
                        Found = True
                        Exit For
                    End If
                Next J
                Exit For
            End If
        Next I
        If Not Found Then
            ' no neighbour in list, reset loop
            If mAction = -1 Then
                J = MAXCOMPONENTS : vEndIndex = 1
            ElseIf mAction = 1 Then
                J = 1 : vEndIndex = MAXCOMPONENTS
            End If
            For I = J To vEndIndex Step mAction
                If UCase(VB.Left(gComponents(I), 1)) = "C" AndAlso IsNumeric(Mid(gComponents(I), 2)) Then
                    frm.txtStartNPComp.Text = "N" & Mid(gComponents(I), 2)
                    Exit For
                End If
            Next I
        End If
        frm.txtStartNPComp.Refresh()
    End Sub
    Public Sub SetGridForPseudoComponents(ByVal nParaffins As Boolean, ByVal aSpreadIndex As Integer, ByVal aMaxRows As Integer)
        Dim frm As Object
        If nParaffins Then
            frm = My.Forms.frmPVTLabFluidAnalysisNPar
        Else
            frm = My.Forms.frmPVTLabFluidAnalysis
        End If
        With frm.fpsDefCuts(aSpreadIndex).ActiveSheet
            ' The row count is applied before the visibility check, so zero rows also empties the
            ' grid.
            .RowCount = aMaxRows
        End With
        ' When there are no rows, the grid and its rollup button are hidden and the user-defined
        ' cuts box is unchecked.
        If aMaxRows <= 0 Then
            frm.fpsDefCuts(aSpreadIndex).Visible = False
            frm.cmdDefCutsRollup(aSpreadIndex).Visible = False
            frm.cbxUserDefCuts(aSpreadIndex).CheckState = System.Windows.Forms.CheckState.Unchecked
        Else
            ' Only the visible height is capped at DEFAULTHEIGHT rows; the sheet keeps aMaxRows
            ' rows. Height is the header row height plus RowHeight per visible row plus 2. For
            ' example, a header of 20, RowHeight 15 and 3 rows give 20 + 45 + 2 = 67.
            If aMaxRows > DEFAULTHEIGHT Then aMaxRows = DEFAULTHEIGHT
            ' header is 1
            frm.fpsDefCuts(aSpreadIndex).Height = frm.fpsDefCuts(aSpreadIndex).ActiveSheet.ColumnHeader.Rows(0).Height + (RowHeight * aMaxRows) + 2
        End If


    End Sub
    ''' <summary>
    ''' Empty text is accepted, with aOK and aEmpty both True. Otherwise aEmpty is False, and aOK is
    ''' True only for a number of at least 5.5, so "5" is rejected and "5.5" passes. Each rejection
    ''' shows a message box first.
    ''' </summary>
    Public Sub ValidateCutValue(ByRef aCutValue As String, ByRef aOK As Boolean, ByRef aEmpty As Boolean)
        If VB.Len(aCutValue) = 0 Then
            aOK = True
            aEmpty = True
            Exit Sub
        End If
        aEmpty = False
        If Not MF_IsNumeric(aCutValue) Then
            MsgBox("The Carbon Number must be a numerical value.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
            aOK = False
            Exit Sub
        End If
        Dim carbon As Double = MF_CDbl(aCutValue)
        If carbon < 5.5 Then
            MsgBox("The Carbon Number must be 5.5 or greater.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
            aOK = False
            Exit Sub
        End If
        aOK = True
    End Sub
End Module
