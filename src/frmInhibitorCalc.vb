' Declares the controls and per-instance state of a Windows Forms dialog: option buttons, text
' boxes, labels, panels, group boxes, two tab controls and two spreadsheet grids, plus constants
' and flag fields. Dispose releases the designer's component container before the base Form
' teardown. With Option Strict Off, implicit narrowing conversions and late binding are allowed in
' this class.
Option Strict Off
Option Explicit On

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmInhibitorCalc
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' Disposing is True only on an explicit Dispose call, so the components container is released
	''' only on that path and never from finalization.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			' components stays Nothing when the designer registered no non-visual components, so
			' this check avoids a NullReferenceException.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Runs on both paths so the base Form always frees its window handle and child controls,
		' even when components is Nothing.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these fields, and assigning a new control to a field
    ''' moves those handlers to the new control.
    ''' </summary>
    Public WithEvents _optIonsOutput_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optIonsOutput_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optIonsOutput_NaCl_pic2 As System.Windows.Forms.RadioButton
	Public WithEvents _optIonsOutput_SC_pic1 As System.Windows.Forms.RadioButton
	Public WithEvents _optIonsOutput_SC_pic2 As System.Windows.Forms.RadioButton
    Public WithEvents _optIonsOutput_SC_pic3 As System.Windows.Forms.RadioButton
    Public WithEvents frmNaClEq As System.Windows.Forms.GroupBox
    Public WithEvents txtDensity As System.Windows.Forms.TextBox
    Public WithEvents lbldensityUnit As System.Windows.Forms.Label
    Public WithEvents lblDensity As System.Windows.Forms.Label
    Public WithEvents _picSalinityCalc_1 As System.Windows.Forms.Panel
    Public WithEvents _optIonsOutput_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optIonsOutput_2 As System.Windows.Forms.RadioButton
    Public WithEvents frm_SaltModel_pic2 As System.Windows.Forms.GroupBox
    Public WithEvents frmNaClSalt As System.Windows.Forms.GroupBox
    Public WithEvents OptMole As System.Windows.Forms.RadioButton
    Public WithEvents OptMolality As System.Windows.Forms.RadioButton
    Public WithEvents OptMass As System.Windows.Forms.RadioButton
    Public WithEvents framsalt As System.Windows.Forms.GroupBox
    Public WithEvents _picSalinityCalc_3 As System.Windows.Forms.Panel
    Public WithEvents txtSgOfSolution As System.Windows.Forms.TextBox
    Public WithEvents txtTDS As System.Windows.Forms.TextBox
    Public WithEvents lblsolidunit As System.Windows.Forms.Label
    Public WithEvents lblDsolution As System.Windows.Forms.Label
    Public WithEvents lblDsolunit As System.Windows.Forms.Label
    Public WithEvents lblSolid As System.Windows.Forms.Label
    Public WithEvents _picSalinityCalc_2 As System.Windows.Forms.Panel
    Public WithEvents _picInhibitorCalc_2 As System.Windows.Forms.Panel
    Public WithEvents _optBasis_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optBasis_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optBasis_1 As System.Windows.Forms.RadioButton
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents frmWater As System.Windows.Forms.GroupBox
    Public WithEvents _txtInhibitorValue_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtInhibitorValue_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtInhibitorValue_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtInhibitorValue_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtInhibitorValue_1 As System.Windows.Forms.TextBox
    Public WithEvents txtWater As System.Windows.Forms.TextBox
    Public WithEvents lblWaterAmountUnit As System.Windows.Forms.Label
    Public WithEvents lblPerOfWater As System.Windows.Forms.Label
    Public WithEvents lblAmount As System.Windows.Forms.Label
    Public WithEvents _lblInhibitorName_5 As System.Windows.Forms.Label
    ''' <summary>
    ''' The class is Friend, so these Friend members and the Public ones above are reachable only
    ''' within the same assembly.
    ''' </summary>
    Friend WithEvents tbsInhibitorCalc As System.Windows.Forms.TabControl
    Friend WithEvents tab_alcohols As System.Windows.Forms.TabPage
    Friend WithEvents tab_elec As System.Windows.Forms.TabPage
    Friend WithEvents tbsSalinityCalc As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Each FpSpread is paired with the SheetView field that follows it, which holds the rows and
    ''' cells of that grid.
    ''' </summary>
    Friend WithEvents fpsIonAnalysis As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsIonAnalysis_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpsSaltAnalysis As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsSaltAnalysis_Sheet1 As FarPoint.Win.Spread.SheetView
#End Region 

    ''' <summary>
    ''' Both bounds are constants, so each is the same for every instance of the form and cannot
    ''' change at run time.
    ''' </summary>
    Const MAXIONS As Integer = 11
    Const MAXSALTS As Integer = 10

    Dim WaterExists As Boolean
    ''' <summary>
    ''' Equals the number of inhibitor value text boxes, _txtInhibitorValue_1 through
    ''' _txtInhibitorValue_5.
    ''' </summary>
    Const InhbtComps As Integer = 5

    'This array contains the compound constitution numbers
    'of the 5 compounds of common inhibitors
    'in order of
    'NaCl  MgCl2  MgCL6H2O  NaSO4   CaCl2
    'This array contains the names of the 5 most
    'frequently used compunds used as inhibitors in order of
    'NaCl  MgCl2  MgCL6H2O  NaSO4   CaCl2


    'This string holds the name of the current grid in the picture box
    Dim mGrid As String
    'String constants
    Const IONANALYSIS As String = "IonAnalysis"
    ''' <summary>
    ''' Keeping these names as constants gives one spelling to compare against instead of repeated
    ''' string literals.
    ''' </summary>
    Const SALTANALYSIS As String = "SaltAnalysis"

    ''' <summary>
    ''' Fields declared with Dim at class level are Private and per instance; these integers start
    ''' at 0.
    ''' </summary>
    Dim mSelectedSalinit As Integer
    Dim mSelectedInhibt As Integer

    ''' <summary>
    ''' Like the flags below, this starts as False on each new form instance until code sets it.
    ''' </summary>
    Dim InhibitorClick As Boolean

    Dim mClearInhibt As Boolean
    Dim mClearSal As Boolean
    Dim mInhibtLoadMF As Boolean
    Dim mSalinitLoadMF As Boolean

End Class
