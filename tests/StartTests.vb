Imports MFWin.MFWin

Public Class StartTests
    ''' <summary>J1 as a user starts the program: the splash, the licence refusal (answered with
    ''' Enter), then the program closes its window and ends by itself, with no crash box.</summary>
    <Fact>
    Public Sub J1_StartShowsTheLicenceRefusalAndEnds()
        Dim exe = Path.Combine(Path.GetDirectoryName(GetType(Global.MFWin.frmMFWin).Assembly.Location), "MFWin.exe")
        Using program = Process.Start("mono", """" & exe & """"),
              user = Process.Start("xdotool", "search --sync --name ""^Loading\.\.\.$"" search --sync --name """ & MULTIFLASH & " License error"" keydown --window %1 Return")
            Try
                Assert.True(user.WaitForExit(60000), "no licence message")
                Assert.True(program.WaitForExit(20000), "the program did not end")
                Assert.Equal(0, program.ExitCode)
            Finally
                If Not user.HasExited Then user.Kill()
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub
End Class
