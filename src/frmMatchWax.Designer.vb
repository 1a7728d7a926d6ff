<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMatchWax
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
    Public WithEvents cmdClear As System.Windows.Forms.Button
    Public WithEvents _optWaxRelativeTo_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optWaxRelativeTo_0 As System.Windows.Forms.RadioButton
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdUnits As System.Windows.Forms.Button
    Public WithEvents cmdMatch As System.Windows.Forms.Button
	Public WithEvents optWaxRelativeTo As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim fpsData_NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color400634418564789120750", "DataAreaDefault")
        Dim fpsData_NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text558634418564789120750", "DataAreaDefault")
        Dim fpsData_NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Style1")
        Dim fpsData_NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Style2")
        Dim fpsData_NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text1123634418564789433250")
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim fpsData_NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ComboEx1188634418564789433250")
        Dim ComboBoxCellType9 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComboBoxCellType8 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Me.cmdClear = New System.Windows.Forms.Button
        Me._optWaxRelativeTo_1 = New System.Windows.Forms.RadioButton
        Me._optWaxRelativeTo_0 = New System.Windows.Forms.RadioButton
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdUnits = New System.Windows.Forms.Button
        Me.cmdMatch = New System.Windows.Forms.Button
        Me.optWaxRelativeTo = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.fpsData = New FarPoint.Win.Spread.FpSpread
        Me.fpsData_Sheet1 = New FarPoint.Win.Spread.SheetView
        CType(Me.optWaxRelativeTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsData_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClear.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClear.Location = New System.Drawing.Point(12, 324)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClear.Size = New System.Drawing.Size(69, 21)
        Me.cmdClear.TabIndex = 3
        Me.cmdClear.Text = "&Clear"
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        '_optWaxRelativeTo_1
        '
        Me._optWaxRelativeTo_1.BackColor = System.Drawing.SystemColors.Control
        Me._optWaxRelativeTo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optWaxRelativeTo_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optWaxRelativeTo_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWaxRelativeTo.SetIndex(Me._optWaxRelativeTo_1, CType(1, Short))
        Me._optWaxRelativeTo_1.Location = New System.Drawing.Point(68, 40)
        Me._optWaxRelativeTo_1.Name = "_optWaxRelativeTo_1"
        Me._optWaxRelativeTo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optWaxRelativeTo_1.Size = New System.Drawing.Size(233, 25)
        Me._optWaxRelativeTo_1.TabIndex = 2
        Me._optWaxRelativeTo_1.TabStop = True
        Me._optWaxRelativeTo_1.Text = "Wax as % of total material"
        Me._optWaxRelativeTo_1.UseVisualStyleBackColor = False
        '
        '_optWaxRelativeTo_0
        '
        Me._optWaxRelativeTo_0.BackColor = System.Drawing.SystemColors.Control
        Me._optWaxRelativeTo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optWaxRelativeTo_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optWaxRelativeTo_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWaxRelativeTo.SetIndex(Me._optWaxRelativeTo_0, CType(0, Short))
        Me._optWaxRelativeTo_0.Location = New System.Drawing.Point(68, 16)
        Me._optWaxRelativeTo_0.Name = "_optWaxRelativeTo_0"
        Me._optWaxRelativeTo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optWaxRelativeTo_0.Size = New System.Drawing.Size(233, 25)
        Me._optWaxRelativeTo_0.TabIndex = 1
        Me._optWaxRelativeTo_0.TabStop = True
        Me._optWaxRelativeTo_0.Text = "Wax as % of oil + wax phases"
        Me._optWaxRelativeTo_0.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(296, 324)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(69, 21)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdUnits
        '
        Me.cmdUnits.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUnits.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUnits.Location = New System.Drawing.Point(202, 324)
        Me.cmdUnits.Name = "cmdUnits"
        Me.cmdUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUnits.Size = New System.Drawing.Size(69, 21)
        Me.cmdUnits.TabIndex = 5
        Me.cmdUnits.Text = "&Units"
        Me.cmdUnits.UseVisualStyleBackColor = False
        '
        'cmdMatch
        '
        Me.cmdMatch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMatch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMatch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMatch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMatch.Location = New System.Drawing.Point(107, 324)
        Me.cmdMatch.Name = "cmdMatch"
        Me.cmdMatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMatch.Size = New System.Drawing.Size(69, 21)
        Me.cmdMatch.TabIndex = 4
        Me.cmdMatch.Text = "&Match"
        Me.cmdMatch.UseVisualStyleBackColor = False
        '
        'fpsData
        '
        Me.fpsData.AccessibleDescription = "fpsData, Sheet1, Row 0, Column 0, "
        Me.fpsData.AllowUndo = False
        Me.fpsData.BackColor = System.Drawing.Color.White
        Me.fpsData.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsData.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsData.EditModeReplace = True
        Me.fpsData.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Me.fpsData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpsData.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsData.HorizontalScrollBar.Name = ""
        Me.fpsData.HorizontalScrollBar.Renderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me.fpsData.HorizontalScrollBar.TabIndex = 24
        Me.fpsData.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.fpsData.Location = New System.Drawing.Point(4, 76)
        Me.fpsData.Name = "fpsData"
        fpsData_NamedStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        fpsData_NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        fpsData_NamedStyle1.Parent = "DataAreaDefault"
        TextCellType5.MaxLength = 32000
        fpsData_NamedStyle2.CellType = TextCellType5
        fpsData_NamedStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        fpsData_NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        fpsData_NamedStyle2.Parent = "DataAreaDefault"
        fpsData_NamedStyle2.Renderer = TextCellType5
        fpsData_NamedStyle3.Locked = True
        fpsData_NamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        fpsData_NamedStyle4.Locked = False
        fpsData_NamedStyle4.NoteIndicatorColor = System.Drawing.Color.Red
        TextCellType3.MaxLength = 32000
        fpsData_NamedStyle5.CellType = TextCellType3
        fpsData_NamedStyle5.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        fpsData_NamedStyle5.Locked = True
        fpsData_NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
        fpsData_NamedStyle5.Renderer = TextCellType3
        fpsData_NamedStyle5.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType9.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter
        ComboBoxCellType9.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType9.MaxDrop = 6
        ComboBoxCellType9.MaxLength = 150
        fpsData_NamedStyle6.CellType = ComboBoxCellType9
        fpsData_NamedStyle6.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        fpsData_NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
        fpsData_NamedStyle6.Renderer = ComboBoxCellType9
        fpsData_NamedStyle6.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsData.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {fpsData_NamedStyle1, fpsData_NamedStyle2, fpsData_NamedStyle3, fpsData_NamedStyle4, fpsData_NamedStyle5, fpsData_NamedStyle6})
        Me.fpsData.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsData_Sheet1})
        Me.fpsData.Size = New System.Drawing.Size(363, 235)
        Me.fpsData.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsData.TabIndex = 8
        Me.fpsData.TabStripRatio = 0.6
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpsData.TextTipAppearance = TipAppearance1
        Me.fpsData.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsData.VerticalScrollBar.Name = ""
        Me.fpsData.VerticalScrollBar.Renderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Me.fpsData.VerticalScrollBar.TabIndex = 25
        Me.fpsData.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'fpsData_Sheet1
        '
        Me.fpsData_Sheet1.Reset()
        Me.fpsData_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsData_Sheet1.ColumnCount = 4
        Me.fpsData_Sheet1.ColumnHeader.RowCount = 2
        Me.fpsData_Sheet1.RowCount = 1
        Me.fpsData_Sheet1.Cells.Get(0, 0).Locked = True
        TextCellType4.MaxLength = 32000
        Me.fpsData_Sheet1.Cells.Get(0, 1).CellType = TextCellType4
        Me.fpsData_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.fpsData_Sheet1.Cells.Get(0, 1).Locked = True
        Me.fpsData_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType6.MaxLength = 32000
        Me.fpsData_Sheet1.Cells.Get(0, 2).CellType = TextCellType6
        Me.fpsData_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.fpsData_Sheet1.Cells.Get(0, 2).Locked = True
        Me.fpsData_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType8.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter
        ComboBoxCellType8.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType8.MaxDrop = 6
        ComboBoxCellType8.MaxLength = 150
        Me.fpsData_Sheet1.Cells.Get(0, 3).CellType = ComboBoxCellType8
        Me.fpsData_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.fpsData_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.fpsData_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.fpsData_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.fpsData_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me.fpsData_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsData_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsData_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsData_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpsData_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsData_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 4
        Me.fpsData_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Experimental data"
        Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Temperature"
        Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Pressure"
        Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Wax"
        Me.fpsData_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.fpsData_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.fpsData_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsData_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsData_Sheet1.ColumnHeader.Rows.Get(1).Height = 16.0!
        Me.fpsData_Sheet1.Columns.Default.Resizable = False
        Me.fpsData_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.fpsData_Sheet1.Columns.Default.Width = 64.0!
        Me.fpsData_Sheet1.Columns.Get(0).StyleName = "Style1"
        Me.fpsData_Sheet1.Columns.Get(0).Width = 34.0!
        Me.fpsData_Sheet1.Columns.Get(1).Label = "Temperature"
        Me.fpsData_Sheet1.Columns.Get(1).StyleName = "Style2"
        Me.fpsData_Sheet1.Columns.Get(1).Width = 90.0!
        Me.fpsData_Sheet1.Columns.Get(2).Label = "Pressure"
        Me.fpsData_Sheet1.Columns.Get(2).StyleName = "Style2"
        Me.fpsData_Sheet1.Columns.Get(2).Width = 88.0!
        Me.fpsData_Sheet1.Columns.Get(3).Label = "Wax"
        Me.fpsData_Sheet1.Columns.Get(3).Width = 101.0!
        Me.fpsData_Sheet1.DefaultStyleName = "Text558634418564789120750"
        Me.fpsData_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.fpsData_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsData_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsData_Sheet1.RowHeader.Columns.Get(0).Width = 19.0!
        Me.fpsData_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsData_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpsData_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.fpsData_Sheet1.RowHeader.Visible = False
        Me.fpsData_Sheet1.Rows.Default.Height = 15.0!
        Me.fpsData_Sheet1.Rows.Default.Resizable = False
        Me.fpsData_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.fpsData_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsData_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpsData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmMatchWax
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(382, 377)
        Me.Controls.Add(Me.fpsData)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me._optWaxRelativeTo_1)
        Me.Controls.Add(Me._optWaxRelativeTo_0)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdUnits)
        Me.Controls.Add(Me.cmdMatch)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(112, 101)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMatchWax"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Match Wax Data"
        CType(Me.optWaxRelativeTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fpsData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsData_Sheet1 As FarPoint.Win.Spread.SheetView
#End Region
End Class
