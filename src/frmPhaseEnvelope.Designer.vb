Partial Class frmPhaseEnvelope
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents _optSolnType_5 As System.Windows.Forms.RadioButton
	Public WithEvents fraTypeOfSoln As System.Windows.Forms.GroupBox
	Public WithEvents lblPhenvUnits As System.Windows.Forms.Label
	Public WithEvents lblSelectBasis As System.Windows.Forms.Label
	Public WithEvents lblSelFrac As System.Windows.Forms.Label
	Public WithEvents lblSelPD As System.Windows.Forms.Label
	Public WithEvents _picPhaseEnvelope_1 As System.Windows.Forms.Panel
	Public WithEvents cbxStartingValue As System.Windows.Forms.CheckBox
	Public WithEvents txtTempInit As System.Windows.Forms.TextBox
	Public WithEvents txtPressInit As System.Windows.Forms.TextBox
	Public WithEvents lblTempInitUnit As System.Windows.Forms.Label
	Public WithEvents lblPressInitUnit As System.Windows.Forms.Label
	Public WithEvents lblTempInit As System.Windows.Forms.Label
	Public WithEvents lblPressInit As System.Windows.Forms.Label
	Public WithEvents fraInitialValues As System.Windows.Forms.GroupBox
	Public WithEvents _optTempPress_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optTempPress_0 As System.Windows.Forms.RadioButton
	Public WithEvents fraStartVariable As System.Windows.Forms.GroupBox
	Public WithEvents _optUpDown_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optUpDown_1 As System.Windows.Forms.RadioButton
	Public WithEvents fraStartDirection As System.Windows.Forms.GroupBox
	Public WithEvents _picPhaseEnvelope_2 As System.Windows.Forms.Panel
    Public WithEvents cmdRedisplay As System.Windows.Forms.Button
    Public WithEvents cmdAutoPlot As System.Windows.Forms.Button
    Public WithEvents cmdUnits As System.Windows.Forms.Button
    Public WithEvents cmdPlot As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents optSolnType As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents optTempPress As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents optUpDown As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents picPhaseEnvelope As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
#End Region 
End Class
