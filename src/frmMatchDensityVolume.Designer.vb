<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMatchDensityVolume
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents cmdClear As System.Windows.Forms.Button
	Public WithEvents cboPhases As System.Windows.Forms.ComboBox
	Public WithEvents txtVMax As System.Windows.Forms.TextBox
	Public WithEvents txtVMin As System.Windows.Forms.TextBox
	Public WithEvents txtPMin As System.Windows.Forms.TextBox
	Public WithEvents txtPMax As System.Windows.Forms.TextBox
	Public WithEvents txtTMin As System.Windows.Forms.TextBox
	Public WithEvents txtTMax As System.Windows.Forms.TextBox
	Public WithEvents lblVol As System.Windows.Forms.Label
	Public WithEvents lblXPMax As System.Windows.Forms.Label
	Public WithEvents lblXPMin As System.Windows.Forms.Label
	Public WithEvents lblTemp As System.Windows.Forms.Label
	Public WithEvents lblPress As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdUnits As System.Windows.Forms.Button
	Public WithEvents cmdMatch As System.Windows.Forms.Button
	Public WithEvents lblPhase As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim MaxDropCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
		Dim MaxDropCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
		Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
		Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
		Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
		Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
		Me.cmdClear = New System.Windows.Forms.Button
		Me.cboPhases = New System.Windows.Forms.ComboBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.txtVMax = New System.Windows.Forms.TextBox
		Me.txtVMin = New System.Windows.Forms.TextBox
		Me.txtPMin = New System.Windows.Forms.TextBox
		Me.txtPMax = New System.Windows.Forms.TextBox
		Me.txtTMin = New System.Windows.Forms.TextBox
		Me.txtTMax = New System.Windows.Forms.TextBox
		Me.lblVol = New System.Windows.Forms.Label
		Me.lblXPMax = New System.Windows.Forms.Label
		Me.lblXPMin = New System.Windows.Forms.Label
		Me.lblTemp = New System.Windows.Forms.Label
		Me.lblPress = New System.Windows.Forms.Label
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdUnits = New System.Windows.Forms.Button
		Me.cmdMatch = New System.Windows.Forms.Button
		Me.lblPhase = New System.Windows.Forms.Label
		Me.fpsData = New FarPoint.Win.Spread.FpSpread
		Me.fpsData_Sheet1 = New FarPoint.Win.Spread.SheetView
		Me.Frame1.SuspendLayout()
		CType(Me.fpsData, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fpsData_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClear.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClear.Location = New System.Drawing.Point(24, 349)
		Me.cmdClear.Name = "cmdClear"
		Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClear.Size = New System.Drawing.Size(69, 22)
		Me.cmdClear.TabIndex = 2
		Me.cmdClear.Text = "&Clear"
		Me.cmdClear.UseVisualStyleBackColor = False
		Me.cboPhases.BackColor = System.Drawing.SystemColors.Window
		Me.cboPhases.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPhases.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPhases.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPhases.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPhases.Location = New System.Drawing.Point(106, 9)
		Me.cboPhases.Name = "cboPhases"
		Me.cboPhases.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPhases.Size = New System.Drawing.Size(285, 24)
		Me.cboPhases.TabIndex = 0
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.txtVMax)
		Me.Frame1.Controls.Add(Me.txtVMin)
		Me.Frame1.Controls.Add(Me.txtPMin)
		Me.Frame1.Controls.Add(Me.txtPMax)
		Me.Frame1.Controls.Add(Me.txtTMin)
		Me.Frame1.Controls.Add(Me.txtTMax)
		Me.Frame1.Controls.Add(Me.lblVol)
		Me.Frame1.Controls.Add(Me.lblXPMax)
		Me.Frame1.Controls.Add(Me.lblXPMin)
		Me.Frame1.Controls.Add(Me.lblTemp)
		Me.Frame1.Controls.Add(Me.lblPress)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 240)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(412, 92)
		Me.Frame1.TabIndex = 1
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Density/Volume plotting"
		Me.txtVMax.AcceptsReturn = True
		Me.txtVMax.BackColor = System.Drawing.SystemColors.Window
		Me.txtVMax.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtVMax.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVMax.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtVMax.Location = New System.Drawing.Point(288, 64)
		Me.txtVMax.MaxLength = 0
		Me.txtVMax.Name = "txtVMax"
		Me.txtVMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtVMax.Size = New System.Drawing.Size(67, 23)
		Me.txtVMax.TabIndex = 5
		Me.txtVMin.AcceptsReturn = True
		Me.txtVMin.BackColor = System.Drawing.SystemColors.Window
		Me.txtVMin.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtVMin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVMin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtVMin.Location = New System.Drawing.Point(288, 40)
		Me.txtVMin.MaxLength = 0
		Me.txtVMin.Name = "txtVMin"
		Me.txtVMin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtVMin.Size = New System.Drawing.Size(67, 23)
		Me.txtVMin.TabIndex = 4
		Me.txtPMin.AcceptsReturn = True
		Me.txtPMin.BackColor = System.Drawing.SystemColors.Window
		Me.txtPMin.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPMin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPMin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPMin.Location = New System.Drawing.Point(177, 40)
		Me.txtPMin.MaxLength = 0
		Me.txtPMin.Name = "txtPMin"
		Me.txtPMin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPMin.Size = New System.Drawing.Size(67, 23)
		Me.txtPMin.TabIndex = 2
		Me.txtPMax.AcceptsReturn = True
		Me.txtPMax.BackColor = System.Drawing.SystemColors.Window
		Me.txtPMax.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPMax.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPMax.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPMax.Location = New System.Drawing.Point(177, 64)
		Me.txtPMax.MaxLength = 0
		Me.txtPMax.Name = "txtPMax"
		Me.txtPMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPMax.Size = New System.Drawing.Size(67, 23)
		Me.txtPMax.TabIndex = 3
		Me.txtTMin.AcceptsReturn = True
		Me.txtTMin.BackColor = System.Drawing.SystemColors.Window
		Me.txtTMin.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTMin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTMin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTMin.Location = New System.Drawing.Point(74, 40)
		Me.txtTMin.MaxLength = 0
		Me.txtTMin.Name = "txtTMin"
		Me.txtTMin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTMin.Size = New System.Drawing.Size(67, 23)
		Me.txtTMin.TabIndex = 0
		Me.txtTMax.AcceptsReturn = True
		Me.txtTMax.BackColor = System.Drawing.SystemColors.Window
		Me.txtTMax.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTMax.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTMax.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTMax.Location = New System.Drawing.Point(74, 64)
		Me.txtTMax.MaxLength = 0
		Me.txtTMax.Name = "txtTMax"
		Me.txtTMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTMax.Size = New System.Drawing.Size(67, 23)
		Me.txtTMax.TabIndex = 1
		Me.lblVol.BackColor = System.Drawing.SystemColors.Control
		Me.lblVol.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVol.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVol.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblVol.Location = New System.Drawing.Point(260, 20)
		Me.lblVol.Name = "lblVol"
		Me.lblVol.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVol.Size = New System.Drawing.Size(137, 19)
		Me.lblVol.TabIndex = 18
		Me.lblVol.Text = "Volume /"
		Me.lblVol.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblXPMax.BackColor = System.Drawing.SystemColors.Control
		Me.lblXPMax.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblXPMax.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblXPMax.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblXPMax.Location = New System.Drawing.Point(7, 64)
		Me.lblXPMax.Name = "lblXPMax"
		Me.lblXPMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblXPMax.Size = New System.Drawing.Size(77, 19)
		Me.lblXPMax.TabIndex = 11
		Me.lblXPMax.Text = "Maximum"
		Me.lblXPMin.BackColor = System.Drawing.SystemColors.Control
		Me.lblXPMin.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblXPMin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblXPMin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblXPMin.Location = New System.Drawing.Point(7, 43)
		Me.lblXPMin.Name = "lblXPMin"
		Me.lblXPMin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblXPMin.Size = New System.Drawing.Size(77, 19)
		Me.lblXPMin.TabIndex = 10
		Me.lblXPMin.Text = "Minimum"
		Me.lblTemp.BackColor = System.Drawing.SystemColors.Control
		Me.lblTemp.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTemp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTemp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTemp.Location = New System.Drawing.Point(74, 22)
		Me.lblTemp.Name = "lblTemp"
		Me.lblTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTemp.Size = New System.Drawing.Size(67, 19)
		Me.lblTemp.TabIndex = 9
		Me.lblTemp.Text = "T /"
		Me.lblTemp.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblPress.BackColor = System.Drawing.SystemColors.Control
		Me.lblPress.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPress.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPress.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPress.Location = New System.Drawing.Point(177, 22)
		Me.lblPress.Name = "lblPress"
		Me.lblPress.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPress.Size = New System.Drawing.Size(67, 19)
		Me.lblPress.TabIndex = 8
		Me.lblPress.Text = "P /"
		Me.lblPress.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(328, 349)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(69, 22)
		Me.cmdClose.TabIndex = 5
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		Me.cmdUnits.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUnits.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUnits.Location = New System.Drawing.Point(227, 349)
		Me.cmdUnits.Name = "cmdUnits"
		Me.cmdUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUnits.Size = New System.Drawing.Size(69, 22)
		Me.cmdUnits.TabIndex = 4
		Me.cmdUnits.Text = "&Units"
		Me.cmdUnits.UseVisualStyleBackColor = False
		Me.cmdMatch.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMatch.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdMatch.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdMatch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMatch.Location = New System.Drawing.Point(125, 349)
		Me.cmdMatch.Name = "cmdMatch"
		Me.cmdMatch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMatch.Size = New System.Drawing.Size(69, 22)
		Me.cmdMatch.TabIndex = 3
		Me.cmdMatch.Text = "&Match"
		Me.cmdMatch.UseVisualStyleBackColor = False
		Me.lblPhase.BackColor = System.Drawing.SystemColors.Control
		Me.lblPhase.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPhase.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPhase.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPhase.Location = New System.Drawing.Point(11, 13)
		Me.lblPhase.Name = "lblPhase"
		Me.lblPhase.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPhase.Size = New System.Drawing.Size(81, 17)
		Me.lblPhase.TabIndex = 14
		Me.lblPhase.Text = "Phase"
		Me.lblPhase.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.fpsData.AccessibleDescription = "fpsData, Sheet1, Row 0, Column 0, "
		Me.fpsData.AllowUndo = False
		Me.fpsData.BackColor = System.Drawing.Color.White
		Me.fpsData.ClipboardOptions = CType(0, FarPoint.Win.Spread.ClipboardOptions)
		Me.fpsData.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
		Me.fpsData.EditModeReplace = True
		Me.fpsData.FocusRenderer = DefaultFocusIndicatorRenderer1
		Me.fpsData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		CType(Me.fpsData.HorizontalScrollBar, FarPoint.Win.Spread.FpScrollBar).Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
		Me.fpsData.HorizontalScrollBar.Name = ""
		CType(Me.fpsData.HorizontalScrollBar, FarPoint.Win.Spread.FpScrollBar).Renderer = DefaultScrollBarRenderer1
		Me.fpsData.HorizontalScrollBar.TabIndex = 6
		Me.fpsData.HorizontalScrollBarPolicy = CType(2, FarPoint.Win.Spread.ScrollBarPolicy)
		Me.fpsData.Location = New System.Drawing.Point(33, 36)
		Me.fpsData.Name = "fpsData"
		Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color400634421055244048462", "DataAreaDefault")
		Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text572634421055245142212", "DataAreaDefault")
		Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Style1")
		Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static732634421055245142212")
		Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Static1124634421055245298462")
		Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ComboEx1194634421055246548462")
		Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text1235634421055246548462")
		Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
		Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
		Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
		Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
		NamedStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
		NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
		NamedStyle1.Parent = "DataAreaDefault"
		TextCellType1.MaxLength = 32000
		NamedStyle3.CellType = TextCellType1
		NamedStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
		NamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
		NamedStyle3.Parent = "DataAreaDefault"
		NamedStyle3.Renderer = TextCellType1
		NamedStyle4.Locked = True
		NamedStyle4.NoteIndicatorColor = System.Drawing.Color.Red
		TextCellType2.Static = True
		NamedStyle5.CellType = TextCellType2
		NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
		NamedStyle5.Locked = True
		NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
		NamedStyle5.Renderer = TextCellType2
		NamedStyle5.VerticalAlignment = CType(1, FarPoint.Win.Spread.CellVerticalAlignment)
		TextCellType3.Static = True
		NamedStyle6.CellType = TextCellType3
		NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
		NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
		NamedStyle6.Renderer = TextCellType3
		NamedStyle6.VerticalAlignment = CType(1, FarPoint.Win.Spread.CellVerticalAlignment)
		MaxDropCellType1.AutoSearch = CType(0, FarPoint.Win.AutoSearch)
		MaxDropCellType1.ButtonAlign = CType(0, FarPoint.Win.ButtonAlign)
		MaxDropCellType1.Items = New String() {"entry1", "entry2"}
		MaxDropCellType1.MaxDrop = 6
		MaxDropCellType1.MaxLength = 150
		NamedStyle2.CellType = MaxDropCellType1
		NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
		NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
		NamedStyle2.Renderer = MaxDropCellType1
		NamedStyle2.VerticalAlignment = CType(1, FarPoint.Win.Spread.CellVerticalAlignment)
		TextCellType4.MaxLength = 32000
		NamedStyle7.CellType = TextCellType4
		NamedStyle7.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
		NamedStyle7.NoteIndicatorColor = System.Drawing.Color.Red
		NamedStyle7.Renderer = TextCellType4
		NamedStyle7.VerticalAlignment = CType(1, FarPoint.Win.Spread.CellVerticalAlignment)
		Me.fpsData.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle3, NamedStyle4, NamedStyle5, NamedStyle6, NamedStyle2, NamedStyle7})
		Me.fpsData.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
		Me.fpsData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsData_Sheet1})
		Me.fpsData.Size = New System.Drawing.Size(357, 171)
		Me.fpsData.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
		Me.fpsData.TabIndex = 6
		Me.fpsData.TabStripRatio = 0.6!
		TipAppearance1.BackColor = System.Drawing.SystemColors.Info
		TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
		TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
		Me.fpsData.TextTipAppearance = TipAppearance1
		CType(Me.fpsData.VerticalScrollBar, FarPoint.Win.Spread.FpScrollBar).Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
		Me.fpsData.VerticalScrollBar.Name = ""
		CType(Me.fpsData.VerticalScrollBar, FarPoint.Win.Spread.FpScrollBar).Renderer = DefaultScrollBarRenderer2
		Me.fpsData.VerticalScrollBar.TabIndex = 7
		Me.fpsData.VerticalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
		Me.fpsData.VisualStyles = CType(2, FarPoint.Win.VisualStyles)
		Me.fpsData.SetViewportTopRow(0, 0, 1)
		Me.fpsData.SetActiveViewport(0, -1, 0)
		Me.fpsData_Sheet1.Reset()
		Me.fpsData_Sheet1.SheetName = "Sheet1"
		'Formulas and custom names must be loaded with R1C1 reference style
		Me.fpsData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
		Me.fpsData_Sheet1.ColumnCount = 4
		Me.fpsData_Sheet1.ColumnHeader.RowCount = 2
		Me.fpsData_Sheet1.RowCount = 4
		Me.fpsData_Sheet1.Cells.Get(0, 1).StyleName = "Static1124634421055245298462"
		Me.fpsData_Sheet1.Cells.Get(0, 2).StyleName = "Static1124634421055245298462"
		MaxDropCellType2.AutoSearch = CType(0, FarPoint.Win.AutoSearch)
		MaxDropCellType2.ButtonAlign = CType(0, FarPoint.Win.ButtonAlign)
		MaxDropCellType2.Items = New String() {"entry1", "entry2"}
		MaxDropCellType2.MaxDrop = 6
		MaxDropCellType2.MaxLength = 150
		Me.fpsData_Sheet1.Cells.Get(0, 3).CellType = MaxDropCellType2
		Me.fpsData_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
		Me.fpsData_Sheet1.Cells.Get(0, 3).VerticalAlignment = CType(1, FarPoint.Win.Spread.CellVerticalAlignment)
		Me.fpsData_Sheet1.Cells.Get(1, 1).StyleName = "Text1235634421055246548462"
		Me.fpsData_Sheet1.Cells.Get(1, 2).StyleName = "Text1235634421055246548462"
		Me.fpsData_Sheet1.Cells.Get(1, 3).StyleName = "Text1235634421055246548462"
		Me.fpsData_Sheet1.Cells.Get(2, 1).StyleName = "Text1235634421055246548462"
		Me.fpsData_Sheet1.Cells.Get(2, 2).StyleName = "Text1235634421055246548462"
		Me.fpsData_Sheet1.Cells.Get(2, 3).StyleName = "Text1235634421055246548462"
		Me.fpsData_Sheet1.Cells.Get(3, 1).StyleName = "Text1235634421055246548462"
		Me.fpsData_Sheet1.Cells.Get(3, 2).StyleName = "Text1235634421055246548462"
		Me.fpsData_Sheet1.Cells.Get(3, 3).StyleName = "Text1235634421055246548462"
		Me.fpsData_Sheet1.ColumnFooter.Columns.Default.Resizable = False
		Me.fpsData_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
		Me.fpsData_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
		Me.fpsData_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
		Me.fpsData_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
		Me.fpsData_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
		Me.fpsData_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
		Me.fpsData_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
		Me.fpsData_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 4
		Me.fpsData_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Experimental data"
		Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Temperature"
		Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Pressure"
		Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Density/Volume"
		Me.fpsData_Sheet1.ColumnHeader.Columns.Default.Resizable = False
		Me.fpsData_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
		Me.fpsData_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
		Me.fpsData_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
		Me.fpsData_Sheet1.ColumnHeader.Rows.Get(1).Height = 16.0!
		Me.fpsData_Sheet1.Columns.Default.Resizable = False
		Me.fpsData_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
		Me.fpsData_Sheet1.Columns.Default.Width = 64.0!
		Me.fpsData_Sheet1.Columns.Get(0).StyleName = "Static732634421055245142212"
		Me.fpsData_Sheet1.Columns.Get(0).Width = 34.0!
		Me.fpsData_Sheet1.Columns.Get(1).Label = "Temperature"
		Me.fpsData_Sheet1.Columns.Get(1).Width = 90.0!
		Me.fpsData_Sheet1.Columns.Get(2).Label = "Pressure"
		Me.fpsData_Sheet1.Columns.Get(2).Width = 88.0!
		Me.fpsData_Sheet1.Columns.Get(3).Label = "Density/Volume"
		Me.fpsData_Sheet1.Columns.Get(3).Width = 101.0!
		Me.fpsData_Sheet1.DefaultStyleName = "Text572634421055245142212"
		Me.fpsData_Sheet1.FrozenRowCount = 1
		Me.fpsData_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
		Me.fpsData_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
		Me.fpsData_Sheet1.RowHeader.Columns.Default.Resizable = False
		Me.fpsData_Sheet1.RowHeader.Columns.Get(0).Width = 19.0!
		Me.fpsData_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
		Me.fpsData_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
		Me.fpsData_Sheet1.RowHeader.Rows.Default.Resizable = False
		Me.fpsData_Sheet1.RowHeader.Visible = False
		Me.fpsData_Sheet1.Rows.Default.Height = 15.0!
		Me.fpsData_Sheet1.Rows.Default.Resizable = False
		Me.fpsData_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
		Me.fpsData_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
		Me.fpsData_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
		'Formulas and custom names must be saved with A1 reference style
		Me.fpsData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(433, 393)
		Me.Controls.Add(Me.fpsData)
		Me.Controls.Add(Me.cmdClear)
		Me.Controls.Add(Me.cboPhases)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdUnits)
		Me.Controls.Add(Me.cmdMatch)
		Me.Controls.Add(Me.lblPhase)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(141, 161)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmMatchDensityVolume"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Match Density/Volume Data"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me.fpsData, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fpsData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents fpsData As FarPoint.Win.Spread.FpSpread
	Friend WithEvents fpsData_Sheet1 As FarPoint.Win.Spread.SheetView
#End Region 
End Class
