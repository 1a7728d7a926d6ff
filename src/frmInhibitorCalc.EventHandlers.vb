' Sends water-inhibitor amounts and salinity data to the flash engine as text commands through
' MFCmdIn, and keeps the form's panels in step with the fluid that the engine holds. The
' constructor lays out the form and fills the component tables, and Load then runs
' FormActivate_Routine. FormActivate_Routine clears panels according to the mInhibtLoadMF and
' mSalinitLoadMF flags, selects the data bank of the current fluid and reads back the water
' amount. cmdAdd_Click checks the entries and sends either an "inhibitor" command or the salt data
' via AddSalts, depending on the selected tab. It then sets the load flags that the next
' FormActivate_Routine reads.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmInhibitorCalc
	Inherits System.Windows.Forms.Form
	' Inhibitor Calculator Form
	' Allows user to add various water inhibitors into the system & to
	' calculate the water salinity for chemical inhibition calcs.
    Private Enum SaltInput
        ''' <summary>
        ''' The first tab of tbsInhibitorCalc gives InhibitorTab 1, so comparing against IonAnalysis
        ''' selects the inhibitor path in cmdAdd_Click.
        ''' </summary>
        IonAnalysis = 1
        TotalSolid = 2
        SaltAnalysis = 3
    End Enum
	Dim SignLessIon(MAXIONS) As String 'Ions without + or - sign
	Dim SaltNameTotal(MAXIONS - 1) As String
	''' <summary>
	''' Filled in FormLoad_Routine and indexed 1 to 5 in step with txtInhibitorValue(1..5); element
	''' 0 is never used.
	''' </summary>
	Dim CompConstNo(5) As String
	Dim CompName(5) As String
    Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
        ' Write out the inhibitor data to Multiflash
        Dim Sendcmd As String
        Dim i, dummyInt, CmdStatus, InhibitorCode As Integer
        Dim SelectedDbk, InhibitorTab, SalinityTab As Integer
        Dim TextNo As Double
        Dim TextVar(5) As String
        Dim inhib As String
        Dim salt As String
        Dim SaltFormNo As String
        Dim Successful, EnteredInhibitor As Boolean
        ' Check the fluid system is defined and the data bank used to generate the fluid
        ' is the one selected in cboDatabank
        ' Define the data bank
        SelectedDbk = cboDataBank.SelectedIndex + 1
        If SelectedDbk > 0 Then SelectedDbk = Array.IndexOf(DBankDescription, cboDataBank.Text)
        ' The fluid's data bank is selected first; a nonzero status shows the engine's latest
        ' output and abandons the add before any other check.
        Sendcmd = "puredata " & DBank(SelectedDbk) & ";"
        Me.Cursor = Cursors.WaitCursor
        MFCmdIn(Sendcmd, CmdStatus, dummyInt)
        Me.Cursor = Cursors.Default
        If CmdStatus <> 0 Then
            MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
            Exit Sub
        End If
        ' Both tab indices are made 1-based so they compare with SaltInput and with the
        ' picture-panel arrays.
        InhibitorTab = tbsInhibitorCalc.SelectedIndex + 1
        SalinityTab = tbsSalinityCalc.SelectedIndex + 1
        ' Check water amount
        If IsNumeric(txtWater.Text) Then
            ' A zero or negative amount or a non-numeric entry stops the add.
            If MF_CDbl(txtWater.Text) <= 0 Then
                MsgBox("No water is present - cannot add inhibitors.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
                Exit Sub
            End If
        Else
            MsgBox("Invalid amount entered for water.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
            Exit Sub
        End If
        ' Check entered values of Methanol, MEG, DEG, TEG, Ethanol
        For i = 1 To 5
            TextVar(i) = Trim(txtInhibitorValue(i).Text)
            If TextVar(i) <> vbNullString Then
                If Not IsNumeric(TextVar(i)) Then
                    MsgBox("Entry for " & lblInhibitorName(i).Text & " is not a valid number", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
                    Exit Sub
                Else
                    TextNo = MF_CDbl(TextVar(i))
                    If TextNo < 0 Or TextNo > 100 Then
                        MsgBox("Invalid entry for " & lblInhibitorName(i).Text, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
                        Exit Sub
                    Else
                        EnteredInhibitor = True
                    End If
                End If
            End If
        Next i
        ' Check that user has entered something for inhibitor
        If Not EnteredInhibitor And InhibitorTab = SaltInput.IonAnalysis Then
            MsgBox("You have not specified any inhibitor component.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Multiflash")
        End If
        If DefineWater() Then
            SaltFormNo = ""
            ' The basis string is the Tag of the first checked optBasis button, and it stays empty
            ' if none is checked.
            For i = 1 To 3
                If optBasis(i).Checked Then
                    SaltFormNo = CStr(optBasis(i).Tag)
                    Exit For
                End If
            Next i
            inhib = ""
            salt = ""
            If EnteredInhibitor And InhibitorTab = SaltInput.IonAnalysis Then
                InhibitorClick = True
                ' Build command for multiflash to update inhibitor flowrates
                Sendcmd = "inhibitor " & SaltFormNo
                For i = 1 To 5
                    If Len(TextVar(i)) <> 0 Then
                        ' Percent becomes a fraction. For "25", TextNo is 0.25, and Str gives "
                        ' .25" with its leading space, which then serves as the separator in the
                        ' command.
                        TextNo = MF_CDbl(TextVar(i)) / 100
                        TextVar(i) = Str(TextNo)
                        ' ComponentExists looks the inhibitor up by its constant number and
                        ' returns the name the fluid uses in inhib. If it is absent, the component
                        ' is defined by name instead; if that fails, the display is refreshed and
                        ' nothing is sent.
                        If Not ComponentExists(CompConstNo(i), InhibitorCode, inhib) Then
                            If Not DefineComponent(CompName(i)) Then
                                UpdateInputDisplay()
                                UpdateInputDisplayStr()
                                Exit Sub
                            Else
                                inhib = CompName(i)
                            End If
                        End If
                        ' When an active stream type is reported, the inhibitor is also added to
                        ' it.
                        If GetActiveStreamType(salt) Then AddCompToCurrStreamType(inhib)
                        ' Names are quoted for the command. With methanol 25 and MEG 10 the result
                        ' reads: inhibitor <basis> "methanol"  .25 "meg"  .1;
                        inhib = """" & inhib & """"
                        Sendcmd = Sendcmd & " " & inhib & " " & TextVar(i)
                    End If
                Next i
                Sendcmd = Sendcmd & ";"
                MFCmdIn(Sendcmd, CmdStatus, dummyInt)
                Me.Cursor = Cursors.Default
                If CmdStatus <> 0 Then
                    MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
                    UpdateInputDisplay()
                    UpdateInputDisplayStr()
                    Exit Sub
                End If
                ' Shows the output form modally, owned by this form, before the panels are
                ' refreshed.
                VB6.ShowForm(frmInhibitorOutput, 1, Me)
                FormActivate_Routine()
            End If
            ' The second tab sends salinity data instead. AddSalts receives the salinity sub-tab
            ' and reports failure through status, which must start at 0.
            If InhibitorTab = 2 Then
                InhibitorClick = False
                Dim status As Integer
                status = 0
                AddSalts(SalinityTab, status)
                If status <> 0 Then
                    UpdateInputDisplay()
                    UpdateInputDisplayStr()
                    Exit Sub
                End If
                ' Only this path sets Successful; the inhibitor path has already called
                ' FormActivate_Routine after its output form closed.
                Successful = True
            End If
            ' The chosen tabs are remembered, and the matching load flag is set so that the next
            ' FormActivate_Routine clears the panel whose data is now held by the engine.
            mSelectedSalinit = SalinityTab
            mSelectedInhibt = InhibitorTab
            If mSelectedInhibt = SaltInput.IonAnalysis Then
                mInhibtLoadMF = True
            Else
                mSalinitLoadMF = True
            End If
        End If
        UpdateInputDisplay()
        UpdateInputDisplayStr()
        If Successful Then
            FormActivate_Routine()
        End If
    End Sub
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' The clear flags are reset on close, so a later FormClosing starts from a known state.
        mClearSal = False
        mClearInhibt = False
        HideForm(Me)
        My.Forms.frmMFWin.Activate()
    End Sub
    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        Dim dummyInt, CmdStatus As Integer
        ' Assume selection of salinity/inhibitor clear button
        Dim SendCmd As String
        Me.Cursor = Cursors.WaitCursor
        ' Tab 0 erases the inhibitors and any other tab erases the salinity. The command status is
        ' not checked, and the matching panel is blanked afterwards.
        If tbsInhibitorCalc.SelectedIndex = 0 Then
            SendCmd = "Inhibitor erase;"
            mClearInhibt = True
        Else
            SendCmd = "Salinity erase;"
            mClearSal = True
        End If
        MFCmdIn(SendCmd, CmdStatus, dummyInt)
        Me.Cursor = Cursors.Default
        If tbsInhibitorCalc.SelectedIndex = 0 Then
            Me.InitialiseInhibitorSalinity(1)
        Else
            Me.InitialiseInhibitorSalinity(2)
        End If
    End Sub
    Private Sub cmdUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUnits.Click
        ' Opens the main window's unit dialog, then re-reads everything so the water unit label
        ' and amount follow the new units.
        My.Forms.frmMFWin.mnuSelectUnits_Click(Nothing, New System.EventArgs())
        FormActivate_Routine()
    End Sub
    ''' <summary>
    ''' OptionClear 1 blanks the inhibitor panel; 2 blanks only the salinity sub-tab now showing.
    ''' Any other value, such as the 0 passed from FormActivate_Routine, blanks every panel.
    ''' </summary>
    Private Sub InitialiseInhibitorSalinity(ByRef OptionClear As Integer)
        ' Initialises the inhibitor panels depending on the panel clicked
        ' when the latter calls this routine.
        Dim i As Integer
        If OptionClear = 1 Then
            txtWater.Text = vbNullString
            For i = 1 To 5
                txtInhibitorValue(i).Text = vbNullString
            Next i
            optBasis(1).Checked = True
        ElseIf OptionClear = 2 Then
            If tbsSalinityCalc.SelectedIndex = 1 Then
                txtTDS.Text = CStr(0)
                txtSgOfSolution.Text = vbNullString
            ElseIf tbsSalinityCalc.SelectedIndex = 0 Then
                ' Rows are 0-based in the spread sheet, so row i-1 column 1 holds the value for
                ' ion i.
                For i = 1 To MAXIONS
                    fpsIonAnalysis.ActiveSheet.SetText(i - 1, 1, vbNullString)
                Next i
                txtDensity.Text = vbNullString
                If tbsInhibitorCalc.SelectedIndex = 2 Then
                    optIonsOutput(0).Checked = True
                End If
            ElseIf tbsSalinityCalc.SelectedIndex = 2 Then
                For i = 1 To MAXSALTS
                    fpsSaltAnalysis.ActiveSheet.SetText(i - 1, 1, vbNullString)
                Next i
                OptMass.Checked = True
                If tbsInhibitorCalc.SelectedIndex = 2 Then
                    optIonsOutput(3).Checked = True
                End If
            End If
        Else
            ' Initialize everything
            txtWater.Text = vbNullString
            For i = 1 To 5
                txtInhibitorValue(i).Text = vbNullString
            Next i
            optBasis(1).Checked = True
            txtTDS.Text = CStr(0)
            txtSgOfSolution.Text = vbNullString
            For i = 1 To MAXIONS
                fpsIonAnalysis.ActiveSheet.SetText(i - 1, 1, vbNullString)
            Next i
            txtDensity.Text = vbNullString
            For i = 1 To MAXSALTS
                fpsSaltAnalysis.ActiveSheet.SetText(i - 1, 1, vbNullString)
            Next i
            OptMass.Checked = True
        End If
    End Sub
    Private Sub fpsIonAnalysis_MouseUp(ByVal eventSender As System.Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsIonAnalysis.MouseUp
        ' Focus moves to the sheet before the popup so that the menu acts on this spread rather
        ' than on the control that held focus.
        If EventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            fpsIonAnalysis.Focus()
            ShowPopupMenu(eventSender, EventArgs)
        End If
    End Sub
	Private Sub fpsSaltAnalysis_MouseUp(ByVal eventSender As System.Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsSaltAnalysis.MouseUp
		If EventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
			' Same right-click handling as the ion sheet, applied to the salt sheet.
			fpsSaltAnalysis.Focus()
            ShowPopupMenu(eventSender, EventArgs)
        End If
    End Sub
    Private Sub frmInhibitorCalc_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs the Close button logic, which hides the form. Unless ClearOptionSelected is True,
        ' the close is cancelled so the form stays alive but hidden.
        cmdClose_Click(cmdClose, New System.EventArgs())
        If Not ClearOptionSelected Then
            eventArgs.Cancel = True
        End If
        ' When the close does go through, both load flags are set so that a new activation clears
        ' all panels.
        If Not eventArgs.Cancel Then
            mInhibtLoadMF = True
            mSalinitLoadMF = True
        End If
    End Sub
    Private Sub OptMass_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptMass.CheckedChanged
        ' CheckedChanged fires for the button being unchecked as well, so only the checked one
        ' relabels the value column.
        If eventSender.Checked Then
            fpsSaltAnalysis.ActiveSheet.ColumnHeader.Columns(1).Label = "mass %"
        End If
    End Sub
    Private Sub OptMolality_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptMolality.CheckedChanged
        If eventSender.Checked Then
            fpsSaltAnalysis.ActiveSheet.ColumnHeader.Columns(1).Label = "molality"
        End If
    End Sub
    Private Sub OptMole_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptMole.CheckedChanged
        If eventSender.Checked Then
            fpsSaltAnalysis.ActiveSheet.ColumnHeader.Columns(1).Label = "mole %"
        End If
    End Sub
    Private Sub tbsInhibitorCalc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbsInhibitorCalc.SelectedIndexChanged
        Dim i, CurrentTab As Integer
        CurrentTab = tbsInhibitorCalc.SelectedIndex + 1
        ' The NaCl frames and the salt-model picture belong to the second (salinity) tab only.
        If CurrentTab = 2 Then
            frmNaClSalt.Visible = True
            frmNaClEq.Visible = True
            frm_SaltModel_pic2.Visible = True
        Else
            frmNaClSalt.Visible = False
            frmNaClEq.Visible = False
            frm_SaltModel_pic2.Visible = False
        End If
        ' The picture panels sit over the tab control (placed in FormLoad_Routine), so only the
        ' current tab's panel is shown and brought to the front.
        For i = 1 To 2
            If CurrentTab = i Then
                picInhibitorCalc(i).Visible = True
            Else
                picInhibitorCalc(i).Visible = False
            End If
        Next i
        picInhibitorCalc(CurrentTab).BringToFront()
    End Sub
    Private Sub tbsSalinityCalc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbsSalinityCalc.SelectedIndexChanged
        Dim i, CurrentTab As Integer
        CurrentTab = tbsSalinityCalc.SelectedIndex + 1
        ' Same overlay scheme for the three salinity sub-tabs.
        For i = 1 To 3
            If CurrentTab = i Then
                picSalinityCalc(i).Visible = True
            Else
                picSalinityCalc(i).Visible = False
            End If
        Next i
        picSalinityCalc(CurrentTab).BringToFront()
    End Sub
	Private Sub txtWater_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWater.TextChanged
		' If water has amount then allow inhibitor amounts to be input. If not
		' then amounts of inhibitors can only be in moles
		
		If Len(txtWater.Text) > 0 Then
			' Element 1 stands in for all five boxes, so EnablePerOfWater is called only when the
			' state actually flips between empty and non-empty text.
			If Not txtInhibitorValue(1).Enabled Then
				Me.EnablePerOfWater(True)
			End If
		Else
			If txtInhibitorValue(1).Enabled Then
				Me.EnablePerOfWater(False)
			End If
		End If
	End Sub
    Private Sub FormActivate_Routine()
        Dim SendCmd As String
        Dim TextNo As Double
        Dim CurrentDbk, LoopRow As Integer
        Dim LoadMF As Boolean
        Dim DummyStr, Reply As String
        Dim EndPosn, StartPosn, CmdID, WaterID, CmdStatus As Integer
		' The inhibitor flag is copied before any work, and later decides whether the inhibitor
		' boxes are blanked when no water is found.
		LoadMF = mInhibtLoadMF
        ' Both flags set clears everything; otherwise only the flagged panel is cleared.
        If mInhibtLoadMF And mSalinitLoadMF Then
            Me.InitialiseInhibitorSalinity(0)
        ElseIf mInhibtLoadMF Then
            Me.InitialiseInhibitorSalinity(1)
        ElseIf mSalinitLoadMF Then
            Me.InitialiseInhibitorSalinity(2)
        End If
        ' WaterExists is cleared first and set again only when the water component is found below.
        WaterExists = False
        Me.Cursor = Cursors.WaitCursor
        lblWaterAmountUnit.Text = UnitAmount
        MFGetDBanks()
        ' An empty DataSourceFluid, or one matching no DBank entry, leaves CurrentDbk at 0, which
        ' then falls back to bank 1.
        If DataSourceFluid <> vbNullString Then
            CurrentDbk = 0
            For LoopRow = 1 To NDBANK
                If DataSourceFluid = DBank(LoopRow) Then
                    CurrentDbk = LoopRow
                    Exit For
                End If
            Next LoopRow
        End If
        If CurrentDbk = 0 Then
            CurrentDbk = 1
        End If
        ' IndexOf returns -1 when that bank's description is not listed (for example, the bank is
        ' disabled), and the first listed item is then chosen instead.
        cboDataBank.SelectedIndex = cboDataBank.Items.IndexOf(DBankDescription(CurrentDbk))
        If cboDataBank.SelectedIndex < 0 And cboDataBank.Items.Count > 0 Then
            cboDataBank.SelectedIndex = 0
        End If
        ' Is the water component present in the mixture?
        GetSaltsIonsInhibtAnalysis()
        DummyStr = ""
        ' Water is looked up by its constant number, and DummyStr receives the name the fluid uses
        ' for it.
        If ComponentExists("007732-18-5", WaterID, DummyStr) Then
            ' Yes water is present
            WaterExists = True
            SendCmd = "show amount """ & DummyStr & """" & " ;"
            MFCmdIn(SendCmd, CmdStatus, CmdID)
            ' If the engine cannot show the amount, water is added to the current stream type and
            ' the query is tried once more; a second failure is reported and the method stops.
            If CmdStatus <> 0 Then
                AddCompToCurrStreamType(DummyStr)
                SendCmd = "show amount """ & DummyStr & """" & " ;"
                MFCmdIn(SendCmd, CmdStatus, CmdID)
                If CmdStatus <> 0 Then
                    MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
            Reply = Trim(GetNewMFOutput(True, True))
            ' The amount is the text after the water name up to the next line break. A reply
            ' holding the name, then " 12.5" and a line break, yields "12.5".
            StartPosn = InStr(Reply, DummyStr) + Len(DummyStr)
            EndPosn = InStr(StartPosn, Reply, vbCrLf)
            Reply = Trim(Mid(Reply, StartPosn, EndPosn - StartPosn))
            TextNo = MF_CDbl(Reply)
            Me.EnablePerOfWater(True)
            txtWater.Text = CStr(TextNo)
        Else
            ' No
            If LoadMF Then
                Me.EnablePerOfWater(False)
                For LoopRow = 1 To 5
                    txtInhibitorValue(LoopRow).Text = vbNullString
                Next LoopRow
                txtWater.Text = vbNullString
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Layout and tables are set up here, before Load calls FormActivate_Routine, which relies
        ' on CompConstNo and the combo items.
        FormLoad_Routine()
    End Sub
    Private Sub FormLoad_Routine()
        Dim X1, Y1 As Single
        Dim i As Integer
        'Right align the form to the right of the screen and just a little out of the way at the top
        Call PosForm(Me.Height, Me.Width, Y1, X1)
        Me.Top = Y1
        Me.Left = X1
        ' The row counts are set before UpdateIons and UpdateSalt run.
        fpsSaltAnalysis.ActiveSheet.RowCount = MAXSALTS
        fpsIonAnalysis.ActiveSheet.RowCount = MAXIONS
        UpdateIons()
        UpdateSalt()
        ' Each constant number pairs with the name at the same index below: ComponentExists is
        ' searched with the number, and DefineComponent is called with the name.
        CompConstNo(1) = "000067-56-1"
        CompConstNo(2) = "000107-21-1"
        CompConstNo(3) = "000111-46-6"
        CompConstNo(4) = "000112-27-6"
        CompConstNo(5) = "000064-17-5"

        CompName(1) = "methanol"
        CompName(2) = "meg"
        CompName(3) = "deg"
        CompName(4) = "teg"
        CompName(5) = "ethanol"
        ' Only the first two data banks are offered, and only those enabled.
        For i = 1 To 2
            If DBankEnabled(i) Then
                cboDataBank.Items.Add((DBankDescription(i)))
            End If
        Next i
        txtTDS.Text = CStr(0)
        'resize the tab control at runtime as it is graphical by nature and thus sensitive to sizing
        tbsInhibitorCalc.Width = 433
        tbsInhibitorCalc.Height = 433
        tbsInhibitorCalc.Left = 14
        tbsInhibitorCalc.Top = 41
        For i = 1 To 2
            ' this is the size of the tabcontrols page (the frame)
            picInhibitorCalc(i).Width = tbsInhibitorCalc.TabPages(0).Width
            picInhibitorCalc(i).Height = tbsInhibitorCalc.TabPages(0).Height
            ' compensated for the slant and the top of the tab control but not the
            ' left--this is the reason for adding the width difference for the tabs
            picInhibitorCalc(i).Location = New System.Drawing.Point(tbsInhibitorCalc.Location.X + 5, tbsInhibitorCalc.TabPages(0).Top + tbsInhibitorCalc.Top)
        Next i
        picInhibitorCalc(1).Visible = True
        picInhibitorCalc(1).BringToFront()
        'resize the tab control at runtime as it is graphical by nature and thus sensitive to sizing
        tbsSalinityCalc.Width = 395
        tbsSalinityCalc.Height = 433
        tbsSalinityCalc.Left = 10
        tbsSalinityCalc.Top = 3
        For i = 1 To 3
            ' this is the size of the tabcontrols page (the frame)
            picSalinityCalc(i).Width = tbsSalinityCalc.TabPages(0).Width - 10
            picSalinityCalc(i).Height = tbsSalinityCalc.TabPages(0).Height
            ' compensated for the slant and the top of the tab control but not the
            ' left--this is the reason for adding the width difference for the tabs
            picSalinityCalc(i).Location = New System.Drawing.Point(tbsSalinityCalc.Location.X + 5, tbsSalinityCalc.TabPages(0).Top + tbsSalinityCalc.Top)
        Next i
        picSalinityCalc(1).Visible = True
        picSalinityCalc(1).BringToFront()
        fpsIonAnalysis.Height = GetSpreadHeight(fpsIonAnalysis, MAXIONS)
        fpsSaltAnalysis.Height = GetSpreadHeight(fpsSaltAnalysis, MAXSALTS)
        ' The salt sheet occupies the same rectangle as the ion sheet.
        fpsSaltAnalysis.Width = fpsIonAnalysis.Width
        fpsSaltAnalysis.Top = fpsIonAnalysis.Top
        fpsSaltAnalysis.Left = fpsIonAnalysis.Left
        ' MAXSALTS also serves as the vertical gap, in pixels, between the salt sheet, framsalt
        ' and frmNaClSalt.
        framsalt.Top = fpsSaltAnalysis.Top + fpsSaltAnalysis.Height + MAXSALTS
        framsalt.Left = fpsSaltAnalysis.Left
        frmNaClSalt.Left = framsalt.Left
        frmNaClSalt.Width = framsalt.Width
        frmNaClSalt.Top = framsalt.Top + framsalt.Height + MAXSALTS
        frmNaClEq.Left = fpsIonAnalysis.Left
        fpsIonAnalysis.Visible = True
        fpsSaltAnalysis.Visible = True
        OptMass.Checked = True
        ' resize the columns of the spread control
        ExtendRightColumn(fpsSaltAnalysis)
        ExtendRightColumn(fpsIonAnalysis)
        ' position command buttons at the same height with equal widths
        cmdClose.Top = tbsInhibitorCalc.Top + tbsInhibitorCalc.Height + 17
        cmdAdd.Top = cmdClose.Top
        cmdClear.Top = cmdClose.Top
        cmdUnits.Top = cmdClose.Top
        ' Both load flags start True, so the first FormActivate_Routine clears every panel through
        ' InitialiseInhibitorSalinity(0).
        mSelectedSalinit = 0
        mSelectedInhibt = 0
        InhibitorClick = False
        mClearSal = False
        mClearInhibt = False
        mInhibtLoadMF = True
        mSalinitLoadMF = True
        ' Owner drawing hands tab painting to TabControl_DrawItem for both tab controls.
        tbsInhibitorCalc.DrawMode = TabDrawMode.OwnerDrawFixed
        tbsSalinityCalc.DrawMode = TabDrawMode.OwnerDrawFixed
        MapEnterKey(fpsIonAnalysis, FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        MapEnterKey(fpsSaltAnalysis, FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
    End Sub
	Private Sub frmInhibitorCalc_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
		FormActivate_Routine()
	End Sub
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles tbsInhibitorCalc.DrawItem, tbsSalinityCalc.DrawItem
        ' for tabs
        Dim _BackBrush As SolidBrush = New SolidBrush(Drawing.Color.FromKnownColor(KnownColor.Control))
        Dim _TextBrush As SolidBrush = New SolidBrush(Drawing.Color.Black)
        Dim _StringFlags As New StringFormat
        Dim _TabPage As TabPage = sender.TabPages(e.Index)
        Dim _TabBounds As Rectangle = sender.GetTabRect(e.Index)
        _StringFlags.Alignment = StringAlignment.Center
        _StringFlags.LineAlignment = StringAlignment.Center
        ' The selected tab's rectangle is grown by 2 pixels on each side so that it is painted
        ' larger than the others.
        If (e.State And DrawItemState.Selected) Then
            _TabBounds.Inflate(2, 2)
        End If
        e.Graphics.FillRectangle(_BackBrush, _TabBounds)
        e.Graphics.DrawString(_TabPage.Text, e.Font, _TextBrush, _TabBounds, _StringFlags)
        ' The brushes and format are created on every paint and disposed here, so nothing is held
        ' between draws.
        _BackBrush.Dispose()
        _TextBrush.Dispose()
        _StringFlags.Dispose()
    End Sub
End Class
