Partial Class frmInhibitorCalc
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents _lblInhibitorName_4 As System.Windows.Forms.Label
	Public WithEvents _lblInhibitorName_3 As System.Windows.Forms.Label
	Public WithEvents _lblInhibitorName_2 As System.Windows.Forms.Label
	Public WithEvents _lblInhibitorName_1 As System.Windows.Forms.Label
	Public WithEvents lblWater As System.Windows.Forms.Label
	Public WithEvents _picInhibitorCalc_1 As System.Windows.Forms.Panel
	Public WithEvents cmdClear As System.Windows.Forms.Button
	Public WithEvents cboDataBank As System.Windows.Forms.ComboBox
	Public WithEvents cmdUnits As System.Windows.Forms.Button
	Public WithEvents cmdAdd As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents lblDataBank As System.Windows.Forms.Label
	Public WithEvents lblInhibitorName As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents optBasis As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optIonsOutput As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents picInhibitorCalc As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
	Public WithEvents picSalinityCalc As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
	Public WithEvents txtInhibitorValue As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
#End Region 
End Class
