' The form shows the salt amounts from a salinity calculation in a grid, with the water amount in
' a label. On load, FormActivate_Routine clears and locks the grid, then picks headers, row names
' and the OutputLine search labels from global_usrSaltmodel and UnitAmount. It then calls
' ReadValues, which scans the report text from GetNewMFOutput for each label and reads the number
' that follows it. After the values are placed, the grid is resized and the form height is set by
' how many salt rows are shown. A close request hides the form through cmdClose_Click and is
' cancelled unless ClearOptionSelected is true.
Option Strict Off
Option Explicit On
Friend Class frmSalinityOutput
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Upper bound shared by OutputLine and erptLines: slots 1 to 13 hold labels or parsed values.
    ''' </summary>
    Const MAXOUT As Integer = 13 'Maximum lines on output

    Dim fpsRowHeight As Integer 'grid row height
	Const MAXRWS As Integer = 7 'Maximum number of rows
	Const MAXRWC As Integer = 2 'Maximum number of columns

	''' <summary>
	''' Search labels, filled by FormActivate_Routine before ReadValues runs. If UnitAmount matches
	''' neither unit list, slots 1 to 6 keep whatever they held before, because the array belongs to
	''' the form.
	''' </summary>
	Dim OutputLine(13) As String
	''' <summary>
	''' Set in FormActivate_Routine when the grid shows only the NaCl row; it then keeps the form at
	''' its short height.
	''' </summary>
	Dim OnlyNaCl As Boolean

    ''' <summary>
    ''' Parses one number per OutputLine label out of the report text and writes the results into
    ''' the grid and lblAmountWater. The column and row each value goes to depends on
    ''' global_usrSaltmodel.
    ''' </summary>
    Public Sub ReadValues()


        Dim value As Double
        Dim sTemp As String
        Dim i, start, length, linenum As Integer
        Dim msg As String
        Dim erptLines() As String
        Dim outline As Integer
        ReDim erptLines(MAXOUT)

        ' Model 1 uses only labels 1 to 3; every other model scans all 13.
        Select Case global_usrSaltmodel
            Case 1
                outline = 3
            Case Else
                outline = MAXOUT
        End Select

        ' Slot 0 holds the whole report. Slots 1 to outline are filled with the parsed values
        ' below.
        erptLines(0) = GetNewMFOutput(True, True)

        length = 1
        For linenum = 1 To outline
            ' The label is upper-cased before the search, so a match needs the report to carry the
            ' label in upper case.
            msg = UCase(OutputLine(linenum))
            start = InStr(erptLines(0), msg)
            If start > 0 Then
                ' length first holds the position of the line break after the label, then the
                ' count of characters between the label's end and that break. Example: a label of
                ' 5 characters at position 10 with CRLF at 25 gives 25 - 10 - 5 = 10 characters,
                ' taken from position 15.
                length = InStr(start, erptLines(0), vbCrLf)
                i = Len(msg)
                length = length - start - i

                msg = Mid(erptLines(0), start + i, length)
                ' Cuts off the unit text after the number, so " 0.5 kg" becomes " 0.5 ".
                start = InStr(msg, UnitAmount)
                If start > 0 Then
                    msg = Mid(msg, 1, start - 1)
                End If
                ' Val reads the leading number and skips leading blanks; text that does not start
                ' with a number gives 0.
                value = Val(msg)
                sTemp = CStr(value)
                erptLines(linenum) = Trim(sTemp) 'Value 
            Else
                ' A label missing from the report leaves that grid cell empty.
                erptLines(linenum) = vbNullString
            End If
        Next linenum


        ' Model 1: slot 2 holds the water amount, and slots 1 and 3 go to row 1. Model 2 fills
        ' only the NaCl row from slots 1 and 8. Any other model value writes nothing.
        Select Case global_usrSaltmodel
            Case 1
                lblAmountWater.Text = erptLines(2)
                Me.fpSSaltOutput.ActiveSheet.SetText(1, 1, erptLines(1))
                Me.fpSSaltOutput.ActiveSheet.SetText(1, 2, erptLines(3))

            Case 2
                Me.fpSSaltOutput.ActiveSheet.SetText(1, 1, erptLines(1))
                Me.fpSSaltOutput.ActiveSheet.SetText(1, 2, erptLines(8))
                lblAmountWater.Text = erptLines(7)

            Case 3
                For linenum = 1 To 6
                    Me.fpSSaltOutput.ActiveSheet.SetText(linenum, 1, erptLines(linenum))
                Next linenum

                ' Amount slots map to rows by linenum - 7, so slot 8 goes to row 1 (NaCl) and slot
                ' 13 goes to row 6 (CaBr2).
                For linenum = 8 To MAXOUT
                    Me.fpSSaltOutput.ActiveSheet.SetText(linenum - 7, 2, erptLines(linenum))
                Next linenum

                lblAmountWater.Text = erptLines(7)
        End Select

    End Sub

    Public Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdClose.Click
        HideForm(Me)
    End Sub

    Public Sub frmSalinityOutput_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call FormActivate_Routine()
    End Sub

    ''' <summary>
    ''' Setting e.Cancel keeps the form object alive after it is hidden, unless ClearOptionSelected
    ''' is true.
    ''' </summary>
    Private Sub frmSalinityOutput_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call cmdClose_Click(CmdClose, New System.EventArgs())
        If Not ClearOptionSelected Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The grid is focused before the popup menu is shown, so the menu acts on this grid.
    ''' </summary>
    Private Sub fpSSaltOutPut_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles fpSSaltOutput.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            fpSSaltOutput.Focus()
            ShowPopupMenu((eventSender), eventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Sets the control height to the sum of its row heights and stretches the last column to fill
    ''' the control width. Example: a width of 400, a border of 2, and other columns of 120 and 100
    ''' give the last column 400 - 222 = 178. A border style other than the two listed adds no
    ''' border width.
    ''' </summary>
    Public Sub ExtendColumnHeight(ByRef aSheetObject)
        Dim aRow As Integer
        Dim aHeight As Integer
        Dim vScroll As Integer

        Dim aWidth As Integer
        Dim aColumn As Integer
        Dim BorderWidth3D As Integer
        Dim BorderWidth As Integer

        ' Get border widths
        BorderWidth3D = SystemInformation.Border3DSize.Width
        BorderWidth = SystemInformation.BorderSize.Width

        ' Get vertical scrollbar width
        vScroll = SystemInformation.VerticalScrollBarWidth

        ' Size the rows to keep with the form.
        Select Case aSheetObject.BorderStyle
            Case BorderStyle.Fixed3D
                aWidth = BorderWidth3D
            Case BorderStyle.FixedSingle
                aWidth = BorderWidth
        End Select

        ' aHeight starts at 0, so the control height ends as exactly the total row height.
        For aRow = 0 To aSheetObject.ActiveSheet.RowCount - 1
            aHeight = aHeight + aSheetObject.ActiveSheet.Rows(aRow).Height
        Next aRow

        ' Add rounding error to column width
        For aColumn = 0 To aSheetObject.ActiveSheet.ColumnCount - 2
            aWidth = aWidth + aSheetObject.ActiveSheet.GetColumnWidth(aColumn)
        Next aColumn

        ' Account for the borders
        aWidth = aSheetObject.Width - aWidth

        ' Take the last column and stretch it.  Remainders and all.
        aSheetObject.ActiveSheet.SetColumnWidth(aSheetObject.ActiveSheet.ColumnCount - 1, aWidth)

        ' This little action adjusts the height of the grid so
        ' that the columnheaders always match up, even at 800x600
        aSheetObject.Height = aHeight

    End Sub

    ''' <summary>
    ''' Builds the grid layout and the search labels for the current salt model and unit, fills in
    ''' the values, then sizes the grid and the form.
    ''' </summary>
    Private Sub FormActivate_Routine()

        Dim row As Integer
        Dim temp As String
        Dim maximum_row As Integer

        Dim cellRange As FarPoint.Win.Spread.Cell

        OnlyNaCl = False

        ' Clears every row of the current count before RowCount is changed below.
        For row = 1 To fpSSaltOutput.ActiveSheet.RowCount
            Me.fpSSaltOutput.ActiveSheet.SetText(row - 1, 0, Nothing)
            Me.fpSSaltOutput.ActiveSheet.SetText(row - 1, 1, Nothing)
            Me.fpSSaltOutput.ActiveSheet.SetText(row - 1, 2, Nothing)
        Next row

        ' The range covers only the rows that exist now; it is set again after RowCount may have
        ' grown.
        cellRange = fpSSaltOutput.ActiveSheet.Cells(0, 0, fpSSaltOutput.ActiveSheet.RowCount - 1, 2)
        cellRange.Locked = True

        Select Case global_usrSaltmodel
            Case 1
                ' Row 0 holds the header text and row 1 holds the single component.
                fpSSaltOutput.ActiveSheet.RowCount = 2

                temp = "Component"
                fpSSaltOutput.ActiveSheet.SetText(0, 0, temp)
                fpSSaltOutput.ActiveSheet.SetText(1, 0, "Salt Component")

                ' These unit comparisons are exact and case-sensitive; any other unit leaves the
                ' headers of columns 1 and 2 unset.
                If UnitAmount = "mol" Or UnitAmount = "mole" Or UnitAmount = "kmol" Or UnitAmount = "lbmol" Then
                    temp = " Moles added per mole of water"
                    fpSSaltOutput.ActiveSheet.SetText(0, 1, temp)
                    temp = "Amount added ( " & UnitAmount & " )"
                    fpSSaltOutput.ActiveSheet.SetText(0, 2, temp)
                    OutputLine(1) = "Moles of salt component added per mole of water ="
                ElseIf UnitAmount = "kg" Or UnitAmount = "lb" Or UnitAmount = "g" Then
                    temp = " Mass added per unit mass of water"
                    fpSSaltOutput.ActiveSheet.SetText(0, 1, temp)
                    temp = "Amount added ( " & UnitAmount & " )"
                    fpSSaltOutput.ActiveSheet.SetText(0, 2, temp)
                    OutputLine(1) = "Mass of salt component added per unit mass of water ="
                End If

                OutputLine(2) = "Amount of water present ="
                OutputLine(3) = "Amount of salt component added ="
                ' maximum_row is only used to choose the form height at the end.
                maximum_row = 1
            Case Else
                temp = "Salts"
                fpSSaltOutput.ActiveSheet.SetText(0, 0, temp)

                If UnitAmount = "mol" Or UnitAmount = "mole" Or UnitAmount = "kmol" Or UnitAmount = "lbmol" Then
                    temp = " Moles added per mole of water"
                    fpSSaltOutput.ActiveSheet.SetText(0, 1, temp)
                    temp = "Amount added ( " & UnitAmount & " )"
                    fpSSaltOutput.ActiveSheet.SetText(0, 2, temp)
                    OutputLine(1) = "Moles of NaCl added per mole of water  ="
                    OutputLine(2) = "Moles of KCl added per mole of water   ="
                    OutputLine(3) = "Moles of CaCl2 added per mole of water ="
                    OutputLine(4) = "Moles of NaBr added per mole of water  ="
                    OutputLine(5) = "Moles of KBr added per mole of water   ="
                    OutputLine(6) = "Moles of CaBr2 added per mole of water ="
                ElseIf UnitAmount = "kg" Or UnitAmount = "lb" Or UnitAmount = "g" Then
                    temp = "Mass added per unit mass of water"
                    fpSSaltOutput.ActiveSheet.SetText(0, 1, temp)
                    temp = "Amount added ( " & UnitAmount & " )"
                    fpSSaltOutput.ActiveSheet.SetText(0, 2, temp)
                    OutputLine(1) = "Mass of NaCl added per unit mass of water  ="
                    OutputLine(2) = "Mass of KCl added per unit mass of water   ="
                    OutputLine(3) = "Mass of CaCl2 added per unit mass of water ="
                    OutputLine(4) = "Mass of NaBr added per unit mass of water  ="
                    OutputLine(5) = "Mass of KBr added per unit mass of water   ="
                    OutputLine(6) = "Mass of CaBr2 added per unit mass of water ="
                End If

                'If user selects NaCl from pressure, temp or composition inputs
                If frmInhibitorCalc.optIonsOutput(1).Checked And frmInhibitorCalc.tbsSalinityCalc.SelectedIndex = 0 Then
                    OnlyNaCl = True
                    fpSSaltOutput.ActiveSheet.RowCount = 2
                    fpSSaltOutput.ActiveSheet.SetText(1, 0, "NaCl")
                ElseIf frmInhibitorCalc.optIonsOutput(2).Checked And frmInhibitorCalc.tbsSalinityCalc.SelectedIndex = 2 Then
                    OnlyNaCl = True
                    fpSSaltOutput.ActiveSheet.RowCount = 2
                    fpSSaltOutput.ActiveSheet.SetText(1, 0, "NaCl")
                ElseIf frmInhibitorCalc.tbsSalinityCalc.SelectedIndex = 1 Then
                    OnlyNaCl = True
                    fpSSaltOutput.ActiveSheet.RowCount = 2
                    fpSSaltOutput.ActiveSheet.SetText(1, 0, "NaCl")
                Else
                    ' The header row plus six salts, in the same order as labels 1 to 6 and 8 to
                    ' 13.
                    fpSSaltOutput.ActiveSheet.RowCount = 7
                    fpSSaltOutput.ActiveSheet.SetText(1, 0, "NaCl")
                    fpSSaltOutput.ActiveSheet.SetText(2, 0, "KCl")
                    fpSSaltOutput.ActiveSheet.SetText(3, 0, "CaCl2")
                    fpSSaltOutput.ActiveSheet.SetText(4, 0, "NaBr")
                    fpSSaltOutput.ActiveSheet.SetText(5, 0, "KBr")
                    fpSSaltOutput.ActiveSheet.SetText(6, 0, "CaBr2")
                    OnlyNaCl = False
                End If

                maximum_row = 2
                ' These labels apply to every non-1 model, even when only the NaCl row is shown.
                OutputLine(7) = "Amount of water present ="
                OutputLine(8) = "Amount of NaCl added  ="
                OutputLine(9) = "Amount of KCl added   ="
                OutputLine(10) = "Amount of CaCl2 added ="
                OutputLine(11) = "Amount of NaBr added  ="
                OutputLine(12) = "Amount of KBr added   ="
                OutputLine(MAXOUT) = "Amount of CaBr2 added ="
        End Select

        lblWaterAmountUnit.Text = UnitAmount 'Amount units
        ' Must run after OutputLine is filled, because ReadValues searches for those labels.
        ReadValues()

        ' Sizing happens after the values are in place; the close button then sits 16 units below
        ' the grid.
        ExtendColumnHeight(fpSSaltOutput)
        CmdClose.Top = fpSSaltOutput.Top + fpSSaltOutput.Height + 16

        ' The tall form is used only for the full six-salt grid. The lock is applied again because
        ' rows added since the first lock were outside its range.
        If (maximum_row = 2) And Not OnlyNaCl Then
            Me.Height = 260
            cellRange = fpSSaltOutput.ActiveSheet.Cells(0, 0, fpSSaltOutput.ActiveSheet.RowCount - 1, 2)
            cellRange.Locked = True

        Else
            Me.Height = 173
        End If


    End Sub
    ''' <summary>
    ''' Positions the form and records the row height before the Load handler runs.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        FormLoad_Routine()

    End Sub
    Private Sub FormLoad_Routine()

        Dim X As Single
        Dim Y As Single
        Dim w As Single
        Dim H As Single
        'Get the position of the form
        H = Me.Height
        w = Me.Width

        ' The four values left in H, w, Y and X after PosForm are applied to the form.
        PosForm(H, w, Y, X)
        Me.Width = CInt(w)
        Me.Height = CInt(H)
        Me.Top = CInt(Y)
        Me.Left = CInt(X)

        ' Set default row height
        fpsRowHeight = fpSSaltOutput.ActiveSheet.GetRowHeight(0)

        ' Pressing Enter in the grid moves to the next row.
        MapEnterKey(fpSSaltOutput, FarPoint.Win.Spread.SpreadActions.MoveToNextRow)

    End Sub
End Class
