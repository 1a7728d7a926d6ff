' Stand-in for the FarPoint Spread grid control (FarPoint.Win.Spread): the enumerations, event arguments and
' the small designer-only classes (renderers, scroll bars, tip appearance, skins, input maps) that the forms
' set. Designer-only properties simply keep their value.
Imports System.Drawing
Imports System.Windows.Forms

Namespace FarPoint.Win

    ''' <summary>
    ''' Declares the Spread enumerations, the event argument classes and small settings classes
    ''' whose properties just hold what is assigned. Each event argument class takes its values once
    ''' in its constructor and exposes them read-only; LeaveCellEventArgs.Cancel and
    ''' ClipboardPastingEventArgs.Handled are the only members a handler can set. InputMap.Put files
    ''' an action under the Keystroke's key ORed with its modifiers, so putting the same key and
    ''' modifiers twice keeps only the later action.
    ''' </summary>
    Public Enum AutoSearch
        None = 0
        SingleCharacter = 1
        MultipleCharacters = 2
    End Enum

    Public Enum ButtonAlign
        Right = 0
        Left = 1
    End Enum

    Public Enum VisualStyles
        Auto = 0
        [On] = 1
        Off = 2
    End Enum

    ''' <summary>The editor of a check box cell, handed to ButtonClicked; Value is 1 when checked, else 0.</summary>
    Public Class FpCheckBox
        Inherits CheckBox
        Public Property Value As Object
    End Class

End Namespace

Namespace FarPoint.Win.Spread

    Public Enum CellHorizontalAlignment
        General = 0
        Left = 1
        Center = 2
        Right = 3
    End Enum

    Public Enum CellVerticalAlignment
        General = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum

    Public Enum Centering
        None = 0
        Horizontal = 1
        Vertical = 2
        Both = 3
    End Enum

    <Flags()> Public Enum ClipboardOptions
        None = 0
        AllHeaders = 1
        NoHeaders = 2
        RowHeaders = 3
        ColumnHeaders = 4
    End Enum

    <Flags()> Public Enum ClipboardPasteOptions
        All = 0
        Values = 1
        Formatting = 2
        Formulas = 4
    End Enum

    Public Enum GridLineType
        None = 0
        Flat = 1
        Raised = 2
        Lowered = 3
    End Enum

    Public Enum HeaderAutoText
        Blank = 0
        Numbers = 1
        Letters = 2
    End Enum

    Public Enum HorizontalPosition
        Nearest = 0
        Left = 1
        Center = 2
        Right = 3
    End Enum

    Public Enum VerticalPosition
        Nearest = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum

    Public Enum InputMapMode
        WhenFocused = 0
        WhenAncestorOfFocused = 1
    End Enum

    Public Enum PrintHeader
        [Default] = 0
        Show = 1
        Hide = 2
    End Enum

    Public Enum PrintOrientation
        Auto = 0
        Portrait = 1
        Landscape = 2
    End Enum

    Public Enum PrintType
        All = 0
        CellRange = 1
        CurrentPage = 2
        PageRange = 3
    End Enum

    Public Enum ScrollBarPolicy
        AsNeeded = 0
        Always = 1
        Never = 2
    End Enum

    <Flags()> Public Enum ScrollBarTrackPolicy
        Off = 0
        Vertical = 1
        Horizontal = 2
        Both = 3
    End Enum

    Public Enum SplitBoxPolicy
        AsNeeded = 0
        Always = 1
        Never = 2
    End Enum

    ''' <summary>Actions that an input map binds to a key.</summary>
    Public Enum SpreadActions
        None = 0
        MoveToNextRow = 1
        MoveToNextColumnWrap = 2
    End Enum

    <Flags()> Public Enum TextFileFlags
        None = 0
        ForceCellDelimiter = 1
    End Enum

    ' ---- event arguments ----

    Public Class ChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public Sub New(ByVal pRow As Integer, ByVal pColumn As Integer)
            Row = pRow : Column = pColumn
        End Sub
    End Class

    Public Class LeaveCellEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property NewRow As Integer
        Public ReadOnly Property NewColumn As Integer
        Public Property Cancel As Boolean
        Public Sub New(ByVal pRow As Integer, ByVal pColumn As Integer, ByVal pNewRow As Integer, ByVal pNewColumn As Integer)
            Row = pRow : Column = pColumn : NewRow = pNewRow : NewColumn = pNewColumn
        End Sub
    End Class

    Public Class CellClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property X As Integer
        Public ReadOnly Property Y As Integer
        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property RowHeader As Boolean
        Public ReadOnly Property ColumnHeader As Boolean
        Public Sub New(ByVal pRow As Integer, ByVal pColumn As Integer, ByVal pX As Integer, ByVal pY As Integer, ByVal pButton As MouseButtons, ByVal pRowHeader As Boolean, ByVal pColumnHeader As Boolean)
            Row = pRow : Column = pColumn : X = pX : Y = pY : Button = pButton : RowHeader = pRowHeader : ColumnHeader = pColumnHeader
        End Sub
    End Class

    Public Class EditorNotifyEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property EditingControl As Control
        Public Sub New(ByVal pRow As Integer, ByVal pColumn As Integer, ByVal pEditor As Control)
            Row = pRow : Column = pColumn : EditingControl = pEditor
        End Sub
    End Class

    Public Class ClipboardPastingEventArgs
        Inherits EventArgs
        Public Property Handled As Boolean
    End Class

    Public Class ClipboardPastedEventArgs
        Inherits EventArgs
        Public ReadOnly Property CellRange As Model.CellRange
        Public Sub New(ByVal pRange As Model.CellRange)
            CellRange = pRange
        End Sub
    End Class

    Public Class LeftChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property ColumnViewportIndex As Integer
        Public ReadOnly Property OldLeft As Integer
        Public ReadOnly Property NewLeft As Integer
        Public Sub New(ByVal pViewport As Integer, ByVal pOld As Integer, ByVal pNew As Integer)
            ColumnViewportIndex = pViewport : OldLeft = pOld : NewLeft = pNew
        End Sub
    End Class

    Public Class TopChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowViewportIndex As Integer
        Public ReadOnly Property OldTop As Integer
        Public ReadOnly Property NewTop As Integer
        Public Sub New(ByVal pViewport As Integer, ByVal pOld As Integer, ByVal pNew As Integer)
            RowViewportIndex = pViewport : OldTop = pOld : NewTop = pNew
        End Sub
    End Class

    Public Class ColumnWidthChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Column As Integer
        Public Sub New(ByVal pColumn As Integer)
            Column = pColumn
        End Sub
    End Class

    Public Class PrintPreviewShowingEventArgs
        Inherits EventArgs
    End Class

    ' ---- designer-only classes: they keep what the designer sets ----

    Public Class DefaultFocusIndicatorRenderer
    End Class

    ''' <summary>
    ''' Has no members here, so assigning it to an FpScrollBar's Renderer only stores it; in Spread
    ''' this renderer paints the scroll bar.
    ''' </summary>
    Public Class DefaultScrollBarRenderer
    End Class

    Public Class FpScrollBarButtonCollection
        Public ReadOnly Property Buttons As String
        Public Sub New(ByVal pButtons As String)
            Buttons = pButtons
        End Sub
    End Class

    ''' <summary>A spread's scroll bar settings; its Size follows the grid's own scroll bar (empty when hidden).</summary>
    Public Class FpScrollBar
        Inherits Control
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Renderer As Object
    End Class

    Public Class TipAppearance
        Public Property BackColor As Color = SystemColors.Info
        Public Property ForeColor As Color = SystemColors.InfoText
        Public Property Font As Font
    End Class

    Public Class TitleInfo
        Public Property BackColor As Color
    End Class

    Public Class SpreadSkin
    End Class

    Public Class DefaultSpreadSkins
        Public Shared ReadOnly Property Classic As SpreadSkin = New SpreadSkin
    End Class

    Public Class GridLine
        Public ReadOnly Property Type As GridLineType
        Public Sub New(ByVal pType As GridLineType)
            Type = pType
        End Sub
    End Class

    Public Class Keystroke
        Public ReadOnly Property KeyData As Keys
        Public Sub New(ByVal pKey As Keys, ByVal pModifiers As Keys)
            KeyData = pKey Or pModifiers
        End Sub
    End Class

    ''' <summary>Keys bound to spread actions; the grid looks its keys up here before its own handling.</summary>
    Public Class InputMap
        Friend ReadOnly Map As New Dictionary(Of Keys, Object)
        Public Sub Put(ByVal pKey As Keystroke, ByVal pAction As Object)
            Map(pKey.KeyData) = pAction
        End Sub
    End Class

End Namespace
