' Declares the controls and form-level state of a Windows Forms dialog. The controls fall into
' groups: pressure and temperature limits, plot axis choices with their ranges, a fixed phase with
' its fraction and basis, five solution-type radio buttons and a maximum-point count. The designer
' region holds the controls, and the fields after it hold values kept between event handlers. With
' Option Strict Off, implicit narrowing conversions and late binding compile, so strings and
' numbers can be mixed in these fields without explicit casts.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmPhaseEnvelope
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' Disposing is True only on an explicit Dispose call. When it is False, on the finalizer path,
	''' the components container is left alone because other managed objects may already have been
	''' finalized. The base call runs unconditionally so the form's own resources are released
	''' either way.
	''' </summary>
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
    ''' <summary>
    ''' The four C-suffixed text boxes pair by name with the min/max pressure and temperature labels
    ''' and separate unit labels declared below.
    ''' </summary>
    Public WithEvents txtPminC As System.Windows.Forms.TextBox
    Public WithEvents txtPmaxC As System.Windows.Forms.TextBox
    Public WithEvents txtTminC As System.Windows.Forms.TextBox
    Public WithEvents txtTmaxC As System.Windows.Forms.TextBox
    Public WithEvents lblPCal As System.Windows.Forms.Label
    Public WithEvents lblPMinC As System.Windows.Forms.Label
    Public WithEvents lblPMaxC As System.Windows.Forms.Label
    Public WithEvents lblTCal As System.Windows.Forms.Label
    Public WithEvents lblTMaxC As System.Windows.Forms.Label
    Public WithEvents lblTMinC As System.Windows.Forms.Label
    Public WithEvents lblTMaxCUnit As System.Windows.Forms.Label
    Public WithEvents lblTMinCUnit As System.Windows.Forms.Label
    Public WithEvents lblPMaxCUnit As System.Windows.Forms.Label
    Public WithEvents lblPMinCUnit As System.Windows.Forms.Label
    Public WithEvents fraForCalc As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These P-suffixed range boxes pair by name with cboXaxis and cboYaxis and with the X/Y
    ''' min/max labels and unit labels.
    ''' </summary>
    Public WithEvents txtYMinP As System.Windows.Forms.TextBox
    Public WithEvents txtYMaxP As System.Windows.Forms.TextBox
    Public WithEvents txtXMinP As System.Windows.Forms.TextBox
    Public WithEvents txtXMaxP As System.Windows.Forms.TextBox
    Public WithEvents cboYaxis As System.Windows.Forms.ComboBox
    Public WithEvents cboXaxis As System.Windows.Forms.ComboBox
    Public WithEvents lblYMinPUnit As System.Windows.Forms.Label
    Public WithEvents lblYMaxPUnit As System.Windows.Forms.Label
    Public WithEvents lblXMinPUnit As System.Windows.Forms.Label
    Public WithEvents lblXMaxPUnit As System.Windows.Forms.Label
    Public WithEvents lblYPMin As System.Windows.Forms.Label
    Public WithEvents lblYPMax As System.Windows.Forms.Label
    Public WithEvents lblXPMax As System.Windows.Forms.Label
    Public WithEvents lblXPMin As System.Windows.Forms.Label
    Public WithEvents lblYPlot As System.Windows.Forms.Label
    Public WithEvents lblXPlot As System.Windows.Forms.Label
    Public WithEvents fraPlotVariables As System.Windows.Forms.GroupBox
    Public WithEvents lblMaxPoints As System.Windows.Forms.Label
    Public WithEvents _picPhaseEnvelope_3 As System.Windows.Forms.Panel
    Public WithEvents cboBasis As System.Windows.Forms.ComboBox
    Public WithEvents txtFPFrac As System.Windows.Forms.TextBox
    Public WithEvents cboPhases As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The numeric suffixes make these five separate fields, not an array, so code must reference
    ''' each RadioButton by name.
    ''' </summary>
    Public WithEvents _optSolnType_4 As System.Windows.Forms.RadioButton
    Public WithEvents _optSolnType_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optSolnType_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optSolnType_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optSolnType_0 As System.Windows.Forms.RadioButton
	Friend WithEvents tbsPhaseEnvelope As System.Windows.Forms.TabControl
    Friend WithEvents fpff As System.Windows.Forms.TabPage
    Friend WithEvents initialvalues As System.Windows.Forms.TabPage
    Friend WithEvents ptframe As System.Windows.Forms.TabPage
    Friend WithEvents NUpDnMaxPoints As System.Windows.Forms.NumericUpDown
#End Region 

    ' initialize variables that are used throughout the form (module level)
    '*********************************************************
    ' This form calculates and plots a phase envelope.
    '*********************************************************


    '*******************************************************************
    ' Setting constants.

    ' set different quantity warning flag
    Private mDifferentQty As Boolean

    ' set the form_activate execution flag
    Private mFormActivateExec As Boolean

    Private Const mMAXPOINTS As Integer = 3000

    ''' <summary>
    ''' Fields declared with Dim at class level are Private, and these strings hold Nothing until
    ''' something assigns them.
    ''' </summary>
    Dim mTxtPminC As String
    Dim mTxtPmaxC As String
    Dim mTxtTminC As String
    Dim mTxtTmaxC As String
    Dim mYaxis As String
    Dim mXaxis As String
    Dim mXAxisQuantity As String
    Dim mYAxisQuantity As String

    Dim mFixedPhaseName As String
    Dim mFixedPhaseFraction As String

    ''' <summary>
    ''' These Integer fields hold 0 until assigned, so any code that uses them before assignment
    ''' sees 0.
    ''' </summary>
    Dim mFPFFSolutionType As Integer
    Dim mFPFFBasis As Integer

End Class
