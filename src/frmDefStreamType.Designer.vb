<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDefStreamType
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
		Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
		Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color393634419355006389702", "DataAreaDefault")
		Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text501634419355007483452", "DataAreaDefault")
		Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
		Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CheckBox704634419355007639702")
		Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
		Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Style1")
		Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
		Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
		Me.cmdClose = New System.Windows.Forms.Button
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdDefineStreamType = New System.Windows.Forms.Button
		Me._optStreamType_0 = New System.Windows.Forms.RadioButton
		Me.txtStreamName = New System.Windows.Forms.TextBox
		Me._optStreamType_1 = New System.Windows.Forms.RadioButton
		Me.fraStreamType = New System.Windows.Forms.GroupBox
		Me.lblStreamTypeName = New System.Windows.Forms.Label
		Me.optStreamType = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.fraComponents = New System.Windows.Forms.GroupBox
		Me.fpsComponentsName = New FarPoint.Win.Spread.FpSpread
		Me.fpsComponentsName_Sheet1 = New FarPoint.Win.Spread.SheetView
		Me.fraStreamType.SuspendLayout()
		CType(Me.optStreamType, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraComponents.SuspendLayout()
		CType(Me.fpsComponentsName, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fpsComponentsName_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(154, 174)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(57, 23)
		Me.cmdClose.TabIndex = 3
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'cmdDefineStreamType
		'
		Me.cmdDefineStreamType.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDefineStreamType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDefineStreamType.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDefineStreamType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDefineStreamType.Location = New System.Drawing.Point(8, 174)
		Me.cmdDefineStreamType.Name = "cmdDefineStreamType"
		Me.cmdDefineStreamType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDefineStreamType.Size = New System.Drawing.Size(142, 23)
		Me.cmdDefineStreamType.TabIndex = 2
		Me.cmdDefineStreamType.Text = "&Define Stream Type"
		Me.cmdDefineStreamType.UseVisualStyleBackColor = False
		'
		'_optStreamType_0
		'
		Me._optStreamType_0.BackColor = System.Drawing.SystemColors.Control
		Me._optStreamType_0.Checked = True
		Me._optStreamType_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optStreamType_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optStreamType_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optStreamType.SetIndex(Me._optStreamType_0, CType(0, Short))
		Me._optStreamType_0.Location = New System.Drawing.Point(12, 20)
		Me._optStreamType_0.Name = "_optStreamType_0"
		Me._optStreamType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optStreamType_0.Size = New System.Drawing.Size(153, 17)
		Me._optStreamType_0.TabIndex = 1
		Me._optStreamType_0.TabStop = True
		Me._optStreamType_0.Text = "Selected components"
		Me._optStreamType_0.UseVisualStyleBackColor = False
		'
		'txtStreamName
		'
		Me.txtStreamName.AcceptsReturn = True
		Me.txtStreamName.BackColor = System.Drawing.SystemColors.Window
		Me.txtStreamName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStreamName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStreamName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtStreamName.Location = New System.Drawing.Point(14, 124)
		Me.txtStreamName.MaxLength = 40
		Me.txtStreamName.Name = "txtStreamName"
		Me.txtStreamName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStreamName.Size = New System.Drawing.Size(196, 23)
		Me.txtStreamName.TabIndex = 1
		'
		'_optStreamType_1
		'
		Me._optStreamType_1.BackColor = System.Drawing.SystemColors.Control
		Me._optStreamType_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optStreamType_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optStreamType_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optStreamType.SetIndex(Me._optStreamType_1, CType(1, Short))
		Me._optStreamType_1.Location = New System.Drawing.Point(12, 40)
		Me._optStreamType_1.Name = "_optStreamType_1"
		Me._optStreamType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optStreamType_1.Size = New System.Drawing.Size(151, 19)
		Me._optStreamType_1.TabIndex = 2
		Me._optStreamType_1.TabStop = True
		Me._optStreamType_1.Text = "All components"
		Me._optStreamType_1.UseVisualStyleBackColor = False
		'
		'fraStreamType
		'
		Me.fraStreamType.BackColor = System.Drawing.SystemColors.Control
		Me.fraStreamType.Controls.Add(Me._optStreamType_1)
		Me.fraStreamType.Controls.Add(Me._optStreamType_0)
		Me.fraStreamType.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraStreamType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraStreamType.Location = New System.Drawing.Point(10, 10)
		Me.fraStreamType.Name = "fraStreamType"
		Me.fraStreamType.Padding = New System.Windows.Forms.Padding(0)
		Me.fraStreamType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraStreamType.Size = New System.Drawing.Size(200, 81)
		Me.fraStreamType.TabIndex = 0
		Me.fraStreamType.TabStop = False
		Me.fraStreamType.Text = "Components in stream type"
		'
		'lblStreamTypeName
		'
		Me.lblStreamTypeName.BackColor = System.Drawing.SystemColors.Control
		Me.lblStreamTypeName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStreamTypeName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStreamTypeName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblStreamTypeName.Location = New System.Drawing.Point(12, 102)
		Me.lblStreamTypeName.Name = "lblStreamTypeName"
		Me.lblStreamTypeName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStreamTypeName.Size = New System.Drawing.Size(126, 18)
		Me.lblStreamTypeName.TabIndex = 5
		Me.lblStreamTypeName.Text = "Name of stream type"
		Me.lblStreamTypeName.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'fraComponents
		'
		Me.fraComponents.Controls.Add(Me.fpsComponentsName)
		Me.fraComponents.ForeColor = System.Drawing.Color.Black
		Me.fraComponents.Location = New System.Drawing.Point(216, 8)
		Me.fraComponents.Name = "fraComponents"
		Me.fraComponents.Size = New System.Drawing.Size(233, 187)
		Me.fraComponents.TabIndex = 4
		Me.fraComponents.TabStop = False
		Me.fraComponents.Text = "Components"
		'
		'fpsComponentsName
		'
		Me.fpsComponentsName.AccessibleDescription = ""
		Me.fpsComponentsName.AllowUndo = False
		Me.fpsComponentsName.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
		Me.fpsComponentsName.FocusRenderer = DefaultFocusIndicatorRenderer1
		Me.fpsComponentsName.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
		Me.fpsComponentsName.HorizontalScrollBar.Name = ""
		Me.fpsComponentsName.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
		Me.fpsComponentsName.HorizontalScrollBar.TabIndex = 4
		Me.fpsComponentsName.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
		Me.fpsComponentsName.Location = New System.Drawing.Point(8, 15)
		Me.fpsComponentsName.Name = "fpsComponentsName"
		NamedStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
		NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
		NamedStyle1.Parent = "DataAreaDefault"
		TextCellType1.MaxLength = 32000
		NamedStyle2.CellType = TextCellType1
		NamedStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
		NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
		NamedStyle2.Parent = "DataAreaDefault"
		NamedStyle2.Renderer = TextCellType1
		NamedStyle4.CellType = CheckBoxCellType2
		NamedStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
		NamedStyle4.NoteIndicatorColor = System.Drawing.Color.Red
		NamedStyle4.Renderer = CheckBoxCellType2
		NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		NamedStyle5.Locked = True
		NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
		Me.fpsComponentsName.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle4, NamedStyle5})
		Me.fpsComponentsName.RetainSelectionBlock = False
		Me.fpsComponentsName.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
		Me.fpsComponentsName.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsComponentsName_Sheet1})
		Me.fpsComponentsName.Size = New System.Drawing.Size(217, 163)
		Me.fpsComponentsName.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
		Me.fpsComponentsName.TabIndex = 0
		Me.fpsComponentsName.TabStripRatio = 0.6R
		TipAppearance1.BackColor = System.Drawing.SystemColors.Info
		TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
		TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
		Me.fpsComponentsName.TextTipAppearance = TipAppearance1
		Me.fpsComponentsName.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
		Me.fpsComponentsName.VerticalScrollBar.Name = ""
		Me.fpsComponentsName.VerticalScrollBar.Renderer = DefaultScrollBarRenderer3
		Me.fpsComponentsName.VerticalScrollBar.TabIndex = 5
		Me.fpsComponentsName.VisualStyles = FarPoint.Win.VisualStyles.Off
		'
		'fpsComponentsName_Sheet1
		'
		Me.fpsComponentsName_Sheet1.Reset()
		Me.fpsComponentsName_Sheet1.SheetName = "Sheet1"
		'Formulas and custom names must be loaded with R1C1 reference style
		Me.fpsComponentsName_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
		Me.fpsComponentsName_Sheet1.ColumnCount = 2
		Me.fpsComponentsName_Sheet1.RowCount = 1
		Me.fpsComponentsName_Sheet1.Cells.Get(0, 0).Value = 0
		Me.fpsComponentsName_Sheet1.ColumnFooter.Columns.Default.Resizable = False
		Me.fpsComponentsName_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
		Me.fpsComponentsName_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
		Me.fpsComponentsName_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
		Me.fpsComponentsName_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
		Me.fpsComponentsName_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
		Me.fpsComponentsName_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
		Me.fpsComponentsName_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
		Me.fpsComponentsName_Sheet1.ColumnHeader.Columns.Default.Resizable = False
		Me.fpsComponentsName_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
		Me.fpsComponentsName_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
		Me.fpsComponentsName_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
		Me.fpsComponentsName_Sheet1.ColumnHeader.Visible = False
		Me.fpsComponentsName_Sheet1.Columns.Default.Resizable = False
		Me.fpsComponentsName_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
		Me.fpsComponentsName_Sheet1.Columns.Default.Width = 64.0!
		Me.fpsComponentsName_Sheet1.Columns.Get(0).StyleName = "CheckBox704634419355007639702"
		Me.fpsComponentsName_Sheet1.Columns.Get(0).Width = 27.0!
		Me.fpsComponentsName_Sheet1.Columns.Get(1).StyleName = "Style1"
		Me.fpsComponentsName_Sheet1.Columns.Get(1).Width = 200.0!
		Me.fpsComponentsName_Sheet1.DefaultStyleName = "Text501634419355007483452"
		Me.fpsComponentsName_Sheet1.RowHeader.Columns.Default.Resizable = False
		Me.fpsComponentsName_Sheet1.RowHeader.Columns.Get(0).Width = 32.0!
		Me.fpsComponentsName_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
		Me.fpsComponentsName_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
		Me.fpsComponentsName_Sheet1.RowHeader.Rows.Default.Resizable = False
		Me.fpsComponentsName_Sheet1.RowHeader.Visible = False
		Me.fpsComponentsName_Sheet1.Rows.Default.Height = 15.0!
		Me.fpsComponentsName_Sheet1.Rows.Default.Resizable = False
		Me.fpsComponentsName_Sheet1.Rows.Get(0).Height = 17.0!
		Me.fpsComponentsName_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
		Me.fpsComponentsName_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
		Me.fpsComponentsName_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
		Me.fpsComponentsName_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
		'
		'frmDefStreamType
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(459, 211)
		Me.Controls.Add(Me.fraComponents)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdDefineStreamType)
		Me.Controls.Add(Me.txtStreamName)
		Me.Controls.Add(Me.fraStreamType)
		Me.Controls.Add(Me.lblStreamTypeName)
		Me.Font = New System.Drawing.Font("Arial", 8.0!)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDefStreamType"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Define Stream Type"
		Me.fraStreamType.ResumeLayout(False)
		CType(Me.optStreamType, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraComponents.ResumeLayout(False)
		CType(Me.fpsComponentsName, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fpsComponentsName_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdDefineStreamType As System.Windows.Forms.Button
	Public WithEvents _optStreamType_0 As System.Windows.Forms.RadioButton
    Public WithEvents optStreamType As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents txtStreamName As System.Windows.Forms.TextBox
	Public WithEvents _optStreamType_1 As System.Windows.Forms.RadioButton
    Public WithEvents fraStreamType As System.Windows.Forms.GroupBox
    Public WithEvents lblStreamTypeName As System.Windows.Forms.Label
    Friend WithEvents fraComponents As System.Windows.Forms.GroupBox
    Public WithEvents fpsComponentsName As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsComponentsName_Sheet1 As FarPoint.Win.Spread.SheetView
#End Region
End Class
