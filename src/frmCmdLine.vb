' Sends a typed command to MFWin.MFCmdIn, always ending it with a semicolon, echoes it to the
' output, then refreshes the input display, units and components and sets gUpdateModels. Closing
' the window only hides it unless ClearOptionSelected is set. Size and position come from PosForm
' once, in the constructor.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmCmdLine
	Inherits System.Windows.Forms.Form

    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
        txtCmdLine.Text = ""
        txtCmdLine.Focus()
    End Sub
    Public Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        MFWin.HideForm(Me)
    End Sub
    Public Sub cmdSend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSend.Click

        ' Both start at zero before being passed to MFCmdIn.
        Dim Nvars, CmdLine As Integer
        Dim Cmd As String
        Cursor = System.Windows.Forms.Cursors.WaitCursor

        Cmd = Trim(txtCmdLine.Text)
        ' "abc" becomes "abc;", "abc;" is unchanged, and an empty box sends ";".
        If Microsoft.VisualBasic.Right(Cmd, 1) <> ";" Then Cmd = Cmd & ";"
        MFWin.MFCmdIn(Cmd, CmdLine, Nvars)
        MFWin.DispOut("Command line: " & Cmd, 1)

        'Update windows
        MFWin.UpdateInputDisplayStr()
        MFWin.MFGetUnits()
        MFWin.MFGetComps()
        gUpdateModels = True
        Cursor = System.Windows.Forms.Cursors.Default
        ' Selecting all the text keeps it for resending, while any new typing replaces it.
        txtCmdLine.SelectionStart = 0
        txtCmdLine.SelectionLength = Len(txtCmdLine.Text)
    End Sub
    Public Sub frmCmdLine_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FormActivate_Routine()
    End Sub
    Private Sub frmCmdLine_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling the close and hiding instead keeps this form instance alive for reuse.
        If Not ClearOptionSelected Then
            cmdClose_Click(cmdClose, New System.EventArgs())
            e.Cancel = True
            Exit Sub
        End If
    End Sub
    Private Sub FormLoad_Routine()
        Dim left0, top0, width0, height0 As Single
        height0 = Me.Height : width0 = Me.Width
        ' Top and left start at zero; the four values afterwards are rounded by CInt and applied.
        PosForm(height0, width0, top0, left0)
        Me.Width = CInt(width0)
        Me.Height = CInt(height0)
        Me.Top = CInt(top0)
        Me.Left = CInt(left0)

    End Sub

    Private Sub FormActivate_Routine()
        VB6.SetDefault(cmdSend, True)

    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        FormLoad_Routine()
    End Sub
    Private Sub frmCmdLine_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        txtCmdLine.Focus()
    End Sub
End Class
