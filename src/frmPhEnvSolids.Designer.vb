<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPhEnvSolids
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
        Me.components = New System.ComponentModel.Container()
        Me.TeeCommander1 = New Steema.TeeChart.ChartController()
        Me.TChart1 = New Steema.TeeChart.TChart()
        Me.cbxGrid = New System.Windows.Forms.CheckBox()
        Me.cmdOptions = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdCopy = New System.Windows.Forms.Button()
        Me.cmdWriteToExcel = New System.Windows.Forms.Button()
        Me.TeeEditor1 = New Steema.TeeChart.Editor(Me.components)
        Me.lblCoord = New System.Windows.Forms.Label()
        Me.mnuContext1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPTFlash = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContext1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TeeCommander1
        '
        Me.TeeCommander1.AutoSize = False
        Me.TeeCommander1.ButtonSize = Steema.TeeChart.ControllerButtonSize.Size16
        Me.TeeCommander1.Chart = Me.TChart1
        Me.TeeCommander1.Dock = System.Windows.Forms.DockStyle.None
        Me.TeeCommander1.LabelValues = True
        Me.TeeCommander1.Location = New System.Drawing.Point(-2, 0)
        Me.TeeCommander1.Name = "TeeCommander1"
        Me.TeeCommander1.Size = New System.Drawing.Size(692, 33)
        Me.TeeCommander1.TabIndex = 26
        Me.TeeCommander1.Text = "ChartController1"
        '
        'TChart1
        '
        '
        '
        '
        Me.TChart1.Aspect.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighSpeed
        Me.TChart1.Aspect.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.TChart1.Aspect.View3D = False
        Me.TChart1.Aspect.ZOffset = 0.0R
        Me.TChart1.Axes.Bottom.Automatic = False
        Me.TChart1.Axes.Bottom.AutomaticMaximum = False
        Me.TChart1.Axes.Bottom.AutomaticMinimum = False
        Me.TChart1.Axes.Bottom.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TChart1.Axes.Bottom.AxisPen.Width = 1
        Me.TChart1.Axes.Bottom.Grid.Color = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TChart1.Axes.Bottom.Grid.DashCap = System.Drawing.Drawing2D.DashCap.Round
        Me.TChart1.Axes.Bottom.Grid.EndCap = System.Drawing.Drawing2D.LineCap.Round
        Me.TChart1.Axes.Bottom.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dot
        Me.TChart1.Axes.Bottom.Grid.Visible = False
        Me.TChart1.Axes.Bottom.Labels.Font.Name = "Arial"
        Me.TChart1.Axes.Bottom.Labels.Font.Size = 10
        Me.TChart1.Axes.Bottom.Labels.Font.SizeFloat = 10.0!
        Me.TChart1.Axes.Bottom.Maximum = 0.0R
        Me.TChart1.Axes.Bottom.Minimum = 0.0R
        Me.TChart1.Axes.Bottom.MinorTicks.Visible = False
        Me.TChart1.Axes.Bottom.Ticks.EndCap = System.Drawing.Drawing2D.LineCap.Round
        Me.TChart1.Axes.Bottom.Ticks.Length = 0
        Me.TChart1.Axes.Bottom.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TChart1.Axes.Bottom.TicksInner.Length = 4
        Me.TChart1.Axes.Bottom.TicksInner.Visible = True
        Me.TChart1.Axes.Bottom.Title.Caption = "Temperature"
        Me.TChart1.Axes.Bottom.Title.Font.Name = "Arial"
        Me.TChart1.Axes.Bottom.Title.Lines = New String() {"Temperature"}
        Me.TChart1.Axes.Depth.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TChart1.Axes.Depth.Grid.Color = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TChart1.Axes.Depth.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dot
        Me.TChart1.Axes.Depth.Labels.Font.Name = "Arial"
        Me.TChart1.Axes.Depth.Labels.Font.Size = 10
        Me.TChart1.Axes.Depth.Labels.Font.SizeFloat = 10.0!
        Me.TChart1.Axes.Depth.MinorTicks.Visible = False
        Me.TChart1.Axes.Depth.Ticks.Length = 2
        Me.TChart1.Axes.Depth.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TChart1.Axes.Depth.TicksInner.Visible = True
        Me.TChart1.Axes.Depth.Title.Font.Name = "Arial"
        Me.TChart1.Axes.DepthTop.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TChart1.Axes.DepthTop.Grid.Color = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TChart1.Axes.DepthTop.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dot
        Me.TChart1.Axes.DepthTop.Labels.Font.Name = "Arial"
        Me.TChart1.Axes.DepthTop.Labels.Font.Size = 10
        Me.TChart1.Axes.DepthTop.Labels.Font.SizeFloat = 10.0!
        Me.TChart1.Axes.DepthTop.MinorTicks.Visible = False
        Me.TChart1.Axes.DepthTop.Ticks.Length = 2
        Me.TChart1.Axes.DepthTop.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TChart1.Axes.DepthTop.TicksInner.Visible = True
        Me.TChart1.Axes.DepthTop.Title.Font.Name = "Arial"
        Me.TChart1.Axes.Left.Automatic = False
        Me.TChart1.Axes.Left.AutomaticMaximum = False
        Me.TChart1.Axes.Left.AutomaticMinimum = False
        Me.TChart1.Axes.Left.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TChart1.Axes.Left.AxisPen.Width = 1
        Me.TChart1.Axes.Left.Grid.Color = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TChart1.Axes.Left.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dot
        Me.TChart1.Axes.Left.Grid.Visible = False
        Me.TChart1.Axes.Left.Labels.Font.Name = "Arial"
        Me.TChart1.Axes.Left.Labels.OnAxis = False
        Me.TChart1.Axes.Left.Maximum = 0.0R
        Me.TChart1.Axes.Left.Minimum = 0.0R
        Me.TChart1.Axes.Left.MinorTicks.Visible = False
        Me.TChart1.Axes.Left.Ticks.Length = 2
        Me.TChart1.Axes.Left.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TChart1.Axes.Left.TicksInner.Visible = True
        Me.TChart1.Axes.Left.Title.Caption = "Pressure"
        Me.TChart1.Axes.Left.Title.Font.Name = "Arial"
        Me.TChart1.Axes.Left.Title.Lines = New String() {"Pressure"}
        Me.TChart1.Axes.Right.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TChart1.Axes.Right.AxisPen.Visible = False
        Me.TChart1.Axes.Right.AxisPen.Width = 1
        Me.TChart1.Axes.Right.Grid.Color = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TChart1.Axes.Right.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dot
        Me.TChart1.Axes.Right.Labels.Font.Name = "Arial"
        Me.TChart1.Axes.Right.Labels.Font.Size = 10
        Me.TChart1.Axes.Right.Labels.Font.SizeFloat = 10.0!
        Me.TChart1.Axes.Right.MinorTicks.Visible = False
        Me.TChart1.Axes.Right.Ticks.Length = 2
        Me.TChart1.Axes.Right.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TChart1.Axes.Right.TicksInner.Visible = True
        Me.TChart1.Axes.Right.Title.Font.Name = "Arial"
        Me.TChart1.Axes.Top.AxisPen.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TChart1.Axes.Top.AxisPen.Width = 1
        Me.TChart1.Axes.Top.Grid.Color = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TChart1.Axes.Top.Grid.Style = System.Drawing.Drawing2D.DashStyle.Dot
        Me.TChart1.Axes.Top.Labels.Font.Name = "Arial"
        Me.TChart1.Axes.Top.Labels.Font.Size = 10
        Me.TChart1.Axes.Top.Labels.Font.SizeFloat = 10.0!
        Me.TChart1.Axes.Top.MinorTicks.Visible = False
        Me.TChart1.Axes.Top.Ticks.Length = 2
        Me.TChart1.Axes.Top.TicksInner.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TChart1.Axes.Top.TicksInner.Visible = True
        Me.TChart1.Axes.Top.Title.Font.Name = "Arial"
        Me.TChart1.ContextMenuStrip = Me.mnuContext1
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
        Me.TChart1.Header.Lines = New String() {"Phase Envelopes for Solids"}
        Me.TChart1.Header.Pen.Visible = False
        Me.TChart1.Legend.Brush.Gradient.EndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TChart1.Legend.Brush.Gradient.MiddleColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TChart1.Legend.Brush.Gradient.SigmaFocus = 0.0!
        Me.TChart1.Legend.Brush.Gradient.SigmaScale = 0.0!
        Me.TChart1.Legend.Brush.Gradient.StartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Legend.Font.Name = "Arial"
        Me.TChart1.Legend.LegendStyle = Steema.TeeChart.LegendStyles.Series
        Me.TChart1.Legend.TopLeftPos = 37
        Me.TChart1.Location = New System.Drawing.Point(1, 35)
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
        Me.TChart1.Size = New System.Drawing.Size(690, 367)
        Me.TChart1.TabIndex = 27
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
        Me.cbxGrid.TabIndex = 24
        Me.cbxGrid.Text = "Remove grid"
        Me.cbxGrid.UseVisualStyleBackColor = False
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
        Me.cmdOptions.TabIndex = 19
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
        Me.cmdClear.TabIndex = 20
        Me.cmdClear.Text = "Clea&r"
        Me.cmdClear.UseVisualStyleBackColor = False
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
        Me.cmdClose.TabIndex = 23
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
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
        Me.cmdPrint.TabIndex = 21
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
        Me.cmdCopy.TabIndex = 22
        Me.cmdCopy.Text = "C&opy"
        Me.cmdCopy.UseVisualStyleBackColor = False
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
        Me.cmdWriteToExcel.TabIndex = 18
        Me.cmdWriteToExcel.Text = "&Write to Excel"
        Me.cmdWriteToExcel.UseVisualStyleBackColor = False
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
        Me.lblCoord.TabIndex = 28
        Me.lblCoord.Text = "X: 0.0 Y: 0.0"
        '
        'mnuContext1
        '
        Me.mnuContext1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPTFlash})
        Me.mnuContext1.Name = "mnuContext1"
        Me.mnuContext1.Size = New System.Drawing.Size(119, 26)
        '
        'mnuPTFlash
        '
        Me.mnuPTFlash.Name = "mnuPTFlash"
        Me.mnuPTFlash.Size = New System.Drawing.Size(118, 22)
        Me.mnuPTFlash.Text = "PT Flash"
        '
        'frmPhEnvSolids
        '
        Me.AcceptButton = Me.cmdPrint
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(691, 441)
        Me.ContextMenuStrip = Me.mnuContext1
        Me.Controls.Add(Me.lblCoord)
        Me.Controls.Add(Me.TChart1)
        Me.Controls.Add(Me.TeeCommander1)
        Me.Controls.Add(Me.cbxGrid)
        Me.Controls.Add(Me.cmdOptions)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdCopy)
        Me.Controls.Add(Me.cmdWriteToExcel)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(134, 158)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPhEnvSolids"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Multiflash - Phase Envelopes for Solids"
        Me.mnuContext1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TeeCommander1 As Steema.TeeChart.ChartController
    Public WithEvents cbxGrid As System.Windows.Forms.CheckBox
    Public WithEvents cmdOptions As System.Windows.Forms.Button
    Public WithEvents cmdClear As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cmdCopy As System.Windows.Forms.Button
    Public WithEvents cmdWriteToExcel As System.Windows.Forms.Button
    Friend WithEvents TeeEditor1 As Steema.TeeChart.Editor
    Public WithEvents TChart1 As Steema.TeeChart.TChart
    Friend WithEvents lblCoord As System.Windows.Forms.Label
    Friend WithEvents mnuContext1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuPTFlash As System.Windows.Forms.ToolStripMenuItem
End Class
