Partial Class frmPVTLabFluidAnalysis
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color466634393266800647537", "DataAreaDefault")
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text574634393266802522537", "DataAreaDefault")
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance5 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color466634393379997246070", "DataAreaDefault")
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text574634393379998496094", "DataAreaDefault")
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance6 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim NamedStyle9 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color466634393316511332109", "DataAreaDefault")
        Dim NamedStyle10 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text574634393316511332109", "DataAreaDefault")
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance7 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim NamedStyle11 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color466634393307749866287", "DataAreaDefault")
        Dim NamedStyle12 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text574634393307751272537", "DataAreaDefault")
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance8 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim NamedStyle13 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color466634393388820918121", "DataAreaDefault")
        Dim NamedStyle14 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text574634393388820918121", "DataAreaDefault")
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance9 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim NamedStyle15 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color409634393444366071721", "DataAreaDefault")
        Dim NamedStyle16 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text517634393444366227971", "DataAreaDefault")
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance10 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer5 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer6 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer7 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer8 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer9 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer10 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer11 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer12 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me.fpsDistillationCurves.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsDistillationCurves.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CType(Me.fpsDistillationCurves.HorizontalScrollBar, FarPoint.Win.Spread.FpScrollBar).Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsDistillationCurves.HorizontalScrollBar.Name = ""
        CType(Me.fpsDistillationCurves.HorizontalScrollBar, FarPoint.Win.Spread.FpScrollBar).Renderer = DefaultScrollBarRenderer1
        Me.fpsDistillationCurves.HorizontalScrollBar.TabIndex = 20
        Me.fpsDistillationCurves.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpsDistillationCurves.Location = New System.Drawing.Point(4, 92)
        Me.fpsDistillationCurves.Name = "fpsDistillationCurves"
        NamedStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle5.Parent = "DataAreaDefault"
        TextCellType5.MaxLength = 32000
        NamedStyle6.CellType = TextCellType5
        NamedStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle6.Parent = "DataAreaDefault"
        NamedStyle6.Renderer = TextCellType5
        Me.fpsDistillationCurves.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle5, NamedStyle6})
        Me.fpsDistillationCurves.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsDistillationCurves.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.fpsDistillationCurves.Size = New System.Drawing.Size(382, 323)
        Me.fpsDistillationCurves.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsDistillationCurves.TabIndex = 162
        Me.fpsDistillationCurves.TabStripRatio = 0.6!
        TipAppearance5.BackColor = System.Drawing.SystemColors.Info
        TipAppearance5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpsDistillationCurves.TextTipAppearance = TipAppearance5
        CType(Me.fpsDistillationCurves.VerticalScrollBar, FarPoint.Win.Spread.FpScrollBar).Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsDistillationCurves.VerticalScrollBar.Name = ""
        CType(Me.fpsDistillationCurves.VerticalScrollBar, FarPoint.Win.Spread.FpScrollBar).Renderer = DefaultScrollBarRenderer2
        Me.fpsDistillationCurves.VerticalScrollBar.TabIndex = 21
        Me.fpsDistillationCurves.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsDistillationCurves.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread1_Sheet1.ColumnCount = 4
        Me.FpSpread1_Sheet1.RowCount = 1
        CType(Me.FpSpread1_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me.FpSpread1_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        CType(Me.FpSpread1_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).Width = 64.0!
        Me.FpSpread1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.FpSpread1_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.FpSpread1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.FpSpread1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.FpSpread1_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        CType(Me.FpSpread1_Sheet1.ColumnHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me.FpSpread1_Sheet1.ColumnHeader.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.FpSpread1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.FpSpread1_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        CType(Me.FpSpread1_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me.FpSpread1_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        CType(Me.FpSpread1_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).Width = 64.0!
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 95.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 94.0!
        Me.FpSpread1_Sheet1.Columns.Get(2).Width = 97.0!
        Me.FpSpread1_Sheet1.Columns.Get(3).Width = 92.0!
        Me.FpSpread1_Sheet1.DefaultStyleName = "Text574634393266802522537"
        Me.FpSpread1_Sheet1.PrintInfo.JobName = "Over V&ertical Lines Only"
        Me.FpSpread1_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        CType(Me.FpSpread1_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me.FpSpread1_Sheet1.RowHeader.Columns.Get(0).Width = 32.0!
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.FpSpread1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        CType(Me.FpSpread1_Sheet1.RowHeader.Rows.Default, FarPoint.Win.Spread.Row).Resizable = False
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        CType(Me.FpSpread1_Sheet1.Rows.Default, FarPoint.Win.Spread.Row).Height = 16.0!
        CType(Me.FpSpread1_Sheet1.Rows.Default, FarPoint.Win.Spread.Row).Resizable = False
        Me.FpSpread1_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.FpSpread1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.FpSpread1_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me._cboSeparatorLiquid_0.BackColor = System.Drawing.SystemColors.Control
        Me._cboSeparatorLiquid_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSeparatorLiquid_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSeparatorLiquid_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboSeparatorLiquid_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSeparatorLiquid.SetIndex(Me._cboSeparatorLiquid_0, CType(0, Short))
        Me._cboSeparatorLiquid_0.Location = New System.Drawing.Point(100, 74)
        Me._cboSeparatorLiquid_0.Name = "_cboSeparatorLiquid_0"
        Me._cboSeparatorLiquid_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSeparatorLiquid_0.Size = New System.Drawing.Size(94, 22)
        Me._cboSeparatorLiquid_0.TabIndex = 149
        Me.OptD86.BackColor = System.Drawing.SystemColors.Control
        Me.OptD86.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptD86.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptD86.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptD86.Location = New System.Drawing.Point(25, 29)
        Me.OptD86.Name = "OptD86"
        Me.OptD86.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptD86.Size = New System.Drawing.Size(71, 17)
        Me.OptD86.TabIndex = 159
        Me.OptD86.TabStop = True
        Me.OptD86.Text = "D86"
        Me.OptD86.UseVisualStyleBackColor = False
        Me.OptTBP.BackColor = System.Drawing.SystemColors.Control
        Me.OptTBP.Checked = True
        Me.OptTBP.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptTBP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTBP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptTBP.Location = New System.Drawing.Point(25, 5)
        Me.OptTBP.Name = "OptTBP"
        Me.OptTBP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptTBP.Size = New System.Drawing.Size(75, 17)
        Me.OptTBP.TabIndex = 158
        Me.OptTBP.TabStop = True
        Me.OptTBP.Text = "TBP"
        Me.OptTBP.UseVisualStyleBackColor = False
        Me.lblSG.BackColor = System.Drawing.SystemColors.Control
        Me.lblSG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSG.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSG.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSG.Location = New System.Drawing.Point(291, 74)
        Me.lblSG.Name = "lblSG"
        Me.lblSG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSG.Size = New System.Drawing.Size(95, 21)
        Me.lblSG.TabIndex = 157
        Me.lblSG.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblMW.BackColor = System.Drawing.SystemColors.Control
        Me.lblMW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMW.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMW.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMW.Location = New System.Drawing.Point(195, 74)
        Me.lblMW.Name = "lblMW"
        Me.lblMW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMW.Size = New System.Drawing.Size(96, 21)
        Me.lblMW.TabIndex = 156
        Me.lblMW.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblMolecularWeight_0.BackColor = System.Drawing.Color.Transparent
        Me._lblMolecularWeight_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMolecularWeight_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMolecularWeight_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMolecularWeight.SetIndex(Me._lblMolecularWeight_0, CType(0, Short))
        Me._lblMolecularWeight_0.Location = New System.Drawing.Point(195, 31)
        Me._lblMolecularWeight_0.Name = "_lblMolecularWeight_0"
        Me._lblMolecularWeight_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMolecularWeight_0.Size = New System.Drawing.Size(96, 40)
        Me._lblMolecularWeight_0.TabIndex = 155
        Me._lblMolecularWeight_0.Text = "Molecular Weight"
        Me._lblMolecularWeight_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._lblBoilingPoint_5.BackColor = System.Drawing.Color.Transparent
        Me._lblBoilingPoint_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBoilingPoint_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBoilingPoint_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblBoilingPoint.SetIndex(Me._lblBoilingPoint_5, CType(5, Short))
        Me._lblBoilingPoint_5.Location = New System.Drawing.Point(100, 54)
        Me._lblBoilingPoint_5.Name = "_lblBoilingPoint_5"
        Me._lblBoilingPoint_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBoilingPoint_5.Size = New System.Drawing.Size(96, 17)
        Me._lblBoilingPoint_5.TabIndex = 154
        Me._lblBoilingPoint_5.Text = "Boiling Point"
        Me._lblBoilingPoint_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblAmountDistilled_5.BackColor = System.Drawing.Color.Transparent
        Me._lblAmountDistilled_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAmountDistilled_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAmountDistilled_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAmountDistilled.SetIndex(Me._lblAmountDistilled_5, CType(5, Short))
        Me._lblAmountDistilled_5.Location = New System.Drawing.Point(4, 54)
        Me._lblAmountDistilled_5.Name = "_lblAmountDistilled_5"
        Me._lblAmountDistilled_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAmountDistilled_5.Size = New System.Drawing.Size(96, 17)
        Me._lblAmountDistilled_5.TabIndex = 153
        Me._lblAmountDistilled_5.Text = "Amount Distilled"
        Me._lblAmountDistilled_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSpecificGravity_0.BackColor = System.Drawing.Color.Transparent
        Me._lblSpecificGravity_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSpecificGravity_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSpecificGravity_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSpecificGravity.SetIndex(Me._lblSpecificGravity_0, CType(0, Short))
        Me._lblSpecificGravity_0.Location = New System.Drawing.Point(293, 31)
        Me._lblSpecificGravity_0.Name = "_lblSpecificGravity_0"
        Me._lblSpecificGravity_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSpecificGravity_0.Size = New System.Drawing.Size(88, 40)
        Me._lblSpecificGravity_0.TabIndex = 152
        Me._lblSpecificGravity_0.Text = "Specific Gravity"
        Me._lblSpecificGravity_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._lblVol_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblVol_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblVol_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblVol_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblVol_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVol.SetIndex(Me._lblVol_0, CType(0, Short))
        Me._lblVol_0.Location = New System.Drawing.Point(4, 74)
        Me._lblVol_0.Name = "_lblVol_0"
        Me._lblVol_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblVol_0.Size = New System.Drawing.Size(96, 21)
        Me._lblVol_0.TabIndex = 151
        Me._lblVol_0.Text = "Vol %"
        Me._lblVol_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._fraContainer_5.BackColor = System.Drawing.SystemColors.Control
        Me._fraContainer_5.Controls.Add(Me.fraBlackOil1)
        Me._fraContainer_5.Controls.Add(Me.fraBlackOil2)
        Me._fraContainer_5.Controls.Add(Me.fraBlackOil3)
        Me._fraContainer_5.Controls.Add(Me.fraBlackOil4)
        Me._fraContainer_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraContainer_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraContainer_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraContainer.SetIndex(Me._fraContainer_5, CType(5, Short))
        Me._fraContainer_5.Location = New System.Drawing.Point(8, 84)
        Me._fraContainer_5.Name = "_fraContainer_5"
        Me._fraContainer_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraContainer_5.Size = New System.Drawing.Size(381, 418)
        Me._fraContainer_5.TabIndex = 2
        Me._fraContainer_5.Text = "Frame5"
        Me.fraBlackOil1.BackColor = System.Drawing.SystemColors.Control
        Me.fraBlackOil1.Controls.Add(Me.cboSolGor)
        Me.fraBlackOil1.Controls.Add(Me.txtSolGor)
        Me.fraBlackOil1.Controls.Add(Me.txtStoSpecificGravity)
        Me.fraBlackOil1.Controls.Add(Me.txtGasGravity)
        Me.fraBlackOil1.Controls.Add(Me.lblSolGor)
        Me.fraBlackOil1.Controls.Add(Me.Label1)
        Me.fraBlackOil1.Controls.Add(Me.lblGasGravity)
        Me.fraBlackOil1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBlackOil1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBlackOil1.Location = New System.Drawing.Point(24, 27)
        Me.fraBlackOil1.Name = "fraBlackOil1"
        Me.fraBlackOil1.Padding = New System.Windows.Forms.Padding(0)
        Me.fraBlackOil1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBlackOil1.Size = New System.Drawing.Size(337, 105)
        Me.fraBlackOil1.TabIndex = 110
        Me.fraBlackOil1.TabStop = False
        Me.fraBlackOil1.Text = "Minimum input for Black Oil Analysis"
        Me.cboSolGor.BackColor = System.Drawing.SystemColors.Control
        Me.cboSolGor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSolGor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSolGor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSolGor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSolGor.Location = New System.Drawing.Point(250, 71)
        Me.cboSolGor.Name = "cboSolGor"
        Me.cboSolGor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSolGor.Size = New System.Drawing.Size(67, 22)
        Me.cboSolGor.TabIndex = 119
        Me.txtSolGor.AcceptsReturn = True
        Me.txtSolGor.BackColor = System.Drawing.SystemColors.Window
        Me.txtSolGor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSolGor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSolGor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSolGor.Location = New System.Drawing.Point(160, 72)
        Me.txtSolGor.MaxLength = 0
        Me.txtSolGor.Name = "txtSolGor"
        Me.txtSolGor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSolGor.Size = New System.Drawing.Size(89, 20)
        Me.txtSolGor.TabIndex = 118
        Me.txtStoSpecificGravity.AcceptsReturn = True
        Me.txtStoSpecificGravity.BackColor = System.Drawing.SystemColors.Window
        Me.txtStoSpecificGravity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStoSpecificGravity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStoSpecificGravity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStoSpecificGravity.Location = New System.Drawing.Point(160, 48)
        Me.txtStoSpecificGravity.MaxLength = 0
        Me.txtStoSpecificGravity.Name = "txtStoSpecificGravity"
        Me.txtStoSpecificGravity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStoSpecificGravity.Size = New System.Drawing.Size(89, 20)
        Me.txtStoSpecificGravity.TabIndex = 116
        Me.txtGasGravity.AcceptsReturn = True
        Me.txtGasGravity.BackColor = System.Drawing.SystemColors.Window
        Me.txtGasGravity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGasGravity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGasGravity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGasGravity.Location = New System.Drawing.Point(160, 24)
        Me.txtGasGravity.MaxLength = 0
        Me.txtGasGravity.Name = "txtGasGravity"
        Me.txtGasGravity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGasGravity.Size = New System.Drawing.Size(89, 20)
        Me.txtGasGravity.TabIndex = 114
        Me.lblSolGor.BackColor = System.Drawing.SystemColors.Control
        Me.lblSolGor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSolGor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSolGor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSolGor.Location = New System.Drawing.Point(8, 72)
        Me.lblSolGor.Name = "lblSolGor"
        Me.lblSolGor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSolGor.Size = New System.Drawing.Size(101, 17)
        Me.lblSolGor.TabIndex = 117
        Me.lblSolGor.Text = "Solution GOR  (Rs)"
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(154, 17)
        Me.Label1.TabIndex = 115
        Me.Label1.Text = "Stock tank oil specific gravity"
        Me.lblGasGravity.BackColor = System.Drawing.SystemColors.Control
        Me.lblGasGravity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasGravity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasGravity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGasGravity.Location = New System.Drawing.Point(8, 24)
        Me.lblGasGravity.Name = "lblGasGravity"
        Me.lblGasGravity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasGravity.Size = New System.Drawing.Size(70, 17)
        Me.lblGasGravity.TabIndex = 113
        Me.lblGasGravity.Text = "Gas gravity"
        Me.fraBlackOil2.BackColor = System.Drawing.SystemColors.Control
        Me.fraBlackOil2.Controls.Add(Me.txtWatsonK)
        Me.fraBlackOil2.Controls.Add(Me.lblWatsonK)
        Me.fraBlackOil2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBlackOil2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBlackOil2.Location = New System.Drawing.Point(24, 148)
        Me.fraBlackOil2.Name = "fraBlackOil2"
        Me.fraBlackOil2.Padding = New System.Windows.Forms.Padding(0)
        Me.fraBlackOil2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBlackOil2.Size = New System.Drawing.Size(337, 53)
        Me.fraBlackOil2.TabIndex = 111
        Me.fraBlackOil2.TabStop = False
        Me.fraBlackOil2.Text = "Oil Properties ( optional )"
        Me.txtWatsonK.AcceptsReturn = True
        Me.txtWatsonK.BackColor = System.Drawing.SystemColors.Window
        Me.txtWatsonK.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWatsonK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWatsonK.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWatsonK.Location = New System.Drawing.Point(160, 20)
        Me.txtWatsonK.MaxLength = 0
        Me.txtWatsonK.Name = "txtWatsonK"
        Me.txtWatsonK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWatsonK.Size = New System.Drawing.Size(89, 20)
        Me.txtWatsonK.TabIndex = 121
        Me.lblWatsonK.BackColor = System.Drawing.SystemColors.Control
        Me.lblWatsonK.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWatsonK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWatsonK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWatsonK.Location = New System.Drawing.Point(16, 24)
        Me.lblWatsonK.Name = "lblWatsonK"
        Me.lblWatsonK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWatsonK.Size = New System.Drawing.Size(124, 17)
        Me.lblWatsonK.TabIndex = 120
        Me.lblWatsonK.Text = "Watson K-factor"
        Me.fraBlackOil3.BackColor = System.Drawing.SystemColors.Control
        Me.fraBlackOil3.Controls.Add(Me._txtBlackOilGas_7)
        Me.fraBlackOil3.Controls.Add(Me._txtBlackOilGas_6)
        Me.fraBlackOil3.Controls.Add(Me._txtBlackOilGas_5)
        Me.fraBlackOil3.Controls.Add(Me._txtBlackOilGas_4)
        Me.fraBlackOil3.Controls.Add(Me._txtBlackOilGas_3)
        Me.fraBlackOil3.Controls.Add(Me._txtBlackOilGas_2)
        Me.fraBlackOil3.Controls.Add(Me._txtBlackOilGas_1)
        Me.fraBlackOil3.Controls.Add(Me._txtBlackOilGas_0)
        Me.fraBlackOil3.Controls.Add(Me._lblBlackOilMol_1)
        Me.fraBlackOil3.Controls.Add(Me._lblBlackOilGas_7)
        Me.fraBlackOil3.Controls.Add(Me._lblBlackOilGas_6)
        Me.fraBlackOil3.Controls.Add(Me._lblBlackOilGas_5)
        Me.fraBlackOil3.Controls.Add(Me._lblBlackOilGas_4)
        Me.fraBlackOil3.Controls.Add(Me._lblBlackOilGas_3)
        Me.fraBlackOil3.Controls.Add(Me._lblBlackOilGas_2)
        Me.fraBlackOil3.Controls.Add(Me._lblBlackOilGas_1)
        Me.fraBlackOil3.Controls.Add(Me._lblBlackOilGas_0)
        Me.fraBlackOil3.Controls.Add(Me._lblBlackOilMol_0)
        Me.fraBlackOil3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBlackOil3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBlackOil3.Location = New System.Drawing.Point(24, 218)
        Me.fraBlackOil3.Name = "fraBlackOil3"
        Me.fraBlackOil3.Padding = New System.Windows.Forms.Padding(0)
        Me.fraBlackOil3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBlackOil3.Size = New System.Drawing.Size(337, 122)
        Me.fraBlackOil3.TabIndex = 112
        Me.fraBlackOil3.TabStop = False
        Me.fraBlackOil3.Text = "Gas Analysis ( optional )"
        Me._txtBlackOilGas_7.AcceptsReturn = True
        Me._txtBlackOilGas_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlackOilGas_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlackOilGas_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlackOilGas_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBlackOilGas.SetIndex(Me._txtBlackOilGas_7, CType(7, Short))
        Me._txtBlackOilGas_7.Location = New System.Drawing.Point(216, 90)
        Me._txtBlackOilGas_7.MaxLength = 0
        Me._txtBlackOilGas_7.Name = "_txtBlackOilGas_7"
        Me._txtBlackOilGas_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlackOilGas_7.Size = New System.Drawing.Size(81, 20)
        Me._txtBlackOilGas_7.TabIndex = 137
        Me._txtBlackOilGas_6.AcceptsReturn = True
        Me._txtBlackOilGas_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlackOilGas_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlackOilGas_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlackOilGas_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBlackOilGas.SetIndex(Me._txtBlackOilGas_6, CType(6, Short))
        Me._txtBlackOilGas_6.Location = New System.Drawing.Point(216, 72)
        Me._txtBlackOilGas_6.MaxLength = 0
        Me._txtBlackOilGas_6.Name = "_txtBlackOilGas_6"
        Me._txtBlackOilGas_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlackOilGas_6.Size = New System.Drawing.Size(81, 20)
        Me._txtBlackOilGas_6.TabIndex = 135
        Me._txtBlackOilGas_5.AcceptsReturn = True
        Me._txtBlackOilGas_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlackOilGas_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlackOilGas_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlackOilGas_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBlackOilGas.SetIndex(Me._txtBlackOilGas_5, CType(5, Short))
        Me._txtBlackOilGas_5.Location = New System.Drawing.Point(216, 54)
        Me._txtBlackOilGas_5.MaxLength = 0
        Me._txtBlackOilGas_5.Name = "_txtBlackOilGas_5"
        Me._txtBlackOilGas_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlackOilGas_5.Size = New System.Drawing.Size(81, 20)
        Me._txtBlackOilGas_5.TabIndex = 133
        Me._txtBlackOilGas_4.AcceptsReturn = True
        Me._txtBlackOilGas_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlackOilGas_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlackOilGas_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlackOilGas_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBlackOilGas.SetIndex(Me._txtBlackOilGas_4, CType(4, Short))
        Me._txtBlackOilGas_4.Location = New System.Drawing.Point(216, 36)
        Me._txtBlackOilGas_4.MaxLength = 0
        Me._txtBlackOilGas_4.Name = "_txtBlackOilGas_4"
        Me._txtBlackOilGas_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlackOilGas_4.Size = New System.Drawing.Size(81, 20)
        Me._txtBlackOilGas_4.TabIndex = 131
        Me._txtBlackOilGas_3.AcceptsReturn = True
        Me._txtBlackOilGas_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlackOilGas_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlackOilGas_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlackOilGas_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBlackOilGas.SetIndex(Me._txtBlackOilGas_3, CType(3, Short))
        Me._txtBlackOilGas_3.Location = New System.Drawing.Point(64, 90)
        Me._txtBlackOilGas_3.MaxLength = 0
        Me._txtBlackOilGas_3.Name = "_txtBlackOilGas_3"
        Me._txtBlackOilGas_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlackOilGas_3.Size = New System.Drawing.Size(81, 20)
        Me._txtBlackOilGas_3.TabIndex = 129
        Me._txtBlackOilGas_2.AcceptsReturn = True
        Me._txtBlackOilGas_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlackOilGas_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlackOilGas_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlackOilGas_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBlackOilGas.SetIndex(Me._txtBlackOilGas_2, CType(2, Short))
        Me._txtBlackOilGas_2.Location = New System.Drawing.Point(64, 72)
        Me._txtBlackOilGas_2.MaxLength = 0
        Me._txtBlackOilGas_2.Name = "_txtBlackOilGas_2"
        Me._txtBlackOilGas_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlackOilGas_2.Size = New System.Drawing.Size(81, 20)
        Me._txtBlackOilGas_2.TabIndex = 127
        Me._txtBlackOilGas_1.AcceptsReturn = True
        Me._txtBlackOilGas_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlackOilGas_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlackOilGas_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlackOilGas_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBlackOilGas.SetIndex(Me._txtBlackOilGas_1, CType(1, Short))
        Me._txtBlackOilGas_1.Location = New System.Drawing.Point(64, 54)
        Me._txtBlackOilGas_1.MaxLength = 0
        Me._txtBlackOilGas_1.Name = "_txtBlackOilGas_1"
        Me._txtBlackOilGas_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlackOilGas_1.Size = New System.Drawing.Size(81, 20)
        Me._txtBlackOilGas_1.TabIndex = 125
        Me._txtBlackOilGas_0.AcceptsReturn = True
        Me._txtBlackOilGas_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtBlackOilGas_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBlackOilGas_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBlackOilGas_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBlackOilGas.SetIndex(Me._txtBlackOilGas_0, CType(0, Short))
        Me._txtBlackOilGas_0.Location = New System.Drawing.Point(64, 36)
        Me._txtBlackOilGas_0.MaxLength = 0
        Me._txtBlackOilGas_0.Name = "_txtBlackOilGas_0"
        Me._txtBlackOilGas_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBlackOilGas_0.Size = New System.Drawing.Size(81, 20)
        Me._txtBlackOilGas_0.TabIndex = 123
        Me._lblBlackOilMol_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblBlackOilMol_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlackOilMol_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlackOilMol_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlackOilMol.SetIndex(Me._lblBlackOilMol_1, CType(1, Short))
        Me._lblBlackOilMol_1.Location = New System.Drawing.Point(240, 20)
        Me._lblBlackOilMol_1.Name = "_lblBlackOilMol_1"
        Me._lblBlackOilMol_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlackOilMol_1.Size = New System.Drawing.Size(41, 17)
        Me._lblBlackOilMol_1.TabIndex = 139
        Me._lblBlackOilMol_1.Text = "Mol%"
        Me._lblBlackOilGas_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblBlackOilGas_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlackOilGas_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlackOilGas_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlackOilGas.SetIndex(Me._lblBlackOilGas_7, CType(7, Short))
        Me._lblBlackOilGas_7.Location = New System.Drawing.Point(168, 90)
        Me._lblBlackOilGas_7.Name = "_lblBlackOilGas_7"
        Me._lblBlackOilGas_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlackOilGas_7.Size = New System.Drawing.Size(51, 17)
        Me._lblBlackOilGas_7.TabIndex = 138
        Me._lblBlackOilGas_7.Text = "n-Butane"
        Me._lblBlackOilGas_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblBlackOilGas_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlackOilGas_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlackOilGas_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlackOilGas.SetIndex(Me._lblBlackOilGas_6, CType(6, Short))
        Me._lblBlackOilGas_6.Location = New System.Drawing.Point(168, 72)
        Me._lblBlackOilGas_6.Name = "_lblBlackOilGas_6"
        Me._lblBlackOilGas_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlackOilGas_6.Size = New System.Drawing.Size(49, 17)
        Me._lblBlackOilGas_6.TabIndex = 136
        Me._lblBlackOilGas_6.Text = "i-Butane"
        Me._lblBlackOilGas_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblBlackOilGas_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlackOilGas_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlackOilGas_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlackOilGas.SetIndex(Me._lblBlackOilGas_5, CType(5, Short))
        Me._lblBlackOilGas_5.Location = New System.Drawing.Point(168, 54)
        Me._lblBlackOilGas_5.Name = "_lblBlackOilGas_5"
        Me._lblBlackOilGas_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlackOilGas_5.Size = New System.Drawing.Size(49, 17)
        Me._lblBlackOilGas_5.TabIndex = 134
        Me._lblBlackOilGas_5.Text = "Propane"
        Me._lblBlackOilGas_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblBlackOilGas_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlackOilGas_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlackOilGas_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlackOilGas.SetIndex(Me._lblBlackOilGas_4, CType(4, Short))
        Me._lblBlackOilGas_4.Location = New System.Drawing.Point(168, 36)
        Me._lblBlackOilGas_4.Name = "_lblBlackOilGas_4"
        Me._lblBlackOilGas_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlackOilGas_4.Size = New System.Drawing.Size(49, 17)
        Me._lblBlackOilGas_4.TabIndex = 132
        Me._lblBlackOilGas_4.Text = "Ethane"
        Me._lblBlackOilGas_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblBlackOilGas_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlackOilGas_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlackOilGas_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlackOilGas.SetIndex(Me._lblBlackOilGas_3, CType(3, Short))
        Me._lblBlackOilGas_3.Location = New System.Drawing.Point(16, 90)
        Me._lblBlackOilGas_3.Name = "_lblBlackOilGas_3"
        Me._lblBlackOilGas_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlackOilGas_3.Size = New System.Drawing.Size(49, 17)
        Me._lblBlackOilGas_3.TabIndex = 130
        Me._lblBlackOilGas_3.Text = "Methane"
        Me._lblBlackOilGas_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblBlackOilGas_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlackOilGas_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlackOilGas_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlackOilGas.SetIndex(Me._lblBlackOilGas_2, CType(2, Short))
        Me._lblBlackOilGas_2.Location = New System.Drawing.Point(16, 72)
        Me._lblBlackOilGas_2.Name = "_lblBlackOilGas_2"
        Me._lblBlackOilGas_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlackOilGas_2.Size = New System.Drawing.Size(49, 17)
        Me._lblBlackOilGas_2.TabIndex = 128
        Me._lblBlackOilGas_2.Text = "CO2"
        Me._lblBlackOilGas_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblBlackOilGas_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlackOilGas_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlackOilGas_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlackOilGas.SetIndex(Me._lblBlackOilGas_1, CType(1, Short))
        Me._lblBlackOilGas_1.Location = New System.Drawing.Point(16, 54)
        Me._lblBlackOilGas_1.Name = "_lblBlackOilGas_1"
        Me._lblBlackOilGas_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlackOilGas_1.Size = New System.Drawing.Size(49, 17)
        Me._lblBlackOilGas_1.TabIndex = 126
        Me._lblBlackOilGas_1.Text = "H2S"
        Me._lblBlackOilGas_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblBlackOilGas_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlackOilGas_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlackOilGas_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlackOilGas.SetIndex(Me._lblBlackOilGas_0, CType(0, Short))
        Me._lblBlackOilGas_0.Location = New System.Drawing.Point(16, 36)
        Me._lblBlackOilGas_0.Name = "_lblBlackOilGas_0"
        Me._lblBlackOilGas_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlackOilGas_0.Size = New System.Drawing.Size(49, 17)
        Me._lblBlackOilGas_0.TabIndex = 124
        Me._lblBlackOilGas_0.Text = "Nitrogen"
        Me._lblBlackOilMol_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblBlackOilMol_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBlackOilMol_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBlackOilMol_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBlackOilMol.SetIndex(Me._lblBlackOilMol_0, CType(0, Short))
        Me._lblBlackOilMol_0.Location = New System.Drawing.Point(88, 20)
        Me._lblBlackOilMol_0.Name = "_lblBlackOilMol_0"
        Me._lblBlackOilMol_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBlackOilMol_0.Size = New System.Drawing.Size(41, 17)
        Me._lblBlackOilMol_0.TabIndex = 122
        Me._lblBlackOilMol_0.Text = "Mol%"
        Me.fraBlackOil4.BackColor = System.Drawing.SystemColors.Control
        Me.fraBlackOil4.Controls.Add(Me.LabelVisc)
        Me.fraBlackOil4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBlackOil4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBlackOil4.Location = New System.Drawing.Point(24, 357)
        Me.fraBlackOil4.Name = "fraBlackOil4"
        Me.fraBlackOil4.Padding = New System.Windows.Forms.Padding(0)
        Me.fraBlackOil4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBlackOil4.Size = New System.Drawing.Size(337, 54)
        Me.fraBlackOil4.TabIndex = 141
        Me.fraBlackOil4.TabStop = False
        Me.fraBlackOil4.Text = "Viscosity"
        Me.LabelVisc.BackColor = System.Drawing.SystemColors.Control
        Me.LabelVisc.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelVisc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVisc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelVisc.Location = New System.Drawing.Point(16, 18)
        Me.LabelVisc.Name = "LabelVisc"
        Me.LabelVisc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelVisc.Size = New System.Drawing.Size(301, 31)
        Me.LabelVisc.TabIndex = 142
        Me.LabelVisc.Text = "To enter viscosity data use the Tools/Matching/Viscosity option from the main men" & _
            "u after doing the characterisation."
        Me._fraContainer_3.BackColor = System.Drawing.SystemColors.Control
        Me._fraContainer_3.Controls.Add(Me._fpsComponents_3)
        Me._fraContainer_3.Controls.Add(Me._txtTotPerLiq_3)
        Me._fraContainer_3.Controls.Add(Me._txtTotPerParaffin_3)
        Me._fraContainer_3.Controls.Add(Me._cboSeparatorLiquid_3)
        Me._fraContainer_3.Controls.Add(Me._cmdDelete_3)
        Me._fraContainer_3.Controls.Add(Me._cmdInsert_3)
        Me._fraContainer_3.Controls.Add(Me._lblParaffin_3)
        Me._fraContainer_3.Controls.Add(Me._lblSeparatorLiquid_3)
        Me._fraContainer_3.Controls.Add(Me._lblSeparatorGas_3)
        Me._fraContainer_3.Controls.Add(Me._lblTotalPer_3)
        Me._fraContainer_3.Controls.Add(Me._lblComponents_3)
        Me._fraContainer_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraContainer_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraContainer_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraContainer.SetIndex(Me._fraContainer_3, CType(3, Short))
        Me._fraContainer_3.Location = New System.Drawing.Point(12, 88)
        Me._fraContainer_3.Name = "_fraContainer_3"
        Me._fraContainer_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraContainer_3.Size = New System.Drawing.Size(393, 389)
        Me._fraContainer_3.TabIndex = 84
        Me._fraContainer_3.Text = "Frame3"
        Me._fpsComponents_3.AccessibleDescription = "_fpsComponents_3, Sheet1, Row 0, Column 0, "
        Me._fpsComponents_3.AllowUndo = False
        Me._fpsComponents_3.AutoClipboard = False
        Me._fpsComponents_3.BackColor = System.Drawing.Color.White
        Me._fpsComponents_3.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsComponents_3.EditModeReplace = True
        Me._fpsComponents_3.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me._fpsComponents_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CType(Me._fpsComponents_3.HorizontalScrollBar, FarPoint.Win.Spread.FpScrollBar).Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsComponents_3.HorizontalScrollBar.Name = ""
        CType(Me._fpsComponents_3.HorizontalScrollBar, FarPoint.Win.Spread.FpScrollBar).Renderer = DefaultScrollBarRenderer3
        Me._fpsComponents_3.HorizontalScrollBar.TabIndex = 12
        Me._fpsComponents_3.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me._fpsComponents_3.Location = New System.Drawing.Point(4, 80)
        Me._fpsComponents_3.Name = "_fpsComponents_3"
        NamedStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle7.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle7.Parent = "DataAreaDefault"
        TextCellType6.MaxLength = 32000
        NamedStyle8.CellType = TextCellType6
        NamedStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle8.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle8.Parent = "DataAreaDefault"
        NamedStyle8.Renderer = TextCellType6
        Me._fpsComponents_3.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle7, NamedStyle8})
        Me._fpsComponents_3.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsComponents_3.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me._fpsComponents_3_Sheet1})
        Me._fpsComponents_3.Size = New System.Drawing.Size(383, 271)
        Me._fpsComponents_3.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me._fpsComponents_3.TabIndex = 147
        Me._fpsComponents_3.TabStripRatio = 0.6!
        TipAppearance6.BackColor = System.Drawing.SystemColors.Info
        TipAppearance6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance6.ForeColor = System.Drawing.SystemColors.InfoText
        Me._fpsComponents_3.TextTipAppearance = TipAppearance6
        CType(Me._fpsComponents_3.VerticalScrollBar, FarPoint.Win.Spread.FpScrollBar).Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsComponents_3.VerticalScrollBar.Name = ""
        CType(Me._fpsComponents_3.VerticalScrollBar, FarPoint.Win.Spread.FpScrollBar).Renderer = DefaultScrollBarRenderer4
        Me._fpsComponents_3.VerticalScrollBar.TabIndex = 13
        Me._fpsComponents_3.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me._fpsComponents_3.VisualStyles = FarPoint.Win.VisualStyles.On
        Me._fpsComponents_3_Sheet1.Reset()
        Me._fpsComponents_3_Sheet1.SheetName = "Sheet1"
        Me._fpsComponents_3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me._fpsComponents_3_Sheet1.ColumnCount = 3
        Me._fpsComponents_3_Sheet1.RowCount = 1
        CType(Me._fpsComponents_3_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me._fpsComponents_3_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        CType(Me._fpsComponents_3_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).Width = 64.0!
        Me._fpsComponents_3_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_3_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsComponents_3_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_3_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me._fpsComponents_3_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        CType(Me._fpsComponents_3_Sheet1.ColumnHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me._fpsComponents_3_Sheet1.ColumnHeader.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsComponents_3_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_3_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsComponents_3_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me._fpsComponents_3_Sheet1.ColumnHeader.Visible = False
        CType(Me._fpsComponents_3_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me._fpsComponents_3_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        CType(Me._fpsComponents_3_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).Width = 64.0!
        Me._fpsComponents_3_Sheet1.Columns.Get(0).Width = 204.0!
        Me._fpsComponents_3_Sheet1.Columns.Get(1).Width = 74.0!
        Me._fpsComponents_3_Sheet1.Columns.Get(2).Width = 85.0!
        Me._fpsComponents_3_Sheet1.DefaultStyleName = "Text574634393379998496094"
        Me._fpsComponents_3_Sheet1.PrintInfo.JobName = "Over V&ertical Lines Only"
        Me._fpsComponents_3_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        CType(Me._fpsComponents_3_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me._fpsComponents_3_Sheet1.RowHeader.Columns.Get(0).Width = 18.0!
        Me._fpsComponents_3_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_3_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        CType(Me._fpsComponents_3_Sheet1.RowHeader.Rows.Default, FarPoint.Win.Spread.Row).Resizable = False
        CType(Me._fpsComponents_3_Sheet1.Rows.Default, FarPoint.Win.Spread.Row).Height = 16.0!
        CType(Me._fpsComponents_3_Sheet1.Rows.Default, FarPoint.Win.Spread.Row).Resizable = False
        Me._fpsComponents_3_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me._fpsComponents_3_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_3_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me._fpsComponents_3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me._txtTotPerLiq_3.AcceptsReturn = True
        Me._txtTotPerLiq_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerLiq_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerLiq_3.Enabled = False
        Me._txtTotPerLiq_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerLiq_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerLiq.SetIndex(Me._txtTotPerLiq_3, CType(3, Short))
        Me._txtTotPerLiq_3.Location = New System.Drawing.Point(302, 360)
        Me._txtTotPerLiq_3.MaxLength = 0
        Me._txtTotPerLiq_3.Name = "_txtTotPerLiq_3"
        Me._txtTotPerLiq_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerLiq_3.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerLiq_3.TabIndex = 86
        Me._txtTotPerParaffin_3.AcceptsReturn = True
        Me._txtTotPerParaffin_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerParaffin_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerParaffin_3.Enabled = False
        Me._txtTotPerParaffin_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerParaffin_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerParaffin.SetIndex(Me._txtTotPerParaffin_3, CType(3, Short))
        Me._txtTotPerParaffin_3.Location = New System.Drawing.Point(228, 360)
        Me._txtTotPerParaffin_3.MaxLength = 0
        Me._txtTotPerParaffin_3.Name = "_txtTotPerParaffin_3"
        Me._txtTotPerParaffin_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerParaffin_3.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerParaffin_3.TabIndex = 85
        Me._cboSeparatorLiquid_3.BackColor = System.Drawing.SystemColors.Control
        Me._cboSeparatorLiquid_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSeparatorLiquid_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSeparatorLiquid_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboSeparatorLiquid_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSeparatorLiquid.SetIndex(Me._cboSeparatorLiquid_3, CType(3, Short))
        Me._cboSeparatorLiquid_3.Location = New System.Drawing.Point(301, 59)
        Me._cboSeparatorLiquid_3.Name = "_cboSeparatorLiquid_3"
        Me._cboSeparatorLiquid_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSeparatorLiquid_3.Size = New System.Drawing.Size(84, 22)
        Me._cboSeparatorLiquid_3.TabIndex = 51
        Me._cmdDelete_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDelete_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDelete_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDelete_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.SetIndex(Me._cmdDelete_3, CType(3, Short))
        Me._cmdDelete_3.Location = New System.Drawing.Point(4, 36)
        Me._cmdDelete_3.Name = "_cmdDelete_3"
        Me._cmdDelete_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDelete_3.Size = New System.Drawing.Size(148, 21)
        Me._cmdDelete_3.TabIndex = 50
        Me._cmdDelete_3.Text = "Component &Delete"
        Me._cmdDelete_3.UseVisualStyleBackColor = False
        Me._cmdInsert_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdInsert_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdInsert_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdInsert_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInsert.SetIndex(Me._cmdInsert_3, CType(3, Short))
        Me._cmdInsert_3.Location = New System.Drawing.Point(4, 12)
        Me._cmdInsert_3.Name = "_cmdInsert_3"
        Me._cmdInsert_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdInsert_3.Size = New System.Drawing.Size(148, 21)
        Me._cmdInsert_3.TabIndex = 49
        Me._cmdInsert_3.Text = "Component &Insert"
        Me._cmdInsert_3.UseVisualStyleBackColor = False
        Me._lblParaffin_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblParaffin_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblParaffin_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParaffin_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParaffin_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParaffin.SetIndex(Me._lblParaffin_3, CType(3, Short))
        Me._lblParaffin_3.Location = New System.Drawing.Point(226, 59)
        Me._lblParaffin_3.Name = "_lblParaffin_3"
        Me._lblParaffin_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParaffin_3.Size = New System.Drawing.Size(75, 21)
        Me._lblParaffin_3.TabIndex = 103
        Me._lblSeparatorLiquid_3.BackColor = System.Drawing.Color.Transparent
        Me._lblSeparatorLiquid_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSeparatorLiquid_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSeparatorLiquid_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSeparatorLiquid.SetIndex(Me._lblSeparatorLiquid_3, CType(3, Short))
        Me._lblSeparatorLiquid_3.Location = New System.Drawing.Point(306, 31)
        Me._lblSeparatorLiquid_3.Name = "_lblSeparatorLiquid_3"
        Me._lblSeparatorLiquid_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSeparatorLiquid_3.Size = New System.Drawing.Size(77, 29)
        Me._lblSeparatorLiquid_3.TabIndex = 90
        Me._lblSeparatorLiquid_3.Text = "Other Fluid Components"
        Me._lblSeparatorLiquid_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSeparatorGas_3.BackColor = System.Drawing.Color.Transparent
        Me._lblSeparatorGas_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSeparatorGas_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSeparatorGas_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSeparatorGas.SetIndex(Me._lblSeparatorGas_3, CType(3, Short))
        Me._lblSeparatorGas_3.Location = New System.Drawing.Point(232, 44)
        Me._lblSeparatorGas_3.Name = "_lblSeparatorGas_3"
        Me._lblSeparatorGas_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSeparatorGas_3.Size = New System.Drawing.Size(63, 13)
        Me._lblSeparatorGas_3.TabIndex = 89
        Me._lblSeparatorGas_3.Text = "n-Paraffins"
        Me._lblSeparatorGas_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblTotalPer_3.BackColor = System.Drawing.Color.Transparent
        Me._lblTotalPer_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTotalPer_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotalPer_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalPer.SetIndex(Me._lblTotalPer_3, CType(3, Short))
        Me._lblTotalPer_3.Location = New System.Drawing.Point(89, 362)
        Me._lblTotalPer_3.Name = "_lblTotalPer_3"
        Me._lblTotalPer_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTotalPer_3.Size = New System.Drawing.Size(125, 17)
        Me._lblTotalPer_3.TabIndex = 88
        Me._lblTotalPer_3.Text = "Total    %"
        Me._lblTotalPer_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblComponents_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblComponents_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblComponents_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblComponents_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblComponents_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblComponents.SetIndex(Me._lblComponents_3, CType(3, Short))
        Me._lblComponents_3.Location = New System.Drawing.Point(4, 59)
        Me._lblComponents_3.Name = "_lblComponents_3"
        Me._lblComponents_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblComponents_3.Size = New System.Drawing.Size(223, 22)
        Me._lblComponents_3.TabIndex = 87
        Me._lblComponents_3.Text = "Components"
        Me._lblComponents_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._fraContainer_2.BackColor = System.Drawing.SystemColors.Control
        Me._fraContainer_2.Controls.Add(Me._fpsComponents_2)
        Me._fraContainer_2.Controls.Add(Me._txtTotPerLiq_2)
        Me._fraContainer_2.Controls.Add(Me._txtTotPerGas_2)
        Me._fraContainer_2.Controls.Add(Me._cboSeparatorLiquid_2)
        Me._fraContainer_2.Controls.Add(Me._cboSeparatorGas_2)
        Me._fraContainer_2.Controls.Add(Me._cmdDelete_2)
        Me._fraContainer_2.Controls.Add(Me._cmdInsert_2)
        Me._fraContainer_2.Controls.Add(Me._lblSeparatorLiquid_2)
        Me._fraContainer_2.Controls.Add(Me._lblSeparatorGas_2)
        Me._fraContainer_2.Controls.Add(Me._lblTotalPer_2)
        Me._fraContainer_2.Controls.Add(Me._lblComponents_2)
        Me._fraContainer_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraContainer_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraContainer_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraContainer.SetIndex(Me._fraContainer_2, CType(2, Short))
        Me._fraContainer_2.Location = New System.Drawing.Point(12, 64)
        Me._fraContainer_2.Name = "_fraContainer_2"
        Me._fraContainer_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraContainer_2.Size = New System.Drawing.Size(393, 437)
        Me._fraContainer_2.TabIndex = 77
        Me._fraContainer_2.Text = "Frame2"
        Me._fpsComponents_2.AccessibleDescription = "_fpsComponents_2, Sheet1, Row 0, Column 0, "
        Me._fpsComponents_2.AllowUndo = False
        Me._fpsComponents_2.AutoClipboard = False
        Me._fpsComponents_2.BackColor = System.Drawing.Color.White
        Me._fpsComponents_2.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me._fpsComponents_2.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsComponents_2.EditModeReplace = True
        Me._fpsComponents_2.FocusRenderer = DefaultFocusIndicatorRenderer1
        CType(Me._fpsComponents_2.HorizontalScrollBar, FarPoint.Win.Spread.FpScrollBar).Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsComponents_2.HorizontalScrollBar.Name = ""
        CType(Me._fpsComponents_2.HorizontalScrollBar, FarPoint.Win.Spread.FpScrollBar).Renderer = DefaultScrollBarRenderer5
        Me._fpsComponents_2.HorizontalScrollBar.TabIndex = 14
        Me._fpsComponents_2.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me._fpsComponents_2.Location = New System.Drawing.Point(4, 80)
        Me._fpsComponents_2.Name = "_fpsComponents_2"
        NamedStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle9.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle9.Parent = "DataAreaDefault"
        TextCellType7.MaxLength = 32000
        NamedStyle10.CellType = TextCellType7
        NamedStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle10.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle10.Parent = "DataAreaDefault"
        NamedStyle10.Renderer = TextCellType7
        Me._fpsComponents_2.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle9, NamedStyle10})
        Me._fpsComponents_2.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsComponents_2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me._fpsComponents_2_Sheet1})
        Me._fpsComponents_2.Size = New System.Drawing.Size(383, 273)
        Me._fpsComponents_2.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me._fpsComponents_2.TabIndex = 146
        Me._fpsComponents_2.TabStripRatio = 0.6!
        TipAppearance7.BackColor = System.Drawing.SystemColors.Info
        TipAppearance7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance7.ForeColor = System.Drawing.SystemColors.InfoText
        Me._fpsComponents_2.TextTipAppearance = TipAppearance7
        CType(Me._fpsComponents_2.VerticalScrollBar, FarPoint.Win.Spread.FpScrollBar).Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsComponents_2.VerticalScrollBar.Name = ""
        CType(Me._fpsComponents_2.VerticalScrollBar, FarPoint.Win.Spread.FpScrollBar).Renderer = DefaultScrollBarRenderer6
        Me._fpsComponents_2.VerticalScrollBar.TabIndex = 15
        Me._fpsComponents_2.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me._fpsComponents_2.VisualStyles = FarPoint.Win.VisualStyles.On
        Me._fpsComponents_2_Sheet1.Reset()
        Me._fpsComponents_2_Sheet1.SheetName = "Sheet1"
        Me._fpsComponents_2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me._fpsComponents_2_Sheet1.ColumnCount = 3
        Me._fpsComponents_2_Sheet1.RowCount = 1
        CType(Me._fpsComponents_2_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me._fpsComponents_2_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        CType(Me._fpsComponents_2_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).Width = 64.0!
        Me._fpsComponents_2_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_2_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsComponents_2_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_2_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me._fpsComponents_2_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        CType(Me._fpsComponents_2_Sheet1.ColumnHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me._fpsComponents_2_Sheet1.ColumnHeader.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsComponents_2_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_2_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsComponents_2_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me._fpsComponents_2_Sheet1.ColumnHeader.Visible = False
        CType(Me._fpsComponents_2_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me._fpsComponents_2_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        CType(Me._fpsComponents_2_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).Width = 64.0!
        Me._fpsComponents_2_Sheet1.Columns.Get(0).Width = 203.0!
        Me._fpsComponents_2_Sheet1.Columns.Get(1).Width = 75.0!
        Me._fpsComponents_2_Sheet1.Columns.Get(2).Width = 83.0!
        Me._fpsComponents_2_Sheet1.DefaultStyleName = "Text574634393316511332109"
        Me._fpsComponents_2_Sheet1.PrintInfo.JobName = "Over V&ertical Lines Only"
        Me._fpsComponents_2_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        CType(Me._fpsComponents_2_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me._fpsComponents_2_Sheet1.RowHeader.Columns.Get(0).Width = 18.0!
        Me._fpsComponents_2_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_2_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        CType(Me._fpsComponents_2_Sheet1.RowHeader.Rows.Default, FarPoint.Win.Spread.Row).Resizable = False
        CType(Me._fpsComponents_2_Sheet1.Rows.Default, FarPoint.Win.Spread.Row).Height = 16.0!
        CType(Me._fpsComponents_2_Sheet1.Rows.Default, FarPoint.Win.Spread.Row).Resizable = False
        Me._fpsComponents_2_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me._fpsComponents_2_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_2_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me._fpsComponents_2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me._txtTotPerLiq_2.AcceptsReturn = True
        Me._txtTotPerLiq_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerLiq_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerLiq_2.Enabled = False
        Me._txtTotPerLiq_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerLiq_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerLiq.SetIndex(Me._txtTotPerLiq_2, CType(2, Short))
        Me._txtTotPerLiq_2.Location = New System.Drawing.Point(302, 416)
        Me._txtTotPerLiq_2.MaxLength = 0
        Me._txtTotPerLiq_2.Name = "_txtTotPerLiq_2"
        Me._txtTotPerLiq_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerLiq_2.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerLiq_2.TabIndex = 79
        Me._txtTotPerGas_2.AcceptsReturn = True
        Me._txtTotPerGas_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerGas_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerGas_2.Enabled = False
        Me._txtTotPerGas_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerGas_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerGas.SetIndex(Me._txtTotPerGas_2, CType(2, Short))
        Me._txtTotPerGas_2.Location = New System.Drawing.Point(228, 416)
        Me._txtTotPerGas_2.MaxLength = 0
        Me._txtTotPerGas_2.Name = "_txtTotPerGas_2"
        Me._txtTotPerGas_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerGas_2.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerGas_2.TabIndex = 78
        Me._cboSeparatorLiquid_2.BackColor = System.Drawing.SystemColors.Control
        Me._cboSeparatorLiquid_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSeparatorLiquid_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSeparatorLiquid_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboSeparatorLiquid_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSeparatorLiquid.SetIndex(Me._cboSeparatorLiquid_2, CType(2, Short))
        Me._cboSeparatorLiquid_2.Location = New System.Drawing.Point(302, 60)
        Me._cboSeparatorLiquid_2.Name = "_cboSeparatorLiquid_2"
        Me._cboSeparatorLiquid_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSeparatorLiquid_2.Size = New System.Drawing.Size(84, 22)
        Me._cboSeparatorLiquid_2.TabIndex = 48
        Me._cboSeparatorGas_2.BackColor = System.Drawing.SystemColors.Control
        Me._cboSeparatorGas_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSeparatorGas_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSeparatorGas_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboSeparatorGas_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSeparatorGas.SetIndex(Me._cboSeparatorGas_2, CType(2, Short))
        Me._cboSeparatorGas_2.Location = New System.Drawing.Point(226, 60)
        Me._cboSeparatorGas_2.Name = "_cboSeparatorGas_2"
        Me._cboSeparatorGas_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSeparatorGas_2.Size = New System.Drawing.Size(76, 22)
        Me._cboSeparatorGas_2.TabIndex = 47
        Me._cmdDelete_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDelete_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDelete_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDelete_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.SetIndex(Me._cmdDelete_2, CType(2, Short))
        Me._cmdDelete_2.Location = New System.Drawing.Point(4, 36)
        Me._cmdDelete_2.Name = "_cmdDelete_2"
        Me._cmdDelete_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDelete_2.Size = New System.Drawing.Size(148, 21)
        Me._cmdDelete_2.TabIndex = 46
        Me._cmdDelete_2.Text = "Component &Delete"
        Me._cmdDelete_2.UseVisualStyleBackColor = False
        Me._cmdInsert_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdInsert_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdInsert_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdInsert_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInsert.SetIndex(Me._cmdInsert_2, CType(2, Short))
        Me._cmdInsert_2.Location = New System.Drawing.Point(4, 12)
        Me._cmdInsert_2.Name = "_cmdInsert_2"
        Me._cmdInsert_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdInsert_2.Size = New System.Drawing.Size(148, 21)
        Me._cmdInsert_2.TabIndex = 45
        Me._cmdInsert_2.Text = "Component &Insert"
        Me._cmdInsert_2.UseVisualStyleBackColor = False
        Me._lblSeparatorLiquid_2.BackColor = System.Drawing.Color.Transparent
        Me._lblSeparatorLiquid_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSeparatorLiquid_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSeparatorLiquid_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSeparatorLiquid.SetIndex(Me._lblSeparatorLiquid_2, CType(2, Short))
        Me._lblSeparatorLiquid_2.Location = New System.Drawing.Point(298, 43)
        Me._lblSeparatorLiquid_2.Name = "_lblSeparatorLiquid_2"
        Me._lblSeparatorLiquid_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSeparatorLiquid_2.Size = New System.Drawing.Size(77, 13)
        Me._lblSeparatorLiquid_2.TabIndex = 83
        Me._lblSeparatorLiquid_2.Text = "Liquid"
        Me._lblSeparatorLiquid_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSeparatorGas_2.BackColor = System.Drawing.Color.Transparent
        Me._lblSeparatorGas_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSeparatorGas_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSeparatorGas_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSeparatorGas.SetIndex(Me._lblSeparatorGas_2, CType(2, Short))
        Me._lblSeparatorGas_2.Location = New System.Drawing.Point(230, 43)
        Me._lblSeparatorGas_2.Name = "_lblSeparatorGas_2"
        Me._lblSeparatorGas_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSeparatorGas_2.Size = New System.Drawing.Size(59, 13)
        Me._lblSeparatorGas_2.TabIndex = 82
        Me._lblSeparatorGas_2.Text = "Gas"
        Me._lblSeparatorGas_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblTotalPer_2.BackColor = System.Drawing.Color.Transparent
        Me._lblTotalPer_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTotalPer_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotalPer_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalPer.SetIndex(Me._lblTotalPer_2, CType(2, Short))
        Me._lblTotalPer_2.Location = New System.Drawing.Point(89, 418)
        Me._lblTotalPer_2.Name = "_lblTotalPer_2"
        Me._lblTotalPer_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTotalPer_2.Size = New System.Drawing.Size(125, 17)
        Me._lblTotalPer_2.TabIndex = 81
        Me._lblTotalPer_2.Text = "Total    %"
        Me._lblTotalPer_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblComponents_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblComponents_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblComponents_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblComponents_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblComponents_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblComponents.SetIndex(Me._lblComponents_2, CType(2, Short))
        Me._lblComponents_2.Location = New System.Drawing.Point(4, 60)
        Me._lblComponents_2.Name = "_lblComponents_2"
        Me._lblComponents_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblComponents_2.Size = New System.Drawing.Size(223, 21)
        Me._lblComponents_2.TabIndex = 80
        Me._lblComponents_2.Text = "Components"
        Me._lblComponents_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._fraContainer_1.BackColor = System.Drawing.SystemColors.Control
        Me._fraContainer_1.Controls.Add(Me._fpsComponents_1)
        Me._fraContainer_1.Controls.Add(Me._cboSeparatorLiquid_1)
        Me._fraContainer_1.Controls.Add(Me._txtTotPerLiq_1)
        Me._fraContainer_1.Controls.Add(Me._cmdDelete_1)
        Me._fraContainer_1.Controls.Add(Me._cmdInsert_1)
        Me._fraContainer_1.Controls.Add(Me._lblComponents_1)
        Me._fraContainer_1.Controls.Add(Me._lblTotalPer_1)
        Me._fraContainer_1.Controls.Add(Me._lblSeparatorLiquid_1)
        Me._fraContainer_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraContainer_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraContainer_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraContainer.SetIndex(Me._fraContainer_1, CType(1, Short))
        Me._fraContainer_1.Location = New System.Drawing.Point(16, 64)
        Me._fraContainer_1.Name = "_fraContainer_1"
        Me._fraContainer_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraContainer_1.Size = New System.Drawing.Size(393, 438)
        Me._fraContainer_1.TabIndex = 72
        Me._fraContainer_1.Text = "Frame1"
        Me._fpsComponents_1.AccessibleDescription = "_fpsComponents_1, Sheet1, Row 0, Column 0, "
        Me._fpsComponents_1.AllowUndo = False
        Me._fpsComponents_1.AutoClipboard = False
        Me._fpsComponents_1.BackColor = System.Drawing.Color.White
        Me._fpsComponents_1.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me._fpsComponents_1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsComponents_1.EditModeReplace = True
        Me._fpsComponents_1.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me._fpsComponents_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CType(Me._fpsComponents_1.HorizontalScrollBar, FarPoint.Win.Spread.FpScrollBar).Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsComponents_1.HorizontalScrollBar.Name = ""
        CType(Me._fpsComponents_1.HorizontalScrollBar, FarPoint.Win.Spread.FpScrollBar).Renderer = DefaultScrollBarRenderer7
        Me._fpsComponents_1.HorizontalScrollBar.TabIndex = 0
        Me._fpsComponents_1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me._fpsComponents_1.Location = New System.Drawing.Point(4, 80)
        Me._fpsComponents_1.Name = "_fpsComponents_1"
        NamedStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle11.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle11.Parent = "DataAreaDefault"
        TextCellType8.MaxLength = 32000
        NamedStyle12.CellType = TextCellType8
        NamedStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle12.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle12.Parent = "DataAreaDefault"
        NamedStyle12.Renderer = TextCellType8
        Me._fpsComponents_1.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle11, NamedStyle12})
        Me._fpsComponents_1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsComponents_1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me._fpsComponents_1_Sheet1})
        Me._fpsComponents_1.Size = New System.Drawing.Size(383, 317)
        Me._fpsComponents_1.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me._fpsComponents_1.TabIndex = 145
        Me._fpsComponents_1.TabStripRatio = 0.6!
        TipAppearance8.BackColor = System.Drawing.SystemColors.Info
        TipAppearance8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance8.ForeColor = System.Drawing.SystemColors.InfoText
        Me._fpsComponents_1.TextTipAppearance = TipAppearance8
        CType(Me._fpsComponents_1.VerticalScrollBar, FarPoint.Win.Spread.FpScrollBar).Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsComponents_1.VerticalScrollBar.Name = ""
        CType(Me._fpsComponents_1.VerticalScrollBar, FarPoint.Win.Spread.FpScrollBar).Renderer = DefaultScrollBarRenderer8
        Me._fpsComponents_1.VerticalScrollBar.TabIndex = 1
        Me._fpsComponents_1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me._fpsComponents_1.VisualStyles = FarPoint.Win.VisualStyles.On
        Me._fpsComponents_1_Sheet1.Reset()
        Me._fpsComponents_1_Sheet1.SheetName = "Sheet1"
        Me._fpsComponents_1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me._fpsComponents_1_Sheet1.ColumnCount = 2
        Me._fpsComponents_1_Sheet1.RowCount = 1
        Me._fpsComponents_1_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        CType(Me._fpsComponents_1_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me._fpsComponents_1_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        CType(Me._fpsComponents_1_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).Width = 64.0!
        Me._fpsComponents_1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_1_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsComponents_1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me._fpsComponents_1_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        CType(Me._fpsComponents_1_Sheet1.ColumnHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me._fpsComponents_1_Sheet1.ColumnHeader.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsComponents_1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsComponents_1_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me._fpsComponents_1_Sheet1.ColumnHeader.Visible = False
        CType(Me._fpsComponents_1_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me._fpsComponents_1_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        CType(Me._fpsComponents_1_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).Width = 64.0!
        Me._fpsComponents_1_Sheet1.Columns.Get(0).Width = 278.0!
        Me._fpsComponents_1_Sheet1.Columns.Get(1).Width = 84.0!
        Me._fpsComponents_1_Sheet1.DefaultStyleName = "Text574634393307751272537"
        Me._fpsComponents_1_Sheet1.PrintInfo.JobName = "Over V&ertical Lines Only"
        Me._fpsComponents_1_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        CType(Me._fpsComponents_1_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me._fpsComponents_1_Sheet1.RowHeader.Columns.Get(0).Width = 18.0!
        Me._fpsComponents_1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        CType(Me._fpsComponents_1_Sheet1.RowHeader.Rows.Default, FarPoint.Win.Spread.Row).Resizable = False
        CType(Me._fpsComponents_1_Sheet1.Rows.Default, FarPoint.Win.Spread.Row).Height = 16.0!
        CType(Me._fpsComponents_1_Sheet1.Rows.Default, FarPoint.Win.Spread.Row).Resizable = False
        Me._fpsComponents_1_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me._fpsComponents_1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_1_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me._fpsComponents_1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me._cboSeparatorLiquid_1.BackColor = System.Drawing.SystemColors.Control
        Me._cboSeparatorLiquid_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSeparatorLiquid_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSeparatorLiquid_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboSeparatorLiquid_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSeparatorLiquid.SetIndex(Me._cboSeparatorLiquid_1, CType(1, Short))
        Me._cboSeparatorLiquid_1.Location = New System.Drawing.Point(301, 60)
        Me._cboSeparatorLiquid_1.Name = "_cboSeparatorLiquid_1"
        Me._cboSeparatorLiquid_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSeparatorLiquid_1.Size = New System.Drawing.Size(86, 22)
        Me._cboSeparatorLiquid_1.TabIndex = 44
        Me._txtTotPerLiq_1.AcceptsReturn = True
        Me._txtTotPerLiq_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerLiq_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerLiq_1.Enabled = False
        Me._txtTotPerLiq_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerLiq_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerLiq.SetIndex(Me._txtTotPerLiq_1, CType(1, Short))
        Me._txtTotPerLiq_1.Location = New System.Drawing.Point(302, 416)
        Me._txtTotPerLiq_1.MaxLength = 0
        Me._txtTotPerLiq_1.Name = "_txtTotPerLiq_1"
        Me._txtTotPerLiq_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerLiq_1.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerLiq_1.TabIndex = 73
        Me._cmdDelete_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDelete_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDelete_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDelete_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.SetIndex(Me._cmdDelete_1, CType(1, Short))
        Me._cmdDelete_1.Location = New System.Drawing.Point(4, 36)
        Me._cmdDelete_1.Name = "_cmdDelete_1"
        Me._cmdDelete_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDelete_1.Size = New System.Drawing.Size(148, 21)
        Me._cmdDelete_1.TabIndex = 43
        Me._cmdDelete_1.Text = "Component &Delete"
        Me._cmdDelete_1.UseVisualStyleBackColor = False
        Me._cmdInsert_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdInsert_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdInsert_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdInsert_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInsert.SetIndex(Me._cmdInsert_1, CType(1, Short))
        Me._cmdInsert_1.Location = New System.Drawing.Point(4, 12)
        Me._cmdInsert_1.Name = "_cmdInsert_1"
        Me._cmdInsert_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdInsert_1.Size = New System.Drawing.Size(148, 21)
        Me._cmdInsert_1.TabIndex = 42
        Me._cmdInsert_1.Text = "Component &Insert"
        Me._cmdInsert_1.UseVisualStyleBackColor = False
        Me._lblComponents_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblComponents_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblComponents_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblComponents_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblComponents_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblComponents.SetIndex(Me._lblComponents_1, CType(1, Short))
        Me._lblComponents_1.Location = New System.Drawing.Point(4, 60)
        Me._lblComponents_1.Name = "_lblComponents_1"
        Me._lblComponents_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblComponents_1.Size = New System.Drawing.Size(299, 21)
        Me._lblComponents_1.TabIndex = 76
        Me._lblComponents_1.Text = "Components"
        Me._lblComponents_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblTotalPer_1.BackColor = System.Drawing.Color.Transparent
        Me._lblTotalPer_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTotalPer_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotalPer_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalPer.SetIndex(Me._lblTotalPer_1, CType(1, Short))
        Me._lblTotalPer_1.Location = New System.Drawing.Point(161, 418)
        Me._lblTotalPer_1.Name = "_lblTotalPer_1"
        Me._lblTotalPer_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTotalPer_1.Size = New System.Drawing.Size(128, 17)
        Me._lblTotalPer_1.TabIndex = 75
        Me._lblTotalPer_1.Text = "Total    %"
        Me._lblTotalPer_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblSeparatorLiquid_1.BackColor = System.Drawing.Color.Transparent
        Me._lblSeparatorLiquid_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSeparatorLiquid_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSeparatorLiquid_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSeparatorLiquid.SetIndex(Me._lblSeparatorLiquid_1, CType(1, Short))
        Me._lblSeparatorLiquid_1.Location = New System.Drawing.Point(306, 43)
        Me._lblSeparatorLiquid_1.Name = "_lblSeparatorLiquid_1"
        Me._lblSeparatorLiquid_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSeparatorLiquid_1.Size = New System.Drawing.Size(73, 17)
        Me._lblSeparatorLiquid_1.TabIndex = 74
        Me._lblSeparatorLiquid_1.Text = "Fluid"
        Me._lblSeparatorLiquid_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cbxDisplaySCN.BackColor = System.Drawing.SystemColors.Control
        Me.cbxDisplaySCN.Checked = True
        Me.cbxDisplaySCN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxDisplaySCN.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxDisplaySCN.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxDisplaySCN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxDisplaySCN.Location = New System.Drawing.Point(21, 588)
        Me.cbxDisplaySCN.Name = "cbxDisplaySCN"
        Me.cbxDisplaySCN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxDisplaySCN.Size = New System.Drawing.Size(151, 18)
        Me.cbxDisplaySCN.TabIndex = 4
        Me.cbxDisplaySCN.Text = "Display SCN Distribution"
        Me.cbxDisplaySCN.UseVisualStyleBackColor = False
        Me._fraContainer_4.BackColor = System.Drawing.SystemColors.Control
        Me._fraContainer_4.Controls.Add(Me._fpsComponents_4)
        Me._fraContainer_4.Controls.Add(Me._txtTotPerParaffin_4)
        Me._fraContainer_4.Controls.Add(Me._txtTotPerLiq_4)
        Me._fraContainer_4.Controls.Add(Me._txtTotPerGas_4)
        Me._fraContainer_4.Controls.Add(Me._cboSeparatorLiquid_4)
        Me._fraContainer_4.Controls.Add(Me._cboSeparatorGas_4)
        Me._fraContainer_4.Controls.Add(Me._cmdDelete_4)
        Me._fraContainer_4.Controls.Add(Me._cmdInsert_4)
        Me._fraContainer_4.Controls.Add(Me._lblParaffin_4)
        Me._fraContainer_4.Controls.Add(Me.lblnParaffins)
        Me._fraContainer_4.Controls.Add(Me._lblSeparatorLiquid_4)
        Me._fraContainer_4.Controls.Add(Me._lblSeparatorGas_4)
        Me._fraContainer_4.Controls.Add(Me._lblTotalPer_4)
        Me._fraContainer_4.Controls.Add(Me._lblComponents_4)
        Me._fraContainer_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraContainer_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraContainer_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraContainer.SetIndex(Me._fraContainer_4, CType(4, Short))
        Me._fraContainer_4.Location = New System.Drawing.Point(12, 100)
        Me._fraContainer_4.Name = "_fraContainer_4"
        Me._fraContainer_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraContainer_4.Size = New System.Drawing.Size(393, 393)
        Me._fraContainer_4.TabIndex = 91
        Me._fraContainer_4.Text = "Frame4"
        Me._fpsComponents_4.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me._fpsComponents_4.AllowUndo = False
        Me._fpsComponents_4.AutoClipboard = False
        Me._fpsComponents_4.BackColor = System.Drawing.Color.White
        Me._fpsComponents_4.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me._fpsComponents_4.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsComponents_4.EditModeReplace = True
        Me._fpsComponents_4.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me._fpsComponents_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CType(Me._fpsComponents_4.HorizontalScrollBar, FarPoint.Win.Spread.FpScrollBar).Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsComponents_4.HorizontalScrollBar.Name = ""
        CType(Me._fpsComponents_4.HorizontalScrollBar, FarPoint.Win.Spread.FpScrollBar).Renderer = DefaultScrollBarRenderer9
        Me._fpsComponents_4.HorizontalScrollBar.TabIndex = 10
        Me._fpsComponents_4.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me._fpsComponents_4.Location = New System.Drawing.Point(4, 81)
        Me._fpsComponents_4.Name = "_fpsComponents_4"
        NamedStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle13.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle13.Parent = "DataAreaDefault"
        TextCellType9.MaxLength = 32000
        NamedStyle14.CellType = TextCellType9
        NamedStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle14.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle14.Parent = "DataAreaDefault"
        NamedStyle14.Renderer = TextCellType9
        Me._fpsComponents_4.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle13, NamedStyle14})
        Me._fpsComponents_4.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsComponents_4.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me._fpsComponents_4_Sheet1})
        Me._fpsComponents_4.Size = New System.Drawing.Size(383, 273)
        Me._fpsComponents_4.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me._fpsComponents_4.TabIndex = 148
        Me._fpsComponents_4.TabStripRatio = 0.6!
        TipAppearance9.BackColor = System.Drawing.SystemColors.Info
        TipAppearance9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance9.ForeColor = System.Drawing.SystemColors.InfoText
        Me._fpsComponents_4.TextTipAppearance = TipAppearance9
        CType(Me._fpsComponents_4.VerticalScrollBar, FarPoint.Win.Spread.FpScrollBar).Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsComponents_4.VerticalScrollBar.Name = ""
        CType(Me._fpsComponents_4.VerticalScrollBar, FarPoint.Win.Spread.FpScrollBar).Renderer = DefaultScrollBarRenderer10
        Me._fpsComponents_4.VerticalScrollBar.TabIndex = 11
        Me._fpsComponents_4.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me._fpsComponents_4.VisualStyles = FarPoint.Win.VisualStyles.On
        Me._fpsComponents_4_Sheet1.Reset()
        Me._fpsComponents_4_Sheet1.SheetName = "Sheet1"
        Me._fpsComponents_4_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me._fpsComponents_4_Sheet1.ColumnCount = 4
        Me._fpsComponents_4_Sheet1.RowCount = 1
        CType(Me._fpsComponents_4_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me._fpsComponents_4_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        CType(Me._fpsComponents_4_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).Width = 64.0!
        Me._fpsComponents_4_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_4_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsComponents_4_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_4_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me._fpsComponents_4_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        CType(Me._fpsComponents_4_Sheet1.ColumnHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me._fpsComponents_4_Sheet1.ColumnHeader.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsComponents_4_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_4_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsComponents_4_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me._fpsComponents_4_Sheet1.ColumnHeader.Visible = False
        CType(Me._fpsComponents_4_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me._fpsComponents_4_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        CType(Me._fpsComponents_4_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).Width = 64.0!
        Me._fpsComponents_4_Sheet1.Columns.Get(0).Width = 126.0!
        Me._fpsComponents_4_Sheet1.Columns.Get(1).Width = 78.0!
        Me._fpsComponents_4_Sheet1.Columns.Get(2).Width = 74.0!
        Me._fpsComponents_4_Sheet1.Columns.Get(3).Width = 84.0!
        Me._fpsComponents_4_Sheet1.DefaultStyleName = "Text574634393388820918121"
        Me._fpsComponents_4_Sheet1.PrintInfo.JobName = "Over V&ertical Lines Only"
        Me._fpsComponents_4_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        CType(Me._fpsComponents_4_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me._fpsComponents_4_Sheet1.RowHeader.Columns.Get(0).Width = 18.0!
        Me._fpsComponents_4_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_4_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        CType(Me._fpsComponents_4_Sheet1.RowHeader.Rows.Default, FarPoint.Win.Spread.Row).Resizable = False
        CType(Me._fpsComponents_4_Sheet1.Rows.Default, FarPoint.Win.Spread.Row).Height = 16.0!
        CType(Me._fpsComponents_4_Sheet1.Rows.Default, FarPoint.Win.Spread.Row).Resizable = False
        Me._fpsComponents_4_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me._fpsComponents_4_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsComponents_4_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me._fpsComponents_4_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me._txtTotPerParaffin_4.AcceptsReturn = True
        Me._txtTotPerParaffin_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerParaffin_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerParaffin_4.Enabled = False
        Me._txtTotPerParaffin_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerParaffin_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerParaffin.SetIndex(Me._txtTotPerParaffin_4, CType(4, Short))
        Me._txtTotPerParaffin_4.Location = New System.Drawing.Point(228, 360)
        Me._txtTotPerParaffin_4.MaxLength = 0
        Me._txtTotPerParaffin_4.Name = "_txtTotPerParaffin_4"
        Me._txtTotPerParaffin_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerParaffin_4.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerParaffin_4.TabIndex = 102
        Me._txtTotPerLiq_4.AcceptsReturn = True
        Me._txtTotPerLiq_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerLiq_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerLiq_4.Enabled = False
        Me._txtTotPerLiq_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerLiq_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerLiq.SetIndex(Me._txtTotPerLiq_4, CType(4, Short))
        Me._txtTotPerLiq_4.Location = New System.Drawing.Point(302, 360)
        Me._txtTotPerLiq_4.MaxLength = 0
        Me._txtTotPerLiq_4.Name = "_txtTotPerLiq_4"
        Me._txtTotPerLiq_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerLiq_4.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerLiq_4.TabIndex = 93
        Me._txtTotPerGas_4.AcceptsReturn = True
        Me._txtTotPerGas_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtTotPerGas_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTotPerGas_4.Enabled = False
        Me._txtTotPerGas_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotPerGas_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotPerGas.SetIndex(Me._txtTotPerGas_4, CType(4, Short))
        Me._txtTotPerGas_4.Location = New System.Drawing.Point(154, 360)
        Me._txtTotPerGas_4.MaxLength = 0
        Me._txtTotPerGas_4.Name = "_txtTotPerGas_4"
        Me._txtTotPerGas_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTotPerGas_4.Size = New System.Drawing.Size(69, 20)
        Me._txtTotPerGas_4.TabIndex = 92
        Me._cboSeparatorLiquid_4.BackColor = System.Drawing.SystemColors.Control
        Me._cboSeparatorLiquid_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSeparatorLiquid_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSeparatorLiquid_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboSeparatorLiquid_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSeparatorLiquid.SetIndex(Me._cboSeparatorLiquid_4, CType(4, Short))
        Me._cboSeparatorLiquid_4.Location = New System.Drawing.Point(301, 60)
        Me._cboSeparatorLiquid_4.Name = "_cboSeparatorLiquid_4"
        Me._cboSeparatorLiquid_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSeparatorLiquid_4.Size = New System.Drawing.Size(84, 22)
        Me._cboSeparatorLiquid_4.TabIndex = 55
        Me._cboSeparatorGas_4.BackColor = System.Drawing.SystemColors.Control
        Me._cboSeparatorGas_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cboSeparatorGas_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboSeparatorGas_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cboSeparatorGas_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSeparatorGas.SetIndex(Me._cboSeparatorGas_4, CType(4, Short))
        Me._cboSeparatorGas_4.Location = New System.Drawing.Point(151, 60)
        Me._cboSeparatorGas_4.Name = "_cboSeparatorGas_4"
        Me._cboSeparatorGas_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cboSeparatorGas_4.Size = New System.Drawing.Size(77, 22)
        Me._cboSeparatorGas_4.TabIndex = 54
        Me._cmdDelete_4.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDelete_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDelete_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdDelete_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.SetIndex(Me._cmdDelete_4, CType(4, Short))
        Me._cmdDelete_4.Location = New System.Drawing.Point(4, 36)
        Me._cmdDelete_4.Name = "_cmdDelete_4"
        Me._cmdDelete_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDelete_4.Size = New System.Drawing.Size(148, 21)
        Me._cmdDelete_4.TabIndex = 53
        Me._cmdDelete_4.Text = "Component &Delete"
        Me._cmdDelete_4.UseVisualStyleBackColor = False
        Me._cmdInsert_4.BackColor = System.Drawing.SystemColors.Control
        Me._cmdInsert_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdInsert_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmdInsert_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInsert.SetIndex(Me._cmdInsert_4, CType(4, Short))
        Me._cmdInsert_4.Location = New System.Drawing.Point(4, 12)
        Me._cmdInsert_4.Name = "_cmdInsert_4"
        Me._cmdInsert_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdInsert_4.Size = New System.Drawing.Size(148, 21)
        Me._cmdInsert_4.TabIndex = 52
        Me._cmdInsert_4.Text = "Component &Insert"
        Me._cmdInsert_4.UseVisualStyleBackColor = False
        Me._lblParaffin_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblParaffin_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblParaffin_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParaffin_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParaffin_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParaffin.SetIndex(Me._lblParaffin_4, CType(4, Short))
        Me._lblParaffin_4.Location = New System.Drawing.Point(227, 60)
        Me._lblParaffin_4.Name = "_lblParaffin_4"
        Me._lblParaffin_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParaffin_4.Size = New System.Drawing.Size(74, 20)
        Me._lblParaffin_4.TabIndex = 104
        Me.lblnParaffins.BackColor = System.Drawing.Color.Transparent
        Me.lblnParaffins.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblnParaffins.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnParaffins.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblnParaffins.Location = New System.Drawing.Point(232, 30)
        Me.lblnParaffins.Name = "lblnParaffins"
        Me.lblnParaffins.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblnParaffins.Size = New System.Drawing.Size(66, 31)
        Me.lblnParaffins.TabIndex = 99
        Me.lblnParaffins.Text = "n-Paraffins"
        Me.lblnParaffins.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSeparatorLiquid_4.BackColor = System.Drawing.Color.Transparent
        Me._lblSeparatorLiquid_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSeparatorLiquid_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSeparatorLiquid_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSeparatorLiquid.SetIndex(Me._lblSeparatorLiquid_4, CType(4, Short))
        Me._lblSeparatorLiquid_4.Location = New System.Drawing.Point(306, 31)
        Me._lblSeparatorLiquid_4.Name = "_lblSeparatorLiquid_4"
        Me._lblSeparatorLiquid_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSeparatorLiquid_4.Size = New System.Drawing.Size(77, 29)
        Me._lblSeparatorLiquid_4.TabIndex = 97
        Me._lblSeparatorLiquid_4.Text = "Other Liquid Components"
        Me._lblSeparatorLiquid_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblSeparatorGas_4.BackColor = System.Drawing.Color.Transparent
        Me._lblSeparatorGas_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSeparatorGas_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSeparatorGas_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSeparatorGas.SetIndex(Me._lblSeparatorGas_4, CType(4, Short))
        Me._lblSeparatorGas_4.Location = New System.Drawing.Point(162, 43)
        Me._lblSeparatorGas_4.Name = "_lblSeparatorGas_4"
        Me._lblSeparatorGas_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSeparatorGas_4.Size = New System.Drawing.Size(47, 13)
        Me._lblSeparatorGas_4.TabIndex = 96
        Me._lblSeparatorGas_4.Text = "Gas"
        Me._lblSeparatorGas_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._lblTotalPer_4.BackColor = System.Drawing.Color.Transparent
        Me._lblTotalPer_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTotalPer_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotalPer_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalPer.SetIndex(Me._lblTotalPer_4, CType(4, Short))
        Me._lblTotalPer_4.Location = New System.Drawing.Point(13, 362)
        Me._lblTotalPer_4.Name = "_lblTotalPer_4"
        Me._lblTotalPer_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTotalPer_4.Size = New System.Drawing.Size(125, 17)
        Me._lblTotalPer_4.TabIndex = 95
        Me._lblTotalPer_4.Text = "Total    %"
        Me._lblTotalPer_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblComponents_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblComponents_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblComponents_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblComponents_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblComponents_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblComponents.SetIndex(Me._lblComponents_4, CType(4, Short))
        Me._lblComponents_4.Location = New System.Drawing.Point(4, 60)
        Me._lblComponents_4.Name = "_lblComponents_4"
        Me._lblComponents_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblComponents_4.Size = New System.Drawing.Size(147, 21)
        Me._lblComponents_4.TabIndex = 94
        Me._lblComponents_4.Text = "Components"
        Me._lblComponents_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.fraCommon.BackColor = System.Drawing.SystemColors.Control
        Me.fraCommon.Controls.Add(Me._fpsDefCuts_1)
        Me.fraCommon.Controls.Add(Me._fpsDefCuts_0)
        Me.fraCommon.Controls.Add(Me.frame6)
        Me.fraCommon.Controls.Add(Me.fraRecombFluid)
        Me.fraCommon.Controls.Add(Me.frame5)
        Me.fraCommon.Controls.Add(Me.frame4)
        Me.fraCommon.Controls.Add(Me.frame1)
        Me.fraCommon.Controls.Add(Me.frame2)
        Me.fraCommon.Controls.Add(Me.frame3)
        Me.fraCommon.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraCommon.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCommon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCommon.Location = New System.Drawing.Point(12, 52)
        Me.fraCommon.Name = "fraCommon"
        Me.fraCommon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCommon.Size = New System.Drawing.Size(691, 515)
        Me.fraCommon.TabIndex = 3
        Me.fraCommon.Text = "FrameCommon"
        Me._fpsDefCuts_1.AccessibleDescription = ""
        Me._fpsDefCuts_1.AllowUndo = False
        Me._fpsDefCuts_1.AutoClipboard = False
        Me._fpsDefCuts_1.BackColor = System.Drawing.Color.White
        Me._fpsDefCuts_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._fpsDefCuts_1.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me._fpsDefCuts_1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsDefCuts_1.EditModeReplace = True
        Me._fpsDefCuts_1.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me._fpsDefCuts_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CType(Me._fpsDefCuts_1.HorizontalScrollBar, FarPoint.Win.Spread.FpScrollBar).Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsDefCuts_1.HorizontalScrollBar.Name = ""
        CType(Me._fpsDefCuts_1.HorizontalScrollBar, FarPoint.Win.Spread.FpScrollBar).Renderer = DefaultScrollBarRenderer11
        Me._fpsDefCuts_1.HorizontalScrollBar.TabIndex = 12
        Me._fpsDefCuts_1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me._fpsDefCuts_1.Location = New System.Drawing.Point(553, 151)
        Me._fpsDefCuts_1.Name = "_fpsDefCuts_1"
        NamedStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle15.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle15.Parent = "DataAreaDefault"
        TextCellType10.MaxLength = 32000
        NamedStyle16.CellType = TextCellType10
        NamedStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle16.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle16.Parent = "DataAreaDefault"
        NamedStyle16.Renderer = TextCellType10
        Me._fpsDefCuts_1.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle15, NamedStyle16})
        Me._fpsDefCuts_1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsDefCuts_1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me._fpsDefCuts_1_Sheet1})
        Me._fpsDefCuts_1.Size = New System.Drawing.Size(126, 36)
        Me._fpsDefCuts_1.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me._fpsDefCuts_1.TabIndex = 143
        Me._fpsDefCuts_1.TabStripRatio = 0.6!
        TipAppearance10.BackColor = System.Drawing.SystemColors.Info
        TipAppearance10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance10.ForeColor = System.Drawing.SystemColors.InfoText
        Me._fpsDefCuts_1.TextTipAppearance = TipAppearance10
        CType(Me._fpsDefCuts_1.VerticalScrollBar, FarPoint.Win.Spread.FpScrollBar).Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me._fpsDefCuts_1.VerticalScrollBar.Name = ""
        CType(Me._fpsDefCuts_1.VerticalScrollBar, FarPoint.Win.Spread.FpScrollBar).Renderer = DefaultScrollBarRenderer12
        Me._fpsDefCuts_1.VerticalScrollBar.TabIndex = 13
        Me._fpsDefCuts_1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me._fpsDefCuts_1.VisualStyles = FarPoint.Win.VisualStyles.On
        Me._fpsDefCuts_1_Sheet1.Reset()
        Me._fpsDefCuts_1_Sheet1.SheetName = "Sheet1"
        Me._fpsDefCuts_1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me._fpsDefCuts_1_Sheet1.ColumnCount = 1
        Me._fpsDefCuts_1_Sheet1.RowCount = 1
        Me._fpsDefCuts_1_Sheet1.AutoCalculation = False
        Me._fpsDefCuts_1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        CType(Me._fpsDefCuts_1_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me._fpsDefCuts_1_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        CType(Me._fpsDefCuts_1_Sheet1.ColumnFooter.Columns.Default, FarPoint.Win.Spread.Column).Width = 64.0!
        Me._fpsDefCuts_1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsDefCuts_1_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsDefCuts_1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsDefCuts_1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me._fpsDefCuts_1_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me._fpsDefCuts_1_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fpsDefCuts_1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Carbon numbers"
        CType(Me._fpsDefCuts_1_Sheet1.ColumnHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me._fpsDefCuts_1_Sheet1.ColumnHeader.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me._fpsDefCuts_1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsDefCuts_1_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me._fpsDefCuts_1_Sheet1.ColumnHeader.Rows.Get(0).Height = 18.0!
        CType(Me._fpsDefCuts_1_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        CType(Me._fpsDefCuts_1_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        CType(Me._fpsDefCuts_1_Sheet1.Columns.Default, FarPoint.Win.Spread.Column).Width = 64.0!
        Me._fpsDefCuts_1_Sheet1.Columns.Get(0).Label = "Carbon numbers"
        Me._fpsDefCuts_1_Sheet1.Columns.Get(0).Width = 141.0!
        Me._fpsDefCuts_1_Sheet1.DefaultStyleName = "Text517634393444366227971"
        CType(Me._fpsDefCuts_1_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me._fpsDefCuts_1_Sheet1.RowHeader.Columns.Get(0).Width = 22.0!
        Me._fpsDefCuts_1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsDefCuts_1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        CType(Me._fpsDefCuts_1_Sheet1.RowHeader.Rows.Default, FarPoint.Win.Spread.Row).Resizable = False
        Me._fpsDefCuts_1_Sheet1.RowHeader.Visible = False
        CType(Me._fpsDefCuts_1_Sheet1.Rows.Default, FarPoint.Win.Spread.Row).Height = 16.0!
        CType(Me._fpsDefCuts_1_Sheet1.Rows.Default, FarPoint.Win.Spread.Row).Resizable = False
        Me._fpsDefCuts_1_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me._fpsDefCuts_1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me._fpsDefCuts_1_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me._fpsDefCuts_1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me._fpsDefCuts_0.AccessibleDescription = ""
        Me._fpsDefCuts_0.AllowUndo = False
        Me._fpsDefCuts_0.AutoClipboard = False
        Me._fpsDefCuts_0.BackColor = System.Drawing.Color.White
        Me._fpsDefCuts_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._fpsDefCuts_0.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me._fpsDefCuts_0.EditModeReplace = True
        Me._fpsDefCuts_0.FocusRenderer = DefaultFocusIndicatorRenderer1
    End Sub

End Class
