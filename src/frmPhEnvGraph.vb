' Declares the controls of a TeeChart-based chart window, including buttons, check boxes, a chart
' controller and editor, a context menu and a coordinate label. It also holds state the form keeps
' between events: set numbers, saved axis bounds and increments with a zoomed flag, and a points
' series. On disposal it releases the designer's component container.
Option Strict Off
Option Explicit On
#Region "Imports"
Imports VB = Microsoft.VisualBasic
Imports System.IO.File
Imports VB6 = Microsoft.VisualBasic.Compatibility
Imports Steema.TeeChart

#End Region
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPhEnvGraph
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cbxGrid As System.Windows.Forms.CheckBox
    Public WithEvents cmdAddData As System.Windows.Forms.Button
    Public WithEvents cmdOptions As System.Windows.Forms.Button
    Public WithEvents cmdClear As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cmdCopy As System.Windows.Forms.Button
    Public WithEvents cmdWriteToExcel As System.Windows.Forms.Button
    Public WithEvents cbxKeep As System.Windows.Forms.CheckBox
    Public WithEvents cbxPresLog As System.Windows.Forms.CheckBox
    Friend WithEvents TeeCommander1 As Steema.TeeChart.ChartController
    Friend WithEvents TChartPanel As System.Windows.Forms.Panel
    Friend WithEvents lblCoord As System.Windows.Forms.Label
    Friend WithEvents TeeEditor1 As Steema.TeeChart.Editor
    Friend WithEvents mnuTeeChart As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuPTflash As System.Windows.Forms.ToolStripMenuItem

#Region "Private variables"
    Private mSetNo As Integer
    Public mExpSetNo As Integer

    Private cmdLegendPressed As Boolean

    ''' <summary>
    ''' Declared As Object, so under Option Strict Off these take any value through late binding.
    ''' </summary>
    Private mOldMinY As Object
    Private mOldMaxY As Object
    Private mOldMinX As Object
    Private mOldMaxX As Object
    Private old_xincrement As Double
    Private old_yincrement As Double
    Private zoomed As Boolean

    ''' <summary>
    ''' Typed as Points, so members specific to that style are reachable without casting.
    ''' </summary>
    Private mExpPointSeries As Steema.TeeChart.Styles.Points

#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The components container is released only on an explicit dispose (Disposing True); a
        ' finalizer call skips it.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the form's own resources are always released.
        MyBase.Dispose(Disposing)
    End Sub

End Class
