Imports System.ComponentModel
Partial Class frmPVTLabFluidAnalysisNPar
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim FocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim ScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color466634405532275434816", "DataAreaDefault")
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text574634405532275434816", "DataAreaDefault")
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim ScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color466634405519927212300", "DataAreaDefault")
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text574634405519927368550", "DataAreaDefault")
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim ScrollBarRenderer5 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color466634405508252382002", "DataAreaDefault")
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text574634405508253163267", "DataAreaDefault")
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ScrollBarRenderer6 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim ScrollBarRenderer7 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color466634405417931226234", "DataAreaDefault")
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text574634405417931226234", "DataAreaDefault")
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ScrollBarRenderer8 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim ScrollBarRenderer9 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim NamedStyle9 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color409634405411807160384", "DataAreaDefault")
        Dim NamedStyle10 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text517634405411807160384", "DataAreaDefault")
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ScrollBarRenderer10 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim ScrollBarRenderer11 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim NamedStyle11 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color409634405389180753152", "DataAreaDefault")
        Dim NamedStyle12 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text517634405389181534402", "DataAreaDefault")
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance6 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ScrollBarRenderer12 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPVTLabFluidAnalysisNPar))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._fraContainer_4 = New System.Windows.Forms.Panel()
        Me._fpsComponents_4 = New FarPoint.Win.Spread.FpSpread()
        Me._fpsComponents_4_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me._txtTotPerParaffin_4 = New System.Windows.Forms.TextBox()
        Me._txtTotPerLiq_4 = New System.Windows.Forms.TextBox()
        Me._txtTotPerGas_4 = New System.Windows.Forms.TextBox()
        Me._cboSeparatorLiquid_4 = New System.Windows.Forms.ComboBox()
        Me._cboSeparatorGas_4 = New System.Windows.Forms.ComboBox()
        Me._cmdDelete_4 = New System.Windows.Forms.Button()
        Me._cmdInsert_4 = New System.Windows.Forms.Button()
        Me._lblParaffin_4 = New System.Windows.Forms.Label()
        Me._lblSeparatorLiquid_4 = New System.Windows.Forms.Label()
        Me._lblSeparatorGas_4 = New System.Windows.Forms.Label()
        Me._lblnParaffins_4 = New System.Windows.Forms.Label()
        Me._lblTotalPer_4 = New System.Windows.Forms.Label()
        Me._lblComponents_4 = New System.Windows.Forms.Label()
        Me._fraContainer_3 = New System.Windows.Forms.Panel()
        Me._fpsComponents_3 = New FarPoint.Win.Spread.FpSpread()
        Me._fpsComponents_3_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me._txtTotPerParaffin_3 = New System.Windows.Forms.TextBox()
        Me._txtTotPerLiq_3 = New System.Windows.Forms.TextBox()
        Me._txtTotPerGas_3 = New System.Windows.Forms.TextBox()
        Me._cboSeparatorLiquid_3 = New System.Windows.Forms.ComboBox()
        Me._cboSeparatorPara_3 = New System.Windows.Forms.ComboBox()
        Me._cboSeparatorGas_3 = New System.Windows.Forms.ComboBox()
        Me._cmdInsert_3 = New System.Windows.Forms.Button()
        Me._cmdDelete_3 = New System.Windows.Forms.Button()
        Me._lblSeparatorLiquid_3 = New System.Windows.Forms.Label()
        Me._lblSeparatorGas_3 = New System.Windows.Forms.Label()
        Me._lblnParaffins_3 = New System.Windows.Forms.Label()
        Me._lblTotalPer_3 = New System.Windows.Forms.Label()
        Me._lblComponents_3 = New System.Windows.Forms.Label()
        Me._fraContainer_2 = New System.Windows.Forms.Panel()
        Me._fpsComponents_2 = New FarPoint.Win.Spread.FpSpread()
        Me._fpsComponents_2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me._txtTotPerLiq_2 = New System.Windows.Forms.TextBox()
        Me._txtTotPerParaffin_2 = New System.Windows.Forms.TextBox()
        Me._cboSeparatorLiquid_2 = New System.Windows.Forms.ComboBox()
        Me._cmdDelete_2 = New System.Windows.Forms.Button()
        Me._cmdInsert_2 = New System.Windows.Forms.Button()
        Me._lblParaffin_2 = New System.Windows.Forms.Label()
        Me._lblSeparatorLiquid_2 = New System.Windows.Forms.Label()
        Me._lblnParaffins_2 = New System.Windows.Forms.Label()
        Me._lblTotalPer_2 = New System.Windows.Forms.Label()
        Me._lblComponents_2 = New System.Windows.Forms.Label()
        Me._fraContainer_1 = New System.Windows.Forms.Panel()
        Me._fpsComponents_1 = New FarPoint.Win.Spread.FpSpread()
        Me._fpsComponents_1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me._txtTotPerLiq_1 = New System.Windows.Forms.TextBox()
        Me._txtTotPerParaffin_1 = New System.Windows.Forms.TextBox()
        Me._cboSeparatorLiquid_1 = New System.Windows.Forms.ComboBox()
        Me._cboSeparatorPara_1 = New System.Windows.Forms.ComboBox()
        Me._cmdDelete_1 = New System.Windows.Forms.Button()
        Me._cmdInsert_1 = New System.Windows.Forms.Button()
        Me._lblSeparatorLiquid_1 = New System.Windows.Forms.Label()
        Me._lblnParaffins_1 = New System.Windows.Forms.Label()
        Me._lblTotalPer_1 = New System.Windows.Forms.Label()
        Me._lblComponents_1 = New System.Windows.Forms.Label()
        Me.cbxDisplaySCN = New System.Windows.Forms.CheckBox()
        Me.fraCommon = New System.Windows.Forms.Panel()
        Me._fpsDefCuts_1 = New FarPoint.Win.Spread.FpSpread()
        Me._fpsDefCuts_1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me._fpsDefCuts_0 = New FarPoint.Win.Spread.FpSpread()
        Me._fpsDefCuts_0_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.frame6 = New System.Windows.Forms.GroupBox()
        Me.chkAPIdeg = New System.Windows.Forms.CheckBox()
        Me.optSgSTOil = New System.Windows.Forms.RadioButton()
        Me.optSgHeavSCN = New System.Windows.Forms.RadioButton()
        Me.optSgTotLiq = New System.Windows.Forms.RadioButton()
        Me.txtSG = New System.Windows.Forms.TextBox()
        Me.frame2 = New System.Windows.Forms.GroupBox()
        Me.optSTOil = New System.Windows.Forms.RadioButton()
        Me.txtMW = New System.Windows.Forms.TextBox()
        Me.optTotLiq = New System.Windows.Forms.RadioButton()
        Me.optHeavSCN = New System.Windows.Forms.RadioButton()
        Me.fraRecombFluid = New System.Windows.Forms.GroupBox()
        Me.cboTotalAmountFluid = New System.Windows.Forms.ComboBox()
        Me.txtTotalAmtFluid = New System.Windows.Forms.TextBox()
        Me.txtGOR = New System.Windows.Forms.TextBox()
        Me.cboGOR = New System.Windows.Forms.ComboBox()
        Me.lblTotalAmtFluid = New System.Windows.Forms.Label()
        Me.lblGOR = New System.Windows.Forms.Label()
        Me.frame5 = New System.Windows.Forms.GroupBox()
        Me.txtStartNPComp = New System.Windows.Forms.TextBox()
        Me.txtStartComp = New System.Windows.Forms.TextBox()
        Me.NUpDnStartNPComp = New CustomNumericUpDown()
        Me.NUpDnStartComp = New CustomNumericUpDown()
        Me.NUpDnNoOfNPComp = New System.Windows.Forms.NumericUpDown()
        Me.NUpDnNoOfComp = New System.Windows.Forms.NumericUpDown()
        Me._cmdDefCutsRollup_1 = New System.Windows.Forms.Button()
        Me._cmdDefCutsRollup_0 = New System.Windows.Forms.Button()
        Me._cbxUserDefCuts_1 = New System.Windows.Forms.CheckBox()
        Me._cbxUserDefCuts_0 = New System.Windows.Forms.CheckBox()
        Me._cmdDefCuts_0 = New System.Windows.Forms.Button()
        Me._cmdDefCuts_1 = New System.Windows.Forms.Button()
        Me.lblUsrDefCuts = New System.Windows.Forms.Label()
        Me.lblNPara2 = New System.Windows.Forms.Label()
        Me.lblNPara1 = New System.Windows.Forms.Label()
        Me.lblPsedoReqd = New System.Windows.Forms.Label()
        Me.lblStartPsedo = New System.Windows.Forms.Label()
        Me.frame4 = New System.Windows.Forms.GroupBox()
        Me.cbxEstWaxContent = New System.Windows.Forms.CheckBox()
        Me.txtTotWaxContent = New System.Windows.Forms.TextBox()
        Me.lblTotWaxContentUnit = New System.Windows.Forms.Label()
        Me.frame1 = New System.Windows.Forms.GroupBox()
        Me.cbxWaterPresent = New System.Windows.Forms.CheckBox()
        Me.txtWaterCut = New System.Windows.Forms.TextBox()
        Me.lblunit = New System.Windows.Forms.Label()
        Me.frame3 = New System.Windows.Forms.GroupBox()
        Me.optEstimateSARA = New System.Windows.Forms.CheckBox()
        Me.txtSaturates = New System.Windows.Forms.TextBox()
        Me.txtAromatics = New System.Windows.Forms.TextBox()
        Me.txtResins = New System.Windows.Forms.TextBox()
        Me.txtAsphaltenes = New System.Windows.Forms.TextBox()
        Me.lblEstimateRA = New System.Windows.Forms.Label()
        Me.lblSaturates = New System.Windows.Forms.Label()
        Me.lblAromatics = New System.Windows.Forms.Label()
        Me.lblResins = New System.Windows.Forms.Label()
        Me._lblAsphaltenes_0 = New System.Windows.Forms.Label()
        Me.lblSARAUnit = New System.Windows.Forms.Label()
        Me.cboAnalMethod = New System.Windows.Forms.ComboBox()
        Me.cboDataSource = New System.Windows.Forms.ComboBox()
        Me.cmdCharacterisation = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblAnalMethod = New System.Windows.Forms.Label()
        Me.lblDataSource = New System.Windows.Forms.Label()
        Me.cboSeparatorGas = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cboSeparatorLiquid = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cboSeparatorPara = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.cbxUserDefCuts = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.cmdDefCuts = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdDefCutsRollup = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdDelete = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.cmdInsert = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.fraContainer = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.lblAsphaltenes = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblComponents = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblParaffin = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblSeparatorGas = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblSeparatorLiquid = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblTotalPer = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblnParaffins = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtTotPerGas = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtTotPerLiq = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtTotPerParaffin = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.tbsPVTAnalysis = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me._fraContainer_4.SuspendLayout()
        CType(Me._fpsComponents_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._fpsComponents_4_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraContainer_3.SuspendLayout()
        CType(Me._fpsComponents_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._fpsComponents_3_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraContainer_2.SuspendLayout()
        CType(Me._fpsComponents_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._fpsComponents_2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraContainer_1.SuspendLayout()
        CType(Me._fpsComponents_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._fpsComponents_1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCommon.SuspendLayout()
        CType(Me._fpsDefCuts_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._fpsDefCuts_1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._fpsDefCuts_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._fpsDefCuts_0_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frame6.SuspendLayout()
        Me.frame2.SuspendLayout()
        Me.fraRecombFluid.SuspendLayout()
        Me.frame5.SuspendLayout()
        CType(Me.NUpDnStartNPComp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnStartComp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnNoOfNPComp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnNoOfComp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frame4.SuspendLayout()
        Me.frame1.SuspendLayout()
        Me.frame3.SuspendLayout()
        CType(Me.cboSeparatorGas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSeparatorLiquid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSeparatorPara, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbxUserDefCuts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdDefCuts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdDefCutsRollup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdInsert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fraContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAsphaltenes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblComponents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblParaffin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSeparatorGas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSeparatorLiquid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTotalPer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblnParaffins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotPerGas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotPerLiq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotPerParaffin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbsPVTAnalysis.SuspendLayout()
        Me.SuspendLayout()
        '
        '_fraContainer_4
        '
        Me._fraContainer_4.BackColor = System.Drawing.SystemColors.Control
        Me._fraContainer_4.Controls.Add(Me._fpsComponents_4)
        Me._fraContainer_4.Controls.Add(Me._txtTotPerParaffin_4)
        Me._fraContainer_4.Controls.Add(Me._txtTotPerLiq_4)
        Me._fraContainer_4.Controls.Add(Me._txtTotPerGas_4)
        Me._fraContainer_4.Controls.Add(Me._cboSeparatorLiquid_4)
        Me._fraContainer_4.Controls.Add(Me._cboSeparatorGas_4)
        Me._fraContainer_4.Controls.Add(Me._cmdDelete_4)
        Me._fraContainer_4.Controls.Add(Me._cmdInsert_4)
        Me._fraContainer_4.Controls.Add(Me._lblParaffin_4)
        Me._fraContainer_4.Controls.Add(Me._lblSeparatorLiquid_4)
        Me._fraContainer_4.Controls.Add(Me._lblSeparatorGas_4)
        Me._fraContainer_4.Controls.Add(Me._lblnParaffins_4)
        Me._fraContainer_4.Controls.Add(Me._lblTotalPer_4)
        Me._fraContainer_4.Controls.Add(Me._lblComponents_4)
        Me._fraContainer_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraContainer_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraContainer_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraContainer.SetIndex(Me._fraContainer_4, CType(4, Short))
        Me._fraContainer_4.Location = New System.Drawing.Point(12, 83)
        Me._fraContainer_4.Name = "_fraContainer_4"
        Me._fraContainer_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraContainer_4.Size = New System.Drawing.Size(393, 421)
        Me._fraContainer_4.TabIndex = 89
        Me._fraContainer_4.Text = "Frame4"
        '
        '_fpsComponents_4
        '
        Me._fpsComponents_4.AccessibleDescription = "_fpsComponents_4, Sheet1, Row 0, Column 0, "
        Me._fpsComponents_4.AllowUndo = False
        Me._fpsComponents_4.AutoClipboard = False
        Me._fpsComponents_4.BackColor = System.Drawing.Color.White
        Me._fpsComponents_4.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me._fpsComponents_4.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsComponents_4.EditModeReplace = True
        Me._fpsComponents_4.FocusRenderer = FocusIndicatorRenderer1
        Me._fpsComponents_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fpsComponents_4.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsComponents_4.HorizontalScrollBar.Name = ""
        Me._fpsComponents_4.HorizontalScrollBar.Renderer = ScrollBarRenderer1
        Me._fpsComponents_4.HorizontalScrollBar.TabIndex = 6
        Me._fpsComponents_4.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me._fpsComponents_4.Location = New System.Drawing.Point(4, 72)
        Me._fpsComponents_4.Name = "_fpsComponents_4"
        NamedStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle1.Parent = "DataAreaDefault"
        TextCellType1.MaxLength = 32000
        NamedStyle2.CellType = TextCellType1
        NamedStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle2.Parent = "DataAreaDefault"
        NamedStyle2.Renderer = TextCellType1
        Me._fpsComponents_4.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2})
        Me._fpsComponents_4.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsComponents_4.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me._fpsComponents_4_Sheet1})
        Me._fpsComponents_4.Size = New System.Drawing.Size(383, 273)
        Me._fpsComponents_4.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me._fpsComponents_4.TabIndex = 109
        Me._fpsComponents_4.TabStripRatio = 0.6R
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me._fpsComponents_4.TextTipAppearance = TipAppearance1
        Me._fpsComponents_4.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsComponents_4.VerticalScrollBar.Name = ""
        Me._fpsComponents_4.VerticalScrollBar.Renderer = ScrollBarRenderer2
        Me._fpsComponents_4.VerticalScrollBar.TabIndex = 7
        Me._fpsComponents_4.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me._fpsComponents_4.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        '_fpsComponents_4_Sheet1
        '
        Me._fpsComponents_4_Sheet1.Reset()
        Me._fpsComponents_4_Sheet1.SheetName = "Sheet1"
        Me._fpsComponents_4_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me._fpsComponents_4_Sheet1.ColumnCount = 4
        Me._fpsComponents_4_Sheet1.RowCount = 1
        Me._fpsComponents_4_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me._fpsComponents_4_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsComponents_4_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me._fpsComponents_4_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_4_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsComponents_4_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_4_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me._fpsComponents_4_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me._fpsComponents_4_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me._fpsComponents_4_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsComponents_4_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_4_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsComponents_4_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me._fpsComponents_4_Sheet1.ColumnHeader.Visible = False
        Me._fpsComponents_4_Sheet1.Columns.Default.Resizable = False
        Me._fpsComponents_4_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsComponents_4_Sheet1.Columns.Default.Width = 64.0!
        Me._fpsComponents_4_Sheet1.Columns.Get(0).Width = 128.0!
        Me._fpsComponents_4_Sheet1.Columns.Get(1).Width = 77.0!
        Me._fpsComponents_4_Sheet1.Columns.Get(2).Width = 73.0!
        Me._fpsComponents_4_Sheet1.Columns.Get(3).Width = 83.0!
        Me._fpsComponents_4_Sheet1.DefaultStyleName = "Text574634405532275434816"
        Me._fpsComponents_4_Sheet1.PrintInfo.JobName = "Over V&ertical Lines Only"
        Me._fpsComponents_4_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me._fpsComponents_4_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me._fpsComponents_4_Sheet1.RowHeader.Columns.Get(0).Width = 18.0!
        Me._fpsComponents_4_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_4_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me._fpsComponents_4_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me._fpsComponents_4_Sheet1.Rows.Default.Height = 16.0!
        Me._fpsComponents_4_Sheet1.Rows.Default.Resizable = False
        Me._fpsComponents_4_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me._fpsComponents_4_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_4_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me._fpsComponents_4_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        '_txtTotPerParaffin_4
        '
        Me._txtTotPerParaffin_4.AcceptsReturn = True
        Me._txtTotPerParaffin_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerParaffin_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerParaffin_4.Enabled = False
        Me._txtTotPerParaffin_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerParaffin_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerParaffin.SetIndex(Me._txtTotPerParaffin_4, CType(4, Short))
        Me._txtTotPerParaffin_4.Location = New System.Drawing.Point(228, 394)
        Me._txtTotPerParaffin_4.MaxLength = 0
        Me._txtTotPerParaffin_4.Name = "_txtTotPerParaffin_4"
        Me._txtTotPerParaffin_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerParaffin_4.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerParaffin_4.TabIndex = 100
        Me._txtTotPerParaffin_4.Visible = False
        '
        '_txtTotPerLiq_4
        '
        Me._txtTotPerLiq_4.AcceptsReturn = True
        Me._txtTotPerLiq_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerLiq_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerLiq_4.Enabled = False
        Me._txtTotPerLiq_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerLiq_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerLiq.SetIndex(Me._txtTotPerLiq_4, CType(4, Short))
        Me._txtTotPerLiq_4.Location = New System.Drawing.Point(302, 394)
        Me._txtTotPerLiq_4.MaxLength = 0
        Me._txtTotPerLiq_4.Name = "_txtTotPerLiq_4"
        Me._txtTotPerLiq_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerLiq_4.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerLiq_4.TabIndex = 91
        '
        '_txtTotPerGas_4
        '
        Me._txtTotPerGas_4.AcceptsReturn = True
        Me._txtTotPerGas_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerGas_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerGas_4.Enabled = False
        Me._txtTotPerGas_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerGas_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerGas.SetIndex(Me._txtTotPerGas_4, CType(4, Short))
        Me._txtTotPerGas_4.Location = New System.Drawing.Point(154, 394)
        Me._txtTotPerGas_4.MaxLength = 0
        Me._txtTotPerGas_4.Name = "_txtTotPerGas_4"
        Me._txtTotPerGas_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerGas_4.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerGas_4.TabIndex = 90
        '
        '_cboSeparatorLiquid_4
        '
        Me._cboSeparatorLiquid_4.BackColor = System.Drawing.SystemColors.Control
        Me._cboSeparatorLiquid_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSeparatorLiquid_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSeparatorLiquid_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboSeparatorLiquid_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSeparatorLiquid.SetIndex(Me._cboSeparatorLiquid_4, CType(4, Short))
        Me._cboSeparatorLiquid_4.Location = New System.Drawing.Point(301, 52)
        Me._cboSeparatorLiquid_4.Name = "_cboSeparatorLiquid_4"
        Me._cboSeparatorLiquid_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSeparatorLiquid_4.Size = New System.Drawing.Size(84, 22)
        Me._cboSeparatorLiquid_4.TabIndex = 56
        '
        '_cboSeparatorGas_4
        '
        Me._cboSeparatorGas_4.BackColor = System.Drawing.SystemColors.Control
        Me._cboSeparatorGas_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSeparatorGas_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSeparatorGas_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboSeparatorGas_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSeparatorGas.SetIndex(Me._cboSeparatorGas_4, CType(4, Short))
        Me._cboSeparatorGas_4.Location = New System.Drawing.Point(150, 52)
        Me._cboSeparatorGas_4.Name = "_cboSeparatorGas_4"
        Me._cboSeparatorGas_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSeparatorGas_4.Size = New System.Drawing.Size(79, 22)
        Me._cboSeparatorGas_4.TabIndex = 55
        '
        '_cmdDelete_4
        '
        Me._cmdDelete_4.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDelete_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDelete_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDelete_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.SetIndex(Me._cmdDelete_4, CType(4, Short))
        Me._cmdDelete_4.Location = New System.Drawing.Point(4, 28)
        Me._cmdDelete_4.Name = "_cmdDelete_4"
        Me._cmdDelete_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDelete_4.Size = New System.Drawing.Size(148, 23)
        Me._cmdDelete_4.TabIndex = 54
        Me._cmdDelete_4.Text = "Component &Delete"
        Me._cmdDelete_4.UseVisualStyleBackColor = False
        '
        '_cmdInsert_4
        '
        Me._cmdInsert_4.BackColor = System.Drawing.SystemColors.Control
        Me._cmdInsert_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdInsert_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdInsert_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInsert.SetIndex(Me._cmdInsert_4, CType(4, Short))
        Me._cmdInsert_4.Location = New System.Drawing.Point(4, 4)
        Me._cmdInsert_4.Name = "_cmdInsert_4"
        Me._cmdInsert_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdInsert_4.Size = New System.Drawing.Size(148, 23)
        Me._cmdInsert_4.TabIndex = 53
        Me._cmdInsert_4.Text = "Component &Insert"
        Me._cmdInsert_4.UseVisualStyleBackColor = False
        '
        '_lblParaffin_4
        '
        Me._lblParaffin_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblParaffin_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblParaffin_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParaffin_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParaffin_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParaffin.SetIndex(Me._lblParaffin_4, CType(4, Short))
        Me._lblParaffin_4.Location = New System.Drawing.Point(228, 52)
        Me._lblParaffin_4.Name = "_lblParaffin_4"
        Me._lblParaffin_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParaffin_4.Size = New System.Drawing.Size(76, 20)
        Me._lblParaffin_4.TabIndex = 52
        '
        '_lblSeparatorLiquid_4
        '
        Me._lblSeparatorLiquid_4.BackColor = System.Drawing.Color.Transparent
        Me._lblSeparatorLiquid_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSeparatorLiquid_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSeparatorLiquid_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSeparatorLiquid.SetIndex(Me._lblSeparatorLiquid_4, CType(4, Short))
        Me._lblSeparatorLiquid_4.Location = New System.Drawing.Point(298, 10)
        Me._lblSeparatorLiquid_4.Name = "_lblSeparatorLiquid_4"
        Me._lblSeparatorLiquid_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSeparatorLiquid_4.Size = New System.Drawing.Size(92, 40)
        Me._lblSeparatorLiquid_4.TabIndex = 82
        Me._lblSeparatorLiquid_4.Text = "Total Liquid Components"
        Me._lblSeparatorLiquid_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '_lblSeparatorGas_4
        '
        Me._lblSeparatorGas_4.BackColor = System.Drawing.Color.Transparent
        Me._lblSeparatorGas_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSeparatorGas_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSeparatorGas_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSeparatorGas.SetIndex(Me._lblSeparatorGas_4, CType(4, Short))
        Me._lblSeparatorGas_4.Location = New System.Drawing.Point(162, 35)
        Me._lblSeparatorGas_4.Name = "_lblSeparatorGas_4"
        Me._lblSeparatorGas_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSeparatorGas_4.Size = New System.Drawing.Size(47, 13)
        Me._lblSeparatorGas_4.TabIndex = 119
        Me._lblSeparatorGas_4.Text = "Gas"
        Me._lblSeparatorGas_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblnParaffins_4
        '
        Me._lblnParaffins_4.BackColor = System.Drawing.Color.Transparent
        Me._lblnParaffins_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblnParaffins_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblnParaffins_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblnParaffins.SetIndex(Me._lblnParaffins_4, CType(4, Short))
        Me._lblnParaffins_4.Location = New System.Drawing.Point(226, 4)
        Me._lblnParaffins_4.Name = "_lblnParaffins_4"
        Me._lblnParaffins_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblnParaffins_4.Size = New System.Drawing.Size(70, 48)
        Me._lblnParaffins_4.TabIndex = 83
        Me._lblnParaffins_4.Text = "n-Paraffin fraction of liquid SCN"
        Me._lblnParaffins_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '_lblTotalPer_4
        '
        Me._lblTotalPer_4.BackColor = System.Drawing.Color.Transparent
        Me._lblTotalPer_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTotalPer_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotalPer_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalPer.SetIndex(Me._lblTotalPer_4, CType(4, Short))
        Me._lblTotalPer_4.Location = New System.Drawing.Point(14, 396)
        Me._lblTotalPer_4.Name = "_lblTotalPer_4"
        Me._lblTotalPer_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTotalPer_4.Size = New System.Drawing.Size(124, 17)
        Me._lblTotalPer_4.TabIndex = 0
        Me._lblTotalPer_4.Text = "Total    %"
        Me._lblTotalPer_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblComponents_4
        '
        Me._lblComponents_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblComponents_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblComponents_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblComponents_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblComponents_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblComponents.SetIndex(Me._lblComponents_4, CType(4, Short))
        Me._lblComponents_4.Location = New System.Drawing.Point(4, 52)
        Me._lblComponents_4.Name = "_lblComponents_4"
        Me._lblComponents_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblComponents_4.Size = New System.Drawing.Size(147, 21)
        Me._lblComponents_4.TabIndex = 92
        Me._lblComponents_4.Text = "Components"
        Me._lblComponents_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_fraContainer_3
        '
        Me._fraContainer_3.BackColor = System.Drawing.SystemColors.Control
        Me._fraContainer_3.Controls.Add(Me._fpsComponents_3)
        Me._fraContainer_3.Controls.Add(Me._txtTotPerParaffin_3)
        Me._fraContainer_3.Controls.Add(Me._txtTotPerLiq_3)
        Me._fraContainer_3.Controls.Add(Me._txtTotPerGas_3)
        Me._fraContainer_3.Controls.Add(Me._cboSeparatorLiquid_3)
        Me._fraContainer_3.Controls.Add(Me._cboSeparatorPara_3)
        Me._fraContainer_3.Controls.Add(Me._cboSeparatorGas_3)
        Me._fraContainer_3.Controls.Add(Me._cmdInsert_3)
        Me._fraContainer_3.Controls.Add(Me._cmdDelete_3)
        Me._fraContainer_3.Controls.Add(Me._lblSeparatorLiquid_3)
        Me._fraContainer_3.Controls.Add(Me._lblSeparatorGas_3)
        Me._fraContainer_3.Controls.Add(Me._lblnParaffins_3)
        Me._fraContainer_3.Controls.Add(Me._lblTotalPer_3)
        Me._fraContainer_3.Controls.Add(Me._lblComponents_3)
        Me._fraContainer_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraContainer_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraContainer_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraContainer.SetIndex(Me._fraContainer_3, CType(3, Short))
        Me._fraContainer_3.Location = New System.Drawing.Point(12, 85)
        Me._fraContainer_3.Name = "_fraContainer_3"
        Me._fraContainer_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraContainer_3.Size = New System.Drawing.Size(393, 422)
        Me._fraContainer_3.TabIndex = 84
        Me._fraContainer_3.Text = "Frame3"
        '
        '_fpsComponents_3
        '
        Me._fpsComponents_3.AccessibleDescription = "_fpsComponents_3, Sheet1, Row 0, Column 0, "
        Me._fpsComponents_3.AllowUndo = False
        Me._fpsComponents_3.AutoClipboard = False
        Me._fpsComponents_3.BackColor = System.Drawing.Color.White
        Me._fpsComponents_3.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me._fpsComponents_3.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsComponents_3.EditModeReplace = True
        Me._fpsComponents_3.FocusRenderer = FocusIndicatorRenderer1
        Me._fpsComponents_3.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsComponents_3.HorizontalScrollBar.Name = ""
        Me._fpsComponents_3.HorizontalScrollBar.Renderer = ScrollBarRenderer3
        Me._fpsComponents_3.HorizontalScrollBar.TabIndex = 16
        Me._fpsComponents_3.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me._fpsComponents_3.Location = New System.Drawing.Point(4, 72)
        Me._fpsComponents_3.Name = "_fpsComponents_3"
        NamedStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle3.Parent = "DataAreaDefault"
        TextCellType2.MaxLength = 32000
        NamedStyle4.CellType = TextCellType2
        NamedStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle4.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle4.Parent = "DataAreaDefault"
        NamedStyle4.Renderer = TextCellType2
        Me._fpsComponents_3.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle3, NamedStyle4})
        Me._fpsComponents_3.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsComponents_3.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me._fpsComponents_3_Sheet1})
        Me._fpsComponents_3.Size = New System.Drawing.Size(383, 273)
        Me._fpsComponents_3.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me._fpsComponents_3.TabIndex = 115
        Me._fpsComponents_3.TabStripRatio = 0.6R
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me._fpsComponents_3.TextTipAppearance = TipAppearance2
        Me._fpsComponents_3.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsComponents_3.VerticalScrollBar.Name = ""
        Me._fpsComponents_3.VerticalScrollBar.Renderer = ScrollBarRenderer4
        Me._fpsComponents_3.VerticalScrollBar.TabIndex = 17
        Me._fpsComponents_3.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me._fpsComponents_3.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        '_fpsComponents_3_Sheet1
        '
        Me._fpsComponents_3_Sheet1.Reset()
        Me._fpsComponents_3_Sheet1.SheetName = "Sheet1"
        Me._fpsComponents_3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me._fpsComponents_3_Sheet1.ColumnCount = 4
        Me._fpsComponents_3_Sheet1.RowCount = 1
        Me._fpsComponents_3_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me._fpsComponents_3_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsComponents_3_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me._fpsComponents_3_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_3_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsComponents_3_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_3_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me._fpsComponents_3_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me._fpsComponents_3_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me._fpsComponents_3_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsComponents_3_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_3_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsComponents_3_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me._fpsComponents_3_Sheet1.ColumnHeader.Visible = False
        Me._fpsComponents_3_Sheet1.Columns.Default.Resizable = False
        Me._fpsComponents_3_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsComponents_3_Sheet1.Columns.Default.Width = 64.0!
        Me._fpsComponents_3_Sheet1.Columns.Get(0).Width = 128.0!
        Me._fpsComponents_3_Sheet1.Columns.Get(1).Width = 77.0!
        Me._fpsComponents_3_Sheet1.Columns.Get(2).Width = 73.0!
        Me._fpsComponents_3_Sheet1.Columns.Get(3).Width = 83.0!
        Me._fpsComponents_3_Sheet1.DefaultStyleName = "Text574634405519927368550"
        Me._fpsComponents_3_Sheet1.PrintInfo.JobName = "Over V&ertical Lines Only"
        Me._fpsComponents_3_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me._fpsComponents_3_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me._fpsComponents_3_Sheet1.RowHeader.Columns.Get(0).Width = 18.0!
        Me._fpsComponents_3_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_3_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me._fpsComponents_3_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me._fpsComponents_3_Sheet1.Rows.Default.Height = 16.0!
        Me._fpsComponents_3_Sheet1.Rows.Default.Resizable = False
        Me._fpsComponents_3_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me._fpsComponents_3_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_3_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me._fpsComponents_3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        '_txtTotPerParaffin_3
        '
        Me._txtTotPerParaffin_3.AcceptsReturn = True
        Me._txtTotPerParaffin_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerParaffin_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerParaffin_3.Enabled = False
        Me._txtTotPerParaffin_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerParaffin_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerParaffin.SetIndex(Me._txtTotPerParaffin_3, CType(3, Short))
        Me._txtTotPerParaffin_3.Location = New System.Drawing.Point(228, 395)
        Me._txtTotPerParaffin_3.MaxLength = 0
        Me._txtTotPerParaffin_3.Name = "_txtTotPerParaffin_3"
        Me._txtTotPerParaffin_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerParaffin_3.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerParaffin_3.TabIndex = 85
        '
        '_txtTotPerLiq_3
        '
        Me._txtTotPerLiq_3.AcceptsReturn = True
        Me._txtTotPerLiq_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerLiq_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerLiq_3.Enabled = False
        Me._txtTotPerLiq_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerLiq_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerLiq.SetIndex(Me._txtTotPerLiq_3, CType(3, Short))
        Me._txtTotPerLiq_3.Location = New System.Drawing.Point(302, 395)
        Me._txtTotPerLiq_3.MaxLength = 0
        Me._txtTotPerLiq_3.Name = "_txtTotPerLiq_3"
        Me._txtTotPerLiq_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerLiq_3.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerLiq_3.TabIndex = 86
        '
        '_txtTotPerGas_3
        '
        Me._txtTotPerGas_3.AcceptsReturn = True
        Me._txtTotPerGas_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerGas_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerGas_3.Enabled = False
        Me._txtTotPerGas_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerGas_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerGas.SetIndex(Me._txtTotPerGas_3, CType(3, Short))
        Me._txtTotPerGas_3.Location = New System.Drawing.Point(154, 395)
        Me._txtTotPerGas_3.MaxLength = 0
        Me._txtTotPerGas_3.Name = "_txtTotPerGas_3"
        Me._txtTotPerGas_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerGas_3.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerGas_3.TabIndex = 87
        '
        '_cboSeparatorLiquid_3
        '
        Me._cboSeparatorLiquid_3.BackColor = System.Drawing.SystemColors.Control
        Me._cboSeparatorLiquid_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSeparatorLiquid_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSeparatorLiquid_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboSeparatorLiquid_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSeparatorLiquid.SetIndex(Me._cboSeparatorLiquid_3, CType(3, Short))
        Me._cboSeparatorLiquid_3.Location = New System.Drawing.Point(302, 52)
        Me._cboSeparatorLiquid_3.Name = "_cboSeparatorLiquid_3"
        Me._cboSeparatorLiquid_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSeparatorLiquid_3.Size = New System.Drawing.Size(83, 22)
        Me._cboSeparatorLiquid_3.TabIndex = 88
        '
        '_cboSeparatorPara_3
        '
        Me._cboSeparatorPara_3.BackColor = System.Drawing.SystemColors.Control
        Me._cboSeparatorPara_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSeparatorPara_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSeparatorPara_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboSeparatorPara_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSeparatorPara.SetIndex(Me._cboSeparatorPara_3, CType(3, Short))
        Me._cboSeparatorPara_3.Location = New System.Drawing.Point(229, 52)
        Me._cboSeparatorPara_3.Name = "_cboSeparatorPara_3"
        Me._cboSeparatorPara_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSeparatorPara_3.Size = New System.Drawing.Size(72, 22)
        Me._cboSeparatorPara_3.TabIndex = 101
        '
        '_cboSeparatorGas_3
        '
        Me._cboSeparatorGas_3.BackColor = System.Drawing.SystemColors.Control
        Me._cboSeparatorGas_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSeparatorGas_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSeparatorGas_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboSeparatorGas_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSeparatorGas.SetIndex(Me._cboSeparatorGas_3, CType(3, Short))
        Me._cboSeparatorGas_3.Location = New System.Drawing.Point(151, 52)
        Me._cboSeparatorGas_3.Name = "_cboSeparatorGas_3"
        Me._cboSeparatorGas_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSeparatorGas_3.Size = New System.Drawing.Size(78, 22)
        Me._cboSeparatorGas_3.TabIndex = 110
        '
        '_cmdInsert_3
        '
        Me._cmdInsert_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdInsert_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdInsert_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdInsert_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInsert.SetIndex(Me._cmdInsert_3, CType(3, Short))
        Me._cmdInsert_3.Location = New System.Drawing.Point(4, 4)
        Me._cmdInsert_3.Name = "_cmdInsert_3"
        Me._cmdInsert_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdInsert_3.Size = New System.Drawing.Size(148, 23)
        Me._cmdInsert_3.TabIndex = 112
        Me._cmdInsert_3.Text = "Component &Insert"
        Me._cmdInsert_3.UseVisualStyleBackColor = False
        '
        '_cmdDelete_3
        '
        Me._cmdDelete_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDelete_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDelete_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDelete_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.SetIndex(Me._cmdDelete_3, CType(3, Short))
        Me._cmdDelete_3.Location = New System.Drawing.Point(4, 28)
        Me._cmdDelete_3.Name = "_cmdDelete_3"
        Me._cmdDelete_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDelete_3.Size = New System.Drawing.Size(148, 23)
        Me._cmdDelete_3.TabIndex = 120
        Me._cmdDelete_3.Text = "Component &Delete"
        Me._cmdDelete_3.UseVisualStyleBackColor = False
        '
        '_lblSeparatorLiquid_3
        '
        Me._lblSeparatorLiquid_3.BackColor = System.Drawing.Color.Transparent
        Me._lblSeparatorLiquid_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSeparatorLiquid_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSeparatorLiquid_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSeparatorLiquid.SetIndex(Me._lblSeparatorLiquid_3, CType(3, Short))
        Me._lblSeparatorLiquid_3.Location = New System.Drawing.Point(301, 4)
        Me._lblSeparatorLiquid_3.Name = "_lblSeparatorLiquid_3"
        Me._lblSeparatorLiquid_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSeparatorLiquid_3.Size = New System.Drawing.Size(89, 48)
        Me._lblSeparatorLiquid_3.TabIndex = 95
        Me._lblSeparatorLiquid_3.Text = "Total Liquid Components"
        Me._lblSeparatorLiquid_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '_lblSeparatorGas_3
        '
        Me._lblSeparatorGas_3.BackColor = System.Drawing.Color.Transparent
        Me._lblSeparatorGas_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSeparatorGas_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSeparatorGas_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSeparatorGas.SetIndex(Me._lblSeparatorGas_3, CType(3, Short))
        Me._lblSeparatorGas_3.Location = New System.Drawing.Point(162, 35)
        Me._lblSeparatorGas_3.Name = "_lblSeparatorGas_3"
        Me._lblSeparatorGas_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSeparatorGas_3.Size = New System.Drawing.Size(47, 13)
        Me._lblSeparatorGas_3.TabIndex = 94
        Me._lblSeparatorGas_3.Text = "Gas"
        Me._lblSeparatorGas_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblnParaffins_3
        '
        Me._lblnParaffins_3.BackColor = System.Drawing.Color.Transparent
        Me._lblnParaffins_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblnParaffins_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblnParaffins_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblnParaffins.SetIndex(Me._lblnParaffins_3, CType(3, Short))
        Me._lblnParaffins_3.Location = New System.Drawing.Point(226, 11)
        Me._lblnParaffins_3.Name = "_lblnParaffins_3"
        Me._lblnParaffins_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblnParaffins_3.Size = New System.Drawing.Size(78, 41)
        Me._lblnParaffins_3.TabIndex = 116
        Me._lblnParaffins_3.Text = "n-Paraffins in STO"
        Me._lblnParaffins_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '_lblTotalPer_3
        '
        Me._lblTotalPer_3.BackColor = System.Drawing.Color.Transparent
        Me._lblTotalPer_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTotalPer_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotalPer_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalPer.SetIndex(Me._lblTotalPer_3, CType(3, Short))
        Me._lblTotalPer_3.Location = New System.Drawing.Point(14, 397)
        Me._lblTotalPer_3.Name = "_lblTotalPer_3"
        Me._lblTotalPer_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTotalPer_3.Size = New System.Drawing.Size(124, 17)
        Me._lblTotalPer_3.TabIndex = 0
        Me._lblTotalPer_3.Text = "Total    %"
        Me._lblTotalPer_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblComponents_3
        '
        Me._lblComponents_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblComponents_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblComponents_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblComponents_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblComponents_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblComponents.SetIndex(Me._lblComponents_3, CType(3, Short))
        Me._lblComponents_3.Location = New System.Drawing.Point(4, 52)
        Me._lblComponents_3.Name = "_lblComponents_3"
        Me._lblComponents_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblComponents_3.Size = New System.Drawing.Size(147, 21)
        Me._lblComponents_3.TabIndex = 118
        Me._lblComponents_3.Text = "Components"
        Me._lblComponents_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_fraContainer_2
        '
        Me._fraContainer_2.BackColor = System.Drawing.SystemColors.Control
        Me._fraContainer_2.Controls.Add(Me._fpsComponents_2)
        Me._fraContainer_2.Controls.Add(Me._txtTotPerLiq_2)
        Me._fraContainer_2.Controls.Add(Me._txtTotPerParaffin_2)
        Me._fraContainer_2.Controls.Add(Me._cboSeparatorLiquid_2)
        Me._fraContainer_2.Controls.Add(Me._cmdDelete_2)
        Me._fraContainer_2.Controls.Add(Me._cmdInsert_2)
        Me._fraContainer_2.Controls.Add(Me._lblParaffin_2)
        Me._fraContainer_2.Controls.Add(Me._lblSeparatorLiquid_2)
        Me._fraContainer_2.Controls.Add(Me._lblnParaffins_2)
        Me._fraContainer_2.Controls.Add(Me._lblTotalPer_2)
        Me._fraContainer_2.Controls.Add(Me._lblComponents_2)
        Me._fraContainer_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraContainer_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraContainer_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraContainer.SetIndex(Me._fraContainer_2, CType(2, Short))
        Me._fraContainer_2.Location = New System.Drawing.Point(12, 81)
        Me._fraContainer_2.Name = "_fraContainer_2"
        Me._fraContainer_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraContainer_2.Size = New System.Drawing.Size(393, 420)
        Me._fraContainer_2.TabIndex = 44
        Me._fraContainer_2.Text = "Frame2"
        '
        '_fpsComponents_2
        '
        Me._fpsComponents_2.AccessibleDescription = ""
        Me._fpsComponents_2.AllowUndo = False
        Me._fpsComponents_2.AutoClipboard = False
        Me._fpsComponents_2.BackColor = System.Drawing.Color.White
        Me._fpsComponents_2.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me._fpsComponents_2.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsComponents_2.EditModeReplace = True
        Me._fpsComponents_2.FocusRenderer = FocusIndicatorRenderer1
        Me._fpsComponents_2.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsComponents_2.HorizontalScrollBar.Name = ""
        Me._fpsComponents_2.HorizontalScrollBar.Renderer = ScrollBarRenderer5
        Me._fpsComponents_2.HorizontalScrollBar.TabIndex = 6
        Me._fpsComponents_2.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me._fpsComponents_2.Location = New System.Drawing.Point(4, 72)
        Me._fpsComponents_2.Name = "_fpsComponents_2"
        NamedStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle5.Parent = "DataAreaDefault"
        TextCellType3.MaxLength = 32000
        NamedStyle6.CellType = TextCellType3
        NamedStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle6.Parent = "DataAreaDefault"
        NamedStyle6.Renderer = TextCellType3
        Me._fpsComponents_2.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle5, NamedStyle6})
        Me._fpsComponents_2.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsComponents_2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me._fpsComponents_2_Sheet1})
        Me._fpsComponents_2.Size = New System.Drawing.Size(383, 273)
        Me._fpsComponents_2.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me._fpsComponents_2.TabIndex = 37
        Me._fpsComponents_2.TabStripRatio = 0.6R
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me._fpsComponents_2.TextTipAppearance = TipAppearance3
        Me._fpsComponents_2.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsComponents_2.VerticalScrollBar.Name = ""
        Me._fpsComponents_2.VerticalScrollBar.Renderer = ScrollBarRenderer6
        Me._fpsComponents_2.VerticalScrollBar.TabIndex = 7
        Me._fpsComponents_2.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me._fpsComponents_2.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        '_fpsComponents_2_Sheet1
        '
        Me._fpsComponents_2_Sheet1.Reset()
        Me._fpsComponents_2_Sheet1.SheetName = "Sheet1"
        Me._fpsComponents_2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me._fpsComponents_2_Sheet1.ColumnCount = 3
        Me._fpsComponents_2_Sheet1.RowCount = 1
        Me._fpsComponents_2_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me._fpsComponents_2_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsComponents_2_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me._fpsComponents_2_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_2_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsComponents_2_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_2_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me._fpsComponents_2_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me._fpsComponents_2_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me._fpsComponents_2_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsComponents_2_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_2_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsComponents_2_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me._fpsComponents_2_Sheet1.ColumnHeader.Visible = False
        Me._fpsComponents_2_Sheet1.Columns.Default.Resizable = False
        Me._fpsComponents_2_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsComponents_2_Sheet1.Columns.Default.Width = 64.0!
        Me._fpsComponents_2_Sheet1.Columns.Get(0).Width = 204.0!
        Me._fpsComponents_2_Sheet1.Columns.Get(1).Width = 74.0!
        Me._fpsComponents_2_Sheet1.Columns.Get(2).Width = 84.0!
        Me._fpsComponents_2_Sheet1.DefaultStyleName = "Text574634405508253163267"
        Me._fpsComponents_2_Sheet1.PrintInfo.JobName = "Over V&ertical Lines Only"
        Me._fpsComponents_2_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me._fpsComponents_2_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me._fpsComponents_2_Sheet1.RowHeader.Columns.Get(0).Width = 18.0!
        Me._fpsComponents_2_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_2_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me._fpsComponents_2_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me._fpsComponents_2_Sheet1.Rows.Default.Height = 16.0!
        Me._fpsComponents_2_Sheet1.Rows.Default.Resizable = False
        Me._fpsComponents_2_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me._fpsComponents_2_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_2_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me._fpsComponents_2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        '_txtTotPerLiq_2
        '
        Me._txtTotPerLiq_2.AcceptsReturn = True
        Me._txtTotPerLiq_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerLiq_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerLiq_2.Enabled = False
        Me._txtTotPerLiq_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerLiq_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerLiq.SetIndex(Me._txtTotPerLiq_2, CType(2, Short))
        Me._txtTotPerLiq_2.Location = New System.Drawing.Point(302, 394)
        Me._txtTotPerLiq_2.MaxLength = 0
        Me._txtTotPerLiq_2.Name = "_txtTotPerLiq_2"
        Me._txtTotPerLiq_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerLiq_2.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerLiq_2.TabIndex = 45
        '
        '_txtTotPerParaffin_2
        '
        Me._txtTotPerParaffin_2.AcceptsReturn = True
        Me._txtTotPerParaffin_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerParaffin_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerParaffin_2.Enabled = False
        Me._txtTotPerParaffin_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerParaffin_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerParaffin.SetIndex(Me._txtTotPerParaffin_2, CType(2, Short))
        Me._txtTotPerParaffin_2.Location = New System.Drawing.Point(228, 394)
        Me._txtTotPerParaffin_2.MaxLength = 0
        Me._txtTotPerParaffin_2.Name = "_txtTotPerParaffin_2"
        Me._txtTotPerParaffin_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerParaffin_2.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerParaffin_2.TabIndex = 46
        Me._txtTotPerParaffin_2.Visible = False
        '
        '_cboSeparatorLiquid_2
        '
        Me._cboSeparatorLiquid_2.BackColor = System.Drawing.SystemColors.Control
        Me._cboSeparatorLiquid_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSeparatorLiquid_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSeparatorLiquid_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboSeparatorLiquid_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSeparatorLiquid.SetIndex(Me._cboSeparatorLiquid_2, CType(2, Short))
        Me._cboSeparatorLiquid_2.Location = New System.Drawing.Point(301, 52)
        Me._cboSeparatorLiquid_2.Name = "_cboSeparatorLiquid_2"
        Me._cboSeparatorLiquid_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSeparatorLiquid_2.Size = New System.Drawing.Size(86, 22)
        Me._cboSeparatorLiquid_2.TabIndex = 51
        '
        '_cmdDelete_2
        '
        Me._cmdDelete_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDelete_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDelete_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDelete_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.SetIndex(Me._cmdDelete_2, CType(2, Short))
        Me._cmdDelete_2.Location = New System.Drawing.Point(4, 28)
        Me._cmdDelete_2.Name = "_cmdDelete_2"
        Me._cmdDelete_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDelete_2.Size = New System.Drawing.Size(148, 23)
        Me._cmdDelete_2.TabIndex = 36
        Me._cmdDelete_2.Text = "Component &Delete"
        Me._cmdDelete_2.UseVisualStyleBackColor = False
        '
        '_cmdInsert_2
        '
        Me._cmdInsert_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdInsert_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdInsert_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdInsert_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInsert.SetIndex(Me._cmdInsert_2, CType(2, Short))
        Me._cmdInsert_2.Location = New System.Drawing.Point(4, 4)
        Me._cmdInsert_2.Name = "_cmdInsert_2"
        Me._cmdInsert_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdInsert_2.Size = New System.Drawing.Size(148, 23)
        Me._cmdInsert_2.TabIndex = 35
        Me._cmdInsert_2.Text = "Component &Insert"
        Me._cmdInsert_2.UseVisualStyleBackColor = False
        '
        '_lblParaffin_2
        '
        Me._lblParaffin_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblParaffin_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblParaffin_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParaffin_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParaffin_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParaffin.SetIndex(Me._lblParaffin_2, CType(2, Short))
        Me._lblParaffin_2.Location = New System.Drawing.Point(227, 52)
        Me._lblParaffin_2.Name = "_lblParaffin_2"
        Me._lblParaffin_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParaffin_2.Size = New System.Drawing.Size(75, 22)
        Me._lblParaffin_2.TabIndex = 102
        '
        '_lblSeparatorLiquid_2
        '
        Me._lblSeparatorLiquid_2.BackColor = System.Drawing.Color.Transparent
        Me._lblSeparatorLiquid_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSeparatorLiquid_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSeparatorLiquid_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSeparatorLiquid.SetIndex(Me._lblSeparatorLiquid_2, CType(2, Short))
        Me._lblSeparatorLiquid_2.Location = New System.Drawing.Point(298, 35)
        Me._lblSeparatorLiquid_2.Name = "_lblSeparatorLiquid_2"
        Me._lblSeparatorLiquid_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSeparatorLiquid_2.Size = New System.Drawing.Size(77, 13)
        Me._lblSeparatorLiquid_2.TabIndex = 72
        Me._lblSeparatorLiquid_2.Text = "Total Fluid"
        Me._lblSeparatorLiquid_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblnParaffins_2
        '
        Me._lblnParaffins_2.BackColor = System.Drawing.Color.Transparent
        Me._lblnParaffins_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblnParaffins_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblnParaffins_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblnParaffins.SetIndex(Me._lblnParaffins_2, CType(2, Short))
        Me._lblnParaffins_2.Location = New System.Drawing.Point(226, 4)
        Me._lblnParaffins_2.Name = "_lblnParaffins_2"
        Me._lblnParaffins_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblnParaffins_2.Size = New System.Drawing.Size(71, 48)
        Me._lblnParaffins_2.TabIndex = 73
        Me._lblnParaffins_2.Text = "n-Paraffin fraction of SCN"
        Me._lblnParaffins_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblTotalPer_2
        '
        Me._lblTotalPer_2.BackColor = System.Drawing.Color.Transparent
        Me._lblTotalPer_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTotalPer_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotalPer_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalPer.SetIndex(Me._lblTotalPer_2, CType(2, Short))
        Me._lblTotalPer_2.Location = New System.Drawing.Point(89, 396)
        Me._lblTotalPer_2.Name = "_lblTotalPer_2"
        Me._lblTotalPer_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTotalPer_2.Size = New System.Drawing.Size(125, 17)
        Me._lblTotalPer_2.TabIndex = 74
        Me._lblTotalPer_2.Text = "Total    %"
        Me._lblTotalPer_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblComponents_2
        '
        Me._lblComponents_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblComponents_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblComponents_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblComponents_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblComponents_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblComponents.SetIndex(Me._lblComponents_2, CType(2, Short))
        Me._lblComponents_2.Location = New System.Drawing.Point(4, 52)
        Me._lblComponents_2.Name = "_lblComponents_2"
        Me._lblComponents_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblComponents_2.Size = New System.Drawing.Size(223, 21)
        Me._lblComponents_2.TabIndex = 80
        Me._lblComponents_2.Text = "Components"
        Me._lblComponents_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_fraContainer_1
        '
        Me._fraContainer_1.BackColor = System.Drawing.SystemColors.Control
        Me._fraContainer_1.Controls.Add(Me._fpsComponents_1)
        Me._fraContainer_1.Controls.Add(Me._txtTotPerLiq_1)
        Me._fraContainer_1.Controls.Add(Me._txtTotPerParaffin_1)
        Me._fraContainer_1.Controls.Add(Me._cboSeparatorLiquid_1)
        Me._fraContainer_1.Controls.Add(Me._cboSeparatorPara_1)
        Me._fraContainer_1.Controls.Add(Me._cmdDelete_1)
        Me._fraContainer_1.Controls.Add(Me._cmdInsert_1)
        Me._fraContainer_1.Controls.Add(Me._lblSeparatorLiquid_1)
        Me._fraContainer_1.Controls.Add(Me._lblnParaffins_1)
        Me._fraContainer_1.Controls.Add(Me._lblTotalPer_1)
        Me._fraContainer_1.Controls.Add(Me._lblComponents_1)
        Me._fraContainer_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraContainer_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraContainer_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraContainer.SetIndex(Me._fraContainer_1, CType(1, Short))
        Me._fraContainer_1.Location = New System.Drawing.Point(12, 80)
        Me._fraContainer_1.Name = "_fraContainer_1"
        Me._fraContainer_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraContainer_1.Size = New System.Drawing.Size(393, 421)
        Me._fraContainer_1.TabIndex = 75
        Me._fraContainer_1.Text = "Frame1"
        '
        '_fpsComponents_1
        '
        Me._fpsComponents_1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me._fpsComponents_1.AllowUndo = False
        Me._fpsComponents_1.AutoClipboard = False
        Me._fpsComponents_1.BackColor = System.Drawing.Color.White
        Me._fpsComponents_1.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me._fpsComponents_1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsComponents_1.EditModeReplace = True
        Me._fpsComponents_1.FocusRenderer = FocusIndicatorRenderer1
        Me._fpsComponents_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fpsComponents_1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsComponents_1.HorizontalScrollBar.Name = ""
        Me._fpsComponents_1.HorizontalScrollBar.Renderer = ScrollBarRenderer7
        Me._fpsComponents_1.HorizontalScrollBar.TabIndex = 0
        Me._fpsComponents_1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me._fpsComponents_1.Location = New System.Drawing.Point(4, 72)
        Me._fpsComponents_1.Name = "_fpsComponents_1"
        NamedStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle7.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle7.Parent = "DataAreaDefault"
        TextCellType4.MaxLength = 32000
        NamedStyle8.CellType = TextCellType4
        NamedStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle8.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle8.Parent = "DataAreaDefault"
        NamedStyle8.Renderer = TextCellType4
        Me._fpsComponents_1.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle7, NamedStyle8})
        Me._fpsComponents_1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsComponents_1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me._fpsComponents_1_Sheet1})
        Me._fpsComponents_1.Size = New System.Drawing.Size(383, 273)
        Me._fpsComponents_1.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me._fpsComponents_1.TabIndex = 111
        Me._fpsComponents_1.TabStripRatio = 0.6R
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me._fpsComponents_1.TextTipAppearance = TipAppearance4
        Me._fpsComponents_1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsComponents_1.VerticalScrollBar.Name = ""
        Me._fpsComponents_1.VerticalScrollBar.Renderer = ScrollBarRenderer8
        Me._fpsComponents_1.VerticalScrollBar.TabIndex = 13
        Me._fpsComponents_1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me._fpsComponents_1.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        '_fpsComponents_1_Sheet1
        '
        Me._fpsComponents_1_Sheet1.Reset()
        Me._fpsComponents_1_Sheet1.SheetName = "Sheet1"
        Me._fpsComponents_1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me._fpsComponents_1_Sheet1.ColumnCount = 3
        Me._fpsComponents_1_Sheet1.RowCount = 1
        Me._fpsComponents_1_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me._fpsComponents_1_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsComponents_1_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me._fpsComponents_1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_1_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsComponents_1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me._fpsComponents_1_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me._fpsComponents_1_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me._fpsComponents_1_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsComponents_1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsComponents_1_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me._fpsComponents_1_Sheet1.ColumnHeader.Visible = False
        Me._fpsComponents_1_Sheet1.Columns.Default.Resizable = False
        Me._fpsComponents_1_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsComponents_1_Sheet1.Columns.Default.Width = 64.0!
        Me._fpsComponents_1_Sheet1.Columns.Get(0).Width = 204.0!
        Me._fpsComponents_1_Sheet1.Columns.Get(1).Width = 74.0!
        Me._fpsComponents_1_Sheet1.Columns.Get(2).Width = 84.0!
        Me._fpsComponents_1_Sheet1.DefaultStyleName = "Text574634405417931226234"
        Me._fpsComponents_1_Sheet1.PrintInfo.JobName = "Over V&ertical Lines Only"
        Me._fpsComponents_1_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me._fpsComponents_1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me._fpsComponents_1_Sheet1.RowHeader.Columns.Get(0).Width = 18.0!
        Me._fpsComponents_1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me._fpsComponents_1_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me._fpsComponents_1_Sheet1.Rows.Default.Height = 16.0!
        Me._fpsComponents_1_Sheet1.Rows.Default.Resizable = False
        Me._fpsComponents_1_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me._fpsComponents_1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_1_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me._fpsComponents_1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        '_txtTotPerLiq_1
        '
        Me._txtTotPerLiq_1.AcceptsReturn = True
        Me._txtTotPerLiq_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerLiq_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerLiq_1.Enabled = False
        Me._txtTotPerLiq_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerLiq_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerLiq.SetIndex(Me._txtTotPerLiq_1, CType(1, Short))
        Me._txtTotPerLiq_1.Location = New System.Drawing.Point(302, 394)
        Me._txtTotPerLiq_1.MaxLength = 0
        Me._txtTotPerLiq_1.Name = "_txtTotPerLiq_1"
        Me._txtTotPerLiq_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerLiq_1.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerLiq_1.TabIndex = 77
        '
        '_txtTotPerParaffin_1
        '
        Me._txtTotPerParaffin_1.AcceptsReturn = True
        Me._txtTotPerParaffin_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerParaffin_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerParaffin_1.Enabled = False
        Me._txtTotPerParaffin_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerParaffin_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerParaffin.SetIndex(Me._txtTotPerParaffin_1, CType(1, Short))
        Me._txtTotPerParaffin_1.Location = New System.Drawing.Point(228, 394)
        Me._txtTotPerParaffin_1.MaxLength = 0
        Me._txtTotPerParaffin_1.Name = "_txtTotPerParaffin_1"
        Me._txtTotPerParaffin_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerParaffin_1.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerParaffin_1.TabIndex = 76
        '
        '_cboSeparatorLiquid_1
        '
        Me._cboSeparatorLiquid_1.BackColor = System.Drawing.SystemColors.Control
        Me._cboSeparatorLiquid_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSeparatorLiquid_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSeparatorLiquid_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboSeparatorLiquid_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSeparatorLiquid.SetIndex(Me._cboSeparatorLiquid_1, CType(1, Short))
        Me._cboSeparatorLiquid_1.Location = New System.Drawing.Point(301, 52)
        Me._cboSeparatorLiquid_1.Name = "_cboSeparatorLiquid_1"
        Me._cboSeparatorLiquid_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSeparatorLiquid_1.Size = New System.Drawing.Size(86, 22)
        Me._cboSeparatorLiquid_1.TabIndex = 50
        '
        '_cboSeparatorPara_1
        '
        Me._cboSeparatorPara_1.BackColor = System.Drawing.SystemColors.Control
        Me._cboSeparatorPara_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSeparatorPara_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSeparatorPara_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboSeparatorPara_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSeparatorPara.SetIndex(Me._cboSeparatorPara_1, CType(1, Short))
        Me._cboSeparatorPara_1.Location = New System.Drawing.Point(226, 52)
        Me._cboSeparatorPara_1.Name = "_cboSeparatorPara_1"
        Me._cboSeparatorPara_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSeparatorPara_1.Size = New System.Drawing.Size(75, 22)
        Me._cboSeparatorPara_1.TabIndex = 49
        '
        '_cmdDelete_1
        '
        Me._cmdDelete_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDelete_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDelete_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDelete_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.SetIndex(Me._cmdDelete_1, CType(1, Short))
        Me._cmdDelete_1.Location = New System.Drawing.Point(4, 28)
        Me._cmdDelete_1.Name = "_cmdDelete_1"
        Me._cmdDelete_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDelete_1.Size = New System.Drawing.Size(148, 23)
        Me._cmdDelete_1.TabIndex = 48
        Me._cmdDelete_1.Text = "Component &Delete"
        Me._cmdDelete_1.UseVisualStyleBackColor = False
        '
        '_cmdInsert_1
        '
        Me._cmdInsert_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdInsert_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdInsert_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdInsert_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInsert.SetIndex(Me._cmdInsert_1, CType(1, Short))
        Me._cmdInsert_1.Location = New System.Drawing.Point(4, 4)
        Me._cmdInsert_1.Name = "_cmdInsert_1"
        Me._cmdInsert_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdInsert_1.Size = New System.Drawing.Size(148, 23)
        Me._cmdInsert_1.TabIndex = 47
        Me._cmdInsert_1.Text = "Component &Insert"
        Me._cmdInsert_1.UseVisualStyleBackColor = False
        '
        '_lblSeparatorLiquid_1
        '
        Me._lblSeparatorLiquid_1.BackColor = System.Drawing.Color.Transparent
        Me._lblSeparatorLiquid_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSeparatorLiquid_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSeparatorLiquid_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSeparatorLiquid.SetIndex(Me._lblSeparatorLiquid_1, CType(1, Short))
        Me._lblSeparatorLiquid_1.Location = New System.Drawing.Point(298, 25)
        Me._lblSeparatorLiquid_1.Name = "_lblSeparatorLiquid_1"
        Me._lblSeparatorLiquid_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSeparatorLiquid_1.Size = New System.Drawing.Size(77, 23)
        Me._lblSeparatorLiquid_1.TabIndex = 81
        Me._lblSeparatorLiquid_1.Text = "Total Fluid"
        Me._lblSeparatorLiquid_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '_lblnParaffins_1
        '
        Me._lblnParaffins_1.BackColor = System.Drawing.Color.Transparent
        Me._lblnParaffins_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblnParaffins_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblnParaffins_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblnParaffins.SetIndex(Me._lblnParaffins_1, CType(1, Short))
        Me._lblnParaffins_1.Location = New System.Drawing.Point(216, 9)
        Me._lblnParaffins_1.Name = "_lblnParaffins_1"
        Me._lblnParaffins_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblnParaffins_1.Size = New System.Drawing.Size(86, 43)
        Me._lblnParaffins_1.TabIndex = 97
        Me._lblnParaffins_1.Text = "n-Paraffins in STO"
        Me._lblnParaffins_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '_lblTotalPer_1
        '
        Me._lblTotalPer_1.BackColor = System.Drawing.Color.Transparent
        Me._lblTotalPer_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTotalPer_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotalPer_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalPer.SetIndex(Me._lblTotalPer_1, CType(1, Short))
        Me._lblTotalPer_1.Location = New System.Drawing.Point(90, 396)
        Me._lblTotalPer_1.Name = "_lblTotalPer_1"
        Me._lblTotalPer_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTotalPer_1.Size = New System.Drawing.Size(126, 17)
        Me._lblTotalPer_1.TabIndex = 79
        Me._lblTotalPer_1.Text = "Total    %"
        Me._lblTotalPer_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblComponents_1
        '
        Me._lblComponents_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblComponents_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblComponents_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblComponents_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblComponents_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblComponents.SetIndex(Me._lblComponents_1, CType(1, Short))
        Me._lblComponents_1.Location = New System.Drawing.Point(4, 52)
        Me._lblComponents_1.Name = "_lblComponents_1"
        Me._lblComponents_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblComponents_1.Size = New System.Drawing.Size(223, 21)
        Me._lblComponents_1.TabIndex = 78
        Me._lblComponents_1.Text = "Components"
        Me._lblComponents_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cbxDisplaySCN
        '
        Me.cbxDisplaySCN.BackColor = System.Drawing.SystemColors.Control
        Me.cbxDisplaySCN.Checked = True
        Me.cbxDisplaySCN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxDisplaySCN.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxDisplaySCN.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxDisplaySCN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxDisplaySCN.Location = New System.Drawing.Point(20, 596)
        Me.cbxDisplaySCN.Name = "cbxDisplaySCN"
        Me.cbxDisplaySCN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxDisplaySCN.Size = New System.Drawing.Size(164, 17)
        Me.cbxDisplaySCN.TabIndex = 2
        Me.cbxDisplaySCN.Text = "Display SCN Distribution"
        Me.cbxDisplaySCN.UseVisualStyleBackColor = False
        '
        'fraCommon
        '
        Me.fraCommon.BackColor = System.Drawing.SystemColors.Control
        Me.fraCommon.Controls.Add(Me._fpsDefCuts_1)
        Me.fraCommon.Controls.Add(Me._fpsDefCuts_0)
        Me.fraCommon.Controls.Add(Me.frame6)
        Me.fraCommon.Controls.Add(Me.frame2)
        Me.fraCommon.Controls.Add(Me.fraRecombFluid)
        Me.fraCommon.Controls.Add(Me.frame5)
        Me.fraCommon.Controls.Add(Me.frame4)
        Me.fraCommon.Controls.Add(Me.frame1)
        Me.fraCommon.Controls.Add(Me.frame3)
        Me.fraCommon.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraCommon.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCommon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCommon.Location = New System.Drawing.Point(12, 79)
        Me.fraCommon.Name = "fraCommon"
        Me.fraCommon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCommon.Size = New System.Drawing.Size(693, 494)
        Me.fraCommon.TabIndex = 1
        Me.fraCommon.Text = "FrameCommon"
        '
        '_fpsDefCuts_1
        '
        Me._fpsDefCuts_1.AccessibleDescription = ""
        Me._fpsDefCuts_1.AllowUndo = False
        Me._fpsDefCuts_1.AutoClipboard = False
        Me._fpsDefCuts_1.BackColor = System.Drawing.Color.White
        Me._fpsDefCuts_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._fpsDefCuts_1.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me._fpsDefCuts_1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsDefCuts_1.EditModeReplace = True
        Me._fpsDefCuts_1.FocusRenderer = FocusIndicatorRenderer1
        Me._fpsDefCuts_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fpsDefCuts_1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsDefCuts_1.HorizontalScrollBar.Name = ""
        Me._fpsDefCuts_1.HorizontalScrollBar.Renderer = ScrollBarRenderer9
        Me._fpsDefCuts_1.HorizontalScrollBar.TabIndex = 6
        Me._fpsDefCuts_1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me._fpsDefCuts_1.Location = New System.Drawing.Point(551, 148)
        Me._fpsDefCuts_1.Name = "_fpsDefCuts_1"
        NamedStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle9.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle9.Parent = "DataAreaDefault"
        TextCellType5.MaxLength = 32000
        NamedStyle10.CellType = TextCellType5
        NamedStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle10.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle10.Parent = "DataAreaDefault"
        NamedStyle10.Renderer = TextCellType5
        Me._fpsDefCuts_1.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle9, NamedStyle10})
        Me._fpsDefCuts_1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsDefCuts_1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me._fpsDefCuts_1_Sheet1})
        Me._fpsDefCuts_1.Size = New System.Drawing.Size(128, 37)
        Me._fpsDefCuts_1.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me._fpsDefCuts_1.TabIndex = 3
        Me._fpsDefCuts_1.TabStripRatio = 0.6R
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me._fpsDefCuts_1.TextTipAppearance = TipAppearance5
        Me._fpsDefCuts_1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsDefCuts_1.VerticalScrollBar.Name = ""
        Me._fpsDefCuts_1.VerticalScrollBar.Renderer = ScrollBarRenderer10
        Me._fpsDefCuts_1.VerticalScrollBar.TabIndex = 7
        Me._fpsDefCuts_1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me._fpsDefCuts_1.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        '_fpsDefCuts_1_Sheet1
        '
        Me._fpsDefCuts_1_Sheet1.Reset()
        Me._fpsDefCuts_1_Sheet1.SheetName = "Sheet1"
        Me._fpsDefCuts_1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me._fpsDefCuts_1_Sheet1.ColumnCount = 1
        Me._fpsDefCuts_1_Sheet1.RowCount = 1
        Me._fpsDefCuts_1_Sheet1.AutoCalculation = False
        Me._fpsDefCuts_1_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me._fpsDefCuts_1_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsDefCuts_1_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me._fpsDefCuts_1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsDefCuts_1_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsDefCuts_1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsDefCuts_1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me._fpsDefCuts_1_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me._fpsDefCuts_1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Carbon numbers"
        Me._fpsDefCuts_1_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me._fpsDefCuts_1_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsDefCuts_1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsDefCuts_1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsDefCuts_1_Sheet1.ColumnHeader.Rows.Get(0).Height = 19.0!
        Me._fpsDefCuts_1_Sheet1.Columns.Default.Resizable = False
        Me._fpsDefCuts_1_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsDefCuts_1_Sheet1.Columns.Default.Width = 64.0!
        Me._fpsDefCuts_1_Sheet1.Columns.Get(0).Label = "Carbon numbers"
        Me._fpsDefCuts_1_Sheet1.Columns.Get(0).Width = 141.0!
        Me._fpsDefCuts_1_Sheet1.DefaultStyleName = "Text517634405411807160384"
        Me._fpsDefCuts_1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me._fpsDefCuts_1_Sheet1.RowHeader.Columns.Get(0).Width = 22.0!
        Me._fpsDefCuts_1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsDefCuts_1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me._fpsDefCuts_1_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me._fpsDefCuts_1_Sheet1.RowHeader.Visible = False
        Me._fpsDefCuts_1_Sheet1.Rows.Default.Height = 16.0!
        Me._fpsDefCuts_1_Sheet1.Rows.Default.Resizable = False
        Me._fpsDefCuts_1_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me._fpsDefCuts_1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsDefCuts_1_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me._fpsDefCuts_1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        '_fpsDefCuts_0
        '
        Me._fpsDefCuts_0.AccessibleDescription = ""
        Me._fpsDefCuts_0.AllowUndo = False
        Me._fpsDefCuts_0.AutoClipboard = False
        Me._fpsDefCuts_0.BackColor = System.Drawing.Color.White
        Me._fpsDefCuts_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._fpsDefCuts_0.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me._fpsDefCuts_0.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsDefCuts_0.EditModeReplace = True
        Me._fpsDefCuts_0.FocusRenderer = FocusIndicatorRenderer1
        Me._fpsDefCuts_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fpsDefCuts_0.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsDefCuts_0.HorizontalScrollBar.Name = ""
        Me._fpsDefCuts_0.HorizontalScrollBar.Renderer = ScrollBarRenderer11
        Me._fpsDefCuts_0.HorizontalScrollBar.TabIndex = 2
        Me._fpsDefCuts_0.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me._fpsDefCuts_0.Location = New System.Drawing.Point(412, 148)
        Me._fpsDefCuts_0.Name = "_fpsDefCuts_0"
        NamedStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle11.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle11.Parent = "DataAreaDefault"
        TextCellType6.MaxLength = 32000
        NamedStyle12.CellType = TextCellType6
        NamedStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle12.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle12.Parent = "DataAreaDefault"
        NamedStyle12.Renderer = TextCellType6
        Me._fpsDefCuts_0.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle11, NamedStyle12})
        Me._fpsDefCuts_0.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsDefCuts_0.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me._fpsDefCuts_0_Sheet1})
        Me._fpsDefCuts_0.Size = New System.Drawing.Size(128, 37)
        Me._fpsDefCuts_0.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me._fpsDefCuts_0.TabIndex = 2
        Me._fpsDefCuts_0.TabStripRatio = 0.6R
        TipAppearance6.BackColor = System.Drawing.SystemColors.Info
        TipAppearance6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance6.ForeColor = System.Drawing.SystemColors.InfoText
        Me._fpsDefCuts_0.TextTipAppearance = TipAppearance6
        Me._fpsDefCuts_0.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsDefCuts_0.VerticalScrollBar.Name = ""
        Me._fpsDefCuts_0.VerticalScrollBar.Renderer = ScrollBarRenderer12
        Me._fpsDefCuts_0.VerticalScrollBar.TabIndex = 3
        Me._fpsDefCuts_0.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me._fpsDefCuts_0.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        '_fpsDefCuts_0_Sheet1
        '
        Me._fpsDefCuts_0_Sheet1.Reset()
        Me._fpsDefCuts_0_Sheet1.SheetName = "Sheet1"
        Me._fpsDefCuts_0_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me._fpsDefCuts_0_Sheet1.ColumnCount = 1
        Me._fpsDefCuts_0_Sheet1.RowCount = 1
        Me._fpsDefCuts_0_Sheet1.AutoCalculation = False
        Me._fpsDefCuts_0_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me._fpsDefCuts_0_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsDefCuts_0_Sheet1.ColumnFooter.Columns.Default.Width = 141.0!
        Me._fpsDefCuts_0_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsDefCuts_0_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsDefCuts_0_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsDefCuts_0_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me._fpsDefCuts_0_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me._fpsDefCuts_0_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Carbon numbers"
        Me._fpsDefCuts_0_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me._fpsDefCuts_0_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsDefCuts_0_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsDefCuts_0_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsDefCuts_0_Sheet1.ColumnHeader.Rows.Get(0).Height = 19.0!
        Me._fpsDefCuts_0_Sheet1.Columns.Default.Resizable = False
        Me._fpsDefCuts_0_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsDefCuts_0_Sheet1.Columns.Default.Width = 141.0!
        Me._fpsDefCuts_0_Sheet1.DefaultStyleName = "Text517634405389181534402"
        Me._fpsDefCuts_0_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me._fpsDefCuts_0_Sheet1.RowHeader.Columns.Get(0).Width = 22.0!
        Me._fpsDefCuts_0_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsDefCuts_0_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me._fpsDefCuts_0_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me._fpsDefCuts_0_Sheet1.RowHeader.Visible = False
        Me._fpsDefCuts_0_Sheet1.Rows.Default.Height = 16.0!
        Me._fpsDefCuts_0_Sheet1.Rows.Default.Resizable = False
        Me._fpsDefCuts_0_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me._fpsDefCuts_0_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsDefCuts_0_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me._fpsDefCuts_0_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frame6
        '
        Me.frame6.BackColor = System.Drawing.SystemColors.Control
        Me.frame6.Controls.Add(Me.chkAPIdeg)
        Me.frame6.Controls.Add(Me.optSgSTOil)
        Me.frame6.Controls.Add(Me.optSgHeavSCN)
        Me.frame6.Controls.Add(Me.optSgTotLiq)
        Me.frame6.Controls.Add(Me.txtSG)
        Me.frame6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame6.Location = New System.Drawing.Point(538, 161)
        Me.frame6.Name = "frame6"
        Me.frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame6.Size = New System.Drawing.Size(147, 115)
        Me.frame6.TabIndex = 5
        Me.frame6.TabStop = False
        Me.frame6.Text = "Specific gravity"
        '
        'chkAPIdeg
        '
        Me.chkAPIdeg.AutoSize = True
        Me.chkAPIdeg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.chkAPIdeg.Location = New System.Drawing.Point(90, 22)
        Me.chkAPIdeg.Name = "chkAPIdeg"
        Me.chkAPIdeg.Size = New System.Drawing.Size(50, 18)
        Me.chkAPIdeg.TabIndex = 28
        Me.chkAPIdeg.Text = "API º"
        Me.chkAPIdeg.UseVisualStyleBackColor = True
        '
        'optSgSTOil
        '
        Me.optSgSTOil.BackColor = System.Drawing.SystemColors.Control
        Me.optSgSTOil.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optSgSTOil.Checked = True
        Me.optSgSTOil.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSgSTOil.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSgSTOil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSgSTOil.Location = New System.Drawing.Point(12, 48)
        Me.optSgSTOil.Name = "optSgSTOil"
        Me.optSgSTOil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSgSTOil.Size = New System.Drawing.Size(97, 17)
        Me.optSgSTOil.TabIndex = 21
        Me.optSgSTOil.TabStop = True
        Me.optSgSTOil.Text = "Stock Tank Oil"
        Me.optSgSTOil.UseVisualStyleBackColor = False
        '
        'optSgHeavSCN
        '
        Me.optSgHeavSCN.BackColor = System.Drawing.SystemColors.Control
        Me.optSgHeavSCN.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optSgHeavSCN.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSgHeavSCN.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSgHeavSCN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSgHeavSCN.Location = New System.Drawing.Point(12, 70)
        Me.optSgHeavSCN.Name = "optSgHeavSCN"
        Me.optSgHeavSCN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSgHeavSCN.Size = New System.Drawing.Size(97, 17)
        Me.optSgHeavSCN.TabIndex = 22
        Me.optSgHeavSCN.TabStop = True
        Me.optSgHeavSCN.Text = "Heaviest SCN"
        Me.optSgHeavSCN.UseVisualStyleBackColor = False
        '
        'optSgTotLiq
        '
        Me.optSgTotLiq.BackColor = System.Drawing.SystemColors.Control
        Me.optSgTotLiq.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optSgTotLiq.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSgTotLiq.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSgTotLiq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSgTotLiq.Location = New System.Drawing.Point(12, 92)
        Me.optSgTotLiq.Name = "optSgTotLiq"
        Me.optSgTotLiq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSgTotLiq.Size = New System.Drawing.Size(97, 17)
        Me.optSgTotLiq.TabIndex = 23
        Me.optSgTotLiq.TabStop = True
        Me.optSgTotLiq.Text = "Total fluid"
        Me.optSgTotLiq.UseVisualStyleBackColor = False
        Me.optSgTotLiq.Visible = False
        '
        'txtSG
        '
        Me.txtSG.AcceptsReturn = True
        Me.txtSG.BackColor = System.Drawing.SystemColors.Window
        Me.txtSG.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSG.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSG.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSG.Location = New System.Drawing.Point(12, 20)
        Me.txtSG.MaxLength = 0
        Me.txtSG.Name = "txtSG"
        Me.txtSG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSG.Size = New System.Drawing.Size(74, 20)
        Me.txtSG.TabIndex = 20
        '
        'frame2
        '
        Me.frame2.BackColor = System.Drawing.SystemColors.Control
        Me.frame2.Controls.Add(Me.optSTOil)
        Me.frame2.Controls.Add(Me.txtMW)
        Me.frame2.Controls.Add(Me.optTotLiq)
        Me.frame2.Controls.Add(Me.optHeavSCN)
        Me.frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame2.Location = New System.Drawing.Point(400, 161)
        Me.frame2.Name = "frame2"
        Me.frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame2.Size = New System.Drawing.Size(127, 115)
        Me.frame2.TabIndex = 4
        Me.frame2.TabStop = False
        Me.frame2.Text = "Molecular weight"
        '
        'optSTOil
        '
        Me.optSTOil.BackColor = System.Drawing.SystemColors.Control
        Me.optSTOil.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optSTOil.Checked = True
        Me.optSTOil.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSTOil.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSTOil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSTOil.Location = New System.Drawing.Point(12, 48)
        Me.optSTOil.Name = "optSTOil"
        Me.optSTOil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSTOil.Size = New System.Drawing.Size(97, 17)
        Me.optSTOil.TabIndex = 17
        Me.optSTOil.TabStop = True
        Me.optSTOil.Text = "Stock Tank Oil"
        Me.optSTOil.UseVisualStyleBackColor = False
        '
        'txtMW
        '
        Me.txtMW.AcceptsReturn = True
        Me.txtMW.BackColor = System.Drawing.SystemColors.Window
        Me.txtMW.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMW.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMW.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMW.Location = New System.Drawing.Point(12, 20)
        Me.txtMW.MaxLength = 0
        Me.txtMW.Name = "txtMW"
        Me.txtMW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMW.Size = New System.Drawing.Size(77, 20)
        Me.txtMW.TabIndex = 16
        '
        'optTotLiq
        '
        Me.optTotLiq.BackColor = System.Drawing.SystemColors.Control
        Me.optTotLiq.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optTotLiq.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTotLiq.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTotLiq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTotLiq.Location = New System.Drawing.Point(12, 92)
        Me.optTotLiq.Name = "optTotLiq"
        Me.optTotLiq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTotLiq.Size = New System.Drawing.Size(97, 17)
        Me.optTotLiq.TabIndex = 19
        Me.optTotLiq.TabStop = True
        Me.optTotLiq.Text = "Total fluid"
        Me.optTotLiq.UseVisualStyleBackColor = False
        '
        'optHeavSCN
        '
        Me.optHeavSCN.BackColor = System.Drawing.SystemColors.Control
        Me.optHeavSCN.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optHeavSCN.Cursor = System.Windows.Forms.Cursors.Default
        Me.optHeavSCN.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optHeavSCN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optHeavSCN.Location = New System.Drawing.Point(12, 70)
        Me.optHeavSCN.Name = "optHeavSCN"
        Me.optHeavSCN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optHeavSCN.Size = New System.Drawing.Size(97, 17)
        Me.optHeavSCN.TabIndex = 18
        Me.optHeavSCN.TabStop = True
        Me.optHeavSCN.Text = "Heaviest SCN"
        Me.optHeavSCN.UseVisualStyleBackColor = False
        '
        'fraRecombFluid
        '
        Me.fraRecombFluid.BackColor = System.Drawing.SystemColors.Control
        Me.fraRecombFluid.Controls.Add(Me.cboTotalAmountFluid)
        Me.fraRecombFluid.Controls.Add(Me.txtTotalAmtFluid)
        Me.fraRecombFluid.Controls.Add(Me.txtGOR)
        Me.fraRecombFluid.Controls.Add(Me.cboGOR)
        Me.fraRecombFluid.Controls.Add(Me.lblTotalAmtFluid)
        Me.fraRecombFluid.Controls.Add(Me.lblGOR)
        Me.fraRecombFluid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraRecombFluid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRecombFluid.Location = New System.Drawing.Point(28, 425)
        Me.fraRecombFluid.Name = "fraRecombFluid"
        Me.fraRecombFluid.Padding = New System.Windows.Forms.Padding(0)
        Me.fraRecombFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraRecombFluid.Size = New System.Drawing.Size(341, 61)
        Me.fraRecombFluid.TabIndex = 0
        Me.fraRecombFluid.TabStop = False
        Me.fraRecombFluid.Text = "Recombined fluid"
        '
        'cboTotalAmountFluid
        '
        Me.cboTotalAmountFluid.BackColor = System.Drawing.SystemColors.Control
        Me.cboTotalAmountFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTotalAmountFluid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTotalAmountFluid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTotalAmountFluid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTotalAmountFluid.Location = New System.Drawing.Point(200, 31)
        Me.cboTotalAmountFluid.Name = "cboTotalAmountFluid"
        Me.cboTotalAmountFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTotalAmountFluid.Size = New System.Drawing.Size(59, 22)
        Me.cboTotalAmountFluid.TabIndex = 3
        '
        'txtTotalAmtFluid
        '
        Me.txtTotalAmtFluid.AcceptsReturn = True
        Me.txtTotalAmtFluid.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalAmtFluid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalAmtFluid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAmtFluid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalAmtFluid.Location = New System.Drawing.Point(128, 32)
        Me.txtTotalAmtFluid.MaxLength = 0
        Me.txtTotalAmtFluid.Name = "txtTotalAmtFluid"
        Me.txtTotalAmtFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalAmtFluid.Size = New System.Drawing.Size(69, 20)
        Me.txtTotalAmtFluid.TabIndex = 2
        '
        'txtGOR
        '
        Me.txtGOR.AcceptsReturn = True
        Me.txtGOR.BackColor = System.Drawing.SystemColors.Window
        Me.txtGOR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGOR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGOR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGOR.Location = New System.Drawing.Point(128, 10)
        Me.txtGOR.MaxLength = 0
        Me.txtGOR.Name = "txtGOR"
        Me.txtGOR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGOR.Size = New System.Drawing.Size(69, 20)
        Me.txtGOR.TabIndex = 0
        '
        'cboGOR
        '
        Me.cboGOR.BackColor = System.Drawing.SystemColors.Control
        Me.cboGOR.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGOR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGOR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGOR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGOR.Location = New System.Drawing.Point(200, 9)
        Me.cboGOR.Name = "cboGOR"
        Me.cboGOR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGOR.Size = New System.Drawing.Size(59, 22)
        Me.cboGOR.TabIndex = 1
        '
        'lblTotalAmtFluid
        '
        Me.lblTotalAmtFluid.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalAmtFluid.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalAmtFluid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAmtFluid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalAmtFluid.Location = New System.Drawing.Point(4, 36)
        Me.lblTotalAmtFluid.Name = "lblTotalAmtFluid"
        Me.lblTotalAmtFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalAmtFluid.Size = New System.Drawing.Size(121, 17)
        Me.lblTotalAmtFluid.TabIndex = 65
        Me.lblTotalAmtFluid.Text = "Total amount of fluid"
        '
        'lblGOR
        '
        Me.lblGOR.BackColor = System.Drawing.Color.Transparent
        Me.lblGOR.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGOR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGOR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGOR.Location = New System.Drawing.Point(4, 16)
        Me.lblGOR.Name = "lblGOR"
        Me.lblGOR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGOR.Size = New System.Drawing.Size(121, 17)
        Me.lblGOR.TabIndex = 64
        Me.lblGOR.Text = "Recombination GOR"
        '
        'frame5
        '
        Me.frame5.BackColor = System.Drawing.SystemColors.Control
        Me.frame5.Controls.Add(Me.txtStartNPComp)
        Me.frame5.Controls.Add(Me.txtStartComp)
        Me.frame5.Controls.Add(Me.NUpDnStartNPComp)
        Me.frame5.Controls.Add(Me.NUpDnStartComp)
        Me.frame5.Controls.Add(Me.NUpDnNoOfNPComp)
        Me.frame5.Controls.Add(Me.NUpDnNoOfComp)
        Me.frame5.Controls.Add(Me._cmdDefCutsRollup_1)
        Me.frame5.Controls.Add(Me._cmdDefCutsRollup_0)
        Me.frame5.Controls.Add(Me._cbxUserDefCuts_1)
        Me.frame5.Controls.Add(Me._cbxUserDefCuts_0)
        Me.frame5.Controls.Add(Me._cmdDefCuts_0)
        Me.frame5.Controls.Add(Me._cmdDefCuts_1)
        Me.frame5.Controls.Add(Me.lblUsrDefCuts)
        Me.frame5.Controls.Add(Me.lblNPara2)
        Me.frame5.Controls.Add(Me.lblNPara1)
        Me.frame5.Controls.Add(Me.lblPsedoReqd)
        Me.frame5.Controls.Add(Me.lblStartPsedo)
        Me.frame5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame5.Location = New System.Drawing.Point(400, 4)
        Me.frame5.Name = "frame5"
        Me.frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame5.Size = New System.Drawing.Size(285, 154)
        Me.frame5.TabIndex = 1
        Me.frame5.TabStop = False
        Me.frame5.Text = "Pseudocomponents"
        '
        'txtStartNPComp
        '
        Me.txtStartNPComp.AcceptsReturn = True
        Me.txtStartNPComp.Location = New System.Drawing.Point(187, 32)
        Me.txtStartNPComp.MaxLength = 4
        Me.txtStartNPComp.Name = "txtStartNPComp"
        Me.txtStartNPComp.Size = New System.Drawing.Size(72, 20)
        Me.txtStartNPComp.TabIndex = 2
        '
        'txtStartComp
        '
        Me.txtStartComp.AcceptsReturn = True
        Me.txtStartComp.Location = New System.Drawing.Point(10, 32)
        Me.txtStartComp.MaxLength = 4
        Me.txtStartComp.Name = "txtStartComp"
        Me.txtStartComp.Size = New System.Drawing.Size(72, 20)
        Me.txtStartComp.TabIndex = 1
        '
        'NUpDnStartNPComp
        '
        Me.NUpDnStartNPComp.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NUpDnStartNPComp.Location = New System.Drawing.Point(188, 32)
        Me.NUpDnStartNPComp.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NUpDnStartNPComp.Name = "NUpDnStartNPComp"
        Me.NUpDnStartNPComp.Size = New System.Drawing.Size(87, 20)
        Me.NUpDnStartNPComp.TabIndex = 151
        '
        'NUpDnStartComp
        '
        Me.NUpDnStartComp.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NUpDnStartComp.Location = New System.Drawing.Point(11, 32)
        Me.NUpDnStartComp.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NUpDnStartComp.Name = "NUpDnStartComp"
        Me.NUpDnStartComp.Size = New System.Drawing.Size(87, 20)
        Me.NUpDnStartComp.TabIndex = 0
        '
        'NUpDnNoOfNPComp
        '
        Me.NUpDnNoOfNPComp.Location = New System.Drawing.Point(187, 68)
        Me.NUpDnNoOfNPComp.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNoOfNPComp.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNoOfNPComp.Name = "NUpDnNoOfNPComp"
        Me.NUpDnNoOfNPComp.Size = New System.Drawing.Size(87, 20)
        Me.NUpDnNoOfNPComp.TabIndex = 4
        Me.NUpDnNoOfNPComp.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUpDnNoOfComp
        '
        Me.NUpDnNoOfComp.Location = New System.Drawing.Point(10, 68)
        Me.NUpDnNoOfComp.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNoOfComp.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNoOfComp.Name = "NUpDnNoOfComp"
        Me.NUpDnNoOfComp.Size = New System.Drawing.Size(87, 20)
        Me.NUpDnNoOfComp.TabIndex = 3
        Me.NUpDnNoOfComp.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '_cmdDefCutsRollup_1
        '
        Me._cmdDefCutsRollup_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDefCutsRollup_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDefCutsRollup_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDefCutsRollup_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDefCutsRollup_1.Image = CType(resources.GetObject("_cmdDefCutsRollup_1.Image"), System.Drawing.Image)
        Me.cmdDefCutsRollup.SetIndex(Me._cmdDefCutsRollup_1, CType(1, Short))
        Me._cmdDefCutsRollup_1.Location = New System.Drawing.Point(256, 123)
        Me._cmdDefCutsRollup_1.Name = "_cmdDefCutsRollup_1"
        Me._cmdDefCutsRollup_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDefCutsRollup_1.Size = New System.Drawing.Size(23, 21)
        Me._cmdDefCutsRollup_1.TabIndex = 14
        Me._cmdDefCutsRollup_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._cmdDefCutsRollup_1.UseVisualStyleBackColor = False
        '
        '_cmdDefCutsRollup_0
        '
        Me._cmdDefCutsRollup_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDefCutsRollup_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDefCutsRollup_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDefCutsRollup_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDefCutsRollup_0.Image = CType(resources.GetObject("_cmdDefCutsRollup_0.Image"), System.Drawing.Image)
        Me.cmdDefCutsRollup.SetIndex(Me._cmdDefCutsRollup_0, CType(0, Short))
        Me._cmdDefCutsRollup_0.Location = New System.Drawing.Point(117, 123)
        Me._cmdDefCutsRollup_0.Name = "_cmdDefCutsRollup_0"
        Me._cmdDefCutsRollup_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDefCutsRollup_0.Size = New System.Drawing.Size(23, 22)
        Me._cmdDefCutsRollup_0.TabIndex = 10
        Me._cmdDefCutsRollup_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._cmdDefCutsRollup_0.UseVisualStyleBackColor = False
        '
        '_cbxUserDefCuts_1
        '
        Me._cbxUserDefCuts_1.BackColor = System.Drawing.SystemColors.Control
        Me._cbxUserDefCuts_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._cbxUserDefCuts_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxUserDefCuts_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxUserDefCuts_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxUserDefCuts.SetIndex(Me._cbxUserDefCuts_1, CType(1, Short))
        Me._cbxUserDefCuts_1.Location = New System.Drawing.Point(150, 104)
        Me._cbxUserDefCuts_1.Name = "_cbxUserDefCuts_1"
        Me._cbxUserDefCuts_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxUserDefCuts_1.Size = New System.Drawing.Size(128, 17)
        Me._cbxUserDefCuts_1.TabIndex = 7
        Me._cbxUserDefCuts_1.Text = "n-paraffins"
        Me._cbxUserDefCuts_1.UseVisualStyleBackColor = False
        '
        '_cbxUserDefCuts_0
        '
        Me._cbxUserDefCuts_0.BackColor = System.Drawing.SystemColors.Control
        Me._cbxUserDefCuts_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxUserDefCuts_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxUserDefCuts_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxUserDefCuts.SetIndex(Me._cbxUserDefCuts_0, CType(0, Short))
        Me._cbxUserDefCuts_0.Location = New System.Drawing.Point(13, 104)
        Me._cbxUserDefCuts_0.Name = "_cbxUserDefCuts_0"
        Me._cbxUserDefCuts_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxUserDefCuts_0.Size = New System.Drawing.Size(30, 17)
        Me._cbxUserDefCuts_0.TabIndex = 5
        Me._cbxUserDefCuts_0.UseVisualStyleBackColor = False
        '
        '_cmdDefCuts_0
        '
        Me._cmdDefCuts_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDefCuts_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDefCuts_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDefCuts_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDefCuts.SetIndex(Me._cmdDefCuts_0, CType(0, Short))
        Me._cmdDefCuts_0.Location = New System.Drawing.Point(12, 123)
        Me._cmdDefCuts_0.Name = "_cmdDefCuts_0"
        Me._cmdDefCuts_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDefCuts_0.Size = New System.Drawing.Size(128, 22)
        Me._cmdDefCuts_0.TabIndex = 6
        Me._cmdDefCuts_0.Text = "Define Cuts"
        Me._cmdDefCuts_0.UseVisualStyleBackColor = False
        '
        '_cmdDefCuts_1
        '
        Me._cmdDefCuts_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDefCuts_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDefCuts_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDefCuts_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDefCuts.SetIndex(Me._cmdDefCuts_1, CType(1, Short))
        Me._cmdDefCuts_1.Location = New System.Drawing.Point(150, 123)
        Me._cmdDefCuts_1.Name = "_cmdDefCuts_1"
        Me._cmdDefCuts_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDefCuts_1.Size = New System.Drawing.Size(129, 22)
        Me._cmdDefCuts_1.TabIndex = 8
        Me._cmdDefCuts_1.Text = "Define Cuts"
        Me._cmdDefCuts_1.UseVisualStyleBackColor = False
        '
        'lblUsrDefCuts
        '
        Me.lblUsrDefCuts.BackColor = System.Drawing.SystemColors.Control
        Me.lblUsrDefCuts.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUsrDefCuts.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsrDefCuts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUsrDefCuts.Location = New System.Drawing.Point(13, 89)
        Me.lblUsrDefCuts.Name = "lblUsrDefCuts"
        Me.lblUsrDefCuts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUsrDefCuts.Size = New System.Drawing.Size(131, 18)
        Me.lblUsrDefCuts.TabIndex = 121
        Me.lblUsrDefCuts.Text = "User-defined cuts"
        '
        'lblNPara2
        '
        Me.lblNPara2.BackColor = System.Drawing.SystemColors.Control
        Me.lblNPara2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNPara2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNPara2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNPara2.Location = New System.Drawing.Point(118, 67)
        Me.lblNPara2.Name = "lblNPara2"
        Me.lblNPara2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNPara2.Size = New System.Drawing.Size(70, 17)
        Me.lblNPara2.TabIndex = 107
        Me.lblNPara2.Text = "n-paraffins"
        '
        'lblNPara1
        '
        Me.lblNPara1.BackColor = System.Drawing.SystemColors.Control
        Me.lblNPara1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNPara1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNPara1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNPara1.Location = New System.Drawing.Point(118, 31)
        Me.lblNPara1.Name = "lblNPara1"
        Me.lblNPara1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNPara1.Size = New System.Drawing.Size(70, 17)
        Me.lblNPara1.TabIndex = 106
        Me.lblNPara1.Text = "n-paraffins"
        '
        'lblPsedoReqd
        '
        Me.lblPsedoReqd.BackColor = System.Drawing.Color.Transparent
        Me.lblPsedoReqd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPsedoReqd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPsedoReqd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPsedoReqd.Location = New System.Drawing.Point(12, 52)
        Me.lblPsedoReqd.Name = "lblPsedoReqd"
        Me.lblPsedoReqd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPsedoReqd.Size = New System.Drawing.Size(227, 15)
        Me.lblPsedoReqd.TabIndex = 14
        Me.lblPsedoReqd.Text = "Number of pseudocomponents required"
        '
        'lblStartPsedo
        '
        Me.lblStartPsedo.BackColor = System.Drawing.Color.Transparent
        Me.lblStartPsedo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStartPsedo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartPsedo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblStartPsedo.Location = New System.Drawing.Point(8, 16)
        Me.lblStartPsedo.Name = "lblStartPsedo"
        Me.lblStartPsedo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStartPsedo.Size = New System.Drawing.Size(227, 17)
        Me.lblStartPsedo.TabIndex = 98
        Me.lblStartPsedo.Text = "Start pseudocomponents at"
        '
        'frame4
        '
        Me.frame4.BackColor = System.Drawing.SystemColors.Control
        Me.frame4.Controls.Add(Me.cbxEstWaxContent)
        Me.frame4.Controls.Add(Me.txtTotWaxContent)
        Me.frame4.Controls.Add(Me.lblTotWaxContentUnit)
        Me.frame4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame4.Location = New System.Drawing.Point(400, 380)
        Me.frame4.Name = "frame4"
        Me.frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame4.Size = New System.Drawing.Size(285, 64)
        Me.frame4.TabIndex = 10
        Me.frame4.TabStop = False
        Me.frame4.Text = "Total Wax Content"
        '
        'cbxEstWaxContent
        '
        Me.cbxEstWaxContent.BackColor = System.Drawing.SystemColors.Control
        Me.cbxEstWaxContent.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxEstWaxContent.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxEstWaxContent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxEstWaxContent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxEstWaxContent.Location = New System.Drawing.Point(10, 40)
        Me.cbxEstWaxContent.Name = "cbxEstWaxContent"
        Me.cbxEstWaxContent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxEstWaxContent.Size = New System.Drawing.Size(141, 17)
        Me.cbxEstWaxContent.TabIndex = 105
        Me.cbxEstWaxContent.Text = "Estimate Wax Content"
        Me.cbxEstWaxContent.UseVisualStyleBackColor = False
        '
        'txtTotWaxContent
        '
        Me.txtTotWaxContent.AcceptsReturn = True
        Me.txtTotWaxContent.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotWaxContent.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotWaxContent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotWaxContent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotWaxContent.Location = New System.Drawing.Point(12, 16)
        Me.txtTotWaxContent.MaxLength = 0
        Me.txtTotWaxContent.Name = "txtTotWaxContent"
        Me.txtTotWaxContent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotWaxContent.Size = New System.Drawing.Size(85, 20)
        Me.txtTotWaxContent.TabIndex = 2
        '
        'lblTotWaxContentUnit
        '
        Me.lblTotWaxContentUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblTotWaxContentUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotWaxContentUnit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotWaxContentUnit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotWaxContentUnit.Location = New System.Drawing.Point(104, 20)
        Me.lblTotWaxContentUnit.Name = "lblTotWaxContentUnit"
        Me.lblTotWaxContentUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotWaxContentUnit.Size = New System.Drawing.Size(55, 15)
        Me.lblTotWaxContentUnit.TabIndex = 104
        Me.lblTotWaxContentUnit.Text = "mass %"
        '
        'frame1
        '
        Me.frame1.BackColor = System.Drawing.SystemColors.Control
        Me.frame1.Controls.Add(Me.cbxWaterPresent)
        Me.frame1.Controls.Add(Me.txtWaterCut)
        Me.frame1.Controls.Add(Me.lblunit)
        Me.frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame1.Location = New System.Drawing.Point(400, 447)
        Me.frame1.Name = "frame1"
        Me.frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame1.Size = New System.Drawing.Size(285, 64)
        Me.frame1.TabIndex = 11
        Me.frame1.TabStop = False
        Me.frame1.Text = "Water Cut (as % of total liquid) "
        '
        'cbxWaterPresent
        '
        Me.cbxWaterPresent.BackColor = System.Drawing.SystemColors.Control
        Me.cbxWaterPresent.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxWaterPresent.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxWaterPresent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxWaterPresent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxWaterPresent.Location = New System.Drawing.Point(12, 40)
        Me.cbxWaterPresent.Name = "cbxWaterPresent"
        Me.cbxWaterPresent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxWaterPresent.Size = New System.Drawing.Size(139, 17)
        Me.cbxWaterPresent.TabIndex = 25
        Me.cbxWaterPresent.Text = "Water Present"
        Me.cbxWaterPresent.UseVisualStyleBackColor = False
        '
        'txtWaterCut
        '
        Me.txtWaterCut.AcceptsReturn = True
        Me.txtWaterCut.BackColor = System.Drawing.SystemColors.Window
        Me.txtWaterCut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWaterCut.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWaterCut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWaterCut.Location = New System.Drawing.Point(12, 18)
        Me.txtWaterCut.MaxLength = 0
        Me.txtWaterCut.Name = "txtWaterCut"
        Me.txtWaterCut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWaterCut.Size = New System.Drawing.Size(85, 20)
        Me.txtWaterCut.TabIndex = 24
        '
        'lblunit
        '
        Me.lblunit.BackColor = System.Drawing.Color.Transparent
        Me.lblunit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblunit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblunit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblunit.Location = New System.Drawing.Point(104, 22)
        Me.lblunit.Name = "lblunit"
        Me.lblunit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblunit.Size = New System.Drawing.Size(65, 17)
        Me.lblunit.TabIndex = 96
        Me.lblunit.Text = "volume %"
        '
        'frame3
        '
        Me.frame3.BackColor = System.Drawing.SystemColors.Control
        Me.frame3.Controls.Add(Me.optEstimateSARA)
        Me.frame3.Controls.Add(Me.txtSaturates)
        Me.frame3.Controls.Add(Me.txtAromatics)
        Me.frame3.Controls.Add(Me.txtResins)
        Me.frame3.Controls.Add(Me.txtAsphaltenes)
        Me.frame3.Controls.Add(Me.lblEstimateRA)
        Me.frame3.Controls.Add(Me.lblSaturates)
        Me.frame3.Controls.Add(Me.lblAromatics)
        Me.frame3.Controls.Add(Me.lblResins)
        Me.frame3.Controls.Add(Me._lblAsphaltenes_0)
        Me.frame3.Controls.Add(Me.lblSARAUnit)
        Me.frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame3.Location = New System.Drawing.Point(400, 276)
        Me.frame3.Name = "frame3"
        Me.frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame3.Size = New System.Drawing.Size(285, 102)
        Me.frame3.TabIndex = 9
        Me.frame3.TabStop = False
        Me.frame3.Text = "SARA Analysis ( STO )"
        '
        'optEstimateSARA
        '
        Me.optEstimateSARA.BackColor = System.Drawing.SystemColors.Control
        Me.optEstimateSARA.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEstimateSARA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEstimateSARA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEstimateSARA.Location = New System.Drawing.Point(230, 76)
        Me.optEstimateSARA.Name = "optEstimateSARA"
        Me.optEstimateSARA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optEstimateSARA.Size = New System.Drawing.Size(27, 19)
        Me.optEstimateSARA.TabIndex = 30
        Me.optEstimateSARA.UseVisualStyleBackColor = False
        '
        'txtSaturates
        '
        Me.txtSaturates.AcceptsReturn = True
        Me.txtSaturates.BackColor = System.Drawing.SystemColors.Window
        Me.txtSaturates.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSaturates.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaturates.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSaturates.Location = New System.Drawing.Point(121, 22)
        Me.txtSaturates.MaxLength = 0
        Me.txtSaturates.Name = "txtSaturates"
        Me.txtSaturates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSaturates.Size = New System.Drawing.Size(74, 20)
        Me.txtSaturates.TabIndex = 26
        '
        'txtAromatics
        '
        Me.txtAromatics.AcceptsReturn = True
        Me.txtAromatics.BackColor = System.Drawing.SystemColors.Window
        Me.txtAromatics.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAromatics.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAromatics.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAromatics.Location = New System.Drawing.Point(121, 40)
        Me.txtAromatics.MaxLength = 0
        Me.txtAromatics.Name = "txtAromatics"
        Me.txtAromatics.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAromatics.Size = New System.Drawing.Size(74, 20)
        Me.txtAromatics.TabIndex = 27
        '
        'txtResins
        '
        Me.txtResins.AcceptsReturn = True
        Me.txtResins.BackColor = System.Drawing.SystemColors.Window
        Me.txtResins.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResins.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResins.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResins.Location = New System.Drawing.Point(121, 58)
        Me.txtResins.MaxLength = 0
        Me.txtResins.Name = "txtResins"
        Me.txtResins.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResins.Size = New System.Drawing.Size(74, 20)
        Me.txtResins.TabIndex = 28
        '
        'txtAsphaltenes
        '
        Me.txtAsphaltenes.AcceptsReturn = True
        Me.txtAsphaltenes.BackColor = System.Drawing.SystemColors.Window
        Me.txtAsphaltenes.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAsphaltenes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAsphaltenes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAsphaltenes.Location = New System.Drawing.Point(121, 76)
        Me.txtAsphaltenes.MaxLength = 0
        Me.txtAsphaltenes.Name = "txtAsphaltenes"
        Me.txtAsphaltenes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAsphaltenes.Size = New System.Drawing.Size(74, 20)
        Me.txtAsphaltenes.TabIndex = 29
        '
        'lblEstimateRA
        '
        Me.lblEstimateRA.BackColor = System.Drawing.Color.Transparent
        Me.lblEstimateRA.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEstimateRA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstimateRA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblEstimateRA.Location = New System.Drawing.Point(200, 60)
        Me.lblEstimateRA.Name = "lblEstimateRA"
        Me.lblEstimateRA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEstimateRA.Size = New System.Drawing.Size(87, 17)
        Me.lblEstimateRA.TabIndex = 71
        Me.lblEstimateRA.Text = "Estimate RA"
        '
        'lblSaturates
        '
        Me.lblSaturates.BackColor = System.Drawing.Color.Transparent
        Me.lblSaturates.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSaturates.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaturates.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSaturates.Location = New System.Drawing.Point(2, 24)
        Me.lblSaturates.Name = "lblSaturates"
        Me.lblSaturates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSaturates.Size = New System.Drawing.Size(87, 17)
        Me.lblSaturates.TabIndex = 70
        Me.lblSaturates.Text = "Saturates"
        '
        'lblAromatics
        '
        Me.lblAromatics.BackColor = System.Drawing.Color.Transparent
        Me.lblAromatics.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAromatics.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAromatics.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAromatics.Location = New System.Drawing.Point(2, 42)
        Me.lblAromatics.Name = "lblAromatics"
        Me.lblAromatics.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAromatics.Size = New System.Drawing.Size(87, 17)
        Me.lblAromatics.TabIndex = 69
        Me.lblAromatics.Text = "Aromatics"
        '
        'lblResins
        '
        Me.lblResins.BackColor = System.Drawing.Color.Transparent
        Me.lblResins.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResins.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResins.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblResins.Location = New System.Drawing.Point(2, 60)
        Me.lblResins.Name = "lblResins"
        Me.lblResins.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResins.Size = New System.Drawing.Size(81, 17)
        Me.lblResins.TabIndex = 68
        Me.lblResins.Text = "Resins"
        '
        '_lblAsphaltenes_0
        '
        Me._lblAsphaltenes_0.BackColor = System.Drawing.Color.Transparent
        Me._lblAsphaltenes_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAsphaltenes_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAsphaltenes_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAsphaltenes.SetIndex(Me._lblAsphaltenes_0, CType(0, Short))
        Me._lblAsphaltenes_0.Location = New System.Drawing.Point(2, 78)
        Me._lblAsphaltenes_0.Name = "_lblAsphaltenes_0"
        Me._lblAsphaltenes_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAsphaltenes_0.Size = New System.Drawing.Size(125, 17)
        Me._lblAsphaltenes_0.TabIndex = 67
        Me._lblAsphaltenes_0.Text = "Asphaltenes(nC7)"
        '
        'lblSARAUnit
        '
        Me.lblSARAUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblSARAUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSARAUnit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSARAUnit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSARAUnit.Location = New System.Drawing.Point(135, 8)
        Me.lblSARAUnit.Name = "lblSARAUnit"
        Me.lblSARAUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSARAUnit.Size = New System.Drawing.Size(55, 17)
        Me.lblSARAUnit.TabIndex = 66
        Me.lblSARAUnit.Text = "mass %"
        '
        'cboAnalMethod
        '
        Me.cboAnalMethod.BackColor = System.Drawing.SystemColors.Window
        Me.cboAnalMethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAnalMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAnalMethod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAnalMethod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAnalMethod.Location = New System.Drawing.Point(512, 4)
        Me.cboAnalMethod.Name = "cboAnalMethod"
        Me.cboAnalMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAnalMethod.Size = New System.Drawing.Size(180, 22)
        Me.cboAnalMethod.TabIndex = 5
        Me.cboAnalMethod.Visible = False
        '
        'cboDataSource
        '
        Me.cboDataSource.BackColor = System.Drawing.SystemColors.Window
        Me.cboDataSource.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDataSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataSource.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDataSource.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDataSource.Location = New System.Drawing.Point(177, 4)
        Me.cboDataSource.Name = "cboDataSource"
        Me.cboDataSource.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDataSource.Size = New System.Drawing.Size(228, 22)
        Me.cboDataSource.TabIndex = 6
        '
        'cmdCharacterisation
        '
        Me.cmdCharacterisation.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCharacterisation.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCharacterisation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCharacterisation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCharacterisation.Location = New System.Drawing.Point(468, 596)
        Me.cmdCharacterisation.Name = "cmdCharacterisation"
        Me.cmdCharacterisation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCharacterisation.Size = New System.Drawing.Size(149, 25)
        Me.cmdCharacterisation.TabIndex = 3
        Me.cmdCharacterisation.Text = "&Do Characterisation"
        Me.cmdCharacterisation.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(637, 596)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(65, 25)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lblAnalMethod
        '
        Me.lblAnalMethod.BackColor = System.Drawing.Color.Transparent
        Me.lblAnalMethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAnalMethod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnalMethod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAnalMethod.Location = New System.Drawing.Point(408, 6)
        Me.lblAnalMethod.Name = "lblAnalMethod"
        Me.lblAnalMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAnalMethod.Size = New System.Drawing.Size(101, 17)
        Me.lblAnalMethod.TabIndex = 62
        Me.lblAnalMethod.Text = "Analysis method:"
        Me.lblAnalMethod.Visible = False
        '
        'lblDataSource
        '
        Me.lblDataSource.BackColor = System.Drawing.Color.Transparent
        Me.lblDataSource.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDataSource.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataSource.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDataSource.Location = New System.Drawing.Point(10, 6)
        Me.lblDataSource.Name = "lblDataSource"
        Me.lblDataSource.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDataSource.Size = New System.Drawing.Size(197, 17)
        Me.lblDataSource.TabIndex = 43
        Me.lblDataSource.Text = "Defined component data:"
        '
        'tbsPVTAnalysis
        '
        Me.tbsPVTAnalysis.Controls.Add(Me.TabPage1)
        Me.tbsPVTAnalysis.Controls.Add(Me.TabPage2)
        Me.tbsPVTAnalysis.Controls.Add(Me.TabPage3)
        Me.tbsPVTAnalysis.Controls.Add(Me.TabPage4)
        Me.tbsPVTAnalysis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbsPVTAnalysis.Location = New System.Drawing.Point(8, 27)
        Me.tbsPVTAnalysis.Multiline = True
        Me.tbsPVTAnalysis.Name = "tbsPVTAnalysis"
        Me.tbsPVTAnalysis.SelectedIndex = 0
        Me.tbsPVTAnalysis.Size = New System.Drawing.Size(707, 556)
        Me.tbsPVTAnalysis.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tbsPVTAnalysis.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(699, 530)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Total fluid with n-paraffin in STO"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(699, 530)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Total fluid with n-paraffin fractions"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(699, 530)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Gas + Liquid with n-paraffin in STO"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(699, 530)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Gas + Liquid with n-Paraffin fractions"
        '
        'frmPVTLabFluidAnalysisNPar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(719, 630)
        Me.Controls.Add(Me._fraContainer_3)
        Me.Controls.Add(Me._fraContainer_2)
        Me.Controls.Add(Me._fraContainer_1)
        Me.Controls.Add(Me._fraContainer_4)
        Me.Controls.Add(Me.fraCommon)
        Me.Controls.Add(Me.cbxDisplaySCN)
        Me.Controls.Add(Me.cboAnalMethod)
        Me.Controls.Add(Me.cboDataSource)
        Me.Controls.Add(Me.cmdCharacterisation)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblAnalMethod)
        Me.Controls.Add(Me.lblDataSource)
        Me.Controls.Add(Me.tbsPVTAnalysis)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(89, 83)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPVTLabFluidAnalysisNPar"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PVT Lab Fluid Analysis with n-paraffin distribution"
        Me._fraContainer_4.ResumeLayout(False)
        Me._fraContainer_4.PerformLayout()
        CType(Me._fpsComponents_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._fpsComponents_4_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraContainer_3.ResumeLayout(False)
        Me._fraContainer_3.PerformLayout()
        CType(Me._fpsComponents_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._fpsComponents_3_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraContainer_2.ResumeLayout(False)
        Me._fraContainer_2.PerformLayout()
        CType(Me._fpsComponents_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._fpsComponents_2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraContainer_1.ResumeLayout(False)
        Me._fraContainer_1.PerformLayout()
        CType(Me._fpsComponents_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._fpsComponents_1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCommon.ResumeLayout(False)
        CType(Me._fpsDefCuts_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._fpsDefCuts_1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._fpsDefCuts_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._fpsDefCuts_0_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frame6.ResumeLayout(False)
        Me.frame6.PerformLayout()
        Me.frame2.ResumeLayout(False)
        Me.frame2.PerformLayout()
        Me.fraRecombFluid.ResumeLayout(False)
        Me.fraRecombFluid.PerformLayout()
        Me.frame5.ResumeLayout(False)
        Me.frame5.PerformLayout()
        CType(Me.NUpDnStartNPComp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnStartComp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnNoOfNPComp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnNoOfComp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frame4.ResumeLayout(False)
        Me.frame4.PerformLayout()
        Me.frame1.ResumeLayout(False)
        Me.frame1.PerformLayout()
        Me.frame3.ResumeLayout(False)
        Me.frame3.PerformLayout()
        CType(Me.cboSeparatorGas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSeparatorLiquid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSeparatorPara, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbxUserDefCuts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdDefCuts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdDefCutsRollup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdInsert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fraContainer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAsphaltenes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblComponents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblParaffin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSeparatorGas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSeparatorLiquid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTotalPer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblnParaffins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotPerGas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotPerLiq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotPerParaffin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbsPVTAnalysis.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
