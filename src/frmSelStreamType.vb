' Lets the user choose one stream type from a list and make it the active one. The constructor
' positions the form, and Load fills the list from GetStreamTypes and preselects the type reported
' as active. Selecting sends a set streamtype command through MFCmdIn. Only if that succeeds does
' it record the choice in CurrentActiveStrType and refresh the input display.
Option Strict Off
Option Explicit On
Public Class frmSelStreamType
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		
		HideForm(Me)
		
	End Sub
	
	Private Sub cmdSelectStreamType_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectStreamType.Click
		
		Dim istat, ErrNum As Integer
		Dim MsgTxt As String
		Dim FlowStreamType As String
		
		' With nothing selected no command is sent.
		If lstStreamTypes.SelectedIndex = - 1 Then
			MsgBox("You have not selected any stream type to make it active.", MsgBoxStyle.Exclamation, "Multiflash")
			Exit Sub
		End If
		
		' For a selected item Gas1 this builds set streamtype "Gas1"; with the quotes, names
		' containing spaces stay one argument.
		FlowStreamType = "set streamtype """ & lstStreamTypes.Text & """;"
		
		Call MFCmdIn(FlowStreamType, ErrNum, istat)
		
		' A positive ErrNum means the command failed, so the error text is shown and the active
		' type stays unchanged.
		If ErrNum > 0 Then
			MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
			Exit Sub
		End If
		
		MsgTxt = "Active stream type: " & lstStreamTypes.Text
		
		Call DispOut(MsgTxt, 1)
		
		CurrentActiveStrType = lstStreamTypes.Text
		
		MsgBox("Stream type " & lstStreamTypes.Text & " now set as the current active stream type.", MsgBoxStyle.Information, "Multiflash")
		
		Call UpdateInputDisplayStr()
		
		HideForm(Me)
		
	End Sub
	
	Sub frmSelStreamType_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		FormActivate_Routine()
		
	End Sub
	
	Private Sub FormLoad_Routine()
		
		Dim TopPos, LeftPos As Single
		Dim FormHeight As Single = Me.Height
		Dim FormWidth As Single = Me.Width
		
		Call PosForm(FormHeight, FormWidth, TopPos, LeftPos)
		
		' Applies the size and position that PosForm returned.
		Me.Width = CInt(FormWidth)
		Me.Height = CInt(FormHeight)
		Me.Top = CInt(TopPos)
		Me.Left = CInt(LeftPos)
		
	End Sub
	
	Private Sub FormActivate_Routine()
		
		Dim idx, NoOfStreams As Integer
		Dim sTypes() As String
		Dim CurrActiveType As String
		
		CurrActiveType = ""
		
		If Not GetStreamTypes(NoOfStreams, True, sTypes) Then Exit Sub
		
		lstStreamTypes.Items.Clear()
		' sTypes is read from index 1, so slot 0 is not used.
		For idx = 1 To NoOfStreams
			lstStreamTypes.Items.Add(sTypes(idx))
		Next idx
		
		If Not GetActiveStreamType(CurrActiveType) Then Exit Sub
		
		' Setting Text selects the matching list item; an empty active type leaves the list
		' unselected.
		If CurrActiveType <> "" Then
			lstStreamTypes.Text = CurrActiveType
		End If
		
	End Sub
	
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		FormLoad_Routine()
	End Sub
End Class
