' Handles the events of one dialog that serves three roles, chosen by its caption: full
' preferences, sheet configuration only, or unit selection only. OK validates and saves just the
' sections that role covers. The option-button handlers record unit choices per quantity in
' IUIndex and OUIndex, and datum or composition choices in LocalOCD, LocalOHD and LocalOSD.
' Switching unit tabs reads those values back so earlier picks reappear. The constructor runs
' FormLoad_Routine after InitializeComponent, which positions the form and makes both tab strips
' owner-drawn so Tabs_DrawItem paints them.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmPreferencesSetup
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Selected input unit button per quantity, indexed by units tab position plus one, so slot 0
	''' stays unused and a tab at position 10 or beyond would index past the array.
	''' </summary>
	Dim IUIndex(10) As Integer
	''' <summary>
	''' Selected output unit button per quantity, indexed the same way as IUIndex.
	''' </summary>
	Dim OUIndex(10) As Integer
	Dim OldIUIndex(10) As Integer
	Dim OldOUIndex(10) As Integer
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim fs As Object
		
		Dim PrefFrm, SheetFrm, UnitFrm As Boolean
		' A caption matching none of the three constants leaves all flags False, so OK then only
		' refreshes other forms and hides this one.
		PrefFrm = (Me.Text = mPREFERENCES_CAPTION)
		SheetFrm = (Me.Text = mSHEETCONFIGURATION_CAPTION)
		UnitFrm = (Me.Text = mUNITSELECTION_CAPTION)
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		' Sections are validated and saved in order, so a later failure such as a bad folder still
		' leaves sheet and unit settings already saved.
		If SheetFrm Or PrefFrm Then
			'validate SHEET CONFIGURATION data
			If Not ValidateSheetSettings() Then
				' A failed check restores the cursor and returns with the form still open.
				Me.Cursor = System.Windows.Forms.Cursors.Default
				Exit Sub
			Else
				SetSheetSettings()
			End If
		End If
		If UnitFrm Or PrefFrm Then
			'validate and save UNIT DEFAULT data
			SetUnitsSettings()
		End If
		If PrefFrm Then
			'validate and save PROPERTY PACKAGE folder locations
			fs = CreateObject("Scripting.FileSystemObject")
			' Folders are checked in order and the first invalid one switches to tab 2, focuses
			' its box and stops; none of the three paths is saved unless all exist.
			If Not fs.folderexists(txtInstallLoc.Text) Then
				tbsPreferences.SelectedTab = tbsPreferences.TabPages.Item(2)
				MsgBox("Databank folder is not valid - please reenter.", MsgBoxStyle.Exclamation, "Multiflash")
				txtInstallLoc.Focus()
				Me.Cursor = System.Windows.Forms.Cursors.Default
				Exit Sub
			ElseIf Not fs.folderexists(txtCaseFiles.Text) Then 
				tbsPreferences.SelectedTab = tbsPreferences.TabPages.Item(2)
				MsgBox("Problem File folder is not valid - please reenter.", MsgBoxStyle.Exclamation, "Multiflash")
				txtCaseFiles.Focus()
				Me.Cursor = System.Windows.Forms.Cursors.Default
				Exit Sub
			ElseIf Not fs.folderexists(txtCapeOpen.Text) Then 
				tbsPreferences.SelectedTab = tbsPreferences.TabPages.Item(2)
				MsgBox("CAPE-OPEN Property Package folder is not valid - please reenter.", MsgBoxStyle.Exclamation, "Multiflash")
				txtCapeOpen.Focus()
				Me.Cursor = System.Windows.Forms.Cursors.Default
				Exit Sub
			Else
				SaveMFInstallDir(txtInstallLoc.Text)
				SaveMFCaseFilesDir(txtCaseFiles.Text)
				SaveMFCapeOpenDir(txtCapeOpen.Text)
			End If
			'validate OUTPUT DEFAULT data
			Call GetSelectedPropOut()
			' The output choices are first read from the controls, then saved.
			Call SavePropOutSettings()
		End If
		Me.Cursor = System.Windows.Forms.Cursors.Default
		' Other open forms are refreshed before this one hides so they show the new settings.
		Call RefreshForms()
		Call HideForm(Me)
	End Sub
	
	Private Sub cmdSheet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSheet.Click
        On Error GoTo err_trap
		' Button 0 sets the text colour of label 1, button 1 sets the background of both preview
		' labels, and button 2 sets the font and text colour of label 1. Any error jumps to
		' err_trap.
		Dim Index As Short = cmdSheet.GetIndex(eventSender)
		
		Select Case Index
			Case 0
				frmMFWin.cdbColor.Color = Me.lblSheetFormat.Item(1).ForeColor
				If frmMFWin.cdbColor.ShowDialog() = Windows.Forms.DialogResult.OK Then _
				Me.lblSheetFormat.Item(1).ForeColor = frmMFWin.cdbColor.Color
			Case 1
				frmMFWin.cdbColor.Color = Me.lblSheetFormat.Item(0).BackColor
				If frmMFWin.cdbColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
					lblSheetFormat.Item(0).BackColor = frmMFWin.cdbColor.Color
					lblSheetFormat.Item(1).BackColor = frmMFWin.cdbColor.Color
				End If
			Case 2
				frmMFWin.cdbFont.Font = lblSheetFormat.Item(1).Font
				frmMFWin.cdbFont.Color = lblSheetFormat.Item(1).ForeColor
				frmMFWin.cdbFont.ShowColor = True
				If frmMFWin.cdbFont.ShowDialog() = Windows.Forms.DialogResult.OK Then
					lblSheetFormat.Item(1).Font = frmMFWin.cdbFont.Font
					lblSheetFormat.Item(1).ForeColor = frmMFWin.cdbFont.Color
				End If
				' Repaints even when the dialog was cancelled.
				lblSheetFormat.Item(1).Refresh()
		End Select

		Exit Sub

err_trap:
		MsgBox("A run-time error has occured in cmdSheet_Click." & VB.Chr(13) & VB.Chr(13) & _
				"Error details are as follows:" & VB.Chr(13) & ErrorToString(), MsgBoxStyle.Exclamation, "Multiflash")

	End Sub
	
	Private Sub frmPreferencesSetup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Unless ClearOptionSelected is set, closing runs the Cancel logic and keeps the form
		' alive by cancelling the close.
		If ClearOptionSelected = False Then
			cmdcancel_Click(cmdCancel, New System.EventArgs())
			e.Cancel = True
		End If
	End Sub
	
	
	Private Sub optInUnit_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optInUnit.CheckedChanged
		Dim i As Integer
		
		' Unchecking also raises this event, so only the newly checked button is recorded.
		If eventSender.Checked Then
			Dim Index As Short = optInUnit.GetIndex(eventSender)
			' Maps tab position to quantity number; for example, the third tab (index 2) stores
			' into IUIndex(3).
			i = tbsUnits.SelectedIndex + 1
			IUIndex(i) = Index
		End If
		
	End Sub
	
	
	Private Sub optOutComp_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optOutComp.CheckedChanged
		Dim i As Integer
		
		If eventSender.Checked Then
			Dim Index As Short = optOutComp.GetIndex(eventSender)
			i = tbsUnits.SelectedIndex + 1
			' Only quantities 1, 5 and 6 have these extra choices; on other tabs the event changes
			' nothing. Button index maps directly to the stored code.
			If i = 1 Then
				If Index = 0 Then
					LocalOCD = 0
				Else
					LocalOCD = 1
				End If
			ElseIf i = 5 Then 
				If Index = 0 Then
					LocalOHD = 0
				Else
					LocalOHD = 1
				End If
			ElseIf i = 6 Then 
				If Index = 0 Then
					LocalOSD = 0
				ElseIf Index = 1 Then 
					LocalOSD = 1
				Else
					LocalOSD = 2
				End If
			End If
		End If
		
	End Sub
	
	
	Private Sub optOutUnit_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optOutUnit.CheckedChanged
		Dim i As Integer
		
		If eventSender.Checked Then
			Dim Index As Short = optOutUnit.GetIndex(eventSender)
			i = tbsUnits.SelectedIndex + 1
			' Same mapping as the input handler, storing into OUIndex.
			OUIndex(i) = Index
		End If
		
	End Sub
	
	
	Private Sub tbsPreferences_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbsPreferences.SelectedIndexChanged
		
		Select Case tbsPreferences.SelectedIndex
			' Each case shows one frame, hides the rest and brings it to the front so overlapping
			' frames don't show through.
			Case 3
				Me.fraUnits.Visible = False
				Me.fraFolders.Visible = False
				Me.fraPropOut.Visible = False
				
				Me.fraSheetConfig.Visible = True
				Me.fraSheetConfig.BringToFront()
			Case 0
				Me.fraSheetConfig.Visible = False
				Me.fraFolders.Visible = False
				Me.fraPropOut.Visible = False
				
				Me.fraUnits.Visible = True
				Me.fraUnits.BringToFront()
			Case 2
				Me.fraSheetConfig.Visible = False
				Me.fraUnits.Visible = False
				
				Me.fraFolders.Visible = True
				Me.fraPropOut.Visible = False
				Me.fraFolders.BringToFront()
			Case 1
				Me.fraSheetConfig.Visible = False
				Me.fraUnits.Visible = False
				Me.fraFolders.Visible = False
				
				Me.fraPropOut.Visible = True
				Me.fraPropOut.BringToFront()
		End Select
		
	End Sub
	
	
	Private Sub tbsUnits_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbsUnits.SelectedIndexChanged
		Dim i, j, k As Integer
		
		i = tbsUnits.SelectedIndex + 1
		
		'populate the option buttons
		k = NUnits(i)
		' Reuses buttons 1 to 14 for the current quantity. For example, NUnits(i) = 4 shows and
		' clears buttons 1 to 4 and hides 5 to 14, so a quantity may list at most 14 units.
		For j = 1 To k
			optInUnit.Item(j).Text = UNames(j, i)
			optInUnit.Item(j).Visible = True
			optInUnit.Item(j).Checked = False
			optOutUnit.Item(j).Visible = True
			optOutUnit.Item(j).Checked = False
		Next j
		
		'hide the unused select buttons
		For j = k + 1 To 14
			optInUnit.Item(j).Visible = False
			optOutUnit.Item(j).Visible = False
		Next j
		
		'make the selected INPUT unit visible
		j = IUIndex(i)
		' A stored 0 or an out-of-range index leaves nothing checked. Checking a button fires its
		' CheckedChanged handler, which writes the same index back.
		If j > 0 And j <= k Then
			optInUnit.Item(j).Checked = True
		End If
		
		'make the selected OUTPUT unit visible
		j = OUIndex(i)
		If j > 0 And j <= k Then
			optOutUnit.Item(j).Checked = True
		End If
		
		'set option buttons, temperature = i = 1, etc
		If i = 1 Then
			optOutComp.Item(0).Visible = True
			optOutComp.Item(0).Text = "fractions"
			optOutComp.Item(1).Visible = True
			optOutComp.Item(1).Text = "total amounts"
			optOutComp.Item(2).Visible = False
			Me.fraOutComp.Visible = True
			fraOutComp.Text = "output as..."
			fraOutComp.BringToFront()
			
			' Any value other than 0 selects the second button; checking it fires
			' optOutComp_CheckedChanged, which stores the same code back.
			If LocalOCD = 0 Then
				Me.optOutComp.Item(0).Checked = True
			Else
				Me.optOutComp.Item(1).Checked = True
			End If
			
		ElseIf i = 5 Then 
			optOutComp.Item(0).Visible = True
			optOutComp.Item(0).Text = "compound"
			optOutComp.Item(1).Visible = True
			optOutComp.Item(1).Text = "elements"
			optOutComp.Item(2).Visible = False
			Me.fraOutComp.Visible = True
			fraOutComp.Text = "enthalpy datum"
			fraOutComp.BringToFront()
			
			If LocalOHD = 1 Then
				Me.optOutComp.Item(1).Checked = True
			Else
				Me.optOutComp.Item(0).Checked = True
			End If
			
		ElseIf i = 6 Then 
			optOutComp.Item(0).Visible = True
			optOutComp.Item(0).Text = "compound"
			optOutComp.Item(1).Visible = True
			optOutComp.Item(1).Text = "elements"
			optOutComp.Item(2).Visible = True
			optOutComp.Item(2).Text = "standard"
			Me.fraOutComp.Visible = True
			fraOutComp.Text = "entropy datum"
			fraOutComp.BringToFront()
			
			' Values outside 1 and 2 fall back to the first button.
			If LocalOSD = 1 Then
				Me.optOutComp.Item(1).Checked = True
			ElseIf LocalOSD = 2 Then 
				Me.optOutComp.Item(2).Checked = True
			Else
				Me.optOutComp.Item(0).Checked = True
			End If
			
		Else 
			optOutComp.Item(0).Visible = False
			optOutComp.Item(1).Visible = False
			optOutComp.Item(2).Visible = False
			Me.fraOutComp.Visible = False
			
		End If
		
	End Sub
	
	Private Sub FormLoad_Routine()
		
		Dim FLeft, FWidth, FHeight, FTop As Single
		
		FHeight = Me.Height
		FWidth = Me.Width
		' PosForm receives the current size and fills FTop and FLeft by reference; all four
		' results are then applied.
		Call PosForm(FHeight, FWidth, FTop, FLeft)
		Me.Width = FWidth
		Me.Height = FHeight
		Me.Top = FTop
		Me.Left = FLeft

		mFirstTime = True
		Me._lblInUnit_5.BringToFront()
		Me._lblOutUnit_5.BringToFront()
		' Aligns the option-button panels with their column labels.
		Me.picOptButtons(0).Left = Me._lblInUnit_5.Left + 10
		Me.picOptButtons(1).Left = Me._lblOutUnit_5.Left
		
		' The folder boxes, their labels and the three browse buttons all start disabled.
		Me.txtCaseFiles.Enabled = False
		Me.txtCapeOpen.Enabled = False
		Me.txtInstallLoc.Enabled = False
		Me.lblCaseFiles.Enabled = False
		Me.lblCapeOpen.Enabled = False
		Me.lblInstallLoc.Enabled = False
		Me.fraFolders.Enabled = False
		Me.cmdBrowse(0).Enabled = False
		Me.cmdBrowse(1).Enabled = False
		Me.cmdBrowse(2).Enabled = False
		
		' Owner drawing makes each tab raise DrawItem, handled by Tabs_DrawItem.
		Me.tbsPreferences.DrawMode = TabDrawMode.OwnerDrawFixed
		Me.tbsUnits.DrawMode = TabDrawMode.OwnerDrawFixed
		
	End Sub
	
	
	Public Sub New()
		
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' Must follow InitializeComponent because it touches the designer-created controls.
		FormLoad_Routine()
	End Sub
	
	 
	Private Sub Tabs_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbsPreferences.DrawItem, tbsUnits.DrawItem
		Dim FillBrush As New SolidBrush(System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control))
		Dim txtBrush As New SolidBrush(System.Drawing.Color.Black)
	    Dim stf As New StringFormat
		' sender is late bound, so one handler serves both tab strips.
		Dim tPage As TabPage = sender.TabPages(e.Index)
		Dim rec As Rectangle = sender.GetTabRect(e.Index)
		stf.Alignment = StringAlignment.Center
		stf.LineAlignment = StringAlignment.Center

		' The selected tab's rectangle grows 2 pixels on each side so it looks raised.
		If (e.State And DrawItemState.Selected) <> 0 Then _
	    	rec.Inflate(2, 2)
	    e.Graphics.FillRectangle(FillBrush, rec)
	    e.Graphics.DrawString(tPage.Text, e.Font, txtBrush, rec, stf)
		' The brushes and format are created per draw and disposed here.
		FillBrush.Dispose()
		txtBrush.Dispose()
		stf.Dispose()
	End Sub

	Private Sub RefreshForms()
		Dim i As Integer
		Dim frm As Object
		
		'force the containing form that called here to refresh.
		'note, this is a very specific fix to the problem presented when
		'SETUP is called from SHEETCONFIGURATION. This problem should not occur
		'elsewhere
		For i = 0 To Application.OpenForms.Count - 1
			' The main window and this form are skipped. FormActivate_Routine is called late
			' bound, and the empty Catch swallows the error from any form that lacks it.
			If Application.OpenForms.Item(i).Name <> "frmMFWin" AndAlso Application.OpenForms.Item(i).Name <> Me.Name Then
				frm = Application.OpenForms.Item(i)
				Try
					frm.FormActivate_Routine()
				Catch
				End Try
			End If
		Next
		
	End Sub
End Class
