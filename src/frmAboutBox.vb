' Fills an About dialog when it loads. Space-padded buffers are passed with their lengths to
' MFVBVER routines, and the trimmed results are put into the version, serial, licence and expiry
' labels. The form also lists the application path, configuration file and log file, and shows a
' notice when gWFECalc is False. Clicking the email or web label opens it through the shell.
' HideContactLabels can be called before showing the form to hide the phone, fax and web rows.
#Region "Imports statements"

Imports Microsoft.VisualBasic.Compatibility

#End Region

Friend Class frmAboutBox
    Inherits System.Windows.Forms.Form

    Public Sub Cmd_OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_OK.Click
        Me.Close()
    End Sub

    Private Sub frmAboutBox_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim licto_str, expirylabel_str, Interfacenumstr, datestring As String
        Dim MFSERN1, MFSERN2, MFSRN1, MFSRN2 As Integer

        Dim strDLLversion As String, strDLLdate As String
        Dim VersionLen, DateLen As Integer
        Dim FileStr As String = ""

        Me.Text = "About Multiflash for gPROMS"
        VersionLen = 8
        ' Space preallocates the buffer, and its length is passed next to it to MFVERS.
        strDLLversion = Space(VersionLen)

        DateLen = 20
        strDLLdate = Space(DateLen)

        'Query the dll version, otherwise leave this blank
        MFVBVER.MFVERS(strDLLversion, VersionLen, strDLLdate, DateLen)
        lblVersion.Text = "DLL version " & strDLLversion & " " & strDLLdate

        lblMFIntVers.Text = "Graphical User Interface: " & MF_INT_VERS

        'use serno & (deallocated str variable) to beg str buffers
        Interfacenumstr = Space(50)
        MFVBVER.MFSERN(MFSERN2, MFSRN2, Interfacenumstr, 50, MFSRN1, MFSERN1)
        ' Trim strips the padding left unused in the 50-character buffer.
        Interfacenumstr = Trim(Interfacenumstr)

        lblSerNo.Text = "Serial No: " & MFSERN2 & "/" & MFSRN2

        'Only display as far as the 50th character in the license string
        licto_str = "Licensed to: " & Interfacenumstr
        licto_str = licto_str & " for gPROMS configuration"
        lblLicensedTo.Text = licto_str

        expirylabel_str = Nothing
        ' A zero MFSRN1 leaves expirylabel_str as Nothing, so lblExpiry ends up empty.
        If MFSRN1 <> 0 Then
            datestring = Space(17)
            MFVBVER.WZDAYT(MFSRN1, datestring, 17)
            expirylabel_str = "Your Multiflash license will expire on " & Trim(datestring)

            'Let user know license is about to expire
            If MFSRN1 - MFSERN1 <= 7 Then
                ' This runs when MFSRN1 exceeds MFSERN1 by 7 or less. For example, 100 and 95 give
                ' 5, so the label is enlarged to 9.75 points.
                lblExpiry.Font = VB6.FontChangeSize(lblExpiry.Font, 9.75)
            End If
        End If

        lblExpiry.Text = expirylabel_str

        'Contact details
        lblInfoTel.Text = "+44 (0)20 7946 0800"
        lblInfoFax.Text = "+44 (0)20 7946 0927"
        lblInfoValues.Text = "support@vendor.example"
        lblInfoURL.Text = "www.vendor.example"

        ' A string compared with Nothing also matches an empty string, so blank values are
        ' skipped. If MFapp_path is blank but MFConfigFile is set, the text begins with a line
        ' break.
        If MFapp_path <> Nothing Then FileStr = MFapp_path
        If MFConfigFile <> Nothing Then FileStr = FileStr & vbCrLf & MFConfigFile
        If MFLogFile <> Nothing Then FileStr = FileStr & vbCrLf & MFLogFile

        If gWFECalc = False Then
            lblNoCalc.Visible = True
        End If

        txtfile.Text = FileStr
        ' Moves the caret to the start with no selection, so the file list is not shown
        ' highlighted.
        txtfile.Select(0, 0)

    End Sub

    ''' <summary>
    ''' Only the phone, fax and web rows are hidden; the email link stays visible.
    ''' </summary>
    Public Sub HideContactLabels()

        lblTel.Visible = False
        lblInfoTel.Visible = False
        lblFax.Visible = False
        lblInfoFax.Visible = False
        lblURL.Visible = False
        lblInfoURL.Visible = False

    End Sub

    Private Sub lblInfoValues_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblInfoValues.LinkClicked

        ' Any exception from launching the mail handler is discarded, and Finally always restores
        ' the default cursor.
        Try
            Me.Cursor = Cursors.WaitCursor
            Process.Start("mailto:" & lblInfoValues.Text)
        Catch
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub lblInfoURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInfoURL.Click

        Try
            Me.Cursor = Cursors.WaitCursor
            Process.Start("http://" & lblInfoURL.Text)
        Catch
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
