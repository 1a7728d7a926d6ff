' Helpers for the spreadsheet grid, for tracking unsaved changes to the problem, and for chart
' coordinates and axis labels, plus enums and structures shared across the module.
' updateModifiedStatus asks getCurrentFluidConf for the current problem text. That function sends
' a command through MFIN and reads the reply through MFOUT. The text is kept in savedProb as a
' baseline and later compared to decide whether the window title gets an asterisk. getCoord maps
' mouse pixels to axis values. reDoLabels sets tick increments and uses getFormat to choose a
' number format for each label.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win

Imports System.IO

Imports Steema.TeeChart
Imports Steema.TeeChart.Styles


Partial Module MFWin

    Sub MapEnterKey(ByVal fpSpread As FarPoint.Win.Spread.FpSpread, ByVal Ps_KeyAction As Object)

        ' Enter with no modifiers is bound here for when the grid itself has focus.
        With fpSpread.GetInputMap(InputMapMode.WhenFocused)
            .Put(New Keystroke(Keys.Enter, Keys.None), Ps_KeyAction)
        End With

        ' The same binding for when a child of the grid, such as a cell editor, has focus, so
        ' Enter triggers the action in both cases.
        With fpSpread.GetInputMap(InputMapMode.WhenAncestorOfFocused)
            .Put(New Keystroke(Keys.Enter, Keys.None), Ps_KeyAction)
        End With

    End Sub

    Sub ClearSelection(ByVal fpSpread As FarPoint.Win.Spread.FpSpread, pRow As Integer, pColumn As Integer)
        ' pRow and pColumn to be >= 0
        fpSpread.ActiveSheet.ClearSelection()
        ' The old selection is cleared before the active cell moves. Nearest positioning scrolls
        ' only as far as needed to show the cell.
        fpSpread.ActiveSheet.SetActiveCell(pRow, pColumn)
        fpSpread.ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)

    End Sub

    Function getCurrentFluidConf() As String

        Dim prname As String
        Dim dummy As Integer
        Dim lines() As Char = {" "c, ControlChars.Cr, ControlChars.Lf, ControlChars.Cr, ControlChars.Tab}

        prname = "show problem;"
        dummy = MFIN(prname, Len(prname))
        ' The reply is read into a buffer of MF_MAXVBO spaces, so a longer reply is cut off at
        ' that length.
        prname = Space(MF_MAXVBO)
        dummy = MFOUT(prname, MF_MAXVBO)

        prname = prname.Trim(lines)
        ' Each pass removes everything up to and including the next line feed, dropping the first
        ' two lines. If no line feed remains, IndexOf returns -1 and Substring(0) keeps the whole
        ' string.
        For idx As Integer = 0 To 1
            prname = prname.Substring(prname.IndexOf(vbLf) + 1)
        Next
        ' Text from the first NUL character onward is discarded.
        Dim nullPos As Integer = prname.IndexOf(vbNullChar)
        If nullPos >= 0 Then prname = prname.Substring(0, nullPos)

        Return prname
    End Function

    Sub updateModifiedStatus(ByVal status As Boolean, Optional ByVal checkModified As Boolean = False)

        ' In direct mode the flag takes the given status. Clearing it also records a fresh
        ' snapshot as the new baseline.
        If (Not checkModified) Then
            FileModified = status
            If (Not FileModified) Then
                ' Save current problem definition & composition
                savedProb = getCurrentFluidConf()
            End If
        Else
            ' In check mode the flag can only be raised, never cleared. This happens only when a
            ' baseline exists and the current text differs from it.
            If (savedProb <> "") Then
                If (String.Compare(getCurrentFluidConf(), savedProb) <> 0) Then
                    FileModified = True
                End If
            End If
        End If
        Dim mySuffix As String
        If (FileModified) Then
            mySuffix = "*"
        Else
            mySuffix = Nothing
        End If
        ' Nothing concatenates as an empty string, so an unmodified title has no suffix. The title
        ' is left unchanged in COEditMode or ExcelMode.
        If (Not My.Forms.frmMFWin Is Nothing) Then
            If (Not (COEditMode Or ExcelMode)) Then
                If (ProblemFileName = Nothing) Then
                    My.Forms.frmMFWin.Text = "Multiflash 4.3 for gPROMS" & mySuffix
                Else
                    My.Forms.frmMFWin.Text = "Multiflash 4.3 for gPROMS - " & MFFile_dir & "\" & ProblemFileName & mySuffix
                End If
            End If
        End If

    End Sub

    Function getCoord(ByVal chart As TChart, ByVal e As MouseEventArgs) As Double()
        Dim logminY As Double
        Dim xLeft, xRight, yTop, yBottom As Integer
        Dim slopex, xIntcpt, slope, intcpt As Double

        Dim coords(0 To 2) As Double

        ' With no series, the array of three zeros is returned as is. coords(2) is never set.
        If chart.Series.Count <> 0 Then
            xLeft = chart.Series(0).CalcXPosValue(chart.Axes.Bottom.Minimum)
            xRight = chart.Series(0).CalcXPosValue(chart.Axes.Bottom.Maximum)
            yBottom = chart.Series(0).CalcYPosValue(chart.Axes.Left.Minimum)
            yTop = chart.Series(0).CalcYPosValue(chart.Axes.Left.Maximum)

            'log(Pmin)= log (Pmax) - [(LmaxLmin)/(Bbar-Abar)]*(Bbar) 
            slopex = (chart.Axes.Bottom.Maximum - chart.Axes.Bottom.Minimum) / (xRight - xLeft)
            xIntcpt = chart.Axes.Bottom.Maximum - slopex * xRight
            If chart.Axes.Left.Logarithmic Then
                ' A log-axis minimum that is not positive is replaced by 1 so that Math.Log never
                ' receives zero or a negative value.
                logminY = If(chart.Axes.Left.Minimum > 0, chart.Axes.Left.Minimum, 1)
                ' On a logarithmic axis the line is fitted in natural-log space and Exp turns the
                ' result back into an axis value. Screen Y grows downward, so yTop - yBottom is
                ' negative, and so is the slope.
                slope = (Math.Log(chart.Axes.Left.Maximum) - Math.Log(logminY)) / (yTop - yBottom)
                intcpt = Math.Log(chart.Axes.Left.Maximum) - slope * yTop
            Else
                slope = (chart.Axes.Left.Maximum - chart.Axes.Left.Minimum) / (yTop - yBottom)
                intcpt = chart.Axes.Left.Maximum - slope * yTop
            End If
            coords(0) = e.X * slopex + xIntcpt
            If chart.Axes.Left.Logarithmic Then
                coords(1) = Math.Exp(e.Y * slope + intcpt)
            Else
                coords(1) = e.Y * slope + intcpt
            End If

        End If
        Return coords

    End Function

    ''' <summary>
    ''' The increment is taken as Object and compared late-bound. Very small steps (up to 0.001) and
    ''' very large ones (above 10000) use scientific notation. For example, 0.05 gives F2, 0.5 gives
    ''' F1, and exactly 1 gives F0.
    ''' </summary>
    Function getFormat(ByVal increment As Object) As String

        Dim myFormat = "E2"
        If increment <= 0.001 Then
            myFormat = "E2"
        ElseIf increment <= 0.01 Then
            myFormat = "F3"
        ElseIf increment <= 0.1 Then
            myFormat = "F2"
        ElseIf increment < 1 Then
            myFormat = "F1"
        ElseIf increment <= 10 Then
            myFormat = "F0"
        ElseIf increment <= 10000 Then
            myFormat = "F0"
        Else
            myFormat = "E2"
        End If
        Return myFormat

    End Function

    Sub reDoLabels(ByVal TChart1 As TChart, Optional ByVal maxXticks As Integer = 8, Optional ByVal maxYticks As Integer = 10)

        Dim xx As Double
        Dim myFormat As String

        With TChart1.Axes
            ' For example, a range of 0..1 with 8 ticks gives an increment of 0.125, which is
            ' formatted F1. When the format is scientific, the increment is doubled to halve the
            ' number of the wider labels.
            .Bottom.Increment = (.Bottom.Maximum - .Bottom.Minimum) / maxXticks

            .Bottom.Labels.Items.Clear()
            myFormat = getFormat(.Bottom.Increment)
            If myFormat.StartsWith("E") Then
                .Bottom.Increment = (.Bottom.Maximum - .Bottom.Minimum) / (maxXticks / 2)
            End If
            ' A zero increment, as when the minimum equals the maximum, is skipped because a For
            ' loop with Step 0 would never end.
            If .Bottom.Increment <> 0 Then
            For xx = TChart1.Axes.Bottom.Minimum To TChart1.Axes.Bottom.Maximum Step .Bottom.Increment

                ' The format is recomputed from the increment, which may have been doubled.
                .Bottom.Labels.Items.Add(xx, xx.ToString(getFormat(.Bottom.Increment)))
            Next
            End If

            ' The left axis gets no halving, even for scientific labels.
            .Left.Increment = (.Left.Maximum - .Left.Minimum) / maxYticks

            .Left.Labels.Items.Clear()
            If .Left.Increment <> 0 Then
            For xx = TChart1.Axes.Left.Minimum To TChart1.Axes.Left.Maximum Step .Left.Increment
                .Left.Labels.Items.Add(xx, xx.ToString(getFormat(.Left.Increment)))
            Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' No member has the value 4.
    ''' </summary>
    Public Enum BipFuncs As Integer
        BipEOS = 1
        BipACTIVITY = 2
        BipASSOCIATION = 3
        BipEOSV = 5
        BipGERGT = 6
        BipGERGV = 7
        BipGERGF = 8
        BipELECDH = 9
        BipELECSECVI = 10
        BipElECTHIVI = 11
    End Enum

    Public Structure BrowseInfo
        Public hWndOwner As Integer
        Public pIDLRoot As Integer
        Public pszDisplayName As Integer
        Public lpszTitle As String
        Public ulFlags As Integer
        Public lpfnCallback As SubClassProcDelegate
        Public lParam As Integer
        Public iImage As Integer
    End Structure

    Public Structure ModelEntry
        Public Model As String
        Public Entry() As String
        Public value() As String
        Public Entries As Integer
    End Structure

    Public Structure ModelToCompare
        Public Model As String
        Public Entry() As String
        Public value() As String
    End Structure

    Public Enum SaltModels As Integer
        SaltComponent = 1
        NaCl = 2
        FullElectrolyte = 3
    End Enum

    ''' <summary>
    ''' Takes a handle, a message and two parameters, and is the type of the callback field in
    ''' BrowseInfo.
    ''' </summary>
    Public Delegate Function SubClassProcDelegate(ByVal hwnd As Integer, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
End Module
