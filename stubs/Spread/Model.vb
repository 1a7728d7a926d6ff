' Stand-in for the FarPoint Spread grid control (FarPoint.Win.Spread): the cell model - styles and named
' styles, cell types, cells, rows, columns, the header areas, cell ranges and the print settings. A sheet
' keeps its cells in its own store, so code works on sheets that are never shown.
Imports System.Drawing
Imports System.Windows.Forms

Namespace FarPoint.Win.Spread.Model

    ''' <summary>
    ''' Imitates the Spread cell model with an in-memory store: each sheet area (data, column
    ''' header, row header, footer) is a SheetArea holding sparse dictionaries of cell data, plus
    ''' Row and Column objects created on first use. Cell, Cells, Row, Column and the header classes
    ''' are thin views that read and write that store, and changes report back through Notify to the
    ''' owning sheet, flagged as structural or not. A style setting is resolved from the cell, the
    ''' cell's named style, the column, the column's named style, the area default and finally the
    ''' sheet's default style name. Named styles follow their Parent chain for at most ten levels.
    ''' The row header takes its row count from the data area, and the column header and footer take
    ''' their column count from it, so setting those counts does nothing.
    ''' </summary>
    Public Class CellRange
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property RowCount As Integer
        Public ReadOnly Property ColumnCount As Integer
        Public Sub New(ByVal pRow As Integer, ByVal pColumn As Integer, ByVal pRowCount As Integer, ByVal pColumnCount As Integer)
            Row = pRow : Column = pColumn : RowCount = pRowCount : ColumnCount = pColumnCount
        End Sub
        Public Function Contains(ByVal pRow As Integer, ByVal pColumn As Integer) As Boolean
            Return (Row = -1 OrElse (pRow >= Row AndAlso pRow < Row + RowCount)) AndAlso
                   (Column = -1 OrElse (pColumn >= Column AndAlso pColumn < Column + ColumnCount))
        End Function
    End Class

    Public Enum IncludeHeaders
        None = 0
        ColumnHeadersCustomOnly = 1
        RowHeadersCustomOnly = 2
        BothCustomOnly = 3
    End Enum

    Public Enum ReferenceStyle
        A1 = 0
        R1C1 = 1
    End Enum

    Public Enum SortIndicator
        None = 0
        Ascending = 1
        Descending = 2
        Auto = 3
    End Enum

    ''' <summary>Sheet.Models.Style: the style that applies to a cell after every level is combined.</summary>
    Public Class StyleModel
        Private ReadOnly mSheet As SheetView
        Friend Sub New(ByVal pSheet As SheetView)
            mSheet = pSheet
        End Sub
        ''' <summary>
        ''' In this stub, pIndex and pInfo are ignored, the data area is always read, and a new
        ''' StyleInfo is returned. Spread's style model instead fills the StyleInfo passed in and
        ''' returns it. The result here holds only colors, font, cell type, lock and the two
        ''' alignments, so Renderer and NoteIndicatorColor stay unset.
        ''' </summary>
        Public Function GetCompositeInfo(ByVal pRow As Integer, ByVal pColumn As Integer, ByVal pIndex As Integer, ByVal pInfo As StyleInfo) As StyleInfo
            Return mSheet.DataArea.Composite(pRow, pColumn)
        End Function
    End Class

    Public Class SheetModels
        Public ReadOnly Property Style As StyleModel
        Friend Sub New(ByVal pSheet As SheetView)
            Style = New StyleModel(pSheet)
        End Sub
    End Class

End Namespace

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>Common base of the cell editors.</summary>
    Public MustInherit Class BaseCellType
        ''' <summary>
        ''' The cell types in this stub only hold settings and this kind number, which SheetArea
        ''' reads. Unlike Spread's cell types, they supply no editor and no renderer.
        ''' </summary>
        Friend MustOverride ReadOnly Property Kind As Integer ' 0 text, 1 combo, 2 check box
    End Class

    Public Class TextCellType
        Inherits BaseCellType
        Public Property MaxLength As Integer = 255
        Public Property [Static] As Boolean
        Public Property WordWrap As Boolean
        Friend Overrides ReadOnly Property Kind As Integer
            Get
                Return 0
            End Get
        End Property
    End Class

    Public Class ComboBoxCellType
        Inherits BaseCellType
        Public Property Items As String() = New String() {}
        Public Property ItemData As String()
        Public Property Editable As Boolean
        Public Property ButtonAlign As FarPoint.Win.ButtonAlign
        Public Property AutoSearch As FarPoint.Win.AutoSearch
        Public Property MaxDrop As Integer = 8
        Public Property MaxLength As Integer
        Friend Overrides ReadOnly Property Kind As Integer
            Get
                Return 1
            End Get
        End Property
    End Class

    Public Class CheckBoxCellType
        Inherits BaseCellType
        Friend Overrides ReadOnly Property Kind As Integer
            Get
                Return 2
            End Get
        End Property
    End Class

End Namespace

Namespace FarPoint.Win.Spread

    ''' <summary>Appearance settings; a setting left unset is taken from the next level (column, named style, sheet).</summary>
    Public Class StyleInfo
        Friend mBackColor As Object, mForeColor As Object, mFont As Font, mCellType As CellType.BaseCellType
        Friend mLocked As Object, mHAlign As Object, mVAlign As Object
        Friend Changed As Action(Of Boolean)

        Private Sub Touch(ByVal pStructural As Boolean)
            If Changed IsNot Nothing Then Changed(pStructural)
        End Sub
        Public Property BackColor As Color
            Get
                Return If(mBackColor Is Nothing, Color.Empty, CType(mBackColor, Color))
            End Get
            Set(ByVal value As Color)
                mBackColor = value : Touch(False)
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return If(mForeColor Is Nothing, Color.Empty, CType(mForeColor, Color))
            End Get
            Set(ByVal value As Color)
                mForeColor = value : Touch(False)
            End Set
        End Property
        Public Property Font As Font
            Get
                Return mFont
            End Get
            Set(ByVal value As Font)
                mFont = value : Touch(False)
            End Set
        End Property
        Public Property CellType As CellType.BaseCellType
            Get
                Return mCellType
            End Get
            Set(ByVal value As CellType.BaseCellType)
                mCellType = value : Touch(True)
            End Set
        End Property
        ''' <summary>
        ''' The stub only stores this value and never draws with it, whereas Spread paints the cell
        ''' through the renderer.
        ''' </summary>
        Public Property Renderer As Object
        Public Property Locked As Boolean
            Get
                Return mLocked IsNot Nothing AndAlso CBool(mLocked)
            End Get
            Set(ByVal value As Boolean)
                mLocked = value : Touch(False)
            End Set
        End Property
        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return If(mHAlign Is Nothing, CellHorizontalAlignment.General, CType(mHAlign, CellHorizontalAlignment))
            End Get
            Set(ByVal value As CellHorizontalAlignment)
                mHAlign = value : Touch(False)
            End Set
        End Property
        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return If(mVAlign Is Nothing, CellVerticalAlignment.General, CType(mVAlign, CellVerticalAlignment))
            End Get
            Set(ByVal value As CellVerticalAlignment)
                mVAlign = value : Touch(False)
            End Set
        End Property
        Public Property NoteIndicatorColor As Color
        Public Property Parent As String
    End Class

    Public Class NamedStyle
        Inherits StyleInfo
        Public Property Name As String
        Public Sub New(ByVal pName As String)
            Name = pName
        End Sub
        Public Sub New(ByVal pName As String, ByVal pParent As String)
            Name = pName : Parent = pParent
        End Sub
    End Class

    Public Class NamedStyleCollection
        Friend ReadOnly List As New List(Of NamedStyle)
        Public Sub AddRange(ByVal pStyles As NamedStyle())
            List.AddRange(pStyles)
        End Sub
        Public Sub Add(ByVal pStyle As NamedStyle)
            List.Add(pStyle)
        End Sub
        Default Public ReadOnly Property Item(ByVal pName As String) As NamedStyle
            Get
                Return List.Find(Function(s) String.Equals(s.Name, pName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class SheetViewCollection
        Implements IEnumerable(Of SheetView)
        Friend ReadOnly List As New List(Of SheetView)
        Friend Owner As FpSpread
        Public Sub AddRange(ByVal pSheets As SheetView())
            For Each s As SheetView In pSheets
                Add(s)
            Next
        End Sub
        Public Sub Add(ByVal pSheet As SheetView)
            pSheet.Owner = Owner
            List.Add(pSheet)
            Owner.SheetChanged(pSheet, True)
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal pIndex As Integer) As SheetView
            Get
                Return List(pIndex)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of SheetView) Implements IEnumerable(Of SheetView).GetEnumerator
            Return List.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    ' ---- the cell store of one area (data area, column header, row header, column footer) ----

    Friend Class CellData
        Public Value As Object
        Public Tag As Object
        Public StyleName As String
        Public Style As StyleInfo
        Public RowSpan As Integer = 1
        Public ColumnSpan As Integer = 1
    End Class

    Friend Enum AreaKind
        Data
        ColumnHeader
        RowHeader
        Footer
    End Enum

    Friend Class SheetArea
        Friend ReadOnly Sheet As SheetView
        Friend ReadOnly Kind As AreaKind
        Private mRowCount As Integer
        Private mColumnCount As Integer
        Friend Data As New Dictionary(Of Integer, Dictionary(Of Integer, CellData))
        Friend RowObjs As New Dictionary(Of Integer, Row)
        Friend ColObjs As New Dictionary(Of Integer, Column)
        Friend ReadOnly DefaultRow As Row
        Friend ReadOnly DefaultColumn As Column
        Friend ReadOnly DefaultStyle As New StyleInfo

        Friend Sub New(ByVal pSheet As SheetView, ByVal pKind As AreaKind, ByVal pRows As Integer, ByVal pColumns As Integer)
            Sheet = pSheet : Kind = pKind : mRowCount = pRows : mColumnCount = pColumns
            DefaultRow = New Row(Me, -1) With {.mHeight = If(pKind = AreaKind.Data OrElse pKind = AreaKind.RowHeader, 20.0F, 20.0F)}
            DefaultColumn = New Column(Me, -1) With {.mWidth = If(pKind = AreaKind.RowHeader, 35.0F, 64.0F)}
            DefaultStyle.Changed = AddressOf Notify
        End Sub

        Friend Sub Notify(ByVal pStructural As Boolean)
            Sheet.Notify(pStructural OrElse Kind <> AreaKind.Data)
        End Sub

        Friend Property RowCount As Integer
            Get
                If Kind = AreaKind.RowHeader Then Return Sheet.DataArea.RowCount
                Return mRowCount
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then value = 0
                If Kind = AreaKind.RowHeader Then Exit Property
                mRowCount = value
                For Each k As Integer In Data.Keys.Where(Function(r) r >= value).ToList()
                    Data.Remove(k)
                Next
                Notify(True)
            End Set
        End Property

        Friend Property ColumnCount As Integer
            Get
                If Kind = AreaKind.ColumnHeader OrElse Kind = AreaKind.Footer Then Return Sheet.DataArea.ColumnCount
                Return mColumnCount
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then value = 0
                If Kind = AreaKind.ColumnHeader OrElse Kind = AreaKind.Footer Then Exit Property
                mColumnCount = value
                For Each rowData As Dictionary(Of Integer, CellData) In Data.Values
                    For Each k As Integer In rowData.Keys.Where(Function(c) c >= value).ToList()
                        rowData.Remove(k)
                    Next
                Next
                Notify(True)
            End Set
        End Property

        Friend Function GetData(ByVal r As Integer, ByVal c As Integer, ByVal pCreate As Boolean) As CellData
            Dim rowData As Dictionary(Of Integer, CellData) = Nothing
            Dim cd As CellData = Nothing
            If Not Data.TryGetValue(r, rowData) Then
                If Not pCreate Then Return Nothing
                rowData = New Dictionary(Of Integer, CellData)
                Data(r) = rowData
            End If
            If Not rowData.TryGetValue(c, cd) AndAlso pCreate Then
                cd = New CellData
                rowData(c) = cd
            End If
            Return cd
        End Function

        Friend Function CellStyle(ByVal r As Integer, ByVal c As Integer) As StyleInfo
            Dim cd As CellData = GetData(r, c, True)
            If cd.Style Is Nothing Then
                cd.Style = New StyleInfo
                cd.Style.Changed = AddressOf Notify
            End If
            Return cd.Style
        End Function

        Friend Function GetColumn(ByVal c As Integer) As Column
            If c < 0 Then Return DefaultColumn
            Dim col As Column = Nothing
            If Not ColObjs.TryGetValue(c, col) Then
                col = New Column(Me, c)
                ColObjs(c) = col
            End If
            Return col
        End Function

        Friend Function GetRow(ByVal r As Integer) As Row
            If r < 0 Then Return DefaultRow
            Dim rw As Row = Nothing
            If Not RowObjs.TryGetValue(r, rw) Then
                rw = New Row(Me, r)
                RowObjs(r) = rw
            End If
            Return rw
        End Function

        ''' <summary>Moves the cells and rows at or below pRow by pCount (negative removes).</summary>
        Friend Sub ShiftRows(ByVal pRow As Integer, ByVal pCount As Integer)
            Dim newData As New Dictionary(Of Integer, Dictionary(Of Integer, CellData))
            For Each kv As KeyValuePair(Of Integer, Dictionary(Of Integer, CellData)) In Data
                If kv.Key < pRow Then
                    newData(kv.Key) = kv.Value
                ElseIf pCount > 0 OrElse kv.Key >= pRow - pCount Then
                    newData(kv.Key + pCount) = kv.Value
                End If
            Next
            Data = newData
            Dim newRows As New Dictionary(Of Integer, Row)
            For Each kv As KeyValuePair(Of Integer, Row) In RowObjs
                If kv.Key < pRow Then
                    newRows(kv.Key) = kv.Value
                ElseIf pCount > 0 OrElse kv.Key >= pRow - pCount Then
                    kv.Value.mIndex = kv.Key + pCount
                    newRows(kv.Key + pCount) = kv.Value
                End If
            Next
            RowObjs = newRows
        End Sub

        Private Function FromNamed(ByVal pName As String, ByVal pSel As Func(Of StyleInfo, Object)) As Object
            Dim v As Object
            Dim depth As Integer = 0
            If Sheet.Owner Is Nothing Then Return Nothing
            While Not String.IsNullOrEmpty(pName) AndAlso depth < 10
                Dim ns As NamedStyle = Sheet.Owner.NamedStyles(pName)
                If ns Is Nothing Then Return Nothing
                v = pSel(ns)
                If v IsNot Nothing Then Return v
                pName = ns.Parent
                depth += 1
            End While
            Return Nothing
        End Function

        ''' <summary>A style setting of a cell: the cell, its style name, its column, the column's style name,
        ''' the area's default style and the sheet's default style name, in that order.</summary>
        Friend Function Resolve(ByVal r As Integer, ByVal c As Integer, ByVal pSel As Func(Of StyleInfo, Object)) As Object
            Dim v As Object
            Dim cd As CellData = GetData(r, c, False)
            If cd IsNot Nothing Then
                If cd.Style IsNot Nothing Then v = pSel(cd.Style) : If v IsNot Nothing Then Return v
                v = FromNamed(cd.StyleName, pSel) : If v IsNot Nothing Then Return v
            End If
            Dim col As Column = Nothing
            If ColObjs.TryGetValue(c, col) Then
                v = pSel(col.Style) : If v IsNot Nothing Then Return v
                v = FromNamed(col.StyleName, pSel) : If v IsNot Nothing Then Return v
            End If
            v = pSel(DefaultColumn.Style) : If v IsNot Nothing Then Return v
            v = pSel(DefaultStyle) : If v IsNot Nothing Then Return v
            If Kind = AreaKind.Data Then Return FromNamed(Sheet.DefaultStyleName, pSel)
            Return Nothing
        End Function

        Friend Function CellTypeOf(ByVal r As Integer, ByVal c As Integer) As CellType.BaseCellType
            Return CType(Resolve(r, c, Function(s) s.mCellType), CellType.BaseCellType)
        End Function

        Friend Function IsLocked(ByVal r As Integer, ByVal c As Integer) As Boolean
            Dim v As Object = Resolve(r, c, Function(s) s.mLocked)
            Return v IsNot Nothing AndAlso CBool(v)
        End Function

        Friend Function Composite(ByVal r As Integer, ByVal c As Integer) As StyleInfo
            Dim s As New StyleInfo
            Dim v As Object
            v = Resolve(r, c, Function(x) x.mBackColor)
            s.mBackColor = If(v, CObj(If(Kind = AreaKind.Data, Color.White, SystemColors.Control)))
            v = Resolve(r, c, Function(x) x.mForeColor)
            s.mForeColor = If(v, CObj(Color.Black))
            s.mFont = CType(Resolve(r, c, Function(x) x.mFont), Font)
            If s.mFont Is Nothing Then s.mFont = If(Sheet.Owner IsNot Nothing, Sheet.Owner.Font, Control.DefaultFont)
            s.mCellType = CellTypeOf(r, c)
            s.mLocked = IsLocked(r, c)
            s.mHAlign = Resolve(r, c, Function(x) x.mHAlign)
            s.mVAlign = Resolve(r, c, Function(x) x.mVAlign)
            Return s
        End Function

        Friend Function GetText(ByVal r As Integer, ByVal c As Integer) As String
            Dim cd As CellData = GetData(r, c, False)
            If cd Is Nothing OrElse cd.Value Is Nothing Then Return ""
            If TypeOf cd.Value Is Boolean Then Return If(CBool(cd.Value), "True", "False")
            Return CStr(cd.Value)
        End Function

        Friend Sub SetText(ByVal r As Integer, ByVal c As Integer, ByVal pText As String)
            If r < 0 OrElse c < 0 OrElse r >= RowCount OrElse c >= ColumnCount Then Exit Sub
            Dim ct As CellType.BaseCellType = CellTypeOf(r, c)
            If ct IsNot Nothing AndAlso ct.Kind = 2 Then
                Dim t As String = If(pText, "").Trim()
                GetData(r, c, True).Value = t.Equals("True", StringComparison.OrdinalIgnoreCase) OrElse t = "1"
            ElseIf String.IsNullOrEmpty(pText) Then
                Dim cd As CellData = GetData(r, c, False)
                If cd IsNot Nothing Then cd.Value = Nothing
            Else
                GetData(r, c, True).Value = pText
            End If
            Notify(False)
        End Sub

        Friend Sub SetValue(ByVal r As Integer, ByVal c As Integer, ByVal pValue As Object)
            If r < 0 OrElse c < 0 OrElse r >= RowCount OrElse c >= ColumnCount Then Exit Sub
            If pValue Is Nothing Then
                Dim cd As CellData = GetData(r, c, False)
                If cd IsNot Nothing Then cd.Value = Nothing
            Else
                GetData(r, c, True).Value = pValue
            End If
            Notify(False)
        End Sub

        ''' <summary>Last row holding a value, -1 for none.</summary>
        Friend Function LastUsedRow() As Integer
            Dim last As Integer = -1
            For Each kv As KeyValuePair(Of Integer, Dictionary(Of Integer, CellData)) In Data
                If kv.Key > last AndAlso kv.Key < RowCount Then
                    For Each cd As CellData In kv.Value.Values
                        If cd.Value IsNot Nothing AndAlso CStr(cd.Value) <> "" Then last = kv.Key : Exit For
                    Next
                End If
            Next
            Return last
        End Function

        Friend Function LastUsedColumn() As Integer
            Dim last As Integer = -1
            For Each rowData As Dictionary(Of Integer, CellData) In Data.Values
                For Each kv As KeyValuePair(Of Integer, CellData) In rowData
                    If kv.Key > last AndAlso kv.Key < ColumnCount AndAlso kv.Value.Value IsNot Nothing AndAlso CStr(kv.Value.Value) <> "" Then last = kv.Key
                Next
            Next
            Return last
        End Function
    End Class

    ' ---- public views on the store ----

    ''' <summary>One cell, or a block of cells whose settings are written to every cell and read from the first.</summary>
    Public Class Cell
        Friend ReadOnly Area As SheetArea
        Friend ReadOnly R1 As Integer, C1 As Integer, R2 As Integer, C2 As Integer

        Friend Sub New(ByVal pArea As SheetArea, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            Area = pArea : Me.R1 = r1 : Me.C1 = c1 : Me.R2 = r2 : Me.C2 = c2
        End Sub

        Private Sub ForEach(ByVal pAction As Action(Of Integer, Integer))
            For r As Integer = Math.Max(R1, 0) To R2
                For c As Integer = Math.Max(C1, 0) To C2
                    pAction(r, c)
                Next
            Next
        End Sub

        Public Property Text As String
            Get
                Return Area.GetText(R1, C1)
            End Get
            Set(ByVal value As String)
                ForEach(Sub(r, c) Area.SetText(r, c, value))
            End Set
        End Property
        Public Property Value As Object
            Get
                Dim cd As CellData = Area.GetData(R1, C1, False)
                Return If(cd Is Nothing, Nothing, cd.Value)
            End Get
            Set(ByVal value As Object)
                ForEach(Sub(r, c) Area.SetValue(r, c, value))
            End Set
        End Property
        Public Property Tag As Object
            Get
                Dim cd As CellData = Area.GetData(R1, C1, False)
                Return If(cd Is Nothing, Nothing, cd.Tag)
            End Get
            Set(ByVal value As Object)
                ForEach(Sub(r, c) Area.GetData(r, c, True).Tag = value)
            End Set
        End Property
        Public Property StyleName As String
            Get
                Dim cd As CellData = Area.GetData(R1, C1, False)
                Return If(cd Is Nothing, Nothing, cd.StyleName)
            End Get
            Set(ByVal value As String)
                ForEach(Sub(r, c) Area.GetData(r, c, True).StyleName = value)
                Area.Notify(True)
            End Set
        End Property
        Public Property RowSpan As Integer
            Get
                Dim cd As CellData = Area.GetData(R1, C1, False)
                Return If(cd Is Nothing, 1, cd.RowSpan)
            End Get
            Set(ByVal value As Integer)
                Area.GetData(R1, C1, True).RowSpan = value
            End Set
        End Property
        Public Property ColumnSpan As Integer
            Get
                Dim cd As CellData = Area.GetData(R1, C1, False)
                Return If(cd Is Nothing, 1, cd.ColumnSpan)
            End Get
            Set(ByVal value As Integer)
                Area.GetData(R1, C1, True).ColumnSpan = value
                Area.Notify(True)
            End Set
        End Property
        Public Property CellType As CellType.BaseCellType
            Get
                Return Area.CellTypeOf(R1, C1)
            End Get
            Set(ByVal value As CellType.BaseCellType)
                ForEach(Sub(r, c) Area.CellStyle(r, c).mCellType = value)
                Area.Notify(True)
            End Set
        End Property
        Public Property Locked As Boolean
            Get
                Return Area.IsLocked(R1, C1)
            End Get
            Set(ByVal value As Boolean)
                ForEach(Sub(r, c) Area.CellStyle(r, c).mLocked = value)
                Area.Notify(False)
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return Area.Composite(R1, C1).ForeColor
            End Get
            Set(ByVal value As Color)
                ForEach(Sub(r, c) Area.CellStyle(r, c).mForeColor = value)
                Area.Notify(False)
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return Area.Composite(R1, C1).BackColor
            End Get
            Set(ByVal value As Color)
                ForEach(Sub(r, c) Area.CellStyle(r, c).mBackColor = value)
                Area.Notify(False)
            End Set
        End Property
        Public Property Font As Font
            Get
                Return Area.Composite(R1, C1).Font
            End Get
            Set(ByVal value As Font)
                ForEach(Sub(r, c) Area.CellStyle(r, c).mFont = value)
                Area.Notify(False)
            End Set
        End Property
        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return Area.Composite(R1, C1).HorizontalAlignment
            End Get
            Set(ByVal value As CellHorizontalAlignment)
                ForEach(Sub(r, c) Area.CellStyle(r, c).mHAlign = value)
                Area.Notify(False)
            End Set
        End Property
        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return Area.Composite(R1, C1).VerticalAlignment
            End Get
            Set(ByVal value As CellVerticalAlignment)
                ForEach(Sub(r, c) Area.CellStyle(r, c).mVAlign = value)
                Area.Notify(False)
            End Set
        End Property
        Public ReadOnly Property Row As Row
            Get
                Return Area.GetRow(R1)
            End Get
        End Property
        Public ReadOnly Property Column As Column
            Get
                Return Area.GetColumn(C1)
            End Get
        End Property
    End Class

    Public Class Cells
        Private ReadOnly mArea As SheetArea
        Friend Sub New(ByVal pArea As SheetArea)
            mArea = pArea
        End Sub
        Default Public ReadOnly Property Item(ByVal pRow As Integer, ByVal pColumn As Integer) As Cell
            Get
                Return New Cell(mArea, pRow, pColumn, pRow, pColumn)
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal pRow As Integer, ByVal pColumn As Integer, ByVal pRow2 As Integer, ByVal pColumn2 As Integer) As Cell
            Get
                Return New Cell(mArea, pRow, pColumn, pRow2, pColumn2)
            End Get
        End Property
        Public Function [Get](ByVal pRow As Integer, ByVal pColumn As Integer) As Cell
            Return Item(pRow, pColumn)
        End Function
        Public Function [Get](ByVal pRow As Integer, ByVal pColumn As Integer, ByVal pRow2 As Integer, ByVal pColumn2 As Integer) As Cell
            Return Item(pRow, pColumn, pRow2, pColumn2)
        End Function
    End Class

    Public Class Column
        Friend ReadOnly Area As SheetArea
        Friend mIndex As Integer
        Friend mWidth As Single = -1
        Friend mVisible As Boolean = True
        Friend mResizable As Object
        Friend mStyleName As String
        Friend ReadOnly Style As New StyleInfo

        Friend Sub New(ByVal pArea As SheetArea, ByVal pIndex As Integer)
            Area = pArea : mIndex = pIndex
            Style.Changed = AddressOf pArea.Notify
        End Sub
        Public ReadOnly Property Index As Integer
            Get
                Return mIndex
            End Get
        End Property
        Public Property Width As Single
            Get
                If mWidth >= 0 Then Return mWidth
                Return If(mIndex < 0, 64.0F, Area.DefaultColumn.Width)
            End Get
            Set(ByVal value As Single)
                mWidth = value : Area.Notify(True)
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value : Area.Notify(True)
            End Set
        End Property
        Public Property Resizable As Boolean
            Get
                If mResizable IsNot Nothing Then Return CBool(mResizable)
                Return mIndex < 0 OrElse Area.DefaultColumn.Resizable
            End Get
            Set(ByVal value As Boolean)
                mResizable = value : Area.Notify(True)
            End Set
        End Property
        Public Property Locked As Boolean
            Get
                Return Style.Locked
            End Get
            Set(ByVal value As Boolean)
                Style.Locked = value
            End Set
        End Property
        Public Property CellType As CellType.BaseCellType
            Get
                Return Style.CellType
            End Get
            Set(ByVal value As CellType.BaseCellType)
                Style.CellType = value
            End Set
        End Property
        Public Property StyleName As String
            Get
                Return mStyleName
            End Get
            Set(ByVal value As String)
                mStyleName = value : Area.Notify(True)
            End Set
        End Property
        ''' <summary>The column's header text (the last header row).</summary>
        Public Property Label As String
            Get
                If mIndex < 0 Then Return ""
                Dim hdr As SheetArea = Area.Sheet.HeaderArea
                Return hdr.GetText(hdr.RowCount - 1, mIndex)
            End Get
            Set(ByVal value As String)
                If mIndex < 0 Then Exit Property
                Dim hdr As SheetArea = Area.Sheet.HeaderArea
                hdr.SetText(hdr.RowCount - 1, mIndex, value)
            End Set
        End Property
        Public Property SortIndicator As Model.SortIndicator
        Public Property TabStop As Boolean = True
    End Class

    Public Class Columns
        Private ReadOnly mArea As SheetArea
        Friend Sub New(ByVal pArea As SheetArea)
            mArea = pArea
        End Sub
        Public ReadOnly Property [Default] As Column
            Get
                Return mArea.DefaultColumn
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal pIndex As Integer) As Column
            Get
                Return mArea.GetColumn(pIndex)
            End Get
        End Property
        Public Function [Get](ByVal pIndex As Integer) As Column
            Return mArea.GetColumn(pIndex)
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return mArea.ColumnCount
            End Get
        End Property
    End Class

    Public Class Row
        Friend ReadOnly Area As SheetArea
        Friend mIndex As Integer
        Friend mHeight As Single = -1
        Friend mResizable As Object
        Friend Sub New(ByVal pArea As SheetArea, ByVal pIndex As Integer)
            Area = pArea : mIndex = pIndex
        End Sub
        Public ReadOnly Property Index As Integer
            Get
                Return mIndex
            End Get
        End Property
        Public Property Height As Single
            Get
                If mHeight >= 0 Then Return mHeight
                Return Area.DefaultRow.Height
            End Get
            Set(ByVal value As Single)
                mHeight = value : Area.Notify(True)
            End Set
        End Property
        Public Property Resizable As Boolean
            Get
                If mResizable IsNot Nothing Then Return CBool(mResizable)
                Return mIndex < 0 OrElse Area.DefaultRow.Resizable
            End Get
            Set(ByVal value As Boolean)
                mResizable = value
            End Set
        End Property
    End Class

    Public Class Rows
        Private ReadOnly mArea As SheetArea
        Friend Sub New(ByVal pArea As SheetArea)
            mArea = pArea
        End Sub
        Public ReadOnly Property [Default] As Row
            Get
                Return mArea.DefaultRow
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal pIndex As Integer) As Row
            Get
                Return mArea.GetRow(pIndex)
            End Get
        End Property
        Public Function [Get](ByVal pIndex As Integer) As Row
            Return mArea.GetRow(pIndex)
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return mArea.RowCount
            End Get
        End Property
        Public Sub Add(ByVal pRow As Integer, ByVal pCount As Integer)
            mArea.Sheet.AddRows(pRow, pCount)
        End Sub
        Public Sub Remove(ByVal pRow As Integer, ByVal pCount As Integer)
            mArea.Sheet.RemoveRows(pRow, pCount)
        End Sub
    End Class

    ''' <summary>Shared shape of the header and footer areas.</summary>
    Public MustInherit Class HeaderAreaBase
        Friend ReadOnly Area As SheetArea
        Friend Sub New(ByVal pArea As SheetArea)
            Area = pArea
        End Sub
        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(Area)
            End Get
        End Property
        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Area)
            End Get
        End Property
        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Area)
            End Get
        End Property
        Public ReadOnly Property DefaultStyle As StyleInfo
            Get
                Return Area.DefaultStyle
            End Get
        End Property
        Public Property RowCount As Integer
            Get
                Return Area.RowCount
            End Get
            Set(ByVal value As Integer)
                Area.RowCount = value
            End Set
        End Property
        Public Property ColumnCount As Integer
            Get
                Return Area.ColumnCount
            End Get
            Set(ByVal value As Integer)
                Area.ColumnCount = value
            End Set
        End Property
    End Class

    Public Class ColumnHeader
        Inherits HeaderAreaBase
        Friend Sub New(ByVal pArea As SheetArea)
            MyBase.New(pArea)
        End Sub
        Public Property Visible As Boolean
            Get
                Return Area.Sheet.ColumnHeaderVisible
            End Get
            Set(ByVal value As Boolean)
                Area.Sheet.ColumnHeaderVisible = value
            End Set
        End Property
        Public Property AutoText As HeaderAutoText
            Get
                Return Area.Sheet.ColumnHeaderAutoText
            End Get
            Set(ByVal value As HeaderAutoText)
                Area.Sheet.ColumnHeaderAutoText = value
            End Set
        End Property
    End Class

    Public Class RowHeader
        Inherits HeaderAreaBase
        Friend Sub New(ByVal pArea As SheetArea)
            MyBase.New(pArea)
        End Sub
        Public Property Visible As Boolean
            Get
                Return Area.Sheet.RowHeaderVisible
            End Get
            Set(ByVal value As Boolean)
                Area.Sheet.RowHeaderVisible = value
            End Set
        End Property
        Public Property AutoText As HeaderAutoText
            Get
                Return Area.Sheet.RowHeaderAutoText
            End Get
            Set(ByVal value As HeaderAutoText)
                Area.Sheet.RowHeaderAutoText = value
            End Set
        End Property
    End Class

    Public Class ColumnFooter
        Inherits HeaderAreaBase
        Friend Sub New(ByVal pArea As SheetArea)
            MyBase.New(pArea)
        End Sub
    End Class

    ' ---- printing settings ----

    ''' <summary>Print margins in hundredths of an inch at 96 per inch, as the page setup writes them.</summary>
    Public Class PrintMargin
        Public Property Top As Integer
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
    End Class

    Public Class PrintInfo
        Public Property JobName As String = ""
        Public Property Printer As String = ""
        Public Property Orientation As PrintOrientation = PrintOrientation.Auto
        Public Property Centering As Centering = Centering.None
        Public Property Margin As New PrintMargin With {.Top = 48, .Left = 48, .Right = 48, .Bottom = 48}
        Public Property ZoomFactor As Single = 1.0F
        Public Property SmartPrintPagesTall As Integer = 1
        Public Property SmartPrintPagesWide As Integer = 1
        Public Property PrintType As PrintType = PrintType.All
        Public Property PageStart As Integer = 1
        Public Property PageEnd As Integer = 1
        Public Property RowStart As Integer
        Public Property RowEnd As Integer
        Public Property ColStart As Integer
        Public Property ColEnd As Integer
        Public Property FirstPageNumber As Integer = 1
        Public Property ShowRowHeader As PrintHeader = PrintHeader.Default
        Public Property ShowColumnHeader As PrintHeader = PrintHeader.Default
        Public Property Preview As Boolean
        Public Property ShowPrintDialog As Boolean
    End Class

End Namespace
