Partial Class frmPVTLabFluidAnalysis
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents tbsPVTAnalysis As System.Windows.Forms.TabControl
	Public WithEvents TabPage3 As System.Windows.Forms.TabPage
	Public WithEvents TabPage4 As System.Windows.Forms.TabPage	
	Public WithEvents NUpDnNoOfComp As System.Windows.Forms.NumericUpDown
	Public WithEvents NUpDnNoOfNPComp As System.Windows.Forms.NumericUpDown
    Public WithEvents NUpDnStartComp As CustomNumericUpDown
    Public WithEvents NUpDnStartNPComp As CustomNumericUpDown
	Public WithEvents txtStartNPComp As System.Windows.Forms.TextBox
	Public WithEvents txtStartComp As System.Windows.Forms.TextBox
	Public WithEvents _fpsComponents_1 As FarPoint.Win.Spread.FpSpread
	Friend WithEvents _fpsComponents_1_Sheet1 As FarPoint.Win.Spread.SheetView
	Public WithEvents _fpsComponents_2 As FarPoint.Win.Spread.FpSpread
	Friend WithEvents _fpsComponents_2_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents _fpsComponents_3 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents _fpsComponents_3_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents _fpsComponents_4 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents _fpsComponents_4_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents fpsDistillationCurves As FarPoint.Win.Spread.FpSpread
	Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
	Public WithEvents _fpsDefCuts_0 As FarPoint.Win.Spread.FpSpread
	Friend WithEvents _fpsDefCuts_0_Sheet1 As FarPoint.Win.Spread.SheetView
	Public WithEvents _fpsDefCuts_1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents _fpsDefCuts_1_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents chkAPIdeg As System.Windows.Forms.CheckBox
#End Region
End Class
