' Works out chart axis limits, tick steps and label number formats for a plot of one thermodynamic
' quantity, and switches the chart grid on and off. CalculateAxisLimits sends a quantity name to
' one of six limit routines. Enthalpy and Internal Energy share the energy routine, and any name
' it does not match goes to the mole-fraction routine, which matches GetUnit's fallback. Each
' routine reads the data minimum and maximum as strings and measures a span. It scales that span
' by the current output unit from OutUnit and picks a step from a threshold table. It then fills
' in any axis limit the caller left empty and chooses a format string from the final step.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmPhEnvGraph
	Inherits System.Windows.Forms.Form
	
#Region "Windows Form Designer generated code "
	''' <summary>
	''' Chart whose left and bottom axis grids the grid check box switches.
	''' </summary>
	Public WithEvents TChart1 As Steema.TeeChart.TChart
#End Region
	
	Private WithEvents mLineSeries As Steema.TeeChart.Styles.Line
	
	''' <summary>
	''' Quantity names must match exactly, including case. mMinA and mMaxA are passed on ByRef so
	''' the chosen routine fills them in place. A non-empty value from the caller is kept as a fixed
	''' limit and only used to measure the span.
	''' </summary>
	Public Sub CalculateAxisLimits(ByVal aQuantity As String, ByVal mMinVal As String, ByVal mMaxVal As String, ByRef mMinA As String, ByRef mMaxA As String, ByRef mIncrement As Double, ByRef mLabelFormat As String)
		Select Case aQuantity
			Case "Temperature"
				GetTempAxisLimits( mMinVal, mMaxVal, mMinA, mMaxA, mIncrement, mLabelFormat)
			Case "Pressure"
				GetPressAxisLimits( mMinVal, mMaxVal, mMinA, mMaxA, mIncrement, mLabelFormat)
			Case "Volume"
				GetVolAxisLimits( mMinVal, mMaxVal, mMinA, mMaxA, mIncrement, mLabelFormat)
			Case "Enthalpy"
				GetEnergyAxisLimits( mMinVal, mMaxVal, mMinA, mMaxA, mIncrement, mLabelFormat)
			Case "Entropy"
				GetEntropyAxisLimits( mMinVal, mMaxVal, mMinA, mMaxA, mIncrement, mLabelFormat)
			Case "Internal Energy"
				GetEnergyAxisLimits( mMinVal, mMaxVal, mMinA, mMaxA, mIncrement, mLabelFormat)
			Case Else
				GetPhaseAxisLimits( mMinVal, mMaxVal, mMinA, mMaxA, mIncrement, mLabelFormat)
		End Select 
	End Sub
	
	''' <summary>
	''' Serves both Enthalpy and Internal Energy, using the unit in OutUnit(5). Worked case with
	''' unit kJ/kg (scale 10), data 0 to 730 and empty limits: the span 730/10 = 73 picks step 10,
	''' which scales back to 100. The minimum becomes Int(0/100)*100 = 0, the maximum
	''' Int(7.3+1.25)*100 = 800, and the format is "0".
	''' </summary>
	Public Sub GetEnergyAxisLimits(ByVal AxisMin As String, ByVal AxisMax As String, ByRef mMinE As String, ByRef mMaxE As String, ByRef mIncrement As Double, ByRef mLabelFormat As String)
		Dim mScale, mValue As Double
		Dim mMin, mMax, mRange As Double
		mMin = Mf_Cdbl(AxisMin)
		mMax = Mf_Cdbl(AxisMax)
		
		' The scale brings the span of every unit to a similar magnitude, so one threshold table
		' serves them all. The chosen step is multiplied by the same scale afterwards, and any
		' unit not listed uses 1.
		Select Case LCase(OutUnit(5))
			Case "j/mol"
				mScale = 100
			Case "kj/mol"
				mScale = 1
			Case "btu/lb"
				mScale = 1
			Case "kcal/lb"
				mScale = 1
			Case "kcal/mol"
				mScale = 1
			Case "cal/g"
				mScale = 1
			Case "mj/mol"
				mScale = 0.001
			Case "cal/mol"
				mScale = 20
			Case "kcal/lbmol"
				mScale = 10
			Case "kj/kg"
				mScale = 10
			Case "btu/lbmol"
				mScale = 50
			Case Else
				mScale = 1
		End Select
		'limit range to maximum of 5000
		If Len(mMaxE) = 0 Then
			' When mMaxE or mMinE is already set, the span is measured against that fixed limit
			' instead of the data, so the step suits the range that will actually be drawn.
			mRange = mMax
		Else : mRange = Mf_Cdbl(mMaxE)
		End If
		If Len(mMinE) = 0 Then
			mRange = mRange - mMin
		Else : mRange = mRange - Mf_Cdbl(mMinE)
		End If
		' A zero span (min equals max) falls back to the maximum itself. A negative span, from a
		' maximum below the minimum, falls through every threshold to the smallest step.
		If mRange = 0 Then mRange = mMax
		mRange = mRange / mScale
		' From 5000 scaled units upward the step is one fifth of the span rather than a rounded
		' number, which gives about five ticks.
		If mRange >= 5000 Then
			mValue = mRange / 5
		ElseIf mRange >= 1000 Then 
			mValue = 200
		ElseIf mRange >= 500 Then 
			mValue = 100
		ElseIf mRange >= 250 Then 
			mValue = 50
		ElseIf mRange >= 100 Then 
			mValue = 20
		ElseIf mRange >= 50 Then 
			mValue = 10
		ElseIf mRange >= 25 Then 
			mValue = 5
		ElseIf mRange >= 10 Then 
			mValue = 2
		ElseIf mRange >= 1 Then 
			mValue = 1
		ElseIf mRange >= 0.5 Then 
			mValue = 0.1
		ElseIf mRange >= 0.1 Then 
			mValue = 0.05
		Else
			mValue = 0.01
		End If
		' VB names ignore case, so this rescales mValue back into data units before it is returned
		' as the increment.
		mvalue = mValue * mScale
		mIncrement = mValue
		
		If Len(mMinE) = 0 Then
			Dim min As Double
			' Int floors toward negative infinity, so a negative minimum such as -130 with step
			' 100 becomes -200, below the data.
			min = Int(mMin / mValue) * mValue
			If mMin > 0 And min < 0 Then
				mMinE = CStr(Int(mMin / mValue) * mValue)
			Else
				mMinE = CStr(min)
			End If
		End If
		' Adding 1.25 before flooring keeps the top at least a quarter step above the data
		' maximum. For example, 730/100 = 7.3 gives 800, while 775/100 = 7.75 gives Int(9.0) = 9,
		' so 900.
		If Len(mMaxE) = 0 Then mMaxE = CStr(Int(mMax / mValue + 1.25) * mValue)
		
		' The format follows the final step: 0.01 or less uses exponent notation, under 0.1 two
		' decimals, under 1 one decimal, up to 100000 whole numbers, and above that exponent
		' notation again.
		If mIncrement <= 0.01 Then
			mLabelFormat = "0.00e-00"
		ElseIf mIncrement < 0.1 Then 
			mLabelFormat = "0.00"
		ElseIf mIncrement < 1 Then 
			mLabelFormat = "0.0"
		ElseIf mIncrement <= 100000 Then 
			mLabelFormat = "0"
		Else
			mLabelFormat = "0.00e+00"
		End If
		
	End Sub
	
	''' <summary>
	''' Uses the same steps as the energy routine, but reads the entropy unit in OutUnit(6) with its
	''' own scale table. Example with j/mol/k (scale 10), data 150 to 260: the span 110/10 = 11
	''' gives step 2, scaled to 20. The minimum is Int(7.5)*20 = 140 and the maximum Int(13+1.25)*20
	''' = 280.
	''' </summary>
	Public Sub GetEntropyAxisLimits(ByVal AxisMin As String, ByVal AxisMax As String, ByRef mMinE As String, ByRef mMaxE As String, ByRef mIncrement As Double, ByRef mLabelFormat As String)
		Dim mScale, mValue As Double
		Dim mMin, mMax, mRange As Double
		mMin = Mf_Cdbl(AxisMin)
		mMax = Mf_Cdbl(AxisMax)
		
		Select Case LCase(OutUnit(6))
			Case "j/kg/k"
				mScale = 100
			Case "j/mol/k"
				mScale = 10
			Case "kcal/lbmol/f"
				mScale = 1
			Case "cal/mol/k"
				mScale = 1
			Case "kj/kmol/k"
				mScale = 10
			Case "btu/lbmol/f"
				mScale = 1
			Case "btu/lb/f"
				mScale = 1
			Case "kcal/lb/f"
				mScale = 1
			Case "kj/kg/k"
				mScale = 1
			Case "gj/kmol/k"
				mScale = 0.00001
			Case "mj/mol/k"
				mScale = 0.00001
			Case Else
				mScale = 1
		End Select
		'limit range to maximum of 5000
		If Len(mMaxE) = 0 Then
			mRange = mMax
		Else : mRange = Mf_Cdbl(mMaxE)
		End If
		If Len(mMinE) = 0 Then
			mRange = mRange - mMin
		Else : mRange = mRange - Mf_Cdbl(mMinE)
		End If
		If mRange = 0 Then mRange = mMax
		mRange = mRange / mScale
		If mRange >= 5000 Then
			mValue = mRange / 5
		ElseIf mRange >= 1000 Then 
			mValue = 200
		ElseIf mRange >= 500 Then 
			mValue = 100
		ElseIf mRange >= 250 Then 
			mValue = 50
		ElseIf mRange >= 100 Then 
			mValue = 20
		ElseIf mRange >= 50 Then 
			mValue = 10
		ElseIf mRange >= 25 Then 
			mValue = 5
		ElseIf mRange >= 10 Then 
			mValue = 2
		ElseIf mRange >= 1 Then 
			mValue = 1
		ElseIf mRange >= 0.5 Then 
			mValue = 0.1
		ElseIf mRange >= 0.1 Then 
			mValue = 0.05
		Else
			mValue = 0.01
		End If
		mvalue = mValue * mScale
		mIncrement = mValue
		
		If Len(mMinE) = 0 Then
			Dim min As Double
			min = Int(mMin / mValue) * mValue
			If mMin > 0 And min < 0 Then
				mMinE = CStr(Int(mMin / mValue) * mValue)
			Else
				mMinE = CStr(min)
			End If
		End If
		If Len(mMaxE) = 0 Then mMaxE = CStr(Int(mMax / mValue + 1.25) * mValue)
		
		If mIncrement <= 0.01 Then
			mLabelFormat = "0.00e-00"
		ElseIf mIncrement < 0.1 Then 
			mLabelFormat = "0.00"
		ElseIf mIncrement < 1 Then 
			mLabelFormat = "0.0"
		ElseIf mIncrement <= 100000 Then 
			mLabelFormat = "0"
		Else
			mLabelFormat = "0.00e+00"
		End If
		
	End Sub
	
	''' <summary>
	''' Handles any quantity name not matched in CalculateAxisLimits, which GetUnit labels mole
	''' fraction, and applies no unit scaling. On Error Resume Next makes a runtime error skip to
	''' the next statement, so an output can be left unchanged instead of an error being raised.
	''' </summary>
	Public Sub GetPhaseAxisLimits(ByVal AxisMin As String, ByVal AxisMax As String, ByRef mMinE As String, ByRef mMaxE As String, ByRef mIncrement As Double, ByRef mLabelFormat As String)
		On Error Resume Next
		Dim mValue As Double
		Dim mMin, mMax, mRange As Double
		mMin = Mf_Cdbl(AxisMin)
		mMax = Mf_Cdbl(AxisMax)
		
		If Len(mMaxE) = 0 Then
			mRange = mMax
		Else : mRange = Mf_Cdbl(mMaxE)
		End If
		If Len(mMinE) = 0 Then
			mRange = mRange - mMin
		Else : mRange = mRange - Mf_Cdbl(mMinE)
		End If
		If mRange = 0 Then mRange = mMax
		' All-zero data leaves no span, so the full mole fraction span of 1 is used.
		If mRange = 0 Then mRange = 1
		' The thresholds suit values near 0 to 1. Data 0 to 0.35 gives step 0.05 and minimum 0,
		' and 0.35/0.05 is about 7, so adding 1.25 floors to 8 and the maximum is 0.4, with format
		' "0.00".
		If mRange >= 2 Then
			mValue = mRange / 5
		ElseIf mRange >= 1 Then 
			mValue = 0.5
		ElseIf mRange >= 0.5 Then 
			mValue = 0.1
		ElseIf mRange >= 0.1 Then 
			mValue = 0.05
		ElseIf mRange >= 0.05 Then 
			mValue = 0.01
		ElseIf mRange >= 0.01 Then 
			mValue = 0.005
		Else
			' Below 0.01, including any negative span, the step is a tenth of the span's absolute
			' value, so it stays positive and nonzero.
			mValue = Math.Abs(mRange / 10)
		End If
		mIncrement = mValue
		
		If Len(mMinE) = 0 Then
			Dim min As Double
			min = Int(mMin / mValue) * mValue
			' If flooring a positive minimum would go below zero, the data minimum itself is kept
			' instead.
			If mMin > 0 And min < 0 Then
				mMinE = CStr(mMin)
			Else
				mMinE = CStr(min)
			End If
		End If
		If Len(mMaxE) = 0 Then mMaxE = CStr(Int(mMax / mValue + 1.25) * mValue)
		If mIncrement <= 0.001 Then
			mLabelFormat = "0.00e-00"
		ElseIf mIncrement < 0.01 Then 
			mLabelFormat = "0.000"
		ElseIf mIncrement < 0.1 Then 
			mLabelFormat = "0.00"
		ElseIf mIncrement < 0.5 Then 
			mLabelFormat = "0.0"
		Else
			mLabelFormat = "0.0"
		End If
		
	End Sub
	
	''' <summary>
	''' Reads its scale from OutUnit(3); gauge and absolute variants share a scale. Example with kPa
	''' (scale 100), data 100 to 2500: the span 2400/100 = 24 gives step 2, scaled to 200. The
	''' minimum is Int(0.5)*200 = 0 and the maximum Int(12.5+1.25)*200 = 2600.
	''' </summary>
	Public Sub GetPressAxisLimits(ByVal AxisMin As String, ByVal AxisMax As String, ByRef mMinE As String, ByRef mMaxE As String, ByRef mIncrement As Double, ByRef mLabelFormat As String)
		Dim mValue, mScale As Double
		Dim mMin, mMax, mRange As Double
		mMin = Mf_Cdbl(AxisMin)
		mMax = Mf_Cdbl(AxisMax)
		
		Select Case LCase(OutUnit(3))
			Case "pa"
				mScale = 100000#
			Case "kpa"
				mScale = 100
			Case "mpa"
				mScale = 0.1
			Case "bar", "barg", "atm", "atmg"
				mScale = 1
			Case "psi", "psig"
				mScale = 10
			Case "inwg"
				mScale = 100
			Case "mmhg"
				mScale = 500
			Case Else
				mScale = 1
		End Select
		'limit range to maximum of 20000
		If Len(mMaxE) = 0 Then
			mRange = mMax
		Else : mRange = Mf_Cdbl(mMaxE)
		End If
		If Len(mMinE) = 0 Then
			mRange = mRange - mMin
		Else : mRange = mRange - Mf_Cdbl(mMinE)
		End If
		If mRange = 0 Then mRange = mMax
		mRange = mRange / mScale
		' This table reaches higher than the energy one and switches to one fifth of the span only
		' from 20000 scaled units.
		If mRange >= 20000 Then
			mValue = mRange / 5
		ElseIf mRange >= 10000 Then 
			mValue = 2000
		ElseIf mRange >= 5000 Then 
			mValue = 1000
		ElseIf mRange >= 1000 Then 
			mValue = 200
		ElseIf mRange >= 500 Then 
			mValue = 100
		ElseIf mRange >= 250 Then 
			mValue = 50
		ElseIf mRange >= 100 Then 
			mValue = 20
		ElseIf mRange >= 50 Then 
			mValue = 10
		ElseIf mRange >= 25 Then 
			mValue = 5
		ElseIf mRange >= 10 Then 
			mValue = 2
		ElseIf mRange >= 1 Then 
			mValue = 1
		Else
			mValue = 0.1
		End If
		mValue = mValue * mScale
		mIncrement = mValue
		
		If Len(mMinE) = 0 Then
			Dim min As Double
			min = Int(mMin / mValue) * mValue
			If mMin > 0 And min < 0 Then
				mMinE = CStr(Int(mMin / mValue) * mValue)
			Else
				mMinE = CStr(min)
			End If
		End If
		If Len(mMaxE) = 0 Then mMaxE = CStr(Int(mMax / mValue + 1.25) * mValue)
		If mIncrement <= 0.01 Then
			mLabelFormat = "0.00e-00"
		ElseIf mIncrement < 1 Then 
			mLabelFormat = "0.0"
		ElseIf mIncrement <= 10 Then 
			mLabelFormat = "0"
		ElseIf mIncrement <= 100000 Then 
			mLabelFormat = "0"
		Else
			mLabelFormat = "0.00e+00"
		End If
		
	End Sub
	
	''' <summary>
	''' Works on the raw span with no unit scaling, so its table runs up to 1500000. Data 250 to 600
	''' gives a span of 350 and step 50. The minimum is Int(5)*50 = 250 and the maximum
	''' Int(12+1.25)*50 = 650.
	''' </summary>
	Public Sub GetTempAxisLimits(ByVal AxisMin As String, ByVal AxisMax As String, ByRef mMinE As String, ByRef mMaxE As String, ByRef mIncrement As Double, ByRef mLabelFormat As String)
		Dim mValue As Double
		Dim mMin, mMax, mRange As Double
		mMin = Mf_Cdbl(AxisMin)
		mMax = Mf_Cdbl(AxisMax)
		
		'limit range to maximum of 1500000
		If Len(mMaxE) = 0 Then
			mRange = mMax
		Else : mRange = Mf_Cdbl(mMaxE)
		End If
		If Len(mMinE) = 0 Then
			mRange = mRange - mMin
		Else : mRange = mRange - Mf_Cdbl(mMinE)
		End If
		If mRange = 0 Then mRange = mMax
		
		If mRange >= 1500000 Then
			mValue = mRange / 5
		ElseIf mRange >= 1000000 Then 
			mValue = 100000
		ElseIf mRange >= 100000 Then 
			mValue = 20000
		ElseIf mRange >= 50000 Then 
			mValue = 10000
		ElseIf mRange >= 10000 Then 
			mValue = 2000
		ElseIf mRange >= 5000 Then 
			mValue = 1000
		ElseIf mRange >= 1000 Then 
			mValue = 200
		ElseIf mRange >= 500 Then 
			mValue = 100
		ElseIf mRange >= 250 Then 
			mValue = 50
		ElseIf mRange >= 100 Then 
			mValue = 20
		ElseIf mRange >= 50 Then 
			mValue = 10
		ElseIf mRange >= 20 Then 
			mValue = 5
		Else
			mValue = 2
		End If
		mIncrement = mValue
		
		If Len(mMinE) = 0 Then
			Dim min As Double
			min = Int(mMin / mValue) * mValue
			If mMin > 0 And min < 0 Then
				mMinE = CStr(Int(mMin / mValue) * mValue)
			Else
				mMinE = CStr(min)
			End If
		End If
		If Len(mMaxE) = 0 Then mMaxE = CStr(Int(mMax / mValue + 1.25) * mValue)
		If mIncrement <= 0.01 Then
			mLabelFormat = "0.00e-00"
		ElseIf mIncrement < 1 Then 
			mLabelFormat = "0.0"
		ElseIf mIncrement < 10 Then 
			mLabelFormat = "0"
		ElseIf mIncrement <= 100000 Then 
			mLabelFormat = "0"
		Else
			mLabelFormat = "0.00e+00"
		End If
		
	End Sub
	
	''' <summary>
	''' Gives the unit label that matches the routing in CalculateAxisLimits: Internal Energy shares
	''' OutUnit(5) with Enthalpy, and any name not listed is mole fraction. aQuantity is ByRef but
	''' is only read.
	''' </summary>
	Public Function GetUnit(ByRef aQuantity As String) As String
		Select Case aQuantity
			Case "Temperature"
				GetUnit = OutUnit(2)
			Case "Pressure"
				GetUnit = OutUnit(3)
			Case "Volume"
				GetUnit = OutUnit(4)
			Case "Enthalpy"
				GetUnit = OutUnit(5)
			Case "Entropy"
				GetUnit = OutUnit(6)
			Case "Internal Energy"
				GetUnit = OutUnit(5)
			Case Else
				GetUnit = "mole fraction"
		End Select 
	End Function
	
	''' <summary>
	''' Reads its scale from OutUnit(4), which lists both density and specific-volume units. Example
	''' with m3/kg (scale 0.001) and a span of 0.8: 0.8/0.001 = 800 gives step 100, which scales
	''' back to 0.1, so the format is "0.0".
	''' </summary>
	Public Sub GetVolAxisLimits(ByVal AxisMin As String, ByVal AxisMax As String, ByRef mMinE As String, ByRef mMaxE As String, ByRef mIncrement As Double, ByRef mLabelFormat As String)
		Dim mValue, mScale As Double
		Dim mMin, mMax, mRange As Double
		mMin = Mf_Cdbl(AxisMin)
		mMax = Mf_Cdbl(AxisMax)
		
		Select Case LCase(OutUnit(4))
			Case "mol/m3"
				mScale = 500
			Case "kg/m3", "kmol/m3"
				mScale = 10
			Case "lb/ft3", "lbmol/ft3", "g/cm3"
				mScale = 1
			Case "m3/mol", "m3/kg"
				mScale = 0.001
			Case "ft3/lb"
				mScale = 1
			Case "ft3/lbmol"
				mScale = 10
			Case "cm3/mol"
				mScale = 10000
			Case Else
				mScale = 1
		End Select
		'limit range to maximum of 10000
		If Len(mMaxE) = 0 Then
			mRange = mMax
		Else : mRange = Mf_Cdbl(mMaxE)
		End If
		If Len(mMinE) = 0 Then
			mRange = mRange - mMin
		Else : mRange = mRange - Mf_Cdbl(mMinE)
		End If
		If mRange = 0 Then mRange = mMax
		mRange = mRange / mScale
		If mRange >= 10000 Then
			mValue = mRange / 5
		ElseIf mRange >= 5000 Then 
			mValue = 1000
		ElseIf mRange >= 2500 Then 
			mValue = 500
		ElseIf mRange >= 1000 Then 
			mValue = 200
		ElseIf mRange >= 500 Then 
			mValue = 100
		ElseIf mRange >= 250 Then 
			mValue = 50
		ElseIf mRange >= 100 Then 
			mValue = 20
		ElseIf mRange >= 50 Then 
			mValue = 10
		ElseIf mRange >= 25 Then 
			mValue = 5
		ElseIf mRange >= 10 Then 
			mValue = 2
		ElseIf mRange >= 5 Then 
			mValue = 1
		ElseIf mRange >= 1 Then 
			mValue = 0.5
		ElseIf mRange >= 0.5 Then 
			mValue = 0.1
		ElseIf mRange >= 0.1 Then 
			mValue = 0.05
		Else
			mValue = 0.01
		End If
		mValue = mValue * mScale
		mIncrement = mValue
		
		If Len(mMinE) = 0 Then
			Dim min As Double
			min = Int(mMin / mValue) * mValue
			If mMin > 0 And min < 0 Then
				' As in the phase routine, the raw data minimum is kept when flooring a positive
				' minimum would drop below zero.
				mMinE = CStr(mMin)
			Else
				mMinE = CStr(min)
			End If
		End If
		If Len(mMaxE) = 0 Then mMaxE = CStr(Int(mMax / mValue + 1.25) * mValue)
		
		
		' The step boundaries here go down to five decimals, because scales as small as 0.001 can
		' produce very small steps.
		If mIncrement <= 0.00001 Then
			mLabelFormat = "0.00e-00"
		ElseIf mIncrement < 0.0001 Then 
			mLabelFormat = "0.00000"
		ElseIf mIncrement < 0.001 Then 
			mLabelFormat = "0.0000"
		ElseIf mIncrement < 0.01 Then 
			mLabelFormat = "0.000"
		ElseIf mIncrement < 0.1 Then 
			mLabelFormat = "0.00"
		ElseIf mIncrement < 1 Then 
			mLabelFormat = "0.0"
		ElseIf mIncrement <= 100000 Then 
			mLabelFormat = "0"
		Else
			mLabelFormat = "0.00e+00"
		End If
	End Sub
	
	''' <summary>
	''' Checking the box hides both axis grids and unchecking it shows them again.
	''' </summary>
	Private Sub cbxGrid_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbxGrid.CheckStateChanged
		
		If cbxGrid.CheckState = System.Windows.Forms.CheckState.Checked Then
			TChart1.Axes.Left.Grid.Visible = False
			TChart1.Axes.Bottom.Grid.Visible = False
		Else
			TChart1.Axes.Left.Grid.Visible = True
			TChart1.Axes.Bottom.Grid.Visible = True
		End If
	End Sub
End Class
