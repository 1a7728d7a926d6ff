Option Strict Off
Option Explicit On

Imports Steema.TeeChart
Imports Steema.TeeChart.Styles
Imports Microsoft.VisualBasic.Compatibility

Friend Class frmPhEnvLegend
	Inherits System.Windows.Forms.Form

    Private status As Boolean
    'holds the graph to be selected
    Private mSelectedSeriesNo As Integer
    'used to store what form called drop-down selection by user. If a different form has called,
    'mSelectedSeriesNo must be reset.
    Private mPreviousCallingOption As Form
    Private mIsInitialised As Boolean

    Public Sub Update_LineStyles()

        'Adjusted to cope with line styles that TeeChart permits
        cboLineStyle.Items.Add("Solid")
        cboLineStyle.Items.Add("Dash")
        cboLineStyle.Items.Add("Dot")
        cboLineStyle.Items.Add("Dash Dot")
        cboLineStyle.Items.Add("Dash Dot Dot")

    End Sub

    Public Sub Update_PointStyles()

        'Adjusted to cope with point styles that TeeChart permits.
        cboPointStyle.Items.Add("Square")
        cboPointStyle.Items.Add("Circle")
        cboPointStyle.Items.Add("Triangle")
        cboPointStyle.Items.Add("Down Triangle")
        cboPointStyle.Items.Add("Cross")
        cboPointStyle.Items.Add("Diagonal Cross")
        cboPointStyle.Items.Add("Star")
        cboPointStyle.Items.Add("Diamond")
        cboPointStyle.Items.Add("Left Triangle")
        cboPointStyle.Items.Add("Right Triangle")

    End Sub

    Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click

        'Replot all plots

        Dim Counter As Integer
        Dim DummySeries As Line
        Dim PointsSeries As Points

        Counter = Val(NUpDnGraphNo.Value)

        ' Leaving status False here keeps cmdOK_Click from hiding the dialog.
        If Counter < 1 Or Counter > gCalledOptFrom.TChart1.Series.Count Then
            MsgBox("Please specify a valid graph no. The valid range is 1 to " & gCalledOptFrom.TChart1.Series.Count)
            status = False
            Exit Sub
        End If

        If Trim(txtLegend.Text) = "" Then
            MsgBox("Please specify Legend for this graph.")
            status = False
            Exit Sub
        End If

        ' The graph number shown to the user is 1-based and series indexes are 0-based. For
        ' example, graph 3 is Series(2).
        Counter = Counter - 1

        With gCalledOptFrom.TChart1
            .Series(Counter).Title = Trim(txtLegend.Text)
        End With

        'If the line width is too big, display won't fit the legend box.
        If Val(Me.NUpDnLineWidth.Value) > 100 Then
            Me.NUpDnLineWidth.Value = 100
        ElseIf Val(Me.NUpDnLineWidth.Value) < 1 Then
            Me.NUpDnLineWidth.Value = 1
        End If

        If TypeOf gCalledOptFrom.TChart1.Series(Counter) Is Line Then
            DummySeries = gCalledOptFrom.TChart1.Series(Counter)
            ' The disabled txtColor box serves as the colour swatch; its BackColor holds the
            ' colour to apply.
            DummySeries.Color = txtColor.BackColor

            DummySeries.Marks.Font.Color = txtColor.BackColor

            DummySeries.LinePen.Width = NUpDnLineWidth.Value
            ' The selected index is used directly as the pen style, so the item order in
            ' Update_LineStyles must match the TeeChart dash style order. The same applies to the
            ' point styles at 424 and 544.
            DummySeries.LinePen.Style = cboLineStyle.SelectedIndex

        Else
            PointsSeries = gCalledOptFrom.TChart1.Series(Counter)
            PointsSeries.Pointer.Pen.Color = txtColor.BackColor
            PointsSeries.Pointer.Brush.Color = txtColor.BackColor

            ' Combo indexes 8 and 9 are written as pointer styles 10 and 11, and the branch at 541
            ' maps them back. Both mappings must change together, or the combo will show a
            ' different shape from the one set on the series.
            If cboPointStyle.SelectedIndex = 8 Or cboPointStyle.SelectedIndex = 9 Then
                '8 and 9 are reserved for diagonal cross and star. But, recent tee chart V7 has these
                'missing. Hence these are conflicting with left and right triangles.
                PointsSeries.Pointer.Style = cboPointStyle.SelectedIndex + 2
            Else
                PointsSeries.Pointer.Style = cboPointStyle.SelectedIndex
            End If

            'To globally control the pointer width causing the legend feasible. This is not
            'applicable for line style. Hence must be treated separately.
            PointsSeries.Pointer.Pen.Width = NUpDnLineWidth.Value

        End If

        status = True


    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        ' The selection is remembered so the next showing reopens on the same graph.
        ' FormLoad_Routine clears it when a different form is the caller.
        mSelectedSeriesNo = Val(NUpDnGraphNo.Value)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        HideForm(Me)

    End Sub

    'To open the color selection box.
    Private Sub cmdColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdColor.Click

        ' Any error, such as a graph number beyond the series count, leaves the colour unchanged
        ' without a message.
        On Error GoTo cmdColorErrorHandler

        With frmMFWin.cdbColor
            .Color = CType(gCalledOptFrom.TChart1.Series(Val(NUpDnGraphNo.Value) - 1).Color, System.Drawing.Color)

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtColor.BackColor = .Color
            End If
        End With

        Exit Sub

