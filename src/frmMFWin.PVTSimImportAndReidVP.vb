' Adds three handlers to the main form: grid keyboard shortcuts, importing an external fluid file,
' and running the "reidp;" command. Shortcuts on the composition grid are routed to the popup menu
' handler. The import takes the file names and options from a dialog and passes them to a
' translator. Its error codes are checked, and then the converted file is either loaded or its
' messages are listed. The command handler first runs the checks on conditions, components and
' PDs, then sends the command and displays the output.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread
Imports System.Math
Imports FarPoint.Win.Spread.CellType
Partial Friend Class frmMFWin
    Inherits System.Windows.Forms.Form

    Private Enum T_WindowStyle
        WS_MINIMIZEBOX = 131072
    End Enum

    Private Enum ClipBoardOp
        cut
        copy
        paste
    End Enum

    ''' <summary>
    ''' Shortcuts are mapped to popup menu items by index: 2 is select all, 3 cut, 4 copy and 5
    ''' paste. ModifierKeys is compared for equality, so Ctrl+Shift matches neither block.
    ''' </summary>
    Private Sub fpsComposition_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fpsComposition.KeyDown
        If Control.ModifierKeys = Keys.Control Then
            Select Case e.KeyCode
                Case Keys.A 'Select all
                    mnuPopupItem_Click(mnuPopupItem.Item(2), Nothing)
                Case Keys.X 'Cut
                    mnuPopupItem_Click(mnuPopupItem.Item(3), Nothing)
                Case Keys.C 'Copy
                    mnuPopupItem_Click(mnuPopupItem.Item(4), Nothing)
                Case Keys.V 'Paste
                    mnuPopupItem_Click(mnuPopupItem.Item(5), Nothing)
                Case Keys.Insert 'Control Insert = Copy
                    mnuPopupItem_Click(mnuPopupItem.Item(4), Nothing)
            End Select

        End If

        If Control.ModifierKeys = Keys.Shift Then
            Select Case e.KeyCode
                Case Keys.Delete 'Cut
                    mnuPopupItem_Click(mnuPopupItem.Item(3), Nothing)
                Case Keys.Insert 'Shift Insert - Paste
                    mnuPopupItem_Click(mnuPopupItem.Item(5), Nothing)
            End Select
        End If
    End Sub

    Private Sub mnuPVTSim_Click(ByVal sender As Object, ByVal eventArgs As System.EventArgs) Handles mnuPVTSim.Click
        Dim i, iTot As Integer
        ' The array has 51 slots, while 50 is passed to the translator as its capacity.
        Dim ierr(50) As Integer
        Dim efile, cfile As String
        Dim opts(4) As Integer
        Dim lenefile, lencfile As Integer

        ' Cancelling the dialog leaves before any file is read or deleted.
        If frmPVTSimImport.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

        efile = frmPVTSimImport.inputfile
        cfile = frmPVTSimImport.outputfile
        opts = frmPVTSimImport.opts
        lenefile = Len(efile)
        lencfile = Len(cfile)

        'Call translator
        MF_PVTSF_Convert(efile, lenefile, cfile, lencfile, opts(0), iTot, 50, ierr(0))
        Dim maxerr As Integer = 50
        ' A zero in i is treated as success, so the converted file is loaded.
        Call ERFATL_X(iTot, maxerr, ierr(0), i)

        If i = 0 Then
            'All Messages of translation are information messages, so disregard errors and open converted file
            LoadProblemFile(cfile, False, True)
            MsgBox("CHC File converted successfuly.", MsgBoxStyle.Information, "Multiflash")
        Else
            ' mess1 is an 80-character buffer that MFDEMS fills. With iTot = 2, two "code : text"
            ' lines are built.
            Dim mess1 As String = Space(80)
            Dim mess As String = ""
            For i = 0 To iTot - 1
                MFDEMS(ierr(i), mess1, 80)
                mess = mess & Str(ierr(i)) & " : " & mess1.Trim() & vbCrLf
            Next i
            MsgBox("Error importing CHC File:" & vbCrLf & mess, MsgBoxStyle.Critical, "Multiflash")
        End If

        ' The converted file is deleted after either branch.
        If System.IO.File.Exists(cfile) Then System.IO.File.Delete(cfile)
    End Sub

    Private Sub mnuReidVP_Click(ByVal sender As Object, ByVal eventArgs As System.EventArgs) Handles mnuReidVP.Click
        Dim SCmdSim As String = "reidp;"
        Dim ok As Boolean
        ' Each check sets ok. The first failure stops the handler before MFCmdIn runs.
        CheckCond(ok)
        If Not ok Then Exit Sub
        Dim iErStat, iCstat As Integer
        CheckComps(ok, 1)
        If Not ok Then Exit Sub
        CheckPDs(ok, 1)
        If Not ok Then Exit Sub
        'Call sim & display results
        MFCmdIn(SCmdSim, iCstat, iErStat)
        DispOut("", 1, "Missing")
    End Sub

End Class
