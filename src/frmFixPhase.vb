' A dialog that collects the settings for a fixed phase fraction flash (the fixed phase, the
' basis, the solution type and the fraction) and then sends the flash command. The private fields
' keep the user's choices between showings. UpdateDisplay copies them into the controls each time
' the form is activated, and the change handlers copy control state back into the fields. FixedTP
' must be set before a flash, because it builds the command and caption that cmdDoFlash_Click
' uses. The flash runs a chain of checks and setter calls and stops at the first one that reports
' failure.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Windows.Forms
Friend Class frmFixPhase
	Inherits System.Windows.Forms.Form
	
	Private mFixedPhaseName As String
    Private mFixedPhaseFraction As String
    Private mFPFFSolutionType As Integer
    Private mFPFFBasis As Integer
    Private mNucleation As Boolean
	Private mFPFFCommand As String
    Private mCaption As String
	
	WriteOnly Property FixedTP() As String
		Set(ByVal Value As String)
			' The assigned value becomes the start of the command string, which cmdDoFlash_Click
			' passes to MFCmdIn unchanged.
			mFPFFCommand = Value & "fracflash;"
			mCaption = "Fixed Phase Fraction Flash - at specified " & Value
			Me.Text = mCaption
		End Set
	End Property
	
	Private Sub UpdateDisplay()

		Call UpdatePDComboBox((cboPhases), mFixedPhaseName)
		
		' The basis is stored 1-based and the combo index is 0-based, so basis 1 selects item 0.
		' Setting SelectedIndex can fire cboBasis_SelectedIndexChanged, which toggles the
		' nucleation controls.
		cboBasis.SelectedIndex = mFPFFBasis - 1
		optSolnType(mFPFFSolutionType).Checked = True
        txtFPFrac.Text = mFixedPhaseFraction
    End Sub
	
	Private Sub cboBasis_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBasis.SelectedIndexChanged
		
		
		mFPFFBasis = cboBasis.SelectedIndex + 1
		' Basis 4 is the nucleation mode. If the mode is unchanged, the controls are left alone.
		Dim NewToggle As Boolean = (mFPFFBasis = 4)
		If NewToggle = mNucleation Then Exit Sub
		
		Dim OldToggle As Boolean = mNucleation
		mNucleation = NewToggle
		' The old state drives the enabling. Moving to basis 4 (old False) disables the fraction
		' and solution-type controls, and leaving it (old True) enables them again.
		txtFPFrac.Enabled = OldToggle
		lblSelFrac.Enabled = OldToggle
		fraTypeOfSoln.Enabled = OldToggle
		
		Dim i As Integer
        For i = optSolnType.LBound To optSolnType.UBound
            optSolnType(i).Enabled = OldToggle
        Next i
		
	End Sub
	
    Private Sub cboPhases_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPhases.SelectedIndexChanged
        mFixedPhaseName = VB.Trim(cboPhases.Text)
	End Sub
	
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		Call HideForm(Me)
	End Sub
	
    Private Sub cmdDoFlash_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDoFlash.Click
		Dim Caption As String
		Dim XR As Double
		Dim OK As Boolean
		
		' CheckCond reports through its ByRef flag.
		Call frmMFWin.CheckCond(OK)
		If Not OK Then Exit Sub
		
		If gNPD < 2 Then
            MsgBox("At least 2 phases must be available for this calculation", MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		End If
		
		mFixedPhaseName = cboPhases.Text
		

		Dim WaxType As Integer
		Dim HasNParaffin As Boolean
		Dim HasAsphaltene, IsNonNormal As Boolean
		Dim PDIndex As Integer
		Dim CID, CommentNum As Integer
		Dim NewLine As String
        Dim key As String
        Dim Adsorption As String, WaterExists As Boolean
		Dim WI As Double
        Dim Comment As Integer

        If mFixedPhaseName = "WAX" Then
			Call MFGetPDsEx()
			
            key = "N-paraffin"
            Call CheckCompType(key, HasNParaffin)
			
			WaxType = 0
            PDIndex = 0
            Dim PhaseIndex As Integer
            ' The last phase matching either wax type wins, so WaxType and PDIndex describe the
            ' highest-numbered wax phase.
            For PhaseIndex = 1 To gNPD
                If gPDPhaseType(PhaseIndex) = "SOLIDSOLUTION" Then
                    WaxType = 1
                    PDIndex = PhaseIndex
                ElseIf gPDPhaseType(PhaseIndex) = "MULTISOLID" Then
                    WaxType = 2
                    PDIndex = PhaseIndex
                End If
            Next PhaseIndex


            If PDIndex = 0 Then
                MsgBox("A wax phase has not been defined", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            End If
			
			' A multisolid wax (type 2) is rejected when n-paraffins are present. A solid-solution
			' wax (type 1) is rejected when they are absent.
			If (HasNParaffin And (WaxType = 2)) = True Then
                MsgBox("n-Paraffins are present in the mixture. " & vbCrLf & "The Coutinho Wax model should be used.", MsgBoxStyle.Exclamation, "Multiflash")
				Exit Sub
			End If
			
			If (Not HasNParaffin And (WaxType = 1)) = True Then
                MsgBox("To use the Coutinho Wax model, some n-paraffin" & vbCrLf & "components must be present in the mixture.", MsgBoxStyle.Exclamation, "Multiflash")
				Exit Sub
			End If
			
        ElseIf mFixedPhaseName = "ASPHALTENE" Then

            ' Either asphaltene component type is enough. The second is checked only if the first
            ' is absent.
            key = "Asphaltene"
            Call CheckCompType(key, HasAsphaltene)
            If Not HasAsphaltene Then
                key = "Asphaltene(non-normal)"
                Call CheckCompType(key, HasAsphaltene)
            End If
            If Not HasAsphaltene Then
                MsgBox("To use the Asphaltene model" & vbCrLf & " some asphaltene components must" & vbCrLf & "be present in the mixture.", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            End If

        ElseIf VB.Left(mFixedPhaseName, 7) = "HYDRATE" Then

            Adsorption = ""
            ' The water component is looked up by its CAS registry number.
            key = "007732-18-5"
            WaterExists = ComponentExists(key, CID, Adsorption)
            If Not WaterExists Or CID <= 0 Then
                MsgBox("Cannot search for hydrates because water is not present", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            End If

            WI = MF_CDbl(CompAmount(CID))
            ' Amounts below 1e-35 count as no water.
            If WI < 1.0E-35 Then
                MsgBox("Cannot search for hydrates because water is not present", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            End If


        End If

        ' The setters run in the order phase, basis, solution type, fraction. Any failure ends the
        ' flash before the command is sent.
        Call SetFixedPhase(mFixedPhaseName, OK)
        If Not OK Then Exit Sub

        mFPFFBasis = cboBasis.SelectedIndex + 1
        Call SetFixedPhaseBasis(mFPFFBasis, OK)
        If Not OK Then Exit Sub


		' The nucleation basis has no solution type, matching the option buttons that were
		' disabled for it.
		If mFPFFBasis <> 4 Then
			
			' The Tag of the selected option button is the key that is passed on.
			key = CStr(optSolnType(mFPFFSolutionType).Tag)
            Call SetFPTypeOfSolution(key, OK)

            If Not OK Then
                Exit Sub
            End If
			
		End If
		
		mFixedPhaseFraction = VB.Trim(txtFPFrac.Text)
		' The fraction is checked against the basis it is expressed in.
		Call SetFixedPhaseFraction(mFixedPhaseFraction, OK, mFPFFBasis)
		If Not OK Then Exit Sub
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		Call MFCmdIn(mFPFFCommand, CommentNum, Comment)
        Caption = cboBasis.Text
		NewLine = mCaption & " (" & Caption & "): "
		' Writes an output header made of the caption and the basis name.
		Call DispOut(NewLine, 1, "Missing")
		Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
	
	Private Sub frmFixPhase_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Call UpdateDisplay()
    End Sub
	
	Private Sub frmFixPhase_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		' When ClearOptionSelected is set, the close goes ahead. Otherwise the form is hidden and
		' the close is cancelled, so its state survives.
		If ClearOptionSelected Then Exit Sub
        cmdClose_Click(cmdClose, New System.EventArgs())
        e.Cancel = True
	End Sub
	
	Private Sub optSolnType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSolnType.CheckedChanged
        ' CheckedChanged also fires for the button being unchecked, so only the newly checked one
        ' records its index.
        If eventSender.Checked Then
            Dim Index As Short = optSolnType.GetIndex(eventSender)
            mFPFFSolutionType = Index
        End If
    End Sub
	
	Private Sub txtFPFrac_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFPFrac.Validating
        Dim Cancel As Boolean
        ' WndProc sets this flag on an [X] click, so invalid text does not block the close. It is
        ' reset so that later validation runs normally.
        If IsFormClosing Then
            IsFormClosing = False
            Exit Sub
        End If

        Dim isValid As Boolean
        Call CheckFixedPhaseFraction((txtFPFrac.Text), mFPFFBasis, isValid)

        If isValid Then
            Cancel = False
            mFixedPhaseFraction = VB.Trim(txtFPFrac.Text)
        Else
            ' Cancelling keeps the focus in the text box until the fraction passes
            ' CheckFixedPhaseFraction.
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
	
	Public Sub New()
        MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		
		'**************************************************************************
		'*                       FORM AND OBJECT POSITION                         *
		'**************************************************************************
		
		Call FormLoad_Routine()
		
	End Sub
	
	Private Sub FormLoad_Routine()
        Dim i As Integer
		Dim NewTop, NewLeft As Single
		
		Call PosForm(Me.Height, Me.Width, NewTop, NewLeft)
		Me.Top = NewTop
		Me.Left = NewLeft
		
		mFixedPhaseName = Nothing
		' Starts the fraction as the string form of zero.
		mFixedPhaseFraction = CStr(0#)
        mFPFFSolutionType = 0
		mNucleation = False
		mFPFFBasis = 1
		
	'**************************************************************************
	'*                         COMBO BOX SELECTIONS                           *
	'**************************************************************************
		
		cboBasis.Items.Clear()
		
        ' Loads the four basis names in order, so combo index i-1 matches basis i and index 3 is
        ' the nucleation basis.
        For i = 1 To 4
            cboBasis.Items.Add((gFPFFBasisName(i)))
        Next i

    End Sub
#Region "Close the form using the form's [X] button in upper right corner"
    Dim IsFormClosing As Boolean
    Protected Overrides Sub WndProc(ByRef MsgVal As System.Windows.Forms.Message)
        If MsgVal.Msg = &H112 Then 'WM_SYSCOMMAND = &H112
            ' The low four bits of the system command are masked off before it is compared with
            ' SC_CLOSE.
            If (MsgVal.WParam.ToInt32 And &HFFF0) = &HF060 Then 'SC_CLOSE = &HF060
                IsFormClosing = True
            End If
        End If
        MyBase.WndProc(MsgVal)
    End Sub
#End Region

End Class
