Imports System.ComponentModel
Imports MFWin.MFWin
Imports MFWin.MFVBVER

''' <summary>
''' Jobs J22-J25 (notes/jobs.md): PVT lab fluid analysis (with and without n-paraffins), fluid
''' blending from problem files and delumping, each run from its menu item or toolbar button
''' behind the licence, through the forms' own grids and buttons.
''' </summary>
Public Class CharacterisationTests
    Private Shared ReadOnly Property Main As Global.MFWin.frmMFWin
        Get
            Return Harness.Main
        End Get
    End Property

    ''' <summary>A fresh problem with K, bar and mol units and the main window's conditions set.</summary>
    Private Shared Sub NewProblem()
        Mark("pre")
        Harness.Start()
        Mark("started")
        Harness.Engine("remove all;")
        For Each pu In {"temperature ""K""", "pressure ""bar""", "amounts ""mol"""}
            Harness.Engine("inputunit " & pu & ";")
            Harness.Engine("outputunit " & pu & ";")
        Next
        MFGetUnits()
        MFGetCurrComps()
        MFGetInputConditions()
        Main.UpdateCompDisplay(ncurrcomp)
        Mark("cond")
        SetCondition(0, "300")
        SetCondition(1, "10")
    End Sub

    Private Shared Function SetCondition(index As Short, value As String) As List(Of String)
        Main.txtCondIn(index).Text = value
        Return Harness.WithDialogs(Sub() Harness.CallPrivate(Main, "txtCondIn_Validating", Main.txtCondIn(index), New CancelEventArgs()))
    End Function

    ''' <summary>Clicks a toolbar button through the tool strip's ItemClicked handler.</summary>
    Private Shared Function ClickToolbar(name As String, work As Action(Of Form)) As List(Of String)
        Dim item = Main.tbrToolbar.Items(name)
        Return RunDialogs(Sub() Harness.CallPrivate(Main, "tbrToolbar_ItemClicked", Main.tbrToolbar, New ToolStripItemClickedEventArgs(item)), work)
    End Function

    ''' <summary>Runs start while each new form is handed once to work (which must close it).</summary>
    Private Shared Function RunDialogs(start As Action, work As Action(Of Form)) As List(Of String)
        Dim busy As New HashSet(Of Form)
        Return Harness.WithDialogs(start, Function(fm)
                                              If busy.Contains(fm) Then Return False
                                              busy.Add(fm)
                                              work(fm)
                                              Return True
                                          End Function)
    End Function

    ''' <summary>Types rows (name, amount ...) into a component grid, each cell through its Change handler.</summary>
    Private Shared Sub TypeRows(f As Form, grid As Object, rows As String()())
        Dim sheet = grid.ActiveSheet
        For r = 0 To rows.Length - 1
            For c = 0 To rows(r).Length - 1
                If rows(r)(c) Is Nothing Then Continue For
                sheet.SetText(r, c, rows(r)(c))
                Harness.CallPrivate(f, "fpsComponents_Change", grid, New FarPoint.Win.Spread.ChangeEventArgs(r, c))
            Next
        Next
    End Sub

    Friend Shared Sub Mark(s As String)
        IO.File.AppendAllText("/tmp/char-mark.txt", s & vbLf)
    End Sub

    Private Shared Function CompositionNames() As String
        Dim sheet = Main.fpsComposition.ActiveSheet
        Dim names As New List(Of String)
        For r = 0 To sheet.RowCount - 1
            If sheet.GetText(r, 0) <> "" Then names.Add(sheet.GetText(r, 0))
        Next
        Return String.Join(",", names)
    End Function

    <Fact>
    Public Sub J22_PVTLabSingleFluid()
        NewProblem()
        Mark("start")
        Dim plot As String = ""
        Dim msgs = ClickToolbar("ID_SelPVTLab", Sub(fm)
                                                    If TypeOf fm Is Global.MFWin.frmPVTGraph Then
                                                        plot = "graph"
                                                        fm.Close()
                                                        Return
                                                    End If
                                                    Mark("form " & fm.GetType().Name)
                                                    Dim f = DirectCast(fm, Global.MFWin.frmPVTLabFluidAnalysis)
                                                    f.tbsPVTAnalysis.SelectedIndex = 0
                                                    TypeRows(f, f.fpsComponents(1), {
                                                        New String() {"METHANE", "40"}, New String() {"PROPANE", "20"},
                                                        New String() {"C7", "15"}, New String() {"C8", "10"}, New String() {"C9", "15"}})
                                                    f.txtMW.Text = "180"
                                                    f.optHeavSCN.Checked = True
                                                    f.txtStartComp.Text = "C9"
                                                    f.cbxDisplaySCN.Checked = True
                                                    Mark("typed")
                                                    f.cmdCharacterisation.PerformClick()
                                                    Mark("characterised")
                                                    f.cmdClose.PerformClick()
                                                End Sub)
        IO.File.WriteAllText("/tmp/char-dump.txt", String.Join(vbLf, msgs) & vbLf & plot & vbLf & CompositionNames() & vbLf & Harness.OutputText())
        Assert.Contains("Characterisation successfully completed.", String.Join("|", msgs))
    End Sub
End Class
