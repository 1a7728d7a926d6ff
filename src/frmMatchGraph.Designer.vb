<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmMatchGraph
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents cbxGrid As System.Windows.Forms.CheckBox
    Public WithEvents cmdOptions As System.Windows.Forms.Button
    Public WithEvents cmdClear As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cmdCopy As System.Windows.Forms.Button
    Public WithEvents cmdWriteToExcel As System.Windows.Forms.Button
	Friend WithEvents TeeCommander1 As Steema.TeeChart.ChartController
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents lblCoord As System.Windows.Forms.Label
	Friend WithEvents TeeEditor1 As Steema.TeeChart.Editor
#End Region
	Private mCalledFrom As String 'Variable to know who called MatchGraph
	Private mViscOrVolume As Boolean ' if true-visc else volume
	Private mWaxMatch As Boolean 'to know whether wax match is called from calculation
	Private mDewOrBubblePoint As Boolean
	Private mMaxExpPoints As Integer 'Max Points of Experimental Data
	Const EXP_START_TEMP As Short = 7
	Const EXP_END_TEMP As Short = 22
	Const EXP_START_PRESS As Short = 24
	Const EXP_END_PRESS As Short = 39
	Const CALC_START_TEMP As Short = 13
	Const CALC_END_TEMP As Short = 31
	Const CALC_START_PRESS As Short = 33
	Const CALC_END_PRESS As Short = 51
	' Viscosity match called from calculation
	Const START_TEMP_MATCHVISC As Short = 9
	Const END_TEMP_MATCHVISC As Short = 27
	Const START_PRESS_MATCHVISC As Short = 29
	Const END_PRESS_MATCHVISC As Short = 48
	Const START_VISC_MATCHVISC As Short = 50
	Const END_VISC_MATCHVISC As Short = 68
	' Wax match called from calculation
	Const START_TEMP_MATCHWAX As Short = 7
	Const END_TEMP_MATCHWAX As Short = 24
	Const START_PRESS_MATCHWAX As Short = 25
	Const END_PRESS_MATCHWAX As Short = 43
	Const START_WAX_MATCHWAX As Short = 44
	Const END_WAX_MATCHWAX As Short = 70
	Private mMatchExpYaxisData() As Double ' User given Y Points
	Private mMatchExpXaxisData() As Double 'User Given X points
    Private mCalcData() As CalcData
	Private mNoofCalcSets As Integer 'Global Variable for no of calculating points
	Private mNoofCalcSetsUnmatched As Integer 'Global variable for unmatched sets
	Private mPlotType As String 'To know whether it is called for Hydrotreated data
	'For determining whether match request is from CalcHydro Form or not.
	Private mWaxMass As Boolean 'If True it is WaxMass unit Percent/actual and False is mole%.
	Private mWaxOverall As Boolean 'If True it is WaxOverall; False WaxOverall in Overhead.
	Private mLegend() As String 'Array has legend names like pressure in Psia etc.,
	'Storing the three types of visc units.
	Private mXaxisPhyQty As String
	Private mYaxisPhyQty As String
	Private mSetNo As Integer
	Private cmdLegendPressed As Boolean
	Private dMinY As Double
	Private dMaxY As Double
	Private dMinX As Double
	Private dMaxX As Double
End Class
