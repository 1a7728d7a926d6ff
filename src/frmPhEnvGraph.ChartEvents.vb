' Tracks the pointer over the chart and restores axis spacing after zooming, and lets a chosen
' point start a flash calculation in the main window. Each mouse move stores the pointer's chart
' coordinates in the shared coord field, which the PT flash menu item reads later. The menu item
' therefore does nothing until the mouse has moved over the chart. Zoom and undo-zoom share the
' zoomed flag and the saved increments.
Option Strict Off
Option Explicit On

Imports Steema.teechart
Imports Steema.teechart.Editors
Imports Steema.teechart.Styles

Partial Friend Class frmPhEnvGraph
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Links the commander and editor to TChart1 and gives the editor a single option.
    ''' </summary>
    Private Sub FormLoad_Routine()
        TeeCommander1.Chart = TChart1
        TeeEditor1.Chart = TChart1
        TeeCommander1.Editor = TeeEditor1
        TeeEditor1.Options = New ChartEditorOptions() {CType(4, ChartEditorOptions)}
        Me.Owner = frmMFWin
    End Sub

    Private Sub TChart1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TChart1.MouseMove
        'Show coordinates with more digits
        coord = getCoord(TChart1, e)
        ' Under Option Strict Off a nonzero count counts as True, so the label updates only while
        ' at least one series exists; G4 shows four significant digits, so 373.15 appears as
        ' 373.2.
        If Me.TChart1.Series.Count Then
            Me.lblCoord.Text = "X: " & coord(0).ToString("G4") & "  Y: " & coord(1).ToString("G4")
        End If
    End Sub

    Private Sub TChart1_OnMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TChart1.MouseUp
        'The way x and y axes change when mu-T spaces are plotted
        'does not yet work with context menu:
        If e.Button = Windows.Forms.MouseButtons.Right Then
            With Me.TChart1.Axes
                ' And evaluates both tests and IndexOf is case-sensitive, so the menu stays usable
                ' only when both axis titles contain these exact words.
                If .Bottom.Title.Caption.IndexOf("Temperature") <> -1 _
                        And .Left.Title.Caption.IndexOf("Pressure") <> -1 Then
                    Me.TChart1.ContextMenuStrip.Enabled = True
                Else
                    Me.TChart1.ContextMenuStrip.Enabled = False
                    Me.TChart1.ContextMenuStrip.Visible = False
                End If
            End With
        End If
    End Sub

    Private Sub TChart1_UndoneZoom(ByVal sender As Object, ByVal e As System.EventArgs) Handles TChart1.UndoneZoom
        If zoomed Then
            Me.TChart1.Axes.Bottom.Increment = old_xincrement
            Me.TChart1.Axes.Left.Increment = old_yincrement
            reDoLabels(TChart1, 8, 10)
            zoomed = False
        End If
    End Sub

    Private Sub TChart1_Zoomed(ByVal sender As Object, ByVal e As System.EventArgs) Handles TChart1.Zoomed
        ' The increments are saved only on the first zoom, so repeated zooms can't overwrite the
        ' original spacing that undo restores.
        If Not zoomed Then
            old_xincrement = Me.TChart1.Axes.Bottom.Increment
            old_yincrement = Me.TChart1.Axes.Left.Increment
        End If
        zoomed = True
        reDoLabels(Me.TChart1, 8, 10)
    End Sub

    Private Sub mLineSeries_GetSeriesMark(ByVal series As Styles.Series, ByVal EventArgs As Styles.GetSeriesMarkEventArgs)
        EventArgs.MarkText = series.Labels.Item(EventArgs.ValueIndex)
        ' Marks labelled C or D, in either case, are kept.
        If UCase(EventArgs.MarkText) = "C" Or UCase(EventArgs.MarkText) = "D" Then Exit Sub
        EventArgs.MarkText = "" 'avoid printing labels inside diagrams
    End Sub

    Private Sub mnuPTflash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPTflash.Click
        ' coord is Nothing until the first mouse move over the chart.
        If IsNothing(coord) Then Exit Sub
        'load current value (dimensionalized) into temperature box and execute calculation
        'NOTE: do not forget to transform coordinates from K to °C in the case of T
        Dim t_System As String = coord(0).ToString
        Dim p_System As String = coord(1).ToString
        ' Both strings go through the unit routines before they fill the condition boxes and the
        ' command.
        UnP(OutUnit(3), InUnit(3), p_System, 10)
        UnT(OutUnit(2), InUnit(2), t_System, 10)
        frmMFWin.txtCondIn(0).Text = t_System
        frmMFWin.txtCondIn(1).Text = p_System
        Dim flashCommand As String
        ' With T=300 and P=1 this builds "temp 300 ;press 1 ; ptf; ".
        flashCommand = "temp " & t_System & " ;press " & p_System & " ; ptf; "
        Dim NErrs, NCmds As Integer
        MFCmdIn(flashCommand, NErrs, NCmds)
        DispOut("Flash at fixed T and P:", 1, "Missing")
        frmMFWin.BringToFront()
    End Sub

End Class
