<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFreezeOut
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
    Public WithEvents cmdAddSets As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents lstFugacityModel As System.Windows.Forms.ListBox
    Public WithEvents lblFugacityModel As System.Windows.Forms.Label
    Public WithEvents lblComponents As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim CellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim ScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color410634437365709967317", "DataAreaDefault")
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text518634437365711217333", "DataAreaDefault")
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CheckBox721634437365711373585")
        CellType1 = New FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Style1")
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Me.cmdAddSets = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lstFugacityModel = New System.Windows.Forms.ListBox()
        Me.lblFugacityModel = New System.Windows.Forms.Label()
        Me.lblComponents = New System.Windows.Forms.Label()
        Me.fpsComponents = New FarPoint.Win.Spread.FpSpread()
        Me.fpsComponents_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.fpsComponents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsComponents_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdAddSets
        '
        Me.cmdAddSets.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddSets.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddSets.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddSets.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddSets.Location = New System.Drawing.Point(33, 324)
        Me.cmdAddSets.Name = "cmdAddSets"
        Me.cmdAddSets.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddSets.Size = New System.Drawing.Size(102, 25)
        Me.cmdAddSets.TabIndex = 2
        Me.cmdAddSets.Text = "Add/Remove"
        Me.cmdAddSets.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(150, 324)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(85, 25)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lstFugacityModel
        '
        Me.lstFugacityModel.BackColor = System.Drawing.SystemColors.Window
        Me.lstFugacityModel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstFugacityModel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstFugacityModel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFugacityModel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstFugacityModel.ItemHeight = 16
        Me.lstFugacityModel.Location = New System.Drawing.Point(6, 168)
        Me.lstFugacityModel.Name = "lstFugacityModel"
        Me.lstFugacityModel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstFugacityModel.Size = New System.Drawing.Size(269, 130)
        Me.lstFugacityModel.TabIndex = 1
        '
        'lblFugacityModel
        '
        Me.lblFugacityModel.BackColor = System.Drawing.Color.Transparent
        Me.lblFugacityModel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFugacityModel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFugacityModel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFugacityModel.Location = New System.Drawing.Point(8, 154)
        Me.lblFugacityModel.Name = "lblFugacityModel"
        Me.lblFugacityModel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFugacityModel.Size = New System.Drawing.Size(153, 17)
        Me.lblFugacityModel.TabIndex = 4
        Me.lblFugacityModel.Text = "Select Fugacity Model:"
        '
        'lblComponents
        '
        Me.lblComponents.BackColor = System.Drawing.Color.Transparent
        Me.lblComponents.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComponents.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComponents.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblComponents.Location = New System.Drawing.Point(6, 4)
        Me.lblComponents.Name = "lblComponents"
        Me.lblComponents.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComponents.Size = New System.Drawing.Size(153, 17)
        Me.lblComponents.TabIndex = 2
        Me.lblComponents.Text = "Select Component:"
        '
        'fpsComponents
        '
        Me.fpsComponents.AccessibleDescription = ""
        Me.fpsComponents.AllowUndo = False
        Me.fpsComponents.AutoClipboard = False
        Me.fpsComponents.BackColor = System.Drawing.Color.White
        Me.fpsComponents.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsComponents.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsComponents.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsComponents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpsComponents.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsComponents.HorizontalScrollBar.Name = ""
        Me.fpsComponents.HorizontalScrollBar.Renderer = ScrollBarRenderer1
        Me.fpsComponents.HorizontalScrollBar.TabIndex = 6
        Me.fpsComponents.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.fpsComponents.Location = New System.Drawing.Point(6, 19)
        Me.fpsComponents.Name = "fpsComponents"
        NamedStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle1.Parent = "DataAreaDefault"
        TextCellType1.MaxLength = 32000
        NamedStyle2.CellType = TextCellType1
        NamedStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle2.Parent = "DataAreaDefault"
        NamedStyle2.Renderer = TextCellType1
        NamedStyle3.CellType = CellType1
        NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle3.Renderer = CellType1
        NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle4.Locked = True
        NamedStyle4.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsComponents.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3, NamedStyle4})
        Me.fpsComponents.RetainSelectionBlock = False
        Me.fpsComponents.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsComponents.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsComponents_Sheet1})
        Me.fpsComponents.Size = New System.Drawing.Size(267, 115)
        Me.fpsComponents.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsComponents.TabIndex = 0
        Me.fpsComponents.TabStripRatio = 0.6R
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpsComponents.TextTipAppearance = TipAppearance1
        Me.fpsComponents.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsComponents.VerticalScrollBar.Name = ""
        Me.fpsComponents.VerticalScrollBar.Renderer = ScrollBarRenderer2
        Me.fpsComponents.VerticalScrollBar.TabIndex = 7
        Me.fpsComponents.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpsComponents.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'fpsComponents_Sheet1
        '
        Me.fpsComponents_Sheet1.Reset()
        Me.fpsComponents_Sheet1.SheetName = "Sheet1"
        Me.fpsComponents_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsComponents_Sheet1.ColumnCount = 2
        Me.fpsComponents_Sheet1.RowCount = 1
        Me.fpsComponents_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.fpsComponents_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Auto
        Me.fpsComponents_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me.fpsComponents_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsComponents_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsComponents_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsComponents_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpsComponents_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsComponents_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.fpsComponents_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Auto
        Me.fpsComponents_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsComponents_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsComponents_Sheet1.ColumnHeader.Visible = False
        Me.fpsComponents_Sheet1.Columns.Default.Resizable = False
        Me.fpsComponents_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Auto
        Me.fpsComponents_Sheet1.Columns.Default.Width = 64.0!
        Me.fpsComponents_Sheet1.Columns.Get(0).StyleName = "CheckBox721634437365711373585"
        Me.fpsComponents_Sheet1.Columns.Get(0).Width = 27.0!
        Me.fpsComponents_Sheet1.Columns.Get(1).StyleName = "Style1"
        Me.fpsComponents_Sheet1.Columns.Get(1).Width = 200.0!
        Me.fpsComponents_Sheet1.DefaultStyleName = "Text518634437365711217333"
        Me.fpsComponents_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsComponents_Sheet1.RowHeader.Columns.Get(0).Width = 32.0!
        Me.fpsComponents_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsComponents_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpsComponents_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.fpsComponents_Sheet1.RowHeader.Visible = False
        Me.fpsComponents_Sheet1.Rows.Default.Height = 15.0!
        Me.fpsComponents_Sheet1.Rows.Default.Resizable = False
        Me.fpsComponents_Sheet1.Rows.Get(0).Height = 17.0!
        Me.fpsComponents_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.fpsComponents_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsComponents_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpsComponents_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmFreezeOut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(282, 359)
        Me.Controls.Add(Me.fpsComponents)
        Me.Controls.Add(Me.cmdAddSets)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lstFugacityModel)
        Me.Controls.Add(Me.lblFugacityModel)
        Me.Controls.Add(Me.lblComponents)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(139, 105)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFreezeOut"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Freeze-out Components"
        CType(Me.fpsComponents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsComponents_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fpsComponents As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsComponents_Sheet1 As FarPoint.Win.Spread.SheetView
#End Region 
End Class
