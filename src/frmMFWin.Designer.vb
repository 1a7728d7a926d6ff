Option Strict Off
Option Explicit On
Partial Friend Class frmMFWin
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Private RecentlyUsedFiles(10) As String
	Public gVisibleForm(40) As Boolean
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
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
	Public WithEvents mnuFileLoad As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileClear As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileSaveProblem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileSaveProblemAs As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFilePrintProblem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFilesep1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileExportCOTPP As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFilesep5 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileSaveResults As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFilePrintResults As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFilesep3 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFilesep2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _mnuRecentlyUsedFile_0 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFilesep4 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuEditItem_0 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuEditItem_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuEditItem_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuEditItem_3 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _mnuEditItem_4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelectComp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelectFreezeout As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelectPVTLAB As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelectPVTLABNParaffin As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelectsep1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuSelectModel As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelectPropOut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuSelectStreamTypesItem_0 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuSelectStreamTypesItem_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuSelectStreamTypesItem_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelectStreamTypes As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelectUnits As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelectUseStart As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSelect As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuToolsCommand As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuToolsPureData As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuToolsShowBIPs As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuToolsInhibitorCalc As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuToolsMatchingItem_0 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuToolsMatchingItem_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuToolsMatchingItem_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuToolsMatchingItem_3 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuToolsMatchingItem_4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuToolsMatchingItem_5 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuToolsMatchingItem_6 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuToolsMatching As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuBlendFluids As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuToolsPreferencesUnits As System.Windows.Forms.ToolStripMenuItem
#End Region 
End Class
