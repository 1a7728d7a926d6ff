Option Strict Off
Option Explicit On

Partial Class frmPVTLabFluidAnalysisNPar
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	
	Public WithEvents lblunit As System.Windows.Forms.Label
	Public WithEvents frame1 As System.Windows.Forms.GroupBox
	Public WithEvents optEstimateSARA As System.Windows.Forms.CheckBox
	Public WithEvents txtSaturates As System.Windows.Forms.TextBox
	Public WithEvents txtAromatics As System.Windows.Forms.TextBox
	Public WithEvents txtResins As System.Windows.Forms.TextBox
	Public WithEvents txtAsphaltenes As System.Windows.Forms.TextBox
	Public WithEvents lblEstimateRA As System.Windows.Forms.Label
	Public WithEvents lblSaturates As System.Windows.Forms.Label
	Public WithEvents lblAromatics As System.Windows.Forms.Label
	Public WithEvents lblResins As System.Windows.Forms.Label
	Public WithEvents _lblAsphaltenes_0 As System.Windows.Forms.Label
	Public WithEvents lblSARAUnit As System.Windows.Forms.Label
	Public WithEvents frame3 As System.Windows.Forms.GroupBox
    Public WithEvents fraCommon As System.Windows.Forms.Panel
	Public WithEvents cboAnalMethod As System.Windows.Forms.ComboBox
	Public WithEvents cboDataSource As System.Windows.Forms.ComboBox
	Public WithEvents cmdCharacterisation As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents lblAnalMethod As System.Windows.Forms.Label
	Public WithEvents lblDataSource As System.Windows.Forms.Label
	Public WithEvents cboSeparatorGas As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Public WithEvents cboSeparatorLiquid As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Public WithEvents cboSeparatorPara As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Public WithEvents cbxUserDefCuts As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents cmdDefCuts As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents cmdDefCutsRollup As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents cmdDelete As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents cmdInsert As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents fraContainer As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
	Public WithEvents lblAsphaltenes As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblComponents As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblParaffin As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblSeparatorGas As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblSeparatorLiquid As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblTotalPer As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblnParaffins As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents txtTotPerGas As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents txtTotPerLiq As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents txtTotPerParaffin As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
#End Region 
End Class
