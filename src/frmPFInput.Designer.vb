<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPFInput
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
        Dim CellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_1_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_2_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_3_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_4_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_5_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_6_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_7_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_8_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_9_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_10_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_11_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_12_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_13_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_14_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_15_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_16_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_17_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_18_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_19_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_20_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_21_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_22_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_23_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_24_0 As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim CellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        DefaultScrollBarRenderer3 = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        DefaultScrollBarRenderer4 = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        CellType6 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_1_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_2_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_3_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_4_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_5_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_6_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_7_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_8_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_9_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_10_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_11_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_12_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_13_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_14_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_15_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_16_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_17_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_18_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_19_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_20_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_21_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_22_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_23_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        CellType_24_0 = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim CellType_1_1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        resources = New System.ComponentModel.ComponentResourceManager(GetType(frmPFInput))
        Me.tbsPFInputProp = New System.Windows.Forms.TabControl
        Me.TbPStandard = New System.Windows.Forms.TabPage
        Me.fpsStandardProp = New FarPoint.Win.Spread.FpSpread
        Me.fpsStandardProp_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.TbPExtended = New System.Windows.Forms.TabPage
        Me.fpsExtendedProp = New FarPoint.Win.Spread.FpSpread
        Me.fpsExtendedProp_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdUnits = New System.Windows.Forms.Button
        Me.cmdClearAll = New System.Windows.Forms.Button
        Me.cmdCalc = New System.Windows.Forms.Button
        Me.tbsPFInputProp.SuspendLayout()
        Me.TbPStandard.SuspendLayout()
        CType(Me.fpsStandardProp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsStandardProp_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TbPExtended.SuspendLayout()
        CType(Me.fpsExtendedProp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsExtendedProp_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbsPFInputProp
        '
        Me.tbsPFInputProp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbsPFInputProp.Controls.Add(Me.TbPStandard)
        Me.tbsPFInputProp.Controls.Add(Me.TbPExtended)
        Me.tbsPFInputProp.Location = New System.Drawing.Point(1, 6)
        Me.tbsPFInputProp.Name = "tbsPFInputProp"
        Me.tbsPFInputProp.SelectedIndex = 0
        Me.tbsPFInputProp.Size = New System.Drawing.Size(733, 371)
        Me.tbsPFInputProp.TabIndex = 0
        '
        'TbPStandard
        '
        Me.TbPStandard.Controls.Add(Me.fpsStandardProp)
        Me.TbPStandard.Location = New System.Drawing.Point(4, 22)
        Me.TbPStandard.Name = "TbPStandard"
        Me.TbPStandard.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPStandard.Size = New System.Drawing.Size(725, 345)
        Me.TbPStandard.TabIndex = 0
        Me.TbPStandard.Text = "Standard properties"
        Me.TbPStandard.UseVisualStyleBackColor = True
        '
        'fpsStandardProp
        '
        Me.fpsStandardProp.AccessibleDescription = "fpsStandardProp, Sheet1, Row 0, Column 0, "
        Me.fpsStandardProp.AllowColumnMove = True
        Me.fpsStandardProp.AllowUndo = False
        Me.fpsStandardProp.AutoClipboard = False
        Me.fpsStandardProp.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.None
        Me.fpsStandardProp.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsStandardProp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fpsStandardProp.EditModeReplace = True
        Me.fpsStandardProp.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsStandardProp.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsStandardProp.HorizontalScrollBar.Name = ""
        Me.fpsStandardProp.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.fpsStandardProp.HorizontalScrollBar.TabIndex = 28
        Me.fpsStandardProp.Location = New System.Drawing.Point(3, 3)
        Me.fpsStandardProp.Name = "fpsStandardProp"
        Me.fpsStandardProp.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsStandardProp.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsStandardProp_Sheet1})
        Me.fpsStandardProp.Size = New System.Drawing.Size(719, 339)
        Me.fpsStandardProp.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsStandardProp.TabIndex = 0
        Me.fpsStandardProp.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsStandardProp.VerticalScrollBar.Name = ""
        Me.fpsStandardProp.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.fpsStandardProp.VerticalScrollBar.TabIndex = 29
        Me.fpsStandardProp.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'fpsStandardProp_Sheet1
        '
        Me.fpsStandardProp_Sheet1.Reset()
        Me.fpsStandardProp_Sheet1.SheetName = "Sheet1"
        '
        'Formulas and custom names disabled because this workbook was saved by another product.
        'Formulas and custom names must be enabled and recalculated before they are used.
        '
        Me.fpsStandardProp_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsStandardProp_Sheet1.ColumnCount = 14
        Me.fpsStandardProp_Sheet1.ColumnHeader.RowCount = 2
        Me.fpsStandardProp_Sheet1.RowCount = 25
        Me.fpsStandardProp_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsStandardProp_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsStandardProp_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsStandardProp_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpsStandardProp_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Component Name"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Molecular Weight"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Specific Gravity"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Carbon No."
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Critical Temperature"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Critical Pressure"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Acentric Factor"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Critical Volume"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Normal Boiling Point"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Melting Temperature"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Enthalpy of Fusion"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Parachor"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 12).RowSpan = 2
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Index"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 13).RowSpan = 2
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Edited"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "K"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "Pa"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "Units"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "deg C"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "deg C"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "Units"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Cells.Get(1, 11).Value = "((dyne cm-1)1/4 cm3/mol)"
        Me.fpsStandardProp_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsStandardProp_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsStandardProp_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.fpsStandardProp_Sheet1.ColumnHeader.Rows.Get(1).Height = 29.0!
        Me.fpsStandardProp_Sheet1.Columns.Get(0).Width = 109.0!
        Me.fpsStandardProp_Sheet1.Columns.Get(1).Width = 108.0!
        Me.fpsStandardProp_Sheet1.Columns.Get(2).Width = 87.0!
        Me.fpsStandardProp_Sheet1.Columns.Get(3).Width = 70.0!
        Me.fpsStandardProp_Sheet1.Columns.Get(4).Label = "K"
        Me.fpsStandardProp_Sheet1.Columns.Get(4).Width = 115.0!
        Me.fpsStandardProp_Sheet1.Columns.Get(5).Label = "Pa"
        Me.fpsStandardProp_Sheet1.Columns.Get(5).Width = 91.0!
        Me.fpsStandardProp_Sheet1.Columns.Get(6).Width = 95.0!
        Me.fpsStandardProp_Sheet1.Columns.Get(7).Label = "Units"
        Me.fpsStandardProp_Sheet1.Columns.Get(7).Width = 84.0!
        Me.fpsStandardProp_Sheet1.Columns.Get(8).Label = "deg C"
        Me.fpsStandardProp_Sheet1.Columns.Get(8).Width = 116.0!
        Me.fpsStandardProp_Sheet1.Columns.Get(9).Label = "deg C"
        Me.fpsStandardProp_Sheet1.Columns.Get(9).Width = 118.0!
        Me.fpsStandardProp_Sheet1.Columns.Get(10).Label = "Units"
        Me.fpsStandardProp_Sheet1.Columns.Get(10).Width = 114.0!
        Me.fpsStandardProp_Sheet1.Columns.Get(11).Label = "((dyne cm-1)1/4 cm3/mol)"
        Me.fpsStandardProp_Sheet1.Columns.Get(11).Width = 154.0!
        Me.fpsStandardProp_Sheet1.Columns.Get(12).Locked = True
        Me.fpsStandardProp_Sheet1.Columns.Get(12).Visible = False
        Me.fpsStandardProp_Sheet1.Columns.Get(12).Width = 20.0!
        Me.fpsStandardProp_Sheet1.Columns.Get(13).Locked = True
        Me.fpsStandardProp_Sheet1.Columns.Get(13).Visible = False
        Me.fpsStandardProp_Sheet1.Columns.Get(13).Width = 22.0!
        Me.fpsStandardProp_Sheet1.DefaultStyle.CellType = CellType7
        Me.fpsStandardProp_Sheet1.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsStandardProp_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.fpsStandardProp_Sheet1.DefaultStyle.Renderer = CellType7
        Me.fpsStandardProp_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsStandardProp_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsStandardProp_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsStandardProp_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpsStandardProp_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsStandardProp_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpsStandardProp_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TbPExtended
        '
        Me.TbPExtended.Controls.Add(Me.fpsExtendedProp)
        Me.TbPExtended.Location = New System.Drawing.Point(4, 22)
        Me.TbPExtended.Name = "TbPExtended"
        Me.TbPExtended.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPExtended.Size = New System.Drawing.Size(725, 345)
        Me.TbPExtended.TabIndex = 1
        Me.TbPExtended.Text = "Extended properties"
        Me.TbPExtended.UseVisualStyleBackColor = True
        '
        'fpsExtendedProp
        '
        Me.fpsExtendedProp.AccessibleDescription = "fpsExtendedProp, Sheet1, Row 0, Column 0, "
        Me.fpsExtendedProp.AllowUndo = False
        Me.fpsExtendedProp.AutoClipboard = False
        Me.fpsExtendedProp.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.None
        Me.fpsExtendedProp.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsExtendedProp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fpsExtendedProp.EditModeReplace = True
        Me.fpsExtendedProp.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsExtendedProp.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsExtendedProp.HorizontalScrollBar.Name = ""
        Me.fpsExtendedProp.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.fpsExtendedProp.HorizontalScrollBar.TabIndex = 2
        Me.fpsExtendedProp.Location = New System.Drawing.Point(3, 3)
        Me.fpsExtendedProp.Name = "fpsExtendedProp"
        Me.fpsExtendedProp.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsExtendedProp.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsExtendedProp_Sheet1})
        Me.fpsExtendedProp.Size = New System.Drawing.Size(719, 339)
        Me.fpsExtendedProp.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsExtendedProp.TabIndex = 0
        Me.fpsExtendedProp.TitleInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fpsExtendedProp.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsExtendedProp.VerticalScrollBar.Name = ""
        Me.fpsExtendedProp.VerticalScrollBar.Renderer = DefaultScrollBarRenderer4
        Me.fpsExtendedProp.VerticalScrollBar.TabIndex = 3
        Me.fpsExtendedProp.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'fpsExtendedProp_Sheet1
        '
        Me.fpsExtendedProp_Sheet1.Reset()
        Me.fpsExtendedProp_Sheet1.SheetName = "Sheet1"
        '
        'Formulas and custom names disabled because this workbook was saved by another product.
        'Formulas and custom names must be enabled and recalculated before they are used.
        '
        Me.fpsExtendedProp_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsExtendedProp_Sheet1.ColumnCount = 25
        Me.fpsExtendedProp_Sheet1.ColumnHeader.RowCount = 3
        Me.fpsExtendedProp_Sheet1.RowCount = 25
        CType(CellType6, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType6, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType6, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(0, 1).CellType = CellType6
        CType(CellType_1_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_1_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_1_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(1, 1).CellType = CellType_1_0
        CType(CellType_2_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_2_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_2_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(2, 1).CellType = CellType_2_0
        CType(CellType_3_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_3_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_3_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(3, 1).CellType = CellType_3_0
        CType(CellType_4_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_4_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_4_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(4, 1).CellType = CellType_4_0
        CType(CellType_5_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_5_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_5_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(5, 1).CellType = CellType_5_0
        CType(CellType_6_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_6_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_6_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(6, 1).CellType = CellType_6_0
        CType(CellType_7_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_7_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_7_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(7, 1).CellType = CellType_7_0
        CType(CellType_8_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_8_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_8_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(8, 1).CellType = CellType_8_0
        CType(CellType_9_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_9_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_9_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(9, 1).CellType = CellType_9_0
        CType(CellType_10_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_10_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_10_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(10, 1).CellType = CellType_10_0
        CType(CellType_11_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_11_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_11_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(11, 1).CellType = CellType_11_0
        CType(CellType_12_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_12_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_12_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(12, 1).CellType = CellType_12_0
        CType(CellType_13_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_13_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_13_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(13, 1).CellType = CellType_13_0
        CType(CellType_14_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_14_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_14_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(14, 1).CellType = CellType_14_0
        CType(CellType_15_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_15_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_15_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(15, 1).CellType = CellType_15_0
        CType(CellType_16_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_16_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_16_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(16, 1).CellType = CellType_16_0
        CType(CellType_17_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_17_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_17_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(17, 1).CellType = CellType_17_0
        CType(CellType_18_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_18_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_18_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(18, 1).CellType = CellType_18_0
        CType(CellType_19_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_19_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_19_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(19, 1).CellType = CellType_19_0
        CType(CellType_20_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_20_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_20_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(20, 1).CellType = CellType_20_0
        CType(CellType_21_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_21_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_21_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(21, 1).CellType = CellType_21_0
        CType(CellType_22_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_22_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_22_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(22, 1).CellType = CellType_22_0
        CType(CellType_23_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_23_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_23_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(23, 1).CellType = CellType_23_0
        CType(CellType_24_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Right
        CType(CellType_24_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).ItemData = New String() {"normal", "asphaltene", "resin", "nparaffin", "nnparaffin", "nnpasphaltene", "nnpresin"}
        CType(CellType_24_0, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items = New String() {"Normal", "Asphaltene", "Resin", "n-paraffin", "nn-paraffin", "Asphaltene (non-normal)", "Resin (non-normal)"}
        Me.fpsExtendedProp_Sheet1.Cells.Get(24, 1).CellType = CellType_24_0
        Me.fpsExtendedProp_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsExtendedProp_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsExtendedProp_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsExtendedProp_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 3
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Component Name"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 3
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Type of Fractions"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Entropy of Fusion"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Cp of Fusion"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 4).ColumnSpan = 3
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "RKSA: Mathias Copeman Parameters"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 7).ColumnSpan = 3
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Volume Shift Parameters"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 10).ColumnSpan = 2
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Omega A & B Parameters"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 12).ColumnSpan = 3
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "PRA & PR78A: Mathias Copeman Parameters"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 15).ColumnSpan = 3
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Volume Shift Parameters"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 18).ColumnSpan = 2
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Omega A & B Parameters"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 20).ColumnSpan = 4
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Reference Viscosity Model Parameters"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Pas"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 24).RowSpan = 2
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "VC LBC"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 4).RowSpan = 2
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "MCRKS1"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 5).RowSpan = 2
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "MCRKS2"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 6).RowSpan = 2
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "MCRKS3"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "VSRKS1"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "VSRKS2"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "VSRKS3"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 10).RowSpan = 2
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "OmegaA (RKS)"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 11).RowSpan = 2
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 11).Value = "OmegaB (RKS)"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 12).RowSpan = 2
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 12).Value = "MCPR1"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 13).RowSpan = 2
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 13).Value = "MCPR2"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 14).RowSpan = 2
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 14).Value = "MCPR3"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 15).Value = "VSPR1"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 16).Value = "VSPR2"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 17).Value = "VSPR3"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 18).RowSpan = 2
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 18).Value = "OmegaA (PR)"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 19).RowSpan = 2
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 19).Value = "OmegaB (PR)"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 20).Value = "S-TRAPP"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 21).Value = "Pedersen"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 22).Value = "TWU"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 23).Value = "LBC"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(1, 24).Value = "m3/mol"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(2, 2).Value = "J/mol/K"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(2, 3).Value = "J/mol/K"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(2, 7).Value = "m3/mol"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(2, 8).Value = "m3/mol/K"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(2, 9).Value = "m3 K/mol"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(2, 15).Value = "m3/mol"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(2, 16).Value = "m3/mol/K"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(2, 17).Value = "m3 K/mol"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(2, 20).Value = "Pas"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(2, 21).Value = "Pas"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(2, 22).Value = "Pas"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(2, 23).Value = "Pas"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Cells.Get(2, 24).Value = "m3/mol"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsExtendedProp_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Rows.Get(1).Height = 30.0!
        Me.fpsExtendedProp_Sheet1.ColumnHeader.Rows.Get(2).Height = 31.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(0).Width = 107.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(1).Width = 106.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(2).Label = "J/mol/K"
        Me.fpsExtendedProp_Sheet1.Columns.Get(2).Width = 97.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(3).Label = "J/mol/K"
        Me.fpsExtendedProp_Sheet1.Columns.Get(3).Width = 84.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(4).Width = 66.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(5).Width = 69.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(6).Width = 87.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(7).Label = "m3/mol"
        Me.fpsExtendedProp_Sheet1.Columns.Get(7).Width = 64.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(8).Label = "m3/mol/K"
        Me.fpsExtendedProp_Sheet1.Columns.Get(8).Width = 73.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(9).Label = "m3 K/mol"
        Me.fpsExtendedProp_Sheet1.Columns.Get(9).Width = 68.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(10).Width = 98.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(11).Width = 103.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(12).Width = 81.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(13).Width = 75.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(14).Width = 83.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(16).Label = "m3/mol/K"
        Me.fpsExtendedProp_Sheet1.Columns.Get(16).Width = 70.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(18).Width = 96.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(19).Width = 94.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(20).Label = "Pas"
        Me.fpsExtendedProp_Sheet1.Columns.Get(20).Width = 88.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(21).Label = "Pas"
        Me.fpsExtendedProp_Sheet1.Columns.Get(21).Width = 85.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(22).Label = "Pas"
        Me.fpsExtendedProp_Sheet1.Columns.Get(22).Width = 86.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(23).Label = "Pas"
        Me.fpsExtendedProp_Sheet1.Columns.Get(23).Width = 81.0!
        Me.fpsExtendedProp_Sheet1.Columns.Get(24).Label = "m3/mol"
        Me.fpsExtendedProp_Sheet1.Columns.Get(24).Width = 80.0!
        Me.fpsExtendedProp_Sheet1.DataAutoSizeColumns = False
        Me.fpsExtendedProp_Sheet1.DefaultStyle.CellType = CellType_1_1
        Me.fpsExtendedProp_Sheet1.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsExtendedProp_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.fpsExtendedProp_Sheet1.DefaultStyle.Renderer = CellType_1_1
        Me.fpsExtendedProp_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsExtendedProp_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsExtendedProp_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsExtendedProp_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpsExtendedProp_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsExtendedProp_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpsExtendedProp_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(438, 389)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(76, 25)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(520, 389)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(76, 25)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdUnits
        '
        Me.cmdUnits.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdUnits.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUnits.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUnits.Location = New System.Drawing.Point(223, 389)
        Me.cmdUnits.Name = "cmdUnits"
        Me.cmdUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUnits.Size = New System.Drawing.Size(76, 25)
        Me.cmdUnits.TabIndex = 3
        Me.cmdUnits.Text = "Units"
        Me.cmdUnits.UseVisualStyleBackColor = False
        '
        'cmdClearAll
        '
        Me.cmdClearAll.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdClearAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClearAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClearAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearAll.Location = New System.Drawing.Point(141, 389)
        Me.cmdClearAll.Name = "cmdClearAll"
        Me.cmdClearAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClearAll.Size = New System.Drawing.Size(76, 25)
        Me.cmdClearAll.TabIndex = 5
        Me.cmdClearAll.Text = "Clear All"
        Me.cmdClearAll.UseVisualStyleBackColor = False
        '
        'cmdCalc
        '
        Me.cmdCalc.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdCalc.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalc.Location = New System.Drawing.Point(305, 389)
        Me.cmdCalc.Name = "cmdCalc"
        Me.cmdCalc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalc.Size = New System.Drawing.Size(76, 25)
        Me.cmdCalc.TabIndex = 2
        Me.cmdCalc.Text = "Calculate"
        Me.cmdCalc.UseVisualStyleBackColor = False
        '
        'frmPFInput
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(736, 426)
        Me.Controls.Add(Me.cmdCalc)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdUnits)
        Me.Controls.Add(Me.cmdClearAll)
        Me.Controls.Add(Me.tbsPFInputProp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmPFInput"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Petroleum Fraction Input"
        Me.tbsPFInputProp.ResumeLayout(False)
        Me.TbPStandard.ResumeLayout(False)
        CType(Me.fpsStandardProp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsStandardProp_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TbPExtended.ResumeLayout(False)
        CType(Me.fpsExtendedProp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsExtendedProp_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbsPFInputProp As System.Windows.Forms.TabControl
    Friend WithEvents TbPStandard As System.Windows.Forms.TabPage
    Friend WithEvents TbPExtended As System.Windows.Forms.TabPage
    Friend WithEvents fpsStandardProp As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsStandardProp_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdUnits As System.Windows.Forms.Button
    Public WithEvents cmdClearAll As System.Windows.Forms.Button
    Friend WithEvents fpsExtendedProp As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsExtendedProp_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents cmdCalc As System.Windows.Forms.Button
End Class
