' Lists the components currently defined and a fixed set of property categories, lets the user
' open an edit dialog for the chosen pair, and writes a "show components" command for it to the
' output. The component list box is refreshed by comparing the names fetched by MFGetComps against
' a cached copy, so it is rebuilt only when something changed. Loading the form and returning from
' the edit dialog both run the same refresh. Closing the window hides it and updates the input
' display string, unless a clear option is in effect.
Option Strict Off
Option Explicit On
Friend Class frmPureCompData
    Inherits System.Windows.Forms.Form

    Dim NComp_old As Integer
    ''' <summary>
    ''' Cached names from the last refresh, valid for indexes 1 to NComp_old; the bound of 200 gives
    ''' indexes 0 to 200.
    ''' </summary>
    Dim CompName_old(200) As String  '1-based, but zero not used


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        FormLoad_Routine()

    End Sub

    ''' <summary>
    ''' ChangeFlag is set to -1 (True) when the count or any name differs, and the cache is updated
    ''' at the same time. For example, with three components before and after, but the second
    ''' renamed, the flag is set, the list is rebuilt and the selection returns to the first item.
    ''' </summary>
    Public Sub UpdateComponents()
        Dim I As Integer
        Dim ChangeFlag As Integer

        MFGetComps()

        ChangeFlag = 0
        If ncomp = NComp_old Then
            'same number of components: check that names are the same
            For I = 1 To ncomp
                If CompName(I) <> CompName_old(I) Then
                    ChangeFlag = -1
                    CompName_old(I) = CompName(I)
                End If
            Next
        Else
            ChangeFlag = -1

            NComp_old = ncomp
            For I = 1 To ncomp
                CompName_old(I) = CompName(I)
            Next
        End If

        ' An unchanged list is left alone, so the user's current selection is kept.
        If ChangeFlag Then
            lstComponents.Items.Clear()

            For I = 1 To ncomp
                lstComponents.Items.Add(CompName(I))
            Next
            If ncomp > 0 Then
                lstComponents.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' The list always has 17 entries: index 0 is Constants, 1 to 14 are the temperature-dependent
    ''' names, 15 is UNIFAC and 16 is SAFT. cmdWriteToOutput_Click maps indexes by this same layout.
    ''' </summary>
    Public Sub UpdateProperties()
        Dim I As Integer
        lstProperties.Items.Clear()

        lstProperties.Items.Add("Constants")
        For I = 1 To 14
            lstProperties.Items.Add(TDepPureCompPropNames(I))
        Next

        lstProperties.Items.Add("UNIFAC structure")
        lstProperties.Items.Add("SAFT bond fractions")

        lstProperties.SelectedIndex = 0
    End Sub

    Private Sub CmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        If lstProperties.SelectedIndex <> -1 Then
            frmCompData.ShowDialog(Me)

            ' Refresh after the dialog returns, since the edit may have changed the components.
            FormActivate_Routine()
        Else
            MsgBox("You have not selected any property", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash")
        End If
    End Sub

    Public Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        UpdateInputDisplayStr()

        MFWin.HideForm(Me)
    End Sub


    Private Sub cmdWriteToOutput_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWriteToOutput.Click
        Dim CompSelectStr As String
        Dim DataTypeStr As String
        Dim Stmt As String
        Dim ierr As Integer
        Dim Amount As Integer

        If lstComponents.SelectedIndex = -1 Then Exit Sub
        CompSelectStr = lstComponents.Text

        If lstProperties.SelectedIndex = -1 Then Exit Sub
        DataTypeStr = ""

        ' Index 0 leaves the data type empty, giving a command such as show components "X" data ;
        ' while index 3 uses TDepPureCompPropCodes(3).
        If lstProperties.SelectedIndex = 0 Then
            DataTypeStr = ""
        ElseIf lstProperties.SelectedIndex >= 1 And lstProperties.SelectedIndex <= 14 Then
            'Normal Properties
            DataTypeStr = TDepPureCompPropCodes(lstProperties.SelectedIndex)
        ElseIf lstProperties.SelectedIndex = 15 Then
            DataTypeStr = "UNIFAC"
        ElseIf lstProperties.SelectedIndex = 16 Then
            DataTypeStr = "SAFTBOND"
        End If

        Stmt = "show components """ & CompSelectStr & """ data " & DataTypeStr & ";"
        MFCmdIn(Stmt, Amount, ierr)
        DispOut(Stmt, 1, "Missing")
    End Sub

    Private Sub frmPureCompData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormActivate_Routine()
    End Sub

    'Multiflash 5/24/2011: Don't want to show the "Are you sure you want to exit?" dialog
    'when frmClear is being shown. This happens when ClearOptionSelected is true
    Public Sub frmPureCompData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'cancel the click event (click the cancel button) instead of the formclosing event
        If Not MFWin.ClearOptionSelected Then
            ' Routing through the close handler hides the form, and cancelling the close keeps the
            ' instance alive for reuse.
            cmdClose_Click(cmdClose, New System.EventArgs())
            e.Cancel = True
        End If
    End Sub

    Public Sub lstComponents_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstComponents.DoubleClick
        CmdEdit_Click(cmdEdit, New System.EventArgs())
    End Sub

    Private Sub lstProperties_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstProperties.DoubleClick
        CmdEdit_Click(cmdEdit, New System.EventArgs())
    End Sub

    Private Sub FormLoad_Routine()
        Dim FormLeft As Single
        Dim FormTop As Single
        Dim FormHeight As Single
        Dim FormWidth As Single

        'Multiflash 6/7/2011: added these bits for the resizing, moving, closing issue
        FormHeight = Me.Height
        FormWidth = Me.Width

        ' PosForm fills in the position and may change the size, so all four values are written
        ' back.
        MFWin.PosForm(FormHeight, FormWidth, FormTop, FormLeft)

        Me.Width = FormWidth
        Me.Height = FormHeight
        Me.Top = FormTop
        Me.Left = FormLeft

        ' Starting at zero forces a rebuild on the first refresh whenever any components exist.
        NComp_old = 0
    End Sub

    Private Sub FormActivate_Routine()
        UpdateComponents()
        ' With no component selected, the properties list is not refilled and keeps its previous
        ' contents.
        If lstComponents.SelectedIndex <> -1 Then UpdateProperties()
    End Sub
End Class
