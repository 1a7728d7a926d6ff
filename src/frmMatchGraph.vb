' Turns the text output of a matching run into experimental and calculated point series and works
' out axis ranges for the chart. GetMatchingGraphData fetches the output through GetNewMFOutput
' and scans it line by line. It hands the remaining text to GetGraphExpData when an
' experimental-values header appears, and to GetGraphCalcData when a calculated-values header
' appears. Both parsers read fixed-column fields whose positions depend on the form-level flags
' mViscOrVolume, mWaxMatch and mPlotType, and they grow form-level arrays and counters.
' CalculateAxisLimits picks a per-quantity routine that chooses a step from the data span and
' rounds the axis ends to multiples of that step.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math

Imports Steema.TeeChart
Imports FarPoint.Win.Spread

Partial Friend Class frmMatchGraph
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Chart control is declared WithEvents so the form can handle the events it raises.
    ''' </summary>
    Public WithEvents TChart1 As Steema.TeeChart.TChart
#End Region

    ''' <summary>
    ''' Marks the start of an experimental block; the number after it on the same line is how many
    ''' points follow and is added to mMaxExpPoints.
    ''' </summary>
    Private Const EXP_VALUES As String = "EXPERIMENTAL VALUES:"
    ''' <summary>
    ''' Marks the start of one calculated set; the trailing number sizes that set's arrays and caps
    ''' how many points it may hold.
    ''' </summary>
    Private Const CALC_VALUES As String = "CALCULATED VALUES:"
    ''' <summary>
    ''' When this header appears, GetGraphExpData stops reading, just as it does for a
    ''' calculated-values header.
    ''' </summary>
    Private Const GOR_COND As String = "GOR CONDITIONS:"

    ''' <summary>
    ''' mPlotType is compared against these three strings to choose the column layout of each output
    ''' line.
    ''' </summary>
    Private Const ISOBAR As String = "ISOBAR"
    Private Const ISOTHERM As String = "ISOTHERM"
    Private Const FIXWAX As String = "FIXED_WAX"

    Private WithEvents mLineSeries As Steema.TeeChart.Styles.Line
#Region "MFWin Reports"


    '*********************************************************************************
    '  Public Sub CalculateAxisLimits
    '*********************************************************************************
    '
    ' Arguments:    aQuantity                     I   Physical quantity for the axis
    '               aMinVal                       I   Minimum value for the axis data set
    '               aMaxVal                       I   Maximum value for the axis data set
    '               aMinA                         O   Calculated minimum value for the axis
    '               aMinOff                       O   Offset flag for the min. axis
    '               aMaxA                         O   Calculated maximum value for the axis
    '               aMaxOff                       O   Offset flag for the max. axis
    '               aIncrement                    O   Axis increment
    '               aLabelFormat                  O   Axis label format
    '*********************************************************************************

    Public Sub CalculateAxisLimits(ByVal aQuantity As String, _
                          ByVal aMinVal As String, _
                          ByVal aMaxVal As String, _
                          ByRef aMinA As String, _
                          ByRef aMinOff As Boolean, _
                          ByRef aMaxA As String, _
                          ByRef aMaxOff As Boolean, _
                          ByRef aIncrement As Double, _
                          ByRef aLabelFormat As String)


        ' The flags are cleared first, so the viscosity and density routines, which never touch
        ' them, still return False.
        aMinOff = False
        aMaxOff = False

        ' Select Case compares the quantity text exactly; a name not listed here leaves every
        ' output except the two flags unchanged.
        Select Case aQuantity
            Case "Temperature"
                GetTempAxisLimits(aMinVal, aMaxVal, aMinA, aMinOff, aMaxA, aMaxOff, aIncrement, aLabelFormat)

            Case "Pressure"
                GetPressAxisLimits(aMinVal, aMaxVal, aMinA, aMinOff, aMaxA, aMaxOff, aIncrement, aLabelFormat)
            ' Both viscosity quantities share one routine, which takes no offset flags.
            Case "Total fluid viscosity"
                GetViscAxisLimits(aMinVal, aMaxVal, aMinA, aMaxA, aIncrement, aLabelFormat)
            Case "Stock tank oil viscosity"
                GetViscAxisLimits(aMinVal, aMaxVal, aMinA, aMaxA, aIncrement, aLabelFormat)
            Case "Density/Volume"
                GetDenVolAxisLimits(aMinVal, aMaxVal, aMinA, aMaxA, aIncrement, aLabelFormat)
            Case "Wax Data"
                GetWaxPCAxisLimits(aMinVal, aMaxVal, aMinA, aMinOff, aMaxA, aMaxOff, aIncrement, aLabelFormat)
        End Select

    End Sub
    ''' <summary>
    ''' Same banding scheme as the pressure routine, but scaled by the density/volume unit and with
    ''' no offset flags. For example, with kg/m3 the factor is 0.4, and a span of 600 becomes 1500,
    ''' which falls in the 1000 band. That band gives a step of 200, scaled back to 80; a data min
    ''' of 720 gives axis min 720, and a max of 1300 gives Int(17.25)*80 = 1360.
    ''' </summary>
    Public Sub GetDenVolAxisLimits(ByVal AxisMin As String, _
                                      ByVal AxisMax As String, _
                                      ByRef mMinP As String, _
                                      ByRef mMaxP As String, _
                                      ByRef mIncrement As Double, _
                                      ByRef mLabelFormat As String)

        Dim mMin As Double
        Dim mMax As Double
        Dim mDelta As Double
        Dim mConvFac As Double
        Dim mTempVar As Double
        Dim mStr As String

        mMin = MF_CDbl(AxisMin)
        mMax = MF_CDbl(AxisMax)
        ' The unit is matched in lower case; any unit not listed keeps a factor of 1, so the span
        ' is banded unscaled.
        Select Case LCase(gDenVolUnit)
            Case "g/cm3"
                mConvFac = 0.5
            Case "mol/m3", "kmol/m3"
                mConvFac = 1
            Case "kg/m3"
                mConvFac = 0.8 / 2
            Case "lb/ft3"
                mConvFac = 0.2 / 2
            Case "lbmol/ft3"
                mConvFac = 0.4 / 2
            Case "m3/kg", "m3/mol"
                mConvFac = 0.002 / 2
            Case "ft3/lb", "ft3/lbmol"
                mConvFac = 0.02 / 2
            Case "cm3/mol"
                mConvFac = 1.5
            Case Else
                mConvFac = 1
        End Select

        ' The span uses a limit already supplied by the caller where there is one, and the data
        ' value otherwise, so a fixed end and a free end can be mixed.
        If Len(mMaxP) = 0 Then
            mDelta = mMax
        Else
            mDelta = MF_CDbl(mMaxP)
        End If
        If Len(mMinP) = 0 Then
            mDelta = mDelta - mMin
        Else
            mDelta = mDelta - MF_CDbl(mMinP)
        End If
        ' A zero span falls back to the max value so that a single-valued series still gets a
        ' step.
        If mDelta = 0 Then
            mDelta = mMax
        End If
        mDelta = mDelta / mConvFac
        ' Above 20000 the step is a fifth of the span (five divisions); below that, each band has
        ' a fixed step, and spans under 1 get 0.1.
        If mDelta >= 20000 Then
            mTempVar = mDelta / 5
        ElseIf mDelta >= 10000 Then
            mTempVar = 10000 / 5
        ElseIf mDelta >= 5000 Then
            mTempVar = 5000 / 5
        ElseIf mDelta >= 1000 Then
            mTempVar = 1000 / 5
        ElseIf mDelta >= 500 Then
            mTempVar = 500 / 5
        ElseIf mDelta >= 250 Then
            mTempVar = 250 / 5
        ElseIf mDelta >= 100 Then
            mTempVar = 100 / 5
        ElseIf mDelta >= 50 Then
            mTempVar = 50 / 5
        ElseIf mDelta >= 25 Then
            mTempVar = 25 / 5
        ElseIf mDelta >= 10 Then
            mTempVar = 10 / 5
        ElseIf mDelta >= 1 Then
            mTempVar = 1
        Else
            mTempVar = 0.1
        End If
        ' The step was chosen in scaled units, so it is multiplied back into the display unit
        ' before it is used.
        mTempVar = mTempVar * mConvFac

        mIncrement = mTempVar

        ' Int rounds down, toward negative infinity, so the min lands on or below the data min,
        ' even for negative values.
        If Len(mMinP) = 0 Then
            mMinP = Int(mMin / mTempVar) * mTempVar
        End If
        ' Adding 1 before Int means that a max already on a multiple still gets one extra step
        ' above it, for example 1280 with step 80 becomes 1360.
        If Len(mMaxP) = 0 Then
            mMaxP = Int(mMax / mTempVar + 1) * mTempVar
        End If
        ' Steps of 0.01 or less use exponent notation; the others get just enough decimals to tell
        ' the tick labels apart.
        If mIncrement <= 0.01 Then
            mLabelFormat = "0.00e-00"
        ElseIf mIncrement < 0.1 Then
            mLabelFormat = "0.00"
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
    ''' Reads calculated sets into mCalcData and builds one legend entry per set. aMFOutput is ByRef
    ''' and is cut down one line at a time until it is empty, so on a normal return the caller's
    ''' string has been used up. aMatched picks between legend text taken from the line and the
    ''' words Matched/Unmatched.
    ''' </summary>
    Private Sub GetGraphCalcData(ByRef aMFOutput As String, ByRef aMatched As Boolean)

        Dim mLocationP As Integer

        Dim mSubStr As String
        Dim mSolution As Integer
        Dim mPresStartP As Integer
        Dim mPresEndP As Integer
        Dim mSolnCounter As Integer
        Dim mXDataStartP As Integer
        Dim mXDataEndP As Integer

        Dim mXaxisUnit As String
        Dim mXaxis As String

        Dim mTempStr As String
        Dim mSolStart As Boolean

        Dim mPhaseStr As String
        Dim mYDataStartP As Integer
        Dim mYDataEndP As Integer
        Dim mLineLength As Integer
        Dim mString As String
        mXaxisUnit = ""
        mXaxis = ""

        ' In every layout the mPres* columns hold the value plotted on the X axis, while the
        ' mXData* columns hold the fixed parameter (the set's temperature, pressure or wax amount)
        ' that is shown only in the legend.
        If mViscOrVolume Then
            If mPlotType = ISOTHERM Then
                ' Isotherm: the X value comes from columns 29-48, and the temperature shown in the
                ' legend comes from 9-27; isobar swaps the two.
                mPresStartP = 29
                mPresEndP = 48
                mXDataStartP = 9
                mXDataEndP = 27
                mXaxisUnit = InUnit(2)
                mXaxis = "T="
                mXaxisPhyQty = "Pressure"

            ElseIf mPlotType = ISOBAR Then
                mPresStartP = 9
                mPresEndP = 27
                mXDataStartP = 29
                mXDataEndP = 48
                mXaxisUnit = InUnit(3)
                mXaxis = "P="
                ' For the X-axis 
                mXaxisPhyQty = "Temperature"
            End If
            ' For the Y-axis 
            mYDataStartP = 50
            mYDataEndP = 68
            ' For viscosity or volume, the Y quantity is whatever mCalledFrom names, which
            ' CalculateAxisLimits and GetUnit later match by text.
            mYaxisPhyQty = mCalledFrom
        ElseIf mWaxMatch Then
            If mPlotType = ISOTHERM Then
                mPresStartP = 25
                mPresEndP = 43
                mXDataStartP = 7
                mXDataEndP = 24
                mXaxisUnit = InUnit(2)

                mXaxis = "T="
                ' For the X-axis 
                mXaxisPhyQty = "Pressure"

                mYDataStartP = 44
                mYDataEndP = 70
                mYaxisPhyQty = "Wax Data"


            ElseIf mPlotType = ISOBAR Then
                mPresStartP = 7
                mPresEndP = 24
                mXDataStartP = 25
                mXDataEndP = 43
                mXaxisUnit = InUnit(3)
                mXaxis = "P="
                ' For the X-axis 
                mXaxisPhyQty = "Temperature"

                mYDataStartP = 44
                mYDataEndP = 70
                mYaxisPhyQty = "Wax Data"

            ElseIf mPlotType = FIXWAX Then
                ' Fixed wax: the X value comes from 7-24 and Y from 25-43, and the wax amount in
                ' 44-70 labels the set. mXaxisUnit stays empty and no unit conversion is done.
                mPresStartP = 7
                mPresEndP = 24
                mYDataStartP = 25
                mYDataEndP = 43
                mXDataStartP = 44
                mXDataEndP = 70
                If mWaxMass Then
                    mXaxis = "Wax mass% = "
                Else
                    mXaxis = "Wax mole% = "
                End If
                mXaxisPhyQty = "Temperature"
                mYaxisPhyQty = "Pressure"



                ' for the wax match option
            End If
        Else
            ' Default layout: X from 13-31 and Y from 33-51. No legend column is set, because the
            ' legend then only says Matched or Unmatched.
            mPresStartP = 13
            mPresEndP = 31
            ' For the X-axis 
            mXaxisPhyQty = "Temperature"

            mYDataStartP = 33
            mYDataEndP = 51
            mYaxisPhyQty = "Pressure"


        End If
        While Len(aMFOutput) > 0

            ' mLineLength is the position of the next vbCrLf, and mLocationP is the length of the
            ' current line without it.
            mLineLength = InStr(aMFOutput, vbCrLf)
            mLocationP = mLineLength - 1
            mString = Mid(aMFOutput, 1, mLocationP)

            mSolStart = True
            If InStr(mString, CALC_VALUES) > 0 Then
                mTempStr = Trim(Mid(mString, Len(CALC_VALUES) + 1))
                ' A missing or non-numeric count gives 0, so no set is allocated. The next numeric
                ' data line then exceeds the limit of 0, which shows the message and returns.
                If IsNumeric(mTempStr) Then
                    mSolution = CInt(mTempStr)
                Else
                    mSolution = 0
                End If

                ' We don't have an experimental value line for every calcluated line
                ' This was changed with Version 3.2

                mSolStart = False

                If mSolution > 0 Then

                    ' Each header opens a new set. Points are stored from index 1 up to mSolution,
                    ' so ReDim to mSolution leaves index 0 unused; the same holds for mCalcData
                    ' and mLegend at index 0.
                    mNoofCalcSets = mNoofCalcSets + 1
                    mSolnCounter = 0

                    ReDim Preserve mCalcData(mNoofCalcSets)

                    ReDim Preserve mCalcData(mNoofCalcSets).mMatchCalcXaxisData(mSolution)
                    ReDim Preserve mCalcData(mNoofCalcSets).mMatchCalcYaxisData(mSolution)
                    If mDewOrBubblePoint Then

                        ' Special-point markers are only kept for dew/bubble-point output,
                        ' matching the check when points are stored.
                        ReDim Preserve mCalcData(mNoofCalcSets).mMatchCalcSpecialPoint(mSolution)

                    End If
                End If


            End If

            ' A line is only treated as data if it reaches at least the first Y column and is not
            ' a header line.
            If mLocationP >= mYDataStartP And mSolStart Then
                mSubStr = Trim(Mid(mString, mPresStartP, mPresEndP - mPresStartP + 1))

                ' Text past the end of the Y field is cut off. For example, an 80-character line
                ' in the viscosity layout reads Y from columns 50 to 68 only.
                If mLocationP > mYDataEndP Then
                    mLocationP = mYDataEndP
                End If
                mPhaseStr = Trim(Mid(mString, mYDataStartP, mLocationP - mYDataStartP + 1))

                ' Lines whose X or Y field is not numeric, such as titles and column headings, are
                ' skipped without being counted.
                If IsNumeric(MF_CStr(mSubStr)) And IsNumeric(MF_CStr(mPhaseStr)) Then
                    mSolnCounter = mSolnCounter + 1
                    ' Overflowing the count given in the header shows a message and stops parsing,
                    ' leaving the unread text in aMFOutput for the caller.
                    If mSolnCounter > mSolution Then
                        MsgBox("Maximum limit of " & mSolution & " points reached", vbExclamation, _
                        "Multiflash")
                        mSolnCounter = mSolnCounter - 1
                        Return
                    End If

                    mCalcData(mNoofCalcSets).mMatchCalcXaxisData(mSolnCounter) = MF_CDbl(mSubStr)
                    mCalcData(mNoofCalcSets).mMatchCalcYaxisData(mSolnCounter) = MF_CDbl(mPhaseStr)

                    ' The legend is set when the first point of a set is stored, so a set with no
                    ' numeric lines gets no legend entry.
                    If mSolnCounter = 1 Then
                        ReDim Preserve mLegend(mNoofCalcSets)
                        'AsYet emptyString
                        mLegend(mNoofCalcSets) = vbNullString
                        If (mViscOrVolume Or mWaxMatch) And aMatched Then
                            'CALL A SUB ROUTINE to convert the temperature or pressure
                            mTempStr = Trim(Mid(mString, mXDataStartP, mXDataEndP - mXDataStartP + 1))
                            If mPlotType = ISOTHERM Then
                                ' The raw parameter text is passed through UnT or UnP with
                                ' mXaxisUnit as both units before it goes into the legend. An
                                ' isotherm set then reads "T=" followed by that value and the
                                ' unit.
                                Call UnT(mXaxisUnit, mXaxisUnit, mTempStr, 8)
                            ElseIf mPlotType = ISOBAR Then
                                Call UnP(mXaxisUnit, mXaxisUnit, mTempStr, 8)
                            End If

                            If mPlotType = FIXWAX Then
                                mLegend(mNoofCalcSets) = mXaxis & mTempStr
                            Else
                                mLegend(mNoofCalcSets) = mXaxis & mTempStr & " " & mXaxisUnit
                            End If
                        Else
                            If aMatched Then
                                mLegend(mNoofCalcSets) = "Matched"
                            Else
                                mLegend(mNoofCalcSets) = "Unmatched"
                            End If
                        End If

                    End If

                    If mDewOrBubblePoint Then
                        mCalcData(mNoofCalcSets).mMatchCalcSpecialPoint(mSolnCounter) = vbNullString
                        ' Columns 4-10 flag the point; "C" is tested first, so a field holding
                        ' both letters is stored as "C", and one holding neither is stored as an
                        ' empty string.
                        If InStr(Mid(mString, 4, 7), "C") > 0 Then
                            mCalcData(mNoofCalcSets).mMatchCalcSpecialPoint(mSolnCounter) = "C"
                        ElseIf InStr(Mid(mString, 4, 7), "D") > 0 Then
                            mCalcData(mNoofCalcSets).mMatchCalcSpecialPoint(mSolnCounter) = "D"
                        End If
                    End If
                End If
            End If

            ' get rid of 1 line of data on each iteration
            aMFOutput = Mid(aMFOutput, mLineLength + 2)
        End While


    End Sub
    ''' <summary>
    ''' Reads experimental points into mMatchExpXaxisData/mMatchExpYaxisData. It stops without
    ''' consuming the line when it reaches a calculated-values or GOR header, so the caller still
    ''' sees that header. The column layouts match the calculated ones except in the default case,
    ''' which uses X 7-22 and Y 24-39.
    ''' </summary>
    Private Sub GetGraphExpData(ByRef aMFOutput As String)

        Dim mLocationP As Integer
        Dim mSubStr As String
        Dim mTempVar As Integer
        Dim mExpData As Integer
        Dim mPresStartP As Integer
        Dim mPresEndP As Integer
        Dim mTempStr As String
        Dim mExpStart As Boolean
        Dim mPhaseStr As String
        Dim mYDataStartP As Integer
        Dim mYDataEndP As Integer
        Dim mLineLength As Integer
        Dim mString As String

        If mViscOrVolume Then
            If mPlotType = ISOTHERM Then
                mPresStartP = 29
                mPresEndP = 48
            ElseIf mPlotType = ISOBAR Then
                mPresStartP = 9
                mPresEndP = 27
            End If
            mYDataStartP = 50
            mYDataEndP = 68

        ElseIf mWaxMatch Then
            If mPlotType = ISOTHERM Then
                mPresStartP = 25
                mPresEndP = 43
                mYDataStartP = 44
                mYDataEndP = 70

            ElseIf mPlotType = ISOBAR Then
                mPresStartP = 7
                mPresEndP = 24
                mYDataStartP = 44
                mYDataEndP = 70
            ElseIf mPlotType = FIXWAX Then
                mPresStartP = 7
                mPresEndP = 24
                mYDataStartP = 25
                mYDataEndP = 43
            End If

            ' for the wax match option
        Else
            mPresStartP = 7
            mPresEndP = 22
            mYDataStartP = 24
            mYDataEndP = 39
        End If

        ' This procedure will eventually extract the real data
        ' from the available data present in haystack and put it
        ' in the Variable holding area

        ' read one line at a time 
        mTempVar = 0
        While Len(aMFOutput) > 0
            mLineLength = InStr(aMFOutput, vbCrLf)
            mLocationP = mLineLength - 1
            mString = Mid(aMFOutput, 1, mLocationP)

            ' We're interested in the number of experimental values following the
            ' marker '*Experimental values    n'  where n is the no. of experiments
            ' these are followed by the individual input data triplets for pressure,
            ' temperature and viscosity

            mExpStart = True
            If InStr(mString, EXP_VALUES) > 0 Then
                mTempStr = Trim(Mid(mString, Len(EXP_VALUES) + 1))
                If IsNumeric(mTempStr) Then
                    mExpData = CInt(mTempStr)
                Else
                    mExpData = 0
                End If
                ' mMaxExpPoints adds up the counts from every experimental header, and ReDim
                ' Preserve grows the arrays, keeping points that are already stored.
                mMaxExpPoints = mMaxExpPoints + mExpData
                mExpStart = False
                If mExpData > 0 Then
                    ReDim Preserve mMatchExpXaxisData(mMaxExpPoints)
                    ReDim Preserve mMatchExpYaxisData(mMaxExpPoints)
                End If

            ElseIf InStr(mString, CALC_VALUES) > 0 Then
                ' Returning here leaves aMFOutput starting at the calculated-values line, so
                ' GetMatchingGraphData can pass it on to GetGraphCalcData.
                Exit While
            ElseIf InStr(mString, GOR_COND) > 0 Then
                Exit While
            End If

            ' The same column and clipping rules as for calculated data decide whether a line is a
            ' point.
            If mLocationP >= mYDataStartP And mExpStart Then
                mSubStr = Trim(Mid(mString, mPresStartP, mPresEndP - mPresStartP + 1))
                If mLocationP > mYDataEndP Then
                    mLocationP = mYDataEndP
                End If
                mPhaseStr = Trim(Mid(mString, mYDataStartP, mLocationP - mYDataStartP + 1))
                If IsNumeric(MF_CStr(mSubStr)) And IsNumeric(MF_CStr(mPhaseStr)) Then
                    mTempVar = mTempVar + 1
                    ' mTempVar is the 1-based index of the next point; going past the running
                    ' total shows a message and stops reading.
                    If mTempVar > mMaxExpPoints Then
                        MsgBox("Maximum limit of " & mMaxExpPoints & " points reached", vbExclamation, _
                        "Multiflash")
                        mTempVar = mTempVar - 1
                        Return
                    End If

                    mMatchExpXaxisData(mTempVar) = MF_CDbl(mSubStr)
                    mMatchExpYaxisData(mTempVar) = MF_CDbl(mPhaseStr)
                End If

            End If
            'get rid of 1 line of data on each iteration
            aMFOutput = Mid(aMFOutput, mLineLength + 2)
        End While
    End Sub
    ''' <summary>
    ''' Drives the parsing: it walks the run output line by line and passes the whole remaining text
    ''' to the right parser whenever a header line is found.
    ''' </summary>
    Private Sub GetMatchingGraphData()

        Dim mShortStr As String
        Dim mLength As Integer
        Dim mSolution As Integer
        Dim mPhaseStr As String
        Dim mLinePntr As Integer
        Dim mLocationP As Integer
        Dim mResult As Boolean
        mResult = True
        mPhaseStr = GetNewMFOutput(True, True)
        While Len(mPhaseStr) > 0
            mLinePntr = InStr(mPhaseStr, vbCrLf)
            ' A last line without vbCrLf is treated as running to the end of the text.
            If mLinePntr = 0 Then mLinePntr = Len(mPhaseStr) + 1
            If mLinePntr > 0 Then
                mLocationP = mLinePntr - 1
                mShortStr = Mid(mPhaseStr, 1, mLocationP)
            End If
            If InStr(mShortStr, EXP_VALUES) > 0 Then
                ' GetGraphExpData takes the remaining text from the header on and cuts it down, so
                ' the current line is read again afterwards to see whether a calculated-values
                ' header is now at the front.
                Call GetGraphExpData(mPhaseStr)
                mLinePntr = InStr(mPhaseStr, vbCrLf)
                If mLinePntr > 0 Then
                    mLocationP = mLinePntr - 1
                    mShortStr = Mid(mPhaseStr, 1, mLocationP)
                End If
            End If
            If InStr(mShortStr, CALC_VALUES) > 0 Then
                ' mResult is always True here, so legends show the parameter value or "Matched",
                ' never "Unmatched".
                Call GetGraphCalcData(mPhaseStr, mResult)

            End If
            ' Skips the current line. After GetGraphCalcData has used up the text, this leaves an
            ' empty string and the loop ends.
            mPhaseStr = Mid(mPhaseStr, mLinePntr + 2)

        End While

    End Sub

    ''' <summary>
    ''' Chooses a pressure axis step by scaling the span by a factor for the pressure unit, banding
    ''' it, and scaling back. For example, with kpa (factor 100), data from 0 to 3500 gives 35,
    ''' which falls in the 25 band. That band gives a step of 5, scaled to 500; min 0 and max 3500
    ''' are exact multiples, so both offset flags become True and the axis runs 0 to 3500.
    ''' </summary>
    Public Sub GetPressAxisLimits(ByVal aAxisMin As String, _
                                  ByVal aAxisMax As String, _
                                  ByRef aMin As String, _
                                  ByRef aMinOff As Boolean, _
                                  ByRef aMax As String, _
                                  ByRef aMaxOff As Boolean, _
                                  ByRef aIncrement As Double, _
                                  ByRef aLabelFormat As String)

        ' Description: This procedure calculates increments for the graph axis
        '              based on values in the spreadsheet.

        Dim mMin As Double
        Dim mMax As Double
        Dim mDelta As Double
        Dim mConvFac As Double
        Dim mTempVar As Double
        Dim mStr As String

        aMinOff = False
        aMaxOff = False

        ' Get the fudged min and max data values for the axis

        mMin = MF_CDbl(aAxisMin)
        mMax = MF_CDbl(aAxisMax)

        ' InUnit(3) holds the pressure unit, the same index that GetUnit returns for "Pressure";
        ' units not listed here are banded unscaled.
        Select Case LCase(InUnit(3))
            Case "pa"
                mConvFac = 1 * 100000
            Case "kpa"
                mConvFac = 1 * 100
            Case "mpa"
                mConvFac = 1 * 0.1
            Case "bar", "barg", "atm", "atmg"
                mConvFac = 1
            Case "psi", "psig"
                mConvFac = 1 * 10
            Case "inwg"
                mConvFac = 1 * 100
            Case "mmhg"
                mConvFac = 1 * 500
            Case Else
                mConvFac = 1
        End Select

        If Len(aMax) = 0 Then
            mDelta = mMax
        Else
            mDelta = MF_CDbl(aMax)
        End If

        If Len(aMin) = 0 Then
            mDelta = mDelta - mMin
        Else
            mDelta = mDelta - MF_CDbl(aMin)
        End If

        ' A span that is tiny or negative, for example when the caller's limits are reversed, is
        ' replaced by the size of the max value.
        If mDelta < 0.000001 Then
            mDelta = Abs(mMax)
        End If

        If mDelta = 0 Then
            mDelta = mMax
        End If

        mDelta = mDelta / mConvFac

        If mDelta >= 20000 Then
            mTempVar = mDelta / 5
        ElseIf mDelta >= 10000 Then
            mTempVar = 10000 / 5
        ElseIf mDelta >= 5000 Then
            mTempVar = 5000 / 5
        ElseIf mDelta >= 1000 Then
            mTempVar = 1000 / 5
        ElseIf mDelta >= 500 Then
            mTempVar = 500 / 5
        ElseIf mDelta >= 250 Then
            mTempVar = 250 / 5
        ElseIf mDelta >= 100 Then
            mTempVar = 100 / 5
        ElseIf mDelta >= 50 Then
            mTempVar = 50 / 5
        ElseIf mDelta >= 25 Then
            mTempVar = 25 / 5
        ElseIf mDelta >= 10 Then
            mTempVar = 10 / 5
        ElseIf mDelta >= 1 Then
            mTempVar = 1
        Else
            mTempVar = 0.1
        End If

        mTempVar = mTempVar * mConvFac

        aIncrement = mTempVar

        ' When the data min is an exact multiple of the step, aMinOff reports that the axis starts
        ' exactly on the data.
        If Len(aMin) = 0 Then
            mDelta = Int(mMin / mTempVar)
            If mDelta = mMin / mTempVar Then
                aMinOff = True
            End If
            mDelta = mDelta * mTempVar
            aMin = CStr(mDelta)
        End If

        ' Unlike the density routine, a max that is already a multiple is kept as it is and
        ' flagged in aMaxOff; any other max is raised to the next multiple.
        If Len(aMax) = 0 Then
            mDelta = Int(mMax / mTempVar)
            If mDelta = mMax / mTempVar Then
                mDelta = mDelta * mTempVar
                aMaxOff = True
            Else
                mDelta = (mDelta + 1) * mTempVar
            End If
            aMax = CStr(mDelta)
        End If

        ' There is no two-decimal band here: any step between 0.01 and 1 is labelled with one
        ' decimal.
        If aIncrement <= 0.01 Then
            aLabelFormat = "0.00e-00"
        ElseIf aIncrement < 1 Then
            aLabelFormat = "0.0"
        ElseIf aIncrement <= 10 Then
            aLabelFormat = "0"
        ElseIf aIncrement <= 100000 Then
            aLabelFormat = "0"
        Else
            aLabelFormat = "0.00e+00"
        End If

    End Sub

    ''' <summary>
    ''' Temperature version with no unit scaling and smaller bands. For example, data from 15 to 85
    ''' gives a span of 70, which falls in the 50 band and gives a step of 10. The min becomes
    ''' Int(1.5)*10 = 10 and the max becomes (8+1)*10 = 90, with neither flag set.
    ''' </summary>
    Public Sub GetTempAxisLimits(ByVal aAxisMin As String, _
                                 ByVal aAxisMax As String, _
                                 ByRef aMin As String, _
                                 ByRef aMinOff As Boolean, _
                                 ByRef aMax As String, _
                                 ByRef aMaxOff As Boolean, _
                                 ByRef aIncrement As Double, _
                                 ByRef aLabelFormat As String)

        ' Description: This procedure calculates increments for the graph axis
        '              based on values in the spreadsheet. TEMPERATURE ONLY...

        Dim mMin As Double
        Dim mMax As Double
        Dim mDelta As Double
        Dim mTempVar As Double
        Dim mStr As String

        aMinOff = False
        aMaxOff = False

        ' Get the fudged min and max data values for the axis

        mMin = MF_CDbl(aAxisMin)
        mMax = MF_CDbl(aAxisMax)

        If Len(aMax) = 0 Then
            mDelta = mMax
        Else
            mDelta = MF_CDbl(aMax)
        End If
        If Len(aMin) = 0 Then
            mDelta = mDelta - mMin
        Else
            mDelta = mDelta - MF_CDbl(aMin)
        End If
        If mDelta < 0.000001 Then
            mDelta = Abs(mMax)
        End If
        ' Above 2000 the step is a fifth of the span; spans under 10, including a zero span with a
        ' zero max, get a step of 1.
        If mDelta >= 2000 Then
            mTempVar = mDelta / 5
        ElseIf mDelta >= 1000 Then
            mTempVar = 1000 / 5
        ElseIf mDelta >= 500 Then
            mTempVar = 500 / 5
        ElseIf mDelta >= 250 Then
            mTempVar = 250 / 5
        ElseIf mDelta >= 100 Then
            mTempVar = 100 / 5
        ElseIf mDelta >= 50 Then
            mTempVar = 50 / 5
        ElseIf mDelta >= 20 Then
            mTempVar = 5
        ElseIf mDelta >= 10 Then
            mTempVar = 10 / 5
        Else
            mTempVar = 2 / 2
        End If
        aIncrement = mTempVar
        If Len(aMin) = 0 Then
            mDelta = Int(mMin / mTempVar)
            If mDelta = mMin / mTempVar Then
                aMinOff = True
            End If
            mDelta = mDelta * mTempVar
            aMin = CStr(mDelta)
        End If
        If Len(aMax) = 0 Then
            mDelta = Int(mMax / mTempVar)
            If mDelta = mMax / mTempVar Then
                mDelta = mDelta * mTempVar
                aMaxOff = True
            Else
                mDelta = (mDelta + 1) * mTempVar
            End If
            aMax = CStr(mDelta)
        End If
        ' Temperature steps are whole numbers except when the span is 2000 or more, so in most
        ' cases the "0" format applies.
        If aIncrement <= 0.01 Then
            aLabelFormat = "0.00e-00"
        ElseIf aIncrement < 1 Then
            aLabelFormat = "0.0"

        ElseIf aIncrement < 10 Then

            aLabelFormat = "0"
        ElseIf aIncrement <= 100000 Then
            aLabelFormat = "0"

        Else
            aLabelFormat = "0.00e+00"
        End If
    End Sub

    ''' <summary>
    ''' Returns the unit text for the same quantity names that CalculateAxisLimits accepts, using
    ''' InUnit indices 2, 3 and 7. "Wax Data" and any other name return an empty string.
    ''' </summary>
    Public Function GetUnit(ByRef aQuantity As String) As String

        ' Description: returns the unit of a inputted quantity

        Select Case aQuantity
            Case "Temperature"
                GetUnit = InUnit(2)
            Case "Pressure"
                GetUnit = InUnit(3)

            Case "Total fluid viscosity"
                GetUnit = InUnit(7)

            Case "Stock tank oil viscosity"
                GetUnit = InUnit(7)

            Case "Density/Volume"
                GetUnit = gDenVolUnit

            Case Else
                GetUnit = vbNullString
        End Select

    End Function
#End Region
End Class
