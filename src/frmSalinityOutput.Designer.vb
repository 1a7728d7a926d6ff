<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSalinityOutput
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
	Public WithEvents CmdClose As System.Windows.Forms.Button
	Public WithEvents lblAmountWater As System.Windows.Forms.Label
	Public WithEvents lblWaterAmountUnit As System.Windows.Forms.Label
	Public WithEvents lblWaterAmount As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim FocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim HorizontalRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim VerticalRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim AllColumnHeader_Renderer As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color400634420189241702162", "DataAreaDefault")
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text532634420189241858412", "DataAreaDefault")
        Dim NamedStyle9 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle10 As FarPoint.Win.Spread.NamedStyle
        NamedStyle9 = New FarPoint.Win.Spread.NamedStyle("Style1")
        NamedStyle10 = New FarPoint.Win.Spread.NamedStyle("Text891634420189242170912")
        Dim AllColumnHeader_Renderer1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        VerticalRenderer1 = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdClose = New System.Windows.Forms.Button
        Me.lblAmountWater = New System.Windows.Forms.Label
        Me.lblWaterAmountUnit = New System.Windows.Forms.Label
        Me.lblWaterAmount = New System.Windows.Forms.Label
        Me.fpSSaltOutput = New FarPoint.Win.Spread.FpSpread
        Me.fpSSaltOutput_Sheet1 = New FarPoint.Win.Spread.SheetView
        CType(Me.fpSSaltOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSSaltOutput_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdClose
        '
        Me.CmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.CmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdClose.Location = New System.Drawing.Point(184, 209)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdClose.Size = New System.Drawing.Size(71, 23)
        Me.CmdClose.TabIndex = 1
        Me.CmdClose.Text = "&Close"
        Me.CmdClose.UseVisualStyleBackColor = False
        '
        'lblAmountWater
        '
        Me.lblAmountWater.BackColor = System.Drawing.Color.White
        Me.lblAmountWater.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAmountWater.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAmountWater.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmountWater.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAmountWater.Location = New System.Drawing.Point(184, 6)
        Me.lblAmountWater.Name = "lblAmountWater"
        Me.lblAmountWater.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAmountWater.Size = New System.Drawing.Size(98, 21)
        Me.lblAmountWater.TabIndex = 0
        '
        'lblWaterAmountUnit
        '
        Me.lblWaterAmountUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblWaterAmountUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWaterAmountUnit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaterAmountUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWaterAmountUnit.Location = New System.Drawing.Point(304, 6)
        Me.lblWaterAmountUnit.Name = "lblWaterAmountUnit"
        Me.lblWaterAmountUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWaterAmountUnit.Size = New System.Drawing.Size(52, 21)
        Me.lblWaterAmountUnit.TabIndex = 1
        '
        'lblWaterAmount
        '
        Me.lblWaterAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblWaterAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWaterAmount.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaterAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWaterAmount.Location = New System.Drawing.Point(40, 9)
        Me.lblWaterAmount.Name = "lblWaterAmount"
        Me.lblWaterAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWaterAmount.Size = New System.Drawing.Size(136, 17)
        Me.lblWaterAmount.TabIndex = 0
        Me.lblWaterAmount.Text = "Amount of water present"
        Me.lblWaterAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fpSSaltOutput
        '
        Me.fpSSaltOutput.AccessibleDescription = "fpSSaltOutput, Sheet1, Row 0, Column 0, "
        Me.fpSSaltOutput.AllowUndo = False
        Me.fpSSaltOutput.BackColor = System.Drawing.Color.White
        Me.fpSSaltOutput.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.fpSSaltOutput.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpSSaltOutput.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpSSaltOutput.EditModeReplace = True
        Me.fpSSaltOutput.FocusRenderer = FocusIndicatorRenderer1
        Me.fpSSaltOutput.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpSSaltOutput.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpSSaltOutput.HorizontalScrollBar.Name = ""
        Me.fpSSaltOutput.HorizontalScrollBar.Renderer = HorizontalRenderer1
        Me.fpSSaltOutput.HorizontalScrollBar.TabIndex = 8
        Me.fpSSaltOutput.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpSSaltOutput.Location = New System.Drawing.Point(20, 47)
        Me.fpSSaltOutput.Name = "fpSSaltOutput"
        NamedStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle1.Parent = "DataAreaDefault"
        AllColumnHeader_Renderer.MaxLength = 32000
        NamedStyle2.CellType = AllColumnHeader_Renderer
        NamedStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle2.Parent = "DataAreaDefault"
        NamedStyle2.Renderer = AllColumnHeader_Renderer
        NamedStyle9.Locked = True
        NamedStyle9.NoteIndicatorColor = System.Drawing.Color.Red
        AllColumnHeader_Renderer1.MaxLength = 32000
        NamedStyle10.CellType = AllColumnHeader_Renderer1
        NamedStyle10.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle10.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle10.Renderer = AllColumnHeader_Renderer1
        NamedStyle10.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpSSaltOutput.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle9, NamedStyle10})
        Me.fpSSaltOutput.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpSSaltOutput.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpSSaltOutput_Sheet1})
        Me.fpSSaltOutput.Size = New System.Drawing.Size(423, 139)
        Me.fpSSaltOutput.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpSSaltOutput.TabIndex = 2
        Me.fpSSaltOutput.TabStripRatio = 0.6
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpSSaltOutput.TextTipAppearance = TipAppearance1
        Me.fpSSaltOutput.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpSSaltOutput.VerticalScrollBar.Name = ""
        Me.fpSSaltOutput.VerticalScrollBar.Renderer = VerticalRenderer1
        Me.fpSSaltOutput.VerticalScrollBar.TabIndex = 9
        Me.fpSSaltOutput.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpSSaltOutput.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'fpSSaltOutput_Sheet1
        '
        Me.fpSSaltOutput_Sheet1.Reset()
        Me.fpSSaltOutput_Sheet1.SheetName = "Sheet1"
        Me.fpSSaltOutput_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '	Formulas and custom names must be loaded with R1C1 reference style
        Me.fpSSaltOutput_Sheet1.ColumnCount = 3
        Me.fpSSaltOutput_Sheet1.RowCount = 7
        Me.fpSSaltOutput_Sheet1.Cells.Get(0, 2).StyleName = "Text891634420189242170912"
        Me.fpSSaltOutput_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.fpSSaltOutput_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpSSaltOutput_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me.fpSSaltOutput_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpSSaltOutput_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpSSaltOutput_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpSSaltOutput_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpSSaltOutput_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpSSaltOutput_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 3
        Me.fpSSaltOutput_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.fpSSaltOutput_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpSSaltOutput_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpSSaltOutput_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpSSaltOutput_Sheet1.ColumnHeader.Rows.Get(0).Height = 13.0!
        Me.fpSSaltOutput_Sheet1.ColumnHeader.Visible = False
        Me.fpSSaltOutput_Sheet1.Columns.Default.Resizable = False
        Me.fpSSaltOutput_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpSSaltOutput_Sheet1.Columns.Default.Width = 64.0!
        Me.fpSSaltOutput_Sheet1.Columns.Get(0).StyleName = "Style1"
        Me.fpSSaltOutput_Sheet1.Columns.Get(0).Width = 120.0!
        Me.fpSSaltOutput_Sheet1.Columns.Get(1).StyleName = "Style1"
        Me.fpSSaltOutput_Sheet1.Columns.Get(1).Width = 167.0!
        Me.fpSSaltOutput_Sheet1.Columns.Get(2).StyleName = "Style1"
        Me.fpSSaltOutput_Sheet1.Columns.Get(2).Width = 133.0!
        Me.fpSSaltOutput_Sheet1.DefaultStyleName = "Text532634420189241858412"
        Me.fpSSaltOutput_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.fpSSaltOutput_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpSSaltOutput_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpSSaltOutput_Sheet1.RowHeader.Columns.Get(0).Width = 19.0!
        Me.fpSSaltOutput_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpSSaltOutput_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpSSaltOutput_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.fpSSaltOutput_Sheet1.RowHeader.Visible = False
        Me.fpSSaltOutput_Sheet1.Rows.Default.Resizable = False
        Me.fpSSaltOutput_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.fpSSaltOutput_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpSSaltOutput_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpSSaltOutput_Sheet1.StartingRowNumber = 0
        Me.fpSSaltOutput_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '	 End of custom names
        '
        'frmSalinityOutput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.CmdClose
        Me.ClientSize = New System.Drawing.Size(463, 255)
        Me.Controls.Add(Me.fpSSaltOutput)
        Me.Controls.Add(Me.CmdClose)
        Me.Controls.Add(Me.lblAmountWater)
        Me.Controls.Add(Me.lblWaterAmountUnit)
        Me.Controls.Add(Me.lblWaterAmount)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(95, 110)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSalinityOutput"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Salinity Calculator Output"
        CType(Me.fpSSaltOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSSaltOutput_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fpSSaltOutput As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpSSaltOutput_Sheet1 As FarPoint.Win.Spread.SheetView
#End Region 
End Class
