' Runs a modal settings dialog in two modes, and the caption set on the form before loading
' selects the mode: session unit selection or general preferences. Each Display routine lays out
' and shows only the frames its mode needs. It then fills the controls from shared global state
' through the Get routines and calls ShowDialog. The Set routines work the other way, copying
' control values back into the globals. In preferences mode the results become stored defaults and
' are saved. In session mode, unit and datum changes are sent as commands, and the globals change
' only when a command reports no error.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmPreferencesSetup
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Pending composition display, enthalpy datum and entropy datum choices. GetUnitSettings loads
	''' them from the session or preference globals, and SetUnitsSettings commits them.
	''' </summary>
	Private LocalOCD As Integer
	Private LocalOHD As Integer
	Private LocalOSD As Integer
	
	''' <summary>
	''' When set, the next DisplayPreferencesDialog opens on the first tab and then clears this
	''' flag.
	''' </summary>
	Private mFirstTime As Boolean
	
	''' <summary>
	''' Both captions also act as the mode flag, because the Get and Set routines compare Me.Text
	''' with them. The caption must therefore be assigned before those routines run, and the two
	''' texts must stay distinct.
	''' </summary>
	Private Const mPREFERENCES_CAPTION As String = "General Preferences"
	Private Const mUNITSELECTION_CAPTION As String = "Unit Selection - For Current Session"
	
	Public WithEvents cboGridLines As System.Windows.Forms.ComboBox
	Public WithEvents fraFolders As System.Windows.Forms.GroupBox
	Public WithEvents txtCaseFiles As System.Windows.Forms.TextBox
	Public WithEvents txtCapeOpen As System.Windows.Forms.TextBox
	Public WithEvents txtInstallLoc As System.Windows.Forms.TextBox
	Public WithEvents fraPropOut As System.Windows.Forms.GroupBox
	Public WithEvents cbxDProp As System.Windows.Forms.CheckBox
	Public WithEvents cbxTDProp As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents cbxTPProp As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents cmdBrowse As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents lblConfig As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblSheetFormat As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents optOutComp As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Friend WithEvents NudMaxCols As System.Windows.Forms.NumericUpDown
	
	Public Sub DisplayUnitsDialog()
		'just show the units dialog
		
		fraUnits.Top = 0
		fraUnits.Left = 0
		Me.Width = fraUnits.Width
		' Height is the frame's bottom plus 800 twips for the button row. At 96 DPI, with 15 twips
		' per pixel, that margin is about 53 pixels.
		Me.Height = (fraUnits.Top + fraUnits.Height + VB6.TwipsToPixelsY(800))
		cmdCancel.Top = fraUnits.Top + fraUnits.Height
		cmdOK.Top = cmdCancel.Top
		' Cancel sits 300 twips in from the frame's right edge, and OK sits 100 twips to its left,
		' both directly under the frame.
		cmdCancel.Left = fraUnits.Width + fraUnits.Left - cmdCancel.Width - VB6.TwipsToPixelsX(300)
		cmdOK.Left = cmdCancel.Left - cmdOK.Width - VB6.TwipsToPixelsX(100)
		
		tbsPreferences.Visible = False
		fraUnits.Visible = True
		fraSheetConfig.Visible = False
		fraFolders.Visible = False
		fraPropOut.Visible = False
		
		' The caption is set before GetUnitSettings, which reads it to load the current session
		' units rather than the saved preferences.
		Me.Text = mUNITSELECTION_CAPTION
		GetUnitSettings()
		Me.ShowDialog()
	End Sub
	
	Public Sub DisplayPreferencesDialog()
		'show the unit selection dialog and where appropriate the formatting dialog
		'adjust the display options accordingly
		Dim iCount As Integer
		
		' Each frame is offset from the tab control by its own amount so that it sits inside the
		' page area.
		fraUnits.Top = tbsPreferences.Top + VB6.TwipsToPixelsY(250)
		fraUnits.Left = tbsPreferences.Left + VB6.TwipsToPixelsX(80)
		fraSheetConfig.Top = tbsPreferences.Top + VB6.TwipsToPixelsY(425)
		fraSheetConfig.Left = tbsPreferences.Left + VB6.TwipsToPixelsX(150)
		fraFolders.Top = tbsPreferences.Top + VB6.TwipsToPixelsY(575)
		fraFolders.Left = tbsPreferences.Left + VB6.TwipsToPixelsX(400)
		fraPropOut.Top = tbsPreferences.Top + VB6.TwipsToPixelsY(575)
		
		Me.Width = tbsPreferences.Width + 2 * tbsPreferences.Left + VB6.TwipsToPixelsX(100)
		Me.Height = tbsPreferences.Top + tbsPreferences.Height + VB6.TwipsToPixelsY(950)
		cmdCancel.Top = tbsPreferences.Top + tbsPreferences.Height + VB6.TwipsToPixelsY(100)
		cmdOK.Top = cmdCancel.Top
		cmdCancel.Left = tbsPreferences.Width + tbsPreferences.Left - cmdCancel.Width
		cmdOK.Left = cmdCancel.Left - cmdOK.Width - VB6.TwipsToPixelsX(100)
		
		tbsPreferences.Visible = True
		' Later openings keep whichever tab was last selected, because the flag is cleared here.
		If mFirstTime Then
			tbsPreferences.SelectedTab = tbsPreferences.TabPages.Item(0)
			mFirstTime = False
		End If
		' The tab handler is called directly so frame visibility matches the selected tab even
		' when the tab selection did not change and no event fired.
		tbsPreferences_SelectedIndexChanged(tbsPreferences, New System.EventArgs())
		
		' The caption must come before GetSheetSettings and GetUnitSettings so both take their
		' preferences branch.
		Me.Text = mPREFERENCES_CAPTION
		GetSheetSettings()
		GetUnitSettings()
		
		'get the property output prefs for the form
		GetPropOutPrefSettings()
		
		' gPPOutputCatPref is a flat run of nine flags. Indexes 0 to 4 feed cbxTDProp, 5 to 7 feed
		' cbxTPProp through an offset of 5, and 8 feeds cbxDProp. A nonzero flag checks the box.
		For iCount = 0 To 4
			If gPPOutputCatPref(iCount) Then
				cbxTDProp(iCount).CheckState = System.Windows.Forms.CheckState.Checked
			Else
				cbxTDProp(iCount).CheckState = System.Windows.Forms.CheckState.Unchecked
			End If
		Next iCount
		
		For iCount = 0 To 2
			If gPPOutputCatPref(iCount + 5) Then
				cbxTPProp(iCount).CheckState = System.Windows.Forms.CheckState.Checked
			Else
				cbxTPProp(iCount).CheckState = System.Windows.Forms.CheckState.Unchecked
			End If
		Next iCount
		
		If gPPOutputCatPref(8) Then
			cbxDProp.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			cbxDProp.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		txtInstallLoc.Text = MFapp_path
		txtCaseFiles.Text = MFFile_dir
		txtCapeOpen.Text = COPP_Dir
		
		Me.ShowDialog()
		
	End Sub
	
	''' <summary>
	''' Inverse of the loading loops in DisplayPreferencesDialog: it writes 1 for checked and 0
	''' otherwise into the same nine slots, so an indeterminate box is stored as 0.
	''' </summary>
	Private Sub GetSelectedPropOut()
		Dim iCount As Integer
		
		For iCount = 0 To 4
			If cbxTDProp(iCount).CheckState = System.Windows.Forms.CheckState.Checked Then
				gPPOutputCatPref(iCount) = 1
			Else
				gPPOutputCatPref(iCount) = 0
			End If
		Next iCount
		
		For iCount = 0 To 2
			If cbxTPProp(iCount).CheckState = System.Windows.Forms.CheckState.Checked Then
				gPPOutputCatPref(iCount + 5) = 1
			Else
				gPPOutputCatPref(iCount + 5) = 0
			End If
		Next iCount
		
		If cbxDProp.CheckState = System.Windows.Forms.CheckState.Checked Then
			gPPOutputCatPref(8) = 1
		Else
			gPPOutputCatPref(8) = 0
		End If
	End Sub
	
	''' <summary>
	''' In preferences mode the main window loads the saved sheet settings into the globals;
	''' otherwise it loads its current working settings. Either way, the controls below are
	''' refreshed from those globals.
	''' </summary>
	Private Sub GetSheetSettings()
		If Me.Text = mPREFERENCES_CAPTION Then
			frmMFWin.GetMFMainSheetSettings()
		Else
			frmMFWin.GetMFMainSheetCurrentSettings()
		End If
		
		' Label 0 previews only the background, while label 1 previews the background, text colour
		' and font. SetSheetSettings reads the values back from these same labels.
		lblSheetFormat(0).BackColor = System.Drawing.ColorTranslator.FromOle(gBackColor)
		
		lblSheetFormat(1).BackColor = System.Drawing.ColorTranslator.FromOle(gBackColor)
		lblSheetFormat(1).ForeColor = System.Drawing.ColorTranslator.FromOle(gForeColor)
		' Each FontChange call returns a new font with one attribute altered, so the chain applies
		' name, size and styles one at a time.
		lblSheetFormat(1).Font = VB6.FontChangeName(lblSheetFormat(1).Font, gFontName)
		lblSheetFormat(1).Font = VB6.FontChangeSize(lblSheetFormat(1).Font, gFontSize)
		lblSheetFormat(1).Font = VB6.FontChangeBold(lblSheetFormat(1).Font, CBool(gFontBold))
		lblSheetFormat(1).Font = VB6.FontChangeItalic(lblSheetFormat(1).Font, CBool(gFontItalic))
		lblSheetFormat(1).Font = VB6.FontChangeUnderline(lblSheetFormat(1).Font, CBool(gFontUnderline))
		lblSheetFormat(1).Font = VB6.FontChangeStrikeout(lblSheetFormat(1).Font, CBool(gFontStrikethru))
		'set the number of cols
		NudMaxCols.Value = CStr(gMaxCols)
		
		'set the appropriate index in the gridlines combo
		If gShowHorizGrid = FarPoint.Win.Spread.GridLineType.Flat And gShowVertGrid = FarPoint.Win.Spread.GridLineType.Flat Then
			' Combo index encodes which grid lines are flat: 0 none, 1 vertical only, 2 horizontal
			' only, 3 both. SetSheetSettings decodes the same table, so the two must change
			' together.
			cboGridLines.SelectedIndex = 3
		ElseIf gShowHorizGrid = FarPoint.Win.Spread.GridLineType.Flat Then 
			cboGridLines.SelectedIndex = 2
		ElseIf gShowVertGrid = FarPoint.Win.Spread.GridLineType.Flat Then 
			cboGridLines.SelectedIndex = 1
		Else
			cboGridLines.SelectedIndex = 0
		End If
		
		
		'See if the column headers are displayed and if so and select the option
		If gShowColHeaders = 0 Then
			' Style and resize controls are disabled while headers are hidden. Their saved values
			' are still loaded below, so they are ready if headers are switched back on.
			cbxDisColHdr.CheckState = System.Windows.Forms.CheckState.Unchecked
			cboColStyle.Enabled = False
			cbxColResize.Enabled = False
		Else
			cbxDisColHdr.CheckState = System.Windows.Forms.CheckState.Checked
			cboColStyle.Enabled = True
			cbxColResize.Enabled = True
		End If
		
		'Set the column header style to the saved style
		cboColStyle.SelectedIndex = gColHeadersAutoText
		
		'See if the row headers are displayed and if so and select the option
		If gShowRowHeaders = 0 Then
			cbxDisRowHdr.CheckState = System.Windows.Forms.CheckState.Unchecked
			cboRowStyle.Enabled = False
			cbxRowResize.Enabled = False
		Else
			cbxDisRowHdr.CheckState = System.Windows.Forms.CheckState.Checked
			cboRowStyle.Enabled = True
			cbxRowResize.Enabled = True
		End If
		
		'Set the row header style to the saved style
		cboRowStyle.SelectedIndex = gRowHeadersAutoText
		
		'See if the user can resize the column
		If gAllowUserToResizeCol Then
			cbxColResize.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			cbxColResize.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		If gAllowUserToResizeRow Then
			cbxRowResize.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			cbxRowResize.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
	End Sub
	
	
	''' <summary>
	''' Maps the current unit names to list positions for each quantity, snapshots them for change
	''' detection, and sets the option buttons for the visible tab.
	''' </summary>
	Private Sub GetUnitSettings()
		Dim iDisp As Integer
		Dim iQty As Integer
		Dim i As Integer
		
		'Scan to find selected leader units in each category
		If Me.Text = mUNITSELECTION_CAPTION Then
			' MFGetUnits runs before the scan that matches InUnit and OutUnit against the unit
			' lists.
			MFGetUnits()
			
			' For each of the 10 quantities, the loop finds the 1-based position of the unit name
			' in UNames, leaving 0 when nothing matches. For example, if InUnit(3) is not among
			' the NUnits(3) names, IUIndex(3) stays 0 and SetUnitsSettings skips that input unit.
			For iQty = 1 To 10
				IUIndex(iQty) = 0
				OUIndex(iQty) = 0
				
				For i = 1 To NUnits(iQty)
					If InUnit(iQty) = UNames(i, iQty) Then IUIndex(iQty) = i
					If OutUnit(iQty) = UNames(i, iQty) Then OUIndex(iQty) = i
				Next i
				
				' Old indexes record the loaded state, so SetUnitsSettings can send only the units
				' the user actually changed.
				OldIUIndex(iQty) = IUIndex(iQty)
				OldOUIndex(iQty) = OUIndex(iQty)
				
			Next iQty
			
			tbsUnits_SelectedIndexChanged(tbsUnits, New System.EventArgs())
			
			' Tab number is 1-based. Tab 1 uses optOutComp for composition display (0 fractions,
			' otherwise amounts), tab 5 for the enthalpy datum, and tab 6 for the entropy datum
			' with a third option. Other tabs leave the buttons untouched.
			iDisp = tbsUnits.SelectedIndex + 1
			
			Select Case iDisp
				Case 1
					'set the output comp display options
					If OCompDisp = 0 Then
						optOutComp(0).Checked = True
					Else
						optOutComp(1).Checked = True
					End If
				Case 5
					If OHDatum = 1 Then
						optOutComp(1).Checked = True
					Else
						optOutComp(0).Checked = True
					End If
				Case 6
					If OSDatum = 1 Then
						optOutComp(1).Checked = True
					ElseIf OSDatum = 2 Then 
						optOutComp(2).Checked = True
					Else
						optOutComp(0).Checked = True
					End If
			End Select
			
			' Working copies let the dialog be edited and then committed or abandoned without
			' touching the globals until SetUnitsSettings runs.
			LocalOCD = OCompDisp
			LocalOHD = OHDatum
			LocalOSD = OSDatum
			
		Else
			' Same scan as the session branch, but against the stored preference unit names.
			For iQty = 1 To 10
				IUIndex(iQty) = 0
				OUIndex(iQty) = 0
				
				For i = 1 To NUnits(iQty)
					If PreferInUnit(iQty) = UNames(i, iQty) Then IUIndex(iQty) = i
					If PreferOutUnit(iQty) = UNames(i, iQty) Then OUIndex(iQty) = i
				Next i
				
				OldIUIndex(iQty) = IUIndex(iQty)
				OldOUIndex(iQty) = OUIndex(iQty)
				
			Next iQty
			
			tbsUnits_SelectedIndexChanged(tbsUnits, New System.EventArgs())
			
			iDisp = tbsUnits.SelectedIndex + 1
			
			Select Case iDisp
				Case 1
					'set the output comp display options
					If PreferOCompDisp = 0 Then
						optOutComp(0).Checked = True
					Else
						optOutComp(1).Checked = True
					End If
				Case 5
					If PreferOHDatum = 1 Then
						optOutComp(1).Checked = True
					Else
						optOutComp(0).Checked = True
					End If
				Case 6
					If PreferOSDatum = 1 Then
						optOutComp(1).Checked = True
					ElseIf PreferOSDatum = 2 Then 
						optOutComp(2).Checked = True
					Else
						optOutComp(0).Checked = True
					End If
			End Select
			
			LocalOCD = PreferOCompDisp
			LocalOHD = PreferOHDatum
			LocalOSD = PreferOSDatum
			
		End If
		
	End Sub
	
	
	Private Sub SavePropOutSettings()
		Dim SysErr As Integer
		On Error GoTo ErrHandler
		Dim lReturnValue, lKeyValue As Integer
		Dim dwBufValue As Integer
		
		' Opens or creates the property output key in the current user's hive with read and write
		' access, and writes nothing if that call does not succeed.
		SysErr = RegCreateKeyEx(HKEY_CURRENT_USER, "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\PropertyOutput", 0, vbNullString, REG_OPTION_NON_VOLATILE, KEY_READ Or KEY_WRITE Or KEY_QUERY_VALUE, 0, lKeyValue, 0)

		If SysErr = ERROR_SUCCESS Then
			'each property output setting is saved to the user registry/hive
			dwBufValue = gPPOutputCatPref(0)
			' Each flag is stored as a 4-byte DWORD under its own value name, in index order 0 to
			' 8, matching the checkbox layout used in DisplayPreferencesDialog.
			SysErr = RegSetValueEx(lKeyValue, "PhaseAmount", 0, REG_DWORD, dwBufValue, 4)
			
			dwBufValue = gPPOutputCatPref(1)
			SysErr = RegSetValueEx(lKeyValue, "VolHSGU", 0, REG_DWORD, dwBufValue, 4)
			
			dwBufValue = gPPOutputCatPref(2)
			SysErr = RegSetValueEx(lKeyValue, "CPCvSS", 0, REG_DWORD, dwBufValue, 4)
			
			dwBufValue = gPPOutputCatPref(3)
			SysErr = RegSetValueEx(lKeyValue, "Fugacity", 0, REG_DWORD, dwBufValue, 4)
			
			dwBufValue = gPPOutputCatPref(4)
			SysErr = RegSetValueEx(lKeyValue, "Activity", 0, REG_DWORD, dwBufValue, 4)
			
			dwBufValue = gPPOutputCatPref(5)
			SysErr = RegSetValueEx(lKeyValue, "Viscosity", 0, REG_DWORD, dwBufValue, 4)
			
			dwBufValue = gPPOutputCatPref(6)
			SysErr = RegSetValueEx(lKeyValue, "TConductivity", 0, REG_DWORD, dwBufValue, 4)
			
			dwBufValue = gPPOutputCatPref(7)
			SysErr = RegSetValueEx(lKeyValue, "STension", 0, REG_DWORD, dwBufValue, 4)
			
			dwBufValue = gPPOutputCatPref(8)
			SysErr = RegSetValueEx(lKeyValue, "DiffusionCoeff", 0, REG_DWORD, dwBufValue, 4)
			
			
			lReturnValue = RegCloseKey(lKeyValue)
		End If
		Exit Sub
		
