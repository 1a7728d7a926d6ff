' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.Support and FormShowConstants: VB6-style Format,
' twip/pixel conversion at the screen's resolution, ShowForm, SetDefault, list item text and font changes.
Imports System.Globalization

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>
    ''' Maps VB6 helper calls onto Windows Forms and GDI+. Format turns numeric text into a Double
    ''' before handing a style to Strings.Format. The twip conversions divide or multiply by 1440
    ''' over a dpi read once from the screen and kept in mDpiX and mDpiY, or 96 where none is read.
    ''' The list helpers reach a ListBox's or ComboBox's Items through ListItems, which throws for
    ''' any other control. The font helpers build a new Font with the current one's unit, character
    ''' set and vertical flag, changing only the name, the size or one style flag.
    ''' </summary>
    Public Enum FormShowConstants As Short
        Modeless = 0
        Modal = 1
    End Enum

    Public Module Support

        Private mDpiX As Single
        Private mDpiY As Single

        ''' <summary>VB6 Format: empty values give "", numeric text is formatted as a number.</summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            If Expression Is Nothing OrElse TypeOf Expression Is DBNull Then Return ""
            If Style Is Nothing Then Style = ""
            If TypeOf Expression Is String Then
                Dim s As String = CStr(Expression)
                If Style = "" OrElse Not IsNumeric(s) Then Return s
                Expression = CDbl(s)
            End If
            If Style = "" Then
                If TypeOf Expression Is Date Then Return CStr(Expression)
                If TypeOf Expression Is Boolean Then Return CStr(Expression)
                If IsNumeric(Expression) Then Return Convert.ToString(Expression, CultureInfo.CurrentCulture)
                Return Expression.ToString()
            End If
            Return Strings.Format(Expression, Style)
        End Function

        ''' <summary>15 twips per pixel at 96 dpi; the screen's own dpi otherwise.</summary>
        Private Sub GetDpi()
            If mDpiX > 0 Then Exit Sub
            Try
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    mDpiX = g.DpiX
                    mDpiY = g.DpiY
                End Using
            Catch
            End Try
            If mDpiX <= 0 Then mDpiX = 96
            If mDpiY <= 0 Then mDpiY = 96
        End Sub

        Public Function TwipsPerPixelX() As Single
            GetDpi()
            Return 1440.0! / mDpiX
        End Function

        Public Function TwipsPerPixelY() As Single
            GetDpi()
            Return 1440.0! / mDpiY
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X / TwipsPerPixelX()
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y / TwipsPerPixelY()
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerPixelX()
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerPixelY()
        End Function

        ''' <summary>VB6 Form.Show: modal waits in ShowDialog, modeless shows the form owned by OwnerForm.</summary>
        Public Sub ShowForm(ByVal Form As Form, Optional ByVal Modal As Integer = 0, Optional ByVal OwnerForm As Form = Nothing)
            If Modal = FormShowConstants.Modal Then
                If OwnerForm Is Nothing Then
                    Form.ShowDialog()
                Else
                    Form.ShowDialog(OwnerForm)
                End If
            Else
                If OwnerForm IsNot Nothing AndAlso OwnerForm IsNot Form AndAlso Form.TopLevel AndAlso Not Form.IsMdiChild Then
                    Form.Owner = OwnerForm
                End If
                Form.Show()
                Form.Activate()
            End If
        End Sub

        ''' <summary>VB6 CommandButton.Default: the button becomes (or stops being) its form's AcceptButton.</summary>
        Public Sub SetDefault(ByVal Button As Button, ByVal [Default] As Boolean)
            Dim frm As Form = Button.FindForm()
            If frm Is Nothing Then Exit Sub
            If [Default] Then
                frm.AcceptButton = Button
            ElseIf frm.AcceptButton Is Button Then
                frm.AcceptButton = Nothing
            End If
        End Sub

        ''' <summary>Text of the list item at Index of a ListBox or ComboBox (VB6 List(Index)).</summary>
        Public Function GetItemString(ByVal LB As Control, ByVal Index As Integer) As String
            Dim items As IList = ListItems(LB)
            If Index < 0 OrElse Index >= items.Count Then Return ""
            Return CType(LB, ListControl).GetItemText(items(Index))
        End Function

        ''' <summary>Replaces the text of the list item at Index, keeping its ItemData.</summary>
        Public Sub SetItemString(ByVal LB As Control, ByVal Index As Integer, ByVal Item As String)
            Dim items As IList = ListItems(LB)
            If TypeOf items(Index) Is ListBoxItem Then
                Dim lbi As ListBoxItem = CType(items(Index), ListBoxItem)
                items(Index) = New ListBoxItem(Item, lbi.ItemData)
            Else
                items(Index) = Item
            End If
        End Sub

        Private Function ListItems(ByVal LB As Control) As IList
            If TypeOf LB Is ListBox Then Return CType(LB, ListBox).Items
            If TypeOf LB Is ComboBox Then Return CType(LB, ComboBox).Items
            Throw New ArgumentException("ListBox or ComboBox expected", "LB")
        End Function

        Private Function NewFont(ByVal CurrentFont As Font, ByVal Name As String, ByVal Size As Single, ByVal Style As FontStyle) As Font
            Return New Font(Name, Size, Style, CurrentFont.Unit, CurrentFont.GdiCharSet, CurrentFont.GdiVerticalFont)
        End Function

        Private Function ChangeStyle(ByVal CurrentFont As Font, ByVal Flag As FontStyle, ByVal OnOff As Boolean) As Font
            Dim st As FontStyle = CurrentFont.Style
            If OnOff Then st = st Or Flag Else st = st And Not Flag
            Return NewFont(CurrentFont, CurrentFont.Name, CurrentFont.Size, st)
        End Function

        Public Function FontChangeName(ByVal CurrentFont As Font, ByVal Name As String) As Font
            Return NewFont(CurrentFont, Name, CurrentFont.Size, CurrentFont.Style)
        End Function

        Public Function FontChangeSize(ByVal CurrentFont As Font, ByVal Size As Single) As Font
            Return NewFont(CurrentFont, CurrentFont.Name, Size, CurrentFont.Style)
        End Function

        Public Function FontChangeBold(ByVal CurrentFont As Font, ByVal Bold As Boolean) As Font
            Return ChangeStyle(CurrentFont, FontStyle.Bold, Bold)
        End Function

        Public Function FontChangeItalic(ByVal CurrentFont As Font, ByVal Italic As Boolean) As Font
            Return ChangeStyle(CurrentFont, FontStyle.Italic, Italic)
        End Function

        Public Function FontChangeUnderline(ByVal CurrentFont As Font, ByVal Underline As Boolean) As Font
            Return ChangeStyle(CurrentFont, FontStyle.Underline, Underline)
        End Function

        Public Function FontChangeStrikeout(ByVal CurrentFont As Font, ByVal Strikeout As Boolean) As Font
            Return ChangeStyle(CurrentFont, FontStyle.Strikeout, Strikeout)
        End Function

    End Module

End Namespace
