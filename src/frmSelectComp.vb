' Manages the dialog where the user picks a data source, searches it, and builds the ordered
' component list held by the engine behind MFCmdIn. Each button handler first resolves the chosen
' name into CompNameEntered. AddComponent then sends it to the engine through AddDBComponent and,
' on success, mirrors the change into lstCompsSelected and into the parallel CompName, CompType
' and CompDBIndex arrays through StoreCompDefinition. cboDataSource_SelectedIndexChanged sets
' DBankSet, DBankType and DBankIndex, which must hold a loaded source before searching or adding.
' SearchType, set by optSearchFor_CheckedChanged, decides where the name is read from.
' UpdateCompsSelected reloads the list from the engine, so the display follows the engine after a
' failed or changed command.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmSelectComp
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Name of the component being added, inserted or replaced; every button handler sets it before
	''' calling AddComponent, which refuses to run when it is empty and the list is below the limit.
	''' </summary>
	Dim CompNameEntered As String 
	''' <summary>
	''' DBankSet holds the engine command text for the current databank, DBankType its type string,
	''' and DBankIndex its 1-based slot in the DBank arrays; these three are cleared together when a
	''' source cannot be used.
	''' </summary>
	Dim DBankSet As String
	Dim DBankType As String
	Dim DBankIndex As Integer
	''' <summary>
	''' Combo box index of the last data source that loaded; the combo is reset to it when an
	''' unenabled databank is picked.
	''' </summary>
	Dim DBankIndexMenu As Integer
	''' <summary>
	''' Maps a combo box index to a databank description; FormLoad_Routine fills it in the same
	''' order as the items added to cboDataSource, so the two stay aligned.
	''' </summary>
	Dim DBankLoadID(5) As String
	''' <summary>
	''' Highest index used in DBankLoadID, or -1 while no entry has been added.
	''' </summary>
	Dim DBankTotalNo As Integer
	
	''' <summary>
	''' Search mode taken from the option buttons: 0 lists all names, 1 is an exact name, 2
	''' synonyms, 3 formula, 4 substring, as the commands in cmdSearch_Click show.
	''' </summary>
	Dim SearchType As Short
	Dim EditingPF As Boolean
	
	''' <summary>
	''' Modes for AddComponent and StoreCompDefinition: -1 removes a slot and shifts later entries
	''' down, 0 overwrites in place, 1 opens a new slot.
	''' </summary>
	Const MODE_DELETE As Integer = -1
	Const MODE_REPLACE As Integer = 0
	Const MODE_INSERT As Integer = 1
	
	Const TOT_PSEUDOCOMP As Integer = 7
	Const MAXPFD As Integer = 8
	
	Dim PseudoComponent(7) As String
	Dim Pseudocomp As String
	
	''' <summary>
	''' 1-based; index 0 stays unused. Filled at the end of FormLoad_Routine and scanned in
	''' AddDBComponent.
	''' </summary>
	Dim IonsInMF(5) As String
	
	''' <summary>
	''' Adds CompNameEntered at slot CompNo, or replaces that slot, in the engine and then in the
	''' local list and arrays. After an insert under the first model option on frmModels, it may
	''' offer to remove the new component again.
	''' </summary>
	Public Sub AddComponent(ByVal CompNo As Integer, ByRef Mode As Integer)
		
		Dim Cmd As String
		Dim elv As Object
		Dim CompsEntered As Integer
		Dim MsgTxt As String
		Dim PDName As String
		
		Dim CompChange As Integer
		
		' At the component limit only insertion is blocked, so a replace still goes through. The
		' empty-name check is in the ElseIf, so it runs only while the list is below the limit.
		If ncomp >= MAXCOMPS Then
			If Mode = MODE_INSERT Then
				MsgTxt = "Cannot define any more components." & vbLf
				MsgTxt = MsgTxt & "Maximum number of components is " & Str(MAXCOMPS)
				MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
				Exit Sub
			End If
		ElseIf CompNameEntered = vbNullString Then 
			MsgTxt = "Component name not set"
			MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
			Exit Sub
		End If
		
		' Any out-of-range position means append: with ncomp = 4, a CompNo of -1 or 9 both become
		' 5.
		If CompNo > ncomp Or CompNo < 1 Then CompNo = ncomp + 1
		
		' Fluid, condensed and user-defined sources all go through the same routine. Any other
		' type aborts before the engine is touched.
		If DBankType = "Fluid component" Or DBankType = "Condensed / solid" Then
			AddDBComponent(CompNo, Mode, CompChange)
		ElseIf DBankType = "User-defined" Then 
			AddDBComponent(CompNo, Mode, CompChange)
		Else
			MsgTxt = "Databank: " & DBankSet & " has unrecognised databank type: " & DBankType
			MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
			Exit Sub
		End If
		
		Dim n As Integer
		Dim MFErr As Integer
		
		' CompChange is the Ok flag from AddDBComponent. It is also set for some engine errors
		' that are treated as accepted.
		If CompChange <> 0 Then 
			
			lstCompsSelected.SelectedIndex = - 1
			
			' ncomp grows before StoreCompDefinition so its shift loop reaches the new last slot.
			' Example: inserting at 2 into 3 items makes ncomp 4, slots 4←3 and 3←2 move, and slot
			' 2 gets the new name.
			If Mode = MODE_INSERT Then 
				ncomp = ncomp + 1
				lstCompsSelected.Items.Insert(CompNo - 1, CompNameEntered)
			Else
				VB6.SetItemString(lstCompsSelected, CompNo - 1, CompNameEntered)
			End If
			
			StoreCompDefinition(CompNo, Mode)
			
			' Rebuilds the list from the engine through MFGetComps, replacing the items just
			' inserted or overwritten.
			UpdateCompsSelected()
			
			' When the first model option on frmModels is checked, the quoted name goes to
			' MFCheckComponentForGerg. A True result lets the user erase the component from the
			' engine again.
			If frmModels.optCSMA(0).Checked = True Then
				elv = """" & CompNameEntered.Trim() & """"
				If frmModels.MFCheckComponentForGerg(elv) Then
					If MsgBox("The selected component cannot be modeled with GERG-2008" & vbNewLine & "Do you want to remove the component?", MsgBoxStyle.YesNo, "Multiflash") = MsgBoxResult.Yes Then
						Cmd = "Component " & CStr(elv) & " erase;"
						MFCmdIn(Cmd, MFErr, CompsEntered)
						
						If MFErr Then
							MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Multiflash")
							UpdateCompsSelected()
							Exit Sub
						Else
							' The item is found by case-insensitive name rather than by CompNo,
							' because the list was just rebuilt. ncomp drops before
							' StoreCompDefinition shifts the later entries down.
							For n = 0 To lstCompsSelected.Items.Count - 1
								If UCase(lstCompsSelected.Items(n)) = UCase(CompNameEntered) Then
									ncomp = ncomp - 1
									lstCompsSelected.Items.RemoveAt(n)
									StoreCompDefinition(n + 1, MODE_DELETE)
									Exit For
								End If
							Next n
						End If
					End If
				End If
			End If
		End If
	End Sub
	
	''' <summary>
	''' Sends the engine command that loads CompNameEntered into slot CompNo and sets Ok to True
	''' when the component is accepted. It builds two commands: DBankModEnt to insert or overwrite,
	''' and DBankEnt to erase the same entry if the user cancels one of the later model warnings.
	''' </summary>
	Public Sub AddDBComponent(ByRef CompNo As Integer, ByRef Mode As Integer, ByRef Ok As Integer)
		
		Dim DBankModEnt As String
		Dim DBankEnt As String
		Dim comp As Integer
		Dim CompExists As Integer
		Dim IonMatch As Boolean
		Dim Cmd As String
		Dim SaltComps As Integer
		Dim MsgTxt As String
		Dim Loopcnt As Integer
		Dim MFErr As Integer
		Dim MFErrNo As Integer
		Dim DBankPattern As Integer
		Dim CurCompName As String
		Dim PDName As String
		Dim MFErrText() As String
		Dim MFErrHeader() As String
		
		Ok = False
		comp = CompNo
		
		' Fluid and user-defined components use the components keyword; every other type uses
		' ccomponents.
		If DBankType = "Fluid component" Or DBankType = "User-defined" Then
			DBankModEnt = "components "
		Else
			DBankModEnt = "ccomponents "
		End If
		
		DBankEnt = DBankModEnt
		CurCompName = ""
		
		' On replace, the solid phase descriptor tied to the old component is erased first. That
		' is ICE for water, otherwise SOLID plus the upper-cased name. For example, replacing
		' Methane erases SOLIDMETHANE if MFGetPDs listed it.
		If Mode = MODE_REPLACE Then 
			
			Call MFGetPDs()
			
			CurCompName = CompName(CompNo)
			If UCase(CurCompName) = "WATER" Or UCase(CurCompName) = "H2O" Then
				PDName = "ICE"
			Else
				PDName = "SOLID" & UCase(CurCompName)
			End If
			
			For Loopcnt = 1 To gNPD
				If PDName = UCase(gPDName(Loopcnt)) Then
					Cmd = "PD " & PDName & " erase;"
					MFCmdIn(Cmd, MFErr, MFErrNo)
					If MFErr Then
						MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Multiflash")
						Exit Sub
					End If
				End If
			Next Loopcnt
			
			DBankModEnt = DBankModEnt & "overwrite "
		Else
			DBankModEnt = DBankModEnt & "insert "
		End If
		
		' With CompNo 3 and the name Ethane on insert, DBankModEnt becomes components insert  3
		' "Ethane"; and DBankEnt becomes components  3 "Ethane" erase; (Str puts a leading space
		' before positive numbers).
		DBankModEnt = DBankModEnt & Str(CompNo)
		DBankModEnt = DBankModEnt & " " & """" & CompNameEntered & """" & ";"
		DBankEnt = DBankEnt & Str(CompNo)
		DBankEnt = DBankEnt & " " & """" & CompNameEntered & """" & " erase;"
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		MFCmdIn(DBankModEnt, MFErr, MFErrNo)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
		If MFErr = 0 Then
			
			Ok = True
			' The saltcomponent warning appears only when ModelExists returns a value from 2 to 6.
			If SaltComponentExists(comp, CurCompName) Then
				CompExists = ModelExists
				If CompExists > 1 And CompExists < 7 Then
					MsgTxt = "You are adding saltcomponent but the model currently in use" & vbLf
					MsgTxt = MsgTxt & "is not designed to work with saltcomponent. Calculated results" & vbLf
					MsgTxt = MsgTxt & "may not be valid."
					
					If MsgBox(MsgTxt, MsgBoxStyle.OkCancel, "Multiflash") = MsgBoxResult.Cancel Then
						Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
						MFCmdIn(DBankEnt, MFErr, MFErrNo)
						Me.Cursor = System.Windows.Forms.Cursors.Default
						Ok = False
						' On cancel after a replace, the slot is also dropped from ncomp and the
						' arrays, because the old entry was already overwritten and the new one
						' has just been erased.
						If Mode = MODE_REPLACE Then ncomp = ncomp - 1 : StoreCompDefinition(CompNo, MODE_DELETE) : UpdateCompsSelected()
						Exit Sub
					End If
				End If
			End If
			
			' comp is reset on each pass and compared with CompNo afterwards. A match counts only
			' when FormulaExists leaves it pointing at the slot just filled.
			For Loopcnt = 1 To 5
				comp = CompNo
				If FormulaExists(Trim(IonsInMF(Loopcnt)), comp, CurCompName) Then
					If comp = CompNo Then 
						IonMatch = True
						Exit For
					End If
				End If
			Next Loopcnt
			
			If IonMatch Then 
				' The ion warning shows when ModelExists returns 2 or less, or 6 or more; values 3
				' to 5 pass without a message.
				CompExists = ModelExists
				If CompExists <= 2 Or CompExists >= 6 Then
					MsgTxt = "You are adding an ion but the model currently in use" & vbLf
					MsgTxt = MsgTxt & "is not designed to work with ions. Calculated results" & vbLf
					MsgTxt = MsgTxt & "may not be valid."
					
					If MsgBox(MsgTxt, MsgBoxStyle.OkCancel, "Multiflash") = MsgBoxResult.Cancel Then
						Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
						MFCmdIn(DBankEnt, MFErr, MFErrNo)
						Me.Cursor = System.Windows.Forms.Cursors.Default
						Ok = False
						If Mode = MODE_REPLACE Then ncomp = ncomp - 1 : StoreCompDefinition(CompNo, MODE_DELETE) : UpdateCompsSelected()
						Exit Sub
					End If
				End If
			End If
		
		Else
			
			' On engine failure the first error header decides the outcome. -215 is accepted
			' silently. -13432 and -240 show a message yet still set Ok, so the caller updates its
			' list. The remaining codes leave Ok False.
			ReDim MFErrHeader(1)
			ReDim MFErrText(1)
			
			' GetMFError fills index 1 of both arrays, which is why each is sized to 1 first.
			GetMFError(1, DBankPattern, MFErrHeader, MFErrText)
			
			If MFErrHeader(1) = "-215" Then
				Ok = True
			Else
				If MFErrHeader(1) = "210" Then 
					MsgTxt = "Unable to load " & Chr(34) & "'" & CompNameEntered & "' from databank."
				ElseIf MFErrHeader(1) = "475" Then 
					MsgTxt = "'" & CompNameEntered & "' has already been entered in the component list."
				ElseIf MFErrHeader(1) = "-13432" Then 
					MsgTxt = "'" & CompNameEntered & "' has already been entered in the component list under a different name."
					Ok = True
				ElseIf MFErrHeader(1) = "-240" Then 
					MsgTxt = "Component number has been changed. Please retype the reaction scheme. "
					Ok = True
				Else
					MsgTxt = "Error defining component: '" & CompNameEntered & "'" & vbLf
					MsgTxt = MsgTxt & MFErrText(1)
				End If
				
				MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
			End If
			
		End If
		
	End Sub
	
	
	''' <summary>
	''' Confirms that the trimmed text box name exists in the current databank by asking the engine
	''' to list it. found becomes -1 (True) on success and stays 0 otherwise. It also sets
	''' CompNameEntered, which the caller then passes to AddComponent.
	''' </summary>
	Public Sub SearchForName(ByRef found As Integer)
		
		found = 0
		Dim DBankModEnt As String
		
		Dim MFErr As Integer
		Dim MFErrNo As Integer
		Dim DBankPattern As Integer
		Dim MFErrText() As String
		Dim MFErrHeader() As String
		
		Dim MsgTxt As String
		
		If DBankSet = vbNullString Then
			MsgTxt = "No data source defined"
			MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
			Exit Sub
		End If
		
		CompNameEntered = Trim(txtEnterName.Text)
		
		If CompNameEntered = vbNullString Then
			MsgTxt = "You must enter a name to search for"
			MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
			txtEnterName.Focus()
			Exit Sub
		End If
		
		' Only fluid databanks use the plain list name form; every other type, user-defined
		' included, uses the cpuredata form.
		If DBankType = "Fluid component" Then
			DBankModEnt = "list name " & """"
		Else
			DBankModEnt = "list cpuredata name " & """"
		End If
		
		DBankModEnt = DBankModEnt & CompNameEntered & """" & ";"
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		MFCmdIn(DBankModEnt, MFErr, MFErrNo)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
		If MFErr Then
			
			ReDim MFErrHeader(1)
			ReDim MFErrText(1)
			
			GetMFError(1, DBankPattern, MFErrHeader, MFErrText)
			
			' -214 is reported as a missing name with a hint; any other header shows the engine's
			' own text.
			If MFErrHeader(1) = "-214" Then
				MsgTxt = "Cannot find a compound with name '"
				MsgTxt = MsgTxt & CompNameEntered & "' in the databank." & vbLf
				MsgTxt = MsgTxt & "Try a substring or formula search."
			Else
				MsgTxt = "Error searching databank." & vbLf & MFErrText(1)
			End If
			
			MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
			
		Else
			found = -1
		End If
		
	End Sub
	
	''' <summary>
	''' Keeps the 1-based parallel arrays CompDBIndex, CompName and CompType in step with the list.
	''' Callers adjust ncomp first: for a delete it already holds the new count, and for an insert
	''' it already includes the new slot.
	''' </summary>
	Public Sub StoreCompDefinition(ByRef CompNo As Integer, ByRef Mode As Integer)
		
		Dim n As Integer
		
		If Mode = MODE_DELETE Then 
			
			' Deleting slot 2 of 4 leaves ncomp at 3, so n runs from 2 to 3 and copies slots 3 and
			' 4 down. Reading n + 1 reaches the old last entry.
			For n = CompNo To ncomp
				CompDBIndex(n) = CompDBIndex(n + 1)
				CompName(n) = CompName(n + 1)
				CompType(n) = CompType(n + 1)
			Next n
			
		ElseIf Mode = MODE_INSERT Then 
			
			' When CompNo equals ncomp the new entry is the last slot and nothing moves.
			If CompNo < ncomp Then
				For n = ncomp To CompNo + 1 Step - 1
					CompDBIndex(n) = CompDBIndex(n - 1)
					CompName(n) = CompName(n - 1)
					CompType(n) = CompType(n - 1)
				Next n
			End If
			
			CompDBIndex(CompNo) = DBankIndex
			CompName(CompNo) = CompNameEntered
			CompType(CompNo) = DBankType
			
		ElseIf Mode = MODE_REPLACE Then 
			
			CompDBIndex(CompNo) = DBankIndex
			CompName(CompNo) = CompNameEntered
			CompType(CompNo) = DBankType
			
		End If
		
	End Sub
	
	''' <summary>
	''' Refreshes ncomp and CompName from the engine through MFGetComps, then rebuilds the list box
	''' from them in order, dropping any selection.
	''' </summary>
	Public Sub UpdateCompsSelected()
		
		Dim CompNo As Integer
		Dim CalcStr As String
		Dim MFErr As Integer
		
		Call MFGetComps()
		
		lstCompsSelected.Items.Clear()
		
		For CompNo = 1 To ncomp
			lstCompsSelected.Items.Add(CompName(CompNo))
		Next CompNo
		
	End Sub
	
	''' <summary>
	''' Loads the databank chosen in the combo box into the engine and, on success, makes it the
	''' current data source. The combo index maps to a description through DBankLoadID, then to a
	''' DBank slot by comparing trimmed descriptions.
	''' </summary>
	Public Sub cboDataSource_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDataSource.SelectedIndexChanged
		
		Static PrevIndexSel(10) As Integer 
		Dim IndexSel As Integer
		
		Dim DBNamStr As String
		Dim DBankNo As Integer
		Dim DBankSelection As String
		Dim DBankModEnt As String
		Dim MFErrNo As Integer
		Dim MFErr As Integer
		
		Dim i As Integer
		
		IndexSel = cboDataSource.SelectedIndex
		
		DBankSelection = DBankLoadID(IndexSel)
		
		DBankNo = 0
		For i = 1 To NDBANK
			If Trim(DBankDescription(i)) = Trim(DBankSelection) Then
				DBankNo = i
				Exit For
			End If
		Next i
		
		' With no match, DBankNo stays 0, so the current source is cleared and searching is
		' disabled.
		If DBankNo < 1 Or DBankNo > NDBANK Then
			DBankSet = vbNullString
			DBankType = vbNullString
			DBankIndex = 0
			cmdSearch.Enabled = False
			Exit Sub
		End If
		
		' Unenabled banks, including entries listed as not licensed, are refused and the combo
		' goes back to DBankIndexMenu. That change raises this handler again for the previous
		' source.
		If DBankEnabled(DBankNo) = False Then
			DBNamStr = DBankDescription(DBankNo) & " is not enabled."
			MsgBox(DBNamStr, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
			cboDataSource.SelectedIndex = DBankIndexMenu
			Exit Sub
		End If
		
		DBankModEnt = ""
		' A user-defined source erases the engine's pure data; fluid and condensed banks load the
		' DBank command text with the matching keyword. Any other type sends an empty command.
		If DBankT(DBankNo) = "User-defined" Then
			DBankModEnt = "puredata erase;"
		ElseIf DBankT(DBankNo) = "Fluid component" Then 
			DBankModEnt = "puredata " & DBank(DBankNo) & ";"
		ElseIf DBankT(DBankNo) = "Condensed / solid" Then 
			DBankModEnt = "cpuredata " & DBank(DBankNo) & ";"
		End If
		
		MFCmdIn(DBankModEnt, MFErr, MFErrNo)
		
		If MFErr Then
			
			MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Multiflash")
			
			' On failure, the current source is cleared only if it has the same type as the one
			' that failed.
			If DBankType = DBankT(DBankNo) Then
				DBankSet = vbNullString
				DBankType = vbNullString
				DBankIndex = 0
				DBankIndexMenu = 0
				cmdSearch.Enabled = False
			End If
			
			Exit Sub
		End If
		
		DBankSet = DBank(DBankNo)
		DBankType = DBankT(DBankNo)
		DBankIndex = DBankNo
		DBankIndexMenu = IndexSel
		
		CmdUnit.Enabled = False
		
		' A user-defined source forces the exact-name option and locks all five options. Otherwise
		' the options are re-enabled and the current option's handler is replayed, so the list and
		' search buttons fit the new source.
		If DBankType = "User-defined" Then
			optSearchFor(1).Checked = True
			For IndexSel = 0 To 4
				optSearchFor(IndexSel).Enabled = False
			Next IndexSel
		Else
			For IndexSel = 0 To 4
				optSearchFor(IndexSel).Enabled = True
			Next IndexSel
			optSearchFor_CheckedChanged(optSearchFor(SearchType), New System.EventArgs())
		End If
		
	End Sub
	
	''' <summary>
	''' Resolves a name from the text box or from the chosen search result, then appends it;
	''' AddComponent turns the -1 into ncomp + 1.
	''' </summary>
	Public Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
		
		Dim found As Integer
		
		If DBankType = "User-defined" Then
			
			If Not ValidateCompName(txtEnterName.Text) Then
				Call DisplayErrMsg(txtEnterName)
				Exit Sub
			End If
			
			CompNameEntered = Trim(txtEnterName.Text)
			With txtEnterName
				.SelectionStart = 0
				.SelectionLength = 72
				.Focus()
			End With
			
		Else
			
			' Exact-name mode checks the name against the databank first. Formula results carry
			' the name from character 21 onward, so the leading formula column is cut off; other
			' modes take the whole line.
			If SearchType = 1 Then
				Call SearchForName(found)
				If Not found Then Exit Sub
			ElseIf SearchType = 3 Then 
				CompNameEntered = Trim(Mid(lstDBComponents.Text, 21))
			Else
				CompNameEntered = Trim(lstDBComponents.Text)
			End If
			
			If txtEnterName.Visible Then
				With txtEnterName
					.SelectionStart = 0
					.SelectionLength = 72
					.Focus()
				End With
			End If
			
		End If
		
		Call AddComponent(-1, MODE_INSERT)
		
	End Sub
	
	''' <summary>
	''' Handles both the Close button and FormClosed, so the engine's current components and input
	''' conditions are re-read however the dialog ends.
	''' </summary>
	Public Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click, MyBase.FormClosed
		Dim MFErr As Integer
		
		Call MFGetCurrComps()
		Call MFGetInputConditions()
		Call HideForm(Me)
		
	End Sub
	
	''' <summary>
	''' Deletes every selected component from the engine and the local arrays. It works from the
	''' highest index down, so each removal leaves the indices still to be visited unchanged.
	''' </summary>
	Public Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
		
		Dim Cmd As String
		Dim CompNo As Integer
		Dim i As Short
		Dim PreviousIndexSelected As Integer
		Dim elv As String
		Dim MFErr As Integer
		Dim CompsEntered As Integer
		Dim MsgTxt As String
		Dim PDName As String
		
		If lstCompsSelected.SelectedItems.Count = 0 Then
			MsgTxt = "You must select at least one component to delete"
			MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
			Exit Sub
		End If
		
		PreviousIndexSelected = lstCompsSelected.SelectedIndex
		
		For i = lstCompsSelected.Items.Count - 1 To 0 Step - 1
			If lstCompsSelected.GetSelected(i) Then
				CompNo = i + 1
				If CompNo > ncomp Then
					MsgTxt = "Component number selected is " & Str(CompNo) & Chr(10)
					MsgTxt = MsgTxt & "This is greater than the total number defined"
					MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
					Exit Sub
				Else
					' The component's solid phase descriptor is erased before the component
					' itself, with WATER mapped to ICE. This name comparison is case-sensitive.
					PDName = "SOLID"
					If CompName(CompNo) = "WATER" Then
						Cmd = "PD ICE erase ;"
					Else
						Cmd = "PD " & """" & PDName & CompName(CompNo) & """" & " erase ;"
					End If
					Call MFCmdIn(Cmd, MFErr, CompsEntered)
					' Only the component erase result is checked; on failure the list is rebuilt
					' from the engine.
					Cmd = "Component insert " & Str(CompNo) & " erase;"
					Call MFCmdIn(Cmd, MFErr, CompsEntered)
					If MFErr Then
						MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Multiflash")
						UpdateCompsSelected()
					Else
						lstCompsSelected.Items.RemoveAt(CompNo - 1)
						ncomp = ncomp - 1
						StoreCompDefinition(CompNo, MODE_DELETE)
					End If
				End If
			End If
		Next i
		
		' Restores a selection near the old one. If the old index is now past the end, for example
		' index 4 in a list cut to 4 items, it moves to 3.
		If lstCompsSelected.Items.Count > 0 Then
			If PreviousIndexSelected >= lstCompsSelected.Items.Count Then
				PreviousIndexSelected = PreviousIndexSelected - 1
			End If
			lstCompsSelected.SelectedIndex = PreviousIndexSelected
		End If
		
	End Sub
	
	''' <summary>
	''' Inserts before the selected component. SelectedIndex 2 gives CompNo 3, so the new entry
	''' takes slot 3 and the old one moves to 4. With no selection CompNo becomes 0, and the user is
	''' told to pick one.
	''' </summary>
	Public Sub cmdInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInsert.Click
		
		Dim CompNo As Integer
		Dim found As Integer
		Dim MsgTxt As String
		
		If lstCompsSelected.SelectedIndex <> -1 Then
			CompNo = lstCompsSelected.SelectedIndex
		Else
			CompNo = -1
		End If
		
		CompNo = CompNo + 1
		If CompNo = 0 Then
			
			MsgTxt = "You must select a component in the Multiflash list." & vbNewLine
			MsgTxt = MsgTxt & "The new component will be inserted BEFORE an existing component."
			
			MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
			Exit Sub
		End If
		
		If DBankType = "User-defined" Then
			
			If Not ValidateCompName(txtEnterName.Text) Then
				Call DisplayErrMsg(txtEnterName)
				Exit Sub
			End If
			
			CompNameEntered = Trim(txtEnterName.Text)
			With txtEnterName
				.SelectionStart = 0
				.SelectionLength = 72
				.Focus()
			End With
			
		Else
			
			If SearchType = 1 Then
				Call SearchForName(found)
				If Not found Then Exit Sub
			ElseIf SearchType = 3 Then 
				CompNameEntered = Trim(Mid(lstDBComponents.Text, 21))
			Else
				CompNameEntered = Trim(lstDBComponents.Text)
			End If
			
			If txtEnterName.Visible Then
				With txtEnterName
					.SelectionStart = 0
					.SelectionLength = 72
					.Focus()
				End With
			End If
			
		End If
		
		Call AddComponent(CompNo, MODE_INSERT)
		
	End Sub
	
	''' <summary>
	''' Uses the same name resolution as cmdInsert_Click but overwrites the selected slot;
	''' SelectedIndex 0 gives CompNo 1.
	''' </summary>
	Public Sub cmdReplace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReplace.Click
		
		Dim CompNo As Integer
		Dim found As Integer
		Dim MsgTxt As String
		
		If lstCompsSelected.SelectedIndex <> -1 Then
			CompNo = lstCompsSelected.SelectedIndex
		Else
			CompNo = -1
		End If
		
		CompNo = CompNo + 1
		If CompNo = 0 Then
			MsgTxt = "You must select a component to replace in the Multiflash list."
			MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
			Exit Sub
		End If
		
		If DBankType = "User-defined" Then
			
			If Not ValidateCompName(txtEnterName.Text) Then
				Call DisplayErrMsg(txtEnterName)
				Exit Sub
			End If
			
			CompNameEntered = Trim(txtEnterName.Text)
			With txtEnterName
				.SelectionStart = 0
				.SelectionLength = 72
				.Focus()
			End With
			
		Else
			
			If SearchType = 1 Then
				Call SearchForName(found)
				If Not found Then Exit Sub
			ElseIf SearchType = 3 Then 
				CompNameEntered = Trim(Mid(lstDBComponents.Text, 21))
			Else
				CompNameEntered = Trim(lstDBComponents.Text)
			End If
			
			If txtEnterName.Visible Then
				With txtEnterName
					.SelectionStart = 0
					.SelectionLength = 72
					.Focus()
				End With
			End If
			
		End If
		
		Call AddComponent(CompNo, MODE_REPLACE)
		
	End Sub
	
	''' <summary>
	''' Builds a list command from SearchType and the text box, runs it, and fills lstDBComponents
	''' with the returned names, one per line of engine output.
	''' </summary>
	Public Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
		
		Dim DBankModEnt As String
		Dim NameStr As String
		Dim MatchStr As String
		Dim p As Integer
		Dim j As Integer
		Dim nchar As Integer
		Dim n As Integer
		Dim i As Integer
		
		Dim DBankPattern As Integer
		Dim MFErr As Integer
		Dim MFErrNo As Integer
		Dim MFErrText() As String
		Dim MsgTxt As String
		Dim MFErrHeader() As String
		
		If DBankSet = vbNullString Then
			MsgTxt = "No data source defined"
			MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
			Exit Sub
		End If
		
		If DBankType = "Fluid component" Then
			DBankModEnt = "list "
		Else
			DBankModEnt = "list cpuredata "
		End If
		
		lstDBComponents.Items.Clear()
		
		Dim SearchFor As String = ""
		Dim SrchType As String = ""
		' Mode 0 lists every name and needs no text. For example, formula mode with C2H6 on a
		' fluid databank sends list FORMULA "C2H6";.
		If SearchType = 0 Then
			' load all strings
			DBankModEnt = DBankModEnt & "ALLNAMES;"
		Else
			If SearchType = 1 Then
				SrchType = "name"
				DBankModEnt = DBankModEnt & "NAME """
			ElseIf SearchType = 2 Then 
				SrchType = "name"
				DBankModEnt = DBankModEnt & "SYNONYMS """
			ElseIf SearchType = 3 Then 
				SrchType = "formula"
				DBankModEnt = DBankModEnt & "FORMULA """
			ElseIf SearchType = 4 Then 
				SrchType = "string"
				DBankModEnt = DBankModEnt & "SUBSTRING """
			End If
			
			SearchFor = Trim(txtEnterName.Text)
			
			If SearchFor = "" Then
				MsgTxt = "You must enter a " & SrchType & " to search for"
				MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
				txtEnterName.Focus()
				Exit Sub
			End If
			
			DBankModEnt = DBankModEnt & SearchFor & """"
			DBankModEnt = DBankModEnt & ";"
		End If
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		MFCmdIn(DBankModEnt, MFErr, MFErrNo)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
		' An MFErrNo of -1 warns that not every match could be shown. The returned names are still
		' listed when MFErr is clear.
		If MFErrNo = - 1 Then
			' Databank search returned too many compound
			MsgTxt = "Too many names found - cannot display all of them."
			MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash Warning")
			Me.Refresh()
		End If
		
		If MFErr Then
			
			ReDim MFErrHeader(1)
			ReDim MFErrText(1)
			
			GetMFError(1, DBankPattern, MFErrHeader, MFErrText)
			
			' The -202 advice depends on whether the search text already contains the * wildcard.
			If MFErrHeader(1) = "-201" Then
				MsgTxt = "Cannot find any compounds with formula '"
				MsgTxt = MsgTxt & SearchFor & "' in the databank." & vbLf
				MsgTxt = MsgTxt & "Note: formula must be entered using standard chemical symbols, eg. C2H6 not c2h6"
			ElseIf MFErrHeader(1) = "-202" Then 
				MsgTxt = "Cannot find any compound names in the databank "
				If InStr(SearchFor, "*") Then
					MsgTxt = MsgTxt & "matching the search pattern '" & SearchFor & "'."
				Else
					MsgTxt = MsgTxt & "that exactly match the string '" & SearchFor & "'." & vbLf
					MsgTxt = MsgTxt & "Note: use the * character to denote 'any text', eg. *" & SearchFor & "* finds '" & SearchFor & "' as part of any name."
				End If
			ElseIf MFErrHeader(1) = "-205" Or MFErrHeader(1) = "-214" Then 
				MsgTxt = "Cannot find a compound with name '"
				MsgTxt = MsgTxt & SearchFor & "' in the databank." & vbLf
				MsgTxt = MsgTxt & "Try a substring or formula search."
			Else
				MsgTxt = "Error searching databank." & vbLf & MFErrText(1)
			End If
			
			MsgBox(MsgTxt, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
			
		Else
			
			' The output is read up to the first Chr(0), or up to the end of the trimmed text when
			' there is none. p marks that limit.
			NameStr = GetNewMFOutput(False, True)
			
			p = InStr(NameStr, Chr(0))
			
			If p = 0 Then p = Len(Trim(NameStr)) + 1
			
			n = 1
			
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
			
			' Adds at most 2000 lines. Each pass takes the text from n up to the next CR, then
			' skips that CR and the character after it. Example: A CR LF B CR LF gives n=1, j=2 →
			' A; then n=4, j=5 → B. The loop stops past p, when no CR remains (j = 0 makes nchar
			' negative), or at a blank line.
			For i = 1 To 2000
				
				j = InStr(n, NameStr, Chr(13))
				
				nchar = j - n
				
				If j > p Or n > p Or nchar <= 0 Then
					Exit For
				End If
				
				MatchStr = Trim(Mid(NameStr, n, nchar))
				
				If MatchStr = vbNullString Then Exit For
				
				n = j + 2
				
				lstDBComponents.Items.Add(MatchStr)
				
			Next i
			
			' Name and synonym searches preselect the first hit so Add can use it right away.
			If SearchType = 1 Or SearchType = 2 Then
				If lstDBComponents.Items.Count() > 0 Then
					lstDBComponents.SetSelected(0, True)
				End If
			End If
			Me.Cursor = System.Windows.Forms.Cursors.Default
			
		End If
		
	End Sub
	

	''' <summary>
	''' Shows the units form. The button is disabled each time a data source loads successfully.
	''' </summary>
	Private Sub cmdUnit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUnit.Click
		DisplayUnitsForm()
	End Sub
	
	''' <summary>
	''' Refreshes the selected list and units on load; FormLoad_Routine already ran from the
	''' constructor.
	''' </summary>
	Public Sub frmSelectComp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		FormActivate_Routine()
	End Sub
	
	''' <summary>
	''' Net effect: Delete is enabled whenever at least one item is selected, because the second
	''' test sets the final state.
	''' </summary>
	Private Sub lstCompsSelected_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstCompsSelected.SelectedIndexChanged
		
		Dim NumberOfSelectedItems As Short
		
		NumberOfSelectedItems = lstCompsSelected.SelectedItems.Count
		
		If NumberOfSelectedItems <> 1 Then
			cmdDelete.Enabled = False
		Else
			cmdDelete.Enabled = True
		End If
		
		If NumberOfSelectedItems < 1 Then
			cmdDelete.Enabled = False
		Else
			cmdDelete.Enabled = True
		End If
		
	End Sub
	
	''' <summary>
	''' Selecting a result makes Add the default button, so Enter adds it.
	''' </summary>
	Public Sub lstDBComponents_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstDBComponents.SelectedIndexChanged
		VB6.SetDefault(cmdAdd, True)
	End Sub
	
	''' <summary>
	''' Adds the double-clicked result as if Add were pressed; nothing happens without a selected
	''' item.
	''' </summary>
	Public Sub lstDBComponents_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstDBComponents.DoubleClick
		
		If lstDBComponents.SelectedItem = Nothing Then
			Exit Sub
		End If
		
		cmdAdd_Click(cmdAdd, New System.EventArgs())
		
	End Sub
	
	''' <summary>
	''' Reacts only to the option becoming checked, since unchecking the previous option raises the
	''' same event.
	''' </summary>
	Public Sub optSearchFor_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSearchFor.CheckedChanged
		
		Static PrevSelDB_Name As String
		Dim DBankModEnt As String
		Static PrevSearch As Integer
		Dim OptSelected As Short
		
		If eventSender.Checked Then
			
			OptSelected = optSearchFor.GetIndex(eventSender)
			
			' Mode 0 hides the text box and lists all names. The list is fetched again only when
			' the databank or mode differs from the last full listing, which is remembered in the
			' static PrevSelDB_Name and PrevSearch.
			If OptSelected = 0 Then
				SearchType = 0
				lblEnterName.Visible = False
				txtEnterName.Visible = False
				lstDBComponents.Visible = True
				lblDBComponents.Visible = True
				lblDBComponents.Refresh()
				lstDBComponents.Refresh()
				cmdSearch.Enabled = False
				
				If DBankSet <> PrevSelDB_Name Or PrevSelDB_Name = vbNullString Or SearchType <> PrevSearch Then
					PrevSelDB_Name = DBankSet
					PrevSearch = SearchType
					
					lstDBComponents.Items.Clear()
					cmdSearch_Click(cmdSearch, New System.EventArgs())
				End If
			Else
				' Other modes show the text box with a matching prompt and clear earlier results.
				lstDBComponents.Items.Clear()
				lblEnterName.Visible = True
				txtEnterName.Visible = True
				
				If OptSelected = 1 Then
					SearchType = 1
					lblEnterName.Text = "Enter name:"
				ElseIf OptSelected = 2 Then 
					lblEnterName.Text = "Enter name:"
					SearchType = 2
				ElseIf OptSelected = 3 Then 
					lblEnterName.Text = "Enter formula:"
					SearchType = 3
				ElseIf OptSelected = 4 Then 
					lblEnterName.Text = "Enter string:"
					SearchType = 4
				End If
				
				If txtEnterName.Visible Then txtEnterName.Focus()
				
				' On a mode change the existing text is selected, so typing replaces it.
				If PrevSearch <> SearchType Then
					txtEnterName.SelectionStart = 0
					txtEnterName.SelectionLength = Len(txtEnterName.Text)
					PrevSearch = SearchType
				End If
				
				' Exact-name mode hides the result list and makes Add the default, because
				' SearchForName runs inside Add. Other modes enable Search only when a databank
				' slot is set.
				If SearchType = 1 Then
					cmdSearch.Enabled = False
					VB6.SetDefault(cmdAdd, True)
					lstDBComponents.Visible = False
					lblDBComponents.Visible = False
				Else
					lstDBComponents.Visible = True
					lblDBComponents.Visible = True
					
					If DBankIndex = 0 Then
						cmdSearch.Enabled = False
					Else
						cmdSearch.Enabled = True
						VB6.SetDefault(cmdSearch, True)
					End If
				End If
				
			End If
			
		End If
		
	End Sub
	
	''' <summary>
	''' In synonym, formula and substring modes, typing makes Search the default, so Enter runs the
	''' search.
	''' </summary>
	Public Sub txtEnterName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEnterName.TextChanged
		If SearchType = 2 Or SearchType = 3 Or SearchType = 4 Then
			VB6.SetDefault(cmdSearch, True)
		End If
	End Sub
	
	''' <summary>
	''' Entering the box in those modes does the same, so Enter searches rather than adds.
	''' </summary>
	Public Sub txtEnterName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEnterName.Enter
		If SearchType = 2 Or SearchType = 3 Or SearchType = 4 Then
			VB6.SetDefault(cmdSearch, True)
		End If
	End Sub
	
	''' <summary>
	''' Shared refresh used on load and after frmPFInput closes.
	''' </summary>
	Public Sub FormActivate_Routine()
		
		Call UpdateCompsSelected()
		Call MFGetUnits()
		
	End Sub
	
	''' <summary>
	''' FormLoad_Routine must follow InitializeComponent because it reads and changes the form's
	''' controls.
	''' </summary>
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		FormLoad_Routine()
	End Sub
	
	''' <summary>
	''' One-time setup. It places the form, nudges the option layout, reads the databanks, and fills
	''' cboDataSource and DBankLoadID in the same order. It then selects a starting source, whose
	''' handler loads it into the engine.
	''' </summary>
	Private Sub FormLoad_Routine()
		
		Dim ptop As Single
		Dim pleft As Single
		Dim DBankTmp As Integer
		
		Dim comp As Integer
		Dim top As Integer
		Dim i As Integer
		Dim Taskpath As String
		Dim datafile As String
		Dim DBankName As String
		Dim MFErr As Integer
		Dim MFErrNo As Integer
		
		Dim FluidDBank As Integer
		Dim CondDBank As Integer
		Dim UserDBank As Integer
		Dim B As Short
		
		FluidDBank = -1
		Dim fHeight As Single = Me.Height
		Dim fWidth As Single = Me.Width
		PosForm(fHeight, fWidth, ptop, pleft)
		Me.Width = CInt(fWidth)
		Me.Height = CInt(fHeight)
		Me.Top = CInt(ptop)
		Me.Left = CInt(pleft)
		
		fraSearchFor.Height = fraSearchFor.Height + 10
		
		' Each option moves down 3; the 1st, 3rd and 5th move a further 2.
		For comp = 1 To optSearchFor.Count()
			optSearchFor.Item(comp - 1).Top = optSearchFor.Item(comp - 1).Top + 3
			If comp Mod 2 <> 0 Then
				optSearchFor.Item(comp - 1).Top = optSearchFor.Item(comp - 1).Top + 2
			End If
		Next comp
		
		Call MFGetDBanks()
		
		' Clears the databank index of component slots 1 to 200.
		For comp = 1 To 200
			CompDBIndex(comp) = 0
		Next comp
		
		DBankSet = vbNullString
		
		top = lstDBComponents.Top + lstDBComponents.Height
		
		SearchType = 1
		optSearchFor(SearchType).Checked = True
		txtEnterName.Text = vbNullString
		
		EditingPF = False
		
		' FluidDBank stays -1 (True) unless DBankSet already matches the PF_DBank entry or a
		' remembered data source. At the end it decides whether the change handler is called
		' directly.
		If DBankSet = DBank(PF_DBank) Then
			FluidDBank = 0
		ElseIf DataSourceFluid <> vbNullString Or DataSourceCondensed <> vbNullString Then 
			If DBankSet = DataSourceFluid Or DBankSet = DataSourceCondensed Then
				FluidDBank = 0
			ElseIf DataSourceFluid <> vbNullString Then 
				DBankSet = DataSourceFluid
			ElseIf DataSourceCondensed <> vbNullString Then 
				DBankSet = DataSourceCondensed
			End If
		End If
		
		' The user-defined bank is usable only when both its index and data files exist in
		' MFapp_path. Its DBank entry then becomes an OwnInfodata command that quotes both paths.
		If UDef_DBank > 0 And UDef_DBank <= NDBANK Then
			datafile = MFapp_path & "owninfodata.idx"
			Taskpath = MFapp_path & "owninfodata.bin"
			If FileExists(datafile) And FileExists(Taskpath) Then
				DBank(UDef_DBank) = "OwnInfodata " & """" & MFapp_path & "owninfodata.idx" & """" & " " & """" & MFapp_path & "owninfodata.bin" & """"
			Else
				DBankEnabled(UDef_DBank) = False
			End If
		End If
		
		DBankTotalNo = -1
		
		' Enabled banks are listed except one skipped by description. An unenabled bank is still
		' listed, marked not licensed, when its check name matches one value; selecting it then
		' gives the not-enabled message.
		For i = 1 To NDBANK
			If DBankEnabled(i) Then
				If DBankDescription(i) = "Telbenix petroleum fractions correlations" Then
				Else
					DBankTotalNo = DBankTotalNo + 1
					cboDataSource.Items.Add(DBankDescription(i))
					DBankLoadID(DBankTotalNo) = DBankDescription(i)
				End If
			Else
				If DBankCheckName(i) = "DIPPR" Then
					DBankTotalNo = DBankTotalNo + 1
					DBankLoadID(DBankTotalNo) = DBankDescription(i)
					cboDataSource.Items.Add(DBankDescription(i) & " (not licensed)")
				End If
			End If
		Next i
		
		Dim DBankTxtSrch As String
		DBankIndexMenu = 0
		DBankIndex = 0
		' The first enabled bank becomes the starting source; its description is looked up in
		' DBankLoadID to find its combo position.
		For i = 1 To NDBANK
			If DBankEnabled(i) Then
				DBankIndex = i
				DBankTxtSrch = DBankDescription(i)
				
				For B = 0 To DBankTotalNo
					If DBankTxtSrch = DBankLoadID(B) Then
						DBankIndexMenu = B
					End If
				Next B
				Exit For
			End If
		Next i
		
		' Falls back to the first bank and the first combo entry when no bank is enabled or the
		' first enabled one equals UDef_Comp.
		If DBankIndex = 0 Or DBankIndex = UDef_Comp Then
			DBankSet = DBank(1)
			DBankIndex = 1
			DBankIndexMenu = 0
		End If
		
		' Setting SelectedIndex to the value it already holds raises no change event. In that
		' case, with FluidDBank nonzero, the handler is called directly; otherwise the assignment
		' raises it.
		If cboDataSource.SelectedIndex = DBankIndexMenu And FluidDBank Then
			Call cboDataSource_SelectedIndexChanged(cboDataSource, New System.EventArgs())
		Else
			cboDataSource.SelectedIndex = DBankIndexMenu
		End If
		
		' Ion formulas checked in AddDBComponent, which warns when one is added under a model
		' outside ModelExists values 3 to 5.
		IonsInMF(1) = "Na+"
		IonsInMF(2) = "Ca++"
		IonsInMF(3) = "K+"
		IonsInMF(4) = "Cl-"
		IonsInMF(5) = "Br-"
		
	End Sub
	
	''' <summary>
	''' Reports an invalid name, then focuses the box and selects all of its text so the user can
	''' retype it.
	''' </summary>
	Private Sub DisplayErrMsg(ByRef PTextbox As System.Windows.Forms.TextBox)
		MsgBox("The specified component name is not valid. It must start with a letter or number.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Multiflash")
		PTextbox.Focus()
		PTextbox.Select(0, PTextbox.Text.Length)
	End Sub
	
	''' <summary>
	''' Opens frmPFInput modally, then refreshes the component list and units once it closes, with
	''' the wait cursor shown throughout.
	''' </summary>
	Private Sub cmdAddRemovePF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddRemovePF.Click
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		frmPFInput.ShowDialog()
		FormActivate_Routine()
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
End Class
