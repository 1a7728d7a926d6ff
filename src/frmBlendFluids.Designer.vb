<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBlendFluids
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
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdUnits As System.Windows.Forms.Button
    Public WithEvents _cbxModelDef_0 As System.Windows.Forms.CheckBox
    Public WithEvents _cbxModelDef_1 As System.Windows.Forms.CheckBox
    Public WithEvents _cbxModelDef_2 As System.Windows.Forms.CheckBox
    Public WithEvents _cbxModelDef_3 As System.Windows.Forms.CheckBox
    Public WithEvents fraModels As System.Windows.Forms.GroupBox
    Public WithEvents _cboUnit_3 As System.Windows.Forms.ComboBox
    Public WithEvents _cboUnit_2 As System.Windows.Forms.ComboBox
    Public WithEvents _cboUnit_1 As System.Windows.Forms.ComboBox
    Public WithEvents _txtAmount_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtAmount_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtAmount_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtAmount_3 As System.Windows.Forms.TextBox
    Public WithEvents _cboUnit_0 As System.Windows.Forms.ComboBox
    Public WithEvents fraFldAmounts As System.Windows.Forms.GroupBox
    Public WithEvents _txtNumFile_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtNumFile_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtNumFile_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtNumFile_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtFluidFileName_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtFluidFileName_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtFluidFileName_3 As System.Windows.Forms.TextBox
    Public WithEvents _cmdBrowse_1 As System.Windows.Forms.Button
    Public WithEvents _cmdBrowse_2 As System.Windows.Forms.Button
    Public WithEvents _cmdBrowse_3 As System.Windows.Forms.Button
    Public WithEvents lblExtFluid As System.Windows.Forms.Label
    Public WithEvents fraFiles As System.Windows.Forms.GroupBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cboUnit As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents cbxModelDef As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents cmdBrowse As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents txtAmount As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtFluidFileName As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtNumFile As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
		Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
		Dim fpsData_Sheet1_Default_DataAreaDefault_Style_Temp As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color400634424318818593750", "DataAreaDefault")
		Dim fpsData_Sheet1_Default_RowHeaderDefault_Style_Temp As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text558634424318820781250", "DataAreaDefault")
		Dim fpsData_Sheet1_Default_RowHeaderDefault_Style_Temp_CellType_Temp As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
		Dim fpsData_Sheet1_Style1_Style_Temp As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Style1")
		Dim fpsData_Sheet1_Text1254634424318821875000_Style_Temp As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text1254634424318821875000")
		Dim fpsData_Sheet1_Text1254634424318821875000_Style_Temp_CellType_Temp As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
		Dim fpsData_Sheet1_ComboEx1426634424318822343750_Style_Temp As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("ComboEx1426634424318822343750")
		Dim fpsData_Sheet1_ComboEx1426634424318822343750_Style_Temp_CellType_Temp As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
		Dim fpsData_Sheet1_Text1482634424318822343750_Style_Temp As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text1482634424318822343750")
		Dim fpsData_Sheet1_Text1482634424318822343750_Style_Temp_CellType_Temp As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
		Dim fpsData_Sheet1_CheckBox1576634424318822500000_Style_Temp As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("CheckBox1576634424318822500000")
		Dim fpsData_Sheet1_CheckBox1576634424318822500000_Style_Temp_CellType_Temp As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
		Dim fpsData_TextTipAppearance As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
		Dim FarPoint_Win_Spread_DefaultScrollBarRenderer_fpsData_VerticalScrollBarRenderer As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
		Dim fpsData_Sheet1_Cells_0_3_CellType As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.cmdUnits = New System.Windows.Forms.Button
		Me.fraModels = New System.Windows.Forms.GroupBox
		Me._cbxModelDef_0 = New System.Windows.Forms.CheckBox
		Me._cbxModelDef_1 = New System.Windows.Forms.CheckBox
		Me._cbxModelDef_2 = New System.Windows.Forms.CheckBox
		Me._cbxModelDef_3 = New System.Windows.Forms.CheckBox
		Me.fraFldAmounts = New System.Windows.Forms.GroupBox
		Me._cboUnit_3 = New System.Windows.Forms.ComboBox
		Me._cboUnit_2 = New System.Windows.Forms.ComboBox
		Me._cboUnit_1 = New System.Windows.Forms.ComboBox
		Me._txtAmount_0 = New System.Windows.Forms.TextBox
		Me._txtAmount_1 = New System.Windows.Forms.TextBox
		Me._txtAmount_2 = New System.Windows.Forms.TextBox
		Me._txtAmount_3 = New System.Windows.Forms.TextBox
		Me._cboUnit_0 = New System.Windows.Forms.ComboBox
		Me.fraFiles = New System.Windows.Forms.GroupBox
		Me._txtNumFile_3 = New System.Windows.Forms.TextBox
		Me._txtNumFile_2 = New System.Windows.Forms.TextBox
		Me._txtNumFile_1 = New System.Windows.Forms.TextBox
		Me._txtNumFile_0 = New System.Windows.Forms.TextBox
		Me._txtFluidFileName_1 = New System.Windows.Forms.TextBox
		Me._txtFluidFileName_2 = New System.Windows.Forms.TextBox
		Me._txtFluidFileName_3 = New System.Windows.Forms.TextBox
		Me._cmdBrowse_1 = New System.Windows.Forms.Button
		Me._cmdBrowse_2 = New System.Windows.Forms.Button
		Me._cmdBrowse_3 = New System.Windows.Forms.Button
		Me.lblExtFluid = New System.Windows.Forms.Label
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cboUnit = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
		Me.cbxModelDef = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.cmdBrowse = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.txtAmount = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.txtFluidFileName = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.txtNumFile = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.fpsData = New FarPoint.Win.Spread.FpSpread
		Me.fpsData_Sheet1 = New FarPoint.Win.Spread.SheetView
		Me.Frame1.SuspendLayout()
		Me.fraModels.SuspendLayout()
		Me.fraFldAmounts.SuspendLayout()
		Me.fraFiles.SuspendLayout()
		CType(Me.cboUnit, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cbxModelDef, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtAmount, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtFluidFileName, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtNumFile, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fpsData, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fpsData_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(444, 228)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(201, 116)
		Me.Frame1.TabIndex = 30
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Volume blending"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(189, 88)
		Me.Label1.TabIndex = 31
		Me.Label1.Text = "For the volume blending, either temperature and pressure or density are required," & _
			" or the standard condtion should be selected.  The stardard condition is 1atm an" & _
			"d 60degF."
		'
		'cmdUnits
		'
		Me.cmdUnits.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUnits.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUnits.Location = New System.Drawing.Point(72, 384)
		Me.cmdUnits.Name = "cmdUnits"
		Me.cmdUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUnits.Size = New System.Drawing.Size(100, 25)
		Me.cmdUnits.TabIndex = 3
		Me.cmdUnits.Text = "Units"
		Me.cmdUnits.UseVisualStyleBackColor = False
		'
		'fraModels
		'
		Me.fraModels.BackColor = System.Drawing.SystemColors.Control
		Me.fraModels.Controls.Add(Me._cbxModelDef_0)
		Me.fraModels.Controls.Add(Me._cbxModelDef_1)
		Me.fraModels.Controls.Add(Me._cbxModelDef_2)
		Me.fraModels.Controls.Add(Me._cbxModelDef_3)
		Me.fraModels.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraModels.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraModels.Location = New System.Drawing.Point(556, 12)
		Me.fraModels.Name = "fraModels"
		Me.fraModels.Padding = New System.Windows.Forms.Padding(0)
		Me.fraModels.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraModels.Size = New System.Drawing.Size(93, 185)
		Me.fraModels.TabIndex = 2
		Me.fraModels.TabStop = False
		Me.fraModels.Text = "Model definition"
		'
		'_cbxModelDef_0
		'
		Me._cbxModelDef_0.BackColor = System.Drawing.SystemColors.Control
		Me._cbxModelDef_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cbxModelDef_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cbxModelDef_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxModelDef.SetIndex(Me._cbxModelDef_0, CType(0, Short))
		Me._cbxModelDef_0.Location = New System.Drawing.Point(32, 40)
		Me._cbxModelDef_0.Name = "_cbxModelDef_0"
		Me._cbxModelDef_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cbxModelDef_0.Size = New System.Drawing.Size(17, 17)
		Me._cbxModelDef_0.TabIndex = 0
		Me._cbxModelDef_0.Text = "Check1"
		Me._cbxModelDef_0.UseVisualStyleBackColor = False
		'
		'_cbxModelDef_1
		'
		Me._cbxModelDef_1.BackColor = System.Drawing.SystemColors.Control
		Me._cbxModelDef_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cbxModelDef_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cbxModelDef_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxModelDef.SetIndex(Me._cbxModelDef_1, CType(1, Short))
		Me._cbxModelDef_1.Location = New System.Drawing.Point(33, 74)
		Me._cbxModelDef_1.Name = "_cbxModelDef_1"
		Me._cbxModelDef_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cbxModelDef_1.Size = New System.Drawing.Size(17, 17)
		Me._cbxModelDef_1.TabIndex = 1
		Me._cbxModelDef_1.Text = "Check1"
		Me._cbxModelDef_1.UseVisualStyleBackColor = False
		'
		'_cbxModelDef_2
		'
		Me._cbxModelDef_2.BackColor = System.Drawing.SystemColors.Control
		Me._cbxModelDef_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cbxModelDef_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cbxModelDef_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxModelDef.SetIndex(Me._cbxModelDef_2, CType(2, Short))
		Me._cbxModelDef_2.Location = New System.Drawing.Point(33, 107)
		Me._cbxModelDef_2.Name = "_cbxModelDef_2"
		Me._cbxModelDef_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cbxModelDef_2.Size = New System.Drawing.Size(17, 17)
		Me._cbxModelDef_2.TabIndex = 2
		Me._cbxModelDef_2.Text = "Check1"
		Me._cbxModelDef_2.UseVisualStyleBackColor = False
		'
		'_cbxModelDef_3
		'
		Me._cbxModelDef_3.BackColor = System.Drawing.SystemColors.Control
		Me._cbxModelDef_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cbxModelDef_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cbxModelDef_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxModelDef.SetIndex(Me._cbxModelDef_3, CType(3, Short))
		Me._cbxModelDef_3.Location = New System.Drawing.Point(33, 140)
		Me._cbxModelDef_3.Name = "_cbxModelDef_3"
		Me._cbxModelDef_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cbxModelDef_3.Size = New System.Drawing.Size(17, 17)
		Me._cbxModelDef_3.TabIndex = 3
		Me._cbxModelDef_3.Text = "Check1"
		Me._cbxModelDef_3.UseVisualStyleBackColor = False
		'
		'fraFldAmounts
		'
		Me.fraFldAmounts.BackColor = System.Drawing.SystemColors.Control
		Me.fraFldAmounts.Controls.Add(Me._cboUnit_3)
		Me.fraFldAmounts.Controls.Add(Me._cboUnit_2)
		Me.fraFldAmounts.Controls.Add(Me._cboUnit_1)
		Me.fraFldAmounts.Controls.Add(Me._txtAmount_0)
		Me.fraFldAmounts.Controls.Add(Me._txtAmount_1)
		Me.fraFldAmounts.Controls.Add(Me._txtAmount_2)
		Me.fraFldAmounts.Controls.Add(Me._txtAmount_3)
		Me.fraFldAmounts.Controls.Add(Me._cboUnit_0)
		Me.fraFldAmounts.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraFldAmounts.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraFldAmounts.Location = New System.Drawing.Point(368, 12)
		Me.fraFldAmounts.Name = "fraFldAmounts"
		Me.fraFldAmounts.Padding = New System.Windows.Forms.Padding(0)
		Me.fraFldAmounts.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraFldAmounts.Size = New System.Drawing.Size(181, 185)
		Me.fraFldAmounts.TabIndex = 1
		Me.fraFldAmounts.TabStop = False
		Me.fraFldAmounts.Text = "Fluid amounts ( zero eliminated fluid )"
		'
		'_cboUnit_3
		'
		Me._cboUnit_3.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cboUnit_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit.SetIndex(Me._cboUnit_3, CType(3, Short))
		Me._cboUnit_3.Location = New System.Drawing.Point(108, 140)
		Me._cboUnit_3.Name = "_cboUnit_3"
		Me._cboUnit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_3.Size = New System.Drawing.Size(65, 24)
		Me._cboUnit_3.TabIndex = 7
		'
		'_cboUnit_2
		'
		Me._cboUnit_2.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cboUnit_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit.SetIndex(Me._cboUnit_2, CType(2, Short))
		Me._cboUnit_2.Location = New System.Drawing.Point(108, 107)
		Me._cboUnit_2.Name = "_cboUnit_2"
		Me._cboUnit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_2.Size = New System.Drawing.Size(65, 24)
		Me._cboUnit_2.TabIndex = 5
		'
		'_cboUnit_1
		'
		Me._cboUnit_1.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cboUnit_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit.SetIndex(Me._cboUnit_1, CType(1, Short))
		Me._cboUnit_1.Location = New System.Drawing.Point(108, 74)
		Me._cboUnit_1.Name = "_cboUnit_1"
		Me._cboUnit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_1.Size = New System.Drawing.Size(65, 24)
		Me._cboUnit_1.TabIndex = 3
		'
		'_txtAmount_0
		'
		Me._txtAmount_0.AcceptsReturn = True
		Me._txtAmount_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtAmount_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAmount_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtAmount_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAmount.SetIndex(Me._txtAmount_0, CType(0, Short))
		Me._txtAmount_0.Location = New System.Drawing.Point(16, 41)
		Me._txtAmount_0.MaxLength = 0
		Me._txtAmount_0.Name = "_txtAmount_0"
		Me._txtAmount_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAmount_0.Size = New System.Drawing.Size(89, 23)
		Me._txtAmount_0.TabIndex = 0
		'
		'_txtAmount_1
		'
		Me._txtAmount_1.AcceptsReturn = True
		Me._txtAmount_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtAmount_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAmount_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtAmount_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAmount.SetIndex(Me._txtAmount_1, CType(1, Short))
		Me._txtAmount_1.Location = New System.Drawing.Point(16, 75)
		Me._txtAmount_1.MaxLength = 0
		Me._txtAmount_1.Name = "_txtAmount_1"
		Me._txtAmount_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAmount_1.Size = New System.Drawing.Size(89, 23)
		Me._txtAmount_1.TabIndex = 2
		'
		'_txtAmount_2
		'
		Me._txtAmount_2.AcceptsReturn = True
		Me._txtAmount_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtAmount_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAmount_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtAmount_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAmount.SetIndex(Me._txtAmount_2, CType(2, Short))
		Me._txtAmount_2.Location = New System.Drawing.Point(16, 108)
		Me._txtAmount_2.MaxLength = 0
		Me._txtAmount_2.Name = "_txtAmount_2"
		Me._txtAmount_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAmount_2.Size = New System.Drawing.Size(89, 23)
		Me._txtAmount_2.TabIndex = 4
		'
		'_txtAmount_3
		'
		Me._txtAmount_3.AcceptsReturn = True
		Me._txtAmount_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtAmount_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtAmount_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtAmount_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAmount.SetIndex(Me._txtAmount_3, CType(3, Short))
		Me._txtAmount_3.Location = New System.Drawing.Point(16, 141)
		Me._txtAmount_3.MaxLength = 0
		Me._txtAmount_3.Name = "_txtAmount_3"
		Me._txtAmount_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtAmount_3.Size = New System.Drawing.Size(89, 23)
		Me._txtAmount_3.TabIndex = 6
		'
		'_cboUnit_0
		'
		Me._cboUnit_0.BackColor = System.Drawing.SystemColors.Window
		Me._cboUnit_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboUnit_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboUnit_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cboUnit_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUnit.SetIndex(Me._cboUnit_0, CType(0, Short))
		Me._cboUnit_0.Location = New System.Drawing.Point(108, 40)
		Me._cboUnit_0.Name = "_cboUnit_0"
		Me._cboUnit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboUnit_0.Size = New System.Drawing.Size(65, 24)
		Me._cboUnit_0.TabIndex = 1
		'
		'fraFiles
		'
		Me.fraFiles.BackColor = System.Drawing.SystemColors.Control
		Me.fraFiles.Controls.Add(Me._txtNumFile_3)
		Me.fraFiles.Controls.Add(Me._txtNumFile_2)
		Me.fraFiles.Controls.Add(Me._txtNumFile_1)
		Me.fraFiles.Controls.Add(Me._txtNumFile_0)
		Me.fraFiles.Controls.Add(Me._txtFluidFileName_1)
		Me.fraFiles.Controls.Add(Me._txtFluidFileName_2)
		Me.fraFiles.Controls.Add(Me._txtFluidFileName_3)
		Me.fraFiles.Controls.Add(Me._cmdBrowse_1)
		Me.fraFiles.Controls.Add(Me._cmdBrowse_2)
		Me.fraFiles.Controls.Add(Me._cmdBrowse_3)
		Me.fraFiles.Controls.Add(Me.lblExtFluid)
		Me.fraFiles.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraFiles.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraFiles.Location = New System.Drawing.Point(4, 12)
		Me.fraFiles.Name = "fraFiles"
		Me.fraFiles.Padding = New System.Windows.Forms.Padding(0)
		Me.fraFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraFiles.Size = New System.Drawing.Size(357, 185)
		Me.fraFiles.TabIndex = 0
		Me.fraFiles.TabStop = False
		Me.fraFiles.Text = "Fluid file names"
		'
		'_txtNumFile_3
		'
		Me._txtNumFile_3.AcceptsReturn = True
		Me._txtNumFile_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtNumFile_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtNumFile_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNumFile_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNumFile.SetIndex(Me._txtNumFile_3, CType(3, Short))
		Me._txtNumFile_3.Location = New System.Drawing.Point(12, 144)
		Me._txtNumFile_3.MaxLength = 0
		Me._txtNumFile_3.Name = "_txtNumFile_3"
		Me._txtNumFile_3.ReadOnly = True
		Me._txtNumFile_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtNumFile_3.Size = New System.Drawing.Size(29, 23)
		Me._txtNumFile_3.TabIndex = 29
		Me._txtNumFile_3.TabStop = False
		Me._txtNumFile_3.Text = "4"
		Me._txtNumFile_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtNumFile_2
		'
		Me._txtNumFile_2.AcceptsReturn = True
		Me._txtNumFile_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtNumFile_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtNumFile_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNumFile_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNumFile.SetIndex(Me._txtNumFile_2, CType(2, Short))
		Me._txtNumFile_2.Location = New System.Drawing.Point(12, 111)
		Me._txtNumFile_2.MaxLength = 0
		Me._txtNumFile_2.Name = "_txtNumFile_2"
		Me._txtNumFile_2.ReadOnly = True
		Me._txtNumFile_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtNumFile_2.Size = New System.Drawing.Size(29, 23)
		Me._txtNumFile_2.TabIndex = 28
		Me._txtNumFile_2.TabStop = False
		Me._txtNumFile_2.Text = "3"
		Me._txtNumFile_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtNumFile_1
		'
		Me._txtNumFile_1.AcceptsReturn = True
		Me._txtNumFile_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtNumFile_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtNumFile_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNumFile_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNumFile.SetIndex(Me._txtNumFile_1, CType(1, Short))
		Me._txtNumFile_1.Location = New System.Drawing.Point(12, 77)
		Me._txtNumFile_1.MaxLength = 0
		Me._txtNumFile_1.Name = "_txtNumFile_1"
		Me._txtNumFile_1.ReadOnly = True
		Me._txtNumFile_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtNumFile_1.Size = New System.Drawing.Size(29, 23)
		Me._txtNumFile_1.TabIndex = 27
		Me._txtNumFile_1.TabStop = False
		Me._txtNumFile_1.Text = "2"
		Me._txtNumFile_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtNumFile_0
		'
		Me._txtNumFile_0.AcceptsReturn = True
		Me._txtNumFile_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtNumFile_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtNumFile_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtNumFile_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNumFile.SetIndex(Me._txtNumFile_0, CType(0, Short))
		Me._txtNumFile_0.Location = New System.Drawing.Point(12, 44)
		Me._txtNumFile_0.MaxLength = 0
		Me._txtNumFile_0.Name = "_txtNumFile_0"
		Me._txtNumFile_0.ReadOnly = True
		Me._txtNumFile_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtNumFile_0.Size = New System.Drawing.Size(29, 23)
		Me._txtNumFile_0.TabIndex = 26
		Me._txtNumFile_0.TabStop = False
		Me._txtNumFile_0.Text = "1"
		Me._txtNumFile_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtFluidFileName_1
		'
		Me._txtFluidFileName_1.AcceptsReturn = True
		Me._txtFluidFileName_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtFluidFileName_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFluidFileName_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFluidFileName_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFluidFileName.SetIndex(Me._txtFluidFileName_1, CType(1, Short))
		Me._txtFluidFileName_1.Location = New System.Drawing.Point(44, 77)
		Me._txtFluidFileName_1.MaxLength = 0
		Me._txtFluidFileName_1.Name = "_txtFluidFileName_1"
		Me._txtFluidFileName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFluidFileName_1.Size = New System.Drawing.Size(229, 23)
		Me._txtFluidFileName_1.TabIndex = 1
		'
		'_txtFluidFileName_2
		'
		Me._txtFluidFileName_2.AcceptsReturn = True
		Me._txtFluidFileName_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtFluidFileName_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFluidFileName_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFluidFileName_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFluidFileName.SetIndex(Me._txtFluidFileName_2, CType(2, Short))
		Me._txtFluidFileName_2.Location = New System.Drawing.Point(44, 111)
		Me._txtFluidFileName_2.MaxLength = 0
		Me._txtFluidFileName_2.Name = "_txtFluidFileName_2"
		Me._txtFluidFileName_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFluidFileName_2.Size = New System.Drawing.Size(229, 23)
		Me._txtFluidFileName_2.TabIndex = 3
		'
		'_txtFluidFileName_3
		'
		Me._txtFluidFileName_3.AcceptsReturn = True
		Me._txtFluidFileName_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtFluidFileName_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFluidFileName_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFluidFileName_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFluidFileName.SetIndex(Me._txtFluidFileName_3, CType(3, Short))
		Me._txtFluidFileName_3.Location = New System.Drawing.Point(44, 144)
		Me._txtFluidFileName_3.MaxLength = 0
		Me._txtFluidFileName_3.Name = "_txtFluidFileName_3"
		Me._txtFluidFileName_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFluidFileName_3.Size = New System.Drawing.Size(229, 23)
		Me._txtFluidFileName_3.TabIndex = 5
		'
		'_cmdBrowse_1
		'
		Me._cmdBrowse_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdBrowse_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdBrowse_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdBrowse_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBrowse.SetIndex(Me._cmdBrowse_1, CType(1, Short))
		Me._cmdBrowse_1.Location = New System.Drawing.Point(275, 77)
		Me._cmdBrowse_1.Name = "_cmdBrowse_1"
		Me._cmdBrowse_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdBrowse_1.Size = New System.Drawing.Size(65, 25)
		Me._cmdBrowse_1.TabIndex = 2
		Me._cmdBrowse_1.Text = "Browse"
		Me._cmdBrowse_1.UseVisualStyleBackColor = False
		'
		'_cmdBrowse_2
		'
		Me._cmdBrowse_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdBrowse_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdBrowse_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdBrowse_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBrowse.SetIndex(Me._cmdBrowse_2, CType(2, Short))
		Me._cmdBrowse_2.Location = New System.Drawing.Point(275, 111)
		Me._cmdBrowse_2.Name = "_cmdBrowse_2"
		Me._cmdBrowse_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdBrowse_2.Size = New System.Drawing.Size(65, 25)
		Me._cmdBrowse_2.TabIndex = 4
		Me._cmdBrowse_2.Text = "Browse"
		Me._cmdBrowse_2.UseVisualStyleBackColor = False
		'
		'_cmdBrowse_3
		'
		Me._cmdBrowse_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdBrowse_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdBrowse_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdBrowse_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBrowse.SetIndex(Me._cmdBrowse_3, CType(3, Short))
		Me._cmdBrowse_3.Location = New System.Drawing.Point(275, 144)
		Me._cmdBrowse_3.Name = "_cmdBrowse_3"
		Me._cmdBrowse_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdBrowse_3.Size = New System.Drawing.Size(65, 25)
		Me._cmdBrowse_3.TabIndex = 6
		Me._cmdBrowse_3.Text = "Browse"
		Me._cmdBrowse_3.UseVisualStyleBackColor = False
		'
		'lblExtFluid
		'
		Me.lblExtFluid.BackColor = System.Drawing.SystemColors.Control
		Me.lblExtFluid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblExtFluid.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblExtFluid.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblExtFluid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblExtFluid.Location = New System.Drawing.Point(44, 44)
		Me.lblExtFluid.Name = "lblExtFluid"
		Me.lblExtFluid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblExtFluid.Size = New System.Drawing.Size(271, 20)
		Me.lblExtFluid.TabIndex = 0
		Me.lblExtFluid.Text = "Current Fluid Specification"
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(228, 384)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(100, 25)
		Me.cmdOK.TabIndex = 4
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(384, 384)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(100, 25)
		Me.cmdCancel.TabIndex = 5
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'fpsData
		'
		Me.fpsData.AccessibleDescription = "fpsData, Sheet1, Row 0, Column 0, Fluids"
		Me.fpsData.AllowUndo = False
		Me.fpsData.BackColor = System.Drawing.Color.White
		Me.fpsData.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
		Me.fpsData.EditModeReplace = True
		Me.fpsData.FocusRenderer = DefaultFocusIndicatorRenderer1
		Me.fpsData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fpsData.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
		Me.fpsData.HorizontalScrollBar.Name = ""
		Me.fpsData.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
		Me.fpsData.HorizontalScrollBar.TabIndex = 14
		Me.fpsData.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
		Me.fpsData.Location = New System.Drawing.Point(4, 208)
		Me.fpsData.Name = "fpsData"
		fpsData_Sheet1_Default_DataAreaDefault_Style_Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
		fpsData_Sheet1_Default_DataAreaDefault_Style_Temp.NoteIndicatorColor = System.Drawing.Color.Red
		fpsData_Sheet1_Default_DataAreaDefault_Style_Temp.Parent = "DataAreaDefault"
		fpsData_Sheet1_Default_RowHeaderDefault_Style_Temp_CellType_Temp.MaxLength = 32000
		fpsData_Sheet1_Default_RowHeaderDefault_Style_Temp.CellType = fpsData_Sheet1_Default_RowHeaderDefault_Style_Temp_CellType_Temp
		fpsData_Sheet1_Default_RowHeaderDefault_Style_Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
		fpsData_Sheet1_Default_RowHeaderDefault_Style_Temp.NoteIndicatorColor = System.Drawing.Color.Red
		fpsData_Sheet1_Default_RowHeaderDefault_Style_Temp.Parent = "DataAreaDefault"
		fpsData_Sheet1_Default_RowHeaderDefault_Style_Temp.Renderer = fpsData_Sheet1_Default_RowHeaderDefault_Style_Temp_CellType_Temp
		fpsData_Sheet1_Style1_Style_Temp.Locked = True
		fpsData_Sheet1_Style1_Style_Temp.NoteIndicatorColor = System.Drawing.Color.Red
		fpsData_Sheet1_Text1254634424318821875000_Style_Temp_CellType_Temp.MaxLength = 32000
		fpsData_Sheet1_Text1254634424318821875000_Style_Temp.CellType = fpsData_Sheet1_Text1254634424318821875000_Style_Temp_CellType_Temp
		fpsData_Sheet1_Text1254634424318821875000_Style_Temp.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
		fpsData_Sheet1_Text1254634424318821875000_Style_Temp.Locked = True
		fpsData_Sheet1_Text1254634424318821875000_Style_Temp.NoteIndicatorColor = System.Drawing.Color.Red
		fpsData_Sheet1_Text1254634424318821875000_Style_Temp.Renderer = fpsData_Sheet1_Text1254634424318821875000_Style_Temp_CellType_Temp
		fpsData_Sheet1_Text1254634424318821875000_Style_Temp.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
		fpsData_Sheet1_ComboEx1426634424318822343750_Style_Temp_CellType_Temp.AutoSearch = FarPoint.Win.AutoSearch.None
		fpsData_Sheet1_ComboEx1426634424318822343750_Style_Temp_CellType_Temp.ButtonAlign = FarPoint.Win.ButtonAlign.Right
		fpsData_Sheet1_ComboEx1426634424318822343750_Style_Temp_CellType_Temp.MaxDrop = 6
		fpsData_Sheet1_ComboEx1426634424318822343750_Style_Temp_CellType_Temp.MaxLength = 150
		fpsData_Sheet1_ComboEx1426634424318822343750_Style_Temp.CellType = fpsData_Sheet1_ComboEx1426634424318822343750_Style_Temp_CellType_Temp
		fpsData_Sheet1_ComboEx1426634424318822343750_Style_Temp.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
		fpsData_Sheet1_ComboEx1426634424318822343750_Style_Temp.NoteIndicatorColor = System.Drawing.Color.Red
		fpsData_Sheet1_ComboEx1426634424318822343750_Style_Temp.Renderer = fpsData_Sheet1_ComboEx1426634424318822343750_Style_Temp_CellType_Temp
		fpsData_Sheet1_ComboEx1426634424318822343750_Style_Temp.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
		fpsData_Sheet1_Text1482634424318822343750_Style_Temp_CellType_Temp.MaxLength = 32000
		fpsData_Sheet1_Text1482634424318822343750_Style_Temp.CellType = fpsData_Sheet1_Text1482634424318822343750_Style_Temp_CellType_Temp
		fpsData_Sheet1_Text1482634424318822343750_Style_Temp.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
		fpsData_Sheet1_Text1482634424318822343750_Style_Temp.Locked = True
		fpsData_Sheet1_Text1482634424318822343750_Style_Temp.NoteIndicatorColor = System.Drawing.Color.Red
		fpsData_Sheet1_Text1482634424318822343750_Style_Temp.Renderer = fpsData_Sheet1_Text1482634424318822343750_Style_Temp_CellType_Temp
		fpsData_Sheet1_Text1482634424318822343750_Style_Temp.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
		fpsData_Sheet1_CheckBox1576634424318822500000_Style_Temp.CellType = fpsData_Sheet1_CheckBox1576634424318822500000_Style_Temp_CellType_Temp
		fpsData_Sheet1_CheckBox1576634424318822500000_Style_Temp.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
		fpsData_Sheet1_CheckBox1576634424318822500000_Style_Temp.NoteIndicatorColor = System.Drawing.Color.Red
		fpsData_Sheet1_CheckBox1576634424318822500000_Style_Temp.Renderer = fpsData_Sheet1_CheckBox1576634424318822500000_Style_Temp_CellType_Temp
		fpsData_Sheet1_CheckBox1576634424318822500000_Style_Temp.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
		Me.fpsData.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {fpsData_Sheet1_Default_DataAreaDefault_Style_Temp, fpsData_Sheet1_Default_RowHeaderDefault_Style_Temp, fpsData_Sheet1_Style1_Style_Temp, fpsData_Sheet1_Text1254634424318821875000_Style_Temp, fpsData_Sheet1_ComboEx1426634424318822343750_Style_Temp, fpsData_Sheet1_Text1482634424318822343750_Style_Temp, fpsData_Sheet1_CheckBox1576634424318822500000_Style_Temp})
		Me.fpsData.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
		Me.fpsData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsData_Sheet1})
		Me.fpsData.Size = New System.Drawing.Size(429, 147)
		Me.fpsData.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
		Me.fpsData.TabIndex = 6
		Me.fpsData.TabStripRatio = 0.6
		fpsData_TextTipAppearance.BackColor = System.Drawing.SystemColors.Info
		fpsData_TextTipAppearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
		fpsData_TextTipAppearance.ForeColor = System.Drawing.SystemColors.InfoText
		Me.fpsData.TextTipAppearance = fpsData_TextTipAppearance
		Me.fpsData.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
		Me.fpsData.VerticalScrollBar.Name = ""
		Me.fpsData.VerticalScrollBar.Renderer = FarPoint_Win_Spread_DefaultScrollBarRenderer_fpsData_VerticalScrollBarRenderer
		Me.fpsData.VerticalScrollBar.TabIndex = 15
		Me.fpsData.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
		Me.fpsData.VisualStyles = FarPoint.Win.VisualStyles.Off
		'
		'fpsData_Sheet1
		'
		Me.fpsData_Sheet1.Reset()
		Me.fpsData_Sheet1.SheetName = "Sheet1"
		'Formulas and custom names must be loaded with R1C1 reference style
		Me.fpsData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
		Me.fpsData_Sheet1.ColumnCount = 5
		Me.fpsData_Sheet1.ColumnHeader.RowCount = 2
		Me.fpsData_Sheet1.RowCount = 5
		Me.fpsData_Sheet1.Cells.Get(0, 0).StyleName = "Text1254634424318821875000"
		Me.fpsData_Sheet1.Cells.Get(0, 0).Value = "#"
		Me.fpsData_Sheet1.Cells.Get(0, 1).StyleName = "Text1254634424318821875000"
		Me.fpsData_Sheet1.Cells.Get(0, 1).Value = "K"
		Me.fpsData_Sheet1.Cells.Get(0, 2).StyleName = "Text1254634424318821875000"
		Me.fpsData_Sheet1.Cells.Get(0, 2).Value = "Pa"
		fpsData_Sheet1_Cells_0_3_CellType.AutoSearch = FarPoint.Win.AutoSearch.None
		fpsData_Sheet1_Cells_0_3_CellType.ButtonAlign = FarPoint.Win.ButtonAlign.Right
		fpsData_Sheet1_Cells_0_3_CellType.MaxDrop = 6
		fpsData_Sheet1_Cells_0_3_CellType.MaxLength = 150
		Me.fpsData_Sheet1.Cells.Get(0, 3).CellType = fpsData_Sheet1_Cells_0_3_CellType
		Me.fpsData_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
		Me.fpsData_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
		Me.fpsData_Sheet1.Cells.Get(0, 4).StyleName = "Text1482634424318822343750"
		Me.fpsData_Sheet1.Cells.Get(1, 4).StyleName = "CheckBox1576634424318822500000"
		Me.fpsData_Sheet1.Cells.Get(1, 4).Value = 1
		Me.fpsData_Sheet1.Cells.Get(2, 4).StyleName = "CheckBox1576634424318822500000"
		Me.fpsData_Sheet1.Cells.Get(2, 4).Value = 1
		Me.fpsData_Sheet1.Cells.Get(3, 4).StyleName = "CheckBox1576634424318822500000"
		Me.fpsData_Sheet1.Cells.Get(3, 4).Value = 1
		Me.fpsData_Sheet1.Cells.Get(4, 4).StyleName = "CheckBox1576634424318822500000"
		Me.fpsData_Sheet1.Cells.Get(4, 4).Value = 1
		Me.fpsData_Sheet1.ColumnFooter.Columns.Default.Resizable = False
		Me.fpsData_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
		Me.fpsData_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
		Me.fpsData_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
		Me.fpsData_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
		Me.fpsData_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
		Me.fpsData_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
		Me.fpsData_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
		Me.fpsData_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 4
		Me.fpsData_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "User Specified Conditions for volume blending"
		Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Temperature"
		Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Pressure"
		Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "Density"
		Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "Standard condition"
		Me.fpsData_Sheet1.ColumnHeader.Columns.Default.Resizable = False
		Me.fpsData_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
		Me.fpsData_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
		Me.fpsData_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
		Me.fpsData_Sheet1.ColumnHeader.Rows.Get(0).Height = 23.0!
		Me.fpsData_Sheet1.ColumnHeader.Rows.Get(1).Height = 31.0!
		Me.fpsData_Sheet1.Columns.Default.Resizable = False
		Me.fpsData_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
		Me.fpsData_Sheet1.Columns.Default.Width = 64.0!
		Me.fpsData_Sheet1.Columns.Get(0).Width = 34.0!
		Me.fpsData_Sheet1.Columns.Get(1).Label = "Temperature"
		Me.fpsData_Sheet1.Columns.Get(1).Width = 95.0!
		Me.fpsData_Sheet1.Columns.Get(2).Label = "Pressure"
		Me.fpsData_Sheet1.Columns.Get(2).Width = 88.0!
		Me.fpsData_Sheet1.Columns.Get(3).Label = "Density"
		Me.fpsData_Sheet1.Columns.Get(3).Width = 101.0!
		Me.fpsData_Sheet1.Columns.Get(4).Label = "Standard condition"
		Me.fpsData_Sheet1.Columns.Get(4).Width = 101.0!
		Me.fpsData_Sheet1.DefaultStyleName = "Text558634424318820781250"
		Me.fpsData_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(216, Byte), Integer))
		Me.fpsData_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
		Me.fpsData_Sheet1.RowHeader.Columns.Default.Resizable = False
		Me.fpsData_Sheet1.RowHeader.Columns.Get(0).Width = 19.0!
		Me.fpsData_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
		Me.fpsData_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
		Me.fpsData_Sheet1.RowHeader.Rows.Default.Resizable = False
		Me.fpsData_Sheet1.RowHeader.Visible = False
		Me.fpsData_Sheet1.Rows.Default.Height = 23.0!
		Me.fpsData_Sheet1.Rows.Default.Resizable = False
		Me.fpsData_Sheet1.Rows.Get(0).Height = 21.0!
		Me.fpsData_Sheet1.Rows.Get(1).Height = 20.0!
		Me.fpsData_Sheet1.Rows.Get(2).Height = 20.0!
		Me.fpsData_Sheet1.Rows.Get(3).Height = 20.0!
		Me.fpsData_Sheet1.Rows.Get(4).Height = 20.0!
		Me.fpsData_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
		Me.fpsData_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
		Me.fpsData_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
		Me.fpsData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
		'
		'frmBlendFluids
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(655, 434)
		Me.Controls.Add(Me.fpsData)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.cmdUnits)
		Me.Controls.Add(Me.fraModels)
		Me.Controls.Add(Me.fraFldAmounts)
		Me.Controls.Add(Me.fraFiles)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdCancel)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(141, 194)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmBlendFluids"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Blend Fluids"
		Me.Frame1.ResumeLayout(False)
		Me.fraModels.ResumeLayout(False)
		Me.fraFldAmounts.ResumeLayout(False)
		Me.fraFldAmounts.PerformLayout()
		Me.fraFiles.ResumeLayout(False)
		Me.fraFiles.PerformLayout()
		CType(Me.cboUnit, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cbxModelDef, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdBrowse, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtAmount, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtFluidFileName, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtNumFile, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fpsData, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fpsData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents fpsData As FarPoint.Win.Spread.FpSpread
	Friend WithEvents fpsData_Sheet1 As FarPoint.Win.Spread.SheetView
#End Region 
End Class
