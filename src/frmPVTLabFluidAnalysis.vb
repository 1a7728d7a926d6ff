Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmPVTLabFluidAnalysis
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	'
	' Create array of spreadsheets for components
	'
	'
	' Create array of spreadsheets for Cuts
	'
#End Region 

	''' <summary>
	''' Visual Basic initialises Boolean fields to False. A new form therefore starts with this flag
	''' and mCancelMove both False until code sets them.
	''' </summary>
	Private Active As Boolean
	''' <summary>
	''' This starts at 0, the Integer default, which matches none of the tab constants below until
	''' something assigns it.
	''' </summary>
	Private mActivePVT_Tab As Integer
	Private mCancelMove As Boolean
	''' <summary>
	''' The tab numbers run from 1 to 4, while TabControl.SelectedIndex on tbsPVTAnalysis counts
	''' from 0. A page index therefore has to be shifted by one before it is compared with these
	''' numbers.
	''' </summary>
	Private Const SINGLE_FLUID_TAB As Integer = 1
	Private Const LIQUID_GAS_TAB As Integer = 2
	Private Const BLACKOIL_TAB As Integer = 3
	Private Const DISTILLATION_CURVES As Integer = 4
	''' <summary>
	''' These also start as False, so a freshly created form counts as not initialised, not
	''' characterised and unmodified until code sets them.
	''' </summary>
	Private mIsInitialised As Boolean
	Private characterized As Boolean
End Class