cmdColorErrorHandler:


    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click

        DeletedPlot = Val(NUpDnGraphNo.Value)

        If DeletedPlot < 1 Or DeletedPlot > gCalledOptFrom.TChart1.Series.Count Then
            MsgBox("Please specify a valid graph number. The valid range is 1 to " & gCalledOptFrom.TChart1.Series.Count)
            DeletedPlot = 0
            Exit Sub
        End If

        ' 36 is Yes/No buttons (4) plus the question icon (32).
        If MsgBox("Are you sure you want to delete graph number " & DeletedPlot & "?", 36) = MsgBoxResult.Yes Then
            'To delete the plot
            gCalledOptFrom.FormActivate_Routine()
        End If

        'Amount of plots has been reduced.
        NUpDnGraphNo.Maximum = gCalledOptFrom.TChart1.Series.Count
        ' DeletedPlot returns to 0 on every path through this handler, including when the user
        ' answers No.
        DeletedPlot = 0
        'To update the selected graph
        NUpDnGraphNo_Leave(NUpDnGraphNo, New System.EventArgs())

        Exit Sub

    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        mSelectedSeriesNo = Val(NUpDnGraphNo.Value)
        cmdApply_Click(cmdApply, New System.EventArgs())

        'Close the dialogue only if apply executes and status is true.
        If status = True Then
            ' Ending the modal dialog through DialogResult first lets Mono enable the chart again,
            ' which it does not do when the dialog is only hidden.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            HideForm(Me)
        End If
    End Sub


    Private Sub frmPhEnvLegend_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FormActivate_Routine()
        NUpDnGraphNo_Leave(NUpDnGraphNo, New System.EventArgs())
    End Sub
   
    Private Sub NUpDnGraphNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUpDnGraphNo.Leave
        If Me.mIsInitialised = False Then
            Exit Sub
        End If

        Dim Counter As Integer
        Dim DummySeries As Line
        Dim PointsSeries As Points

        'Displays the values for selected series.

        Counter = Val(NUpDnGraphNo.Value)

        If Counter >= 1 And Counter <= gCalledOptFrom.TChart1.Series.Count Then

            Counter = Counter - 1

            txtLegend.Text = gCalledOptFrom.TChart1.Series(Counter).Title

            If TypeOf gCalledOptFrom.TChart1.Series(Counter) Is Line Then
                cboPointStyle.Visible = False
                cboLineStyle.Visible = True

                DummySeries = gCalledOptFrom.TChart1.Series(Counter)
                txtColor.BackColor = DummySeries.Color
                NUpDnLineWidth.Value = DummySeries.LinePen.Width
                cboLineStyle.SelectedIndex = DummySeries.LinePen.Style
            Else
                cboLineStyle.Visible = False
                cboPointStyle.Visible = True

                PointsSeries = gCalledOptFrom.TChart1.Series(Counter)
                txtColor.BackColor = PointsSeries.Pointer.Pen.Color
                NUpDnLineWidth.Value = PointsSeries.Pointer.Pen.Width

                ' A pointer style of 8 or 9 read from the chart also lands on combo index 8 or 9.
                If PointsSeries.Pointer.Style = 10 Or PointsSeries.Pointer.Style = 11 Then
                    cboPointStyle.SelectedIndex = PointsSeries.Pointer.Style - 2
                Else
                    cboPointStyle.SelectedIndex = PointsSeries.Pointer.Style
                End If

            End If
        Else
            ' Fields are blanked for an out-of-range number, so stale values from another series
            ' are not shown.
            txtLegend.Text = ""
            cboLineStyle.SelectedIndex = -1
            cboPointStyle.SelectedIndex = -1
        End If

    End Sub

    Private Sub FormActivate_Routine()
        ' With no series, the maximum, value and status stay as they were.
        If gCalledOptFrom.TChart1.Series.Count = 0 Then
            Exit Sub
        End If

        status = True

        ' A stored number of 0, or one above the current series count, is not restored. The
        ' up-down keeps its current value under the new maximum.
        If mSelectedSeriesNo > gCalledOptFrom.TChart1.Series.Count Or mSelectedSeriesNo = 0 Then
            NUpDnGraphNo.Maximum = gCalledOptFrom.TChart1.Series.Count
        Else
            NUpDnGraphNo.Maximum = gCalledOptFrom.TChart1.Series.Count
            NUpDnGraphNo.Value = mSelectedSeriesNo

            If NUpDnGraphNo.Text = "" Then
                NUpDnGraphNo.Text = NUpDnGraphNo.Value
            End If
        End If

    End Sub
	
    Public Sub New()
        MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

        ' This is set only after InitializeComponent, so the ValueChanged events raised by the
        ' designer's Value assignments exit early instead of reading the chart.
        mIsInitialised = True

        FormLoad_Routine()

    End Sub

    Private Sub FormLoad_Routine()

        ' Items are appended, not replaced, so calling these again would duplicate the entries.
        Update_LineStyles()
        Update_PointStyles()

		'Has the calling option changed from previous call?
        If gCalledOptFrom Is mPreviousCallingOption Then
            'No change
        Else
            mPreviousCallingOption = gCalledOptFrom
            'Remove series no selection from before, form new ones.
            mSelectedSeriesNo = 0
        End If

    End Sub
    Private Sub NUpDnLineWidth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUpDnLineWidth.ValueChanged
        If Me.mIsInitialised = False Then
            Exit Sub
        End If

        Me.NUpDnLineWidth.Focus()
    End Sub

    Private Sub NUpDnGraphNo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NUpDnGraphNo.ValueChanged
        If Me.mIsInitialised = False Then
            Exit Sub
        End If

        ' Changing the graph number refreshes the legend, colour, style and width fields right
        ' away.
        Me.NUpDnGraphNo_Leave(Me.NUpDnGraphNo, New System.EventArgs)
    End Sub
End Class
