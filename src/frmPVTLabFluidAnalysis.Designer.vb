Partial Friend Class frmPVTLabFluidAnalysis
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Public WithEvents OptD86 As System.Windows.Forms.RadioButton
	Public WithEvents OptTBP As System.Windows.Forms.RadioButton
	Public WithEvents _cboSeparatorLiquid_0 As System.Windows.Forms.ComboBox
	Public WithEvents lblSG As System.Windows.Forms.Label
	Public WithEvents lblMW As System.Windows.Forms.Label
	Public WithEvents _lblMolecularWeight_0 As System.Windows.Forms.Label
	Public WithEvents _lblBoilingPoint_5 As System.Windows.Forms.Label
	Public WithEvents _lblAmountDistilled_5 As System.Windows.Forms.Label
	Public WithEvents _lblSpecificGravity_0 As System.Windows.Forms.Label
	Public WithEvents _lblVol_0 As System.Windows.Forms.Label
	Public WithEvents _fraContainer_6 As System.Windows.Forms.Panel
	Public WithEvents cboSolGor As System.Windows.Forms.ComboBox
	Public WithEvents txtSolGor As System.Windows.Forms.TextBox
	Public WithEvents txtStoSpecificGravity As System.Windows.Forms.TextBox
	Public WithEvents txtGasGravity As System.Windows.Forms.TextBox
	Public WithEvents lblSolGor As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblGasGravity As System.Windows.Forms.Label
	Public WithEvents fraBlackOil1 As System.Windows.Forms.GroupBox
	Public WithEvents txtWatsonK As System.Windows.Forms.TextBox
	Public WithEvents lblWatsonK As System.Windows.Forms.Label
	Public WithEvents fraBlackOil2 As System.Windows.Forms.GroupBox
	Public WithEvents _txtBlackOilGas_7 As System.Windows.Forms.TextBox
	Public WithEvents _txtBlackOilGas_6 As System.Windows.Forms.TextBox
	Public WithEvents _txtBlackOilGas_5 As System.Windows.Forms.TextBox
	Public WithEvents _txtBlackOilGas_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtBlackOilGas_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtBlackOilGas_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtBlackOilGas_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtBlackOilGas_0 As System.Windows.Forms.TextBox
	Public WithEvents _lblBlackOilMol_1 As System.Windows.Forms.Label
	Public WithEvents _lblBlackOilGas_7 As System.Windows.Forms.Label
	Public WithEvents _lblBlackOilGas_6 As System.Windows.Forms.Label
	Public WithEvents _lblBlackOilGas_5 As System.Windows.Forms.Label
	Public WithEvents _lblBlackOilGas_4 As System.Windows.Forms.Label
	Public WithEvents _lblBlackOilGas_3 As System.Windows.Forms.Label
	Public WithEvents _lblBlackOilGas_2 As System.Windows.Forms.Label
	Public WithEvents _lblBlackOilGas_1 As System.Windows.Forms.Label
	Public WithEvents _lblBlackOilGas_0 As System.Windows.Forms.Label
	Public WithEvents _lblBlackOilMol_0 As System.Windows.Forms.Label
	Public WithEvents fraBlackOil3 As System.Windows.Forms.GroupBox
	Public WithEvents LabelVisc As System.Windows.Forms.Label
	Public WithEvents fraBlackOil4 As System.Windows.Forms.GroupBox
	Public WithEvents _fraContainer_5 As System.Windows.Forms.Panel
	Public WithEvents _txtTotPerLiq_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtTotPerParaffin_3 As System.Windows.Forms.TextBox
	Public WithEvents _cboSeparatorLiquid_3 As System.Windows.Forms.ComboBox
	Public WithEvents _cmdDelete_3 As System.Windows.Forms.Button
	Public WithEvents _cmdInsert_3 As System.Windows.Forms.Button
	Public WithEvents _lblParaffin_3 As System.Windows.Forms.Label
	Public WithEvents _lblSeparatorLiquid_3 As System.Windows.Forms.Label
	Public WithEvents _lblSeparatorGas_3 As System.Windows.Forms.Label
	Public WithEvents _lblTotalPer_3 As System.Windows.Forms.Label
	Public WithEvents _lblComponents_3 As System.Windows.Forms.Label
	Public WithEvents _fraContainer_3 As System.Windows.Forms.Panel
	Public WithEvents _txtTotPerLiq_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtTotPerGas_2 As System.Windows.Forms.TextBox
	Public WithEvents _cboSeparatorLiquid_2 As System.Windows.Forms.ComboBox
	Public WithEvents _cboSeparatorGas_2 As System.Windows.Forms.ComboBox
	Public WithEvents _cmdDelete_2 As System.Windows.Forms.Button
	Public WithEvents _cmdInsert_2 As System.Windows.Forms.Button
	Public WithEvents _lblSeparatorLiquid_2 As System.Windows.Forms.Label
	Public WithEvents _lblSeparatorGas_2 As System.Windows.Forms.Label
	Public WithEvents _lblTotalPer_2 As System.Windows.Forms.Label
	Public WithEvents _lblComponents_2 As System.Windows.Forms.Label
	Public WithEvents _fraContainer_2 As System.Windows.Forms.Panel
	Public WithEvents _cboSeparatorLiquid_1 As System.Windows.Forms.ComboBox
	Public WithEvents _txtTotPerLiq_1 As System.Windows.Forms.TextBox
	Public WithEvents _cmdDelete_1 As System.Windows.Forms.Button
#End Region 
End Class
