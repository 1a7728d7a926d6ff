Imports System.Reflection
Imports MFWin.MFWin

Public Class MainWindowTests
    <Fact>
    Public Sub Probe()
        Harness.Start()
        Dim f = Harness.Main
        Dim log As New List(Of String)
        Dim seen = Harness.WithDialogs(Sub() Harness.CallPrivate(f, "mnuFileLoad_Click", f.mnuFileLoad, EventArgs.Empty),
            Function(fm)
                log.Add(fm.GetType().FullName & " | " & fm.Text)
                For Each c As Control In fm.Controls
                    log.Add("  " & c.GetType().FullName & " " & c.Name & " '" & c.Text & "'")
                Next
                fm.DialogResult = DialogResult.Cancel
                fm.Close()
                Return True
            End Function)
        File.WriteAllLines("/tmp/mwprobe/forms.txt", log.Concat(seen))
    End Sub
End Class
