<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmOLGA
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
	Public WithEvents _lblPres_2 As System.Windows.Forms.Label
	Public WithEvents _lblTemp_2 As System.Windows.Forms.Label
	Public WithEvents _FraOLGA_2 As System.Windows.Forms.Panel
	Public WithEvents cmdClear As System.Windows.Forms.Button
    Public WithEvents cmdWaxBrowse As System.Windows.Forms.Button
    Public WithEvents txtWaxFileName As System.Windows.Forms.TextBox
    Public WithEvents lblWaxFileName As System.Windows.Forms.Label
    Public WithEvents fraWax As System.Windows.Forms.GroupBox
    Public WithEvents cmdHydrateBrowse As System.Windows.Forms.Button
    Public WithEvents txtHydrateFileName As System.Windows.Forms.TextBox
    Public WithEvents lblHydrateFileName As System.Windows.Forms.Label
    Public WithEvents fraHydrate As System.Windows.Forms.GroupBox
    Public WithEvents cbxAppend As System.Windows.Forms.CheckBox
	Public WithEvents txtFileIden As System.Windows.Forms.TextBox
	Public WithEvents cmdBrowse As System.Windows.Forms.Button
	Public WithEvents txtFileName As System.Windows.Forms.TextBox
	Public WithEvents lblAppend As System.Windows.Forms.Label
	Public WithEvents lblFileIden As System.Windows.Forms.Label
	Public WithEvents lblFileName As System.Windows.Forms.Label
	Public WithEvents fraPVTTable As System.Windows.Forms.GroupBox
	Public WithEvents cmdCalcTable As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents CmdUnit As System.Windows.Forms.Button
	Public WithEvents txtTfinish As System.Windows.Forms.TextBox
	Public WithEvents txtPfinish As System.Windows.Forms.TextBox
	Public WithEvents txtPstart As System.Windows.Forms.TextBox
	Public WithEvents txtTstart As System.Windows.Forms.TextBox
	Public WithEvents txtPstep As System.Windows.Forms.TextBox
	Public WithEvents txtTstep As System.Windows.Forms.TextBox
	Public WithEvents txtNPP As System.Windows.Forms.TextBox
	Public WithEvents txtNTP As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents _lblTemp_1 As System.Windows.Forms.Label
    Public WithEvents _lblPres_1 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents _FraOLGA_1 As System.Windows.Forms.Panel
    Public WithEvents FraOLGA As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
    Public WithEvents lblPres As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblTemp As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color400634445101355256337", "DataAreaDefault")
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text508634445101355256337", "DataAreaDefault")
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle
        Dim NamedStyle9 As FarPoint.Win.Spread.NamedStyle
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        NamedStyle6 = New FarPoint.Win.Spread.NamedStyle("Style1")
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        DefaultScrollBarRenderer2 = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        DefaultScrollBarRenderer3 = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        NamedStyle7 = New FarPoint.Win.Spread.NamedStyle("Color400634445098853686048", "DataAreaDefault")
        NamedStyle8 = New FarPoint.Win.Spread.NamedStyle("Text508634445098854623554", "DataAreaDefault")
        TextCellType4 = New FarPoint.Win.Spread.CellType.TextCellType()
        NamedStyle9 = New FarPoint.Win.Spread.NamedStyle("Style1")
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        DefaultScrollBarRenderer4 = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Me._FraOLGA_2 = New System.Windows.Forms.Panel()
        Me.fpsTemperatures = New FarPoint.Win.Spread.FpSpread()
        Me.fpsTemperatures_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpsPressures = New FarPoint.Win.Spread.FpSpread()
        Me.fpsPressures_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me._lblPres_2 = New System.Windows.Forms.Label()
        Me._lblTemp_2 = New System.Windows.Forms.Label()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.fraWax = New System.Windows.Forms.GroupBox()
        Me.cmdWaxBrowse = New System.Windows.Forms.Button()
        Me.txtWaxFileName = New System.Windows.Forms.TextBox()
        Me.lblWaxFileName = New System.Windows.Forms.Label()
        Me.fraHydrate = New System.Windows.Forms.GroupBox()
        Me.cmdHydrateBrowse = New System.Windows.Forms.Button()
        Me.txtHydrateFileName = New System.Windows.Forms.TextBox()
        Me.lblHydrateFileName = New System.Windows.Forms.Label()
        Me.fraPVTTable = New System.Windows.Forms.GroupBox()
        Me.cbxAppend = New System.Windows.Forms.CheckBox()
        Me.txtFileIden = New System.Windows.Forms.TextBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.lblAppend = New System.Windows.Forms.Label()
        Me.lblFileIden = New System.Windows.Forms.Label()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.cmdCalcTable = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.CmdUnit = New System.Windows.Forms.Button()
        Me._FraOLGA_1 = New System.Windows.Forms.Panel()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtTfinish = New System.Windows.Forms.TextBox()
        Me.txtPfinish = New System.Windows.Forms.TextBox()
        Me.txtPstart = New System.Windows.Forms.TextBox()
        Me.txtTstart = New System.Windows.Forms.TextBox()
        Me.txtPstep = New System.Windows.Forms.TextBox()
        Me.txtTstep = New System.Windows.Forms.TextBox()
        Me.txtNPP = New System.Windows.Forms.TextBox()
        Me.txtNTP = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._lblTemp_1 = New System.Windows.Forms.Label()
        Me._lblPres_1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.FraOLGA = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.lblPres = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblTemp = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.tbsOLGA = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me._FraOLGA_2.SuspendLayout()
        CType(Me.fpsTemperatures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsTemperatures_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsPressures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsPressures_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraWax.SuspendLayout()
        Me.fraHydrate.SuspendLayout()
        Me.fraPVTTable.SuspendLayout()
        Me._FraOLGA_1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.FraOLGA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPres, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbsOLGA.SuspendLayout()
        Me.SuspendLayout()
        '
        '_FraOLGA_2
        '
        Me._FraOLGA_2.BackColor = System.Drawing.SystemColors.Control
        Me._FraOLGA_2.Controls.Add(Me.fpsTemperatures)
        Me._FraOLGA_2.Controls.Add(Me.fpsPressures)
        Me._FraOLGA_2.Controls.Add(Me._lblPres_2)
        Me._FraOLGA_2.Controls.Add(Me._lblTemp_2)
        Me._FraOLGA_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._FraOLGA_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FraOLGA_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FraOLGA.SetIndex(Me._FraOLGA_2, CType(2, Short))
        Me._FraOLGA_2.Location = New System.Drawing.Point(16, 202)
        Me._FraOLGA_2.Name = "_FraOLGA_2"
        Me._FraOLGA_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FraOLGA_2.Size = New System.Drawing.Size(429, 181)
        Me._FraOLGA_2.TabIndex = 10
        Me._FraOLGA_2.Text = "Frame2"
        '
        'fpsTemperatures
        '
        Me.fpsTemperatures.AccessibleDescription = ""
        Me.fpsTemperatures.AllowUndo = False
        Me.fpsTemperatures.BackColor = System.Drawing.Color.White
        Me.fpsTemperatures.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsTemperatures.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsTemperatures.EditModeReplace = True
        Me.fpsTemperatures.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsTemperatures.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpsTemperatures.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsTemperatures.HorizontalScrollBar.Name = ""
        Me.fpsTemperatures.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.fpsTemperatures.HorizontalScrollBar.TabIndex = 8
        Me.fpsTemperatures.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsTemperatures.Location = New System.Drawing.Point(224, 20)
        Me.fpsTemperatures.Name = "fpsTemperatures"
        NamedStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle4.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle4.Parent = "DataAreaDefault"
        TextCellType2.MaxLength = 32000
        NamedStyle5.CellType = TextCellType2
        NamedStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle5.Parent = "DataAreaDefault"
        NamedStyle5.Renderer = TextCellType2
        NamedStyle6.Locked = True
        NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsTemperatures.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle4, NamedStyle5, NamedStyle6})
        Me.fpsTemperatures.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsTemperatures.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsTemperatures_Sheet1})
        Me.fpsTemperatures.Size = New System.Drawing.Size(177, 147)
        Me.fpsTemperatures.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsTemperatures.TabIndex = 29
        Me.fpsTemperatures.TabStripRatio = 0.6R
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpsTemperatures.TextTipAppearance = TipAppearance2
        Me.fpsTemperatures.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsTemperatures.VerticalScrollBar.Name = ""
        Me.fpsTemperatures.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.fpsTemperatures.VerticalScrollBar.TabIndex = 9
        Me.fpsTemperatures.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpsTemperatures.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'fpsTemperatures_Sheet1
        '
        Me.fpsTemperatures_Sheet1.Reset()
        Me.fpsTemperatures_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsTemperatures_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsTemperatures_Sheet1.ColumnCount = 2
        Me.fpsTemperatures_Sheet1.RowCount = 1
        Me.fpsTemperatures_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.fpsTemperatures_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsTemperatures_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me.fpsTemperatures_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsTemperatures_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsTemperatures_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsTemperatures_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpsTemperatures_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.fpsTemperatures_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsTemperatures_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsTemperatures_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsTemperatures_Sheet1.ColumnHeader.Visible = False
        Me.fpsTemperatures_Sheet1.Columns.Default.Resizable = False
        Me.fpsTemperatures_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsTemperatures_Sheet1.Columns.Default.Width = 64.0!
        Me.fpsTemperatures_Sheet1.Columns.Get(0).StyleName = "Style1"
        Me.fpsTemperatures_Sheet1.Columns.Get(0).Width = 28.0!
        Me.fpsTemperatures_Sheet1.Columns.Get(1).Width = 110.0!
        Me.fpsTemperatures_Sheet1.DefaultStyleName = "Text508634445101355256337"
        Me.fpsTemperatures_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.fpsTemperatures_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsTemperatures_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsTemperatures_Sheet1.RowHeader.Columns.Get(0).Width = 19.0!
        Me.fpsTemperatures_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsTemperatures_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpsTemperatures_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.fpsTemperatures_Sheet1.RowHeader.Visible = False
        Me.fpsTemperatures_Sheet1.Rows.Default.Height = 16.0!
        Me.fpsTemperatures_Sheet1.Rows.Default.Resizable = False
        Me.fpsTemperatures_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.fpsTemperatures_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsTemperatures_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpsTemperatures_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'fpsPressures
        '
        Me.fpsPressures.AccessibleDescription = ""
        Me.fpsPressures.AllowUndo = False
        Me.fpsPressures.BackColor = System.Drawing.Color.White
        Me.fpsPressures.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsPressures.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsPressures.EditModeReplace = True
        Me.fpsPressures.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsPressures.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpsPressures.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsPressures.HorizontalScrollBar.Name = ""
        Me.fpsPressures.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.fpsPressures.HorizontalScrollBar.TabIndex = 8
        Me.fpsPressures.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsPressures.Location = New System.Drawing.Point(21, 20)
        Me.fpsPressures.Name = "fpsPressures"
        NamedStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle7.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle7.Parent = "DataAreaDefault"
        TextCellType4.MaxLength = 32000
        NamedStyle8.CellType = TextCellType4
        NamedStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle8.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle8.Parent = "DataAreaDefault"
        NamedStyle8.Renderer = TextCellType4
        NamedStyle9.Locked = True
        NamedStyle9.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsPressures.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle7, NamedStyle8, NamedStyle9})
        Me.fpsPressures.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsPressures.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsPressures_Sheet1})
        Me.fpsPressures.Size = New System.Drawing.Size(177, 147)
        Me.fpsPressures.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsPressures.TabIndex = 28
        Me.fpsPressures.TabStripRatio = 0.6R
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpsPressures.TextTipAppearance = TipAppearance4
        Me.fpsPressures.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsPressures.VerticalScrollBar.Name = ""
        Me.fpsPressures.VerticalScrollBar.Renderer = DefaultScrollBarRenderer4
        Me.fpsPressures.VerticalScrollBar.TabIndex = 9
        Me.fpsPressures.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpsPressures.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'fpsPressures_Sheet1
        '
        Me.fpsPressures_Sheet1.Reset()
        Me.fpsPressures_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsPressures_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsPressures_Sheet1.ColumnCount = 2
        Me.fpsPressures_Sheet1.RowCount = 1
        Me.fpsPressures_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.fpsPressures_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsPressures_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me.fpsPressures_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsPressures_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsPressures_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsPressures_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpsPressures_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.fpsPressures_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsPressures_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsPressures_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsPressures_Sheet1.ColumnHeader.Visible = False
        Me.fpsPressures_Sheet1.Columns.Default.Resizable = False
        Me.fpsPressures_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsPressures_Sheet1.Columns.Default.Width = 64.0!
        Me.fpsPressures_Sheet1.Columns.Get(0).StyleName = "Style1"
        Me.fpsPressures_Sheet1.Columns.Get(0).Width = 28.0!
        Me.fpsPressures_Sheet1.Columns.Get(1).Width = 110.0!
        Me.fpsPressures_Sheet1.DefaultStyleName = "Text508634445098854623554"
        Me.fpsPressures_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.fpsPressures_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsPressures_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsPressures_Sheet1.RowHeader.Columns.Get(0).Width = 19.0!
        Me.fpsPressures_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsPressures_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpsPressures_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.fpsPressures_Sheet1.RowHeader.Visible = False
        Me.fpsPressures_Sheet1.Rows.Default.Height = 16.0!
        Me.fpsPressures_Sheet1.Rows.Default.Resizable = False
        Me.fpsPressures_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.fpsPressures_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsPressures_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpsPressures_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        '_lblPres_2
        '
        Me._lblPres_2.BackColor = System.Drawing.Color.Transparent
        Me._lblPres_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPres_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPres_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPres.SetIndex(Me._lblPres_2, CType(2, Short))
        Me._lblPres_2.Location = New System.Drawing.Point(23, 6)
        Me._lblPres_2.Name = "_lblPres_2"
        Me._lblPres_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPres_2.Size = New System.Drawing.Size(175, 15)
        Me._lblPres_2.TabIndex = 13
        Me._lblPres_2.Text = "Pressures"
        Me._lblPres_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblTemp_2
        '
        Me._lblTemp_2.BackColor = System.Drawing.Color.Transparent
        Me._lblTemp_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTemp_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTemp_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTemp.SetIndex(Me._lblTemp_2, CType(2, Short))
        Me._lblTemp_2.Location = New System.Drawing.Point(226, 6)
        Me._lblTemp_2.Name = "_lblTemp_2"
        Me._lblTemp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTemp_2.Size = New System.Drawing.Size(175, 15)
        Me._lblTemp_2.TabIndex = 12
        Me._lblTemp_2.Text = "Temperatures"
        Me._lblTemp_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClear.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClear.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClear.Location = New System.Drawing.Point(8, 404)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClear.Size = New System.Drawing.Size(96, 23)
        Me.cmdClear.TabIndex = 5
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        'fraWax
        '
        Me.fraWax.BackColor = System.Drawing.SystemColors.Control
        Me.fraWax.Controls.Add(Me.cmdWaxBrowse)
        Me.fraWax.Controls.Add(Me.txtWaxFileName)
        Me.fraWax.Controls.Add(Me.lblWaxFileName)
        Me.fraWax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraWax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraWax.Location = New System.Drawing.Point(28, 129)
        Me.fraWax.Name = "fraWax"
        Me.fraWax.Padding = New System.Windows.Forms.Padding(0)
        Me.fraWax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraWax.Size = New System.Drawing.Size(417, 45)
        Me.fraWax.TabIndex = 2
        Me.fraWax.TabStop = False
        Me.fraWax.Text = "Wax formation"
        '
        'cmdWaxBrowse
        '
        Me.cmdWaxBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWaxBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWaxBrowse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWaxBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWaxBrowse.Location = New System.Drawing.Point(344, 14)
        Me.cmdWaxBrowse.Name = "cmdWaxBrowse"
        Me.cmdWaxBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWaxBrowse.Size = New System.Drawing.Size(65, 25)
        Me.cmdWaxBrowse.TabIndex = 1
        Me.cmdWaxBrowse.Text = "Browse.."
        Me.cmdWaxBrowse.UseVisualStyleBackColor = False
        '
        'txtWaxFileName
        '
        Me.txtWaxFileName.AcceptsReturn = True
        Me.txtWaxFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtWaxFileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWaxFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWaxFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWaxFileName.Location = New System.Drawing.Point(149, 15)
        Me.txtWaxFileName.MaxLength = 0
        Me.txtWaxFileName.Name = "txtWaxFileName"
        Me.txtWaxFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWaxFileName.Size = New System.Drawing.Size(191, 23)
        Me.txtWaxFileName.TabIndex = 0
        '
        'lblWaxFileName
        '
        Me.lblWaxFileName.BackColor = System.Drawing.SystemColors.Control
        Me.lblWaxFileName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWaxFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaxFileName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWaxFileName.Location = New System.Drawing.Point(8, 19)
        Me.lblWaxFileName.Name = "lblWaxFileName"
        Me.lblWaxFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWaxFileName.Size = New System.Drawing.Size(135, 20)
        Me.lblWaxFileName.TabIndex = 38
        Me.lblWaxFileName.Text = "File Name (optional)"
        '
        'fraHydrate
        '
        Me.fraHydrate.BackColor = System.Drawing.SystemColors.Control
        Me.fraHydrate.Controls.Add(Me.cmdHydrateBrowse)
        Me.fraHydrate.Controls.Add(Me.txtHydrateFileName)
        Me.fraHydrate.Controls.Add(Me.lblHydrateFileName)
        Me.fraHydrate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraHydrate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraHydrate.Location = New System.Drawing.Point(28, 86)
        Me.fraHydrate.Name = "fraHydrate"
        Me.fraHydrate.Padding = New System.Windows.Forms.Padding(0)
        Me.fraHydrate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraHydrate.Size = New System.Drawing.Size(417, 45)
        Me.fraHydrate.TabIndex = 1
        Me.fraHydrate.TabStop = False
        Me.fraHydrate.Text = "Hydrate formation"
        '
        'cmdHydrateBrowse
        '
        Me.cmdHydrateBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHydrateBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHydrateBrowse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHydrateBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHydrateBrowse.Location = New System.Drawing.Point(344, 14)
        Me.cmdHydrateBrowse.Name = "cmdHydrateBrowse"
        Me.cmdHydrateBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHydrateBrowse.Size = New System.Drawing.Size(65, 25)
        Me.cmdHydrateBrowse.TabIndex = 1
        Me.cmdHydrateBrowse.Text = "Browse.."
        Me.cmdHydrateBrowse.UseVisualStyleBackColor = False
        '
        'txtHydrateFileName
        '
        Me.txtHydrateFileName.AcceptsReturn = True
        Me.txtHydrateFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtHydrateFileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHydrateFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHydrateFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHydrateFileName.Location = New System.Drawing.Point(149, 15)
        Me.txtHydrateFileName.MaxLength = 0
        Me.txtHydrateFileName.Name = "txtHydrateFileName"
        Me.txtHydrateFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHydrateFileName.Size = New System.Drawing.Size(191, 23)
        Me.txtHydrateFileName.TabIndex = 0
        '
        'lblHydrateFileName
        '
        Me.lblHydrateFileName.AutoSize = True
        Me.lblHydrateFileName.BackColor = System.Drawing.Color.Transparent
        Me.lblHydrateFileName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHydrateFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHydrateFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHydrateFileName.Location = New System.Drawing.Point(8, 19)
        Me.lblHydrateFileName.Name = "lblHydrateFileName"
        Me.lblHydrateFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHydrateFileName.Size = New System.Drawing.Size(135, 16)
        Me.lblHydrateFileName.TabIndex = 35
        Me.lblHydrateFileName.Text = "File Name (optional)"
        '
        'fraPVTTable
        '
        Me.fraPVTTable.BackColor = System.Drawing.SystemColors.Control
        Me.fraPVTTable.Controls.Add(Me.cbxAppend)
        Me.fraPVTTable.Controls.Add(Me.txtFileIden)
        Me.fraPVTTable.Controls.Add(Me.cmdBrowse)
        Me.fraPVTTable.Controls.Add(Me.txtFileName)
        Me.fraPVTTable.Controls.Add(Me.lblAppend)
        Me.fraPVTTable.Controls.Add(Me.lblFileIden)
        Me.fraPVTTable.Controls.Add(Me.lblFileName)
        Me.fraPVTTable.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPVTTable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPVTTable.Location = New System.Drawing.Point(28, 2)
        Me.fraPVTTable.Name = "fraPVTTable"
        Me.fraPVTTable.Padding = New System.Windows.Forms.Padding(0)
        Me.fraPVTTable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPVTTable.Size = New System.Drawing.Size(417, 83)
        Me.fraPVTTable.TabIndex = 0
        Me.fraPVTTable.TabStop = False
        Me.fraPVTTable.Text = "PVT Table"
        '
        'cbxAppend
        '
        Me.cbxAppend.BackColor = System.Drawing.SystemColors.Control
        Me.cbxAppend.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxAppend.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxAppend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxAppend.Location = New System.Drawing.Point(8, 62)
        Me.cbxAppend.Name = "cbxAppend"
        Me.cbxAppend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxAppend.Size = New System.Drawing.Size(17, 17)
        Me.cbxAppend.TabIndex = 31
        Me.cbxAppend.Text = "Check1"
        Me.cbxAppend.UseVisualStyleBackColor = False
        '
        'txtFileIden
        '
        Me.txtFileIden.AcceptsReturn = True
        Me.txtFileIden.BackColor = System.Drawing.SystemColors.Window
        Me.txtFileIden.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFileIden.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileIden.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFileIden.Location = New System.Drawing.Point(132, 40)
        Me.txtFileIden.MaxLength = 0
        Me.txtFileIden.Name = "txtFileIden"
        Me.txtFileIden.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFileIden.Size = New System.Drawing.Size(277, 23)
        Me.txtFileIden.TabIndex = 2
        '
        'cmdBrowse
        '
        Me.cmdBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowse.Location = New System.Drawing.Point(344, 15)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowse.Size = New System.Drawing.Size(65, 25)
        Me.cmdBrowse.TabIndex = 1
        Me.cmdBrowse.Text = "&Browse..."
        Me.cmdBrowse.UseVisualStyleBackColor = False
        '
        'txtFileName
        '
        Me.txtFileName.AcceptsReturn = True
        Me.txtFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtFileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFileName.Location = New System.Drawing.Point(132, 16)
        Me.txtFileName.MaxLength = 0
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFileName.Size = New System.Drawing.Size(208, 23)
        Me.txtFileName.TabIndex = 0
        '
        'lblAppend
        '
        Me.lblAppend.BackColor = System.Drawing.SystemColors.Control
        Me.lblAppend.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAppend.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAppend.Location = New System.Drawing.Point(34, 64)
        Me.lblAppend.Name = "lblAppend"
        Me.lblAppend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAppend.Size = New System.Drawing.Size(272, 17)
        Me.lblAppend.TabIndex = 32
        Me.lblAppend.Text = "Append table to end of exisiting file"
        '
        'lblFileIden
        '
        Me.lblFileIden.AutoSize = True
        Me.lblFileIden.BackColor = System.Drawing.Color.Transparent
        Me.lblFileIden.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFileIden.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileIden.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFileIden.Location = New System.Drawing.Point(8, 42)
        Me.lblFileIden.Name = "lblFileIden"
        Me.lblFileIden.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFileIden.Size = New System.Drawing.Size(118, 16)
        Me.lblFileIden.TabIndex = 29
        Me.lblFileIden.Text = "Fluid Id (optional)"
        '
        'lblFileName
        '
        Me.lblFileName.AutoSize = True
        Me.lblFileName.BackColor = System.Drawing.Color.Transparent
        Me.lblFileName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFileName.Location = New System.Drawing.Point(8, 19)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFileName.Size = New System.Drawing.Size(71, 16)
        Me.lblFileName.TabIndex = 26
        Me.lblFileName.Text = "File Name"
        '
        'cmdCalcTable
        '
        Me.cmdCalcTable.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalcTable.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalcTable.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalcTable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalcTable.Location = New System.Drawing.Point(238, 404)
        Me.cmdCalcTable.Name = "cmdCalcTable"
        Me.cmdCalcTable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalcTable.Size = New System.Drawing.Size(96, 23)
        Me.cmdCalcTable.TabIndex = 7
        Me.cmdCalcTable.Text = "Calculate table"
        Me.cmdCalcTable.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(352, 404)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(96, 23)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'CmdUnit
        '
        Me.CmdUnit.BackColor = System.Drawing.SystemColors.Control
        Me.CmdUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdUnit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdUnit.Location = New System.Drawing.Point(123, 404)
        Me.CmdUnit.Name = "CmdUnit"
        Me.CmdUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdUnit.Size = New System.Drawing.Size(96, 23)
        Me.CmdUnit.TabIndex = 6
        Me.CmdUnit.Text = "Units"
        Me.CmdUnit.UseVisualStyleBackColor = False
        '
        '_FraOLGA_1
        '
        Me._FraOLGA_1.BackColor = System.Drawing.SystemColors.Control
        Me._FraOLGA_1.Controls.Add(Me.Frame1)
        Me._FraOLGA_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._FraOLGA_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._FraOLGA_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FraOLGA.SetIndex(Me._FraOLGA_1, CType(1, Short))
        Me._FraOLGA_1.Location = New System.Drawing.Point(16, 202)
        Me._FraOLGA_1.Name = "_FraOLGA_1"
        Me._FraOLGA_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FraOLGA_1.Size = New System.Drawing.Size(433, 181)
        Me._FraOLGA_1.TabIndex = 4
        Me._FraOLGA_1.Text = "Frame1"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtTfinish)
        Me.Frame1.Controls.Add(Me.txtPfinish)
        Me.Frame1.Controls.Add(Me.txtPstart)
        Me.Frame1.Controls.Add(Me.txtTstart)
        Me.Frame1.Controls.Add(Me.txtPstep)
        Me.Frame1.Controls.Add(Me.txtTstep)
        Me.Frame1.Controls.Add(Me.txtNPP)
        Me.Frame1.Controls.Add(Me.txtNTP)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me._lblTemp_1)
        Me.Frame1.Controls.Add(Me._lblPres_1)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(32, 14)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(385, 157)
        Me.Frame1.TabIndex = 14
        Me.Frame1.TabStop = False
        '
        'txtTfinish
        '
        Me.txtTfinish.AcceptsReturn = True
        Me.txtTfinish.BackColor = System.Drawing.SystemColors.Window
        Me.txtTfinish.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTfinish.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTfinish.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTfinish.Location = New System.Drawing.Point(241, 96)
        Me.txtTfinish.MaxLength = 0
        Me.txtTfinish.Name = "txtTfinish"
        Me.txtTfinish.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTfinish.Size = New System.Drawing.Size(101, 23)
        Me.txtTfinish.TabIndex = 6
        '
        'txtPfinish
        '
        Me.txtPfinish.AcceptsReturn = True
        Me.txtPfinish.BackColor = System.Drawing.SystemColors.Window
        Me.txtPfinish.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPfinish.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPfinish.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPfinish.Location = New System.Drawing.Point(127, 96)
        Me.txtPfinish.MaxLength = 0
        Me.txtPfinish.Name = "txtPfinish"
        Me.txtPfinish.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPfinish.Size = New System.Drawing.Size(101, 23)
        Me.txtPfinish.TabIndex = 2
        '
        'txtPstart
        '
        Me.txtPstart.AcceptsReturn = True
        Me.txtPstart.BackColor = System.Drawing.SystemColors.Window
        Me.txtPstart.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPstart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPstart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPstart.Location = New System.Drawing.Point(127, 48)
        Me.txtPstart.MaxLength = 0
        Me.txtPstart.Name = "txtPstart"
        Me.txtPstart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPstart.Size = New System.Drawing.Size(101, 23)
        Me.txtPstart.TabIndex = 0
        '
        'txtTstart
        '
        Me.txtTstart.AcceptsReturn = True
        Me.txtTstart.BackColor = System.Drawing.SystemColors.Window
        Me.txtTstart.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTstart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTstart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTstart.Location = New System.Drawing.Point(241, 48)
        Me.txtTstart.MaxLength = 0
        Me.txtTstart.Name = "txtTstart"
        Me.txtTstart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTstart.Size = New System.Drawing.Size(101, 23)
        Me.txtTstart.TabIndex = 4
        '
        'txtPstep
        '
        Me.txtPstep.AcceptsReturn = True
        Me.txtPstep.BackColor = System.Drawing.SystemColors.Window
        Me.txtPstep.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPstep.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPstep.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPstep.Location = New System.Drawing.Point(127, 72)
        Me.txtPstep.MaxLength = 0
        Me.txtPstep.Name = "txtPstep"
        Me.txtPstep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPstep.Size = New System.Drawing.Size(101, 23)
        Me.txtPstep.TabIndex = 1
        '
        'txtTstep
        '
        Me.txtTstep.AcceptsReturn = True
        Me.txtTstep.BackColor = System.Drawing.SystemColors.Window
        Me.txtTstep.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTstep.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTstep.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTstep.Location = New System.Drawing.Point(241, 72)
        Me.txtTstep.MaxLength = 0
        Me.txtTstep.Name = "txtTstep"
        Me.txtTstep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTstep.Size = New System.Drawing.Size(101, 23)
        Me.txtTstep.TabIndex = 5
        '
        'txtNPP
        '
        Me.txtNPP.AcceptsReturn = True
        Me.txtNPP.BackColor = System.Drawing.SystemColors.Window
        Me.txtNPP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNPP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNPP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNPP.Location = New System.Drawing.Point(127, 120)
        Me.txtNPP.MaxLength = 0
        Me.txtNPP.Name = "txtNPP"
        Me.txtNPP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNPP.Size = New System.Drawing.Size(101, 23)
        Me.txtNPP.TabIndex = 3
        '
        'txtNTP
        '
        Me.txtNTP.AcceptsReturn = True
        Me.txtNTP.BackColor = System.Drawing.SystemColors.Window
        Me.txtNTP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNTP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNTP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNTP.Location = New System.Drawing.Point(241, 120)
        Me.txtNTP.MaxLength = 0
        Me.txtNTP.Name = "txtNTP"
        Me.txtNTP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNTP.Size = New System.Drawing.Size(101, 23)
        Me.txtNTP.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(105, 17)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Finishing Point"
        '
        '_lblTemp_1
        '
        Me._lblTemp_1.AutoSize = True
        Me._lblTemp_1.BackColor = System.Drawing.Color.Transparent
        Me._lblTemp_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTemp_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTemp_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTemp.SetIndex(Me._lblTemp_1, CType(1, Short))
        Me._lblTemp_1.Location = New System.Drawing.Point(241, 24)
        Me._lblTemp_1.Name = "_lblTemp_1"
        Me._lblTemp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTemp_1.Size = New System.Drawing.Size(95, 16)
        Me._lblTemp_1.TabIndex = 19
        Me._lblTemp_1.Text = "Temperatures"
        Me._lblTemp_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblPres_1
        '
        Me._lblPres_1.AutoSize = True
        Me._lblPres_1.BackColor = System.Drawing.Color.Transparent
        Me._lblPres_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPres_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPres_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPres.SetIndex(Me._lblPres_1, CType(1, Short))
        Me._lblPres_1.Location = New System.Drawing.Point(139, 24)
        Me._lblPres_1.Name = "_lblPres_1"
        Me._lblPres_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPres_1.Size = New System.Drawing.Size(72, 16)
        Me._lblPres_1.TabIndex = 18
        Me._lblPres_1.Text = "Pressures"
        Me._lblPres_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(107, 17)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Starting Point"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(105, 17)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Step in Table"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 121)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(107, 17)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "No. of Points"
        '
        'tbsOLGA
        '
        Me.tbsOLGA.Controls.Add(Me.TabPage1)
        Me.tbsOLGA.Controls.Add(Me.TabPage2)
        Me.tbsOLGA.Location = New System.Drawing.Point(12, 180)
        Me.tbsOLGA.Name = "tbsOLGA"
        Me.tbsOLGA.SelectedIndex = 0
        Me.tbsOLGA.Size = New System.Drawing.Size(445, 209)
        Me.tbsOLGA.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(437, 180)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Equidistant Points"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(437, 180)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Points in Table"
        '
        'frmOLGA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(473, 443)
        Me.Controls.Add(Me._FraOLGA_2)
        Me.Controls.Add(Me._FraOLGA_1)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.fraWax)
        Me.Controls.Add(Me.fraHydrate)
        Me.Controls.Add(Me.fraPVTTable)
        Me.Controls.Add(Me.cmdCalcTable)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.CmdUnit)
        Me.Controls.Add(Me.tbsOLGA)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(146, 160)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOLGA"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "OLGA Table"
        Me._FraOLGA_2.ResumeLayout(False)
        CType(Me.fpsTemperatures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsTemperatures_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsPressures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsPressures_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraWax.ResumeLayout(False)
        Me.fraWax.PerformLayout()
        Me.fraHydrate.ResumeLayout(False)
        Me.fraHydrate.PerformLayout()
        Me.fraPVTTable.ResumeLayout(False)
        Me.fraPVTTable.PerformLayout()
        Me._FraOLGA_1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.FraOLGA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPres, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbsOLGA.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbsOLGA As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents fpsTemperatures As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsTemperatures_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpsPressures As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsPressures_Sheet1 As FarPoint.Win.Spread.SheetView
#End Region
End Class
