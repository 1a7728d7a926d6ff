' Lets the user choose which non-ion components get a solid freeze-out model, and sends the
' matching model and phase commands through MFCmdIn. The constructor runs FormLoad_Routine, which
' places the form and empties the short-name registry. On Load, FormActivate_Routine lays out the
' controls, fills the fugacity list and ticks each grid row whose solid phase already appears in
' gPDName, saving those ticks in mFreezeComp. cmdAddSets_Click (also run by double-clicking the
' list) then walks the grid, defining a model for ticked rows and erasing it for unticked ones,
' with CheckSolidModelName giving each model a short name.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Friend Class frmFreezeOut
	Inherits System.Windows.Forms.Form

	Const MaxModels As Integer = 20
	''' <summary>
	''' Registry of long solid-model names and the short names sent for them, filled from index 1 up
	''' to mNModels; once MaxModels entries exist, later names are not recorded.
	''' </summary>
	Dim mUsedSolidModelLong(MaxModels) As String
	Dim mUsedSolidModelShort(MaxModels) As String
	Dim mNModels As Integer

	''' <summary>
	''' Tick state per grid row from the last FormActivate_Routine, indexed from 1: -1 when ticked,
	''' 0 when not, so CStr gives text that CBool reads back. mNFComp must stay at or below 200.
	''' </summary>
	Dim mFreezeComp(200) As Integer
	Dim mNFComp As Integer

    Public Sub cmdAddSets_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddSets.Click
        Dim CmdString As String
        Dim ModelDesc As String
        Dim ModelDescs As String
        Dim FCmpNames As String
        Dim SolidModelDesc As String

        Dim FugacityModel As String
        Dim CmpDesc As String
        Dim i As Integer
        Dim SolidModelShort As String

        Dim FCmp As Integer
        Dim CmdError As Integer, ErrCollection As Integer, ErrCount As Integer
        Dim strError(1) As String
        Dim nError(1) As String

        Dim strStreamType As String = ""
        ' When a named stream type is active, nothing is sent, and the tick column is put back
        ' from mFreezeComp so the grid matches the defined models again.
        If GetActiveStreamType(strStreamType) AndAlso Len(strStreamType) <> 0 Then
            MsgBox("You cannot modify a predefined stream type.", MsgBoxStyle.Exclamation, "Multiflash")
            For FCmp = 1 To mNFComp
                fpsComponents.ActiveSheet.SetText(FCmp - 1, 0, CStr(mFreezeComp(FCmp)))
            Next FCmp
            Exit Sub
        End If

        If lstFugacityModel.SelectedIndex = -1 Then
            MsgBox("You have not selected a liquid fugacity model.", MsgBoxStyle.Exclamation, "Multiflash")
            GoTo EventExitSub
        End If

        ' Takes the model key from before the first colon, so an entry "PR: description" gives
        ' "PR".
        i = InStr(lstFugacityModel.Text, ":")
        FugacityModel = Mid(lstFugacityModel.Text, 1, i - 1)

        ModelDescs = vbNullString

        FCmpNames = vbNullString
        CmpDesc = ""

        For FCmp = 1 To mNFComp

            If CBool(fpsComponents.ActiveSheet.Cells(FCmp - 1, 0).Text) Then

                Dim strTempName As String
                If GetActiveStreamType(strStreamType) Then
                    'Modify components in Current stream type
                    strTempName = fpsComponents.ActiveSheet.Cells(FCmp - 1, 1).Text
                    FindNameInCurrStreamType(strTempName, CmpDesc)
                Else
                    CmpDesc = fpsComponents.ActiveSheet.Cells(FCmp - 1, 1).Text
                End If

                SolidModelDesc = "SOLID" & CmpDesc
                SolidModelShort = vbNullString

                ' Water's solid phase is named ICE instead of SOLID plus the name.
                If UCase(SolidModelDesc) = "SOLIDWATER" Or UCase(SolidModelDesc) = "SOLIDH2O" Then
                    SolidModelDesc = "ICE"
                End If

                CheckSolidModelName(SolidModelDesc, SolidModelShort)

                ' For CmpDesc METHANE and key PR this sends: model "SOLIDMETHANE" freezeout
                ' "METHANE" PR; with the short name in the first quotes.
                CmdString = "model """ & SolidModelShort & """ freezeout """ & CmpDesc & """ " & FugacityModel & ";"
                MFCmdIn(CmdString, CmdError, ErrCollection)

                If CmdError Then
                    MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, "Multiflash")
                    GoTo EventExitSub
                End If

                ' The condensed phase reuses the model's short name, so the phase and the model
                ' share one name.
                CmdString = "pd """ & SolidModelShort & """ condensed """ & SolidModelShort & """;"
                MFCmdIn(CmdString, CmdError, ErrCollection)
                If CmdError > 0 Then
                    MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, "Multiflash")
                    GoTo EventExitSub
                End If

                ModelDescs = ModelDescs & CmpDesc & vbCrLf

                ' Recording the pair lets a later run reuse this short name for the same long
                ' name.
                If mNModels < MaxModels Then
                    mNModels = mNModels + 1
                    mUsedSolidModelShort(mNModels) = SolidModelShort
                    mUsedSolidModelLong(mNModels) = SolidModelDesc
                End If

                AddPhaseToCurrStreamType(SolidModelDesc)

            Else 'Remove the freeze out model

                ' Removal uses the grid name directly, without the stream-type lookup used when
                ' adding.
                CmpDesc = fpsComponents.ActiveSheet.GetText(FCmp - 1, 1)
                SolidModelDesc = "SOLID" & CmpDesc

                If UCase(SolidModelDesc) = "SOLIDWATER" Or UCase(SolidModelDesc) = "SOLIDH2O" Then
                    SolidModelDesc = "ICE"
                Else
                    ' ICE is sent unquoted; every other name is quoted.
                    SolidModelDesc = """" & SolidModelDesc & """"
                End If

                CmdString = "model " & SolidModelDesc & " erase;"
                MFCmdIn(CmdString, CmdError, ErrCollection)

                If CmdError > 0 Then
                    GetMFError(1, ErrCount, nError, strError)
                    If ErrCount > 0 Then
                        ' Error 273 is passed over with no message; the loop goes on to the next
                        ' row, but no pd erase is sent for this row.
                        If CInt(nError(1)) = 273 Then
                            'do not give message
                        Else
                            MsgBox(strError(1), MsgBoxStyle.Exclamation, "Multiflash")
                            GoTo EventExitSub
                        End If
                    End If
                Else
                    ' The phase is erased only after the model erase succeeded, and only then is
                    ' the component listed as removed.
                    CmdString = "pd " & SolidModelDesc & " erase;"
                    MFCmdIn(CmdString, CmdError, ErrCollection)
                    If CmdError > 0 Then
                        MsgBox(Trim(GetNewMFOutput(False, True)), MsgBoxStyle.Exclamation, "Multiflash")
                    Else
                        FCmpNames = FCmpNames & CmpDesc & vbCrLf
                    End If
                End If
            End If
        Next FCmp

        ' One message reports both groups, with a blank line between them when both are present.
        If Len(ModelDescs) <> 0 Or Len(FCmpNames) <> 0 Then
            If Len(ModelDescs) <> 0 Then
                ModelDesc = "Freeze-out model defined for:" & vbCrLf & ModelDescs
                If Len(FCmpNames) <> 0 Then ModelDesc = ModelDesc & vbCrLf
            Else
                ModelDesc = vbNullString
            End If

            If Len(FCmpNames) <> 0 Then ModelDesc = ModelDesc & "Freeze-out model removed for:" & vbCrLf & FCmpNames

            MsgBox(ModelDesc, MsgBoxStyle.Information, "Multiflash")
        End If
EventExitSub:
    End Sub

	''' <summary>
	''' Returns the first 40 trimmed characters of the name, or the short name already recorded for
	''' it. Only names of 40 or more characters are then made unique against the registry.
	''' </summary>
	Sub CheckSolidModelName(ByVal SolidModelID As String, ByRef mShortDesc As String)
		Dim i, k As Integer
		Dim j As Object

        SolidModelID = Trim(SolidModelID)
        mShortDesc = Trim(Microsoft.VisualBasic.Left(SolidModelID, 40))

        For i = 1 To mNModels

            If mUsedSolidModelLong(i) = SolidModelID Then
                mShortDesc = mUsedSolidModelShort(i)
                Exit Sub
            End If

        Next i

        For i = 1 To mNModels
            ' On a clash, characters 39 and 40 of the clashing short name give the suffix.
            ' Non-numeric text yields the first 38 characters plus "1"; a later clash with that
            ' reads "1" and yields "2"; "9" yields "10", which is 40 characters again.
            If mUsedSolidModelShort(i) = mShortDesc And Len(SolidModelID) >= 40 Then
                j = Mid(mUsedSolidModelShort(i), 39, 2)
                If IsNumeric(j) Then
                    j = j + 1
                    k = Len(j)
                Else
                    j = "1"
                    k = 1
                End If

                mShortDesc = Microsoft.VisualBasic.Left(mShortDesc, 38) & j
                ' Setting i to 0 makes the Next restart the loop at 1, so the new name is checked
                ' against every entry again.
                i = 0
            End If
        Next i

    End Sub

	Public Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Dim frmMF As System.Windows.Forms.Form = Me
        MFWin.HideForm(frmMF)
	End Sub

	Public Sub frmFreezeOut_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FormActivate_Routine()
    End Sub

    Private Sub frmFreezeOut_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        cmdClose_Click(cmdClose, New System.EventArgs())

        ' Unless ClearOptionSelected is set, closing only hides the form, so this instance and its
        ' registry live on.
        If ClearOptionSelected = False Then
            e.Cancel = True
        End If

    End Sub

	Public Sub lstFugacityModel_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstFugacityModel.DoubleClick
		cmdAddSets_Click(cmdAddSets, New System.EventArgs( ))
	End Sub

    Private Sub FormActivate_Routine()
        Dim i As Integer

        ' With one fugacity model, the list is hidden and that model is selected below, so the add
        ' step never finds it empty.
        If gNLiqFugModel = 1 Then
            lblFugacityModel.Visible = False
            lstFugacityModel.Visible = False
            cmdAddSets.Top = fpsComponents.Top + fpsComponents.Height + 3
        Else
            lblFugacityModel.Visible = True
            lstFugacityModel.Visible = True
            lblFugacityModel.Top = fpsComponents.Top + fpsComponents.Height + 7
            lstFugacityModel.Top = lblFugacityModel.Top + lblFugacityModel.Height + 3
            ' The list height allows 21 units per model, and the buttons and form height follow
            ' from it.
            lstFugacityModel.Height = gNLiqFugModel * 21
            cmdAddSets.Top = lstFugacityModel.Top + lstFugacityModel.Height + 3

        End If
        cmdClose.Top = cmdAddSets.Top
        Me.Height = cmdClose.Top + cmdClose.Height + 28

        Dim j As Integer
        Dim strCompName As String
        Dim SolidModelDesc As String

        lstFugacityModel.Items.Clear()
        For i = 1 To gNLiqFugModel
            lstFugacityModel.Items.Add(GetModelDescription(gLiqFugacityModel(i)))
        Next i
        If gNLiqFugModel = 1 Then lstFugacityModel.SelectedIndex = 0

        ' Rows are first sized for every component, then non-ion names are packed into the leading
        ' rows and the grid is cut to mNFComp.
        fpsComponents.ActiveSheet.RowCount = ncurrcomp
        mNFComp = 0
        For i = 1 To ncurrcomp
            fpsComponents.ActiveSheet.SetText(i - 1, 0, CStr(False))
            If CompType(i) <> "Ion" Then
                mNFComp = mNFComp + 1
                fpsComponents.ActiveSheet.SetText(mNFComp - 1, 1, CompName(i))
            End If
        Next i

        ' With no non-ion components, tick detection and column stretching are skipped.
        If mNFComp = 0 Then GoTo EventExitSub
        fpsComponents.ActiveSheet.RowCount = mNFComp

        If gNPD > 0 Then

            For i = 1 To mNFComp
                mFreezeComp(i) = 0
                strCompName = fpsComponents.ActiveSheet.GetText(i - 1, 1)
                For j = 1 To gNPD
                    SolidModelDesc = UCase("SOLID" & strCompName)
                    If SolidModelDesc = "SOLIDWATER" Or SolidModelDesc = "SOLIDH2O" Then
                        SolidModelDesc = "ICE"
                    End If

                    ' A match means a solid phase for this component is already defined, so its
                    ' row starts ticked.
                    If SolidModelDesc = gPDName(j) Then

                        fpsComponents.ActiveSheet.SetText(i - 1, 0, CStr(True))
                        mFreezeComp(i) = -1
                        Exit For
                    End If
                Next j
            Next i
        End If


        'Stretch components list, etc.
        ExtendRightColumn(fpsComponents)

EventExitSub:
    End Sub

    Private Sub FormLoad_Routine()
        Dim FormHeight As Single
        Dim FormWidth As Single
        Dim FormLeft As Single
        Dim FormTop As Single

        FormHeight = Me.Height
        FormWidth = Me.Width
        ' The current size goes into PosForm, and the four values held afterwards are applied.
        PosForm(FormHeight, FormWidth, FormTop, FormLeft)

        Me.Width = CInt(FormWidth)
        Me.Height = CInt(FormHeight)
        Me.Top = CInt(FormTop)
        Me.Left = CInt(FormLeft)

        ' The registry is reset only here, once per instance, since this runs from the
        ' constructor.
        mNModels = 0

    End Sub

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call

        FormLoad_Routine()

    End Sub
#End Region
End Class
