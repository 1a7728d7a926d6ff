' Sets up and runs the model-selection form. The constructor positions the form, initialises
' controls and models, and sizes the picture panels to the tab area. The activation routine
' switches between preferences mode and model-definition mode based on the caption, then resyncs
' the selected tab. Two functions check components against a fixed identifier list, using text
' returned for a "show component" command. Handlers keep the surface-tension choice compatible
' with equation-of-state option 11.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Drawing
Partial Friend Class frmModels
	Inherits System.Windows.Forms.Form

	Private mTabEnabled(9) As Boolean

	Private mFugModel(20) As String
	Private mCmdTP(9) As String
	Private mMsgTP(9) As String

	''' <summary>
	''' The mode depends only on the exact caption text, so changing a caption string changes the
	''' behaviour. mFromDefine is set only when the caption matches the stream-type wording.
	''' </summary>
	Private Sub FormActivate_Routine()
		If Text = "Select Model Set for Stream Types" Then
			mFromDefine = True
		Else
			mFromDefine = False
		End If

		If Text = "Models Preferences" Then
			cbxOwnBIPs.Visible = False
			cmdModel.Text = "&Save Preferences"
			cmdClearPreferences.Visible = True
			SetModelsPreferences()
		Else
			cmdModel.Text = "&Define Model"
			cmdClearPreferences.Visible = False
			GetModelsInfo()
		End If

		' Calling the tab handler directly makes the panels match the current tab without waiting
		' for the user to click one.
		tbsModels_SelectedIndexChanged(tbsModels, New System.EventArgs())

		If cmdModel.Enabled Then
			cmdModel.Focus()
		End If
	End Sub

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' This runs after InitializeComponent because it uses controls such as picModels and
        ' tbsModels, which must already exist.
        FormLoad_Routine()

    End Sub
    Private Sub FormLoad_Routine()
        Dim FileName As String
        Dim indx As Integer
        Dim Left As Single
        Dim Top As Single
        Dim Height As Single
        Dim Width As Single

        Height = Me.Height
        Width = Me.Width

        ' Height and width are passed in, and all four variables are written back to the form
        ' afterwards. Top and Left are used only after this call.
        PosForm(Height, Width, Top, Left)
        Me.Width = CInt(Width)
        Me.Height = CInt(Height)
        Me.Top = CInt(Top)
        Me.Left = CInt(Left)

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        InitialiseAllControls()
        InitialiseModels()

        Me.Cursor = System.Windows.Forms.Cursors.Default


        mFirst = True
        mSelectedTab = 0

        ' Check for "OwnInfoBips.bin" file and, if present, enable checkbox on TP model page
        FileName = MFapp_path & "owninfobips.bin"
        If FileExists(FileName) Then
            Me.cbxOwnBIPs.Enabled = True
            Me.cbxOwnBIPs.Visible = True
            Me.cbxOwnBIPs.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        ' Panels 1 to 9 take the size of tab page 0 and sit 5 pixels right of the tab control, at
        ' the page's top offset, so they overlay the tab body.
        For indx = 1 To 9
            Me.picModels.Item(indx).Width = Me.tbsModels.TabPages.Item(0).Width
            Me.picModels.Item(indx).Height = Me.tbsModels.TabPages.Item(0).Height
            Me.picModels.Item(indx).Location = New System.Drawing.Point(Me.tbsModels.Location.X + 5, Me.tbsModels.TabPages.Item(0).Top + Me.tbsModels.Top)
        Next
    End Sub

	Private Sub tbsModels_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbsModels.DrawItem

		Dim SF As New StringFormat()
		Dim CurrentTab As System.Windows.Forms.TabPage = Me.tbsModels.TabPages(e.Index)
		Dim ItemRect As Rectangle = Me.tbsModels.GetTabRect(e.Index)
		Dim FillBrush As New SolidBrush(Color.FromKnownColor(KnownColor.Control))
		Dim TextBrush As New SolidBrush(Color.Black)

		SF.Alignment = StringAlignment.Center
		SF.LineAlignment = StringAlignment.Center

		' The selected tab is grown by 2 pixels on each side, so it draws larger than the others.
		If ((e.State And DrawItemState.Selected) = DrawItemState.Selected) Then
			ItemRect.Inflate(2, 2)
		End If

		e.Graphics.FillRectangle(FillBrush, ItemRect)

		e.Graphics.DrawString(CurrentTab.Text, e.Font, TextBrush, ItemRect, SF)

		FillBrush.Dispose()
		TextBrush.Dispose()
		SF.Dispose()

	End Sub

	''' <summary>
	''' Returns True when the component is not in the list, and also when the output has no
	''' "CARNUMBER" label. It returns False only on an exact match with entries 1 to 21.
	''' </summary>
	Function MFCheckComponentForGerg(ByVal CompID As Object) As Boolean
		' this function returns false if the component exists in jgerg2008
		' else return true
		Dim str, str4, CurrentComponentCASNumber As String
		Dim MFGergComponentList(21) As String
		Dim Found As Boolean
		Dim i, StartPoint, ReturnPoint As Integer
		Dim dummy1, dummy2 As Integer

		Found = False

		' MFGergComponentList contains list of all components in jgerg2008
		' first element was for hydrogen that is no longer in list
		MFGergComponentList(0) = ""

		MFGergComponentList(1) = "000074-82-8"
		MFGergComponentList(2) = "007727-37-9"
		MFGergComponentList(3) = "000124-38-9"
		MFGergComponentList(4) = "000074-84-0"
		MFGergComponentList(5) = "000074-98-6"
		MFGergComponentList(6) = "000106-97-8"
		MFGergComponentList(7) = "000075-28-5"
		MFGergComponentList(8) = "000109-66-0"
		MFGergComponentList(9) = "000078-78-4"
		MFGergComponentList(10) = "000110-54-3"
		MFGergComponentList(11) = "000142-82-5"
		MFGergComponentList(12) = "000111-65-9"
		MFGergComponentList(13) = "000111-84-2"
		MFGergComponentList(14) = "000124-18-5"
		MFGergComponentList(15) = "001333-74-0"
		MFGergComponentList(16) = "007782-44-7"
		MFGergComponentList(17) = "000630-08-0"
		MFGergComponentList(18) = "007732-18-5"
		MFGergComponentList(19) = "007440-59-7"
		MFGergComponentList(20) = "007440-37-1"
		MFGergComponentList(21) = "007783-06-4"

		str = "show component " & CStr(CompID) & " data carn; "

		MFCmdIn(str, dummy1, dummy2)

		Dim Success As Boolean = True
		Dim RetVal As Boolean = True
		str4 = GetNewMFOutput(Success, RetVal)

		StartPoint = InStr(str4, "CARNUMBER")

		If StartPoint > 0 Then

			' The identifier is read 24 characters after the label. For example, a label at
			' position 10 starts the read at 34.
			StartPoint = StartPoint + 24

			CurrentComponentCASNumber = Trim$(Mid(str4, StartPoint, StartPoint + 12))

			ReturnPoint = InStr(1, CurrentComponentCASNumber, vbCr)

			' The text is cut only when the carriage return comes after the first character. A
			' return at position 1 leaves the text unchanged.
			If ReturnPoint > 1 Then
				CurrentComponentCASNumber = Mid(CurrentComponentCASNumber, 1, ReturnPoint - 1)
			End If

			CurrentComponentCASNumber = Trim$(CurrentComponentCASNumber)

			For i = 1 To 21
				If CurrentComponentCASNumber = MFGergComponentList(i) Then
					Found = True
				End If
			Next

			If Not Found Then MFCheckComponentForGerg = True Else MFCheckComponentForGerg = False

		Else

			MFCheckComponentForGerg = True

		End If


	End Function

	''' <summary>
	''' Stops at the first component that is undefined, has no name, or fails the check, and returns
	''' True. It returns False only when all components from 1 to ncomp pass, or when ncomp is 0.
	''' </summary>
	Function MFCheckAllComponentsForGerg() As Boolean
		' this function returns false if all component exist in jgerg2008
		' else return true
		Dim i As Integer
		Dim ComponentDefined As String

		For i = 1 To ncomp
			ComponentDefined = CompType(i)
			If Not ComponentDefined = vbNullString And Not CompName(i) = vbNullString Then
				If MFCheckComponentForGerg(i) Then
					MFCheckAllComponentsForGerg = True : Exit Function
				End If
			Else
				MFCheckAllComponentsForGerg = True : Exit Function
			End If
		Next i

		MFCheckAllComponentsForGerg = False
	End Function

	''' <summary>
	''' The same rule is enforced from both controls, so picking index 4 with option 11 set is
	''' reverted whichever one changes last.
	''' </summary>
	Private Sub EOSSTModels_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EoSSTModels.SelectedIndexChanged
		If optEOS.Item(11).Checked = True Then
			If Me.EoSSTModels.SelectedIndex = 4 Then
				MsgBox("The LGST model cannot be used with the ZJ model." & Chr(13) & Chr(10) & "The MCS model will be selected instead", MsgBoxStyle.Exclamation)
				EoSSTModels.SelectedIndex = 2
			End If
		End If
	End Sub

	Private Sub optEOS_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optEOS.CheckedChanged
		' Only the button that became checked reacts, so the uncheck event that comes with the
		' same switch is ignored.
		If eventSender.Checked Then
			Dim Index As Short = optEOS.GetIndex(eventSender)

			If optEOS.Item(11).Checked = True Then
				If Me.EoSSTModels.SelectedIndex = 4 Then
					MsgBox("The LGST model cannot be used with the ZJ model." & Chr(13) & Chr(10) & "The MCS model will be selected instead", MsgBoxStyle.Exclamation)
					EoSSTModels.SelectedIndex = 2
				End If
			End If
		End If
	End Sub

	Private Sub _optEOS_7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optEOS_7.CheckedChanged

	End Sub
End Class
