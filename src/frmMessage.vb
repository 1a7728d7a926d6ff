Friend Class frmMessage
    Inherits System.Windows.Forms.Form
	
	'-----------------------------------------------------
	' frmMessage -- Display yes/no message Form
	'
	' Purpose  : General purpose Yes/No message form
	'
	' Use      : Call SetMessage method with message
	' 		   Show modally.
	'            Test YesNo Property for True/False
	'-----------------------------------------------------
	Public YesNo As Boolean
	
	''' <summary>
	''' Call before showing the form so the label holds the question.
	''' </summary>
	Public Sub SetMessage(ByRef msg As String)
		
		lblMessage.Text = msg
		
	End Sub
	
	Private Sub cmdNo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNo.Click
		YesNo = False
		' Ending the dialog through DialogResult lets Mono enable its owner again; hiding alone does not.
		Me.DialogResult = System.Windows.Forms.DialogResult.No
		HideForm(Me)
	End Sub
	
	Private Sub cmdYes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdYes.Click
		YesNo = True
		Me.DialogResult = System.Windows.Forms.DialogResult.Yes
		HideForm(Me)
	End Sub
	
	Private Sub frmMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormActivate_Routine()
	End Sub
	
	''' <summary>
	''' Load sets the default, so closing the dialog without pressing Yes or No leaves YesNo False,
	''' which reads the same as No.
	''' </summary>
	Private Sub FormActivate_Routine()
		'----------------------------------------
		' FormActivate Routine
		'----------------------------------------
		
        YesNo = False ' default no message
	End Sub
End Class
