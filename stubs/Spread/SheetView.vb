' Stand-in for the FarPoint Spread grid control (FarPoint.Win.Spread.SheetView): one sheet - its cells,
' headers, active cell and selection, clipboard copy/cut/paste as tab-separated text, and saving or loading
' the cells as delimited text, HTML, XML and an Excel (SpreadsheetML) workbook.
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports System.Xml

Namespace FarPoint.Win.Spread

    ''' <summary>
    ''' Keeps the sheet's cells in SheetArea objects: one for the data, one each for the column
    ''' header, row header and footer. Cells, Rows, Columns and the header accessors hand out new
    ''' wrappers over those areas on every call. Most setters call Notify, which passes the change
    ''' on to the owning FpSpread when there is one. The Active and SetActiveFromView calls keep the
    ''' active cell. Clipboard copy and text saves go through BuildText, and the HTML saves go
    ''' through HtmlTable. SelectedBlock turns the first selection, or else the active cell, into
    ''' bounds that stay inside the sheet.
    ''' </summary>
    Public Class SheetView
        Implements ISupportInitialize

        Friend Owner As FpSpread
        Friend DataArea As SheetArea
        Friend HeaderArea As SheetArea
        Friend RowHeaderArea As SheetArea
        Friend FooterArea As SheetArea
        Private mSelections As New List(Of Model.CellRange)
        Private mActiveRow As Integer
        Private mActiveColumn As Integer
        Private mColumnHeaderVisible As Boolean = True
        Private mRowHeaderVisible As Boolean = True
        Private mColumnHeaderAutoText As HeaderAutoText = HeaderAutoText.Letters
        Private mRowHeaderAutoText As HeaderAutoText = HeaderAutoText.Numbers
        Private mHorizontalGridLine As New GridLine(GridLineType.Flat)
        Private mVerticalGridLine As New GridLine(GridLineType.Flat)
        Private mFrozenColumnCount As Integer
        Private mFrozenRowCount As Integer
        Private mStartingRowNumber As Integer = 1
        Private mDefaultStyleName As String

        Public Sub New()
            Reset()
        End Sub

        Public Sub Reset()
            DataArea = New SheetArea(Me, AreaKind.Data, 500, 26)
            HeaderArea = New SheetArea(Me, AreaKind.ColumnHeader, 1, 0)
            RowHeaderArea = New SheetArea(Me, AreaKind.RowHeader, 0, 1)
            FooterArea = New SheetArea(Me, AreaKind.Footer, 1, 0)
            mSelections.Clear()
            mActiveRow = 0 : mActiveColumn = 0
            Models = New Model.SheetModels(Me)
            PrintInfo = New PrintInfo
            Notify(True)
        End Sub

        Friend Sub Notify(ByVal pStructural As Boolean)
            If Owner IsNot Nothing Then Owner.SheetChanged(Me, pStructural)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Notify(True)
        End Sub

        ' ---- settings that are kept ----
        Public Property SheetName As String = "Sheet1"
        Public Property ReferenceStyle As Model.ReferenceStyle
        Public Property SelectionBackColor As Color = SystemColors.Highlight
        Public Property GrayAreaBackColor As Color = SystemColors.ControlDark
        Public Property AutoCalculation As Boolean = True
        Public Property DataAutoSizeColumns As Boolean
        Public Property PrintInfo As PrintInfo
        Public Property Models As Model.SheetModels
        Public Property SheetCornerStyle As New StyleInfo
        Public Property ColumnFooterSheetCornerStyle As New StyleInfo

        Public Property DefaultStyleName As String
            Get
                Return mDefaultStyleName
            End Get
            Set(ByVal value As String)
                mDefaultStyleName = value : Notify(True)
            End Set
        End Property
        Public ReadOnly Property DefaultStyle As StyleInfo
            Get
                Return DataArea.DefaultStyle
            End Get
        End Property
        Public Property HorizontalGridLine As GridLine
            Get
                Return mHorizontalGridLine
            End Get
            Set(ByVal value As GridLine)
                mHorizontalGridLine = value : Notify(True)
            End Set
        End Property
        Public Property VerticalGridLine As GridLine
            Get
                Return mVerticalGridLine
            End Get
            Set(ByVal value As GridLine)
                mVerticalGridLine = value : Notify(True)
            End Set
        End Property
        Public Property ColumnHeaderVisible As Boolean
            Get
                Return mColumnHeaderVisible
            End Get
            Set(ByVal value As Boolean)
                mColumnHeaderVisible = value : Notify(True)
            End Set
        End Property
        Public Property RowHeaderVisible As Boolean
            Get
                Return mRowHeaderVisible
            End Get
            Set(ByVal value As Boolean)
                mRowHeaderVisible = value : Notify(True)
            End Set
        End Property
        Public Property ColumnHeaderAutoText As HeaderAutoText
            Get
                Return mColumnHeaderAutoText
            End Get
            Set(ByVal value As HeaderAutoText)
                mColumnHeaderAutoText = value : Notify(True)
            End Set
        End Property
        Public Property RowHeaderAutoText As HeaderAutoText
            Get
                Return mRowHeaderAutoText
            End Get
            Set(ByVal value As HeaderAutoText)
                mRowHeaderAutoText = value : Notify(False)
            End Set
        End Property
        Public Property FrozenColumnCount As Integer
            Get
                Return mFrozenColumnCount
            End Get
            Set(ByVal value As Integer)
                mFrozenColumnCount = value : Notify(True)
            End Set
        End Property
        Public Property FrozenRowCount As Integer
            Get
                Return mFrozenRowCount
            End Get
            Set(ByVal value As Integer)
                mFrozenRowCount = value : Notify(True)
            End Set
        End Property
        Public Property StartingRowNumber As Integer
            Get
                Return mStartingRowNumber
            End Get
            Set(ByVal value As Integer)
                mStartingRowNumber = value : Notify(False)
            End Set
        End Property

        ' ---- cells ----
        Public Property RowCount As Integer
            Get
                Return DataArea.RowCount
            End Get
            Set(ByVal value As Integer)
                DataArea.RowCount = value
                For Each k As Integer In RowHeaderArea.Data.Keys.Where(Function(r) r >= value).ToList()
                    RowHeaderArea.Data.Remove(k)
                Next
            End Set
        End Property
        Public Property ColumnCount As Integer
            Get
                Return DataArea.ColumnCount
            End Get
            Set(ByVal value As Integer)
                DataArea.ColumnCount = value
            End Set
        End Property
        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(DataArea)
            End Get
        End Property
        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(DataArea)
            End Get
        End Property
        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(DataArea)
            End Get
        End Property
        Public ReadOnly Property ColumnHeader As ColumnHeader
            Get
                Return New ColumnHeader(HeaderArea)
            End Get
        End Property
        Public ReadOnly Property RowHeader As RowHeader
            Get
                Return New RowHeader(RowHeaderArea)
            End Get
        End Property
        Public ReadOnly Property ColumnFooter As ColumnFooter
            Get
                Return New ColumnFooter(FooterArea)
            End Get
        End Property

        Public Function GetText(ByVal pRow As Integer, ByVal pColumn As Integer) As String
            Return DataArea.GetText(pRow, pColumn)
        End Function
        Public Sub SetText(ByVal pRow As Integer, ByVal pColumn As Integer, ByVal pText As String)
            DataArea.SetText(pRow, pColumn, pText)
        End Sub
        Public Function GetValue(ByVal pRow As Integer, ByVal pColumn As Integer) As Object
            Return Cells(pRow, pColumn).Value
        End Function
        Public Sub SetValue(ByVal pRow As Integer, ByVal pColumn As Integer, ByVal pValue As Object)
            DataArea.SetValue(pRow, pColumn, pValue)
        End Sub

        Public Sub SetColumnWidth(ByVal pColumn As Integer, ByVal pWidth As Integer)
            If pColumn < 0 Then
                DataArea.DefaultColumn.Width = pWidth
                For Each col As Column In DataArea.ColObjs.Values
                    col.mWidth = -1
                Next
            Else
                Columns(pColumn).Width = pWidth
            End If
        End Sub
        Public Function GetColumnWidth(ByVal pColumn As Integer) As Integer
            Return CInt(Columns(pColumn).Width)
        End Function
        Public Function GetRowHeight(ByVal pRow As Integer) As Integer
            Return CInt(Rows(pRow).Height)
        End Function

        ''' <summary>Clears the cells of a block (-1 for a whole row or column); pDataOnly keeps their formatting.</summary>
        Public Sub ClearRange(ByVal pRow As Integer, ByVal pColumn As Integer, ByVal pRowCount As Integer, ByVal pColumnCount As Integer, ByVal pDataOnly As Boolean)
            Dim r0 As Integer = pRow, c0 As Integer = pColumn
            Dim r1 As Integer = pRow + pRowCount - 1, c1 As Integer = pColumn + pColumnCount - 1
            If pRow < 0 Then r0 = 0 : r1 = RowCount - 1
            If pColumn < 0 Then c0 = 0 : c1 = ColumnCount - 1
            For Each r As Integer In DataArea.Data.Keys.Where(Function(k) k >= r0 AndAlso k <= r1).ToList()
                Dim rowData As Dictionary(Of Integer, CellData) = DataArea.Data(r)
                For Each c As Integer In rowData.Keys.Where(Function(k) k >= c0 AndAlso k <= c1).ToList()
                    If pDataOnly Then rowData(c).Value = Nothing Else rowData.Remove(c)
                Next
            Next
            Notify(Not pDataOnly)
        End Sub

        Public Sub AddRows(ByVal pRow As Integer, ByVal pCount As Integer)
            If pCount <= 0 Then Exit Sub
            If pRow < 0 Then pRow = 0
            If pRow > RowCount Then pRow = RowCount
            Dim n As Integer = RowCount + pCount
            DataArea.ShiftRows(pRow, pCount)
            RowHeaderArea.ShiftRows(pRow, pCount)
            DataArea.RowCount = n
        End Sub

        Public Sub RemoveRows(ByVal pRow As Integer, ByVal pCount As Integer)
            If pRow < 0 OrElse pRow >= RowCount OrElse pCount <= 0 Then Exit Sub
            pCount = Math.Min(pCount, RowCount - pRow)
            Dim n As Integer = RowCount - pCount
            DataArea.ShiftRows(pRow, -pCount)
            RowHeaderArea.ShiftRows(pRow, -pCount)
            DataArea.RowCount = n
            If mActiveRow >= n Then mActiveRow = Math.Max(n - 1, 0)
            mSelections.Clear()
        End Sub

        ' ---- active cell and selection ----
        Public ReadOnly Property ActiveRowIndex As Integer
            Get
                Return mActiveRow
            End Get
        End Property
        Public ReadOnly Property ActiveColumnIndex As Integer
            Get
                Return mActiveColumn
            End Get
        End Property
        Public ReadOnly Property ActiveCell As Cell
            Get
                If RowCount = 0 OrElse ColumnCount = 0 Then Return Nothing
                Dim r As Integer = Math.Min(mActiveRow, RowCount - 1), c As Integer = Math.Min(mActiveColumn, ColumnCount - 1)
                Return Cells(r, c)
            End Get
        End Property
        Public ReadOnly Property ActiveRow As Row
            Get
                If RowCount = 0 Then Return Nothing
                Return Rows(Math.Min(mActiveRow, RowCount - 1))
            End Get
        End Property
        Public ReadOnly Property ActiveColumn As Column
            Get
                If ColumnCount = 0 Then Return Nothing
                Return Columns(Math.Min(mActiveColumn, ColumnCount - 1))
            End Get
        End Property

        ''' <summary>Moves the active cell; as in the grid, moving it drops the selection.</summary>
        Public Sub SetActiveCell(ByVal pRow As Integer, ByVal pColumn As Integer)
            mActiveRow = Math.Max(0, pRow) : mActiveColumn = Math.Max(0, pColumn)
            mSelections.Clear() : ViewSelection = False
            If Owner IsNot Nothing Then Owner.ActiveCellSet(Me) : Owner.SelectionSet(Me)
        End Sub

        ''' <summary>Active cell as the grid moves it (no events, no echo to the grid).</summary>
        Friend Sub SetActiveFromView(ByVal pRow As Integer, ByVal pColumn As Integer)
            mActiveRow = pRow : mActiveColumn = pColumn
        End Sub

        Public Function GetSelection(ByVal pIndex As Integer) As Model.CellRange
            If pIndex < 0 OrElse pIndex >= mSelections.Count Then Return Nothing
            Return mSelections(pIndex)
        End Function
        ''' <summary>Adds a block to the selection; a block the user marked in the grid is replaced.</summary>
        Public Sub AddSelection(ByVal pRow As Integer, ByVal pColumn As Integer, ByVal pRowCount As Integer, ByVal pColumnCount As Integer)
            If ViewSelection Then mSelections.Clear() : ViewSelection = False
            mSelections.Add(New Model.CellRange(pRow, pColumn, pRowCount, pColumnCount))
            If Owner IsNot Nothing Then Owner.SelectionSet(Me)
        End Sub
        Public Sub ClearSelection()
            mSelections.Clear()
            If Owner IsNot Nothing Then Owner.SelectionSet(Me)
        End Sub
        Public ReadOnly Property IsBlockSelected As Boolean
            Get
                Return mSelections.Count > 0
            End Get
        End Property
        Friend ViewSelection As Boolean
        Friend ReadOnly Property Selections As List(Of Model.CellRange)
            Get
                Return mSelections
            End Get
        End Property

        ''' <summary>The first selection with -1 resolved to the sheet's extent, else the active cell.</summary>
        Private Function SelectedBlock(ByRef r0 As Integer, ByRef c0 As Integer, ByRef r1 As Integer, ByRef c1 As Integer) As Boolean
            Dim cr As Model.CellRange = GetSelection(0)
            If cr Is Nothing Then
                If ActiveCell Is Nothing Then Return False
                r0 = Math.Min(mActiveRow, RowCount - 1) : c0 = Math.Min(mActiveColumn, ColumnCount - 1) : r1 = r0 : c1 = c0
                Return True
            End If
            r0 = cr.Row : r1 = cr.Row + cr.RowCount - 1
            c0 = cr.Column : c1 = cr.Column + cr.ColumnCount - 1
            If cr.Row < 0 Then r0 = 0 : r1 = RowCount - 1
            If cr.Column < 0 Then c0 = 0 : c1 = ColumnCount - 1
            r1 = Math.Min(r1, RowCount - 1) : c1 = Math.Min(c1, ColumnCount - 1)
            Return r0 <= r1 AndAlso c0 <= c1
        End Function

        ' ---- clipboard ----
        Public Sub ClipboardCopy()
            Dim r0, c0, r1, c1 As Integer
            If Not SelectedBlock(r0, c0, r1, c1) Then Exit Sub
            Dim t As String = BuildText(r0, c0, r1, c1, TextFileFlags.None, vbCrLf, vbTab, "", False)
            If t = "" Then Clipboard.Clear() Else Clipboard.SetText(t)
        End Sub

        Public Sub ClipboardCut()
            Dim r0, c0, r1, c1 As Integer
            If Not SelectedBlock(r0, c0, r1, c1) Then Exit Sub
            ClipboardCopy()
            For r As Integer = r0 To r1
                For c As Integer = c0 To c1
                    If Not DataArea.IsLocked(r, c) Then DataArea.SetValue(r, c, Nothing)
                Next
            Next
        End Sub

        ''' <summary>Pastes tab-separated clipboard text from the selection's first cell (or the active cell);
        ''' locked cells keep their value. The pasted block becomes the selection.</summary>
        Public Sub ClipboardPaste(ByVal pOptions As ClipboardPasteOptions)
            ' pOptions is ignored, so every paste takes the plain tab-separated text route below.
            ' In Spread, ClipboardPasteOptions chooses what a paste brings in, such as values
            ' only, formatting or formulas.
            ClipboardPaste()
        End Sub
        Public Sub ClipboardPaste()
            If Owner IsNot Nothing Then
                Dim e As New ClipboardPastingEventArgs
                Owner.RaiseClipboardPasting(e)
                If e.Handled Then Exit Sub
            End If
            Dim t As String = If(Clipboard.ContainsText(), Clipboard.GetText(), "")
            If t = "" Then Exit Sub
            Dim r0, c0, r1, c1 As Integer
            If Not SelectedBlock(r0, c0, r1, c1) Then Exit Sub
            Dim lines As List(Of String) = SplitRows(t, Nothing)
            Dim maxC As Integer = 0
            For i As Integer = 0 To lines.Count - 1
                Dim parts() As String = lines(i).Split(ControlChars.Tab)
                For j As Integer = 0 To parts.Length - 1
                    If r0 + i < RowCount AndAlso c0 + j < ColumnCount AndAlso Not DataArea.IsLocked(r0 + i, c0 + j) Then
                        DataArea.SetText(r0 + i, c0 + j, parts(j))
                    End If
                Next
                maxC = Math.Max(maxC, parts.Length)
            Next
            Dim pasted As New Model.CellRange(r0, c0, Math.Min(lines.Count, RowCount - r0), Math.Min(maxC, ColumnCount - c0))
            mSelections.Clear() : ViewSelection = False
            mSelections.Add(pasted)
            If Owner IsNot Nothing Then
                Owner.SelectionSet(Me)
                Owner.RaiseClipboardPasted(New ClipboardPastedEventArgs(pasted))
            End If
        End Sub

        ' ---- text files ----
        Private Shared Function SplitRows(ByVal pText As String, ByVal pRowDelimiter As String) As List(Of String)
            Dim lines As List(Of String)
            If String.IsNullOrEmpty(pRowDelimiter) Then
                lines = pText.Replace(vbCrLf, vbLf).Split(ControlChars.Lf).ToList()
            Else
                lines = pText.Split(New String() {pRowDelimiter}, StringSplitOptions.None).ToList()
            End If
            If lines.Count > 0 AndAlso lines(lines.Count - 1) = "" Then lines.RemoveAt(lines.Count - 1)
            Return lines
        End Function

        ''' <summary>Cells as delimited text: rows end with the row delimiter, cells are parted by the column
        ''' delimiter; the cell delimiter encloses every cell with ForceCellDelimiter, else only cells that hold
        ''' a delimiter. pTrim drops empty cells at the end of each row.</summary>
        Friend Function BuildText(ByVal r0 As Integer, ByVal c0 As Integer, ByVal r1 As Integer, ByVal c1 As Integer, ByVal pFlags As TextFileFlags, ByVal pRowDelim As String, ByVal pColDelim As String, ByVal pCellDelim As String, ByVal pTrim As Boolean) As String
            If String.IsNullOrEmpty(pRowDelim) Then pRowDelim = vbCrLf
            If String.IsNullOrEmpty(pColDelim) Then pColDelim = vbTab
            Dim force As Boolean = (pFlags And TextFileFlags.ForceCellDelimiter) <> 0 AndAlso Not String.IsNullOrEmpty(pCellDelim)
            Dim sb As New StringBuilder
            For r As Integer = r0 To r1
                Dim last As Integer = c1
                If pTrim Then
                    While last >= c0 AndAlso DataArea.GetText(r, last) = ""
                        last -= 1
                    End While
                End If
                For c As Integer = c0 To last
                    If c > c0 Then sb.Append(pColDelim)
                    Dim t As String = DataArea.GetText(r, c)
                    If force OrElse (Not String.IsNullOrEmpty(pCellDelim) AndAlso (t.Contains(pColDelim) OrElse t.Contains(pRowDelim))) Then
                        sb.Append(pCellDelim).Append(t).Append(pCellDelim)
                    Else
                        sb.Append(t)
                    End If
                Next
                sb.Append(pRowDelim)
            Next
            Return sb.ToString()
        End Function

        Private Function UsedText(ByVal pFlags As TextFileFlags, ByVal pRowDelim As String, ByVal pColDelim As String, ByVal pCellDelim As String) As String
            Return BuildText(0, 0, DataArea.LastUsedRow(), Math.Max(DataArea.LastUsedColumn(), 0), pFlags, pRowDelim, pColDelim, pCellDelim, True)
        End Function

        Private Function RangeText(ByVal pRow As Integer, ByVal pColumn As Integer, ByVal pRowCount As Integer, ByVal pColumnCount As Integer, ByVal pFlags As TextFileFlags, ByVal pRowDelim As String, ByVal pColDelim As String, ByVal pCellDelim As String) As String
            Dim r0 As Integer = pRow, c0 As Integer = pColumn, r1 As Integer = pRow + pRowCount - 1, c1 As Integer = pColumn + pColumnCount - 1
            If pRow < 0 Then r0 = 0 : r1 = RowCount - 1
            If pColumn < 0 Then c0 = 0 : c1 = ColumnCount - 1
            Return BuildText(r0, c0, Math.Min(r1, RowCount - 1), Math.Min(c1, ColumnCount - 1), pFlags, pRowDelim, pColDelim, pCellDelim, True)
        End Function

        Public Function SaveTextFile(ByVal pFileName As String, ByVal pFlags As TextFileFlags, ByVal pHeaders As Model.IncludeHeaders, ByVal pRowDelimiter As String, ByVal pColumnDelimiter As String, ByVal pCellDelimiter As String) As Boolean
            ' pHeaders is ignored here, in SaveTextFileRange and in LoadTextFile, so header text
            ' is never written or read. In Spread, the IncludeHeaders value decides whether header
            ' rows and columns go into the text file.
            File.WriteAllText(pFileName, UsedText(pFlags, pRowDelimiter, pColumnDelimiter, pCellDelimiter))
            Return True
        End Function

        Public Function SaveTextFile(ByVal pStream As Stream, ByVal pFlags As TextFileFlags, ByVal pHeaders As Model.IncludeHeaders, ByVal pRowDelimiter As String, ByVal pColumnDelimiter As String, ByVal pCellDelimiter As String) As Boolean
            Dim b() As Byte = Encoding.UTF8.GetBytes(UsedText(pFlags, pRowDelimiter, pColumnDelimiter, pCellDelimiter))
            pStream.Write(b, 0, b.Length)
            Return True
        End Function

        Public Function SaveTextFileRange(ByVal pRow As Integer, ByVal pColumn As Integer, ByVal pRowCount As Integer, ByVal pColumnCount As Integer, ByVal pFileName As String, ByVal pFlags As TextFileFlags, ByVal pHeaders As Model.IncludeHeaders, ByVal pRowDelimiter As String, ByVal pColumnDelimiter As String, ByVal pCellDelimiter As String) As Boolean
            File.WriteAllText(pFileName, RangeText(pRow, pColumn, pRowCount, pColumnCount, pFlags, pRowDelimiter, pColumnDelimiter, pCellDelimiter))
            Return True
        End Function

        ''' <summary>Replaces the cell values with delimited text, one row per line; the sheet takes the number
        ''' of lines as its row count. With ForceCellDelimiter only cells enclosed in the cell delimiter are
        ''' parted, so a line without it stays one cell.</summary>
        Public Function LoadTextFile(ByVal pStream As Stream, ByVal pFlags As TextFileFlags, ByVal pHeaders As Model.IncludeHeaders, ByVal pRowDelimiter As String, ByVal pColumnDelimiter As String, ByVal pCellDelimiter As String) As Boolean
            Dim text As String
            Using rd As New StreamReader(pStream, Encoding.UTF8)
                text = rd.ReadToEnd()
            End Using
            Dim colDelim As String = If(String.IsNullOrEmpty(pColumnDelimiter), vbTab, pColumnDelimiter)
            Dim force As Boolean = (pFlags And TextFileFlags.ForceCellDelimiter) <> 0
            Dim lines As List(Of String) = SplitRows(text, pRowDelimiter)
            Dim parsed As New List(Of List(Of String))
            Dim maxCols As Integer = 0
            For Each line As String In lines
                Dim cells As New List(Of String)
                Dim pos As Integer = 0
                Do
                    If Not String.IsNullOrEmpty(pCellDelimiter) AndAlso String.CompareOrdinal(line, pos, pCellDelimiter, 0, pCellDelimiter.Length) = 0 Then
                        Dim close As Integer = line.IndexOf(pCellDelimiter, pos + pCellDelimiter.Length, StringComparison.Ordinal)
                        If close < 0 Then close = line.Length
                        cells.Add(line.Substring(pos + pCellDelimiter.Length, close - pos - pCellDelimiter.Length))
                        pos = Math.Min(close + pCellDelimiter.Length, line.Length)
                        If String.CompareOrdinal(line, pos, colDelim, 0, colDelim.Length) = 0 AndAlso pos < line.Length Then
                            pos += colDelim.Length
                        Else
                            Exit Do
                        End If
                    ElseIf force Then
                        cells.Add(line.Substring(pos))
                        Exit Do
                    Else
                        Dim nxt As Integer = line.IndexOf(colDelim, pos, StringComparison.Ordinal)
                        If nxt < 0 Then
                            cells.Add(line.Substring(pos))
                            Exit Do
                        End If
                        cells.Add(line.Substring(pos, nxt - pos))
                        pos = nxt + colDelim.Length
                    End If
                Loop
                parsed.Add(cells)
                maxCols = Math.Max(maxCols, cells.Count)
            Next
            For Each rowData As Dictionary(Of Integer, CellData) In DataArea.Data.Values
                For Each cd As CellData In rowData.Values
                    cd.Value = Nothing
                Next
            Next
            If maxCols > ColumnCount Then DataArea.ColumnCount = maxCols
            RowCount = parsed.Count
            For r As Integer = 0 To parsed.Count - 1
                For c As Integer = 0 To parsed(r).Count - 1
                    If parsed(r)(c) <> "" Then DataArea.GetData(r, c, True).Value = parsed(r)(c)
                Next
            Next
            Notify(True)
            Return True
        End Function

        ' ---- HTML, XML, SpreadsheetML ----
        Private Function HtmlTable(ByVal r0 As Integer, ByVal c0 As Integer, ByVal r1 As Integer, ByVal c1 As Integer, ByVal pHeaders As Boolean) As String
            Dim sb As New StringBuilder
            sb.AppendLine("<html><head><meta charset=""utf-8""><title>" & Net.WebUtility.HtmlEncode(SheetName) & "</title></head><body>")
            sb.AppendLine("<table border=""1"" cellspacing=""0"" style=""font-family:monospace;white-space:pre"">")
            If pHeaders Then
                sb.Append("<tr>")
                For c As Integer = c0 To c1
                    sb.Append("<th>").Append(Net.WebUtility.HtmlEncode(Columns(c).Label)).Append("</th>")
                Next
                sb.AppendLine("</tr>")
            End If
            For r As Integer = r0 To r1
                sb.Append("<tr>")
                For c As Integer = c0 To c1
                    sb.Append("<td>").Append(Net.WebUtility.HtmlEncode(GetText(r, c))).Append("</td>")
                Next
                sb.AppendLine("</tr>")
            Next
            sb.AppendLine("</table></body></html>")
            Return sb.ToString()
        End Function

        Public Function SaveHtml(ByVal pFileName As String) As Boolean
            File.WriteAllText(pFileName, HtmlTable(0, 0, DataArea.LastUsedRow(), Math.Max(DataArea.LastUsedColumn(), 0), False))
            Return True
        End Function

        ''' <summary>Saves a block as an HTML table; pColumnHeaders adds a row of the column labels.</summary>
        Public Function SaveHtmlRange(ByVal pRow As Integer, ByVal pColumn As Integer, ByVal pRowCount As Integer, ByVal pColumnCount As Integer, ByVal pColumnHeaders As Boolean, ByVal pAppend As Boolean, ByVal pFileName As String) As Boolean
            Dim r0 As Integer = pRow, c0 As Integer = pColumn, r1 As Integer = pRow + pRowCount - 1, c1 As Integer = pColumn + pColumnCount - 1
            If pRow < 0 Then r0 = 0 : r1 = RowCount - 1
            If pColumn < 0 Then c0 = 0 : c1 = ColumnCount - 1
            ' pAppend is ignored and the file is always overwritten. In Spread, a true value
            ' appends the table to the existing file.
            File.WriteAllText(pFileName, HtmlTable(r0, c0, Math.Min(r1, RowCount - 1), Math.Min(c1, ColumnCount - 1), pColumnHeaders))
            Return True
        End Function

        ''' <summary>Saves the sheet as XML: its size and every cell that holds a value.</summary>
        Public Function SaveXml(ByVal pFileName As String) As Boolean
            Dim settings As New XmlWriterSettings With {.Indent = True}
            Using w As XmlWriter = XmlWriter.Create(pFileName, settings)
                w.WriteStartElement("Sheet")
                w.WriteAttributeString("Name", SheetName)
                w.WriteAttributeString("RowCount", CStr(RowCount))
                w.WriteAttributeString("ColumnCount", CStr(ColumnCount))
                For r As Integer = 0 To DataArea.LastUsedRow()
                    For c As Integer = 0 To ColumnCount - 1
                        Dim t As String = GetText(r, c)
                        If t <> "" Then
                            w.WriteStartElement("Cell")
                            w.WriteAttributeString("Row", CStr(r))
                            w.WriteAttributeString("Column", CStr(c))
                            w.WriteString(t)
                            w.WriteEndElement()
                        End If
                    Next
                Next
                w.WriteEndElement()
            End Using
            Return True
        End Function

        ''' <summary>Writes this sheet as one SpreadsheetML worksheet; numbers stay numbers.</summary>
        Friend Sub WriteWorksheet(ByVal w As XmlWriter)
            Const ss As String = "urn:schemas-microsoft-com:office:spreadsheet"
            Dim name As String = If(String.IsNullOrEmpty(SheetName), "Sheet1", SheetName)
            For Each ch As Char In ":\/?*[]"
                name = name.Replace(ch, "_"c)
            Next
            w.WriteStartElement("Worksheet", ss)
            w.WriteAttributeString("Name", ss, Left(name, 31))
            w.WriteStartElement("Table", ss)
            For c As Integer = 0 To ColumnCount - 1
                w.WriteStartElement("Column", ss)
                w.WriteAttributeString("Width", ss, CStr(CInt(Columns(c).Width * 0.75)))
                w.WriteEndElement()
            Next
            Dim lastRow As Integer = DataArea.LastUsedRow()
            For r As Integer = 0 To lastRow
                w.WriteStartElement("Row", ss)
                For c As Integer = 0 To ColumnCount - 1
                    w.WriteStartElement("Cell", ss)
                    Dim v As Object = GetValue(r, c)
                    If v IsNot Nothing Then
                        w.WriteStartElement("Data", ss)
                        If TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Integer OrElse TypeOf v Is Decimal Then
                            w.WriteAttributeString("Type", ss, "Number")
                            w.WriteString(Convert.ToDouble(v).ToString(Globalization.CultureInfo.InvariantCulture))
                        ElseIf TypeOf v Is Boolean Then
                            w.WriteAttributeString("Type", ss, "Boolean")
                            w.WriteString(If(CBool(v), "1", "0"))
                        Else
                            w.WriteAttributeString("Type", ss, "String")
                            w.WriteString(GetText(r, c))
                        End If
                        w.WriteEndElement()
                    End If
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
            Next
            w.WriteEndElement()
            w.WriteEndElement()
        End Sub

        ' ---- what the grid shows in the headers ----
        Private Shared Function Letters(ByVal n As Integer) As String
            Dim s As String = ""
            n += 1
            While n > 0
                s = Chr(65 + (n - 1) Mod 26) & s
                n = (n - 1) \ 26
            End While
            Return s
        End Function

        Friend Function ColumnHeaderText(ByVal c As Integer) As String
            Dim parts As New List(Of String)
            For hr As Integer = 0 To HeaderArea.RowCount - 1
                Dim t As String = HeaderArea.GetText(hr, c)
                If t <> "" Then parts.Add(t)
            Next
            If parts.Count > 0 Then Return String.Join(vbLf, parts)
            Select Case mColumnHeaderAutoText
                Case HeaderAutoText.Letters : Return Letters(c)
                Case HeaderAutoText.Numbers : Return CStr(c + 1)
            End Select
            Return ""
        End Function

        Friend Function RowHeaderText(ByVal r As Integer) As String
            Dim t As String = RowHeaderArea.GetText(r, 0)
            If t <> "" Then Return t
            Select Case mRowHeaderAutoText
                Case HeaderAutoText.Numbers : Return CStr(mStartingRowNumber + r)
                Case HeaderAutoText.Letters : Return Letters(r)
            End Select
            Return ""
        End Function

    End Class

End Namespace
