' Chooses axis ranges, tick steps and label formats for a chart, pulls calculated values out of
' program output text, and drives the chart controls from buttons. Both axis-limit routines take
' bounds as strings and fill ByRef outputs. A blank min or max string is computed by rounding the
' data bound to a multiple of the chosen step. A non-blank one is kept and only narrows the span
' used to choose that step. StoreCalculated_Unmatched fetches output with GetNewMFOutput, sets the
' plot type from marker text and passes each calculated-values block to GetGraphCalcData.
Option Strict Off
Option Explicit On

Partial Friend Class frmMatchGraph
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' The span is divided by a factor picked from InUnit(7), matched against fixed tiers, and the
	''' chosen step is multiplied back. For example, with "pas" and a span of 0.3, the scaled span
	''' is 300, the step is 50 and the final step is 0.05. A minimum of 0.012 then becomes 0, a
	''' maximum of 0.31 becomes 0.35, and the label format is "0.0".
	''' </summary>
	Public Sub GetViscAxisLimits(ByVal AxisMin As String, ByVal AxisMax As String, ByRef mMinP As String, ByRef mMaxP As String, ByRef mIncrement As Double, ByRef aLabelFormat As String)
		
		
		Dim Maximum, TempMax, Minimum As Double
		Dim TempStep, InUnitConvert As Double
		Dim InUnitsLCase As String
		
		Minimum = MF_CDbl(AxisMin)
		Maximum = MF_CDbl(AxisMax)
		
		InUnitsLCase = LCase(InUnit(7))
		Select Case InUnitsLCase
			Case "pas"
				InUnitConvert = 1.0E-03
				
			Case "cp"
				InUnitConvert = 1
				
			Case "mpas"
				InUnitConvert = 1
				
			Case "micropas"
				InUnitConvert = 1.0E+01
				
			Case "dyne s/cm2"
				InUnitConvert = 1.0E-02
				
			Case Else
				InUnitConvert = 1
				
		End Select
		
		If Len(mMaxP) = 0 Then
			TempMax = Maximum
		Else
			TempMax = MF_CDbl(mMaxP)
		End If
		If Len(mMinP) = 0 Then
			TempMax = TempMax - Minimum
		Else
			TempMax = TempMax - MF_CDbl(mMinP)
		End If
		' Equal bounds fall back to Maximum. If Maximum is also zero, the last branch gives a step
		' of 0.1 scaled by the unit factor.
		If TempMax = 0 Then TempMax = Maximum
		TempMax = (TempMax) / (InUnitConvert)
		If TempMax >= 2.0E+04 Then
			TempStep = TempMax / 5
		ElseIf TempMax >= 1.0E+04 Then 
			TempStep = 2000
		ElseIf TempMax >= 5000 Then 
			TempStep = 1000
		ElseIf TempMax >= 1000 Then 
			TempStep = 200
		ElseIf TempMax >= 500 Then 
			TempStep = 100
		ElseIf TempMax >= 250 Then 
			TempStep = 50
		ElseIf TempMax >= 100 Then 
			TempStep = 20
		ElseIf TempMax >= 50 Then 
			TempStep = 10
		ElseIf TempMax >= 25 Then 
			TempStep = 5
		ElseIf TempMax >= 10 Then 
			TempStep = 2
		ElseIf TempMax >= 1 Then 
			TempStep = 1
		Else
			TempStep = 0.1
		End If
		TempStep = (TempStep) * (InUnitConvert)
		mIncrement = TempStep
		
		If Len(mMinP) = 0 Then
			' Int floors toward negative infinity, so a negative minimum rounds down: -15 with
			' step 10 gives -20.
			mMinP = CStr(Int((Minimum) / (TempStep)) * (TempStep))
		End If
		If Len(mMaxP) = 0 Then
			' One step is added before truncating, so an exact multiple still gets headroom: 100
			' with step 20 gives 120.
			mMaxP = CStr(Int((Maximum) / (TempStep) + 1) * (TempStep))
		End If
		
		If mIncrement <= 0.01 Then
			aLabelFormat = "0.00e-00"
		ElseIf mIncrement < 1 Then
			aLabelFormat = "0.0"
		ElseIf mIncrement <= 10 Then
			aLabelFormat = "0"
		ElseIf mIncrement <= 100000 Then
			aLabelFormat = "0"
		Else
			aLabelFormat = "0.00e+00"
		End If
	End Sub
	''' <summary>
	''' Uses the same flow as GetViscAxisLimits but with no unit scaling. aMinOff and aMaxOff are
	''' only reset to False here. A positive span below 0.5 gets a step of one fifth of the span.
	''' </summary>
	Public Sub GetWaxPCAxisLimits(ByVal aAxisMin As String, ByVal aAxisMax As String, ByRef aMin As String, ByRef aMinOff As Boolean, ByRef aMax As String, ByRef aMaxOff As Boolean, ByRef aIncrement As Double, ByRef aLabelFormat As String)
		
		Dim Maximum, TempMax, Minimum As Double
		Dim TempStep As Double
		
		aMinOff = False
		aMaxOff = False
		
		Minimum = MF_CDbl(aAxisMin)
		Maximum = MF_CDbl(aAxisMax)
		
		If Len(aMax) = 0 Then
			TempMax = Maximum
		Else
			TempMax = MF_CDbl(aMax)
		End If
		If Len(aMin) = 0 Then
			TempMax = TempMax - Minimum
		Else
			TempMax = TempMax - MF_CDbl(aMin)
		End If
		' A span below 1e-6, which covers zero or a user max below the min, is replaced by
		' |Maximum|. If Maximum is 0, the step becomes 0.01.
		If TempMax < 0.000001 Then
			TempMax = System.Math.Abs(Maximum) 'for calculation of y-axis and x-axis increments
		End If
		
		If TempMax >= 100 Then
			TempStep = 2.0E+01
		ElseIf TempMax >= 50 Then 
			TempStep = 15
		ElseIf TempMax >= 25 Then 
			TempStep = 5
		ElseIf TempMax >= 10 Then 
			TempStep = 2.5
		ElseIf TempMax >= 5 Then 
			TempStep = 1
		ElseIf TempMax >= 2.5 Then 
			TempStep = 5.0E-01
		ElseIf TempMax >= 1 Then 
			TempStep = 0.2
		ElseIf TempMax >= 0.5 Then 
			TempStep = 0.1
		ElseIf TempMax = 0 Then 
			TempStep = 0.01
		Else
			TempStep = System.Math.Abs(TempMax) / 5
		End If
		
		aIncrement = TempStep
		
		If Len(aMin) = 0 Then
			TempMax = Int((Minimum) / (TempStep))
			TempMax = (TempMax) * (TempStep)
			' The Double is stored in the String argument by implicit conversion, which Option
			' Strict Off allows.
			aMin = TempMax 
		End If
		If Len(aMax) = 0 Then
			TempMax = Int((Maximum) / (TempStep))
			' An exact multiple is kept rather than extended: 100 with step 20 stays 100, while
			' 101 becomes 120.
			If TempMax = (Maximum) / (TempStep) Then
				TempMax = (TempMax) * (TempStep)
			Else
				TempMax = (TempMax + 1) * (TempStep)
			End If
			aMax = TempMax
		End If
		
        ' The format follows the step so ticks show enough decimals; for example, a step of 0.2
        ' gives "0.0".
        If TempStep <= 0.001 Then
			aLabelFormat = "0.00E-00"
        ElseIf TempStep <= 0.01 Then
			aLabelFormat = "0.000"
        ElseIf TempStep <= 0.1 Then
			aLabelFormat = "0.00"
        ElseIf TempStep <= 1 Then
			aLabelFormat = "0.0"
        ElseIf TempStep <= 100 Then
			aLabelFormat = "0"
        Else
			aLabelFormat = "0.00E+00"
        End If
	End Sub
	Public Sub StoreCalculated_Unmatched()
		
		Dim FirstLine As String
		Dim FirstLineEnd As Integer
		Dim MFOut As String
		Dim pos As Integer
		Dim CritPt As Boolean
		Dim NewOut As Boolean
		'Now store the MFOutText of the calculated values in the arrays
		
		CritPt = True
		NewOut = True
        MFOut = GetNewMFOutput(CritPt, NewOut)
		
        ' The plot type changes only when one of these flags is set. It is read from MFOutputText,
        ' not from the fetched MFOut.
        If mViscOrVolume Or mWaxMatch Then
            If InStr(MFOutputText, "TYPE OF PLOT: ISOBAR") > 0 Then
                mPlotType = ISOBAR
            ElseIf InStr(MFOutputText, "TYPE OF PLOT: ISOTHERM") > 0 Then
                mPlotType = ISOTHERM
            ElseIf InStr(MFOutputText, "TYPE OF PLOT: FIXED_WAX_PHASE") > 0 Then
                mPlotType = FIXWAX
            End If
        End If

        Do While Len(MFOut) > 0
            pos = InStr(MFOut, vbCrLf)
            ' A final line without CRLF runs to the end of the text. Mid past the end then returns
            ' empty, which ends the loop.
            If pos = 0 Then pos = Len(MFOut) + 1
            If pos > 0 Then
                FirstLineEnd = pos - 1
                FirstLine = Mid(MFOut, 1, FirstLineEnd)
            End If
            If InStr(FirstLine, CALC_VALUES) > 0 Then
                NewOut = False
                ' GetGraphCalcData receives the remaining text starting at the marker line.
                GetGraphCalcData(MFOut, NewOut)
                ' This count is overwritten after each block is parsed, so it ends up holding the
                ' value left by the last block.
                mNoofCalcSetsUnmatched = mNoofCalcSets
            End If

            'skip to next line of mfoutput...
            MFOut = Mid(MFOut, ((pos) + 2))
        Loop
	End Sub
	
	Private Sub cbxGrid_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbxGrid.CheckStateChanged
		' State 1 is Checked, which hides the grid on both axes.
		If cbxGrid.CheckState = 1 Then
			TChart1.Axes.Left.Grid.Visible = False
			TChart1.Axes.Bottom.Grid.Visible = False
		Else
			TChart1.Axes.Left.Grid.Visible = True
			TChart1.Axes.Bottom.Grid.Visible = True
		End If
	End Sub
	
	
	''' <summary>
	''' Empties the chart and disables the export, print, options and grid controls.
	''' </summary>
	Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
		
		TChart1.Series.Clear()
		TChart1.Axes.Left.Title.Caption = ""
		TChart1.Axes.Bottom.Title.Caption = ""
		TChart1.Header.Text = ""
		TChart1.Axes.Visible = False
		TChart1.Walls.Visible = False
		cbxGrid.CheckState = System.Windows.Forms.CheckState.Unchecked
		cmdOptions.Enabled = False
		cmdPrint.Enabled = False
		cmdCopy.Enabled = False
		cmdWriteToExcel.Enabled = False
		TeeCommander1.Enabled = False
		cbxGrid.Enabled = False
		lblCoord.Text = vbNullString
		
	End Sub
	
	''' <summary>
	''' Releases the calculated data and the experimental axis arrays before the form closes.
	''' </summary>
	Public Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		mCalcData = Nothing
		mCalcData = Nothing
		mCalcData = Nothing
		Erase mMatchExpXaxisData
		Erase mMatchExpYaxisData
		Me.Close()
	End Sub
	
	Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click
		TChart1.Export.Image.Metafile.CopyToClipboard()
	End Sub
	
	Private Sub cmdOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOptions.Click
		' The caller form and the flag are set before the modal dialog opens. FormActivate_Routine
		' runs only after the dialog closes.
		gCalledOptFrom = Me
		cmdLegendPressed = True
		frmPhEnvLegend.ShowDialog()
		FormActivate_Routine()
	End Sub
	
	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
		TChart1.Printer.Preview()
	End Sub
	
End Class
