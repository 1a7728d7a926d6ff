' Dialog for naming a property package before export. Cancel and Save both hide the form and set
' the shared flag rtnValue: False for Cancel, True for Save. Save also passes the edited text to
' MFSetFluidTitle and warns when COPP_Env is empty. On load, the text box is filled from
' gFluidTitle.
Option Strict Off
Option Explicit On
Friend Class frmExportCOPP
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        FormLoad_Routine()

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        HideForm(Me)
        rtnValue = False
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim Message As String

        HideForm(Me)

        With txtPPDesc
            ' The title is set before the folder check, so it is stored even when the warning
            ' appears.
            MFSetFluidTitle(.Text)
        End With

        ' This is only a warning: the export still goes ahead and rtnValue becomes True.
        If Len(COPP_Env) = 0 Then
            Message = "The folder for storing CO Property Packages has not been set." & vbCrLf & vbCrLf
            Message = Message & "You can export the Property Package but it may not be found by CO clients." & vbCrLf
            Message = Message & "Use the Tools/Preferences menu to set the folder for CO property packages."
            MsgBox(Message, MsgBoxStyle.Exclamation, "Multiflash")
        End If

        rtnValue = True
    End Sub

    Private Sub frmExportCOPP_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FormActivate_Routine()
    End Sub

    Private Sub frmExportCOPP_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any close with a recorded reason, such as the title-bar button, Alt+F4 or a Windows
        ' shutdown, is handled as Cancel.
        ' Mono reports the end of a hidden modal form as UserClosing, so only a visible form counts.
        If eventArgs.CloseReason <> System.Windows.Forms.CloseReason.None And Me.Visible Then
            cmdCancel_Click(cmdCancel, New System.EventArgs())
        End If
        ' The close is blocked unless ClearOptionSelected is True, even after the Cancel handling
        ' above has run.
        If Not ClearOptionSelected Then
            eventArgs.Cancel = True
        End If
    End Sub

    Private Sub FormLoad_Routine()

        Dim temp_Left As Single
        Dim temp_Top As Single
        Dim temp_width As Single
        Dim temp_height As Single

        temp_height = Me.Height
        temp_width = Me.Width

        ' PosForm receives the current size and fills in Top and Left by reference. The size is
        ' also copied back, since PosForm may change it.
        PosForm(temp_height, temp_width, temp_Top, temp_Left)

        Me.Width = temp_width
        Me.Height = temp_height
        Me.Top = temp_Top
        Me.Left = temp_Left

    End Sub

    Private Sub FormActivate_Routine()

        txtPPDesc.Text = gFluidTitle
        txtPPDesc.Select()
        txtPPDesc.Focus()
        ' Places the caret at the start of the text after focusing.
        txtPPDesc.SelectionStart = 0

    End Sub

End Class
