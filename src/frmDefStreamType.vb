' Turns the form's inputs into a stream-type definition and sends it to Multiflash. The inputs are
' the name box, the choice between all components and selected components, and the ticked rows of
' the components grid. The definition goes through MFCmdIn, and a second command then makes the
' new type the active one. The constructor positions the form, stores the error codes to ignore
' and calls MFGetComps, and the Load event then fills the grid. After a definition, and when the
' form is closed, "purge all;" is sent through TidyUpSettings, and closing also restores the
' stream type held in CurrentActiveStrType.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Friend Class frmDefStreamType
	Inherits System.Windows.Forms.Form

	'Purpose: Allows a stream type to be defined in Multiflash.

    Const NIGNORE As Integer = 2
	''' <summary>
	''' Indexes 1 and 2 hold error codes that the define handler skips instead of reporting; they
	''' are set in FormLoad_Routine, and index 0 is not used.
	''' </summary>
	Dim IgnoreErr(NIGNORE) As Integer

	''' <summary>
	''' Sends "purge all;" and, if the command reports errors, shows the new Multiflash output and
	''' returns False so that callers stop.
	''' </summary>
	Private Function TidyUpSettings() As Boolean

		Dim Cmd As String
		Dim ErrNum, ErrorCnt As Integer

		Cmd = "purge all; "
		MFCmdIn(Cmd, ErrorCnt, ErrNum)
		If ErrorCnt Then
			MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, "Multiflash")
			TidyUpSettings = False
		Else
            ' Success
            TidyUpSettings = True
		End If


	End Function
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

		Dim Cmd As String
		Dim cnt As Integer
		Dim errornum As Integer

		' Set back to original streamtype

		If TidyUpSettings() = False Then Exit Sub


		' Restores the stream type recorded in CurrentActiveStrType, which is set by a successful
		' define; if the purge failed, the handler has already exited and the form stays open.
		If CurrentActiveStrType <> "" Then

			Cmd = "set streamtype " & Chr(34) & CurrentActiveStrType & Chr(34) & ";"
			Call MFCmdIn(Cmd, cnt, errornum)

		End If

        HideForm(Me)
    End Sub
    ''' <summary>
    ''' Checks the name, builds and sends the stream-type command, makes the new type current,
    ''' purges, refreshes the input-stream list, then reports either success or the collected
    ''' warnings.
    ''' </summary>
    Private Sub cmdDefineStreamType_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefineStreamType.Click

        Dim MFCmd As String
        Dim OptionListStr As String
        Dim StreamError As Boolean
        Dim nErr, LastErr As Integer
        Dim InsertStr As String = Nothing
        Dim ErrParam(1) As String
        Dim ErrCat(1) As String
        Dim i As Integer
		Dim j As Integer
		Dim nError As Integer
        Dim ErrorNum As Integer
        Dim ErrNum As Integer
        Dim Answer As Integer
        Dim StreamExist() As String
        Dim StreamName As String

        nErr = 0
		LastErr = 0
		StreamError = False
        StreamExist = Nothing

        ' GetStreamTypes returns the count in j and the names in StreamExist, which the loop below
        ' reads from index 1; a False result aborts the definition.
        If Not GetStreamTypes(j, True, StreamExist) Then Exit Sub
        ' j returns the total number of stream types
        ' StreamExist = array of strings containing the stream type names


        StreamName = Trim(txtStreamName.Text)
        If StreamName = vbNullString Then
            MsgBox("A stream type must be given a name.", MsgBoxStyle.Exclamation, "Multiflash")
            txtStreamName.Focus()
            Exit Sub
        ElseIf Len(StreamName) > 40 Then
            MsgBox("Stream type names must not contain more than 40 characters.", MsgBoxStyle.Exclamation, "Multiflash")
            txtStreamName.Focus()
            Exit Sub
        ElseIf InStr(StreamName, Chr(34)) > 0 Then
            MsgBox("Stream type names must not contain quotation marks.", MsgBoxStyle.Exclamation, "Multiflash")
            txtStreamName.Focus()
            Exit Sub
        Else
            For i = 1 To j
                ' Only the typed name is upper-cased here, so a duplicate is found only when
                ' StreamExist holds upper-case names; answering No returns focus to the name box.
                If UCase(StreamName) = StreamExist(i) Then
                    If MsgBox("A stream type of this name already exists - do you want to replace it?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, "Multiflash") = MsgBoxResult.No Then
                        txtStreamName.Focus()
                        Exit Sub
                    End If
                End If
            Next
        End If

        ' Now we will translate all the stuff in the dialog box into a command
		MFCmd = "streamtype " & Chr(34) & StreamName & Chr(34) & " pds " & StreamTypePDs & ";"

        ' Handle components
        If (optStreamType(1).Checked) Or (ncomp = 0) Then
            ' if no components then just deal with it - case b, will work automatically
            MFCmd = MFCmd & " ;"

        Else
            ' Look at the spread sheet
            OptionListStr = " components"
            StreamError = False
            For i = 1 To ncomp
                ' Column 0 of row i-1 is the tick box for CompName(i); StreamError is reused here
                ' to mean that at least one component is ticked.
                If fpsComponentsName.ActiveSheet.Cells(i - 1, 0).Value = True Then
                    StreamError = True
                    OptionListStr = OptionListStr & " " & Chr(34) & CompName(i) & Chr(34)
                End If
            Next i
            If StreamError = False Then
                ' Let user choose to proceed or not
                Answer = MsgBox("No components selected: do you wish to proceed?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                If Answer = MsgBoxResult.No Then Exit Sub
                MFCmd = MFCmd & ";"

			Else
				' For a name X with components A and B ticked, the command becomes streamtype "X"
				' pds <StreamTypePDs>; components "A" "B"; ;
				MFCmd = MFCmd & OptionListStr & "; ;"
            End If
        End If

        MFCmdIn(MFCmd, nError, ErrorNum)

        ' A positive count shows the output and stops; any other nonzero count looks up the error
        ' code, skips it if it is listed in IgnoreErr, and otherwise appends the output to
        ' InsertStr, but only when the code differs from the previous one, so back-to-back repeats
        ' appear once.
        If nError Then

            If nError > 0 Then
                MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            Else
                ' Has to be an error
                GetMFError(1, ErrNum, ErrParam, ErrCat)
                For i = 1 To 2
                    If ErrParam(1) = IgnoreErr(i) Then GoTo NextId
                Next i
                ' Did not match to an ignorable error
                ' Used to filter repeated errors
                If ErrParam(1) <> LastErr Then
                    nErr = nErr + 1
                    LastErr = ErrParam(1)
                    InsertStr = InsertStr & vbNewLine & GetNewMFOutput(True, True)
                End If
            End If
        End If
NextId:
		' First stream

		MFCmd = "set streamtype " & Chr(34) & StreamName & Chr(34) & ";"
        ' Recorded before the command is sent, so closing the form later re-selects this new type.
        CurrentActiveStrType = StreamName
        MFCmdIn(MFCmd, nError, ErrorNum)

        If nError Then
            If nError > 0 Then
                MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            Else
                ' Has to be an error
                GetMFError(1, ErrNum, ErrParam, ErrCat)
                For i = 1 To 2
                    If ErrParam(1) = IgnoreErr(i) Then GoTo NextId2
                Next i
                ' Did not match to an ignorable error
                ' Used to filter repeated errors
                If ErrParam(1) <> LastErr Then
                    nErr = nErr + 1
                    LastErr = ErrParam(1)
                    InsertStr = InsertStr & vbNewLine & GetNewMFOutput(True, True)
                End If
            End If
        End If
NextId2:
		' Purges even when the definition succeeded; on failure the list refresh and the final
		' report are skipped.
		If TidyUpSettings() = False Then Exit Sub	 'Has done purge all and error handling

		' Update fromprog the list box for input streams with new stream type
		' As new stream type is put in ListStr as the first item
		Call UpdateInputDisplayStr()

		' Report any errors
		If nErr Then
			' Shows all the collected, non-ignored error output in one display before the warning
			' message box.
			Call DispOut(InsertStr, 1, Nothing)
			MsgBox(StreamName & " stream type defined - but check warning messages.", MsgBoxStyle.Exclamation, "Multiflash")
		Else
			MsgBox(StreamName & " stream type successfully defined.", MsgBoxStyle.Information, "Multiflash")

		End If

	End Sub
	Private Sub frmDefStreamType_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

		' Runs the same purge-and-restore as the Close button; the close itself goes ahead only
		' when ClearOptionSelected is set, and otherwise it is cancelled.
		cmdClose_Click(cmdClose, New System.EventArgs())
        If Not ClearOptionSelected Then e.Cancel = True

    End Sub
	Public Sub frmDefStreamType_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


		' Put the components into the main spread sheet

		FormActivate_Routine()
	End Sub
	Private Sub optStreamType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optStreamType.CheckedChanged
        ' Index 0 means that components are selected individually, so the grid and its frame are
        ' enabled; the other option disables them, matching the all-components branch of the
        ' define handler.
        Dim Index As Short = optStreamType.GetIndex(eventSender)
        If eventSender.Checked Then

            If Index = 0 Then
                fpsComponentsName.Enabled = True
                fraComponents.Enabled = True
            Else
                fpsComponentsName.Enabled = False
                fraComponents.Enabled = False
            End If
        End If
    End Sub
	Private Sub FormActivate_Routine()
		Dim i As Integer

		' Rebuilds the grid on every load, adding a row only for each non-empty component name.
		fpsComponentsName.ActiveSheet.RowCount = 0

		For i = 1 To ncomp
			If Not (CompName(i) = vbNullString) Then
				fpsComponentsName.ActiveSheet.RowCount = fpsComponentsName.ActiveSheet.RowCount + 1
				fpsComponentsName.ActiveSheet.SetText((i - 1), 1, CompName(i))
			End If
		Next i

        ExtendRightColumn(fpsComponentsName)

    End Sub
	Public Sub New()

        InitializeComponent()
        FormLoad_Routine()
    End Sub
    Private Sub FormLoad_Routine()

        Dim W As Single
        Dim H As Single
        Dim Top As Single
        Dim Left As Single

        H = Me.Height
        W = Me.Width

        ' PosForm takes the current size and returns the adjusted size and position by reference,
        ' which are then applied to the form.
        PosForm(H, W, Top, Left)

        Me.Width = W
        Me.Height = H
        Me.Top = Top
        Me.Left = Left

        IgnoreErr(1) = -13201
        IgnoreErr(2) = -11701

        ' Defaults to the all-components option, so the grid starts disabled through the
        ' CheckedChanged handler.
        optStreamType(1).Checked = True
        MFGetComps()

        ' Makes the Enter key move down one row in the components grid.
        MapEnterKey(fpsComponentsName, FarPoint.Win.Spread.SpreadActions.MoveToNextRow)

    End Sub

End Class
