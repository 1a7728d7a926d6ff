' Edits binary interaction parameters for every pair of the MFWin.ncomp components in one grid,
' plus a second grid used only when Multiplicity is 3. Each component owns three consecutive rows
' (constant, linear, quadratic or reciprocal term). Grid columns 0 and 1 hold the name and term
' label, and column c holds the partner component c-1; the global arrays use the same layout
' shifted by one. FormActivate_Routine labels the global arrays, snapshots their values and fills
' the grids. Cell edits are mirrored to the transposed cell. On OK, UpdateBIPs reads the grids
' back and sends one "bipset" command through MFWin.MFCmdIn for each pair whose terms differ from
' the snapshot.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmBIPSets
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Filled by FormActivate_Routine as ncomp*3 rows by ncomp columns, with index 0 unused in
    ''' both. Column j here is component j directly, while the same value sits in column j + 2 of
    ''' MFWin.gBIPSData.
    ''' </summary>
    Private TempBIPSData(,) As String 'used to check if fpsBIPSData has been modified
    Private TempNRTLData(,) As String 'used to check if fpsNRTLData has been modified
	Private HeightDif As Integer


	Private BotArea As Integer
	Private mload As Boolean
	''' <summary>
	''' Set in FormLoad_Routine; frmBIPSets_Resize does nothing until it is True, so layout code
	''' never runs against grids that are not yet sized.
	''' </summary>
	Dim mb_FrmLoaded As Boolean
	''' <summary>
	''' Copies both grids into the global arrays, then for each pair i &lt; j builds the new terms
	''' and, the same way, the snapshot terms. It sends a command only when the two strings differ,
	''' so untouched pairs produce no command. The order of terms is: row block of i in column j,
	''' then row block of j in column i when Multiplicity &gt;= 2, then the second grid's i-block in
	''' column j when Multiplicity is 3.
	''' </summary>
	Public Sub UpdateBIPs()

		Dim ISField1, ISField2, Command1, ISField3, Unit_Name As String
		Dim CellText, OldValues As String
		Dim ipar, i, j, BIPSpar, k As Integer
		Dim Number As Double

        Dim ExpPar As String = ""

		Call GetDataFromGrid(fpsBIPSData, MFWin.gBIPSData)
		Call GetDataFromGrid(fpsNRTLData, MFWin.gNRTLData)
		                
        ' The unit/type word is appended after the expansion word; BipFunc values not listed here,
        ' such as 1, fall to " eos none".
        If MFWin.BipFunc = 2 Then
            If MFWin.BipUnit = 0 Then
                Unit_Name = " activity J/mol"
            ElseIf MFWin.BipUnit = 1 Then
                Unit_Name = " activity cal/mol"
            ElseIf MFWin.BipUnit = 2 Then
                Unit_Name = " activity K"
            ElseIf MFWin.BipUnit = 3 Then
                Unit_Name = " activity none"
            ElseIf MFWin.BipUnit = 4 Then
                Unit_Name = " activity aspen"
            Else
                Unit_Name = " activity"
            End If
        ElseIf MFWin.BipFunc = 3 Then
            Unit_Name = " association J/mol"
        ElseIf MFWin.BipFunc = 5 Then 'eosv
            Unit_Name = " eosv none"
        ElseIf MFWin.BipFunc = 6 Then
            Unit_Name = " gergt none"
        ElseIf MFWin.BipFunc = 7 Then
            Unit_Name = " gergv none"
        ElseIf MFWin.BipFunc = 8 Then
            Unit_Name = " gergf none"
        ElseIf MFWin.BipFunc = 9 Then
            Unit_Name = " elecdh none "
        ElseIf MFWin.BipFunc = 10 Then
            Unit_Name = " elecsecvi none "
        ElseIf MFWin.BipFunc = 11 Then
            Unit_Name = " electhivi "
        Else
            Unit_Name = " eos none"
        End If

        Command1 = vbNullString
        ' Shared prefix for every pair, e.g. BipId "X" and Multiplicity 2 give "bipset X 2".
        ISField3 = "bipset " & MFWin.BipId & Str(MFWin.Multiplicity)

        For i = 1 To MFWin.ncomp
            For j = 1 To MFWin.ncomp

                ISField1 = vbNullString
                OldValues = vbNullString

                If i < j Then
                    ISField2 = Str(i) & " " & Str(j)
                    Dim NumPar As Integer = 0

                    ' NumPar becomes the highest order row with any entry, old or new, for this
                    ' pair. Every block below then sends the same number of terms, with "*" for blanks.
                    For BIPSpar = 0 To 2 'consider only symmetric for first numpar
                        ' Row of term BIPSpar for component i in the 1-based arrays, e.g. i = 2
                        ' and BIPSpar = 1 give 2*3 - 2 + 1 = 5, the linear row of component 2.
                        ipar = (i * 3) - 2 + BIPSpar

                        If (MFWin.gBIPSData(ipar, j + 2) <> vbNullString Or TempBIPSData(ipar, j) <> vbNullString) And BIPSpar > NumPar Then
                            NumPar = BIPSpar
                        End If

                    Next BIPSpar

                    ' The transposed block (rows of j, column i) only carries separate values when
                    ' the set is not symmetric, so it only widens NumPar then.
                    If MFWin.Multiplicity > 1 Then 'consider symmetric for asymmetric and nrtl
                        For BIPSpar = 0 To 2
                            ipar = (j * 3) - 2 + BIPSpar
                            If (MFWin.gBIPSData(ipar, i + 2) <> vbNullString Or TempBIPSData(ipar, i) <> vbNullString) And BIPSpar > NumPar Then
                                NumPar = BIPSpar
                            End If
                        Next BIPSpar
                    End If

                    If MFWin.Multiplicity = 3 Then 'consider nrtl
                        For BIPSpar = 0 To 2
                            ipar = (i * 3) - 2 + BIPSpar
                            If (MFWin.gNRTLData(ipar, j + 2) <> vbNullString Or TempNRTLData(ipar, j) <> vbNullString) And BIPSpar > NumPar Then
                                NumPar = BIPSpar
                            End If
                        Next BIPSpar
                    End If

                    ' Always at least one term per block, since k starts at 0. Example: symmetric
                    ' pair with only the constant cell "0.1" gives NumPar 0 and one term, while a
                    ' filled quadratic cell gives NumPar 2 and terms like " .1 * 3" with "*" for
                    ' the empty linear cell.
                    For k = 0 To NumPar
                        ipar = (i * 3) - 2 + k
                        CellText = VB.Trim(MFWin.gBIPSData(ipar, j + 2))
                        If Len(CellText) Then
                            ' The value is parsed and re-rendered with Str, so new and old strings
                            ' compare by number, not by how the user typed it.
                            Number = MFWin.MF_CDbl(CellText)
                            ISField1 = ISField1 & " " & Str(Number)
                        Else
                            ISField1 = ISField1 & " *"
                        End If

                        CellText = VB.Trim(TempBIPSData(ipar, j))
                        If Len(CellText) Then
                            Number = MFWin.MF_CDbl(CellText)
                            OldValues = OldValues & " " & Str(Number)
                        Else
                            OldValues = OldValues & " *"
                        End If
                    Next k

                    If MFWin.Multiplicity >= 2 Then
                        For k = 0 To NumPar
                            ipar = (j * 3) - 2 + k
                            CellText = VB.Trim(MFWin.gBIPSData(ipar, i + 2))
                            If Len(CellText) Then
                                Number = MFWin.MF_CDbl(CellText)
                                ISField1 = ISField1 & " " & Str(Number)
                            Else
                                ISField1 = ISField1 & " *"
                            End If

                            CellText = VB.Trim(TempBIPSData(ipar, i))
                            If Len(CellText) Then
                                Number = MFWin.MF_CDbl(CellText)
                                OldValues = OldValues & " " & Str(Number)
                            Else
                                OldValues = OldValues & " *"
                            End If
                        Next k
                    End If

                    If MFWin.Multiplicity = 3 Then 'do nrtl
                        For k = 0 To NumPar
                            ipar = (i * 3) - 2 + k
                            CellText = VB.Trim(MFWin.gNRTLData(ipar, j + 2))
                            If Len(CellText) Then
                                Number = MFWin.MF_CDbl(CellText)
                                ISField1 = ISField1 & " " & Str(Number)
                            Else
                                ISField1 = ISField1 & " *"
                            End If

                            CellText = VB.Trim(TempNRTLData(ipar, j))
                            If Len(CellText) Then
                                Number = MFWin.MF_CDbl(CellText)
                                OldValues = OldValues & " " & Str(Number)
                            Else
                                OldValues = OldValues & " *"
                            End If
                        Next k
                    End If

                    ' The expansion word follows NumPar, so it names the highest-order term sent
                    ' for the pair.
                    If NumPar = 0 Then
                        ExpPar = " constant"
                    ElseIf NumPar = 1 Then
                        ExpPar = " linear"
                    ElseIf NumPar = 2 Then
                        ExpPar = " quadratic"
                    ElseIf NumPar = 3 Then
                        ExpPar = "virial2"
                    End If

                    ' Both strings are built by identical loops over the same NumPar, so equal
                    ' strings mean every term is unchanged, and a cell cleared since the snapshot
                    ' still differs because it becomes "*".
                    If ISField1 <> OldValues Then
                        If ISField1 <> "" Then
                            Command1 = ISField3 & ExpPar & Unit_Name & " " & ISField2 & " " & ISField1
                        End If

                        Dim tmpInputCmd As String
                        tmpInputCmd = Command1 & ";"

                        Dim Fndx As Integer, indx As Integer
                        ' Each command is sent immediately inside the loop, so pairs are submitted
                        ' one at a time in row-major order of (i, j).
                        MFWin.MFCmdIn(tmpInputCmd, Fndx, indx)

                    End If
                End If
            Next j
        Next i
	End Sub
	
	''' <summary>
	''' Writes the component name into the first row of each three-row block and a term label into
	''' column 2 of every row, in both global arrays. The change handlers later read these labels to
	''' find which term and which component a grid row belongs to, so the labels must be in place
	''' before any cell edit is handled.
	''' </summary>
	Public Sub UpdateComponents()

        Dim i, j As Integer

		For i = 1 To MFWin.ncomp
			For j = 0 To 2
				Dim ipar As Integer = My.Forms.frmBIPData.GetRowNo(i, j)
				If j = 0 Then 
                    MFWin.gBIPSData(ipar, 1) = MFWin.CompName(i)
                    MFWin.gNRTLData(ipar, 1) = MFWin.CompName(i)
                    MFWin.gBIPSData(ipar, 2) = "Constant"
                    MFWin.gNRTLData(ipar, 2) = "Constant"
				ElseIf j = "1" Then 
                    MFWin.gBIPSData(ipar, 2) = "Linear"
                    MFWin.gNRTLData(ipar, 2) = "Linear"
                ElseIf j = "2" Then 
                    ' For BipFunc 6 or 7 the third row holds a reciprocal term;
                    ' fpsBIPSData_ChangeEventCode then stores 1/x in the mirrored cell instead of
                    ' x.
                    If MFWin.BipFunc = 6 Or MFWin.BipFunc = 7 Then
                        MFWin.gBIPSData(ipar, 2) = "Reciprocal"
                        MFWin.gNRTLData(ipar, 2) = "Reciprocal"
                    Else
                        MFWin.gBIPSData(ipar, 2) = "Quadratic"
                        MFWin.gNRTLData(ipar, 2) = "Quadratic"
                    End If
				ElseIf j = "3" Then
                    MFWin.gBIPSData(ipar, 2) = "virial2"
				End If
			Next j
		Next i

	End Sub
	
	
	''' <summary>
	''' Closes without calling UpdateBIPs, so no command is sent and the grids' edits are only left
	''' in the controls.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Call MFWin.UpdateInputDisplayStr()
		Me.Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		' Must run before UpdateInputDisplayStr so the display is refreshed after the commands
		' have been sent.
		Call UpdateBIPs()
		Me.Cursor = System.Windows.Forms.Cursors.Default       
        Call MFWin.UpdateInputDisplayStr()
		Me.Close()
	End Sub
	
	Private Sub cmdUnits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUnits.Click
		' Edits go into locals, not the global arrays, so FormActivate_Routine below re-snapshots
		' the last committed values; the typed values put back afterwards still count as changes
		' when OK is pressed.
		Dim EditedBIPS(,) As String = Nothing
		Dim EditedNRTL(,) As String = Nothing
		Call GetDataFromGrid(fpsBIPSData, EditedBIPS)
		Call GetDataFromGrid(fpsNRTLData, EditedNRTL)

		My.Forms.frmBIPUnits.ShowDialog()
		My.Forms.frmBIPUnits.Dispose()
		
		' Rebuilds title, labels, snapshot and grids from the global arrays, so the unit label
		' follows the choice just made. The values typed so far are then put back in the grids.
		Call FormActivate_Routine()
		Call SetDataInGrid(fpsBIPSData, EditedBIPS)
		If MFWin.Multiplicity = 3 Then Call SetDataInGrid(fpsNRTLData, EditedNRTL)
	End Sub
	
	Private Sub frmBIPSets_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
      
        Call FormActivate_Routine()
		
	End Sub
	
	''' <summary>
	''' Centres OK with Units and Cancel 144 pixels to either side, stretches the grids to the form
	''' width, and splits the height below the first label between the two grids when both are
	''' shown. Example: 400 pixels of space and 20-pixel labels give each grid 180 pixels.
	''' </summary>
	Private Sub frmBIPSets_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		Dim ADD As Integer 'space
        Dim TwiceButtonHeight As Integer
        Dim ButtonWidth As Integer

        If Not mb_FrmLoaded Then Exit Sub

		'  Resize display to change
        ADD = 4
        ButtonWidth = 144
		TwiceButtonHeight = 4
		cmdOK.Left = (Me.Width - cmdOK.Width) * 0.5
        cmdCancel.Left = cmdOK.Left + ButtonWidth
        CmdUnits.Left = cmdOK.Left - ButtonWidth


        fpsBIPSData.Width = Me.Width - (2 * (fpsBIPSData.Left + 2) + (MFWin.GetSystemMetrics(5) * 4))
        fpsNRTLData.Width = fpsBIPSData.Width

		cmdOK.Top = Me.Height - (MFWin.GetSystemMetrics(5) * TwiceButtonHeight) - (cmdOK.Height * 3)
		cmdCancel.Top = cmdOK.Top
		CmdUnits.Top = cmdOK.Top

        Dim NumTry As Integer


        NumTry = cmdOK.Top - lblBIPSData.Bottom - 10
        If MFWin.NRTL Then
            fpsBIPSData.Height = (NumTry / 2) - lblBIPSData.Height
			fpsNRTLData.Height = (NumTry / 2) - lblNRTLData.Height
			lblNRTLData.Top = fpsBIPSData.Top + fpsBIPSData.Height + 4
			fpsNRTLData.Top = lblNRTLData.Top + lblNRTLData.Height
		Else            
            fpsBIPSData.Height = NumTry
        End If

        ' Called after every width change so the last column is stretched to the grid's new width.
        Call MFWin.ExtendRightColumn(fpsBIPSData)
        Call MFWin.ExtendRightColumn(fpsNRTLData)

	End Sub
	
	Private Sub fpsBIPSData_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles fpsBIPSData.ColumnWidthChanged
        Call MFWin.ExtendRightColumn(fpsBIPSData)
		
	End Sub
	
	Private Sub fpsNRTLData_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles fpsNRTLData.ColumnWidthChanged
        Call MFWin.ExtendRightColumn(fpsNRTLData)
    End Sub

    Private Sub fpsBIPSData_Change(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsBIPSData.Change
        Call fpsBIPSData_ChangeEventCode(e.Row, e.Column)
		       
    End Sub

    Private Sub fpsBIPSData_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fpsBIPSData.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            fpsBIPSData.Focus()
            Call MFWin.ShowPopupMenu(sender, e)        
        End If
    End Sub

    ''' <summary>
    ''' Keeps the two grids scrolled to the same column when both are shown, so a partner column
    ''' lines up above its counterpart.
    ''' </summary>
    Private Sub fpsBIPSData_LeftChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles fpsBIPSData.LeftChange

        If MFWin.Multiplicity = 3 Then fpsNRTLData.SetViewportLeftColumn(e.ColumnViewportIndex, e.NewLeft)

        If e.OldLeft <> e.NewLeft Then
           Call MFWin.ExtendRightColumn(fpsBIPSData)
        End If

	End Sub
	
	Private Sub fpsNRTLData_Change(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsNRTLData.Change
        Call fpsNRTLData_ChangeEventCode(e.Row, e.Column)
        
	End Sub

    Private Sub fpsNRTLData_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fpsNRTLData.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            fpsNRTLData.Focus()
            Call MFWin.ShowPopupMenu(sender, e)            
        End If
    End Sub
	
	Private Sub fpsNRTLData_LeftChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles fpsNRTLData.LeftChange
        If MFWin.Multiplicity = 3 Then fpsBIPSData.SetViewportLeftColumn(e.ColumnViewportIndex, e.NewLeft)

		If e.OldLeft <> e.NewLeft Then
            Call MFWin.ExtendRightColumn(fpsNRTLData)
		End If

	End Sub
    ''' <summary>
    ''' Arrays are re-created here, which throws away any earlier snapshot; the Units button relies
    ''' on this to pick up the new unit label. Order matters: labels are written first, then the
    ''' snapshot is taken, then the grids are filled from the global arrays.
    ''' </summary>
    Private Sub FormActivate_Routine()
        ReDim TempBIPSData(MFWin.ncomp * 3, MFWin.ncomp)
        ReDim TempNRTLData(MFWin.ncomp * 3, MFWin.ncomp)

        MFWin.UpdateInputDisplay()
        Call UpdateComponents()

        mload = True

        If MFWin.BipFunc = 1 Then
            Me.Text = "EoS/Dimensionless BIPSet - " & MFWin.BipId
            If MFWin.BipId = "CSMABIP" Then Me.Text = "CSMA/Dimensionless BIPSet for Tc - " & MFWin.BipId
        ElseIf MFWin.BipFunc = 2 Then
            Me.Text = "Activity Coefficient BIPSet - " & MFWin.BipId
        ElseIf MFWin.BipFunc = 3 Then
            Me.Text = "Cross-Association BIPSet - " & MFWin.BipId
        ElseIf MFWin.BipFunc = 5 Then 'eosv
            Me.Text = "Second EoS/Dimensionless BIPSet for Vc - " & MFWin.BipId
        ElseIf MFWin.BipFunc = 6 Then 'gergt
            Me.Text = "GERG/Dimensionless BIPSet for Tc - " & MFWin.BipId
        ElseIf MFWin.BipFunc = 7 Then 'gergv
            Me.Text = "GERG/Dimensionless BIPSet for Vc - " & MFWin.BipId
        ElseIf MFWin.BipFunc = 8 Then 'gergf
            Me.Text = "GERG/Dimensionless BIPSet for Fij - " & MFWin.BipId
        Else
            Me.Text = "BIPSet - " & MFWin.BipId
        End If

        If MFWin.Multiplicity = 1 Then
            If MFWin.BipFunc = 2 Then
                If MFWin.BipUnit = 1 Then
                    lblBIPSData.Text = "Symmetric, cal/mol"
                ElseIf MFWin.BipUnit = 2 Then
                    lblBIPSData.Text = "Symmetric, K"
                ElseIf MFWin.BipUnit = 3 Then
                    lblBIPSData.Text = "Symmetric, dimensionless"
                ElseIf MFWin.BipUnit = 4 Then
                    lblBIPSData.Text = "Symmetric, ""Aspen"" format"
                Else
                    lblBIPSData.Text = "Symmetric, J/mol"
                End If
            Else
                lblBIPSData.Text = "Symmetric"
            End If
        Else
            If MFWin.BipFunc = 2 Then
                If MFWin.BipUnit = 1 Then
                    lblBIPSData.Text = "Asymmetric, cal/mol"
                ElseIf MFWin.BipUnit = 2 Then
                    lblBIPSData.Text = "Asymmetric, K"
                ElseIf MFWin.BipUnit = 3 Then
                    lblBIPSData.Text = "Asymmetric, dimensionless"
                ElseIf MFWin.BipUnit = 4 Then
                    lblBIPSData.Text = "Asymmetric, ""Aspen"" format"
                Else
                    lblBIPSData.Text = "Asymmetric, J/mol"
                End If
            Else
                lblBIPSData.Text = "Asymmetric"
            End If
        End If

        ' The snapshot drops the two label columns, so Temp column j holds global column j + 2;
        ' UpdateBIPs uses this offset when comparing.
        For i As Integer = 1 To MFWin.ncomp * 3
            For j As Integer = 1 To MFWin.ncomp
                Me.TempBIPSData(i, j) = MFWin.gBIPSData(i, j + 2)
                Me.TempNRTLData(i, j) = MFWin.gNRTLData(i, j + 2)
            Next
        Next

        Call SetDataInGrid(fpsBIPSData, MFWin.gBIPSData)

        ' The second grid is filled only for Multiplicity 3, matching when FormLoad_Routine sizes
        ' it.
        If MFWin.Multiplicity = 3 Then   'only need if nrtl
            Call SetDataInGrid(fpsNRTLData, MFWin.gNRTLData)
        End If

    End Sub

    ''' <summary>
    ''' Positions the form, sizes both grids to ncomp + 2 columns and ncomp*3 rows, and labels each
    ''' partner column with its component name. When the second grid is not used, it hides that grid
    ''' and fits the form height to the rows of the first.
    ''' </summary>
    Private Sub FormLoad_Routine()
        Dim ColumnLeft As Single
        Dim NewLeft As Single

        Dim FormWidth, FormHeight As Single

        Dim t As FarPoint.Win.Spread.CellType.TextCellType
        t = New FarPoint.Win.Spread.CellType.TextCellType
        t.WordWrap = False

        mb_FrmLoaded = True

        FormHeight = Me.Height
        FormWidth = Me.Width
        Call MFWin.PosForm(FormHeight, FormWidth, NewLeft, ColumnLeft)
        Me.Width = FormWidth
        Me.Height = FormHeight

        Me.Top = NewLeft
        Me.Left = ColumnLeft
        mload = True
        
        fpsBIPSData.Height = MFWin.GetSpreadHeight(fpsBIPSData, 1 + 7)
        fpsNRTLData.Height = fpsBIPSData.Height

        HeightDif = Me.Height - (fpsBIPSData.Height + fpsNRTLData.Height + lblBIPSData.Height + lblNRTLData.Height)
        BotArea = Me.Height - (lblNRTLData.Top + lblNRTLData.Height + fpsNRTLData.Height)

        fpsBIPSData.ActiveSheet.ColumnCount = MFWin.ncomp + 2
        fpsBIPSData.ActiveSheet.RowCount = MFWin.ncomp * 3
        For i As Integer = 1 To MFWin.ncomp
            fpsBIPSData.ActiveSheet.Columns(i + 1).Label = MFWin.CompName(i)
            fpsBIPSData.ActiveSheet.ColumnHeader.Columns(i + 1).CellType = t
            fpsBIPSData.ActiveSheet.SetColumnWidth(i + 1, 93)
            ' Passes column i+1 and rows (i-1)*3 to (i-1)*3+2, which are component i's three rows
            ' in its own column: the diagonal block. Example: for i = 2, column 3 and rows 3 to 5.
            MFWin.LockSheetCells(fpsBIPSData, i + 1, i + 1, (i - 1) * 3, (i - 1) * 3 + 2, True)
        Next
        fpsBIPSData.ActiveSheet.SetActiveCell(0, 2)

        If MFWin.Multiplicity = 3 Then
            fpsNRTLData.ActiveSheet.ColumnCount = MFWin.ncomp + 2
            fpsNRTLData.ActiveSheet.RowCount = MFWin.ncomp * 3
            For i As Integer = 1 To MFWin.ncomp
                fpsNRTLData.ActiveSheet.Columns(i + 1).Label = MFWin.CompName(i)
                fpsNRTLData.ActiveSheet.ColumnHeader.Columns(i + 1).CellType = t
                fpsNRTLData.ActiveSheet.SetColumnWidth(i + 1, 93)
                MFWin.LockSheetCells(fpsNRTLData, i + 1, i + 1, (i - 1) * 3, (i - 1) * 3 + 2, True)
            Next
            fpsNRTLData.ActiveSheet.SetActiveCell(0, 3)
        Else
            fpsNRTLData.Visible = False
            lblNRTLData.Visible = False
            ' The height allows at most 15 rows after the first; 16 or more rows, which means
            ' ncomp >= 6, are capped. Example: ncomp = 3 gives 122 plus the first row plus 8 more
            ' rows.
            If MFWin.ncomp * 3 >= 16 Then
                Me.Height = 122 + fpsBIPSData.ActiveSheet.GetRowHeight(0) + (15 * fpsBIPSData.ActiveSheet.GetRowHeight(1))
            Else
                Me.Height = 122 + fpsBIPSData.ActiveSheet.GetRowHeight(0) + (((MFWin.ncomp * 3) - 1) * fpsBIPSData.ActiveSheet.GetRowHeight(1))
            End If
        End If
        ' Called directly because mb_FrmLoaded is now True, so the layout is applied once with the
        ' sizes just set.
        frmBIPSets_Resize(Me, New System.EventArgs())

        Call MFWin.MapEnterKey(fpsBIPSData, FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        Call MFWin.MapEnterKey(fpsNRTLData, FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)

    End Sub
	
	''' <summary>
	''' Copies a 1-based array into the 0-based grid, so array (j, k) lands in grid row j-1, column
	''' k-1. Index 0 of the array is skipped, and the array's own bounds decide how much is written.
	''' </summary>
	Private Sub SetDataInGrid(ByVal fpsData As FarPoint.Win.Spread.FpSpread, ByVal DataArray(,) As String)
		
		Dim j, k As Integer
		'set values
		For j = 1 To DataArray.GetUpperBound(0)
			For k = 1 To DataArray.GetUpperBound(1)
				fpsData.ActiveSheet.SetText(j - 1, k - 1, DataArray(j, k))
			Next k
		Next j
		
	End Sub
	
	
	''' <summary>
	''' ReDim replaces the caller's array, since it is passed ByRef, and discards its old contents.
	''' Index 0 in both dimensions is left as Nothing, matching the 1-based layout that
	''' SetDataInGrid and UpdateBIPs expect.
	''' </summary>
	Private Sub GetDataFromGrid(ByVal PfpsData As FarPoint.Win.Spread.FpSpread, ByRef GridData(,) As String)
		
		Dim i, j As Integer
		ReDim GridData(PfpsData.ActiveSheet.RowCount, PfpsData.ActiveSheet.ColumnCount)

		For i = 0 To PfpsData.ActiveSheet.ColumnCount - 1
			For j = 0 To PfpsData.ActiveSheet.RowCount - 1
				GridData(j + 1, i + 1) = PfpsData.ActiveSheet.GetText(j, i)
			Next j
		Next i		
		
	End Sub

    ''' <summary>
    ''' Mirrors vertical scrolling between the grids, but only when both are in use.
    ''' </summary>
    Private Sub fpsBIPSData_TopChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.TopChangeEventArgs) Handles fpsBIPSData.TopChange
        If MFWin.Multiplicity = 3 Then fpsNRTLData.SetViewportTopRow(e.RowViewportIndex, e.NewTop)        
    End Sub

    Private Sub fpsNRTLData_TopChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.TopChangeEventArgs) Handles fpsNRTLData.TopChange
        If MFWin.Multiplicity = 3 Then fpsBIPSData.SetViewportTopRow(e.RowViewportIndex, e.NewTop)        
    End Sub
    ' _____________________________________________________________________
    '/  Change event code                                                  /
    Private Sub fpsNRTLData_ChangeEventCode(ByVal pRow As Integer, ByVal pColumn As Integer)
        Dim i, ii, k As Integer
        Dim CompI As String
        Dim Text As Object
        If pColumn < 2 Then
            Exit Sub
        End If

        Text = fpsNRTLData.ActiveSheet.GetValue(pRow, pColumn)


        ' The global label, not the grid, decides the term. An unmatched label leaves i at 0,
        ' which treats the row as the constant row.
        If MFWin.gNRTLData(pRow + 1, 2) = "Constant" Then
            i = 0
        ElseIf MFWin.gNRTLData(pRow + 1, 2) = "Linear" Then
            i = 1
        ElseIf MFWin.gNRTLData(pRow + 1, 2) = "Quadratic" Then
            i = 2
        End If
        CompI = MFWin.gNRTLData(pRow + 1 - i, 1)

        ' Diagonal cells are not mirrored; otherwise the target is the partner component's row for
        ' the same term, in the column of this row's component (k + 1 in the 0-based grid).
        If CompI <> MFWin.CompName(pColumn - 1) Then
            ii = My.Forms.frmBIPData.GetRowNo(pColumn - 1, i)
            For k = 1 To MFWin.ncomp
                If CompI = MFWin.CompName(k) Then
                    fpsNRTLData.ActiveSheet.SetText(ii - 1, k + 1, Text)
                    Exit For
				End If
			Next k

		End If


	End Sub

    ''' <summary>
    ''' Copies an edited value to the transposed cell only when Multiplicity is 1, since asymmetric
    ''' sets keep separate values in each direction. Example: editing grid row 4, the linear row of
    ''' component 2, in the column of component 3 writes the same value into component 3's linear
    ''' row in component 2's column.
    ''' </summary>
    Private Sub fpsBIPSData_ChangeEventCode(ByVal pRow As Integer, ByVal pColumn As Integer)
        Dim i, ii, k As Integer
        Dim CompI As String
        Dim Text As Object
        Dim revText As Double
        Dim revInvert As Boolean = False
        If pColumn < 2 Then
            Exit Sub
        End If
        If MFWin.Multiplicity = 1 Then
            Text = fpsBIPSData.ActiveSheet.GetValue(pRow, pColumn)

            If MFWin.gBIPSData(pRow + 1, 2) = "Constant" Then
                i = 0
            ElseIf MFWin.gBIPSData(pRow + 1, 2) = "Linear" Then
                i = 1
            ElseIf MFWin.gBIPSData(pRow + 1, 2) = "Quadratic" Then
                i = 2
            ElseIf MFWin.gBIPSData(pRow + 1, 2) = "Reciprocal" Then
                i = 2
                revInvert = True
            ElseIf MFWin.gBIPSData(pRow + 1, 2) = "Virial2" Then
                i = 3
            End If
            ' pRow + 1 - i steps back to the first row of the block, the only row UpdateComponents
            ' gave a name.
            CompI = MFWin.gBIPSData(pRow + 1 - i, 1)

            If CompI <> MFWin.CompName(pColumn - 1) Then
                ii = My.Forms.frmBIPData.GetRowNo(pColumn - 1, i)
                For k = 1 To MFWin.ncomp
                    If CompI = MFWin.CompName(k) Then
                        ' Reciprocal terms are stored inverted in the transposed cell. Example:
                        ' entering 4 writes "0.25", formatted with up to eight significant digits.
                        If revInvert Then
                            If Not Double.TryParse(CStr(Text), revText) Then revText = 0
                            ' Values within 1e-35 of zero clear the mirrored cell instead of
                            ' dividing. This includes an empty or non-numeric cell, read as 0.
                            If Math.Abs(revText) < 1.0E-35 Then
                                fpsBIPSData.ActiveSheet.SetText(ii - 1, k + 1, Nothing)
                            Else
                                revText = (1 / revText)
                                Text = revText.ToString("G8")
                                fpsBIPSData.ActiveSheet.SetText(ii - 1, k + 1, Text)
                            End If
                        Else
                            fpsBIPSData.ActiveSheet.SetText(ii - 1, k + 1, Text)
                        End If
                        Exit For
                    End If
                Next k
            End If
        End If

    End Sub
    ''' <summary>
    ''' After a paste, the mirroring is re-run over the pasted range.
    ''' </summary>
    Private Sub fpsNRTLData_ClipboardPasted(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles fpsNRTLData.ClipboardPasted
        Call fpsNRTLDataCutPaste()
    End Sub

    ''' <summary>
    ''' Routes cut, copy and paste shortcuts to the main window's popup menu items 3, 4 and 5, the
    ''' same actions as the right-click menu. Equality with ModifierKeys means Ctrl or Shift must be
    ''' the only modifier held.
    ''' </summary>
    Private Sub fpsBIPSData_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fpsBIPSData.KeyDown

        If Control.ModifierKeys = System.Windows.Forms.Keys.Control Then
            Select Case e.KeyCode
                Case Keys.X ' for control x
                    Call My.Forms.frmMFWin.mnuPopupItem_Click(My.Forms.frmMFWin.mnuPopupItem.Item(3), Nothing)
                Case Keys.C ' for control c
                    Call My.Forms.frmMFWin.mnuPopupItem_Click(My.Forms.frmMFWin.mnuPopupItem.Item(4), Nothing)
                Case Keys.V ' for control v
                    Call My.Forms.frmMFWin.mnuPopupItem_Click(My.Forms.frmMFWin.mnuPopupItem.Item(5), Nothing)
                Case Keys.Insert
                    Call My.Forms.frmMFWin.mnuPopupItem_Click(My.Forms.frmMFWin.mnuPopupItem.Item(4), Nothing)
            End Select
        End If
        If Control.ModifierKeys = System.Windows.Forms.Keys.Shift Then
            Select Case e.KeyCode
                Case Keys.Delete 'shift delete
                    Call My.Forms.frmMFWin.mnuPopupItem_Click(My.Forms.frmMFWin.mnuPopupItem.Item(3), Nothing)
                Case Keys.Insert
                    Call My.Forms.frmMFWin.mnuPopupItem_Click(My.Forms.frmMFWin.mnuPopupItem.Item(5), Nothing)
            End Select

        End If
    End Sub

    Private Sub fpsNRTLData_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fpsNRTLData.KeyDown
        If Control.ModifierKeys = System.Windows.Forms.Keys.Control Then
            Select Case e.KeyCode
                Case Keys.X ' for control x
                    Call My.Forms.frmMFWin.mnuPopupItem_Click(My.Forms.frmMFWin.mnuPopupItem.Item(3), Nothing)
                Case Keys.C ' for control c
                    Call My.Forms.frmMFWin.mnuPopupItem_Click(My.Forms.frmMFWin.mnuPopupItem.Item(4), Nothing)
                Case Keys.V ' for control v
                    Call My.Forms.frmMFWin.mnuPopupItem_Click(My.Forms.frmMFWin.mnuPopupItem.Item(5), Nothing)
                Case Keys.Insert
                    Call My.Forms.frmMFWin.mnuPopupItem_Click(My.Forms.frmMFWin.mnuPopupItem.Item(4), Nothing)
            End Select
        End If
        If Control.ModifierKeys = System.Windows.Forms.Keys.Shift Then
            Select Case e.KeyCode
                Case Keys.Delete 'shift delete
                    Call My.Forms.frmMFWin.mnuPopupItem_Click(My.Forms.frmMFWin.mnuPopupItem.Item(3), Nothing)
                Case Keys.Insert
                    Call My.Forms.frmMFWin.mnuPopupItem_Click(My.Forms.frmMFWin.mnuPopupItem.Item(5), Nothing)
            End Select
        End If
    End Sub


    Private Sub fpsBIPSData_ClipboardPasted(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles fpsBIPSData.ClipboardPasted
        Call fpsBIPSDataCutPaste()
    End Sub

    ''' <summary>
    ''' Runs the change handler on every cell of the first selection range, so a cut or paste over
    ''' many cells is mirrored as if each were edited. With no selection it returns at once.
    ''' </summary>
    Public Sub fpsBIPSDataCutPaste()
        Dim i, j As Integer


        Dim cr As FarPoint.Win.Spread.Model.CellRange

        cr = fpsBIPSData.ActiveSheet.GetSelection(0)

        If cr Is Nothing = True Then Exit Sub

        For i = cr.Column To cr.Column + cr.ColumnCount - 1
            For j = cr.Row To cr.Row + cr.RowCount - 1
                fpsBIPSData_ChangeEventCode(j, i)
            Next j
        Next i

    End Sub
    ''' <summary>
    ''' Same as fpsBIPSDataCutPaste, but for the second grid and its own change handler.
    ''' </summary>
    Public Sub fpsNRTLDataCutPaste()
        Dim i, j As Integer

        Dim cr As FarPoint.Win.Spread.Model.CellRange

        cr = fpsNRTLData.ActiveSheet.GetSelection(0)

        If cr Is Nothing = True Then Exit Sub

        For i = cr.Column To cr.Column + cr.ColumnCount - 1
            For j = cr.Row To cr.Row + cr.RowCount - 1
                fpsNRTLData_ChangeEventCode(j, i)
            Next j
        Next i
    End Sub


End Class
