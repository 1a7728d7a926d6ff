Imports MFWin.MFWin
Public Class ZzMatchProbe
    <Fact>
    Public Sub Probe()
        Harness.Start()
        Dim sb As New System.Text.StringBuilder
        For Each c In {"remove all;", "inputunit temperature ""K"";", "inputunit pressure ""bar"";", "components insert  1 ""METHANE"";", "components insert  2 ""N-DECANE"";", "petrofracs insert ""NC20"" nparaffin data MW 282 SG 0.79 ;;", "petrofracs insert ""C30"" Normal data MW 420 SG 0.9 ;;", "amounts 1 0.3 2 0.5 3 0.1 4 0.1;",
             "bipdata oilandgas infobips;", "model Mrksa rksa psat lden;", "pd Gas gas Mrksa * * * * * * ;", "pd Liquid1 liquid Mrksa * * * * * * ;", "model MwaxMrksa coutinho wilson Mrksa; pd Wax solidsolution MwaxMrksa;",
             "show components;", "match table waxpc info liquid temperatures  270  290;pressures  10  10;massfractions  .06  .02;;", "show match table waxpc;"}
            Dim st As Integer
            Dim r = Harness.Engine(c, st)
            sb.AppendLine(">>> " & c & " st=" & st).Append(r)
        Next
        File.WriteAllText("/tmp/match-probe.txt", sb.ToString())
    End Sub
End Class
