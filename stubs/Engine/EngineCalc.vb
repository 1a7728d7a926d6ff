Option Strict Off
Option Explicit On
' Stand-in for the calculation part of the property engine (MFPSE43.dll, MFBJ01.dll): every
' calculation the front end asks for, each computed from the problem state (EngineState.vb) by
' one simple method that its reply names. This file: the command dispatcher, the stored inputs
' and the vapour-liquid core (ideal solution, Wilson K-values, Rachford-Rice split, ideal-gas
' plus latent-heat H, S, U, V). Envelopes and solids: EngineCalc.Env.vb; PVT characterisation,
' petroleum fractions, delump, blend: EngineCalc.PVT.vb; tolerance, Reid vapour pressure,
' match, inhibitor and salinity: EngineCalc.Misc.vb; native routines: EngineCalc.Native.vb.

''' <summary>Result of a two-phase split at T, P (SI, mole basis).</summary>
Friend Class VLEResult
	Friend T As Double, P As Double
	Friend Beta As Double ' vapour mole fraction
	Friend X() As Double, Y() As Double, Z() As Double
	Friend NTotal As Double
End Class

''' <summary>The components of the current stream with their overall mole fractions.</summary>
Friend Class CalcMix
	Friend C As New List(Of EngineComponent)
	Friend Z() As Double
	Friend N As Double ' total mol
	Friend ReadOnly Property Count As Integer
		Get
			Return C.Count
		End Get
	End Property
End Class

