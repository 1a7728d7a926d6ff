' Provides a two-grid editor for petroleum fraction components: rows are filled from the CompName
' and CompType lists plus values parsed from a show command, and edited rows go back as command
' strings through MFCmdIn. The standard and extended FarPoint Spread sheets describe one component
' per row and must keep equal row counts. The last two columns of the standard sheet hold the
' component index and an edit-status flag. A user edit turns a cell red, sets its Tag to "1" and
' sets the row status to "1". cmdCalc_Click erases queued deletions, then UpdatePFComponentsinMF
' sends each flagged row as a petrofracs insert or amend built from marked cells, reloads both
' grids and re-maps indexes by name.
Option Strict Off
Option Explicit On

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Public Class frmPFInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Highest index of ms_PseudoComponent, so the array holds seven type names. The same value is
    ''' the minimum carbon number in ValidatePFValues, and plus 4 it is the column-to-property
    ''' offset of 10 for the extended sheet.
    ''' </summary>
    Private Const mi_TOT_PSEUDOCOMP As Integer = 6

    ''' <summary>
    ''' Row count that DeleteRows and ClearAmbiguousEntries pad both sheets back up to.
    ''' </summary>
    Private Const mi_DEFAULTROWS = 25
    ''' <summary>
    ''' Upper limit on rows enforced by AddRow.
    ''' </summary>
    Private Const mi_MAXROWS = 100
    ''' <summary>
    ''' Number of property keywords in ms_PropName, used 1-based; slot 0 of every property array
    ''' stays unused.
    ''' </summary>
    Private Const NPROPS As Integer = 34

    ''' <summary>
    ''' Names queued here by DeleteRows are erased only when cmdCalc_Click runs DeletePFComps, which
    ''' then empties the list.
    ''' </summary>
    Private mObj_CompToDel As New List(Of String)           'Hold the component names, which are to be deleted from the MF container components list
    Private CBoxCompType As New CellType.ComboBoxCellType   'Combo box cell with pseudocomponent types
    Private ms_PseudoComponent(mi_TOT_PSEUDOCOMP) As String  'Array holding the names of petroleum fraction component types
    ''' <summary>
    ''' Set by the EditModeOn handler and cleared by EditModeOff, so it holds a value only during
    ''' one edit.
    ''' </summary>
    Private ms_ValueBeforeEditing As String                    'Used to check whether the contents of the cell has been modified

    ''' <summary>
    ''' Set by every DisplayWarning call and reset at the end of cmdCalc_Click. While it is set,
    ''' later warnings omit the banner and the result message reports a problem.
    ''' </summary>
    Private mb_SavingFailed As Boolean
    ''' <summary>
    ''' Property keywords indexed 1 to NPROPS, filled by SetCompProperties. Standard column c maps
    ''' to index c and extended column c to index c + 10.
    ''' </summary>
    Private ms_PropName(34) As String
    ''' <summary>
    ''' Set when cmdCalc_Click has actually sent a deletion or a changed row, so the result message
    ''' is shown only then.
    ''' </summary>
    Private mb_UpdationReqd As Boolean
    ''' <summary>
    ''' Both are set in InitialiseFormGUI to the last two standard columns: the component index as
    ''' text, and the edit status, where "1" means the row must be sent.
    ''' </summary>
    Private mi_CompIndexCol As Integer
    Private mi_EditStatusCol As Integer

    ''' <summary>
    ''' Colour doubles as state: UpdateCompProp and GetPropInputCmd compare ForeColor with these
    ''' values, so changing a colour changes which cells count as user-entered.
    ''' </summary>
    Private UserEnteredValueColour As System.Drawing.Color = Drawing.Color.Red
    Private CalculatedValueColour As System.Drawing.Color = Drawing.Color.Black

    ''' <summary>
    ''' Raised by any Change event on either grid and cleared after calculating, clearing or
    ''' loading; FormClosing prompts only while it is true.
    ''' </summary>
    Private hasModifications As Boolean = False

    ''' <summary>
    ''' InitialiseFormGUI runs first because it fixes mi_CompIndexCol and mi_EditStatusCol, which
    ''' later handlers read. The grids are filled afterwards, in the Load handler.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Win Form Designer.
        InitializeComponent()
        InitialiseFormGUI()
        SetCompProperties()
        SetPseudoComponents()
        SetUnitsLabels()
    End Sub

