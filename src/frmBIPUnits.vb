''' <summary>
''' A dialog for picking one of five activity units for the BIP set BipId, kept in the shared
''' BipUnit. On load it checks the option matching BipUnit. OK applies pending edits through
''' frmBIPSets.UpdateBIPs, stores the chosen index in BipUnit and sends a matching "bipset" command.
''' It then rereads the set and refreshes frmBIPSets only if that read succeeds. Cancel just hides
''' the form.
''' </summary>
Friend Class frmBIPUnits
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
		HideForm(Me)
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
		
		Dim ec As Integer
        Dim status As String
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
        frmBIPSets.UpdateBIPs()
		
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
		
		status = ""
		If optUnit(0).Checked Then
			BipUnit = 0
			status = " activity J/mol"
		End If
		If optUnit(1).Checked Then
			BipUnit = 1
			status = " activity cal/mol"
		End If
		If optUnit(2).Checked Then
			BipUnit = 2
			status = " activity K"
		End If
		If optUnit(3).Checked Then
			BipUnit = 3
			status = " activity none"
		End If
		If optUnit(4).Checked Then
			BipUnit = 4
			status = " activity aspen"
		End If

        ' With BipId 3 and option 1 checked this sends "bipset 3 * * activity cal/mol;"; with no
        ' option checked, status stays empty and BipUnit is unchanged.
        MFCmdIn("bipset " & BipId & " * *" & status & ";", ec, 0)

		If frmBIPData.ReadBipSetData(BipId) Then
			frmBIPSets.Refresh()
		End If
		
		HideForm(Me)
	End Sub
	
	Private Sub FormActivate_Routine()
		Dim i As Integer
		For i = 0 To 4
			optUnit(i).Checked = False
		Next i
		' A BipUnit outside 0 to 4 leaves every option unchecked.
		If BipUnit >= 0 And BipUnit < 5 Then
			optUnit(BipUnit).Checked = True
		End If
	End Sub
	
	
	Private Sub frmBIPUnits_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
		FormActivate_Routine()
	End Sub
End Class
