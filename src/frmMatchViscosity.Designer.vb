<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMatchViscosity
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents txtVisMax As System.Windows.Forms.TextBox
	Public WithEvents txtVisMin As System.Windows.Forms.TextBox
	Public WithEvents txtPMin As System.Windows.Forms.TextBox
	Public WithEvents txtPMax As System.Windows.Forms.TextBox
	Public WithEvents txtTMin As System.Windows.Forms.TextBox
	Public WithEvents txtTMax As System.Windows.Forms.TextBox
	Public WithEvents lblVisc As System.Windows.Forms.Label
	Public WithEvents lblXPMax As System.Windows.Forms.Label
	Public WithEvents lblXPMin As System.Windows.Forms.Label
	Public WithEvents lblTemp As System.Windows.Forms.Label
	Public WithEvents lblPress As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cboPhases As System.Windows.Forms.ComboBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdUnits As System.Windows.Forms.Button
	Public WithEvents cmdMatch As System.Windows.Forms.Button
	Public WithEvents _optViscOilTotal_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optViscOilTotal_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents lblPhase As System.Windows.Forms.Label
	Public WithEvents optViscOilTotal As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color400634420872664141465", "DataAreaDefault")
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text558634420872665703955", "DataAreaDefault")
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        NamedStyle3 = New FarPoint.Win.Spread.NamedStyle("Style1")
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        DefaultScrollBarRenderer2 = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me.cmdClear = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.txtVisMax = New System.Windows.Forms.TextBox
        Me.txtVisMin = New System.Windows.Forms.TextBox
        Me.txtPMin = New System.Windows.Forms.TextBox
        Me.txtPMax = New System.Windows.Forms.TextBox
        Me.txtTMin = New System.Windows.Forms.TextBox
        Me.txtTMax = New System.Windows.Forms.TextBox
        Me.lblVisc = New System.Windows.Forms.Label
        Me.lblXPMax = New System.Windows.Forms.Label
        Me.lblXPMin = New System.Windows.Forms.Label
        Me.lblTemp = New System.Windows.Forms.Label
        Me.lblPress = New System.Windows.Forms.Label
        Me.cboPhases = New System.Windows.Forms.ComboBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdUnits = New System.Windows.Forms.Button
        Me.cmdMatch = New System.Windows.Forms.Button
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me._optViscOilTotal_1 = New System.Windows.Forms.RadioButton
        Me._optViscOilTotal_0 = New System.Windows.Forms.RadioButton
        Me.lblPhase = New System.Windows.Forms.Label
        Me.optViscOilTotal = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.fpsData = New FarPoint.Win.Spread.FpSpread
        Me.fpsData_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.optViscOilTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsData_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClear.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClear.Location = New System.Drawing.Point(28, 432)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClear.Size = New System.Drawing.Size(69, 22)
        Me.cmdClear.TabIndex = 3
        Me.cmdClear.Text = "&Clear"
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtVisMax)
        Me.Frame1.Controls.Add(Me.txtVisMin)
        Me.Frame1.Controls.Add(Me.txtPMin)
        Me.Frame1.Controls.Add(Me.txtPMax)
        Me.Frame1.Controls.Add(Me.txtTMin)
        Me.Frame1.Controls.Add(Me.txtTMax)
        Me.Frame1.Controls.Add(Me.lblVisc)
        Me.Frame1.Controls.Add(Me.lblXPMax)
        Me.Frame1.Controls.Add(Me.lblXPMin)
        Me.Frame1.Controls.Add(Me.lblTemp)
        Me.Frame1.Controls.Add(Me.lblPress)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 324)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(392, 96)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Viscosity plotting"
        '
        'txtVisMax
        '
        Me.txtVisMax.AcceptsReturn = True
        Me.txtVisMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtVisMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVisMax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVisMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVisMax.Location = New System.Drawing.Point(276, 64)
        Me.txtVisMax.MaxLength = 0
        Me.txtVisMax.Name = "txtVisMax"
        Me.txtVisMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVisMax.Size = New System.Drawing.Size(67, 23)
        Me.txtVisMax.TabIndex = 5
        '
        'txtVisMin
        '
        Me.txtVisMin.AcceptsReturn = True
        Me.txtVisMin.BackColor = System.Drawing.SystemColors.Window
        Me.txtVisMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVisMin.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVisMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVisMin.Location = New System.Drawing.Point(276, 40)
        Me.txtVisMin.MaxLength = 0
        Me.txtVisMin.Name = "txtVisMin"
        Me.txtVisMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVisMin.Size = New System.Drawing.Size(67, 23)
        Me.txtVisMin.TabIndex = 4
        '
        'txtPMin
        '
        Me.txtPMin.AcceptsReturn = True
        Me.txtPMin.BackColor = System.Drawing.SystemColors.Window
        Me.txtPMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPMin.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPMin.Location = New System.Drawing.Point(169, 40)
        Me.txtPMin.MaxLength = 0
        Me.txtPMin.Name = "txtPMin"
        Me.txtPMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPMin.Size = New System.Drawing.Size(67, 23)
        Me.txtPMin.TabIndex = 2
        '
        'txtPMax
        '
        Me.txtPMax.AcceptsReturn = True
        Me.txtPMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtPMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPMax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPMax.Location = New System.Drawing.Point(169, 64)
        Me.txtPMax.MaxLength = 0
        Me.txtPMax.Name = "txtPMax"
        Me.txtPMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPMax.Size = New System.Drawing.Size(67, 23)
        Me.txtPMax.TabIndex = 3
        '
        'txtTMin
        '
        Me.txtTMin.AcceptsReturn = True
        Me.txtTMin.BackColor = System.Drawing.SystemColors.Window
        Me.txtTMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTMin.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTMin.Location = New System.Drawing.Point(72, 40)
        Me.txtTMin.MaxLength = 0
        Me.txtTMin.Name = "txtTMin"
        Me.txtTMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTMin.Size = New System.Drawing.Size(67, 23)
        Me.txtTMin.TabIndex = 0
        '
        'txtTMax
        '
        Me.txtTMax.AcceptsReturn = True
        Me.txtTMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtTMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTMax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTMax.Location = New System.Drawing.Point(72, 64)
        Me.txtTMax.MaxLength = 0
        Me.txtTMax.Name = "txtTMax"
        Me.txtTMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTMax.Size = New System.Drawing.Size(67, 23)
        Me.txtTMax.TabIndex = 1
        '
        'lblVisc
        '
        Me.lblVisc.BackColor = System.Drawing.SystemColors.Control
        Me.lblVisc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVisc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVisc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVisc.Location = New System.Drawing.Point(260, 24)
        Me.lblVisc.Name = "lblVisc"
        Me.lblVisc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVisc.Size = New System.Drawing.Size(116, 19)
        Me.lblVisc.TabIndex = 17
        Me.lblVisc.Text = "Viscosity /"
        Me.lblVisc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblXPMax
        '
        Me.lblXPMax.BackColor = System.Drawing.SystemColors.Control
        Me.lblXPMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblXPMax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXPMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblXPMax.Location = New System.Drawing.Point(7, 64)
        Me.lblXPMax.Name = "lblXPMax"
        Me.lblXPMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblXPMax.Size = New System.Drawing.Size(77, 19)
        Me.lblXPMax.TabIndex = 12
        Me.lblXPMax.Text = "Maximum"
        '
        'lblXPMin
        '
        Me.lblXPMin.BackColor = System.Drawing.SystemColors.Control
        Me.lblXPMin.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblXPMin.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXPMin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblXPMin.Location = New System.Drawing.Point(7, 43)
        Me.lblXPMin.Name = "lblXPMin"
        Me.lblXPMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblXPMin.Size = New System.Drawing.Size(77, 19)
        Me.lblXPMin.TabIndex = 11
        Me.lblXPMin.Text = "Minimum"
        '
        'lblTemp
        '
        Me.lblTemp.BackColor = System.Drawing.SystemColors.Control
        Me.lblTemp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTemp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTemp.Location = New System.Drawing.Point(52, 24)
        Me.lblTemp.Name = "lblTemp"
        Me.lblTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTemp.Size = New System.Drawing.Size(103, 19)
        Me.lblTemp.TabIndex = 10
        Me.lblTemp.Text = "T /"
        Me.lblTemp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPress
        '
        Me.lblPress.BackColor = System.Drawing.SystemColors.Control
        Me.lblPress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPress.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPress.Location = New System.Drawing.Point(156, 24)
        Me.lblPress.Name = "lblPress"
        Me.lblPress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPress.Size = New System.Drawing.Size(103, 19)
        Me.lblPress.TabIndex = 9
        Me.lblPress.Text = "P /"
        Me.lblPress.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboPhases
        '
        Me.cboPhases.BackColor = System.Drawing.SystemColors.Window
        Me.cboPhases.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPhases.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPhases.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPhases.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPhases.Items.AddRange(New Object() {"cboPhases"})
        Me.cboPhases.Location = New System.Drawing.Point(114, 17)
        Me.cboPhases.Name = "cboPhases"
        Me.cboPhases.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPhases.Size = New System.Drawing.Size(251, 24)
        Me.cboPhases.TabIndex = 0
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(316, 432)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(69, 22)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdUnits
        '
        Me.cmdUnits.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUnits.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUnits.Location = New System.Drawing.Point(220, 432)
        Me.cmdUnits.Name = "cmdUnits"
        Me.cmdUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUnits.Size = New System.Drawing.Size(69, 22)
        Me.cmdUnits.TabIndex = 5
        Me.cmdUnits.Text = "&Units"
        Me.cmdUnits.UseVisualStyleBackColor = False
        '
        'cmdMatch
        '
        Me.cmdMatch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMatch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMatch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMatch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMatch.Location = New System.Drawing.Point(124, 432)
        Me.cmdMatch.Name = "cmdMatch"
        Me.cmdMatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMatch.Size = New System.Drawing.Size(69, 22)
        Me.cmdMatch.TabIndex = 4
        Me.cmdMatch.Text = "&Match"
        Me.cmdMatch.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me._optViscOilTotal_1)
        Me.Frame2.Controls.Add(Me._optViscOilTotal_0)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(36, 52)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(341, 53)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Data type"
        '
        '_optViscOilTotal_1
        '
        Me._optViscOilTotal_1.BackColor = System.Drawing.SystemColors.Control
        Me._optViscOilTotal_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optViscOilTotal_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optViscOilTotal_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optViscOilTotal.SetIndex(Me._optViscOilTotal_1, CType(1, Short))
        Me._optViscOilTotal_1.Location = New System.Drawing.Point(184, 20)
        Me._optViscOilTotal_1.Name = "_optViscOilTotal_1"
        Me._optViscOilTotal_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optViscOilTotal_1.Size = New System.Drawing.Size(145, 21)
        Me._optViscOilTotal_1.TabIndex = 1
        Me._optViscOilTotal_1.TabStop = True
        Me._optViscOilTotal_1.Text = "Total fluid viscosity"
        Me._optViscOilTotal_1.UseVisualStyleBackColor = False
        '
        '_optViscOilTotal_0
        '
        Me._optViscOilTotal_0.BackColor = System.Drawing.SystemColors.Control
        Me._optViscOilTotal_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optViscOilTotal_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optViscOilTotal_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optViscOilTotal.SetIndex(Me._optViscOilTotal_0, CType(0, Short))
        Me._optViscOilTotal_0.Location = New System.Drawing.Point(16, 20)
        Me._optViscOilTotal_0.Name = "_optViscOilTotal_0"
        Me._optViscOilTotal_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optViscOilTotal_0.Size = New System.Drawing.Size(145, 21)
        Me._optViscOilTotal_0.TabIndex = 0
        Me._optViscOilTotal_0.TabStop = True
        Me._optViscOilTotal_0.Text = "Stock tank oil viscosity"
        Me._optViscOilTotal_0.UseVisualStyleBackColor = False
        '
        'lblPhase
        '
        Me.lblPhase.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhase.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhase.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhase.Location = New System.Drawing.Point(36, 17)
        Me.lblPhase.Name = "lblPhase"
        Me.lblPhase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPhase.Size = New System.Drawing.Size(61, 21)
        Me.lblPhase.TabIndex = 18
        Me.lblPhase.Text = "Phase"
        Me.lblPhase.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fpsData
        '
        Me.fpsData.AccessibleDescription = ""
        Me.fpsData.AllowUndo = False
        Me.fpsData.BackColor = System.Drawing.Color.White
        Me.fpsData.ClipboardOptions = CType(0, FarPoint.Win.Spread.ClipboardOptions)
        Me.fpsData.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.fpsData.EditModeReplace = True
        Me.fpsData.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpsData.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsData.HorizontalScrollBar.Name = ""
        Me.fpsData.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.fpsData.HorizontalScrollBar.TabIndex = 6
        Me.fpsData.HorizontalScrollBarPolicy = CType(2, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.fpsData.Location = New System.Drawing.Point(32, 116)
        Me.fpsData.Name = "fpsData"
        NamedStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle1.Parent = "DataAreaDefault"
        TextCellType1.MaxLength = 32000
        NamedStyle2.CellType = TextCellType1
        NamedStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle2.Parent = "DataAreaDefault"
        NamedStyle2.Renderer = TextCellType1
        NamedStyle3.Locked = True
        NamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsData.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3})
        Me.fpsData.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
        Me.fpsData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsData_Sheet1})
        Me.fpsData.Size = New System.Drawing.Size(345, 171)
        Me.fpsData.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsData.TabIndex = 7
        Me.fpsData.TabStripRatio = 0.6
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpsData.TextTipAppearance = TipAppearance1
        Me.fpsData.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsData.VerticalScrollBar.Name = ""
        Me.fpsData.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.fpsData.VerticalScrollBar.TabIndex = 7
        Me.fpsData.VerticalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.fpsData.VisualStyles = CType(2, FarPoint.Win.VisualStyles)
        '
        'fpsData_Sheet1
        '
        Me.fpsData_Sheet1.Reset()
        Me.fpsData_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsData_Sheet1.ColumnCount = 4
        Me.fpsData_Sheet1.ColumnHeader.RowCount = 2
        Me.fpsData_Sheet1.RowCount = 1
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
        Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "#"
        Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "T /"
        Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "P /"
        Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Viscosity /"
        Me.fpsData_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.fpsData_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsData_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsData_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsData_Sheet1.ColumnHeader.Rows.Get(1).Height = 16.0!
        Me.fpsData_Sheet1.Columns.Default.Resizable = False
        Me.fpsData_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsData_Sheet1.Columns.Default.Width = 64.0!
        Me.fpsData_Sheet1.Columns.Get(0).Label = "#"
        Me.fpsData_Sheet1.Columns.Get(0).StyleName = "Style1"
        Me.fpsData_Sheet1.Columns.Get(0).Width = 34.0!
        Me.fpsData_Sheet1.Columns.Get(1).Label = "T /"
        Me.fpsData_Sheet1.Columns.Get(1).Width = 78.0!
        Me.fpsData_Sheet1.Columns.Get(2).Label = "P /"
        Me.fpsData_Sheet1.Columns.Get(2).Width = 88.0!
        Me.fpsData_Sheet1.Columns.Get(3).Label = "Viscosity /"
        Me.fpsData_Sheet1.Columns.Get(3).Width = 101.0!
        Me.fpsData_Sheet1.DefaultStyleName = "Text558634420872665703955"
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
        Me.fpsData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmMatchViscosity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(414, 466)
        Me.Controls.Add(Me.fpsData)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cboPhases)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdUnits)
        Me.Controls.Add(Me.cmdMatch)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.lblPhase)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(218, 119)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMatchViscosity"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Match Viscosity Data"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        CType(Me.optViscOilTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fpsData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsData_Sheet1 As FarPoint.Win.Spread.SheetView
#End Region
End Class
