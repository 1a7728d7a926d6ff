<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmProsper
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
	Public WithEvents cboPUnit As System.Windows.Forms.ComboBox
	Public WithEvents cboTUnit As System.Windows.Forms.ComboBox
	Public WithEvents lblPres As System.Windows.Forms.Label
	Public WithEvents lblTemp As System.Windows.Forms.Label
	Public WithEvents fraUnits As System.Windows.Forms.GroupBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdCalcTable As System.Windows.Forms.Button
	Public WithEvents cmdClear As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents txtFileName As System.Windows.Forms.TextBox
	Public WithEvents cmdBrowse As System.Windows.Forms.Button
	Public WithEvents txtFileIden As System.Windows.Forms.TextBox
	Public WithEvents _chkProperties_11 As System.Windows.Forms.CheckBox
	Public WithEvents _chkProperties_10 As System.Windows.Forms.CheckBox
	Public WithEvents _chkProperties_9 As System.Windows.Forms.CheckBox
	Public WithEvents _chkProperties_8 As System.Windows.Forms.CheckBox
	Public WithEvents _chkProperties_7 As System.Windows.Forms.CheckBox
	Public WithEvents _chkProperties_6 As System.Windows.Forms.CheckBox
	Public WithEvents _chkProperties_5 As System.Windows.Forms.CheckBox
	Public WithEvents _chkProperties_4 As System.Windows.Forms.CheckBox
	Public WithEvents _chkProperties_3 As System.Windows.Forms.CheckBox
	Public WithEvents _chkProperties_2 As System.Windows.Forms.CheckBox
	Public WithEvents _chkProperties_1 As System.Windows.Forms.CheckBox
	Public WithEvents _chkProperties_0 As System.Windows.Forms.CheckBox
	Public WithEvents fraProperties As System.Windows.Forms.GroupBox
	Public WithEvents lblFileName As System.Windows.Forms.Label
	Public WithEvents lblFileIden As System.Windows.Forms.Label
    Public WithEvents chkProperties As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Friend WithEvents mnuPopUp As System.Windows.Forms.ContextMenuStrip
    Public WithEvents mnuCut As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPaste As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnusep2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuClear As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fpTPTable As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpTPTable_Sheet1 As FarPoint.Win.Spread.SheetView
