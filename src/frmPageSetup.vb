' Lets the user edit the print settings of the active sheet in frmMFWin.fpsOutput. On Load,
' GetPageSetupSettings copies orientation, scaling, margins and centering from that sheet's
' PrintInfo into the controls. OK, Preview and Print each push the control values back through
' SetPageSetupValues, close the form, and then either save the settings or start preview or
' printing in frmMFWin. Margins are shown as the stored value divided by 96 and written back
' multiplied by 96. The blnLoadingSettings flag, shared by the Load handler and
' nudScaling_ValueChanged, keeps the initial fill from switching the selected scaling option.
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmPageSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only around the GetPageSetupSettings call in Load. That method catches its own errors,
    ''' so the flag is always cleared afterwards.
    ''' </summary>
    Private blnLoadingSettings As Boolean

    ''' <summary>
    ''' Any error, such as a value outside a NumericUpDown's Minimum or Maximum, jumps to the
    ''' handler, which shows a message and leaves the remaining controls unfilled.
    ''' </summary>
    Private Sub GetPageSetupSettings()
        On Error GoTo ErrHandler

        If frmMFWin.fpsOutput.ActiveSheet.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait Then
            Me.optOrientation(0).Checked = True
        Else
            Me.optOrientation(1).Checked = True
        End If

        ' ZoomFactor is stored as a fraction but shown as a percent, so 0.75 appears as 75.
        nudScaling1.Value = CDec(CStr(frmMFWin.fpsOutput.ActiveSheet.PrintInfo.ZoomFactor * 100))
        nudScaling2.Value = CDec(CStr(frmMFWin.fpsOutput.ActiveSheet.PrintInfo.SmartPrintPagesWide))
        nudScaling3.Value = CDec(CStr(frmMFWin.fpsOutput.ActiveSheet.PrintInfo.SmartPrintPagesTall))

        With frmMFWin.fpsOutput.ActiveSheet.PrintInfo
            ' Margins that come to more than 10 or less than 0 after dividing by 96 are shown as
            ' 0, so 1152 gives 12 and displays 0.
            If ((.Margin.Top / 96) > 10) Or ((.Margin.Top / 96) < 0) Then
                Me.nudMarginTop.Value = 0
            ElseIf ((.Margin.Top Mod 96) > 0) Then 'check if margin is not a whole number
                Me.nudMarginTop.Value = CDec(VB6.Format((.Margin.Top / 96), "0.00"))
            Else
                Me.nudMarginTop.Value = CDec(CStr(.Margin.Top / 96))
            End If
        End With

        'set LEFT margin display
        With frmMFWin.fpsOutput.ActiveSheet.PrintInfo
            ' Same range and rounding rule as the top margin.
            If ((.Margin.Left / 96) > 10) Or ((.Margin.Left / 96) < 0) Then
                Me.nudMarginLeft.Value = 0
            ElseIf ((.Margin.Left Mod 96) > 0) Then
                Me.nudMarginLeft.Value = CDec(VB6.Format((.Margin.Left / 96), "0.00"))
            Else
                Me.nudMarginLeft.Value = CDec(CStr(.Margin.Left / 96))
            End If
        End With

        'set RIGHT margin display
        With frmMFWin.fpsOutput.ActiveSheet.PrintInfo
            If ((.Margin.Right / 96) > 10) Or ((.Margin.Right / 96) < 0) Then
                Me.nudMarginRight.Value = 0
            ElseIf ((.Margin.Right Mod 96) > 0) Then
                Me.nudMarginRight.Value = CDec(VB6.Format((.Margin.Right / 96), "0.00"))
            Else
                Me.nudMarginRight.Value = CDec(CStr(.Margin.Right / 96))
            End If
        End With

        'set BOTTOM margin display
        With frmMFWin.fpsOutput.ActiveSheet.PrintInfo
            If ((.Margin.Bottom / 96) > 10) Or ((.Margin.Bottom / 96) < 0) Then
                Me.nudMarginBottom.Value = 0
            ElseIf ((.Margin.Bottom Mod 96) > 0) Then
                Me.nudMarginBottom.Value = CDec(VB6.Format((.Margin.Bottom / 96), "0.00"))
            Else
                Me.nudMarginBottom.Value = CDec(CStr(.Margin.Bottom / 96))
            End If
        End With
        'get centering settings
        With frmMFWin.fpsOutput.ActiveSheet.PrintInfo
            ' Checkbox 0 stands for horizontal centering and checkbox 1 for vertical; each
            ' Centering value sets both boxes.
            If .Centering = FarPoint.Win.Spread.Centering.Both Then
                Me.cbxCenterPage(0).CheckState = System.Windows.Forms.CheckState.Checked
                Me.cbxCenterPage(1).CheckState = System.Windows.Forms.CheckState.Checked
            ElseIf .Centering = FarPoint.Win.Spread.Centering.Horizontal Then
                Me.cbxCenterPage(0).CheckState = System.Windows.Forms.CheckState.Checked
                Me.cbxCenterPage(1).CheckState = System.Windows.Forms.CheckState.Unchecked
            ElseIf .Centering = FarPoint.Win.Spread.Centering.Vertical Then
                Me.cbxCenterPage(0).CheckState = System.Windows.Forms.CheckState.Unchecked
                Me.cbxCenterPage(1).CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.cbxCenterPage(0).CheckState = System.Windows.Forms.CheckState.Unchecked
                Me.cbxCenterPage(1).CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End With
        Exit Sub

