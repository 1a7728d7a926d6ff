''' <summary>
''' Dialog returning one new component name; set fpsIndex before showing it, and after OK read
''' NewComp, where an empty string means a blank line.
''' </summary>
Public Class frmCompSelPVT
    Public NewComp As String
    Public fpsIndex As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If rdPetFrac.Checked = True Then
            NewComp = ""
        Else
            If lstComp.SelectedIndex = -1 Then
                MsgBox("No component selected.", MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
            End If
            NewComp = lstComp.Text
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmCompSelPVT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Purpose:   Populate list of available components not already in fpsComponents
        Dim fpsCompList() As String
        Dim availList() As String
        Dim comp As String, fh As String, le As String, dbms As String
        Dim errs As Integer, ierr As Integer, pos As Integer
        Dim ncomp As Integer, maxrow As Integer
        Dim frm As Object

        lstComp.Items.Clear()

        'Get list of components already in FpsComponents
        If Owner.Name = "frmPVTLabFluidAnalysis" Then
            ' Owner must be set before Load; any owner other than frmPVTLabFluidAnalysis is read
            ' as frmPVTLabFluidAnalysisNPar.
            frm = frmPVTLabFluidAnalysis
        Else
            frm = frmPVTLabFluidAnalysisNPar
        End If
        With frm
            maxrow = .fpsComponents(fpsIndex).ActiveSheet.RowCount
            ' Only indexes 0 to maxrow - 1 get filled from column 0; the extra last slot stays
            ' Nothing.
            ReDim fpsCompList(maxrow)
            For i As Integer = 0 To maxrow - 1
                fpsCompList(i) = New String(" ", 30)
                fpsCompList(i) = .fpsComponents(fpsIndex).ActiveSheet.GetText(i, 0)
            Next
        End With
        'Get all databank components
        Select Case frm.cbodatasource.selectedindex
            ' Only index 1 selects DIPPR; 0 and any other value use infodata.
            Case 0 : dbms = " infodata "
            Case 1 : dbms = " DIPPR "
            Case Else : dbms = " infodata "
        End Select
        comp = "puredata " & dbms & " ; "
        ' Errors are shown but loading carries on, so the list may come out short or empty.
        MFCmdIn(comp, ierr, errs)
        If ierr <> 0 Then
            'Multiflash has returned an error.
            comp = New String(" ", 80)
            MFDEMS(ierr, comp, 80)
            MsgBox("Multiflash returned the following errors:" & vbNewLine & comp)
        End If
        'Get all hydrocarbon components
        comp = "list FORMULA C*H* ; "
        MFCmdIn(comp, ierr, errs)
        If ierr <> 0 Then
            'Multiflash has returned an error.
            comp = New String(" ", 80)
            MFDEMS(ierr, comp, 80)
            MsgBox("Multiflash returned the following errors:" & vbNewLine & comp)
        End If

        pos = 19
        ReDim availList(2000)
        ncomp = 0

        ' compInList runs its own command and reads MFOutputText as that command's output, so this
        ' list is scanned from the copy in fh.
        fh = MFOutputText
        ' Text after the first Chr(0) is ignored; with no Chr(0), posE is 0 and no names are read.
        Dim posE As Integer = InStr(fh, Chr(0))
        Dim endpos As Integer, stringLen As Integer

        Do While pos < posE
            'Search for carriage return beginning after record start position
            endpos = InStr(pos, fh, Chr(13))
            ' When no CR is left, InStr gives 0, stringLen is not positive and the scan ends.
            stringLen = endpos - pos
            If endpos = -1 Or stringLen <= 0 Then
                'No more carriage returns, the end-of-file has been reached.
                Exit Do
            End If
            'Extract the next line from the output
            'Record length is 18, but C[0-20]HC[0-99]'isoCC[0-3]H is 23 chars
            'Recordlen should be 19 char use stringLen
            le = fh.Substring(pos, stringLen)
            le = le.Trim(" "c, vbCr, vbLf, vbTab)

            ' A blank line ends the whole scan, not just that record.
            If le = Nothing Then
                Exit Do
            Else
                ' The next record starts 19 characters past the CR LF pair, matching the starting
                ' value of pos.
                pos = endpos + Len(vbCrLf) + 19
            End If

            If compInList(fpsCompList, le) Then
                'Component is already in the FpsComponents list
            Else
                'Component not in list, so keep it
                availList(ncomp) = New String(le)
                ncomp = ncomp + 1
            End If

        Loop

        ' With ncomp = 0 this leaves an empty array and an empty list.
        ReDim Preserve availList(ncomp - 1)

        Array.Sort(availList, AddressOf CompareNames)

        For Each comp In availList
            Me.lstComp.Items.Add(comp)
        Next

    End Sub

    ''' <summary>
    ''' Nothing sorts first; otherwise only letters count, case-insensitively, so "C6H14" and
    ''' "C10H22" both reduce to "CH" and compare equal.
    ''' </summary>
    Private Function CompareNames(ByVal name1 As String, ByVal name2 As String) As Integer

        ' Strip numbers and commas out of the string.
        Dim regex As System.Text.RegularExpressions.Regex
        regex = New System.Text.RegularExpressions.Regex("[0-9,\-]")

        ' Handle Nothings specially.
        If name1 Is Nothing Then
            If name2 Is Nothing Then
                ' They are both null so they are equal.
                Return 0
            Else
                ' name1 is null and name2 is not so name1 is less.
                Return -1
            End If
        ElseIf name2 Is Nothing Then
            ' name1 is not null and name2 is null so name1 is more.
            Return 1
        End If

        ' Delete digits, commas and hyphens.
        Dim tphrase1 As String = regex.Replace(name1, "")
        Dim tphrase2 As String = regex.Replace(name2, "")
        Dim ch1 As String
        Dim ch2 As String
        Dim j As Integer
        j = 0

        ' Look at the remaining characters until
        ' we find a difference.
        Do
            ' Look for a difference in this character.
            ch1 = tphrase1.Substring(j, 1).ToUpper()
            ch2 = tphrase2.Substring(j, 1).ToUpper()

            j = j + 1
        Loop Until (ch1 <> ch2) Or _
            (j + 1 > tphrase1.Length) Or _
            (j + 1 > tphrase2.Length)

        ' If the characters are different, return their difference.
        If ch1 <> ch2 Then Return ch1.CompareTo(ch2)

        ' The shorter phrase is less than the longer one.
        If tphrase1.Length <> tphrase2.Length Then _
            Return tphrase1.Length.CompareTo(tphrase2.Length)

        ' They must be the same.
        Return 0
    End Function

    ''' <summary>
    ''' True when any synonym Multiflash lists for name exactly matches an entry, case included;
    ''' False on a command error.
    ''' </summary>
    Private Function compInList(ByVal fpslist() As String, ByVal name As String) As Boolean
        'Purpose:   Find out if comp is already in FpsComponents
        Dim le As String
        Dim pos As Integer, endpos As Integer
        Dim errs As Integer, ierr As Integer, i As Integer, stringLen As Integer

        le = "list synonyms   """ & name & """ ; "
        MFCmdIn(le, ierr, errs)
        If ierr <> 0 Then
            Return False
        End If
        pos = 1 'position in output data
        ' Stops after 2000 synonym lines, even if more follow.
        i = 1 'just a counter to insure that C1 - C2000 do not all get put into FpsCompList
        Do
            'Search for carriage return beginning after record start position
            endpos = InStr(pos, MFOutputText, Chr(13))
            stringLen = endpos - pos
            If endpos = -1 Or pos = -1 Or stringLen <= 0 Then
                'No more carriage returns, the end-of-file has been reached.
                Exit Do
            End If
            'Extract the next line from the output
            le = MFOutputText.Substring(pos, stringLen)
            le = le.Trim(" "c, vbCr, vbLf, vbTab)

            If le = Nothing Then
                Exit Do
            Else
                pos = endpos + Len(vbCrLf)
            End If
            'Check list of FpsComponents to see if the chemical id is already there
            If Array.IndexOf(fpslist, le) <> -1 Then
                Return True
            End If
            i = i + 1
        Loop Until i > 2000

        Return False
    End Function

    ''' <summary>
    ''' While Blank line is checked the list is disabled, and OK ignores its selection.
    ''' </summary>
    Private Sub rdButtons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdDefComp.CheckedChanged, rdPetFrac.CheckedChanged
        If rdPetFrac.Checked = True Then
            lstComp.Enabled = False
        Else
            lstComp.Enabled = True
        End If
    End Sub
End Class
