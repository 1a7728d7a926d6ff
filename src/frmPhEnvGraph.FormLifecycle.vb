' Handles the chart form's lifecycle: the constructor builds the controls and runs
' FormLoad_Routine, the Load event runs FormActivate_Routine, resizing lays out the chart and
' controls, and closing either clears or goes to the close handler.
Option Strict Off
Option Explicit On

Imports Steema.TeeChart.Styles

Partial Friend Class frmPhEnvGraph
	Inherits System.Windows.Forms.Form
    Private coord(2) As Double

    Public Sub New()
        InitializeComponent()
        FormLoad_Routine()
    End Sub

	Private Sub frmPhEnvGraph_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		FormActivate_Routine()
	End Sub

    Private Sub frmPhEnvGraph_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

        ' Layout runs only when the form is not minimized.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            If Width > 233 Then TChartPanel.Width = Width - 227
            TChartPanel.Width = Me.Width - 13
            If Height > 153 Then TChartPanel.Height = Height - 151
            TeeCommander1.Width = TChartPanel.Width
            ' The checkboxes and buttons sit at fixed offsets below the chart's height, so they
            ' move with the chart.
            cmdAddData.Top = TChartPanel.Top + TChart1.Height + 37
            cbxKeep.Top = TChartPanel.Top + TChart1.Height + 7
            cbxPresLog.Top = cbxKeep.Top + 17
            cbxGrid.Top = cbxPresLog.Top + 16
            cmdWriteToExcel.Top = cmdAddData.Top
            cmdOptions.Top = cmdAddData.Top
            cmdClear.Top = cmdAddData.Top
            cmdPrint.Top = cmdAddData.Top
            cmdCopy.Top = cmdAddData.Top
            cmdClose.Top = cmdAddData.Top
            ' Buttons are placed right to left from cmdClose with 11-pixel gaps; for example, a
            ' 600-wide chart and a 75-wide cmdClose give Left 527, and a 75-wide cmdCopy then gets
            ' 441.
            cmdClose.Left = TChart1.Width - cmdClose.Width + 2
            cmdCopy.Left = cmdClose.Left - cmdCopy.Width - 11
            cmdPrint.Left = cmdCopy.Left - cmdPrint.Width - 11
            cmdClear.Left = cmdPrint.Left - cmdClear.Width - 11
            cmdOptions.Left = cmdClear.Left - cmdOptions.Width - 11
            cmdWriteToExcel.Left = cmdOptions.Left - cmdWriteToExcel.Width - 11
            cmdAddData.Left = cmdWriteToExcel.Left - cmdAddData.Width - 11
            lblCoord.Location = New Point(TeeCommander1.Width - 200, TeeCommander1.Height - 30)
        End If

    End Sub

    Private Sub frmPhEnvGraph_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' If ClearOptionSelected is set, the clear handler runs and the form closes; otherwise
        ' cmdClose_Click runs and this close is cancelled.
        If ClearOptionSelected Then
            cmdClear_Click(cmdClear, New System.EventArgs())
        Else
            cmdClose_Click(cmdClose, New System.EventArgs())
            e.Cancel = True
        End If
    End Sub

End Class
