' Stand-in for the TeeChart chart control (Steema.TeeChart): TChart keeps its series, axes, legend,
' header, walls and panel and draws them with System.Drawing; it copies an image of itself to the
' clipboard and shows a print preview of itself that prints it. Editor and ChartController only
' hold their properties. Only the members that the program calls.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Steema.TeeChart.Drawing
Imports Steema.TeeChart.Styles

Namespace Steema.TeeChart.Editors
    Public Enum ChartEditorOptions
        General = 0
        DataSource = 4
    End Enum
End Namespace

Namespace Steema.TeeChart

    Public Enum AxisLabelStyle
        Value = 0
    End Enum

    Public Enum LegendStyles
        Series = 0
    End Enum

    Public Enum ControllerButtonSize
        Small = 0
        Size16 = 1
    End Enum

    Public Class SeriesCollection
        Inherits ChartPart
        Private ReadOnly mList As New List(Of Series)

        Friend Sub New(ByVal chart As TChart)
            MyBase.New(chart)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Series
            Get
                Return mList(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Function Add(ByVal s As Series) As Series
            mList.Add(s)
            s.Parent = Parent
            Changed()
            Return s
        End Function

        Public Sub Remove(ByVal s As Series)
            If mList.Remove(s) Then s.Parent = Nothing
            Changed()
        End Sub

        Public Sub Clear()
            For Each s As Series In mList
                s.Parent = Nothing
            Next
            mList.Clear()
            Changed()
        End Sub

        Friend Function IndexOf(ByVal s As Series) As Integer
            Return mList.IndexOf(s)
        End Function
    End Class

    Public Class AxisTitle
        Inherits ChartPart
        Public ReadOnly Property Font As ChartFont

        Friend Sub New(ByVal parent As Object)
            MyBase.New(parent)
            Font = New ChartFont(Me, 8, True)
        End Sub

        Private mLines As String() = New String() {}
        Public Property Lines As String()
            Get
                Return mLines
            End Get
            Set(ByVal value As String())
                SetValue(mLines, If(value, New String() {}))
            End Set
        End Property

        Public Property Caption As String
            Get
                Return String.Join(" ", mLines)
            End Get
            Set(ByVal value As String)
                Lines = If(String.IsNullOrEmpty(value), New String() {}, New String() {value})
            End Set
        End Property
    End Class

    Public Class AxisLabelItems
        Inherits ChartPart
        Friend ReadOnly Items As New List(Of KeyValuePair(Of Double, String))

        Friend Sub New(ByVal parent As Object)
            MyBase.New(parent)
        End Sub

        Public Sub Add(ByVal value As Double, ByVal text As String)
            Items.Add(New KeyValuePair(Of Double, String)(value, text))
            Changed()
        End Sub

        Public Sub Clear()
            Items.Clear()
            Changed()
        End Sub
    End Class

    Public Class AxisLabels
        Inherits ChartPart
        Public ReadOnly Property Font As ChartFont
        Public ReadOnly Property Items As AxisLabelItems
        Public Property ValueFormat As String = "#,##0.###"
        ''' <summary>
        ''' Style and OnAxis are never read. Labels come from Items when any exist, or else from the
        ''' computed numeric steps.
        ''' </summary>
        Public Property Style As AxisLabelStyle
        Public Property OnAxis As Boolean = True

        Friend Sub New(ByVal parent As Object)
            MyBase.New(parent)
            Font = New ChartFont(Me)
            Items = New AxisLabelItems(Me)
        End Sub

        Friend Function Format(ByVal v As Double) As String
            Try
                Return v.ToString(ValueFormat)
            Catch ex As FormatException
                Return v.ToString("G6")
            End Try
        End Function
    End Class

    ''' <summary>One axis: its range, scale, title, labels, ticks and grid.</summary>
    Public Class Axis
        Inherits ChartPart
        Private mMin, mMax, mIncrement As Double
        Private mAutoMin As Boolean = True, mAutoMax As Boolean = True, mLog As Boolean
        Public ReadOnly Property Title As AxisTitle
        Public ReadOnly Property Labels As AxisLabels
        Public ReadOnly Property Grid As ChartPen
        ''' <summary>
        ''' MinorGrid, MinorTicks and TicksInner.Length are never read by the drawing code, so this
        ''' stub draws no minor grid or minor ticks, unlike TeeChart. Inner ticks default to 3
        ''' pixels when their length is zero.
        ''' </summary>
        Public ReadOnly Property MinorGrid As ChartPen
        Public ReadOnly Property AxisPen As ChartPen
        Public ReadOnly Property Ticks As TicksPen
        Public ReadOnly Property TicksInner As TicksPen
        Public ReadOnly Property MinorTicks As TicksPen
        ''' <summary>
        ''' MinimumOffset and MaximumOffset are ignored by ChartLayout, so they never move the
        ''' plotted range. In TeeChart they add pixel margins at the axis ends.
        ''' </summary>
        Public Property MinimumOffset As Integer
        Public Property MaximumOffset As Integer

        Friend Sub New(ByVal parent As Object)
            MyBase.New(parent)
            Title = New AxisTitle(Me)
            Labels = New AxisLabels(Me)
            Grid = New ChartPen(Me, Color.Gray, DashStyle.Dot)
            MinorGrid = New ChartPen(Me, Color.Gray, DashStyle.Dot)
            AxisPen = New ChartPen(Me, Color.Black)
            Ticks = New TicksPen(Me, 4, True)
            TicksInner = New TicksPen(Me, 0, False)
            MinorTicks = New TicksPen(Me, 2, False)
        End Sub

        ''' <summary>Setting a limit ends the automatic choice of that limit.</summary>
        Public Property Minimum As Double
            Get
                Return mMin
            End Get
            Set(ByVal value As Double)
                mAutoMin = False
                SetValue(mMin, value)
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return mMax
            End Get
            Set(ByVal value As Double)
                mAutoMax = False
                SetValue(mMax, value)
            End Set
        End Property

        Public Property AutomaticMinimum As Boolean
            Get
                Return mAutoMin
            End Get
            Set(ByVal value As Boolean)
                SetValue(mAutoMin, value)
            End Set
        End Property

        Public Property AutomaticMaximum As Boolean
            Get
                Return mAutoMax
            End Get
            Set(ByVal value As Boolean)
                SetValue(mAutoMax, value)
            End Set
        End Property

        Public Property Automatic As Boolean
            Get
                Return mAutoMin And mAutoMax
            End Get
            Set(ByVal value As Boolean)
                mAutoMin = value
                SetValue(mAutoMax, value)
            End Set
        End Property

        Public Property Increment As Double
            Get
                Return mIncrement
            End Get
            Set(ByVal value As Double)
                SetValue(mIncrement, value)
            End Set
        End Property

        ''' <summary>
        ''' Only the left axis honours this flag, and only while its low limit is positive. The
        ''' bottom axis always maps linearly here, unlike TeeChart, which can make any axis
        ''' logarithmic.
        ''' </summary>
        Public Property Logarithmic As Boolean
            Get
                Return mLog
            End Get
            Set(ByVal value As Boolean)
                SetValue(mLog, value)
            End Set
        End Property
    End Class

    Public Class Axes
        Inherits ChartPart
        Private mVisible As Boolean = True
        Public ReadOnly Property Left As Axis
        Public ReadOnly Property Bottom As Axis
        ''' <summary>
        ''' Right and Top draw only their axis line, with no labels, ticks, grid or title, and every
        ''' series is mapped on Bottom and Left. In TeeChart a series can be plotted against these
        ''' axes, which then carry their own scale.
        ''' </summary>
        Public ReadOnly Property Right As Axis
        Public ReadOnly Property Top As Axis
        ''' <summary>
        ''' Depth and DepthTop are never drawn, since this stub has no 3D view.
        ''' </summary>
        Public ReadOnly Property Depth As Axis
        Public ReadOnly Property DepthTop As Axis

        Friend Sub New(ByVal parent As Object)
            MyBase.New(parent)
            Left = New Axis(Me)
            Bottom = New Axis(Me)
            Right = New Axis(Me)
            Top = New Axis(Me)
            Depth = New Axis(Me)
            DepthTop = New Axis(Me)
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

    Public Class ChartLegend
        Inherits ChartPart
        Private mTop As Integer = 10
        Public ReadOnly Property Font As ChartFont
        Public ReadOnly Property Brush As ChartBrush
        ''' <summary>
        ''' LegendStyle is ignored: the legend always lists one row per series, and only when at
        ''' least one series exists.
        ''' </summary>
        Public Property LegendStyle As LegendStyles

        Friend Sub New(ByVal parent As Object)
            MyBase.New(parent)
            Font = New ChartFont(Me)
            Brush = New ChartBrush(Me, Color.White)
        End Sub

        ''' <summary>Top of the legend, in percent of the chart's height.</summary>
        Public Property TopLeftPos As Integer
            Get
                Return mTop
            End Get
            Set(ByVal value As Integer)
                SetValue(mTop, value)
            End Set
        End Property
    End Class

    Public Class ChartWall
        Inherits ChartPart
        Public ReadOnly Property Brush As ChartBrush

        Friend Sub New(ByVal parent As Object, ByVal colour As Color)
            MyBase.New(parent)
            Brush = New ChartBrush(Me, colour)
        End Sub
    End Class

    Public Class ChartWalls
        Inherits ChartPart
        Private mVisible As Boolean = True
        Public ReadOnly Property Back As ChartWall
        Public ReadOnly Property Bottom As ChartWall
        Public ReadOnly Property Left As ChartWall
        ''' <summary>
        ''' Only the Back wall is painted, as a flat fill of the plot rectangle. Bottom, Left and
        ''' Right keep their brushes but are never drawn, unlike the 3D walls that TeeChart shows.
        ''' </summary>
        Public ReadOnly Property Right As ChartWall

        Friend Sub New(ByVal parent As Object)
            MyBase.New(parent)
            Back = New ChartWall(Me, Color.White)
            Bottom = New ChartWall(Me, Color.White)
            Left = New ChartWall(Me, Color.White)
            Right = New ChartWall(Me, Color.White)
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

    Public Class ChartPanel
        Inherits ChartPart
        Public ReadOnly Property Brush As ChartBrush
        Public ReadOnly Property Pen As ChartPen
        ''' <summary>
        ''' Bevel is held but never drawn. The panel is only filled with Brush and outlined with
        ''' Pen.
        ''' </summary>
        Public ReadOnly Property Bevel As New ChartBevel

        Friend Sub New(ByVal parent As Object)
            MyBase.New(parent)
            Brush = New ChartBrush(Me, Color.White)
            Pen = New ChartPen(Me, Color.Black)
        End Sub
    End Class

    Public Class ChartAspect
        Public Property SmoothingMode As SmoothingMode = SmoothingMode.HighSpeed
        Public Property TextRenderingHint As System.Drawing.Text.TextRenderingHint
        ''' <summary>
        ''' View3D and ZOffset are ignored, and View3D defaults to False, whereas a TeeChart chart
        ''' starts in 3D. Every chart here is drawn flat.
        ''' </summary>
        Public Property View3D As Boolean
        Public Property ZOffset As Integer
    End Class

    Public Class ChartZoom
        Public Property Allow As Boolean = True
    End Class

    ''' <summary>Print preview of the chart, fitted to the page margins.</summary>
    Public Class ChartPrinter
        Private ReadOnly mChart As TChart
        Public Property Landscape As Boolean

        Friend Sub New(ByVal chart As TChart)
            mChart = chart
        End Sub

        ''' <summary>Shows the preview dialog. Without an installed printer the preview cannot be made
        ''' (under Mono the dialog would repeat its error without end), so that is reported once.</summary>
        Public Sub Preview()
            If PrinterSettings.InstalledPrinters.Count = 0 Then
                MessageBox.Show(mChart.FindForm(), "No printers are installed.", "Print Preview", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            Using doc As New PrintDocument, dlg As New PrintPreviewDialog
                doc.DocumentName = mChart.Header.Text
                doc.DefaultPageSettings.Landscape = Landscape
                AddHandler doc.PrintPage, AddressOf PrintPage
                dlg.Document = doc
                ' Mono's preview only writes "do print here" for its Print button (tag 0) and leaves its
                ' preview controller on the document: the button prints through the standard one.
                For Each tb As ToolBar In dlg.Controls.OfType(Of ToolBar)()
                    AddHandler tb.ButtonClick, Sub(sender As Object, e As ToolBarButtonClickEventArgs) If Equals(e.Button.Tag, 0) Then doc.PrintController = New StandardPrintController : doc.Print()
                Next
                dlg.ShowDialog(mChart.FindForm())
            End Using
        End Sub

        Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Using bmp As Bitmap = mChart.ToBitmap()
                Dim m As Rectangle = e.MarginBounds
                Dim scale As Double = Math.Min(m.Width / bmp.Width, m.Height / bmp.Height)
                e.Graphics.DrawImage(bmp, m.Left, m.Top, CInt(bmp.Width * scale), CInt(bmp.Height * scale))
            End Using
            e.HasMorePages = False
        End Sub
    End Class

    ''' <summary>
    ''' TeeChart's metafile export gives a vector metafile. This stub copies a bitmap of the chart
    ''' instead, at the control's current size.
    ''' </summary>
    Public Class MetafileExport
        Private ReadOnly mChart As TChart

        Friend Sub New(ByVal chart As TChart)
            mChart = chart
        End Sub

        ''' <summary>Puts a picture of the chart, as drawn on screen, on the clipboard.</summary>
        Public Sub CopyToClipboard()
            ' The clipboard keeps the bitmap it is given, so it is not disposed here.
            Clipboard.SetImage(mChart.ToBitmap())
        End Sub
    End Class

    Public Class ImageExport
        Public ReadOnly Property Metafile As MetafileExport

        Friend Sub New(ByVal chart As TChart)
            Metafile = New MetafileExport(chart)
        End Sub
    End Class

    Public Class ChartExport
        Public ReadOnly Property Image As ImageExport

        Friend Sub New(ByVal chart As TChart)
            Image = New ImageExport(chart)
        End Sub
    End Class

    ''' <summary>The chart control.</summary>
    Public Class TChart
        Inherits Control
        Friend Shared ReadOnly Palette As Color() = {Color.Red, Color.Green, Color.Blue, Color.Orange, Color.Purple, Color.Teal, Color.Brown, Color.Magenta}
        Public ReadOnly Property Axes As Axes
        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property Walls As ChartWalls
        Public ReadOnly Property Header As TextShape
        Public ReadOnly Property Panel As ChartPanel
        Public ReadOnly Property Legend As ChartLegend
        Public ReadOnly Property Aspect As New ChartAspect
        Public ReadOnly Property Printer As ChartPrinter
        Public ReadOnly Property Export As ChartExport
        Public ReadOnly Property Zoom As New ChartZoom
        ''' <summary>Raised by a mouse zoom, which this stand-in does not offer.</summary>
        Public Event Zoomed As EventHandler
        Public Event UndoneZoom As EventHandler

        Public Sub New()
            Axes = New Axes(Me)
            Series = New SeriesCollection(Me)
            Walls = New ChartWalls(Me)
            Header = New TextShape(Me, 12, True)
            Header.Pen.Visible = False
            Panel = New ChartPanel(Me)
            Legend = New ChartLegend(Me)
            Printer = New ChartPrinter(Me)
            Export = New ChartExport(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Series
            Get
                Return Series(index)
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        Friend Function ToBitmap() As Bitmap
            Dim bmp As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
            Using g As Graphics = Graphics.FromImage(bmp)
                Draw(g, New Rectangle(0, 0, bmp.Width, bmp.Height))
            End Using
            Return bmp
        End Function

        ''' <summary>The layout of the client area, the same one that OnPaint draws.</summary>
        Friend Function Layout() As ChartLayout
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                Return New ChartLayout(Me, g, ClientRectangle)
            End Using
        End Function

        Friend Sub Draw(ByVal g As Graphics, ByVal bounds As Rectangle)
            g.SmoothingMode = Aspect.SmoothingMode
            g.TextRenderingHint = Aspect.TextRenderingHint
            Using b As New SolidBrush(Panel.Brush.Color)
                g.FillRectangle(b, bounds)
            End Using
            If Panel.Pen.Visible Then
                Using p As Pen = Panel.Pen.MakePen()
                    g.DrawRectangle(p, bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)
                End Using
            End If
            Dim map As New ChartLayout(Me, g, bounds)
            Dim plot As Rectangle = map.Plot
            ' Header, centred above the plot.
            If Header.Lines.Length > 0 Then
                Using f As Font = Header.Font.MakeFont(), b As New SolidBrush(Header.Font.Color), sf As New StringFormat
                    sf.Alignment = Header.TextAlign
                    g.DrawString(String.Join(vbLf, Header.Lines), f, b, New RectangleF(bounds.X + 4, bounds.Y + 4, bounds.Width - 8, map.HeaderHeight), sf)
                End Using
            End If
            If Walls.Visible And Walls.Back.Brush.Visible Then
                Using b As New SolidBrush(Walls.Back.Brush.Color)
                    g.FillRectangle(b, plot)
                End Using
            End If
            If Axes.Visible Then DrawAxes(g, map)
            g.SetClip(plot)
            For i As Integer = 0 To Series.Count - 1
                Series(i).DrawSeries(g, map)
            Next
            g.ResetClip()
            If Series.Count > 0 Then DrawLegend(g, map)
        End Sub

        Private Sub DrawAxes(ByVal g As Graphics, ByVal map As ChartLayout)
            Dim plot As Rectangle = map.Plot
            Using lf As Font = Axes.Bottom.Labels.Font.MakeFont(), lb As New SolidBrush(Axes.Bottom.Labels.Font.Color)
                For Each t As KeyValuePair(Of Double, String) In map.XTicks
                    Dim x As Single = map.XPos(t.Key)
                    If Axes.Bottom.Grid.Visible Then
                        Using p As Pen = Axes.Bottom.Grid.MakePen()
                            g.DrawLine(p, x, plot.Top, x, plot.Bottom)
                        End Using
                    End If
                    DrawTick(g, Axes.Bottom, x, plot.Bottom, 0, 1)
                    Dim sz As SizeF = g.MeasureString(t.Value, lf)
                    g.DrawString(t.Value, lf, lb, x - sz.Width / 2, plot.Bottom + Axes.Bottom.Ticks.Length + 2)
                Next
            End Using
            Using lf As Font = Axes.Left.Labels.Font.MakeFont(), lb As New SolidBrush(Axes.Left.Labels.Font.Color)
                For Each t As KeyValuePair(Of Double, String) In map.YTicks
                    Dim y As Single = map.YPos(t.Key)
                    If Axes.Left.Grid.Visible Then
                        Using p As Pen = Axes.Left.Grid.MakePen()
                            g.DrawLine(p, plot.Left, y, plot.Right, y)
                        End Using
                    End If
                    DrawTick(g, Axes.Left, plot.Left, y, -1, 0)
                    Dim sz As SizeF = g.MeasureString(t.Value, lf)
                    g.DrawString(t.Value, lf, lb, plot.Left - Axes.Left.Ticks.Length - 2 - sz.Width, y - sz.Height / 2)
                Next
            End Using
            DrawAxisLine(g, Axes.Left, plot.Left, plot.Top, plot.Left, plot.Bottom)
            DrawAxisLine(g, Axes.Bottom, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
            DrawAxisLine(g, Axes.Right, plot.Right, plot.Top, plot.Right, plot.Bottom)
            DrawAxisLine(g, Axes.Top, plot.Left, plot.Top, plot.Right, plot.Top)
            ' Axis titles: the bottom one under its labels, the left one turned upwards.
            Using f As Font = Axes.Bottom.Title.Font.MakeFont(), b As New SolidBrush(Axes.Bottom.Title.Font.Color), sf As New StringFormat
                sf.Alignment = StringAlignment.Center
                g.DrawString(Axes.Bottom.Title.Caption, f, b, plot.Left + plot.Width / 2.0F, map.BottomTitleTop, sf)
            End Using
            Using f As Font = Axes.Left.Title.Font.MakeFont(), b As New SolidBrush(Axes.Left.Title.Font.Color), sf As New StringFormat
                sf.Alignment = StringAlignment.Center
                Dim state As GraphicsState = g.Save()
                g.TranslateTransform(map.LeftTitleLeft, plot.Top + plot.Height / 2.0F)
                g.RotateTransform(-90)
                g.DrawString(Axes.Left.Title.Caption, f, b, 0, 0, sf)
                g.Restore(state)
            End Using
        End Sub

        Private Shared Sub DrawAxisLine(ByVal g As Graphics, ByVal a As Axis, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
            If Not a.AxisPen.Visible Then Return
            Using p As Pen = a.AxisPen.MakePen()
                g.DrawLine(p, x1, y1, x2, y2)
            End Using
        End Sub

        ''' <summary>Outer tick in direction (dx, dy), inner tick the other way.</summary>
        Private Shared Sub DrawTick(ByVal g As Graphics, ByVal a As Axis, ByVal x As Single, ByVal y As Single, ByVal dx As Integer, ByVal dy As Integer)
            If a.Ticks.Visible And a.Ticks.Length > 0 Then
                Using p As New Pen(a.Ticks.Color)
                    g.DrawLine(p, x, y, x + dx * a.Ticks.Length, y + dy * a.Ticks.Length)
                End Using
            End If
            If a.TicksInner.Visible Then
                Using p As New Pen(a.TicksInner.Color)
                    Dim n As Integer = If(a.TicksInner.Length > 0, a.TicksInner.Length, 3)
                    g.DrawLine(p, x, y, x - dx * n, y - dy * n)
                End Using
            End If
        End Sub

        Private Sub DrawLegend(ByVal g As Graphics, ByVal map As ChartLayout)
            Dim r As Rectangle = map.LegendBox
            Using b As New SolidBrush(Legend.Brush.Color)
                g.FillRectangle(b, r)
            End Using
            g.DrawRectangle(Pens.Black, r)
            Using f As Font = Legend.Font.MakeFont(), tb As New SolidBrush(Legend.Font.Color)
                For i As Integer = 0 To Series.Count - 1
                    Dim y As Integer = r.Top + 3 + i * map.LegendRow
                    Series(i).DrawSample(g, New Rectangle(r.Left + 4, y, 20, map.LegendRow))
                    g.DrawString(map.SeriesTitle(i), f, tb, r.Left + 28, y + 1)
                Next
            End Using
        End Sub
    End Class

    ''' <summary>Where the parts of a chart lie within a rectangle, and the value-to-pixel maps.</summary>
    Friend Class ChartLayout
        Friend Plot As Rectangle
        Friend LegendBox As Rectangle
        Friend LegendRow, HeaderHeight As Integer
        Friend BottomTitleTop, LeftTitleLeft As Single
        Friend XTicks, YTicks As List(Of KeyValuePair(Of Double, String))
        Private ReadOnly mChart As TChart
        Private ReadOnly mXLo, mXHi, mYLo, mYHi As Double
        Private ReadOnly mYLog As Boolean

        Friend Sub New(ByVal chart As TChart, ByVal g As Graphics, ByVal bounds As Rectangle)
            mChart = chart
            Dim ax As Axes = chart.Axes
            Range(ax.Bottom, True, mXLo, mXHi)
            Range(ax.Left, False, mYLo, mYHi)
            mYLog = ax.Left.Logarithmic And mYLo > 0
            XTicks = Ticks(ax.Bottom, mXLo, mXHi, False)
            YTicks = Ticks(ax.Left, mYLo, mYHi, mYLog)
            Dim top As Integer = bounds.Top + 8
            If chart.Header.Lines.Length > 0 Then
                Using f As Font = chart.Header.Font.MakeFont()
                    HeaderHeight = CInt(g.MeasureString(String.Join(vbLf, chart.Header.Lines), f).Height) + 2
                End Using
                top += HeaderHeight
            End If
            Dim right As Integer = bounds.Right - 24
            If chart.Series.Count > 0 Then
                Dim w As Single = 0
                Using f As Font = chart.Legend.Font.MakeFont()
                    LegendRow = CInt(f.GetHeight(g)) + 4
                    For i As Integer = 0 To chart.Series.Count - 1
                        w = Math.Max(w, g.MeasureString(SeriesTitle(i), f).Width)
                    Next
                End Using
                Dim lw As Integer = CInt(w) + 34
                right = bounds.Right - lw - 16
                Dim ly As Integer = bounds.Top + CInt(bounds.Height * Math.Max(0, Math.Min(90, chart.Legend.TopLeftPos)) / 100)
                LegendBox = New Rectangle(bounds.Right - lw - 8, ly, lw, chart.Series.Count * LegendRow + 6)
            End If
            Dim left As Integer = bounds.Left + 8
            Using tf As Font = ax.Left.Title.Font.MakeFont(), lf As Font = ax.Left.Labels.Font.MakeFont()
                If ax.Left.Title.Caption <> "" Then left += CInt(tf.GetHeight(g)) + 4
                LeftTitleLeft = bounds.Left + 8
                Dim lw As Single = 0
                For Each t As KeyValuePair(Of Double, String) In YTicks
                    lw = Math.Max(lw, g.MeasureString(t.Value, lf).Width)
                Next
                left += CInt(lw) + ax.Left.Ticks.Length + 4
            End Using
            Dim bottom As Integer = bounds.Bottom - 8
            Using tf As Font = ax.Bottom.Title.Font.MakeFont(), lf As Font = ax.Bottom.Labels.Font.MakeFont()
                If ax.Bottom.Title.Caption <> "" Then bottom -= CInt(tf.GetHeight(g)) + 2
                BottomTitleTop = bottom + 2
                bottom -= CInt(lf.GetHeight(g)) + ax.Bottom.Ticks.Length + 4
            End Using
            Plot = Rectangle.FromLTRB(left, top, Math.Max(right, left + 10), Math.Max(bottom, top + 10))
        End Sub

        Friend Function SeriesTitle(ByVal i As Integer) As String
            Dim t As String = mChart.Series(i).Title
            Return If(String.IsNullOrEmpty(t), "Series" & i, t)
        End Function

        ''' <summary>The range drawn: the set limits, or the data's where a limit is automatic.</summary>
        Private Sub Range(ByVal a As Axis, ByVal isX As Boolean, ByRef lo As Double, ByRef hi As Double)
            Dim dLo As Double = Double.MaxValue, dHi As Double = Double.MinValue
            For i As Integer = 0 To mChart.Series.Count - 1
                For Each v As Double In If(isX, mChart.Series(i).XValues, mChart.Series(i).YValues).Values
                    dLo = Math.Min(dLo, v) : dHi = Math.Max(dHi, v)
                Next
            Next
            If dLo > dHi Then dLo = 0 : dHi = 1
            lo = If(a.AutomaticMinimum, dLo, a.Minimum)
            hi = If(a.AutomaticMaximum, dHi, a.Maximum)
            If hi < lo Then
                Dim t As Double = lo : lo = hi : hi = t
            End If
            If hi = lo Then
                Dim d As Double = If(lo = 0, 1, Math.Abs(lo) * 0.1)
                lo -= d : hi += d
            End If
            If a.Logarithmic And lo <= 0 And hi > 0 Then lo = If(dLo > 0 And dLo < hi, dLo, hi / 1000)
        End Sub

        Private Shared Function Ticks(ByVal a As Axis, ByVal lo As Double, ByVal hi As Double, ByVal isLog As Boolean) As List(Of KeyValuePair(Of Double, String))
            Dim list As New List(Of KeyValuePair(Of Double, String))
            Dim eps As Double = (hi - lo) * 0.000001
            If a.Labels.Items.Items.Count > 0 Then
                For Each t As KeyValuePair(Of Double, String) In a.Labels.Items.Items
                    If t.Key >= lo - eps And t.Key <= hi + eps Then list.Add(t)
                Next
                Return list
            End If
            If isLog Then
                For k As Integer = CInt(Math.Ceiling(Math.Log10(lo) - 0.000001)) To CInt(Math.Floor(Math.Log10(hi) + 0.000001))
                    list.Add(New KeyValuePair(Of Double, String)(10 ^ k, a.Labels.Format(10 ^ k)))
                Next
                Return list
            End If
            Dim stepSize As Double = a.Increment
            If stepSize <= 0 Or (hi - lo) / Math.Max(stepSize, Double.Epsilon) > 100 Then
                Dim raw As Double = (hi - lo) / 8
                Dim mag As Double = 10 ^ Math.Floor(Math.Log10(raw))
                stepSize = mag * If(raw / mag > 5, 10, If(raw / mag > 2, 5, If(raw / mag > 1, 2, 1)))
            End If
            Dim v As Double = Math.Ceiling(lo / stepSize - 0.000001) * stepSize
            Do While v <= hi + eps
                list.Add(New KeyValuePair(Of Double, String)(v, a.Labels.Format(If(Math.Abs(v) < eps, 0, v))))
                v += stepSize
            Loop
            Return list
        End Function

        Friend Function XPos(ByVal v As Double) As Single
            Return CSng(Plot.Left + (v - mXLo) / (mXHi - mXLo) * Plot.Width)
        End Function

        Friend Function YPos(ByVal v As Double) As Single
            If mYLog Then
                If v <= 0 Then Return Single.NaN
                Return CSng(Plot.Bottom - (Math.Log10(v) - Math.Log10(mYLo)) / (Math.Log10(mYHi) - Math.Log10(mYLo)) * Plot.Height)
            End If
            Return CSng(Plot.Bottom - (v - mYLo) / (mYHi - mYLo) * Plot.Height)
        End Function

        ''' <summary>The pixel of a point, or Nothing where it cannot be drawn (a log axis at or below zero).</summary>
        Friend Function ToPixel(ByVal x As Double, ByVal y As Double) As PointF?
            Dim py As Single = YPos(y)
            If Single.IsNaN(py) Then Return Nothing
            ' Far-off points are pulled in so that GDI+ still draws the line towards them.
            Return New PointF(Math.Max(-100000.0F, Math.Min(100000.0F, XPos(x))), Math.Max(-100000.0F, Math.Min(100000.0F, py)))
        End Function
    End Class

    ''' <summary>The chart editor dialog; here it only holds its settings.</summary>
    Public Class Editor
        Inherits Control
        Public Property Chart As TChart
        Public Property HighLightTabs As Boolean
        Public Property Options As Editors.ChartEditorOptions()

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    ''' <summary>The chart's tool bar; here it only holds its settings.</summary>
    Public Class ChartController
        Inherits Control
        Public Property Chart As TChart
        Public Property Editor As Editor
        Public Property ButtonSize As ControllerButtonSize
        Public Property LabelValues As Boolean
    End Class

End Namespace
