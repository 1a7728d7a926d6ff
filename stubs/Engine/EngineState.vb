' Stand-in for the property engine MFPSE43.dll: the problem state that commands set (components,
' conditions, units, models, phase descriptors, stream types ...), the unit tables with their real
' conversions, the component databank read from infodata.bin, and small helpers shared by the
' command dispatcher (EngineCommands.vb) and the calculations (EngineCalc*.vb).
Option Strict Off
Option Explicit On

''' <summary>One component of the problem or of the databank; values in SI (K, Pa, g/mol).</summary>
Friend Class EngineComponent
	Friend Name As String = ""
	Friend TypeCode As String = "" ' "" fluid, C, P, AS, AI, R, RI, N, I, IO
	Friend Formula As String = ""
	Friend CAS As String = ""
	Friend MW As Double = Double.NaN
	Friend Tc As Double = Double.NaN
	Friend Pc As Double = Double.NaN
	Friend Omega As Double = Double.NaN
	Friend Tb As Double = Double.NaN
	Friend SG As Double = Double.NaN
	Friend Amount As Double = Double.NaN ' mol, NaN = unset
	Friend Synonyms As New List(Of String)
	Friend DbType As Integer = 1 ' engine type code (JTNORM ...), see AYPCNR J=22
	''' <summary>Data entered with `components amend ... data` or petrofracs: upper-case property -> text.</summary>
	Friend Data As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
	''' <summary>The text of the defining statement for non-databank components (petrofracs ...), replayed by show problem.</summary>
	Friend Definition As String = ""
	''' <summary>The name the component was entered under (databank or Definition name) when renamed; "" if never renamed.</summary>
	Friend OriginalName As String = ""
	''' <summary>Data properties changed by `components amend ... data` (replayed after the Definition).</summary>
	Friend Amended As New List(Of String)

	Friend Function Clone() As EngineComponent
		Dim c As EngineComponent = DirectCast(MemberwiseClone(), EngineComponent)
		c.Synonyms = New List(Of String)(Synonyms)
		c.Data = New Dictionary(Of String, String)(Data, StringComparer.OrdinalIgnoreCase)
		c.Amended = New List(Of String)(Amended)
		Return c
	End Function
End Class

''' <summary>A model (`model NAME TYPE args;`): name and type upper-case, arguments as sent.</summary>
Friend Class EngineModel
	Friend Name As String = ""
	Friend Type As String = ""
	Friend Args As New List(Of String)
End Class

''' <summary>A phase descriptor (`pd NAME TYPE m1 ... ;`) with its key (`key NAME [not] carn;`).</summary>
Friend Class EnginePD
	Friend Name As String = ""
	Friend Type As String = ""
	Friend Models As New List(Of String)
	Friend Key As String = ""
End Class

''' <summary>A BIP set: header arguments and the pair values entered.</summary>
Friend Class EngineBipSet
	Friend Name As String = ""
	Friend Args As New List(Of String)
	Friend Values As New List(Of String) ' each an edit statement's tokens after the name, joined
End Class

