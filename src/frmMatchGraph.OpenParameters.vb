' Sets the match-graph form's mode from the caller's name and clears its counters and stored data.
' The wax flags are set through separate properties.
Option Strict Off
Option Explicit On
Partial Friend Class frmMatchGraph
	Inherits System.Windows.Forms.Form


	Private Sub frmMatchGraph_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		FormActivate_Routine()
	End Sub

	
	''' <summary>
	''' Each check runs only while no earlier flag is set, so at most one mode flag ends True, and
	''' an unknown caller leaves all three False. For example, "Wax Data" sets only mWaxMatch.
	''' </summary>
	Public WriteOnly Property OpenParameter() As String
		Set(ByVal Value As String)
			'VAlue is called from
			
			mDewOrBubblePoint = False
			mWaxMatch = False
			mViscOrVolume = False
			
			'Store caller
			mCalledFrom = Value
			
			'Is the form called from the bublepoint form or dewpoint form
			If mCalledFrom = "Bubble Point" Or mCalledFrom = "Dew Point" Then
				mDewOrBubblePoint = True
			End If
			
			'If the form is called from wax data
			If Not mDewOrBubblePoint Then
				If mCalledFrom = "Wax Data" Then
					mWaxMatch = True
				End If
			End If
			
			'If it is viscosity or volume data
			If Not mDewOrBubblePoint And Not mWaxMatch Then
				If mCalledFrom = "Total fluid viscosity" Then
					mViscOrVolume = True
				ElseIf mCalledFrom = "Stock tank oil viscosity" Then 
					mViscOrVolume = True
				End If
			End If
			
			If Not mDewOrBubblePoint And Not mWaxMatch And Not mViscOrVolume Then
				' "Density/Volume" uses the same flag as the two viscosity captions.
				If mCalledFrom = "Density/Volume" Then
					mViscOrVolume = True
				End If
			End If
			
			' Clearing counts and arrays drops data from any previous caller, so each opening
			' starts empty.
			mMaxExpPoints = 0
			
			mNoofCalcSets = 0
			mNoofCalcSetsUnmatched = 0
			
			mCalcData = Nothing
			mCalcData = Nothing
			mCalcData = Nothing
			mMatchExpXaxisData = Nothing
			mMatchExpYaxisData = Nothing
			
		End Set
	End Property
	
	''' <summary>
	''' OpenParameter never resets this flag or mWaxMass, so both keep their last values unless set
	''' again.
	''' </summary>
	Public WriteOnly Property WaxOverall() As Boolean
		Set(ByVal Value As Boolean)
			mWaxOverall = Value
		End Set
	End Property
	
	Public WriteOnly Property SETWAXMASS() As Boolean
		Set(ByVal Value As Boolean)
			mWaxMass = Value
		End Set
	End Property
	
End Class
