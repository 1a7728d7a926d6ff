<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTolCalc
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
	Public WithEvents _picTolCalc_2 As System.Windows.Forms.Panel
	Public WithEvents txtFPFrac As System.Windows.Forms.TextBox
	Public WithEvents cboPhases As System.Windows.Forms.ComboBox
	Public WithEvents _optSolnType_5 As System.Windows.Forms.RadioButton
	Public WithEvents _optSolnType_4 As System.Windows.Forms.RadioButton
	Public WithEvents _optSolnType_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optSolnType_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optSolnType_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optSolnType_0 As System.Windows.Forms.RadioButton
	Public WithEvents fraTypeOfSoln As System.Windows.Forms.GroupBox
	Public WithEvents lblNoPD As System.Windows.Forms.Label
	Public WithEvents selfrac As System.Windows.Forms.Label
	Public WithEvents lblSelPD As System.Windows.Forms.Label
	Public WithEvents _picTolCalc_1 As System.Windows.Forms.Panel
	Public WithEvents cmdCalculate As System.Windows.Forms.Button
	Public WithEvents cmdUnit As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents optSolnType As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents picTolCalc As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color400634443499486386043", "DataAreaDefault")
Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text508634443499487479793", "DataAreaDefault")
Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Style1")
Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTolCalc))
Me._picTolCalc_2 = New System.Windows.Forms.Panel()
Me.fps2ndSetComposition = New FarPoint.Win.Spread.FpSpread()
Me.fps2ndSetComposition_Sheet1 = New FarPoint.Win.Spread.SheetView()
Me._picTolCalc_1 = New System.Windows.Forms.Panel()
Me.txtFPFrac = New System.Windows.Forms.TextBox()
Me.cboPhases = New System.Windows.Forms.ComboBox()
Me.fraTypeOfSoln = New System.Windows.Forms.GroupBox()
Me._optSolnType_5 = New System.Windows.Forms.RadioButton()
Me._optSolnType_4 = New System.Windows.Forms.RadioButton()
Me._optSolnType_3 = New System.Windows.Forms.RadioButton()
Me._optSolnType_2 = New System.Windows.Forms.RadioButton()
Me._optSolnType_1 = New System.Windows.Forms.RadioButton()
Me._optSolnType_0 = New System.Windows.Forms.RadioButton()
Me.lblNoPD = New System.Windows.Forms.Label()
Me.selfrac = New System.Windows.Forms.Label()
Me.lblSelPD = New System.Windows.Forms.Label()
Me.cmdCalculate = New System.Windows.Forms.Button()
Me.cmdUnit = New System.Windows.Forms.Button()
Me.cmdClose = New System.Windows.Forms.Button()
Me.optSolnType = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
Me.picTolCalc = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
Me.tbsTolCalc = New System.Windows.Forms.TabControl()
Me.TabPage1 = New System.Windows.Forms.TabPage()
Me.TabPage2 = New System.Windows.Forms.TabPage()
Me._picTolCalc_2.SuspendLayout()
CType(Me.fps2ndSetComposition, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.fps2ndSetComposition_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
Me._picTolCalc_1.SuspendLayout()
Me.fraTypeOfSoln.SuspendLayout()
CType(Me.optSolnType, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.picTolCalc, System.ComponentModel.ISupportInitialize).BeginInit()
Me.tbsTolCalc.SuspendLayout()
Me.SuspendLayout()
'
'_picTolCalc_2
'
Me._picTolCalc_2.BackColor = System.Drawing.SystemColors.Control
Me._picTolCalc_2.Controls.Add(Me.fps2ndSetComposition)
Me._picTolCalc_2.Cursor = System.Windows.Forms.Cursors.Default
Me._picTolCalc_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._picTolCalc_2.ForeColor = System.Drawing.SystemColors.ControlText
Me.picTolCalc.SetIndex(Me._picTolCalc_2, CType(2, Short))
Me._picTolCalc_2.Location = New System.Drawing.Point(16, 68)
Me._picTolCalc_2.Name = "_picTolCalc_2"
Me._picTolCalc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._picTolCalc_2.Size = New System.Drawing.Size(393, 111)
Me._picTolCalc_2.TabIndex = 5
Me._picTolCalc_2.TabStop = True
Me._picTolCalc_2.Visible = False
'
'fps2ndSetComposition
'
Me.fps2ndSetComposition.AccessibleDescription = ""
Me.fps2ndSetComposition.AllowUndo = False
Me.fps2ndSetComposition.BackColor = System.Drawing.Color.White
Me.fps2ndSetComposition.ClipboardOptions = CType(0, FarPoint.Win.Spread.ClipboardOptions)
Me.fps2ndSetComposition.ColumnSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
Me.fps2ndSetComposition.EditModeReplace = True
Me.fps2ndSetComposition.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
Me.fps2ndSetComposition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.fps2ndSetComposition.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
Me.fps2ndSetComposition.HorizontalScrollBar.Name = ""
Me.fps2ndSetComposition.HorizontalScrollBar.Renderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
Me.fps2ndSetComposition.HorizontalScrollBar.TabIndex = 6
Me.fps2ndSetComposition.HorizontalScrollBarPolicy = CType(2, FarPoint.Win.Spread.ScrollBarPolicy)
Me.fps2ndSetComposition.Location = New System.Drawing.Point(15, 14)
Me.fps2ndSetComposition.Name = "fps2ndSetComposition"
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
Me.fps2ndSetComposition.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3})
Me.fps2ndSetComposition.RowSplitBoxPolicy = CType(1, FarPoint.Win.Spread.SplitBoxPolicy)
Me.fps2ndSetComposition.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fps2ndSetComposition_Sheet1})
Me.fps2ndSetComposition.Size = New System.Drawing.Size(365, 123)
Me.fps2ndSetComposition.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
Me.fps2ndSetComposition.TabIndex = 2
Me.fps2ndSetComposition.TabStripRatio = 0.6R
TipAppearance1.BackColor = System.Drawing.SystemColors.Info
TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
Me.fps2ndSetComposition.TextTipAppearance = TipAppearance1
Me.fps2ndSetComposition.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
Me.fps2ndSetComposition.VerticalScrollBar.Name = ""
Me.fps2ndSetComposition.VerticalScrollBar.Renderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
Me.fps2ndSetComposition.VerticalScrollBar.TabIndex = 7
Me.fps2ndSetComposition.VerticalScrollBarPolicy = CType(0, FarPoint.Win.Spread.ScrollBarPolicy)
Me.fps2ndSetComposition.VisualStyles = FarPoint.Win.VisualStyles.Off
'
'fps2ndSetComposition_Sheet1
'
Me.fps2ndSetComposition_Sheet1.Reset()
Me.fps2ndSetComposition_Sheet1.SheetName = "Sheet1"
'Formulas and custom names must be loaded with R1C1 reference style
Me.fps2ndSetComposition_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
Me.fps2ndSetComposition_Sheet1.ColumnCount = 2
Me.fps2ndSetComposition_Sheet1.RowCount = 1
Me.fps2ndSetComposition_Sheet1.ColumnFooter.Columns.Default.Resizable = False
Me.fps2ndSetComposition_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
Me.fps2ndSetComposition_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
Me.fps2ndSetComposition_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
Me.fps2ndSetComposition_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
Me.fps2ndSetComposition_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
Me.fps2ndSetComposition_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
Me.fps2ndSetComposition_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Component"
Me.fps2ndSetComposition_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "mol"
Me.fps2ndSetComposition_Sheet1.ColumnHeader.Columns.Default.Resizable = False
Me.fps2ndSetComposition_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
Me.fps2ndSetComposition_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
Me.fps2ndSetComposition_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
Me.fps2ndSetComposition_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
Me.fps2ndSetComposition_Sheet1.Columns.Default.Resizable = False
Me.fps2ndSetComposition_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
Me.fps2ndSetComposition_Sheet1.Columns.Default.Width = 64.0!
Me.fps2ndSetComposition_Sheet1.Columns.Get(0).Label = "Component"
Me.fps2ndSetComposition_Sheet1.Columns.Get(0).StyleName = "Style1"
Me.fps2ndSetComposition_Sheet1.Columns.Get(0).Width = 199.0!
Me.fps2ndSetComposition_Sheet1.Columns.Get(1).Label = "mol"
Me.fps2ndSetComposition_Sheet1.Columns.Get(1).Width = 143.0!
Me.fps2ndSetComposition_Sheet1.DefaultStyleName = "Text508634443499487479793"
Me.fps2ndSetComposition_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
Me.fps2ndSetComposition_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
Me.fps2ndSetComposition_Sheet1.RowHeader.Columns.Default.Resizable = False
Me.fps2ndSetComposition_Sheet1.RowHeader.Columns.Get(0).Width = 18.0!
Me.fps2ndSetComposition_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
Me.fps2ndSetComposition_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
Me.fps2ndSetComposition_Sheet1.RowHeader.Rows.Default.Resizable = False
Me.fps2ndSetComposition_Sheet1.RowHeader.Visible = False
Me.fps2ndSetComposition_Sheet1.Rows.Default.Height = 15.0!
Me.fps2ndSetComposition_Sheet1.Rows.Default.Resizable = False
Me.fps2ndSetComposition_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
Me.fps2ndSetComposition_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
Me.fps2ndSetComposition_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
Me.fps2ndSetComposition_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
'
'_picTolCalc_1
'
Me._picTolCalc_1.BackColor = System.Drawing.SystemColors.Control
Me._picTolCalc_1.Controls.Add(Me.txtFPFrac)
Me._picTolCalc_1.Controls.Add(Me.cboPhases)
Me._picTolCalc_1.Controls.Add(Me.fraTypeOfSoln)
Me._picTolCalc_1.Controls.Add(Me.lblNoPD)
Me._picTolCalc_1.Controls.Add(Me.selfrac)
Me._picTolCalc_1.Controls.Add(Me.lblSelPD)
Me._picTolCalc_1.Cursor = System.Windows.Forms.Cursors.Default
Me._picTolCalc_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._picTolCalc_1.ForeColor = System.Drawing.SystemColors.ControlText
Me.picTolCalc.SetIndex(Me._picTolCalc_1, CType(1, Short))
Me._picTolCalc_1.Location = New System.Drawing.Point(12, 32)
Me._picTolCalc_1.Name = "_picTolCalc_1"
Me._picTolCalc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._picTolCalc_1.Size = New System.Drawing.Size(428, 147)
Me._picTolCalc_1.TabIndex = 1
Me._picTolCalc_1.TabStop = True
'
'txtFPFrac
'
Me.txtFPFrac.AcceptsReturn = True
Me.txtFPFrac.BackColor = System.Drawing.SystemColors.Window
Me.txtFPFrac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.txtFPFrac.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtFPFrac.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtFPFrac.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtFPFrac.Location = New System.Drawing.Point(189, 116)
Me.txtFPFrac.MaxLength = 0
Me.txtFPFrac.Name = "txtFPFrac"
Me.txtFPFrac.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtFPFrac.Size = New System.Drawing.Size(205, 20)
Me.txtFPFrac.TabIndex = 5
'
'cboPhases
'
Me.cboPhases.BackColor = System.Drawing.SystemColors.Window
Me.cboPhases.Cursor = System.Windows.Forms.Cursors.Default
Me.cboPhases.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cboPhases.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboPhases.ForeColor = System.Drawing.SystemColors.WindowText
Me.cboPhases.Location = New System.Drawing.Point(189, 56)
Me.cboPhases.Name = "cboPhases"
Me.cboPhases.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboPhases.Size = New System.Drawing.Size(208, 22)
Me.cboPhases.TabIndex = 3
'
'fraTypeOfSoln
'
Me.fraTypeOfSoln.BackColor = System.Drawing.SystemColors.Control
Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_5)
Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_4)
Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_3)
Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_2)
Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_1)
Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_0)
Me.fraTypeOfSoln.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.fraTypeOfSoln.ForeColor = System.Drawing.SystemColors.ControlText
Me.fraTypeOfSoln.Location = New System.Drawing.Point(14, 10)
Me.fraTypeOfSoln.Name = "fraTypeOfSoln"
Me.fraTypeOfSoln.Padding = New System.Windows.Forms.Padding(0)
Me.fraTypeOfSoln.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.fraTypeOfSoln.Size = New System.Drawing.Size(169, 126)
Me.fraTypeOfSoln.TabIndex = 0
Me.fraTypeOfSoln.TabStop = False
Me.fraTypeOfSoln.Text = "Type of solution"
'
'_optSolnType_5
'
Me._optSolnType_5.BackColor = System.Drawing.SystemColors.Control
Me._optSolnType_5.Cursor = System.Windows.Forms.Cursors.Default
Me._optSolnType_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._optSolnType_5.ForeColor = System.Drawing.SystemColors.ControlText
Me.optSolnType.SetIndex(Me._optSolnType_5, CType(5, Short))
Me._optSolnType_5.Location = New System.Drawing.Point(12, 74)
Me._optSolnType_5.Name = "_optSolnType_5"
Me._optSolnType_5.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._optSolnType_5.Size = New System.Drawing.Size(135, 20)
Me._optSolnType_5.TabIndex = 5
Me._optSolnType_5.Tag = "Unspecified"
Me._optSolnType_5.Text = "Unspecified"
Me._optSolnType_5.UseVisualStyleBackColor = False
'
'_optSolnType_4
'
Me._optSolnType_4.BackColor = System.Drawing.SystemColors.Control
Me._optSolnType_4.Cursor = System.Windows.Forms.Cursors.Default
Me._optSolnType_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._optSolnType_4.ForeColor = System.Drawing.SystemColors.ControlText
Me.optSolnType.SetIndex(Me._optSolnType_4, CType(4, Short))
Me._optSolnType_4.Location = New System.Drawing.Point(12, 104)
Me._optSolnType_4.Name = "_optSolnType_4"
Me._optSolnType_4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._optSolnType_4.Size = New System.Drawing.Size(143, 20)
Me._optSolnType_4.TabIndex = 4
Me._optSolnType_4.Tag = "Lower retrograde"
Me._optSolnType_4.Text = "Lower retrograde"
Me._optSolnType_4.UseVisualStyleBackColor = False
Me._optSolnType_4.Visible = False
'
'_optSolnType_3
'
Me._optSolnType_3.BackColor = System.Drawing.SystemColors.Control
Me._optSolnType_3.Cursor = System.Windows.Forms.Cursors.Default
Me._optSolnType_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._optSolnType_3.ForeColor = System.Drawing.SystemColors.ControlText
Me.optSolnType.SetIndex(Me._optSolnType_3, CType(3, Short))
Me._optSolnType_3.Location = New System.Drawing.Point(12, 84)
Me._optSolnType_3.Name = "_optSolnType_3"
Me._optSolnType_3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._optSolnType_3.Size = New System.Drawing.Size(135, 20)
Me._optSolnType_3.TabIndex = 3
Me._optSolnType_3.Tag = "Upper normal"
Me._optSolnType_3.Text = "Upper normal"
Me._optSolnType_3.UseVisualStyleBackColor = False
Me._optSolnType_3.Visible = False
'
'_optSolnType_2
'
Me._optSolnType_2.BackColor = System.Drawing.SystemColors.Control
Me._optSolnType_2.Cursor = System.Windows.Forms.Cursors.Default
Me._optSolnType_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._optSolnType_2.ForeColor = System.Drawing.SystemColors.ControlText
Me.optSolnType.SetIndex(Me._optSolnType_2, CType(2, Short))
Me._optSolnType_2.Location = New System.Drawing.Point(12, 49)
Me._optSolnType_2.Name = "_optSolnType_2"
Me._optSolnType_2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._optSolnType_2.Size = New System.Drawing.Size(143, 20)
Me._optSolnType_2.TabIndex = 2
Me._optSolnType_2.Tag = "Upper retrograde"
Me._optSolnType_2.Text = "Upper retrograde"
Me._optSolnType_2.UseVisualStyleBackColor = False
'
'_optSolnType_1
'
Me._optSolnType_1.BackColor = System.Drawing.SystemColors.Control
Me._optSolnType_1.Cursor = System.Windows.Forms.Cursors.Default
Me._optSolnType_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._optSolnType_1.ForeColor = System.Drawing.SystemColors.ControlText
Me.optSolnType.SetIndex(Me._optSolnType_1, CType(1, Short))
Me._optSolnType_1.Location = New System.Drawing.Point(12, 44)
Me._optSolnType_1.Name = "_optSolnType_1"
Me._optSolnType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._optSolnType_1.Size = New System.Drawing.Size(135, 20)
Me._optSolnType_1.TabIndex = 1
Me._optSolnType_1.Tag = "Lower normal"
Me._optSolnType_1.Text = "Lower normal"
Me._optSolnType_1.UseVisualStyleBackColor = False
Me._optSolnType_1.Visible = False
'
'_optSolnType_0
'
Me._optSolnType_0.BackColor = System.Drawing.SystemColors.Control
Me._optSolnType_0.Checked = True
Me._optSolnType_0.Cursor = System.Windows.Forms.Cursors.Default
Me._optSolnType_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._optSolnType_0.ForeColor = System.Drawing.SystemColors.ControlText
Me.optSolnType.SetIndex(Me._optSolnType_0, CType(0, Short))
Me._optSolnType_0.Location = New System.Drawing.Point(12, 24)
Me._optSolnType_0.Name = "_optSolnType_0"
Me._optSolnType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._optSolnType_0.Size = New System.Drawing.Size(117, 20)
Me._optSolnType_0.TabIndex = 0
Me._optSolnType_0.TabStop = True
Me._optSolnType_0.Tag = "Normal"
Me._optSolnType_0.Text = "Normal (default)"
Me._optSolnType_0.UseVisualStyleBackColor = False
'
'lblNoPD
'
Me.lblNoPD.BackColor = System.Drawing.Color.Transparent
Me.lblNoPD.Cursor = System.Windows.Forms.Cursors.Default
Me.lblNoPD.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblNoPD.ForeColor = System.Drawing.SystemColors.WindowText
Me.lblNoPD.Location = New System.Drawing.Point(189, 20)
Me.lblNoPD.Name = "lblNoPD"
Me.lblNoPD.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblNoPD.Size = New System.Drawing.Size(228, 17)
Me.lblNoPD.TabIndex = 1
Me.lblNoPD.Text = "Number of phases"
'
'selfrac
'
Me.selfrac.BackColor = System.Drawing.Color.Transparent
Me.selfrac.Cursor = System.Windows.Forms.Cursors.Default
Me.selfrac.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.selfrac.ForeColor = System.Drawing.SystemColors.WindowText
Me.selfrac.Location = New System.Drawing.Point(189, 96)
Me.selfrac.Name = "selfrac"
Me.selfrac.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.selfrac.Size = New System.Drawing.Size(236, 17)
Me.selfrac.TabIndex = 4
Me.selfrac.Text = "Enter molar phase fraction (0 to 1)"
'
'lblSelPD
'
Me.lblSelPD.BackColor = System.Drawing.Color.Transparent
Me.lblSelPD.Cursor = System.Windows.Forms.Cursors.Default
Me.lblSelPD.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblSelPD.ForeColor = System.Drawing.SystemColors.WindowText
Me.lblSelPD.Location = New System.Drawing.Point(189, 40)
Me.lblSelPD.Name = "lblSelPD"
Me.lblSelPD.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblSelPD.Size = New System.Drawing.Size(176, 20)
Me.lblSelPD.TabIndex = 2
Me.lblSelPD.Text = "Select phase"
'
'cmdCalculate
'
Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Control
Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdCalculate.DialogResult = System.Windows.Forms.DialogResult.Cancel
Me.cmdCalculate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdCalculate.Location = New System.Drawing.Point(177, 202)
Me.cmdCalculate.Name = "cmdCalculate"
Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdCalculate.Size = New System.Drawing.Size(78, 22)
Me.cmdCalculate.TabIndex = 2
Me.cmdCalculate.Text = "Calculate"
Me.cmdCalculate.UseVisualStyleBackColor = False
'
'cmdUnit
'
Me.cmdUnit.BackColor = System.Drawing.SystemColors.Control
Me.cmdUnit.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdUnit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdUnit.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdUnit.Location = New System.Drawing.Point(288, 202)
Me.cmdUnit.Name = "cmdUnit"
Me.cmdUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdUnit.Size = New System.Drawing.Size(67, 22)
Me.cmdUnit.TabIndex = 3
Me.cmdUnit.Text = "Units"
Me.cmdUnit.UseVisualStyleBackColor = False
'
'cmdClose
'
Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdClose.Location = New System.Drawing.Point(376, 202)
Me.cmdClose.Name = "cmdClose"
Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdClose.Size = New System.Drawing.Size(67, 23)
Me.cmdClose.TabIndex = 4
Me.cmdClose.Text = "Close"
Me.cmdClose.UseVisualStyleBackColor = False
'
'tbsTolCalc
'
Me.tbsTolCalc.Controls.Add(Me.TabPage1)
Me.tbsTolCalc.Controls.Add(Me.TabPage2)
Me.tbsTolCalc.ItemSize = New System.Drawing.Size(200, 20)
Me.tbsTolCalc.Location = New System.Drawing.Point(12, 10)
Me.tbsTolCalc.Name = "tbsTolCalc"
Me.tbsTolCalc.SelectedIndex = 0
Me.tbsTolCalc.Size = New System.Drawing.Size(440, 184)
Me.tbsTolCalc.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
Me.tbsTolCalc.TabIndex = 0
'
'TabPage1
'
Me.TabPage1.BackColor = System.Drawing.Color.Transparent
Me.TabPage1.Location = New System.Drawing.Point(4, 24)
Me.TabPage1.Name = "TabPage1"
Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
Me.TabPage1.Size = New System.Drawing.Size(432, 156)
Me.TabPage1.TabIndex = 0
Me.TabPage1.Text = "Phase Specified"
Me.TabPage1.UseVisualStyleBackColor = True
'
'TabPage2
'
Me.TabPage2.BackColor = System.Drawing.Color.Transparent
Me.TabPage2.Location = New System.Drawing.Point(4, 24)
Me.TabPage2.Name = "TabPage2"
Me.TabPage2.Size = New System.Drawing.Size(432, 173)
Me.TabPage2.TabIndex = 1
Me.TabPage2.Text = "Composition of Second Fluid"
Me.TabPage2.UseVisualStyleBackColor = True
'
'frmTolCalc
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.CancelButton = Me.cmdClose
Me.ClientSize = New System.Drawing.Size(452, 235)
Me.Controls.Add(Me._picTolCalc_1)
Me.Controls.Add(Me._picTolCalc_2)
Me.Controls.Add(Me.cmdCalculate)
Me.Controls.Add(Me.cmdUnit)
Me.Controls.Add(Me.cmdClose)
Me.Controls.Add(Me.tbsTolCalc)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.ForeColor = System.Drawing.SystemColors.WindowText
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Location = New System.Drawing.Point(81, 89)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "frmTolCalc"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.ShowIcon = False
Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
Me.Text = "Tolerance Calculation"
Me._picTolCalc_2.ResumeLayout(False)
CType(Me.fps2ndSetComposition, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.fps2ndSetComposition_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
Me._picTolCalc_1.ResumeLayout(False)
Me._picTolCalc_1.PerformLayout()
Me.fraTypeOfSoln.ResumeLayout(False)
CType(Me.optSolnType, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.picTolCalc, System.ComponentModel.ISupportInitialize).EndInit()
Me.tbsTolCalc.ResumeLayout(False)
Me.ResumeLayout(False)

End Sub
	Friend WithEvents tbsTolCalc As System.Windows.Forms.TabControl
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
	Friend WithEvents fps2ndSetComposition As FarPoint.Win.Spread.FpSpread
	Friend WithEvents fps2ndSetComposition_Sheet1 As FarPoint.Win.Spread.SheetView
#End Region 
End Class
