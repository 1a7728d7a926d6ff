' Stand-in for the FarPoint Spread grid control (FarPoint.Win.Spread.FpSpread): a ContainerControl hosting a
' DataGridView in virtual mode that shows the active sheet's cells, raises the spread's events from the
' grid's own (Change, LeaveCell, EditModeOn/Off, CellClick, ButtonClicked, ComboCloseUp, clipboard,
' scrolling, column widths), and prints or previews a sheet through System.Drawing.Printing.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms
Imports System.Xml

Namespace FarPoint.Win.Spread

    ''' <summary>
    ''' Imitates the spread grid with a virtual-mode DataGridView. Sheet changes mark the view
    ''' dirty, and a posted SyncView rebuilds columns, rows, frozen parts, selection and the current
    ''' cell from the active sheet. Grid callbacks read and write cell text through the sheet and
    ''' are turned into spread events, while mSyncing mutes those callbacks as the grid is set from
    ''' the sheet. Unlike the library control, it has a single scrolling area instead of split
    ''' viewports, folds a grid selection into one range, and prints only text and grid boxes.
    ''' </summary>
    Public Class FpSpread
        ' A container, so that while its inner grid has the focus the form's ActiveControl is the
        ' spread itself, as callers check (TypeOf ActiveForm.ActiveControl Is FpSpread).
        Inherits ContainerControl
        Implements ISupportInitialize

        Private WithEvents mGrid As SpreadGrid
        Private ReadOnly mSheets As New SheetViewCollection
        Private ReadOnly mNamedStyles As New NamedStyleCollection
        Private ReadOnly mInputMaps() As InputMap = {New InputMap, New InputMap}
        Private mActiveSheetIndex As Integer
        Private mInit As Boolean
        Private mDirty As Boolean = True
        Private mSyncPosted As Boolean
        Private mSyncing As Integer
        Private mPending As Boolean
        Private mPendingRow As Integer, mPendingColumn As Integer
        Private mTop As Integer, mLeft As Integer
        Private mPreview As PrintPreviewDialog
        Private mHPolicy As ScrollBarPolicy, mVPolicy As ScrollBarPolicy

        Public Event Change As EventHandler(Of ChangeEventArgs)
        Public Event LeaveCell As EventHandler(Of LeaveCellEventArgs)
        Public Event EditModeOn As EventHandler
        Public Event EditModeOff As EventHandler
        Public Event CellClick As EventHandler(Of CellClickEventArgs)
        Public Event ButtonClicked As EventHandler(Of EditorNotifyEventArgs)
        Public Event ComboCloseUp As EventHandler(Of EditorNotifyEventArgs)
        Public Event ClipboardPasting As EventHandler(Of ClipboardPastingEventArgs)
        Public Event ClipboardPasted As EventHandler(Of ClipboardPastedEventArgs)
        Public Event LeftChange As EventHandler(Of LeftChangeEventArgs)
        Public Event TopChange As EventHandler(Of TopChangeEventArgs)
        Public Event ColumnWidthChanged As EventHandler(Of ColumnWidthChangedEventArgs)
        Public Event PrintPreviewShowing As EventHandler(Of PrintPreviewShowingEventArgs)

        Public Sub New()
            mSheets.Owner = Me
            mGrid = New SpreadGrid(Me) With {
                .Dock = DockStyle.Fill, .VirtualMode = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                .AllowUserToOrderColumns = False, .AllowUserToResizeRows = False, .SelectionMode = DataGridViewSelectionMode.CellSelect,
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2, .ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable,
                .BorderStyle = System.Windows.Forms.BorderStyle.None, .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing,
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing, .StandardTab = True}
            mGrid.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.True
            Controls.Add(mGrid)
        End Sub

        ' ---- settings that are kept ----
        Public Property AllowUndo As Boolean = True
        ''' <summary>
        ''' Apart from AllowCellOverflow and AutoClipboard, the settings in this block are only
        ''' stored and never read in this class. Features they govern in the library control, such
        ''' as undo, dragging columns, split boxes, skins, the tab strip ratio and text tips, have
        ''' no effect here.
        ''' </summary>
        Public Property AllowCellOverflow As Boolean
        Public Property AllowColumnMove As Boolean
        Public Property AllowEditOverflow As Boolean
        Public Property AutoClipboard As Boolean = True
        Public Property ClipboardOptions As ClipboardOptions = ClipboardOptions.AllHeaders
        Public Property ColumnSplitBoxPolicy As SplitBoxPolicy
        Public Property RowSplitBoxPolicy As SplitBoxPolicy
        Public Property EditModeReplace As Boolean
        Public Property FocusRenderer As Object
        Public Property RetainSelectionBlock As Boolean = True
        Public Property ScrollBarTrackPolicy As ScrollBarTrackPolicy
        Public Property Skin As SpreadSkin
        Public Property TabStripRatio As Double = 0.5
        Public Property TextTipAppearance As TipAppearance
        Public Property TitleInfo As New TitleInfo
        Public Property VisualStyles As FarPoint.Win.VisualStyles
        Private ReadOnly mHBar As New FpScrollBar
        Private ReadOnly mVBar As New FpScrollBar
        ''' <summary>
        ''' The returned bar is a separate object that only gets the grid bar's size, or an empty
        ''' size while that bar is hidden, on each read. Setting its properties does not change the
        ''' grid, unlike the library, where this is the control's own scroll bar.
        ''' </summary>
        Public ReadOnly Property HorizontalScrollBar As FpScrollBar
            Get
                EnsureSynced()
                mHBar.Size = mGrid.BarSize(False)
                Return mHBar
            End Get
        End Property
        Public ReadOnly Property VerticalScrollBar As FpScrollBar
            Get
                EnsureSynced()
                mVBar.Size = mGrid.BarSize(True)
                Return mVBar
            End Get
        End Property

        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
            Get
                Return mHPolicy
            End Get
            Set(ByVal value As ScrollBarPolicy)
                mHPolicy = value : ApplyScrollBars()
            End Set
        End Property
        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
            Get
                Return mVPolicy
            End Get
            Set(ByVal value As ScrollBarPolicy)
                mVPolicy = value : ApplyScrollBars()
            End Set
        End Property
        ''' <summary>
        ''' Only Never hides a bar. Always and AsNeeded both map to the DataGridView's bars, which
        ''' the grid shows only when the content overflows, unlike the library's Always policy,
        ''' which keeps the bar shown.
        ''' </summary>
        Private Sub ApplyScrollBars()
            Dim h As Boolean = mHPolicy <> ScrollBarPolicy.Never, v As Boolean = mVPolicy <> ScrollBarPolicy.Never
            mGrid.ScrollBars = If(h AndAlso v, ScrollBars.Both, If(h, ScrollBars.Horizontal, If(v, ScrollBars.Vertical, ScrollBars.None)))
        End Sub

        Public Property BorderStyle As System.Windows.Forms.BorderStyle
            Get
                Return mGrid.BorderStyle
            End Get
            Set(ByVal value As System.Windows.Forms.BorderStyle)
                mGrid.BorderStyle = value
            End Set
        End Property

        Public Overrides Property AllowDrop As Boolean
            Get
                Return MyBase.AllowDrop
            End Get
            Set(ByVal value As Boolean)
                MyBase.AllowDrop = value
                mGrid.AllowDrop = value
            End Set
        End Property

        Public ReadOnly Property Sheets As SheetViewCollection
            Get
                Return mSheets
            End Get
        End Property
        Public ReadOnly Property NamedStyles As NamedStyleCollection
            Get
                Return mNamedStyles
            End Get
        End Property

        Public Property ActiveSheetIndex As Integer
            Get
                Return mActiveSheetIndex
            End Get
            Set(ByVal value As Integer)
                mActiveSheetIndex = value
                mDirty = True : RequestSync()
            End Set
        End Property
        Public Property ActiveSheet As SheetView
            Get
                If mActiveSheetIndex < 0 OrElse mActiveSheetIndex >= mSheets.Count Then Return Nothing
                Return mSheets(mActiveSheetIndex)
            End Get
            Set(ByVal value As SheetView)
                ActiveSheetIndex = mSheets.List.IndexOf(value)
            End Set
        End Property

        Public Function GetInputMap(ByVal pMode As InputMapMode) As InputMap
            Return mInputMaps(CInt(pMode))
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInit = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInit = False
            mDirty = True : RequestSync()
        End Sub

        ' ---- keeping the grid in step with the sheet ----
        Friend Sub SheetChanged(ByVal pSheet As SheetView, ByVal pStructural As Boolean)
            If pSheet IsNot ActiveSheet Then Exit Sub
            If pStructural Then
                mDirty = True : RequestSync()
            ElseIf Not mInit Then
                mGrid.Invalidate()
            End If
        End Sub

        Private Sub RequestSync()
            If mInit OrElse mSyncPosted OrElse Not IsHandleCreated Then Exit Sub
            mSyncPosted = True
            BeginInvoke(New MethodInvoker(AddressOf SyncView))
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            mDirty = True : SyncView()
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            mGrid.Focus()
        End Sub

        Friend Sub EnsureSynced()
            If mDirty AndAlso Not mInit Then SyncView()
        End Sub

        Private Function KindOf(ByVal ct As CellType.BaseCellType) As Integer
            Return If(ct Is Nothing, 0, ct.Kind)
        End Function

        ' The grid holds text and check box cells; combo box cells are text cells edited through mCombo.
        Private Function NewColumn(ByVal ct As CellType.BaseCellType) As DataGridViewColumn
            If KindOf(ct) = 2 Then Return New DataGridViewCheckBoxColumn
            Return New DataGridViewTextBoxColumn
        End Function

        Private Function NewCell(ByVal ct As CellType.BaseCellType) As DataGridViewCell
            If KindOf(ct) = 2 Then Return New DataGridViewCheckBoxCell
            Return New DataGridViewTextBoxCell
        End Function

        Private Sub SyncView()
            mSyncPosted = False
            If mInit OrElse Not mDirty Then Exit Sub
            mDirty = False
            mSyncing += 1
            Try
                Dim s As SheetView = ActiveSheet
                If s Is Nothing Then
                    mGrid.RowCount = 0 : mGrid.Columns.Clear()
                    Exit Sub
                End If
                ' columns, one grid column kind per sheet column
                Dim n As Integer = s.ColumnCount
                While mGrid.Columns.Count > n
                    mGrid.Columns.RemoveAt(mGrid.Columns.Count - 1)
                End While
                For c As Integer = 0 To n - 1
                    Dim ct As CellType.BaseCellType = s.DataArea.CellTypeOf(-1, c)
                    Dim gc As DataGridViewColumn = If(c < mGrid.Columns.Count, mGrid.Columns(c), Nothing)
                    Dim want As DataGridViewColumn = NewColumn(ct)
                    If gc Is Nothing OrElse gc.GetType() IsNot want.GetType() Then
                        If gc IsNot Nothing Then mGrid.Columns.RemoveAt(c)
                        want.SortMode = DataGridViewColumnSortMode.NotSortable
                        mGrid.Columns.Insert(c, want)
                        gc = want
                    End If
                    Dim col As Column = s.Columns(c)
                    gc.HeaderText = s.ColumnHeaderText(c)
                    gc.Width = Math.Max(CInt(col.Width), 2)
                    gc.Visible = col.Visible AndAlso col.Width > 0
                    gc.Resizable = If(col.Resizable, DataGridViewTriState.True, DataGridViewTriState.False)
                    gc.Frozen = c < s.FrozenColumnCount
                    gc.ReadOnly = KindOf(ct) = 2
                Next
                ' rows
                Dim defH As Integer = Math.Max(CInt(s.Rows.Default.Height), 3)
                If mGrid.RowTemplate.Height <> defH Then
                    mGrid.RowCount = 0
                    mGrid.RowTemplate.Height = defH
                End If
                mGrid.RowCount = If(n = 0, 0, s.RowCount)
                If n > 0 Then
                    For Each kv As KeyValuePair(Of Integer, Row) In s.DataArea.RowObjs
                        If kv.Key < s.RowCount AndAlso kv.Value.mHeight >= 0 Then mGrid.Rows(kv.Key).Height = Math.Max(CInt(kv.Value.mHeight), 3)
                    Next
                    For r As Integer = 0 To Math.Min(s.FrozenRowCount, s.RowCount) - 1
                        mGrid.Rows(r).Frozen = True
                    Next
                    ' cells whose own cell type differs from their column's
                    For Each rkv As KeyValuePair(Of Integer, Dictionary(Of Integer, CellData)) In s.DataArea.Data
                        If rkv.Key >= s.RowCount Then Continue For
                        For Each ckv As KeyValuePair(Of Integer, CellData) In rkv.Value
                            Dim cd As CellData = ckv.Value
                            If ckv.Key >= n OrElse ((cd.Style Is Nothing OrElse cd.Style.mCellType Is Nothing) AndAlso String.IsNullOrEmpty(cd.StyleName)) Then Continue For
                            Dim ct As CellType.BaseCellType = s.DataArea.CellTypeOf(rkv.Key, ckv.Key)
                            If (KindOf(ct) = 2) <> (KindOf(s.DataArea.CellTypeOf(-1, ckv.Key)) = 2) Then
                                mGrid.Rows(rkv.Key).Cells(ckv.Key) = NewCell(ct)
                                mGrid.Rows(rkv.Key).Cells(ckv.Key).ReadOnly = KindOf(ct) = 2
                            End If
                        Next
                    Next
                End If
                ' headers, grid lines, colours
                mGrid.ColumnHeadersVisible = s.ColumnHeaderVisible
                Dim hh As Integer = 0
                For r As Integer = 0 To s.HeaderArea.RowCount - 1
                    hh += CInt(s.HeaderArea.GetRow(r).Height)
                Next
                If s.ColumnHeaderVisible Then mGrid.ColumnHeadersHeight = Math.Max(hh, 4)
                If s.HeaderArea.DefaultStyle.Font IsNot Nothing Then mGrid.ColumnHeadersDefaultCellStyle.Font = s.HeaderArea.DefaultStyle.Font
                mGrid.RowHeadersVisible = s.RowHeaderVisible
                Dim rw As Integer = 0
                For c As Integer = 0 To s.RowHeaderArea.ColumnCount - 1
                    If s.RowHeaderArea.GetColumn(c).Visible Then rw += CInt(s.RowHeaderArea.GetColumn(c).Width)
                Next
                If s.RowHeaderVisible Then mGrid.RowHeadersWidth = Math.Max(rw, 4)
                Dim hl As Boolean = s.HorizontalGridLine.Type <> GridLineType.None, vl As Boolean = s.VerticalGridLine.Type <> GridLineType.None
                mGrid.CellBorderStyle = If(hl AndAlso vl, DataGridViewCellBorderStyle.Single, If(hl, DataGridViewCellBorderStyle.SingleHorizontal, If(vl, DataGridViewCellBorderStyle.SingleVertical, DataGridViewCellBorderStyle.None)))
                mGrid.BackgroundColor = s.GrayAreaBackColor
                mGrid.DefaultCellStyle.SelectionBackColor = s.SelectionBackColor
                mGrid.DefaultCellStyle.SelectionForeColor = Color.Black
                SyncCurrentCell()
                SyncSelection()
                mGrid.Invalidate()
            Catch ex As Exception
                Debug.WriteLine("FpSpread sync: " & ex.Message)
            Finally
                mSyncing -= 1
            End Try
        End Sub

        Private Sub SyncCurrentCell()
            Dim s As SheetView = ActiveSheet
            If s Is Nothing OrElse mGrid.RowCount = 0 OrElse mGrid.ColumnCount = 0 Then Exit Sub
            Dim r As Integer = Math.Min(s.ActiveRowIndex, mGrid.RowCount - 1), c As Integer = Math.Min(s.ActiveColumnIndex, mGrid.ColumnCount - 1)
            If Not mGrid.Columns(c).Visible Then Exit Sub
            If mGrid.CurrentCell Is Nothing OrElse mGrid.CurrentCell.RowIndex <> r OrElse mGrid.CurrentCell.ColumnIndex <> c Then
                mGrid.CurrentCell = mGrid(c, r)
            End If
        End Sub

        Private Sub SyncSelection()
            Dim s As SheetView = ActiveSheet
            mGrid.ClearSelection()
            If s Is Nothing Then Exit Sub
            ' A range that is not the whole sheet and covers more than 50000 cells is left
            ' unselected in the grid, though it stays in the sheet's Selections. The library
            ' control shows such a selection.
            For Each cr As Model.CellRange In s.Selections
                Dim r0 As Integer = If(cr.Row < 0, 0, cr.Row), c0 As Integer = If(cr.Column < 0, 0, cr.Column)
                Dim r1 As Integer = If(cr.Row < 0, mGrid.RowCount - 1, Math.Min(cr.Row + cr.RowCount - 1, mGrid.RowCount - 1))
                Dim c1 As Integer = If(cr.Column < 0, mGrid.ColumnCount - 1, Math.Min(cr.Column + cr.ColumnCount - 1, mGrid.ColumnCount - 1))
                If r0 = 0 AndAlso c0 = 0 AndAlso r1 = mGrid.RowCount - 1 AndAlso c1 = mGrid.ColumnCount - 1 AndAlso r1 >= 0 Then
                    mGrid.SelectAll()
                ElseIf (r1 - r0 + 1) * (c1 - c0 + 1) <= 50000 Then
                    For r As Integer = r0 To r1
                        For c As Integer = c0 To c1
                            mGrid(c, r).Selected = True
                        Next
                    Next
                End If
            Next
        End Sub

        Friend Sub ActiveCellSet(ByVal pSheet As SheetView)
            If pSheet IsNot ActiveSheet OrElse mInit Then Exit Sub
            If mDirty Then RequestSync() : Exit Sub
            mSyncing += 1
            Try
                SyncCurrentCell()
            Catch ex As Exception
                Debug.WriteLine("FpSpread active cell: " & ex.Message)
            Finally
                mSyncing -= 1
            End Try
        End Sub

        Friend Sub SelectionSet(ByVal pSheet As SheetView)
            If pSheet IsNot ActiveSheet OrElse mInit Then Exit Sub
            If mDirty Then RequestSync() : Exit Sub
            mSyncing += 1
            Try
                SyncSelection()
            Finally
                mSyncing -= 1
            End Try
        End Sub

        Friend Sub RaiseClipboardPasting(ByVal e As ClipboardPastingEventArgs)
            RaiseEvent ClipboardPasting(Me, e)
        End Sub
        Friend Sub RaiseClipboardPasted(ByVal e As ClipboardPastedEventArgs)
            RaiseEvent ClipboardPasted(Me, e)
        End Sub

        ' ---- viewports ----
        Public Function GetViewportLeftColumn(ByVal pViewport As Integer) As Integer
            ' The viewport argument is ignored here and in the viewport setters below, since there
            ' is one scrolling area. Every viewport index reads or moves the grid's first
            ' displayed scrolling column or row, where the library addresses each viewport on its
            ' own.
            EnsureSynced()
            Return Math.Max(mGrid.FirstDisplayedScrollingColumnIndex, 0)
        End Function
        Public Sub SetViewportLeftColumn(ByVal pViewport As Integer, ByVal pColumn As Integer)
            EnsureSynced()
            Try
                If pColumn >= 0 AndAlso pColumn < mGrid.ColumnCount AndAlso mGrid.Columns(pColumn).Visible AndAlso Not mGrid.Columns(pColumn).Frozen Then
                    mGrid.FirstDisplayedScrollingColumnIndex = pColumn
                End If
            Catch ex As InvalidOperationException
            End Try
            mLeft = Math.Max(mGrid.FirstDisplayedScrollingColumnIndex, 0)
        End Sub
        Public Sub SetViewportLeftColumn(ByVal pRowViewport As Integer, ByVal pColumnViewport As Integer, ByVal pColumn As Integer)
            If Not mInit Then SetViewportLeftColumn(pColumnViewport, pColumn)
        End Sub
        Public Sub SetViewportTopRow(ByVal pViewport As Integer, ByVal pRow As Integer)
            EnsureSynced()
            Try
                If pRow >= 0 AndAlso pRow < mGrid.RowCount Then mGrid.FirstDisplayedScrollingRowIndex = pRow
            Catch ex As InvalidOperationException
            End Try
            mTop = Math.Max(mGrid.FirstDisplayedScrollingRowIndex, 0)
        End Sub
        Public Sub SetViewportTopRow(ByVal pRowViewport As Integer, ByVal pColumnViewport As Integer, ByVal pRow As Integer)
            If Not mInit Then SetViewportTopRow(pRowViewport, pRow)
        End Sub
        ''' <summary>
        ''' Does nothing in this stub; the library control makes the given viewport the active one.
        ''' </summary>
        Public Sub SetActiveViewport(ByVal pSheet As Integer, ByVal pRowViewport As Integer, ByVal pColumnViewport As Integer)
        End Sub

        ''' <summary>Scrolls just far enough to bring the active cell into view.</summary>
        Public Sub ShowActiveCell(ByVal pVertical As VerticalPosition, ByVal pHorizontal As HorizontalPosition)
            EnsureSynced()
            Dim s As SheetView = ActiveSheet
            If s Is Nothing OrElse mGrid.RowCount = 0 OrElse mGrid.ColumnCount = 0 Then Exit Sub
            mSyncing += 1
            Try
                SyncCurrentCell()
                Dim r As Integer = Math.Min(s.ActiveRowIndex, mGrid.RowCount - 1)
                Dim first As Integer = Math.Max(mGrid.FirstDisplayedScrollingRowIndex, 0)
                Dim shown As Integer = Math.Max(mGrid.DisplayedRowCount(False), 1)
                If r < first Then
                    mGrid.FirstDisplayedScrollingRowIndex = r
                ElseIf r >= first + shown Then
                    mGrid.FirstDisplayedScrollingRowIndex = Math.Max(r - shown + 1, 0)
                End If
                mTop = Math.Max(mGrid.FirstDisplayedScrollingRowIndex, 0)
            Catch ex As InvalidOperationException
            Finally
                mSyncing -= 1
            End Try
        End Sub

        ' ---- grid events turned into spread events ----
        Private Function Sheet() As SheetView
            Return ActiveSheet
        End Function

        Private Function InSheet(ByVal r As Integer, ByVal c As Integer) As Boolean
            Dim s As SheetView = ActiveSheet
            Return s IsNot Nothing AndAlso r >= 0 AndAlso c >= 0 AndAlso r < s.RowCount AndAlso c < s.ColumnCount
        End Function

        Private Sub mGrid_CellValueNeeded(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles mGrid.CellValueNeeded
            If Not InSheet(e.RowIndex, e.ColumnIndex) Then Exit Sub
            Dim s As SheetView = Sheet()
            If KindOf(s.DataArea.CellTypeOf(e.RowIndex, e.ColumnIndex)) = 2 Then
                Dim v As Object = s.GetValue(e.RowIndex, e.ColumnIndex)
                e.Value = v IsNot Nothing AndAlso (v.ToString().Equals("True", StringComparison.OrdinalIgnoreCase) OrElse v.ToString() = "1")
            Else
                e.Value = s.GetText(e.RowIndex, e.ColumnIndex)
            End If
        End Sub

        Private Sub mGrid_CellValuePushed(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles mGrid.CellValuePushed
            If Not InSheet(e.RowIndex, e.ColumnIndex) Then Exit Sub
            Dim s As SheetView = Sheet()
            If KindOf(s.DataArea.CellTypeOf(e.RowIndex, e.ColumnIndex)) = 2 Then Exit Sub
            Dim t As String = If(e.Value Is Nothing, "", e.Value.ToString())
            If t <> s.GetText(e.RowIndex, e.ColumnIndex) Then
                s.SetText(e.RowIndex, e.ColumnIndex, t)
                mPending = True : mPendingRow = e.RowIndex : mPendingColumn = e.ColumnIndex
            End If
        End Sub

        ''' <summary>Check boxes are read-only in the grid and toggled here, by click or space bar.</summary>
        Private Function ToggleCheck(ByVal r As Integer, ByVal c As Integer) As Boolean
            If Not InSheet(r, c) Then Return False
            Dim s As SheetView = Sheet()
            If KindOf(s.DataArea.CellTypeOf(r, c)) <> 2 OrElse s.DataArea.IsLocked(r, c) Then Return False
            Dim v As Object = s.GetValue(r, c)
            Dim b As Boolean = Not (v IsNot Nothing AndAlso (v.ToString().Equals("True", StringComparison.OrdinalIgnoreCase) OrElse v.ToString() = "1"))
            s.SetValue(r, c, b)
            Dim box As New FarPoint.Win.FpCheckBox With {.Checked = b, .Value = If(b, 1, 0)}
            RaiseEvent ButtonClicked(Me, New EditorNotifyEventArgs(r, c, box))
            RaiseEvent Change(Me, New ChangeEventArgs(r, c))
            Return True
        End Function

        Private Sub mGrid_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles mGrid.CellBeginEdit
            If Not InSheet(e.RowIndex, e.ColumnIndex) Then e.Cancel = True : Exit Sub
            Dim s As SheetView = Sheet()
            Dim ct As CellType.BaseCellType = s.DataArea.CellTypeOf(e.RowIndex, e.ColumnIndex)
            If s.DataArea.IsLocked(e.RowIndex, e.ColumnIndex) OrElse (TypeOf ct Is CellType.TextCellType AndAlso CType(ct, CellType.TextCellType).Static) Then
                e.Cancel = True
                Exit Sub
            End If
            mPending = False
            If TypeOf ct Is CellType.ComboBoxCellType Then
                e.Cancel = True
                ShowCombo(e.RowIndex, e.ColumnIndex, CType(ct, CellType.ComboBoxCellType), False)
                Exit Sub
            End If
            RaiseEvent EditModeOn(Me, EventArgs.Empty)
        End Sub

        ' ---- the drop-down editor of combo box cells ----
        Private WithEvents mCombo As ComboBox
        Private mComboRow As Integer = -1, mComboColumn As Integer = -1

        Private Sub ShowCombo(ByVal r As Integer, ByVal c As Integer, ByVal ct As CellType.ComboBoxCellType, ByVal pDrop As Boolean)
            If mCombo Is Nothing Then
                mCombo = New ComboBox With {.Visible = False}
                mGrid.Controls.Add(mCombo)
            End If
            HideCombo()
            Dim rc As Rectangle = mGrid.GetCellDisplayRectangle(c, r, False)
            If rc.Width <= 0 Then Exit Sub
            mComboRow = r : mComboColumn = c
            mCombo.DropDownStyle = If(ct.Editable, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            mCombo.Items.Clear()
            If ct.Items IsNot Nothing Then mCombo.Items.AddRange(ct.Items)
            If ct.MaxDrop > 0 Then mCombo.MaxDropDownItems = ct.MaxDrop
            If ct.Editable AndAlso ct.MaxLength > 0 Then mCombo.MaxLength = ct.MaxLength
            Dim t As String = Sheet().GetText(r, c)
            mCombo.SelectedIndex = mCombo.Items.IndexOf(t)
            If ct.Editable Then mCombo.Text = t
            mCombo.Bounds = New Rectangle(rc.Left, rc.Top, rc.Width, Math.Max(rc.Height, mCombo.PreferredHeight))
            RaiseEvent EditModeOn(Me, EventArgs.Empty)
            mCombo.Visible = True
            mCombo.Focus()
            If pDrop Then mCombo.DroppedDown = True
        End Sub

        Private Function CommitCombo() As Boolean
            If mComboRow < 0 OrElse Not InSheet(mComboRow, mComboColumn) Then Return False
            Dim s As SheetView = Sheet()
            Dim t As String = mCombo.Text
            If t = s.GetText(mComboRow, mComboColumn) Then Return False
            s.SetText(mComboRow, mComboColumn, t)
            RaiseEvent Change(Me, New ChangeEventArgs(mComboRow, mComboColumn))
            Return True
        End Function

        Private Sub HideCombo()
            If mCombo Is Nothing OrElse mComboRow < 0 Then Exit Sub
            CommitCombo()
            mComboRow = -1 : mComboColumn = -1
            mCombo.Visible = False
            RaiseEvent EditModeOff(Me, EventArgs.Empty)
            If ContainsFocus Then mGrid.Focus()
        End Sub

        Private Sub mCombo_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles mCombo.DropDownClosed
            If mComboRow < 0 Then Exit Sub
            Dim r As Integer = mComboRow, c As Integer = mComboColumn
            CommitCombo()
            RaiseEvent ComboCloseUp(Me, New EditorNotifyEventArgs(r, c, mCombo))
        End Sub

        Private Sub mCombo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles mCombo.KeyDown
            If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Tab Then
                HideCombo() : e.Handled = True
            ElseIf e.KeyCode = Keys.Escape Then
                If mComboRow >= 0 Then mCombo.Text = Sheet().GetText(mComboRow, mComboColumn)
                HideCombo() : e.Handled = True
            End If
        End Sub

        Private Sub mCombo_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles mCombo.Leave
            HideCombo()
        End Sub

        Private Sub mGrid_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles mGrid.CellEndEdit
            RaiseEvent EditModeOff(Me, EventArgs.Empty)
            If mPending Then
                mPending = False
                RaiseEvent Change(Me, New ChangeEventArgs(mPendingRow, mPendingColumn))
            End If
        End Sub

        Private Sub mGrid_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles mGrid.EditingControlShowing
            Dim cc As DataGridViewCell = mGrid.CurrentCell
            If cc Is Nothing OrElse Not InSheet(cc.RowIndex, cc.ColumnIndex) Then Exit Sub
            Dim ct As CellType.BaseCellType = Sheet().DataArea.CellTypeOf(cc.RowIndex, cc.ColumnIndex)
            If TypeOf e.Control Is TextBox Then
                Dim tb As TextBox = CType(e.Control, TextBox)
                Dim max As Integer = 32767
                If TypeOf ct Is CellType.TextCellType AndAlso CType(ct, CellType.TextCellType).MaxLength > 0 Then max = CType(ct, CellType.TextCellType).MaxLength
                tb.MaxLength = max
            End If
        End Sub

        Private Sub mGrid_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles mGrid.DataError
            e.ThrowException = False
        End Sub

        Private Sub mGrid_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles mGrid.CellEnter
            If mSyncing > 0 OrElse Not InSheet(e.RowIndex, e.ColumnIndex) Then Exit Sub
            If mComboRow >= 0 AndAlso (mComboRow <> e.RowIndex OrElse mComboColumn <> e.ColumnIndex) Then HideCombo()
            Dim s As SheetView = Sheet()
            Dim oldR As Integer = s.ActiveRowIndex, oldC As Integer = s.ActiveColumnIndex
            If oldR = e.RowIndex AndAlso oldC = e.ColumnIndex Then Exit Sub
            Dim args As New LeaveCellEventArgs(oldR, oldC, e.RowIndex, e.ColumnIndex)
            RaiseEvent LeaveCell(Me, args)
            If args.Cancel AndAlso InSheet(oldR, oldC) Then
                BeginInvoke(New MethodInvoker(Sub() ActiveCellSet(s)))
            Else
                s.SetActiveFromView(e.RowIndex, e.ColumnIndex)
            End If
        End Sub

        Private Sub mGrid_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mGrid.SelectionChanged
            If mSyncing > 0 OrElse ActiveSheet Is Nothing Then Exit Sub
            Dim sel As List(Of Model.CellRange) = ActiveSheet.Selections
            sel.Clear()
            Dim cells As DataGridViewSelectedCellCollection = mGrid.SelectedCells
            If cells.Count = 0 Then Exit Sub
            ' Every selected grid cell is folded into one bounding rectangle, so separate blocks
            ' come back to the sheet as a single range that covers all of them, where the library
            ' keeps each range. For example, cells at row 1, column 1 and row 3, column 4 give a
            ' range of rows 1 to 3 and columns 1 to 4.
            Dim r0 As Integer = Integer.MaxValue, c0 As Integer = Integer.MaxValue, r1 As Integer = -1, c1 As Integer = -1
            For Each cell As DataGridViewCell In cells
                r0 = Math.Min(r0, cell.RowIndex) : r1 = Math.Max(r1, cell.RowIndex)
                c0 = Math.Min(c0, cell.ColumnIndex) : c1 = Math.Max(c1, cell.ColumnIndex)
            Next
            sel.Add(New Model.CellRange(r0, c0, r1 - r0 + 1, c1 - c0 + 1))
            ActiveSheet.ViewSelection = True
        End Sub

        Private Sub mGrid_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles mGrid.ColumnHeaderMouseClick
            If e.Button <> MouseButtons.Left OrElse ActiveSheet Is Nothing OrElse e.ColumnIndex < 0 Then Exit Sub
            ActiveSheet.Selections.Clear()
            ActiveSheet.Selections.Add(New Model.CellRange(-1, e.ColumnIndex, -1, 1))
            SelectionSet(ActiveSheet)
        End Sub

        Private Sub mGrid_RowHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles mGrid.RowHeaderMouseClick
            If e.Button <> MouseButtons.Left OrElse ActiveSheet Is Nothing OrElse e.RowIndex < 0 Then Exit Sub
            ActiveSheet.Selections.Clear()
            ActiveSheet.Selections.Add(New Model.CellRange(e.RowIndex, -1, 1, -1))
            SelectionSet(ActiveSheet)
        End Sub

        Private Sub mGrid_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles mGrid.CellMouseClick
            If e.Button = MouseButtons.Left AndAlso Not ToggleCheck(e.RowIndex, e.ColumnIndex) AndAlso InSheet(e.RowIndex, e.ColumnIndex) Then
                Dim ct As CellType.BaseCellType = Sheet().DataArea.CellTypeOf(e.RowIndex, e.ColumnIndex)
                If TypeOf ct Is CellType.ComboBoxCellType AndAlso Not Sheet().DataArea.IsLocked(e.RowIndex, e.ColumnIndex) Then ShowCombo(e.RowIndex, e.ColumnIndex, CType(ct, CellType.ComboBoxCellType), True)
            End If
            RaiseEvent CellClick(Me, New CellClickEventArgs(e.RowIndex, e.ColumnIndex, e.X, e.Y, e.Button, e.ColumnIndex < 0, e.RowIndex < 0))
        End Sub

        Private Sub mGrid_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles mGrid.Scroll
            If mSyncing > 0 Then Exit Sub
            HideCombo()
            If e.ScrollOrientation = ScrollOrientation.VerticalScroll Then
                Dim t As Integer = Math.Max(mGrid.FirstDisplayedScrollingRowIndex, 0)
                If t <> mTop Then
                    Dim old As Integer = mTop
                    mTop = t
                    ' Scroll changes are always reported for viewport 0, whichever viewport the
                    ' library would name.
                    RaiseEvent TopChange(Me, New TopChangeEventArgs(0, old, t))
                End If
            Else
                Dim l As Integer = Math.Max(mGrid.FirstDisplayedScrollingColumnIndex, 0)
                If l <> mLeft Then
                    Dim old As Integer = mLeft
                    mLeft = l
                    RaiseEvent LeftChange(Me, New LeftChangeEventArgs(0, old, l))
                End If
            End If
        End Sub

        Private Sub mGrid_ColumnWidthChanged(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles mGrid.ColumnWidthChanged
            If mSyncing > 0 OrElse ActiveSheet Is Nothing OrElse e.Column.Index >= ActiveSheet.ColumnCount Then Exit Sub
            ActiveSheet.DataArea.GetColumn(e.Column.Index).mWidth = e.Column.Width
            RaiseEvent ColumnWidthChanged(Me, New ColumnWidthChangedEventArgs(e.Column.Index))
        End Sub

        Private Sub mGrid_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles mGrid.CellFormatting
            If Not InSheet(e.RowIndex, e.ColumnIndex) Then Exit Sub
            Dim st As StyleInfo = Sheet().DataArea.Composite(e.RowIndex, e.ColumnIndex)
            e.CellStyle.BackColor = st.BackColor
            e.CellStyle.ForeColor = st.ForeColor
            e.CellStyle.Font = st.Font
            Dim h As Integer = 0, v As Integer = 1
            Select Case st.HorizontalAlignment
                Case CellHorizontalAlignment.Center : h = 1
                Case CellHorizontalAlignment.Right : h = 2
            End Select
            Select Case st.VerticalAlignment
                Case CellVerticalAlignment.Top : v = 0
                Case CellVerticalAlignment.Bottom : v = 2
            End Select
            Dim aligns(,) As DataGridViewContentAlignment = {
                {DataGridViewContentAlignment.TopLeft, DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.TopRight},
                {DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleRight},
                {DataGridViewContentAlignment.BottomLeft, DataGridViewContentAlignment.BottomCenter, DataGridViewContentAlignment.BottomRight}}
            e.CellStyle.Alignment = aligns(v, h)
        End Sub

        ''' <summary>Text and combo cells draw their own text (clipped to the cell, or over empty cells to the
        ''' right when AllowCellOverflow); row headers show the sheet's row header text.</summary>
        Private Sub mGrid_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles mGrid.CellPainting
            If InSheet(e.RowIndex, e.ColumnIndex) Then
                Dim s As SheetView = Sheet()
                Dim ct As CellType.BaseCellType = s.DataArea.CellTypeOf(e.RowIndex, e.ColumnIndex)
                If KindOf(ct) = 2 Then Exit Sub
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
                Dim bounds As Rectangle = e.CellBounds
                If KindOf(ct) = 1 Then
                    Dim w As Integer = Math.Min(16, bounds.Width \ 2)
                    ControlPaint.DrawComboButton(e.Graphics, New Rectangle(bounds.Right - w - 1, bounds.Top + 1, w, bounds.Height - 3), ButtonState.Normal)
                    bounds.Width -= w + 1
                End If
                If Not (AllowCellOverflow AndAlso Overflows(e.RowIndex, e.ColumnIndex)) Then
                    Dim st As StyleInfo = s.DataArea.Composite(e.RowIndex, e.ColumnIndex)
                    Dim flags As TextFormatFlags = TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis
                    Select Case st.HorizontalAlignment
                        Case CellHorizontalAlignment.Center : flags = flags Or TextFormatFlags.HorizontalCenter
                        Case CellHorizontalAlignment.Right : flags = flags Or TextFormatFlags.Right
                    End Select
                    Select Case st.VerticalAlignment
                        Case CellVerticalAlignment.Top : flags = flags Or TextFormatFlags.Top
                        Case CellVerticalAlignment.Bottom : flags = flags Or TextFormatFlags.Bottom
                        Case Else : flags = flags Or TextFormatFlags.VerticalCenter
                    End Select
                    Dim sel As Boolean = (e.State And DataGridViewElementStates.Selected) <> 0
                    Dim saved As Drawing2D.GraphicsState = e.Graphics.Save()
                    e.Graphics.SetClip(Rectangle.Intersect(bounds, e.ClipBounds))
                    TextRenderer.DrawText(e.Graphics, s.GetText(e.RowIndex, e.ColumnIndex), st.Font, New Rectangle(bounds.Left + 1, bounds.Top, bounds.Width - 2, bounds.Height),
                                          If(sel, e.CellStyle.SelectionForeColor, st.ForeColor), flags)
                    e.Graphics.Restore(saved)
                End If
                e.Handled = True
                Exit Sub
            End If
            If e.ColumnIndex <> -1 OrElse e.RowIndex < 0 OrElse ActiveSheet Is Nothing Then Exit Sub
            e.PaintBackground(e.CellBounds, False)
            TextRenderer.DrawText(e.Graphics, ActiveSheet.RowHeaderText(e.RowIndex), If(e.CellStyle.Font, Font), e.CellBounds, SystemColors.ControlText,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            e.Handled = True
        End Sub

        ''' <summary>True when a text cell's text is wider than the cell.</summary>
        Private Function Overflows(ByVal r As Integer, ByVal c As Integer) As Boolean
            If Not InSheet(r, c) Then Return False
            Dim s As SheetView = Sheet()
            Dim t As String = s.GetText(r, c)
            If t = "" OrElse KindOf(s.DataArea.CellTypeOf(r, c)) <> 0 Then Return False
            Return TextRenderer.MeasureText(t, s.DataArea.Composite(r, c).Font).Width > mGrid.Columns(c).Width - 4
        End Function

        Private Sub mGrid_RowPostPaint(ByVal sender As Object, ByVal e As DataGridViewRowPostPaintEventArgs) Handles mGrid.RowPostPaint
            If Not AllowCellOverflow OrElse Not InSheet(e.RowIndex, 0) Then Exit Sub
            Dim s As SheetView = Sheet()
            Dim r As Integer = e.RowIndex
            Dim dataLeft As Integer = If(mGrid.RowHeadersVisible, mGrid.RowHeadersWidth, 0)
            For c As Integer = 0 To mGrid.ColumnCount - 1
                If Not mGrid.Columns(c).Displayed OrElse Not Overflows(r, c) Then Continue For
                Dim st As StyleInfo = s.DataArea.Composite(r, c)
                Dim t As String = s.GetText(r, c)
                Dim need As Integer = TextRenderer.MeasureText(t, st.Font).Width + 4
                Dim rc As Rectangle = mGrid.GetCellDisplayRectangle(c, r, False)
                Dim left As Integer = rc.Right - mGrid.Columns(c).Width
                Dim width As Integer = mGrid.Columns(c).Width
                Dim n As Integer = c + 1
                While width < need AndAlso n < mGrid.ColumnCount AndAlso n < s.ColumnCount AndAlso s.GetText(r, n) = ""
                    If mGrid.Columns(n).Visible Then width += mGrid.Columns(n).Width
                    n += 1
                End While
                Dim area As New Rectangle(left + 1, e.RowBounds.Top + 1, width - 2, e.RowBounds.Height - 2)
                Dim clip As Rectangle = Rectangle.Intersect(area, New Rectangle(dataLeft, e.RowBounds.Top, mGrid.ClientSize.Width - dataLeft, e.RowBounds.Height))
                If clip.Width <= 0 Then Continue For
                Dim sel As Boolean = mGrid(c, r).Selected
                Dim saved As Drawing2D.GraphicsState = e.Graphics.Save()
                e.Graphics.SetClip(clip)
                Using br As New SolidBrush(If(sel, s.SelectionBackColor, st.BackColor))
                    e.Graphics.FillRectangle(br, area)
                End Using
                TextRenderer.DrawText(e.Graphics, t, st.Font, area, st.ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix)
                e.Graphics.Restore(saved)
                c = n - 1
            Next
        End Sub

        Private Sub mGrid_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles mGrid.KeyDown
            OnKeyDown(e)
        End Sub
        Private Sub mGrid_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles mGrid.KeyPress
            OnKeyPress(e)
        End Sub
        Private Sub mGrid_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles mGrid.MouseDown
            OnMouseDown(e)
        End Sub
        Private Sub mGrid_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles mGrid.MouseUp
            OnMouseUp(e)
        End Sub
        Private Sub mGrid_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles mGrid.DragEnter
            OnDragEnter(e)
        End Sub
        Private Sub mGrid_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles mGrid.DragOver
            OnDragOver(e)
        End Sub
        Private Sub mGrid_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles mGrid.DragDrop
            OnDragDrop(e)
        End Sub

        ''' <summary>Keys bound in the input maps, then the clipboard keys; True when the key was used.</summary>
        Friend Function HandleKey(ByVal pKeys As Keys, ByVal pEditing As Boolean) As Boolean
            Dim s As SheetView = ActiveSheet
            If s Is Nothing Then Return False
            If mComboRow >= 0 AndAlso mCombo.ContainsFocus Then
                If pKeys <> Keys.Enter AndAlso pKeys <> Keys.Tab Then Return False
                HideCombo()
                pEditing = True
            End If
            Dim action As Object = Nothing
            If Not mInputMaps(If(pEditing, 1, 0)).Map.TryGetValue(pKeys, action) Then
                If pKeys = Keys.Space AndAlso Not pEditing AndAlso mGrid.CurrentCell IsNot Nothing Then
                    If ToggleCheck(mGrid.CurrentCell.RowIndex, mGrid.CurrentCell.ColumnIndex) Then Return True
                End If
                If pEditing OrElse Not AutoClipboard Then Return False
                Select Case pKeys
                    Case Keys.Control Or Keys.C : s.ClipboardCopy() : Return True
                    Case Keys.Control Or Keys.X : s.ClipboardCut() : Return True
                    Case Keys.Control Or Keys.V : s.ClipboardPaste() : Return True
                End Select
                Return False
            End If
            Dim act As SpreadActions = CType(CInt(action), SpreadActions)
            If act = SpreadActions.None Then Return True
            If mGrid.CurrentCell Is Nothing Then Return True
            mGrid.EndEdit()
            If mGrid.CurrentCell Is Nothing Then Return True
            Dim r As Integer = mGrid.CurrentCell.RowIndex, c As Integer = mGrid.CurrentCell.ColumnIndex
            ' Only MoveToNextRow is told apart. Any other bound action besides None moves to the
            ' next visible column, wrapping to the next row, whatever action it names in the
            ' library.
            If act = SpreadActions.MoveToNextRow Then
                r += 1
            Else
                Do
                    c += 1
                    If c >= mGrid.ColumnCount Then c = 0 : r += 1
                Loop Until c >= mGrid.ColumnCount OrElse mGrid.Columns(c).Visible OrElse r >= mGrid.RowCount
            End If
            If r < mGrid.RowCount AndAlso c < mGrid.ColumnCount AndAlso mGrid.Columns(c).Visible Then mGrid.CurrentCell = mGrid(c, r)
            Return True
        End Function

        ' ---- Excel ----
        ''' <summary>Saves every sheet into an Excel workbook (SpreadsheetML).</summary>
        Public Function SaveExcel(ByVal pFileName As String) As Boolean
            ' Writes SpreadsheetML XML whatever the file name's extension, and returns True
            ' whenever no exception escapes. The library's SaveExcel writes the binary Excel
            ' format.
            Const ss As String = "urn:schemas-microsoft-com:office:spreadsheet"
            Dim settings As New XmlWriterSettings With {.Indent = True}
            Using w As XmlWriter = XmlWriter.Create(pFileName, settings)
                w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                w.WriteStartElement("Workbook", ss)
                w.WriteAttributeString("xmlns", "ss", Nothing, ss)
                For Each s As SheetView In mSheets
                    s.WriteWorksheet(w)
                Next
                w.WriteEndElement()
            End Using
            Return True
        End Function

        ' ---- printing ----
        Private Class PrintPage
            Public R0, R1, C0, C1 As Integer
        End Class

        ''' <summary>Splits the sheet's print area into pages that fit the page's printable area.</summary>
        Private Function Paginate(ByVal s As SheetView, ByVal pArea As RectangleF, ByVal pAll As Boolean) As List(Of PrintPage)
            Dim pi As PrintInfo = s.PrintInfo
            Dim z As Single = If(pi.ZoomFactor > 0, pi.ZoomFactor, 1.0F) * 100.0F / 96.0F
            Dim r0 As Integer = 0, c0 As Integer = 0
            Dim r1 As Integer = s.DataArea.LastUsedRow(), c1 As Integer = Math.Max(s.DataArea.LastUsedColumn(), 0)
            If pi.PrintType = PrintType.CellRange Then
                r0 = Math.Max(pi.RowStart, 0) : r1 = Math.Min(pi.RowEnd, s.RowCount - 1)
                c0 = Math.Max(pi.ColStart, 0) : c1 = Math.Min(pi.ColEnd, s.ColumnCount - 1)
            End If
            If r1 < r0 Then r1 = r0
            ' Only the first column header row and the first row header column are measured and
            ' printed, even when the sheet has more.
            Dim headH As Single = If(ShowColHeader(s), s.HeaderArea.GetRow(0).Height * z, 0)
            Dim headW As Single = If(ShowRowHeader(s), s.RowHeaderArea.GetColumn(0).Width * z, 0)
            Dim colBands As New List(Of Integer())
            Dim c As Integer = c0
            While c <= c1
                Dim w As Single = headW, start As Integer = c
                Do
                    w += s.Columns(c).Width * z
                    c += 1
                Loop While c <= c1 AndAlso w + s.Columns(c).Width * z <= pArea.Width
                colBands.Add({start, c - 1})
            End While
            Dim rowBands As New List(Of Integer())
            Dim r As Integer = r0
            While r <= r1
                Dim h As Single = headH, start As Integer = r
                Do
                    h += s.Rows(r).Height * z
                    r += 1
                Loop While r <= r1 AndAlso h + s.Rows(r).Height * z <= pArea.Height
                rowBands.Add({start, r - 1})
            End While
            Dim pages As New List(Of PrintPage)
            For Each cb As Integer() In colBands
                For Each rb As Integer() In rowBands
                    pages.Add(New PrintPage With {.R0 = rb(0), .R1 = rb(1), .C0 = cb(0), .C1 = cb(1)})
                Next
            Next
            If Not pAll AndAlso pi.PrintType = PrintType.PageRange Then
                Dim first As Integer = Math.Max(pi.PageStart, 1), last As Integer = Math.Min(pi.PageEnd, pages.Count)
                If first <= last Then pages = pages.GetRange(first - 1, last - first + 1)
            End If
            Return pages
        End Function

        Private Shared Function ShowColHeader(ByVal s As SheetView) As Boolean
            Return If(s.PrintInfo.ShowColumnHeader = PrintHeader.Default, s.ColumnHeaderVisible, s.PrintInfo.ShowColumnHeader = PrintHeader.Show)
        End Function
        Private Shared Function ShowRowHeader(ByVal s As SheetView) As Boolean
            Return If(s.PrintInfo.ShowRowHeader = PrintHeader.Default, s.RowHeaderVisible, s.PrintInfo.ShowRowHeader = PrintHeader.Show)
        End Function

        Private Shared Function PrintArea(ByVal s As SheetView, ByVal pPage As Rectangle) As RectangleF
            Dim m As PrintMargin = s.PrintInfo.Margin
            Dim k As Single = 100.0F / 96.0F
            Return New RectangleF(pPage.Left + m.Left * k, pPage.Top + m.Top * k, Math.Max(pPage.Width - (m.Left + m.Right) * k, 50), Math.Max(pPage.Height - (m.Top + m.Bottom) * k, 50))
        End Function

        Private Sub DrawPage(ByVal s As SheetView, ByVal pg As PrintPage, ByVal g As Graphics, ByVal pArea As RectangleF)
            Dim pi As PrintInfo = s.PrintInfo
            Dim z As Single = If(pi.ZoomFactor > 0, pi.ZoomFactor, 1.0F) * 100.0F / 96.0F
            Dim headH As Single = If(ShowColHeader(s), s.HeaderArea.GetRow(0).Height * z, 0)
            Dim headW As Single = If(ShowRowHeader(s), s.RowHeaderArea.GetColumn(0).Width * z, 0)
            Dim w As Single = headW, h As Single = headH
            For c As Integer = pg.C0 To pg.C1 : w += s.Columns(c).Width * z : Next
            For r As Integer = pg.R0 To pg.R1 : h += s.Rows(r).Height * z : Next
            Dim x0 As Single = pArea.Left, y0 As Single = pArea.Top
            If pi.Centering = Centering.Horizontal OrElse pi.Centering = Centering.Both Then x0 += Math.Max((pArea.Width - w) / 2, 0)
            If pi.Centering = Centering.Vertical OrElse pi.Centering = Centering.Both Then y0 += Math.Max((pArea.Height - h) / 2, 0)
            ' NoClip: Mono's printer Graphics has empty clip bounds, so text clipped to its cell is lost on paper.
            Dim fmt As New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip) With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.None}
            Dim grid As Boolean = s.HorizontalGridLine.Type <> GridLineType.None OrElse s.VerticalGridLine.Type <> GridLineType.None
            Dim y As Single = y0
            If headH > 0 Then
                Dim x As Single = x0 + headW
                For c As Integer = pg.C0 To pg.C1
                    Dim cw As Single = s.Columns(c).Width * z
                    Dim rc As New RectangleF(x, y, cw, headH)
                    g.DrawString(s.ColumnHeaderText(c), ScaledFont(If(s.HeaderArea.DefaultStyle.Font, Font), z), Brushes.Black, rc, fmt)
                    g.DrawRectangle(Pens.Gray, rc.X, rc.Y, rc.Width, rc.Height)
                    x += cw
                Next
                y += headH
            End If
            For r As Integer = pg.R0 To pg.R1
                Dim rh As Single = s.Rows(r).Height * z
                Dim x As Single = x0
                If headW > 0 Then
                    g.DrawString(s.RowHeaderText(r), ScaledFont(Font, z), Brushes.Black, New RectangleF(x, y, headW, rh), fmt)
                    g.DrawRectangle(Pens.Gray, x, y, headW, rh)
                    x += headW
                End If
                For c As Integer = pg.C0 To pg.C1
                    Dim cw As Single = s.Columns(c).Width * z
                    Dim st As StyleInfo = s.DataArea.Composite(r, c)
                    Dim t As String = s.GetText(r, c)
                    ' Printed cells get only their text in the cell's fore colour, left-aligned
                    ' and vertically centred, with grid lines drawn as light gray boxes. Back
                    ' colours, horizontal alignment and cell borders are not printed, unlike the
                    ' library's printing.
                    Dim rc As New RectangleF(x, y, If(AllowCellOverflow, pArea.Right - x, cw), rh)
                    If t <> "" Then
                        Using br As New SolidBrush(If(st.ForeColor.IsEmpty, Color.Black, st.ForeColor))
                            g.DrawString(t, ScaledFont(st.Font, z), br, rc, fmt)
                        End Using
                    End If
                    If grid Then g.DrawRectangle(Pens.LightGray, x, y, cw, rh)
                    x += cw
                Next
                y += rh
            Next
        End Sub

        Private Shared Function ScaledFont(ByVal f As Font, ByVal z As Single) As Font
            Return New Font(f.FontFamily, Math.Max(f.SizeInPoints * z * 96.0F / 72.0F, 1.0F), f.Style, GraphicsUnit.Point)
        End Function

        Private Function PageBounds(ByVal s As SheetView) As Rectangle
            Dim landscape As Boolean = s.PrintInfo.Orientation = PrintOrientation.Landscape
            Dim b As Rectangle
            Try
                Using doc As New PrintDocument
                    b = New Rectangle(0, 0, doc.DefaultPageSettings.PaperSize.Width, doc.DefaultPageSettings.PaperSize.Height)
                    If s.PrintInfo.Orientation <> PrintOrientation.Auto AndAlso doc.DefaultPageSettings.Landscape <> landscape Then b = New Rectangle(0, 0, b.Height, b.Width)
                End Using
            Catch ex As Exception
                b = If(landscape, New Rectangle(0, 0, 1100, 850), New Rectangle(0, 0, 850, 1100))
            End Try
            Return b
        End Function

        Public Function GetPrintPageCount(ByVal pSheetIndex As Integer) As Integer
            Dim s As SheetView = mSheets(pSheetIndex)
            Return Paginate(s, PrintArea(s, PageBounds(s)), True).Count
        End Function

        Public Function GetPrintPreview() As PrintPreviewDialog
            Return mPreview
        End Function

        ''' <summary>Prints the sheet's cells as PrintInfo sets out, or shows them in a print preview.</summary>
        Public Sub PrintSheet(ByVal pSheetIndex As Integer)
            Dim s As SheetView = mSheets(pSheetIndex)
            Dim pi As PrintInfo = s.PrintInfo
            Dim pages As List(Of PrintPage) = Nothing
            Dim index As Integer = 0
            Using doc As New PrintDocument
                doc.DocumentName = If(String.IsNullOrEmpty(pi.JobName), s.SheetName, pi.JobName)
                If Not String.IsNullOrEmpty(pi.Printer) Then doc.PrinterSettings.PrinterName = pi.Printer
                If pi.Orientation <> PrintOrientation.Auto Then doc.DefaultPageSettings.Landscape = (pi.Orientation = PrintOrientation.Landscape)
                AddHandler doc.BeginPrint, Sub(sender As Object, e As PrintEventArgs)
                                               pages = Nothing
                                               index = 0
                                           End Sub
                AddHandler doc.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                              ' Mono places printed text as if page units were points: the page is drawn
                                              ' in points, scaled to hundredths of an inch (fonts made larger to match).
                                              e.Graphics.PageUnit = GraphicsUnit.Point
                                              e.Graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)
                                              Dim area As RectangleF = PrintArea(s, PageBounds(s))
                                              If pages Is Nothing Then pages = Paginate(s, area, False)
                                              If index < pages.Count Then DrawPage(s, pages(index), e.Graphics, area)
                                              index += 1
                                              e.HasMorePages = index < pages.Count
                                          End Sub
                If pi.Preview Then
                    mPreview = New PrintPreviewDialog With {.Document = doc}
                    ' Mono's preview only writes "do print here" for its Print button (tag 0) and leaves its
                    ' preview controller on the document: the button prints through the standard one.
                    For Each tb As ToolBar In mPreview.Controls.OfType(Of ToolBar)()
                        AddHandler tb.ButtonClick, Sub(sender As Object, e As ToolBarButtonClickEventArgs) If Equals(e.Button.Tag, 0) Then doc.PrintController = New StandardPrintController : doc.Print()
                    Next
                    Try
                        RaiseEvent PrintPreviewShowing(Me, New PrintPreviewShowingEventArgs)
                        mPreview.ShowDialog(FindForm())
                    Finally
                        mPreview.Dispose()
                        mPreview = Nothing
                    End Try
                Else
                    If pi.ShowPrintDialog Then
                        Using dlg As New PrintDialog With {.Document = doc}
                            If dlg.ShowDialog(FindForm()) <> DialogResult.OK Then Exit Sub
                        End Using
                    End If
                    doc.Print()
                End If
            End Using
        End Sub

    End Class

    ''' <summary>The DataGridView inside FpSpread; it asks the spread about keys first.</summary>
    Friend Class SpreadGrid
        Inherits DataGridView
        Private ReadOnly mOwner As FpSpread
        Friend Sub New(ByVal pOwner As FpSpread)
            mOwner = pOwner
        End Sub
        Friend Function BarSize(ByVal pVertical As Boolean) As Size
            Dim bar As ScrollBar = If(pVertical, CType(VerticalScrollBar, ScrollBar), HorizontalScrollBar)
            Return If(bar.Visible, bar.Size, System.Drawing.Size.Empty)
        End Function
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            If mOwner.HandleKey(keyData, IsCurrentCellInEditMode) Then Return True
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
    End Class

End Namespace
