' Runs MFWin.ApplicationStartup when the Visual Basic application framework raises its Startup
' event.
Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

            ' Startup fires once per launch, before the startup form is created.
            Call MFWin.ApplicationStartup()

        End Sub

    End Class

End Namespace
