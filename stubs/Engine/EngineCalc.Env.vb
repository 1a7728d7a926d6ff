Option Strict Off
Option Explicit On
' Stand-in for the property engine's phase-envelope and solids calculations (MFPSE43.dll,
' MFBJ01.dll): phase envelopes traced from the Wilson bubble and dew curves (F-ENV table with
' maxpoints and continue), liquid dropout, hydrate dissociation (Makogon gas-gravity correlation),
' wax (ideal solubility of pure solid paraffins, Won's melting data), asphaltene precipitation
' (a solubility limit that falls with the dissolved light ends) and the solids envelopes.

Partial Friend Module EngineCalc

	' ---- phase envelope ---------------------------------------------------------------------
	Private Function SetPhenv(tokens As List(Of String), reply As System.Text.StringBuilder) As Integer
		Dim i As Integer = 2
		While i < tokens.Count - 1
			Dim w As String = UCase(tokens(i))
			Dim v As String = tokens(i + 1)
			Select Case w
				Case "MAXPOINTS"
					Dim n As Double = ParseNumber(v)
					If Double.IsNaN(n) OrElse n < 1 Then Throw Fail(240, "Invalid maximum number of points: " & v)
					EnvMaxPoints = CInt(n)
				Case "TMAX" : EnvTmax = InSI("TEMPERATURE", v)
				Case "TMIN" : EnvTmin = InSI("TEMPERATURE", v)
				Case "PMAX" : EnvPmax = InSI("PRESSURE", v)
				Case "PMIN" : EnvPmin = InSI("PRESSURE", v)
				Case Else
					Throw Fail(241, "Unknown phase envelope setting " & tokens(i))
			End Select
			i += 2
		End While
		EnvSet = True
		Return 0
	End Function

	''' <summary>Upper pressure of the traced curves: pmax, else the pseudo-critical pressure sum z Pc (Kay).</summary>
	Private Function EnvPCap(m As CalcMix) As Double
		Dim pc As Double
		For i As Integer = 0 To m.Count - 1
			If Not IsIonLike(m.C(i)) AndAlso Not Double.IsNaN(m.C(i).Pc) Then pc += m.Z(i) * m.C(i).Pc
		Next
		If Not Double.IsNaN(EnvPmax) Then pc = Math.Min(pc, EnvPmax)
		Return pc
	End Function

	Private Function EnvPLow() As Double
		Return If(Double.IsNaN(EnvPmin), 10000.0, EnvPmin)
	End Function

	Private Function InTLimits(t As Double) As Boolean
		If Double.IsNaN(t) Then Return False
		If Not Double.IsNaN(EnvTmax) AndAlso t > EnvTmax Then Return False
		If Not Double.IsNaN(EnvTmin) AndAlso t < EnvTmin Then Return False
		Return True
	End Function

	Private Function F10(x As Double, w As Integer, digits As Integer) As String
		Dim s As String = Num(x, digits)
		While s.Length > w AndAlso digits > 2
			digits -= 1 : s = Num(x, digits)
		End While
		Return s.PadLeft(w)
	End Function

	''' <summary>One F-ENV row: flag col 4, T 6-18, P 19-30, V 32-46, H 48-59, S 61-72, U 74-85, one 10-wide field per PD.</summary>
	Private Function EnvRow(m As CalcMix, t As Double, p As Double, b As Double, flag As String) As String
		Dim r As VLEResult = Flash(m, t, p)
		FixBeta(m, r, b)
		Dim mw As Double = MWPhase(m, m.Z)
		Dim s As String = "   " & If(flag = "", " ", flag) & " "
		s &= F10(FromSI("TEMPERATURE", t, OutU("TEMPERATURE")), 13, 8)
		s &= F10(FromSI("PRESSURE", p, OutU("PRESSURE")), 12, 7)
		s &= " " & F10(FromSI("DENSITY", 1 / Prop(m, r, "V"), OutU("DENSITY"), mw), 15, 8)
		s &= " " & F10(FromSI("ENTHALPY", Prop(m, r, "H"), OutU("ENTHALPY"), mw), 12, 7)
		s &= " " & F10(FromSI("ENTROPY", Prop(m, r, "S"), OutU("ENTROPY"), mw), 12, 7)
		s &= " " & F10(FromSI("ENTHALPY", Prop(m, r, "U"), OutU("ENTHALPY"), mw), 12, 7)
		Dim gas As EnginePD = FirstPD("GAS"), liq As EnginePD = FirstPD("LIQ")
		For Each pd As EnginePD In PDs
			Dim f As Double = 0
			If pd Is gas Then f = b
			If pd Is liq Then f = 1 - b
			s &= " " & F10(f, 9, 5)
		Next
		Return s
	End Function

	Private Function EnvHeaderLine(note As String) As String
		Dim s As String = "   T(" & OutU("TEMPERATURE") & ")"
		s = s.PadRight(18) & ("P(" & OutU("PRESSURE") & ")").PadLeft(12) & " " & ("V(" & OutU("DENSITY") & ")").PadLeft(15) & " " &
			("H(" & OutU("ENTHALPY") & ")").PadLeft(12) & " " & ("S(" & OutU("ENTROPY") & ")").PadLeft(12) & " " & ("U(" & OutU("ENTHALPY") & ")").PadLeft(12)
		For Each pd As EnginePD In PDs : s &= " " & pd.Name.PadLeft(9) : Next
		Return s & "  [" & note & "]"
	End Function

	Private Function RunPhenv(tokens As List(Of String), reply As System.Text.StringBuilder) As Integer
		Dim w As String = UCase(tokens(0))
		If w = "PHENV" AndAlso tokens.Count > 1 AndAlso Pre(tokens(1), "CONTINUE", 4) Then Return EnvSend(reply, True)
		Dim m As CalcMix = GetMix()
		EnvPending.Clear()
		Dim rows As New List(Of String)
		Dim note As String
		Dim pLow As Double = EnvPLow(), pCap As Double = EnvPCap(m)
		If pCap <= pLow Then Throw Fail(242, "The pressure range of the envelope is empty (pmin above the pseudo-critical pressure or pmax)")
		If w = "PHENV" Then
			' bubble curve up to the cap pressure, then the dew curve back down
			note = "Wilson K bubble and dew curves, pmin to pseudo-critical sum(z Pc)"
			Const N As Integer = 30
			For i As Integer = 0 To N
				Dim p As Double = pLow * Math.Pow(pCap / pLow, i / N)
				Dim t As Double = TAtBeta(m, p, 0)
				If InTLimits(t) Then rows.Add(EnvRow(m, t, p, 0, ""))
			Next
			For i As Integer = N To 0 Step -1
				Dim p As Double = pLow * Math.Pow(pCap / pLow, i / N)
				Dim t As Double = TAtBeta(m, p, 1)
				If InTLimits(t) Then rows.Add(EnvRow(m, t, p, 1, ""))
			Next
		Else
			' fracphenv / hphenv / sphenv / vphenv / uphenv: pressure or temperature stepping
			If tokens.Count < 4 Then Throw Fail(243, "Expected: " & tokens(0) & " pressure|temperature value up|down [start]")
			Dim byP As Boolean = Pre(tokens(1), "PRESSURE", 4)
			Dim start As Double = InSI(If(byP, "PRESSURE", "TEMPERATURE"), tokens(2))
			If Double.IsNaN(start) Then Throw Fail(244, "Invalid start value " & tokens(2))
			Dim up As Boolean = Not Pre(tokens(3), "DOWN", 2)
			Dim spec As Char = w(0)
			Dim target As Double = Double.NaN
			Dim b As Double = 0
			If spec = "F"c Then
				Dim pd As EnginePD = FindPD(FixedPD)
				If pd Is Nothing Then pd = FirstPD("GAS")
				If pd Is Nothing Then Throw Fail(232, "No fixed phase has been specified")
				b = If(UCase(pd.Type).StartsWith("GAS"), FixedFrac, 1 - FixedFrac)
				note = "Wilson K curve of " & pd.Name & " fraction " & FixedFrac
			Else
				Select Case spec
					Case "H"c : target = Enthalpy
					Case "S"c : target = Entropy
					Case "U"c : target = InternalEnergy
					Case "V"c : target = If(Not Double.IsNaN(Volume), Volume, If(Double.IsNaN(Density), Double.NaN, 1 / Density))
				End Select
				If Double.IsNaN(target) Then Throw Fail(310, "The value of the fixed " & spec & " has not been specified")
				note = "Wilson K / ideal-gas curve of constant " & spec
			End If
			Dim solveAtP As Func(Of Double, Double) =
				Function(p As Double)
					If spec = "F"c Then Return TAtBeta(m, p, b)
					Return SolveT(Function(x) Prop(m, Flash(m, x, p), spec.ToString()) - target)
				End Function
			Dim solveAtT As Func(Of Double, Double) =
				Function(t As Double)
					If spec = "F"c Then Return PAtBeta(m, t, b)
					Return SolveP(Function(x) Prop(m, Flash(m, t, x), spec.ToString()) - target)
				End Function
			Dim misses As Integer = 0
			For i As Integer = 0 To 80
				Dim t, p As Double
				If byP Then
					p = start * Math.Pow(If(up, 1.08, 1 / 1.08), i)
					If p > pCap * 1.0000001 OrElse p < pLow * 0.9999999 Then Exit For
					t = solveAtP(p)
				Else
					t = start * Math.Pow(If(up, 1.01, 1 / 1.01), i)
					If Not Double.IsNaN(EnvTmax) AndAlso t > EnvTmax Then Exit For
					If Not Double.IsNaN(EnvTmin) AndAlso t < EnvTmin Then Exit For
					p = solveAtT(t)
					If Not Double.IsNaN(p) AndAlso (p > pCap OrElse p < pLow) Then Exit For
				End If
				If Double.IsNaN(t) OrElse Double.IsNaN(p) OrElse Not InTLimits(t) Then
					misses += 1
					If rows.Count > 0 OrElse misses > 5 Then Exit For
					Continue For
				End If
				Dim bb As Double = If(spec = "F"c, b, Flash(m, t, p).Beta)
				rows.Add(EnvRow(m, t, p, bb, ""))
			Next
		End If
		EnvHeader = EnvHeaderLine(note)
		EnvPending.AddRange(rows)
		Return EnvSend(reply, False)
	End Function

	''' <summary>Sends up to maxpoints of the pending rows; the rest waits for phenv continue.</summary>
	Private Function EnvSend(reply As System.Text.StringBuilder, cont As Boolean) As Integer
		reply.Append(If(EnvHeader = "", EnvHeaderLine("no envelope"), EnvHeader) & vbCrLf)
		Dim n As Integer = Math.Min(EnvMaxPoints, EnvPending.Count)
		For i As Integer = 0 To n - 1 : reply.Append(EnvPending(i) & vbCrLf) : Next
		EnvPending.RemoveRange(0, n)
		If n = 0 Then
			reply.Append(ErrorBlock(-225, If(cont, "No more points on this phase boundary", "No points found on this phase boundary")))
			Return -1
		End If
		Return 0
	End Function

	' ---- liquid dropout (MFLIQDP) -------------------------------------------------------------
	''' <summary>Liquid volume % of the total volume at T between the dew and the bubble pressure. okl as MFLIQDP.</summary>
	Friend Function LiquidDropout(tK As Double, ps As List(Of Double), ls As List(Of Double), ByRef msg As String) As Integer
		If Double.IsNaN(tK) OrElse tK <= 0 Then Return 1
		If FirstPD("GAS") Is Nothing OrElse FirstPD("LIQ") Is Nothing Then Return 4
		Dim m As CalcMix
		Try
			m = GetMix()
		Catch ex As CalcError
			msg = ex.Message
			Return If(ex.Code = 302, 5, 6)
		End Try
		Dim pd As Double = PDewPt(m, tK), pb As Double = PBubble(m, tK)
		If Double.IsNaN(pd) OrElse pd <= 0 OrElse pb <= pd Then Return 9
		Const N As Integer = 30
		For i As Integer = 0 To N
			Dim p As Double = pd * Math.Pow(pb / pd, i / N)
			Dim r As VLEResult = Flash(m, tK, p)
			Dim vl As Double = (1 - r.Beta) * VPhase(m, r.X, tK, p, False)
			Dim vv As Double = r.Beta * VPhase(m, r.Y, tK, p, True)
			ps.Add(FromSI("PRESSURE", p, OutU("PRESSURE")))
			ls.Add(100 * vl / (vl + vv))
		Next
		msg = "Liquid dropout at " & OutV("TEMPERATURE", tK) & " " & OutU("TEMPERATURE") & ": liquid volume % of total, Wilson K split between dew (" &
			OutV("PRESSURE", pd) & ") and bubble (" & OutV("PRESSURE", pb) & ") pressure " & OutU("PRESSURE")
		Return 0
	End Function

	' ---- hydrates: Makogon correlation log10(P/MPa) = b + 0.0497 (t + k t^2) - 1 ----------------
	Private Function HydrateGamma(m As CalcMix, struc As String, ByRef formers As Integer) As Double
		' structure I formers: light gases MW < 45 (C1, C2, N2, CO2, H2S); II and H: also MW < 60 (C3, C4)
		Dim lim As Double = If(struc = "I", 45.0, 60.0)
		Dim n, s As Double
		formers = 0
		For i As Integer = 0 To m.Count - 1
			Dim c As EngineComponent = m.C(i)
			If NormalCAS(c.CAS) = "007732-18-5" OrElse IsIonLike(c) OrElse Double.IsNaN(c.MW) Then Continue For
			If c.MW < lim AndAlso c.MW > 15 AndAlso m.Z(i) > 0 Then
				n += m.Z(i) : s += m.Z(i) * c.MW : formers += 1
			End If
		Next
		If n <= 0 Then Return Double.NaN
		Return s / n / 28.97
	End Function

	''' <summary>Hydrate dissociation pressure (Pa) at T for gas gravity g.</summary>
	Private Function HydrateP(g As Double, t As Double) As Double
		Dim b As Double = 2.681 - 3.811 * g + 1.679 * g * g
		Dim k As Double = -0.006 + 0.011 * g + 0.011 * g * g
		Dim tc As Double = t - 273.15
		Return 1000000.0 * Math.Pow(10, b + 0.0497 * (tc + k * tc * tc) - 1)
	End Function

	Private Function HydrateT(g As Double, p As Double) As Double
		Return Bisect(Function(t) Math.Log(HydrateP(g, t) / p), 223.15, 273.15 + 60)
	End Function

	Private Function HydrateStructure(pd As EnginePD) As String
		For Each mn As String In pd.Models
			For Each md As EngineModel In Models
				If String.Equals(md.Name, mn, StringComparison.OrdinalIgnoreCase) Then
					For Each a As String In md.Args
						Dim w As String = UCase(a)
						If w = "I" OrElse w = "II" OrElse w = "H" Then Return If(w = "I", "I", "II")
					Next
				End If
			Next
		Next
		Return If(pd.Name.ToUpper().Contains("II"), "II", "I")
	End Function

	Private Function HasWater(m As CalcMix) As Boolean
		For i As Integer = 0 To m.Count - 1
			If NormalCAS(m.C(i).CAS) = "007732-18-5" AndAlso m.Z(i) > 0 Then Return True
		Next
		Return False
	End Function

	Private Function HydrateFrac(given As Char, v As Double, m As CalcMix, pd As EnginePD, reply As System.Text.StringBuilder) As Integer
		If Not HasWater(m) Then Throw Fail(398, "No water is present in the mixture: hydrates cannot form")
		Dim st As String = HydrateStructure(pd)
		Dim nf As Integer
		Dim g As Double = HydrateGamma(m, st, nf)
		If Double.IsNaN(g) Then Throw Fail(15810, "No structure " & st & " hydrate formers present for phase " & pd.Name)
		Dim t, p As Double
		If given = "P"c Then
			p = v : t = HydrateT(g, p)
			If Double.IsNaN(t) Then Throw Fail(15810, "Hydrate " & pd.Name & ": no dissociation temperature between -50 and 60 degC")
		Else
			t = v : p = HydrateP(g, t)
		End If
		reply.Append(TPLine(t, p))
		reply.Append("Stand-in engine: hydrate dissociation by the Makogon gas-gravity correlation log10(P/MPa) = b(g) + 0.0497 (t + k(g) t^2) - 1, t in degC" & vbCrLf)
		reply.Append("Hydrate phase " & pd.Name & " (structure " & st & "), gas gravity of the " & nf & " hydrate formers = " & Num(g, 5) & vbCrLf)
		Return 0
	End Function

	' ---- wax: pure-solid ideal solubility, Won's melting temperature and enthalpy -------------
	Private Function WaxFormers(m As CalcMix) As List(Of Integer)
		Dim r As New List(Of Integer)
		For i As Integer = 0 To m.Count - 1
			If m.C(i).TypeCode = "N" OrElse m.C(i).DbType = 7 Then r.Add(i)
		Next
		If r.Count = 0 Then
			For i As Integer = 0 To m.Count - 1
				Dim c As EngineComponent = m.C(i)
				If Not Double.IsNaN(c.MW) AndAlso c.MW >= 170 AndAlso Not IsIonLike(c) AndAlso Not IsAsphaltene(c) Then r.Add(i)
			Next
		End If
		Return r
	End Function

	Private Function WaxTm(mw As Double) As Double
		Return 374.5 + 0.02617 * mw - 20172 / mw
	End Function

	''' <summary>Wax at T, P: liquid of the Wilson split, solids where x exceeds exp(-dHf/R (1/T - 1/Tm)) times the fitted multiplier.
	''' Returns the solid moles per component; massPct = solid mass % of (liquid + solid), molePct likewise, fracTotal = solid mol / total.</summary>
	Private Function WaxAt(m As CalcMix, formers As List(Of Integer), t As Double, p As Double, ByRef massPct As Double, ByRef molePct As Double, ByRef fracTotal As Double) As Double()
		Dim r As VLEResult = Flash(m, t, p)
		Dim nl(m.Count - 1) As Double
		Dim NL0 As Double, ML0 As Double
		For i As Integer = 0 To m.Count - 1
			nl(i) = (1 - r.Beta) * r.X(i)
			NL0 += nl(i) : ML0 += nl(i) * If(Double.IsNaN(m.C(i).MW), 0, m.C(i).MW)
		Next
		Dim sol(m.Count - 1) As Double
		Dim xs(m.Count - 1) As Double
		For Each i As Integer In formers
			Dim tm As Double = WaxTm(m.C(i).MW)
			Dim dh As Double = 0.1426 * m.C(i).MW * tm * 4.184
			xs(i) = Math.Min(1, Math.Exp(-dh / RGAS * (1 / t - 1 / tm)) * WaxMult)
		Next
		Dim stot As Double = 0
		For it As Integer = 1 To 200
			Dim S2 As Double = 0
			For Each i As Integer In formers
				sol(i) = Math.Max(0, nl(i) - xs(i) * (NL0 - stot))
				S2 += sol(i)
			Next
			If Math.Abs(S2 - stot) < 0.000000000001 Then stot = S2 : Exit For
			stot = 0.5 * (stot + S2)
		Next
		Dim ms As Double
		For Each i As Integer In formers : ms += sol(i) * m.C(i).MW : Next
		massPct = If(ML0 > 0, 100 * ms / ML0, 0)
		molePct = If(NL0 > 0, 100 * stot / NL0, 0)
		fracTotal = stot
		Return sol
	End Function

	Private Function WaxMethod() As String
		Return "Stand-in engine: wax as pure solid paraffins, ideal solubility x = exp(-dHf/R (1/T - 1/Tm)), Tm = 374.5 + 0.02617 MW - 20172/MW, dHf = 0.1426 MW Tm cal/mol (Won)"
	End Function

	Private Function CheckWaxInput(m As CalcMix) As List(Of Integer)
		Dim wax As EnginePD = Nothing
		For Each pd As EnginePD In PDs
			If UCase(pd.Type).StartsWith("SOLIDSOL") OrElse UCase(pd.Type).StartsWith("MULTISOL") Then wax = pd
		Next
		If wax Is Nothing Then Throw Fail(250, "A wax phase (solid solution or multisolid phase descriptor) has not been defined")
		Dim f As List(Of Integer) = WaxFormers(m)
		If UCase(wax.Type).StartsWith("SOLIDSOL") AndAlso Not f.Exists(Function(i) m.C(i).TypeCode = "N" OrElse m.C(i).DbType = 7) Then
			Throw Fail(251, "The Coutinho wax model needs n-paraffin components in the mixture")
		End If
		If f.Count = 0 Then Throw Fail(252, "No wax-forming components (n-paraffins or components with MW >= 170) are present")
		Return f
	End Function

	''' <summary>Temperature at which the wax amount reaches pct (basis "MASS", "MOLE" or "TOTAL" fraction).</summary>
	Private Function WaxTemperature(m As CalcMix, f As List(Of Integer), p As Double, pct As Double, basis As String) As Double
		Dim target As Double = Math.Max(pct, 0.00000001)
		Return Bisect(Function(t)
						  Dim a, b, c As Double
						  WaxAt(m, f, t, p, a, b, c)
						  Dim v As Double = If(basis = "MASS", a, If(basis = "MOLE", b, c / m.N))
						  Return v - target
					  End Function, 100, 700)
	End Function

	Private Function RunWaxAT(tokens As List(Of String), reply As System.Text.StringBuilder) As Integer
		Dim p As Double = EngineState.P, basis As String = "MASS", pct As Double = 0
		Dim i As Integer = 1
		While i < tokens.Count
			Dim w As String = UCase(tokens(i))
			If Pre(w, "PRESSURE", 4) AndAlso i + 1 < tokens.Count Then
				p = InSI("PRESSURE", tokens(i + 1)) : i += 1
			ElseIf w = "MOLEPERCENT" Then
				basis = "MOLE"
			ElseIf w = "MASSPERCENT" Then
				basis = "MASS"
			ElseIf w = "WAXLIQPER" AndAlso i + 1 < tokens.Count Then
				pct = ParseNumber(tokens(i + 1)) : i += 1
			End If
			i += 1
		End While
		If Double.IsNaN(p) Then Throw Fail(310, "The pressure has not been specified")
		If Double.IsNaN(pct) OrElse pct < 0 OrElse pct >= 100 Then Throw Fail(253, "Invalid wax percentage")
		WaxAtStmt = "WAXAT PRESSURE " & Num(FromSI("PRESSURE", p, InU("PRESSURE"))) & " " & basis & "PERCENT WAXLIQPER " & Num(pct) & ";"
		Dim m As CalcMix = GetMix()
		Dim f As List(Of Integer) = CheckWaxInput(m)
		Dim t As Double = WaxTemperature(m, f, p, pct, basis)
		If Double.IsNaN(t) Then Throw Fail(15806, "No wax appearance temperature found between 100 K and 700 K")
		reply.Append(TPLine(t, p))
		reply.Append(WaxMethod() & vbCrLf)
		reply.Append("Wax appearance temperature for " & Num(pct) & " " & LCase(basis) & "% wax in (liquid + wax)" & vbCrLf)
		Return 0
	End Function

	Private Function RunWaxPC(tokens As List(Of String), reply As System.Text.StringBuilder) As Integer
		Dim p As Double = If(tokens.Count > 1, InSI("PRESSURE", tokens(1)), EngineState.P)
		If Double.IsNaN(p) Then p = P0
		Dim m As CalcMix = GetMix()
		Dim f As List(Of Integer) = CheckWaxInput(m)
		Dim wat As Double = WaxTemperature(m, f, p, 0, "MASS")
		If Double.IsNaN(wat) Then Throw Fail(15806, "No wax appearance temperature found between 100 K and 700 K")
		reply.Append(WaxMethod() & vbCrLf)
		reply.Append("Pressure:     " & Num(FromSI("PRESSURE", p, InU("PRESSURE"))) & " " & InU("PRESSURE") & vbCrLf)
		reply.Append("   Temperature (" & OutU("TEMPERATURE") & ")     Wax mass percent" & vbCrLf)
		For i As Integer = -2 To 20
			Dim t As Double = wat - i * 3
			Dim a, b, c As Double
			WaxAt(m, f, t, p, a, b, c)
			reply.Append("   " & OutV("TEMPERATURE", t).PadLeft(16) & "   " & Num(a, 6).PadLeft(16) & vbCrLf)
		Next
		Return 0
	End Function

	Private Function WaxFrac(given As Char, v As Double, m As CalcMix, pd As EnginePD, reply As System.Text.StringBuilder) As Integer
		Dim f As List(Of Integer) = CheckWaxInput(m)
		Dim t, p As Double
		If given = "P"c Then
			p = v : t = WaxTemperature(m, f, p, FixedFrac * 100, "TOTAL")
		Else
			t = v
			p = SolveP(Function(x)
						   Dim a, b, c As Double
						   WaxAt(m, f, t, x, a, b, c)
						   Return Math.Max(c / m.N, 0.00000001) - Math.Max(FixedFrac, 0.00000001) + 0.0000000001 * 0
					   End Function)
		End If
		If Double.IsNaN(t) OrElse Double.IsNaN(p) Then Throw Fail(15806, "No solution found for the wax phase " & pd.Name & " fraction " & FixedFrac)
		reply.Append(TPLine(t, p))
		reply.Append(WaxMethod() & vbCrLf)
		reply.Append("Wax phase " & pd.Name & " mole fraction " & Num(FixedFrac) & vbCrLf)
		Return 0
	End Function

	' ---- asphaltene: solubility limit s = xA(dead) exp(-4 x_light) max(1, P/Pb) ----------------
	Private Function AsphIndices(m As CalcMix) As List(Of Integer)
		Dim r As New List(Of Integer)
		For i As Integer = 0 To m.Count - 1
			If IsAsphaltene(m.C(i)) Then r.Add(i)
		Next
		Return r
	End Function

	''' <summary>Asphaltene precipitated at T, P as mass % of (liquid + asphaltene) and as mole fraction of the total.</summary>
	Private Function AsphAt(m As CalcMix, ai As List(Of Integer), t As Double, p As Double, ByRef fracTotal As Double) As Double
		Dim pb As Double = PBubble(m, t)
		Dim r As VLEResult = Flash(m, t, p)
		Dim nl As Double = 1 - r.Beta
		Dim xLight, xA, ml As Double
		For i As Integer = 0 To m.Count - 1
			If Not Double.IsNaN(m.C(i).MW) AndAlso m.C(i).MW < 60 AndAlso NormalCAS(m.C(i).CAS) <> "007732-18-5" Then xLight += r.X(i)
			If ai.Contains(i) Then xA += r.X(i)
			ml += r.X(i) * If(Double.IsNaN(m.C(i).MW), 0, m.C(i).MW)
		Next
		Dim xDead As Double = If(xLight < 1, xA / (1 - xLight), xA)
		Dim s As Double = xDead * Math.Exp(-4 * xLight) * Math.Max(1, p / pb) * AsphMult
		Dim prec As Double = Math.Max(0, xA - s) ' per mol liquid
		fracTotal = prec * nl
		Dim mwA As Double = 0
		For Each i As Integer In ai : mwA = Math.Max(mwA, m.C(i).MW) : Next
		If ml <= 0 Then Return 0
		Return 100 * prec * mwA / ml
	End Function

	Private Function AsphMethod() As String
		Return "Stand-in engine: asphaltene solubility limit s = xA(dead oil) exp(-4 x(light ends in liquid)) max(1, P/Pbub); excess over s precipitates"
	End Function

	Private Function AsphFrac(given As Char, v As Double, m As CalcMix, pd As EnginePD, reply As System.Text.StringBuilder) As Integer
		Dim ai As List(Of Integer) = AsphIndices(m)
		If ai.Count = 0 Then Throw Fail(260, "No asphaltene component is present in the mixture")
		Dim target As Double = Math.Max(FixedFrac, 0.0000000001)
		Dim g As Func(Of Double, Double, Double) = Function(t As Double, p As Double)
													   Dim ft As Double
													   AsphAt(m, ai, t, p, ft)
													   Return ft / m.N - target
												   End Function
		Dim tt, pp As Double
		If given = "T"c Then
			tt = v
			' upper onset: pressure above the bubble point where precipitation stops
			Dim pb As Double = PBubble(m, tt)
			pp = Bisect(Function(lp) g(tt, Math.Exp(lp)), Math.Log(pb), Math.Log(pb) + 6)
			If Not Double.IsNaN(pp) Then pp = Math.Exp(pp)
		Else
			pp = v
			tt = SolveT(Function(x) g(x, pp))
		End If
		If Double.IsNaN(tt) OrElse Double.IsNaN(pp) Then Throw Fail(15806, "No asphaltene onset found for phase " & pd.Name)
		reply.Append(TPLine(tt, pp))
		reply.Append(AsphMethod() & vbCrLf)
		reply.Append("Asphaltene phase " & pd.Name & " mole fraction " & Num(FixedFrac) & " (upper onset)" & vbCrLf)
		Return 0
	End Function

	''' <summary>Asphaltene precipitation curve at T (MFASPHC): okl as the caller reads it.</summary>
	Friend Function AsphalteneCurve(tK As Double, ps As List(Of Double), ws As List(Of Double), ByRef msg As String) As Integer
		If Double.IsNaN(tK) OrElse tK <= 0 Then Return 1
		If FirstPD("LIQ") Is Nothing Then Return 4
		If Not PDs.Exists(Function(pd) UCase(pd.Key).Contains("ASPHALTENE") OrElse pd.Name.ToUpper().Contains("ASPH")) Then Return 5
		Dim m As CalcMix
		Try
			m = GetMix()
		Catch ex As CalcError
			msg = ex.Message
			Return 6
		End Try
		Dim ai As List(Of Integer) = AsphIndices(m)
		If ai.Count = 0 Then Return 7
		Dim pb As Double = PBubble(m, tK)
		If Double.IsNaN(pb) OrElse pb <= 0 Then Return 8
		Dim pHi As Double = 4 * pb, pLo As Double = Math.Min(P0, pb / 10)
		Const N As Integer = 40
		For i As Integer = 0 To N
			Dim p As Double = pHi * Math.Pow(pLo / pHi, i / N)
			Dim ft As Double
			ps.Add(FromSI("PRESSURE", p, OutU("PRESSURE")))
			ws.Add(AsphAt(m, ai, tK, p, ft))
		Next
		msg = AsphMethod()
		Return 0
	End Function

	' ---- solids envelopes (MFPHES) ------------------------------------------------------------
	''' <summary>Fills the 7 envelopes (VLE, hydrate I, hydrate II, water dew point, ice, wax, asphaltene) as T, P (output units) and flags; okl(j) -1 = not present.</summary>
	Friend Function SolidsEnvelopes(ts As List(Of Double)(), ps As List(Of Double)(), fl As List(Of Integer)(), okl() As Integer, ByRef msg As String) As Integer
		Dim m As CalcMix
		Try
			m = GetMix()
		Catch ex As CalcError
			msg = ex.Message
			okl(0) = 1
			Return 0
		End Try
		Dim addPt As Action(Of Integer, Double, Double, Integer) =
			Sub(j As Integer, t As Double, p As Double, flg As Integer)
				If Double.IsNaN(t) OrElse Double.IsNaN(p) OrElse ts(j).Count >= 70 Then Return
				ts(j).Add(FromSI("TEMPERATURE", t, OutU("TEMPERATURE"))) : ps(j).Add(FromSI("PRESSURE", p, OutU("PRESSURE"))) : fl(j).Add(flg)
			End Sub
		Dim pLow As Double = EnvPLow(), pCap As Double = EnvPCap(m)
		Const N As Integer = 24
		If pCap > pLow Then
			For i As Integer = 0 To N
				Dim p As Double = pLow * Math.Pow(pCap / pLow, i / N)
				addPt(0, TAtBeta(m, p, 0), p, 0)
			Next
			For i As Integer = N To 0 Step -1
				Dim p As Double = pLow * Math.Pow(pCap / pLow, i / N)
				addPt(0, TAtBeta(m, p, 1), p, 0)
			Next
		End If
		Dim water As Boolean = HasWater(m)
		Dim present As Integer = 0
		For j As Integer = 1 To 2
			Dim st As String = If(j = 1, "I", "II")
			Dim nf As Integer
			Dim g As Double = HydrateGamma(m, st, nf)
			Dim hasPD As Boolean = PDs.Exists(Function(pd) UCase(pd.Type).StartsWith("HYDRATE") AndAlso HydrateStructure(pd) = st)
			If Not water OrElse Double.IsNaN(g) OrElse Not hasPD Then
				okl(j) = -1
			Else
				present += 1
				For i As Integer = 0 To N
					Dim t As Double = 253.15 + i * 50.0 / N
					Dim p As Double = HydrateP(g, t)
					If p >= pLow AndAlso p <= 200000000.0 Then addPt(j, t, p, 0)
				Next
			End If
		Next
		If water Then
			Dim iw As Integer = -1
			For i As Integer = 0 To m.Count - 1
				If NormalCAS(m.C(i).CAS) = "007732-18-5" Then iw = i
			Next
			For i As Integer = 0 To N
				Dim p As Double = pLow * Math.Pow(Math.Max(pCap, 10 * pLow) / pLow, i / N)
				' water dew point: z_w P = Psat_w(T)
				Dim pw As Double = m.Z(iw) * p
				addPt(3, SolveT(Function(t) Math.Log(Psat(m.C(iw), t) / pw)), p, 0)
				' ice melting line (Clausius-Clapeyron slope -7.4E-8 K/Pa)
				addPt(4, 273.15 - 0.000000074 * (p - P0), p, 0)
			Next
		Else
			okl(3) = -1
		End If
		Dim f As List(Of Integer) = WaxFormers(m)
		Dim waxPD As Boolean = PDs.Exists(Function(pd) UCase(pd.Type).StartsWith("SOLIDSOL") OrElse UCase(pd.Type).StartsWith("MULTISOL"))
		If f.Count = 0 OrElse Not waxPD Then
			okl(5) = -1
		Else
			present += 1
			For i As Integer = 0 To N
				Dim p As Double = pLow * Math.Pow(Math.Max(pCap, 10 * pLow) / pLow, i / N)
				addPt(5, WaxTemperature(m, f, p, 0, "MASS"), p, 0)
			Next
		End If
		Dim ai As List(Of Integer) = AsphIndices(m)
		If ai.Count = 0 OrElse Not PDs.Exists(Function(pd) UCase(pd.Key).Contains("ASPHALTENE")) Then
			okl(6) = -1
		Else
			present += 1
			For i As Integer = 0 To N
				Dim t As Double = 250 + i * 250.0 / N
				Dim pb As Double = PBubble(m, t)
				Dim lp As Double = Bisect(Function(x)
											  Dim ft As Double
											  AsphAt(m, ai, t, Math.Exp(x), ft)
											  Return ft / m.N - 0.0000000001
										  End Function, Math.Log(pb), Math.Log(pb) + 6)
				If Not Double.IsNaN(lp) Then addPt(6, t, Math.Exp(lp), 0)
			Next
		End If
		msg = "Solids envelopes: VLE by Wilson K; hydrates by Makogon; water dew point z_w P = Psat_w; ice line; wax appearance by ideal solubility; asphaltene upper onset"
		Return If(present = 0, 1, 0)
	End Function
End Module
