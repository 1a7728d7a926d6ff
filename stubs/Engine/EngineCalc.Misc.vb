Option Strict Off
Option Explicit On
' Stand-in for the property engine's tolerance, Reid vapour pressure, match (regression),
' inhibitor and salinity commands (MFPSE43.dll), each by one simple method that the reply names,
' and the blend helper that reads another problem file.

Partial Friend Module EngineCalc

	' ---- tolerance ---------------------------------------------------------------------------
	Private Function SetTolAmounts(tokens As List(Of String), reply As System.Text.StringBuilder) As Integer
		Dim i As Integer = 1
		While i + 1 < tokens.Count
			Dim idx As Integer = IndexOfComponent(tokens(i))
			If idx < 0 Then Throw Fail(210, "Component " & tokens(i) & " not found")
			If tokens(i + 1) = "*" Then
				TolAmounts.Remove(idx + 1)
			Else
				Dim unit As String = ""
				Dim v As Double = SplitValueUnit(tokens(i + 1), unit)
				If Not Double.IsNaN(v) Then v = ToSI("AMOUNTS", v, If(unit = "", InU("AMOUNTS"), unit), Components(idx).MW)
				If Double.IsNaN(v) OrElse v < 0 Then Throw Fail(220, "Invalid amount " & tokens(i + 1))
				TolAmounts(idx + 1) = v
			End If
			i += 2
		End While
		Return 0
	End Function

	Private Function ShowTolAmounts(reply As System.Text.StringBuilder) As Integer
		reply.Append("SECOND SET OF AMOUNTS (TOLERANCE CALCULATION)".PadRight(55) & ("(" & InU("AMOUNTS") & ")").PadLeft(21) & vbCrLf)
		For i As Integer = 0 To Components.Count - 1
			Dim v As Double = If(TolAmounts.ContainsKey(i + 1), TolAmounts(i + 1), 0)
			reply.Append(((i + 1).ToString().PadLeft(3) & "  " & Components(i).Name).PadRight(55) & Num(FromSI("AMOUNTS", v, InU("AMOUNTS"), Components(i).MW)).PadLeft(21) & vbCrLf)
		Next
		Return 0
	End Function

	''' <summary>fractolerance: amount of the second fluid (tolamounts) that added to the problem fluid gives the fixed phase fraction at T, P.</summary>
	Private Function FracTolerance(reply As System.Text.StringBuilder) As Integer
		Dim m As CalcMix = GetMix()
		If Double.IsNaN(EngineState.T) OrElse Double.IsNaN(EngineState.P) Then Throw Fail(310, "The temperature and pressure must be specified")
		Dim n2(m.Count - 1) As Double
		Dim tot2 As Double
		For i As Integer = 0 To m.Count - 1
			Dim gi As Integer = Components.IndexOf(m.C(i)) + 1
			If TolAmounts.ContainsKey(gi) Then n2(i) = TolAmounts(gi) : tot2 += n2(i)
		Next
		If tot2 <= 0 Then Throw Fail(221, "The second set of amounts (tolamounts) has not been specified")
		Dim pd As EnginePD = FindPD(FixedPD)
		If pd Is Nothing Then pd = FirstPD("GAS")
		If pd Is Nothing Then Throw Fail(232, "No fixed phase has been specified")
		Dim gasPD As Boolean = UCase(pd.Type).StartsWith("GAS")
		Dim target As Double = If(gasPD, FixedFrac, 1 - FixedFrac)
		Dim mixAt As Func(Of Double, CalcMix) = Function(lam As Double)
													Dim z(m.Count - 1) As Double
													Dim n As Double = m.N + lam * tot2
													For i As Integer = 0 To m.Count - 1 : z(i) = (m.Z(i) * m.N + lam * n2(i)) / n : Next
													Return MixWithZ(m, z, n)
												End Function
		Dim g As Func(Of Double, Double) = Function(x As Double)
											   Dim mm As CalcMix = mixAt(Math.Exp(x) - 1)
											   Return Flash(mm, EngineState.T, EngineState.P).Beta - target
										   End Function
		Dim lx As Double = Bisect(g, 0, Math.Log(1000000.0 * m.N / tot2 + 1))
		If Double.IsNaN(lx) Then Throw Fail(15806, "No amount of the second fluid gives phase " & pd.Name & " fraction " & FixedFrac & " at the given T and P")
		Dim lam2 As Double = Math.Exp(lx) - 1
		Dim mix As CalcMix = mixAt(lam2)
		Dim r As VLEResult = Flash(mix, EngineState.T, EngineState.P)
		reply.Append(TPLine(r.T, r.P))
		reply.Append("Stand-in engine: tolerance by bisection on the amount of the second fluid added, phase split by " & VLE_METHOD.Replace("Stand-in engine: ", "") & vbCrLf)
		reply.Append("Amount of second fluid added = " & Num(FromSI("AMOUNTS", lam2 * tot2, OutU("AMOUNTS"), MWPhase(m, n2.Select(Function(x) x / tot2).ToArray())), 8) & " " & OutU("AMOUNTS") &
			" (" & Num(lam2, 6) & " times the second set)" & vbCrLf)
		AppendPhaseTable(mix, r, "Fixed phase " & pd.Name & " fraction " & FixedFrac, reply)
		Return 0
	End Function

	' ---- Reid vapour pressure ---------------------------------------------------------------
	Private Function ReidP(reply As System.Text.StringBuilder) As Integer
		Dim m As CalcMix = GetMix()
		Const TR As Double = 310.927 ' 100 degF
		Dim pb As Double = PBubble(m, TR), pd As Double = PDewPt(m, TR)
		Dim g As Func(Of Double, Double) = Function(lp As Double)
											   Dim p As Double = Math.Exp(lp)
											   Dim r As VLEResult = Flash(m, TR, p)
											   Dim vv As Double = r.Beta * VPhase(m, r.Y, TR, p, True)
											   Dim vl As Double = (1 - r.Beta) * VPhase(m, r.X, TR, p, False)
											   If vl <= 0 Then Return 1
											   Return vv / vl - 4
										   End Function
		Dim lp0 As Double = Bisect(g, Math.Log(Math.Min(pd, pb) * 0.999), Math.Log(pb))
		If Double.IsNaN(lp0) Then lp0 = Math.Log(pb)
		Dim rvp As Double = Math.Exp(lp0)
		reply.Append(TPLine(TR, rvp))
		reply.Append("Stand-in engine: Reid vapour pressure = pressure at 100 degF where vapour/liquid volume = 4 (" & VLE_METHOD.Replace("Stand-in engine: ", "") & ")" & vbCrLf)
		reply.Append("Reid vapour pressure = " & OutV("PRESSURE", rvp) & " " & OutU("PRESSURE") & vbCrLf)
		reply.Append("True vapour pressure (bubble point at 100 degF) = " & OutV("PRESSURE", pb) & " " & OutU("PRESSURE") & vbCrLf)
		Return 0
	End Function

	' ---- match ---------------------------------------------------------------------------------
	Private Function MatchKey(s As String) As String
		Dim w As String() = UCase(s).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
		Dim r As String = "MATCH"
		Dim i As Integer = 1
		If i < w.Length AndAlso w(i) = "INFO" Then i += 1
		If i < w.Length AndAlso w(i) = "TABLE" Then r &= " TABLE" : i += 1
		If i < w.Length AndAlso w(i) = "INFO" Then i += 1
		If i < w.Length Then
			Dim x As String = w(i)
			For Each k As String In New String() {"VOLUME", "VISCOSITY", "PHASEFRACTION", "WAXPC", "BUBBLEPOINT", "DEWPOINT", "ASPHALTENE"}
				If x.Length >= 3 AndAlso k.StartsWith(x.Substring(0, 3)) Then x = k
			Next
			r &= " " & x
		End If
		Return r
	End Function

	Private Function InOut(prop As String, si As Double) As String
		Return Num(FromSI(prop, si, InU(prop)))
	End Function

	Private Function RunMatch(tokens As List(Of String), subs As List(Of List(Of String)), reply As System.Text.StringBuilder) As Integer
		Dim all As New List(Of String)(tokens)
		If subs IsNot Nothing Then
			For Each s As List(Of String) In subs : all.AddRange(s) : Next
		End If
		Dim key As String = MatchKey(String.Join(" ", all.Take(4).ToArray()))
		Dim info As Boolean = all.Exists(Function(x) UCase(x) = "INFO")
		If UCase(all(all.Count - 1)) = "ERASE" Then
			Listings.Remove(key) : Stored.Remove(key)
			Select Case key
				Case "MATCH BUBBLEPOINT", "MATCH TABLE PHASEFRACTION", "MATCH TABLE DEWPOINT", "MATCH TABLE BUBBLEPOINT" : KMult = 1
				Case "MATCH ASPHALTENE" : AsphMult = 1
				Case "MATCH TABLE VOLUME" : VolMult = 1
				Case "MATCH TABLE VISCOSITY" : ViscMult = 1
				Case "MATCH TABLE WAXPC" : WaxMult = 1
			End Select
			Return 0
		End If
		Dim stmt As String = JoinTokens(tokens)
		If subs IsNot Nothing Then
			For Each s As List(Of String) In subs : stmt &= ";" & JoinTokens(s) : Next
		End If
		stmt &= If(key.StartsWith("MATCH TABLE"), ";;", ";")
		Dim kv As Func(Of String, String) = Function(k As String)
												For j As Integer = 0 To all.Count - 2
													If UCase(all(j)) = k Then Return all(j + 1)
												Next
												Return "*"
											End Function
		Select Case key
			Case "MATCH BUBBLEPOINT"
				Dim t As Double = InSI("TEMPERATURE", kv("TEMPERATURE")), p As Double = InSI("PRESSURE", kv("PRESSURE"))
				Dim sb As New System.Text.StringBuilder
				sb.Append("MATCH: BUBBLEPOINT" & vbCrLf)
				sb.Append("TEMPERATURE: " & If(Double.IsNaN(t), "", InOut("TEMPERATURE", t)) & vbCrLf)
				sb.Append("PRESSURE: " & If(Double.IsNaN(p), "", InOut("PRESSURE", p)) & vbCrLf)
				Listings(key) = sb.ToString()
				Stored(key) = stmt
				If info OrElse Double.IsNaN(t) OrElse Double.IsNaN(p) Then Return 0
				Dim m As CalcMix = GetMix()
				Dim before As Double = PBubble(m, t)
				' least squares in ln P over one point: the K multiplier scales both pressures
				KMult = KMult * p / before
				Dim after As Double = PBubble(m, t)
				reply.Append("Stand-in engine: match of the bubble point by one parameter, a multiplier on all Wilson K-values (least squares in ln P)" & vbCrLf)
				reply.Append("  K multiplier = " & Num(KMult, 6) & vbCrLf)
				reply.Append("  T (" & OutU("TEMPERATURE") & ") " & OutV("TEMPERATURE", t) & "   P experimental (" & OutU("PRESSURE") & ") " & OutV("PRESSURE", p) &
					"   calculated before " & OutV("PRESSURE", before) & "   after " & OutV("PRESSURE", after) & vbCrLf)
				Return 0
			Case "MATCH ASPHALTENE"
				Dim sub2 As String = If(all.Count > 2, UCase(all(2)), "DEFAULT")
				Dim t As Double = InSI("TEMPERATURE", kv("TEMPERATURE")), p As Double = InSI("PRESSURE", kv("PRESSURE"))
				Dim t2 As Double = InSI("TEMPERATURE", kv("SECONDTEMPERATURE")), p2 As Double = InSI("PRESSURE", kv("SECONDPRESSURE"))
				Dim sb As New System.Text.StringBuilder
				sb.Append("ASPHALTENE " & sub2 & vbCrLf)
				If sub2 = "TITRATION" AndAlso all.Count > 3 Then sb.Append("TITRATION " & all(3) & vbCrLf)
				sb.Append("TEMPERATURE: " & If(Double.IsNaN(t), "", InOut("TEMPERATURE", t)) & vbCrLf)
				sb.Append("PRESSURE: " & If(Double.IsNaN(p), "", InOut("PRESSURE", p)) & vbCrLf)
				sb.Append("TEMPERATURE2: " & If(Double.IsNaN(t2), "", InOut("TEMPERATURE", t2)) & vbCrLf)
				sb.Append("PRESSURE2: " & If(Double.IsNaN(p2), "", InOut("PRESSURE", p2)) & vbCrLf)
				Listings(key) = sb.ToString()
				Stored(key) = stmt
				If sub2 = "DEFAULT" Then AsphMult = 1 : Return 0
				If info Then Return 0
				' fit point: the (first) given T, P is an upper onset point
				Dim tf As Double = If(Double.IsNaN(t), t2, t), pf As Double = If(Double.IsNaN(p), p2, p)
				If Double.IsNaN(tf) OrElse Double.IsNaN(pf) Then Return 0
				Dim m As CalcMix = GetMix()
				Dim ai As List(Of Integer) = AsphIndices(m)
				If ai.Count = 0 Then Throw Fail(260, "No asphaltene component is present in the mixture")
				Dim ft As Double
				Dim lnA As Double = Bisect(Function(x)
											   Dim keep As Double = AsphMult
											   AsphMult = Math.Exp(x)
											   AsphAt(m, ai, tf, pf, ft)
											   AsphMult = keep
											   Return ft / m.N - 0.0000000001
										   End Function, -10, 10)
				If Double.IsNaN(lnA) Then Throw Fail(15806, "The asphaltene onset cannot be matched at the given point")
				AsphMult = Math.Exp(lnA)
				reply.Append("Stand-in engine: asphaltene match by one parameter, a multiplier on the asphaltene solubility limit, fitted to the onset point" & vbCrLf)
				reply.Append("  solubility multiplier = " & Num(AsphMult, 6) & "   onset T (" & OutU("TEMPERATURE") & ") " & OutV("TEMPERATURE", tf) & "  P (" & OutU("PRESSURE") & ") " & OutV("PRESSURE", pf) & vbCrLf)
				Return 0
			Case Else
				If key = "MATCH TABLE DEWPOINT" OrElse key = "MATCH TABLE BUBBLEPOINT" Then Return MatchSatTable(key, all, info, stmt, reply)
				If key.StartsWith("MATCH TABLE") Then Return MatchTable(key, all, info, stmt, reply)
		End Select
		Throw Fail(270, "Unknown match type")
	End Function

	''' <summary>match table volume|viscosity|phasefraction|waxpc: one multiplier fitted by least squares (golden section on its logarithm).</summary>
	Private Function MatchTable(key As String, all As List(Of String), info As Boolean, stmt As String, reply As System.Text.StringBuilder) As Integer
		Dim kind As String = key.Substring(12)
		Dim lists As New Dictionary(Of String, List(Of Double))(StringComparer.OrdinalIgnoreCase)
		Dim cur As String = ""
		Dim phase As String = "", soln As String = "", basis As String = "", unit As String = ""
		Dim i As Integer = 3
		While i < all.Count
			Dim w As String = UCase(all(i))
			Dim v As Double = ParseNumber(all(i))
			If w = "INFO" Then
			ElseIf Not Double.IsNaN(v) AndAlso cur <> "" Then
				lists(cur).Add(v)
			ElseIf w = "VOLUME" OrElse w = "DENSITY" OrElse w.StartsWith("TEMPERATURE") OrElse w.StartsWith("PRESSURE") OrElse w.EndsWith("S") AndAlso (w.Contains("FRACTION") OrElse w.Contains("VOLUME") OrElse w.Contains("DENSIT") OrElse w.Contains("VISCOSIT")) Then
				cur = If(w.StartsWith("TEMPERATURE"), "T", If(w.StartsWith("PRESSURE"), "P", "V"))
				If cur = "V" Then basis = w
				If Not lists.ContainsKey(cur) Then lists(cur) = New List(Of Double)
			ElseIf cur = "" AndAlso phase = "" Then
				phase = all(i)
			ElseIf cur = "" Then
				soln &= If(soln = "", "", " ") & all(i)
			Else
				unit = all(i)
			End If
			i += 1
		End While
		For Each k As String In New String() {"T", "P", "V"}
			If Not lists.ContainsKey(k) Then lists(k) = New List(Of Double)
		Next
		Dim n As Integer = Math.Min(lists("T").Count, Math.Min(lists("P").Count, lists("V").Count))
		If n = 0 Then Throw Fail(271, "match table " & LCase(kind) & ": no complete experimental points (temperatures, pressures and values)")
		Dim ts(n - 1), ps(n - 1), ve(n - 1) As Double
		For j As Integer = 0 To n - 1
			ts(j) = ToSI("TEMPERATURE", lists("T")(j), InU("TEMPERATURE"))
			ps(j) = ToSI("PRESSURE", lists("P")(j), InU("PRESSURE"))
			ve(j) = lists("V")(j)
		Next
		Dim m As CalcMix = GetMix()
		Dim pd As EnginePD = FindPD(phase)
		Dim vapour As Boolean = pd IsNot Nothing AndAlso UCase(pd.Type).StartsWith("GAS")
		Dim f As List(Of Integer) = Nothing
		If kind = "WAXPC" Then f = WaxFormers(m)
		' the calculated value of one point for the current parameters, in the units of the experimental values
		Dim calc As Func(Of Integer, Double) =
			Function(j As Integer)
				Dim r As VLEResult = Flash(m, ts(j), ps(j))
				Dim fr() As Double = If(vapour, r.Y, r.X)
				Select Case kind
					Case "VOLUME"
						Dim vm As Double = VPhase(m, fr, ts(j), ps(j), vapour)
						Dim u As String = If(unit <> "" AndAlso FindUnit("DENSITY", unit) IsNot Nothing, unit, InU("DENSITY"))
						Return FromSI("DENSITY", 1 / vm, u, MWPhase(m, fr))
					Case "VISCOSITY"
						Dim mu As Double = If(vapour, 0.00001 * Math.Pow(ts(j) / T0, 0.7), 0.0001 * Math.Exp(MWPhase(m, fr) / 80) * Math.Exp(1500 * (1 / ts(j) - 1 / T0))) * ViscMult
						Dim u As String = If(unit <> "" AndAlso FindUnit("VISCOSITY", unit) IsNot Nothing, unit, InU("VISCOSITY"))
						Return FromSI("VISCOSITY", mu, u)
					Case "PHASEFRACTION"
						Return If(vapour OrElse pd Is Nothing, r.Beta, 1 - r.Beta)
					Case "WAXPC"
						If f.Count = 0 Then Return 0
						Dim a, b, c As Double
						WaxAt(m, f, ts(j), ps(j), a, b, c)
						Return a / 100
				End Select
				Return Double.NaN
			End Function
		Dim before(n - 1) As Double
		For j As Integer = 0 To n - 1 : before(j) = calc(j) : Next
		Dim param As String = ""
		If Not info Then
			Dim setP As Action(Of Double) = Nothing
			Select Case kind
				Case "VOLUME" : setP = Sub(x) VolMult = x
					param = "liquid volume multiplier"
				Case "VISCOSITY" : setP = Sub(x) ViscMult = x
					param = "viscosity multiplier"
				Case "PHASEFRACTION" : setP = Sub(x) KMult = x
					param = "Wilson K-value multiplier"
				Case "WAXPC" : setP = Sub(x) WaxMult = x
					param = "wax solubility multiplier"
			End Select
			If kind = "VOLUME" AndAlso vapour Then param = "(ideal gas volume: no parameter)" : setP = Nothing
			If setP IsNot Nothing Then
				Dim sse As Func(Of Double, Double) = Function(lx As Double)
														 setP(Math.Exp(lx))
														 Dim s As Double
														 For j As Integer = 0 To n - 1
															 Dim d As Double = calc(j) - ve(j)
															 s += d * d
														 Next
														 Return s
													 End Function
				' golden-section search on ln(parameter), in the step of a scan over [-5, 5] with the least sum
				' (the sum may be flat where a phase vanishes)
				Dim best As Double = -5
				For lx As Double = -5 To 5 Step 0.25
					If sse(lx) < sse(best) Then best = lx
				Next
				Dim lnP As Double = GoldenMin(sse, best - 0.25, best + 0.25)
				setP(Math.Exp(lnP))
				param &= " = " & Num(Math.Exp(lnP), 6)
			End If
		End If
		Dim after(n - 1) As Double
		For j As Integer = 0 To n - 1 : after(j) = calc(j) : Next
		Dim isobar As Boolean = ps.All(Function(x) Math.Abs(x - ps(0)) < 0.000001 * ps(0))
		' rows: N, T cols 8-26, P cols 29-49 (29-47 for volume and viscosity), value from col 52 (50); wax: T 7-24, P 25-43, wax % from 45
		Dim pw As Integer = If(kind = "VOLUME" OrElse kind = "VISCOSITY", 19, 21)
		Dim row As Func(Of Integer, Double, String) = Function(j As Integer, v As Double) If(kind = "WAXPC", Space(6) & Num(lists("T")(j)).PadLeft(18) & Num(lists("P")(j)).PadLeft(19) & " " & Num(100 * v, 8),
			(j + 1).ToString().PadLeft(6) & " " & Num(lists("T")(j)).PadLeft(19) & "  " & Num(lists("P")(j)).PadLeft(pw) & "  " & Num(v, 8))
		Dim sb As New System.Text.StringBuilder
		sb.Append("PHASE: " & UCase(phase) & vbCrLf)
		If soln <> "" Then sb.Append("SOLUTION: " & UCase(soln) & vbCrLf)
		If basis <> "" Then sb.Append("BASIS: " & basis & vbCrLf)
		If kind = "WAXPC" Then sb.Append("RELATIVE TO: " & UCase(phase) & vbCrLf)
		sb.Append("TYPE OF PLOT: " & If(isobar, "ISOBAR", "ISOTHERM") & vbCrLf)
		sb.Append("EXPERIMENTAL VALUES: " & n & vbCrLf)
		' the line before the experimental rows: the wax basis for the wax form, the volume unit for the density/volume form
		If kind = "WAXPC" Then
			sb.Append("WAX/" & If(basis.StartsWith("MOLE"), "MOLE%", "MASS%") & vbCrLf)
		Else
			sb.Append("     N  T (" & InU("TEMPERATURE") & ")".PadRight(12) & "P (" & InU("PRESSURE") & ")" &
				If(kind = "VOLUME", "  Volume(exp)/" & If(unit <> "" AndAlso FindUnit("DENSITY", unit) IsNot Nothing, unit, InU("DENSITY")), "") & vbCrLf)
		End If
		For j As Integer = 0 To n - 1 : sb.Append(row(j, ve(j)) & vbCrLf) : Next
		sb.Append("CALCULATED VALUES: " & n & vbCrLf)
		sb.Append("     N  T (" & InU("TEMPERATURE") & ")".PadRight(12) & "P (" & InU("PRESSURE") & ")" & vbCrLf)
		For j As Integer = 0 To n - 1 : sb.Append(row(j, after(j)) & vbCrLf) : Next
		Listings(key) = sb.ToString()
		Stored(key) = stmt
		reply.Append("Stand-in engine: match table " & LCase(kind) & " by one parameter fitted by least squares: " & If(info, "(data stored, no fit)", param) & vbCrLf)
		reply.Append(sb.ToString())
		Return 0
	End Function

	''' <summary>match table dewpoint|bubblepoint [info] temperatures …;pressures …;[gor v unit;]: the Wilson K-value
	''' multiplier fitted by least squares in ln P (and ln GOR at standard conditions), golden section on its logarithm.
	''' Listing: experimental rows T cols 7-22, P 24-39; calculated saturation curve rows T cols 13-31, P 33-51 (cols 4-10 would
	''' flag a critical point C, which the ideal-solution curve has not).</summary>
	Private Function MatchSatTable(key As String, all As List(Of String), info As Boolean, stmt As String, reply As System.Text.StringBuilder) As Integer
		Dim dew As Boolean = key.EndsWith("DEWPOINT")
		Dim tl As New List(Of Double), pl As New List(Of Double)
		Dim gor As Double = Double.NaN, gorUnit As String = "scf/stb", cur As String = ""
		For i As Integer = 3 To all.Count - 1
			Dim w As String = UCase(all(i)), v As Double = ParseNumber(all(i))
			If w = "INFO" Then
			ElseIf w.StartsWith("TEMPERATURE") OrElse w.StartsWith("PRESSURE") OrElse w = "GOR" Then
				cur = w.Substring(0, 1)
			ElseIf Double.IsNaN(v) Then
				If cur = "G" Then gorUnit = all(i)
			ElseIf cur = "T" Then
				tl.Add(v)
			ElseIf cur = "P" Then
				pl.Add(v)
			ElseIf cur = "G" Then
				gor = v
			End If
		Next
		If dew Then gor = Double.NaN
		Dim n As Integer = Math.Min(tl.Count, pl.Count)
		If n = 0 AndAlso Double.IsNaN(gor) Then Throw Fail(271, "match table " & LCase(key.Substring(12)) & ": no complete experimental points (temperatures and pressures)")
		Dim gorSI As Double = gor * If(UCase(gorUnit).Contains("SCF"), 0.178107607, 1) ' m3 gas / m3 oil
		Dim ts(n - 1), ps(n - 1) As Double
		For j As Integer = 0 To n - 1
			ts(j) = ToSI("TEMPERATURE", tl(j), InU("TEMPERATURE"))
			ps(j) = ToSI("PRESSURE", pl(j), InU("PRESSURE"))
		Next
		Dim m As CalcMix = GetMix()
		Const TSTD As Double = 288.71
		' GOR: ideal gas volume over liquid volume after a flash to standard conditions
		Dim gorCalc As Func(Of Double) = Function()
											 Dim r As VLEResult = Flash(m, TSTD, P0)
											 If r.Beta >= 1 Then Return Double.NaN
											 Return r.Beta * RGAS * TSTD / P0 / ((1 - r.Beta) * VPhase(m, r.X, TSTD, P0, False))
										 End Function
		Dim sse As Func(Of Double) = Function()
										 Dim s As Double
										 For j As Integer = 0 To n - 1
											 If ps(j) > 0 Then s += Math.Log(If(dew, PDewPt(m, ts(j)), PBubble(m, ts(j))) / ps(j)) ^ 2
										 Next
										 If Not Double.IsNaN(gor) AndAlso gorSI > 0 Then
											 Dim g As Double = gorCalc()
											 s += If(Double.IsNaN(g) OrElse g <= 0, 100, Math.Log(g / gorSI) ^ 2)
										 End If
										 Return s
									 End Function
		Dim before As Double = sse()
		If Not info Then
			Dim fit As Func(Of Double, Double) = Function(lx As Double)
													 KMult = Math.Exp(lx)
													 Return sse()
												 End Function
			' golden-section search on ln(multiplier) in [-20, 20]
			KMult = Math.Exp(GoldenMin(fit, -20, 20))
		End If
		' calculated curve: 21 points over the experimental temperatures and a quarter of their span beyond, and the experimental temperatures
		Dim tmin As Double = If(n > 0, ts.Min(), 273.15), tmax As Double = If(n > 0, ts.Max(), 473.15)
		Dim span As Double = Math.Max(tmax - tmin, 20)
		Dim t0c As Double = Math.Max(tmin - span / 4, 1), dt As Double = (tmax + span / 4 - t0c) / 20
		Dim tc As New List(Of Double)(ts)
		For j As Integer = 0 To 20
			Dim tj As Double = t0c + j * dt
			If Not tc.Exists(Function(x) Math.Abs(x - tj) < 0.000001) Then tc.Add(tj)
		Next
		tc.Sort()
		Dim sb As New System.Text.StringBuilder
		sb.Append("EXPERIMENTAL VALUES: " & n & vbCrLf)
		For j As Integer = 0 To n - 1
			sb.Append((j + 1).ToString().PadLeft(5) & " " & Num(tl(j)).PadLeft(16) & " " & Num(pl(j)).PadLeft(16) & vbCrLf)
		Next
		If Not Double.IsNaN(gor) Then sb.Append("GOR: " & Num(gor) & " " & gorUnit & vbCrLf)
		sb.Append("CALCULATED VALUES: " & tc.Count & vbCrLf)
		For k As Integer = 0 To tc.Count - 1
			Dim t As Double = tc(k)
			sb.Append((k + 1).ToString().PadLeft(6) & "      " & InOut("TEMPERATURE", t).PadLeft(19) & " " & InOut("PRESSURE", If(dew, PDewPt(m, t), PBubble(m, t))).PadLeft(19) & vbCrLf)
		Next
		If Not Double.IsNaN(gor) Then
			Dim g As Double = gorCalc() / If(UCase(gorUnit).Contains("SCF"), 0.178107607, 1)
			sb.Append("GOR CALCULATED AT 288.71 K, 1 atm = " & Num(g) & " " & gorUnit & vbCrLf)
		End If
		Listings(key) = sb.ToString()
		Stored(key) = stmt
		reply.Append("Stand-in engine: match table " & LCase(key.Substring(12)) & " by one parameter fitted by least squares in ln P" & If(Double.IsNaN(gor), "", " and ln GOR") & ": " &
			If(info, "(data stored, no fit)", "Wilson K-value multiplier = " & Num(KMult, 6) & ", sum of squares " & Num(before, 6) & " before, " & Num(sse(), 6) & " after") & vbCrLf)
		reply.Append(sb.ToString())
		Return 0
	End Function

	' ---- inhibitor ---------------------------------------------------------------------------
	Private Function WaterIndex() As Integer
		For i As Integer = 0 To Components.Count - 1
			If NormalCAS(Components(i).CAS) = "007732-18-5" Then Return i
		Next
		Return -1
	End Function

	Private Function RunInhibitor(tokens As List(Of String), reply As System.Text.StringBuilder) As Integer
		If tokens.Count > 1 AndAlso UCase(tokens(1)) = "ERASE" Then
			Stored.Remove("INHIBITOR") : Listings.Remove("INHIBITOR")
			Return 0
		End If
		If tokens.Count < 4 Then Throw Fail(280, "Expected: inhibitor mass|mole|volume ""name"" fraction ...")
		Dim iw As Integer = WaterIndex()
		If iw < 0 OrElse Double.IsNaN(Components(iw).Amount) OrElse Components(iw).Amount <= 0 Then Throw Fail(398, "No water is present in the mixture")
		Dim basis As String = UCase(tokens(1))
		If basis.StartsWith("MAS") Then basis = "MASS" Else If basis.StartsWith("VOL") Then basis = "VOLUME" Else basis = "MOLE"
		Dim w As EngineComponent = Components(iw)
		Dim nw As Double = w.Amount
		Dim names As New List(Of EngineComponent), fr As New List(Of Double)
		For i As Integer = 2 To tokens.Count - 2 Step 2
			Dim c As EngineComponent = FindComponent(tokens(i))
			If c Is Nothing Then Throw Fail(210, "Inhibitor " & tokens(i) & " is not a component of the mixture")
			Dim f As Double = ParseNumber(tokens(i + 1))
			If Double.IsNaN(f) OrElse f < 0 OrElse f >= 1 Then Throw Fail(13611, "Invalid inhibitor fraction " & tokens(i + 1) & " (must be in 0 to 1)")
			names.Add(c) : fr.Add(f)
		Next
		Dim fsum As Double = fr.Sum()
		If fsum >= 1 Then Throw Fail(13612, "The inhibitor fractions add up to 1 or more")
		Dim amountUnit = FindUnit("AMOUNTS", InU("AMOUNTS"))
		Dim massUnit As Boolean = amountUnit IsNot Nothing AndAlso amountUnit.Kind = "m"
		Dim sb As New System.Text.StringBuilder
		For k As Integer = 0 To names.Count - 1
			Dim c As EngineComponent = names(k)
			Dim ratio As Double = fr(k) / (1 - fsum)
			Dim n As Double
			Select Case basis
				Case "MASS" : n = ratio * nw * w.MW / c.MW
				Case "VOLUME" : n = ratio * nw * VLiq(w) / VLiq(c)
				Case Else : n = ratio * nw
			End Select
			c.Amount = n
			sb.Append(c.Name & vbCrLf)
			If massUnit Then
				sb.Append("MASS OF INHIBITOR ADDED PER UNIT MASS OF WATER = " & Num(n * c.MW / (nw * w.MW), 8) & vbCrLf)
			Else
				sb.Append("MOLES OF INHIBITOR ADDED PER MOLE OF WATER = " & Num(n / nw, 8) & vbCrLf)
			End If
			sb.Append("AMOUNT OF INHIBITOR ADDED = " & Num(FromSI("AMOUNTS", n, InU("AMOUNTS"), c.MW), 8) & " " & InU("AMOUNTS") & vbCrLf)
		Next
		sb.Append("AMOUNT OF WATER PRESENT = " & Num(FromSI("AMOUNTS", nw, InU("AMOUNTS"), w.MW), 8) & " " & InU("AMOUNTS") & vbCrLf)
		reply.Append(sb.ToString())
		reply.Append("Stand-in engine: inhibitor amounts from the " & LCase(basis) & " fractions in the (water + inhibitor) phase: n = f/(1 - sum f) x water amount" & vbCrLf)
		Stored("INHIBITOR") = JoinTokens(tokens) & ";"
		Dim li As New System.Text.StringBuilder
		' the data on the basis line, as GetSaltsIonsInhibtAnalysis reads them back
		li.Append("INHIBITOR INFO" & vbCrLf & basis & "FRACTIONS")
		For k As Integer = 0 To names.Count - 1 : li.Append(" """ & names(k).Name & """ " & Num(fr(k))) : Next
		li.Append(vbCrLf)
		Listings("INHIBITOR") = li.ToString()
		Return 0
	End Function

	' ---- salinity ------------------------------------------------------------------------------
	' One method for every input: the data become the moles of each ion and the dissolved mass per
	' kg of water. Ion concentrations and TDS are mg per litre of solution (SPGRAVITY = the
	' solution's SG, 1 when not given); salt mass and mole fractions are of the solution; a salt
	' splits into the databank ions its formula is made of (Na2SO4 = 2 Na+ + SO4--); TDS counts as
	' NaCl. SALTCOMP adds the dissolved mass as the salt component. ELECNACL and ELECTROLYTE add
	' ions on charge balance: ions the model or the fluid lacks count as Na+ or Cl- (ELECTROLYTE:
	' divalent cations as Ca++) of the same charge, the anions are scaled to the cations' charge,
	' and the salts are each cation's charge shared over the anions in proportion to theirs.
	Private Function RunSalinity(tokens As List(Of String), reply As System.Text.StringBuilder) As Integer
		If tokens.Count > 1 AndAlso UCase(tokens(1)) = "ERASE" Then
			Stored.Remove("SALINITY") : Listings.Remove("SALINITY")
			Return 0
		End If
		If tokens.Count < 3 Then Throw Fail(290, "Expected: salinity saltcomp|elecnacl|electrolyte data")
		Dim model As String = UCase(tokens(1)), sel As String = UCase(tokens(2))
		If Array.IndexOf({"SALTCOMP", "ELECNACL", "ELECTROLYTE"}, model) < 0 Then Throw Fail(290, "Unknown salinity model " & tokens(1))
		If Array.IndexOf({"IONCONCENTRATIONS", "TDS", "SALTMOLALITIES", "SALTMOLEFRACTIONS", "SALTMASSFRACTIONS"}, sel) < 0 Then Throw Fail(290, "Unknown salinity data " & tokens(2))
		Dim iw As Integer = WaterIndex()
		If iw < 0 OrElse Double.IsNaN(Components(iw).Amount) OrElse Components(iw).Amount <= 0 Then Throw Fail(398, "No water is present in the mixture")
		Dim w As EngineComponent = Components(iw)
		Dim kgw As Double = w.Amount * w.MW / 1000
		' name value pairs after the selector (TDS is itself the first name)
		Dim names As New List(Of String), vals As New List(Of Double)
		Dim sg As Double = Double.NaN
		For i As Integer = If(sel = "TDS", 2, 3) To tokens.Count - 1 Step 2
			Dim v As Double = If(i + 1 < tokens.Count, ParseNumber(tokens(i + 1)), Double.NaN)
			If Double.IsNaN(v) OrElse v < 0 Then Throw Fail(13611, "Invalid value " & If(i + 1 < tokens.Count, tokens(i + 1), "(none)") & " for " & tokens(i))
			If UCase(tokens(i)) = "SPGRAVITY" Then
				If v > 0 Then sg = v
			Else
				names.Add(tokens(i)) : vals.Add(v)
			End If
		Next
		If names.Count = 0 Then Throw Fail(13612, "No salinity values given")
		Dim rho As Double = If(Double.IsNaN(sg), 1, sg)
		' the dissolved fraction of the solution: mass (mg/l, mass fractions) or moles (mole fractions)
		Dim sum As Double = If(sel = "SALTMOLALITIES", 0, vals.Sum())
		If sel = "IONCONCENTRATIONS" OrElse sel = "TDS" Then sum = sum / 1000000.0 / rho
		If sum >= 1 Then Throw Fail(13612, "The dissolved salts make up all of the solution")
		' moles of each databank ion and kg dissolved, per kg of water
		Dim ions As New Dictionary(Of EngineComponent, Double)
		Dim kgs As Double = 0
		For k As Integer = 0 To names.Count - 1
			Dim parts As List(Of KeyValuePair(Of EngineComponent, Integer))
			If sel = "IONCONCENTRATIONS" Then
				Dim ion As EngineComponent = DbIon(names(k))
				If ion Is Nothing Then Throw Fail(13611, "Unknown ion " & names(k))
				parts = New List(Of KeyValuePair(Of EngineComponent, Integer)) From {New KeyValuePair(Of EngineComponent, Integer)(ion, 1)}
			Else
				parts = SaltIons(If(sel = "TDS", "NaCl", names(k)))
				If parts Is Nothing Then Throw Fail(13611, "Unknown salt " & names(k))
			End If
			Dim mw As Double = parts.Sum(Function(x) x.Value * x.Key.MW)
			Dim mol As Double ' of the ion or salt, per kg of water
			Select Case sel
				Case "IONCONCENTRATIONS", "TDS" : mol = vals(k) / 1000000.0 / rho / (1 - sum) * 1000 / mw
				Case "SALTMASSFRACTIONS" : mol = vals(k) / (1 - sum) * 1000 / mw
				Case "SALTMOLEFRACTIONS" : mol = vals(k) / (1 - sum) * 1000 / w.MW
				Case Else : mol = vals(k)
			End Select
			kgs += mol * mw / 1000
			For Each x As KeyValuePair(Of EngineComponent, Integer) In parts
				ions(x.Key) = If(ions.ContainsKey(x.Key), ions(x.Key), 0) + x.Value * mol
			Next
		Next
		' the salts added: name, mol in the mixture, g/mol
		Dim salts As New List(Of Tuple(Of String, Double, Double))
		Dim method As String
		If model = "SALTCOMP" Then
			Dim salt As EngineComponent = Components.Find(Function(c) EngineCommands.TypeNumber(c) = 16)
			If salt Is Nothing Then Throw Fail(495, "No salt component present in the mixture")
			salt.Amount = kgs * kgw * 1000 / salt.MW
			salts.Add(Tuple.Create("SALT COMPONENT", salt.Amount, salt.MW))
			method = "the dissolved mass added as " & salt.Name
		Else
			Dim kinds As String() = If(model = "ELECTROLYTE", {"Na", "K", "Ca", "Cl", "Br"}, {"Na", "Cl"})
			Dim fluid As New Dictionary(Of String, EngineComponent)
			For Each k As String In kinds
				Dim c As EngineComponent = Components.Find(Function(x) x.TypeCode = "IO" AndAlso String.Equals(x.Formula.TrimEnd("+"c, "-"c), k, StringComparison.OrdinalIgnoreCase))
				If c IsNot Nothing Then fluid(k) = c
			Next
			If Not fluid.ContainsKey("Na") OrElse Not fluid.ContainsKey("Cl") Then Throw Fail(495, "No salt component present in the mixture (the ions Na+ and Cl- are needed)")
			' charge equivalents per kg of water on the ions of the model that the fluid has
			Dim eq As New Dictionary(Of String, Double)
			For Each k As String In fluid.Keys : eq(k) = 0 : Next
			For Each kv As KeyValuePair(Of EngineComponent, Double) In ions
				Dim z As Integer = Charge(kv.Key)
				Dim k As String = If(z = 2, "Ca", kv.Key.Formula.TrimEnd("+"c, "-"c))
				If Not eq.ContainsKey(k) Then k = If(z > 0, "Na", "Cl")
				eq(k) += Math.Abs(z) * kv.Value
			Next
			Dim anions As String() = {"Cl", "Br"}
			Dim ePlus As Double = eq.Where(Function(x) Not anions.Contains(x.Key)).Sum(Function(x) x.Value)
			Dim eMinus As Double = eq.Where(Function(x) anions.Contains(x.Key)).Sum(Function(x) x.Value)
			If ePlus = 0 Then eq("Na") = eMinus : ePlus = eMinus
			If eMinus = 0 Then eq("Cl") = ePlus : eMinus = ePlus
			For Each a As String In anions
				For Each c As String In {"Na", "K", "Ca"}
					If Not eq.ContainsKey(a) OrElse Not eq.ContainsKey(c) Then Continue For
					Dim nm As String = c & a & If(c = "Ca", "2", "")
					Dim mol As Double = If(eMinus > 0, eq(c) * eq(a) / eMinus, 0) / If(c = "Ca", 2, 1) * kgw
					salts.Add(Tuple.Create(nm, mol, SaltIons(nm).Sum(Function(x) x.Value * x.Key.MW)))
				Next
			Next
			For Each kv As KeyValuePair(Of String, EngineComponent) In fluid
				kv.Value.Amount = If(anions.Contains(kv.Key), If(eMinus > 0, eq(kv.Key) * ePlus / eMinus, 0), eq(kv.Key) / If(kv.Key = "Ca", 2, 1)) * kgw
			Next
			method = "ions on charge balance (other ions as Na+/Cl-" & If(model = "ELECTROLYTE", ", divalent cations as Ca++", "") & " of equal charge, anions scaled to the cations' charge), salts paired in proportion to charge"
		End If
		' the report in the layout frmSalinityOutput reads (upper-case labels, "=" where it looks)
		Dim amountUnit = FindUnit("AMOUNTS", InU("AMOUNTS"))
		Dim massUnit As Boolean = amountUnit IsNot Nothing AndAlso amountUnit.Kind = "m"
		Dim kgAdded As Double = 0
		For Each s As Tuple(Of String, Double, Double) In salts
			Dim nm As String = UCase(s.Item1)
			' several salts: the names are padded to five characters before the " ="
			Dim pad As String = If(model = "SALTCOMP", " =", Space(Math.Max(0, 5 - nm.Length)) & " =")
			kgAdded += s.Item2 * s.Item3 / 1000
			If massUnit Then
				reply.Append("MASS OF " & nm & " ADDED PER UNIT MASS OF WATER" & pad & " " & Num(s.Item2 * s.Item3 / (w.Amount * w.MW)) & vbCrLf)
			Else
				reply.Append("MOLES OF " & nm & " ADDED PER MOLE OF WATER" & pad & " " & Num(s.Item2 / w.Amount) & vbCrLf)
			End If
			reply.Append("AMOUNT OF " & nm & " ADDED" & pad & " " & Num(FromSI("AMOUNTS", s.Item2, InU("AMOUNTS"), s.Item3)) & " " & InU("AMOUNTS") & vbCrLf)
		Next
		reply.Append("AMOUNT OF WATER PRESENT = " & Num(FromSI("AMOUNTS", w.Amount, InU("AMOUNTS"), w.MW)) & " " & InU("AMOUNTS") & vbCrLf)
		reply.Append("TOTAL DISSOLVED SOLIDS = " & Num(1000000.0 * kgAdded / (kgw + kgAdded)) & " mg/kg of solution" & vbCrLf)
		reply.Append("Stand-in engine: salinity from " & LCase(sel) & " as moles of ions and dissolved mass per kg of water, " & method & vbCrLf)
		Stored("SALINITY") = JoinTokens(tokens) & ";"
		' the listing GetSaltsIonsInhibtAnalysis reads back: the data on the selector's line, names quoted
		Dim li As New System.Text.StringBuilder("SALINITY INFO" & vbCrLf & model & vbCrLf & If(sel = "TDS", "", sel & " "))
		For k As Integer = 0 To names.Count - 1 : li.Append(If(k > 0, " ", "") & """" & If(sel = "TDS", "TDS", names(k)) & """ " & Num(vals(k))) : Next
		If Not Double.IsNaN(sg) Then li.Append(" ""SPGRAVITY"" " & Num(sg))
		Listings("SALINITY") = li.Append(vbCrLf).ToString()
		Return 0
	End Function

	''' <summary>A databank ion by its formula without the charge signs (Na for Na+); Nothing if none.</summary>
	Private Function DbIon(name As String) As EngineComponent
		For Each c As EngineComponent In Databank()
			If c.TypeCode = "IO" AndAlso String.Equals(c.Formula.TrimEnd("+"c, "-"c), Trim(name), StringComparison.OrdinalIgnoreCase) Then Return c
		Next
		Return Nothing
	End Function

	Private Function Charge(ion As EngineComponent) As Integer
		Return ion.Formula.Count(Function(ch) ch = "+"c) - ion.Formula.Count(Function(ch) ch = "-"c)
	End Function

	''' <summary>The databank ions of a salt written as its formula (CaCl2, Na2SO4, NaHCO3), each with
	''' its count; Nothing if the name is not a cation followed by an anion.</summary>
	Private Function SaltIons(salt As String) As List(Of KeyValuePair(Of EngineComponent, Integer))
		Dim s As String = Trim(salt)
		For k As Integer = s.Length - 1 To 1 Step -1
			Dim cat As EngineComponent = DbIon(s.Substring(0, k))
			If cat Is Nothing OrElse Charge(cat) <= 0 Then Continue For
			Dim rest As String = s.Substring(k)
			Dim d As Integer = 0
			While d < rest.Length AndAlso Char.IsDigit(rest(d)) : d += 1 : End While
			Dim nCat As Integer = If(d > 0, CInt(rest.Substring(0, d)), 1)
			rest = rest.Substring(d)
			Dim e As Integer = rest.Length
			Dim an As EngineComponent = DbIon(rest)
			If an Is Nothing Then
				While e > 0 AndAlso Char.IsDigit(rest(e - 1)) : e -= 1 : End While
				If e > 0 AndAlso e < rest.Length Then an = DbIon(rest.Substring(0, e))
			End If
			If an Is Nothing OrElse Charge(an) >= 0 Then Continue For
			Dim nAn As Integer = If(e < rest.Length, CInt(rest.Substring(e)), 1)
			Return New List(Of KeyValuePair(Of EngineComponent, Integer)) From {New KeyValuePair(Of EngineComponent, Integer)(cat, nCat), New KeyValuePair(Of EngineComponent, Integer)(an, nAn)}
		Next
		Return Nothing
	End Function

	' ---- blend helper: components of another problem file --------------------------------------
	''' <summary>Loads the file with the part-1 loader (MFFILE's routine) and restores the whole current state afterwards.</summary>
	Private Function ReadProblemComponents(path As String) As List(Of EngineComponent)
		' snapshot
		Dim sComps As New List(Of EngineComponent)(Components)
		Dim sModels As New List(Of EngineModel)(Models), sPDs As New List(Of EnginePD)(PDs)
		Dim sBips As New List(Of EngineBipSet)(BipSets), sSts As New List(Of EngineStreamType)(StreamTypes)
		Dim sIn As New Dictionary(Of String, String)(InUnits), sOut As New Dictionary(Of String, String)(OutUnits)
		Dim sTitle As String = Title, sAct As String = ActiveStreamType
		Dim sT As Double = EngineState.T, sP As Double = EngineState.P, sD As Double = Density, sH As Double = Enthalpy, sS As Double = Entropy, sU As Double = InternalEnergy, sV As Double = Volume
		Dim sPure As String = PureData, sCPure As String = CPureData, sBipD As String = BipData, sBipA As String = BipDataArgs
		Dim sPhys As String = PhysProps, sStart As Boolean = StartValues, sUse As Boolean = UseAmounts, sDH As String = DatumEnthalpy, sDS As String = DatumEntropy
		Dim sReply As String = LastReply, sMsg As String = LastMessage
		' my own state
		Dim cStored As New Dictionary(Of String, String)(Stored), cList As New Dictionary(Of String, String)(Listings), cTol As New Dictionary(Of Integer, Double)(TolAmounts)
		Dim cFix As Object() = {FixedPD, FixedFrac, FixedBasis, FixedSoln, FixedNucleation, EnvMaxPoints, EnvTmax, EnvTmin, EnvPmax, EnvPmin, EnvSet, KMult, VolMult, ViscMult, WaxMult, AsphMult, WaxAtStmt}
		Dim result As New List(Of EngineComponent)
		Dim code As Integer
		Try
			code = EngineCommands.LoadProblem(path)
			For Each c As EngineComponent In Components : result.Add(c.Clone()) : Next
		Finally
			Components.Clear() : Components.AddRange(sComps)
			Models.Clear() : Models.AddRange(sModels) : PDs.Clear() : PDs.AddRange(sPDs)
			BipSets.Clear() : BipSets.AddRange(sBips) : StreamTypes.Clear() : StreamTypes.AddRange(sSts)
			InUnits.Clear() : For Each kv As KeyValuePair(Of String, String) In sIn : InUnits(kv.Key) = kv.Value : Next
			OutUnits.Clear() : For Each kv As KeyValuePair(Of String, String) In sOut : OutUnits(kv.Key) = kv.Value : Next
			Title = sTitle : ActiveStreamType = sAct
			EngineState.T = sT : EngineState.P = sP : Density = sD : Enthalpy = sH : Entropy = sS : InternalEnergy = sU : Volume = sV
			PureData = sPure : CPureData = sCPure : BipData = sBipD : BipDataArgs = sBipA
			PhysProps = sPhys : StartValues = sStart : UseAmounts = sUse : DatumEnthalpy = sDH : DatumEntropy = sDS
			LastReply = sReply : LastMessage = sMsg
			Stored.Clear() : For Each kv As KeyValuePair(Of String, String) In cStored : Stored(kv.Key) = kv.Value : Next
			Listings.Clear() : For Each kv As KeyValuePair(Of String, String) In cList : Listings(kv.Key) = kv.Value : Next
			TolAmounts.Clear() : For Each kv As KeyValuePair(Of Integer, Double) In cTol : TolAmounts(kv.Key) = kv.Value : Next
			FixedPD = CStr(cFix(0)) : FixedFrac = CDbl(cFix(1)) : FixedBasis = CStr(cFix(2)) : FixedSoln = CStr(cFix(3)) : FixedNucleation = CBool(cFix(4))
			EnvMaxPoints = CInt(cFix(5)) : EnvTmax = CDbl(cFix(6)) : EnvTmin = CDbl(cFix(7)) : EnvPmax = CDbl(cFix(8)) : EnvPmin = CDbl(cFix(9)) : EnvSet = CBool(cFix(10))
			KMult = CDbl(cFix(11)) : VolMult = CDbl(cFix(12)) : ViscMult = CDbl(cFix(13)) : WaxMult = CDbl(cFix(14)) : AsphMult = CDbl(cFix(15)) : WaxAtStmt = CStr(cFix(16))
		End Try
		If code > 0 Then Throw Fail(385, "Cannot read the problem file " & path)
		Return result
	End Function
End Module
