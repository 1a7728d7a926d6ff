' Handles the command buttons and check boxes of the phase envelope graph form, which drive a
' TeeChart control. Clear resets the chart, the per-series point counters in ctr_Points and the
' set counter mSetNo, then disables the controls until data is plotted again. Close, when Keep is
' unchecked, uses the same state to drop the last series and falls back to Clear if none remain.
' Add Data and Options open modal dialogs and then rerun FormActivate_Routine to refresh the form.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Partial Friend Class frmPhEnvGraph
	Inherits System.Windows.Forms.Form

	Private Sub cbxPresLog_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbxPresLog.CheckStateChanged

        Cursor = System.Windows.Forms.Cursors.WaitCursor

        If cbxPresLog.CheckState = System.Windows.Forms.CheckState.Checked Then
            ' Log scaling is applied only when both left-axis limits are not negative; otherwise
            ' the box is set back to unchecked, which raises this event again and takes the Else
            ' branch so the axis stays linear.
            If TChart1.Axes.Left.Minimum >= 0# And TChart1.Axes.Left.Maximum >= 0# Then
                TChart1.Axes.Left.Logarithmic = True
            Else
                MsgBox("The minimum and maximum value of " & frmPhaseEnvelope.YAxisQty & " must be greater than 0 to scale the log axis.")
                cbxPresLog.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        Else
            TChart1.Axes.Left.Logarithmic = False
        End If

        Cursor = System.Windows.Forms.Cursors.Default
	End Sub

	Private Sub cmdAddData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddData.Click
        gCalledFrom = Me
        ' Disposing the default instance first means the dialog opens as a freshly created form.
        frmAddExpGraphData.Dispose()
        frmAddExpGraphData.ShowDialog()
        FormActivate_Routine()
	End Sub

	Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        Dim I As Integer

        cbxPresLog.CheckState = System.Windows.Forms.CheckState.Unchecked
        cbxGrid.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' Counters start at index 1 and zeroing stops at the first zero entry, so used counters
        ' must be contiguous from 1.
        I = 1
        Do While ctr_Points(I) <> 0
            ctr_Points(I) = 0
            I = I + 1
        Loop

        mSetNo = 0
        'clears the graph
        TChart1.Series.Clear()

        TChart1.Axes.Left.Title.Caption = vbNullString
        TChart1.Axes.Bottom.Title.Caption = vbNullString

        CType(TChart1.Header, Steema.TeeChart.Drawing.TextShape).Text = ""

        TChart1.Axes.Visible = False
        TChart1.Walls.Visible = False

        cbxKeep.CheckState = System.Windows.Forms.CheckState.Unchecked
        cbxKeep.Enabled = False
        cmdOptions.Enabled = False
        cmdPrint.Enabled = False
        cmdCopy.Enabled = False
        cmdWriteToExcel.Enabled = False
        cbxPresLog.Enabled = False
        cmdAddData.Enabled = False
        cbxGrid.Enabled = False
        TeeCommander1.Enabled = False
        CType(TChart1.Axes.Bottom.Grid, Steema.TeeChart.Drawing.ChartPen).Color = Color.Gray
        TChart1.Axes.Bottom.Grid.Style = Drawing2D.DashStyle.Dot
        CType(TChart1.Axes.Left.Grid, Steema.TeeChart.Drawing.ChartPen).Color = Color.Gray
        TChart1.Axes.Left.Grid.Style = Drawing2D.DashStyle.Dot

        ' Redisplay is reset only when the axis quantities are unchanged.
        If frmPhaseEnvelope.DifferentQty = False Then
            'The axis qty is not different, only the options have changed
            frmPhaseEnvelope.Redisplay = False
        End If
        gPhEnvGraphPresent = False

        lblCoord.Text = vbNullString
	End Sub

	Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        If cbxKeep.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            'only the last set will need to be removed, since
            'it was just added to the graph
            If mSetNo <> 0 Then
                ' The last series' zero-based index is recomputed from the chart; with three
                ' series it is 2, that series is removed and its counter at index 3 is zeroed. If
                ' the removed series had index 0, the chart is now empty and the whole graph is
                ' cleared instead.
                mSetNo = TChart1.Series.Count - 1
                TChart1.Series.Remove(TChart1.Series(mSetNo))

                If mSetNo = 0 Then
                    cmdClear_Click(cmdClear, New System.EventArgs())
                Else
                    ctr_Points(mSetNo + 1) = 0
                End If

            End If
        End If

        HideForm(Me)
        ButtonPressed = 0
	End Sub

    'OBSOLETE - USING THE COPY COMMAND IN TEECOMMANDER1 ON RHS PANEL
    '       DOES THE SAME THING.
	Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click
        TChart1.Export.Image.Metafile.CopyToClipboard()
	End Sub

	Private Sub cmdOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOptions.Click
        gCalledOptFrom = Me
        cmdLegendPressed = True

        frmPhEnvLegend.ShowDialog()
        FormActivate_Routine()
	End Sub

	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        TChart1.Printer.Preview()
	End Sub

End Class