#End Region
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color378634445318898289098", "DataAreaDefault")
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text482634445318900007837", "DataAreaDefault")
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.fraUnits = New System.Windows.Forms.GroupBox()
        Me.cboPUnit = New System.Windows.Forms.ComboBox()
        Me.cboTUnit = New System.Windows.Forms.ComboBox()
        Me.lblPres = New System.Windows.Forms.Label()
        Me.lblTemp = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdCalcTable = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.txtFileIden = New System.Windows.Forms.TextBox()
        Me.fraProperties = New System.Windows.Forms.GroupBox()
        Me._chkProperties_11 = New System.Windows.Forms.CheckBox()
        Me._chkProperties_10 = New System.Windows.Forms.CheckBox()
        Me._chkProperties_9 = New System.Windows.Forms.CheckBox()
        Me._chkProperties_8 = New System.Windows.Forms.CheckBox()
        Me._chkProperties_7 = New System.Windows.Forms.CheckBox()
        Me._chkProperties_6 = New System.Windows.Forms.CheckBox()
        Me._chkProperties_5 = New System.Windows.Forms.CheckBox()
        Me._chkProperties_4 = New System.Windows.Forms.CheckBox()
        Me._chkProperties_3 = New System.Windows.Forms.CheckBox()
        Me._chkProperties_2 = New System.Windows.Forms.CheckBox()
        Me._chkProperties_1 = New System.Windows.Forms.CheckBox()
        Me._chkProperties_0 = New System.Windows.Forms.CheckBox()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.lblFileIden = New System.Windows.Forms.Label()
        Me.chkProperties = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.mnuPopUp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnusep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.fpTPTable = New FarPoint.Win.Spread.FpSpread()
        Me.fpTPTable_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fraUnits.SuspendLayout()
        Me.fraProperties.SuspendLayout()
        CType(Me.chkProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuPopUp.SuspendLayout()
        CType(Me.fpTPTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpTPTable_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraUnits
        '
        Me.fraUnits.BackColor = System.Drawing.SystemColors.Control
        Me.fraUnits.Controls.Add(Me.cboPUnit)
        Me.fraUnits.Controls.Add(Me.cboTUnit)
        Me.fraUnits.Controls.Add(Me.lblPres)
        Me.fraUnits.Controls.Add(Me.lblTemp)
        Me.fraUnits.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraUnits.Location = New System.Drawing.Point(20, 81)
        Me.fraUnits.Name = "fraUnits"
        Me.fraUnits.Padding = New System.Windows.Forms.Padding(0)
        Me.fraUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraUnits.Size = New System.Drawing.Size(473, 53)
        Me.fraUnits.TabIndex = 3
        Me.fraUnits.TabStop = False
        Me.fraUnits.Text = "Units for Table"
        '
        'cboPUnit
        '
        Me.cboPUnit.BackColor = System.Drawing.SystemColors.Window
        Me.cboPUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPUnit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPUnit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPUnit.Location = New System.Drawing.Point(320, 24)
        Me.cboPUnit.Name = "cboPUnit"
        Me.cboPUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPUnit.Size = New System.Drawing.Size(121, 24)
        Me.cboPUnit.TabIndex = 1
        '
        'cboTUnit
        '
        Me.cboTUnit.BackColor = System.Drawing.SystemColors.Window
        Me.cboTUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTUnit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTUnit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTUnit.Location = New System.Drawing.Point(104, 24)
        Me.cboTUnit.Name = "cboTUnit"
        Me.cboTUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTUnit.Size = New System.Drawing.Size(121, 24)
        Me.cboTUnit.TabIndex = 0
        '
        'lblPres
        '
        Me.lblPres.BackColor = System.Drawing.SystemColors.Control
        Me.lblPres.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPres.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPres.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPres.Location = New System.Drawing.Point(240, 27)
        Me.lblPres.Name = "lblPres"
        Me.lblPres.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPres.Size = New System.Drawing.Size(65, 18)
        Me.lblPres.TabIndex = 25
        Me.lblPres.Text = "Pressure"
        Me.lblPres.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTemp
        '
        Me.lblTemp.BackColor = System.Drawing.SystemColors.Control
        Me.lblTemp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTemp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTemp.Location = New System.Drawing.Point(12, 27)
        Me.lblTemp.Name = "lblTemp"
        Me.lblTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTemp.Size = New System.Drawing.Size(88, 18)
        Me.lblTemp.TabIndex = 23
        Me.lblTemp.Text = "Temperature"
        Me.lblTemp.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(661, 361)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(96, 23)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdCalcTable
        '
        Me.cmdCalcTable.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalcTable.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalcTable.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalcTable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalcTable.Location = New System.Drawing.Point(260, 361)
        Me.cmdCalcTable.Name = "cmdCalcTable"
        Me.cmdCalcTable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalcTable.Size = New System.Drawing.Size(96, 23)
        Me.cmdCalcTable.TabIndex = 6
        Me.cmdCalcTable.Text = "Calculate table"
        Me.cmdCalcTable.UseVisualStyleBackColor = False
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClear.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClear.Location = New System.Drawing.Point(24, 361)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClear.Size = New System.Drawing.Size(96, 23)
        Me.cmdClear.TabIndex = 5
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(532, 361)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(96, 23)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'txtFileName
        '
        Me.txtFileName.AcceptsReturn = True
        Me.txtFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtFileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFileName.Location = New System.Drawing.Point(144, 23)
        Me.txtFileName.MaxLength = 0
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFileName.Size = New System.Drawing.Size(309, 23)
        Me.txtFileName.TabIndex = 0
        '
        'cmdBrowse
        '
        Me.cmdBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBrowse.Location = New System.Drawing.Point(464, 21)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowse.Size = New System.Drawing.Size(65, 25)
        Me.cmdBrowse.TabIndex = 1
        Me.cmdBrowse.Text = "&Browse..."
        Me.cmdBrowse.UseVisualStyleBackColor = False
        '
        'txtFileIden
        '
        Me.txtFileIden.AcceptsReturn = True
        Me.txtFileIden.BackColor = System.Drawing.SystemColors.Window
        Me.txtFileIden.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFileIden.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileIden.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFileIden.Location = New System.Drawing.Point(144, 49)
        Me.txtFileIden.MaxLength = 0
        Me.txtFileIden.Name = "txtFileIden"
        Me.txtFileIden.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFileIden.Size = New System.Drawing.Size(385, 23)
        Me.txtFileIden.TabIndex = 2
        '
        'fraProperties
        '
        Me.fraProperties.BackColor = System.Drawing.SystemColors.Control
        Me.fraProperties.Controls.Add(Me._chkProperties_11)
        Me.fraProperties.Controls.Add(Me._chkProperties_10)
        Me.fraProperties.Controls.Add(Me._chkProperties_9)
        Me.fraProperties.Controls.Add(Me._chkProperties_8)
        Me.fraProperties.Controls.Add(Me._chkProperties_7)
        Me.fraProperties.Controls.Add(Me._chkProperties_6)
        Me.fraProperties.Controls.Add(Me._chkProperties_5)
        Me.fraProperties.Controls.Add(Me._chkProperties_4)
        Me.fraProperties.Controls.Add(Me._chkProperties_3)
        Me.fraProperties.Controls.Add(Me._chkProperties_2)
        Me.fraProperties.Controls.Add(Me._chkProperties_1)
        Me.fraProperties.Controls.Add(Me._chkProperties_0)
        Me.fraProperties.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraProperties.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraProperties.Location = New System.Drawing.Point(535, 21)
        Me.fraProperties.Name = "fraProperties"
        Me.fraProperties.Padding = New System.Windows.Forms.Padding(0)
        Me.fraProperties.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraProperties.Size = New System.Drawing.Size(241, 321)
        Me.fraProperties.TabIndex = 4
        Me.fraProperties.TabStop = False
        Me.fraProperties.Text = "Properties"
        '
        '_chkProperties_11
        '
        Me._chkProperties_11.BackColor = System.Drawing.SystemColors.Control
        Me._chkProperties_11.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkProperties_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkProperties_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkProperties_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProperties.SetIndex(Me._chkProperties_11, CType(11, Short))
        Me._chkProperties_11.Location = New System.Drawing.Point(12, 292)
        Me._chkProperties_11.Name = "_chkProperties_11"
        Me._chkProperties_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkProperties_11.Size = New System.Drawing.Size(219, 20)
        Me._chkProperties_11.TabIndex = 12
        Me._chkProperties_11.Text = "Water compressibility  (1/psi)"
        Me._chkProperties_11.UseVisualStyleBackColor = False
        '
        '_chkProperties_10
        '
        Me._chkProperties_10.BackColor = System.Drawing.SystemColors.Control
        Me._chkProperties_10.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkProperties_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkProperties_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkProperties_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProperties.SetIndex(Me._chkProperties_10, CType(10, Short))
        Me._chkProperties_10.Location = New System.Drawing.Point(12, 267)
        Me._chkProperties_10.Name = "_chkProperties_10"
        Me._chkProperties_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkProperties_10.Size = New System.Drawing.Size(219, 20)
        Me._chkProperties_10.TabIndex = 11
        Me._chkProperties_10.Text = "Water viscosity  (cPoise)"
        Me._chkProperties_10.UseVisualStyleBackColor = False
        '
        '_chkProperties_9
        '
        Me._chkProperties_9.BackColor = System.Drawing.SystemColors.Control
        Me._chkProperties_9.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkProperties_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkProperties_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkProperties_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProperties.SetIndex(Me._chkProperties_9, CType(9, Short))
        Me._chkProperties_9.Location = New System.Drawing.Point(12, 242)
        Me._chkProperties_9.Name = "_chkProperties_9"
        Me._chkProperties_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkProperties_9.Size = New System.Drawing.Size(219, 20)
        Me._chkProperties_9.TabIndex = 10
        Me._chkProperties_9.Text = "CGR  (bbl/MMscf)"
        Me._chkProperties_9.UseVisualStyleBackColor = False
        '
        '_chkProperties_8
        '
        Me._chkProperties_8.BackColor = System.Drawing.SystemColors.Control
        Me._chkProperties_8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkProperties_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkProperties_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkProperties_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProperties.SetIndex(Me._chkProperties_8, CType(8, Short))
        Me._chkProperties_8.Location = New System.Drawing.Point(12, 217)
        Me._chkProperties_8.Name = "_chkProperties_8"
        Me._chkProperties_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkProperties_8.Size = New System.Drawing.Size(219, 20)
        Me._chkProperties_8.TabIndex = 9
        Me._chkProperties_8.Text = "Gas density  (lb/ft3)"
        Me._chkProperties_8.UseVisualStyleBackColor = False
        '
        '_chkProperties_7
        '
        Me._chkProperties_7.BackColor = System.Drawing.SystemColors.Control
        Me._chkProperties_7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkProperties_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkProperties_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkProperties_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProperties.SetIndex(Me._chkProperties_7, CType(7, Short))
        Me._chkProperties_7.Location = New System.Drawing.Point(12, 193)
        Me._chkProperties_7.Name = "_chkProperties_7"
        Me._chkProperties_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkProperties_7.Size = New System.Drawing.Size(219, 20)
        Me._chkProperties_7.TabIndex = 8
        Me._chkProperties_7.Text = "Gas Z factor"
        Me._chkProperties_7.UseVisualStyleBackColor = False
        '
        '_chkProperties_6
        '
        Me._chkProperties_6.BackColor = System.Drawing.SystemColors.Control
        Me._chkProperties_6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkProperties_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkProperties_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkProperties_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProperties.SetIndex(Me._chkProperties_6, CType(6, Short))
        Me._chkProperties_6.Location = New System.Drawing.Point(12, 168)
        Me._chkProperties_6.Name = "_chkProperties_6"
        Me._chkProperties_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkProperties_6.Size = New System.Drawing.Size(219, 20)
        Me._chkProperties_6.TabIndex = 7
        Me._chkProperties_6.Text = "Gas viscosity  (cPoise)"
        Me._chkProperties_6.UseVisualStyleBackColor = False
        '
        '_chkProperties_5
        '
        Me._chkProperties_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkProperties_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkProperties_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkProperties_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkProperties_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProperties.SetIndex(Me._chkProperties_5, CType(5, Short))
        Me._chkProperties_5.Location = New System.Drawing.Point(12, 143)
        Me._chkProperties_5.Name = "_chkProperties_5"
        Me._chkProperties_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkProperties_5.Size = New System.Drawing.Size(219, 20)
        Me._chkProperties_5.TabIndex = 6
        Me._chkProperties_5.Text = "Gas  FVF  (ft3/scf)"
        Me._chkProperties_5.UseVisualStyleBackColor = False
        '
        '_chkProperties_4
        '
        Me._chkProperties_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkProperties_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkProperties_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkProperties_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkProperties_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProperties.SetIndex(Me._chkProperties_4, CType(4, Short))
        Me._chkProperties_4.Location = New System.Drawing.Point(12, 119)
        Me._chkProperties_4.Name = "_chkProperties_4"
        Me._chkProperties_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkProperties_4.Size = New System.Drawing.Size(219, 20)
        Me._chkProperties_4.TabIndex = 5
        Me._chkProperties_4.Text = "Oil compressibility  (1/psi)"
        Me._chkProperties_4.UseVisualStyleBackColor = False
        '
        '_chkProperties_3
        '
        Me._chkProperties_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkProperties_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkProperties_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkProperties_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkProperties_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProperties.SetIndex(Me._chkProperties_3, CType(3, Short))
        Me._chkProperties_3.Location = New System.Drawing.Point(12, 92)
        Me._chkProperties_3.Name = "_chkProperties_3"
        Me._chkProperties_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkProperties_3.Size = New System.Drawing.Size(219, 20)
        Me._chkProperties_3.TabIndex = 4
        Me._chkProperties_3.Text = "Oil density  (lb/ft3)"
        Me._chkProperties_3.UseVisualStyleBackColor = False
        '
        '_chkProperties_2
        '
        Me._chkProperties_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkProperties_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkProperties_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkProperties_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkProperties_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProperties.SetIndex(Me._chkProperties_2, CType(2, Short))
        Me._chkProperties_2.Location = New System.Drawing.Point(12, 69)
        Me._chkProperties_2.Name = "_chkProperties_2"
        Me._chkProperties_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkProperties_2.Size = New System.Drawing.Size(219, 20)
        Me._chkProperties_2.TabIndex = 3
        Me._chkProperties_2.Text = "Oil viscosity  (cPoise)"
        Me._chkProperties_2.UseVisualStyleBackColor = False
        '
        '_chkProperties_1
        '
        Me._chkProperties_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkProperties_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkProperties_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkProperties_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkProperties_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProperties.SetIndex(Me._chkProperties_1, CType(1, Short))
        Me._chkProperties_1.Location = New System.Drawing.Point(12, 45)
        Me._chkProperties_1.Name = "_chkProperties_1"
        Me._chkProperties_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkProperties_1.Size = New System.Drawing.Size(219, 20)
        Me._chkProperties_1.TabIndex = 2
        Me._chkProperties_1.Text = "Oil FVF ( RB/sbl)"
        Me._chkProperties_1.UseVisualStyleBackColor = False
        '
        '_chkProperties_0
        '
        Me._chkProperties_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkProperties_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkProperties_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkProperties_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkProperties_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProperties.SetIndex(Me._chkProperties_0, CType(0, Short))
        Me._chkProperties_0.Location = New System.Drawing.Point(12, 20)
        Me._chkProperties_0.Name = "_chkProperties_0"
        Me._chkProperties_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkProperties_0.Size = New System.Drawing.Size(219, 20)
        Me._chkProperties_0.TabIndex = 1
        Me._chkProperties_0.Text = "GOR  (scf/sbl)"
        Me._chkProperties_0.UseVisualStyleBackColor = False
        '
        'lblFileName
        '
        Me.lblFileName.AutoSize = True
        Me.lblFileName.BackColor = System.Drawing.Color.Transparent
        Me.lblFileName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFileName.Location = New System.Drawing.Point(20, 29)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFileName.Size = New System.Drawing.Size(71, 16)
        Me.lblFileName.TabIndex = 17
        Me.lblFileName.Text = "File Name"
        '
        'lblFileIden
        '
        Me.lblFileIden.AutoSize = True
        Me.lblFileIden.BackColor = System.Drawing.Color.Transparent
        Me.lblFileIden.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFileIden.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileIden.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFileIden.Location = New System.Drawing.Point(20, 53)
        Me.lblFileIden.Name = "lblFileIden"
        Me.lblFileIden.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFileIden.Size = New System.Drawing.Size(118, 16)
        Me.lblFileIden.TabIndex = 16
        Me.lblFileIden.Text = "Fluid Id (optional)"
        '
        'mnuPopUp
        '
        Me.mnuPopUp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCut, Me.mnuCopy, Me.mnuPaste, Me.mnusep2, Me.mnuClear})
        Me.mnuPopUp.Name = "ContextMenuStrip1"
        Me.mnuPopUp.ShowImageMargin = False
        Me.mnuPopUp.Size = New System.Drawing.Size(89, 106)
        '
        'mnuCut
        '
        Me.mnuCut.Name = "mnuCut"
        Me.mnuCut.Size = New System.Drawing.Size(88, 24)
        Me.mnuCut.Text = "Cut"
        '
        'mnuCopy
        '
        Me.mnuCopy.Name = "mnuCopy"
        Me.mnuCopy.Size = New System.Drawing.Size(88, 24)
        Me.mnuCopy.Text = "Copy"
        '
        'mnuPaste
        '
        Me.mnuPaste.Name = "mnuPaste"
        Me.mnuPaste.Size = New System.Drawing.Size(88, 24)
        Me.mnuPaste.Text = "Paste"
        '
        'mnusep2
        '
        Me.mnusep2.Name = "mnusep2"
        Me.mnusep2.Size = New System.Drawing.Size(85, 6)
        '
        'mnuClear
        '
        Me.mnuClear.Name = "mnuClear"
        Me.mnuClear.Size = New System.Drawing.Size(88, 24)
        Me.mnuClear.Text = "Clear"
        '
        'fpTPTable
        '
        Me.fpTPTable.AccessibleDescription = "fpTPTable, Sheet1, Row 0, Column 0, "
        Me.fpTPTable.AllowUndo = False
        Me.fpTPTable.BackColor = System.Drawing.Color.White
        Me.fpTPTable.ClipboardOptions = CType(FarPoint.Win.Spread.ClipboardOptions.NoHeaders, FarPoint.Win.Spread.ClipboardOptions)
        Me.fpTPTable.ColumnSplitBoxPolicy = CType(FarPoint.Win.Spread.SplitBoxPolicy.[Always], FarPoint.Win.Spread.SplitBoxPolicy)
        Me.fpTPTable.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpTPTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpTPTable.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpTPTable.HorizontalScrollBar.Name = ""
        Me.fpTPTable.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.fpTPTable.HorizontalScrollBar.TabIndex = 18
        Me.fpTPTable.HorizontalScrollBarPolicy = CType(FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.fpTPTable.Location = New System.Drawing.Point(20, 149)
        Me.fpTPTable.Name = "fpTPTable"
        NamedStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle1.Parent = "DataAreaDefault"
        TextCellType1.MaxLength = 32000
        NamedStyle2.CellType = TextCellType1
        NamedStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle2.Parent = "DataAreaDefault"
        NamedStyle2.Renderer = TextCellType1
        Me.fpTPTable.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2})
        Me.fpTPTable.RowSplitBoxPolicy = CType(FarPoint.Win.Spread.SplitBoxPolicy.[Always], FarPoint.Win.Spread.SplitBoxPolicy)
        Me.fpTPTable.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpTPTable_Sheet1})
        Me.fpTPTable.Size = New System.Drawing.Size(473, 193)
        Me.fpTPTable.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpTPTable.TabIndex = 9
        Me.fpTPTable.TabStripRatio = 0.6
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpTPTable.TextTipAppearance = TipAppearance1
        Me.fpTPTable.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpTPTable.VerticalScrollBar.Name = ""
        Me.fpTPTable.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.fpTPTable.VerticalScrollBar.TabIndex = 19
        Me.fpTPTable.VerticalScrollBarPolicy = CType(FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded, FarPoint.Win.Spread.ScrollBarPolicy)
        Me.fpTPTable.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.fpTPTable.SetViewportLeftColumn(0, 0, 1)
        Me.fpTPTable.SetActiveViewport(0, 0, -1)
        '
        'fpTPTable_Sheet1
        '
        Me.fpTPTable_Sheet1.Reset()
        Me.fpTPTable_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpTPTable_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpTPTable_Sheet1.ColumnCount = 16
        Me.fpTPTable_Sheet1.RowCount = 10
        Me.fpTPTable_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.fpTPTable_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.fpTPTable_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpTPTable_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpTPTable_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpTPTable_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpTPTable_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpTPTable_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Temperature"
        Me.fpTPTable_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Pressure 1"
        Me.fpTPTable_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.fpTPTable_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.fpTPTable_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpTPTable_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpTPTable_Sheet1.Columns.Default.Resizable = False
        Me.fpTPTable_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.fpTPTable_Sheet1.Columns.Get(0).Label = "Temperature"
        Me.fpTPTable_Sheet1.Columns.Get(0).Width = 115.0!
        Me.fpTPTable_Sheet1.Columns.Get(1).Label = "Pressure 1"
        Me.fpTPTable_Sheet1.Columns.Get(1).TabStop = False
        Me.fpTPTable_Sheet1.Columns.Get(1).Width = 100.0!
        Me.fpTPTable_Sheet1.Columns.Get(2).Width = 100.0!
        Me.fpTPTable_Sheet1.Columns.Get(3).Width = 100.0!
        Me.fpTPTable_Sheet1.Columns.Get(4).Width = 100.0!
        Me.fpTPTable_Sheet1.Columns.Get(5).Width = 100.0!
        Me.fpTPTable_Sheet1.Columns.Get(6).Width = 100.0!
        Me.fpTPTable_Sheet1.Columns.Get(7).Width = 100.0!
        Me.fpTPTable_Sheet1.Columns.Get(8).Width = 100.0!
        Me.fpTPTable_Sheet1.Columns.Get(9).Width = 100.0!
        Me.fpTPTable_Sheet1.Columns.Get(10).Width = 100.0!
        Me.fpTPTable_Sheet1.Columns.Get(11).Width = 100.0!
        Me.fpTPTable_Sheet1.Columns.Get(12).Width = 100.0!
        Me.fpTPTable_Sheet1.Columns.Get(13).Width = 100.0!
        Me.fpTPTable_Sheet1.Columns.Get(14).Width = 100.0!
        Me.fpTPTable_Sheet1.Columns.Get(15).Width = 100.0!
        Me.fpTPTable_Sheet1.DefaultStyleName = "Text482634445318900007837"
        Me.fpTPTable_Sheet1.FrozenColumnCount = 1
        Me.fpTPTable_Sheet1.RowHeader.Cells.Get(0, 0).Value = "1"
        Me.fpTPTable_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpTPTable_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpTPTable_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpTPTable_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.fpTPTable_Sheet1.Rows.Default.Height = 15.0!
        Me.fpTPTable_Sheet1.Rows.Default.Resizable = False
        Me.fpTPTable_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.fpTPTable_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpTPTable_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpTPTable_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmProsper
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(791, 416)
        Me.ControlBox = False
        Me.Controls.Add(Me.fpTPTable)
        Me.Controls.Add(Me.fraUnits)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdCalcTable)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.txtFileIden)
        Me.Controls.Add(Me.fraProperties)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.lblFileIden)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(7, 135)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProsper"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Prosper PVT Table"
        Me.fraUnits.ResumeLayout(False)
        Me.fraProperties.ResumeLayout(False)
        CType(Me.chkProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuPopUp.ResumeLayout(False)
        CType(Me.fpTPTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpTPTable_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
