<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmPVTGraph
#Region "Windows Form Designer generated code "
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdClear As System.Windows.Forms.Button
    Public WithEvents cmdOptions As System.Windows.Forms.Button
    Public WithEvents cmdWriteToExcel As System.Windows.Forms.Button
    Public WithEvents cmdCopy As System.Windows.Forms.Button
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
Me.cmdClear = New System.Windows.Forms.Button
Me.cmdOptions = New System.Windows.Forms.Button
Me.cmdWriteToExcel = New System.Windows.Forms.Button
Me.cmdCopy = New System.Windows.Forms.Button
Me.cmdPrint = New System.Windows.Forms.Button
Me.cmdClose = New System.Windows.Forms.Button
Me.TeeCommander1 = New Steema.TeeChart.ChartController
Me.TChartPanel = New System.Windows.Forms.Panel
Me.TChart1 = New Steema.TeeChart.TChart
Me.TeeEditor1 = New Steema.TeeChart.Editor(components)
Me.TChartPanel.SuspendLayout()
Me.SuspendLayout()
'
'cmdClear
'
Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdClear.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdClear.Location = New System.Drawing.Point(409, 418)
Me.cmdClear.Name = "cmdClear"
Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdClear.Size = New System.Drawing.Size(61, 22)
Me.cmdClear.TabIndex = 2
Me.cmdClear.Text = "Clea&r"
Me.cmdClear.UseVisualStyleBackColor = False
'
'cmdOptions
'
Me.cmdOptions.BackColor = System.Drawing.SystemColors.Control
Me.cmdOptions.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdOptions.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdOptions.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdOptions.Location = New System.Drawing.Point(337, 418)
Me.cmdOptions.Name = "cmdOptions"
Me.cmdOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdOptions.Size = New System.Drawing.Size(66, 22)
Me.cmdOptions.TabIndex = 1
Me.cmdOptions.Text = "Op&tions"
Me.cmdOptions.UseVisualStyleBackColor = False
'
'cmdWriteToExcel
'
Me.cmdWriteToExcel.BackColor = System.Drawing.SystemColors.Control
Me.cmdWriteToExcel.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdWriteToExcel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdWriteToExcel.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdWriteToExcel.Location = New System.Drawing.Point(220, 418)
Me.cmdWriteToExcel.Name = "cmdWriteToExcel"
Me.cmdWriteToExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdWriteToExcel.Size = New System.Drawing.Size(106, 22)
Me.cmdWriteToExcel.TabIndex = 0
Me.cmdWriteToExcel.Text = "&Write to Excel"
Me.cmdWriteToExcel.UseVisualStyleBackColor = False
'
'cmdCopy
'
Me.cmdCopy.BackColor = System.Drawing.SystemColors.Control
Me.cmdCopy.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdCopy.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdCopy.Location = New System.Drawing.Point(552, 418)
Me.cmdCopy.Name = "cmdCopy"
Me.cmdCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdCopy.Size = New System.Drawing.Size(61, 22)
Me.cmdCopy.TabIndex = 4
Me.cmdCopy.Text = "C&opy"
Me.cmdCopy.UseVisualStyleBackColor = False
'
'cmdPrint
'
Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdPrint.Location = New System.Drawing.Point(480, 418)
Me.cmdPrint.Name = "cmdPrint"
Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdPrint.Size = New System.Drawing.Size(61, 22)
Me.cmdPrint.TabIndex = 3
Me.cmdPrint.Text = "&Print"
Me.cmdPrint.UseVisualStyleBackColor = False
'
'cmdClose
'
Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdClose.Location = New System.Drawing.Point(623, 418)
Me.cmdClose.Name = "cmdClose"
Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdClose.Size = New System.Drawing.Size(61, 22)
Me.cmdClose.TabIndex = 5
Me.cmdClose.Text = "&Close"
Me.cmdClose.UseVisualStyleBackColor = False
'
'TeeCommander1
'
Me.TeeCommander1.AutoSize = False
Me.TeeCommander1.ButtonSize = Steema.TeeChart.ControllerButtonSize.Small
Me.TeeCommander1.Dock = System.Windows.Forms.DockStyle.None
Me.TeeCommander1.LabelValues = True
Me.TeeCommander1.Location = New System.Drawing.Point(3, 2)
Me.TeeCommander1.Name = "TeeCommander1"
Me.TeeCommander1.Size = New System.Drawing.Size(681, 33)
Me.TeeCommander1.TabIndex = 6
Me.TeeCommander1.Text = "ChartController1"
'
'TChartPanel
'
Me.TChartPanel.Controls.Add(Me.TChart1)
Me.TChartPanel.Location = New System.Drawing.Point(3, 36)
Me.TChartPanel.Name = "TChartPanel"
Me.TChartPanel.Size = New System.Drawing.Size(681, 375)
Me.TChartPanel.TabIndex = 12
'
'TChart1
'
Me.TChart1.Aspect.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighSpeed
Me.TChart1.Aspect.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
Me.TChart1.Aspect.View3D = False
Me.TChart1.Aspect.ZOffset = 0
Me.TChart1.Axes.Bottom.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Bottom.AxisPen.Width = 1
Me.TChart1.Axes.Bottom.Grid.Color = System.Drawing.Color.WhiteSmoke
Me.TChart1.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid
Me.TChart1.Axes.Bottom.Grid.Visible = False
Me.TChart1.Axes.Bottom.Labels.Font.Name = "Arial"
Me.TChart1.Axes.Bottom.MinorTicks.Visible = False
Me.TChart1.Axes.Bottom.Ticks.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Bottom.Ticks.Length = 2
Me.TChart1.Axes.Bottom.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Bottom.Title.Caption = "Carbon Number"
Me.TChart1.Axes.Bottom.Title.Font.Name = "Arial"
Me.TChart1.Axes.Bottom.Title.Lines = New String() {"Carbon Number"}
Me.TChart1.Axes.Depth.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Depth.Grid.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid
Me.TChart1.Axes.Depth.Labels.Font.Name = "Arial"
Me.TChart1.Axes.Depth.Labels.Font.Size = 10
Me.TChart1.Axes.Depth.Labels.Font.SizeFloat = 10.0!
Me.TChart1.Axes.Depth.MinorTicks.Visible = False
Me.TChart1.Axes.Depth.Ticks.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Depth.Ticks.Length = 2
Me.TChart1.Axes.Depth.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Depth.Title.Font.Name = "Arial"
Me.TChart1.Axes.DepthTop.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.DepthTop.Grid.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid
Me.TChart1.Axes.DepthTop.Labels.Font.Name = "Arial"
Me.TChart1.Axes.DepthTop.Labels.Font.Size = 10
Me.TChart1.Axes.DepthTop.Labels.Font.SizeFloat = 10.0!
Me.TChart1.Axes.DepthTop.MinorTicks.Visible = False
Me.TChart1.Axes.DepthTop.Ticks.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.DepthTop.Ticks.Length = 2
Me.TChart1.Axes.DepthTop.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.DepthTop.Title.Font.Name = "Arial"
Me.TChart1.Axes.Left.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Left.AxisPen.Width = 1
Me.TChart1.Axes.Left.Grid.Color = System.Drawing.Color.WhiteSmoke
Me.TChart1.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid
Me.TChart1.Axes.Left.Grid.Visible = False
Me.TChart1.Axes.Left.Labels.Font.Name = "Arial"
Me.TChart1.Axes.Left.MinorGrid.Style = System.Drawing.Drawing2D.DashStyle.Solid
Me.TChart1.Axes.Left.MinorTicks.Visible = False
Me.TChart1.Axes.Left.Ticks.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Left.Ticks.Length = 2
Me.TChart1.Axes.Left.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Left.Title.Caption = "Amount"
Me.TChart1.Axes.Left.Title.Font.Name = "Arial"
Me.TChart1.Axes.Left.Title.Lines = New String() {"Amount"}
Me.TChart1.Axes.Right.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Right.AxisPen.Visible = False
Me.TChart1.Axes.Right.AxisPen.Width = 1
Me.TChart1.Axes.Right.Grid.Color = System.Drawing.Color.WhiteSmoke
Me.TChart1.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid
Me.TChart1.Axes.Right.Labels.Font.Name = "Arial"
Me.TChart1.Axes.Right.Labels.Font.Size = 10
Me.TChart1.Axes.Right.Labels.Font.SizeFloat = 10.0!
Me.TChart1.Axes.Right.MinorTicks.Visible = False
Me.TChart1.Axes.Right.Ticks.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Right.Ticks.Length = 2
Me.TChart1.Axes.Right.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Right.Title.Font.Name = "Arial"
Me.TChart1.Axes.Top.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Top.AxisPen.Width = 1
Me.TChart1.Axes.Top.Grid.Color = System.Drawing.Color.WhiteSmoke
Me.TChart1.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid
Me.TChart1.Axes.Top.Labels.Font.Name = "Arial"
Me.TChart1.Axes.Top.Labels.Font.Size = 10
Me.TChart1.Axes.Top.Labels.Font.SizeFloat = 10.0!
Me.TChart1.Axes.Top.MinorTicks.Visible = False
Me.TChart1.Axes.Top.Ticks.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Top.Ticks.Length = 2
Me.TChart1.Axes.Top.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Top.Title.Font.Name = "Arial"
Me.TChart1.Cursor = System.Windows.Forms.Cursors.Default
Me.TChart1.Dock = System.Windows.Forms.DockStyle.Fill
Me.TChart1.Header.Brush.Gradient.EndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Header.Brush.Gradient.MiddleColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Header.Brush.Gradient.SigmaFocus = 0!
Me.TChart1.Header.Brush.Gradient.SigmaScale = 0!
Me.TChart1.Header.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
Me.TChart1.Header.Font.Bold = True
Me.TChart1.Header.Font.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Header.Font.Name = "Arial"
Me.TChart1.Header.Font.Shadow.Smooth = True
Me.TChart1.Header.Font.Shadow.SmoothBlur = -75
Me.TChart1.Header.Font.Size = 9
Me.TChart1.Header.Font.SizeFloat = 9.0!
Me.TChart1.Header.Lines = New String() {"PVT Analysis - Carbon Number Distribution"}
Me.TChart1.Header.Pen.Visible = False
Me.TChart1.Header.TextAlign = System.Drawing.StringAlignment.Center
Me.TChart1.Legend.Brush.Gradient.EndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Legend.Brush.Gradient.MiddleColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Legend.Brush.Gradient.SigmaFocus = 0!
Me.TChart1.Legend.Brush.Gradient.SigmaScale = 0!
Me.TChart1.Legend.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
Me.TChart1.Legend.Font.Name = "Arial"
Me.TChart1.Legend.LegendStyle = Steema.TeeChart.LegendStyles.Series
Me.TChart1.Location = New System.Drawing.Point(0, 0)
Me.TChart1.Name = "TChart1"
Me.TChart1.Panel.Bevel.Outer = Steema.TeeChart.Drawing.BevelStyles.None
Me.TChart1.Panel.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
Me.TChart1.Panel.Brush.Gradient.EndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Panel.Brush.Gradient.MiddleColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Panel.Brush.Gradient.SigmaFocus = 0.0!
Me.TChart1.Panel.Brush.Gradient.SigmaScale = 0.0!
Me.TChart1.Panel.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
Me.TChart1.Panel.Brush.Gradient.UseMiddle = False
Me.TChart1.Panel.Brush.Gradient.Visible = False
Me.TChart1.Panel.Pen.Visible = True
Me.TChart1.Printer.Landscape = True
Me.TChart1.Size = New System.Drawing.Size(681, 375)
Me.TChart1.TabIndex = 0
Me.TChart1.Walls.Back.Brush.Gradient.EndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Walls.Back.Brush.Gradient.MiddleColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Walls.Back.Brush.Gradient.SigmaFocus = 0.0!
Me.TChart1.Walls.Back.Brush.Gradient.SigmaScale = 0.0!
Me.TChart1.Walls.Back.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
Me.TChart1.Walls.Back.Brush.Gradient.Visible = False
Me.TChart1.Walls.Back.Brush.Visible = False
Me.TChart1.Walls.Bottom.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
Me.TChart1.Walls.Bottom.Brush.Gradient.EndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Walls.Bottom.Brush.Gradient.MiddleColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Walls.Bottom.Brush.Gradient.SigmaFocus = 0.0!
Me.TChart1.Walls.Bottom.Brush.Gradient.SigmaScale = 0.0!
Me.TChart1.Walls.Bottom.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
Me.TChart1.Walls.Left.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
Me.TChart1.Walls.Left.Brush.Gradient.EndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Walls.Left.Brush.Gradient.MiddleColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Walls.Left.Brush.Gradient.SigmaFocus = 0.0!
Me.TChart1.Walls.Left.Brush.Gradient.SigmaScale = 0.0!
Me.TChart1.Walls.Left.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
Me.TChart1.Walls.Right.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
Me.TChart1.Walls.Right.Brush.Gradient.EndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Walls.Right.Brush.Gradient.MiddleColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Walls.Right.Brush.Gradient.SigmaFocus = 0.0!
Me.TChart1.Walls.Right.Brush.Gradient.SigmaScale = 0.0!
Me.TChart1.Walls.Right.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
Me.TChart1.Zoom.Allow = False
'
'Editor1
'
Me.TeeEditor1.HighLightTabs = False
Me.TeeEditor1.Location = New System.Drawing.Point(0, 0)
Me.TeeEditor1.Name = "Editor1"
Me.TeeEditor1.Options = Nothing
Me.TeeEditor1.TabIndex = 0
'
'frmPVTGraph
'
Me.AcceptButton = Me.cmdPrint
Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.CancelButton = Me.cmdClose
Me.ClientSize = New System.Drawing.Size(691, 446)
Me.Controls.Add(Me.TeeCommander1)
Me.Controls.Add(Me.TChartPanel)
Me.Controls.Add(Me.cmdClear)
Me.Controls.Add(Me.cmdOptions)
Me.Controls.Add(Me.cmdWriteToExcel)
Me.Controls.Add(Me.cmdCopy)
Me.Controls.Add(Me.cmdPrint)
Me.Controls.Add(Me.cmdClose)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
Me.Location = New System.Drawing.Point(105, 144)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "frmPVTGraph"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.ShowInTaskbar = False
Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
Me.Text = "Multiflash - PVT Analysis"
Me.TChartPanel.ResumeLayout(False)
Me.ResumeLayout(False)

End Sub
	Friend WithEvents TeeCommander1 As Steema.TeeChart.ChartController
    Friend WithEvents TChartPanel As System.Windows.Forms.Panel
    Public WithEvents TChart1 As Steema.TeeChart.TChart
    Friend WithEvents TeeEditor1 As Steema.TeeChart.Editor
#End Region
End Class
