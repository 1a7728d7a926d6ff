<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBIPSets
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        FormLoad_Routine()
    End Sub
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
	Public WithEvents CmdUnits As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents lblBIPSData As System.Windows.Forms.Label
	Public WithEvents lblNRTLData As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim NamedStyle11 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color400634400341473779296", "DataAreaDefault")
        Dim NamedStyle12 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text522634400341473828125", "DataAreaDefault")
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Style1")
        Dim CmdUnitsResource As System.ComponentModel.ComponentResourceManager
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim NamedStyle21 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color400634400345020468750", "DataAreaDefault")
        Dim NamedStyle22 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text522634400345020537109", "DataAreaDefault")
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType
        Dim NamedStyle23 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Style1")
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        CmdUnitsResource = New System.ComponentModel.ComponentResourceManager(GetType(frmBIPSets))
        Me.CmdUnits = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lblBIPSData = New System.Windows.Forms.Label
        Me.lblNRTLData = New System.Windows.Forms.Label
        Me.fpsBIPSData = New FarPoint.Win.Spread.FpSpread
        Me.fpsBIPSData_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.fpsNRTLData = New FarPoint.Win.Spread.FpSpread
        Me.fpsNRTLData_Sheet1 = New FarPoint.Win.Spread.SheetView
        CType(Me.fpsBIPSData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsBIPSData_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsNRTLData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsNRTLData_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdUnits
        '
        Me.CmdUnits.BackColor = System.Drawing.SystemColors.Control
        Me.CmdUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdUnits.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdUnits.Location = New System.Drawing.Point(120, 392)
        Me.CmdUnits.Name = "CmdUnits"
        Me.CmdUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdUnits.Size = New System.Drawing.Size(64, 23)
        Me.CmdUnits.TabIndex = 2
        Me.CmdUnits.Text = "Units"
        Me.CmdUnits.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(408, 392)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(64, 23)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(264, 392)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(64, 23)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'lblBIPSData
        '
        Me.lblBIPSData.AutoSize = True
        Me.lblBIPSData.BackColor = System.Drawing.SystemColors.Control
        Me.lblBIPSData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBIPSData.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBIPSData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBIPSData.Location = New System.Drawing.Point(262, 2)
        Me.lblBIPSData.Name = "lblBIPSData"
        Me.lblBIPSData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBIPSData.Size = New System.Drawing.Size(75, 14)
        Me.lblBIPSData.TabIndex = 5
        Me.lblBIPSData.Text = "Asymmetric"
        Me.lblBIPSData.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNRTLData
        '
        Me.lblNRTLData.AutoSize = True
        Me.lblNRTLData.BackColor = System.Drawing.SystemColors.Control
        Me.lblNRTLData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNRTLData.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNRTLData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNRTLData.Location = New System.Drawing.Point(265, 195)
        Me.lblNRTLData.Name = "lblNRTLData"
        Me.lblNRTLData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNRTLData.Size = New System.Drawing.Size(67, 14)
        Me.lblNRTLData.TabIndex = 4
        Me.lblNRTLData.Text = "Symmetric"
        Me.lblNRTLData.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'fpsBIPSData
        '
        Me.fpsBIPSData.AccessibleDescription = ""
        Me.fpsBIPSData.AllowUndo = False
        Me.fpsBIPSData.AutoClipboard = False
        Me.fpsBIPSData.ClipboardOptions = CType(0, FarPoint.Win.Spread.ClipboardOptions)
        Me.fpsBIPSData.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsBIPSData.EditModeReplace = True
        Me.fpsBIPSData.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsBIPSData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpsBIPSData.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsBIPSData.HorizontalScrollBar.Name = ""
        Me.fpsBIPSData.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.fpsBIPSData.HorizontalScrollBar.TabIndex = 6
        Me.fpsBIPSData.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpsBIPSData.Location = New System.Drawing.Point(12, 19)
        Me.fpsBIPSData.Name = "fpsBIPSData"
        NamedStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle11.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle11.Parent = "DataAreaDefault"
        TextCellType2 = New FarPoint.Win.Spread.CellType.TextCellType
        TextCellType2.MaxLength = 32000
        NamedStyle12.CellType = TextCellType2
        NamedStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle12.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle12.Parent = "DataAreaDefault"
        NamedStyle12.Renderer = TextCellType2
        NamedStyle2.Locked = True
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsBIPSData.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle11, NamedStyle12, NamedStyle2})
        Me.fpsBIPSData.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsBIPSData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsBIPSData_Sheet1})
        Me.fpsBIPSData.Size = New System.Drawing.Size(564, 172)
        Me.fpsBIPSData.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsBIPSData.TabIndex = 3
        Me.fpsBIPSData.TabStripRatio = 0.6
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpsBIPSData.TextTipAppearance = TipAppearance1
        Me.fpsBIPSData.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsBIPSData.VerticalScrollBar.Name = ""
        Me.fpsBIPSData.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.fpsBIPSData.VerticalScrollBar.TabIndex = 7
        Me.fpsBIPSData.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpsBIPSData.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.fpsBIPSData.SetViewportLeftColumn(0, 0, 2)
        Me.fpsBIPSData.SetActiveViewport(0, 0, -1)
        '
        'fpsBIPSData_Sheet1
        '
        Me.fpsBIPSData_Sheet1.Reset()
        Me.fpsBIPSData_Sheet1.SheetName = "Sheet1"
        Me.fpsBIPSData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsBIPSData_Sheet1.ColumnCount = 4
        Me.fpsBIPSData_Sheet1.RowCount = 1
        Me.fpsBIPSData_Sheet1.ColumnFooter.Columns.Default.Resizable = True
        Me.fpsBIPSData_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsBIPSData_Sheet1.ColumnFooter.Columns.Default.Width = 15.0!
        Me.fpsBIPSData_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsBIPSData_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsBIPSData_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsBIPSData_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpsBIPSData_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsBIPSData_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Order"
        Me.fpsBIPSData_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Order"
        Me.fpsBIPSData_Sheet1.ColumnHeader.Columns.Default.Resizable = True
        Me.fpsBIPSData_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsBIPSData_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsBIPSData_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsBIPSData_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.fpsBIPSData_Sheet1.Columns.Default.Resizable = True
        Me.fpsBIPSData_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsBIPSData_Sheet1.Columns.Default.Width = 15.0!
        Me.fpsBIPSData_Sheet1.Columns.Get(0).StyleName = "Style1"
        Me.fpsBIPSData_Sheet1.Columns.Get(0).Width = 112.0!
        Me.fpsBIPSData_Sheet1.Columns.Get(1).Label = "Order"
        Me.fpsBIPSData_Sheet1.Columns.Get(1).StyleName = "Style1"
        Me.fpsBIPSData_Sheet1.Columns.Get(1).Width = 70.0!
        Me.fpsBIPSData_Sheet1.Columns.Get(2).Width = 87.0!
        Me.fpsBIPSData_Sheet1.Columns.Get(3).Label = "Order"
        Me.fpsBIPSData_Sheet1.Columns.Get(3).Width = 272.0!
        Me.fpsBIPSData_Sheet1.DefaultStyleName = "Text522634400341473828125"
        Me.fpsBIPSData_Sheet1.FrozenColumnCount = 2
        Me.fpsBIPSData_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsBIPSData_Sheet1.RowHeader.Columns.Get(0).Width = 32.0!
        Me.fpsBIPSData_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsBIPSData_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpsBIPSData_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.fpsBIPSData_Sheet1.RowHeader.Visible = False
        Me.fpsBIPSData_Sheet1.Rows.Default.Height = 17.0!
        Me.fpsBIPSData_Sheet1.Rows.Default.Resizable = False
        Me.fpsBIPSData_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.fpsBIPSData_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsBIPSData_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpsBIPSData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'fpsNRTLData
        '
        Me.fpsNRTLData.AccessibleDescription = ""
        Me.fpsNRTLData.AllowUndo = False
        Me.fpsNRTLData.AutoClipboard = False
        Me.fpsNRTLData.ClipboardOptions = CType(0, FarPoint.Win.Spread.ClipboardOptions)
        Me.fpsNRTLData.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsNRTLData.EditModeReplace = True
        Me.fpsNRTLData.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsNRTLData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpsNRTLData.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsNRTLData.HorizontalScrollBar.Name = ""
        Me.fpsNRTLData.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.fpsNRTLData.HorizontalScrollBar.TabIndex = 2
        Me.fpsNRTLData.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpsNRTLData.Location = New System.Drawing.Point(12, 212)
        Me.fpsNRTLData.Name = "fpsNRTLData"
        NamedStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle21.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle21.Parent = "DataAreaDefault"
        TextCellType3 = New FarPoint.Win.Spread.CellType.TextCellType
        TextCellType3.MaxLength = 32000
        NamedStyle22.CellType = TextCellType3
        NamedStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle22.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle22.Parent = "DataAreaDefault"
        NamedStyle22.Renderer = TextCellType3
        NamedStyle23.Locked = True
        NamedStyle23.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsNRTLData.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle21, NamedStyle22, NamedStyle23})
        Me.fpsNRTLData.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsNRTLData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsNRTLData_Sheet1})
        Me.fpsNRTLData.Size = New System.Drawing.Size(564, 176)
        Me.fpsNRTLData.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsNRTLData.TabIndex = 4
        Me.fpsNRTLData.TabStripRatio = 0.6
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpsNRTLData.TextTipAppearance = TipAppearance2
        Me.fpsNRTLData.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsNRTLData.VerticalScrollBar.Name = ""
        Me.fpsNRTLData.VerticalScrollBar.Renderer = DefaultScrollBarRenderer4
        Me.fpsNRTLData.VerticalScrollBar.TabIndex = 3
        Me.fpsNRTLData.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpsNRTLData.VisualStyles = FarPoint.Win.VisualStyles.On
        Me.fpsNRTLData.SetViewportLeftColumn(0, 0, 2)
        Me.fpsNRTLData.SetActiveViewport(0, 0, -1)
        '
        'fpsNRTLData_Sheet1
        '
        Me.fpsNRTLData_Sheet1.Reset()
        Me.fpsNRTLData_Sheet1.SheetName = "Sheet1"
        Me.fpsNRTLData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsNRTLData_Sheet1.ColumnCount = 4
        Me.fpsNRTLData_Sheet1.RowCount = 1
        Me.fpsNRTLData_Sheet1.ColumnFooter.Columns.Default.Resizable = True
        Me.fpsNRTLData_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsNRTLData_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me.fpsNRTLData_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsNRTLData_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsNRTLData_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsNRTLData_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpsNRTLData_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsNRTLData_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Order"
        Me.fpsNRTLData_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Order"
        Me.fpsNRTLData_Sheet1.ColumnHeader.Columns.Default.Resizable = True
        Me.fpsNRTLData_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsNRTLData_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsNRTLData_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsNRTLData_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.fpsNRTLData_Sheet1.Columns.Default.Resizable = True
        Me.fpsNRTLData_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsNRTLData_Sheet1.Columns.Default.Width = 64.0!
        Me.fpsNRTLData_Sheet1.Columns.Get(0).StyleName = "Style1"
        Me.fpsNRTLData_Sheet1.Columns.Get(0).Width = 112.0!
        Me.fpsNRTLData_Sheet1.Columns.Get(1).Label = "Order"
        Me.fpsNRTLData_Sheet1.Columns.Get(1).StyleName = "Style1"
        Me.fpsNRTLData_Sheet1.Columns.Get(1).Width = 70.0!
        Me.fpsNRTLData_Sheet1.Columns.Get(2).Width = 87.0!
        Me.fpsNRTLData_Sheet1.Columns.Get(3).Label = "Order"
        Me.fpsNRTLData_Sheet1.Columns.Get(3).Width = 272.0!
        Me.fpsNRTLData_Sheet1.DefaultStyleName = "Text522634400345020537109"
        Me.fpsNRTLData_Sheet1.FrozenColumnCount = 2
        Me.fpsNRTLData_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsNRTLData_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsNRTLData_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpsNRTLData_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.fpsNRTLData_Sheet1.RowHeader.Visible = False
        Me.fpsNRTLData_Sheet1.Rows.Default.Height = 17.0!
        Me.fpsNRTLData_Sheet1.Rows.Default.Resizable = False
        Me.fpsNRTLData_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.fpsNRTLData_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsNRTLData_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpsNRTLData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmBIPSets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(588, 420)
        Me.Controls.Add(Me.fpsNRTLData)
        Me.Controls.Add(Me.fpsBIPSData)
        Me.Controls.Add(Me.CmdUnits)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblBIPSData)
        Me.Controls.Add(Me.lblNRTLData)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(CmdUnitsResource.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(126, 93)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBIPSets"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.fpsBIPSData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsBIPSData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsNRTLData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsNRTLData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fpsBIPSData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsBIPSData_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpsNRTLData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsNRTLData_Sheet1 As FarPoint.Win.Spread.SheetView
#End Region
End Class
