<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmWaxPrecipitationCurve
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
	Public WithEvents cbxGrid As System.Windows.Forms.CheckBox
	Public WithEvents cmdOptions As System.Windows.Forms.Button
	Public WithEvents cmdClear As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents cmdCopy As System.Windows.Forms.Button
	Public WithEvents cmdWriteToExcel As System.Windows.Forms.Button
	Public WithEvents cmdAddData As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Me.cbxGrid = New System.Windows.Forms.CheckBox
Me.cmdOptions = New System.Windows.Forms.Button
Me.cmdClear = New System.Windows.Forms.Button
Me.cmdClose = New System.Windows.Forms.Button
Me.cmdPrint = New System.Windows.Forms.Button
Me.cmdCopy = New System.Windows.Forms.Button
Me.cmdWriteToExcel = New System.Windows.Forms.Button
Me.cmdAddData = New System.Windows.Forms.Button
Me.TeeCommander1 = New Steema.TeeChart.ChartController
Me.TChart1 = New Steema.TeeChart.TChart
Me.pnlChart = New System.Windows.Forms.Panel
Me.GroupBox1 = New System.Windows.Forms.GroupBox
Me.lblWaxPUnit = New System.Windows.Forms.Label
Me.txtWaxPressure = New System.Windows.Forms.TextBox
Me.cmdWaxUnits = New System.Windows.Forms.Button
Me.cmdCalcWaxCurve = New System.Windows.Forms.Button
Me.TeeEditor1 = New Steema.TeeChart.Editor(Me.components)
Me.pnlChart.SuspendLayout()
Me.GroupBox1.SuspendLayout()
Me.SuspendLayout()
'
'cbxGrid
'
Me.cbxGrid.BackColor = System.Drawing.SystemColors.Control
Me.cbxGrid.Cursor = System.Windows.Forms.Cursors.Default
Me.cbxGrid.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cbxGrid.ForeColor = System.Drawing.SystemColors.ControlText
Me.cbxGrid.Location = New System.Drawing.Point(579, 0)
Me.cbxGrid.Name = "cbxGrid"
Me.cbxGrid.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cbxGrid.Size = New System.Drawing.Size(91, 29)
Me.cbxGrid.TabIndex = 0
Me.cbxGrid.Text = "Remove grid"
Me.cbxGrid.UseVisualStyleBackColor = False
'
'cmdOptions
'
Me.cmdOptions.BackColor = System.Drawing.SystemColors.Control
Me.cmdOptions.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdOptions.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdOptions.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdOptions.Location = New System.Drawing.Point(350, 345)
Me.cmdOptions.Name = "cmdOptions"
Me.cmdOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdOptions.Size = New System.Drawing.Size(61, 25)
Me.cmdOptions.TabIndex = 3
Me.cmdOptions.Text = "Op&tions"
Me.cmdOptions.UseVisualStyleBackColor = False
'
'cmdClear
'
Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdClear.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdClear.Location = New System.Drawing.Point(593, 345)
Me.cmdClear.Name = "cmdClear"
Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdClear.Size = New System.Drawing.Size(61, 25)
Me.cmdClear.TabIndex = 4
Me.cmdClear.Text = "Clea&r"
Me.cmdClear.UseVisualStyleBackColor = False
'
'cmdClose
'
Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdClose.Location = New System.Drawing.Point(21, 252)
Me.cmdClose.Name = "cmdClose"
Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdClose.Size = New System.Drawing.Size(94, 23)
Me.cmdClose.TabIndex = 7
Me.cmdClose.Text = "&Close"
Me.cmdClose.UseVisualStyleBackColor = False
'
'cmdPrint
'
Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdPrint.Location = New System.Drawing.Point(512, 345)
Me.cmdPrint.Name = "cmdPrint"
Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdPrint.Size = New System.Drawing.Size(61, 25)
Me.cmdPrint.TabIndex = 5
Me.cmdPrint.Text = "&Print"
Me.cmdPrint.UseVisualStyleBackColor = False
'
'cmdCopy
'
Me.cmdCopy.BackColor = System.Drawing.SystemColors.Control
Me.cmdCopy.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdCopy.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdCopy.Location = New System.Drawing.Point(431, 345)
Me.cmdCopy.Name = "cmdCopy"
Me.cmdCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdCopy.Size = New System.Drawing.Size(61, 25)
Me.cmdCopy.TabIndex = 6
Me.cmdCopy.Text = "C&opy"
Me.cmdCopy.UseVisualStyleBackColor = False
'
'cmdWriteToExcel
'
Me.cmdWriteToExcel.BackColor = System.Drawing.SystemColors.Control
Me.cmdWriteToExcel.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdWriteToExcel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdWriteToExcel.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdWriteToExcel.Location = New System.Drawing.Point(241, 345)
Me.cmdWriteToExcel.Name = "cmdWriteToExcel"
Me.cmdWriteToExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdWriteToExcel.Size = New System.Drawing.Size(89, 25)
Me.cmdWriteToExcel.TabIndex = 2
Me.cmdWriteToExcel.Text = "&Write to Excel"
Me.cmdWriteToExcel.UseVisualStyleBackColor = False
'
'cmdAddData
'
Me.cmdAddData.BackColor = System.Drawing.SystemColors.Control
Me.cmdAddData.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdAddData.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdAddData.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdAddData.Location = New System.Drawing.Point(157, 345)
Me.cmdAddData.Name = "cmdAddData"
Me.cmdAddData.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdAddData.Size = New System.Drawing.Size(64, 25)
Me.cmdAddData.TabIndex = 1
Me.cmdAddData.Text = "&Add Data"
Me.cmdAddData.UseVisualStyleBackColor = False
'
'TeeCommander1
'
Me.TeeCommander1.AutoSize = False
Me.TeeCommander1.ButtonSize = Steema.TeeChart.ControllerButtonSize.Small
Me.TeeCommander1.Chart = Me.TChart1
Me.TeeCommander1.Dock = System.Windows.Forms.DockStyle.None
Me.TeeCommander1.LabelValues = True
Me.TeeCommander1.Location = New System.Drawing.Point(157, 0)
Me.TeeCommander1.Name = "TeeCommander1"
Me.TeeCommander1.Size = New System.Drawing.Size(497, 29)
Me.TeeCommander1.TabIndex = 8
Me.TeeCommander1.Text = "ChartController1"
'
'TChart1
'
Me.TChart1.Aspect.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighSpeed
Me.TChart1.Aspect.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
Me.TChart1.Aspect.View3D = False
Me.TChart1.Aspect.ZOffset = 0
Me.TChart1.Axes.Bottom.Automatic = False
Me.TChart1.Axes.Bottom.AutomaticMaximum = False
Me.TChart1.Axes.Bottom.AutomaticMinimum = False
Me.TChart1.Axes.Bottom.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Bottom.AxisPen.Width = 1
Me.TChart1.Axes.Bottom.Grid.Color = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
Me.TChart1.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dot
Me.TChart1.Axes.Bottom.Grid.Visible = False
Me.TChart1.Axes.Bottom.Labels.Font.Name = "Arial"
Me.TChart1.Axes.Bottom.Labels.Font.Size = 10
Me.TChart1.Axes.Bottom.Labels.Font.SizeFloat = 10.0!
Me.TChart1.Axes.Bottom.Maximum = 0
Me.TChart1.Axes.Bottom.Minimum = 0
Me.TChart1.Axes.Bottom.MinorTicks.Visible = False
Me.TChart1.Axes.Bottom.Ticks.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Bottom.Ticks.Length = 2
Me.TChart1.Axes.Bottom.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Bottom.Title.Caption = "Temperature / degC"
Me.TChart1.Axes.Bottom.Title.Font.Name = "Arial"
Me.TChart1.Axes.Bottom.Title.Lines = New String() {"Temperature / degC"}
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
Me.TChart1.Axes.Left.Automatic = False
Me.TChart1.Axes.Left.AutomaticMaximum = False
Me.TChart1.Axes.Left.AutomaticMinimum = False
Me.TChart1.Axes.Left.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Left.AxisPen.EndCap = System.Drawing.Drawing2D.LineCap.Round
Me.TChart1.Axes.Left.AxisPen.Width = 1
Me.TChart1.Axes.Left.Grid.Color = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
Me.TChart1.Axes.Left.Grid.DashCap = System.Drawing.Drawing2D.DashCap.Round
Me.TChart1.Axes.Left.Grid.EndCap = System.Drawing.Drawing2D.LineCap.Round
Me.TChart1.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dot
Me.TChart1.Axes.Left.Grid.Visible = False
Me.TChart1.Axes.Left.Labels.Font.Name = "Arial"
Me.TChart1.Axes.Left.Maximum = 0
Me.TChart1.Axes.Left.Minimum = 0
Me.TChart1.Axes.Left.MinorTicks.Visible = False
Me.TChart1.Axes.Left.Ticks.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Left.Ticks.DashCap = System.Drawing.Drawing2D.DashCap.Round
Me.TChart1.Axes.Left.Ticks.EndCap = System.Drawing.Drawing2D.LineCap.Round
Me.TChart1.Axes.Left.Ticks.Length = 2
Me.TChart1.Axes.Left.Ticks.Style = System.Drawing.Drawing2D.DashStyle.Dot
Me.TChart1.Axes.Left.Ticks.Visible = False
Me.TChart1.Axes.Left.Ticks.Width = 5
Me.TChart1.Axes.Left.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Axes.Left.TicksInner.EndCap = System.Drawing.Drawing2D.LineCap.Round
Me.TChart1.Axes.Left.TicksInner.Visible = True
Me.TChart1.Axes.Left.Title.Caption = "Wax mass% ( in liquid + wax )"
Me.TChart1.Axes.Left.Title.Font.Name = "Arial"
Me.TChart1.Axes.Left.Title.Lines = New String() {"Wax mass% ( in liquid + wax )"}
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
Me.TChart1.Header.Brush.Gradient.EndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Header.Brush.Gradient.MiddleColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Header.Brush.Gradient.SigmaFocus = 0.0!
Me.TChart1.Header.Brush.Gradient.SigmaScale = 0.0!
Me.TChart1.Header.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
Me.TChart1.Header.Font.Bold = True
Me.TChart1.Header.Font.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Header.Font.Name = "Arial"
Me.TChart1.Header.Font.Size = 9
Me.TChart1.Header.Font.SizeFloat = 9.0!
Me.TChart1.Header.Lines = New String() {"Wax Precipitation Curve"}
Me.TChart1.Header.Pen.Visible = False
Me.TChart1.Legend.Brush.Gradient.EndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Legend.Brush.Gradient.MiddleColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.TChart1.Legend.Brush.Gradient.SigmaFocus = 0.0!
Me.TChart1.Legend.Brush.Gradient.SigmaScale = 0.0!
Me.TChart1.Legend.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
Me.TChart1.Legend.Font.Name = "Arial"
Me.TChart1.Legend.LegendStyle = Steema.TeeChart.LegendStyles.Series
Me.TChart1.Location = New System.Drawing.Point(3, 0)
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
Me.TChart1.Size = New System.Drawing.Size(510, 304)
Me.TChart1.TabIndex = 1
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
'
'pnlChart
'
Me.pnlChart.Controls.Add(Me.TChart1)
Me.pnlChart.Location = New System.Drawing.Point(157, 32)
Me.pnlChart.Name = "pnlChart"
Me.pnlChart.Size = New System.Drawing.Size(513, 307)
Me.pnlChart.TabIndex = 14
'
'GroupBox1
'
Me.GroupBox1.Controls.Add(Me.lblWaxPUnit)
Me.GroupBox1.Controls.Add(Me.txtWaxPressure)
Me.GroupBox1.Controls.Add(Me.cmdWaxUnits)
Me.GroupBox1.Controls.Add(Me.cmdCalcWaxCurve)
Me.GroupBox1.Controls.Add(Me.cmdClose)
Me.GroupBox1.Location = New System.Drawing.Point(12, 32)
Me.GroupBox1.Name = "GroupBox1"
Me.GroupBox1.Size = New System.Drawing.Size(139, 304)
Me.GroupBox1.TabIndex = 17
Me.GroupBox1.TabStop = False
Me.GroupBox1.Text = "Input condition"
'
'lblWaxPUnit
'
Me.lblWaxPUnit.AutoSize = True
Me.lblWaxPUnit.Location = New System.Drawing.Point(31, 56)
Me.lblWaxPUnit.Name = "lblWaxPUnit"
Me.lblWaxPUnit.Size = New System.Drawing.Size(60, 14)
Me.lblWaxPUnit.TabIndex = 18
Me.lblWaxPUnit.Text = "Pressure / "
'
'txtWaxPressure
'
Me.txtWaxPressure.Location = New System.Drawing.Point(21, 82)
Me.txtWaxPressure.Name = "txtWaxPressure"
Me.txtWaxPressure.Size = New System.Drawing.Size(90, 20)
Me.txtWaxPressure.TabIndex = 17
Me.txtWaxPressure.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
'
'cmdWaxUnits
'
Me.cmdWaxUnits.Location = New System.Drawing.Point(21, 199)
Me.cmdWaxUnits.Name = "cmdWaxUnits"
Me.cmdWaxUnits.Size = New System.Drawing.Size(94, 23)
Me.cmdWaxUnits.TabIndex = 16
Me.cmdWaxUnits.Text = "Units"
Me.cmdWaxUnits.UseVisualStyleBackColor = True
'
'cmdCalcWaxCurve
'
Me.cmdCalcWaxCurve.Location = New System.Drawing.Point(21, 146)
Me.cmdCalcWaxCurve.Name = "cmdCalcWaxCurve"
Me.cmdCalcWaxCurve.Size = New System.Drawing.Size(94, 23)
Me.cmdCalcWaxCurve.TabIndex = 15
Me.cmdCalcWaxCurve.Text = "Calculate"
Me.cmdCalcWaxCurve.UseVisualStyleBackColor = True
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
'frmWaxPrecipitationCurve
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.CancelButton = Me.cmdClose
Me.ClientSize = New System.Drawing.Size(676, 380)
Me.Controls.Add(Me.cbxGrid)
Me.Controls.Add(Me.TeeCommander1)
Me.Controls.Add(Me.GroupBox1)
Me.Controls.Add(Me.pnlChart)
Me.Controls.Add(Me.cmdOptions)
Me.Controls.Add(Me.cmdClear)
Me.Controls.Add(Me.cmdPrint)
Me.Controls.Add(Me.cmdCopy)
Me.Controls.Add(Me.cmdWriteToExcel)
Me.Controls.Add(Me.cmdAddData)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
Me.Location = New System.Drawing.Point(137, 81)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "frmWaxPrecipitationCurve"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.ShowInTaskbar = False
Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
Me.Text = "Multiflash - Wax Precipitation Curve"
Me.pnlChart.ResumeLayout(False)
Me.GroupBox1.ResumeLayout(False)
Me.GroupBox1.PerformLayout()
Me.ResumeLayout(False)

End Sub
	Public WithEvents TeeCommander1 As Steema.TeeChart.ChartController
	Public WithEvents TChart1 As Steema.TeeChart.TChart
	Friend WithEvents pnlChart As System.Windows.Forms.Panel
	Public WithEvents TeeEditor1 As Steema.TeeChart.Editor
	Friend WithEvents cmdCalcWaxCurve As System.Windows.Forms.Button
	Friend WithEvents cmdWaxUnits As System.Windows.Forms.Button
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents txtWaxPressure As System.Windows.Forms.TextBox
	Public WithEvents lblWaxPUnit As System.Windows.Forms.Label
#End Region 
End Class
