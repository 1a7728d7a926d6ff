' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString (VB6 "String * n"): Value always
' has n characters, padded with spaces or cut; a new one holds n NUL characters as in VB6.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class FixedLengthString
        Private ReadOnly mLength As Integer
        Private mValue As String

        Public Sub New(ByVal MaxChars As Integer)
            mLength = MaxChars
            mValue = New String(ChrW(0), MaxChars)
        End Sub

        Public Property Value() As String
            Get
                Return mValue
            End Get
            Set(ByVal v As String)
                If v Is Nothing Then v = ""
                If v.Length >= mLength Then
                    mValue = v.Substring(0, mLength)
                Else
                    mValue = v.PadRight(mLength)
                End If
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return mValue
        End Function
    End Class

End Namespace
