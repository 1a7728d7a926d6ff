' Lets the user choose which physical-property categories are output. On load it sends "show
' physprops;" and maps the reply onto three groups of check boxes. OK copies the boxes into
' gPPOutputCat slots 0 to 8 as 1 or 0, calls SetPropOutLevel and hides the form. Closing the
' window is turned into a cancel that hides the form, unless ClearOptionSelected is set.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmPropOut
	Inherits System.Windows.Forms.Form
	
	
	
	''' <summary>
	''' Highest index of cbxTDProp, so loops over it visit five boxes, 0 to 4.
	''' </summary>
	Private Const NTDPROPS As Integer = 4
	
	
	Public Sub cbxTDProp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbxTDProp.CheckStateChanged
		Dim index As Short = cbxTDProp.GetIndex(eventSender)
		
		Call CheckOptions(Me, index)
		
	End Sub

    Public Sub cmdcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        'hide form
        Call HideForm(Me)

    End Sub
	
	Public Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim i As Integer
		
		'gather output options
		
		'vapor-liquid props
		For i = 0 To NTDPROPS
			' Thermodynamic boxes 0 to 4 map one-to-one onto gPPOutputCat 0 to 4.
			If cbxTDProp(i).CheckState = System.Windows.Forms.CheckState.Checked Then gPPOutputCat(i) = 1 Else gPPOutputCat(i) = 0
		Next i
		
		'transport properties
		For i = 0 To 2
			' Transport boxes are offset by 5, so cbxTPProp(2) writes gPPOutputCat(7), leaving
			' slot 8 for diffusivities.
			If cbxTPProp(i).CheckState = System.Windows.Forms.CheckState.Checked Then gPPOutputCat(5 + i) = 1 Else gPPOutputCat(5 + i) = 0
		Next i
		
		'diffusivities
		If cbxDProp.CheckState = System.Windows.Forms.CheckState.Checked Then gPPOutputCat(8) = 1 Else gPPOutputCat(8) = 0
		
		'map to "show physprops" options
		Call SetPropOutLevel()
		
		'hide form
		Call HideForm(Me)
		
	End Sub
	
	Private Sub FormActivate_Routine()
        Dim i As Integer
        Dim PropsString As String
        Dim s As String
        Dim l As Integer
        Dim ref As Integer
        Dim flag As Integer

        'checks current options of show physprops
        'deselect all check boxes
        For i = 0 To NTDPROPS
            ' Clearing first means only the level box and any flag found in the reply end up
            ' checked.
            cbxTDProp(i).CheckState = System.Windows.Forms.CheckState.Unchecked
        Next i

        'asks to "show physprops" 
        PropsString = "show physprops;"
        Call MFCmdIn(PropsString, flag, ref)

        ' Trimming puts the level digit first, since the next step reads only the first character.
        s = Trim(GetNewMFOutput(True, True))

        'get prop level
        l = CInt(Mid(s, 1, 1))
        ' A level outside 0 to 2 falls back to 0, so exactly one of boxes 0 to 2 gets checked.
        If l < 0 Or l > 2 Then l = 0

        cbxTDProp(l).CheckState = System.Windows.Forms.CheckState.Checked


        ' Boxes 3 and 4 are independent flags. For example, a reply "2FV" checks level box 2, box
        ' 3 for F, and transport box 0 for V.
        If InStr(s, "F") <> 0 Then cbxTDProp(3).CheckState = System.Windows.Forms.CheckState.Checked

        If InStr(s, "A") <> 0 Then cbxTDProp(4).CheckState = System.Windows.Forms.CheckState.Checked


        'gather bulk (liquid) properties
        If InStr(s, "V") <> 0 Then
            cbxTPProp(0).CheckState = System.Windows.Forms.CheckState.Checked
        Else
            cbxTPProp(0).CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If InStr(s, "C") <> 0 Then
            cbxTPProp(1).CheckState = System.Windows.Forms.CheckState.Checked
        Else
            cbxTPProp(1).CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If InStr(s, "S") <> 0 Then
            cbxTPProp(2).CheckState = System.Windows.Forms.CheckState.Checked
        Else
            cbxTPProp(2).CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        'gather diffusivities
        If InStr(s, "D") <> 0 Then
            cbxDProp.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            cbxDProp.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
    End Sub
	
	Private Sub FormLoad_Routine()
		Dim frm_Height As Single
		Dim frm_Width As Single
		Dim frm_Top As Single
		Dim frm_Left As Single
		
		'position form
		frm_Height = Me.Height
		frm_Width = Me.Width
		' PosForm receives the current size and returns the position. All four values are read
		' back and converted to integers.
		Call PosForm(frm_Height, frm_Width, frm_Top, frm_Left)
		Me.Width = CInt(frm_Width)
		Me.Height = CInt(frm_Height)
		Me.Top = CInt(frm_Top)
		Me.Left = CInt(frm_Left)
	End Sub

    Public Sub frmPropOut_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'don't close form if necessary because of the field select form
        If Not ClearOptionSelected Then
            Call cmdcancel_Click(cmdCancel, New System.EventArgs())
            ' Cancelling the close keeps this instance alive after it is hidden, so it can be
            ' shown again.
            eventArgs.Cancel = True
        End If

    End Sub


    ''' <summary>
    ''' Positioning runs once here in the constructor, while the check boxes are refreshed from the
    ''' program in the Load handler.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Call FormLoad_Routine()
    End Sub

    Private Sub frmPropOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FormActivate_Routine()

    End Sub
End Class
