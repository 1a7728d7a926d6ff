<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMatchOther
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents cmdClear As System.Windows.Forms.Button
    Public WithEvents cboBasis As System.Windows.Forms.ComboBox
    Public WithEvents cboSolution As System.Windows.Forms.ComboBox
    Public WithEvents cboPhases As System.Windows.Forms.ComboBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdUnits As System.Windows.Forms.Button
    Public WithEvents cmdMatch As System.Windows.Forms.Button
    Public WithEvents lblBasis As System.Windows.Forms.Label
    Public WithEvents lblSolution As System.Windows.Forms.Label
    Public WithEvents lblPhase As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color400634420016849870862", "DataAreaDefault")
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text558634420016851277112", "DataAreaDefault")
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Style1")
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cboBasis = New System.Windows.Forms.ComboBox()
        Me.cboSolution = New System.Windows.Forms.ComboBox()
        Me.cboPhases = New System.Windows.Forms.ComboBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdUnits = New System.Windows.Forms.Button()
        Me.cmdMatch = New System.Windows.Forms.Button()
        Me.lblBasis = New System.Windows.Forms.Label()
        Me.lblSolution = New System.Windows.Forms.Label()
        Me.lblPhase = New System.Windows.Forms.Label()
        Me.fpsData = New FarPoint.Win.Spread.FpSpread()
        Me.fpsData_Sheet1 = New FarPoint.Win.Spread.SheetView()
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
        Me.cmdClear.Location = New System.Drawing.Point(24, 384)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClear.Size = New System.Drawing.Size(69, 21)
        Me.cmdClear.TabIndex = 3
        Me.cmdClear.Text = "&Clear"
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        'cboBasis
        '
        Me.cboBasis.BackColor = System.Drawing.SystemColors.Window
        Me.cboBasis.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBasis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBasis.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBasis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBasis.Location = New System.Drawing.Point(123, 104)
        Me.cboBasis.Name = "cboBasis"
        Me.cboBasis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBasis.Size = New System.Drawing.Size(257, 24)
        Me.cboBasis.TabIndex = 2
        '
        'cboSolution
        '
        Me.cboSolution.BackColor = System.Drawing.SystemColors.Window
        Me.cboSolution.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSolution.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSolution.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSolution.Location = New System.Drawing.Point(123, 60)
        Me.cboSolution.Name = "cboSolution"
        Me.cboSolution.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSolution.Size = New System.Drawing.Size(257, 24)
        Me.cboSolution.TabIndex = 1
        '
        'cboPhases
        '
        Me.cboPhases.BackColor = System.Drawing.SystemColors.Window
        Me.cboPhases.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPhases.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPhases.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPhases.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPhases.Location = New System.Drawing.Point(123, 20)
        Me.cboPhases.Name = "cboPhases"
        Me.cboPhases.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPhases.Size = New System.Drawing.Size(257, 24)
        Me.cboPhases.TabIndex = 0
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(328, 384)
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
        Me.cmdUnits.Location = New System.Drawing.Point(227, 384)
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
        Me.cmdMatch.Location = New System.Drawing.Point(126, 384)
        Me.cmdMatch.Name = "cmdMatch"
        Me.cmdMatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMatch.Size = New System.Drawing.Size(69, 21)
        Me.cmdMatch.TabIndex = 4
        Me.cmdMatch.Text = "&Match"
        Me.cmdMatch.UseVisualStyleBackColor = False
        '
        'lblBasis
        '
        Me.lblBasis.BackColor = System.Drawing.SystemColors.Control
        Me.lblBasis.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBasis.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBasis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBasis.Location = New System.Drawing.Point(28, 108)
        Me.lblBasis.Name = "lblBasis"
        Me.lblBasis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBasis.Size = New System.Drawing.Size(81, 17)
        Me.lblBasis.TabIndex = 5
        Me.lblBasis.Text = "Basis"
        Me.lblBasis.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSolution
        '
        Me.lblSolution.BackColor = System.Drawing.SystemColors.Control
        Me.lblSolution.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSolution.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSolution.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSolution.Location = New System.Drawing.Point(23, 64)
        Me.lblSolution.Name = "lblSolution"
        Me.lblSolution.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSolution.Size = New System.Drawing.Size(87, 17)
        Me.lblSolution.TabIndex = 4
        Me.lblSolution.Text = "Type of Solution"
        Me.lblSolution.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPhase
        '
        Me.lblPhase.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhase.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhase.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhase.Location = New System.Drawing.Point(28, 24)
        Me.lblPhase.Name = "lblPhase"
        Me.lblPhase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPhase.Size = New System.Drawing.Size(81, 17)
        Me.lblPhase.TabIndex = 3
        Me.lblPhase.Text = "Phase"
        Me.lblPhase.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fpsData
        '
        Me.fpsData.AccessibleDescription = "fpsData, Sheet1, Row 0, Column 0, "
        Me.fpsData.AllowUndo = False
        Me.fpsData.BackColor = System.Drawing.Color.White
        Me.fpsData.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.fpsData.EditModeReplace = True
        Me.fpsData.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpsData.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsData.HorizontalScrollBar.Name = ""
        Me.fpsData.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.fpsData.HorizontalScrollBar.TabIndex = 10
        Me.fpsData.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.fpsData.Location = New System.Drawing.Point(37, 149)
        Me.fpsData.Name = "fpsData"
        NamedStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle1.Parent = "DataAreaDefault"
        TextCellType1.MaxLength = 32000
        NamedStyle2.CellType = TextCellType1
        NamedStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle2.Parent = "DataAreaDefault"
        NamedStyle2.Renderer = TextCellType1
        NamedStyle3.Locked = True
        NamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsData.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2, NamedStyle3})
        Me.fpsData.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsData_Sheet1})
        Me.fpsData.Size = New System.Drawing.Size(347, 171)
        Me.fpsData.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsData.TabIndex = 7
        Me.fpsData.TabStripRatio = 0.6R
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpsData.TextTipAppearance = TipAppearance1
        Me.fpsData.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsData.VerticalScrollBar.Name = ""
        Me.fpsData.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.fpsData.VerticalScrollBar.TabIndex = 11
        Me.fpsData.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpsData.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'fpsData_Sheet1
        '
        Me.fpsData_Sheet1.Reset()
        Me.fpsData_Sheet1.SheetName = "Sheet1"
        Me.fpsData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsData_Sheet1.ColumnCount = 4
        Me.fpsData_Sheet1.ColumnHeader.RowCount = 2
        Me.fpsData_Sheet1.RowCount = 1
        Me.fpsData_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.fpsData_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsData_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me.fpsData_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsData_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsData_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsData_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpsData_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsData_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 4
        Me.fpsData_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Experimental data"
        Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "#"
        Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "T /"
        Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "P /"
        Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Phase Fraction"
        Me.fpsData_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.fpsData_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsData_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsData_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsData_Sheet1.ColumnHeader.Rows.Get(1).Height = 16.0!
        Me.fpsData_Sheet1.Columns.Default.Resizable = False
        Me.fpsData_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsData_Sheet1.Columns.Default.Width = 64.0!
        Me.fpsData_Sheet1.Columns.Get(0).Label = "#"
        Me.fpsData_Sheet1.Columns.Get(0).StyleName = "Style1"
        Me.fpsData_Sheet1.Columns.Get(0).Width = 34.0!
        Me.fpsData_Sheet1.Columns.Get(1).Label = "T /"
        Me.fpsData_Sheet1.Columns.Get(1).Width = 78.0!
        Me.fpsData_Sheet1.Columns.Get(2).Label = "P /"
        Me.fpsData_Sheet1.Columns.Get(2).Width = 88.0!
        Me.fpsData_Sheet1.Columns.Get(3).Label = "Phase Fraction"
        Me.fpsData_Sheet1.Columns.Get(3).Width = 120.0!
        Me.fpsData_Sheet1.DefaultStyleName = "Text558634420016851277112"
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
        'frmMatchOther
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(430, 450)
        Me.Controls.Add(Me.fpsData)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cboBasis)
        Me.Controls.Add(Me.cboSolution)
        Me.Controls.Add(Me.cboPhases)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdUnits)
        Me.Controls.Add(Me.cmdMatch)
        Me.Controls.Add(Me.lblBasis)
        Me.Controls.Add(Me.lblSolution)
        Me.Controls.Add(Me.lblPhase)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(112, 101)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMatchOther"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Match Phase Fraction Data"
        CType(Me.fpsData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fpsData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsData_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
