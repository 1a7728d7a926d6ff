' Handles chart interaction for the match graph form. The load routine links the TeeChart editor
' to the chart and the commander to the editor. Moving the mouse over the chart shows the
' pointer's axis coordinates in a label. The mark handler keeps only the C and D point labels.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread

Partial Friend Class frmMatchGraph
    Inherits System.Windows.Forms.Form

#Region "PartialListEnd"
	
	Private Structure CalcData
		Dim mMatchCalcYaxisData() As Double
		Dim mMatchCalcXaxisData() As Double
		Dim mMatchCalcSpecialPoint() As String
	End Structure
	
	
	
#End Region
#Region "PartialEventsBegin"
	
#End Region
	
	
#Region "PartialFormLoad"
	Private Sub FormLoad_Routine()
		TeeEditor1.Chart = TChart1
		TeeCommander1.Editor = TeeEditor1
		' Limits the editor to its DataSource option.
		TeeEditor1.Options = New Steema.TeeChart.Editors.ChartEditorOptions(){Steema.TeeChart.Editors.ChartEditorOptions.DataSource}
		
	End Sub
#End Region
	
	
    Private Sub TChart1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TChart1.MouseMove
        ' Following is sub for displaying mouse x and y coord on screen
        Dim tmpMinXPixel, tmpMaxXPixel, tmpMinYPixel, tmpMaxYPixel As Integer
        Dim tmpRangeX, tmpValueOffsetX, tmpRangeY, tmpValueOffsetY As Double
        Dim mouseXaxisData, mouseYaxisData As Double
        If TChart1.Series.Count <> 0 Then
            ' Maps each axis end to pixels through the first series, giving two points of a linear
            ' pixel-to-value map.
            tmpMinXPixel = TChart1.Series(0).CalcXPosValue(TChart1.Axes.Bottom.Minimum)
            tmpMaxXPixel = TChart1.Series(0).CalcXPosValue(TChart1.Axes.Bottom.Maximum)
            tmpMinYPixel = TChart1.Series(0).CalcYPosValue(TChart1.Axes.Left.Minimum)
            tmpMaxYPixel = TChart1.Series(0).CalcYPosValue(TChart1.Axes.Left.Maximum)
            ' For example, a bottom axis 0 to 100 drawn from pixel 50 to 250 gives 0.5 per pixel
            ' and offset -25, so mouse X 150 reads 50.
            tmpRangeX = (TChart1.Axes.Bottom.Maximum - TChart1.Axes.Bottom.Minimum) / (tmpMaxXPixel - tmpMinXPixel)
            tmpValueOffsetX = TChart1.Axes.Bottom.Maximum - (tmpRangeX * tmpMaxXPixel)
            ' Screen Y grows downward, so this slope is normally negative, and the same formula
            ' still holds.
            tmpRangeY = (TChart1.Axes.Left.Maximum - TChart1.Axes.Left.Minimum) / (tmpMaxYPixel - tmpMinYPixel)
            tmpValueOffsetY = TChart1.Axes.Left.Maximum - (tmpRangeY * tmpMaxYPixel)
            mouseXaxisData = (e.Location.X * tmpRangeX) + tmpValueOffsetX
            mouseYaxisData = (e.Location.Y * tmpRangeY) + tmpValueOffsetY
            ' G4 keeps four significant digits.
            lblCoord.Text = "X: " & mouseXaxisData.ToString("G4") & "  Y: " & mouseYaxisData.ToString("G4")
        End If
    End Sub
	
	
	
    Private Sub mLineSeries_GetSeriesMark(ByVal series As Steema.TeeChart.Styles.Series, ByVal EventArgs As Steema.TeeChart.Styles.GetSeriesMarkEventArgs)
        EventArgs.MarkText = series.Labels(EventArgs.ValueIndex)

        ' Labels other than C or D, in either case, are blanked so that only those points show a
        ' mark.
        If UCase(EventArgs.MarkText) = "C" Or UCase(EventArgs.MarkText) = "D" Then
        Else
            EventArgs.MarkText = ""
        End If
    End Sub
	
End Class
