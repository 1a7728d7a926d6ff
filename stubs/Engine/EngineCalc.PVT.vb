Option Strict Off
Option Explicit On
' Stand-in for the property engine's petroleum-fraction and PVT characterisation commands
' (MFPSE43.dll): petrofracs (Riazi-Daubert Tb, Tc, Pc and Edmister acentric factor from MW and
' SG), PVTANALYSIS (plus fraction split into single-carbon-number pseudo-components with an
' exponential mole distribution, MW = 14n - 4, Soreide SG fitted to the plus SG; n-paraffin parts
' split off the SCN cuts; separator gas recombined at the GOR; distillation cuts as one
' pseudo-component each), BLACKOIL (stock-tank oil and gas, or its analysis, recombined at the GOR),
' delump and blend.

Partial Friend Module EngineCalc

	' ---- petrofracs ------------------------------------------------------------------------
	Private ReadOnly PFTypes As String(,) = {{"NORMAL", "P", "12"}, {"ASPHALTENE", "AS", "5"}, {"RESIN", "R", "4"}, {"NPARAFFIN", "N", "7"},
		{"NNPARAFFIN", "I", "13"}, {"NNPASPHALTENE", "AI", "15"}, {"NNPRESIN", "RI", "14"}}

	Private Function RunPetrofracs(tokens As List(Of String), subs As List(Of List(Of String)), reply As System.Text.StringBuilder) As Integer
		Dim all As New List(Of String)(tokens)
		If subs IsNot Nothing Then
			For Each s As List(Of String) In subs : all.AddRange(s) : Next
		End If
		If all.Count < 3 Then Throw Fail(216, "Expected: petrofracs insert|amend [n] ""name"" type data property value ...")
		Dim mode As String = UCase(all(1))
		Dim i As Integer = 2
		Dim pos As Integer = -1
		Dim c As EngineComponent = Nothing
		If mode = "AMEND" Then
			If Not Double.IsNaN(ParseNumber(all(i))) Then
				Dim idx As Integer = IndexOfComponent(all(i))
				If idx < 0 Then Throw Fail(216, "Component number " & all(i) & " does not exist")
				c = Components(idx) : pos = idx : i += 1
			End If
		ElseIf mode = "INSERT" Then
			If i < all.Count AndAlso Not Double.IsNaN(ParseNumber(all(i))) Then pos = CInt(ParseNumber(all(i))) - 1 : i += 1
		Else
			Throw Fail(216, "Expected insert or amend after petrofracs")
		End If
		Dim name As String = UCase(all(i)) : i += 1
		If c Is Nothing Then
			Dim ex As Integer = IndexOfComponent(name)
			If mode = "INSERT" AndAlso ex >= 0 Then Throw Fail(475, "Component " & name & " has already been entered")
			If ex >= 0 Then c = Components(ex) : pos = ex
		End If
		If c Is Nothing Then c = New EngineComponent With {.TypeCode = "P", .DbType = 12}
		c.Name = name
		While i < all.Count
			Dim w As String = UCase(all(i))
			If w = "DATA" Then i += 1 : Continue While
			Dim isType As Boolean = False
			For k As Integer = 0 To PFTypes.GetLength(0) - 1
				If w = PFTypes(k, 0) Then c.TypeCode = PFTypes(k, 1) : c.DbType = CInt(PFTypes(k, 2)) : isType = True
			Next
			If isType Then i += 1 : Continue While
			If i + 1 >= all.Count Then Exit While
			Dim v As String = all(i + 1)
			SetFractionProp(c, w, v)
			i += 2
		End While
		' derived values are recomputed from MW and SG unless entered
		If Double.IsNaN(c.MW) Then Throw Fail(216, "Petroleum fraction " & name & ": the molecular weight (MW) must be given")
		c.Tb = PFValue(c, "TBOIL", "TEMPERATURE") : c.Tc = PFValue(c, "TCRIT", "TEMPERATURE") : c.Pc = PFValue(c, "PCRIT", "PRESSURE")
		c.Omega = PFValue(c, "ACENTRICFACTOR", "")
		If Not c.Data.ContainsKey("SG") Then c.SG = Double.NaN
		CompleteFraction(c)
		If c.Tc <= 0 OrElse c.Pc <= 0 OrElse Double.IsNaN(c.Tc) Then Throw Fail(216, "Petroleum fraction " & name & ": invalid properties")
		If Not Components.Contains(c) Then
			If pos < 0 OrElse pos > Components.Count Then Components.Add(c) Else Components.Insert(pos, c)
		End If
		c.Definition = FractionDefinition(c)
		reply.Append("Stand-in engine: petroleum fraction " & c.Name & " from MW and SG: Tb, Tc, Pc by Riazi-Daubert, acentric factor by Edmister" & vbCrLf)
		reply.Append("  " & FractionData(c) & vbCrLf)
		Return 0
	End Function

	''' <summary>A petroleum fraction's characterisation data (petrofracs reply, show chardata).</summary>
	Private Function FractionData(c As EngineComponent) As String
		Return "MW " & Num(c.MW, 6) & "  SG " & Num(c.SG, 5) & "  Tb " & Num(c.Tb, 6) & " K  Tc " & Num(c.Tc, 6) & " K  Pc " & Num(c.Pc, 6) & " Pa  w " & Num(c.Omega, 4)
	End Function

	Private Sub SetFractionProp(c As EngineComponent, w As String, v As String)
		If v = "*" Then
			c.Data.Remove(w)
		Else
			If Double.IsNaN(ParseNumber(v)) AndAlso Not v.Contains("&") Then Throw Fail(216, "Invalid value " & v & " for " & w)
			c.Data(w) = v
		End If
		Select Case w
			Case "MW" : c.MW = If(v = "*", Double.NaN, ParseNumber(v))
			Case "SG" : c.SG = If(v = "*", Double.NaN, ParseNumber(v))
		End Select
	End Sub

	''' <summary>An entered property in SI (temperature/pressure in the input unit, or value&amp;unit); NaN if not entered.</summary>
	Private Function PFValue(c As EngineComponent, key As String, prop As String) As Double
		If Not c.Data.ContainsKey(key) Then Return Double.NaN
		If prop = "" Then Return ParseNumber(c.Data(key))
		Return InSI(prop, c.Data(key))
	End Function

	''' <summary>The re-executable definition (values of T and P with their unit, so the unit settings do not matter).</summary>
	Private Function FractionDefinition(c As EngineComponent) As String
		Dim ty As String = "Normal"
		For k As Integer = 0 To PFTypes.GetLength(0) - 1
			If c.TypeCode = PFTypes(k, 1) Then ty = PFTypes(k, 0).Substring(0, 1) & PFTypes(k, 0).Substring(1).ToLower()
		Next
		Dim s As String = "petrofracs insert """ & c.Name & """ " & ty & " data"
		For Each kv As KeyValuePair(Of String, String) In c.Data
			Dim v As String = kv.Value
			If Not v.Contains("&") Then
				If kv.Key = "TBOIL" OrElse kv.Key = "TCRIT" OrElse kv.Key = "TMELT" Then v = Num(InSI("TEMPERATURE", v)) & "&K"
				If kv.Key = "PCRIT" Then v = Num(InSI("PRESSURE", v)) & "&Pa"
			End If
			s &= " " & kv.Key & " " & v
		Next
		Return s & " ;;"
	End Function

	''' <summary>A pseudo-component for single carbon number n (or a lumped tail with molar mass mw).</summary>
	Private Function MakePseudo(name As String, mw As Double, sg As Double, Optional typeCode As String = "P", Optional dbType As Integer = 12) As EngineComponent
		Dim c As New EngineComponent With {.Name = UCase(name), .TypeCode = typeCode, .DbType = dbType, .MW = mw, .SG = sg}
		c.Data("MW") = Num(mw, 8) : c.Data("SG") = Num(sg, 6)
		CompleteFraction(c)
		c.Definition = FractionDefinition(c)
		Return c
	End Function

	' ---- PVT characterisation ---------------------------------------------------------------
	Private Function ScnOf(name As String) As Integer
		Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(UCase(name), "^C(\d+)\+?$")
		If Not m.Success Then Return -1
		Return CInt(m.Groups(1).Value)
	End Function

	Private Function PVTMethod() As String
		Return "Stand-in engine: plus fraction split into SCN pseudo-components, z(n) ~ q^n with MW(n) = 14n - 4 (q fitted to the plus MW), SG(n) by Soreide with the factor fitted to the plus SG; Tb, Tc, Pc, w by Riazi-Daubert/Edmister"
	End Function

	Private Function RunPVTAnalysis(tokens As List(Of String), subs As List(Of List(Of String)), reply As System.Text.StringBuilder) As Integer
		Dim kw As Dictionary(Of String, List(Of String)) = InputKeywords(tokens, subs)
		If Not kw.ContainsKey("COMPONENTS") OrElse kw("COMPONENTS").Count = 0 Then Throw Fail(601, "PVTANALYSIS: no components given")
		' expand "A" ... "C7" & "C20" ranges ("C10" & "C10" is C10 alone)
		Dim names As New List(Of String)
		Dim cl As List(Of String) = kw("COMPONENTS")
		For i As Integer = 0 To cl.Count - 1
			If cl(i) = "&" AndAlso i + 1 < cl.Count AndAlso names.Count > 0 Then
				Dim a As Integer = ScnOf(names(names.Count - 1)), b As Integer = ScnOf(cl(i + 1))
				If a > 0 AndAlso b > a Then
					For n As Integer = a + 1 To b - 1 : names.Add("C" & n) : Next
				End If
			ElseIf cl(i) <> "&" AndAlso Not (i > 0 AndAlso cl(i - 1) = "&" AndAlso UCase(cl(i)) = names.LastOrDefault()) Then
				names.Add(UCase(cl(i)))
			End If
		Next
		' the n-paraffin input sends the total fluid amounts as TOTAMOUNTS
		If Not kw.ContainsKey("AMOUNTS") AndAlso kw.ContainsKey("TOTAMOUNTS") Then kw("AMOUNTS") = kw("TOTAMOUNTS")
		Dim listing As String = PVTListing(kw, names)
		If UCase(tokens.ElementAtOrDefault(1)) = "INPUT" Then Return KeepInput(listing, tokens, subs)
		If names.TrueForAll(Function(x) x = "*") Then
			RunDistillation(kw, reply)
			Return KeepInput(listing, tokens, subs)
		End If
		Dim amts As List(Of String) = If(kw.ContainsKey("AMOUNTS"), kw("AMOUNTS"), New List(Of String))
		If amts.Count < names.Count Then Throw Fail(602, "PVTANALYSIS: " & names.Count & " components but " & amts.Count & " amounts")
		Dim unit As String = If(kw.ContainsKey("UNITS") AndAlso kw("UNITS").Count > 0, kw("UNITS")(0), InU("AMOUNTS"))
		Dim uu As EngineState.EngineUnit = FindUnit("AMOUNTS", unit)
		If uu Is Nothing Then Throw Fail(603, "PVTANALYSIS: unknown amount unit " & unit)
		Dim massBasis As Boolean = uu.Kind = "m"
		' plus fraction = last component; its MW / SG from "mw fraction v" or derived from "mw fluid v"
		Dim plusName As String = names(names.Count - 1)
		Dim n0 As Integer = ScnOf(plusName)
		If n0 < 6 Then Throw Fail(604, "PVTANALYSIS: the last component must be a carbon-number fraction (C6 or higher), not " & plusName)
		Dim comps As New List(Of EngineComponent)
		Dim a_mol As New List(Of Double), a_raw As New List(Of Double)
		For i As Integer = 0 To names.Count - 2
			Dim nm As String = names(i)
			Dim c As EngineComponent = Nothing
			Dim sc As Integer = ScnOf(nm)
			If sc < 6 OrElse sc < 0 Then c = FindDbComponent(nm)
			If c Is Nothing AndAlso sc >= 6 Then c = MakePseudo(nm, 14 * sc - 4, SoreideSG(14 * sc - 4, 0.29))
			If c Is Nothing Then Throw Fail(210, "Component " & nm & " not found in databank")
			comps.Add(c)
			a_raw.Add(If(amts(i) = "*", 0, ParseNumber(amts(i)))) ' a cut without an amount ("*") holds none
		Next
		Dim aPlus As Double = ParseNumber(amts(names.Count - 1))
		If a_raw.Exists(Function(x) Double.IsNaN(x) OrElse x < 0) OrElse Double.IsNaN(aPlus) OrElse aPlus <= 0 Then Throw Fail(605, "PVTANALYSIS: invalid amounts (the plus fraction amount must be positive)")
		Dim mwPlus As Double = 14 * n0 - 4 + 14 * 2.5
		Dim sgPlus As Double = Double.NaN
		Dim getV As Func(Of String, String, Double) = Function(key As String, basis As String)
														  If Not kw.ContainsKey(key) Then Return Double.NaN
														  Dim l As List(Of String) = kw(key)
														  For j As Integer = 0 To l.Count - 2
															  If UCase(l(j)) = basis Then Return ParseNumber(l(j + 1))
														  Next
														  Return Double.NaN
													  End Function
		Dim known_n As Double, known_m As Double
		For i As Integer = 0 To comps.Count - 1
			Dim mol As Double = If(massBasis, a_raw(i) * uu.Factor / comps(i).MW, a_raw(i) * uu.Factor)
			a_mol.Add(mol) : known_n += mol : known_m += mol * comps(i).MW
		Next
		If Not Double.IsNaN(getV("MW", "FRACTION")) Then
			mwPlus = getV("MW", "FRACTION")
		ElseIf Not Double.IsNaN(getV("MW", "FLUID")) OrElse Not Double.IsNaN(getV("MW", "STO")) Then
			Dim mwF As Double = If(Double.IsNaN(getV("MW", "FLUID")), getV("MW", "STO"), getV("MW", "FLUID"))
			If massBasis Then
				' total mass / total mol = mwF with plus mass known
				Dim mp As Double = aPlus * uu.Factor
				mwPlus = mp / ((known_m + mp) / mwF - known_n)
			Else
				Dim np As Double = aPlus * uu.Factor
				mwPlus = (mwF * (known_n + np) - known_m) / np
			End If
		End If
		If Double.IsNaN(mwPlus) OrElse mwPlus < 14 * n0 - 4 Then Throw Fail(606, "PVTANALYSIS: the plus fraction molecular weight (" & Num(mwPlus, 5) & ") is below that of " & plusName)
		sgPlus = getV("SG", "FRACTION")
		If Double.IsNaN(sgPlus) Then sgPlus = getV("SG", "FLUID")
		If Double.IsNaN(sgPlus) Then sgPlus = getV("SG", "STO")
		If Not Double.IsNaN(sgPlus) AndAlso kw.ContainsKey("APISG") Then sgPlus = 141.5 / (sgPlus + 131.5)
		Dim nPlusMol As Double = If(massBasis, aPlus * uu.Factor / mwPlus, aPlus * uu.Factor)
		' number of pseudo-components for the plus fraction
		Dim npc As Integer = 10
		If kw.ContainsKey("NPLUS") AndAlso kw("NPLUS").Count > 0 AndAlso Not Double.IsNaN(ParseNumber(kw("NPLUS")(0))) Then npc = Math.Max(1, CInt(ParseNumber(kw("NPLUS")(0))))
		Dim d As Double = (mwPlus - (14 * n0 - 4)) / 14
		Dim q As Double = If(d <= 0, 0.01, d / (1 + d))
		Dim scn As New List(Of Integer), zs As New List(Of Double), mws As New List(Of Double)
		For k As Integer = 0 To npc - 1
			Dim last As Boolean = (k = npc - 1)
			Dim z As Double = If(last, nPlusMol * Math.Pow(q, k), nPlusMol * (1 - q) * Math.Pow(q, k))
			Dim mw As Double = If(last, 14 * (n0 + k) - 4 + 14 * q / (1 - q), 14 * (n0 + k) - 4)
			scn.Add(n0 + k) : zs.Add(z) : mws.Add(mw)
		Next
		' Soreide factor fitted so that the mass-weighted 1/SG matches the plus SG
		Dim cf As Double = 0.29
		If Not Double.IsNaN(sgPlus) Then
			Dim mtot As Double = 0
			For k As Integer = 0 To npc - 1 : mtot += zs(k) * mws(k) : Next
			cf = Bisect(Function(x)
							Dim v As Double = 0
							For k As Integer = 0 To npc - 1 : v += zs(k) * mws(k) / SoreideSG(mws(k), x) : Next
							Return mtot / v - sgPlus
						End Function, 0.01, 2)
			If Double.IsNaN(cf) Then Throw Fail(607, "PVTANALYSIS: the plus fraction specific gravity " & Num(sgPlus, 5) & " cannot be matched")
		End If
		' the characterised fluid replaces the composition
		Components.Clear()
		For i As Integer = 0 To comps.Count - 1
			comps(i).Amount = FromSI("AMOUNTS", a_mol(i), "mol") : Components.Add(comps(i))
		Next
		Dim pseudos As New List(Of EngineComponent)
		For k As Integer = 0 To npc - 1
			Dim nm As String = "C" & scn(k) & If(k = npc - 1, "+", "")
			Dim c As EngineComponent = MakePseudo(nm, mws(k), SoreideSG(mws(k), cf))
			c.Amount = zs(k)
			Components.Add(c) : pseudos.Add(c)
		Next
		' n-paraffins: NSTOAMOUNTS (amount of n-paraffin in each SCN cut, same unit as the cut) or
		' NFRACTIONS (n-paraffin fraction of each cut) split each cut into a normal part and an
		' n-paraffin pseudo-component NCn (type n-paraffin); the plus fraction's share applies to
		' each of its pseudo-components
		Dim npKey As String = If(kw.ContainsKey("NSTOAMOUNTS"), "NSTOAMOUNTS", If(kw.ContainsKey("NFRACTIONS"), "NFRACTIONS", ""))
		Dim npScn As New List(Of Integer), npAmt As New List(Of Double), npCalc As New List(Of Double)
		If npKey <> "" Then
			Dim nl As List(Of String) = kw(npKey)
			For i As Integer = 0 To Math.Min(nl.Count, names.Count) - 1
				Dim v As Double = ParseNumber(nl(i))
				If Double.IsNaN(v) OrElse v <= 0 Then Continue For
				Dim sc As Integer = ScnOf(names(i))
				If sc < 6 Then Throw Fail(608, "PVTANALYSIS: n-paraffin data are allowed for SCN fractions only, not " & names(i))
				Dim total As Double = If(i = names.Count - 1, aPlus, a_raw(i))
				Dim frac As Double = If(npKey = "NFRACTIONS", v, v / total)
				If frac > 1 Then Throw Fail(609, "PVTANALYSIS: the n-paraffin amount of " & names(i) & " exceeds its total amount")
				npScn.Add(sc) : npAmt.Add(If(npKey = "NFRACTIONS", v * total, v))
				Dim targets As New List(Of EngineComponent)
				If i = names.Count - 1 Then targets.AddRange(pseudos) Else targets.Add(comps(i))
				For Each c As EngineComponent In targets
					Dim np As EngineComponent = MakePseudo("N" & c.Name.TrimEnd("+"c), c.MW, c.SG * 0.95, "N", 7)
					np.Amount = c.Amount * frac
					c.Amount -= np.Amount
					Components.Insert(Components.IndexOf(c) + 1, np)
					If i = names.Count - 1 Then npCalc.Add(If(massBasis, np.Amount * np.MW, np.Amount) / uu.Factor)
				Next
			Next
		End If
		' liquid and gas: GASAMOUNTS of the separator gas recombined with the liquid at the GOR
		' (gas volume at 15.56 C and 1 atm per volume of liquid, liquid volume from the cut SGs)
		Dim gasMol As Double = 0
		If kw.ContainsKey("GASAMOUNTS") AndAlso kw("GASAMOUNTS").Count > 0 Then
			Dim gor As Double = If(kw.ContainsKey("GORVALUE") AndAlso kw("GORVALUE").Count > 0, ParseNumber(kw("GORVALUE")(0)), Double.NaN)
			If Double.IsNaN(gor) OrElse gor < 0 Then Throw Fail(611, "PVTANALYSIS: a GOR is needed to recombine the gas")
			If kw.ContainsKey("GORUNITS") AndAlso kw("GORUNITS").Count > 0 AndAlso UCase(kw("GORUNITS")(0)).StartsWith("SCF") Then gor *= 0.178107607
			Dim gunit As String = If(kw.ContainsKey("GASUNITS") AndAlso kw("GASUNITS").Count > 0, kw("GASUNITS")(0), unit)
			Dim gu As EngineState.EngineUnit = FindUnit("AMOUNTS", gunit)
			If gu Is Nothing Then Throw Fail(603, "PVTANALYSIS: unknown amount unit " & gunit)
			Dim gl As List(Of String) = kw("GASAMOUNTS")
			Dim vLiqM3 As Double = 0
			For Each c As EngineComponent In Components : vLiqM3 += c.Amount * VLiq(c) : Next
			Dim gmol As New List(Of Double)
			For i As Integer = 0 To Math.Min(gl.Count, names.Count) - 1
				Dim v As Double = ParseNumber(gl(i))
				If Double.IsNaN(v) OrElse v <= 0 OrElse i >= comps.Count Then gmol.Add(0) : Continue For
				gmol.Add(If(gu.Kind = "m", v * gu.Factor / comps(i).MW, v * gu.Factor))
			Next
			Dim gsum As Double = gmol.Sum()
			If gsum <= 0 Then Throw Fail(612, "PVTANALYSIS: the gas analysis has no amounts")
			gasMol = gor * vLiqM3 * P0 / (RGAS * 288.71)
			For i As Integer = 0 To gmol.Count - 1
				If gmol(i) > 0 Then comps(i).Amount += gasMol * gmol(i) / gsum
			Next
			reply.Append("Separator gas recombined at GOR " & Num(gor, 6) & " m3/m3: " & Num(gasMol, 6) & " mol gas with " & Num(vLiqM3 * 1000000.0, 6) & " cm3 liquid" & vbCrLf)
		End If
		reply.Append(PVTMethod() & vbCrLf)
		reply.Append("Plus fraction " & plusName & ": MW " & Num(mwPlus, 6) & If(Double.IsNaN(sgPlus), "", "  SG " & Num(sgPlus, 5)) & "  q = " & Num(q, 5) & "  Soreide factor " & Num(cf, 5) & vbCrLf)
		reply.Append("  COMPONENT               AMOUNT (mol)          MW          SG" & vbCrLf)
		For Each c As EngineComponent In Components
			reply.Append("  " & c.Name.PadRight(20) & Num(c.Amount, 6).PadLeft(14) & Num(c.MW, 6).PadLeft(12) & Num(c.SG, 5).PadLeft(12) & vbCrLf)
		Next
		Dim pl As New System.Text.StringBuilder
		Dim expScn As New List(Of Integer), expAmt As New List(Of Double)
		For i As Integer = 0 To comps.Count - 1
			If ScnOf(names(i)) >= 6 Then expScn.Add(ScnOf(names(i))) : expAmt.Add(a_raw(i))
		Next
		' plotted amounts are in the input unit (mass or moles)
		expScn.Add(n0) : expAmt.Add(aPlus)
		pl.Append("CARBON NUMBER LOWER BOUNDARIES OF EXPERIMENTAL SCN COMPONENTS: " & expScn.Count & vbCrLf)
		pl.Append(String.Join(" ", expScn.Select(Function(x) x.ToString()).ToArray()) & vbCrLf)
		pl.Append("AMOUNTS OF EXPERIMENTAL SCN COMPONENTS:" & vbCrLf)
		pl.Append(String.Join(" ", expAmt.Select(Function(x) Num(x, 6)).ToArray()) & vbCrLf)
		pl.Append("CARBON NUMBER OF CALCULATED SCN COMPONENTS STARTS AT: " & n0 & vbCrLf)
		pl.Append("AMOUNTS OF CALCULATED SCN COMPONENTS: " & npc & vbCrLf)
		pl.Append(String.Join(" ", zs.Select(Function(x, k) Num(If(massBasis, x * mws(k), x) / uu.Factor, 6)).ToArray()) & vbCrLf)
		If npScn.Count > 0 Then
			pl.Append("CARBON NUMBERS OF EXPERIMENTAL N-PARAFFIN COMPONENTS: " & npScn.Count & vbCrLf)
			pl.Append(String.Join(" ", npScn.Select(Function(x) x.ToString()).ToArray()) & vbCrLf)
			pl.Append("AMOUNTS OF EXPERIMENTAL N-PARAFFIN COMPONENTS:" & vbCrLf)
			pl.Append(String.Join(" ", npAmt.Select(Function(x) Num(x, 6)).ToArray()) & vbCrLf)
			If npCalc.Count > 0 Then
				pl.Append("CARBON NUMBER OF CALCULATED N-PARAFFIN COMPONENTS STARTS: " & n0 & vbCrLf)
				pl.Append("AMOUNTS OF CALCULATED N-PARAFFIN COMPONENTS: " & npCalc.Count & vbCrLf)
				pl.Append(String.Join(" ", npCalc.Select(Function(x) Num(x, 6)).ToArray()) & vbCrLf)
			End If
		End If
		Listings("PVTPLOT") = pl.ToString()
		Return KeepInput(listing, tokens, subs)
	End Function

	''' <summary>PVTANALYSIS of a distillation (components all "*"): each cut becomes one pseudo-component
	''' CUTn with Tb midway between its lower boundary and the next (the last cut 50 K above its
	''' boundary), SG from CUTSG or Soreide (factor 0.29), MW from CUTMW or Riazi-Daubert (1980) from
	''' Tb and SG; the amounts are liquid volumes (cm3 of each cut).</summary>
	Private Function RunDistillation(kw As Dictionary(Of String, List(Of String)), reply As System.Text.StringBuilder) As Integer
		Dim getList As Func(Of String, List(Of Double)) = Function(key As String) If(kw.ContainsKey(key), kw(key).Select(Function(x) If(x = "*", Double.NaN, ParseNumber(x))).ToList(), New List(Of Double))
		Dim lbs As List(Of Double) = getList("CUTLBOUND"), amts As List(Of Double) = getList("AMOUNTS")
		Dim mws As List(Of Double) = getList("CUTMW"), sgs As List(Of Double) = getList("CUTSG")
		Dim lbUnit As String = If(kw.ContainsKey("CUTLBUNITS") AndAlso kw("CUTLBUNITS").Count > 0, kw("CUTLBUNITS")(0), "K")
		Dim n As Integer = Math.Min(lbs.Count, amts.Count)
		If n < 1 OrElse lbs.Take(n).Any(Function(x) Double.IsNaN(x)) Then Throw Fail(613, "PVTANALYSIS: each distillation cut needs a lower boundary and an amount")
		Dim tb As New List(Of Double)
		For i As Integer = 0 To n - 1
			tb.Add(ToSI("TEMPERATURE", lbs(i), lbUnit))
			If Double.IsNaN(tb(i)) Then Throw Fail(603, "PVTANALYSIS: unknown temperature unit " & lbUnit)
			If i > 0 AndAlso tb(i) <= tb(i - 1) Then Throw Fail(614, "PVTANALYSIS: the lower boundaries of the cuts must increase")
		Next
		Components.Clear()
		reply.Append("Stand-in engine: distillation cuts as pseudo-components: Tb midway between the cut boundaries, SG by Soreide (or given), MW by Riazi-Daubert from Tb and SG (or given); amounts are liquid volumes" & vbCrLf)
		reply.Append("  COMPONENT        Tb (K)        MW          SG     AMOUNT (mol)" & vbCrLf)
		Dim scn As New List(Of Double), vols As New List(Of Double)
		For i As Integer = 0 To n - 1
			Dim t As Double = If(i < n - 1, (tb(i) + tb(i + 1)) / 2, tb(i) + 50)
			Dim sg As Double = If(i < sgs.Count AndAlso Not Double.IsNaN(sgs(i)), sgs(i), Double.NaN)
			Dim mw As Double = If(i < mws.Count AndAlso Not Double.IsNaN(mws(i)), mws(i), Double.NaN)
			If Double.IsNaN(sg) Then sg = SoreideSG(If(Double.IsNaN(mw), 0.00016607 * Math.Pow(t, 2.1962) * Math.Pow(0.75, -1.0164), mw), 0.29)
			If Double.IsNaN(mw) Then mw = 0.00016607 * Math.Pow(t, 2.1962) * Math.Pow(sg, -1.0164)
			Dim c As EngineComponent = MakePseudo("CUT" & (i + 1), mw, sg)
			Dim v As Double = If(Double.IsNaN(amts(i)), 0, amts(i))
			c.Amount = v * sg / mw
			Components.Add(c)
			scn.Add((mw + 4) / 14) : vols.Add(v)
			reply.Append("  " & c.Name.PadRight(12) & Num(t, 6).PadLeft(10) & Num(mw, 6).PadLeft(10) & Num(sg, 5).PadLeft(12) & Num(c.Amount, 6).PadLeft(16) & vbCrLf)
		Next
		Dim pl As New System.Text.StringBuilder
		pl.Append("CARBON NUMBER LOWER BOUNDARIES OF EXPERIMENTAL SCN COMPONENTS: " & n & vbCrLf)
		pl.Append(String.Join(" ", scn.Select(Function(x) Num(Math.Floor(x), 4)).ToArray()) & vbCrLf)
		pl.Append("AMOUNTS OF EXPERIMENTAL SCN COMPONENTS:" & vbCrLf)
		pl.Append(String.Join(" ", vols.Select(Function(x) Num(x, 6)).ToArray()) & vbCrLf)
		pl.Append("CARBON NUMBER OF CALCULATED SCN COMPONENTS STARTS AT: " & CInt(Math.Floor(scn(0))) & vbCrLf)
		pl.Append("AMOUNTS OF CALCULATED SCN COMPONENTS: " & n & vbCrLf)
		pl.Append(String.Join(" ", vols.Select(Function(x) Num(x, 6)).ToArray()) & vbCrLf)
		Listings("PVTPLOT") = pl.ToString()
		Return 0
	End Function

	''' <summary>BLACKOIL: gas and stock-tank oil recombined at the GOR (ideal gas at standard conditions, STO as a single fraction).</summary>
	Private Function RunBlackOil(tokens As List(Of String), subs As List(Of List(Of String)), reply As System.Text.StringBuilder) As Integer
		Dim all As New List(Of String)(tokens.GetRange(1, tokens.Count - 1))
		If subs IsNot Nothing Then
			For Each s As List(Of String) In subs : all.AddRange(s) : Next
		End If
		Dim val As Func(Of String, Double) = Function(k As String)
												 For j As Integer = 0 To all.Count - 2
													 If UCase(all(j)).StartsWith(k) Then Return ParseNumber(all(j + 1))
												 Next
												 Return Double.NaN
											 End Function
		Dim kw As Dictionary(Of String, List(Of String)) = InputKeywords(tokens, subs)
		Dim ga As List(Of String) = If(kw.ContainsKey("GASANALYSIS"), kw("GASANALYSIS"), New List(Of String))
		ga = Enumerable.Range(0, 8).Select(Function(j) If(j < ga.Count AndAlso (ga(j) = "*" OrElse Not Double.IsNaN(ParseNumber(ga(j)))), ga(j), "*")).ToList()
		Dim listing As String = "STO SPECIFIC GRAVITY: " & KwText(kw, "SG") & vbCrLf & "GAS GRAVITY: " & KwText(kw, "GASGRAVITY") & vbCrLf &
			"SOLUTION GOR: " & KwText(kw, "GORVALUE") & " " & KwText(kw, "GORUNITS") & vbCrLf & "GAS ANALYSIS: " & String.Join(" ", ga) & vbCrLf &
			"WATSON K-FACTOR: " & KwText(kw, "WATSONKFACTOR") & vbCrLf & CharListing(kw)
		If UCase(tokens.ElementAtOrDefault(1)) = "INPUT" Then Return KeepInput(listing, tokens, subs)
		Dim stoSG As Double = val("STOSG"), gasG As Double = val("GASG"), gor As Double = val("GOR")
		If Double.IsNaN(stoSG) Then stoSG = val("SG")
		If Double.IsNaN(gasG) Then gasG = val("GASGRAV")
		If Double.IsNaN(stoSG) OrElse Double.IsNaN(gor) Then Throw Fail(610, "BLACKOIL: the STO specific gravity and the GOR are needed")
		If Double.IsNaN(gasG) Then gasG = 0.65
		Dim scf As Boolean = all.Exists(Function(x) UCase(x).Contains("SCF"))
		Dim gorM3 As Double = If(scf, gor * 0.178107607, gor) ' m3 gas / m3 oil
		' 1 m3 STO: mass = 1000 SG kg; MW by Cragoe 6084/(API - 5.9); gas mol = V P0/(R 288.7)
		Dim api As Double = 141.5 / stoSG - 131.5
		Dim mwO As Double = 6084 / Math.Max(api - 5.9, 1)
		Dim nOil As Double = 1000000.0 * stoSG / mwO
		Dim nGas As Double = gorM3 * P0 / (RGAS * 288.71)
		Dim mwG As Double = 28.97 * gasG
		Components.Clear()
		Dim g As EngineComponent = FindDbComponent("METHANE")
		If g Is Nothing OrElse mwG > 17 Then g = MakePseudo("GAS", mwG, 0.35, "P", 12)
		If g.Definition <> "" Then
			' Standing pseudo-critical properties of a natural gas
			g.Tc = (168 + 325 * gasG - 12.5 * gasG * gasG) / 1.8 : g.Pc = (677 + 15 * gasG - 37.5 * gasG * gasG) * 6894.757 : g.Omega = 0.02
			g.Data("TCRIT") = Num(g.Tc) & "&K" : g.Data("PCRIT") = Num(g.Pc) & "&Pa" : g.Data("ACENTRICFACTOR") = "0.02"
			g.Definition = FractionDefinition(g)
		End If
		g.Amount = nGas
		Components.Add(g)
		Dim o As EngineComponent = MakePseudo("STO", mwO, stoSG)
		o.Amount = nOil
		Components.Add(o)
		' a gas analysis (mol% of N2, H2S, CO2, C1, C2, C3, iC4, nC4) replaces the single gas component
		Dim gasNames As String() = {"NITROGEN", "HYDROGEN SULFIDE", "CARBON DIOXIDE", "METHANE", "ETHANE", "PROPANE", "ISOBUTANE", "N-BUTANE"}
		Dim gx As Double() = ga.Select(Function(x) If(x = "*", 0, Math.Max(0, ParseNumber(x)))).ToArray()
		If gx.Sum() > 0 Then
			Components.Remove(g)
			For k As Integer = gasNames.Length - 1 To 0 Step -1
				If gx(k) <= 0 Then Continue For
				Dim gc As EngineComponent = FindDbComponent(gasNames(k))
				gc.Amount = nGas * gx(k) / gx.Sum()
				Components.Insert(0, gc)
			Next
			reply.Append("  gas analysis: " & String.Join(", ", Components.Take(Components.Count - 1).Select(Function(c) c.Name & " " & Num(c.Amount, 6)).ToArray()) & " mol" & vbCrLf)
		End If
		reply.Append("Stand-in engine: black oil recombined per m3 of stock-tank oil: oil MW by Cragoe 6084/(API-5.9), gas as one component of MW 28.97 gamma (Standing Tc, Pc)" & vbCrLf)
		reply.Append("  GAS " & Num(nGas, 6) & " mol (MW " & Num(mwG, 5) & ")   STO " & Num(nOil, 6) & " mol (MW " & Num(mwO, 5) & ")" & vbCrLf)
		Return KeepInput(listing, tokens, subs)
	End Function

	' ---- the characterisation inputs kept for show pvtanalysis / show blackoil and show problem ----
	Private ReadOnly CharKeywords As String() = {"MW", "SG", "APISG", "COMPONENTS", "AMOUNTS", "UNITS", "CUTLBUNITS", "CUTLBOUND", "CUTMW", "CUTSG", "GASAMOUNTS", "GASUNITS",
		"NPLUS", "PLUSLBOUND", "NPNPLUS", "NPPLUSLBOUND", "STARTSPLIT", "NPSTARTSPLIT", "GORVALUE", "GORUNITS", "TOTAL", "TOTALUNITS", "INCLUDEWATER",
		"WATERCUT", "WAX", "ESTIMATEWAX", "SARA", "ESTIMATESARA", "INFOANAL1", "INFOANAL2", "TOTAMOUNTS", "NFRACTIONS", "NSTOAMOUNTS", "D86", "NPUNITS",
		"GASANALYSIS", "GASGRAVITY", "WATSONKFACTOR"}

	''' <summary>Keyword -> the values that follow it, over the statement and its sub-statements (keywords may appear anywhere).</summary>
	Private Function InputKeywords(tokens As List(Of String), subs As List(Of List(Of String))) As Dictionary(Of String, List(Of String))
		Dim all As New List(Of List(Of String)) From {tokens.GetRange(1, tokens.Count - 1)}
		If subs IsNot Nothing Then all.AddRange(subs)
		Dim kw As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
		Dim cur As String = ""
		For Each st As List(Of String) In all
			For Each t As String In st
				Dim w As String = UCase(t)
				If Array.IndexOf(CharKeywords, w) >= 0 Then
					cur = w
					If Not kw.ContainsKey(cur) Then kw(cur) = New List(Of String)
				ElseIf cur <> "" Then
					kw(cur).Add(t)
				End If
			Next
		Next
		Return kw
	End Function

	Private Function KwText(kw As Dictionary(Of String, List(Of String)), key As String) As String
		Return If(kw.ContainsKey(key), String.Join(" ", kw(key)), "")
	End Function

	''' <summary>show pvtanalysis: the input in the layout the PVT forms read back (PVTLab.PVTAnalysisReadback.vb).</summary>
	Private Function PVTListing(kw As Dictionary(Of String, List(Of String)), names As List(Of String)) As String
		Dim sb As New System.Text.StringBuilder("METHOD: " & If(kw.ContainsKey("INFOANAL1"), "INFOANAL1", "INFOANAL2") & vbCrLf)
		For Each k As String() In {New String() {"MW", "MOLECULAR WEIGHT: "}, New String() {"SG", "SPECIFIC GRAVITY: "}}
			If kw.ContainsKey(k(0)) AndAlso kw(k(0)).Count > 1 Then sb.Append(k(1) & UCase(kw(k(0))(0)) & " " & kw(k(0))(1) & If(k(0) = "SG" AndAlso kw.ContainsKey("APISG"), " APISG", "") & vbCrLf)
		Next
		sb.Append("COMPONENTS IN FLUID: " & names.Count & vbCrLf)
		For Each nm As String In names : sb.Append("""" & nm & """" & vbCrLf) : Next
		Dim lists As String(,) = {{"AMOUNTS", "AMOUNTS OF TOTAL FLUID COMPONENTS:", "UNITS", "UNITS FOR TOTAL FLUID AMOUNTS: "},
			{"NSTOAMOUNTS", "AMOUNTS OF N-PARAFFIN IN STO:", "NPUNITS", "UNITS FOR N-PARAFFIN AMOUNTS IN STO: "},
			{"NFRACTIONS", "FRACTIONS OF N-PARAFFIN COMPONENTS:", "NPUNITS", "UNITS FOR N-PARAFFIN FRACTIONS: "},
			{"GASAMOUNTS", "AMOUNTS OF GAS COMPONENTS:", "GASUNITS", "UNITS FOR GAS AMOUNTS: "}}
		For i As Integer = 0 To lists.GetLength(0) - 1
			If Not kw.ContainsKey(lists(i, 0)) Then Continue For
			sb.Append(lists(i, 1) & " " & kw(lists(i, 0)).Count & vbCrLf & KwText(kw, lists(i, 0)) & vbCrLf)
			sb.Append(lists(i, 3) & KwText(kw, lists(i, 2)) & vbCrLf)
		Next
		If kw.ContainsKey("GORVALUE") Then sb.Append("GOR: " & KwText(kw, "GORVALUE") & " " & KwText(kw, "GORUNITS") & vbCrLf)
		sb.Append(CharListing(kw))
		If Not kw.ContainsKey("CUTLBOUND") Then Return sb.ToString()
		sb.Append("SEPARATION: " & If(kw.ContainsKey("D86"), "D86", "GC/TBP") & vbCrLf & "UNITS FOR LOWER BOUNDS OF CUTS: " & KwText(kw, "CUTLBUNITS") & vbCrLf)
		For Each k As String() In {New String() {"CUTLBOUND", "LOWER BOUNDS OF CUTS: "}, New String() {"CUTMW", "MOLECULAR WEIGHTS OF CUTS: "}, New String() {"CUTSG", "SPECIFIC GRAVITIES OF CUTS: "}}
			If kw.ContainsKey(k(0)) Then sb.Append(k(1) & kw(k(0)).Count & vbCrLf & KwText(kw, k(0)) & vbCrLf)
		Next
		Return sb.ToString()
	End Function

	''' <summary>The lines that show pvtanalysis and show blackoil share: split, pseudo-components (each
	''' count followed by the lower bounds given, "*" for none), SARA, water, recombined total, wax.</summary>
	Private Function CharListing(kw As Dictionary(Of String, List(Of String))) As String
		Dim sb As New System.Text.StringBuilder
		If kw.ContainsKey("STARTSPLIT") Then sb.Append("START PSEUDOCOMPONENTS AT SCN: " & KwText(kw, "STARTSPLIT") & vbCrLf)
		If kw.ContainsKey("NPSTARTSPLIT") Then sb.Append("START N-PARAFFIN PSEUDOCOMPONENTS AT SCN: " & KwText(kw, "NPSTARTSPLIT") & vbCrLf)
		For Each k As String() In {New String() {"NPLUS", "PLUSLBOUND", "NUMBER OF PSEUDOCOMPONENTS FOR PLUS FRACTION: "}, New String() {"NPNPLUS", "NPPLUSLBOUND", "NUMBER OF N-PARAFFIN PSEUDOCOMPONENTS FOR PLUS FRACTION: "}}
			If Not kw.ContainsKey(k(0)) OrElse kw(k(0)).Count = 0 Then Continue For
			Dim lb As List(Of String) = If(kw.ContainsKey(k(1)), kw(k(1)), New List(Of String))
			sb.Append(k(2) & kw(k(0))(0) & vbCrLf & String.Join(" ", Enumerable.Range(0, CInt(ParseNumber(kw(k(0))(0)))).Select(Function(j) If(j < lb.Count, lb(j), "*"))) & vbCrLf)
		Next
		If kw.ContainsKey("SARA") Then sb.Append("SARA ANALYSIS: " & KwText(kw, "SARA") & vbCrLf)
		If kw.ContainsKey("ESTIMATESARA") Then sb.Append("SARA ANALYSIS ESTIMATION: ESTIMATE" & vbCrLf)
		If kw.ContainsKey("WATERCUT") OrElse kw.ContainsKey("INCLUDEWATER") Then sb.Append("WATERCUT: " & If(kw.ContainsKey("WATERCUT"), KwText(kw, "WATERCUT"), "INCLUDEWATER") & vbCrLf)
		If kw.ContainsKey("TOTAL") Then sb.Append("TOTAL AMOUNT OF RECOMBINED FLUID: " & KwText(kw, "TOTAL") & " " & KwText(kw, "TOTALUNITS") & vbCrLf)
		If kw.ContainsKey("WAX") Then sb.Append("TOTAL WAX CONTENT (UOP): " & KwText(kw, "WAX") & vbCrLf)
		If kw.ContainsKey("ESTIMATEWAX") Then sb.Append("TOTAL WAX CONTENT ESTIMATION: ESTIMATE" & vbCrLf)
		Return sb.ToString()
	End Function

	''' <summary>Keeps a characterisation input: its listing for show pvtanalysis / show blackoil and, for
	''' show problem, the statement marked INPUT, which a problem file replays as this listing only.</summary>
	Private Function KeepInput(listing As String, tokens As List(Of String), subs As List(Of List(Of String))) As Integer
		Dim key As String = If(Pre(U(tokens(0)), "BLACKOIL", 5), "BLACKOIL", "PVTANALYSIS")
		Listings(key) = listing
		Dim stmt As String = key & " INPUT " & JoinTokens(tokens.Skip(If(UCase(tokens.ElementAtOrDefault(1)) = "INPUT", 2, 1)).ToList())
		If subs IsNot Nothing Then
			For Each st As List(Of String) In subs : stmt &= ";" & JoinTokens(st) : Next
		End If
		Stored(key) = stmt & ";;"
		Return 0
	End Function

	''' <summary>delump: each petroleum fraction split into two halves at MW (1 -/+ 0.15), keeping moles and mean MW.</summary>
	Private Function RunDelump(reply As System.Text.StringBuilder) As Integer
		Dim found As Boolean = False
		Dim res As New List(Of EngineComponent)
		reply.Append("Stand-in engine: each pseudo-component split into two of equal moles at MW x 0.85 and MW x 1.15 (same SG, properties by Riazi-Daubert)" & vbCrLf)
		For Each c As EngineComponent In Components
			Dim pf As Boolean = c.TypeCode = "P" OrElse c.DbType = 12 OrElse (c.TypeCode <> "" AndAlso c.TypeCode <> "IO" AndAlso c.TypeCode <> "C" AndAlso c.Definition <> "")
			If Not pf OrElse Double.IsNaN(c.MW) Then res.Add(c) : Continue For
			found = True
			Dim a As Double = If(Double.IsNaN(c.Amount), Double.NaN, c.Amount / 2)
			For Each f As Double In New Double() {0.85, 1.15}
				Dim nm As String = c.Name & If(f < 1, "A", "B")
				Dim p As EngineComponent = MakePseudo(nm, c.MW * f, If(Double.IsNaN(c.SG), SoreideSG(c.MW * f, 0.29), c.SG), c.TypeCode, c.DbType)
				p.Amount = a
				res.Add(p)
				reply.Append("  " & c.Name & " -> " & p.Name & "  MW " & Num(p.MW, 6) & vbCrLf)
			Next
		Next
		If Not found Then Throw Fail(620, "No pseudo-components to delump")
		Components.Clear() : Components.AddRange(res)
		Return 0
	End Function

	' ---- blend -------------------------------------------------------------------------------
	''' <summary>blend [* amt unit [temperature v] [pressure v] [density v]] "file" amt unit ... [retain]:
	''' the amounts of each fluid are scaled to the given total and summed by component name.</summary>
	Private Function RunBlend(tokens As List(Of String), reply As System.Text.StringBuilder) As Integer
		Dim parts As New List(Of Tuple(Of List(Of EngineComponent), Double))
		Dim i As Integer = 1
		Dim retain As Boolean = False
		reply.Append("Stand-in engine: blend of fluids, each fluid's composition scaled to its given amount (volumes by the ideal-solution liquid volume) and summed by component name" & vbCrLf)
		While i < tokens.Count
			Dim t As String = tokens(i)
			If UCase(t) = "RETAIN" Then retain = True : i += 1 : Continue While
			Dim comps As List(Of EngineComponent)
			Dim tK As Double = EngineState.T, pPa As Double = EngineState.P
			Dim label As String
			If t = "*" Then
				comps = Components.Select(Function(c) c.Clone()).ToList()
				label = "current fluid"
			Else
				Dim f As String = t.Replace("\", IO.Path.DirectorySeparatorChar)
				If Not IO.File.Exists(f) Then Throw Fail(385, "Cannot read the problem file " & t)
				comps = ReadProblemComponents(f)
				label = t
			End If
			i += 1
			If i >= tokens.Count Then Throw Fail(630, "blend: amount missing for " & label)
			Dim amtTok As String = tokens(i) : i += 1
			Dim unit As String = ""
			Dim amt As Double = SplitValueUnit(amtTok, unit)
			If unit = "" AndAlso i < tokens.Count AndAlso (FindUnit("AMOUNTS", tokens(i)) IsNot Nothing OrElse Array.IndexOf(New String() {"M3", "FT3", "BBL"}, UCase(tokens(i))) >= 0) Then
				unit = tokens(i) : i += 1
			End If
			While i + 1 < tokens.Count AndAlso Array.IndexOf(New String() {"TEMPERATURE", "PRESSURE", "DENSITY"}, UCase(tokens(i))) >= 0
				If UCase(tokens(i)) = "TEMPERATURE" Then tK = InSI("TEMPERATURE", tokens(i + 1))
				If UCase(tokens(i)) = "PRESSURE" Then pPa = InSI("PRESSURE", tokens(i + 1))
				i += 2
			End While
			If Double.IsNaN(amt) OrElse amt < 0 Then Throw Fail(631, "blend: invalid amount for " & label)
			If unit = "" Then unit = InU("AMOUNTS")
			Dim ntot As Double = 0, mtot As Double = 0, vtot As Double = 0
			For Each c As EngineComponent In comps
				Dim a As Double = If(Double.IsNaN(c.Amount), 0, c.Amount)
				ntot += a : mtot += a * If(Double.IsNaN(c.MW), 0, c.MW)
				If Double.IsNaN(c.Tc) AndAlso Not IsIonLike(c) Then CompleteFraction(c)
				vtot += a * VLiq(c)
			Next
			If ntot <= 0 Then Throw Fail(632, "blend: fluid " & label & " has no amounts")
			Dim targetMol As Double
			Dim uw As String = LCase(unit)
			If uw = "m3" OrElse uw = "ft3" OrElse uw = "bbl" Then
				Dim m3 As Double = amt * If(uw = "m3", 1, If(uw = "ft3", 0.028316846592, 0.158987294928))
				targetMol = m3 / vtot * ntot
			Else
				If FindUnit("AMOUNTS", unit) Is Nothing Then Throw Fail(633, "blend: unknown unit " & unit)
				targetMol = ToSI("AMOUNTS", amt, unit, mtot / ntot)
			End If
			For Each c As EngineComponent In comps
				c.Amount = If(Double.IsNaN(c.Amount), 0, c.Amount) * targetMol / ntot
			Next
			parts.Add(Tuple.Create(comps, targetMol))
			reply.Append("  " & label & ": " & Num(targetMol, 6) & " mol" & vbCrLf)
		End While
		If parts.Count = 0 Then Throw Fail(630, "blend: no fluids given")
		Dim res As New List(Of EngineComponent)
		If retain Then
			For Each c As EngineComponent In Components
				If Not parts.Exists(Function(pp) pp.Item1.Exists(Function(x) x.Name = c.Name)) Then res.Add(c)
			Next
		End If
		For Each pp As Tuple(Of List(Of EngineComponent), Double) In parts
			For Each c As EngineComponent In pp.Item1
				Dim ex As EngineComponent = res.Find(Function(x) String.Equals(x.Name, c.Name, StringComparison.OrdinalIgnoreCase))
				If ex Is Nothing Then
					res.Add(c)
				Else
					ex.Amount = If(Double.IsNaN(ex.Amount), 0, ex.Amount) + c.Amount
				End If
			Next
		Next
		Components.Clear() : Components.AddRange(res)
		Return 0
	End Function
End Module
