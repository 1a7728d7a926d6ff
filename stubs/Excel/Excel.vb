' Stand-in for Excel, the host program that the charts' "Write to Excel" buttons drive late-bound
' through CreateObject("Excel.Application"), and for the Microsoft.Office.Interop.Excel enums that
' they use. A plain stand-in: it keeps the workbooks, sheets, cell values and charts that the code
' writes, with only the members that the code calls. Enum values as the callers use them (several
' write the same settings as literals: xlLeft -4131, xlCenter -4108, xlNone -4142, xlAutomatic
' -4105, xlInside 2, xlLinear -4132, xlContinuous 1, Axes(1) category and Axes(2) value).
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    Public Enum Constants
        xlNone = -4142
        xlAutomatic = -4105
        xlInside = 2
        xlOutside = 3
        xlCenter = -4108
        xlLeft = -4131
        xlCircle = 8
        xlSquare = 1
    End Enum

    Public Enum XlAxisType
        xlCategory = 1
        xlValue = 2
    End Enum

    Public Enum XlAxisGroup
        xlPrimary = 1
    End Enum

    Public Enum XlTrendlineType
        xlLinear = -4132
        xlLogarithmic = -4133
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlUnderlineStyle
        xlUnderlineStyleNone = -4142
    End Enum

    ''' <summary>The program that CreateObject makes. Running lists those made and not yet quit:
    ''' the program never reads it; the tests find through it what the program wrote.</summary>
    <ProgId("Excel.Application")>
    Public Class XlApplication
        Public Shared ReadOnly Running As New List(Of XlApplication)
        Public Property Visible As Boolean
        Public Property UserControl As Boolean
        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property Workbooks As New XlWorkbooks

        Public Sub New()
            SyncLock Running
                Running.Add(Me)
            End SyncLock
        End Sub

        Public Sub Quit()
            SyncLock Running
                Running.Remove(Me)
            End SyncLock
        End Sub
    End Class

    Public Class XlWorkbooks
        Inherits List(Of XlWorkbook)

        Public Overloads Function Add() As XlWorkbook
            Dim book As New XlWorkbook("Book" & (Count + 1))
            MyBase.Add(book)
            Return book
        End Function
    End Class

    Public Class XlWorkbook
        Public ReadOnly Property Name As String
        Public ReadOnly Property Sheets As New List(Of XlWorksheet)
        Public ReadOnly Property Charts As New XlCharts

        Friend Sub New(ByVal name As String)
            Me.Name = name
            Sheets.Add(New XlWorksheet("Sheet1"))
        End Sub

        ''' <summary>A worksheet by its 1-based number.</summary>
        Public Function Worksheets(ByVal index As Object) As XlWorksheet
            ' Only a 1-based number works here, since a sheet name fails CInt; Excel also accepts
            ' a sheet's name.
            Return Sheets(CInt(index) - 1)
        End Function
    End Class

    Public Class XlCharts
        Inherits List(Of XlChart)

        Public Overloads Function Add() As XlChart
            Dim chart As New XlChart("Chart" & (Count + 1))
            MyBase.Add(chart)
            Return chart
        End Function
    End Class

    Public Class XlFont
        Public Property Name As String = "Arial"
        Public Property FontStyle As String = "Regular"
        Public Property Size As Object = 10
        Public Property Bold As Object = False
        Public Property Underline As Object = XlUnderlineStyle.xlUnderlineStyleNone
        Public Property Color As Object = 0
        Public Property ColorIndex As Object = Constants.xlAutomatic
        Public Property Background As Object = Constants.xlAutomatic
        Public Property Strikethrough As Object = False
        Public Property Superscript As Object = False
        Public Property Subscript As Object = False
        Public Property OutlineFont As Object = False
        Public Property Shadow As Object = False
    End Class

    ''' <summary>What a worksheet keeps for one cell.</summary>
    Public Class XlCell
        Public Property Value As Object
        Public ReadOnly Property Font As New XlFont
        Public Property HorizontalAlignment As Object
        Public Property MergeCells As Object = False
    End Class

    Public Class XlWorksheet
        Public Property Name As String
        ''' <summary>The cells written, by (row, column), both 1-based.</summary>
        Public ReadOnly Property CellData As New Dictionary(Of Tuple(Of Integer, Integer), XlCell)
        Public ReadOnly Property ColumnWidths As New Dictionary(Of Integer, Double)

        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Friend Function Cell(ByVal row As Integer, ByVal col As Integer) As XlCell
            Dim key As Tuple(Of Integer, Integer) = Tuple.Create(row, col)
            If Not CellData.ContainsKey(key) Then CellData(key) = New XlCell
            Return CellData(key)
        End Function

        Public Function Cells(ByVal row As Object, ByVal col As Object) As XlRange
            ' Both arguments must convert to integers, so a column letter such as "B" fails here;
            ' Excel accepts column letters.
            Return New XlRange(Me, CInt(row), CInt(col), CInt(row), CInt(col))
        End Function

        ''' <summary>A range from an A1 reference ("a4:a4") or from two corner cells.</summary>
        Public Function Range(ByVal cell1 As Object, Optional ByVal cell2 As Object = Nothing) As XlRange
            Dim a As XlRange = If(TypeOf cell1 Is XlRange, DirectCast(cell1, XlRange), ParseA1(CStr(cell1)))
            Dim b As XlRange = If(cell2 Is Nothing, a, If(TypeOf cell2 Is XlRange, DirectCast(cell2, XlRange), ParseA1(CStr(cell2))))
            Return New XlRange(Me, Math.Min(a.Row1, b.Row1), Math.Min(a.Col1, b.Col1), Math.Max(a.Row2, b.Row2), Math.Max(a.Col2, b.Col2))
        End Function

        Public ReadOnly Property Columns As XlRange
            Get
                Return New XlRange(Me, 1, 1, Integer.MaxValue, Integer.MaxValue)
            End Get
        End Property

        Private Function ParseA1(ByVal ref As String) As XlRange
            Dim parts As String() = ref.Split(":"c)
            Dim cells As New List(Of Integer())
            For Each p As String In parts
                Dim col As Integer = 0, i As Integer = 0
                p = p.Trim().ToUpperInvariant().Replace("$", "")
                Do While i < p.Length AndAlso Char.IsLetter(p(i))
                    col = col * 26 + (AscW(p(i)) - AscW("A"c) + 1)
                    i += 1
                Loop
                cells.Add(New Integer() {CInt(p.Substring(i)), col})
            Next
            Dim last As Integer() = cells(cells.Count - 1)
            Return New XlRange(Me, cells(0)(0), cells(0)(1), last(0), last(1))
        End Function
    End Class

    ''' <summary>A block of cells; what is set on it is kept in its cells.</summary>
    Public Class XlRange
        Private ReadOnly mSheet As XlWorksheet
        Friend ReadOnly Row1, Col1, Row2, Col2 As Integer

        Friend Sub New(ByVal sheet As XlWorksheet, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            mSheet = sheet
            Row1 = r1 : Col1 = c1 : Row2 = r2 : Col2 = c2
        End Sub

        Private Iterator Function AllCells() As IEnumerable(Of XlCell)
            For r As Integer = Row1 To Row2
                For c As Integer = Col1 To Col2
                    Yield mSheet.Cell(r, c)
                Next
            Next
        End Function

        Public Property Value As Object
            Get
                ' Reading gives only the top-left cell's value, even for a block of cells; Excel
                ' returns a two-dimensional array for a multi-cell range.
                Return mSheet.Cell(Row1, Col1).Value
            End Get
            Set(ByVal v As Object)
                For Each c As XlCell In AllCells()
                    c.Value = v
                Next
            End Set
        End Property

        Public ReadOnly Property Font As XlFont
            Get
                ' This is the top-left cell's font, so a font set through a wider range changes
                ' only that cell; Excel applies it to every cell in the range.
                Return mSheet.Cell(Row1, Col1).Font
            End Get
        End Property

        Public Property HorizontalAlignment As Object
            Get
                Return mSheet.Cell(Row1, Col1).HorizontalAlignment
            End Get
            Set(ByVal v As Object)
                For Each c As XlCell In AllCells()
                    c.HorizontalAlignment = v
                Next
            End Set
        End Property

        Public Property MergeCells As Object
            Get
                Return mSheet.Cell(Row1, Col1).MergeCells
            End Get
            Set(ByVal v As Object)
                For Each c As XlCell In AllCells()
                    c.MergeCells = v
                Next
            End Set
        End Property

        Public Property ColumnWidth As Object
            Get
                ' Gives the first column's width even when the columns differ; Excel returns Null
                ' for mixed widths.
                Return If(mSheet.ColumnWidths.ContainsKey(Col1), mSheet.ColumnWidths(Col1), 8.43)
            End Get
            Set(ByVal v As Object)
                For c As Integer = Col1 To Col2
                    mSheet.ColumnWidths(c) = CDbl(v)
                Next
            End Set
        End Property

        ''' <summary>Widens each column written to its longest text, one unit a character.</summary>
        Public Sub AutoFit()
            ' Width comes from the text length alone, not from the font and its size as in Excel.
            For Each kv As KeyValuePair(Of Tuple(Of Integer, Integer), XlCell) In mSheet.CellData
                Dim c As Integer = kv.Key.Item2
                If c < Col1 Or c > Col2 Or kv.Value.Value Is Nothing Or CBool(kv.Value.MergeCells) Then Continue For
                Dim w As Double = CStr(kv.Value.Value).Length + 1
                If Not mSheet.ColumnWidths.ContainsKey(c) OrElse mSheet.ColumnWidths(c) < w Then mSheet.ColumnWidths(c) = w
            Next
        End Sub
    End Class

    Public Class XlCharacters
        Public Property Text As String = ""
    End Class

    Public Class XlBorder
        Public Property Color As Object = 0
        Public Property LineStyle As Object = XlLineStyle.xlContinuous
    End Class

    Public Class XlInterior
        Public Property Color As Object = &HFFFFFF
    End Class

    Public Class XlArea
        Public ReadOnly Property Border As New XlBorder
        Public ReadOnly Property Interior As New XlInterior
    End Class

    Public Class XlChartTitle
        Public ReadOnly Property Characters As New XlCharacters
        Public ReadOnly Property Font As New XlFont
    End Class

    Public Class XlDataLabel
        Public Property Text As String = ""
        Public ReadOnly Property Font As New XlFont
    End Class

    Public Class XlPoint
        Public Property HasDataLabel As Boolean
        Public ReadOnly Property DataLabel As New XlDataLabel
    End Class

    Public Class XlSeries
        ''' <summary>The X and Y source ranges, as written (an R1C1 reference such as "=Sheet1!R5C1:R14C1").</summary>
        Public Property XValues As Object
        Public Property Values As Object
        Public Property Name As String = ""
        Public ReadOnly Property Border As New XlBorder
        Public Property MarkerBackgroundColorIndex As Object
        Public Property MarkerForegroundColorIndex As Object
        Public Property MarkerForegroundColor As Object
        Public Property MarkerStyle As Object
        Public Property MarkerSize As Object
        Public Property Smooth As Boolean
        Public Property Shadow As Boolean
        Public ReadOnly Property PointData As New Dictionary(Of Integer, XlPoint)
        Friend InLegend As Boolean = True

        Public Function Points(ByVal index As Object) As XlPoint
            Dim i As Integer = CInt(index)
            If Not PointData.ContainsKey(i) Then PointData(i) = New XlPoint
            Return PointData(i)
        End Function
    End Class

    Public Class XlSeriesCollection
        Inherits List(Of XlSeries)

        Public Overloads Function Add(ByVal Source As Object) As XlSeries
            ' Source is kept as the Values of one new series; Excel reads the given range and can
            ' make several series from it.
            Dim s As New XlSeries
            s.Values = Source
            MyBase.Add(s)
            Return s
        End Function
    End Class

    Public Class XlLegendEntry
        Private ReadOnly mSeries As XlSeries

        Friend Sub New(ByVal s As XlSeries)
            mSeries = s
        End Sub

        Public Sub Delete()
            mSeries.InLegend = False
        End Sub
    End Class

    Public Class XlLegend
        Private ReadOnly mChart As XlChart

        Friend Sub New(ByVal chart As XlChart)
            mChart = chart
        End Sub

        ''' <summary>The 1-based entry among the series still shown in the legend.</summary>
        Public Function LegendEntries(ByVal index As Object) As XlLegendEntry
            Return New XlLegendEntry(mChart.Series.FindAll(Function(s) s.InLegend)(CInt(index) - 1))
        End Function
    End Class

    Public Class XlTickLabels
        Public Property NumberFormat As String = "General"
    End Class

    Public Class XlGridlines
        Public ReadOnly Property Border As New XlBorder
    End Class

    Public Class XlAxis
        Public Property HasMajorGridlines As Boolean
        Public Property HasMinorGridlines As Boolean
        Public Property MinimumScale As Double
        Public Property MaximumScale As Double
        Public Property MajorUnit As Double
        Public Property MajorUnitIsAuto As Boolean = True
        Public Property MinorUnitIsAuto As Boolean = True
        Public Property ReversePlotOrder As Boolean
        Public Property ScaleType As Object = XlTrendlineType.xlLinear
        Public Property MajorTickMark As Object
        Public Property HasTitle As Boolean
        Public ReadOnly Property TickLabels As New XlTickLabels
        Public ReadOnly Property MajorGridlines As New XlGridlines
        Public ReadOnly Property AxisTitle As New XlChartTitle
    End Class

    Public Class XlChart
        Public ReadOnly Property Name As String
        Public Property ChartType As Object
        Public Property HasTitle As Boolean
        Public ReadOnly Property ChartTitle As New XlChartTitle
        Public ReadOnly Property PlotArea As New XlArea
        Public ReadOnly Property ChartArea As New XlArea
        Public ReadOnly Property Legend As XlLegend
        Public ReadOnly Property Series As New XlSeriesCollection
        Public ReadOnly Property AxisList As XlAxis() = {New XlAxis, New XlAxis}

        Friend Sub New(ByVal name As String)
            Me.Name = name
            Legend = New XlLegend(Me)
        End Sub

        ''' <summary>The series collection, or with an index its 1-based series.</summary>
        Public Function SeriesCollection(Optional ByVal index As Object = Nothing) As Object
            If index Is Nothing Then Return Series
            Return Series(CInt(index) - 1)
        End Function

        ''' <summary>Axis 1 is the category (X) axis, 2 the value (Y) axis; one axis group.</summary>
        Public Function Axes(ByVal type As Object, Optional ByVal group As Object = Nothing) As XlAxis
            ' The group argument is ignored and only the primary axes exist; in Excel, xlSecondary
            ' gives the secondary axis.
            Return AxisList(CInt(type) - 1)
        End Function

        ''' <summary>
        ''' Does nothing in this stub; in Excel it clears the chart's selection.
        ''' </summary>
        Public Sub Deselect()
        End Sub
    End Class

End Namespace
