' Stand-in for the TeeChart chart control (Steema.TeeChart.Drawing): the pens, brushes, fonts and
' text shapes that the chart parts keep. Only the members that the program calls; a change to a
' value that shows redraws the chart that owns the part.
Imports System.Drawing.Drawing2D

Namespace Steema.TeeChart.Drawing

    ''' <summary>
    ''' Gives the chart's pens, brushes, fonts and header text as ChartPart objects chained to their
    ''' owner through Parent. Each property with a backing field is set through SetValue, which
    ''' stores the value, even an unchanged one, then climbs Parent to the first TChart and
    ''' invalidates it. A chain ending in Nothing repaints nothing, and a link that is neither
    ''' TChart nor ChartPart fails the cast. ChartGradient, ChartShadow and ChartBevel have no
    ''' parent, so setting them never repaints.
    ''' </summary>
    Public Enum BevelStyles
        None = 0
    End Enum

    ''' <summary>Base of every chart part: knows its parent so that a change repaints the chart.</summary>
    Public MustInherit Class ChartPart
        Friend Parent As Object

        Friend Sub New(ByVal parent As Object)
            Me.Parent = parent
        End Sub

        Friend Sub Changed()
            Dim p As Object = Parent
            Do While p IsNot Nothing
                If TypeOf p Is TChart Then
                    DirectCast(p, TChart).Invalidate()
                    Exit Do
                End If
                p = DirectCast(p, ChartPart).Parent
            Loop
        End Sub

        Friend Sub SetValue(Of T)(ByRef field As T, ByVal value As T)
            field = value
            Changed()
        End Sub
    End Class

    Public Class ChartPen
        Inherits ChartPart
        Private mColor As Color = Color.Black
        Private mWidth As Integer = 1
        Private mStyle As DashStyle = DashStyle.Solid
        Private mVisible As Boolean = True
        Public Property DashCap As DashCap
        Public Property EndCap As LineCap

        Friend Sub New(ByVal parent As Object, ByVal color As Color, Optional ByVal style As DashStyle = DashStyle.Solid)
            MyBase.New(parent)
            mColor = color
            mStyle = style
        End Sub

        Public Property Color As Color
            Get
                Return mColor
            End Get
            Set(ByVal value As Color)
                SetValue(mColor, value)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return mWidth
            End Get
            Set(ByVal value As Integer)
                SetValue(mWidth, value)
            End Set
        End Property

        Public Property Style As DashStyle
            Get
                Return mStyle
            End Get
            Set(ByVal value As DashStyle)
                SetValue(mStyle, value)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                SetValue(mVisible, value)
            End Set
        End Property

        ''' <summary>
        ''' Does not consult Visible, DashCap or EndCap, so a line drawn with it shows even when
        ''' Visible is False; in TeeChart an invisible pen draws nothing and the caps shape the
        ''' line.
        ''' </summary>
        Friend Function MakePen(Optional ByVal colour As Color = Nothing) As Pen
            Dim p As New Pen(If(colour.IsEmpty, mColor, colour), Math.Max(mWidth, 1))
            p.DashStyle = mStyle
            Return p
        End Function
    End Class

    ''' <summary>Axis ticks: a pen with a length in pixels.</summary>
    Public Class TicksPen
        Inherits ChartPen
        Public Property Length As Integer

        Friend Sub New(ByVal parent As Object, ByVal length As Integer, ByVal visible As Boolean)
            MyBase.New(parent, Color.Black)
            Me.Length = length
            Me.Visible = visible
        End Sub
    End Class

    Public Class ChartGradient
        Public Property StartColor As Color
        Public Property MiddleColor As Color
        Public Property EndColor As Color
        Public Property SigmaFocus As Single
        Public Property SigmaScale As Single
        Public Property UseMiddle As Boolean
        Public Property Visible As Boolean
    End Class

    Public Class ChartBrush
        Inherits ChartPart
        Private mColor As Color
        Private mVisible As Boolean = True
        Public ReadOnly Property Gradient As New ChartGradient

        Friend Sub New(ByVal parent As Object, ByVal color As Color)
            MyBase.New(parent)
            mColor = color
        End Sub

        Public Property Color As Color
            Get
                Return mColor
            End Get
            Set(ByVal value As Color)
                SetValue(mColor, value)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                SetValue(mVisible, value)
            End Set
        End Property
    End Class

    Public Class ChartShadow
        Public Property Smooth As Boolean
        Public Property SmoothBlur As Integer
    End Class

    Public Class ChartFont
        Inherits ChartPart
        Private mName As String = "Arial"
        Private mSize As Single = 8
        Private mBold As Boolean
        Public ReadOnly Property Brush As ChartBrush
        Public ReadOnly Property Shadow As New ChartShadow

        Friend Sub New(ByVal parent As Object, Optional ByVal size As Single = 8, Optional ByVal bold As Boolean = False)
            MyBase.New(parent)
            Brush = New ChartBrush(Me, Color.Black)
            mSize = size
            mBold = bold
        End Sub

        Public Property Name As String
            Get
                Return mName
            End Get
            Set(ByVal value As String)
                SetValue(mName, value)
            End Set
        End Property

        Public Property SizeFloat As Single
            Get
                Return mSize
            End Get
            Set(ByVal value As Single)
                SetValue(mSize, value)
            End Set
        End Property

        Public Property Size As Integer
            Get
                Return CInt(mSize)
            End Get
            Set(ByVal value As Integer)
                SetValue(mSize, CSng(value))
            End Set
        End Property

        Public Property Bold As Boolean
            Get
                Return mBold
            End Get
            Set(ByVal value As Boolean)
                SetValue(mBold, value)
            End Set
        End Property

        Public Property Color As Color
            Get
                Return Brush.Color
            End Get
            Set(ByVal value As Color)
                Brush.Color = value
            End Set
        End Property

        Friend Function MakeFont() As Font
            Return New Font(If(String.IsNullOrEmpty(mName), "Arial", mName), Math.Max(mSize, 1.0F), If(mBold, FontStyle.Bold, FontStyle.Regular))
        End Function
    End Class

    Public Class ChartBevel
        Public Property Outer As BevelStyles
    End Class

    ''' <summary>A boxed text: the chart header. Text and Lines are two views of the same lines.</summary>
    Public Class TextShape
        Inherits ChartPart
        Private mLines As String() = New String() {}
        Private mAlign As StringAlignment = StringAlignment.Center
        Public ReadOnly Property Font As ChartFont
        Public ReadOnly Property Brush As ChartBrush
        Public ReadOnly Property Pen As ChartPen

        Friend Sub New(ByVal parent As Object, ByVal fontSize As Single, ByVal bold As Boolean)
            MyBase.New(parent)
            Font = New ChartFont(Me, fontSize, bold)
            Brush = New ChartBrush(Me, Color.White)
            Pen = New ChartPen(Me, Color.Black)
        End Sub

        Public Property Lines As String()
            Get
                Return mLines
            End Get
            Set(ByVal value As String())
                SetValue(mLines, If(value, New String() {}))
            End Set
        End Property

        Public Property Text As String
            Get
                Return String.Join(vbCrLf, mLines)
            End Get
            Set(ByVal value As String)
                If String.IsNullOrEmpty(value) Then
                    Lines = New String() {}
                Else
                    Lines = value.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
                End If
            End Set
        End Property

        Public Property TextAlign As StringAlignment
            Get
                Return mAlign
            End Get
            Set(ByVal value As StringAlignment)
                SetValue(mAlign, value)
            End Set
        End Property
    End Class

End Namespace