#Region "Events"

    ''' <summary>
    ''' Owner-drawn tab headers, enabled in InitialiseFormGUI. Each tab is filled with the control
    ''' colour and its text is centred. The selected tab's rectangle grows by 2 pixels on every
    ''' side. sender is used late-bound, which Option Strict Off allows.
    ''' </summary>
    Private Sub Tabs_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tbsPFInputProp.DrawItem

        Dim oTab As TabPage = sender.TabPages(e.Index)
        Dim oBack As New SolidBrush(Color.FromKnownColor(KnownColor.Control))
        Dim oText As New SolidBrush(Color.Black)
        Dim oStringFormat As New StringFormat
        Dim rectg As Rectangle = sender.GetTabRect(e.Index)

        oStringFormat.Alignment = StringAlignment.Center
        oStringFormat.LineAlignment = StringAlignment.Center

        If CBool(e.State And Windows.Forms.DrawItemState.Selected) Then
            rectg.Inflate(2, 2)
        End If

        e.Graphics.FillRectangle(oBack, rectg)
        e.Graphics.DrawString(oTab.Text, e.Font, oText, rectg, oStringFormat)

        'Dispose of the brushes
        oBack.Dispose()
        oText.Dispose()
        oStringFormat.Dispose()
    End Sub


    ''' <summary>
    ''' Fills both grids from row 0, one row per listed component whose type is one of the seven
    ''' petroleum fraction types. Standard columns 1 to ColumnCount-3 receive properties 1, 2, and
    ''' so on, and extended columns from 2 onward continue the same counter. UpdateCompProp keeps
    ''' values the user has changed but not yet sent.
    ''' </summary>
    Private Sub LoadPetroleumComps()
        Dim i_rindx As Integer
        Dim iPropsIndex As Integer
        Dim CurRows As Integer
        Dim i As Integer

        Dim CurCellStd As FarPoint.Win.Spread.Cell
        Dim CurCellExt As FarPoint.Win.Spread.Cell

        Dim s_CompProp(NPROPS) As String

        CurRows = 0
        ' ncomp, CompName and CompType are read 1-based; blank names are skipped so they take no
        ' row.
        For i = 1 To ncomp
            If String.IsNullOrEmpty(CompName(i)) Then Continue For
            If CompType(i) = "Normal" Or CompType(i) = "Asphaltene" Or CompType(i) = "Resin" Or _
            CompType(i) = "N-paraffin" Or CompType(i) = "Non-n-paraffin" Or CompType(i) = "Asphaltene(non-normal)" Or CompType(i) = "Resin(non-normal)" Then
                ' Both sheets grow only when the next row does not exist yet; existing rows are
                ' overwritten in place.
                If (Me.fpsStandardProp.ActiveSheet.RowCount < CurRows + 1) Then AddRow(False)

                Me.fpsStandardProp.ActiveSheet.SetValue(CurRows, 0, CompName(i))
                Me.fpsExtendedProp.ActiveSheet.SetValue(CurRows, 0, CompName(i)) 'Set component name to extended properties table

                Me.fpsExtendedProp.ActiveSheet.SetValue(CurRows, 1, CompType(i))

                CurCellStd = Me.fpsStandardProp.ActiveSheet.Cells(CurRows, mi_CompIndexCol)
                ' The index is stored as text and read back by DeleteRows, UpdateIndexes and
                ' UpdatePFComponentsinMF; an empty index marks a row not yet inserted.
                CurCellStd.Text = i      'Assign the component index

                ' Refills s_CompProp with a fresh 35-slot array, so values from the previous
                ' component do not carry over.
                MFGetPFProps(CompName(i), s_CompProp, ms_PropName)

                iPropsIndex = 1
                For i_rindx = 1 To Me.fpsStandardProp.ActiveSheet.ColumnCount - 3
                    CurCellStd = Me.fpsStandardProp.ActiveSheet.Cells(CurRows, i_rindx)
                    UpdateCompProp(CurCellStd, s_CompProp(iPropsIndex))
                    iPropsIndex += 1
                Next

                For i_rindx = 2 To Me.fpsExtendedProp.ActiveSheet.ColumnCount - 1
                    CurCellExt = Me.fpsExtendedProp.ActiveSheet.Cells(CurRows, i_rindx)
                    UpdateCompProp(CurCellExt, s_CompProp(iPropsIndex))
                    iPropsIndex += 1
                Next

                CurRows = CurRows + 1
            End If

        Next ' i

    End Sub

    ''' <summary>
    ''' The close is always cancelled and the form is passed to HideForm, so its grids and any
    ''' queued deletions remain for the next showing. With unsaved edits, Cancel in the prompt keeps
    ''' the form open; OK drops the flag before hiding.
    ''' </summary>
    Private Sub frmPFInput_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If hasModifications Then
            If MsgBox("The entered values for properties and components will not be saved. Proceed?", MsgBoxStyle.OkCancel, "Multiflash") = MsgBoxResult.Cancel Then
                e.Cancel = True
                Return
            Else
                hasModifications = False
            End If
        End If

        e.Cancel = True
        HideForm(Me)
    End Sub

    ''' <summary>
    ''' The flag is cleared after filling, so values placed by the load do not count as user
    ''' changes.
    ''' </summary>
    Private Sub frmPFInput_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.FormActivate_Routine()
        hasModifications = False
    End Sub

    ''' <summary>
    ''' Reloads components, rewrites unit labels and re-maps indexes, in that order, since
    ''' UpdateIndexes works on the names LoadPetroleumComps has just written.
    ''' </summary>
    Public Sub FormActivate_Routine()
        LoadPetroleumComps()
        SetUnitsLabels()
        UpdateIndexes()
    End Sub

    ''' <summary>
    ''' Pending grid changes are sent before the units dialog opens. Passing the Units button as
    ''' sender makes cmdCalc_Click send its result to DispOut instead of a message box.
    ''' </summary>
    Private Sub cmdUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUnits.Click

        'First call the calculate procedure which will update the components
        cmdCalc_Click(eventSender, eventArgs)
        DisplayUnitsForm()
    End Sub

    ''' <summary>
    ''' Builds the type list for the combo cells and applies it to every existing extended row;
    ''' AddRow repeats the same two settings for rows added later. Extended column 0 is locked
    ''' because its name is copied from the standard sheet, not typed.
    ''' </summary>
    Private Sub SetPseudoComponents()

        Dim i_rindx As Integer

        ms_PseudoComponent(0) = "Normal"                        'hydrocarbon
        ms_PseudoComponent(1) = "Asphaltene"
        ms_PseudoComponent(2) = "Resin"
        ms_PseudoComponent(3) = "N-paraffin"
        ms_PseudoComponent(4) = "Non-n-paraffin"
        ms_PseudoComponent(5) = "Asphaltene(non-normal)"
        ms_PseudoComponent(6) = "Resin(non-normal)"

        'Define the combo box cell style for petroleum fraction component
        CBoxCompType.Items = ms_PseudoComponent

        'Set the combo cell style to the component type column
        For i_rindx = 1 To Me.fpsExtendedProp.ActiveSheet.RowCount
            Me.fpsExtendedProp.ActiveSheet.Cells(i_rindx - 1, 0).Locked = True
            Me.fpsExtendedProp.ActiveSheet.Cells(i_rindx - 1, 1).CellType = CBoxCompType
        Next

    End Sub

    ''' <summary>
    ''' Close goes through FormClosing, which hides the form.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only raises the unsaved flag; cell colouring and edit status are handled by the EditModeOff
    ''' handler.
    ''' </summary>
    Private Sub fpsExtendedProp_Change(ByVal eventSender As Object, ByVal eventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsExtendedProp.Change
        hasModifications = True
    End Sub


    Private Sub fpsStandardProp_Change(ByVal eventSender As Object, ByVal eventArgs As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsStandardProp.Change
        hasModifications = True
    End Sub


    ''' <summary>
    ''' Pasted cells do not pass through edit mode, so they are marked as user entries here.
    ''' </summary>
    Private Sub fpsStandardProp_ClipboardPasted(ByVal eventSender As Object, ByVal eventArgs As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles fpsStandardProp.ClipboardPasted, fpsExtendedProp.ClipboardPasted
        PFInputSpreadCutPaste(eventSender)
    End Sub

    '10-SEP-2002 - v4.0.8. On right click, the spread sheet's Active cell must be moved to clicked cell
    Private Sub fpspread_MouseUp(ByVal eventSender As Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsExtendedProp.MouseUp, fpsStandardProp.MouseUp
        'If right button is clicked, then set focus to the cell
        If EventArgs.Button = Windows.Forms.MouseButtons.Right Then
            eventSender.Focus()
            ShowPopupMenu(eventSender, EventArgs)
        End If
    End Sub

    '27-AUG-2002: v4.0.4. Code for chnage event in column 0
    Private Sub fpsData_ChangeEventCode(ByVal pSpread As FarPoint.Win.Spread.FpSpread, ByVal pRow As Integer, ByVal pColumn As Integer)

        ' Marks the cell red with Tag "1" so GetPropInputCmd will include it. This happens even
        ' when the early return below skips setting the row's edit status.
        pSpread.ActiveSheet.Cells(pRow, pColumn).ForeColor = UserEnteredValueColour
        pSpread.ActiveSheet.Cells(pRow, pColumn).Tag = "1"

        'If both component index and the component name value is empty, then no need to add a row
        If fpsStandardProp.ActiveSheet.Cells(pRow, mi_CompIndexCol).Text = "" AndAlso _
                pSpread.ActiveSheet.Cells(pRow, pColumn).Text.Trim() = "" Then Return

        'If the column is component name column, then copy to extended property name
        If pColumn = 0 Then
            ' The name is mirrored into the locked name column of the extended sheet so both
            ' sheets show the same component on each row.
            fpsExtendedProp.ActiveSheet.Cells(pRow, pColumn).Text = fpsStandardProp.ActiveSheet.Cells(pRow, pColumn).Text
        End If

        ' Edit status "1" makes UpdatePFComponentsinMF process the row on the next calculation.
        fpsStandardProp.ActiveSheet.SetValue(pRow, mi_EditStatusCol, 1)

    End Sub

    ''' <summary>
    ''' Adds one row to both sheets together, keeping their row counts equal; the row-by-row code in
    ''' this form depends on that. At 100 rows it shows a message and adds nothing. With pSetFocus,
    ''' the new row's first cell becomes active in both sheets and the standard sheet scrolls to it.
    ''' </summary>
    Public Sub AddRow(ByVal pSetFocus As Boolean)

        If fpsStandardProp.ActiveSheet.RowCount >= mi_MAXROWS Then
            MsgBox("Sorry, you are allowed to define a maximum of " & CStr(mi_MAXROWS) & " petroleum components.")
            Return
        End If

        fpsStandardProp.ActiveSheet.RowCount = (fpsStandardProp.ActiveSheet.RowCount) + 1
        fpsExtendedProp.ActiveSheet.RowCount = fpsStandardProp.ActiveSheet.RowCount

        ' New extended rows need the same locked name cell and type combo that SetPseudoComponents
        ' gave the initial rows.
        fpsExtendedProp.ActiveSheet.Cells(fpsExtendedProp.ActiveSheet.RowCount - 1, 0).Locked = True
        fpsExtendedProp.ActiveSheet.Cells(fpsExtendedProp.ActiveSheet.RowCount - 1, 1).CellType = CBoxCompType

        If pSetFocus = True Then
            ' Set the active cell create new row
            fpsStandardProp.ActiveSheet.SetActiveCell(fpsStandardProp.ActiveSheet.RowCount - 1, 0)
            fpsExtendedProp.ActiveSheet.SetActiveCell(fpsExtendedProp.ActiveSheet.RowCount - 1, 0)

            fpsStandardProp.ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)
        End If

    End Sub

    ''' <summary>
    ''' Removes Pi_TotalRows rows from both sheets, starting at the 0-based Pi_StartRow, and queues
    ''' their components for erasure at the next calculation. A row is queued under its typed name
    ''' when that name is found in the component list, otherwise under the name at its stored index.
    ''' </summary>
    Public Sub DeleteRows(ByVal Pi_StartRow As Integer, ByVal Pi_TotalRows As Integer)

        Dim li_CompIndex As Integer
        Dim i, iEndRow As Integer

        iEndRow = Pi_StartRow + Pi_TotalRows
        'Collect all the component name present in the cells, so that those components may be deleted from the component list at MF CA.
        For i = Pi_StartRow + 1 To iEndRow
            ' The loop counts 1-based, so i - 1 is the sheet row; start 2 with count 3 visits rows
            ' 2, 3 and 4.
            If SearchPFComp(fpsStandardProp.ActiveSheet.Cells(i - 1, 0).Text) > 0 Then
                mObj_CompToDel.Add(fpsStandardProp.ActiveSheet.Cells(i - 1, 0).Text)
            ElseIf fpsStandardProp.ActiveSheet.Cells(i - 1, mi_CompIndexCol).Text <> "" Then
                li_CompIndex = fpsStandardProp.ActiveSheet.Cells(i - 1, mi_CompIndexCol).Text
                mObj_CompToDel.Add(CompName(li_CompIndex))
            End If
        Next

        fpsStandardProp.ActiveSheet.Rows.Remove(Pi_StartRow, Pi_TotalRows)
        fpsExtendedProp.ActiveSheet.Rows.Remove(Pi_StartRow, Pi_TotalRows)

        ' Stored indexes in later rows are lowered by the number of rows removed; an index of 9
        ' becomes 7 after two rows are deleted. UpdateIndexes re-derives them by name when the
        ' grid is refreshed.
        For i = Pi_StartRow To fpsStandardProp.ActiveSheet.RowCount - 1
            If fpsStandardProp.ActiveSheet.Cells(i, mi_CompIndexCol).Text <> "" Then
                fpsStandardProp.ActiveSheet.Cells(i, mi_CompIndexCol).Text = fpsStandardProp.ActiveSheet.Cells(i, mi_CompIndexCol).Text - Pi_TotalRows
            End If
        Next i

        ' Pads back up to 25 rows; with 20 rows left the loop adds 5.
        i = fpsStandardProp.ActiveSheet.RowCount
        Do Until i > 24
            AddRow(False)
            i = i + 1
        Loop

        'Finally set the active cell to the first row
        fpsStandardProp.ActiveSheet.SetActiveCell(Pi_StartRow, 0)
        fpsExtendedProp.ActiveSheet.SetActiveCell(Pi_StartRow, 0)

        fpsStandardProp.ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)


    End Sub

    ''' <summary>
    ''' Case-insensitive lookup of a name in the 1-based component list. It returns the matching
    ''' index, or -1 when the name is absent, so callers test for a result above 0. Empty list
    ''' entries never match.
    ''' </summary>
    Private Function SearchPFComp(ByVal Ps_CompName As String) As Integer

        Dim i As Integer
        Dim s_TempCompName As String

        For i = 1 To ncomp
            s_TempCompName = If(CompName(i), "").ToUpper()
            If Not String.IsNullOrEmpty(s_TempCompName) AndAlso s_TempCompName = Ps_CompName.ToUpper() Then Return i
        Next

        Return -1 '  False

    End Function

    ''' <summary>
    ''' Sends pending changes: queued deletions first, then changed rows, each step setting
    ''' mb_UpdationReqd when it sends anything. A DisplayWarning call during either step sets
    ''' mb_SavingFailed and selects the failure text. When something was sent, the result goes to
    ''' DispOut for OK or Units, otherwise to a message box. Both flags are then reset.
    ''' </summary>
    Private Sub cmdCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalc.Click
        Dim ls_Ret As String = ""

        mb_UpdationReqd = False 'Reset the flag
        DeletePFComps()
        UpdatePFComponentsinMF()            'Changes to the components in extended and standard screen

        'Display result of updation operation
        If mb_SavingFailed Then
            ls_Ret = "MF has encountered some problems while updating the Petroleum Fraction components. Please see MF main window for error details."
        Else
            ls_Ret = "Petroleum Fraction components successfully updated."
        End If

        If mb_UpdationReqd Then
            If eventSender Is Me.cmdOK Then
                DispOut("Result : ", 0, ls_Ret)
            ElseIf eventSender Is Me.cmdUnits Then
                DispOut("Result : ", 0, ls_Ret)
            Else
                MsgBox(ls_Ret, MsgBoxStyle.Information)
            End If
        End If

        mb_SavingFailed = False
        hasModifications = False

    End Sub

    ''' <summary>
    ''' Keeps vertical scrolling of the two sheets in step, so row n of one grid stays beside row n
    ''' of the other.
    ''' </summary>
    Private Sub fpsStandardProp_TopChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TopChangeEventArgs) Handles fpsStandardProp.TopChange, fpsExtendedProp.TopChange

        Dim lOtherSpread As FarPoint.Win.Spread.FpSpread

        If sender Is fpsStandardProp Then
            lOtherSpread = fpsExtendedProp
        Else
            lOtherSpread = fpsStandardProp
        End If

        lOtherSpread.SetViewportTopRow(e.RowViewportIndex, e.NewTop)

    End Sub

    ''' <summary>
    ''' Erases each queued name with two commands, one for the solid entry and one removing the
    ''' component. MFGetComps then refreshes the component list so later index lookups see the
    ''' removal. Only the value MFCmdIn returns through its second argument after the second command
    ''' decides whether the new output is shown as a warning.
    ''' </summary>
    Private Sub DeletePFComps()

        Dim i_TotalComponents As Integer
        Dim Pi_CommandErrFlag As Integer
        Dim Ps_CompName As String
        Dim Ps_CommandString As String

        If mObj_CompToDel.Count = 0 Then Return

        For Each Ps_CompName In mObj_CompToDel
            Ps_CommandString = "PD ""SOLID " & Ps_CompName & """ erase;"
            MFCmdIn(Ps_CommandString, i_TotalComponents, Pi_CommandErrFlag)

            Ps_CommandString = "Component insert """ & Ps_CompName & """ erase;"
            MFCmdIn(Ps_CommandString, i_TotalComponents, Pi_CommandErrFlag)

            mb_UpdationReqd = True                                                                                  'Set operation required flag, so that message box will show.

            If i_TotalComponents <> 0 Then DisplayWarning(Trim(GetNewMFOutput(False, True)))
        Next

        ' Emptied so the same names are not erased again on the next calculation.
        mObj_CompToDel.Clear()

        MFGetComps()

    End Sub

    ''' <summary>
    ''' Records the active cell's text when editing starts; EditModeOff compares against it.
    ''' </summary>
    Private Sub fpsStandardProp_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles fpsExtendedProp.EditModeOn, fpsStandardProp.EditModeOn

        Dim lSpread As FarPoint.Win.Spread.FpSpread = sender

        ms_ValueBeforeEditing = lSpread.ActiveSheet.ActiveCell.Text
    End Sub

    ''' <summary>
    ''' A cell counts as changed only when its text differs from the recorded value, so entering and
    ''' leaving edit mode without typing changes nothing. A change turns the cell red with Tag "1",
    ''' sets the row status and mirrors a name edit into the extended sheet.
    ''' </summary>
    Private Sub fpsStandardProp_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles fpsExtendedProp.EditModeOff, fpsStandardProp.EditModeOff
        Dim lSpread As FarPoint.Win.Spread.FpSpread = sender
        Dim li_Row As Integer

        If lSpread.ActiveSheet.ActiveCell.Text <> ms_ValueBeforeEditing Then
            lSpread.ActiveSheet.ActiveCell.ForeColor = UserEnteredValueColour           'Set new value colour
            lSpread.ActiveSheet.ActiveCell.Tag = "1"
            li_Row = lSpread.ActiveSheet.ActiveCell.Row.Index
            ' Status is written to the standard sheet's column whichever grid was edited, because
            ' the index and status columns exist only there.
            fpsStandardProp.ActiveSheet.Cells(li_Row, mi_EditStatusCol).Text = 1

            If lSpread.ActiveSheet.ActiveCell.Column.Index = 0 Then
                fpsExtendedProp.ActiveSheet.Cells(li_Row, 0).Text = lSpread.ActiveSheet.ActiveCell.Text
            End If
        End If

        ms_ValueBeforeEditing = ""

    End Sub


    ''' <summary>
    ''' Turns each flagged row into one command and sends it. Rows with no content are queued for
    ''' removal, rows whose status is not "1" are skipped, and a blank name gives a warning. Rows
    ''' without an index use petrofracs insert; others use petrofracs amend with the index. For
    ''' example, a new row named C7 of type Normal with a user-entered MW of 96 produces petrofracs
    ''' insert "C7" Normal data  MW 96 ;;. After the loop, queued rows are removed and the grids
    ''' reloaded.
    ''' </summary>
    Private Sub UpdatePFComponentsinMF()

        Dim Pi_CommandErrFlag As Integer
        Dim CurCellExt As FarPoint.Win.Spread.Cell
        Dim CurCellStd As FarPoint.Win.Spread.Cell

        Dim Pi_ColumnIndex As Integer

        Dim Ps_ColName As String

        Dim cmdStr As String = ""
        Dim propCmd As String = ""

        Dim li_InvalidColumn As Boolean

        Dim li_PCompIndex As Integer

        Dim Ps_CompName As String
        Dim Ps_CompType As String
        Dim Ps_EditStatus As String
        Dim Ps_CompIndex As String
        Dim Ps_CmpLeadWord As String

        Dim IPosn As Integer
        Dim ls_ChangedProp As String

        Dim PObj_CompIndexes As New List(Of Integer)

        For IPosn = 0 To fpsStandardProp.ActiveSheet.RowCount - 1

            'Set this flag to ensure any previous value is not carried over
            li_InvalidColumn = False
            Ps_ColName = ""

            Ps_EditStatus = fpsStandardProp.ActiveSheet.Cells(IPosn, mi_EditStatusCol).Text     'This info is used to find out whether the value has come from sprd, or entered by user
            Ps_CompIndex = fpsStandardProp.ActiveSheet.Cells(IPosn, mi_CompIndexCol).Text

            If IsRowEmpty(IPosn) Then                       'if all cells in the row are empty
                PObj_CompIndexes.Add(IPosn)                 'Add to list, so that these rows can be removed later
                Continue For
            End If

            If Ps_EditStatus <> "1" Then Continue For       'If the values in the row are not changed, then ignore that.

            mb_UpdationReqd = True

            Ps_CompName = fpsStandardProp.ActiveSheet.Cells(IPosn, 0).Text.Trim()
            Ps_CompType = fpsExtendedProp.ActiveSheet.Cells(IPosn, 1).Text.Trim()

            ' A blank name is not sent; for an existing row the reload at the end writes the
            ' stored name back into the cell.
            If String.IsNullOrEmpty(Ps_CompName) Then
                If Ps_CompIndex <> "" Then
                    DisplayWarning("Component name entry is mandatory, so the component name is restored.")
                Else : DisplayWarning("Component name entry is mandatory. Please provide name to insert a component.")
                End If
                Continue For
            End If

            'Component type
            Ps_CompType = GetTypeKeyword(Ps_CompType)                                           'Get the component type keyword for insert/amend petro frac statement

            ' Amend addresses the component by its stored index; with index 5 the lead word is
            ' "amend 5 ".
            If Ps_CompIndex = "" Then Ps_CmpLeadWord = "insert " Else Ps_CmpLeadWord = "amend " & Ps_CompIndex & " "

            'Build first part of petroleum fraction command- name, component leadword
            If Ps_CompIndex = "" OrElse fpsStandardProp.ActiveSheet.Cells(IPosn, 0).Tag = "1" Then
                'Validate the component name  syntax, this must be done when creating new component
                If MFWin.ValidateCompName(Ps_CompName) = False Then
                    DisplayWarning("The specified component name is not valid. It must start with a letter or number.")
                    Continue For
                End If
                ' Clearing the Tag means a renamed existing component has its name validated only
                ' on the first attempt after the edit.
                fpsStandardProp.ActiveSheet.Cells(IPosn, 0).Tag = ""                            'To make sure a petrofracs command is formed for the component
            End If

            cmdStr = "petrofracs " & Ps_CmpLeadWord & """" & Ps_CompName & """ " & Ps_CompType
            cmdStr = cmdStr & " data "
            propCmd = ""

            'Build property commands
            'Get command line for pf fractions (std props)
            For Pi_ColumnIndex = 1 To Me.fpsStandardProp.ActiveSheet.ColumnCount - 3  'Exclude last two columns component index and edit status index from loop
                CurCellStd = Me.fpsStandardProp.ActiveSheet.Cells(IPosn, Pi_ColumnIndex)
                Ps_ColName = fpsStandardProp.ActiveSheet.ColumnHeader.Cells(0, Pi_ColumnIndex).Text

                ' Only cells that GetPropInputCmd finds marked are appended. The first rejected
                ' value abandons the whole row without sending it, and the row's edit status stays
                ' "1".
                If GetPropInputCmd(Ps_ColName, CurCellStd, Ps_CompName, 0, propCmd) = False Then
                    li_InvalidColumn = True
                    Exit For
                End If

            Next

            If li_InvalidColumn = True Then Continue For

            'Get command line for extended properties
            For Pi_ColumnIndex = 2 To Me.fpsExtendedProp.ActiveSheet.ColumnCount - 1
                CurCellExt = Me.fpsExtendedProp.ActiveSheet.Cells(IPosn, Pi_ColumnIndex)
                ' When a header cell is blank, the name from the column to its left carries over
                ' and is used in validation messages.
                ls_ChangedProp = fpsExtendedProp.ActiveSheet.ColumnHeader.Cells(0, Pi_ColumnIndex).Text
                If ls_ChangedProp.Trim() <> "" Then Ps_ColName = ls_ChangedProp
                ' Offset 10 maps extended column c to ms_PropName(c + 10), so column 2 gives index
                ' 12.
                If GetPropInputCmd(Ps_ColName, CurCellExt, Ps_CompName, mi_TOT_PSEUDOCOMP + 4, propCmd) = False Then
                    li_InvalidColumn = True
                    Exit For
                End If
            Next

            If li_InvalidColumn = True Then Continue For

            'If no properties specified then the component can't be amended.
            If String.IsNullOrEmpty(propCmd) Then
                'This message will appear, if the user enters a component name , modifies it and creates same name again
                If Ps_CompIndex <> "" Then
                    ' For an existing component whose name or type alone changed, every stored
                    ' non-empty property is resent so the amend command still carries data.
                    propCmd = GetAllCompProp(Ps_CompIndex)
                    If Not String.IsNullOrEmpty(propCmd) Then GoTo Proceed 'Get all pre stored properties for the component

                    DisplayWarning("No user entered property is found for the component """ & Ps_CompName & """, hence changes are discarded.")
                    'Set colour to calculated data for component name and type
                    fpsStandardProp.ActiveSheet.Cells(IPosn, 0).ForeColor = CalculatedValueColour
                    fpsExtendedProp.ActiveSheet.Cells(IPosn, 1).ForeColor = CalculatedValueColour
                ElseIf String.IsNullOrEmpty(Ps_CompName.Trim()) OrElse String.IsNullOrEmpty(Ps_CompType) Then
                    PObj_CompIndexes.Add(IPosn)
                Else
                    DisplayWarning("No user entered property is found for the component """ & Ps_CompName & """.")
                End If
                Continue For
            End If

Proceed:
            cmdStr = cmdStr & propCmd & " ;;"
            ' Here the second argument receives the flag tested below: above 0 is treated as an
            ' error, below 0 as a warning, and 0 as success.
            MFCmdIn(cmdStr, Pi_CommandErrFlag, li_PCompIndex)

            If Pi_CommandErrFlag <> 0 Then
                'Analyse the error message and display it in a message box, rather than as a console output message
                Dim ls_ErrPropName(1) As String
                Dim ls_ErrLongMsg(1) As String
                Dim lErrorNumbers As Integer

                Dim ls_Err As String

                ' Fetches the first error entry; element 1 of ls_ErrPropName holds a code that is
                ' compared as text with "216" and "475".
                GetMFError(1, lErrorNumbers, ls_ErrPropName, ls_ErrLongMsg)

                If Pi_CommandErrFlag > 0 Then
                    If ls_ErrPropName(1) = "216" Then        'Error Code used in MF for incorrect prop information
                        ls_Err = ("Error estimating properties for petroleum fraction" & vbLf) & "Check the values entered"
                    ElseIf ls_ErrPropName(1) = "475" Then
                        ls_Err = Ps_CompName & " has already been entered in the components list"
                    Else
                        ls_Err = ("Error defining petroleum fraction: '" & Ps_CompName & "'" & vbLf) & ls_ErrLongMsg(1)
                    End If
                    ' A row that fails with an error is removed from the grid and comes back on
                    ' reload only if the component exists in the list.
                    PObj_CompIndexes.Add(IPosn) 'Remind deletion of row, 
                Else
                    ls_Err = ("Warning defining petroleum fraction: '" & Ps_CompName & "'" & vbLf) & ls_ErrLongMsg(1)
                    fpsStandardProp.ActiveSheet.SetValue(IPosn, mi_EditStatusCol, "") 'Clear the modified status flag
                End If

                DisplayWarning(ls_Err)
            Else
                'Clear the modified status flag
                fpsStandardProp.ActiveSheet.SetValue(IPosn, mi_EditStatusCol, "")
            End If      'MF command returns error


        Next
        ' Rows were queued in ascending order, which ClearAmbiguousEntries needs. The reload that
        ' follows overwrites rows from 0 with the refreshed component list.
        ClearAmbiguousEntries(PObj_CompIndexes)
        MFGetComps()
        LoadPetroleumComps()
        UpdateIndexes()
    End Sub

    ''' <summary>
    ''' Checks one value for property keyword Ps_Prop, and an empty value always passes.
    ''' Temperatures and pressure are converted to K and Pa before the sign check, so -10 entered in
    ''' a Celsius unit still passes. MW must be at least 72 and CNUMBER at least 6. The twelve
    ''' coefficient keywords skip every check; all other properties must be numeric and not
    ''' negative. A failure is reported through DisplayWarning, prefixed by the component name, and
    ''' returns False.
    ''' </summary>
    Private Function ValidatePFValues(ByVal Ps_Prop As String, ByVal Ps_Value As String, ByVal Ps_ColName As String, ByVal Ps_CompName As String) As Boolean

        Dim lb_Ret As Boolean
        Dim ls_Error As String
        Dim Pd_Value As Double
        ls_Error = ""

        If String.IsNullOrEmpty(Ps_Value) Then Return True

        Ps_Prop = Ps_Prop.ToUpper()

        If Ps_Prop = "TCRIT" OrElse Ps_Prop = "TBOIL" OrElse Ps_Prop = "TMELT" Then
            If Double.TryParse(Ps_Value, Pd_Value) Then
                ' Conversion runs only when the input unit differs; the result is read back from
                ' Ps_Value, and "*Error*" skips the sign check.
                If InUnit(2) <> "K" Then
                    UnT(InUnit(2), "K", Ps_Value, 0)
                End If

                If Ps_Value <> "*Error*" Then
                    Pd_Value = MF_CDbl(Ps_Value)
                    If Pd_Value < 0 Then ls_Error = "Entry for temperature must be postive."
                End If
            Else
                ls_Error = "Entry for temperature value must be numeric."
            End If


        ElseIf Ps_Prop = "PCRIT" Then
            If Double.TryParse(Ps_Value, Pd_Value) Then
                If InUnit(3) <> "Pa" Then
                    UnP(InUnit(3), "Pa", Ps_Value, 0)
                End If

                If Ps_Value <> "*Error*" Then
                    Pd_Value = MF_CDbl(Ps_Value)
                    If Pd_Value < 0 Then ls_Error = "Entry for pressure must be positive."
                End If
            Else
                ls_Error = "Entry for pressure value must be numeric."
            End If


        ElseIf Ps_Prop = "MW" Then
            If Double.TryParse(Ps_Value, Pd_Value) Then
                If Pd_Value < 0 Then
                    ls_Error = "Molecular weight must be positive."
                ElseIf Pd_Value < 72 Then
                    ls_Error = "Molecular weight must be at least 72 (ie. C5)"

                End If
            Else
                ls_Error = "Entry for " & Ps_ColName & " value must be numeric ."

            End If

        ElseIf Ps_Prop = "CNUMBER" Then
            If Double.TryParse(Ps_Value, Pd_Value) Then

                If Pd_Value < 0 Then
                    ls_Error = "Carbon number must be positive."
                ElseIf Pd_Value < mi_TOT_PSEUDOCOMP Then
                    ls_Error = "Carbon number must be 6 or larger"
                End If
            Else
                ls_Error = "Carbon number must be numeric value"
            End If


        ElseIf Ps_Prop = "VSRKS1" Or Ps_Prop = "VSRKS2" Or Ps_Prop = "VSRKS3" Or Ps_Prop = "VSPR1" _
            Or Ps_Prop = "VSPR2" Or Ps_Prop = "VSPR3" Or Ps_Prop = "MCRKS1" Or Ps_Prop = "MCRKS2" Or Ps_Prop = "MCRKS3" _
            Or Ps_Prop = "MCPR1" Or Ps_Prop = "MCPR2" Or Ps_Prop = "MCPR3" Then

        Else
            If Double.TryParse(Ps_Value, Pd_Value) Then
                If Pd_Value < 0 Then ls_Error = Ps_ColName & " must be a positive number"
            Else
                ls_Error = Ps_ColName & " must be numeric value"
            End If

        End If

        If Not String.IsNullOrEmpty(ls_Error) Then
            DisplayWarning(Ps_CompName & " - " & ls_Error)
            lb_Ret = False
        Else : lb_Ret = True
        End If


        Return lb_Ret

    End Function

    ''' <summary>
    ''' Writes one warning through DispOut and marks the current save as failed. Only the first
    ''' warning after mb_SavingFailed is reset gets the dashed banner and WARNING heading; later
    ''' ones print bare, so a batch of problems appears under one heading.
    ''' </summary>
    Private Sub DisplayWarning(ByVal Msg As String)
        Dim Ps_MsgLeadWord As String

        'If an error is already reported, then ont print the lead words.
        If mb_SavingFailed Then
            Ps_MsgLeadWord = ""
        Else
            Ps_MsgLeadWord = "-----------------------------------------------------------------------------" & vbNewLine & " *** WARNING *** "
        End If

        DispOut(Ps_MsgLeadWord, 0, Msg)


        mb_SavingFailed = True
    End Sub

    ''' <summary>
    ''' cmdCalc_Click clears the unsaved flag before the close, so FormClosing does not prompt.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        'First call the calculate procedure which will update the components
        cmdCalc_Click(eventSender, eventArgs)
        cmdCancel_Click(eventSender, eventArgs)
        hasModifications = False
    End Sub

    ''' <summary>
    ''' Deletes every row, queuing all named components for erasure at the next calculation, then
    ''' pads back to 25 empty rows. The flag is cleared so closing does not prompt, while the queued
    ''' erasures stay pending.
    ''' </summary>
    Private Sub cmdClearAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearAll.Click
        DeleteRows(0, Me.fpsStandardProp.ActiveSheet.RowCount)
        hasModifications = False
    End Sub

    '10-SEP-2002 (v.4.0.7). Cut, copy, paste and delete operation trapped here for extended and standard properties.
    '   Also manipulate the changed edit status
    Private Sub fpspread_KeyDown(ByVal sender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles fpsStandardProp.KeyDown, fpsExtendedProp.KeyDown

        ' ModifierKeys must equal Control alone, so Ctrl+Shift combinations fall through.
        ' Shortcuts call frmMFWin.mnuPopupItem_Click: Ctrl+A with item 2, Ctrl+X with item 3,
        ' Ctrl+C and Ctrl+Insert with item 4, Ctrl+V with item 5.
        If (System.Windows.Forms.Control.ModifierKeys = System.Windows.Forms.Keys.Control) Then
            With eventArgs
                Select Case .KeyCode
                    Case System.Windows.Forms.Keys.A
                        frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem(2), Nothing)
                    Case System.Windows.Forms.Keys.X
                        frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem(3), Nothing)
                    Case System.Windows.Forms.Keys.C
                        frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem(4), Nothing)
                    Case System.Windows.Forms.Keys.V
                        frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem(5), Nothing)
                    Case System.Windows.Forms.Keys.Insert
                        frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem(4), Nothing)
                End Select
            End With
        End If

        ' Shift+Delete uses item 3 and Shift+Insert item 5, the same items as Ctrl+X and Ctrl+V.
        If (System.Windows.Forms.Control.ModifierKeys = System.Windows.Forms.Keys.Shift) Then
            With eventArgs
                Select Case .KeyCode
                    Case System.Windows.Forms.Keys.Delete
                        frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem(3), Nothing)
                    Case System.Windows.Forms.Keys.Insert
                        frmMFWin.mnuPopupItem_Click(frmMFWin.mnuPopupItem(5), Nothing)
                End Select
            End With

        End If

        ' Tested regardless of modifiers, so Shift+Delete also runs the delete marking after item
        ' 3.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Delete Then PerformDeleteOperation(sender)

    End Sub

    ''' <summary>
    ''' After DeleteGridData runs, every row in the selection is flagged. Cells in the range turn
    ''' red with Tag "1", so GetPropInputCmd sends each emptied property as NAME *. A row with no
    ''' index and nothing left in it gets a blank status so it is not sent; any other row gets "1".
    ''' </summary>
    Private Sub PerformDeleteOperation(ByVal sender As Object)

        Dim Col As Integer
        Dim Row As Integer
        Dim lb_EmptyCompIndex As Boolean

        DeleteGridData(sender)

        'UPGRADE_WARNING: Couldn't resolve default property of object sender.ActiveSheet. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        Dim selection As CellRange = sender.ActiveSheet.GetSelection(0)

        ' A Row or Column of -1 denotes a whole-column or whole-row selection, which is left
        ' unmarked.
        If selection Is Nothing Then Exit Sub
        If selection.Row = -1 Then Exit Sub
        If selection.Column = -1 Then Exit Sub

        For Row = selection.Row To selection.Row + selection.RowCount - 1

            ' When a selection in the extended sheet includes column 0, the loop stops at the
            ' first row without marking anything.
            If selection.Contains(Row, 0) Then
                If sender IsNot fpsStandardProp Then Exit For
                fpsExtendedProp.ActiveSheet.Cells(Row, 0).Text = fpsStandardProp.ActiveSheet.Cells(Row, 0).Text
            End If

            'Find if the row is empty, and then set the modifaction flag
            If fpsStandardProp.ActiveSheet.Cells(Row, mi_CompIndexCol).Text <> "" Then
                lb_EmptyCompIndex = False
            Else : lb_EmptyCompIndex = True
            End If

            If lb_EmptyCompIndex AndAlso IsRowEmpty(Row) Then
                fpsStandardProp.ActiveSheet.SetValue(Row, mi_EditStatusCol, "")
            Else
                fpsStandardProp.ActiveSheet.SetValue(Row, mi_EditStatusCol, "1")
            End If

            For Col = selection.Column To selection.Column + selection.ColumnCount - 1
                'UPGRADE_WARNING: Couldn't resolve default property of object sender.ActiveSheet. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                sender.ActiveSheet.Cells(Row, Col).ForeColor = UserEnteredValueColour
                'UPGRADE_WARNING: Couldn't resolve default property of object sender.ActiveSheet. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                sender.ActiveSheet.Cells(Row, Col).Tag = "1"
            Next Col

        Next Row


    End Sub

    ''' <summary>
    ''' Rebuilds a property list of the form " MW 96 SG 0.8" from the values currently stored for
    ''' the component, skipping empty ones. It is used when an amend would otherwise carry no
    ''' properties. CompIndex is a 1-based position in CompName.
    ''' </summary>
    Private Function GetAllCompProp(ByVal CompIndex As Integer) As String

        Dim PropValues(NPROPS) As String
        Dim Ps_CompProps As String
        Dim li_PropIndex As Integer

        Ps_CompProps = ""
        MFGetPFProps(CompName(CompIndex), PropValues, ms_PropName)

        ' ms_PropName has 35 slots, so this visits indexes 1 to 34.
        For li_PropIndex = 1 To ms_PropName.Length - 1
            If Not String.IsNullOrEmpty(PropValues(li_PropIndex)) Then
                Ps_CompProps = Ps_CompProps & " " & ms_PropName(li_PropIndex) & " " & PropValues(li_PropIndex)
            End If
        Next

        Return Ps_CompProps

    End Function

    ''' <summary>
    ''' Re-derives each row's stored index from its name after the component list changes, since
    ''' inserts and erasures shift positions. Rows with neither name nor index are skipped, and rows
    ''' with a name but no index stay as pending inserts. Rows whose index is set but whose name is
    ''' no longer found are removed through ClearAmbiguousEntries.
    ''' </summary>
    Private Sub UpdateIndexes()
        Dim Ps_CompName As String
        Dim CurCellStdProp As FarPoint.Win.Spread.Cell
        Dim li_NewCompIndex As Integer
        Dim iRow As Integer
        Dim PObj_CompIndexes As New List(Of Integer)

        For iRow = 0 To fpsStandardProp.ActiveSheet.RowCount - 1
            Ps_CompName = fpsStandardProp.ActiveSheet.Cells(iRow, 0).Text
            CurCellStdProp = fpsStandardProp.ActiveSheet.Cells(iRow, mi_CompIndexCol)

            If String.IsNullOrEmpty(Ps_CompName.Trim()) AndAlso String.IsNullOrEmpty(CurCellStdProp.Text) Then Continue For 'If both component index and the component name value is empty, then no need to add a row

            li_NewCompIndex = SearchPFComp(Ps_CompName)

            If CurCellStdProp.Text <> "" Then
                If li_NewCompIndex > 0 Then CurCellStdProp.Text = li_NewCompIndex Else PObj_CompIndexes.Add(iRow)
            End If
        Next

        ClearAmbiguousEntries(PObj_CompIndexes)

    End Sub

    ''' <summary>
    ''' Maps the combo display text to the command keyword. Empty becomes Normal and the four dashed
    ''' or bracketed types get their short forms; Normal, Asphaltene, Resin and any other text pass
    ''' through unchanged.
    ''' </summary>
    Private Function GetTypeKeyword(ByVal CompType As String) As String
        Dim ls_CompType As String = CompType

        If ls_CompType = "" Then
            ls_CompType = "Normal"
        ElseIf ls_CompType = "N-paraffin" Then
            ls_CompType = "nparaffin"
        ElseIf ls_CompType = "Non-n-paraffin" Then
            ls_CompType = "nnparaffin"
        ElseIf ls_CompType = "Asphaltene(non-normal)" Then
            ls_CompType = "nnpasphaltene"
        ElseIf ls_CompType = "Resin(non-normal)" Then
            ls_CompType = "nnpresin"
        End If
        Return ls_CompType
    End Function

    ''' <summary>
    ''' PosForm receives the form's size and position. Enter is remapped in both grids to move to
    ''' the next column and wrap to the next row.
    ''' </summary>
    Private Sub InitialiseFormGUI()

        '   *** Form Position etc ****
        'Set the form's position to the centre of the screen
        PosForm(Me.Height, Me.Width, Me.Top, Me.Left)

        'enable autoincrement of cell focus when entering data
        MapEnterKey(Me.fpsStandardProp, FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        MapEnterKey(Me.fpsExtendedProp, FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        Me.tbsPFInputProp.DrawMode = Windows.Forms.TabDrawMode.OwnerDrawFixed

        ' Derived from ColumnCount, so the index and status columns are always the last two; every
        ' standard property loop stops at ColumnCount - 3 to leave them out.
        mi_CompIndexCol = fpsStandardProp.ActiveSheet.ColumnCount - 2
        mi_EditStatusCol = fpsStandardProp.ActiveSheet.ColumnCount - 1

    End Sub

    ''' <summary>
    ''' Order defines the column mapping: index n sits in standard column n, extended column c holds
    ''' index c + 10, and MFGetPFProps and GetAllCompProp read the same order.
    ''' </summary>
    Private Sub SetCompProperties()
        ms_PropName(1) = "MW"
        ms_PropName(2) = "SG"
        ms_PropName(3) = "CNUMBER"
        ms_PropName(4) = "TCRIT"
        ms_PropName(5) = "PCRIT"
        ms_PropName(6) = "ACENTRICFACTOR"
        ms_PropName(7) = "VCRIT"
        ms_PropName(8) = "TBOIL"
        ms_PropName(9) = "TMELT"
        ms_PropName(10) = "HMELT"
        ms_PropName(11) = "PARACHOR"
        ms_PropName(12) = "SMELT"
        ms_PropName(13) = "CPMELT"
        ms_PropName(14) = "MCRKS1"
        ms_PropName(15) = "MCRKS2"
        ms_PropName(16) = "MCRKS3"
        ms_PropName(17) = "VSRKS1"
        ms_PropName(18) = "VSRKS2"
        ms_PropName(19) = "VSRKS3"
        ms_PropName(20) = "OMARKS"
        ms_PropName(21) = "OMBRKS"
        ms_PropName(22) = "MCPR1"
        ms_PropName(23) = "MCPR2"
        ms_PropName(24) = "MCPR3"
        ms_PropName(25) = "VSPR1"
        ms_PropName(26) = "VSPR2"
        ms_PropName(27) = "VSPR3"
        ms_PropName(28) = "OMAPR"
        ms_PropName(29) = "OMBPR"
        ms_PropName(30) = "REFVISST"
        ms_PropName(31) = "REFVISPD"
        ms_PropName(32) = "REFVISTW"
        ms_PropName(33) = "REFVISLB"
        ms_PropName(34) = "VCLBC"

    End Sub

    ''' <summary>
    ''' Writes a loaded value into a cell unless the user changed it and has not yet sent it: a red
    ''' cell in a row whose status is "1" is left as it is. A blank red cell turns black before
    ''' being filled, so a cleared entry in an unflagged row shows as a calculated value again.
    ''' </summary>
    Private Sub UpdateCompProp(ByVal pCell As FarPoint.Win.Spread.Cell, ByVal pValue As String)

        If pCell.ForeColor = UserEnteredValueColour Then
            Dim li_EditStatusCell As FarPoint.Win.Spread.Cell = fpsStandardProp.ActiveSheet.Cells(pCell.Row.Index, mi_EditStatusCol)
            'If the property has been modified then dont change the cell value.
            If li_EditStatusCell.Text = "1" Then Exit Sub
            If String.IsNullOrEmpty(pCell.Text.Trim()) Then pCell.ForeColor = CalculatedValueColour
        End If

        pCell.Text = pValue


    End Sub

    ''' <summary>
    ''' Converts values already in the grids when a header's unit differs from the current InUnit
    ''' entry, then rewrites the headers to match. Each group is tested by one header cell.
    ''' Temperature covers standard columns 4, 8 and 9; pressure column 5; volume column 7 and
    ''' extended column 24; enthalpy column 10. Surface tension covers extended columns 2 and 3, and
    ''' the last group extended columns 20 to 23.
    ''' </summary>
    Private Sub ConvertPFValues()

        Dim strValue, Ps_StdTempUnit, Ps_StdPresUnit, Ps_StdVolUnit, Ps_StdHeadUnit, Ps_ExtSurfUnit, Ps_ExtDenUnit As String
        Dim li_CurrentRow As Integer

        'Standard Properties
        Ps_StdTempUnit = fpsStandardProp.ActiveSheet.ColumnHeader.Cells(1, 4).Text
        Ps_StdPresUnit = fpsStandardProp.ActiveSheet.ColumnHeader.Cells(1, 5).Text
        Ps_StdVolUnit = fpsStandardProp.ActiveSheet.ColumnHeader.Cells(1, 7).Text
        Ps_StdHeadUnit = fpsStandardProp.ActiveSheet.ColumnHeader.Cells(1, 10).Text

        'Extended Properties
        Ps_ExtSurfUnit = fpsExtendedProp.ActiveSheet.ColumnHeader.Cells(2, 2).Text
        Ps_ExtDenUnit = fpsExtendedProp.ActiveSheet.ColumnHeader.Cells(2, 20).Text

        'Temperature
        If Ps_StdTempUnit <> InUnit(2) Then

            For li_CurrentRow = 1 To fpsStandardProp.ActiveSheet.Rows.Count
                strValue = fpsStandardProp.ActiveSheet.Cells(li_CurrentRow - 1, 4).Text
                ' Len acts as the condition, so any non-empty text is converted and blank cells
                ' stay blank.
                If Len(strValue) Then
                    UnT(Ps_StdTempUnit, InUnit(2), strValue, 10)
                    fpsStandardProp.ActiveSheet.Cells(li_CurrentRow - 1, 4).Text = MF_CStr(Trim(strValue))
                End If
                strValue = fpsStandardProp.ActiveSheet.Cells(li_CurrentRow - 1, 8).Text
                If Len(strValue) Then
                    UnT(Ps_StdTempUnit, InUnit(2), strValue, 10)
                    fpsStandardProp.ActiveSheet.Cells(li_CurrentRow - 1, 8).Text = MF_CStr(Trim(strValue))
                End If
                strValue = fpsStandardProp.ActiveSheet.Cells(li_CurrentRow - 1, 9).Text
                If Len(strValue) Then
                    UnT(Ps_StdTempUnit, InUnit(2), strValue, 10)
                    fpsStandardProp.ActiveSheet.Cells(li_CurrentRow - 1, 9).Text = MF_CStr(Trim(strValue))
                End If
            Next
            fpsStandardProp.ActiveSheet.ColumnHeader.Cells(1, 4).Text = InUnit(2)
            fpsStandardProp.ActiveSheet.ColumnHeader.Cells(1, 8).Text = InUnit(2)
            fpsStandardProp.ActiveSheet.ColumnHeader.Cells(1, 9).Text = InUnit(2)
        End If

        'Pressure

        If Ps_StdPresUnit <> InUnit(3) Then

            For li_CurrentRow = 1 To fpsStandardProp.ActiveSheet.Rows.Count
                strValue = fpsStandardProp.ActiveSheet.Cells(li_CurrentRow - 1, 5).Text
                If Len(strValue) Then
                    UnP(Ps_StdPresUnit, InUnit(3), strValue, 10)
                    fpsStandardProp.ActiveSheet.Cells(li_CurrentRow - 1, 5).Text = MF_CStr(Trim(strValue))
                End If
            Next

            fpsStandardProp.ActiveSheet.ColumnHeader.Cells(1, 5).Text = InUnit(3)
        End If

        'Volume
        If Ps_StdVolUnit <> InUnit(4) Then

            For li_CurrentRow = 1 To fpsStandardProp.ActiveSheet.Rows.Count
                strValue = fpsStandardProp.ActiveSheet.Cells(li_CurrentRow - 1, 7).Text
                If Len(strValue) Then
                    UnVol(Ps_StdVolUnit, InUnit(4), strValue, 10)
                    fpsStandardProp.ActiveSheet.Cells(li_CurrentRow - 1, 7).Text = MF_CStr(Trim(strValue))
                End If
            Next

            fpsStandardProp.ActiveSheet.ColumnHeader.Cells(1, 7).Text = InUnit(4)

            ' Extended column 24 shares the volume unit of standard column 7, so the same test
            ' drives its conversion.
            For li_CurrentRow = 0 To fpsExtendedProp.ActiveSheet.Rows.Count - 1
                strValue = fpsExtendedProp.ActiveSheet.Cells(li_CurrentRow, 24).Text
                If Len(strValue) Then
                    UnVol(Ps_StdVolUnit, InUnit(4), strValue, 10)
                    fpsExtendedProp.ActiveSheet.Cells(li_CurrentRow, 24).Text = MF_CStr(Trim(strValue))
                End If
            Next

            fpsExtendedProp.ActiveSheet.ColumnHeader.Cells(2, 24).Text = InUnit(4)

        End If

        'Enthalpy
        If Ps_StdHeadUnit <> InUnit(5) Then

            For li_CurrentRow = 1 To fpsStandardProp.ActiveSheet.Rows.Count
                strValue = fpsStandardProp.ActiveSheet.Cells(li_CurrentRow - 1, 10).Text
                If Len(strValue) Then
                    UnH(Ps_StdHeadUnit, InUnit(5), strValue, 10)
                    fpsStandardProp.ActiveSheet.Cells(li_CurrentRow - 1, 10).Text = MF_CStr(Trim(strValue))
                End If
            Next

            fpsStandardProp.ActiveSheet.ColumnHeader.Cells(1, 10).Text = InUnit(5)

        End If

        'Surface tension
        If Ps_ExtSurfUnit <> InUnit(6) Then

            For li_CurrentRow = 1 To fpsExtendedProp.ActiveSheet.Rows.Count
                strValue = fpsExtendedProp.ActiveSheet.Cells(li_CurrentRow - 1, 2).Text
                If Len(strValue) Then
                    UnS(Ps_ExtSurfUnit, InUnit(6), strValue, 10)
                    fpsExtendedProp.ActiveSheet.Cells(li_CurrentRow - 1, 2).Text = MF_CStr(Trim(strValue))
                End If
                strValue = fpsExtendedProp.ActiveSheet.Cells(li_CurrentRow - 1, 3).Text
                If Len(strValue) Then
                    UnS(Ps_ExtSurfUnit, InUnit(6), strValue, 10)
                    fpsExtendedProp.ActiveSheet.Cells(li_CurrentRow - 1, 3).Text = MF_CStr(Trim(strValue))
                End If
            Next

            fpsExtendedProp.ActiveSheet.ColumnHeader.Cells(2, 2).Text = InUnit(6)
            fpsExtendedProp.ActiveSheet.ColumnHeader.Cells(2, 3).Text = InUnit(6)

        End If

        'Density

        If Ps_ExtDenUnit <> InUnit(7) Then

            For li_CurrentRow = 1 To fpsExtendedProp.ActiveSheet.Rows.Count
                strValue = fpsExtendedProp.ActiveSheet.Cells(li_CurrentRow - 1, 20).Text
                If Len(strValue) Then
                    UnVis(Ps_ExtDenUnit, InUnit(7), strValue, 10)
                    fpsExtendedProp.ActiveSheet.Cells(li_CurrentRow - 1, 20).Text = MF_CStr(Trim(strValue))
                End If

                strValue = fpsExtendedProp.ActiveSheet.Cells(li_CurrentRow - 1, 21).Text
                If Len(strValue) Then
                    UnVis(Ps_ExtDenUnit, InUnit(7), strValue, 10)
                    fpsExtendedProp.ActiveSheet.Cells(li_CurrentRow - 1, 21).Text = MF_CStr(Trim(strValue))
                End If

                strValue = fpsExtendedProp.ActiveSheet.Cells(li_CurrentRow - 1, 22).Text
                If Len(strValue) Then
                    UnVis(Ps_ExtDenUnit, InUnit(7), strValue, 10)
                    fpsExtendedProp.ActiveSheet.Cells(li_CurrentRow - 1, 22).Text = MF_CStr(Trim(strValue))
                End If
                strValue = fpsExtendedProp.ActiveSheet.Cells(li_CurrentRow - 1, 23).Text
                If Len(strValue) Then
                    UnVis(Ps_ExtDenUnit, InUnit(7), strValue, 10)
                    fpsExtendedProp.ActiveSheet.Cells(li_CurrentRow - 1, 23).Text = MF_CStr(Trim(strValue))
                End If

            Next li_CurrentRow
            fpsExtendedProp.ActiveSheet.ColumnHeader.Cells(2, 20).Text = InUnit(7)
            fpsExtendedProp.ActiveSheet.ColumnHeader.Cells(2, 21).Text = InUnit(7)
            fpsExtendedProp.ActiveSheet.ColumnHeader.Cells(2, 22).Text = InUnit(7)
            fpsExtendedProp.ActiveSheet.ColumnHeader.Cells(2, 23).Text = InUnit(7)
        End If

    End Sub


    '10-SEP-2002 (v.4.0.7). To Find whether all cells in a row is empty.
    Private Function IsRowEmpty(ByVal pIndex As Integer) As Boolean

        Dim lCurCellStd As FarPoint.Win.Spread.Cell
        Dim lCurCellExt As FarPoint.Win.Spread.Cell
        Dim i As Integer

        ' Covers the name and property columns of the standard sheet, leaving out index and
        ' status, then every extended column including the type. A row with only a type chosen is
        ' therefore not empty.
        For i = 0 To fpsStandardProp.ActiveSheet.ColumnCount - 3
            lCurCellStd = fpsStandardProp.ActiveSheet.Cells(pIndex, i)
            If Not String.IsNullOrEmpty(lCurCellStd.Text.Trim()) Then Return False
        Next

        For i = 0 To fpsExtendedProp.ActiveSheet.ColumnCount - 1
            lCurCellExt = fpsExtendedProp.ActiveSheet.Cells(pIndex, i)
            If Not String.IsNullOrEmpty(lCurCellExt.Text.Trim()) Then Return False
        Next

        Return True


    End Function

    ''' <summary>
    ''' Appends " NAME value" to pPropStr for a cell that is both red and tagged "1", or " NAME *"
    ''' when such a cell is blank; unmarked cells add nothing. The keyword is ms_PropName(column +
    ''' pPropOffset), so standard column 1 gives MW and extended column 2 with offset 10 gives
    ''' SMELT. Returns False only when ValidatePFValues rejects the value, leaving the tag set.
    ''' Otherwise the tag is cleared so the value is not sent twice.
    ''' </summary>
    Private Function GetPropInputCmd(ByVal pColHeader As String, ByVal pCell As FarPoint.Win.Spread.Cell, ByVal pCompName As String, ByVal pPropOffset As Integer, ByRef pPropStr As String) As Boolean

        Dim Pb_CellValueChanged As Boolean

        If pCell.ForeColor = UserEnteredValueColour Then Pb_CellValueChanged = True Else Pb_CellValueChanged = False

        Dim lText As String = pCell.Text.Trim()
        'cell tagged for an entry from user has been found.....

        If Pb_CellValueChanged AndAlso pCell.Tag = "1" Then
            If lText.Length = 0 Then
                pPropStr = pPropStr & " " & ms_PropName(pCell.Column.Index + pPropOffset) & " *"
            Else
                If ValidatePFValues(ms_PropName(pCell.Column.Index + pPropOffset), lText, pColHeader, pCompName) Then
                    pPropStr = pPropStr & " " & ms_PropName(pCell.Column.Index + pPropOffset) & " " & lText
                Else : Return False
                End If
            End If
            pCell.Tag = ""
        End If

        Return True

    End Function


    ''' <summary>
    ''' Writes the current unit names into header row 1 of the standard sheet and row 2 of the
    ''' extended sheet, the same cells ConvertPFValues reads to detect a unit change.
    ''' </summary>
    Private Sub SetUnitsLabels()

        fpsStandardProp.ActiveSheet.ColumnHeader.Cells(1, 4).Text = InUnit(2)
        fpsStandardProp.ActiveSheet.ColumnHeader.Cells(1, 8).Text = InUnit(2)
        fpsStandardProp.ActiveSheet.ColumnHeader.Cells(1, 9).Text = InUnit(2)
        fpsStandardProp.ActiveSheet.ColumnHeader.Cells(1, 5).Text = InUnit(3)
        fpsStandardProp.ActiveSheet.ColumnHeader.Cells(1, 7).Text = InUnit(4)
        fpsStandardProp.ActiveSheet.ColumnHeader.Cells(1, 10).Text = InUnit(5)

        fpsExtendedProp.ActiveSheet.ColumnHeader.Cells(2, 2).Text = InUnit(6)
        fpsExtendedProp.ActiveSheet.ColumnHeader.Cells(2, 3).Text = InUnit(6)
        fpsExtendedProp.ActiveSheet.ColumnHeader.Cells(2, 20).Text = InUnit(7)
        fpsExtendedProp.ActiveSheet.ColumnHeader.Cells(2, 21).Text = InUnit(7)
        fpsExtendedProp.ActiveSheet.ColumnHeader.Cells(2, 22).Text = InUnit(7)
        fpsExtendedProp.ActiveSheet.ColumnHeader.Cells(2, 23).Text = InUnit(7)
        fpsExtendedProp.ActiveSheet.ColumnHeader.Cells(2, 24).Text = InUnit(4)

    End Sub

    ''' <summary>
    ''' Requests the component's data with a show command, then scans MFOutputText once per
    ''' property. For each name found, the value is read from character 25 of that line up to the
    ''' carriage return, at most 12 characters, trimmed and passed through Val. A line whose
    ''' carriage return sits at character 40 gives 15 characters, cut to 12, so characters 25 to 36
    ''' are read. A missing name, or a line ending at or before character 25, leaves the slot empty.
    ''' </summary>
    Private Sub MFGetPFProps(ByRef CompName As String, ByRef PropValues() As String, ByVal PropNam() As String)
        Dim Pi_CommandErrFlag, Pi_ErrorLen As Integer
        Dim Ps_CommandString As String                 'Record Typed On Command-Line
        Dim i As Integer
        Dim lLength As Integer
        Dim sz As Double
        Dim temp As String
        Dim pos As Integer
        Dim lPosL As Integer

        ' PropValues is ByRef, so ReDim hands the caller a new array with slots 0 to 34.
        ReDim PropValues(NPROPS)

        Ps_CommandString = "show components """ & CompName & """ data;"
        MFCmdIn(Ps_CommandString, Pi_ErrorLen, Pi_CommandErrFlag)

        For i = 1 To NPROPS
            temp = MFOutputText
            pos = InStr(temp, PropNam(i))
            If pos > 0 Then temp = Mid(temp, pos)
            lPosL = InStr(temp, vbCr)
            If pos = 0 Or lPosL <= 25 Then
                PropValues(i) = vbNullString
            Else
                lLength = lPosL - 25
                If lLength > 12 Then lLength = 12
                temp = Trim(Mid(temp, 25, lLength))
                If Len(temp) Then
                    sz = Val(temp)
                    ' Val returns 0 for text without a leading number, so such entries come back
                    ' as "0".
                    PropValues(i) = sz
                Else : PropValues(i) = temp
                End If
            End If
        Next

    End Sub

    '10-SEP-2002 (v.4.0.7). Removes the entries pointed by the list
    Private Sub ClearAmbiguousEntries(ByVal pListToRemove As List(Of Integer))

        Dim PRowCount As Integer
        Dim i As Integer

        ' List entries are row positions from before any removal, so each is shifted down by the
        ' number already removed, and the list must be ascending. For rows 3 and 7, row 3 goes
        ' first and then row 6, which held the old row 7. Both sheets lose the same rows before
        ' the grid is padded back to 25.
        For i = 0 To pListToRemove.Count - 1

            fpsStandardProp.ActiveSheet.Rows.Remove(pListToRemove(i) - PRowCount, 1)
            fpsExtendedProp.ActiveSheet.Rows.Remove(pListToRemove(i) - PRowCount, 1)
            PRowCount += 1
        Next

        For i = fpsStandardProp.ActiveSheet.RowCount To mi_DEFAULTROWS - 1
            AddRow(False)
        Next

    End Sub

    ''' <summary>
    ''' Widens the last visible column so the columns fill the grid's width. The starting amount is
    ''' the last visible row header column's width when a row header is shown, otherwise the border
    ''' size for the border style. Column widths are added to it, and the remainder after two 3D
    ''' borders and the vertical scroll bar goes to the last column if positive. Without a
    ''' horizontal scroll bar: width 600, row header 40, two earlier columns of 100, 3D border 2 and
    ''' scroll bar 17 give 600 - 240 - 4 - 17 = 339.
    ''' </summary>
    Private Sub ExtendRightColumnPFInput(ByRef aSheetObject As FarPoint.Win.Spread.FpSpread)

        Dim i, lLastSpreadViewColumn As Integer
        Dim scrollBarWidth As Integer
        scrollBarWidth = SystemInformation.VerticalScrollBarWidth

        Dim border3DSize As Integer
        border3DSize = SystemInformation.Border3DSize.Width

        Dim borderSize As Integer
        borderSize = SystemInformation.BorderSize.Width

        Dim addedBorderSize As Integer ' default to having no border added

        Select Case (aSheetObject.BorderStyle)
            Case System.Windows.Forms.BorderStyle.Fixed3D
                addedBorderSize = border3DSize
            Case System.Windows.Forms.BorderStyle.FixedSingle
                addedBorderSize = borderSize
        End Select

        For i = aSheetObject.ActiveSheet.ColumnCount - 1 To 0 Step -1
            If aSheetObject.ActiveSheet.Columns(i).Visible Then
                lLastSpreadViewColumn = i
                Exit For
            End If
        Next i

        If aSheetObject.ActiveSheet.RowHeader.Visible Then
            For i = 0 To aSheetObject.ActiveSheet.RowHeader.ColumnCount - 1
                If aSheetObject.ActiveSheet.RowHeader.Columns(i).Visible Then
                    addedBorderSize = aSheetObject.ActiveSheet.RowHeader.Columns(i).Width
                End If
            Next i
        End If

        ' With a horizontal scroll bar, the last column first takes the width of the one before
        ' it, and widths are added from the leftmost visible column. If they exceed the grid width
        ' nothing more changes; otherwise the last column's own width is taken off again. Without
        ' the scroll bar the grid is scrolled back to column 0.
        If aSheetObject.HorizontalScrollBar.Size.Width > 0 Then

            With aSheetObject.ActiveSheet

                .Columns(lLastSpreadViewColumn).Width = .Columns(lLastSpreadViewColumn - 1).Width
            End With

            For i = aSheetObject.GetViewportLeftColumn(0) To lLastSpreadViewColumn
                If aSheetObject.ActiveSheet.Columns(i).Visible Then
                    addedBorderSize = CInt(addedBorderSize + aSheetObject.ActiveSheet.Columns(i).Width)
                    If addedBorderSize > aSheetObject.Width Then Exit Sub
                End If
            Next i

            addedBorderSize = CInt(addedBorderSize - aSheetObject.ActiveSheet.Columns(lLastSpreadViewColumn).Width)
        Else
            For i = 0 To lLastSpreadViewColumn - 1
                addedBorderSize = CInt(addedBorderSize + aSheetObject.ActiveSheet.Columns(i).Width)
            Next i
            aSheetObject.SetViewportLeftColumn(0, 0)
        End If

        addedBorderSize = aSheetObject.Width - addedBorderSize - 2 * border3DSize - aSheetObject.VerticalScrollBar.Size.Width

        If addedBorderSize > 0 Then
            aSheetObject.ActiveSheet.Columns(lLastSpreadViewColumn).Width = addedBorderSize
        End If

    End Sub

    Private Sub fpsStandardProp_LeftChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles fpsStandardProp.LeftChange, fpsExtendedProp.LeftChange
        ' Only a real horizontal scroll refits the last column.
        If e.OldLeft <> e.NewLeft Then
            ExtendRightColumnPFInput(sender)
        End If
    End Sub

    Private Sub fpsStandardProp_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles fpsStandardProp.ColumnWidthChanged, fpsExtendedProp.ColumnWidthChanged
        ExtendRightColumnPFInput(sender)
    End Sub
    Private Sub frmPFInput_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Both grids are refitted whenever the form is resized.
        ExtendRightColumnPFInput(fpsStandardProp)
        ExtendRightColumnPFInput(fpsExtendedProp)
    End Sub
    '  Cut and Paste actions are handled here
    Public Sub PFInputSpreadCutPaste(ByVal pSpread As FarPoint.Win.Spread.FpSpread)
        Dim Col As Integer
        Dim Row As Integer

        ' Marks every cell in the first selection range as a user entry, column by column, through
        ' fpsData_ChangeEventCode; with nothing selected it returns at once.
        Dim selection As CellRange = pSpread.ActiveSheet.GetSelection(0)

        If selection Is Nothing Then
            Exit Sub
        End If

        For Col = selection.Column To selection.Column + selection.ColumnCount - 1
            For Row = selection.Row To selection.Row + selection.RowCount - 1
                fpsData_ChangeEventCode(pSpread, Row, Col)
            Next Row
        Next Col
    End Sub

#End Region

End Class