ErrHandler: 
		' Any run-time error jumps here and shows a modal warning that includes the error text.
		MsgBox("A run-time error has occured in SavePropOutSettings. Error details are as follows:" & vbCr & vbCr & ErrorToString(), MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, "Multiflash")
	End Sub
	
	Private Sub SetSheetSettings()
		gBackColor = System.Drawing.ColorTranslator.ToOle(lblSheetFormat(0).BackColor)
		gForeColor = System.Drawing.ColorTranslator.ToOle(lblSheetFormat(1).ForeColor)
		gFontName = lblSheetFormat(1).Font.Name
		' SizeInPoints is stored so the value matches the point size that GetSheetSettings passes
		' back to FontChangeSize.
		gFontSize = lblSheetFormat(1).Font.SizeInPoints
		gFontBold = lblSheetFormat(1).Font.Bold
		gFontItalic = lblSheetFormat(1).Font.Italic
		gFontUnderline = lblSheetFormat(1).Font.Underline
		gFontStrikethru = lblSheetFormat(1).Font.Strikeout
		
		
		gMaxCols = CInt(NudMaxCols.Value)
		
		' Decodes the grid combo with the table used in GetSheetSettings. An index outside 0 to 3,
		' such as -1 with no selection, leaves both grid globals unchanged.
		Select Case cboGridLines.SelectedIndex
			Case 0
				gShowHorizGrid = FarPoint.Win.Spread.GridLineType.None
				gShowVertGrid = FarPoint.Win.Spread.GridLineType.None
			Case 1
				gShowHorizGrid = FarPoint.Win.Spread.GridLineType.None
				gShowVertGrid = FarPoint.Win.Spread.GridLineType.Flat
			Case 2
				gShowHorizGrid = FarPoint.Win.Spread.GridLineType.Flat
				gShowVertGrid = FarPoint.Win.Spread.GridLineType.None
			Case 3
				gShowHorizGrid = FarPoint.Win.Spread.GridLineType.Flat
				gShowVertGrid = FarPoint.Win.Spread.GridLineType.Flat
		End Select
		
		'see if the column headers are to be displayed
		gShowColHeaders = CInt(cbxDisColHdr.CheckState)
		' gShowColHeaders takes the raw CheckState: 0 unchecked, 1 checked, 2 indeterminate. Style
		' and resize are captured only while headers are shown, so hiding headers keeps the
		' earlier values.
		If cbxDisColHdr.CheckState = System.Windows.Forms.CheckState.Checked Then
			'set the autotext for the column headers
			gColHeadersAutoText = cboColStyle.SelectedIndex
			'see if the user can resize that column
			If cbxColResize.CheckState = System.Windows.Forms.CheckState.Checked Then
				gAllowUserToResizeCol = True
			Else
				gAllowUserToResizeCol = False
			End If
		End If
		
		'see if the row headers are to be displayed
		gShowRowHeaders = CInt(cbxDisRowHdr.CheckState)
		' Row headers follow the same rule as column headers: the style and resize values are kept
		' unchanged while the headers are hidden.
		If cbxDisRowHdr.CheckState = System.Windows.Forms.CheckState.Checked Then
			'set the autotext for the row headers
			gRowHeadersAutoText = cboRowStyle.SelectedIndex
			'see if the user can resize that row
			If cbxRowResize.CheckState = System.Windows.Forms.CheckState.Checked Then
				gAllowUserToResizeRow = True
			Else
				gAllowUserToResizeRow = False
			End If
		End If
		
		'set the prefs to the workings spreadsheet
		frmMFWin.ApplyMFMainSheetSettings()
		'check if these are the prefs or the formatting for the
		'working units
		'if these are the prefs then save them
		If Me.Text = mPREFERENCES_CAPTION Then
			' Changes are always applied to the working sheet but saved only in preferences mode.
			frmMFWin.SaveMFMainSheetSettings()
		End If
	End Sub
	
	Private Sub SetUnitsSettings()
		Dim qty As Integer
		Dim Changes As String
		Dim mCode As Integer
		Dim ErrMessage As Integer
		Dim UnitIndex As Integer
		Dim IsPrefer As Boolean
		
		' Preferences mode stores every valid unit as a default. Session mode sends only changed
		' units as commands.
		IsPrefer = (Me.Text = mPREFERENCES_CAPTION)
		
		' set the input and output units
		For qty = 1 To 10
			
			UnitIndex = IUIndex(qty)
			
			' A unit is processed if it changed since loading, or always in preferences mode, and
			' only when its index points into UNames, so a 0 from a failed lookup is skipped.
			If ((UnitIndex <> OldIUIndex(qty)) Or IsPrefer) And (UnitIndex > 0 And UnitIndex <= NUnits(qty)) Then
				'If the unit has changed or we're dealing with preference/default units
				If IsPrefer Then
					PreferInUnit(qty) = UNames(UnitIndex, qty)
				Else
					'set the working unit in Multiflash
					Changes = "inputunit " & ChangePropUnit(qty) & " """ & UNames(UnitIndex, qty) & """;"
					' The command has the form inputunit, quantity name, quoted unit, semicolon.
					' InUnit is updated only when ErrMessage comes back 0, and each successful
					' change sets ButtonPressed to 3.
					MFCmdIn(Changes, ErrMessage, mCode)
					
					If ErrMessage = 0 Then
						InUnit(qty) = UNames(UnitIndex, qty)
						ButtonPressed = 3
					Else
						Changes = "Error setting input unit for " & ChangePropUnit(qty)
						Changes = Changes & " to " & UNames(UnitIndex, qty)
						MsgBox(Changes, MsgBoxStyle.Exclamation, "Multiflash Error")
					End If
				End If
			End If
			
			UnitIndex = OUIndex(qty)
			
			' Output units follow the same change and range rule as input units.
			If ((UnitIndex <> OldOUIndex(qty)) Or IsPrefer) And (UnitIndex > 0 And UnitIndex <= NUnits(qty)) Then
				'If the unit has changed or we're dealing with preference/default units
				
				If IsPrefer Then
					PreferOutUnit(qty) = UNames(UnitIndex, qty)
				Else
					'set the working unit in Multiflash
					Changes = "outputunit " & ChangePropUnit(qty) & " """ & UNames(UnitIndex, qty) & """;"
					MFCmdIn(Changes, ErrMessage, mCode)
					
					If ErrMessage = 0 Then
						OutUnit(qty) = UNames(UnitIndex, qty)
						ButtonPressed = 3
					Else
						Changes = "Error setting output unit for " & ChangePropUnit(qty)
						Changes = Changes & " to " & UNames(UnitIndex, qty)
						MsgBox(Changes, MsgBoxStyle.Exclamation, "Multiflash Error")
					End If
				End If
				
			End If
		Next qty
		
		' Preferences mode records the pending composition and datum choices as defaults without
		' sending any command.
		If IsPrefer Then
			PreferOCompDisp = LocalOCD
			PreferOHDatum = LocalOHD
			PreferOSDatum = LocalOSD
		Else
			'Set the Output composition display
			If LocalOCD = 0 Then
				Changes = "set fractions;"
			Else
				Changes = "set amounts;"
			End If
			MFCmdIn(Changes, ErrMessage, mCode)
			If ErrMessage = 0 Then
				OCompDisp = LocalOCD
			Else
				Changes = "Error setting output amounts/fractions"
				MsgBox(Changes, MsgBoxStyle.Exclamation, "Multiflash")
			End If
			
			'enthalpy datum
			If LocalOHD = 1 Then
				Changes = "datum enthalpy elements;"
			Else
				Changes = "datum enthalpy compound;"
			End If
			MFCmdIn(Changes, ErrMessage, mCode)
			If ErrMessage = 0 Then
				OHDatum = LocalOHD
			Else
				Changes = "Error setting enthalpy datum"
				MsgBox(Changes, MsgBoxStyle.Exclamation, "Multiflash")
			End If
			
			'entropy datum
			If LocalOSD = 1 Then
				Changes = "datum entropy elements;"
			ElseIf LocalOSD = 2 Then 
				Changes = "datum entropy standard;"
			Else
				Changes = "datum entropy compound;"
			End If
			
			MFCmdIn(Changes, ErrMessage, mCode)
			If ErrMessage = 0 Then
				OSDatum = LocalOSD
			Else
				'construct the error message and display it
				Changes = "Error setting entropy datum"
				MsgBox(Changes, MsgBoxStyle.Exclamation, "Multiflash")
			End If
		End If
		
		If IsPrefer Then
			' Preferences are saved by the main window. In session mode the display strings are
			' rebuilt from the updated globals instead.
			frmMFWin.SaveUnitsSettings()
		Else
			'Get the current settings into the appropriate text formats
			UpdateInputDisplayStr()
		End If
		
	End Sub
	
	''' <summary>
	''' Returns False for a column count that is non-numeric, below 1 or above 999, after focusing
	''' the box and selecting its text. Reducing below gMaxCols asks for confirmation; answering No
	''' restores the old count but still returns True.
	''' </summary>
	Private Function ValidateSheetSettings() As Boolean
		Dim MBResponse As Integer
		'check that the form is properly dimensioned
		If Not IsNumeric(NudMaxCols.Value) Then
			MsgBox("Value is not a valid integer.", MsgBoxStyle.Exclamation, "Multiflash")
			NudMaxCols.Focus()
			' HOME then Shift+END selects the whole entry, so the user can type over the rejected
			' value.
			SendKeys.Send("{HOME}+{END}")
			ValidateSheetSettings = False
			Exit Function
		End If
		
		If Val(NudMaxCols.Value) < 1 Then
			MsgBox("Grid must have at least one column.", MsgBoxStyle.Exclamation, "Multiflash")
			NudMaxCols.Focus()
			SendKeys.Send("{HOME}+{END}")
			ValidateSheetSettings = False
			Exit Function
		End If
		
		If Val(NudMaxCols.Value) > 999 Then
			MsgBox("Maximum columns should not be more than 999.", MsgBoxStyle.Exclamation, "Multiflash")
			NudMaxCols.Focus()
			SendKeys.Send("{HOME}+{END}")
			ValidateSheetSettings = False
			Exit Function
		End If
		
		' Only a reduction warns, since columns beyond the new count may hold data. Increases pass
		' without a prompt.
		If Val(NudMaxCols.Value) < gMaxCols Then
			MBResponse = MsgBox("Data in deleted columns, if any, will be lost." & vbCrLf & "Do you still want to reduce no. of columns in the grid?", MsgBoxStyle.ApplicationModal + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Multiflash")
			If MBResponse = MsgBoxResult.No Then
				NudMaxCols.Value = CStr(gMaxCols)
			End If
		End If
		
		ValidateSheetSettings = True
		
	End Function
	
	''' <summary>
	''' Column style, resize box and label 2 stay enabled only while column headers are shown,
	''' matching the state that GetSheetSettings sets on load.
	''' </summary>
	Private Sub cbxDisColHdr_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbxDisColHdr.CheckStateChanged
		If cbxDisColHdr.CheckState = System.Windows.Forms.CheckState.Unchecked Then
			cboColStyle.Enabled = False
			cbxColResize.Enabled = False
			lblConfig(2).Enabled = False
		Else
			cboColStyle.Enabled = True
			cbxColResize.Enabled = True
			lblConfig(2).Enabled = True
		End If
	End Sub
	
	''' <summary>
	''' Same rule for rows, using label 3.
	''' </summary>
	Private Sub cbxDisRowHdr_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbxDisRowHdr.CheckStateChanged
		If cbxDisRowHdr.CheckState = System.Windows.Forms.CheckState.Unchecked Then
			cboRowStyle.Enabled = False
			cbxRowResize.Enabled = False
			lblConfig(3).Enabled = False
		Else
			cboRowStyle.Enabled = True
			cbxRowResize.Enabled = True
			lblConfig(3).Enabled = True
		End If
	End Sub
	
	Private Sub cbxTDProp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbxTDProp.CheckStateChanged
		' GetIndex turns the sender into its position in the checkbox array, and that position is
		' passed on with the form.
		Dim Index As Short = cbxTDProp.GetIndex(eventSender)
		CheckOptions(Me, Index)
	End Sub
	
	Private Sub cmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse.Click
		Dim sFolder As String
		
		' Button index picks the folder: 0 install location, 1 problem files, 2 property packages.
		' An empty result from BrowseForFolder leaves the text box unchanged.
		Select Case cmdBrowse.GetIndex(eventSender)
			Case 0
				sFolder = BrowseForFolder(Me, "Select location for Databank and Help Files", (txtInstallLoc.Text))
				If Len(sFolder) = 0 Then Exit Sub
				txtInstallLoc.Text = sFolder
			Case 1
				sFolder = BrowseForFolder(Me, "Select location for Problem Files (.mfl)", (txtCaseFiles.Text))
				If Len(sFolder) = 0 Then Exit Sub
				txtCaseFiles.Text = sFolder
			Case 2
				sFolder = BrowseForFolder(Me, "Select location for CAPE-OPEN Property Packages", (txtCapeOpen.Text))
				If Len(sFolder) = 0 Then Exit Sub
				txtCapeOpen.Text = sFolder
		End Select
	End Sub
	
	Private Sub cmdcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		' Cancel calls none of the Set or Save routines, so edits made in the dialog are not
		' committed on this path.
		HideForm(Me)
	End Sub
	
End Class
