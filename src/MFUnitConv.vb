Option Strict Off
Option Explicit On
Module MFUnitConv
	
	Private Const ERROR_CODE As String = "*Error*"
	
	Public Const JUNERR_OK As Integer = 0
	Public Const JUNERR_BADVALUE As Integer = 1
	
	''' <summary>
	''' P is both input and output: it is overwritten with the converted text, or ERROR_CODE. An
	''' empty P is left unchanged.
	''' </summary>
	Public Sub UnP(ByRef Uin As String, ByRef Uout As String, ByRef P As String, Optional ByRef NCharDisp As Integer = 0)
		Dim Ierror As Integer
		Dim nin, nout As Integer
		Dim Location As Integer
		Dim Value As Double

		Dim sBuffer As String

		Dim Smallest As Double

		If Len(P) = 0 Then
			Exit Sub
		End If

		'look for the ',' character
		' *../ REPLACE ',' WITH '.'
		Location = InStr(P, ",")
		If (Location) Then
			' Val reads only '.' as a decimal point, whatever the locale, so one comma is turned
			' into '.'. Only the first comma is replaced, and Val stops at the next unreadable
			' character, so "1,5,0" reads as 1.5.
			P = Replace(P, ",", ".", 1, 1)
		End If

		Value = Val(P)

		nin = Len(Uin)
		nout = Len(Uout)
		UNPK(Uin, nin, Uout, nout, Value, Ierror)
		If (Ierror <> JUNERR_OK) Then
			''ierror was set to a bad value by unconv2
			P = ERROR_CODE
			Exit Sub
		End If

		If (NCharDisp > 0) Then
			'get the smallest value allowed, so small numbers dont show up
			Call UNP0(Uout, nout, Smallest)

			' Values below 5 * Smallest * 10^(4 - NCharDisp) show as zero. With NCharDisp = 6 the
			' cutoff is 0.05 * Smallest; with NCharDisp = 4 it is 5 * Smallest.
			If (Math.Abs(Value) < Smallest * 5 * 10 ^ (4 - NCharDisp)) Then
				Value = 0
			End If

			'convert to a character string invoking a call to WZRTK2
			sBuffer = Space(30)
			Call WZRTK2(Value, NCharDisp, sBuffer, 30, Ierror)

			P = Trim(sBuffer)
		Else
			' Str always uses '.' and puts a leading space before non-negative numbers, so 2.5
			' gives " 2.5".
			P = Str(Value)
		End If
	End Sub
	
	'*+**********************************************************
	'*
	'* NAME      UnT
	'*
	'* PURPOSE   Given input units, output units and value (T)
	'*           in 'input units,' compute (T) in 'output units.'
	'*           Return (T) as character string with string length
	'*           up to 30.
	'*
	'*- **********************************************************
	Public Sub UnT(ByRef Uin As String, ByRef Uout As String, ByRef T As String, Optional ByRef NCharDisp As Integer = 0)
		Dim Location As Integer
		Dim Ierror, nin, nout As Integer
		Dim Value As Double
		Dim Smallest As Double
		Dim sBuffer As String
		If Len(T) = 0 Then Exit Sub
		'
		' Look for the ',' character
		Location = InStr(T, ",")
		If Location Then T = Replace(T, ",", ".", 1, 1)
		Value = Val(T)
		'
		nin = Len(Uin)
		nout = Len(Uout)
		UNTK(Uin, nin, Uout, nout, Value, Ierror)
		If Ierror <> JUNERR_OK Then
			' UnT was set to a bad value by unconv2
			T = ERROR_CODE
			Exit Sub
		End If
		'
		If NCharDisp > 0 Then
			' Get the smallest value allowed, so small numbers dont show
			' up.
			Call UNT0(Uout, nout, Smallest)
			If Math.Abs(Value) < Smallest * 5 * 10 ^ (4 - NCharDisp) Then
				Value = 0
			End If
			' Convert to a character string invoking a call to WZRTK2
			sBuffer = Space(30)
			Call WZRTK2(Value, NCharDisp, sBuffer, 30, Ierror)
			T = Trim(sBuffer)
		Else
			T = Str(Value)
		End If
	End Sub
	
	Public Sub UnVis(ByRef Uin As String, ByRef Uout As String, ByRef Vis As String, Optional ByRef NCharDisp As Integer = 0)
		Dim Location As Integer
		Dim Ierror, nin, nout As Integer
		Dim Value As Double
		Dim sBuffer As String

		If Len(Vis) = 0 Then Exit Sub
		'
		' Look for the ',' character
		Location = InStr(Vis, ",")
		If Location Then Vis = Replace(Vis, ",", ".", 1, 1)
		Value = Val(Vis)
		nin = Len(Uin)
		nout = Len(Uout)
		UNVK(Uin, nin, Uout, nout, Value, Ierror)
		If Ierror <> JUNERR_OK Then
			' UNVK was set to a bad value by unconv2
			Vis = ERROR_CODE
			Exit Sub
		End If
		'
		If NCharDisp > 0 Then
			' Convert to a character string invoking a call to WZRTK2
			sBuffer = Space(30)
			Call WZRTK2(Value, NCharDisp, sBuffer, 30, Ierror)
			Vis = Trim(sBuffer)
		Else
			Vis = Str(Value)
		End If
	End Sub
	
	
	'*+**********************************************************
	'Subroutine UnH(Uin,Uout,H,NCharDisp)
	'
	'To do   Given input units, output units and value (h) in
	'*  * input units, compute (h) in output units. Return (h) as character
	'*  * string with string length up to 30.
	'*
	'*- **********************************************************
	Public Sub UnH(ByRef Uin As String, ByRef Uout As String, ByRef H As String, Optional ByRef NCharDisp As Integer = 0)
		Dim DVs(2) As Double
		Dim Location As Integer
		Dim Ierror, nin, nout As Integer
		Dim Value As Double
		Dim sBuffer As String
		If Len(H) = 0 Then Exit Sub
		'
		' Look for the ',' character
		Location = InStr(H, ",")
		If Location Then H = Replace(H, ",", ".", 1, 1)
		Value = Val(H)
		' DVs(1) must be filled by UNGTMW_MF before UNHK reads it. UnS and UnVol follow the same
		' order.
		Call UNGTMW_MF(DVs(1))
		nin = Len(Uin)
		nout = Len(Uout)
		UNHK(Uin, nin, Uout, nout, DVs(1), Value, Ierror)
		If Ierror <> JUNERR_OK Then
			' UNHK was set to a bad value by unconv2
			H = ERROR_CODE
			Exit Sub
		End If
		'
		If NCharDisp > 0 Then
			' Get the smallest value allowed, so small numbers dont show
			'   up.
			'   UNH0 supplies the smallest allowed numer for a DIMR (but
			'   not for DIMW. Don't call UNH0 yet.
			' Convert to a character string invoking a call to WZRTK2
			sBuffer = Space(30)
			Call WZRTK2(Value, NCharDisp, sBuffer, 30, Ierror)
			H = Trim(sBuffer)
		Else
			H = Str(Value)
		End If
	End Sub
	
	Public Sub UnS(ByRef Uin As String, ByRef Uout As String, ByRef S As String, Optional ByRef NCharDisp As Integer = 0)
		Dim DVs(2) As Double
		Dim Location As Integer
		Dim Ierror, nin, nout As Integer
		Dim Value As Double
		Dim sBuffer As String

		If Len(S) = 0 Then Exit Sub
		'
		' Look for the ',' character
		Location = InStr(S, ",")
		If Location Then S = Replace(S, ",", ".", 1, 1)
		Value = Val(S)
		Call UNGTMW_MF(DVs(1))
		nin = Len(Uin)
		nout = Len(Uout)
		UNSK(Uin, nin, Uout, nout, DVs(1), Value, Ierror)
		If Ierror <> JUNERR_OK Then
			' UNSK was set to a bad value by unconv2
			S = ERROR_CODE
			Exit Sub
		End If
		If NCharDisp > 0 Then
			' Convert to a character string invoking a call to WZRTK2
			sBuffer = Space(30)
			Call WZRTK2(Value, NCharDisp, sBuffer, 30, Ierror)
			S = Trim(sBuffer)
		Else
			S = Str(Value)
		End If
	End Sub
	
	Public Sub UnVol(ByRef Uin As String, ByRef Uout As String, ByRef V As String, Optional ByRef NCharDisp As Integer = 0)
		Dim DVs(2) As Double
		Dim Location As Integer
		Dim Ierror, nin, nout As Integer
		Dim Value As Double
		Dim sBuffer As String
		If Len(V) = 0 Then Exit Sub
		'
		' Look for the ',' character
		Location = InStr(V, ",")
		If Location Then V = Replace(V, ",", ".", 1, 1)
		Value = Val(V)
		Call UNGTMW_MF(DVs(1))
		nin = Len(Uin)
		nout = Len(Uout)
		UNDK(Uin, nin, Uout, nout, DVs(1), Value, Ierror)
		If Ierror <> JUNERR_OK Then
			' UNDK was set to a bad value by unconv2
			V = ERROR_CODE
			Exit Sub
		End If
		If NCharDisp > 0 Then
			' Convert to a character string invoking a call to WZRTK2
			sBuffer = Space(30)
			Call WZRTK2(Value, NCharDisp, sBuffer, 30, Ierror)
			V = Trim(sBuffer)
		Else
			V = Str(Value)
		End If
	End Sub
	
	Public Function UnPdiff(ByRef Uin As String, ByRef Uout As String, ByRef DP As String) As Integer
		Dim Ierror, nin, nout As Integer
		Dim Location As Integer
		Dim Value As Double
		Dim Value1, Value2 As Double
		If Len(DP) <> 0 Then
			' Force ',' to '.'.
			Location = InStr(DP, ",")
			If Location Then DP = Replace(DP, ",", ".", 1, 1)
			Value = Val(DP)
			nin = Len(Uin)
			nout = Len(Uout)
			' Converting 1 and 2 and taking the difference gives the scale factor without any
			' offset, so a difference is scaled but not shifted. For example, if 1 converts to
			' 33.8 and 2 to 35.6, a difference of 10 becomes 18.
			Value1 = 1.0
			UNPK(Uin, nin, Uout, nout, Value1, Ierror)
			Value2 = 2.0
			UNPK(Uin, nin, Uout, nout, Value2, Ierror)
			If Ierror = 0 Then
				Value = (Value2 - Value1) * Value
				DP = Str(Value)
			Else
				' On a nonzero Ierror the text is cleared to Nothing rather than set to
				' ERROR_CODE.
				DP = Nothing
			End If
			' When DP is empty this is never reached, and the function returns 0 with DP
			' unchanged.
			UnPdiff = Ierror
		End If
	End Function
	
	Public Function UnTdiff(ByRef Uin As String, ByRef Uout As String, ByRef DT As String) As Integer
		Dim Ierror, nin, nout As Integer
		Dim Location As Integer
		Dim Value As Double
		Dim Value1, Value2 As Double
		If Len(DT) <> 0 Then
			' Force ',' to '.'.
			Location = InStr(DT, ",")
			If Location Then DT = Replace(DT, ",", ".", 1, 1)
			Value = Val(DT)
			nin = Len(Uin)
			nout = Len(Uout)
			Value1 = 1.0
			UNTK(Uin, nin, Uout, nout, Value1, Ierror)
			Value2 = 2.0
			UNTK(Uin, nin, Uout, nout, Value2, Ierror)
			If Ierror = 0 Then
				Value = (Value2 - Value1) * Value
				DT = Str(Value)
			Else
				DT = Nothing
			End If
			UnTdiff = Ierror
		End If
	End Function
	
	Public Sub UnT1(ByRef Uin As String, ByRef Uout As String, ByRef value As Double, ByRef Ierror As Integer)
		Dim nin, nout As Integer
		' The undefined marker is passed through unconverted, and Ierror is left as the caller set
		' it.
		If value = gUnDefinedValue Then Exit Sub
		nin = Len(Uin)
		nout = Len(Uout)
		UNTK(Uin, nin, Uout, nout, value, Ierror)
	End Sub
End Module
