' Stand-in for the TeeChart chart control (Steema.TeeChart.Styles): the series that a chart keeps,
' Line and Points, with their values, labels, pens, pointers and marks. Only the members that the
' program calls.
Imports System.Drawing.Drawing2D
Imports Steema.TeeChart.Drawing

Namespace Steema.TeeChart.Styles

    ''' <summary>
    ''' Keeps each series' points in three parallel lists, XValues, YValues and Labels. Add inserts
    ''' into all three at one index; when XValues is Ascending, the index slides left past larger X
    ''' values, so adding 4 to 1, 3, 5 lands at index 2. Add and Clear each repaint the owning
    ''' chart. DrawSeries maps values to pixels through a ChartLayout: Line joins consecutive mapped
    ''' points and writes marks whose text GetSeriesMark handlers may rewrite, while Points draws
    ''' its pointer at each point, filled with the series colour when the pointer brush has none.
    ''' </summary>
    Public Enum ValueListOrder
        None = 0
        Ascending = 1
    End Enum

    Public Enum MarksStyles
        Label = 0
    End Enum

    ''' <summary>Pointer shapes, in the order that the legend dialog's point style list uses:
    ''' 0 square, 1 circle, 2 triangle, 3 down triangle, 4 cross, 5 diagonal cross, 6 star,
    ''' 7 diamond, 10 left triangle, 11 right triangle.</summary>
    Public Enum PointerStyles
        Cross = 4
        DiagCross = 5
    End Enum

    Public Delegate Sub GetSeriesMarkEventHandler(ByVal series As Series, ByVal e As GetSeriesMarkEventArgs)

    Public Class GetSeriesMarkEventArgs
        Inherits EventArgs
        Public Property MarkText As String
        Public ReadOnly Property ValueIndex As Integer

        Friend Sub New(ByVal index As Integer, ByVal text As String)
            ValueIndex = index
            MarkText = text
        End Sub
    End Class

    ''' <summary>The X or Y values of a series, indexed like its points.</summary>
    Public Class ValueList
        Inherits ChartPart
        Friend ReadOnly Values As New List(Of Double)
        Public Property Order As ValueListOrder

        Friend Sub New(ByVal parent As Object, ByVal order As ValueListOrder)
            MyBase.New(parent)
            Me.Order = order
        End Sub

        Public Property Value(ByVal index As Integer) As Double
            Get
                Return Values(index)
            End Get
            Set(ByVal v As Double)
                Values(index) = v
                Changed()
            End Set
        End Property
    End Class

    Public Class SeriesPoint
        Private ReadOnly mSeries As Series
        Private ReadOnly mIndex As Integer

        Friend Sub New(ByVal series As Series, ByVal index As Integer)
            mSeries = series
            mIndex = index
        End Sub

        Public ReadOnly Property Label As String
            Get
                Return mSeries.Labels(mIndex)
            End Get
        End Property
    End Class

    Public Class SeriesMarks
        Inherits ChartPart
        Private mVisible As Boolean
        Public Property Style As MarksStyles = MarksStyles.Label
        Public Property Transparent As Boolean
        Public Property Clip As Boolean
        Public Property ArrowLength As Integer = 8
        Public ReadOnly Property Font As ChartFont

        Friend Sub New(ByVal parent As Object)
            MyBase.New(parent)
            Font = New ChartFont(Me)
        End Sub

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                SetValue(mVisible, value)
            End Set
        End Property
    End Class

    Public Class SeriesPointer
        Inherits ChartPart
        Private mStyle As PointerStyles = CType(0, PointerStyles)
        Private mHoriz As Integer = 4
        Private mVert As Integer = 4
        Public ReadOnly Property Pen As ChartPen
        Public ReadOnly Property Brush As ChartBrush

        Friend Sub New(ByVal parent As Object)
            MyBase.New(parent)
            Pen = New ChartPen(Me, Color.Black)
            Brush = New ChartBrush(Me, Color.Empty)
        End Sub

        Public Property Style As PointerStyles
            Get
                Return mStyle
            End Get
            Set(ByVal value As PointerStyles)
                SetValue(mStyle, value)
            End Set
        End Property

        Public Property HorizSize As Integer
            Get
                Return mHoriz
            End Get
            Set(ByVal value As Integer)
                SetValue(mHoriz, value)
            End Set
        End Property

        Public Property VertSize As Integer
            Get
                Return mVert
            End Get
            Set(ByVal value As Integer)
                SetValue(mVert, value)
            End Set
        End Property

        ''' <summary>Draws the pointer shape centred on (x, y).</summary>
        Friend Sub Draw(ByVal g As Graphics, ByVal x As Single, ByVal y As Single, ByVal fill As Color)
            Dim h As Single = HorizSize, v As Single = VertSize
            Dim shape As PointF() = Nothing
            ' Pen and fill are used whatever Pen.Visible and Brush.Visible hold, so a pointer is
            ' outlined and filled even with either set invisible; in TeeChart an invisible pointer
            ' pen or brush is left out.
            Using p As Pen = Pen.MakePen(), b As New SolidBrush(If(Brush.Color.IsEmpty, fill, Brush.Color))
                Select Case CInt(mStyle)
                    Case 1
                        g.FillEllipse(b, x - h, y - v, 2 * h, 2 * v)
                        g.DrawEllipse(p, x - h, y - v, 2 * h, 2 * v)
                    Case 2 : shape = {New PointF(x, y - v), New PointF(x + h, y + v), New PointF(x - h, y + v)}
                    Case 3 : shape = {New PointF(x - h, y - v), New PointF(x + h, y - v), New PointF(x, y + v)}
                    Case 4, 6
                        g.DrawLine(p, x - h, y, x + h, y)
                        g.DrawLine(p, x, y - v, x, y + v)
                        If CInt(mStyle) = 6 Then g.DrawLine(p, x - h, y - v, x + h, y + v) : g.DrawLine(p, x - h, y + v, x + h, y - v)
                    Case 5
                        g.DrawLine(p, x - h, y - v, x + h, y + v)
                        g.DrawLine(p, x - h, y + v, x + h, y - v)
                    Case 7 : shape = {New PointF(x, y - v), New PointF(x + h, y), New PointF(x, y + v), New PointF(x - h, y)}
                    Case 10 : shape = {New PointF(x - h, y), New PointF(x + h, y - v), New PointF(x + h, y + v)}
                    Case 11 : shape = {New PointF(x + h, y), New PointF(x - h, y - v), New PointF(x - h, y + v)}
                    Case Else
                        g.FillRectangle(b, x - h, y - v, 2 * h, 2 * v)
                        g.DrawRectangle(p, x - h, y - v, 2 * h, 2 * v)
                End Select
                If shape IsNot Nothing Then
                    g.FillPolygon(b, shape)
                    g.DrawPolygon(p, shape)
                End If
            End Using
        End Sub
    End Class

    ''' <summary>A series of (x, y) points with an optional label on each.</summary>
    Public MustInherit Class Series
        Inherits ChartPart
        Private mTitle As String = ""
        Private mColor As Color = Color.Empty
        Public ReadOnly Property XValues As ValueList
        Public ReadOnly Property YValues As ValueList
        Public ReadOnly Property Labels As New List(Of String)
        Public Event GetSeriesMark As GetSeriesMarkEventHandler

        Protected Sub New()
            MyBase.New(Nothing)
            XValues = New ValueList(Me, ValueListOrder.Ascending)
            YValues = New ValueList(Me, ValueListOrder.None)
        End Sub

        Friend ReadOnly Property Chart As TChart
            Get
                Return TryCast(Parent, TChart)
            End Get
        End Property

        Public Property Title As String
            Get
                Return mTitle
            End Get
            Set(ByVal value As String)
                SetValue(mTitle, value)
            End Set
        End Property

        ''' <summary>The series colour; until one is set, a colour from the chart's palette.</summary>
        Public Overridable Property Color As Color
            Get
                If Not mColor.IsEmpty Then Return mColor
                Dim index As Integer = If(Chart Is Nothing, 0, Math.Max(Chart.Series.IndexOf(Me), 0))
                Return TChart.Palette(index Mod TChart.Palette.Length)
            End Get
            Set(ByVal value As Color)
                SetValue(mColor, value)
            End Set
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return XValues.Values.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As SeriesPoint
            Get
                If index < 0 Or index >= Count Then Throw New ArgumentOutOfRangeException("index")
                Return New SeriesPoint(Me, index)
            End Get
        End Property

        ''' <summary>Adds a point, kept in X order when XValues.Order is Ascending; returns its index.</summary>
        Public Function Add(ByVal x As Double, ByVal y As Double, Optional ByVal text As String = "") As Integer
            Dim i As Integer = Count
            If XValues.Order = ValueListOrder.Ascending Then
                Do While i > 0 AndAlso XValues.Values(i - 1) > x
                    i -= 1
                Loop
            End If
            XValues.Values.Insert(i, x)
            YValues.Values.Insert(i, y)
            Labels.Insert(i, If(text, ""))
            Changed()
            Return i
        End Function

        Public Sub Clear()
            XValues.Values.Clear()
            YValues.Values.Clear()
            Labels.Clear()
            Changed()
        End Sub

        ''' <summary>The pixel, in the chart's client area, where the value lies on the bottom axis.</summary>
        Public Function CalcXPosValue(ByVal value As Double) As Integer
            If Chart Is Nothing Then Return 0
            Return CInt(Math.Round(Chart.Layout().XPos(value)))
        End Function

        ''' <summary>The pixel, in the chart's client area, where the value lies on the left axis.</summary>
        Public Function CalcYPosValue(ByVal value As Double) As Integer
            If Chart Is Nothing Then Return 0
            Return CInt(Math.Round(Chart.Layout().YPos(value)))
        End Function

        ''' <summary>The mark text of a point: its label, as the GetSeriesMark handlers may change it.</summary>
        Friend Function MarkText(ByVal index As Integer) As String
            Dim e As New GetSeriesMarkEventArgs(index, Labels(index))
            RaiseEvent GetSeriesMark(Me, e)
            Return e.MarkText
        End Function

        Friend MustOverride Sub DrawSeries(ByVal g As Graphics, ByVal map As ChartLayout)
        Friend MustOverride Sub DrawSample(ByVal g As Graphics, ByVal r As Rectangle)
    End Class

    Public Class Line
        Inherits Series
        Public ReadOnly Property LinePen As ChartPen
        Public ReadOnly Property Marks As SeriesMarks

        Public Sub New()
            LinePen = New ChartPen(Me, Color.Empty)
            Marks = New SeriesMarks(Me)
        End Sub

        Friend Overrides Sub DrawSeries(ByVal g As Graphics, ByVal map As ChartLayout)
            Dim last As PointF? = Nothing
            Using p As Pen = LinePen.MakePen(Color)
                For i As Integer = 0 To Count - 1
                    Dim pt As PointF? = map.ToPixel(XValues.Values(i), YValues.Values(i))
                    If last.HasValue And pt.HasValue Then g.DrawLine(p, last.Value, pt.Value)
                    last = pt
                Next
            End Using
            If Not Marks.Visible Then Return
            If Marks.Clip Then g.SetClip(map.Plot) Else g.ResetClip()
            Using f As Font = Marks.Font.MakeFont(), b As New SolidBrush(Marks.Font.Color)
                For i As Integer = 0 To Count - 1
                    Dim pt As PointF? = map.ToPixel(XValues.Values(i), YValues.Values(i))
                    Dim text As String = MarkText(i)
                    If Not pt.HasValue OrElse String.IsNullOrEmpty(text) Then Continue For
                    Dim sz As SizeF = g.MeasureString(text, f)
                    ' Each mark sits ArrowLength pixels above its point with nothing drawn between
                    ' them, whereas TeeChart joins a mark to its point with an arrow line of that
                    ' length.
                    Dim r As New RectangleF(pt.Value.X - sz.Width / 2, pt.Value.Y - Marks.ArrowLength - sz.Height, sz.Width, sz.Height)
                    If Not Marks.Transparent Then
                        ' The white box and black frame are fixed here; TeeChart takes them from
                        ' the marks' own brush and pen, which this SeriesMarks lacks.
                        g.FillRectangle(Brushes.White, r)
                        g.DrawRectangle(Pens.Black, r.X, r.Y, r.Width, r.Height)
                    End If
                    g.DrawString(text, f, b, r.Location)
                Next
            End Using
        End Sub

        Friend Overrides Sub DrawSample(ByVal g As Graphics, ByVal r As Rectangle)
            Using p As Pen = LinePen.MakePen(Color)
                g.DrawLine(p, r.Left, r.Top + r.Height \ 2, r.Right, r.Top + r.Height \ 2)
            End Using
        End Sub
    End Class

    Public Class Points
        Inherits Series
        Public ReadOnly Property Pointer As SeriesPointer

        Public Sub New()
            Pointer = New SeriesPointer(Me)
        End Sub

        Friend Overrides Sub DrawSeries(ByVal g As Graphics, ByVal map As ChartLayout)
            For i As Integer = 0 To Count - 1
                Dim pt As PointF? = map.ToPixel(XValues.Values(i), YValues.Values(i))
                If pt.HasValue Then Pointer.Draw(g, pt.Value.X, pt.Value.Y, Color)
            Next
        End Sub

        Friend Overrides Sub DrawSample(ByVal g As Graphics, ByVal r As Rectangle)
            Pointer.Draw(g, r.Left + r.Width \ 2, r.Top + r.Height \ 2, Color)
        End Sub
    End Class

End Namespace
