' Stand-in for the control arrays of Microsoft.VisualBasic.Compatibility.VB6 (ButtonArray, CheckBoxArray,
' ComboBoxArray, GroupBoxArray, LabelArray, PanelArray, PictureBoxArray, RadioButtonArray, TextBoxArray,
' ToolStripMenuItemArray). Members hold an index each; an event raised by any member is raised again by the
' array with that member as sender, so one handler serves the whole array and asks GetIndex(sender).
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>Index-to-member map shared by every control array.</summary>
    Public MustInherit Class BaseControlArray(Of T As Class)
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly mItems As New SortedDictionary(Of Short, T)
        Private ReadOnly mHooked As New List(Of T)
        Private mInInit As Boolean

        Public Sub New(ByVal Container As IContainer)
            If Container IsNot Nothing Then Container.Add(Me)
        End Sub

        ''' <summary>Events are connected by the subclass for each member (once).</summary>
        Protected MustOverride Sub HookUpEvents(ByVal o As T)

        Public Sub SetIndex(ByVal o As T, ByVal Index As Short)
            Dim oldIndex As Short = GetIndex(o)
            If oldIndex >= 0 Then mItems.Remove(oldIndex)
            mItems(Index) = o
            ' the designer sets properties after SetIndex: connect events only when initialisation ends
            If Not mInInit Then Hook(o)
        End Sub

        Public Function GetIndex(ByVal o As T) As Short
            For Each kv As KeyValuePair(Of Short, T) In mItems
                If kv.Value Is o Then Return kv.Key
            Next
            Return -1
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Dim o As T = Nothing
                If Not mItems.TryGetValue(Index, o) Then
                    Throw New ArgumentOutOfRangeException("Index", Index, "Control array element " & Index & " doesn't exist")
                End If
                Return o
            End Get
        End Property

        Public Function Count() As Short
            Return CShort(mItems.Count)
        End Function

        Public Function LBound() As Short
            If mItems.Count = 0 Then Return 0
            Return mItems.Keys.First()
        End Function

        Public Function UBound() As Short
            If mItems.Count = 0 Then Return -1
            Return mItems.Keys.Last()
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInInit = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInInit = False
            For Each o As T In mItems.Values
                Hook(o)
            Next
        End Sub

        Private Sub Hook(ByVal o As T)
            If mHooked.Contains(o) Then Exit Sub
            mHooked.Add(o)
            HookUpEvents(o)
        End Sub
    End Class

    ''' <summary>Arrays of Windows Forms controls: the Control events that the forms handle.</summary>
    Public MustInherit Class ControlArray(Of T As Control)
        Inherits BaseControlArray(Of T)

        ''' <summary>
        ''' Only these five Control events are passed on, each with the member as sender; the
        ''' library's control arrays also raise the control type's other events, so a handler for
        ''' any other event has nothing to attach to in this stub.
        ''' </summary>
        Public Event Click As EventHandler
        Public Event Enter As EventHandler
        Public Event TextChanged As EventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event Validating As CancelEventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As T)
            AddHandler o.Click, Sub(sender, e) RaiseEvent Click(sender, e)
            AddHandler o.Enter, Sub(sender, e) RaiseEvent Enter(sender, e)
            AddHandler o.TextChanged, Sub(sender, e) RaiseEvent TextChanged(sender, e)
            AddHandler o.MouseDown, Sub(sender, e) RaiseEvent MouseDown(sender, e)
            AddHandler o.Validating, Sub(sender, e) RaiseEvent Validating(sender, e)
        End Sub
    End Class

    Public Class ButtonArray
        Inherits ControlArray(Of Button)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class CheckBoxArray
        Inherits ControlArray(Of CheckBox)

        Public Event CheckStateChanged As EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As CheckBox)
            MyBase.HookUpEvents(o)
            AddHandler o.CheckStateChanged, Sub(sender, e) RaiseEvent CheckStateChanged(sender, e)
        End Sub
    End Class

    Public Class ComboBoxArray
        Inherits ControlArray(Of ComboBox)

        Public Event SelectedIndexChanged As EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As ComboBox)
            MyBase.HookUpEvents(o)
            AddHandler o.SelectedIndexChanged, Sub(sender, e) RaiseEvent SelectedIndexChanged(sender, e)
        End Sub
    End Class

    Public Class GroupBoxArray
        Inherits ControlArray(Of GroupBox)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class LabelArray
        Inherits ControlArray(Of Label)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class PanelArray
        Inherits ControlArray(Of Panel)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class PictureBoxArray
        Inherits ControlArray(Of PictureBox)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class RadioButtonArray
        Inherits ControlArray(Of RadioButton)

        Public Event CheckedChanged As EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As RadioButton)
            MyBase.HookUpEvents(o)
            AddHandler o.CheckedChanged, Sub(sender, e) RaiseEvent CheckedChanged(sender, e)
        End Sub
    End Class

    Public Class TextBoxArray
        Inherits ControlArray(Of TextBox)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    ''' <summary>Menu items are ToolStripItems, not Controls: only Click is handled.</summary>
    Public Class ToolStripMenuItemArray
        Inherits BaseControlArray(Of ToolStripMenuItem)

        Public Event Click As EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal o As ToolStripMenuItem)
            AddHandler o.Click, Sub(sender, e) RaiseEvent Click(sender, e)
        End Sub
    End Class

End Namespace
