Partial Class frmPVTLabFluidAnalysis
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._fraContainer_6 = New System.Windows.Forms.Panel
		Me.fpsDistillationCurves = New FarPoint.Win.Spread.FpSpread
		Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
		Me._cboSeparatorLiquid_0 = New System.Windows.Forms.ComboBox
		Me.OptD86 = New System.Windows.Forms.RadioButton
		Me.OptTBP = New System.Windows.Forms.RadioButton
		Me.lblSG = New System.Windows.Forms.Label
		Me.lblMW = New System.Windows.Forms.Label
		Me._lblMolecularWeight_0 = New System.Windows.Forms.Label
		Me._lblBoilingPoint_5 = New System.Windows.Forms.Label
		Me._lblAmountDistilled_5 = New System.Windows.Forms.Label
		Me._lblSpecificGravity_0 = New System.Windows.Forms.Label
		Me._lblVol_0 = New System.Windows.Forms.Label
		Me._fraContainer_5 = New System.Windows.Forms.Panel
		Me.fraBlackOil1 = New System.Windows.Forms.GroupBox
		Me.cboSolGor = New System.Windows.Forms.ComboBox
		Me.txtSolGor = New System.Windows.Forms.TextBox
		Me.txtStoSpecificGravity = New System.Windows.Forms.TextBox
		Me.txtGasGravity = New System.Windows.Forms.TextBox
		Me.lblSolGor = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblGasGravity = New System.Windows.Forms.Label
		Me.fraBlackOil2 = New System.Windows.Forms.GroupBox
		Me.txtWatsonK = New System.Windows.Forms.TextBox
		Me.lblWatsonK = New System.Windows.Forms.Label
		Me.fraBlackOil3 = New System.Windows.Forms.GroupBox
		Me._txtBlackOilGas_7 = New System.Windows.Forms.TextBox
		Me._txtBlackOilGas_6 = New System.Windows.Forms.TextBox
		Me._txtBlackOilGas_5 = New System.Windows.Forms.TextBox
		Me._txtBlackOilGas_4 = New System.Windows.Forms.TextBox
		Me._txtBlackOilGas_3 = New System.Windows.Forms.TextBox
		Me._txtBlackOilGas_2 = New System.Windows.Forms.TextBox
		Me._txtBlackOilGas_1 = New System.Windows.Forms.TextBox
		Me._txtBlackOilGas_0 = New System.Windows.Forms.TextBox
		Me._lblBlackOilMol_1 = New System.Windows.Forms.Label
		Me._lblBlackOilGas_7 = New System.Windows.Forms.Label
		Me._lblBlackOilGas_6 = New System.Windows.Forms.Label
		Me._lblBlackOilGas_5 = New System.Windows.Forms.Label
		Me._lblBlackOilGas_4 = New System.Windows.Forms.Label
		Me._lblBlackOilGas_3 = New System.Windows.Forms.Label
		Me._lblBlackOilGas_2 = New System.Windows.Forms.Label
		Me._lblBlackOilGas_1 = New System.Windows.Forms.Label
		Me._lblBlackOilGas_0 = New System.Windows.Forms.Label
		Me._lblBlackOilMol_0 = New System.Windows.Forms.Label
		Me.fraBlackOil4 = New System.Windows.Forms.GroupBox
		Me.LabelVisc = New System.Windows.Forms.Label
		Me._fraContainer_3 = New System.Windows.Forms.Panel
		Me._fpsComponents_3 = New FarPoint.Win.Spread.FpSpread
		Me._fpsComponents_3_Sheet1 = New FarPoint.Win.Spread.SheetView
		Me._txtTotPerLiq_3 = New System.Windows.Forms.TextBox
		Me._txtTotPerParaffin_3 = New System.Windows.Forms.TextBox
		Me._cboSeparatorLiquid_3 = New System.Windows.Forms.ComboBox
		Me._cmdDelete_3 = New System.Windows.Forms.Button
		Me._cmdInsert_3 = New System.Windows.Forms.Button
		Me._lblParaffin_3 = New System.Windows.Forms.Label
		Me._lblSeparatorLiquid_3 = New System.Windows.Forms.Label
		Me._lblSeparatorGas_3 = New System.Windows.Forms.Label
		Me._lblTotalPer_3 = New System.Windows.Forms.Label
		Me._lblComponents_3 = New System.Windows.Forms.Label
		Me._fraContainer_2 = New System.Windows.Forms.Panel
		Me._fpsComponents_2 = New FarPoint.Win.Spread.FpSpread
		Me._fpsComponents_2_Sheet1 = New FarPoint.Win.Spread.SheetView
		Me._txtTotPerLiq_2 = New System.Windows.Forms.TextBox
		Me._txtTotPerGas_2 = New System.Windows.Forms.TextBox
		Me._cboSeparatorLiquid_2 = New System.Windows.Forms.ComboBox
		Me._cboSeparatorGas_2 = New System.Windows.Forms.ComboBox
		Me._cmdDelete_2 = New System.Windows.Forms.Button
		Me._cmdInsert_2 = New System.Windows.Forms.Button
		Me._lblSeparatorLiquid_2 = New System.Windows.Forms.Label
		Me._lblSeparatorGas_2 = New System.Windows.Forms.Label
		Me._lblTotalPer_2 = New System.Windows.Forms.Label
		Me._lblComponents_2 = New System.Windows.Forms.Label
		Me._fraContainer_1 = New System.Windows.Forms.Panel
		Me._fpsComponents_1 = New FarPoint.Win.Spread.FpSpread
		Me._fpsComponents_1_Sheet1 = New FarPoint.Win.Spread.SheetView
		Me._cboSeparatorLiquid_1 = New System.Windows.Forms.ComboBox
		Me._txtTotPerLiq_1 = New System.Windows.Forms.TextBox
		Me._cmdDelete_1 = New System.Windows.Forms.Button
		Me._cmdInsert_1 = New System.Windows.Forms.Button
		Me._lblComponents_1 = New System.Windows.Forms.Label
		Me._lblTotalPer_1 = New System.Windows.Forms.Label
		Me._lblSeparatorLiquid_1 = New System.Windows.Forms.Label
		Me.cbxDisplaySCN = New System.Windows.Forms.CheckBox
		Me._fraContainer_4 = New System.Windows.Forms.Panel
		Me._fpsComponents_4 = New FarPoint.Win.Spread.FpSpread
		Me._fpsComponents_4_Sheet1 = New FarPoint.Win.Spread.SheetView
		Me._txtTotPerParaffin_4 = New System.Windows.Forms.TextBox
		Me._txtTotPerLiq_4 = New System.Windows.Forms.TextBox
		Me._txtTotPerGas_4 = New System.Windows.Forms.TextBox
		Me._cboSeparatorLiquid_4 = New System.Windows.Forms.ComboBox
		Me._cboSeparatorGas_4 = New System.Windows.Forms.ComboBox
		Me._cmdDelete_4 = New System.Windows.Forms.Button
		Me._cmdInsert_4 = New System.Windows.Forms.Button
		Me._lblParaffin_4 = New System.Windows.Forms.Label
		Me.lblnParaffins = New System.Windows.Forms.Label
		Me._lblSeparatorLiquid_4 = New System.Windows.Forms.Label
		Me._lblSeparatorGas_4 = New System.Windows.Forms.Label
		Me._lblTotalPer_4 = New System.Windows.Forms.Label
		Me._lblComponents_4 = New System.Windows.Forms.Label
		Me.fraCommon = New System.Windows.Forms.Panel
		Me._fpsDefCuts_1 = New FarPoint.Win.Spread.FpSpread
		Me._fpsDefCuts_1_Sheet1 = New FarPoint.Win.Spread.SheetView
		Me._fpsDefCuts_0 = New FarPoint.Win.Spread.FpSpread
		Me._fpsDefCuts_0_Sheet1 = New FarPoint.Win.Spread.SheetView
		Me.frame6 = New System.Windows.Forms.GroupBox
		Me.chkAPIdeg = New System.Windows.Forms.CheckBox
		Me.optSgSTOil = New System.Windows.Forms.RadioButton
		Me.optSgHeavSCN = New System.Windows.Forms.RadioButton
		Me.optSgTotLiq = New System.Windows.Forms.RadioButton
		Me.txtSG = New System.Windows.Forms.TextBox
		Me.fraRecombFluid = New System.Windows.Forms.GroupBox
		Me.cboTotalAmountFluid = New System.Windows.Forms.ComboBox
		Me.txtTotalAmtFluid = New System.Windows.Forms.TextBox
		Me.txtGOR = New System.Windows.Forms.TextBox
		Me.cboGOR = New System.Windows.Forms.ComboBox
		Me.lblTotalAmtFluid = New System.Windows.Forms.Label
		Me.lblGOR = New System.Windows.Forms.Label
		Me.frame5 = New System.Windows.Forms.GroupBox
		Me.txtStartComp = New System.Windows.Forms.TextBox
		Me.txtStartNPComp = New System.Windows.Forms.TextBox
		Me.NUpDnStartNPComp = New CustomNumericUpDown()
		Me.NUpDnNoOfNPComp = New System.Windows.Forms.NumericUpDown
		Me.NUpDnNoOfComp = New System.Windows.Forms.NumericUpDown
		Me._cmdDefCutsRollup_1 = New System.Windows.Forms.Button
		Me._cmdDefCutsRollup_0 = New System.Windows.Forms.Button
		Me._cbxUserDefCuts_0 = New System.Windows.Forms.CheckBox
		Me._cbxUserDefCuts_1 = New System.Windows.Forms.CheckBox
		Me._cmdDefCuts_0 = New System.Windows.Forms.Button
		Me._cmdDefCuts_1 = New System.Windows.Forms.Button
		Me.lblUsrDefCuts = New System.Windows.Forms.Label
		Me.lblNPara2 = New System.Windows.Forms.Label
		Me.lblNPara1 = New System.Windows.Forms.Label
		Me.lblPsedoReqd = New System.Windows.Forms.Label
		Me.lblStartPsedo = New System.Windows.Forms.Label
		Me.NUpDnStartComp = New CustomNumericUpDown()
		Me.frame4 = New System.Windows.Forms.GroupBox
		Me.cbxEstWaxContent = New System.Windows.Forms.CheckBox
		Me.txtTotWaxContent = New System.Windows.Forms.TextBox
		Me.lblTotWaxContentUnit = New System.Windows.Forms.Label
		Me.frame1 = New System.Windows.Forms.GroupBox
		Me.cbxWaterPresent = New System.Windows.Forms.CheckBox
		Me.txtWaterCut = New System.Windows.Forms.TextBox
		Me.lblunit = New System.Windows.Forms.Label
		Me.frame2 = New System.Windows.Forms.GroupBox
		Me.optSTOil = New System.Windows.Forms.RadioButton
		Me.txtMW = New System.Windows.Forms.TextBox
		Me.optTotLiq = New System.Windows.Forms.RadioButton
		Me.optHeavSCN = New System.Windows.Forms.RadioButton
		Me.frame3 = New System.Windows.Forms.GroupBox
		Me.optEstimateSARA = New System.Windows.Forms.CheckBox
		Me.txtSaturates = New System.Windows.Forms.TextBox
		Me.txtAromatics = New System.Windows.Forms.TextBox
		Me.txtResins = New System.Windows.Forms.TextBox
		Me.txtAsphaltenes = New System.Windows.Forms.TextBox
		Me.lblEstimateRA = New System.Windows.Forms.Label
		Me.lblSaturates = New System.Windows.Forms.Label
		Me.lblAromatics = New System.Windows.Forms.Label
		Me.lblResins = New System.Windows.Forms.Label
		Me._lblAsphaltenes_0 = New System.Windows.Forms.Label
		Me.lblSARAUnit = New System.Windows.Forms.Label
		Me.cboAnalMethod = New System.Windows.Forms.ComboBox
		Me.cboDataSource = New System.Windows.Forms.ComboBox
		Me.cmdCharacterisation = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.lblAnalMethod = New System.Windows.Forms.Label
		Me.lblDataSource = New System.Windows.Forms.Label
		Me.cboSeparatorGas = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(components)
		Me.cboSeparatorLiquid = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(components)
		Me.cbxUserDefCuts = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(components)
		Me.cmdDefCuts = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(components)
		Me.cmdDefCutsRollup = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(components)
		Me.cmdDelete = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(components)
		Me.cmdInsert = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(components)
		Me.fraContainer = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(components)
		Me.lblAmountDistilled = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblAsphaltenes = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblBlackOilGas = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblBlackOilMol = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblBoilingPoint = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblComponents = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblMolecularWeight = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblParaffin = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblSeparatorGas = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblSeparatorLiquid = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblSpecificGravity = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblTotalPer = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.lblVol = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.txtBlackOilGas = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.txtTotPerGas = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.txtTotPerLiq = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.txtTotPerParaffin = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.tbsPVTAnalysis = New System.Windows.Forms.TabControl
		Me.TabPage1 = New System.Windows.Forms.TabPage
		Me.TabPage2 = New System.Windows.Forms.TabPage
		Me.TabPage3 = New System.Windows.Forms.TabPage
		Me.TabPage4 = New System.Windows.Forms.TabPage
		Me._fraContainer_6.SuspendLayout()
		CType(Me.fpsDistillationCurves, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._fraContainer_5.SuspendLayout()
		Me.fraBlackOil1.SuspendLayout()
		Me.fraBlackOil2.SuspendLayout()
		Me.fraBlackOil3.SuspendLayout()
		Me.fraBlackOil4.SuspendLayout()
		Me._fraContainer_3.SuspendLayout()
		CType(Me._fpsComponents_3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._fpsComponents_3_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._fraContainer_2.SuspendLayout()
		CType(Me._fpsComponents_2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._fpsComponents_2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._fraContainer_1.SuspendLayout()
		CType(Me._fpsComponents_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._fpsComponents_1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._fraContainer_4.SuspendLayout()
		CType(Me._fpsComponents_4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._fpsComponents_4_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraCommon.SuspendLayout()
		CType(Me._fpsDefCuts_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._fpsDefCuts_1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._fpsDefCuts_0, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._fpsDefCuts_0_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frame6.SuspendLayout()
		Me.fraRecombFluid.SuspendLayout()
		Me.frame5.SuspendLayout()
		CType(Me.NUpDnStartNPComp, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.NUpDnNoOfNPComp, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.NUpDnNoOfComp, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.NUpDnStartComp, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frame4.SuspendLayout()
		Me.frame1.SuspendLayout()
		Me.frame2.SuspendLayout()
		Me.frame3.SuspendLayout()
		CType(Me.cboSeparatorGas, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cboSeparatorLiquid, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cbxUserDefCuts, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdDefCuts, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdDefCutsRollup, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdDelete, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdInsert, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fraContainer, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblAmountDistilled, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblAsphaltenes, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblBlackOilGas, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblBlackOilMol, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblBoilingPoint, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblComponents, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblMolecularWeight, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblParaffin, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblSeparatorGas, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblSeparatorLiquid, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblSpecificGravity, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblTotalPer, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblVol, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtBlackOilGas, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtTotPerGas, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtTotPerLiq, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtTotPerParaffin, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tbsPVTAnalysis.SuspendLayout()
		Me.SuspendLayout()
		'
		'_fraContainer_6
		'
		Me._fraContainer_6.BackColor = System.Drawing.SystemColors.Control
		Me._fraContainer_6.Controls.Add(Me.fpsDistillationCurves)
		Me._fraContainer_6.Controls.Add(Me._cboSeparatorLiquid_0)
		Me._fraContainer_6.Controls.Add(Me.OptD86)
		Me._fraContainer_6.Controls.Add(Me.OptTBP)
		Me._fraContainer_6.Controls.Add(Me.lblSG)
		Me._fraContainer_6.Controls.Add(Me.lblMW)
		Me._fraContainer_6.Controls.Add(Me._lblMolecularWeight_0)
		Me._fraContainer_6.Controls.Add(Me._lblBoilingPoint_5)
		Me._fraContainer_6.Controls.Add(Me._lblAmountDistilled_5)
		Me._fraContainer_6.Controls.Add(Me._lblSpecificGravity_0)
		Me._fraContainer_6.Controls.Add(Me._lblVol_0)
		Me._fraContainer_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._fraContainer_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraContainer_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraContainer.SetIndex(Me._fraContainer_6, CType(6, Short))
		Me._fraContainer_6.Location = New System.Drawing.Point(14, 58)
		Me._fraContainer_6.Name = "_fraContainer_6"
		Me._fraContainer_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraContainer_6.Size = New System.Drawing.Size(393, 441)
		Me._fraContainer_6.TabIndex = 148
		Me._fraContainer_6.Text = "Frame1"
		'
		'fpsDistillationCurves
		'
		Me.fpsDistillationCurves.AccessibleDescription = "fpsDistillationCurves, Sheet1, Row 0, Column 0, "
		Me.fpsDistillationCurves.AllowUndo = False
		Me.fpsDistillationCurves.AutoClipboard = False
		Me.fpsDistillationCurves.BackColor = System.Drawing.Color.White
		Me.fpsDistillationCurves.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.AllHeaders
		Me.fpsDistillationCurves.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
		Me.fpsDistillationCurves.EditModeReplace = True
		InitializeComponentPart2()
		InitializeComponentPart3()
		InitializeComponentPart4()

	End Sub
#End Region
End Class
