' Stand-in for the property engine MFPSE43.dll: the show and list queries that echo the problem
' state, in the fixed layouts the front end's parsers read (notes/engine-interface.md 2.1-2.5, 2.8),
' and the show problem script (also the problem file format).
Option Strict Off
Option Explicit On
Imports System.Text
Friend Module EngineShow

	Private Const Q As String = """"

	Private Function Num(x As Double) As String
		Return FormatNumber(x, 10)
	End Function

	Private Sub Line(r As StringBuilder, s As String)
		r.Append(s).Append(vbCrLf)
	End Sub

	Private Function Fail(r As StringBuilder, code As Integer, msg As String) As Integer
		r.Append(ErrorBlock(code, msg))
		Return If(code < 0, -1, 1)
	End Function

	Private Function CountLine(n As Integer) As String
		Return "NUMBER OF COMPONENTS" & Space(5) & n.ToString().PadLeft(3)
	End Function

	''' <summary>A component's amount in the input amount unit (0 when unset).</summary>
	Private Function AmountText(c As EngineComponent) As String
		If Double.IsNaN(c.Amount) Then Return "0"
		Return Num(FromSI("AMOUNTS", c.Amount, InputUnit("AMOUNTS"), EngineCommands.MWOf(c)))
	End Function

	' ---- show ---------------------------------------------------------------------------------------
	Friend Function Show(tk As List(Of String), r As StringBuilder) As Integer
		Dim w As String = If(tk.Count > 1, UCase(tk(1)), "")
		Dim arg As String = If(tk.Count > 2, tk(2), Nothing)
		Select Case True
			Case w.StartsWith("PROB") : r.Append(ProblemScript()) : Return 0
			Case w = "UNITS" OrElse w = "UNIT" : Return ShowUnits(r)
			Case w = "ALLUNITS"
				Dim p As String = PropKey(If(arg, ""))
				If p = "" Then Return Fail(r, 111, "Property name not recognised: " & arg)
				Dim first As Boolean = True
				For Each u As EngineUnit In UnitTable(p)
					Line(r, If(first, p.PadRight(25), Space(25)) & u.Name) : first = False
				Next
				Return 0
			Case w = "DATUM"
				Line(r, "ENTHALPY: " & DatumEnthalpy) : Line(r, "ENTROPY: " & DatumEntropy) : Return 0
			Case IsKw(w, "FRACTIONS", 4) : Line(r, If(UseAmounts, "AMOUNTS", "FRACTIONS")) : Return 0
			Case IsKw(w, "PHYSPROPS", 4) : Line(r, PhysProps) : Return 0
			Case IsKw(w, "STARTVALUES", 5) : Line(r, If(StartValues, "STARTVALUES", "NOSTARTVALUES")) : Return 0
			Case w = "TITLE" : Line(r, If(Title = "", "title", "title " & Q & Title & Q)) : Return 0
			Case IsKw(w, "CONDITIONS", 4) : Return ShowConditions(r)
			Case IsKw(w, "COMPONENTS", 4)
				If arg Is Nothing Then Return ShowComponents(Components, r)
				Return ShowComponentData(tk, r)
			Case IsKw(w, "SETCOMPONENTS", 7)
				If arg Is Nothing Then Return ShowComponents(SetComponents(), r)
				Dim c As EngineComponent = FindComponent(arg)
				If c Is Nothing OrElse Not SetComponents().Contains(c) Then Return Fail(r, 210, "Component not in the current stream type: " & arg)
				Line(r, "CARNUMBER".PadRight(24) & c.CAS) : Return 0
			Case w = "AMOUNTS" AndAlso arg Is Nothing OrElse w = "AMOUNT" AndAlso arg Is Nothing
				Line(r, CountLine(Components.Count) & Space(7))
				For Each c As EngineComponent In Components
					Line(r, c.TypeCode & vbTab & c.Name & vbTab & AmountText(c))
				Next
				Return 0
			Case w = "AMOUNT" OrElse w = "AMOUNTS"
				Dim c As EngineComponent = FindComponent(arg)
				If c Is Nothing OrElse Not SetComponents().Contains(c) Then Return Fail(r, 210, "Component not in the current stream type: " & arg)
				Line(r, c.Name & " " & AmountText(c)) : Return 0
			Case w = "CARN" OrElse w = "TYPE" OrElse w = "FORMULA" : Return ShowFind(w, If(arg, ""), r)
			Case w = "NOCOEFFS" ' equations 1 to 5: a polynomial in T of degree n, so n + 1 coefficients
				Dim n As Integer
				If tk.Count < 4 OrElse Not Integer.TryParse(tk(3), n) OrElse n < 1 OrElse n > 5 Then Return Fail(r, 161, "Invalid equation number " & If(tk.Count > 3, tk(3), ""))
				Line(r, "NUMBER OF COEFFICIENTS: " & (n + 1)) : Return 0
			Case w = "PUREDATA" : Line(r, "PURE FLUID DATA TYPE " & PureData) : Return 0
			Case w = "CPUREDATA" : Line(r, "CONDENSED DATA TYPE  " & CPureData) : Return 0
			Case w = "BIPDATA" : Line(r, "BINARY DATA TYPE: " & BipData) : Return 0
			Case w = "PD" OrElse w = "PDS" OrElse IsKw(w, "PHASEDESCRIPTORS", 5)
				If arg Is Nothing Then
					Line(r, "NO. OF PHASE DESCRIPTORS " & PDs.Count.ToString().PadLeft(3))
					For i As Integer = 0 To PDs.Count - 1 : Line(r, (i + 1).ToString().PadLeft(3) & " " & PDs(i).Name) : Next
					Return 0
				End If
				Return ShowPd(UCase(arg), r)
			Case w = "MODELS" OrElse w = "MODEL" OrElse w = "SETMODELS"
				If arg Is Nothing Then
					Line(r, "NO. OF MODELS        =" & Models.Count.ToString().PadLeft(6))
					For i As Integer = 0 To Models.Count - 1 : Line(r, (i + 1).ToString().PadLeft(3) & "  " & Models(i).Name) : Next
					Return 0
				End If
				Return ShowModel(UCase(arg), r)
			Case w = "BIPSETS" OrElse w = "BIPSET"
				If arg Is Nothing Then
					If BipSets.Count = 0 Then Line(r, "No BIP sets are currently defined")
					For Each b As EngineBipSet In BipSets : Line(r, b.Name) : Next
					Return 0
				End If
				Return ShowBipSet(UCase(arg), r)
			Case w = "STREAMTYPES" OrElse w = "STS"
				Line(r, "NO. OF STREAM TYPES" & StreamTypes.Count.ToString().PadLeft(9))
				For i As Integer = 0 To StreamTypes.Count - 1 : Line(r, (i + 1).ToString().PadLeft(3) & " " & StreamTypes(i).Name) : Next
				Return 0
			Case w = "SETSTREAMTYPE" : Line(r, ActiveStreamType) : Return 0
			Case w = "STREAMTYPE" : Return ShowStreamType(UCase(Trim(If(arg, ""))), r)
		End Select
		Return Fail(r, 131, "Keyword not recognised: show " & String.Join(" ", tk.Skip(1)))
	End Function

	Private Function ShowUnits(r As StringBuilder) As Integer
		Line(r, "QUANTITY".PadRight(25) & "INPUT".PadRight(13) & "OUTPUT")
		For i As Integer = 0 To PropKeys.Length - 1
			Line(r, PropLabels(i).PadRight(25) & InputUnit(PropKeys(i)).PadRight(12) & " " & OutputUnit(PropKeys(i)).PadRight(12))
		Next
		Return 0
	End Function

	Private ReadOnly CondNames As String() = {"TEMPERATURE", "PRESSURE", "DENSITY", "ENTHALPY", "ENTROPY", "INTERNAL ENERGY"}

	Private Function ShowConditions(r As StringBuilder) As Integer
		For Each c As String In CondNames
			Dim p As String = EngineCommands.CondProp(c)
			Dim v As Double = EngineCommands.GetCondition(c)
			Dim s As String = If(Double.IsNaN(v), "", Num(FromSI(p, v, InputUnit(p))))
			Line(r, c.PadRight(41) & s.PadLeft(18) & " " & InputUnit(p))
		Next
		Line(r, CountLine(Components.Count))
		Line(r, "AMOUNTS IN   " & InputUnit("AMOUNTS"))
		For i As Integer = 0 To Components.Count - 1
			Dim c As EngineComponent = Components(i)
			Line(r, (i + 1).ToString().PadLeft(3) & c.TypeCode.PadRight(2) & c.Name & " " & AmountText(c))
		Next
		Return 0
	End Function

	Private Function ShowComponents(list As List(Of EngineComponent), r As StringBuilder) As Integer
		Line(r, CountLine(list.Count))
		For Each c As EngineComponent In list
			Line(r, (Components.IndexOf(c) + 1).ToString().PadLeft(3) & c.TypeCode.PadRight(2) & c.Name)
		Next
		Return 0
	End Function

	''' <summary>show carn "CAS" / show type n / show formula "F": first problem component that matches.</summary>
	Private Function ShowFind(w As String, arg As String, r As StringBuilder) As Integer
		For i As Integer = 0 To Components.Count - 1
			Dim c As EngineComponent = Components(i)
			Dim hit As Boolean
			Select Case w
				Case "CARN" : hit = NormalCAS(c.CAS) = NormalCAS(arg)
				Case "TYPE" : hit = EngineCommands.TypeNumber(c).ToString() = Trim(arg)
				Case Else : hit = c.Formula = Trim(arg)
			End Select
			If Not hit Then Continue For
			If w = "FORMULA" Then
				Line(r, (i + 1).ToString().PadLeft(3) & "  " & c.Name.PadRight(50) & " " & c.Formula)
			Else
				Line(r, (i + 1).ToString().PadLeft(3) & " " & c.Name.PadRight(50) & " " & c.CAS)
			End If
			Return 0
		Next
		Return Fail(r, 210, "No component in the problem matches " & LCase(w) & " " & arg)
	End Function

	''' <summary>Constant properties: name, value, unit (temperatures and pressures in the input units, as amend reads them).</summary>
	Private Function ConstantProps(c As EngineComponent) As List(Of String())
		Dim tu As String = InputUnit("TEMPERATURE"), pu As String = InputUnit("PRESSURE")
		Dim l As New List(Of String()) From {
			New String() {"MW", Num(EngineCommands.MWOf(c)), "g/mol"},
			New String() {"TCRIT", Num(FromSI("TEMPERATURE", c.Tc, tu)), tu},
			New String() {"PCRIT", Num(FromSI("PRESSURE", c.Pc, pu)), pu},
			New String() {"ACENTRICFACTOR", Num(c.Omega), ""},
			New String() {"TBOIL", Num(FromSI("TEMPERATURE", c.Tb, tu)), tu},
			New String() {"SG", Num(c.SG), ""},
			New String() {"CNUMBER", Num(EngineCommands.ComponentProperty(c, JCNUMB)), ""}}
		For Each kv As KeyValuePair(Of String, String) In c.Data
			If l.Exists(Function(x) x(0) = kv.Key) Then Continue For
			l.Add(New String() {kv.Key, kv.Value, ""})
		Next
		' A petroleum fraction lists every property frmPFInput reads (blank when not entered).
		If c.Definition.StartsWith("petrofracs") Then
			For Each k As String In Split("VCRIT TMELT HMELT PARACHOR SMELT CPMELT MCRKS1 MCRKS2 MCRKS3 VSRKS1 VSRKS2 VSRKS3 OMARKS OMBRKS MCPR1 MCPR2 MCPR3 VSPR1 VSPR2 VSPR3 OMAPR OMBPR REFVISST REFVISPD REFVISTW REFVISLB VCLBC")
				If Not l.Exists(Function(x) x(0) = k) Then l.Add(New String() {k, "", ""})
			Next
		End If
		Return l
	End Function

	Private Function ShowComponentData(tk As List(Of String), r As StringBuilder) As Integer
		Dim c As EngineComponent = FindComponent(tk(2))
		If c Is Nothing Then Return Fail(r, 210, "Component not in the problem: " & tk(2))
		Dim di As Integer = tk.FindIndex(Function(t) UCase(t) = "DATA")
		Dim prop As String = If(di >= 0 AndAlso di + 1 < tk.Count, UCase(tk(di + 1)), "")
		Line(r, "COMPONENT " & (Components.IndexOf(c) + 1) & " " & c.Name)
		Select Case prop
			Case "FORMULA" : Line(r, "FORMULA".PadRight(24) & c.Formula) : Return 0
			Case "CARN", "CARNUMBER" : Line(r, "CARNUMBER".PadRight(24) & c.CAS) : Return 0
		End Select
		If TDepData.Contains(prop) Then Return ShowTDepData(c, prop, r)
		For Each p As String() In ConstantProps(c)
			If prop <> "" AndAlso prop <> p(0) OrElse TDepData.Contains(p(0)) Then Continue For
			Line(r, p(0).PadRight(23) & " " & p(1).PadLeft(12) & " " & p(2))
		Next
		If prop = "" Then
			Line(r, "CARNUMBER".PadRight(24) & c.CAS)
			Line(r, "FORMULA".PadRight(24) & c.Formula)
		End If
		Return 0
	End Function

	''' <summary>Temperature-dependent data, UNIFAC structures and SAFT bond fractions: the values
	''' kept by `components amend ... data PROP ...`, listed in 12-wide fields from column 25.</summary>
	Private ReadOnly TDepData As String() = {"CPIDEAL", "PSAT", "HVAP", "LDENS", "LVISC", "VVISC", "LTHCOND", "VTHCOND", "STENSION", "CPLIQUID", "SDENS", "CPSOLID", "VIRIALCOEFF", "DIELECTRIC", "UNIFAC", "SAFTBOND"}

	Private Function ShowTDepData(c As EngineComponent, prop As String, r As StringBuilder) As Integer
		Dim vals As New List(Of String)
		If c.Data.ContainsKey(prop) Then vals.AddRange(c.Data(prop).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
		Dim rows As New List(Of List(Of String))
		Select Case prop
			Case "UNIFAC" ' subgroup and abundance, two pairs a line
				For i As Integer = 0 To vals.Count - 1 Step 4
					rows.Add(vals.Skip(i).Take(4).ToList())
				Next
			Case "SAFTBOND" ' segment k: its name on one line, its k fractions on the next
				Dim i As Integer = 0, k As Integer = 1
				While i < vals.Count
					Line(r, If(k = 1, prop, "").PadRight(23) & " " & vals(i))
					Line(r, Space(23) & String.Concat(vals.Skip(i + 1).Take(k).Select(Function(v) " " & v.PadLeft(12))))
					i += k + 1 : k += 1
				End While
				If vals.Count > 0 Then Line(r, "") ' the reader looks one line past the last fractions
				Return 0
			Case Else ' equation number (0 = none), coefficients, Tmin, Tmax; four fields a line
				If vals.Count = 0 Then vals.Add("0")
				If prop = "CPIDEAL" Then vals.InsertRange(1, {"", ""})
				For i As Integer = 0 To vals.Count - 1 Step 4
					rows.Add(vals.Skip(i).Take(4).ToList())
				Next
		End Select
		For j As Integer = 0 To rows.Count - 1
			Line(r, If(j = 0, prop, "").PadRight(23) & String.Concat(rows(j).Select(Function(v) " " & v.PadLeft(12))))
		Next
		Return 0
	End Function

	Private Function ShowPd(n As String, r As StringBuilder) As Integer
		Dim pd As EnginePD = PDs.Find(Function(p) p.Name = n)
		If pd Is Nothing Then Return Fail(r, 274, "Phase descriptor not defined: " & n)
		Line(r, "PHASE TYPE: " & pd.Type)
		If pd.Key <> "" Then Line(r, "KEY COMPONENT:") : Line(r, pd.Key)
		Dim labels As String() = {"FUGACITY MODEL: ", "", "", "VISCOSITY MODEL: ", "TH. CONDUCTIVITY MODEL: ", "SURFACE TENSION MODEL: "}
		For i As Integer = 0 To Math.Min(5, pd.Models.Count - 1)
			If labels(i) <> "" AndAlso pd.Models(i) <> "*" Then Line(r, labels(i) & pd.Models(i))
		Next
		Return 0
	End Function

	Private Function ShowModel(n As String, r As StringBuilder) As Integer
		Dim m As EngineModel = Models.Find(Function(x) x.Name = n)
		If m Is Nothing Then Return Fail(r, 273, "Model not defined: " & n)
		Line(r, "MODEL IDENTIFIER: " & m.Name)
		Line(r, "MODEL:    " & m.Type)
		Dim vdw As Boolean = m.Type = "RKSA" OrElse m.Type = "PRA"
		For Each a As String In m.Args
			Dim u As String = UCase(a)
			If u = "DATA" OrElse u = "COMPONENT" Then Exit For
			If u = "&" OrElse Not Double.IsNaN(ParseNumber(a)) Then Continue For
			If u = "*" Then
				If vdw Then Line(r, "VARIANT:  VDW") : vdw = False
			ElseIf BipSets.Exists(Function(b) b.Name = u) OrElse u.EndsWith("BIP") Then
				Line(r, "BIP SET:  " & u)
			ElseIf Models.Exists(Function(x) x.Name = u) Then
				Line(r, "SUBMODEL: " & u)
			Else
				Line(r, "VARIANT:  " & u)
			End If
		Next
		Return 0
	End Function

	Private Function ShowBipSet(n As String, r As StringBuilder) As Integer
		Dim b As EngineBipSet = BipSets.Find(Function(x) x.Name = n)
		Dim num As Integer
		If b Is Nothing AndAlso Integer.TryParse(n, num) AndAlso num >= 1 AndAlso num <= BipSets.Count Then b = BipSets(num - 1)
		If b Is Nothing Then Return Fail(r, 276, "BIP set not defined: " & n)
		Line(r, "BIP SET " & b.Name)
		Line(r, "  I   J  ORDER       VALUES")
		' every pair of the problem's components: the values entered, else 0 (no databank BIPs here);
		' an entry holds the terms i-j, then j-i (multiplicity 2), then the third set (3), each from
		' order 0 (constant) up: one line a pair and order, "*" (not entered) blank
		Dim mult As Integer = If(b.Args.Count > 0 AndAlso ParseNumber(b.Args(0)) >= 1, CInt(ParseNumber(b.Args(0))), 1)
		Dim pairs As New List(Of String)
		For i As Integer = 1 To Components.Count - 1
			For j As Integer = i + 1 To Components.Count
				Dim key As String = i & " " & j & " "
				pairs.Add(If(b.Values.Find(Function(x) x.StartsWith(key)), key & String.Join(" ", Enumerable.Repeat("0", mult))))
			Next
		Next
		pairs.AddRange(b.Values.Where(Function(x) Not pairs.Contains(x)))
		For Each v As String In pairs
			Dim p As String() = v.Split(" "c)
			Dim terms As Integer = Math.Max(1, (p.Length - 2) \ mult)
			For o As Integer = 0 To terms - 1
				Dim s As String = p(0).PadLeft(3) & " " & p(1).PadLeft(3) & "  " & o & Space(13)
				For k As Integer = 0 To mult - 1
					Dim x As String = If(2 + k * terms + o < p.Length, p(2 + k * terms + o), "*")
					s &= If(k > 0, "  ", "") & If(x = "*", "", x).PadLeft(12)
				Next
				Line(r, s)
			Next
		Next
		Dim func As String = If(Models.Exists(Function(m) {"WILSON", "NRTL", "UNIQUAC", "REGULAR"}.Contains(m.Type) AndAlso m.Args.Exists(Function(a) UCase(a) = b.Name)), "ACTIVITY", "EOS")
		Dim unit As String = If(func = "ACTIVITY", "J/mol", "none")
		For Each a As String In b.Args
			If BipKindWord(a) Then func = UCase(a)
			If {"j/mol", "cal/mol", "k", "none", "aspen"}.Contains(LCase(a)) Then unit = If(LCase(a) = "j/mol", "J/mol", If(LCase(a) = "k", "K", LCase(a)))
		Next
		Line(r, "TEMPERATURE FUNCTION: " & func.PadRight(13) & "UNITS: " & unit)
		Return 0
	End Function

	Private Function BipKindWord(a As String) As Boolean
		Return {"eos", "eosv", "gergt", "gergv", "gergf", "association", "elecdh", "elecsecvi", "electhivi", "activity"}.Contains(LCase(a))
	End Function

	Private Function ShowStreamType(n As String, r As StringBuilder) As Integer
		Dim st As EngineStreamType = If(n = "", New EngineStreamType, StreamTypes.Find(Function(s) s.Name = n))
		If st Is Nothing Then Return Fail(r, 275, "Stream type not defined: " & n)
		If st.Comps Is Nothing Then
			Line(r, "INCLUDES ALL COMPONENTS")
		Else
			Line(r, "COMPONENTS:")
			For Each a As String() In st.Comps
				Line(r, a(0))
				If a(1) <> "" Then Line(r, "ALIAS " & a(1))
			Next
		End If
		If st.PDs Is Nothing Then
			Line(r, "INCLUDES ALL PDS")
		Else
			Line(r, "PHASE DESCRIPTORS:")
			For Each a As String() In st.PDs
				Line(r, a(0))
				If a(1) <> "" Then Line(r, "ALIAS " & a(1))
			Next
		End If
		Return 0
	End Function

	' ---- list (databank searches) ---------------------------------------------------------------------
	Friend Function List(tk As List(Of String), r As StringBuilder) As Integer
		Dim args As New List(Of String)(tk.Skip(1))
		If args.Count > 0 AndAlso (UCase(args(0)) = "PUREDATA" OrElse UCase(args(0)) = "CPUREDATA") Then args.RemoveAt(0)
		Dim w As String = If(args.Count > 0, UCase(args(0)), "")
		Dim pat As String = If(args.Count > 1, UCase(Trim(args(1))), "")
		Dim db As List(Of EngineComponent) = Databank()
		Dim hits As New List(Of String)
		Select Case True
			Case IsKw(w, "ALLNAMES", 3)
				hits.AddRange(db.Select(Function(c) c.Name))
			Case IsKw(w, "NAME", 4)
				For Each c As EngineComponent In db
					If Matches(c.Name, pat) OrElse c.Synonyms.Exists(Function(s) Matches(s, pat)) Then hits.Add(c.Name)
				Next
				If hits.Count = 0 Then Return Fail(r, If(pat.Contains("*"), -202, -214), "No names found for " & pat)
			Case IsKw(w, "SYNONYMS", 3)
				Dim c As EngineComponent = FindDbComponent(pat)
				If c Is Nothing Then Return Fail(r, -214, "No names found for " & pat)
				hits.Add(" " & c.Name)
				For Each s As String In c.Synonyms : hits.Add(" " & s) : Next
			Case IsKw(w, "FORMULA", 4)
				Dim f As String = Trim(If(args.Count > 1, args(1), ""))
				For Each c As EngineComponent In db
					If c.Formula <> "" AndAlso (c.Formula Like f OrElse UCase(c.Formula) Like UCase(f)) Then hits.Add(c.Formula.PadRight(20) & c.Name)
				Next
				If hits.Count = 0 Then Return Fail(r, -201, "No names found for formula " & f)
			Case IsKw(w, "SUBSTRING", 3)
				For Each c As EngineComponent In db
					If c.Name.Contains(pat.Replace("*", "")) OrElse c.Synonyms.Exists(Function(s) s.Contains(pat.Replace("*", ""))) Then hits.Add(c.Name)
				Next
				If hits.Count = 0 Then Return Fail(r, -202, "No names found for " & pat)
			Case Else
				Return Fail(r, 131, "Keyword not recognised: list " & String.Join(" ", args))
		End Select
		For Each h As String In hits : Line(r, h) : Next
		Return 0
	End Function

	Private Function Matches(name As String, pat As String) As Boolean
		If pat.Contains("*") OrElse pat.Contains("?") Then Return UCase(name) Like pat
		Return UCase(name) = pat
	End Function

	' ---- show problem / problem file ---------------------------------------------------------------
	''' <summary>The re-executable script that rebuilds the state (two comment lines, then statements).</summary>
	Friend Function ProblemScript() As String
		Dim s As New StringBuilder
		Line(s, "! Problem setup written by the stand-in property engine")
		Line(s, "! Lines starting with ! are comments")
		Line(s, "remove all;")
		Dim ins As New StringBuilder("inputunits"), outs As New StringBuilder("outputunits")
		For Each p As String In PropKeys
			ins.Append(" " & LCase(p) & " " & Q & InputUnit(p) & Q)
			outs.Append(" " & LCase(p) & " " & Q & OutputUnit(p) & Q)
		Next
		Line(s, ins.ToString() & ";")
		Line(s, outs.ToString() & ";")
		Line(s, "datum enthalpy " & LCase(DatumEnthalpy) & ";")
		Line(s, "datum entropy " & LCase(DatumEntropy) & ";")
		Line(s, If(UseAmounts, "set amounts;", "set fractions;"))
		Line(s, "set physprops " & PhysProps & ";")
		Line(s, If(StartValues, "set startvalues;", "set nostartvalues;"))
		If PureData <> "" Then Line(s, "puredata " & PureData & ";")
		If CPureData <> "" Then Line(s, "cpuredata " & CPureData & ";")
		If BipData <> "" Then Line(s, "bipdata " & If(BipDataArgs <> "", BipDataArgs, BipData) & ";")
		If Title <> "" Then Line(s, "title " & Q & Title & Q & ";")
		For Each c As EngineComponent In Components
			Dim first As String = If(c.OriginalName <> "", c.OriginalName, c.Name)
			If c.Definition <> "" Then
				s.Append(c.Definition) : If Not c.Definition.EndsWith(vbCrLf) Then s.Append(vbCrLf)
			Else
				Line(s, If(c.TypeCode = "C", "ccomponents ", "components ") & Q & first & Q & ";")
			End If
			If first <> c.Name Then Line(s, "components amend " & Q & first & Q & " & " & Q & c.Name & Q & ";")
			For Each k As String In c.Amended
				Line(s, "components amend " & Q & c.Name & Q & " data " & k & " " & If(c.Data.ContainsKey(k), c.Data(k), "*") & ";;")
			Next
		Next
		Dim am As New StringBuilder
		For i As Integer = 0 To Components.Count - 1
			If Not Double.IsNaN(Components(i).Amount) Then am.Append(" " & (i + 1) & " " & AmountText(Components(i)))
		Next
		If am.Length > 0 Then Line(s, "amounts" & am.ToString() & ";")
		For Each c As String In CondNames.Concat({"VOLUME"})
			Dim v As Double = EngineCommands.GetCondition(c)
			Dim p As String = EngineCommands.CondProp(c)
			If Not Double.IsNaN(v) Then Line(s, LCase(c.Replace(" ", "")) & " " & Num(FromSI(p, v, InputUnit(p))) & ";")
		Next
		For Each b As EngineBipSet In BipSets
			Line(s, "bipset " & b.Name & " " & String.Join(" ", b.Args.Select(AddressOf QuoteIfNeeded)) & ";")
			Dim hd As String = "bipset " & b.Name & " " & String.Join(" ", b.Args.Select(AddressOf QuoteIfNeeded))
			For Each v As String In b.Values : Line(s, hd & " " & v & ";") : Next
		Next
		For Each m As EngineModel In Models
			Line(s, "model " & QuoteIfNeeded(m.Name) & " " & LCase(m.Type) & " " & String.Join(" ", m.Args.Select(Function(a) If(a = "&", a, QuoteIfNeeded(a)))) & ";")
		Next
		For Each pd As EnginePD In PDs
			Line(s, "pd " & pd.Name & " " & LCase(pd.Type) & " " & String.Join(" ", pd.Models.Select(AddressOf QuoteIfNeeded)) & ";")
			If pd.Key <> "" Then Line(s, "key " & pd.Name & " " & pd.Key & ";")
		Next
		For Each st As EngineStreamType In StreamTypes
			Dim t As New StringBuilder("streamtype " & Q & st.Name & Q)
			If st.Comps IsNot Nothing Then t.Append(" components" & ItemList(st.Comps))
			t.Append(";")
			If st.PDs IsNot Nothing Then t.Append(" pds" & ItemList(st.PDs) & ";")
			Line(s, t.ToString() & ";")
		Next
		If ActiveStreamType <> "" Then Line(s, "set streamtype " & Q & ActiveStreamType & Q & ";")
		EngineCalc.AppendProblemScript(s)
		Return s.ToString()
	End Function

	Private Function ItemList(items As List(Of String())) As String
		Dim b As New StringBuilder
		For Each a As String() In items
			b.Append(" " & Q & a(0) & Q)
			If a(1) <> "" Then b.Append("&" & Q & a(1) & Q)
		Next
		Return b.ToString()
	End Function
End Module