Friend Module EngineCalc

	Private Const RGAS As Double = 8.314462618
	Private Const T0 As Double = 298.15
	Private Const P0 As Double = 101325.0
	Private Const VLE_METHOD As String = "Stand-in engine: ideal solution with Wilson K-values, Rachford-Rice split; H,S,U from ideal-gas Cp = R(3.5+0.1 MW) and latent heat 5.373(1+w) R Tc"

	' ---- stored inputs ------------------------------------------------------------------
	Private FixedPD As String = ""
	Private FixedFrac As Double = 0
	Private FixedBasis As String = "MOLEFRACTION"
	Private FixedSoln As String = "NORMAL"
	Private FixedNucleation As Boolean = False
	Private EnvMaxPoints As Integer = 100
	Private EnvTmax As Double = Double.NaN, EnvTmin As Double = Double.NaN, EnvPmax As Double = Double.NaN, EnvPmin As Double = Double.NaN
	Private EnvSet As Boolean = False
	Private EnvPending As New List(Of String)
	Private EnvHeader As String = ""
	''' <summary>Multiplier on all Wilson K-values (the parameter fitted by match bubblepoint / phasefraction).</summary>
	Private KMult As Double = 1.0
	''' <summary>Other fitted multipliers: volume, viscosity, wax solubility, asphaltene solubility.</summary>
	Private VolMult As Double = 1.0, ViscMult As Double = 1.0, WaxMult As Double = 1.0, AsphMult As Double = 1.0
	Private TolAmounts As New Dictionary(Of Integer, Double)
	Private WaxAtStmt As String = ""
	''' <summary>Stored statements for show problem (match, PVT, salinity, inhibitor ...) by key.</summary>
	Private Stored As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
	''' <summary>Listings answered by show ... (pvtanalysis, pvtplot, match X ...).</summary>
	Private Listings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

	Private ReadOnly FlashPairs As String() = {"PT", "PH", "TH", "PS", "TS", "HS", "PV", "SV", "TV", "UV", "PU", "TU"}

	' ---- entry points ------------------------------------------------------------------
	Private Function U(s As String) As String
		Return UCase(Trim(s))
	End Function

	''' <summary>True if w is a prefix (at least n characters) of kw.</summary>
	Private Function Pre(w As String, kw As String, Optional n As Integer = 3) As Boolean
		Return IsKw(w, kw, n)
	End Function

	Private Function FlashKind(t0 As String) As String
		Dim w As String = U(t0)
		If w.Length < 3 Then Return ""
		' <XY>flash, P/T Bub|Dew|Frac flash, each with "flash" abbreviable after its first letter
		For Each pr As String In New String() {"PBUB", "TBUB", "PDEW", "TDEW", "PFRAC", "TFRAC"}
			If w.StartsWith(pr) AndAlso w.Length > pr.Length AndAlso "FLASH".StartsWith(w.Substring(pr.Length)) Then Return pr
		Next
		For Each pr As String In FlashPairs
			If w.StartsWith(pr) AndAlso w.Length > 2 AndAlso "FLASH".StartsWith(w.Substring(2)) Then Return pr
		Next
		Return ""
	End Function

	Friend Function IsCalc(tokens As List(Of String)) As Boolean
		If tokens Is Nothing OrElse tokens.Count = 0 Then Return False
		Dim w As String = U(tokens(0))
		If FlashKind(w) <> "" Then Return True
		For Each k As String In New String() {"FIXEDPHASE", "TOLAMOUNTS", "FRACTOLERANCE", "REIDP", "FRACPHENV", "HPHENV", "SPHENV", "VPHENV", "UPHENV", "PHENV",
			"WAXAT", "WAXPC", "PETROFRACS", "CHARDATA", "PVTANALYSIS", "BLACKOIL", "DELUMP", "BLEND", "MATCH", "SALINITY", "INHIBITOR"}
			If w = k OrElse (w.Length >= 5 AndAlso k.StartsWith(w)) Then Return True
		Next
		If tokens.Count >= 2 Then
			Dim w2 As String = U(tokens(1))
			If w = "SET" AndAlso Pre(w2, "PHENV", 5) Then Return True
			If Pre(w, "SHOW", 4) Then
				For Each k As String In New String() {"TOLAMOUNTS", "WAXAT", "PVTANALYSIS", "BLACKOIL", "PVTPLOT", "CHARDATA", "MATCH", "SALINITY", "INHIBITOR", "FIXEDPHASE", "RESULTS"}
					If w2 = k OrElse (w2.Length >= 5 AndAlso k.StartsWith(w2)) Then Return True
				Next
			End If
		End If
		Return False
	End Function

	Friend Function Run(tokens As List(Of String), subStatements As List(Of List(Of String)), reply As System.Text.StringBuilder) As Integer
		Dim w As String = U(tokens(0))
		Dim fk As String = FlashKind(w)
		Try
			If fk <> "" Then Return RunFlash(fk, reply)
			If w = "SET" Then Return SetPhenv(tokens, reply)
			If Pre(w, "SHOW", 4) Then Return RunShow(tokens, reply)
			If Pre(w, "FIXEDPHASE", 5) Then Return SetFixedPhaseCmd(tokens, reply)
			If Pre(w, "TOLAMOUNTS", 5) Then Return SetTolAmounts(tokens, reply)
			If Pre(w, "FRACTOLERANCE", 5) Then Return FracTolerance(reply)
			If Pre(w, "REIDP", 5) Then Return ReidP(reply)
			If w = "PHENV" OrElse w.EndsWith("PHENV") Then Return RunPhenv(tokens, reply)
			If w = "WAXAT" Then Return RunWaxAT(tokens, reply)
			If w = "WAXPC" Then Return RunWaxPC(tokens, reply)
			If Pre(w, "PETROFRACS", 5) Then Return RunPetrofracs(tokens, subStatements, reply)
			If Pre(w, "CHARDATA", 5) Then
				Stored("CHARDATA") = JoinTokens(tokens) & ";"
				Return 0
			End If
			If Pre(w, "PVTANALYSIS", 5) Then Return RunPVTAnalysis(tokens, subStatements, reply)
			If Pre(w, "BLACKOIL", 5) Then Return RunBlackOil(tokens, subStatements, reply)
			If Pre(w, "DELUMP", 5) Then Return RunDelump(reply)
			If Pre(w, "BLEND", 5) Then Return RunBlend(tokens, reply)
			If Pre(w, "MATCH", 5) Then Return RunMatch(tokens, subStatements, reply)
			If Pre(w, "SALINITY", 5) Then Return RunSalinity(tokens, reply)
			If Pre(w, "INHIBITOR", 5) Then Return RunInhibitor(tokens, reply)
		Catch ex As CalcError
			reply.Append(ErrorBlock(ex.Code, ex.Message))
			Return If(ex.Code < 0, -1, 1)
		End Try
		reply.Append(ErrorBlock(100, "Command not recognised: " & tokens(0)))
		Return 1
	End Function

	''' <summary>Keeps the reply of a calculation that succeeded (not a show or a petroleum fraction's definition) for show results.</summary>
	Friend Sub KeepResults(tokens As List(Of String), status As Integer, text As String)
		If status <= 0 AndAlso text <> "" AndAlso Not Pre(U(tokens(0)), "SHOW", 4) AndAlso Not Pre(U(tokens(0)), "PETROFRACS", 5) Then Listings("RESULTS") = text
	End Sub

	Friend Sub Reset()
		FixedPD = "" : FixedFrac = 0 : FixedBasis = "MOLEFRACTION" : FixedSoln = "NORMAL" : FixedNucleation = False
		EnvMaxPoints = 100 : EnvTmax = Double.NaN : EnvTmin = Double.NaN : EnvPmax = Double.NaN : EnvPmin = Double.NaN : EnvSet = False
		EnvPending.Clear()
		KMult = 1 : VolMult = 1 : ViscMult = 1 : WaxMult = 1 : AsphMult = 1
		TolAmounts.Clear() : WaxAtStmt = "" : Stored.Clear() : Listings.Clear()
	End Sub

	Friend Sub AppendProblemScript(sb As System.Text.StringBuilder)
		If FixedPD <> "" Then sb.Append("fixedphase """ & FixedPD & """;" & vbCrLf)
		If FixedPD <> "" OrElse FixedFrac <> 0 OrElse FixedSoln <> "NORMAL" OrElse FixedBasis <> "MOLEFRACTION" Then
			sb.Append("fixedphase " & Num(FixedFrac) & " " & FixedSoln.ToLower() & " " & FixedBasis.ToLower() & ";" & vbCrLf)
		End If
		If EnvSet Then
			sb.Append("set phenv maxpoints " & EnvMaxPoints & " tmax " & Star(EnvTmax, "TEMPERATURE") & " tmin " & Star(EnvTmin, "TEMPERATURE") &
				" pmax " & Star(EnvPmax, "PRESSURE") & " pmin " & Star(EnvPmin, "PRESSURE") & ";" & vbCrLf)
		End If
		For Each kv As KeyValuePair(Of Integer, Double) In TolAmounts
			Dim mw As Double = If(kv.Key <= Components.Count, Components(kv.Key - 1).MW, Double.NaN)
			sb.Append("tolamounts " & kv.Key & " " & Num(FromSI("AMOUNTS", kv.Value, InU("AMOUNTS"), mw)) & ";" & vbCrLf)
		Next
		If WaxAtStmt <> "" Then sb.Append(WaxAtStmt & vbCrLf)
		For Each kv As KeyValuePair(Of String, String) In Stored
			sb.Append(kv.Value & vbCrLf)
		Next
	End Sub

	Private Function Star(v As Double, prop As String) As String
		If Double.IsNaN(v) Then Return "*"
		Return Num(FromSI(prop, v, InU(prop)))
	End Function

	' ---- helpers ------------------------------------------------------------------------
	''' <summary>Current input / output unit of a property (the unit tables of EngineState).</summary>
	Friend Function InU(prop As String) As String
		Dim k As String = PropKey(prop)
		If InUnits.ContainsKey(k) Then Return InUnits(k)
		Return UnitTable(k)(0).Name
	End Function

	Friend Function OutU(prop As String) As String
		Dim k As String = PropKey(prop)
		If OutUnits.ContainsKey(k) Then Return OutUnits(k)
		Return UnitTable(k)(0).Name
	End Function

	Private Class CalcError
		Inherits Exception
		Friend Code As Integer
		Friend Sub New(code As Integer, msg As String)
			MyBase.New(msg)
			Me.Code = code
		End Sub
	End Class

	Private Function Fail(code As Integer, msg As String) As CalcError
		Return New CalcError(code, msg)
	End Function

	Private Function Num(x As Double, Optional digits As Integer = 8) As String
		If Double.IsNaN(x) OrElse Double.IsInfinity(x) Then Return ""
		Return FormatNumber(x, digits)
	End Function

	''' <summary>Tokens joined back into a statement, quoting names with spaces or special characters.</summary>
	Private Function JoinTokens(tokens As List(Of String)) As String
		Dim sb As New System.Text.StringBuilder
		For Each t As String In tokens
			If sb.Length > 0 Then sb.Append(" ")
			If t = "" OrElse t.IndexOfAny(New Char() {" "c, "+"c, ";"c, """"c, ","c}) >= 0 OrElse (Char.IsLetter(t(0)) = False AndAlso Double.IsNaN(ParseNumber(t)) AndAlso t <> "*" AndAlso Not t.Contains("&")) Then
				sb.Append("""" & t & """")
			Else
				sb.Append(t)
			End If
		Next
		Return sb.ToString()
	End Function

	''' <summary>Value of a token in the input unit of prop (value&amp;unit accepted) in SI; NaN for "*".</summary>
	Private Function InSI(prop As String, token As String) As Double
		Dim unit As String = ""
		Dim v As Double = SplitValueUnit(token, unit)
		If Double.IsNaN(v) Then Return Double.NaN
		If unit = "" Then unit = InU(prop)
		Return ToSI(prop, v, unit)
	End Function

	Private Function OutV(prop As String, si As Double, Optional mw As Double = Double.NaN, Optional digits As Integer = 8) As String
		Return Num(FromSI(prop, si, OutU(prop), mw), digits)
	End Function

	Private Function TPLine(t As Double, p As Double) As String
		Return " T (" & OutU("TEMPERATURE") & ") = " & OutV("TEMPERATURE", t) & " P (" & OutU("PRESSURE") & ") = " & OutV("PRESSURE", p) & vbCrLf
	End Function

	Private Function FindPD(name As String) As EnginePD
		For Each pd As EnginePD In PDs
			If String.Equals(pd.Name, Trim(name), StringComparison.OrdinalIgnoreCase) Then Return pd
		Next
		Return Nothing
	End Function

	Private Function FirstPD(type As String) As EnginePD
		For Each pd As EnginePD In PDs
			If UCase(pd.Type).StartsWith(type) Then Return pd
		Next
		Return Nothing
	End Function

	Private Function IsIonLike(c As EngineComponent) As Boolean
		Return c.TypeCode = "IO" OrElse c.DbType = 3 OrElse c.DbType = 16
	End Function

	Private Function IsAsphaltene(c As EngineComponent) As Boolean
		Return c.TypeCode = "AS" OrElse c.TypeCode = "AI" OrElse c.DbType = 5 OrElse c.DbType = 15 OrElse c.DbType = 11
	End Function

	''' <summary>Fills missing Tc, Pc, acentric factor of a petroleum fraction from MW and SG (Riazi-Daubert, Edmister).</summary>
	Private Sub CompleteFraction(c As EngineComponent)
		If Double.IsNaN(c.MW) Then Return
		If Double.IsNaN(c.SG) Then c.SG = SoreideSG(c.MW, 0.29)
		If Double.IsNaN(c.Tb) Then c.Tb = Math.Pow(c.MW * Math.Pow(c.SG, 1.0164) / 0.00016607, 1 / 2.1962)
		Dim tbR As Double = c.Tb * 1.8
		If Double.IsNaN(c.Tc) Then c.Tc = 24.2787 * Math.Pow(tbR, 0.58848) * Math.Pow(c.SG, 0.3596) / 1.8
		If Double.IsNaN(c.Pc) Then c.Pc = 3122810000.0 * Math.Pow(tbR, -2.3125) * Math.Pow(c.SG, 2.3201) * 6894.757293168
		If Double.IsNaN(c.Omega) Then
			Dim w As Double = 3.0 / 7.0 * Math.Log10(c.Pc / P0) / (c.Tc / c.Tb - 1) - 1
			c.Omega = If(Double.IsNaN(w) OrElse w < 0, 0.3, w)
		End If
	End Sub

	''' <summary>Soreide specific gravity of a fraction of molar mass mw for the factor cf.</summary>
	Private Function SoreideSG(mw As Double, cf As Double) As Double
		Return 0.2855 + cf * Math.Pow(Math.Max(mw - 66, 0.01), 0.13)
	End Function

	''' <summary>The current stream: components of the active stream type, amounts in mol (unset = 0).</summary>
	Private Function GetMix(Optional needAmounts As Boolean = True) As CalcMix
		Dim m As New CalcMix
		Dim amts As New List(Of Double)
		For Each c As EngineComponent In SetComponents()
			If Not IsIonLike(c) AndAlso (Double.IsNaN(c.Tc) OrElse Double.IsNaN(c.Pc) OrElse Double.IsNaN(c.Omega)) Then CompleteFraction(c)
			If Double.IsNaN(c.Tc) OrElse Double.IsNaN(c.Pc) Then
				If IsIonLike(c) Then
					' ions and salts stay in the liquid
				Else
					Throw Fail(216, "Component " & c.Name & " has no critical data (Tc, Pc) for the stand-in calculation")
				End If
			End If
			m.C.Add(c)
			amts.Add(If(Double.IsNaN(c.Amount) OrElse c.Amount < 0, 0, c.Amount))
		Next
		If m.C.Count = 0 Then Throw Fail(301, "No components have been defined")
		m.N = amts.Sum()
		If m.N <= 0 Then
			If needAmounts Then Throw Fail(302, "The amounts of the components have not been specified")
			m.N = m.C.Count : For i As Integer = 0 To amts.Count - 1 : amts(i) = 1 : Next
		End If
		ReDim m.Z(m.C.Count - 1)
		For i As Integer = 0 To m.C.Count - 1 : m.Z(i) = amts(i) / m.N : Next
		Return m
	End Function

	Private Function MixWithZ(m As CalcMix, z() As Double, n As Double) As CalcMix
		Dim r As New CalcMix With {.C = m.C, .Z = z, .N = n}
		Return r
	End Function

	' ---- the ideal-solution vapour-liquid core -------------------------------------------
	''' <summary>Wilson vapour pressure (Pa) times the fitted multiplier; ions/salts/asphaltenes non-volatile.</summary>
	Private Function Psat(c As EngineComponent, t As Double) As Double
		If IsIonLike(c) OrElse Double.IsNaN(c.Tc) Then Return 1.0E-30
		Dim v As Double = c.Pc * Math.Exp(5.373 * (1 + c.Omega) * (1 - c.Tc / t)) * KMult
		If v < 1.0E-30 Then v = 1.0E-30
		Return v
	End Function

	Private Function Cp(c As EngineComponent) As Double
		Return RGAS * (3.5 + 0.1 * If(Double.IsNaN(c.MW), 30, c.MW))
	End Function

	Private Function Hvap(c As EngineComponent) As Double
		If IsIonLike(c) OrElse Double.IsNaN(c.Tc) Then Return 0
		Return RGAS * 5.373 * (1 + c.Omega) * c.Tc
	End Function

	''' <summary>Liquid molar volume (m3/mol) from MW/SG, else 0.11 R Tc/Pc; times the fitted multiplier.</summary>
	Private Function VLiq(c As EngineComponent) As Double
		Dim v As Double
		If Not Double.IsNaN(c.SG) AndAlso c.SG > 0 AndAlso Not Double.IsNaN(c.MW) Then
			v = c.MW / (c.SG * 1000000.0)
		ElseIf Not Double.IsNaN(c.Tc) Then
			v = 0.11 * RGAS * c.Tc / c.Pc
		Else
			v = 0.00003
		End If
		Return v * VolMult
	End Function

	''' <summary>Rachford-Rice function sum z(K-1)/(1+b(K-1)).</summary>
	Private Function RR(m As CalcMix, k() As Double, b As Double) As Double
		Dim s As Double
		For i As Integer = 0 To m.Count - 1
			s += m.Z(i) * (k(i) - 1) / (1 + b * (k(i) - 1))
		Next
		Return s
	End Function

	Private Function KValues(m As CalcMix, t As Double, p As Double) As Double()
		Dim k(m.Count - 1) As Double
		For i As Integer = 0 To m.Count - 1 : k(i) = Psat(m.C(i), t) / p : Next
		Return k
	End Function

	''' <summary>Isothermal flash at T, P: Rachford-Rice solved by bisection.</summary>
	Private Function Flash(m As CalcMix, t As Double, p As Double) As VLEResult
		Dim k() As Double = KValues(m, t, p)
		Dim r As New VLEResult With {.T = t, .P = p, .Z = m.Z, .NTotal = m.N}
		Dim b As Double
		If RR(m, k, 0) <= 0 Then
			b = 0
		ElseIf RR(m, k, 1) >= 0 Then
			b = 1
		Else
			Dim lo As Double = 0, hi As Double = 1
			For it As Integer = 1 To 200
				b = (lo + hi) / 2
				If RR(m, k, b) > 0 Then lo = b Else hi = b
				If hi - lo < 0.000000000001 Then Exit For
			Next
		End If
		r.Beta = b
		ReDim r.X(m.Count - 1) : ReDim r.Y(m.Count - 1)
		Dim sx, sy As Double
		For i As Integer = 0 To m.Count - 1
			r.X(i) = m.Z(i) / (1 + b * (k(i) - 1))
			r.Y(i) = k(i) * r.X(i)
			sx += r.X(i) : sy += r.Y(i)
		Next
		For i As Integer = 0 To m.Count - 1
			If sx > 0 Then r.X(i) /= sx
			If sy > 0 Then r.Y(i) /= sy
		Next
		If b = 0 Then r.Y = CType(r.X.Clone(), Double())
		If b = 1 Then r.X = CType(r.Y.Clone(), Double())
		Return r
	End Function

	' phase properties (per mol of phase)
	Private Function HPhase(m As CalcMix, f() As Double, t As Double, vapour As Boolean) As Double
		Dim h As Double
		For i As Integer = 0 To m.Count - 1
			h += f(i) * (Cp(m.C(i)) * (t - T0) - If(vapour, 0, Hvap(m.C(i))))
		Next
		Return h
	End Function

	Private Function SPhase(m As CalcMix, f() As Double, t As Double, p As Double, vapour As Boolean) As Double
		Dim s As Double
		For i As Integer = 0 To m.Count - 1
			Dim c As EngineComponent = m.C(i)
			If f(i) <= 0 Then Continue For
			If vapour Then
				s += f(i) * (Cp(c) * Math.Log(t / T0) - RGAS * Math.Log(p / P0) - RGAS * Math.Log(f(i)))
			Else
				s += f(i) * (Cp(c) * Math.Log(t / T0) - RGAS * Math.Log(Math.Max(Psat(c, t), 0.001) / P0) - Hvap(c) / t - RGAS * Math.Log(f(i)))
			End If
		Next
		Return s
	End Function

	Private Function VPhase(m As CalcMix, f() As Double, t As Double, p As Double, vapour As Boolean) As Double
		If vapour Then Return RGAS * t / p
		Dim v As Double
		For i As Integer = 0 To m.Count - 1 : v += f(i) * VLiq(m.C(i)) : Next
		Return v
	End Function

	Private Function MWPhase(m As CalcMix, f() As Double) As Double
		Dim s As Double
		For i As Integer = 0 To m.Count - 1 : s += f(i) * If(Double.IsNaN(m.C(i).MW), 0, m.C(i).MW) : Next
		Return s
	End Function

	''' <summary>Overall molar property of the split: "H", "S", "V", "U".</summary>
	Private Function Prop(m As CalcMix, r As VLEResult, what As String) As Double
		Dim b As Double = r.Beta
		Select Case what
			Case "H" : Return b * HPhase(m, r.Y, r.T, True) + (1 - b) * HPhase(m, r.X, r.T, False)
			Case "S" : Return b * SPhase(m, r.Y, r.T, r.P, True) + (1 - b) * SPhase(m, r.X, r.T, r.P, False)
			Case "V" : Return b * VPhase(m, r.Y, r.T, r.P, True) + (1 - b) * VPhase(m, r.X, r.T, r.P, False)
			Case "U" : Return Prop(m, r, "H") - r.P * Prop(m, r, "V")
			Case "T" : Return r.T
			Case "P" : Return r.P
		End Select
		Return Double.NaN
	End Function

	''' <summary>Minimum of f on [a, b] by 80 steps of golden-section search; the middle of the last bracket.</summary>
	Private Function GoldenMin(f As Func(Of Double, Double), a As Double, b As Double) As Double
		Dim gr As Double = (Math.Sqrt(5) - 1) / 2
		Dim x1 As Double = b - gr * (b - a), x2 As Double = a + gr * (b - a)
		Dim f1 As Double = f(x1), f2 As Double = f(x2)
		For it As Integer = 1 To 80
			If f1 < f2 Then
				b = x2 : x2 = x1 : f2 = f1 : x1 = b - gr * (b - a) : f1 = f(x1)
			Else
				a = x1 : x1 = x2 : f1 = f2 : x2 = a + gr * (b - a) : f2 = f(x2)
			End If
		Next
		Return (a + b) / 2
	End Function

	''' <summary>Root of f on [lo, hi] by bisection (f continuous); NaN if no sign change.</summary>
	Private Function Bisect(f As Func(Of Double, Double), lo As Double, hi As Double, Optional iters As Integer = 100) As Double
		Dim flo As Double = f(lo), fhi As Double = f(hi)
		If flo = 0 Then Return lo
		If fhi = 0 Then Return hi
		If Double.IsNaN(flo) OrElse Double.IsNaN(fhi) OrElse Math.Sign(flo) = Math.Sign(fhi) Then
			' scan for a sign change between valid points (undefined or non-monotonic functions)
			Dim n As Integer = 40
			Dim prevX As Double = lo, prevF As Double = flo
			Dim found As Boolean = False
			For i As Integer = 1 To n
				Dim x As Double = lo + (hi - lo) * i / n
				Dim fx As Double = f(x)
				If Not Double.IsNaN(fx) AndAlso Not Double.IsNaN(prevF) AndAlso Math.Sign(fx) <> Math.Sign(prevF) Then
					lo = prevX : hi = x : flo = prevF : found = True : Exit For
				End If
				prevX = x : prevF = fx
			Next
			If Not found Then Return Double.NaN
		End If
		For i As Integer = 1 To iters
			Dim mid As Double = (lo + hi) / 2
			Dim fm As Double = f(mid)
			If Double.IsNaN(fm) Then Exit For
			If Math.Sign(fm) = Math.Sign(flo) Then lo = mid : flo = fm Else hi = mid
		Next
		Return (lo + hi) / 2
	End Function

	Private Const TLO As Double = 20.0, THI As Double = 3000.0
	Private Const LNPLO As Double = -2.0, LNPHI As Double = 23.0 ' ln Pa

	Private Function SolveT(f As Func(Of Double, Double)) As Double
		Return Bisect(f, TLO, THI)
	End Function

	Private Function SolveP(f As Func(Of Double, Double)) As Double
		Dim r As Double = Bisect(Function(lp) f(Math.Exp(lp)), LNPLO, LNPHI)
		If Double.IsNaN(r) Then Return r
		Return Math.Exp(r)
	End Function

	Private Function PBubble(m As CalcMix, t As Double) As Double
		Dim s As Double
		For i As Integer = 0 To m.Count - 1 : s += m.Z(i) * Psat(m.C(i), t) : Next
		Return s
	End Function

	Private Function PDewPt(m As CalcMix, t As Double) As Double
		Dim s As Double
		For i As Integer = 0 To m.Count - 1 : s += m.Z(i) / Psat(m.C(i), t) : Next
		Return 1 / s
	End Function

	''' <summary>Temperature at which the vapour fraction is b at pressure p.</summary>
	Private Function TAtBeta(m As CalcMix, p As Double, b As Double) As Double
		Return SolveT(Function(t) RR(m, KValues(m, t, p), b))
	End Function

	''' <summary>Pressure at which the vapour fraction is b at temperature t.</summary>
	Private Function PAtBeta(m As CalcMix, t As Double, b As Double) As Double
		If b <= 0 Then Return PBubble(m, t)
		If b >= 1 Then Return PDewPt(m, t)
		Return SolveP(Function(p) -RR(m, KValues(m, t, p), b))
	End Function

	' ---- flashes ------------------------------------------------------------------------
	Private Function CondSI(letter As Char) As Double
		Select Case letter
			Case "T"c : Return EngineState.T
			Case "P"c : Return EngineState.P
			Case "H"c : Return Enthalpy
			Case "S"c : Return Entropy
			Case "U"c : Return InternalEnergy
			Case "V"c
				If Not Double.IsNaN(Volume) Then Return Volume
				If Not Double.IsNaN(Density) AndAlso Density <> 0 Then Return 1 / Density
		End Select
		Return Double.NaN
	End Function

	Private Function CondName(letter As Char) As String
		Select Case letter
			Case "T"c : Return "temperature"
			Case "P"c : Return "pressure"
			Case "H"c : Return "enthalpy"
			Case "S"c : Return "entropy"
			Case "U"c : Return "internal energy"
		End Select
		Return "volume (density)"
	End Function

	Private Function RunFlash(kind As String, reply As System.Text.StringBuilder) As Integer
		Dim m As CalcMix = GetMix()
		Dim r As VLEResult = Nothing
		Dim method As String = VLE_METHOD
		Dim title As String = ""
		Select Case kind
			Case "PBUB", "PDEW", "TBUB", "TDEW"
				Dim given As Char = kind(0)
				Dim v As Double = CondSI(given)
				If Double.IsNaN(v) Then Throw Fail(310, "The " & CondName(given) & " has not been specified")
				Dim bub As Boolean = kind.EndsWith("BUB")
				Dim b As Double = If(bub, 0.0, 1.0)
				If given = "T"c Then
					Dim p As Double = If(bub, PBubble(m, v), PDewPt(m, v))
					If Double.IsNaN(p) OrElse p <= 0 Then Throw Fail(15805, "No " & If(bub, "bubble", "dew") & " point found")
					r = Flash(m, v, p) : r.Beta = b
				Else
					Dim t As Double = TAtBeta(m, v, b)
					If Double.IsNaN(t) Then Throw Fail(15805, "No " & If(bub, "bubble", "dew") & " point found between " & TLO & " K and " & THI & " K")
					r = Flash(m, t, v) : r.Beta = b
				End If
				FixBeta(m, r, b)
				title = If(bub, "Bubble point", "Dew point") & " (vapour fraction " & b & ")"
			Case "PFRAC", "TFRAC"
				Return RunFracFlash(kind(0), m, reply)
			Case Else
				Dim a As Char = kind(0), c2 As Char = kind(1)
				Dim va As Double = CondSI(a), vb As Double = CondSI(c2)
				If Double.IsNaN(va) Then Throw Fail(310, "The " & CondName(a) & " has not been specified")
				If Double.IsNaN(vb) Then Throw Fail(310, "The " & CondName(c2) & " has not been specified")
				r = SolveSpec(m, a, va, c2, vb)
				If r Is Nothing Then Throw Fail(15806, "No solution found for the " & kind & " flash specification")
				title = kind & " flash"
		End Select
		reply.Append(TPLine(r.T, r.P))
		reply.Append(method & vbCrLf)
		AppendPhaseTable(m, r, title, reply)
		Return 0
	End Function

	''' <summary>Sets the split to the exact saturation state b (0 bubble: incipient vapour; 1 dew: incipient liquid).</summary>
	Private Sub FixBeta(m As CalcMix, r As VLEResult, b As Double)
		Dim k() As Double = KValues(m, r.T, r.P)
		r.Beta = b
		Dim sx, sy As Double
		For i As Integer = 0 To m.Count - 1
			r.X(i) = m.Z(i) / (1 + b * (k(i) - 1))
			r.Y(i) = k(i) * r.X(i)
			sx += r.X(i) : sy += r.Y(i)
		Next
		For i As Integer = 0 To m.Count - 1
			r.X(i) /= sx : r.Y(i) /= sy
		Next
	End Sub

	''' <summary>Solves T and P for two given specifications among T, P, H, S, V, U.</summary>
	Private Function SolveSpec(m As CalcMix, a As Char, va As Double, b As Char, vb As Double) As VLEResult
		If a = "T"c AndAlso b = "P"c Then Return Flash(m, va, vb)
		If a = "P"c AndAlso b = "T"c Then Return Flash(m, vb, va)
		If a = "P"c OrElse b = "P"c Then
			Dim p As Double = If(a = "P"c, va, vb)
			Dim o As Char = If(a = "P"c, b, a), vo As Double = If(a = "P"c, vb, va)
			Dim t As Double = SolveT(Function(x) Prop(m, Flash(m, x, p), o.ToString()) - vo)
			If Double.IsNaN(t) Then Return Nothing
			Return Flash(m, t, p)
		End If
		If a = "T"c OrElse b = "T"c Then
			Dim t As Double = If(a = "T"c, va, vb)
			Dim o As Char = If(a = "T"c, b, a), vo As Double = If(a = "T"c, vb, va)
			Dim p As Double = SolveP(Function(x) Prop(m, Flash(m, t, x), o.ToString()) - vo)
			If Double.IsNaN(p) Then Return Nothing
			Return Flash(m, t, p)
		End If
		' neither T nor P given: outer search on P, inner on T from the first specification
		Dim inner As Func(Of Double, Double) = Function(p As Double) SolveT(Function(x) Prop(m, Flash(m, x, p), a.ToString()) - va)
		Dim pp As Double = SolveP(Function(p As Double)
									  Dim t As Double = inner(p)
									  If Double.IsNaN(t) Then Return Double.NaN
									  Return Prop(m, Flash(m, t, p), b.ToString()) - vb
								  End Function)
		If Double.IsNaN(pp) Then Return Nothing
		Dim tt As Double = inner(pp)
		If Double.IsNaN(tt) Then Return Nothing
		Return Flash(m, tt, pp)
	End Function

	''' <summary>Phase table of a split, mapped onto the first GAS and first LIQUID phase descriptors.</summary>
	Private Sub AppendPhaseTable(m As CalcMix, r As VLEResult, title As String, reply As System.Text.StringBuilder)
		Dim gas As EnginePD = FirstPD("GAS"), liq As EnginePD = FirstPD("LIQ")
		Dim gName As String = If(gas Is Nothing, "VAPOUR", gas.Name), lName As String = If(liq Is Nothing, "LIQUID", liq.Name)
		If title <> "" Then reply.Append(title & vbCrLf)
		Dim cols As New List(Of String()) ' name, fractions source
		Dim hdr As String = "".PadRight(24)
		Dim phases As New List(Of Integer) ' 1 vapour, 0 liquid, 2 overall
		If r.Beta > 0 Then phases.Add(1)
		If r.Beta < 1 Then phases.Add(0)
		phases.Add(2)
		For Each ph As Integer In phases
			hdr &= (If(ph = 1, gName, If(ph = 0, lName, "OVERALL"))).PadLeft(16)
		Next
		reply.Append(hdr & vbCrLf)
		Dim row As Func(Of String, Func(Of Integer, String), String) =
			Function(label As String, val As Func(Of Integer, String))
				Dim s As String = label.PadRight(24)
				For Each ph As Integer In phases : s &= val(ph).PadLeft(16) : Next
				Return s & vbCrLf
			End Function
		Dim frac As Func(Of Integer, Double()) = Function(ph As Integer) If(ph = 1, r.Y, If(ph = 0, r.X, r.Z))
		Dim pf As Func(Of Integer, Double) = Function(ph As Integer) If(ph = 1, r.Beta, If(ph = 0, 1 - r.Beta, 1.0))
		Dim pprop As Func(Of Integer, String, Double) =
			Function(ph As Integer, w As String)
				If ph = 2 Then Return Prop(m, r, w)
				Dim f() As Double = frac(ph)
				Select Case w
					Case "H" : Return HPhase(m, f, r.T, ph = 1)
					Case "S" : Return SPhase(m, f, r.T, r.P, ph = 1)
					Case "V" : Return VPhase(m, f, r.T, r.P, ph = 1)
					Case "U" : Return HPhase(m, f, r.T, ph = 1) - r.P * VPhase(m, f, r.T, r.P, ph = 1)
				End Select
				Return Double.NaN
			End Function
		reply.Append(row("Phase fraction (mol)", Function(ph) Num(pf(ph), 6)))
		reply.Append(row("Amount (" & OutU("AMOUNTS") & ")", Function(ph) Num(FromSI("AMOUNTS", pf(ph) * r.NTotal, OutU("AMOUNTS"), MWPhase(m, frac(ph))), 6)))
		reply.Append(row("Molar mass (g/mol)", Function(ph) Num(MWPhase(m, frac(ph)), 6)))
		reply.Append(row("Density (" & OutU("DENSITY") & ")", Function(ph) Num(FromSI("DENSITY", 1 / pprop(ph, "V"), OutU("DENSITY"), MWPhase(m, frac(ph))), 6)))
		reply.Append(row("Enthalpy (" & OutU("ENTHALPY") & ")", Function(ph) Num(FromSI("ENTHALPY", pprop(ph, "H"), OutU("ENTHALPY"), MWPhase(m, frac(ph))), 6)))
		reply.Append(row("Entropy (" & OutU("ENTROPY") & ")", Function(ph) Num(FromSI("ENTROPY", pprop(ph, "S"), OutU("ENTROPY"), MWPhase(m, frac(ph))), 6)))
		reply.Append(row("Int. energy (" & OutU("ENTHALPY") & ")", Function(ph) Num(FromSI("ENTHALPY", pprop(ph, "U"), OutU("ENTHALPY"), MWPhase(m, frac(ph))), 6)))
		reply.Append("Mole fractions" & vbCrLf)
		For i As Integer = 0 To m.Count - 1
			Dim ii As Integer = i
			reply.Append(row("  " & m.C(i).Name, Function(ph) Num(frac(ph)(ii), 6)))
		Next
	End Sub

	' ---- fixed phase ------------------------------------------------------------------------
	Private Function SetFixedPhaseCmd(tokens As List(Of String), reply As System.Text.StringBuilder) As Integer
		Dim i As Integer = 1
		Dim soln As New List(Of String)
		While i < tokens.Count
			Dim t As String = tokens(i)
			Dim w As String = U(t)
			Dim v As Double = ParseNumber(t)
			If Not Double.IsNaN(v) Then
				FixedFrac = v
			ElseIf w = "MOLEFRACTION" OrElse w = "MASSFRACTION" OrElse w = "VOLUMEFRACTION" Then
				FixedBasis = w
			ElseIf Pre(w, "NUCLEATION", 4) Then
				FixedNucleation = True
			ElseIf w = "NORMAL" OrElse w = "LOWER" OrElse w = "UPPER" OrElse w = "RETROGRADE" OrElse w = "UNSPECIFIED" Then
				soln.Add(w)
			Else
				If FindPD(t) Is Nothing Then Throw Fail(230, "Phase descriptor " & t & " has not been defined")
				FixedPD = FindPD(t).Name
			End If
			i += 1
		End While
		If soln.Count > 0 Then FixedSoln = String.Join(" ", soln)
		If FixedFrac < 0 OrElse FixedFrac > 1 Then Throw Fail(231, "The fixed phase fraction must be between 0 and 1")
		Return 0
	End Function

	''' <summary>Pfracflash / Tfracflash: vapour-liquid, hydrate, wax or asphaltene by the fixed phase's type.</summary>
	Private Function RunFracFlash(given As Char, m As CalcMix, reply As System.Text.StringBuilder) As Integer
		Dim pd As EnginePD = FindPD(FixedPD)
		If pd Is Nothing Then pd = FirstPD("GAS")
		If pd Is Nothing Then Throw Fail(232, "No fixed phase has been specified")
		Dim ty As String = UCase(pd.Type)
		Dim v As Double = CondSI(given)
		If Double.IsNaN(v) Then Throw Fail(310, "The " & CondName(given) & " has not been specified")
		If ty.StartsWith("HYDRATE") Then Return HydrateFrac(given, v, m, pd, reply)
		If ty.StartsWith("SOLIDSOL") OrElse ty.StartsWith("MULTISOL") OrElse pd.Name.ToUpper().Contains("WAX") Then Return WaxFrac(given, v, m, pd, reply)
		If UCase(pd.Key).Contains("ASPHALTENE") Then Return AsphFrac(given, v, m, pd, reply)
		If Not (ty.StartsWith("GAS") OrElse ty.StartsWith("LIQ")) Then Throw Fail(233, "Fixed phase fraction calculations on phase type " & pd.Type & " are not available in the stand-in engine")
		Dim b As Double = If(ty.StartsWith("GAS"), FixedFrac, 1 - FixedFrac)
		Dim r As VLEResult
		If given = "P"c Then
			Dim t As Double = TAtBeta(m, v, b)
			If Double.IsNaN(t) Then Throw Fail(15806, "No solution found for phase " & pd.Name & " fraction " & FixedFrac)
			r = Flash(m, t, v)
		Else
			Dim p As Double = PAtBeta(m, v, b)
			If Double.IsNaN(p) Then Throw Fail(15806, "No solution found for phase " & pd.Name & " fraction " & FixedFrac)
			r = Flash(m, v, p)
		End If
		FixBeta(m, r, b)
		reply.Append(TPLine(r.T, r.P))
		reply.Append(VLE_METHOD & vbCrLf)
		Dim note As String = ""
		If FixedSoln.Contains("RETROGRADE") Then note = " (Wilson K-values give one dew point: reported as the retrograde dew point)"
		If FixedBasis <> "MOLEFRACTION" Then note &= " (fraction taken on a mole basis)"
		AppendPhaseTable(m, r, "Fixed phase " & pd.Name & " fraction " & FixedFrac & note, reply)
		Return 0
	End Function

	' ---- show -------------------------------------------------------------------------------
	Private Function RunShow(tokens As List(Of String), reply As System.Text.StringBuilder) As Integer
		Dim w2 As String = U(tokens(1))
		If Pre(w2, "TOLAMOUNTS", 5) Then Return ShowTolAmounts(reply)
		If Pre(w2, "FIXEDPHASE", 5) Then
			reply.Append("FIXED PHASE: " & FixedPD & vbCrLf & "FRACTION: " & Num(FixedFrac) & vbCrLf & "BASIS: " & FixedBasis & vbCrLf & "SOLUTION: " & FixedSoln & vbCrLf)
			Return 0
		End If
		If Pre(w2, "WAXAT", 5) Then
			If WaxAtStmt <> "" Then reply.Append(WaxAtStmt.TrimEnd(";"c).ToUpper() & vbCrLf)
			Return 0
		End If
		Dim key As String = ""
		For Each k As String In New String() {"PVTANALYSIS", "BLACKOIL", "PVTPLOT", "CHARDATA", "SALINITY", "INHIBITOR", "RESULTS"}
			If w2 = k OrElse k.StartsWith(w2) Then key = k
		Next
		If Pre(w2, "MATCH", 5) Then
			key = "MATCH"
			For i As Integer = 2 To tokens.Count - 1
				If U(tokens(i)) <> "INFO" Then key &= " " & U(tokens(i))
			Next
			key = MatchKey(key)
		End If
		If key = "CHARDATA" Then
			If Stored.ContainsKey("CHARDATA") Then reply.Append(Stored("CHARDATA").TrimEnd(";"c).ToUpper() & vbCrLf)
			For Each c As EngineComponent In Components.Where(Function(x) x.Definition.StartsWith("petrofracs"))
				reply.Append(c.Name & ": " & FractionData(c) & vbCrLf)
			Next
			Return 0
		End If
		If key = "RESULTS" AndAlso Not Listings.ContainsKey(key) Then reply.Append("No calculation has been done" & vbCrLf)
		If Listings.ContainsKey(key) Then reply.Append(Listings(key))
		Return 0
	End Function
End Module
