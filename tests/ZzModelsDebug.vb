Imports MFWin.MFWin
Public Class ZzModelsDebug
    <Fact>
    Public Sub Dbg()
        Harness.Start()
        Dim sb As New System.Text.StringBuilder
        For Each c In {"remove all;", "components insert  1 ""METHANE"";", "components insert  2 ""WATER"";", "amounts 1 0.9 2 0.1;", "component ""methanol"";", "inhibitor Mass ""METHANOL""  .2;", "show inhibitor;", "show amount ""WATER"" ;"}
            Dim st As Integer
            Dim r = Harness.Engine(c, st)
            sb.AppendLine(">>> " & c & " st=" & st).Append(r.Replace(vbCrLf, "⏎" & vbLf))
        Next
        File.WriteAllText("/tmp/mdl-probe.txt", sb.ToString())
    End Sub
End Class
