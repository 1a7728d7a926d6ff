<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmLiqdropoutCurve
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    	Me.components = New System.ComponentModel.Container
    	Me.TeeCommander1 = New Steema.TeeChart.ChartController
    	Me.TChart1 = New Steema.TeeChart.TChart
    	Me.TeeEditor1 = New Steema.TeeChart.Editor(Me.components)
    	Me.cbxGrid = New System.Windows.Forms.CheckBox
    	Me.cmdOptions = New System.Windows.Forms.Button
    	Me.cmdClear = New System.Windows.Forms.Button
    	Me.cmdClose = New System.Windows.Forms.Button
    	Me.cmdPrint = New System.Windows.Forms.Button
    	Me.cmdCopy = New System.Windows.Forms.Button
    	Me.cmdWriteToExcel = New System.Windows.Forms.Button
    	Me.cmdAddData = New System.Windows.Forms.Button
    	Me.GroupBox1 = New System.Windows.Forms.GroupBox
    	Me.txtLiquidDrpTemperature = New System.Windows.Forms.TextBox
    	Me.lblLiquidDrpTunit = New System.Windows.Forms.Label
    	Me.cmdCalcLiquidDrp = New System.Windows.Forms.Button
    	Me.cmdLiquidDrpUnits = New System.Windows.Forms.Button
    	Me.GroupBox1.SuspendLayout()
    	Me.SuspendLayout()
    	'
    	'TeeCommander1
    	'
    	Me.TeeCommander1.AutoSize = False
    	Me.TeeCommander1.ButtonSize = CType(0, Steema.TeeChart.ControllerButtonSize)
    	Me.TeeCommander1.Chart = Me.TChart1
    	Me.TeeCommander1.Dock = System.Windows.Forms.DockStyle.None
    	Me.TeeCommander1.LabelValues = true
    	Me.TeeCommander1.Location = New System.Drawing.Point(162, 0)
    	Me.TeeCommander1.Name = "TeeCommander1"
    	Me.TeeCommander1.Size = New System.Drawing.Size(530, 29)
    	Me.TeeCommander1.TabIndex = 9
    	Me.TeeCommander1.Text = "ChartController1"
    	'
    	'TChart1
    	'
    	Me.TChart1.Aspect.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighSpeed
    	Me.TChart1.Aspect.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
    	Me.TChart1.Aspect.View3D = false
    	Me.TChart1.Aspect.ZOffset = 0
    	Me.TChart1.Axes.Bottom.Automatic = false
    	Me.TChart1.Axes.Bottom.AutomaticMaximum = false
    	Me.TChart1.Axes.Bottom.AutomaticMinimum = false
    	Me.TChart1.Axes.Bottom.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.Bottom.AxisPen.Width = 1
    	Me.TChart1.Axes.Bottom.Grid.Color = System.Drawing.Color.FromArgb(CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
    	Me.TChart1.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dot
    	Me.TChart1.Axes.Bottom.Grid.Visible = false
    	Me.TChart1.Axes.Bottom.Labels.Font.Name = "Arial"
    	Me.TChart1.Axes.Bottom.Labels.Font.Size = 10
    	Me.TChart1.Axes.Bottom.Labels.Font.SizeFloat = 10!
    	Me.TChart1.Axes.Bottom.Maximum = 0
    	Me.TChart1.Axes.Bottom.Minimum = 0
    	Me.TChart1.Axes.Bottom.MinorTicks.Visible = false
    	Me.TChart1.Axes.Bottom.Ticks.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.Bottom.Ticks.Length = 2
    	Me.TChart1.Axes.Bottom.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.Bottom.Title.Caption = "Pressure / pa"
    	Me.TChart1.Axes.Bottom.Title.Font.Name = "Arial"
    	Me.TChart1.Axes.Bottom.Title.Lines = New String() {"Pressure / pa"}
    	Me.TChart1.Axes.Depth.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.Depth.Grid.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid
    	Me.TChart1.Axes.Depth.Labels.Font.Name = "Arial"
    	Me.TChart1.Axes.Depth.Labels.Font.Size = 10
    	Me.TChart1.Axes.Depth.Labels.Font.SizeFloat = 10!
    	Me.TChart1.Axes.Depth.MinorTicks.Visible = false
    	Me.TChart1.Axes.Depth.Ticks.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.Depth.Ticks.Length = 2
    	Me.TChart1.Axes.Depth.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.Depth.Title.Font.Name = "Arial"
    	Me.TChart1.Axes.DepthTop.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.DepthTop.Grid.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid
    	Me.TChart1.Axes.DepthTop.Labels.Font.Name = "Arial"
    	Me.TChart1.Axes.DepthTop.Labels.Font.Size = 10
    	Me.TChart1.Axes.DepthTop.Labels.Font.SizeFloat = 10!
    	Me.TChart1.Axes.DepthTop.MinorTicks.Visible = false
    	Me.TChart1.Axes.DepthTop.Ticks.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.DepthTop.Ticks.Length = 2
    	Me.TChart1.Axes.DepthTop.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.DepthTop.Title.Font.Name = "Arial"
    	Me.TChart1.Axes.Left.Automatic = false
    	Me.TChart1.Axes.Left.AutomaticMaximum = false
    	Me.TChart1.Axes.Left.AutomaticMinimum = false
    	Me.TChart1.Axes.Left.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.Left.AxisPen.EndCap = System.Drawing.Drawing2D.LineCap.Round
    	Me.TChart1.Axes.Left.AxisPen.Width = 1
    	Me.TChart1.Axes.Left.Grid.Color = System.Drawing.Color.FromArgb(CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
    	Me.TChart1.Axes.Left.Grid.DashCap = System.Drawing.Drawing2D.DashCap.Round
    	Me.TChart1.Axes.Left.Grid.EndCap = System.Drawing.Drawing2D.LineCap.Round
    	Me.TChart1.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dot
    	Me.TChart1.Axes.Left.Grid.Visible = false
    	Me.TChart1.Axes.Left.Labels.Font.Name = "Arial"
    	Me.TChart1.Axes.Left.Maximum = 0
    	Me.TChart1.Axes.Left.Minimum = 0
    	Me.TChart1.Axes.Left.MinorTicks.Visible = false
    	Me.TChart1.Axes.Left.Ticks.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.Left.Ticks.DashCap = System.Drawing.Drawing2D.DashCap.Round
    	Me.TChart1.Axes.Left.Ticks.EndCap = System.Drawing.Drawing2D.LineCap.Round
    	Me.TChart1.Axes.Left.Ticks.Length = 2
    	Me.TChart1.Axes.Left.Ticks.Style = System.Drawing.Drawing2D.DashStyle.Dot
    	Me.TChart1.Axes.Left.Ticks.Visible = false
    	Me.TChart1.Axes.Left.Ticks.Width = 5
    	Me.TChart1.Axes.Left.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.Left.TicksInner.EndCap = System.Drawing.Drawing2D.LineCap.Round
    	Me.TChart1.Axes.Left.TicksInner.Visible = true
    	Me.TChart1.Axes.Left.Title.Caption = "vol% of liquid"
    	Me.TChart1.Axes.Left.Title.Font.Name = "Arial"
    	Me.TChart1.Axes.Left.Title.Lines = New String() {"vol% of liquid"}
    	Me.TChart1.Axes.Right.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.Right.AxisPen.Visible = false
    	Me.TChart1.Axes.Right.AxisPen.Width = 1
    	Me.TChart1.Axes.Right.Grid.Color = System.Drawing.Color.WhiteSmoke
    	Me.TChart1.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid
    	Me.TChart1.Axes.Right.Labels.Font.Name = "Arial"
    	Me.TChart1.Axes.Right.Labels.Font.Size = 10
    	Me.TChart1.Axes.Right.Labels.Font.SizeFloat = 10!
    	Me.TChart1.Axes.Right.MinorTicks.Visible = false
    	Me.TChart1.Axes.Right.Ticks.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.Right.Ticks.Length = 2
    	Me.TChart1.Axes.Right.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.Right.Title.Font.Name = "Arial"
    	Me.TChart1.Axes.Top.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.Top.AxisPen.Width = 1
    	Me.TChart1.Axes.Top.Grid.Color = System.Drawing.Color.WhiteSmoke
    	Me.TChart1.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Solid
    	Me.TChart1.Axes.Top.Labels.Font.Name = "Arial"
    	Me.TChart1.Axes.Top.Labels.Font.Size = 10
    	Me.TChart1.Axes.Top.Labels.Font.SizeFloat = 10!
    	Me.TChart1.Axes.Top.MinorTicks.Visible = false
    	Me.TChart1.Axes.Top.Ticks.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.Top.Ticks.Length = 2
    	Me.TChart1.Axes.Top.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Axes.Top.Title.Font.Name = "Arial"
    	Me.TChart1.Cursor = System.Windows.Forms.Cursors.Default
    	Me.TChart1.Header.Brush.Gradient.EndColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Header.Brush.Gradient.MiddleColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Header.Brush.Gradient.SigmaFocus = 0!
    	Me.TChart1.Header.Brush.Gradient.SigmaScale = 0!
    	Me.TChart1.Header.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
    	Me.TChart1.Header.Font.Bold = true
    	Me.TChart1.Header.Font.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Header.Font.Name = "Arial"
    	Me.TChart1.Header.Font.Size = 9
    	Me.TChart1.Header.Font.SizeFloat = 9!
    	Me.TChart1.Header.Lines = New String() {"Liquid Dropout Curve"}
    	Me.TChart1.Header.Pen.Visible = false
    	Me.TChart1.Legend.Brush.Gradient.EndColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Legend.Brush.Gradient.MiddleColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Legend.Brush.Gradient.SigmaFocus = 0!
    	Me.TChart1.Legend.Brush.Gradient.SigmaScale = 0!
    	Me.TChart1.Legend.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
    	Me.TChart1.Legend.Font.Name = "Arial"
    	Me.TChart1.Legend.LegendStyle = Steema.TeeChart.LegendStyles.Series
    	Me.TChart1.Location = New System.Drawing.Point(163, 35)
    	Me.TChart1.Name = "TChart1"
    	Me.TChart1.Panel.Bevel.Outer = Steema.TeeChart.Drawing.BevelStyles.None
    	Me.TChart1.Panel.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
    	Me.TChart1.Panel.Brush.Gradient.EndColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Panel.Brush.Gradient.MiddleColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Panel.Brush.Gradient.SigmaFocus = 0!
    	Me.TChart1.Panel.Brush.Gradient.SigmaScale = 0!
    	Me.TChart1.Panel.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
    	Me.TChart1.Panel.Brush.Gradient.UseMiddle = false
    	Me.TChart1.Panel.Brush.Gradient.Visible = false
    	Me.TChart1.Panel.Pen.Visible = true
    	Me.TChart1.Size = New System.Drawing.Size(509, 304)
    	Me.TChart1.TabIndex = 10
    	Me.TChart1.Walls.Back.Brush.Gradient.EndColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Walls.Back.Brush.Gradient.MiddleColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Walls.Back.Brush.Gradient.SigmaFocus = 0!
    	Me.TChart1.Walls.Back.Brush.Gradient.SigmaScale = 0!
    	Me.TChart1.Walls.Back.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
    	Me.TChart1.Walls.Back.Brush.Gradient.Visible = false
    	Me.TChart1.Walls.Back.Brush.Visible = false
    	Me.TChart1.Walls.Bottom.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(169,Byte),Integer), CType(CType(169,Byte),Integer), CType(CType(169,Byte),Integer))
    	Me.TChart1.Walls.Bottom.Brush.Gradient.EndColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Walls.Bottom.Brush.Gradient.MiddleColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Walls.Bottom.Brush.Gradient.SigmaFocus = 0!
    	Me.TChart1.Walls.Bottom.Brush.Gradient.SigmaScale = 0!
    	Me.TChart1.Walls.Bottom.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
    	Me.TChart1.Walls.Left.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer))
    	Me.TChart1.Walls.Left.Brush.Gradient.EndColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Walls.Left.Brush.Gradient.MiddleColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Walls.Left.Brush.Gradient.SigmaFocus = 0!
    	Me.TChart1.Walls.Left.Brush.Gradient.SigmaScale = 0!
    	Me.TChart1.Walls.Left.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
    	Me.TChart1.Walls.Right.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer))
    	Me.TChart1.Walls.Right.Brush.Gradient.EndColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Walls.Right.Brush.Gradient.MiddleColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
    	Me.TChart1.Walls.Right.Brush.Gradient.SigmaFocus = 0!
    	Me.TChart1.Walls.Right.Brush.Gradient.SigmaScale = 0!
    	Me.TChart1.Walls.Right.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
    	'
    	'TeeEditor1
    	'
    	Me.TeeEditor1.Chart = Me.TChart1
    	Me.TeeEditor1.HighLightTabs = false
    	Me.TeeEditor1.Location = New System.Drawing.Point(0, 0)
    	Me.TeeEditor1.Name = "TeeEditor1"
    	Me.TeeEditor1.Options = Nothing
    	Me.TeeEditor1.TabIndex = 0
    	'
    	'cbxGrid
    	'
    	Me.cbxGrid.BackColor = System.Drawing.SystemColors.Control
    	Me.cbxGrid.Cursor = System.Windows.Forms.Cursors.Default
    	Me.cbxGrid.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    	Me.cbxGrid.ForeColor = System.Drawing.SystemColors.ControlText
    	Me.cbxGrid.Location = New System.Drawing.Point(595, 0)
    	Me.cbxGrid.Name = "cbxGrid"
    	Me.cbxGrid.RightToLeft = System.Windows.Forms.RightToLeft.No
    	Me.cbxGrid.Size = New System.Drawing.Size(94, 29)
    	Me.cbxGrid.TabIndex = 11
    	Me.cbxGrid.Text = "Remove grid"
    	Me.cbxGrid.UseVisualStyleBackColor = false
    	'
    	'cmdOptions
    	'
    	Me.cmdOptions.BackColor = System.Drawing.SystemColors.Control
    	Me.cmdOptions.Cursor = System.Windows.Forms.Cursors.Default
    	Me.cmdOptions.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    	Me.cmdOptions.ForeColor = System.Drawing.SystemColors.ControlText
    	Me.cmdOptions.Location = New System.Drawing.Point(371, 350)
    	Me.cmdOptions.Name = "cmdOptions"
    	Me.cmdOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
    	Me.cmdOptions.Size = New System.Drawing.Size(61, 25)
    	Me.cmdOptions.TabIndex = 14
    	Me.cmdOptions.Text = "Op&tions"
    	Me.cmdOptions.UseVisualStyleBackColor = false
    	'
    	'cmdClear
    	'
    	Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
    	Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
    	Me.cmdClear.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    	Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
    	Me.cmdClear.Location = New System.Drawing.Point(608, 350)
    	Me.cmdClear.Name = "cmdClear"
    	Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
    	Me.cmdClear.Size = New System.Drawing.Size(61, 25)
    	Me.cmdClear.TabIndex = 15
    	Me.cmdClear.Text = "Clea&r"
    	Me.cmdClear.UseVisualStyleBackColor = false
    	'
    	'cmdClose
    	'
    	Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
    	Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
    	Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
    	Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    	Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
    	Me.cmdClose.Location = New System.Drawing.Point(22, 240)
    	Me.cmdClose.Name = "cmdClose"
    	Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
    	Me.cmdClose.Size = New System.Drawing.Size(94, 23)
    	Me.cmdClose.TabIndex = 18
    	Me.cmdClose.Text = "&Close"
    	Me.cmdClose.UseVisualStyleBackColor = false
    	'
    	'cmdPrint
    	'
    	Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
    	Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
    	Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    	Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
    	Me.cmdPrint.Location = New System.Drawing.Point(529, 350)
    	Me.cmdPrint.Name = "cmdPrint"
    	Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
    	Me.cmdPrint.Size = New System.Drawing.Size(61, 25)
    	Me.cmdPrint.TabIndex = 16
    	Me.cmdPrint.Text = "&Print"
    	Me.cmdPrint.UseVisualStyleBackColor = false
    	'
    	'cmdCopy
    	'
    	Me.cmdCopy.BackColor = System.Drawing.SystemColors.Control
    	Me.cmdCopy.Cursor = System.Windows.Forms.Cursors.Default
    	Me.cmdCopy.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    	Me.cmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
    	Me.cmdCopy.Location = New System.Drawing.Point(450, 350)
    	Me.cmdCopy.Name = "cmdCopy"
    	Me.cmdCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
    	Me.cmdCopy.Size = New System.Drawing.Size(61, 25)
    	Me.cmdCopy.TabIndex = 17
    	Me.cmdCopy.Text = "C&opy"
    	Me.cmdCopy.UseVisualStyleBackColor = false
    	'
    	'cmdWriteToExcel
    	'
    	Me.cmdWriteToExcel.BackColor = System.Drawing.SystemColors.Control
    	Me.cmdWriteToExcel.Cursor = System.Windows.Forms.Cursors.Default
    	Me.cmdWriteToExcel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    	Me.cmdWriteToExcel.ForeColor = System.Drawing.SystemColors.ControlText
    	Me.cmdWriteToExcel.Location = New System.Drawing.Point(256, 350)
    	Me.cmdWriteToExcel.Name = "cmdWriteToExcel"
    	Me.cmdWriteToExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
    	Me.cmdWriteToExcel.Size = New System.Drawing.Size(97, 25)
    	Me.cmdWriteToExcel.TabIndex = 13
    	Me.cmdWriteToExcel.Text = "&Write to Excel"
    	Me.cmdWriteToExcel.UseVisualStyleBackColor = false
    	'
    	'cmdAddData
    	'
    	Me.cmdAddData.BackColor = System.Drawing.SystemColors.Control
    	Me.cmdAddData.Cursor = System.Windows.Forms.Cursors.Default
    	Me.cmdAddData.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    	Me.cmdAddData.ForeColor = System.Drawing.SystemColors.ControlText
    	Me.cmdAddData.Location = New System.Drawing.Point(174, 350)
    	Me.cmdAddData.Name = "cmdAddData"
    	Me.cmdAddData.RightToLeft = System.Windows.Forms.RightToLeft.No
    	Me.cmdAddData.Size = New System.Drawing.Size(64, 25)
    	Me.cmdAddData.TabIndex = 12
    	Me.cmdAddData.Text = "&Add Data"
    	Me.cmdAddData.UseVisualStyleBackColor = false
    	'
    	'GroupBox1
    	'
    	Me.GroupBox1.Controls.Add(Me.txtLiquidDrpTemperature)
    	Me.GroupBox1.Controls.Add(Me.lblLiquidDrpTunit)
    	Me.GroupBox1.Controls.Add(Me.cmdCalcLiquidDrp)
    	Me.GroupBox1.Controls.Add(Me.cmdLiquidDrpUnits)
    	Me.GroupBox1.Controls.Add(Me.cmdClose)
    	Me.GroupBox1.Location = New System.Drawing.Point(16, 32)
    	Me.GroupBox1.Name = "GroupBox1"
    	Me.GroupBox1.Size = New System.Drawing.Size(141, 307)
    	Me.GroupBox1.TabIndex = 19
    	Me.GroupBox1.TabStop = false
    	Me.GroupBox1.Text = "Input condition"
    	'
    	'txtLiquidDrpTemperature
    	'
    	Me.txtLiquidDrpTemperature.Location = New System.Drawing.Point(22, 83)
    	Me.txtLiquidDrpTemperature.Name = "txtLiquidDrpTemperature"
    	Me.txtLiquidDrpTemperature.Size = New System.Drawing.Size(89, 20)
    	Me.txtLiquidDrpTemperature.TabIndex = 22
    	Me.txtLiquidDrpTemperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    	'
    	'lblLiquidDrpTunit
    	'
    	Me.lblLiquidDrpTunit.AutoSize = true
    	Me.lblLiquidDrpTunit.Location = New System.Drawing.Point(22, 53)
    	Me.lblLiquidDrpTunit.Name = "lblLiquidDrpTunit"
    	Me.lblLiquidDrpTunit.Size = New System.Drawing.Size(76, 14)
    	Me.lblLiquidDrpTunit.TabIndex = 21
    	Me.lblLiquidDrpTunit.Text = "Temperature / "
    	'
    	'cmdCalcLiquidDrp
    	'
    	Me.cmdCalcLiquidDrp.BackColor = System.Drawing.SystemColors.Control
    	Me.cmdCalcLiquidDrp.Cursor = System.Windows.Forms.Cursors.Default
    	Me.cmdCalcLiquidDrp.DialogResult = System.Windows.Forms.DialogResult.Cancel
    	Me.cmdCalcLiquidDrp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    	Me.cmdCalcLiquidDrp.ForeColor = System.Drawing.SystemColors.ControlText
    	Me.cmdCalcLiquidDrp.Location = New System.Drawing.Point(22, 132)
    	Me.cmdCalcLiquidDrp.Name = "cmdCalcLiquidDrp"
    	Me.cmdCalcLiquidDrp.RightToLeft = System.Windows.Forms.RightToLeft.No
    	Me.cmdCalcLiquidDrp.Size = New System.Drawing.Size(94, 23)
    	Me.cmdCalcLiquidDrp.TabIndex = 20
    	Me.cmdCalcLiquidDrp.Text = "Calculate"
    	Me.cmdCalcLiquidDrp.UseVisualStyleBackColor = false
    	'
    	'cmdLiquidDrpUnits
    	'
    	Me.cmdLiquidDrpUnits.BackColor = System.Drawing.SystemColors.Control
    	Me.cmdLiquidDrpUnits.Cursor = System.Windows.Forms.Cursors.Default
    	Me.cmdLiquidDrpUnits.DialogResult = System.Windows.Forms.DialogResult.Cancel
    	Me.cmdLiquidDrpUnits.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    	Me.cmdLiquidDrpUnits.ForeColor = System.Drawing.SystemColors.ControlText
    	Me.cmdLiquidDrpUnits.Location = New System.Drawing.Point(22, 186)
    	Me.cmdLiquidDrpUnits.Name = "cmdLiquidDrpUnits"
    	Me.cmdLiquidDrpUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
    	Me.cmdLiquidDrpUnits.Size = New System.Drawing.Size(94, 23)
    	Me.cmdLiquidDrpUnits.TabIndex = 19
    	Me.cmdLiquidDrpUnits.Text = "Units"
    	Me.cmdLiquidDrpUnits.UseVisualStyleBackColor = false
    	'
    	'frmLiqdropoutCurve
    	'
    	Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 14!)
    	Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    	Me.CancelButton = Me.cmdClose
    	Me.ClientSize = New System.Drawing.Size(683, 387)
    	Me.Controls.Add(Me.cbxGrid)
    	Me.Controls.Add(Me.cmdOptions)
    	Me.Controls.Add(Me.cmdClear)
    	Me.Controls.Add(Me.cmdPrint)
    	Me.Controls.Add(Me.cmdCopy)
    	Me.Controls.Add(Me.cmdWriteToExcel)
    	Me.Controls.Add(Me.cmdAddData)
    	Me.Controls.Add(Me.TChart1)
    	Me.Controls.Add(Me.TeeCommander1)
    	Me.Controls.Add(Me.GroupBox1)
    	Me.Font = New System.Drawing.Font("Arial", 8!)
    	Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    	Me.MaximizeBox = false
    	Me.MinimizeBox = false
    	Me.Name = "frmLiqdropoutCurve"
    	Me.ShowInTaskbar = false
    	Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    	Me.Text = "Multiflash - Liquid Dropout Curve"
    	Me.GroupBox1.ResumeLayout(false)
    	Me.GroupBox1.PerformLayout
    	Me.ResumeLayout(false)
    End Sub
	Public WithEvents TeeCommander1 As Steema.TeeChart.ChartController
	Public WithEvents TChart1 As Steema.TeeChart.TChart
	Public WithEvents TeeEditor1 As Steema.TeeChart.Editor
	Public WithEvents cbxGrid As System.Windows.Forms.CheckBox
	Public WithEvents cmdOptions As System.Windows.Forms.Button
	Public WithEvents cmdClear As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents cmdCopy As System.Windows.Forms.Button
	Public WithEvents cmdWriteToExcel As System.Windows.Forms.Button
	Public WithEvents cmdAddData As System.Windows.Forms.Button
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdCalcLiquidDrp As System.Windows.Forms.Button
	Public WithEvents cmdLiquidDrpUnits As System.Windows.Forms.Button
	Friend WithEvents txtLiquidDrpTemperature As System.Windows.Forms.TextBox
	Friend WithEvents lblLiquidDrpTunit As System.Windows.Forms.Label
End Class
