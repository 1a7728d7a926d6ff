' Extends the numeric up-down control so each spin-button press raises StatusChanged with -1 for
' down or 1 for up before the normal step runs.
Imports System.Windows.Forms

Public Class CustomNumericUpDown
    Inherits NumericUpDown

    Public Delegate Sub StatusChangedHandler(ByVal sender As Object, ByVal status As Integer)

    Public Event StatusChanged As StatusChangedHandler

    Public Overrides Sub DownButton()
        RaiseEvent StatusChanged(Me, -1)
        MyBase.DownButton()
    End Sub

    Public Overrides Sub UpButton()
        RaiseEvent StatusChanged(Me, 1)
        MyBase.UpButton()
    End Sub

    Protected Overrides Sub UpdateEditText()
        MyBase.UpdateEditText()
    End Sub

End Class
