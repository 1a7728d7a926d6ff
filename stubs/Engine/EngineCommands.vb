' Stand-in for the property engine MFPSE43.dll: the text interface behind MFIN - tokenizer,
' statement dispatcher and the commands that set the problem state (title, conditions, amounts,
' units, datum, components, models, BIP sets, phase descriptors, stream types, data sources),
' problem files (MFFILE, MFTIRD, write ... problem) and the message texts (MFDEMS).
' Calculations are handed to EngineCalc; listings are in EngineShow.vb.
Option Strict Off
Option Explicit On
Imports System.Text
Friend Module EngineCommands

	Private Const Q As String = """"

	Friend Function Banner() As String
		Return "Stand-in property engine 4.3.3 (plain stand-in for the engine DLLs; no licence is granted)" & vbCrLf
	End Function

	' ---- tokenizer ---------------------------------------------------------------------------
	''' <summary>Splits a command text into statements (at ; outside quotes) and each statement into tokens:
	''' blanks separate, "quoted text" is one token (unquoted, case kept), &amp; next to a quote is a token
	''' of its own, value&amp;unit stays one token. Lines starting with ! are comments. An empty list is an
	''' empty statement.</summary>
	Friend Function SplitStatements(text As String) As List(Of List(Of String))
		Dim res As New List(Of List(Of String))
		Dim cur As New List(Of String)
		Dim word As New StringBuilder
		Dim inWord As Boolean = False
		Dim lineStart As Boolean = True
		Dim i As Integer = 0
		Dim flush = Sub()
						If inWord Then cur.Add(word.ToString())
						word.Clear() : inWord = False
					End Sub
		While i < text.Length
			Dim ch As Char = text(i)
			If ch = "!"c AndAlso lineStart AndAlso Not inWord Then
				While i < text.Length AndAlso text(i) <> vbLf(0) AndAlso text(i) <> vbCr(0) : i += 1 : End While
				Continue While
			End If
			If ch = vbCr(0) OrElse ch = vbLf(0) Then
				flush() : lineStart = True : i += 1 : Continue While
			End If
			If ch = " "c OrElse ch = vbTab(0) Then
				flush() : i += 1 : Continue While
			End If
			lineStart = False
			If ch = ";"c Then
				flush() : res.Add(cur) : cur = New List(Of String) : i += 1 : Continue While
			End If
			If ch = """"c Then
				flush()
				Dim j As Integer = text.IndexOf(""""c, i + 1)
				If j < 0 Then j = text.Length
				cur.Add(text.Substring(i + 1, j - i - 1))
				i = j + 1
				Continue While
			End If
			If ch = "&"c AndAlso Not inWord Then
				cur.Add("&") : i += 1 : Continue While
			End If
			word.Append(ch) : inWord = True : i += 1
		End While
		flush()
		res.Add(cur)
		Return res
	End Function

	''' <summary>Commands whose sub-lists run up to the first empty statement (T6).</summary>
	Private Function IsListCommand(tk As List(Of String)) As Boolean
		Dim k As String = UCase(tk(0))
		Dim hasErase As Boolean = tk.Exists(Function(t) UCase(t) = "ERASE")
		If IsKw(k, "STREAMTYPE", 6) Then Return Not hasErase
		If k = "PVTANALYSIS" OrElse k = "BLACKOIL" OrElse k = "TABLE" OrElse IsKw(k, "PETROFRACS", 6) Then Return Not hasErase
		If k = "MATCH" AndAlso tk.Count > 1 AndAlso UCase(tk(1)) = "TABLE" Then Return Not hasErase
		If (IsKw(k, "COMPONENTS", 4) OrElse IsKw(k, "CCOMPONENTS", 5)) AndAlso tk.Count > 1 AndAlso UCase(tk(1)) = "AMEND" Then
			Return tk.Exists(Function(t) UCase(t) = "DATA")
		End If
		Return False
	End Function

	''' <summary>Runs every statement of text; returns the status (T1): errors, or -warnings, or 0.</summary>
	Friend Function Execute(text As String, reply As StringBuilder) As Integer
		Dim z As Integer = text.IndexOf(ChrW(0))
		If z >= 0 Then text = text.Substring(0, z)
		EngineState.LastMessage = ""
		Dim stmts As List(Of List(Of String)) = SplitStatements(text)
		Dim errors, warns As Integer
		Dim i As Integer = 0
		While i < stmts.Count
			Dim tk As List(Of String) = stmts(i)
			i += 1
			If tk.Count = 0 Then Continue While
			Dim subs As New List(Of List(Of String))
			If IsListCommand(tk) Then
				While i < stmts.Count AndAlso stmts(i).Count > 0
					subs.Add(stmts(i)) : i += 1
				End While
				i += 1
			End If
			Dim s As Integer
			Try
				If EngineCalc.IsCalc(tk) Then
					Dim start As Integer = reply.Length
					s = EngineCalc.Run(tk, subs, reply)
					EngineCalc.KeepResults(tk, s, reply.ToString(start, reply.Length - start))
				Else
					s = Command(tk, subs, reply)
				End If
			Catch ex As Exception
				reply.Append(ErrorBlock(131, "Statement not processed: " & String.Join(" ", tk) & " (" & ex.Message & ")"))
				s = 1
			End Try
			If s > 0 Then errors += s Else warns -= s
		End While
		Return If(errors > 0, errors, -warns)
	End Function

	' ---- dispatcher --------------------------------------------------------------------------
	Private Function Command(tk As List(Of String), subs As List(Of List(Of String)), r As StringBuilder) As Integer
		Dim k As String = UCase(tk(0))
		If k = "TITLE" Then
			EngineState.Title = String.Join(" ", tk.Skip(1))
			Return 0
		End If
		Dim cond As String = CondKey(k)
		If cond <> "" Then Return SetCondition(cond, tk, r)
		If IsKw(k, "AMOUNTS", 6) Then Return SetAmounts(tk, r)
		If IsKw(k, "INPUTUNITS", 9) Then Return SetUnits(tk, True, False, r)
		If IsKw(k, "OUTPUTUNITS", 10) Then Return SetUnits(tk, False, True, r)
		If IsKw(k, "UNITS", 4) Then Return SetUnits(tk, True, True, r)
		If k = "DATUM" Then Return SetDatum(tk, r)
		If k = "SET" Then Return SetOption(tk, r)
		If IsKw(k, "COMPONENTS", 4) Then Return ComponentCommand(tk, subs, "", r)
		If IsKw(k, "CCOMPONENTS", 5) Then Return ComponentCommand(tk, subs, "C", r)
		If k = "PD" OrElse k = "PDS" Then Return PdCommand(tk, r)
		If k = "KEY" Then Return KeyCommand(tk, r)
		If k = "MODEL" OrElse k = "MODELS" Then Return ModelCommand(tk, r)
		If k = "BIPSET" OrElse k = "BIPSETS" Then Return BipSetCommand(tk, r)
		If IsKw(k, "STREAMTYPE", 6) Then Return StreamTypeCommand(tk, subs, r)
		If k = "REMOVE" OrElse k = "PURGE" Then Return RemoveCommand(tk, r)
		If k = "PUREDATA" OrElse k = "CPUREDATA" OrElse k = "BIPDATA" Then Return DataSource(tk, r)
		If k = "SHOW" Then Return EngineShow.Show(tk, r)
		If k = "LIST" Then Return EngineShow.List(tk, r)
		If k = "WRITE" Then Return WriteCommand(tk, r)
		r.Append(ErrorBlock(130, "Command not recognised: " & tk(0)))
		Return 1
	End Function

	' ---- conditions, amounts, units ------------------------------------------------------------
	''' <summary>Condition name for a keyword (first letters of the word), "" if none.</summary>
	Private Function CondKey(k As String) As String
		If IsKw(k, "TEMPERATURE", 4) Then Return "TEMPERATURE"
		If IsKw(k, "PRESSURE", 5) Then Return "PRESSURE"
		If IsKw(k, "DENSITY", 4) Then Return "DENSITY"
		If IsKw(k, "ENTHALPY", 4) Then Return "ENTHALPY"
		If IsKw(k, "ENTROPY", 4) Then Return "ENTROPY"
		If IsKw(k, "INTERNALENERGY", 5) Then Return "INTERNAL ENERGY"
		If IsKw(k, "VOLUME", 3) Then Return "VOLUME"
		Return ""
	End Function

	''' <summary>Unit property of a condition.</summary>
	Friend Function CondProp(cond As String) As String
		Select Case cond
			Case "INTERNAL ENERGY" : Return "ENTHALPY"
			Case "VOLUME" : Return "DENSITY"
			Case Else : Return cond
		End Select
	End Function

	''' <summary>A condition in SI (NaN if unset).</summary>
	Friend Function GetCondition(cond As String) As Double
		Select Case cond
			Case "TEMPERATURE" : Return EngineState.T
			Case "PRESSURE" : Return EngineState.P
			Case "DENSITY" : Return EngineState.Density
			Case "ENTHALPY" : Return EngineState.Enthalpy
			Case "ENTROPY" : Return EngineState.Entropy
			Case "INTERNAL ENERGY" : Return EngineState.InternalEnergy
			Case Else : Return EngineState.Volume
		End Select
	End Function

	Private Sub PutCondition(cond As String, v As Double)
		Select Case cond
			Case "TEMPERATURE" : EngineState.T = v
			Case "PRESSURE" : EngineState.P = v
			Case "DENSITY" : EngineState.Density = v
			Case "ENTHALPY" : EngineState.Enthalpy = v
			Case "ENTROPY" : EngineState.Entropy = v
			Case "INTERNAL ENERGY" : EngineState.InternalEnergy = v
			Case Else : EngineState.Volume = v
		End Select
	End Sub

	''' <summary>A value token (number, value&amp;unit, or number then unit token) in SI; unset for *.
	''' Returns False (and an error block) when it is not a value.</summary>
	Friend Function ReadValue(prop As String, tk As List(Of String), ByRef i As Integer, ByRef si As Double, r As StringBuilder, Optional mw As Double = Double.NaN) As Boolean
		If i >= tk.Count OrElse tk(i) = "*" Then
			si = Double.NaN : i += 1 : Return True
		End If
		Dim unit As String = ""
		Dim v As Double = SplitValueUnit(tk(i), unit)
		If Double.IsNaN(v) Then
			r.Append(ErrorBlock(120, "Value is not a valid number: " & tk(i)))
			Return False
		End If
		i += 1
		If unit = "" AndAlso i < tk.Count AndAlso FindUnit(prop, tk(i)) IsNot Nothing Then unit = tk(i) : i += 1
		If Math.Abs(v) >= DLARGE / 10 Then si = Double.NaN : Return True ' the undefined marker
		If unit = "" Then unit = InputUnit(prop)
		If FindUnit(prop, unit) Is Nothing Then
			r.Append(ErrorBlock(110, "Unit not recognised: " & unit))
			Return False
		End If
		If prop = "DENSITY" AndAlso v = 0 AndAlso FindUnit(prop, unit).Kind.StartsWith("i") Then si = Double.NaN : Return True
		si = ToSI(prop, v, unit, mw)
		Return True
	End Function

	Private Function SetCondition(cond As String, tk As List(Of String), r As StringBuilder) As Integer
		Dim i As Integer = 1
		Dim v As Double
		If tk.Count < 2 Then
			r.Append(ErrorBlock(120, "No value given for " & cond))
			Return 1
		End If
		If Not ReadValue(CondProp(cond), tk, i, v, r) Then Return 1
		PutCondition(cond, v)
		Return 0
	End Function

	''' <summary>amounts n v [n v ...]; the key may be a number or a component name; * = unset.</summary>
	Private Function SetAmounts(tk As List(Of String), r As StringBuilder) As Integer
		Dim i As Integer = 1
		Dim errs As Integer
		While i < tk.Count
			Dim ci As Integer = IndexOfComponent(tk(i))
			If ci < 0 Then
				r.Append(ErrorBlock(140, "Component not in the problem: " & tk(i)))
				Return errs + 1
			End If
			i += 1
			Dim v As Double
			If Not ReadValue("AMOUNTS", tk, i, v, r, MWOf(Components(ci))) Then Return errs + 1
			Components(ci).Amount = v
		End While
		Return errs
	End Function

	''' <summary>Molar mass of a component for mass units (1 if not known).</summary>
	Friend Function MWOf(c As EngineComponent) As Double
		If Not Double.IsNaN(c.MW) AndAlso c.MW > 0 Then Return c.MW
		If c.Data.ContainsKey("MW") AndAlso Not Double.IsNaN(ParseNumber(c.Data("MW"))) Then Return ParseNumber(c.Data("MW"))
		Return 1
	End Function

	Private Function SetUnits(tk As List(Of String), inp As Boolean, outp As Boolean, r As StringBuilder) As Integer
		Dim i As Integer = 1
		While i + 1 < tk.Count
			Dim p As String = PropKey(tk(i))
			If p = "" Then
				r.Append(ErrorBlock(111, "Property name not recognised: " & tk(i)))
				Return 1
			End If
			Dim u As EngineUnit = FindUnit(p, tk(i + 1))
			If u Is Nothing Then
				r.Append(ErrorBlock(110, "Unit not recognised for " & p & ": " & tk(i + 1)))
				Return 1
			End If
			If inp Then InUnits(p) = u.Name
			If outp Then OutUnits(p) = u.Name
			i += 2
		End While
		If i < tk.Count Then
			r.Append(ErrorBlock(110, "No unit given for " & tk(i)))
			Return 1
		End If
		Return 0
	End Function

	Private Function SetDatum(tk As List(Of String), r As StringBuilder) As Integer
		Dim i As Integer = 1
		While i + 1 < tk.Count
			Dim p As String = UCase(tk(i)), v As String = UCase(tk(i + 1))
			If IsKw(p, "ENTHALPY", 4) AndAlso (v = "ELEMENTS" OrElse v = "COMPOUND") Then
				DatumEnthalpy = v
			ElseIf IsKw(p, "ENTROPY", 4) AndAlso (v = "ELEMENTS" OrElse v = "COMPOUND" OrElse v = "STANDARD") Then
				DatumEntropy = v
			Else
				r.Append(ErrorBlock(131, "Datum not recognised: " & tk(i) & " " & tk(i + 1)))
				Return 1
			End If
			i += 2
		End While
		Return 0
	End Function

	Private Function SetOption(tk As List(Of String), r As StringBuilder) As Integer
		Dim w As String = If(tk.Count > 1, UCase(tk(1)), "")
		Select Case True
			Case IsKw(w, "FRACTIONS", 4) : UseAmounts = False
			Case IsKw(w, "AMOUNTS", 4) : UseAmounts = True
			Case IsKw(w, "PHYSPROPS", 4)
				Dim code As String = If(tk.Count > 2, UCase(tk(2)), "0")
				If code = "" OrElse Not Char.IsDigit(code(0)) Then
					r.Append(ErrorBlock(131, "Property output code not recognised: " & code))
					Return 1
				End If
				PhysProps = code
			Case IsKw(w, "STARTVALUES", 5) : StartValues = True
			Case IsKw(w, "NOSTARTVALUES", 7) : StartValues = False
			Case IsKw(w, "NOSTREAMTYPE", 8) : ActiveStreamType = ""
			Case IsKw(w, "STREAMTYPE", 6)
				Dim n As String = If(tk.Count > 2, UCase(Trim(tk(2))), "")
				If n <> "" AndAlso Not StreamTypes.Exists(Function(s) s.Name = n) Then
					r.Append(ErrorBlock(275, "Stream type not defined: " & n))
					Return 1
				End If
				ActiveStreamType = n
			Case Else
				r.Append(ErrorBlock(131, "Keyword not recognised: set " & w))
				Return 1
		End Select
		Return 0
	End Function

	Private Function DataSource(tk As List(Of String), r As StringBuilder) As Integer
		Dim k As String = UCase(tk(0))
		Dim rest As New List(Of String)(tk.Skip(1))
		If rest.Count > 0 AndAlso UCase(rest(0)) = "ERASE" Then rest.Clear()
		Select Case k
			Case "PUREDATA"
				If rest.Count = 0 Then PureData = "" : Return 0
				Dim n As String = UCase(String.Join(" ", rest.Where(Function(t) Not t.Contains(".") AndAlso Not t.Contains("\") AndAlso Not t.Contains("/"))))
				PureData = If(n = "OWNINFODATA", "OwnInfodata", n)
			Case "CPUREDATA"
				CPureData = UCase(String.Join(" ", rest))
			Case Else
				BipData = If(rest.Count = 0, "", UCase(rest.Find(Function(t) Not t.Contains(".") AndAlso Not t.Contains("\") AndAlso Not t.Contains("/") AndAlso UCase(t) <> "OILANDGAS")))
				If BipData Is Nothing Then BipData = ""
				BipDataArgs = String.Join(" ", rest.Select(Function(t) QuoteIfNeeded(t)))
		End Select
		Return 0
	End Function

	' ---- components -------------------------------------------------------------------------------
	Private Function ComponentCommand(tk As List(Of String), subs As List(Of List(Of String)), typeCode As String, r As StringBuilder) As Integer
		Dim args As New List(Of String)(tk.Skip(1))
		If args.Count > 0 AndAlso UCase(args(0)) = "AMEND" Then Return AmendComponent(args, subs, r)
		Dim mode As String = ""
		If args.Count > 0 AndAlso (UCase(args(0)) = "INSERT" OrElse UCase(args(0)) = "OVERWRITE") Then mode = UCase(args(0)) : args.RemoveAt(0)
		Dim isErase As Boolean = args.Count > 0 AndAlso UCase(args(args.Count - 1)) = "ERASE"
		If isErase Then
			args.RemoveAt(args.Count - 1)
			Dim found As Boolean = False
			' a name with spaces may come unquoted (frmInhibitorCalc: components SODIUM ION erase;)
			For Each a As String In {String.Join(" ", args)}.Concat(args)
				Dim ci As Integer = IndexOfComponent(a)
				If ci >= 0 Then Components.RemoveAt(ci) : found = True : Exit For
			Next
			If Not found Then
				r.Append(ErrorBlock(210, "Component not in the problem: " & String.Join(" ", args)))
				Return 1
			End If
			Return 0
		End If
		Dim pos As Integer = -1
		If args.Count > 0 AndAlso Integer.TryParse(args(0), pos) Then args.RemoveAt(0) Else pos = -1
		Dim errs As Integer
		For Each a As String In args
			If a = "&" Then Continue For
			Dim c As EngineComponent = FindDbComponent(a)
			If c Is Nothing Then
				r.Append(ErrorBlock(210, "Component " & a & " not found in databank"))
				errs += 1 : Continue For
			End If
			If typeCode <> "" Then c.TypeCode = typeCode : c.DbType = JTCOND
			Dim old As Integer = IndexOfComponent(c.Name)
			If mode = "OVERWRITE" AndAlso pos >= 1 AndAlso pos <= Components.Count Then
				If old >= 0 AndAlso old <> pos - 1 Then
					r.Append(ErrorBlock(475, "Component " & c.Name & " already entered"))
					errs += 1 : Continue For
				End If
				Components(pos - 1) = c
				pos += 1
				Continue For
			End If
			If old >= 0 Then
				r.Append(ErrorBlock(475, "Component " & c.Name & " already entered"))
				errs += 1 : Continue For
			End If
			If pos >= 1 AndAlso pos <= Components.Count Then
				Components.Insert(pos - 1, c) : pos += 1
			Else
				Components.Add(c)
			End If
		Next
		Return errs
	End Function

	''' <summary>components amend "OLD" &amp; "NEW" (rename) or components amend "X" data PROP v ... (data).</summary>
	Private Function AmendComponent(args As List(Of String), subs As List(Of List(Of String)), r As StringBuilder) As Integer
		Dim c As EngineComponent = If(args.Count > 1, FindComponent(args(1)), Nothing)
		If c Is Nothing Then
			r.Append(ErrorBlock(210, "Component not in the problem: " & If(args.Count > 1, args(1), "")))
			Return 1
		End If
		If args.Count > 3 AndAlso args(2) = "&" Then
			If IndexOfComponent(args(3)) >= 0 Then
				r.Append(ErrorBlock(475, "Component " & args(3) & " already entered"))
				Return 1
			End If
			If c.OriginalName = "" Then c.OriginalName = c.Name
			c.Name = UCase(Trim(args(3)))
			Return 0
		End If
		Dim all As New List(Of String)
		Dim di As Integer = args.FindIndex(Function(t) UCase(t) = "DATA")
		If di >= 0 Then all.AddRange(args.Skip(di + 1))
		For Each s As List(Of String) In subs : all.AddRange(s) : Next
		If all.Count = 0 Then Return 0
		Dim prop As String = UCase(all(0))
		Dim vals As String = String.Join(" ", all.Skip(1))
		If vals = "*" Then c.Data.Remove(prop) Else c.Data(prop) = vals
		If Not c.Amended.Contains(prop) Then c.Amended.Add(prop)
		Dim v As Double = ParseNumber(If(all.Count > 1, all(1), ""))
		Dim mark As Double = If(vals = "*", Double.NaN, v)
		Select Case prop
			Case "MW" : If vals = "*" OrElse Not Double.IsNaN(v) Then c.MW = If(vals = "*", DbValue(c, 1), v)
			Case "SG" : If vals = "*" OrElse Not Double.IsNaN(v) Then c.SG = If(vals = "*", DbValue(c, 39), v)
			Case "TCRIT" : If vals = "*" OrElse Not Double.IsNaN(v) Then c.Tc = If(vals = "*", DbValue(c, 2), ToSI("TEMPERATURE", v, InputUnit("TEMPERATURE")))
			Case "PCRIT" : If vals = "*" OrElse Not Double.IsNaN(v) Then c.Pc = If(vals = "*", DbValue(c, 3), ToSI("PRESSURE", v, InputUnit("PRESSURE")))
			Case "ACENTRICFACTOR", "OMEGA" : If vals = "*" OrElse Not Double.IsNaN(v) Then c.Omega = If(vals = "*", DbValue(c, 5), v)
			Case "TBOIL" : If vals = "*" OrElse Not Double.IsNaN(v) Then c.Tb = If(vals = "*", DbValue(c, 6), ToSI("TEMPERATURE", v, InputUnit("TEMPERATURE")))
		End Select
		Return 0
	End Function

	''' <summary>The databank value of a component property (for `data PROP *`): 1 MW, 2 Tc, 3 Pc, 5 omega, 6 Tb, 39 SG.</summary>
	Private Function DbValue(c As EngineComponent, j As Integer) As Double
		Dim d As EngineComponent = FindDbComponent(If(c.OriginalName <> "", c.OriginalName, c.Name))
		If d Is Nothing Then Return Double.NaN
		Select Case j
			Case 1 : Return d.MW
			Case 2 : Return d.Tc
			Case 3 : Return d.Pc
			Case 5 : Return d.Omega
			Case 6 : Return d.Tb
			Case Else : Return d.SG
		End Select
	End Function

	''' <summary>Numeric component property for AYPCNR (J: 1 MW, 2 Tc, 3 Pc, 5 omega, 22 type, 39 SG, 45 carbon number).</summary>
	Friend Function ComponentProperty(c As EngineComponent, j As Integer) As Double
		Dim v As Double
		Select Case j
			Case JMOLWT : v = MWOf(c)
			Case JTCRIT : v = c.Tc
			Case JPCRIT : v = c.Pc
			Case JACNTR : v = c.Omega
			Case JLSG60 : v = c.SG
			Case JPHTYP : Return TypeNumber(c)
			Case JCNUMB
				If c.Data.ContainsKey("CNUMBER") Then Return ParseNumber(c.Data("CNUMBER"))
				Dim m As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(c.Formula, "^C(\d+)H")
				If m.Success Then Return CDbl(m.Groups(1).Value)
				Return Math.Round(MWOf(c) / 14.027)
			Case Else : v = 0
		End Select
		Return If(Double.IsNaN(v), 0, v)
	End Function

	''' <summary>The engine's component type number (MFVBVER JT* codes) from the type code.</summary>
	Friend Function TypeNumber(c As EngineComponent) As Integer
		Select Case c.TypeCode
			Case "C" : Return JTCOND
			Case "P" : Return JTPET
			Case "AS" : Return JTASP
			Case "AI" : Return JTNASP
			Case "R" : Return JTRES
			Case "RI" : Return JTNRES
			Case "N" : Return JTNPAR
			Case "I" : Return JTNNP
			Case "IO" : Return JTION
			Case Else : Return c.DbType
		End Select
	End Function

	' ---- phase descriptors, models, BIP sets, stream types -----------------------------------------
	Private Function PdCommand(tk As List(Of String), r As StringBuilder) As Integer
		If tk.Count < 2 Then r.Append(ErrorBlock(131, "No phase descriptor name")) : Return 1
		Dim n As String = UCase(tk(1))
		Dim idx As Integer = PDs.FindIndex(Function(p) p.Name = n)
		If tk.Count > 2 AndAlso UCase(tk(2)) = "ERASE" Then
			If idx < 0 Then r.Append(ErrorBlock(274, "Phase descriptor not defined: " & n)) : Return 1
			PDs.RemoveAt(idx)
			Return 0
		End If
		If tk.Count < 3 Then r.Append(ErrorBlock(131, "No phase type for phase descriptor " & n)) : Return 1
		Dim pd As New EnginePD With {.Name = n, .Type = UCase(tk(2))}
		For Each m As String In tk.Skip(3) : pd.Models.Add(UCase(m)) : Next
		If idx >= 0 Then pd.Key = PDs(idx).Key : PDs(idx) = pd Else PDs.Add(pd)
		Return 0
	End Function

	Private Function KeyCommand(tk As List(Of String), r As StringBuilder) As Integer
		Dim n As String = If(tk.Count > 1, UCase(tk(1)), "")
		Dim pd As EnginePD = PDs.Find(Function(p) p.Name = n)
		If pd Is Nothing Then r.Append(ErrorBlock(274, "Phase descriptor not defined: " & n)) : Return 1
		pd.Key = String.Join(" ", tk.Skip(2).Select(Function(t) NormalCAS(UCase(t))))
		Return 0
	End Function

	Private Function ModelCommand(tk As List(Of String), r As StringBuilder) As Integer
		If tk.Count < 2 Then r.Append(ErrorBlock(131, "No model name")) : Return 1
		Dim n As String = UCase(tk(1))
		Dim idx As Integer = Models.FindIndex(Function(x) x.Name = n)
		If tk.Count > 2 AndAlso UCase(tk(2)) = "ERASE" Then
			If idx < 0 Then r.Append(ErrorBlock(273, "Model not defined: " & n)) : Return 1
			Models.RemoveAt(idx)
			Return 0
		End If
		If tk.Count < 3 Then r.Append(ErrorBlock(131, "No model type for model " & n)) : Return 1
		Dim m As New EngineModel With {.Name = n, .Type = UCase(tk(2))}
		m.Args.AddRange(tk.Skip(3))
		If idx >= 0 Then Models(idx) = m Else Models.Add(m)
		Return 0
	End Function

	''' <summary>bipset NAME n [options]; bipset ID * * [options]; bipset ID n [options] i j v ... (pair values).</summary>
	Private Function BipSetCommand(tk As List(Of String), r As StringBuilder) As Integer
		If tk.Count < 2 Then r.Append(ErrorBlock(131, "No BIP set name")) : Return 1
		Dim n As String = UCase(tk(1))
		Dim b As EngineBipSet = BipSets.Find(Function(x) x.Name = n)
		Dim num As Integer
		If b Is Nothing AndAlso Integer.TryParse(n, num) AndAlso num >= 1 AndAlso num <= BipSets.Count Then b = BipSets(num - 1)
		If tk.Count > 2 AndAlso UCase(tk(2)) = "ERASE" Then
			If b Is Nothing Then r.Append(ErrorBlock(276, "BIP set not defined: " & n)) : Return 1
			BipSets.Remove(b)
			Return 0
		End If
		' split: header words, then numbers i j v...
		Dim i As Integer = 2
		Dim head As New List(Of String)
		If i < tk.Count Then head.Add(tk(i)) : i += 1 ' multiplicity or *
		While i < tk.Count AndAlso Double.IsNaN(ParseNumber(tk(i))) AndAlso tk(i) <> "*" OrElse (i < tk.Count AndAlso tk(i) = "*" AndAlso head.Count = 1)
			head.Add(tk(i)) : i += 1
		End While
		Dim values As List(Of String) = tk.Skip(i).ToList()
		If b Is Nothing Then
			b = New EngineBipSet With {.Name = n}
			BipSets.Add(b)
		End If
		' header: keep the stored options, replacing those given (* keeps)
		Dim opts As New List(Of String)(b.Args)
		For j As Integer = 0 To head.Count - 1
			If head(j) = "*" Then Continue For
			If j = 0 Then
				If opts.Count = 0 Then opts.Add(head(j)) Else opts(0) = head(j)
			Else
				Dim w As String = LCase(head(j))
				Dim grp As String() = BipGroup(w)
				opts.RemoveAll(Function(o) grp.Contains(LCase(o)))
				opts.Add(w)
			End If
		Next
		b.Args = opts
		If values.Count >= 3 Then
			Dim key As String = values(0) & " " & values(1)
			b.Values.RemoveAll(Function(v) v.StartsWith(key & " "))
			b.Values.Add(String.Join(" ", values))
		ElseIf values.Count > 0 Then
			r.Append(ErrorBlock(120, "Incomplete BIP values for " & n))
			Return 1
		End If
		Return 0
	End Function

	Private ReadOnly BipFunctions As String() = {"constant", "linear", "quadratic", "virial2"}
	Private ReadOnly BipKinds As String() = {"eos", "eosv", "gergt", "gergv", "gergf", "association", "elecdh", "elecsecvi", "electhivi", "activity"}
	Private ReadOnly BipUnits As String() = {"j/mol", "cal/mol", "k", "none", "aspen"}
	Private Function BipGroup(w As String) As String()
		If BipFunctions.Contains(w) Then Return BipFunctions
		If BipKinds.Contains(w) Then Return BipKinds
		If BipUnits.Contains(w) Then Return BipUnits
		Return {w}
	End Function

	Private Function StreamTypeCommand(tk As List(Of String), subs As List(Of List(Of String)), r As StringBuilder) As Integer
		Dim all As New List(Of String)(tk.Skip(1))
		If all.Count = 0 OrElse IsKw(all(0), "COMPONENTS", 4) OrElse IsKw(all(0), "PDS", 2) OrElse Trim(all(0)) = "" Then Return 0
		Dim n As String = UCase(Trim(all(0)))
		If all.Count > 1 AndAlso UCase(all(1)) = "ERASE" Then
			Dim k As Integer = StreamTypes.RemoveAll(Function(s) s.Name = n)
			If k = 0 Then r.Append(ErrorBlock(275, "Stream type not defined: " & n)) : Return 1
			If ActiveStreamType = n Then ActiveStreamType = ""
			Return 0
		End If
		all.RemoveAt(0)
		For Each s As List(Of String) In subs : all.AddRange(s) : Next
		Dim st As New EngineStreamType With {.Name = n}
		Dim cur As List(Of String()) = Nothing
		Dim i As Integer = 0
		While i < all.Count
			Dim t As String = all(i)
			If IsKw(t, "COMPONENTS", 4) Then
				If st.Comps Is Nothing Then st.Comps = New List(Of String())
				cur = st.Comps
			ElseIf UCase(t) = "PDS" OrElse UCase(t) = "PD" Then
				If st.PDs Is Nothing Then st.PDs = New List(Of String())
				cur = st.PDs
			ElseIf t = "&" Then
				If cur IsNot Nothing AndAlso cur.Count > 0 AndAlso i + 1 < all.Count Then cur(cur.Count - 1)(1) = UCase(Trim(all(i + 1))) : i += 1
			ElseIf cur IsNot Nothing AndAlso Trim(t) <> "" Then
				Dim nm As String = UCase(Trim(t)), al As String = ""
				If nm.Contains("&") Then al = nm.Substring(nm.IndexOf("&"c) + 1) : nm = nm.Substring(0, nm.IndexOf("&"c))
				If cur Is st.Comps Then
					Dim c As EngineComponent = FindComponent(nm)
					If c Is Nothing Then r.Append(ErrorBlock(210, "Component not in the problem: " & nm)) : Return 1
					nm = c.Name
				ElseIf Not PDs.Exists(Function(p) p.Name = nm) Then
					r.Append(ErrorBlock(274, "Phase descriptor not defined: " & nm)) : Return 1
				End If
				cur.Add(New String() {nm, al})
			End If
			i += 1
		End While
		Dim idx As Integer = StreamTypes.FindIndex(Function(s) s.Name = n)
		If idx >= 0 Then StreamTypes(idx) = st Else StreamTypes.Add(st)
		Return 0
	End Function

	Private Function RemoveCommand(tk As List(Of String), r As StringBuilder) As Integer
		If UCase(tk(0)) = "PURGE" Then Return 0 ' unused items are not kept apart: nothing to purge
		For Each w As String In tk.Skip(1).Select(Function(x) UCase(x))
			Select Case True
				Case w = "ALL" : ResetProblem() : EngineCalc.Reset()
				Case IsKw(w, "COMPONENTS", 4) : Components.Clear() : StreamTypes.Clear() : ActiveStreamType = ""
				Case w = "PD" OrElse w = "PDS" : PDs.Clear()
				Case IsKw(w, "MODELS", 5) : Models.Clear()
				Case IsKw(w, "BIPSETS", 6) : BipSets.Clear()
				Case w = "STS" OrElse IsKw(w, "STREAMTYPES", 6) : StreamTypes.Clear() : ActiveStreamType = ""
				Case w = "TITLE" : Title = ""
				Case Else
					r.Append(ErrorBlock(131, "Keyword not recognised: remove " & w))
					Return 1
			End Select
		Next
		Return 0
	End Function

	''' <summary>Resets everything to the start-up state (MFSTR2).</summary>
	Friend Sub ResetAll()
		ResetProblem()
		InUnits.Clear() : OutUnits.Clear()
		DatumEnthalpy = "COMPOUND" : DatumEntropy = "COMPOUND" : UseAmounts = False : PhysProps = "0"
		PureData = "INFODATA" : CPureData = "" : BipData = "INFOBIPS" : BipDataArgs = ""
		LastMessage = ""
		EngineCalc.Reset()
	End Sub

	' ---- problem files ----------------------------------------------------------------------------
	''' <summary>A path as given, or with \ turned into / when that is what exists (Linux).</summary>
	Friend Function LocalPath(p As String) As String
		If IO.File.Exists(p) OrElse IO.Path.DirectorySeparatorChar = "\"c Then Return p
		Return p.Replace("\"c, "/"c)
	End Function

	Private Function WriteCommand(tk As List(Of String), r As StringBuilder) As Integer
		If tk.Count < 3 OrElse Not IsKw(tk(2), "PROBLEM", 4) Then
			r.Append(ErrorBlock(131, "Keyword not recognised: write " & String.Join(" ", tk.Skip(1))))
			Return 1
		End If
		Try
			IO.File.WriteAllText(LocalPath(tk(1)), EngineShow.ProblemScript())
		Catch ex As Exception
			r.Append(ErrorBlock(386, "Unable to write the problem file " & tk(1)))
			Return 1
		End Try
		Return 0
	End Function

	''' <summary>MFFILE: reset, then run the file's script; code 385 if it cannot be read.</summary>
	Friend Function LoadProblem(path As String) As Integer
		Dim text As String
		Try
			text = IO.File.ReadAllText(LocalPath(path))
		Catch ex As Exception
			EngineState.LastMessage = ""
			EngineState.LastReply = ErrorBlock(385, "Unable to open the problem file " & path)
			Return 1
		End Try
		ResetProblem()
		EngineCalc.Reset()
		Dim reply As New StringBuilder
		Dim s As Integer = Execute(text, reply)
		EngineState.LastReply = reply.ToString()
		Return s
	End Function

	''' <summary>MFTIRD: the text of the first title statement of a problem file ("" if none).</summary>
	Friend Function ReadFileTitle(path As String) As String
		Try
			For Each st As List(Of String) In SplitStatements(IO.File.ReadAllText(LocalPath(path)))
				If st.Count > 0 AndAlso UCase(st(0)) = "TITLE" Then Return String.Join(" ", st.Skip(1))
			Next
		Catch ex As Exception
		End Try
		Return ""
	End Function

	' ---- messages ---------------------------------------------------------------------------------
	Private mMessages As Dictionary(Of Integer, String)

	''' <summary>The text of a message code from mflash.msg ("" if unknown).</summary>
	Friend Function MessageText(code As Integer) As String
		If mMessages Is Nothing Then
			mMessages = New Dictionary(Of Integer, String)
			Dim f As String = DataFile("mflash.msg")
			If f <> "" Then
				For Each line As String In IO.File.ReadAllLines(f)
					Dim p As Integer = line.IndexOf("|"c)
					Dim n As Integer
					If p > 0 AndAlso Integer.TryParse(line.Substring(0, p), n) Then mMessages(n) = line.Substring(p + 1)
				Next
			End If
		End If
		Dim t As String = ""
		If mMessages.TryGetValue(Math.Abs(code), t) Then Return t
		Return ""
	End Function

	''' <summary>Quotes a token for a script when it holds blanks or separators.</summary>
	Friend Function QuoteIfNeeded(t As String) As String
		If t = "" OrElse t.IndexOfAny(" ;&!""".ToCharArray()) >= 0 Then Return Q & t & Q
		Return t
	End Function
End Module
