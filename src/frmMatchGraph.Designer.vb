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
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TeeCommander1 = New Steema.TeeChart.ChartController()
        Me.TChart1 = New Steema.TeeChart.TChart()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbxGrid = New System.Windows.Forms.CheckBox()
        Me.cmdOptions = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdCopy = New System.Windows.Forms.Button()
        Me.cmdWriteToExcel = New System.Windows.Forms.Button()
        Me.TeeEditor1 = New Steema.TeeChart.Editor(Me.components)
        Me.lblCoord = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TeeCommander1
        '
        Me.TeeCommander1.AutoSize = False
        Me.TeeCommander1.ButtonSize = Steema.TeeChart.ControllerButtonSize.Small
        Me.TeeCommander1.Chart = Me.TChart1
        Me.TeeCommander1.Dock = System.Windows.Forms.DockStyle.None
        Me.TeeCommander1.LabelValues = True
        Me.TeeCommander1.Location = New System.Drawing.Point(-2, 0)
        Me.TeeCommander1.Name = "TeeCommander1"
        Me.TeeCommander1.Size = New System.Drawing.Size(692, 33)
        Me.TeeCommander1.TabIndex = 8
        Me.TeeCommander1.Text = "ChartController1"
        '
        'TChart1
        '
        Me.TChart1.Aspect.View3D = False
        Me.TChart1.Axes.Bottom.Grid.Color = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TChart1.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dot
        Me.TChart1.Axes.Bottom.Labels.Font.Name = "Arial"
        Me.TChart1.Axes.Bottom.MinorTicks.Visible = False
        Me.TChart1.Axes.Bottom.Title.Font.Name = "Arial"
        Me.TChart1.Axes.Left.Grid.Color = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TChart1.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dot
        Me.TChart1.Axes.Left.Labels.Font.Name = "Arial"
        Me.TChart1.Axes.Left.MinorTicks.Visible = False
        Me.TChart1.Axes.Left.Title.Font.Name = "Arial"
        Me.TChart1.Axes.Right.AxisPen.Visible = False
        Me.TChart1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TChart1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TChart1.Header.Font.Bold = True
        Me.TChart1.Header.Font.Name = "Arial"
        Me.TChart1.Header.Lines = New String() {""}
        Me.TChart1.Header.Pen.Visible = False
        Me.TChart1.Legend.Font.Name = "Arial"
        Me.TChart1.Legend.LegendStyle = Steema.TeeChart.LegendStyles.Series
        Me.TChart1.Location = New System.Drawing.Point(0, 0)
        Me.TChart1.Name = "TChart1"
        Me.TChart1.Panel.Bevel.Outer = Steema.TeeChart.Drawing.BevelStyles.None
        Me.TChart1.Panel.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Panel.Pen.Visible = True
        Me.TChart1.Size = New System.Drawing.Size(690, 367)
        Me.TChart1.TabIndex = 0
        Me.TChart1.Walls.Back.Brush.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TChart1)
        Me.Panel1.Location = New System.Drawing.Point(1, 35)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(690, 367)
        Me.Panel1.TabIndex = 9
        '
        'cbxGrid
        '
        Me.cbxGrid.BackColor = System.Drawing.SystemColors.Control
        Me.cbxGrid.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxGrid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxGrid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxGrid.Location = New System.Drawing.Point(2, 413)
        Me.cbxGrid.Name = "cbxGrid"
        Me.cbxGrid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxGrid.Size = New System.Drawing.Size(88, 18)
        Me.cbxGrid.TabIndex = 7
        Me.cbxGrid.Text = "Remove grid"
        Me.cbxGrid.UseVisualStyleBackColor = False
        '
        'cmdWriteToExcel
        '
        Me.cmdWriteToExcel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWriteToExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWriteToExcel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWriteToExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWriteToExcel.Location = New System.Drawing.Point(226, 410)
        Me.cmdWriteToExcel.Name = "cmdWriteToExcel"
        Me.cmdWriteToExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWriteToExcel.Size = New System.Drawing.Size(105, 24)
        Me.cmdWriteToExcel.TabIndex = 1
        Me.cmdWriteToExcel.Text = "&Write to Excel"
        Me.cmdWriteToExcel.UseVisualStyleBackColor = False
        '
        'cmdOptions
        '
        Me.cmdOptions.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOptions.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOptions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOptions.Location = New System.Drawing.Point(339, 410)
        Me.cmdOptions.Name = "cmdOptions"
        Me.cmdOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOptions.Size = New System.Drawing.Size(65, 24)
        Me.cmdOptions.TabIndex = 2
        Me.cmdOptions.Text = "Op&tions"
        Me.cmdOptions.UseVisualStyleBackColor = False
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClear.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClear.Location = New System.Drawing.Point(412, 410)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClear.Size = New System.Drawing.Size(61, 24)
        Me.cmdClear.TabIndex = 3
        Me.cmdClear.Text = "Clea&r"
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(482, 410)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(61, 24)
        Me.cmdPrint.TabIndex = 4
        Me.cmdPrint.Text = "&Print"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'cmdCopy
        '
        Me.cmdCopy.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCopy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopy.Location = New System.Drawing.Point(553, 410)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCopy.Size = New System.Drawing.Size(61, 24)
        Me.cmdCopy.TabIndex = 5
        Me.cmdCopy.Text = "C&opy"
        Me.cmdCopy.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(624, 410)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(61, 24)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'TeeEditor1
        '
        Me.TeeEditor1.Chart = Me.TChart1
        Me.TeeEditor1.HighLightTabs = False
        Me.TeeEditor1.Location = New System.Drawing.Point(0, 0)
        Me.TeeEditor1.Name = "TeeEditor1"
        Me.TeeEditor1.Options = Nothing
        Me.TeeEditor1.TabIndex = 0
        '
        'lblCoord
        '
        Me.lblCoord.AutoSize = True
        Me.lblCoord.BackColor = System.Drawing.Color.White
        Me.lblCoord.Location = New System.Drawing.Point(547, 54)
        Me.lblCoord.Name = "lblCoord"
        Me.lblCoord.Size = New System.Drawing.Size(66, 14)
        Me.lblCoord.TabIndex = 10
        '
        'frmMatchGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(691, 441)
        Me.Controls.Add(Me.lblCoord)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TeeCommander1)
        Me.Controls.Add(Me.cbxGrid)
        Me.Controls.Add(Me.cmdWriteToExcel)
        Me.Controls.Add(Me.cmdOptions)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdCopy)
        Me.Controls.Add(Me.cmdClose)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMatchGraph"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Multiflash - Matching"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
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
