Partial Friend Class frmPhEnvGraph
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TeeCommander1 = New Steema.TeeChart.ChartController()
        Me.TChart1 = New Steema.TeeChart.TChart()
        Me.TChartPanel = New System.Windows.Forms.Panel()
        Me.cbxGrid = New System.Windows.Forms.CheckBox()
        Me.cbxKeep = New System.Windows.Forms.CheckBox()
        Me.cbxPresLog = New System.Windows.Forms.CheckBox()
        Me.cmdAddData = New System.Windows.Forms.Button()
        Me.cmdOptions = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdCopy = New System.Windows.Forms.Button()
        Me.cmdWriteToExcel = New System.Windows.Forms.Button()
        Me.TeeEditor1 = New Steema.TeeChart.Editor(Me.components)
        Me.lblCoord = New System.Windows.Forms.Label()
        Me.mnuTeeChart = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPTflash = New System.Windows.Forms.ToolStripMenuItem()
        Me.TChartPanel.SuspendLayout()
        Me.mnuTeeChart.SuspendLayout()
        Me.SuspendLayout()
        '
        'TeeCommander1
        '
        Me.TeeCommander1.AutoSize = False
        Me.TeeCommander1.ButtonSize = Steema.TeeChart.ControllerButtonSize.Small
        Me.TeeCommander1.Chart = Me.TChart1
        Me.TeeCommander1.Dock = System.Windows.Forms.DockStyle.None
        Me.TeeCommander1.LabelValues = True
        Me.TeeCommander1.Location = New System.Drawing.Point(0, 0)
        Me.TeeCommander1.Name = "TeeCommander1"
        Me.TeeCommander1.Size = New System.Drawing.Size(687, 29)
        Me.TeeCommander1.TabIndex = 11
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
        Me.TChart1.ContextMenuStrip = Me.mnuTeeChart
        Me.TChart1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TChart1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TChart1.Header.Font.Bold = True
        Me.TChart1.Header.Font.Name = "Arial"
        Me.TChart1.Header.Lines = New String() {"Phase Envelope"}
        Me.TChart1.Header.Pen.Visible = False
        Me.TChart1.Legend.Font.Name = "Arial"
        Me.TChart1.Legend.LegendStyle = Steema.TeeChart.LegendStyles.Series
        Me.TChart1.Location = New System.Drawing.Point(0, 0)
        Me.TChart1.Name = "TChart1"
        Me.TChart1.Panel.Bevel.Outer = Steema.TeeChart.Drawing.BevelStyles.None
        Me.TChart1.Panel.Brush.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TChart1.Panel.Pen.Visible = True
        Me.TChart1.Size = New System.Drawing.Size(687, 329)
        Me.TChart1.TabIndex = 0
        Me.TChart1.Walls.Back.Brush.Visible = False
        '
        'TChartPanel
        '
        Me.TChartPanel.Controls.Add(Me.TChart1)
        Me.TChartPanel.Location = New System.Drawing.Point(0, 32)
        Me.TChartPanel.Name = "TChartPanel"
        Me.TChartPanel.Size = New System.Drawing.Size(687, 329)
        Me.TChartPanel.TabIndex = 12
        '
        'cbxKeep
        '
        Me.cbxKeep.BackColor = System.Drawing.SystemColors.Control
        Me.cbxKeep.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxKeep.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxKeep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxKeep.Location = New System.Drawing.Point(2, 368)
        Me.cbxKeep.Name = "cbxKeep"
        Me.cbxKeep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxKeep.Size = New System.Drawing.Size(130, 17)
        Me.cbxKeep.TabIndex = 8
        Me.cbxKeep.Text = "Keep plot"
        Me.cbxKeep.UseVisualStyleBackColor = False
        '
        'cbxPresLog
        '
        Me.cbxPresLog.BackColor = System.Drawing.SystemColors.Control
        Me.cbxPresLog.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxPresLog.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxPresLog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPresLog.Location = New System.Drawing.Point(2, 385)
        Me.cbxPresLog.Name = "cbxPresLog"
        Me.cbxPresLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxPresLog.Size = New System.Drawing.Size(130, 17)
        Me.cbxPresLog.TabIndex = 9
        Me.cbxPresLog.Text = "Log scale"
        Me.cbxPresLog.UseVisualStyleBackColor = False
        '
        'cbxGrid
        '
        Me.cbxGrid.BackColor = System.Drawing.SystemColors.Control
        Me.cbxGrid.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxGrid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxGrid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxGrid.Location = New System.Drawing.Point(2, 401)
        Me.cbxGrid.Name = "cbxGrid"
        Me.cbxGrid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxGrid.Size = New System.Drawing.Size(130, 17)
        Me.cbxGrid.TabIndex = 10
        Me.cbxGrid.Text = "Remove grid"
        Me.cbxGrid.UseVisualStyleBackColor = False
        '
        'cmdAddData
        '
        Me.cmdAddData.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddData.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddData.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddData.Location = New System.Drawing.Point(145, 398)
        Me.cmdAddData.Name = "cmdAddData"
        Me.cmdAddData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddData.Size = New System.Drawing.Size(64, 24)
        Me.cmdAddData.TabIndex = 0
        Me.cmdAddData.Text = "&Add Data"
        Me.cmdAddData.UseVisualStyleBackColor = False
        '
        'cmdWriteToExcel
        '
        Me.cmdWriteToExcel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWriteToExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWriteToExcel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWriteToExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWriteToExcel.Location = New System.Drawing.Point(220, 398)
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
        Me.cmdOptions.Location = New System.Drawing.Point(336, 398)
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
        Me.cmdClear.Location = New System.Drawing.Point(412, 398)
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
        Me.cmdPrint.Location = New System.Drawing.Point(484, 398)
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
        Me.cmdCopy.Location = New System.Drawing.Point(556, 398)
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
        Me.cmdClose.Location = New System.Drawing.Point(628, 398)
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
        Me.lblCoord.Location = New System.Drawing.Point(487, 0)
        Me.lblCoord.Name = "lblCoord"
        Me.lblCoord.Size = New System.Drawing.Size(66, 14)
        Me.lblCoord.TabIndex = 13
        '
        'mnuTeeChart
        '
        Me.mnuTeeChart.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPTflash})
        Me.mnuTeeChart.Name = "mnuTeeChart"
        Me.mnuTeeChart.Size = New System.Drawing.Size(119, 26)
        '
        'mnuPTflash
        '
        Me.mnuPTflash.Name = "mnuPTflash"
        Me.mnuPTflash.Size = New System.Drawing.Size(118, 22)
        Me.mnuPTflash.Text = "PT Flash"
        '
        'frmPhEnvGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(687, 449)
        Me.Controls.Add(Me.lblCoord)
        Me.Controls.Add(Me.TChartPanel)
        Me.Controls.Add(Me.TeeCommander1)
        Me.Controls.Add(Me.cbxKeep)
        Me.Controls.Add(Me.cbxPresLog)
        Me.Controls.Add(Me.cbxGrid)
        Me.Controls.Add(Me.cmdAddData)
        Me.Controls.Add(Me.cmdWriteToExcel)
        Me.Controls.Add(Me.cmdOptions)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdCopy)
        Me.Controls.Add(Me.cmdClose)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.MinimizeBox = False
        Me.Name = "frmPhEnvGraph"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Multiflash - Phase Envelope"
        Me.TChartPanel.ResumeLayout(False)
        Me.mnuTeeChart.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
