<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAddExpGraphData
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents cmdSaveAndPlot As System.Windows.Forms.Button
	Public WithEvents cmdNewSeries As System.Windows.Forms.Button
	Public WithEvents cmdDelSeries As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdUnits As System.Windows.Forms.Button
	Public WithEvents txtSeriesTitle As System.Windows.Forms.TextBox
	Public WithEvents lblSeriesNo As System.Windows.Forms.Label
	Public WithEvents lblSeriesTitle As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim tmpStyle As FarPoint.Win.Spread.NamedStyle
        Dim tmpStyle2 As FarPoint.Win.Spread.NamedStyle
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType
        Dim FocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim ScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim ScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim tmpStyle3 As FarPoint.Win.Spread.NamedStyle
        Dim tmpStyle4 As FarPoint.Win.Spread.NamedStyle
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType
        Me.cmdSaveAndPlot = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.fpExpSeriesData = New FarPoint.Win.Spread.FpSpread
        Me.fpExpSeriesData_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.cmdNewSeries = New System.Windows.Forms.Button
        Me.cmdDelSeries = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdUnits = New System.Windows.Forms.Button
        Me.txtSeriesTitle = New System.Windows.Forms.TextBox
        Me.lblSeriesNo = New System.Windows.Forms.Label
        Me.lblSeriesTitle = New System.Windows.Forms.Label
        Me.txtSeriesNo = New System.Windows.Forms.TextBox
        Me.NUpDnSeriesNo = New System.Windows.Forms.NumericUpDown
        Me.Frame1.SuspendLayout()
        CType(Me.fpExpSeriesData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpExpSeriesData_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnSeriesNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSaveAndPlot
        '
        Me.cmdSaveAndPlot.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveAndPlot.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveAndPlot.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveAndPlot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveAndPlot.Location = New System.Drawing.Point(85, 354)
        Me.cmdSaveAndPlot.Name = "cmdSaveAndPlot"
        Me.cmdSaveAndPlot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveAndPlot.Size = New System.Drawing.Size(114, 23)
        Me.cmdSaveAndPlot.TabIndex = 4
        Me.cmdSaveAndPlot.Text = "&Save and Plot"
        Me.cmdSaveAndPlot.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.fpExpSeriesData)
        Me.Frame1.Controls.Add(Me.cmdNewSeries)
        Me.Frame1.Controls.Add(Me.cmdDelSeries)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(7, 60)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(272, 288)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Series"
        '
        'fpExpSeriesData
        '
        Me.fpExpSeriesData.AccessibleDescription = ""
        Me.fpExpSeriesData.BackColor = System.Drawing.Color.White
        Me.fpExpSeriesData.ClipboardOptions = CType(0, FarPoint.Win.Spread.ClipboardOptions)
        Me.fpExpSeriesData.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.fpExpSeriesData.EditModeReplace = True
        FocusIndicatorRenderer1 = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Me.fpExpSeriesData.FocusRenderer = FocusIndicatorRenderer1
        Me.fpExpSeriesData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpExpSeriesData.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpExpSeriesData.HorizontalScrollBar.Name = ""
        ScrollBarRenderer1 = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me.fpExpSeriesData.HorizontalScrollBar.Renderer = ScrollBarRenderer1
        Me.fpExpSeriesData.HorizontalScrollBar.TabIndex = 12
        Me.fpExpSeriesData.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpExpSeriesData.Location = New System.Drawing.Point(10, 18)
        Me.fpExpSeriesData.Name = "fpExpSeriesData"
        tmpStyle = New FarPoint.Win.Spread.NamedStyle("Color400634486637627323575", "DataAreaDefault")
        tmpStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        tmpStyle.NoteIndicatorColor = System.Drawing.Color.Red
        tmpStyle.Parent = "DataAreaDefault"
        TextCellType3 = New FarPoint.Win.Spread.CellType.TextCellType
        TextCellType3.MaxLength = 32000
        tmpStyle2 = New FarPoint.Win.Spread.NamedStyle("Text522634486637628261075", "DataAreaDefault")
        tmpStyle2.CellType = TextCellType3
        tmpStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        tmpStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        tmpStyle2.Parent = "DataAreaDefault"
        tmpStyle2.Renderer = TextCellType3
        tmpStyle3 = New FarPoint.Win.Spread.NamedStyle("Style1")
        tmpStyle3.Locked = True
        tmpStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        TextCellType4 = New FarPoint.Win.Spread.CellType.TextCellType
        TextCellType4.MaxLength = 32000
        tmpStyle4 = New FarPoint.Win.Spread.NamedStyle("Text787634486637628573575")
        tmpStyle4.CellType = TextCellType4
        tmpStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        tmpStyle4.Locked = True
        tmpStyle4.NoteIndicatorColor = System.Drawing.Color.Red
        tmpStyle4.Renderer = TextCellType4
        tmpStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.fpExpSeriesData.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {tmpStyle, tmpStyle2, tmpStyle3, tmpStyle4})
        Me.fpExpSeriesData.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.fpExpSeriesData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpExpSeriesData_Sheet1})
        Me.fpExpSeriesData.Size = New System.Drawing.Size(249, 233)
        Me.fpExpSeriesData.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpExpSeriesData.TabIndex = 5
        Me.fpExpSeriesData.TabStripRatio = 0.6
        TipAppearance1 = New FarPoint.Win.Spread.TipAppearance
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpExpSeriesData.TextTipAppearance = TipAppearance1
        Me.fpExpSeriesData.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpExpSeriesData.VerticalScrollBar.Name = ""
        ScrollBarRenderer2 = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me.fpExpSeriesData.VerticalScrollBar.Renderer = ScrollBarRenderer2
        Me.fpExpSeriesData.VerticalScrollBar.TabIndex = 13
        Me.fpExpSeriesData.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpExpSeriesData.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.fpExpSeriesData.SetViewportLeftColumn(0, 0, 1)
        Me.fpExpSeriesData.SetViewportTopRow(0, 0, 1)
        Me.fpExpSeriesData.SetActiveViewport(0, -1, -1)
        '
        'fpExpSeriesData_Sheet1
        '
        Me.fpExpSeriesData_Sheet1.Reset()
        Me.fpExpSeriesData_Sheet1.SheetName = "Sheet1"
        Me.fpExpSeriesData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpExpSeriesData_Sheet1.ColumnCount = 2
        Me.fpExpSeriesData_Sheet1.RowCount = 101
        Me.fpExpSeriesData_Sheet1.Cells.Get(0, 0).StyleName = "Text787634486637628573575"
        Me.fpExpSeriesData_Sheet1.Cells.Get(0, 0).Value = "TUnit"
        Me.fpExpSeriesData_Sheet1.Cells.Get(0, 1).StyleName = "Text787634486637628573575"
        Me.fpExpSeriesData_Sheet1.Cells.Get(0, 1).Value = "PUnit"
        Me.fpExpSeriesData_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.fpExpSeriesData_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpExpSeriesData_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me.fpExpSeriesData_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpExpSeriesData_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpExpSeriesData_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpExpSeriesData_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpExpSeriesData_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpExpSeriesData_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.fpExpSeriesData_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpExpSeriesData_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpExpSeriesData_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpExpSeriesData_Sheet1.ColumnHeader.Rows.Get(0).Height = 16.0!
        Me.fpExpSeriesData_Sheet1.Columns.Default.Resizable = False
        Me.fpExpSeriesData_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpExpSeriesData_Sheet1.Columns.Default.Width = 64.0!
        Me.fpExpSeriesData_Sheet1.Columns.Get(0).Width = 99.0!
        Me.fpExpSeriesData_Sheet1.Columns.Get(1).Width = 103.0!
        Me.fpExpSeriesData_Sheet1.DefaultStyleName = "Text522634486637628261075"
        Me.fpExpSeriesData_Sheet1.FrozenColumnCount = 1
        Me.fpExpSeriesData_Sheet1.FrozenRowCount = 1
        Me.fpExpSeriesData_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.fpExpSeriesData_Sheet1.RowHeader.Cells.Get(0, 0).Value = " "
        Me.fpExpSeriesData_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpExpSeriesData_Sheet1.RowHeader.Columns.Get(0).Width = 24.0!
        TextCellType6 = New FarPoint.Win.Spread.CellType.TextCellType
        Me.fpExpSeriesData_Sheet1.RowHeader.DefaultStyle.CellType = TextCellType6
        Me.fpExpSeriesData_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpExpSeriesData_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpExpSeriesData_Sheet1.RowHeader.DefaultStyle.Renderer = TextCellType6
        Me.fpExpSeriesData_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.fpExpSeriesData_Sheet1.Rows.Default.Height = 16.0!
        Me.fpExpSeriesData_Sheet1.Rows.Default.Resizable = False
        Me.fpExpSeriesData_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.fpExpSeriesData_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpExpSeriesData_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpExpSeriesData_Sheet1.StartingRowNumber = 0
        Me.fpExpSeriesData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'cmdNewSeries
        '
        Me.cmdNewSeries.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNewSeries.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNewSeries.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNewSeries.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNewSeries.Location = New System.Drawing.Point(51, 257)
        Me.cmdNewSeries.Name = "cmdNewSeries"
        Me.cmdNewSeries.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNewSeries.Size = New System.Drawing.Size(81, 22)
        Me.cmdNewSeries.TabIndex = 2
        Me.cmdNewSeries.Text = "&New Series"
        Me.cmdNewSeries.UseVisualStyleBackColor = False
        '
        'cmdDelSeries
        '
        Me.cmdDelSeries.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelSeries.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelSeries.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelSeries.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelSeries.Location = New System.Drawing.Point(141, 257)
        Me.cmdDelSeries.Name = "cmdDelSeries"
        Me.cmdDelSeries.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelSeries.Size = New System.Drawing.Size(81, 22)
        Me.cmdDelSeries.TabIndex = 3
        Me.cmdDelSeries.Text = "&Delete Series"
        Me.cmdDelSeries.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(210, 354)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(67, 23)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdUnits
        '
        Me.cmdUnits.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUnits.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUnits.Location = New System.Drawing.Point(7, 354)
        Me.cmdUnits.Name = "cmdUnits"
        Me.cmdUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUnits.Size = New System.Drawing.Size(67, 23)
        Me.cmdUnits.TabIndex = 3
        Me.cmdUnits.Text = "&Units"
        Me.cmdUnits.UseVisualStyleBackColor = False
        '
        'txtSeriesTitle
        '
        Me.txtSeriesTitle.AcceptsReturn = True
        Me.txtSeriesTitle.BackColor = System.Drawing.SystemColors.Window
        Me.txtSeriesTitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSeriesTitle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeriesTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSeriesTitle.Location = New System.Drawing.Point(70, 35)
        Me.txtSeriesTitle.MaxLength = 0
        Me.txtSeriesTitle.Name = "txtSeriesTitle"
        Me.txtSeriesTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSeriesTitle.Size = New System.Drawing.Size(206, 23)
        Me.txtSeriesTitle.TabIndex = 1
        '
        'lblSeriesNo
        '
        Me.lblSeriesNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSeriesNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSeriesNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeriesNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSeriesNo.Location = New System.Drawing.Point(13, 10)
        Me.lblSeriesNo.Name = "lblSeriesNo"
        Me.lblSeriesNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSeriesNo.Size = New System.Drawing.Size(60, 17)
        Me.lblSeriesNo.TabIndex = 10
        Me.lblSeriesNo.Text = "Series"
        '
        'lblSeriesTitle
        '
        Me.lblSeriesTitle.AutoSize = True
        Me.lblSeriesTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblSeriesTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSeriesTitle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeriesTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSeriesTitle.Location = New System.Drawing.Point(13, 36)
        Me.lblSeriesTitle.Name = "lblSeriesTitle"
        Me.lblSeriesTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSeriesTitle.Size = New System.Drawing.Size(57, 16)
        Me.lblSeriesTitle.TabIndex = 0
        Me.lblSeriesTitle.Text = "Caption"
        '
        'txtSeriesNo
        '
        Me.txtSeriesNo.AcceptsReturn = True
        Me.txtSeriesNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtSeriesNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSeriesNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeriesNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSeriesNo.Location = New System.Drawing.Point(70, 8)
        Me.txtSeriesNo.MaxLength = 3
        Me.txtSeriesNo.Name = "txtSeriesNo"
        Me.txtSeriesNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSeriesNo.Size = New System.Drawing.Size(51, 23)
        Me.txtSeriesNo.TabIndex = 0
        '
        'NUpDnSeriesNo
        '
        Me.NUpDnSeriesNo.Location = New System.Drawing.Point(120, 8)
        Me.NUpDnSeriesNo.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnSeriesNo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnSeriesNo.Name = "NUpDnSeriesNo"
        Me.NUpDnSeriesNo.Size = New System.Drawing.Size(18, 23)
        Me.NUpDnSeriesNo.TabIndex = 8
        Me.NUpDnSeriesNo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'frmAddExpGraphData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(288, 383)
        Me.Controls.Add(Me.NUpDnSeriesNo)
        Me.Controls.Add(Me.txtSeriesNo)
        Me.Controls.Add(Me.cmdSaveAndPlot)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdUnits)
        Me.Controls.Add(Me.txtSeriesTitle)
        Me.Controls.Add(Me.lblSeriesNo)
        Me.Controls.Add(Me.lblSeriesTitle)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(245, 132)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddExpGraphData"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Add Data Points"
        Me.Frame1.ResumeLayout(False)
        CType(Me.fpExpSeriesData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpExpSeriesData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnSeriesNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents txtSeriesNo As System.Windows.Forms.TextBox
    Friend WithEvents NUpDnSeriesNo As System.Windows.Forms.NumericUpDown
    Friend WithEvents fpExpSeriesData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpExpSeriesData_Sheet1 As FarPoint.Win.Spread.SheetView
#End Region 
End Class
