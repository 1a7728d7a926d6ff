Partial Friend Class frmInhibitorCalc
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim FpsIonGeneral_Sheet1_NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color400634437481800137441", "DataAreaDefault")
        Dim FpsIonGeneral_Sheet1_NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text508634437481800293691", "DataAreaDefault")
        Dim FarPoint_Win_Spread_CellType_TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Style1")
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim FpsSaltAnalysis_Sheet1_NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color466634437461862955241", "DataAreaDefault")
        Dim FpsSaltAnalysis_Sheet1_NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text574634437461862955241", "DataAreaDefault")
        Dim FarPoint_Win_Spread_CellType_TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Style1")
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim DefaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me._picInhibitorCalc_2 = New System.Windows.Forms.Panel
        Me._picSalinityCalc_1 = New System.Windows.Forms.Panel
        Me.frmNaClEq = New System.Windows.Forms.GroupBox
        Me._optIonsOutput_1 = New System.Windows.Forms.RadioButton
        Me._optIonsOutput_0 = New System.Windows.Forms.RadioButton
        Me._optIonsOutput_SC_pic1 = New System.Windows.Forms.RadioButton
        Me.fpsIonAnalysis = New FarPoint.Win.Spread.FpSpread
        Me.fpsIonAnalysis_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.txtDensity = New System.Windows.Forms.TextBox
        Me.lbldensityUnit = New System.Windows.Forms.Label
        Me.lblDensity = New System.Windows.Forms.Label
        Me._picSalinityCalc_2 = New System.Windows.Forms.Panel
        Me.txtSgOfSolution = New System.Windows.Forms.TextBox
        Me.txtTDS = New System.Windows.Forms.TextBox
        Me.frm_SaltModel_pic2 = New System.Windows.Forms.GroupBox
        Me._optIonsOutput_NaCl_pic2 = New System.Windows.Forms.RadioButton
        Me._optIonsOutput_SC_pic2 = New System.Windows.Forms.RadioButton
        Me.lblsolidunit = New System.Windows.Forms.Label
        Me.lblDsolution = New System.Windows.Forms.Label
        Me.lblDsolunit = New System.Windows.Forms.Label
        Me.lblSolid = New System.Windows.Forms.Label
        Me.tbsSalinityCalc = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me._picSalinityCalc_3 = New System.Windows.Forms.Panel
        Me.fpsSaltAnalysis = New FarPoint.Win.Spread.FpSpread
        Me.fpsSaltAnalysis_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.frmNaClSalt = New System.Windows.Forms.GroupBox
        Me._optIonsOutput_3 = New System.Windows.Forms.RadioButton
        Me._optIonsOutput_2 = New System.Windows.Forms.RadioButton
        Me._optIonsOutput_SC_pic3 = New System.Windows.Forms.RadioButton
        Me.framsalt = New System.Windows.Forms.GroupBox
        Me.OptMole = New System.Windows.Forms.RadioButton
        Me.OptMolality = New System.Windows.Forms.RadioButton
        Me.OptMass = New System.Windows.Forms.RadioButton
        Me._picInhibitorCalc_1 = New System.Windows.Forms.Panel
        Me.frmWater = New System.Windows.Forms.GroupBox
        Me._optBasis_3 = New System.Windows.Forms.RadioButton
        Me._optBasis_2 = New System.Windows.Forms.RadioButton
        Me._optBasis_1 = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me._txtInhibitorValue_5 = New System.Windows.Forms.TextBox
        Me._txtInhibitorValue_4 = New System.Windows.Forms.TextBox
        Me._txtInhibitorValue_3 = New System.Windows.Forms.TextBox
        Me._txtInhibitorValue_2 = New System.Windows.Forms.TextBox
        Me._txtInhibitorValue_1 = New System.Windows.Forms.TextBox
        Me.txtWater = New System.Windows.Forms.TextBox
        Me.lblWaterAmountUnit = New System.Windows.Forms.Label
        Me.lblPerOfWater = New System.Windows.Forms.Label
        Me.lblAmount = New System.Windows.Forms.Label
        Me._lblInhibitorName_5 = New System.Windows.Forms.Label
        Me._lblInhibitorName_4 = New System.Windows.Forms.Label
        Me._lblInhibitorName_3 = New System.Windows.Forms.Label
        Me._lblInhibitorName_2 = New System.Windows.Forms.Label
        Me._lblInhibitorName_1 = New System.Windows.Forms.Label
        Me.lblWater = New System.Windows.Forms.Label
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cboDataBank = New System.Windows.Forms.ComboBox
        Me.cmdUnits = New System.Windows.Forms.Button
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lblDataBank = New System.Windows.Forms.Label
        Me.lblInhibitorName = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optBasis = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optIonsOutput = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.picInhibitorCalc = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.picSalinityCalc = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.txtInhibitorValue = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.tbsInhibitorCalc = New System.Windows.Forms.TabControl
        Me.tab_alcohols = New System.Windows.Forms.TabPage
        Me.tab_elec = New System.Windows.Forms.TabPage
        Me._picInhibitorCalc_2.SuspendLayout()
        Me._picSalinityCalc_1.SuspendLayout()
        Me.frmNaClEq.SuspendLayout()
        CType(Me.fpsIonAnalysis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsIonAnalysis_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._picSalinityCalc_2.SuspendLayout()
        Me.frm_SaltModel_pic2.SuspendLayout()
        Me.tbsSalinityCalc.SuspendLayout()
        Me._picSalinityCalc_3.SuspendLayout()
        CType(Me.fpsSaltAnalysis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsSaltAnalysis_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmNaClSalt.SuspendLayout()
        Me.framsalt.SuspendLayout()
        Me._picInhibitorCalc_1.SuspendLayout()
        Me.frmWater.SuspendLayout()
        CType(Me.lblInhibitorName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optBasis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optIonsOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInhibitorCalc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSalinityCalc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInhibitorValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbsInhibitorCalc.SuspendLayout()
        Me.SuspendLayout()
        '
        '_picInhibitorCalc_2
        '
        Me._picInhibitorCalc_2.BackColor = System.Drawing.SystemColors.Control
        Me._picInhibitorCalc_2.Controls.Add(Me._picSalinityCalc_1)
        Me._picInhibitorCalc_2.Controls.Add(Me._picSalinityCalc_2)
        Me._picInhibitorCalc_2.Controls.Add(Me.tbsSalinityCalc)
        Me._picInhibitorCalc_2.Controls.Add(Me._picSalinityCalc_3)
        Me._picInhibitorCalc_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._picInhibitorCalc_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picInhibitorCalc_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picInhibitorCalc.SetIndex(Me._picInhibitorCalc_2, CType(2, Short))
        Me._picInhibitorCalc_2.Location = New System.Drawing.Point(20, 64)
        Me._picInhibitorCalc_2.Name = "_picInhibitorCalc_2"
        Me._picInhibitorCalc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picInhibitorCalc_2.Size = New System.Drawing.Size(401, 335)
        Me._picInhibitorCalc_2.TabIndex = 2
        Me._picInhibitorCalc_2.TabStop = True
        Me._picInhibitorCalc_2.Visible = False
        '
        '_picSalinityCalc_1
        '
        Me._picSalinityCalc_1.BackColor = System.Drawing.SystemColors.Control
        Me._picSalinityCalc_1.Controls.Add(Me.frmNaClEq)
        Me._picSalinityCalc_1.Controls.Add(Me.fpsIonAnalysis)
        Me._picSalinityCalc_1.Controls.Add(Me.txtDensity)
        Me._picSalinityCalc_1.Controls.Add(Me.lbldensityUnit)
        Me._picSalinityCalc_1.Controls.Add(Me.lblDensity)
        Me._picSalinityCalc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._picSalinityCalc_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picSalinityCalc_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picSalinityCalc.SetIndex(Me._picSalinityCalc_1, CType(1, Short))
        Me._picSalinityCalc_1.Location = New System.Drawing.Point(7, 5)
        Me._picSalinityCalc_1.Name = "_picSalinityCalc_1"
        Me._picSalinityCalc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picSalinityCalc_1.Size = New System.Drawing.Size(391, 414)
        Me._picSalinityCalc_1.TabIndex = 2
        Me._picSalinityCalc_1.TabStop = True
        '
        'frmNaClEq
        '
        Me.frmNaClEq.BackColor = System.Drawing.SystemColors.Control
        Me.frmNaClEq.Controls.Add(Me._optIonsOutput_1)
        Me.frmNaClEq.Controls.Add(Me._optIonsOutput_0)
        Me.frmNaClEq.Controls.Add(Me._optIonsOutput_SC_pic1)
        Me.frmNaClEq.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmNaClEq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmNaClEq.Location = New System.Drawing.Point(76, 256)
        Me.frmNaClEq.Name = "frmNaClEq"
        Me.frmNaClEq.Padding = New System.Windows.Forms.Padding(0)
        Me.frmNaClEq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmNaClEq.Size = New System.Drawing.Size(253, 80)
        Me.frmNaClEq.TabIndex = 1
        Me.frmNaClEq.TabStop = False
        Me.frmNaClEq.Text = "Equivalent ions or salt component"
        '
        '_optIonsOutput_1
        '
        Me._optIonsOutput_1.BackColor = System.Drawing.SystemColors.Control
        Me._optIonsOutput_1.Checked = True
        Me._optIonsOutput_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optIonsOutput_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optIonsOutput_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optIonsOutput.SetIndex(Me._optIonsOutput_1, CType(1, Short))
        Me._optIonsOutput_1.Location = New System.Drawing.Point(20, 37)
        Me._optIonsOutput_1.Name = "_optIonsOutput_1"
        Me._optIonsOutput_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optIonsOutput_1.Size = New System.Drawing.Size(169, 20)
        Me._optIonsOutput_1.TabIndex = 1
        Me._optIonsOutput_1.TabStop = True
        Me._optIonsOutput_1.Text = "   Na+, Cl-"
        Me._optIonsOutput_1.UseVisualStyleBackColor = False
        '
        '_optIonsOutput_0
        '
        Me._optIonsOutput_0.BackColor = System.Drawing.SystemColors.Control
        Me._optIonsOutput_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optIonsOutput_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optIonsOutput_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optIonsOutput.SetIndex(Me._optIonsOutput_0, CType(0, Short))
        Me._optIonsOutput_0.Location = New System.Drawing.Point(20, 18)
        Me._optIonsOutput_0.Name = "_optIonsOutput_0"
        Me._optIonsOutput_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optIonsOutput_0.Size = New System.Drawing.Size(169, 20)
        Me._optIonsOutput_0.TabIndex = 0
        Me._optIonsOutput_0.TabStop = True
        Me._optIonsOutput_0.Text = "   Na+, K+, Ca++, Cl-, Br-"
        Me._optIonsOutput_0.UseVisualStyleBackColor = False
        '
        '_optIonsOutput_SC_pic1
        '
        Me._optIonsOutput_SC_pic1.BackColor = System.Drawing.SystemColors.Control
        Me._optIonsOutput_SC_pic1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optIonsOutput_SC_pic1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optIonsOutput_SC_pic1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optIonsOutput_SC_pic1.Location = New System.Drawing.Point(20, 56)
        Me._optIonsOutput_SC_pic1.Name = "_optIonsOutput_SC_pic1"
        Me._optIonsOutput_SC_pic1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optIonsOutput_SC_pic1.Size = New System.Drawing.Size(169, 20)
        Me._optIonsOutput_SC_pic1.TabIndex = 0
        Me._optIonsOutput_SC_pic1.TabStop = True
        Me._optIonsOutput_SC_pic1.Text = "   Salt Pseudo-component"
        Me._optIonsOutput_SC_pic1.UseVisualStyleBackColor = False
        Me.optIonsOutput.SetIndex(Me._optIonsOutput_SC_pic1, CType(4, Short))
        '
        'fpsIonAnalysis
        '
        Me.fpsIonAnalysis.AccessibleDescription = ""
        Me.fpsIonAnalysis.AllowUndo = False
        Me.fpsIonAnalysis.BackColor = System.Drawing.Color.White
        Me.fpsIonAnalysis.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsIonAnalysis.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsIonAnalysis.EditModeReplace = True
        Me.fpsIonAnalysis.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsIonAnalysis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpsIonAnalysis.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsIonAnalysis.HorizontalScrollBar.Name = ""
        Me.fpsIonAnalysis.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.fpsIonAnalysis.HorizontalScrollBar.TabIndex = 6
        Me.fpsIonAnalysis.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsIonAnalysis.Location = New System.Drawing.Point(77, 7)
        Me.fpsIonAnalysis.Name = "fpsIonAnalysis"
        FpsIonGeneral_Sheet1_NamedStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        FpsIonGeneral_Sheet1_NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        FpsIonGeneral_Sheet1_NamedStyle1.Parent = "DataAreaDefault"
        FarPoint_Win_Spread_CellType_TextCellType9.MaxLength = 32000
        FpsIonGeneral_Sheet1_NamedStyle2.CellType = FarPoint_Win_Spread_CellType_TextCellType9
        FpsIonGeneral_Sheet1_NamedStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        FpsIonGeneral_Sheet1_NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        FpsIonGeneral_Sheet1_NamedStyle2.Parent = "DataAreaDefault"
        FpsIonGeneral_Sheet1_NamedStyle2.Renderer = FarPoint_Win_Spread_CellType_TextCellType9
        NamedStyle1.Locked = True
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsIonAnalysis.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {FpsIonGeneral_Sheet1_NamedStyle1, FpsIonGeneral_Sheet1_NamedStyle2, NamedStyle1})
        Me.fpsIonAnalysis.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsIonAnalysis.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsIonAnalysis_Sheet1})
        Me.fpsIonAnalysis.Size = New System.Drawing.Size(249, 175)
        Me.fpsIonAnalysis.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsIonAnalysis.TabIndex = 51
        Me.fpsIonAnalysis.TabStripRatio = 0.6
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpsIonAnalysis.TextTipAppearance = TipAppearance3
        Me.fpsIonAnalysis.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsIonAnalysis.VerticalScrollBar.Name = ""
        Me.fpsIonAnalysis.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.fpsIonAnalysis.VerticalScrollBar.TabIndex = 7
        Me.fpsIonAnalysis.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpsIonAnalysis.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'fpsIonAnalysis_Sheet1
        '
        Me.fpsIonAnalysis_Sheet1.Reset()
        Me.fpsIonAnalysis_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsIonAnalysis_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsIonAnalysis_Sheet1.ColumnCount = 2
        Me.fpsIonAnalysis_Sheet1.RowCount = 1
        Me.fpsIonAnalysis_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.fpsIonAnalysis_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsIonAnalysis_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me.fpsIonAnalysis_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsIonAnalysis_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsIonAnalysis_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsIonAnalysis_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpsIonAnalysis_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Ion"
        Me.fpsIonAnalysis_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "mg/l"
        Me.fpsIonAnalysis_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.fpsIonAnalysis_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsIonAnalysis_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsIonAnalysis_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsIonAnalysis_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.fpsIonAnalysis_Sheet1.Columns.Default.Resizable = False
        Me.fpsIonAnalysis_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsIonAnalysis_Sheet1.Columns.Default.Width = 64.0!
        Me.fpsIonAnalysis_Sheet1.Columns.Get(0).Label = "Ion"
        Me.fpsIonAnalysis_Sheet1.Columns.Get(0).StyleName = "Style1"
        Me.fpsIonAnalysis_Sheet1.Columns.Get(0).Width = 104.0!
        Me.fpsIonAnalysis_Sheet1.Columns.Get(1).Label = "mg/l"
        Me.fpsIonAnalysis_Sheet1.Columns.Get(1).Width = 121.0!
        Me.fpsIonAnalysis_Sheet1.DefaultStyleName = "Text508634437481800293691"
        Me.fpsIonAnalysis_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.fpsIonAnalysis_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsIonAnalysis_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsIonAnalysis_Sheet1.RowHeader.Columns.Get(0).Width = 18.0!
        Me.fpsIonAnalysis_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsIonAnalysis_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpsIonAnalysis_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.fpsIonAnalysis_Sheet1.RowHeader.Visible = False
        Me.fpsIonAnalysis_Sheet1.Rows.Default.Height = 15.0!
        Me.fpsIonAnalysis_Sheet1.Rows.Default.Resizable = False
        Me.fpsIonAnalysis_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.fpsIonAnalysis_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsIonAnalysis_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpsIonAnalysis_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtDensity
        '
        Me.txtDensity.AcceptsReturn = True
        Me.txtDensity.BackColor = System.Drawing.SystemColors.Window
        Me.txtDensity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDensity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDensity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDensity.Location = New System.Drawing.Point(230, 226)
        Me.txtDensity.MaxLength = 0
        Me.txtDensity.Name = "txtDensity"
        Me.txtDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDensity.Size = New System.Drawing.Size(89, 20)
        Me.txtDensity.TabIndex = 0
        '
        'lbldensityUnit
        '
        Me.lbldensityUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lbldensityUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbldensityUnit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldensityUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbldensityUnit.Location = New System.Drawing.Point(326, 228)
        Me.lbldensityUnit.Name = "lbldensityUnit"
        Me.lbldensityUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbldensityUnit.Size = New System.Drawing.Size(53, 17)
        Me.lbldensityUnit.TabIndex = MAXIONS
        Me.lbldensityUnit.Text = "g/cc"
        '
        'lblDensity
        '
        Me.lblDensity.BackColor = System.Drawing.Color.Transparent
        Me.lblDensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDensity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDensity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDensity.Location = New System.Drawing.Point(59, 228)
        Me.lblDensity.Name = "lblDensity"
        Me.lblDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDensity.Size = New System.Drawing.Size(167, 21)
        Me.lblDensity.TabIndex = MAXSALTS
        Me.lblDensity.Text = "Density (SG) of solution"
        Me.lblDensity.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_picSalinityCalc_2
        '
        Me._picSalinityCalc_2.BackColor = System.Drawing.SystemColors.Control
        Me._picSalinityCalc_2.Controls.Add(Me.txtSgOfSolution)
        Me._picSalinityCalc_2.Controls.Add(Me.txtTDS)
        Me._picSalinityCalc_2.Controls.Add(Me.frm_SaltModel_pic2)
        Me._picSalinityCalc_2.Controls.Add(Me.lblsolidunit)
        Me._picSalinityCalc_2.Controls.Add(Me.lblDsolution)
        Me._picSalinityCalc_2.Controls.Add(Me.lblDsolunit)
        Me._picSalinityCalc_2.Controls.Add(Me.lblSolid)
        Me._picSalinityCalc_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._picSalinityCalc_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picSalinityCalc_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picSalinityCalc.SetIndex(Me._picSalinityCalc_2, CType(2, Short))
        Me._picSalinityCalc_2.Location = New System.Drawing.Point(8, 24)
        Me._picSalinityCalc_2.Name = "_picSalinityCalc_2"
        Me._picSalinityCalc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picSalinityCalc_2.Size = New System.Drawing.Size(395, 275)
        Me._picSalinityCalc_2.TabIndex = 12
        Me._picSalinityCalc_2.TabStop = True
        Me._picSalinityCalc_2.Visible = False
        '
        'txtSgOfSolution
        '
        Me.txtSgOfSolution.AcceptsReturn = True
        Me.txtSgOfSolution.BackColor = System.Drawing.SystemColors.Window
        Me.txtSgOfSolution.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSgOfSolution.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSgOfSolution.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSgOfSolution.Location = New System.Drawing.Point(194, 126)
        Me.txtSgOfSolution.MaxLength = 0
        Me.txtSgOfSolution.Name = "txtSgOfSolution"
        Me.txtSgOfSolution.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSgOfSolution.Size = New System.Drawing.Size(85, 20)
        Me.txtSgOfSolution.TabIndex = 1
        '
        'txtTDS
        '
        Me.txtTDS.AcceptsReturn = True
        Me.txtTDS.BackColor = System.Drawing.SystemColors.Window
        Me.txtTDS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTDS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTDS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTDS.Location = New System.Drawing.Point(194, 88)
        Me.txtTDS.MaxLength = 0
        Me.txtTDS.Name = "txtTDS"
        Me.txtTDS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTDS.Size = New System.Drawing.Size(85, 20)
        Me.txtTDS.TabIndex = 0
        '
        'frm_SaltModel_pic2
        '
        Me.frm_SaltModel_pic2.BackColor = System.Drawing.SystemColors.Control
        Me.frm_SaltModel_pic2.Controls.Add(Me._optIonsOutput_NaCl_pic2)
        Me.frm_SaltModel_pic2.Controls.Add(Me._optIonsOutput_SC_pic2)
        Me.frm_SaltModel_pic2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frm_SaltModel_pic2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm_SaltModel_pic2.Location = New System.Drawing.Point(80, 220)
        Me.frm_SaltModel_pic2.Name = "frm_SaltModel_pic2"
        Me.frm_SaltModel_pic2.Padding = New System.Windows.Forms.Padding(0)
        Me.frm_SaltModel_pic2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frm_SaltModel_pic2.Size = New System.Drawing.Size(230, 65)
        Me.frm_SaltModel_pic2.TabIndex = 1
        Me.frm_SaltModel_pic2.TabStop = False
        Me.frm_SaltModel_pic2.Text = "Equivalent ions or salt component"
        '
        '_optIonsOutput_NaCl_pic2
        '
        Me._optIonsOutput_NaCl_pic2.BackColor = System.Drawing.SystemColors.Control
        Me._optIonsOutput_NaCl_pic2.Checked = True
        Me._optIonsOutput_NaCl_pic2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optIonsOutput_NaCl_pic2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optIonsOutput_NaCl_pic2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optIonsOutput_NaCl_pic2.Location = New System.Drawing.Point(20, 18)
        Me._optIonsOutput_NaCl_pic2.Name = "_optIonsOutput_NaCl_pic2"
        Me._optIonsOutput_NaCl_pic2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optIonsOutput_NaCl_pic2.Size = New System.Drawing.Size(169, 20)
        Me._optIonsOutput_NaCl_pic2.TabIndex = 0
        Me._optIonsOutput_NaCl_pic2.TabStop = True
        Me._optIonsOutput_NaCl_pic2.Text = "   Na+, Cl-"
        Me._optIonsOutput_NaCl_pic2.UseVisualStyleBackColor = False
        '
        '_optIonsOutput_SC_pic2
        '
        Me._optIonsOutput_SC_pic2.BackColor = System.Drawing.SystemColors.Control
        Me._optIonsOutput_SC_pic2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optIonsOutput_SC_pic2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optIonsOutput_SC_pic2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optIonsOutput_SC_pic2.Location = New System.Drawing.Point(20, 37)
        Me._optIonsOutput_SC_pic2.Name = "_optIonsOutput_SC_pic2"
        Me._optIonsOutput_SC_pic2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optIonsOutput_SC_pic2.Size = New System.Drawing.Size(169, 20)
        Me._optIonsOutput_SC_pic2.TabIndex = 0
        Me._optIonsOutput_SC_pic2.TabStop = True
        Me._optIonsOutput_SC_pic2.Text = "   Salt Pseudo-component"
        Me._optIonsOutput_SC_pic2.UseVisualStyleBackColor = False
        Me.optIonsOutput.SetIndex(Me._optIonsOutput_SC_pic2, CType(5, Short))
        '
        'lblsolidunit
        '
        Me.lblsolidunit.BackColor = System.Drawing.SystemColors.Control
        Me.lblsolidunit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblsolidunit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsolidunit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblsolidunit.Location = New System.Drawing.Point(294, 92)
        Me.lblsolidunit.Name = "lblsolidunit"
        Me.lblsolidunit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblsolidunit.Size = New System.Drawing.Size(53, 20)
        Me.lblsolidunit.TabIndex = 18
        Me.lblsolidunit.Text = "mg/l"
        '
        'lblDsolution
        '
        Me.lblDsolution.BackColor = System.Drawing.SystemColors.Control
        Me.lblDsolution.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDsolution.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDsolution.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDsolution.Location = New System.Drawing.Point(19, 126)
        Me.lblDsolution.Name = "lblDsolution"
        Me.lblDsolution.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDsolution.Size = New System.Drawing.Size(172, 19)
        Me.lblDsolution.TabIndex = 17
        Me.lblDsolution.Text = "Density (SG) of  solution"
        '
        'lblDsolunit
        '
        Me.lblDsolunit.BackColor = System.Drawing.SystemColors.Control
        Me.lblDsolunit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDsolunit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDsolunit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDsolunit.Location = New System.Drawing.Point(293, 127)
        Me.lblDsolunit.Name = "lblDsolunit"
        Me.lblDsolunit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDsolunit.Size = New System.Drawing.Size(45, 20)
        Me.lblDsolunit.TabIndex = 16
        Me.lblDsolunit.Text = "g/cc"
        '
        'lblSolid
        '
        Me.lblSolid.BackColor = System.Drawing.SystemColors.Control
        Me.lblSolid.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSolid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSolid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSolid.Location = New System.Drawing.Point(42, 92)
        Me.lblSolid.Name = "lblSolid"
        Me.lblSolid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSolid.Size = New System.Drawing.Size(141, 17)
        Me.lblSolid.TabIndex = 15
        Me.lblSolid.Text = "Total dissolved solid"
        Me.lblSolid.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbsSalinityCalc
        '
        Me.tbsSalinityCalc.Controls.Add(Me.TabPage4)
        Me.tbsSalinityCalc.Controls.Add(Me.TabPage5)
        Me.tbsSalinityCalc.Controls.Add(Me.TabPage6)
        Me.tbsSalinityCalc.ItemSize = New System.Drawing.Size(130, 19)
        Me.tbsSalinityCalc.Location = New System.Drawing.Point(32, 28)
        Me.tbsSalinityCalc.Name = "tbsSalinityCalc"
        Me.tbsSalinityCalc.SelectedIndex = 0
        Me.tbsSalinityCalc.Size = New System.Drawing.Size(403, 434)
        Me.tbsSalinityCalc.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tbsSalinityCalc.TabIndex = 48
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(395, 407)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Ion Analysis"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 23)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(395, 407)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "TDS"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Location = New System.Drawing.Point(4, 23)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(395, 407)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "Salt Analysis"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        '_picSalinityCalc_3
        '
        Me._picSalinityCalc_3.BackColor = System.Drawing.SystemColors.Control
        Me._picSalinityCalc_3.Controls.Add(Me.fpsSaltAnalysis)
        Me._picSalinityCalc_3.Controls.Add(Me.frmNaClSalt)
        Me._picSalinityCalc_3.Controls.Add(Me.framsalt)
        Me._picSalinityCalc_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._picSalinityCalc_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picSalinityCalc_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picSalinityCalc.SetIndex(Me._picSalinityCalc_3, CType(3, Short))
        Me._picSalinityCalc_3.Location = New System.Drawing.Point(14, 13)
        Me._picSalinityCalc_3.Name = "_picSalinityCalc_3"
        Me._picSalinityCalc_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picSalinityCalc_3.Size = New System.Drawing.Size(389, 393)
        Me._picSalinityCalc_3.TabIndex = 0
        Me._picSalinityCalc_3.TabStop = True
        Me._picSalinityCalc_3.Visible = False
        '
        'fpsSaltAnalysis
        '
        Me.fpsSaltAnalysis.AccessibleDescription = ""
        Me.fpsSaltAnalysis.AllowUndo = False
        Me.fpsSaltAnalysis.BackColor = System.Drawing.Color.White
        Me.fpsSaltAnalysis.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsSaltAnalysis.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsSaltAnalysis.EditModeReplace = True
        Me.fpsSaltAnalysis.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsSaltAnalysis.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsSaltAnalysis.HorizontalScrollBar.Name = ""
        Me.fpsSaltAnalysis.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.fpsSaltAnalysis.HorizontalScrollBar.TabIndex = 6
        Me.fpsSaltAnalysis.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsSaltAnalysis.Location = New System.Drawing.Point(68, 6)
        Me.fpsSaltAnalysis.Name = "fpsSaltAnalysis"
        FpsSaltAnalysis_Sheet1_NamedStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        FpsSaltAnalysis_Sheet1_NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        FpsSaltAnalysis_Sheet1_NamedStyle1.Parent = "DataAreaDefault"
        FarPoint_Win_Spread_CellType_TextCellType10.MaxLength = 32000
        FpsSaltAnalysis_Sheet1_NamedStyle2.CellType = FarPoint_Win_Spread_CellType_TextCellType10
        FpsSaltAnalysis_Sheet1_NamedStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        FpsSaltAnalysis_Sheet1_NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        FpsSaltAnalysis_Sheet1_NamedStyle2.Parent = "DataAreaDefault"
        FpsSaltAnalysis_Sheet1_NamedStyle2.Renderer = FarPoint_Win_Spread_CellType_TextCellType10
        NamedStyle2.Locked = True
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsSaltAnalysis.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {FpsSaltAnalysis_Sheet1_NamedStyle1, FpsSaltAnalysis_Sheet1_NamedStyle2, NamedStyle2})
        Me.fpsSaltAnalysis.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsSaltAnalysis.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsSaltAnalysis_Sheet1})
        Me.fpsSaltAnalysis.Size = New System.Drawing.Size(265, 169)
        Me.fpsSaltAnalysis.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsSaltAnalysis.TabIndex = 54
        Me.fpsSaltAnalysis.TabStripRatio = 0.6
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpsSaltAnalysis.TextTipAppearance = TipAppearance4
        Me.fpsSaltAnalysis.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsSaltAnalysis.VerticalScrollBar.Name = ""
        Me.fpsSaltAnalysis.VerticalScrollBar.Renderer = DefaultScrollBarRenderer4
        Me.fpsSaltAnalysis.VerticalScrollBar.TabIndex = 7
        Me.fpsSaltAnalysis.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpsSaltAnalysis.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'fpsSaltAnalysis_Sheet1
        '
        Me.fpsSaltAnalysis_Sheet1.Reset()
        Me.fpsSaltAnalysis_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsSaltAnalysis_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsSaltAnalysis_Sheet1.ColumnCount = 2
        Me.fpsSaltAnalysis_Sheet1.RowCount = 1
        Me.fpsSaltAnalysis_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.fpsSaltAnalysis_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsSaltAnalysis_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me.fpsSaltAnalysis_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsSaltAnalysis_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsSaltAnalysis_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsSaltAnalysis_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpsSaltAnalysis_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Salt"
        Me.fpsSaltAnalysis_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "mg/l"
        Me.fpsSaltAnalysis_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.fpsSaltAnalysis_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsSaltAnalysis_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsSaltAnalysis_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsSaltAnalysis_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.fpsSaltAnalysis_Sheet1.Columns.Default.Resizable = False
        Me.fpsSaltAnalysis_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsSaltAnalysis_Sheet1.Columns.Default.Width = 64.0!
        Me.fpsSaltAnalysis_Sheet1.Columns.Get(0).Label = "Salt"
        Me.fpsSaltAnalysis_Sheet1.Columns.Get(0).StyleName = "Style1"
        Me.fpsSaltAnalysis_Sheet1.Columns.Get(0).Width = 104.0!
        Me.fpsSaltAnalysis_Sheet1.Columns.Get(1).Label = "mg/l"
        Me.fpsSaltAnalysis_Sheet1.Columns.Get(1).Width = 121.0!
        Me.fpsSaltAnalysis_Sheet1.DefaultStyleName = "Text574634437461862955241"
        Me.fpsSaltAnalysis_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.fpsSaltAnalysis_Sheet1.PrintInfo.JobName = "Over V&ertical Lines Only"
        Me.fpsSaltAnalysis_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsSaltAnalysis_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsSaltAnalysis_Sheet1.RowHeader.Columns.Get(0).Width = 18.0!
        Me.fpsSaltAnalysis_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsSaltAnalysis_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpsSaltAnalysis_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.fpsSaltAnalysis_Sheet1.RowHeader.Visible = False
        Me.fpsSaltAnalysis_Sheet1.Rows.Default.Height = 15.0!
        Me.fpsSaltAnalysis_Sheet1.Rows.Default.Resizable = False
        Me.fpsSaltAnalysis_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.fpsSaltAnalysis_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsSaltAnalysis_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpsSaltAnalysis_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmNaClSalt
        '
        Me.frmNaClSalt.BackColor = System.Drawing.SystemColors.Control
        Me.frmNaClSalt.Controls.Add(Me._optIonsOutput_3)
        Me.frmNaClSalt.Controls.Add(Me._optIonsOutput_2)
        Me.frmNaClSalt.Controls.Add(Me._optIonsOutput_SC_pic3)
        Me.frmNaClSalt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmNaClSalt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmNaClSalt.Location = New System.Drawing.Point(66, 272)
        Me.frmNaClSalt.Name = "frmNaClSalt"
        Me.frmNaClSalt.Padding = New System.Windows.Forms.Padding(0)
        Me.frmNaClSalt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmNaClSalt.Size = New System.Drawing.Size(268, 80)
        Me.frmNaClSalt.TabIndex = 1
        Me.frmNaClSalt.TabStop = False
        Me.frmNaClSalt.Text = "Equivalent ions or salt component"
        '
        '_optIonsOutput_3
        '
        Me._optIonsOutput_3.BackColor = System.Drawing.SystemColors.Control
        Me._optIonsOutput_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optIonsOutput_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optIonsOutput_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optIonsOutput.SetIndex(Me._optIonsOutput_3, CType(3, Short))
        Me._optIonsOutput_3.Location = New System.Drawing.Point(20, 18)
        Me._optIonsOutput_3.Name = "_optIonsOutput_3"
        Me._optIonsOutput_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optIonsOutput_3.Size = New System.Drawing.Size(169, 20)
        Me._optIonsOutput_3.TabIndex = 0
        Me._optIonsOutput_3.TabStop = True
        Me._optIonsOutput_3.Text = "   Na+, K+, Ca++, Cl-, Br-"
        Me._optIonsOutput_3.UseVisualStyleBackColor = False
        '
        '_optIonsOutput_2
        '
        Me._optIonsOutput_2.BackColor = System.Drawing.SystemColors.Control
        Me._optIonsOutput_2.Checked = True
        Me._optIonsOutput_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optIonsOutput_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optIonsOutput_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optIonsOutput.SetIndex(Me._optIonsOutput_2, CType(2, Short))
        Me._optIonsOutput_2.Location = New System.Drawing.Point(20, 37)
        Me._optIonsOutput_2.Name = "_optIonsOutput_2"
        Me._optIonsOutput_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optIonsOutput_2.Size = New System.Drawing.Size(169, 20)
        Me._optIonsOutput_2.TabIndex = 0
        Me._optIonsOutput_2.TabStop = True
        Me._optIonsOutput_2.Text = "   Na+, Cl-"
        Me._optIonsOutput_2.UseVisualStyleBackColor = False
        '
        '_optIonsOutput_SC_pic3
        '
        Me._optIonsOutput_SC_pic3.BackColor = System.Drawing.SystemColors.Control
        Me._optIonsOutput_SC_pic3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optIonsOutput_SC_pic3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optIonsOutput_SC_pic3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optIonsOutput_SC_pic3.Location = New System.Drawing.Point(20, 56)
        Me._optIonsOutput_SC_pic3.Name = "_optIonsOutput_SC_pic3"
        Me._optIonsOutput_SC_pic3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optIonsOutput_SC_pic3.Size = New System.Drawing.Size(169, 20)
        Me._optIonsOutput_SC_pic3.TabIndex = 0
        Me._optIonsOutput_SC_pic3.TabStop = True
        Me._optIonsOutput_SC_pic3.Text = "   Salt Pseudo-component"
        Me._optIonsOutput_SC_pic3.UseVisualStyleBackColor = False
        Me.optIonsOutput.SetIndex(Me._optIonsOutput_SC_pic3, CType(6, Short))
        '
        'framsalt
        '
        Me.framsalt.BackColor = System.Drawing.SystemColors.Control
        Me.framsalt.Controls.Add(Me.OptMole)
        Me.framsalt.Controls.Add(Me.OptMolality)
        Me.framsalt.Controls.Add(Me.OptMass)
        Me.framsalt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.framsalt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.framsalt.Location = New System.Drawing.Point(66, 192)
        Me.framsalt.Name = "framsalt"
        Me.framsalt.Padding = New System.Windows.Forms.Padding(0)
        Me.framsalt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.framsalt.Size = New System.Drawing.Size(267, 79)
        Me.framsalt.TabIndex = 0
        Me.framsalt.TabStop = False
        Me.framsalt.Text = "Salt Analysis Units"
        '
        'OptMole
        '
        Me.OptMole.BackColor = System.Drawing.SystemColors.Control
        Me.OptMole.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMole.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMole.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMole.Location = New System.Drawing.Point(20, 55)
        Me.OptMole.Name = "OptMole"
        Me.OptMole.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMole.Size = New System.Drawing.Size(185, 20)
        Me.OptMole.TabIndex = 0
        Me.OptMole.TabStop = True
        Me.OptMole.Text = "Mole % in Solution"
        Me.OptMole.UseVisualStyleBackColor = False
        '
        'OptMolality
        '
        Me.OptMolality.BackColor = System.Drawing.SystemColors.Control
        Me.OptMolality.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMolality.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMolality.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMolality.Location = New System.Drawing.Point(20, 37)
        Me.OptMolality.Name = "OptMolality"
        Me.OptMolality.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMolality.Size = New System.Drawing.Size(185, 20)
        Me.OptMolality.TabIndex = 2
        Me.OptMolality.TabStop = True
        Me.OptMolality.Text = "Molalities in Solution"
        Me.OptMolality.UseVisualStyleBackColor = False
        '
        'OptMass
        '
        Me.OptMass.BackColor = System.Drawing.SystemColors.Control
        Me.OptMass.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMass.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMass.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMass.Location = New System.Drawing.Point(20, 18)
        Me.OptMass.Name = "OptMass"
        Me.OptMass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMass.Size = New System.Drawing.Size(185, 20)
        Me.OptMass.TabIndex = 1
        Me.OptMass.TabStop = True
        Me.OptMass.Text = "Mass % in Solution"
        Me.OptMass.UseVisualStyleBackColor = False
        '
        '_picInhibitorCalc_1
        '
        Me._picInhibitorCalc_1.BackColor = System.Drawing.SystemColors.Control
        Me._picInhibitorCalc_1.Controls.Add(Me.frmWater)
        Me._picInhibitorCalc_1.Controls.Add(Me._txtInhibitorValue_5)
        Me._picInhibitorCalc_1.Controls.Add(Me._txtInhibitorValue_4)
        Me._picInhibitorCalc_1.Controls.Add(Me._txtInhibitorValue_3)
        Me._picInhibitorCalc_1.Controls.Add(Me._txtInhibitorValue_2)
        Me._picInhibitorCalc_1.Controls.Add(Me._txtInhibitorValue_1)
        Me._picInhibitorCalc_1.Controls.Add(Me.txtWater)
        Me._picInhibitorCalc_1.Controls.Add(Me.lblWaterAmountUnit)
        Me._picInhibitorCalc_1.Controls.Add(Me.lblPerOfWater)
        Me._picInhibitorCalc_1.Controls.Add(Me.lblAmount)
        Me._picInhibitorCalc_1.Controls.Add(Me._lblInhibitorName_5)
        Me._picInhibitorCalc_1.Controls.Add(Me._lblInhibitorName_4)
        Me._picInhibitorCalc_1.Controls.Add(Me._lblInhibitorName_3)
        Me._picInhibitorCalc_1.Controls.Add(Me._lblInhibitorName_2)
        Me._picInhibitorCalc_1.Controls.Add(Me._lblInhibitorName_1)
        Me._picInhibitorCalc_1.Controls.Add(Me.lblWater)
        Me._picInhibitorCalc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._picInhibitorCalc_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picInhibitorCalc_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picInhibitorCalc.SetIndex(Me._picInhibitorCalc_1, CType(1, Short))
        Me._picInhibitorCalc_1.Location = New System.Drawing.Point(14, 70)
        Me._picInhibitorCalc_1.Name = "_picInhibitorCalc_1"
        Me._picInhibitorCalc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picInhibitorCalc_1.Size = New System.Drawing.Size(407, 319)
        Me._picInhibitorCalc_1.TabIndex = 1
        Me._picInhibitorCalc_1.TabStop = True
        Me._picInhibitorCalc_1.Visible = False
        '
        'frmWater
        '
        Me.frmWater.BackColor = System.Drawing.SystemColors.Control
        Me.frmWater.Controls.Add(Me._optBasis_3)
        Me.frmWater.Controls.Add(Me._optBasis_2)
        Me.frmWater.Controls.Add(Me._optBasis_1)
        Me.frmWater.Controls.Add(Me.Label1)
        Me.frmWater.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmWater.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmWater.Location = New System.Drawing.Point(227, 158)
        Me.frmWater.Name = "frmWater"
        Me.frmWater.Padding = New System.Windows.Forms.Padding(0)
        Me.frmWater.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmWater.Size = New System.Drawing.Size(168, 109)
        Me.frmWater.TabIndex = 6
        Me.frmWater.TabStop = False
        Me.frmWater.Text = "Inhibitor concentration"
        '
        '_optBasis_3
        '
        Me._optBasis_3.BackColor = System.Drawing.SystemColors.Control
        Me._optBasis_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optBasis_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBasis_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBasis_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBasis.SetIndex(Me._optBasis_3, CType(3, Short))
        Me._optBasis_3.Location = New System.Drawing.Point(37, 62)
        Me._optBasis_3.Name = "_optBasis_3"
        Me._optBasis_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBasis_3.Size = New System.Drawing.Size(97, 20)
        Me._optBasis_3.TabIndex = 2
        Me._optBasis_3.TabStop = True
        Me._optBasis_3.Tag = "Volume"
        Me._optBasis_3.Text = "Volume %"
        Me._optBasis_3.UseVisualStyleBackColor = False
        '
        '_optBasis_2
        '
        Me._optBasis_2.BackColor = System.Drawing.SystemColors.Control
        Me._optBasis_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optBasis_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBasis_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBasis_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBasis.SetIndex(Me._optBasis_2, CType(2, Short))
        Me._optBasis_2.Location = New System.Drawing.Point(37, 42)
        Me._optBasis_2.Name = "_optBasis_2"
        Me._optBasis_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBasis_2.Size = New System.Drawing.Size(97, 20)
        Me._optBasis_2.TabIndex = 1
        Me._optBasis_2.TabStop = True
        Me._optBasis_2.Tag = "Mole"
        Me._optBasis_2.Text = "Mole %"
        Me._optBasis_2.UseVisualStyleBackColor = False
        '
        '_optBasis_1
        '
        Me._optBasis_1.BackColor = System.Drawing.SystemColors.Control
        Me._optBasis_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._optBasis_1.Checked = True
        Me._optBasis_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optBasis_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optBasis_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBasis.SetIndex(Me._optBasis_1, CType(1, Short))
        Me._optBasis_1.Location = New System.Drawing.Point(37, 22)
        Me._optBasis_1.Name = "_optBasis_1"
        Me._optBasis_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optBasis_1.Size = New System.Drawing.Size(97, 20)
        Me._optBasis_1.TabIndex = 0
        Me._optBasis_1.TabStop = True
        Me._optBasis_1.Tag = "Mass"
        Me._optBasis_1.Text = "Mass %"
        Me._optBasis_1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(18, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(145, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "(at standard conditions)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_txtInhibitorValue_5
        '
        Me._txtInhibitorValue_5.AcceptsReturn = True
        Me._txtInhibitorValue_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtInhibitorValue_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInhibitorValue_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInhibitorValue_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInhibitorValue.SetIndex(Me._txtInhibitorValue_5, CType(5, Short))
        Me._txtInhibitorValue_5.Location = New System.Drawing.Point(93, 248)
        Me._txtInhibitorValue_5.MaxLength = 0
        Me._txtInhibitorValue_5.Name = "_txtInhibitorValue_5"
        Me._txtInhibitorValue_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInhibitorValue_5.Size = New System.Drawing.Size(125, 20)
        Me._txtInhibitorValue_5.TabIndex = 5
        '
        '_txtInhibitorValue_4
        '
        Me._txtInhibitorValue_4.AcceptsReturn = True
        Me._txtInhibitorValue_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtInhibitorValue_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInhibitorValue_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInhibitorValue_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInhibitorValue.SetIndex(Me._txtInhibitorValue_4, CType(4, Short))
        Me._txtInhibitorValue_4.Location = New System.Drawing.Point(94, 224)
        Me._txtInhibitorValue_4.MaxLength = 0
        Me._txtInhibitorValue_4.Name = "_txtInhibitorValue_4"
        Me._txtInhibitorValue_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInhibitorValue_4.Size = New System.Drawing.Size(125, 20)
        Me._txtInhibitorValue_4.TabIndex = 4
        '
        '_txtInhibitorValue_3
        '
        Me._txtInhibitorValue_3.AcceptsReturn = True
        Me._txtInhibitorValue_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtInhibitorValue_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInhibitorValue_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInhibitorValue_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInhibitorValue.SetIndex(Me._txtInhibitorValue_3, CType(3, Short))
        Me._txtInhibitorValue_3.Location = New System.Drawing.Point(93, 200)
        Me._txtInhibitorValue_3.MaxLength = 0
        Me._txtInhibitorValue_3.Name = "_txtInhibitorValue_3"
        Me._txtInhibitorValue_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInhibitorValue_3.Size = New System.Drawing.Size(125, 20)
        Me._txtInhibitorValue_3.TabIndex = 3
        '
        '_txtInhibitorValue_2
        '
        Me._txtInhibitorValue_2.AcceptsReturn = True
        Me._txtInhibitorValue_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtInhibitorValue_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInhibitorValue_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInhibitorValue_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInhibitorValue.SetIndex(Me._txtInhibitorValue_2, CType(2, Short))
        Me._txtInhibitorValue_2.Location = New System.Drawing.Point(93, 176)
        Me._txtInhibitorValue_2.MaxLength = 0
        Me._txtInhibitorValue_2.Name = "_txtInhibitorValue_2"
        Me._txtInhibitorValue_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInhibitorValue_2.Size = New System.Drawing.Size(125, 20)
        Me._txtInhibitorValue_2.TabIndex = 2
        '
        '_txtInhibitorValue_1
        '
        Me._txtInhibitorValue_1.AcceptsReturn = True
        Me._txtInhibitorValue_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtInhibitorValue_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInhibitorValue_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInhibitorValue_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInhibitorValue.SetIndex(Me._txtInhibitorValue_1, CType(1, Short))
        Me._txtInhibitorValue_1.Location = New System.Drawing.Point(93, 152)
        Me._txtInhibitorValue_1.MaxLength = 0
        Me._txtInhibitorValue_1.Name = "_txtInhibitorValue_1"
        Me._txtInhibitorValue_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInhibitorValue_1.Size = New System.Drawing.Size(125, 20)
        Me._txtInhibitorValue_1.TabIndex = 1
        '
        'txtWater
        '
        Me.txtWater.AcceptsReturn = True
        Me.txtWater.BackColor = System.Drawing.SystemColors.Window
        Me.txtWater.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWater.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWater.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWater.Location = New System.Drawing.Point(82, 70)
        Me.txtWater.MaxLength = 0
        Me.txtWater.Name = "txtWater"
        Me.txtWater.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWater.Size = New System.Drawing.Size(125, 20)
        Me.txtWater.TabIndex = 0
        '
        'lblWaterAmountUnit
        '
        Me.lblWaterAmountUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblWaterAmountUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWaterAmountUnit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaterAmountUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWaterAmountUnit.Location = New System.Drawing.Point(82, 54)
        Me.lblWaterAmountUnit.Name = "lblWaterAmountUnit"
        Me.lblWaterAmountUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWaterAmountUnit.Size = New System.Drawing.Size(125, 13)
        Me.lblWaterAmountUnit.TabIndex = 41
        Me.lblWaterAmountUnit.Text = "Unit"
        Me.lblWaterAmountUnit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPerOfWater
        '
        Me.lblPerOfWater.BackColor = System.Drawing.Color.Transparent
        Me.lblPerOfWater.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPerOfWater.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPerOfWater.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPerOfWater.Location = New System.Drawing.Point(71, 132)
        Me.lblPerOfWater.Name = "lblPerOfWater"
        Me.lblPerOfWater.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPerOfWater.Size = New System.Drawing.Size(155, 17)
        Me.lblPerOfWater.TabIndex = 40
        Me.lblPerOfWater.Text = "% of water + inhibitors"
        Me.lblPerOfWater.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAmount
        '
        Me.lblAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAmount.Location = New System.Drawing.Point(82, 38)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAmount.Size = New System.Drawing.Size(125, 15)
        Me.lblAmount.TabIndex = 39
        Me.lblAmount.Text = "Amount"
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblInhibitorName_5
        '
        Me._lblInhibitorName_5.BackColor = System.Drawing.Color.Transparent
        Me._lblInhibitorName_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInhibitorName_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInhibitorName_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblInhibitorName.SetIndex(Me._lblInhibitorName_5, CType(5, Short))
        Me._lblInhibitorName_5.Location = New System.Drawing.Point(22, 250)
        Me._lblInhibitorName_5.Name = "_lblInhibitorName_5"
        Me._lblInhibitorName_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInhibitorName_5.Size = New System.Drawing.Size(67, 17)
        Me._lblInhibitorName_5.TabIndex = 29
        Me._lblInhibitorName_5.Tag = "Ethanol"
        Me._lblInhibitorName_5.Text = "Ethanol"
        '
        '_lblInhibitorName_4
        '
        Me._lblInhibitorName_4.BackColor = System.Drawing.Color.Transparent
        Me._lblInhibitorName_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInhibitorName_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInhibitorName_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblInhibitorName.SetIndex(Me._lblInhibitorName_4, CType(4, Short))
        Me._lblInhibitorName_4.Location = New System.Drawing.Point(22, 226)
        Me._lblInhibitorName_4.Name = "_lblInhibitorName_4"
        Me._lblInhibitorName_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInhibitorName_4.Size = New System.Drawing.Size(67, 17)
        Me._lblInhibitorName_4.TabIndex = 46
        Me._lblInhibitorName_4.Tag = "TEG"
        Me._lblInhibitorName_4.Text = "TEG"
        '
        '_lblInhibitorName_3
        '
        Me._lblInhibitorName_3.BackColor = System.Drawing.Color.Transparent
        Me._lblInhibitorName_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInhibitorName_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInhibitorName_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblInhibitorName.SetIndex(Me._lblInhibitorName_3, CType(3, Short))
        Me._lblInhibitorName_3.Location = New System.Drawing.Point(22, 202)
        Me._lblInhibitorName_3.Name = "_lblInhibitorName_3"
        Me._lblInhibitorName_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInhibitorName_3.Size = New System.Drawing.Size(67, 17)
        Me._lblInhibitorName_3.TabIndex = 28
        Me._lblInhibitorName_3.Tag = "DEG"
        Me._lblInhibitorName_3.Text = "DEG"
        '
        '_lblInhibitorName_2
        '
        Me._lblInhibitorName_2.BackColor = System.Drawing.Color.Transparent
        Me._lblInhibitorName_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInhibitorName_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInhibitorName_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblInhibitorName.SetIndex(Me._lblInhibitorName_2, CType(2, Short))
        Me._lblInhibitorName_2.Location = New System.Drawing.Point(22, 178)
        Me._lblInhibitorName_2.Name = "_lblInhibitorName_2"
        Me._lblInhibitorName_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInhibitorName_2.Size = New System.Drawing.Size(67, 17)
        Me._lblInhibitorName_2.TabIndex = 27
        Me._lblInhibitorName_2.Tag = "MEG"
        Me._lblInhibitorName_2.Text = "MEG"
        '
        '_lblInhibitorName_1
        '
        Me._lblInhibitorName_1.BackColor = System.Drawing.Color.Transparent
        Me._lblInhibitorName_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblInhibitorName_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInhibitorName_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblInhibitorName.SetIndex(Me._lblInhibitorName_1, CType(1, Short))
        Me._lblInhibitorName_1.Location = New System.Drawing.Point(22, 154)
        Me._lblInhibitorName_1.Name = "_lblInhibitorName_1"
        Me._lblInhibitorName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblInhibitorName_1.Size = New System.Drawing.Size(67, 17)
        Me._lblInhibitorName_1.TabIndex = 26
        Me._lblInhibitorName_1.Tag = "Methanol"
        Me._lblInhibitorName_1.Text = "Methanol"
        '
        'lblWater
        '
        Me.lblWater.BackColor = System.Drawing.Color.Transparent
        Me.lblWater.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWater.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWater.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblWater.Location = New System.Drawing.Point(22, 72)
        Me.lblWater.Name = "lblWater"
        Me.lblWater.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWater.Size = New System.Drawing.Size(67, 17)
        Me.lblWater.TabIndex = 25
        Me.lblWater.Text = "Water"
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClear.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClear.Location = New System.Drawing.Point(32, 488)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClear.Size = New System.Drawing.Size(71, 23)
        Me.cmdClear.TabIndex = 5
        Me.cmdClear.Text = "&Clear"
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        'cboDataBank
        '
        Me.cboDataBank.BackColor = System.Drawing.SystemColors.Window
        Me.cboDataBank.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDataBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataBank.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDataBank.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDataBank.Location = New System.Drawing.Point(118, MAXSALTS)
        Me.cboDataBank.Name = "cboDataBank"
        Me.cboDataBank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDataBank.Size = New System.Drawing.Size(263, 22)
        Me.cboDataBank.TabIndex = 42
        '
        'cmdUnits
        '
        Me.cmdUnits.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUnits.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUnits.Location = New System.Drawing.Point(142, 489)
        Me.cmdUnits.Name = "cmdUnits"
        Me.cmdUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUnits.Size = New System.Drawing.Size(71, 22)
        Me.cmdUnits.TabIndex = 6
        Me.cmdUnits.Text = "&Units"
        Me.cmdUnits.UseVisualStyleBackColor = False
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(252, 488)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(69, 23)
        Me.cmdAdd.TabIndex = 7
        Me.cmdAdd.Text = "&Add"
        Me.cmdAdd.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(360, 488)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(71, 23)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lblDataBank
        '
        Me.lblDataBank.BackColor = System.Drawing.Color.Transparent
        Me.lblDataBank.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDataBank.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataBank.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDataBank.Location = New System.Drawing.Point(48, 12)
        Me.lblDataBank.Name = "lblDataBank"
        Me.lblDataBank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDataBank.Size = New System.Drawing.Size(67, 17)
        Me.lblDataBank.TabIndex = 24
        Me.lblDataBank.Text = "Data Bank"
        '
        'tbsInhibitorCalc
        '
        Me.tbsInhibitorCalc.Controls.Add(Me.tab_alcohols)
        Me.tbsInhibitorCalc.Controls.Add(Me.tab_elec)
        Me.tbsInhibitorCalc.ItemSize = New System.Drawing.Size(140, 19)
        Me.tbsInhibitorCalc.Location = New System.Drawing.Point(8, 40)
        Me.tbsInhibitorCalc.Name = "tbsInhibitorCalc"
        Me.tbsInhibitorCalc.SelectedIndex = 0
        Me.tbsInhibitorCalc.Size = New System.Drawing.Size(445, 434)
        Me.tbsInhibitorCalc.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tbsInhibitorCalc.TabIndex = 0
        '
        'tab_alcohols
        '
        Me.tab_alcohols.Location = New System.Drawing.Point(4, 23)
        Me.tab_alcohols.Name = "tab_alcohols"
        Me.tab_alcohols.Size = New System.Drawing.Size(437, 407)
        Me.tab_alcohols.TabIndex = 0
        Me.tab_alcohols.Text = "Alcohols / Glycols"
        Me.tab_alcohols.UseVisualStyleBackColor = True
        '
        'tab_elec
        '
        Me.tab_elec.Location = New System.Drawing.Point(4, 23)
        Me.tab_elec.Name = "tab_elec"
        Me.tab_elec.Size = New System.Drawing.Size(437, 407)
        Me.tab_elec.TabIndex = 2
        Me.tab_elec.Text = "Salts / Ions"
        Me.tab_elec.UseVisualStyleBackColor = True
        '
        'frmInhibitorCalc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(472, 540)
        Me.Controls.Add(Me._picInhibitorCalc_1)
        Me.Controls.Add(Me._picInhibitorCalc_2)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cboDataBank)
        Me.Controls.Add(Me.cmdUnits)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblDataBank)
        Me.Controls.Add(Me.tbsInhibitorCalc)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(178, 77)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInhibitorCalc"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Inhibitor/Salt Calculator "
        Me._picInhibitorCalc_2.ResumeLayout(False)
        Me._picSalinityCalc_1.ResumeLayout(False)
        Me._picSalinityCalc_1.PerformLayout()
        Me.frmNaClEq.ResumeLayout(False)
        CType(Me.fpsIonAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsIonAnalysis_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._picSalinityCalc_2.ResumeLayout(False)
        Me._picSalinityCalc_2.PerformLayout()
        Me.frm_SaltModel_pic2.ResumeLayout(False)
        Me.tbsSalinityCalc.ResumeLayout(False)
        Me._picSalinityCalc_3.ResumeLayout(False)
        CType(Me.fpsSaltAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsSaltAnalysis_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmNaClSalt.ResumeLayout(False)
        Me.framsalt.ResumeLayout(False)
        Me._picInhibitorCalc_1.ResumeLayout(False)
        Me._picInhibitorCalc_1.PerformLayout()
        Me.frmWater.ResumeLayout(False)
        CType(Me.lblInhibitorName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optBasis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optIonsOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInhibitorCalc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSalinityCalc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInhibitorValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbsInhibitorCalc.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