ErrHandler:
        MsgBox("A run-time error has occured in GetPageSetupSettings. Error details are as follows:" & vbCr & vbCr & ErrorToString(), MsgBoxStyle.Exclamation, "Multiflash")
        Exit Sub
    End Sub
    ''' <summary>
    ''' Closes without writing anything back. The other buttons call it to close after they have
    ''' applied their changes.
    ''' </summary>
    Private Sub cmdcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only OK calls frmMFWin.SavePageSetupSettings; Preview and Print apply the values to the
    ''' sheet without saving them.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        SetPageSetupValues()
        frmMFWin.SavePageSetupSettings()
        Me.cmdcancel_Click(Me.CmdCancel, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' The form is closed before the preview is opened.
    ''' </summary>
    Private Sub CmdPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdPreview.Click
        SetPageSetupValues()
        Me.cmdcancel_Click(Me.CmdCancel, New System.EventArgs)
        frmMFWin.mnuFilePrintPreview_Click()
    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        SetPageSetupValues()
        Me.cmdcancel_Click(Me.CmdCancel, New System.EventArgs)
        frmMFWin.mnuFilePrintResults_Click(Nothing, New System.EventArgs())
    End Sub

    Private Sub frmPageSetup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Owner-draw mode makes tbsPageSetup_DrawItem paint the tabs. The direct call shows the
        ' frame matching the initially selected tab.
        tbsPageSetup.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        tbsPageSetup_SelectedIndexChanged(tbsPageSetup, New System.EventArgs())
        'center the form on the page...
        Dim xpos, ypos As Single
        Dim scaleHeight, scaleWidth As Single
        scaleHeight = Me.Height
        scaleWidth = Me.Width
        ' ypos and xpos are filled by PosForm, and the size is reassigned from the same variables
        ' after the call.
        PosForm(scaleHeight, scaleWidth, ypos, xpos)
        Me.Width = CInt(scaleWidth)
        Me.Height = CInt(scaleHeight)
        Me.Top = CInt(ypos)
        Me.Left = CInt(xpos)

        ' This runs during Load. The scaling ValueChanged handler checks the loading flag, so
        ' filling the boxes here does not change the chosen scaling option.
        blnLoadingSettings = True
        GetPageSetupSettings()
        blnLoadingSettings = False
    End Sub
    ''' <summary>
    ''' Inverse of GetPageSetupSettings. It has no error handler, so any exception reaches the
    ''' button handler that called it.
    ''' </summary>
    Private Sub SetPageSetupValues()
        If Me.optOrientation(0).Checked Then
            frmMFWin.fpsOutput.ActiveSheet.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
        Else
            frmMFWin.fpsOutput.ActiveSheet.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
        End If
        ' CInt rounds the percent before dividing, so 75 becomes 0.75.
        frmMFWin.fpsOutput.ActiveSheet.PrintInfo.ZoomFactor = CInt(Me.nudScaling1.Value) / 100 'Convert%->float
        frmMFWin.fpsOutput.ActiveSheet.PrintInfo.SmartPrintPagesWide = CInt(Me.nudScaling2.Value)
        frmMFWin.fpsOutput.ActiveSheet.PrintInfo.SmartPrintPagesTall = CInt(Me.nudScaling3.Value)
        ' CInt rounds the product, so 1.04 gives 99.84 and stores 100. This matches the 100 that
        ' displayed as 1.04.
        frmMFWin.fpsOutput.ActiveSheet.PrintInfo.Margin.Top = CInt(CDbl(Me.nudMarginTop.Value) * 96)
        frmMFWin.fpsOutput.ActiveSheet.PrintInfo.Margin.Left = CInt(CDbl(Me.nudMarginLeft.Value) * 96)
        frmMFWin.fpsOutput.ActiveSheet.PrintInfo.Margin.Right = CInt(CDbl(Me.nudMarginRight.Value) * 96)
        frmMFWin.fpsOutput.ActiveSheet.PrintInfo.Margin.Bottom = CInt(CDbl(Me.nudMarginBottom.Value) * 96)

        ' Both boxes checked gives Both; otherwise whichever single box is checked decides, and
        ' neither gives None.
        If Me.cbxCenterPage(0).CheckState = System.Windows.Forms.CheckState.Checked And Me.cbxCenterPage(1).CheckState = System.Windows.Forms.CheckState.Checked Then
            frmMFWin.fpsOutput.ActiveSheet.PrintInfo.Centering = FarPoint.Win.Spread.Centering.Both
        ElseIf Me.cbxCenterPage(0).CheckState = System.Windows.Forms.CheckState.Checked Then
            frmMFWin.fpsOutput.ActiveSheet.PrintInfo.Centering = FarPoint.Win.Spread.Centering.Horizontal
        ElseIf Me.cbxCenterPage(1).CheckState = System.Windows.Forms.CheckState.Checked Then
            frmMFWin.fpsOutput.ActiveSheet.PrintInfo.Centering = FarPoint.Win.Spread.Centering.Vertical
        Else
            frmMFWin.fpsOutput.ActiveSheet.PrintInfo.Centering = FarPoint.Win.Spread.Centering.None
        End If
    End Sub

    Private Sub nudMargin_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nudMarginTop.Validating, _
        nudMarginBottom.Validating, nudMarginLeft.Validating, nudMarginRight.Validating
        ' A box left blank has its text restored from its current Value. The late-bound calls on
        ' sender depend on it being a NumericUpDown.
        If sender.Text = "" Then
            sender.Text = sender.value
        End If
    End Sub

    ''' <summary>
    ''' Typing in a scaling box selects the option that box belongs to.
    ''' </summary>
    Private Sub nudScaling_KeyDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudScaling1.KeyDown, nudScaling2.KeyDown, nudScaling3.KeyDown
        SelectScalingOption(CType(sender, NumericUpDown))
    End Sub

    Private Sub nudScaling_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nudScaling1.Validating, _
        nudScaling2.Validating, nudScaling3.Validating
        If sender.Text = "" Then
            sender.Text = sender.value
        End If
    End Sub

    Private Sub nudMargin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMarginTop.ValueChanged, _
        nudMarginBottom.ValueChanged, nudMarginLeft.ValueChanged, nudMarginRight.ValueChanged
        Dim thisMargin As NumericUpDown = CType(sender, NumericUpDown)
        ' Fractional values show two decimal places and whole values none, so 1.5 shows as 1.50
        ' and 2 shows as 2.
        Dim intPart As Double = CDbl(thisMargin.Value)
        If Math.Floor(intPart) <> intPart Then
            thisMargin.DecimalPlaces = 2
        Else
            thisMargin.DecimalPlaces = 0
        End If

    End Sub
    ''' <summary>
    ''' Compares by Name. nudScaling1 selects option 0, and either of the other two boxes selects
    ''' option 1.
    ''' </summary>
    Private Sub SelectScalingOption(ByVal NUDCtrl As NumericUpDown)
        If NUDCtrl.Name = nudScaling1.Name Then
            optScaling(0).Checked = True
        Else
            optScaling(1).Checked = True
        End If
    End Sub


    Private Sub nudScaling_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudScaling1.ValueChanged, _
        nudScaling2.ValueChanged, nudScaling3.ValueChanged

        ' During Load the form is not yet visible, so the Visible check also stops values set
        ' before display from changing the option.
        If Me.Visible AndAlso Not blnLoadingSettings Then SelectScalingOption(CType(sender, NumericUpDown))
    End Sub

    Private Sub tbsPageSetup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbsPageSetup.SelectedIndexChanged
        ' SelectedIndex is zero-based while fraPage is indexed from 1, so tab 0 shows fraPage(1)
        ' and hides fraPage(2).
        Dim intIndex As Integer = Me.tbsPageSetup.SelectedIndex + 1
        Dim I As Integer
        For I = 1 To 2
            If intIndex = I Then
                Me.fraPage(CShort(I)).Visible = True
            Else
                Me.fraPage(CShort(I)).Visible = False
            End If
        Next I
    End Sub

    Private Sub tbsPageSetup_DrawItem(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DrawItemEventArgs) _
    Handles tbsPageSetup.DrawItem
        Dim sf As New StringFormat
        ' Paints each tab with the Control colour and centred black text. The selected tab's
        ' rectangle is grown by 2 pixels on each side.
        Dim thisPage As TabPage = tbsPageSetup.TabPages(e.Index)
        Dim rec As Rectangle = tbsPageSetup.GetTabRect(e.Index)

        Dim backBrush As SolidBrush = New SolidBrush( _
            System.Drawing.Color.FromKnownColor(KnownColor.Control))
        Dim foreBrush As SolidBrush = New SolidBrush( _
            System.Drawing.Color.Black)

        sf.Alignment = System.Drawing.StringAlignment.Center
        sf.LineAlignment = System.Drawing.StringAlignment.Center

        If ((e.State And DrawItemState.Selected) <> 0) Then
            rec.Inflate(2, 2)
        End If

        e.Graphics.FillRectangle(backBrush, rec)
        Dim txt As String = thisPage.Text
        e.Graphics.DrawString(txt, e.Font, foreBrush, rec, sf)

        ' The brushes and StringFormat are created on every draw call, so they are disposed here.
        backBrush.Dispose()
        foreBrush.Dispose()
        sf.Dispose()
    End Sub

End Class
