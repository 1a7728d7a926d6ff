' Declares the controls and state of a WinForms form whose fourth container holds paraffin,
' separator liquid and separator gas totals, separator choices and insert/delete buttons,
' alongside Spread sheet views for four component grids and two default-cut grids. Four private
' constants number its tabs, and Boolean fields track whether it is active, initialised and
' characterized. Dispose releases the designer's component container before the base form.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread.CellType
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPVTLabFluidAnalysisNPar
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' Declaring these WithEvents lets Handles clauses bind to the events of the _4 controls.
	''' </summary>
	Public WithEvents _txtTotPerParaffin_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtTotPerLiq_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtTotPerGas_4 As System.Windows.Forms.TextBox
	Public WithEvents _cboSeparatorLiquid_4 As System.Windows.Forms.ComboBox
	Public WithEvents _cboSeparatorGas_4 As System.Windows.Forms.ComboBox
	Public WithEvents _cmdDelete_4 As System.Windows.Forms.Button
	Public WithEvents _cmdInsert_4 As System.Windows.Forms.Button
	Public WithEvents _lblParaffin_4 As System.Windows.Forms.Label
	Public WithEvents _lblSeparatorLiquid_4 As System.Windows.Forms.Label
	Public WithEvents _lblSeparatorGas_4 As System.Windows.Forms.Label
	Public WithEvents _lblnParaffins_4 As System.Windows.Forms.Label
	Public WithEvents _lblTotalPer_4 As System.Windows.Forms.Label
	Public WithEvents _lblComponents_4 As System.Windows.Forms.Label
	Public WithEvents _fraContainer_4 As System.Windows.Forms.Panel
	''' <summary>
	''' The sheet views are Friend rather than Public, unlike the controls above them.
	''' </summary>
	Friend WithEvents _fpsComponents_1_Sheet1 As FarPoint.Win.Spread.SheetView
	Friend WithEvents _fpsComponents_2_Sheet1 As FarPoint.Win.Spread.SheetView
	Friend WithEvents _fpsComponents_3_Sheet1 As FarPoint.Win.Spread.SheetView
	Friend WithEvents _fpsComponents_4_Sheet1 As FarPoint.Win.Spread.SheetView
	Friend WithEvents _fpsDefCuts_0_Sheet1 As FarPoint.Win.Spread.SheetView
	Friend WithEvents _fpsDefCuts_1_Sheet1 As FarPoint.Win.Spread.SheetView
#End Region

#Region "Members"

    'boolean flag to handle form active state for checkfor dependencies
    Dim Active As Boolean

    ''' <summary>
    ''' Tab numbers run from 1 to 4, so a value of 0 matches none of these constants.
    ''' </summary>
    Private Const FLUID_NPSTO_TAB As Integer = 1
    Private Const FLUID_NPFRACTION_TAB As Integer = 2
    Private Const GAS_LIQUID_NPSTO_TAB As Integer = 3
    Private Const GAS_LIQUID_NPFRACTION_TAB As Integer = 4

    ''' <summary>
    ''' Both flags start False until code sets them.
    ''' </summary>
    Private mIsInitialised As Boolean
    Private characterized As Boolean

#End Region

	''' <summary>
	''' The component container is released only when Disposing is True, but the base Dispose always
	''' runs.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			' This guard skips disposal when no component container was ever created.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

End Class
