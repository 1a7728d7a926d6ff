' Sets up a tolerance calculation: the user picks a fixed phase, its mole fraction and solution
' type, and edits a second set of component amounts in a grid. Each setting goes to the
' calculation engine as a text command through MFCmdIn, and a nonzero nErrorType marks a rejected
' command. FormActivate_Routine reads the engine's current second-set amounts into the grid and
' snapshots them in OldSecSetCompAmount, so Update2ndSetComposition resends only cells whose text
' differs. Calculate runs the condition check, the phase update and the amount update in that
' order, stops at the first failure, and then issues the tolerance command and shows the output.
Option Strict Off
Option Explicit On
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Friend Class frmTolCalc
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Snapshot of the grid's amount text, indexed by component number from 1 (grid row nc - 1),
	''' used to skip amounts the user has not edited.
	''' </summary>
	Private OldSecSetCompAmount(200) As String
	Private mFixedPhaseName As String
	Private mFixedPhaseFraction As String
	''' <summary>
	''' Index of the checked optSolnType button; its Tag supplies the solution type keyword in
	''' fixedphase commands.
	''' </summary>
	Private mFPFFSolutionType As Integer
	
	''' <summary>
	''' Returns False at the first failed check or rejected command, after a message box; the phase
	''' name and fraction are stored in the fields only once the engine accepts each one.
	''' </summary>
	Private Function UpdatePhaseInfo() As Boolean
		Dim phasefraction As Double
		Dim txtline As String
		Dim nErrorType As Integer
		Dim isyserror As Integer

		UpdatePhaseInfo = True
		If gNPD < 2 Then
			MsgBox("At least 2 phases must be available for this calculation", MsgBoxStyle.Exclamation, "Multiflash")
			UpdatePhaseInfo = False
			Exit Function
		End If
		
		If cboPhases.SelectedIndex = -1 Then
			MsgBox("You must select a phase before doing a flash", MsgBoxStyle.Exclamation, "Multiflash")
			cboPhases.Focus()
			UpdatePhaseInfo = False
			Exit Function
		End If
		
		
		' The quotes keep a phase name containing spaces as a single token; the fraction is sent
		' by a separate command below.
		txtline = "fixedphase """ & cboPhases.Text & """ " & optSolnType(mFPFFSolutionType).Tag & " Molefraction;"
		MFCmdIn(txtline, nErrorType, isyserror)
		If nErrorType Then
			Dim addcrlf As Boolean = False
			Dim removecrlf As Boolean = True
			' The engine's own error text is shown here, while the fraction error below uses a
			' fixed message.
			MsgBox(Trim(GetNewMFOutput(addcrlf, removecrlf)), MsgBoxStyle.Exclamation, "Multiflash")
			UpdatePhaseInfo = False
			Exit Function
		End If
		mFixedPhaseName = cboPhases.Text
		
		' A blank field counts as zero, which passes the 0 to 1 range check.
		If Trim(txtFPFrac.Text) = vbNullString Then txtFPFrac.Text = "0"
		phasefraction = MF_CDbl(txtFPFrac.Text)
		If (phasefraction < 0) Or (phasefraction > 1) Then
			MsgBox("Phase fraction must be between 0 and 1", MsgBoxStyle.Exclamation, "Multiflash")
			txtFPFrac.Focus()
			UpdatePhaseInfo = False
			Exit Function
		Else
			txtFPFrac.Text = CStr(phasefraction)
			
			' Str always writes a period as the decimal separator, with a leading space for
			' non-negative values, so Str(0.25) gives " 0.25" whatever the locale.
			txtline = "fixedphase " & Str(phasefraction) & " Molefraction;"
			
			
			MFCmdIn(txtline, nErrorType, isyserror)
			If nErrorType Then
				MsgBox("Error setting phase fraction", MsgBoxStyle.Exclamation, "Multiflash")
				txtFPFrac.Focus()
				UpdatePhaseInfo = False
				Exit Function
			End If
			mFixedPhaseFraction = txtFPFrac.Text
			
		End If
		
		
	End Function
	Private Sub UpdatePDDisplay()
		
		UpdatePDComboBox(cboPhases, mFixedPhaseName)
		lblNoPD.Text = "No. phases: " & Str(gNPD)
		optSolnType(mFPFFSolutionType).Checked = True
		txtFPFrac.Text = mFixedPhaseFraction
		
	End Sub
	
	Private Function Update2ndSetComposition() As Boolean
		
		Dim inputline As String
		Dim amount As String
		Dim commaPos As Integer
		Dim nc As Integer
		Dim nErrorType, ierr As Integer
		Update2ndSetComposition = True
		For nc = 1 To ncurrcomp
			Try
				' A cell that cannot be read is skipped rather than ending the loop.
				amount = fps2ndSetComposition.ActiveSheet.GetText(nc - 1, 1)
			Catch e As Exception
				Continue For
			End Try
			
			If OldSecSetCompAmount(nc) <> amount Then
				commaPos = InStr(amount, ",")
				' The Mid$ statement overwrites one character in place, so "0,5" becomes "0.5";
				' only the first comma is replaced.
				If commaPos > 0 Then Mid$(amount, commaPos) = "."
				
				' The component number sent is 1-based, one more than its grid row.
				inputline = "tolamounts " & CStr(nc) & " " & amount & ";"
				MFCmdIn(inputline, nErrorType, ierr)
				If nErrorType Then
					MsgBox("Error setting second set of composition for " & fps2ndSetComposition.ActiveSheet.GetText(nc - 1, 0), _
							 MsgBoxStyle.Exclamation, "Multiflash")
					Update2ndSetComposition = False
					Exit For
				End If
			End If
		Next 
	End Function
	''' <summary>
	''' Fills column 0 with component names, then fills column 1 from the engine's "show tolamounts"
	''' listing.
	''' </summary>
	Private Sub Read2ndSetOfCompositions()
		Dim nc As Integer
		
		fps2ndSetComposition.ActiveSheet.RowCount = ncurrcomp
		For nc = 1 To ncurrcomp
			fps2ndSetComposition.ActiveSheet.SetText(nc - 1, 0, CompName(nc))
		Next 
		
		Dim inputline As String
		Dim txtline As String
		Dim crlfpos, nErrorType, ierr As Integer
		Dim amount As String
		inputline = "show tolamounts;"
		MFCmdIn(inputline, nErrorType, ierr)
		txtline = GetNewMFOutput(True, True)
		crlfpos = InStr(txtline, vbCrLf)
		' Drops the first line of the listing before parsing begins.
		txtline = Mid(txtline, crlfpos + 2)
		
		nc = 0
		Do While Len(txtline) > 0
			crlfpos = InStr(txtline, vbCrLf)
			inputline = Mid(txtline, 1, crlfpos - 1)
			txtline = Mid(txtline, crlfpos + 2)
			' The amount sits in fixed-width columns 56 to 76 of each line; lines that are blank
			' there add no row, so nc advances only on amount lines.
			amount = Trim(Mid(inputline, 56, 21))
			If Len(amount) <> 0 Then
				fps2ndSetComposition.ActiveSheet.SetText(nc, 1, MF_CStr(amount))
				nc = nc + 1
			End If
		Loop 
	End Sub
	Private Sub cmdUnit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUnit.Click
		' Pending edits are sent first so they are not lost when FormActivate_Routine reloads the
		' grid from the engine in the new units.
		Update2ndSetComposition()
		frmMFWin.mnuSelectUnits_Click(Nothing, New System.EventArgs())
		FormActivate_Routine()
	End Sub
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Dim inputline As String
		Dim nErrorType, ierr As Integer
		' Sends name, fraction and solution type in one command; any error result is not checked.
		inputline = "fixedphase """ & cboPhases.Text & """ " & txtFPFrac.Text & "  " & optSolnType(mFPFFSolutionType).Tag & " Molefraction;"
		MFCmdIn(inputline, nErrorType, ierr)
		Update2ndSetComposition()
		HideForm(Me)
	End Sub
	
	Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
		Dim condOK As Boolean
		frmMFWin.CheckCond(condOK)
		If Not condOK Then Exit Sub
		
		If Not UpdatePhaseInfo() Then Exit Sub
		
		If Not Update2ndSetComposition() Then Exit Sub
		
		Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		Dim nErrorType As Integer
		Dim isyserror As Integer
		MFCmdIn("fractolerance;", nErrorType, isyserror)
		DispOut("Tolerance Calculation:", 1, "Missing")
		Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	
	''' <summary>
	''' Every cell edit is sent straight away, and only changed cells are resent.
	''' </summary>
	Private Sub fps2ndSetComposition_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles fps2ndSetComposition.Change
		Update2ndSetComposition()
	End Sub
	
	Private Sub fps2ndSetComposition_MouseUp(ByVal eventSender As System.Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles fps2ndSetComposition.MouseUp
		If EventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
			fps2ndSetComposition.Focus()
			ShowPopupMenu(eventSender, EventArgs)
		End If
	End Sub
	
	Private Sub frmTolCalc_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		tbsTolCalc.DrawMode = TabDrawMode.OwnerDrawFixed
		FormActivate_Routine()
		
	End Sub
	
	Private Sub frmTolCalc_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Settings are committed before the close proceeds; if ClearOptionSelected is False the
		' close is cancelled, and HideForm inside cmdClose_Click has already handled the form.
		cmdClose_Click(cmdClose, New System.EventArgs())
		If ClearOptionSelected Then
			fps2ndSetComposition.ActiveSheet.ClearRange(0, 0, fps2ndSetComposition.ActiveSheet.RowCount, fps2ndSetComposition.ActiveSheet.ColumnCount, False)
		Else
			e.Cancel = True
		End If
	End Sub
	
	Private Sub tbsTolCalc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbsTolCalc.SelectedIndexChanged
		Dim i, tindex As Integer
		' SelectedIndex is zero-based while picTolCalc is indexed 1 and 2, so one is added.
		tindex = tbsTolCalc.SelectedIndex + 1
		For i = 1 To 2
			If tindex = i Then
				picTolCalc(CShort(i)).Visible = True
			Else
				picTolCalc(CShort(i)).Visible = False
			End If
		Next 
		picTolCalc(CShort(tindex)).BringToFront()
	End Sub
	
	Private Sub optSolnType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSolnType.CheckedChanged
		' CheckedChanged fires both for the button losing its check and for the one gaining it;
		' only the newly checked button records its index.
		If eventSender.Checked Then
			Dim Index As Integer = optSolnType.GetIndex(eventSender)
			mFPFFSolutionType = Index
		End If
	End Sub
	Public Sub FormActivate_Routine()
		Dim nc As Integer
		Dim compamount As String
		
		Read2ndSetOfCompositions()
		' The amount column header shows the current amount unit.
		fps2ndSetComposition.ActiveSheet.ColumnHeader.Columns(1).Label = UnitAmount
		For nc = 1 To ncurrcomp
			compamount = fps2ndSetComposition.ActiveSheet.GetText(nc - 1, 1)
			OldSecSetCompAmount(nc) = compamount
		Next 
		UpdatePDDisplay()
		ExtendRightColumn(fps2ndSetComposition)
		
	End Sub
	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		
		FormLoad_Routine()
	End Sub
	''' <summary>
	''' Runs once from the constructor: it positions the form, resets the phase fields to no phase,
	''' fraction 0 and the first solution type, and stacks both tab panels.
	''' </summary>
	Private Sub FormLoad_Routine()
		Dim xpos, ypos As Single
		Dim formHeight As Single = Me.Height
		Dim formWidth As Single = Me.Width
		Dim i As Integer
		PosForm(formHeight, formWidth, ypos, xpos)
		Me.Width = CInt(formWidth)
		Me.Height = CInt(formHeight)
		Me.Top = CInt(ypos)
		Me.Left = CInt(xpos)
		
		mFixedPhaseName = vbNullString
		mFixedPhaseFraction = CStr(0)
		mFPFFSolutionType = 0
		
		' The grid's height is sized for CompRowsMax - 3 rows.
		fps2ndSetComposition.Height = GetSpreadHeight(fps2ndSetComposition, CompRowsMax - 3)
		
		For i = 1 To 2
			picTolCalc(CShort(i)).Width = tbsTolCalc.TabPages(0).Width
			picTolCalc(CShort(i)).Height = tbsTolCalc.TabPages(0).Height
			' Both panels cover the same tab page area, and tbsTolCalc_SelectedIndexChanged shows
			' only the one matching the selected tab.
			picTolCalc(CShort(i)).Location = New System.Drawing.Point((tbsTolCalc.Location.X + 5), (tbsTolCalc.TabPages(0).Top + tbsTolCalc.Top))
		Next 
		picTolCalc(CShort(1)).BringToFront()
		
		' Enter moves to the next row, which suits entering one amount per component.
		MapEnterKey(fps2ndSetComposition, FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
	End Sub
	''' <summary>
	''' Runs because the Load handler sets OwnerDrawFixed; the selected tab's rectangle is inflated
	''' by 2 pixels on each side so it stands out, and the brushes and format are disposed after
	''' every draw.
	''' </summary>
	Private Sub Tabs_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbsTolCalc.DrawItem
		Dim tabCtl As TabControl = DirectCast(sender, TabControl)
		Dim currTab As TabPage = tabCtl.TabPages(e.Index)
		Dim bgColor As SolidBrush = New SolidBrush(System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control))
		Dim fgColor As SolidBrush = New SolidBrush(System.Drawing.Color.Black)
		Dim textFormatting As StringFormat = New StringFormat()
		Dim tbRect As Rectangle = tabCtl.GetTabRect(e.Index)
		textFormatting.Alignment = System.Drawing.StringAlignment.Center
		textFormatting.LineAlignment = System.Drawing.StringAlignment.Center
		If (e.State And System.Windows.Forms.DrawItemState.Selected) <> 0 Then
			tbRect.Inflate(2, 2)
		End If
		e.Graphics.FillRectangle(bgColor, tbRect)
		e.Graphics.DrawString(currTab.Text, e.Font, fgColor, tbRect, textFormatting)
		bgColor.Dispose()
		fgColor.Dispose()
		textFormatting.Dispose()
	End Sub
End Class
