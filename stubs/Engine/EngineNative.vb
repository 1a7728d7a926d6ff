' Stand-in for the property engine MFPSE43.dll: the managed routines that replace the Declares of
' MFVBVER.vb (compiled with STANDINS), except the calculation routines MFLIQDP, MFPHES, MFASPHC,
' MF_PVTSF_Convert and ERFATL_X (EngineCalc*.vb). Same names and parameter lists as the Declares;
' arrays arrive as their first element ByRef and the other elements are reached with Unsafe.Add.
' The licence routines never grant a licence.
Option Strict Off
Option Explicit On
Imports System.Runtime.CompilerServices
Partial Module MFVBVER

	Private Const StandInVersion As String = "4.3.3"
	Private Const NoLicence As String = "The engine stand-in grants no licence."

	' ---- helpers for arrays passed as their first element ----------------------------------
	Private Sub PutD(ByRef target As Double, value As Double)
		target = value
	End Sub
	Private Sub PutI(ByRef target As Integer, value As Integer)
		target = value
	End Sub

	''' <summary>A string argument cut at its first NUL and trimmed.</summary>
	Private Function ArgText(s As String) As String
		If s Is Nothing Then Return ""
		Dim i As Integer = s.IndexOf(ChrW(0))
		If i >= 0 Then s = s.Substring(0, i)
		Return s.Trim()
	End Function

	''' <summary>Text returned in a buffer of length n (blank-padded; no padding when n &lt;= 0).</summary>
	Private Function Buf(text As String, n As Integer) As String
		If n <= 0 Then Return text
		If text.Length > n Then Return text.Substring(0, n)
		Return text.PadRight(n)
	End Function

	' ---- licence -----------------------------------------------------------------------------
	Sub MFSINI(ByRef password As String, ByVal N As Integer, ByRef Ierr As Integer, ByRef IerrLS As Integer, ByRef Emes As String, ByVal p5 As Integer)
		EngineState.LastReply = EngineCommands.Banner()
		Ierr = 1
		IerrLS = 1
		Emes = NoLicence
	End Sub

	Sub WZSPRX(ByRef id As Integer, ByRef iok As Integer, ByRef IErr As Integer)
		iok = 0
		IErr = 1
	End Sub

	Sub WZSMOX(ByRef id As Integer, ByRef iok As Integer, ByRef IErr As Integer)
		iok = 0
		IErr = 1
	End Sub

	Sub WZSDBP(ByRef Text As String, ByVal lStr As Integer, ByRef iok As Integer, ByRef IErr As Integer)
		iok = 0
		IErr = 1 ' not enabled
	End Sub

	Sub MFSERN(ByRef SerNo As Integer, ByRef DSerNo As Integer, ByRef UserID As String, ByVal lStr As Integer, ByRef ExDate As Integer, ByRef CuDate As Integer)
		SerNo = 0
		DSerNo = 0
		UserID = ""
		ExDate = 0
		CuDate = 0
	End Sub

	Sub WZDAYT(ByRef ndays As Integer, ByRef sDate As String, ByVal lStr As Integer)
		sDate = Buf(New DateTime(1970, 1, 1).AddDays(ndays).ToString("dd-MMM-yyyy", Globalization.CultureInfo.InvariantCulture), lStr)
	End Sub

	' ---- start, end, version -----------------------------------------------------------------
	Function MFSTR2(ByRef imode As Integer, ByRef Apath As String, ByVal N As Integer, ByRef Upath As String, ByVal p4 As Integer) As Integer
		EngineState.AppPath = ArgText(Apath)
		EngineState.UserPath = ArgText(Upath)
		EngineCommands.ResetAll()
		EngineState.LastReply = EngineCommands.Banner()
		Return 0
	End Function

	Function MFEND() As Integer
		Return 0
	End Function

	Sub MFVERS(ByRef MFVers As String, ByVal lStr As Integer, ByRef MFDate As String, ByVal p3 As Integer)
		MFVers = Buf(StandInVersion, lStr)
		MFDate = Buf("stand-in engine", p3)
	End Sub

	Sub AYNUMI()
	End Sub

	Sub AYNUMV(ByRef DLARGE As Double)
		DLARGE = MFVBVER.DLARGE
	End Sub

	Function MFDEMS(ByRef IErr As Integer, ByRef Text As String, ByVal N As Integer) As Integer
		Dim m As String = EngineCommands.MessageText(IErr)
		If m = "" Then m = EngineState.LastMessage
		Text = Buf(m, N)
		Return 0
	End Function

	' ---- text interface ----------------------------------------------------------------------
	Function MFIN(ByRef Text As String, ByVal Text_len As Integer) As Integer
		Dim reply As New System.Text.StringBuilder
		Dim status As Integer = EngineCommands.Execute(If(Text, ""), reply)
		EngineState.LastReply = reply.ToString()
		Return status
	End Function

	Function MFOUT(ByRef Text As String, ByVal Text_len As Integer) As Integer
		Dim r As String = If(EngineState.LastReply, "")
		If Text_len <= 0 Then Text = r & ChrW(0) : Return 0
		If r.Length + 1 > Text_len Then
			Text = r.Substring(0, Text_len - 1) & ChrW(0)
			Return -1
		End If
		Text = r & ChrW(0) & Space(Text_len - r.Length - 1)
		Return 0
	End Function

	Function MFFILE(ByRef Text As String, ByVal N As Integer) As Integer
		Return EngineCommands.LoadProblem(ArgText(Text))
	End Function

	Sub MFTIRD(ByRef MFFile As String, ByVal lStr As Integer, ByRef MFTitl As String, ByVal p3 As Integer)
		MFTitl = Buf(EngineCommands.ReadFileTitle(ArgText(MFFile)), p3)
	End Sub

	' ---- units -------------------------------------------------------------------------------
	Private Sub ConvertUnit(prop As String, iuk As String, ouk As String, avmw As Double, ByRef D As Double, ByRef Ierror As Integer)
		If EngineState.FindUnit(prop, ArgText(iuk)) Is Nothing OrElse EngineState.FindUnit(prop, ArgText(ouk)) Is Nothing Then
			Ierror = 1
			Return
		End If
		If avmw <= 0 OrElse Double.IsNaN(avmw) Then avmw = EngineState.AverageMW()
		Dim r As Double = EngineState.ConvertUnits(prop, D, ArgText(iuk), ArgText(ouk), avmw)
		If Double.IsNaN(r) OrElse Double.IsInfinity(r) Then Ierror = 2 : Return
		D = r
		Ierror = 0
	End Sub

	Sub UNPK(ByRef iuk As String, ByVal lStr As Integer, ByRef ouk As String, ByVal p3 As Integer, ByRef D As Double, ByRef Ierror As Integer)
		ConvertUnit("PRESSURE", iuk, ouk, 1, D, Ierror)
	End Sub

	Sub UNTK(ByRef iuk As String, ByVal lStr As Integer, ByRef ouk As String, ByVal p3 As Integer, ByRef D As Double, ByRef Ierror As Integer)
		ConvertUnit("TEMPERATURE", iuk, ouk, 1, D, Ierror)
	End Sub

	Sub UNVK(ByRef iuk As String, ByVal lStr As Integer, ByRef ouk As String, ByVal p3 As Integer, ByRef Visc As Double, ByRef Ierror As Integer)
		ConvertUnit("VISCOSITY", iuk, ouk, 1, Visc, Ierror)
	End Sub

	Sub UNHK(ByRef iuk As String, ByVal lStr As Integer, ByRef ouk As String, ByVal p3 As Integer, ByRef avmw As Double, ByRef D As Double, ByRef Ierror As Integer)
		ConvertUnit("ENTHALPY", iuk, ouk, avmw, D, Ierror)
	End Sub

	Sub UNSK(ByRef iuk As String, ByVal lStr As Integer, ByRef ouk As String, ByVal p3 As Integer, ByRef avmw As Double, ByRef D As Double, ByRef Ierror As Integer)
		ConvertUnit("ENTROPY", iuk, ouk, avmw, D, Ierror)
	End Sub

	Sub UNDK(ByRef iuk As String, ByVal lStr As Integer, ByRef ouk As String, ByVal p3 As Integer, ByRef avmw As Double, ByRef D As Double, ByRef Ierror As Integer)
		ConvertUnit("DENSITY", iuk, ouk, avmw, D, Ierror)
	End Sub

	Sub UNGTMW_MF(ByRef amw As Double)
		amw = EngineState.AverageMW()
	End Sub

	''' <summary>Smallest meaningful pressure (1 Pa) expressed in the unit (a difference, no offset).</summary>
	Sub UNP0(ByRef uk As String, ByVal lStr As Integer, ByRef D As Double)
		Dim u As EngineState.EngineUnit = EngineState.FindUnit("PRESSURE", ArgText(uk))
		D = If(u Is Nothing, 1, 1 / u.Factor)
	End Sub

	''' <summary>Smallest meaningful temperature (0.001 K) expressed in the unit (a difference).</summary>
	Sub UNT0(ByRef uk As String, ByVal lStr As Integer, ByRef D As Double)
		Dim u As EngineState.EngineUnit = EngineState.FindUnit("TEMPERATURE", ArgText(uk))
		D = If(u Is Nothing, 0.001, 0.001 / u.Factor)
	End Sub

	Sub WZRTK1(ByRef x As Double, ByRef L As Integer, ByRef Text As String, ByVal lStr As Integer, ByRef ios As Integer)
		Text = EngineState.FormatNumber(x, L)
		ios = 0
	End Sub

	Sub WZRTK2(ByRef x As Double, ByRef L As Integer, ByRef Text As String, ByVal lStr As Integer, ByRef ios As Integer)
		Text = EngineState.FormatNumber(x, L)
		ios = 0
	End Sub

	''' <summary>The current input amount unit, blank-padded.</summary>
	Function MFDUN(ByRef iprop As Integer, ByRef iosel As Integer, ByRef uname As String, ByVal N As Integer) As Integer
		uname = Buf(EngineState.InputUnit("AMOUNTS"), Math.Max(N, 12))
		Return 0
	End Function

	''' <summary>Converts NC amounts in place between the units unfs(IU) and unfs(OU) (unknown = mol).</summary>
	Sub UNF(ByRef IU As Integer, ByRef OU As Integer, ByRef NC As Integer, ByRef MW As Double, ByRef F As Double, ByRef FTOT As Double, ByRef AVMW As Double, ByRef IERROR As Integer)
		Dim ui As String = If(IU >= 1 AndAlso IU < unfs.Length, unfs(IU), "mol")
		Dim uo As String = If(OU >= 1 AndAlso OU < unfs.Length, unfs(OU), "mol")
		Dim tot, totm As Double
		For i As Integer = 0 To NC - 1
			Dim m As Double = Unsafe.Add(MW, i)
			Dim v As Double = Unsafe.Add(F, i)
			Dim mol As Double = EngineState.ToSI("AMOUNTS", v, ui, m)
			tot += mol : totm += mol * m
			PutD(Unsafe.Add(F, i), EngineState.FromSI("AMOUNTS", mol, uo, m))
		Next
		FTOT = EngineState.FromSI("AMOUNTS", tot, uo, If(tot > 0, totm / tot, 1))
		AVMW = If(tot > 0, totm / tot, 0)
		IERROR = 0
	End Sub

	' ---- component data -----------------------------------------------------------------------
	''' <summary>Components (1-based indexes) and PDs of the current stream type (ist = 0) or of stream type ist.</summary>
	Sub AXGTST(ByRef ist As Integer, ByRef Nc As Integer, ByRef Ic As Integer, ByRef Npd As Integer, ByRef Ipd As Integer, ByRef nerr As Integer, ByRef MXERR As Integer, ByRef Ierr As Integer)
		Dim st As EngineStreamType = Nothing
		If ist > 0 AndAlso ist <= EngineState.StreamTypes.Count Then
			st = EngineState.StreamTypes(ist - 1)
		ElseIf EngineState.ActiveStreamType <> "" Then
			st = EngineState.StreamTypes.Find(Function(s) s.Name = EngineState.ActiveStreamType)
		End If
		Dim comps As New List(Of Integer)
		If st Is Nothing OrElse st.Comps Is Nothing Then
			For i As Integer = 1 To EngineState.Components.Count : comps.Add(i) : Next
		Else
			For Each a As String() In st.Comps
				Dim k As Integer = EngineState.IndexOfComponent(a(0))
				If k >= 0 AndAlso Not comps.Contains(k + 1) Then comps.Add(k + 1)
			Next
		End If
		Dim pds As New List(Of Integer)
		If st Is Nothing OrElse st.PDs Is Nothing Then
			For i As Integer = 1 To EngineState.PDs.Count : pds.Add(i) : Next
		Else
			For Each a As String() In st.PDs
				Dim k As Integer = EngineState.PDs.FindIndex(Function(p) p.Name = UCase(a(0)))
				If k >= 0 Then pds.Add(k + 1)
			Next
		End If
		Nc = comps.Count
		For i As Integer = 0 To comps.Count - 1 : PutI(Unsafe.Add(Ic, i), comps(i)) : Next
		Npd = pds.Count
		For i As Integer = 0 To pds.Count - 1 : PutI(Unsafe.Add(Ipd, i), pds(i)) : Next
		nerr = 0
	End Sub

	''' <summary>A numeric component property J (1 MW, 2 Tc K, 3 Pc Pa, 5 omega, 22 type, 39 SG, 45 carbon number).</summary>
	Sub AYPCNR(ByRef nc As Integer, ByRef ic As Integer, ByRef JVALUE As Integer, ByRef rvalue As Double, ByRef nerr As Integer, ByRef MXERR As Integer, ByRef ierr As Integer)
		nerr = 0
		Dim n As Integer = If(nc <= 0, EngineState.Components.Count, nc)
		For i As Integer = 0 To n - 1
			Dim k As Integer = If(nc <= 0, i + 1, Unsafe.Add(ic, i))
			Dim v As Double = 0
			If k >= 1 AndAlso k <= EngineState.Components.Count Then
				v = EngineCommands.ComponentProperty(EngineState.Components(k - 1), JVALUE)
			ElseIf nerr < MXERR Then
				PutI(Unsafe.Add(ierr, nerr), 140) : nerr += 1
			End If
			PutD(Unsafe.Add(rvalue, i), v)
		Next
	End Sub

	''' <summary>A text component property (J = -2: the name).</summary>
	Sub AYPCNK(ByRef nc As Integer, ByRef ic As Integer, ByRef JVALUE As Integer, ByRef svalue As String, ByVal lstr As Integer, ByRef nerr As Integer, ByRef MXERR As Integer, ByRef ierr As Integer)
		nerr = 0
		If ic >= 1 AndAlso ic <= EngineState.Components.Count Then
			Dim c As EngineComponent = EngineState.Components(ic - 1)
			svalue = Buf(If(JVALUE = JKNAME, c.Name, c.Formula), lstr)
		Else
			svalue = Buf("", lstr)
			nerr = 1 : ierr = 140
		End If
	End Sub
End Module
