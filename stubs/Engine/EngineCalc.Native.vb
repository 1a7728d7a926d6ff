Option Strict Off
Option Explicit On
Imports System.Runtime.CompilerServices
' Stand-in for the engine's native calculation routines (MFPSE43.dll MFLIQDP and MFPHES,
' MFBJ01.dll MFASPHC, MFL4332.dll MF_PVTSF_Convert and ERFATL_X): same names and parameter lists
' as the Declares in MFVBVER.vb; arrays arrive as their first element ByRef and the other elements
' are written through Unsafe.Add. The results come from EngineCalc*.vb.
Partial Module MFVBVER

	Private Const PVTSF_ERROR As Integer = 9101
	Private Const PVTSF_TEXT As String = "The stand-in engine cannot convert CHC files (another product's format)"

	Private Function CalcTemperatureK(Tin As Double) As Double
		If Tin = 0 AndAlso EngineCalc.InU("TEMPERATURE") = "K" Then Return Double.NaN
		Return EngineState.ToSI("TEMPERATURE", Tin, EngineCalc.InU("TEMPERATURE"))
	End Function

	''' <summary>Liquid dropout curve at Tin (input temperature unit): points 1..Npts, X pressure (output unit), Y liquid vol%.</summary>
	Sub MFLIQDP(ByRef Tin As Double, ByRef Npts As Integer, ByRef Pres As Double, ByRef Liqamt As Double, ByRef OKL As Integer)
		Dim ps As New List(Of Double), ls As New List(Of Double)
		Dim msg As String = ""
		Npts = 0
		OKL = EngineCalc.LiquidDropout(CalcTemperatureK(Tin), ps, ls, msg)
		If OKL = 0 Then
			Dim n As Integer = Math.Min(ps.Count, 50)
			For i As Integer = 0 To n - 1
				PutD(Unsafe.Add(Pres, i + 1), ps(i))
				PutD(Unsafe.Add(Liqamt, i + 1), ls(i))
			Next
			Npts = n
		End If
		EngineState.LastReply = If(msg = "", "", msg & vbCrLf)
	End Sub

	''' <summary>Asphaltene precipitation curve at Tin: points 0..Npts, X pressure (output unit), Y asphaltene mass%.</summary>
	Sub MFASPHC(ByRef Tin As Double, ByRef Npts As Integer, ByRef Pres As Double, ByRef Liqamt As Double, ByRef Ipoints As Integer, ByRef OKL As Integer)
		Dim ps As New List(Of Double), ws As New List(Of Double)
		Dim msg As String = ""
		Npts = 0
		OKL = EngineCalc.AsphalteneCurve(CalcTemperatureK(Tin), ps, ws, msg)
		If OKL = 0 Then
			Dim n As Integer = Math.Min(ps.Count, 51)
			For i As Integer = 0 To n - 1
				PutD(Unsafe.Add(Pres, i), ps(i))
				PutD(Unsafe.Add(Liqamt, i), ws(i))
				PutI(Unsafe.Add(Ipoints, i), 0)
			Next
			Npts = n - 1
		End If
		EngineState.LastReply = If(msg = "", "", msg & vbCrLf)
	End Sub

	''' <summary>Solids phase envelopes: T, P, ISTATUS are (6,69) arrays (envelope j, point i at j*70+i), NPTS(0..6), OKL(0..19).</summary>
	Sub MFPHES(ByRef TEMP As Double, ByRef PRESS As Double, ByRef ISTATUS As Integer, ByRef NPTS As Integer, ByRef OKL As Integer, ByRef Solids As Integer)
		Dim ts(6) As List(Of Double), ps(6) As List(Of Double), fl(6) As List(Of Integer)
		For j As Integer = 0 To 6
			ts(j) = New List(Of Double) : ps(j) = New List(Of Double) : fl(j) = New List(Of Integer)
		Next
		Dim okArr(19) As Integer
		Dim msg As String = ""
		Solids = EngineCalc.SolidsEnvelopes(ts, ps, fl, okArr, msg)
		For j As Integer = 0 To 6
			Dim n As Integer = Math.Min(ts(j).Count, 70)
			For i As Integer = 0 To n - 1
				PutD(Unsafe.Add(TEMP, j * 70 + i), ts(j)(i))
				PutD(Unsafe.Add(PRESS, j * 70 + i), ps(j)(i))
				PutI(Unsafe.Add(ISTATUS, j * 70 + i), fl(j)(i))
			Next
			PutI(Unsafe.Add(NPTS, j), n)
		Next
		For i As Integer = 0 To 19
			PutI(Unsafe.Add(OKL, i), okArr(i))
		Next
		EngineState.LastReply = If(msg = "", "", "Stand-in engine: " & msg & vbCrLf)
	End Sub

	''' <summary>The CHC file format of the other product cannot be worked out: always one fatal conversion error.</summary>
	Sub MF_PVTSF_Convert(ByRef inputfile As String, ByVal linput As Integer, ByRef mflfile As String, ByVal lmfl As Integer, ByRef opts As Integer, ByRef nerr As Integer, ByRef mxerr As Integer, ByRef ierr As Integer)
		nerr = 1
		ierr = PVTSF_ERROR
		EngineState.LastMessage = PVTSF_TEXT
		EngineState.LastReply = EngineState.ErrorBlock(PVTSF_ERROR, PVTSF_TEXT)
	End Sub

	''' <summary>Any conversion error listed is fatal.</summary>
	Function ERFATL_X(ByRef nerr As Integer, ByRef mxerr As Integer, ByRef ierr As Integer, ByRef isfatal As Integer) As Integer
		isfatal = If(nerr > 0, 1, 0)
		EngineState.LastMessage = PVTSF_TEXT
		Return isfatal
	End Function
End Module