''' <summary>A stream type: component and PD lists (name, alias); Nothing = all.</summary>
Friend Class EngineStreamType
	Friend Name As String = ""
	Friend Comps As List(Of String()) = Nothing
	Friend PDs As List(Of String()) = Nothing
End Class

Friend Module EngineState

	Friend Const UNSET As Double = Double.NaN

	' ---- problem state --------------------------------------------------------------------
	Friend Title As String = ""
	Friend Components As New List(Of EngineComponent)
	''' <summary>Conditions in SI: T [K], P [Pa], density [mol/m3], H, U [J/mol], S [J/mol/K], V [m3/mol].</summary>
	Friend T As Double = Double.NaN
	Friend P As Double = Double.NaN
	Friend Density As Double = Double.NaN
	Friend Enthalpy As Double = Double.NaN
	Friend Entropy As Double = Double.NaN
	Friend InternalEnergy As Double = Double.NaN
	Friend Volume As Double = Double.NaN
	Friend Models As New List(Of EngineModel)
	Friend PDs As New List(Of EnginePD)
	Friend BipSets As New List(Of EngineBipSet)
	Friend StreamTypes As New List(Of EngineStreamType)
	Friend ActiveStreamType As String = ""
	Friend PureData As String = "INFODATA"
	Friend CPureData As String = ""
	Friend BipData As String = "INFOBIPS"
	Friend BipDataArgs As String = ""
	Friend PhysProps As String = "0"
	Friend StartValues As Boolean = False
	Friend UseAmounts As Boolean = False ' set amounts / set fractions
	Friend DatumEnthalpy As String = "COMPOUND"
	Friend DatumEntropy As String = "COMPOUND"

	' ---- paths and the last reply ----------------------------------------------------------
	Friend AppPath As String = ""
	Friend UserPath As String = ""
	''' <summary>The text that MFOUT hands out (reply of the most recent engine call).</summary>
	Friend LastReply As String = ""
	''' <summary>First message of the last command (MFDEMS for an unknown code).</summary>
	Friend LastMessage As String = ""

	' ---- units -----------------------------------------------------------------------------
	''' <summary>Property keys in the order of the front end's unit arrays (1..10).</summary>
	Friend ReadOnly PropKeys As String() = {"AMOUNTS", "TEMPERATURE", "PRESSURE", "DENSITY", "ENTHALPY", "ENTROPY", "VISCOSITY", "THCOND", "SURTEN", "DIFFUSION"}
	Friend ReadOnly PropLabels As String() = {"AMOUNTS", "TEMPERATURE", "PRESSURE", "DENSITY", "ENTHALPY", "ENTROPY", "VISCOSITY", "THERMAL CONDUCTIVITY", "SURFACE TENSION", "DIFFUSION COEFFICIENTS"}

	''' <summary>One unit: SI = v * Factor + Offset (Kind "") ; mass amounts and densities divide by MW (Kind "m"),
	''' per-mass enthalpy and entropy multiply by it (Kind "pm");
	''' reciprocal (molar or specific volume for density) SI = Factor / v (Kind "i", "im").</summary>
	Friend Class EngineUnit
		Friend Name As String, Factor As Double, Offset As Double, Kind As String
		Friend Sub New(n As String, f As Double, Optional o As Double = 0, Optional k As String = "")
			Name = n : Factor = f : Offset = o : Kind = k
		End Sub
	End Class

	Private Const LBM As Double = 453.59237 ' g per lb
	Private Const FT3 As Double = 0.028316846592 ' m3 per ft3
	Private Const PSI As Double = 6894.757293168
	Private Const BTU As Double = 1055.05585262
	Friend ReadOnly UnitTable As New Dictionary(Of String, EngineUnit())(StringComparer.OrdinalIgnoreCase) From {
		{"AMOUNTS", {New EngineUnit("mol", 1), New EngineUnit("kmol", 1000), New EngineUnit("g", 1, 0, "m"), New EngineUnit("kg", 1000, 0, "m"),
			New EngineUnit("lb", LBM, 0, "m"), New EngineUnit("lbmol", LBM), New EngineUnit("mole", 1), New EngineUnit("t", 1000000.0, 0, "m")}},
		{"TEMPERATURE", {New EngineUnit("K", 1), New EngineUnit("degC", 1, 273.15), New EngineUnit("degF", 5 / 9, 273.15 - 32 * 5 / 9), New EngineUnit("R", 5 / 9)}},
		{"PRESSURE", {New EngineUnit("Pa", 1), New EngineUnit("kPa", 1000), New EngineUnit("MPa", 1000000.0), New EngineUnit("bar", 100000.0),
			New EngineUnit("barg", 100000.0, 101325), New EngineUnit("atm", 101325), New EngineUnit("atmg", 101325, 101325),
			New EngineUnit("psi", PSI), New EngineUnit("psig", PSI, 101325), New EngineUnit("mmHg", 133.322368421)}},
		{"DENSITY", {New EngineUnit("mol/m3", 1), New EngineUnit("kmol/m3", 1000), New EngineUnit("mol/l", 1000), New EngineUnit("lbmol/ft3", LBM / FT3),
			New EngineUnit("kg/m3", 1000, 0, "m"), New EngineUnit("g/cm3", 1000000.0, 0, "m"), New EngineUnit("lb/ft3", LBM / FT3, 0, "m"),
			New EngineUnit("m3/mol", 1, 0, "i"), New EngineUnit("m3/kmol", 1000, 0, "i"), New EngineUnit("cm3/mol", 1000000.0, 0, "i"),
			New EngineUnit("ft3/lbmol", LBM / FT3, 0, "i"), New EngineUnit("m3/kg", 1000, 0, "im")}},
		{"ENTHALPY", {New EngineUnit("J/mol", 1), New EngineUnit("kJ/mol", 1000), New EngineUnit("kJ/kmol", 1), New EngineUnit("cal/mol", 4.184),
			New EngineUnit("BTU/lbmol", BTU / LBM), New EngineUnit("J/g", 1, 0, "pm"), New EngineUnit("kJ/kg", 1, 0, "pm"), New EngineUnit("BTU/lb", BTU / LBM, 0, "pm"),
			New EngineUnit("kcal/kg", 4.184, 0, "pm")}},
		{"ENTROPY", {New EngineUnit("J/mol/K", 1), New EngineUnit("kJ/kmol/K", 1), New EngineUnit("kJ/mol/K", 1000), New EngineUnit("cal/mol/K", 4.184),
			New EngineUnit("BTU/lbmol/F", BTU / LBM * 1.8), New EngineUnit("J/g/K", 1, 0, "pm"), New EngineUnit("kJ/kg/K", 1, 0, "pm"),
			New EngineUnit("BTU/lb/F", BTU / LBM * 1.8, 0, "pm")}},
		{"VISCOSITY", {New EngineUnit("Pa.s", 1), New EngineUnit("cP", 0.001), New EngineUnit("mPa.s", 0.001), New EngineUnit("P", 0.1),
			New EngineUnit("uPa.s", 0.000001), New EngineUnit("lb/ft/s", 1.48816394357)}},
		{"THCOND", {New EngineUnit("W/m/K", 1), New EngineUnit("mW/m/K", 0.001), New EngineUnit("BTU/hr/ft/F", 1.73073466637),
			New EngineUnit("kcal/hr/m/K", 1.163), New EngineUnit("cal/s/cm/K", 418.4)}},
		{"SURTEN", {New EngineUnit("N/m", 1), New EngineUnit("mN/m", 0.001), New EngineUnit("dyne/cm", 0.001), New EngineUnit("lbf/ft", 14.5939029372)}},
		{"DIFFUSION", {New EngineUnit("m2/s", 1), New EngineUnit("cm2/s", 0.0001), New EngineUnit("mm2/s", 0.000001), New EngineUnit("ft2/hr", 0.000025806400), New EngineUnit("ft2/s", 0.09290304)}}}

	Friend ReadOnly InUnits As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
	Friend ReadOnly OutUnits As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

	''' <summary>Property key (AMOUNTS ... DIFFUSION) for a keyword, label or prefix; "" if none.</summary>
	Friend Function PropKey(word As String) As String
		Dim w As String = UCase(Trim(word))
		If w = "" Then Return ""
		For i As Integer = 0 To PropKeys.Length - 1
			If PropKeys(i).StartsWith(w) OrElse PropLabels(i).StartsWith(w) Then Return PropKeys(i)
		Next
		If "AMOUNT".StartsWith(w) OrElse w = "AMOUNT" Then Return "AMOUNTS"
		If w.StartsWith("THERMAL") Then Return "THCOND"
		If w.StartsWith("SURFACE") Then Return "SURTEN"
		Return ""
	End Function

	''' <summary>The unit entry of a property by name (exact case first), Nothing if unknown.</summary>
	Friend Function FindUnit(prop As String, unit As String) As EngineUnit
		Dim key As String = PropKey(prop)
		If key = "" OrElse unit Is Nothing Then Return Nothing
		Dim u As String = Trim(unit).Trim(ChrW(0))
		For Each e As EngineUnit In UnitTable(key)
			If e.Name = u Then Return e
		Next
		For Each e As EngineUnit In UnitTable(key)
			If String.Equals(e.Name, u, StringComparison.OrdinalIgnoreCase) Then Return e
		Next
		Return Nothing
	End Function

	Friend Function InputUnit(prop As String) As String
		Dim k As String = PropKey(prop)
		If InUnits.ContainsKey(k) Then Return InUnits(k)
		Return UnitTable(k)(0).Name
	End Function

	Friend Function OutputUnit(prop As String) As String
		Dim k As String = PropKey(prop)
		If OutUnits.ContainsKey(k) Then Return OutUnits(k)
		Return UnitTable(k)(0).Name
	End Function

	''' <summary>Average molar mass (g/mol) of the current composition (unset amounts count 0; equal weights if none).</summary>
	Friend Function AverageMW() As Double
		Dim n, m, cnt, s As Double
		For Each c As EngineComponent In Components
			If Double.IsNaN(c.MW) Then Continue For
			cnt += 1 : s += c.MW
			If Not Double.IsNaN(c.Amount) AndAlso c.Amount > 0 Then n += c.Amount : m += c.Amount * c.MW
		Next
		If n > 0 Then Return m / n
		If cnt > 0 Then Return s / cnt
		Return 1
	End Function

	''' <summary>Value in unit -> SI (mol, K, Pa, mol/m3, J/mol, J/mol/K, Pa.s, W/m/K, N/m, m2/s).
	''' mw (g/mol) for mass units; default = AverageMW. NaN for an unknown unit.</summary>
	Friend Function ToSI(prop As String, value As Double, unit As String, Optional mw As Double = Double.NaN) As Double
		Dim u As EngineUnit = FindUnit(prop, unit)
		If u Is Nothing Then Return Double.NaN
		If Double.IsNaN(mw) Then mw = AverageMW()
		Select Case u.Kind
			Case "m" : Return value * u.Factor / mw
			Case "pm" : Return value * u.Factor * mw
			Case "i" : Return u.Factor / value
			Case "im" : Return u.Factor / (value * mw)
			Case Else
				Return value * u.Factor + u.Offset
		End Select
	End Function

	''' <summary>SI value -> unit (inverse of ToSI).</summary>
	Friend Function FromSI(prop As String, value As Double, unit As String, Optional mw As Double = Double.NaN) As Double
		Dim u As EngineUnit = FindUnit(prop, unit)
		If u Is Nothing Then Return Double.NaN
		If Double.IsNaN(mw) Then mw = AverageMW()
		Select Case u.Kind
			Case "m" : Return value * mw / u.Factor
			Case "pm" : Return value / (mw * u.Factor)
			Case "i" : Return u.Factor / value
			Case "im" : Return u.Factor / (value * mw)
			Case Else : Return (value - u.Offset) / u.Factor
		End Select
	End Function

	''' <summary>Converts between two units of one property (NaN if either is unknown).</summary>
	Friend Function ConvertUnits(prop As String, value As Double, fromUnit As String, toUnit As String, Optional mw As Double = Double.NaN) As Double
		Return FromSI(prop, ToSI(prop, value, fromUnit, mw), toUnit, mw)
	End Function

	' ---- helpers ---------------------------------------------------------------------------
	''' <summary>Error/warning block (T5): number right-aligned in 8, warnings negative; each line ends CR LF.</summary>
	Friend Function ErrorBlock(number As Integer, message As String) As String
		If LastMessage = "" Then LastMessage = message
		Return If(number < 0, "*** WARNING", "*** ERROR") & number.ToString().PadLeft(8) & " ***" & vbCrLf & message & vbCrLf
	End Function

	''' <summary>Parses a number written with "." (leading blanks, exponent, D exponent); NaN if not a number.
	''' A trailing &unit is not accepted here (see SplitValueUnit).</summary>
	Friend Function ParseNumber(token As String) As Double
		Dim d As Double
		If token Is Nothing Then Return Double.NaN
		Dim t As String = token.Trim().Replace("d", "e").Replace("D", "E")
		If Double.TryParse(t, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then Return d
		Return Double.NaN
	End Function

	''' <summary>Splits `value&unit` into its number and unit ("" if no unit).</summary>
	Friend Function SplitValueUnit(token As String, ByRef unit As String) As Double
		Dim i As Integer = token.IndexOf("&"c)
		unit = ""
		If i < 0 Then Return ParseNumber(token)
		unit = token.Substring(i + 1).Trim()
		Return ParseNumber(token.Substring(0, i))
	End Function

	''' <summary>Number in '.' notation, at most digits significant digits (G format, invariant).</summary>
	Friend Function FormatNumber(x As Double, Optional digits As Integer = 10) As String
		If Double.IsNaN(x) Then Return ""
		If digits < 1 Then digits = 1
		If digits > 17 Then digits = 17
		Dim s As String = x.ToString("G" & digits, Globalization.CultureInfo.InvariantCulture)
		Return s
	End Function

	''' <summary>True if word is a prefix (at least min characters) of the keyword, case-insensitive.</summary>
	Friend Function IsKw(word As String, keyword As String, Optional min As Integer = 3) As Boolean
		If word Is Nothing Then Return False
		Dim w As String = UCase(word)
		Dim k As String = UCase(keyword)
		If w = k Then Return True
		Return w.Length >= Math.Min(min, k.Length) AndAlso w.Length <= k.Length AndAlso k.StartsWith(w)
	End Function

	''' <summary>Problem component by 1-based index, name, synonym or CAS number; Nothing if absent.</summary>
	Friend Function FindComponent(key As String) As EngineComponent
		Dim i As Integer = IndexOfComponent(key)
		If i < 0 Then Return Nothing
		Return Components(i)
	End Function

	''' <summary>0-based index of a problem component by 1-based number, name, synonym, formula or CAS; -1 if absent.</summary>
	Friend Function IndexOfComponent(key As String) As Integer
		If key Is Nothing Then Return -1
		Dim k As String = Trim(key)
		Dim n As Integer
		If Integer.TryParse(k, n) Then Return If(n >= 1 AndAlso n <= Components.Count, n - 1, -1)
		For i As Integer = 0 To Components.Count - 1
			If String.Equals(Components(i).Name, k, StringComparison.OrdinalIgnoreCase) Then Return i
		Next
		For i As Integer = 0 To Components.Count - 1
			Dim c As EngineComponent = Components(i)
			If c.CAS <> "" AndAlso NormalCAS(c.CAS) = NormalCAS(k) Then Return i
			For Each s As String In c.Synonyms
				If String.Equals(s, k, StringComparison.OrdinalIgnoreCase) Then Return i
			Next
		Next
		For i As Integer = 0 To Components.Count - 1
			If Components(i).Formula <> "" AndAlso Components(i).Formula = k Then Return i
		Next
		Return -1
	End Function

	''' <summary>CAS number in the engine's form 000074-82-8 (digits padded to 6-2-1).</summary>
	Friend Function NormalCAS(cas As String) As String
		Dim p As String() = Trim(cas).Split("-"c)
		If p.Length <> 3 Then Return UCase(Trim(cas))
		For Each s As String In p
			If s = "" OrElse Not s.All(AddressOf Char.IsDigit) Then Return UCase(Trim(cas))
		Next
		Return p(0).PadLeft(6, "0"c) & "-" & p(1).PadLeft(2, "0"c) & "-" & p(2)
	End Function

	' ---- databank ---------------------------------------------------------------------------
	Private mDb As List(Of EngineComponent)

	''' <summary>The databank components read from infodata.bin in AppPath (plain text, see the file's head).</summary>
	Friend Function Databank() As List(Of EngineComponent)
		If mDb IsNot Nothing Then Return mDb
		mDb = New List(Of EngineComponent)
		Dim f As String = DataFile("infodata.bin")
		If f = "" Then Return mDb
		For Each line As String In IO.File.ReadAllLines(f)
			If line.Trim() = "" OrElse line.TrimStart().StartsWith("#") Then Continue For
			Dim p As String() = line.Split("|"c)
			If p.Length < 12 Then Continue For
			Dim c As New EngineComponent With {.Name = p(0).Trim().ToUpperInvariant(), .Formula = p(2).Trim(), .CAS = p(3).Trim(),
				.TypeCode = p(4).Trim(), .DbType = CInt(ParseNumber(p(5))), .MW = ParseNumber(p(6)), .Tc = ParseNumber(p(7)), .Pc = ParseNumber(p(8)) * 100000.0,
				.Omega = ParseNumber(p(9)), .Tb = ParseNumber(p(10)), .SG = ParseNumber(p(11))}
			For Each s As String In p(1).Split(","c)
				If s.Trim() <> "" Then c.Synonyms.Add(s.Trim().ToUpperInvariant())
			Next
			mDb.Add(c)
		Next
		Return mDb
	End Function

	''' <summary>Full path of an engine data file in AppPath (or beside the program); "" if missing.</summary>
	Friend Function DataFile(name As String) As String
		Dim dirs As New List(Of String)
		If AppPath <> "" Then dirs.Add(AppPath.Replace("\", IO.Path.DirectorySeparatorChar))
		dirs.Add(AppDomain.CurrentDomain.BaseDirectory)
		For Each d As String In dirs
			Dim f As String = IO.Path.Combine(d, name)
			If IO.File.Exists(f) Then Return f
		Next
		Return ""
	End Function

	''' <summary>Databank component by name, synonym, formula or CAS (a copy); Nothing if not found.</summary>
	Friend Function FindDbComponent(key As String) As EngineComponent
		Dim k As String = Trim(key)
		For Each c As EngineComponent In Databank()
			If String.Equals(c.Name, k, StringComparison.OrdinalIgnoreCase) Then Return c.Clone()
		Next
		For Each c As EngineComponent In Databank()
			If NormalCAS(c.CAS) = NormalCAS(k) OrElse c.Formula = k Then Return c.Clone()
			For Each s As String In c.Synonyms
				If String.Equals(s, k, StringComparison.OrdinalIgnoreCase) Then Return c.Clone()
			Next
		Next
		Return Nothing
	End Function

	''' <summary>Resets the problem (remove all); units, datum, fractions and physprops stay.</summary>
	Friend Sub ResetProblem()
		Title = "" : Components.Clear()
		T = Double.NaN : P = Double.NaN : Density = Double.NaN : Enthalpy = Double.NaN
		Entropy = Double.NaN : InternalEnergy = Double.NaN : Volume = Double.NaN
		Models.Clear() : PDs.Clear() : BipSets.Clear() : StreamTypes.Clear() : ActiveStreamType = ""
		StartValues = False
	End Sub

	''' <summary>Components of the active stream type (all when none is active).</summary>
	Friend Function SetComponents() As List(Of EngineComponent)
		Dim st As EngineStreamType = StreamTypes.Find(Function(s) s.Name = ActiveStreamType)
		If ActiveStreamType = "" OrElse st Is Nothing OrElse st.Comps Is Nothing Then Return New List(Of EngineComponent)(Components)
		Dim r As New List(Of EngineComponent)
		For Each a As String() In st.Comps
			Dim c As EngineComponent = FindComponent(a(0))
			If c IsNot Nothing AndAlso Not r.Contains(c) Then r.Add(c)
		Next
		Return r
	End Function
End Module
