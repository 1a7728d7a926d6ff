' A form that asks for a wax amount as a mass or mole percentage of the liquid and runs a WAXAT
' calculation at the current pressure. The constructor calls FormLoad_Routine, which fills the
' basis combo box and the default arrays, then calls WaxInfoDisplay. WaxInfoDisplay sends "show
' waxat;" and reads the reply to preselect the basis and the percentage. Changing the basis blanks
' the percentage box and rewrites the suggested-defaults label. Calculate checks conditions,
' phases, pressure and percentage, builds one command string, then passes it to MFCmdIn and
' DispOut.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmWaxATemp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The CPM values are used when the percentage box is empty; the DSC values only appear in the
    ''' label. FormLoad_Routine stores them by basis index, 0 for mass and 1 for mole.
    ''' </summary>
    Private Const Default_CPM_Mass As Double = 0.045
    Private Const Default_DSC_Mass As Double = 0.3
    Private Const Default_CPM_Mole As Double = 0.015
    Private Const Default_DSC_Mole As Double = 0.1

    Private Sub WaxInfoDisplay()
        Dim inputstr As String
        Dim NumRows As Integer

        Dim WaxPerc As Double
        Dim basis As Integer

        ' Call user specified defaults and if already calculated results
        inputstr = "show waxat;"
        MFCmdIn(inputstr, 0, NumRows)

        Dim valstr As String
        Dim msgstr As String
        Dim keyval As String
        Dim FoundAt As Integer

        msgstr = GetNewMFOutput(True, True)

        keyval = ""
        'First find use of mole % to decide initially which to show.
        FoundAt = SearchAKeyword(msgstr, "MOLEPERCENT", keyval, 1)

        basis = cboPercent.SelectedIndex
        If FoundAt <> 0 Then
            If basis <> 1 Then
                basis = 1
                cboPercent.SelectedIndex = basis
            End If
        Else
            If basis <> 0 Then
                basis = 0
                cboPercent.SelectedIndex = basis
            End If
        End If

        ' This FoundAt is not checked. If keyval yields no value, the CPM default for the basis is
        ' shown, e.g. "0.045" for mass.
        FoundAt = SearchAKeyword(msgstr, "WAXLIQPER", keyval, 1)
        valstr = GetNextValue(keyval)
        If Len(valstr) <> 0 Then
            WaxPerc = Val(valstr)
            txtWATFrac.Text = CStr(WaxPerc)
        Else
            txtWATFrac.Text = msDefaultCPMPercent(basis)
        End If
    End Sub
    Private Sub cboPercent_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPercent.SelectedIndexChanged
        Dim basis As Integer
        Dim displine As String

        basis = cboPercent.SelectedIndex
        'Make sure default is shown after change in basis.
        If basis <> mOldBasis Then
            txtWATFrac.Text = vbNullString
            mOldBasis = basis
        End If
        displine = "Suggested defaults are " & msDefaultCPMPercent(basis) & msWaxAmountBasis(basis) & _
            "for CPM and " & msDefaultDSCPercent(basis) & msWaxAmountBasis(basis) & "for DSC."
        lblComment.Text = displine & vbCrLf & "If no value given, CPM default is used."

    End Sub
    Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
        Dim inputstr As String
        Dim temp As String
        Dim NumRows As Integer
        Dim textstr As String
        Dim pressure As Double
        Dim percentage As Double
        Dim basis As Integer
        Dim CondOK As Boolean
        Dim PhaseChk As Boolean
        Dim i As Integer
        Dim LiquidPresent As Boolean
        Dim errmsg As String

        ' CheckCond sets CondOK by reference; when it is false the method returns without a
        ' message.
        Call frmMFWin.CheckCond(CondOK)
        If Not CondOK Then
            Exit Sub
        End If

        'Get property data needed
        Call MFGetPDsEx()

        If gNPD < 2 Then
            MsgBox("At least 2 phases must be available for this calculation", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If
        PhaseChk = False
        LiquidPresent = False
        ' The gPD arrays are read from 1 to gNPD after MFGetPDsEx has run.
        For i = 1 To gNPD
            ' A liquid phase counts only if its key component is not asphaltene, "WATER" or
            ' 007732-18-5.
            If gPDPhaseType(i) = "LIQUID" And gPDKeyComp(i) <> "ASPHALTENE" And gPDKeyComp(i) <> "WATER" And gPDKeyComp(i) <> "007732-18-5" Then
                LiquidPresent = True
            ElseIf gPDPhaseType(i) = "SOLIDSOLUTION" Then
                PhaseChk = True
            End If
        Next i
        ' When both phases are missing, the message names only the wax phase.
        If PhaseChk = False Or LiquidPresent = False Then
            If PhaseChk = False Then
                errmsg = "No wax"
            Else
                errmsg = "No liquid"
            End If
            errmsg = errmsg & " phase is specified, calculation cannot proceed."
            MsgBox(errmsg, MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If

        ' Pressure comes from gCondValue(1) and must be non-empty and numeric. Str puts a leading
        ' space before positive numbers, so 10 gives " 10".
        textstr = gCondValue(1)
        If Len(textstr) <> 0 Then
            If IsNumeric(textstr) Then
                pressure = MF_CDbl(textstr)
                temp = Str(pressure)
            Else
                errmsg = "Pressure must be a numeric value."
                MsgBox(errmsg, MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            End If
        Else
            errmsg = "Pressure must be a specified."
            MsgBox(errmsg, MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If

        inputstr = "WAXAT PRESSURE " & temp

        basis = cboPercent.SelectedIndex
        If basis = 1 Then
            temp = " MOLEPERCENT "
        Else
            temp = " MASSPERCENT "
        End If
        ' Example: pressure 10, mass basis and 0.045 build "WAXAT PRESSURE  10 MASSPERCENT
        ' WAXLIQPER  .045;".
        inputstr = inputstr & temp & "WAXLIQPER "


        textstr = Trim(txtWATFrac.Text)
        If Len(textstr) <> 0 Then
            If IsNumeric(textstr) Then
                percentage = MF_CDbl(textstr)
                ' Only the upper bound of 100 is enforced here.
                If percentage >= 100 Then
                    errmsg = "Percentage of wax phase to the liquid must be less than 100.0."
                    MsgBox(errmsg, MsgBoxStyle.Exclamation, "Multiflash")
                    Exit Sub
                End If
            Else
                ' Selects the bad text so the user can retype it.
                txtWATFrac.Focus()
                txtWATFrac.SelectionStart = 0
                txtWATFrac.SelectionLength = Len(txtWATFrac.Text)
                errmsg = "Wax percentage must be a numeric value."
                MsgBox(errmsg, MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
            End If
        Else    'Use CPM value
            percentage = mdDefaultCPMPercent(basis)
            txtWATFrac.Text = msDefaultCPMPercent(basis)
        End If

        temp = Str(percentage)
        inputstr = inputstr & temp & ";"

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        'Call the MFCmdIn routine to fill glMasterString
        Call MFCmdIn(inputstr, 0, NumRows)

        errmsg = "Wax Appearance Temperature for " & txtWATFrac.Text & msWaxAmountBasis(basis) & "wax:"
        Call DispOut(errmsg, 1, "Missing")

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Call HideForm(Me)
    End Sub

    Private Sub frmWaxATemp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Unless ClearOptionSelected is set, closing is turned into cmdClose_Click and the close
        ' is cancelled, so the form object is kept.
        If ClearOptionSelected = False Then
            cmdClose_Click(cmdClose, New System.EventArgs())
            e.Cancel = True
        End If
    End Sub
    Private Sub FormLoad_Routine()
        Dim formHeight As Single
        Dim formWidth As Single
        Dim formTop As Single
        Dim FormLeft As Single

        'Setup form geometry from preferences file data.
        formHeight = Me.Height
        formWidth = Me.Width
        ' PosForm returns the geometry through its by-reference arguments.
        Call PosForm(formHeight, formWidth, formTop, FormLeft)
        Me.Width = CInt(formWidth)
        Me.Height = CInt(formHeight)
        Me.Top = CInt(formTop)
        Me.Left = CInt(FormLeft)

        cboPercent.Items.Add("Mass percent")
        cboPercent.Items.Add("Mole percent")
        msWaxAmountBasis(0) = " mass % "
        msWaxAmountBasis(1) = " mole % "

        mdDefaultCPMPercent(0) = Default_CPM_Mass
        mdDefaultCPMPercent(1) = Default_CPM_Mole
        msDefaultCPMPercent(0) = CStr(mdDefaultCPMPercent(0))
        msDefaultCPMPercent(1) = CStr(mdDefaultCPMPercent(1))
        msDefaultDSCPercent(0) = CStr(Default_DSC_Mass)
        msDefaultDSCPercent(1) = CStr(Default_DSC_Mole)

        ' The combo box starts with no selection. WaxInfoDisplay's first selection of index 0
        ' matches mOldBasis, so the box is not blanked, but the label is still written.
        mOldBasis = 0

        Call WaxInfoDisplay()
    End Sub

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Must follow InitializeComponent, because FormLoad_Routine uses the form's controls.
        Call FormLoad_Routine()

    End Sub
    ''' <summary>
    ''' These two-element arrays are indexed by cboPercent.SelectedIndex, with 0 for mass and 1 for
    ''' mole. mOldBasis holds the last basis seen, so only a real change blanks the box.
    ''' </summary>
    Private mOldBasis As Integer
    Private mdDefaultCPMPercent(1) As Double
    Private msDefaultCPMPercent(1) As String
    Private msDefaultDSCPercent(1) As String
    Private msWaxAmountBasis(1) As String
End Class
