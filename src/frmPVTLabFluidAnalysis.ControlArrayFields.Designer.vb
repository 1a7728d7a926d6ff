Partial Class frmPVTLabFluidAnalysis
	Inherits System.Windows.Forms.Form
	Public WithEvents frame3 As GroupBox
	Public WithEvents fraCommon As System.Windows.Forms.Panel
	Public WithEvents cboAnalMethod As System.Windows.Forms.ComboBox
	Public WithEvents cboDataSource As System.Windows.Forms.ComboBox
	Public WithEvents cmdCharacterisation As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents lblAnalMethod As System.Windows.Forms.Label
	Public WithEvents lblDataSource As System.Windows.Forms.Label
	Public WithEvents cboSeparatorGas As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Public WithEvents cboSeparatorLiquid As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Public WithEvents cbxUserDefCuts As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents cmdDefCuts As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents cmdDefCutsRollup As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents cmdDelete As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents cmdInsert As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents fraContainer As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
	Public WithEvents lblAmountDistilled As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblAsphaltenes As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblBlackOilGas As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblBlackOilMol As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblBoilingPoint As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblComponents As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblMolecularWeight As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblParaffin As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblSeparatorGas As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblSeparatorLiquid As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblSpecificGravity As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblTotalPer As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblVol As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents txtBlackOilGas As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents txtTotPerGas As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents txtTotPerLiq As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents txtTotPerParaffin As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
End Class
