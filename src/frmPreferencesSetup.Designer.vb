Partial Friend Class frmPreferencesSetup
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.SheetConfig = New System.Windows.Forms.TabPage
		Me.Folders = New System.Windows.Forms.TabPage
		Me.PropertyOutput = New System.Windows.Forms.TabPage
		Me.Units = New System.Windows.Forms.TabPage
		Me.tbsPreferences = New System.Windows.Forms.TabControl
		Me.tbsUnits = New System.Windows.Forms.TabControl
		Me.TabPage1 = New System.Windows.Forms.TabPage
		Me.TabPage2 = New System.Windows.Forms.TabPage
		Me.TabPage3 = New System.Windows.Forms.TabPage
		Me.TabPage4 = New System.Windows.Forms.TabPage
		Me.TabPage5 = New System.Windows.Forms.TabPage
		Me.TabPage6 = New System.Windows.Forms.TabPage
		Me.TabPage7 = New System.Windows.Forms.TabPage
		Me.TabPage8 = New System.Windows.Forms.TabPage
		Me.TabPage9 = New System.Windows.Forms.TabPage
		Me.TabPage10 = New System.Windows.Forms.TabPage
		Me.fraOutComp = New System.Windows.Forms.GroupBox
		Me._optOutComp_2 = New System.Windows.Forms.RadioButton
		Me._optOutComp_1 = New System.Windows.Forms.RadioButton
		Me._optOutComp_0 = New System.Windows.Forms.RadioButton
		Me.fraUnits = New System.Windows.Forms.Panel
		Me.AllBritish = New System.Windows.Forms.Button
		Me.AllMetric = New System.Windows.Forms.Button
		Me._picOptButtons_1 = New System.Windows.Forms.Panel
		Me._optOutUnit_14 = New System.Windows.Forms.RadioButton
		Me._optOutUnit_13 = New System.Windows.Forms.RadioButton
		Me._optOutUnit_12 = New System.Windows.Forms.RadioButton
		Me._optOutUnit_11 = New System.Windows.Forms.RadioButton
		Me._optOutUnit_10 = New System.Windows.Forms.RadioButton
		Me._optOutUnit_9 = New System.Windows.Forms.RadioButton
		Me._optOutUnit_8 = New System.Windows.Forms.RadioButton
		Me._optOutUnit_7 = New System.Windows.Forms.RadioButton
		Me._optOutUnit_6 = New System.Windows.Forms.RadioButton
		Me._optOutUnit_5 = New System.Windows.Forms.RadioButton
		Me._optOutUnit_4 = New System.Windows.Forms.RadioButton
		Me._optOutUnit_3 = New System.Windows.Forms.RadioButton
		Me._optOutUnit_2 = New System.Windows.Forms.RadioButton
		Me._optOutUnit_1 = New System.Windows.Forms.RadioButton
		Me._picOptButtons_0 = New System.Windows.Forms.Panel
		Me._optInUnit_14 = New System.Windows.Forms.RadioButton
		Me._optInUnit_13 = New System.Windows.Forms.RadioButton
		Me._optInUnit_12 = New System.Windows.Forms.RadioButton
		Me._optInUnit_11 = New System.Windows.Forms.RadioButton
		Me._optInUnit_10 = New System.Windows.Forms.RadioButton
		Me._optInUnit_9 = New System.Windows.Forms.RadioButton
		Me._optInUnit_8 = New System.Windows.Forms.RadioButton
		Me._optInUnit_7 = New System.Windows.Forms.RadioButton
		Me._optInUnit_6 = New System.Windows.Forms.RadioButton
		Me._optInUnit_5 = New System.Windows.Forms.RadioButton
		Me._optInUnit_4 = New System.Windows.Forms.RadioButton
		Me._optInUnit_3 = New System.Windows.Forms.RadioButton
		Me._optInUnit_2 = New System.Windows.Forms.RadioButton
		Me._optInUnit_1 = New System.Windows.Forms.RadioButton
		Me._lblOutUnit_5 = New System.Windows.Forms.Label
		Me._lblInUnit_5 = New System.Windows.Forms.Label
		Me.fraSheetConfig = New System.Windows.Forms.Panel
		Me._fraSheetColRow_1 = New System.Windows.Forms.GroupBox
		Me.NudMaxCols = New System.Windows.Forms.NumericUpDown
		Me.cbxDisColHdr = New System.Windows.Forms.CheckBox
		Me.cboColStyle = New System.Windows.Forms.ComboBox
		Me.cbxColResize = New System.Windows.Forms.CheckBox
		Me._lblConfig_0 = New System.Windows.Forms.Label
		Me._lblConfig_2 = New System.Windows.Forms.Label
		Me._fraSheetColRow_2 = New System.Windows.Forms.GroupBox
		Me.cbxRowResize = New System.Windows.Forms.CheckBox
		Me.cboRowStyle = New System.Windows.Forms.ComboBox
		Me.cbxDisRowHdr = New System.Windows.Forms.CheckBox
		Me._lblConfig_3 = New System.Windows.Forms.Label
		Me._fraSheetColRow_0 = New System.Windows.Forms.GroupBox
		Me._cmdSheet_2 = New System.Windows.Forms.Button
		Me._cmdSheet_1 = New System.Windows.Forms.Button
		Me._cmdSheet_0 = New System.Windows.Forms.Button
		Me.cboGridLines = New System.Windows.Forms.ComboBox
		Me._lblSheetFormat_1 = New System.Windows.Forms.Label
		Me._lblSheetFormat_0 = New System.Windows.Forms.Label
		Me._lblConfig_1 = New System.Windows.Forms.Label
		Me.fraFolders = New System.Windows.Forms.GroupBox
		Me.txtCaseFiles = New System.Windows.Forms.TextBox
		Me.txtCapeOpen = New System.Windows.Forms.TextBox
		Me._cmdBrowse_0 = New System.Windows.Forms.Button
		Me._cmdBrowse_1 = New System.Windows.Forms.Button
		Me._cmdBrowse_2 = New System.Windows.Forms.Button
		Me.txtInstallLoc = New System.Windows.Forms.TextBox
		Me.lblCaseFiles = New System.Windows.Forms.Label
		Me.lblCapeOpen = New System.Windows.Forms.Label
		Me.lblInstallLoc = New System.Windows.Forms.Label
		Me.fraPropOut = New System.Windows.Forms.GroupBox
		Me.fraTDProps = New System.Windows.Forms.GroupBox
		Me._cbxTDProp_4 = New System.Windows.Forms.CheckBox
		Me._cbxTDProp_3 = New System.Windows.Forms.CheckBox
		Me._cbxTDProp_2 = New System.Windows.Forms.CheckBox
		Me._cbxTDProp_1 = New System.Windows.Forms.CheckBox
		Me._cbxTDProp_0 = New System.Windows.Forms.CheckBox
		Me.fraTRProps = New System.Windows.Forms.GroupBox
		Me._cbxTPProp_1 = New System.Windows.Forms.CheckBox
		Me._cbxTPProp_2 = New System.Windows.Forms.CheckBox
		Me.cbxDProp = New System.Windows.Forms.CheckBox
		Me._cbxTPProp_0 = New System.Windows.Forms.CheckBox
		Me.fraSheetColRow = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cbxTDProp = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.cbxTPProp = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.cmdBrowse = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.cmdSheet = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.lblConfig = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblInUnit = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblOutUnit = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.lblSheetFormat = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.optInUnit = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.picOptButtons = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
		Me.optOutUnit = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.optOutComp = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.tbsPreferences.SuspendLayout()
		Me.tbsUnits.SuspendLayout()
		Me.fraOutComp.SuspendLayout()
		Me.fraUnits.SuspendLayout()
		Me._picOptButtons_1.SuspendLayout()
		Me._picOptButtons_0.SuspendLayout()
		Me.fraSheetConfig.SuspendLayout()
		Me._fraSheetColRow_1.SuspendLayout()
		CType(Me.NudMaxCols, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._fraSheetColRow_2.SuspendLayout()
		Me._fraSheetColRow_0.SuspendLayout()
		Me.fraFolders.SuspendLayout()
		Me.fraPropOut.SuspendLayout()
		Me.fraTDProps.SuspendLayout()
		Me.fraTRProps.SuspendLayout()
		CType(Me.fraSheetColRow, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cbxTDProp, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cbxTPProp, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdSheet, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblConfig, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblInUnit, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblOutUnit, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblSheetFormat, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optInUnit, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picOptButtons, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optOutUnit, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optOutComp, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'SheetConfig
		'
		Me.SheetConfig.BackColor = System.Drawing.SystemColors.Control
		Me.SheetConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SheetConfig.Location = New System.Drawing.Point(4, 22)
		Me.SheetConfig.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.SheetConfig.Name = "SheetConfig"
		Me.SheetConfig.Size = New System.Drawing.Size(366, 339)
		Me.SheetConfig.TabIndex = 3
		Me.SheetConfig.Text = "Sheet Configuration"
		'
		'Folders
		'
		Me.Folders.BackColor = System.Drawing.SystemColors.Control
		Me.Folders.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Folders.Location = New System.Drawing.Point(4, 22)
		Me.Folders.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.Folders.Name = "Folders"
		Me.Folders.Size = New System.Drawing.Size(366, 339)
		Me.Folders.TabIndex = 2
		Me.Folders.Text = "Folders "
		'
		'PropertyOutput
		'
		Me.PropertyOutput.BackColor = System.Drawing.SystemColors.Control
		Me.PropertyOutput.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PropertyOutput.Location = New System.Drawing.Point(4, 22)
		Me.PropertyOutput.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.PropertyOutput.Name = "PropertyOutput"
		Me.PropertyOutput.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.PropertyOutput.Size = New System.Drawing.Size(366, 339)
		Me.PropertyOutput.TabIndex = 1
		Me.PropertyOutput.Text = "Property Output "
		'
		'Units
		'
		Me.Units.BackColor = System.Drawing.SystemColors.Control
		Me.Units.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Units.Location = New System.Drawing.Point(4, 22)
		Me.Units.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.Units.Name = "Units"
		Me.Units.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.Units.Size = New System.Drawing.Size(400, 380)
		Me.Units.TabIndex = 0
		Me.Units.Text = "Default Units "
		'
		'tbsPreferences
		'
		Me.tbsPreferences.Controls.Add(Me.Units)
		Me.tbsPreferences.Controls.Add(Me.PropertyOutput)
		Me.tbsPreferences.Controls.Add(Me.Folders)
		Me.tbsPreferences.Controls.Add(Me.SheetConfig)
		Me.tbsPreferences.Location = New System.Drawing.Point(2, 5)
		Me.tbsPreferences.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.tbsPreferences.Name = "tbsPreferences"
		Me.tbsPreferences.SelectedIndex = 0
		Me.tbsPreferences.Size = New System.Drawing.Size(408, 406)
		Me.tbsPreferences.TabIndex = 0
		'
		'tbsUnits
		'
		Me.tbsUnits.Controls.Add(Me.TabPage1)
		Me.tbsUnits.Controls.Add(Me.TabPage2)
		Me.tbsUnits.Controls.Add(Me.TabPage3)
		Me.tbsUnits.Controls.Add(Me.TabPage4)
		Me.tbsUnits.Controls.Add(Me.TabPage5)
		Me.tbsUnits.Controls.Add(Me.TabPage6)
		Me.tbsUnits.Controls.Add(Me.TabPage7)
		Me.tbsUnits.Controls.Add(Me.TabPage8)
		Me.tbsUnits.Controls.Add(Me.TabPage9)
		Me.tbsUnits.Controls.Add(Me.TabPage10)
		Me.tbsUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbsUnits.Location = New System.Drawing.Point(31, 12)
		Me.tbsUnits.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.tbsUnits.Multiline = True
		Me.tbsUnits.Name = "tbsUnits"
		Me.tbsUnits.SelectedIndex = 0
		Me.tbsUnits.Size = New System.Drawing.Size(301, 327)
		Me.tbsUnits.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
		Me.tbsUnits.TabIndex = 1
		'
		'TabPage1
		'
		Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
		Me.TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage1.Location = New System.Drawing.Point(4, 76)
		Me.TabPage1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.TabPage1.Size = New System.Drawing.Size(293, 247)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "Amount"
		'
		'TabPage2
		'
		Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
		Me.TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage2.Location = New System.Drawing.Point(4, 58)
		Me.TabPage2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.TabPage2.Size = New System.Drawing.Size(293, 265)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "Temperature"
		'
		'TabPage3
		'
		Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
		Me.TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage3.Location = New System.Drawing.Point(4, 58)
		Me.TabPage3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.TabPage3.Name = "TabPage3"
		Me.TabPage3.Size = New System.Drawing.Size(293, 265)
		Me.TabPage3.TabIndex = 2
		Me.TabPage3.Text = "Pressure"
		'
		'TabPage4
		'
		Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
		Me.TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage4.Location = New System.Drawing.Point(4, 58)
		Me.TabPage4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.TabPage4.Name = "TabPage4"
		Me.TabPage4.Size = New System.Drawing.Size(293, 265)
		Me.TabPage4.TabIndex = 3
		Me.TabPage4.Text = "Density/Volume"
		'
		'TabPage5
		'
		Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
		Me.TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage5.Location = New System.Drawing.Point(4, 58)
		Me.TabPage5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.TabPage5.Name = "TabPage5"
		Me.TabPage5.Size = New System.Drawing.Size(293, 265)
		Me.TabPage5.TabIndex = 4
		Me.TabPage5.Text = "Enthalpy / Int. Energy"
		'
		'TabPage6
		'
		Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
		Me.TabPage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage6.Location = New System.Drawing.Point(4, 58)
		Me.TabPage6.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.TabPage6.Name = "TabPage6"
		Me.TabPage6.Size = New System.Drawing.Size(293, 265)
		Me.TabPage6.TabIndex = 5
		Me.TabPage6.Text = "Entropy / Cp / Cv"
		'
		'TabPage7
		'
		Me.TabPage7.BackColor = System.Drawing.SystemColors.Control
		Me.TabPage7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage7.Location = New System.Drawing.Point(4, 58)
		Me.TabPage7.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.TabPage7.Name = "TabPage7"
		Me.TabPage7.Size = New System.Drawing.Size(293, 265)
		Me.TabPage7.TabIndex = 6
		Me.TabPage7.Text = "Viscosity"
		'
		'TabPage8
		'
		Me.TabPage8.BackColor = System.Drawing.SystemColors.Control
		Me.TabPage8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage8.Location = New System.Drawing.Point(4, 58)
		Me.TabPage8.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.TabPage8.Name = "TabPage8"
		Me.TabPage8.Size = New System.Drawing.Size(293, 265)
		Me.TabPage8.TabIndex = 7
		Me.TabPage8.Text = "Thermal Conductivity"
		'
		'TabPage9
		'
		Me.TabPage9.BackColor = System.Drawing.SystemColors.Control
		Me.TabPage9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage9.Location = New System.Drawing.Point(4, 58)
		Me.TabPage9.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.TabPage9.Name = "TabPage9"
		Me.TabPage9.Size = New System.Drawing.Size(293, 265)
		Me.TabPage9.TabIndex = 8
		Me.TabPage9.Text = "Surface Tension"
		'
		'TabPage10
		'
		Me.TabPage10.BackColor = System.Drawing.SystemColors.Control
		Me.TabPage10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TabPage10.Location = New System.Drawing.Point(4, 58)
		Me.TabPage10.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.TabPage10.Name = "TabPage10"
		Me.TabPage10.Size = New System.Drawing.Size(293, 265)
		Me.TabPage10.TabIndex = 9
		Me.TabPage10.Text = "Diffusion Coefficients"
		'
		'fraOutComp
		'
		Me.fraOutComp.BackColor = System.Drawing.SystemColors.Control
		Me.fraOutComp.Controls.Add(Me._optOutComp_2)
		Me.fraOutComp.Controls.Add(Me._optOutComp_1)
		Me.fraOutComp.Controls.Add(Me._optOutComp_0)
		Me.fraOutComp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraOutComp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraOutComp.Location = New System.Drawing.Point(195, 252)
		Me.fraOutComp.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.fraOutComp.Name = "fraOutComp"
		Me.fraOutComp.Padding = New System.Windows.Forms.Padding(0)
		Me.fraOutComp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraOutComp.Size = New System.Drawing.Size(116, 66)
		Me.fraOutComp.TabIndex = 56
		Me.fraOutComp.TabStop = False
		Me.fraOutComp.Text = "output as ..."
		'
		'_optOutComp_2
		'
		Me._optOutComp_2.BackColor = System.Drawing.SystemColors.Control
		Me._optOutComp_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optOutComp_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optOutComp_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOutComp.SetIndex(Me._optOutComp_2, CType(2, Short))
		Me._optOutComp_2.Location = New System.Drawing.Point(9, 44)
		Me._optOutComp_2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optOutComp_2.Name = "_optOutComp_2"
		Me._optOutComp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optOutComp_2.Size = New System.Drawing.Size(105, 19)
		Me._optOutComp_2.TabIndex = 66
		Me._optOutComp_2.TabStop = True
		Me._optOutComp_2.Text = "total amounts"
		Me._optOutComp_2.UseVisualStyleBackColor = False
		Me._optOutComp_2.Visible = False
		'
		'_optOutComp_1
		'
		Me._optOutComp_1.BackColor = System.Drawing.SystemColors.Control
		Me._optOutComp_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optOutComp_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optOutComp_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOutComp.SetIndex(Me._optOutComp_1, CType(1, Short))
		Me._optOutComp_1.Location = New System.Drawing.Point(9, 30)
		Me._optOutComp_1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optOutComp_1.Name = "_optOutComp_1"
		Me._optOutComp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optOutComp_1.Size = New System.Drawing.Size(105, 18)
		Me._optOutComp_1.TabIndex = 58
		Me._optOutComp_1.TabStop = True
		Me._optOutComp_1.Text = "total amounts"
		Me._optOutComp_1.UseVisualStyleBackColor = False
		'
		'_optOutComp_0
		'
		Me._optOutComp_0.BackColor = System.Drawing.SystemColors.Control
		Me._optOutComp_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optOutComp_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optOutComp_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOutComp.SetIndex(Me._optOutComp_0, CType(0, Short))
		Me._optOutComp_0.Location = New System.Drawing.Point(9, 14)
		Me._optOutComp_0.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optOutComp_0.Name = "_optOutComp_0"
		Me._optOutComp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optOutComp_0.Size = New System.Drawing.Size(105, 17)
		Me._optOutComp_0.TabIndex = 57
		Me._optOutComp_0.TabStop = True
		Me._optOutComp_0.Text = "fractions"
		Me._optOutComp_0.UseVisualStyleBackColor = False
		'
		'fraUnits
		'
		Me.fraUnits.BackColor = System.Drawing.SystemColors.Control
		Me.fraUnits.Controls.Add(Me.AllBritish)
		Me.fraUnits.Controls.Add(Me.AllMetric)
		Me.fraUnits.Controls.Add(Me._picOptButtons_1)
		Me.fraUnits.Controls.Add(Me._picOptButtons_0)
		Me.fraUnits.Controls.Add(Me.tbsUnits)
		Me.fraUnits.Controls.Add(Me.fraOutComp)
		Me.fraUnits.Controls.Add(Me._lblOutUnit_5)
		Me.fraUnits.Controls.Add(Me._lblInUnit_5)
		Me.fraUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraUnits.Location = New System.Drawing.Point(4, 22)
		Me.fraUnits.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.fraUnits.Name = "fraUnits"
		Me.fraUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraUnits.Size = New System.Drawing.Size(362, 342)
		Me.fraUnits.TabIndex = 23
		'
		'AllBritish
		'
		Me.AllBritish.BackColor = System.Drawing.SystemColors.Control
		Me.AllBritish.Cursor = System.Windows.Forms.Cursors.Default
		Me.AllBritish.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AllBritish.ForeColor = System.Drawing.SystemColors.ControlText
		Me.AllBritish.Location = New System.Drawing.Point(239, 115)
		Me.AllBritish.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.AllBritish.Name = "AllBritish"
		Me.AllBritish.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AllBritish.Size = New System.Drawing.Size(64, 19)
		Me.AllBritish.TabIndex = 55
		Me.AllBritish.Text = "All British"
		Me.AllBritish.UseVisualStyleBackColor = False
		'
		'AllMetric
		'
		Me.AllMetric.BackColor = System.Drawing.SystemColors.Control
		Me.AllMetric.Cursor = System.Windows.Forms.Cursors.Default
		Me.AllMetric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AllMetric.ForeColor = System.Drawing.SystemColors.ControlText
		Me.AllMetric.Location = New System.Drawing.Point(239, 93)
		Me.AllMetric.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.AllMetric.Name = "AllMetric"
		Me.AllMetric.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AllMetric.Size = New System.Drawing.Size(64, 19)
		Me.AllMetric.TabIndex = 54
		Me.AllMetric.Text = "All Metric"
		Me.AllMetric.UseVisualStyleBackColor = False
		'
		'_picOptButtons_1
		'
		Me._picOptButtons_1.BackColor = System.Drawing.SystemColors.Control
		Me._picOptButtons_1.Controls.Add(Me._optOutUnit_14)
		Me._picOptButtons_1.Controls.Add(Me._optOutUnit_13)
		Me._picOptButtons_1.Controls.Add(Me._optOutUnit_12)
		Me._picOptButtons_1.Controls.Add(Me._optOutUnit_11)
		Me._picOptButtons_1.Controls.Add(Me._optOutUnit_10)
		Me._picOptButtons_1.Controls.Add(Me._optOutUnit_9)
		Me._picOptButtons_1.Controls.Add(Me._optOutUnit_8)
		Me._picOptButtons_1.Controls.Add(Me._optOutUnit_7)
		Me._picOptButtons_1.Controls.Add(Me._optOutUnit_6)
		Me._picOptButtons_1.Controls.Add(Me._optOutUnit_5)
		Me._picOptButtons_1.Controls.Add(Me._optOutUnit_4)
		Me._picOptButtons_1.Controls.Add(Me._optOutUnit_3)
		Me._picOptButtons_1.Controls.Add(Me._optOutUnit_2)
		Me._picOptButtons_1.Controls.Add(Me._optOutUnit_1)
		Me._picOptButtons_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._picOptButtons_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picOptButtons_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picOptButtons.SetIndex(Me._picOptButtons_1, CType(1, Short))
		Me._picOptButtons_1.Location = New System.Drawing.Point(119, 102)
		Me._picOptButtons_1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._picOptButtons_1.Name = "_picOptButtons_1"
		Me._picOptButtons_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picOptButtons_1.Size = New System.Drawing.Size(29, 229)
		Me._picOptButtons_1.TabIndex = 37
		Me._picOptButtons_1.TabStop = True
		'
		'_optOutUnit_14
		'
		Me._optOutUnit_14.BackColor = System.Drawing.SystemColors.Control
		Me._optOutUnit_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._optOutUnit_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optOutUnit_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOutUnit.SetIndex(Me._optOutUnit_14, CType(14, Short))
		Me._optOutUnit_14.Location = New System.Drawing.Point(8, 213)
		Me._optOutUnit_14.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optOutUnit_14.Name = "_optOutUnit_14"
		Me._optOutUnit_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optOutUnit_14.Size = New System.Drawing.Size(13, 13)
		Me._optOutUnit_14.TabIndex = 50
		Me._optOutUnit_14.TabStop = True
		Me._optOutUnit_14.UseVisualStyleBackColor = False
		'
		'_optOutUnit_13
		'
		Me._optOutUnit_13.BackColor = System.Drawing.SystemColors.Control
		Me._optOutUnit_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._optOutUnit_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optOutUnit_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOutUnit.SetIndex(Me._optOutUnit_13, CType(13, Short))
		Me._optOutUnit_13.Location = New System.Drawing.Point(8, 197)
		Me._optOutUnit_13.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optOutUnit_13.Name = "_optOutUnit_13"
		Me._optOutUnit_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optOutUnit_13.Size = New System.Drawing.Size(13, 13)
		Me._optOutUnit_13.TabIndex = 64
		Me._optOutUnit_13.TabStop = True
		Me._optOutUnit_13.UseVisualStyleBackColor = False
		'
		'_optOutUnit_12
		'
		Me._optOutUnit_12.BackColor = System.Drawing.SystemColors.Control
		Me._optOutUnit_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._optOutUnit_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optOutUnit_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOutUnit.SetIndex(Me._optOutUnit_12, CType(12, Short))
		Me._optOutUnit_12.Location = New System.Drawing.Point(8, 181)
		Me._optOutUnit_12.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optOutUnit_12.Name = "_optOutUnit_12"
		Me._optOutUnit_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optOutUnit_12.Size = New System.Drawing.Size(13, 13)
		Me._optOutUnit_12.TabIndex = 49
		Me._optOutUnit_12.TabStop = True
		Me._optOutUnit_12.UseVisualStyleBackColor = False
		'
		'_optOutUnit_11
		'
		Me._optOutUnit_11.BackColor = System.Drawing.SystemColors.Control
		Me._optOutUnit_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._optOutUnit_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optOutUnit_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOutUnit.SetIndex(Me._optOutUnit_11, CType(11, Short))
		Me._optOutUnit_11.Location = New System.Drawing.Point(8, 165)
		Me._optOutUnit_11.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optOutUnit_11.Name = "_optOutUnit_11"
		Me._optOutUnit_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optOutUnit_11.Size = New System.Drawing.Size(13, 13)
		Me._optOutUnit_11.TabIndex = 48
		Me._optOutUnit_11.TabStop = True
		Me._optOutUnit_11.UseVisualStyleBackColor = False
		'
		'_optOutUnit_10
		'
		Me._optOutUnit_10.BackColor = System.Drawing.SystemColors.Control
		Me._optOutUnit_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._optOutUnit_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optOutUnit_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOutUnit.SetIndex(Me._optOutUnit_10, CType(10, Short))
		Me._optOutUnit_10.Location = New System.Drawing.Point(8, 149)
		Me._optOutUnit_10.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optOutUnit_10.Name = "_optOutUnit_10"
		Me._optOutUnit_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optOutUnit_10.Size = New System.Drawing.Size(13, 13)
		Me._optOutUnit_10.TabIndex = 47
		Me._optOutUnit_10.TabStop = True
		Me._optOutUnit_10.UseVisualStyleBackColor = False
		'
		'_optOutUnit_9
		'
		Me._optOutUnit_9.BackColor = System.Drawing.SystemColors.Control
		Me._optOutUnit_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._optOutUnit_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optOutUnit_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOutUnit.SetIndex(Me._optOutUnit_9, CType(9, Short))
		Me._optOutUnit_9.Location = New System.Drawing.Point(8, 133)
		Me._optOutUnit_9.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optOutUnit_9.Name = "_optOutUnit_9"
		Me._optOutUnit_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optOutUnit_9.Size = New System.Drawing.Size(13, 13)
		Me._optOutUnit_9.TabIndex = 46
		Me._optOutUnit_9.TabStop = True
		Me._optOutUnit_9.UseVisualStyleBackColor = False
		'
		'_optOutUnit_8
		'
		Me._optOutUnit_8.BackColor = System.Drawing.SystemColors.Control
		Me._optOutUnit_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._optOutUnit_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optOutUnit_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOutUnit.SetIndex(Me._optOutUnit_8, CType(8, Short))
		Me._optOutUnit_8.Location = New System.Drawing.Point(8, 117)
		Me._optOutUnit_8.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optOutUnit_8.Name = "_optOutUnit_8"
		Me._optOutUnit_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optOutUnit_8.Size = New System.Drawing.Size(13, 13)
		Me._optOutUnit_8.TabIndex = 45
		Me._optOutUnit_8.TabStop = True
		Me._optOutUnit_8.UseVisualStyleBackColor = False
		'
		'_optOutUnit_7
		'
		Me._optOutUnit_7.BackColor = System.Drawing.SystemColors.Control
		Me._optOutUnit_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._optOutUnit_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optOutUnit_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOutUnit.SetIndex(Me._optOutUnit_7, CType(7, Short))
		Me._optOutUnit_7.Location = New System.Drawing.Point(8, 101)
		Me._optOutUnit_7.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optOutUnit_7.Name = "_optOutUnit_7"
		Me._optOutUnit_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optOutUnit_7.Size = New System.Drawing.Size(13, 13)
		Me._optOutUnit_7.TabIndex = 44
		Me._optOutUnit_7.TabStop = True
		Me._optOutUnit_7.UseVisualStyleBackColor = False
		'
		'_optOutUnit_6
		'
		Me._optOutUnit_6.BackColor = System.Drawing.SystemColors.Control
		Me._optOutUnit_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._optOutUnit_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optOutUnit_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOutUnit.SetIndex(Me._optOutUnit_6, CType(6, Short))
		Me._optOutUnit_6.Location = New System.Drawing.Point(8, 85)
		Me._optOutUnit_6.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optOutUnit_6.Name = "_optOutUnit_6"
		Me._optOutUnit_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optOutUnit_6.Size = New System.Drawing.Size(13, 13)
		Me._optOutUnit_6.TabIndex = 43
		Me._optOutUnit_6.TabStop = True
		Me._optOutUnit_6.UseVisualStyleBackColor = False
		'
		'_optOutUnit_5
		'
		Me._optOutUnit_5.BackColor = System.Drawing.SystemColors.Control
		Me._optOutUnit_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._optOutUnit_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optOutUnit_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOutUnit.SetIndex(Me._optOutUnit_5, CType(5, Short))
		Me._optOutUnit_5.Location = New System.Drawing.Point(8, 69)
		Me._optOutUnit_5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optOutUnit_5.Name = "_optOutUnit_5"
		Me._optOutUnit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optOutUnit_5.Size = New System.Drawing.Size(13, 13)
		Me._optOutUnit_5.TabIndex = 42
		Me._optOutUnit_5.TabStop = True
		Me._optOutUnit_5.UseVisualStyleBackColor = False
		'
		'_optOutUnit_4
		'
		Me._optOutUnit_4.BackColor = System.Drawing.SystemColors.Control
		Me._optOutUnit_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optOutUnit_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optOutUnit_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOutUnit.SetIndex(Me._optOutUnit_4, CType(4, Short))
		Me._optOutUnit_4.Location = New System.Drawing.Point(8, 53)
		Me._optOutUnit_4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optOutUnit_4.Name = "_optOutUnit_4"
		Me._optOutUnit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optOutUnit_4.Size = New System.Drawing.Size(13, 13)
		Me._optOutUnit_4.TabIndex = 41
		Me._optOutUnit_4.TabStop = True
		Me._optOutUnit_4.UseVisualStyleBackColor = False
		'
		'_optOutUnit_3
		'
		Me._optOutUnit_3.BackColor = System.Drawing.SystemColors.Control
		Me._optOutUnit_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optOutUnit_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optOutUnit_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOutUnit.SetIndex(Me._optOutUnit_3, CType(3, Short))
		Me._optOutUnit_3.Location = New System.Drawing.Point(8, 37)
		Me._optOutUnit_3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optOutUnit_3.Name = "_optOutUnit_3"
		Me._optOutUnit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optOutUnit_3.Size = New System.Drawing.Size(13, 13)
		Me._optOutUnit_3.TabIndex = 40
		Me._optOutUnit_3.TabStop = True
		Me._optOutUnit_3.UseVisualStyleBackColor = False
		'
		'_optOutUnit_2
		'
		Me._optOutUnit_2.BackColor = System.Drawing.SystemColors.Control
		Me._optOutUnit_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optOutUnit_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optOutUnit_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOutUnit.SetIndex(Me._optOutUnit_2, CType(2, Short))
		Me._optOutUnit_2.Location = New System.Drawing.Point(8, 21)
		Me._optOutUnit_2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optOutUnit_2.Name = "_optOutUnit_2"
		Me._optOutUnit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optOutUnit_2.Size = New System.Drawing.Size(13, 13)
		Me._optOutUnit_2.TabIndex = 39
		Me._optOutUnit_2.TabStop = True
		Me._optOutUnit_2.UseVisualStyleBackColor = False
		'
		'_optOutUnit_1
		'
		Me._optOutUnit_1.BackColor = System.Drawing.SystemColors.Control
		Me._optOutUnit_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optOutUnit_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optOutUnit_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOutUnit.SetIndex(Me._optOutUnit_1, CType(1, Short))
		Me._optOutUnit_1.Location = New System.Drawing.Point(8, 5)
		Me._optOutUnit_1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optOutUnit_1.Name = "_optOutUnit_1"
		Me._optOutUnit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optOutUnit_1.Size = New System.Drawing.Size(13, 13)
		Me._optOutUnit_1.TabIndex = 38
		Me._optOutUnit_1.TabStop = True
		Me._optOutUnit_1.UseVisualStyleBackColor = False
		'
		'_picOptButtons_0
		'
		Me._picOptButtons_0.BackColor = System.Drawing.SystemColors.Control
		Me._picOptButtons_0.Controls.Add(Me._optInUnit_14)
		Me._picOptButtons_0.Controls.Add(Me._optInUnit_13)
		Me._picOptButtons_0.Controls.Add(Me._optInUnit_12)
		Me._picOptButtons_0.Controls.Add(Me._optInUnit_11)
		Me._picOptButtons_0.Controls.Add(Me._optInUnit_10)
		Me._picOptButtons_0.Controls.Add(Me._optInUnit_9)
		Me._picOptButtons_0.Controls.Add(Me._optInUnit_8)
		Me._picOptButtons_0.Controls.Add(Me._optInUnit_7)
		Me._picOptButtons_0.Controls.Add(Me._optInUnit_6)
		Me._picOptButtons_0.Controls.Add(Me._optInUnit_5)
		Me._picOptButtons_0.Controls.Add(Me._optInUnit_4)
		Me._picOptButtons_0.Controls.Add(Me._optInUnit_3)
		Me._picOptButtons_0.Controls.Add(Me._optInUnit_2)
		Me._picOptButtons_0.Controls.Add(Me._optInUnit_1)
		Me._picOptButtons_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._picOptButtons_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picOptButtons_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picOptButtons.SetIndex(Me._picOptButtons_0, CType(0, Short))
		Me._picOptButtons_0.Location = New System.Drawing.Point(41, 101)
		Me._picOptButtons_0.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._picOptButtons_0.Name = "_picOptButtons_0"
		Me._picOptButtons_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picOptButtons_0.Size = New System.Drawing.Size(94, 231)
		Me._picOptButtons_0.TabIndex = 23
		Me._picOptButtons_0.TabStop = True
		'
		'_optInUnit_14
		'
		Me._optInUnit_14.BackColor = System.Drawing.SystemColors.Control
		Me._optInUnit_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._optInUnit_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optInUnit_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optInUnit.SetIndex(Me._optInUnit_14, CType(14, Short))
		Me._optInUnit_14.Location = New System.Drawing.Point(8, 213)
		Me._optInUnit_14.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optInUnit_14.Name = "_optInUnit_14"
		Me._optInUnit_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optInUnit_14.Size = New System.Drawing.Size(110, 19)
		Me._optInUnit_14.TabIndex = 65
		Me._optInUnit_14.TabStop = True
		Me._optInUnit_14.Text = "lb"
		Me._optInUnit_14.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._optInUnit_14.UseVisualStyleBackColor = False
		'
		'_optInUnit_13
		'
		Me._optInUnit_13.BackColor = System.Drawing.SystemColors.Control
		Me._optInUnit_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._optInUnit_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optInUnit_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optInUnit.SetIndex(Me._optInUnit_13, CType(13, Short))
		Me._optInUnit_13.Location = New System.Drawing.Point(8, 197)
		Me._optInUnit_13.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optInUnit_13.Name = "_optInUnit_13"
		Me._optInUnit_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optInUnit_13.Size = New System.Drawing.Size(110, 19)
		Me._optInUnit_13.TabIndex = 36
		Me._optInUnit_13.TabStop = True
		Me._optInUnit_13.Text = "lb"
		Me._optInUnit_13.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._optInUnit_13.UseVisualStyleBackColor = False
		'
		'_optInUnit_12
		'
		Me._optInUnit_12.BackColor = System.Drawing.SystemColors.Control
		Me._optInUnit_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._optInUnit_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optInUnit_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optInUnit.SetIndex(Me._optInUnit_12, CType(12, Short))
		Me._optInUnit_12.Location = New System.Drawing.Point(8, 181)
		Me._optInUnit_12.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optInUnit_12.Name = "_optInUnit_12"
		Me._optInUnit_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optInUnit_12.Size = New System.Drawing.Size(110, 19)
		Me._optInUnit_12.TabIndex = 35
		Me._optInUnit_12.TabStop = True
		Me._optInUnit_12.Text = "lb"
		Me._optInUnit_12.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._optInUnit_12.UseVisualStyleBackColor = False
		'
		'_optInUnit_11
		'
		Me._optInUnit_11.BackColor = System.Drawing.SystemColors.Control
		Me._optInUnit_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._optInUnit_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optInUnit_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optInUnit.SetIndex(Me._optInUnit_11, CType(11, Short))
		Me._optInUnit_11.Location = New System.Drawing.Point(8, 165)
		Me._optInUnit_11.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optInUnit_11.Name = "_optInUnit_11"
		Me._optInUnit_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optInUnit_11.Size = New System.Drawing.Size(110, 19)
		Me._optInUnit_11.TabIndex = 34
		Me._optInUnit_11.TabStop = True
		Me._optInUnit_11.Text = "lb"
		Me._optInUnit_11.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._optInUnit_11.UseVisualStyleBackColor = False
		'
		'_optInUnit_10
		'
		Me._optInUnit_10.BackColor = System.Drawing.SystemColors.Control
		Me._optInUnit_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._optInUnit_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optInUnit_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optInUnit.SetIndex(Me._optInUnit_10, CType(10, Short))
		Me._optInUnit_10.Location = New System.Drawing.Point(8, 149)
		Me._optInUnit_10.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optInUnit_10.Name = "_optInUnit_10"
		Me._optInUnit_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optInUnit_10.Size = New System.Drawing.Size(110, 19)
		Me._optInUnit_10.TabIndex = 33
		Me._optInUnit_10.TabStop = True
		Me._optInUnit_10.Text = "lb"
		Me._optInUnit_10.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._optInUnit_10.UseVisualStyleBackColor = False
		'
		'_optInUnit_9
		'
		Me._optInUnit_9.BackColor = System.Drawing.SystemColors.Control
		Me._optInUnit_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._optInUnit_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optInUnit_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optInUnit.SetIndex(Me._optInUnit_9, CType(9, Short))
		Me._optInUnit_9.Location = New System.Drawing.Point(8, 133)
		Me._optInUnit_9.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optInUnit_9.Name = "_optInUnit_9"
		Me._optInUnit_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optInUnit_9.Size = New System.Drawing.Size(110, 19)
		Me._optInUnit_9.TabIndex = 32
		Me._optInUnit_9.TabStop = True
		Me._optInUnit_9.Text = "lb"
		Me._optInUnit_9.UseVisualStyleBackColor = False
		'
		'_optInUnit_8
		'
		Me._optInUnit_8.BackColor = System.Drawing.SystemColors.Control
		Me._optInUnit_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._optInUnit_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optInUnit_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optInUnit.SetIndex(Me._optInUnit_8, CType(8, Short))
		Me._optInUnit_8.Location = New System.Drawing.Point(8, 117)
		Me._optInUnit_8.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optInUnit_8.Name = "_optInUnit_8"
		Me._optInUnit_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optInUnit_8.Size = New System.Drawing.Size(110, 19)
		Me._optInUnit_8.TabIndex = 31
		Me._optInUnit_8.TabStop = True
		Me._optInUnit_8.Text = "lb"
		Me._optInUnit_8.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._optInUnit_8.UseVisualStyleBackColor = False
		'
		'_optInUnit_7
		'
		Me._optInUnit_7.BackColor = System.Drawing.SystemColors.Control
		Me._optInUnit_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._optInUnit_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optInUnit_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optInUnit.SetIndex(Me._optInUnit_7, CType(7, Short))
		Me._optInUnit_7.Location = New System.Drawing.Point(8, 101)
		Me._optInUnit_7.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optInUnit_7.Name = "_optInUnit_7"
		Me._optInUnit_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optInUnit_7.Size = New System.Drawing.Size(110, 19)
		Me._optInUnit_7.TabIndex = 30
		Me._optInUnit_7.TabStop = True
		Me._optInUnit_7.Text = "lb"
		Me._optInUnit_7.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._optInUnit_7.UseVisualStyleBackColor = False
		'
		'_optInUnit_6
		'
		Me._optInUnit_6.BackColor = System.Drawing.SystemColors.Control
		Me._optInUnit_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._optInUnit_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optInUnit_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optInUnit.SetIndex(Me._optInUnit_6, CType(6, Short))
		Me._optInUnit_6.Location = New System.Drawing.Point(8, 85)
		Me._optInUnit_6.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optInUnit_6.Name = "_optInUnit_6"
		Me._optInUnit_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optInUnit_6.Size = New System.Drawing.Size(110, 19)
		Me._optInUnit_6.TabIndex = 29
		Me._optInUnit_6.TabStop = True
		Me._optInUnit_6.Text = "lb"
		Me._optInUnit_6.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._optInUnit_6.UseVisualStyleBackColor = False
		'
		'_optInUnit_5
		'
		Me._optInUnit_5.BackColor = System.Drawing.SystemColors.Control
		Me._optInUnit_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._optInUnit_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optInUnit_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optInUnit.SetIndex(Me._optInUnit_5, CType(5, Short))
		Me._optInUnit_5.Location = New System.Drawing.Point(8, 69)
		Me._optInUnit_5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optInUnit_5.Name = "_optInUnit_5"
		Me._optInUnit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optInUnit_5.Size = New System.Drawing.Size(110, 19)
		Me._optInUnit_5.TabIndex = 28
		Me._optInUnit_5.TabStop = True
		Me._optInUnit_5.Text = "lbmol"
		Me._optInUnit_5.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._optInUnit_5.UseVisualStyleBackColor = False
		'
		'_optInUnit_4
		'
		Me._optInUnit_4.BackColor = System.Drawing.SystemColors.Control
		Me._optInUnit_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optInUnit_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optInUnit_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optInUnit.SetIndex(Me._optInUnit_4, CType(4, Short))
		Me._optInUnit_4.Location = New System.Drawing.Point(8, 53)
		Me._optInUnit_4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optInUnit_4.Name = "_optInUnit_4"
		Me._optInUnit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optInUnit_4.Size = New System.Drawing.Size(110, 19)
		Me._optInUnit_4.TabIndex = 27
		Me._optInUnit_4.TabStop = True
		Me._optInUnit_4.Text = "g"
		Me._optInUnit_4.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._optInUnit_4.UseVisualStyleBackColor = False
		'
		'_optInUnit_3
		'
		Me._optInUnit_3.BackColor = System.Drawing.SystemColors.Control
		Me._optInUnit_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optInUnit_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optInUnit_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optInUnit.SetIndex(Me._optInUnit_3, CType(3, Short))
		Me._optInUnit_3.Location = New System.Drawing.Point(8, 37)
		Me._optInUnit_3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optInUnit_3.Name = "_optInUnit_3"
		Me._optInUnit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optInUnit_3.Size = New System.Drawing.Size(110, 19)
		Me._optInUnit_3.TabIndex = 26
		Me._optInUnit_3.TabStop = True
		Me._optInUnit_3.Text = "kg"
		Me._optInUnit_3.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._optInUnit_3.UseVisualStyleBackColor = False
		'
		'_optInUnit_2
		'
		Me._optInUnit_2.BackColor = System.Drawing.SystemColors.Control
		Me._optInUnit_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optInUnit_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optInUnit_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optInUnit.SetIndex(Me._optInUnit_2, CType(2, Short))
		Me._optInUnit_2.Location = New System.Drawing.Point(8, 21)
		Me._optInUnit_2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optInUnit_2.Name = "_optInUnit_2"
		Me._optInUnit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optInUnit_2.Size = New System.Drawing.Size(110, 19)
		Me._optInUnit_2.TabIndex = 25
		Me._optInUnit_2.TabStop = True
		Me._optInUnit_2.Text = "kmol"
		Me._optInUnit_2.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._optInUnit_2.UseVisualStyleBackColor = False
		'
		'_optInUnit_1
		'
		Me._optInUnit_1.BackColor = System.Drawing.SystemColors.Control
		Me._optInUnit_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optInUnit_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optInUnit_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optInUnit.SetIndex(Me._optInUnit_1, CType(1, Short))
		Me._optInUnit_1.Location = New System.Drawing.Point(8, 5)
		Me._optInUnit_1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._optInUnit_1.Name = "_optInUnit_1"
		Me._optInUnit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optInUnit_1.Size = New System.Drawing.Size(110, 19)
		Me._optInUnit_1.TabIndex = 24
		Me._optInUnit_1.TabStop = True
		Me._optInUnit_1.Text = "mol"
		Me._optInUnit_1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._optInUnit_1.UseVisualStyleBackColor = False
		'
		'_lblOutUnit_5
		'
		Me._lblOutUnit_5.AutoSize = True
		Me._lblOutUnit_5.BackColor = System.Drawing.Color.Transparent
		Me._lblOutUnit_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblOutUnit_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblOutUnit_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblOutUnit.SetIndex(Me._lblOutUnit_5, CType(5, Short))
		Me._lblOutUnit_5.Location = New System.Drawing.Point(144, 89)
		Me._lblOutUnit_5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblOutUnit_5.Name = "_lblOutUnit_5"
		Me._lblOutUnit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblOutUnit_5.Size = New System.Drawing.Size(59, 13)
		Me._lblOutUnit_5.TabIndex = 53
		Me._lblOutUnit_5.Text = "Output unit"
		'
		'_lblInUnit_5
		'
		Me._lblInUnit_5.AutoSize = True
		Me._lblInUnit_5.BackColor = System.Drawing.Color.Transparent
		Me._lblInUnit_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInUnit_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInUnit_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblInUnit.SetIndex(Me._lblInUnit_5, CType(5, Short))
		Me._lblInUnit_5.Location = New System.Drawing.Point(44, 89)
		Me._lblInUnit_5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblInUnit_5.Name = "_lblInUnit_5"
		Me._lblInUnit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInUnit_5.Size = New System.Drawing.Size(51, 13)
		Me._lblInUnit_5.TabIndex = 52
		Me._lblInUnit_5.Text = "Input unit"
		'
		'fraSheetConfig
		'
		Me.fraSheetConfig.BackColor = System.Drawing.SystemColors.Control
		Me.fraSheetConfig.Controls.Add(Me._fraSheetColRow_1)
		Me.fraSheetConfig.Controls.Add(Me._fraSheetColRow_2)
		Me.fraSheetConfig.Controls.Add(Me._fraSheetColRow_0)
		Me.fraSheetConfig.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraSheetConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraSheetConfig.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSheetConfig.Location = New System.Drawing.Point(10, 28)
		Me.fraSheetConfig.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.fraSheetConfig.Name = "fraSheetConfig"
		Me.fraSheetConfig.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSheetConfig.Size = New System.Drawing.Size(347, 336)
		Me.fraSheetConfig.TabIndex = 13
		'
		'_fraSheetColRow_1
		'
		Me._fraSheetColRow_1.BackColor = System.Drawing.SystemColors.Control
		Me._fraSheetColRow_1.Controls.Add(Me.NudMaxCols)
		Me._fraSheetColRow_1.Controls.Add(Me.cbxDisColHdr)
		Me._fraSheetColRow_1.Controls.Add(Me.cboColStyle)
		Me._fraSheetColRow_1.Controls.Add(Me.cbxColResize)
		Me._fraSheetColRow_1.Controls.Add(Me._lblConfig_0)
		Me._fraSheetColRow_1.Controls.Add(Me._lblConfig_2)
		Me._fraSheetColRow_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraSheetColRow_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSheetColRow.SetIndex(Me._fraSheetColRow_1, CType(1, Short))
		Me._fraSheetColRow_1.Location = New System.Drawing.Point(26, 139)
		Me._fraSheetColRow_1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._fraSheetColRow_1.Name = "_fraSheetColRow_1"
		Me._fraSheetColRow_1.Padding = New System.Windows.Forms.Padding(0)
		Me._fraSheetColRow_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraSheetColRow_1.Size = New System.Drawing.Size(154, 121)
		Me._fraSheetColRow_1.TabIndex = 18
		Me._fraSheetColRow_1.TabStop = False
		Me._fraSheetColRow_1.Text = "Columns"
		'
		'NudMaxCols
		'
		Me.NudMaxCols.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NudMaxCols.Location = New System.Drawing.Point(95, 95)
		Me.NudMaxCols.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.NudMaxCols.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
		Me.NudMaxCols.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.NudMaxCols.Name = "NudMaxCols"
		Me.NudMaxCols.Size = New System.Drawing.Size(38, 20)
		Me.NudMaxCols.TabIndex = 9
		Me.NudMaxCols.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'cbxDisColHdr
		'
		Me.cbxDisColHdr.AutoSize = True
		Me.cbxDisColHdr.BackColor = System.Drawing.SystemColors.Control
		Me.cbxDisColHdr.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbxDisColHdr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbxDisColHdr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxDisColHdr.Location = New System.Drawing.Point(9, 19)
		Me.cbxDisColHdr.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.cbxDisColHdr.Name = "cbxDisColHdr"
		Me.cbxDisColHdr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbxDisColHdr.Size = New System.Drawing.Size(98, 17)
		Me.cbxDisColHdr.TabIndex = 6
		Me.cbxDisColHdr.Text = "Display Header"
		Me.cbxDisColHdr.UseVisualStyleBackColor = False
		'
		'cboColStyle
		'
		Me.cboColStyle.BackColor = System.Drawing.SystemColors.Window
		Me.cboColStyle.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboColStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboColStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboColStyle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboColStyle.Items.AddRange(New Object() {"Blank", "Numbers", "Letters"})
		Me.cboColStyle.Location = New System.Drawing.Point(75, 39)
		Me.cboColStyle.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.cboColStyle.Name = "cboColStyle"
		Me.cboColStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboColStyle.Size = New System.Drawing.Size(78, 21)
		Me.cboColStyle.TabIndex = 7
		'
		'cbxColResize
		'
		Me.cbxColResize.AutoSize = True
		Me.cbxColResize.BackColor = System.Drawing.SystemColors.Control
		Me.cbxColResize.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbxColResize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbxColResize.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxColResize.Location = New System.Drawing.Point(10, 69)
		Me.cbxColResize.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.cbxColResize.Name = "cbxColResize"
		Me.cbxColResize.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbxColResize.Size = New System.Drawing.Size(94, 17)
		Me.cbxColResize.TabIndex = 8
		Me.cbxColResize.Text = "Allow Resizing"
		Me.cbxColResize.UseVisualStyleBackColor = False
		'
		'_lblConfig_0
		'
		Me._lblConfig_0.AutoSize = True
		Me._lblConfig_0.BackColor = System.Drawing.Color.Transparent
		Me._lblConfig_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblConfig_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblConfig_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblConfig.SetIndex(Me._lblConfig_0, CType(0, Short))
		Me._lblConfig_0.Location = New System.Drawing.Point(10, 96)
		Me._lblConfig_0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblConfig_0.Name = "_lblConfig_0"
		Me._lblConfig_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblConfig_0.Size = New System.Drawing.Size(79, 13)
		Me._lblConfig_0.TabIndex = 20
		Me._lblConfig_0.Text = "No. of Columns"
		'
		'_lblConfig_2
		'
		Me._lblConfig_2.AutoSize = True
		Me._lblConfig_2.BackColor = System.Drawing.Color.Transparent
		Me._lblConfig_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblConfig_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblConfig_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblConfig.SetIndex(Me._lblConfig_2, CType(2, Short))
		Me._lblConfig_2.Location = New System.Drawing.Point(9, 41)
		Me._lblConfig_2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblConfig_2.Name = "_lblConfig_2"
		Me._lblConfig_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblConfig_2.Size = New System.Drawing.Size(68, 13)
		Me._lblConfig_2.TabIndex = 19
		Me._lblConfig_2.Text = "Header Style"
		Me._lblConfig_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_fraSheetColRow_2
		'
		Me._fraSheetColRow_2.BackColor = System.Drawing.SystemColors.Control
		Me._fraSheetColRow_2.Controls.Add(Me.cbxRowResize)
		Me._fraSheetColRow_2.Controls.Add(Me.cboRowStyle)
		Me._fraSheetColRow_2.Controls.Add(Me.cbxDisRowHdr)
		Me._fraSheetColRow_2.Controls.Add(Me._lblConfig_3)
		Me._fraSheetColRow_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraSheetColRow_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSheetColRow.SetIndex(Me._fraSheetColRow_2, CType(2, Short))
		Me._fraSheetColRow_2.Location = New System.Drawing.Point(188, 139)
		Me._fraSheetColRow_2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._fraSheetColRow_2.Name = "_fraSheetColRow_2"
		Me._fraSheetColRow_2.Padding = New System.Windows.Forms.Padding(0)
		Me._fraSheetColRow_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraSheetColRow_2.Size = New System.Drawing.Size(142, 121)
		Me._fraSheetColRow_2.TabIndex = 16
		Me._fraSheetColRow_2.TabStop = False
		Me._fraSheetColRow_2.Text = "Rows"
		'
		'cbxRowResize
		'
		Me.cbxRowResize.AutoSize = True
		Me.cbxRowResize.BackColor = System.Drawing.SystemColors.Control
		Me.cbxRowResize.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbxRowResize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbxRowResize.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxRowResize.Location = New System.Drawing.Point(9, 88)
		Me.cbxRowResize.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.cbxRowResize.Name = "cbxRowResize"
		Me.cbxRowResize.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbxRowResize.Size = New System.Drawing.Size(94, 17)
		Me.cbxRowResize.TabIndex = 12
		Me.cbxRowResize.Text = "Allow Resizing"
		Me.cbxRowResize.UseVisualStyleBackColor = False
		'
		'cboRowStyle
		'
		Me.cboRowStyle.BackColor = System.Drawing.SystemColors.Window
		Me.cboRowStyle.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboRowStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboRowStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboRowStyle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboRowStyle.Items.AddRange(New Object() {"Blank", "Numbers", "Letters"})
		Me.cboRowStyle.Location = New System.Drawing.Point(19, 61)
		Me.cboRowStyle.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.cboRowStyle.Name = "cboRowStyle"
		Me.cboRowStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboRowStyle.Size = New System.Drawing.Size(78, 21)
		Me.cboRowStyle.TabIndex = 11
		'
		'cbxDisRowHdr
		'
		Me.cbxDisRowHdr.AutoSize = True
		Me.cbxDisRowHdr.BackColor = System.Drawing.SystemColors.Control
		Me.cbxDisRowHdr.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbxDisRowHdr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbxDisRowHdr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxDisRowHdr.Location = New System.Drawing.Point(9, 19)
		Me.cbxDisRowHdr.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.cbxDisRowHdr.Name = "cbxDisRowHdr"
		Me.cbxDisRowHdr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbxDisRowHdr.Size = New System.Drawing.Size(98, 17)
		Me.cbxDisRowHdr.TabIndex = 10
		Me.cbxDisRowHdr.Text = "Display Header"
		Me.cbxDisRowHdr.UseVisualStyleBackColor = False
		'
		'_lblConfig_3
		'
		Me._lblConfig_3.AutoSize = True
		Me._lblConfig_3.BackColor = System.Drawing.Color.Transparent
		Me._lblConfig_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblConfig_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblConfig_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblConfig.SetIndex(Me._lblConfig_3, CType(3, Short))
		Me._lblConfig_3.Location = New System.Drawing.Point(9, 45)
		Me._lblConfig_3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblConfig_3.Name = "_lblConfig_3"
		Me._lblConfig_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblConfig_3.Size = New System.Drawing.Size(68, 13)
		Me._lblConfig_3.TabIndex = 17
		Me._lblConfig_3.Text = "Header Style"
		Me._lblConfig_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_fraSheetColRow_0
		'
		Me._fraSheetColRow_0.BackColor = System.Drawing.SystemColors.Control
		Me._fraSheetColRow_0.Controls.Add(Me._cmdSheet_2)
		Me._fraSheetColRow_0.Controls.Add(Me._cmdSheet_1)
		Me._fraSheetColRow_0.Controls.Add(Me._cmdSheet_0)
		Me._fraSheetColRow_0.Controls.Add(Me.cboGridLines)
		Me._fraSheetColRow_0.Controls.Add(Me._lblSheetFormat_1)
		Me._fraSheetColRow_0.Controls.Add(Me._lblSheetFormat_0)
		Me._fraSheetColRow_0.Controls.Add(Me._lblConfig_1)
		Me._fraSheetColRow_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._fraSheetColRow_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraSheetColRow.SetIndex(Me._fraSheetColRow_0, CType(0, Short))
		Me._fraSheetColRow_0.Location = New System.Drawing.Point(26, 5)
		Me._fraSheetColRow_0.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._fraSheetColRow_0.Name = "_fraSheetColRow_0"
		Me._fraSheetColRow_0.Padding = New System.Windows.Forms.Padding(0)
		Me._fraSheetColRow_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._fraSheetColRow_0.Size = New System.Drawing.Size(305, 127)
		Me._fraSheetColRow_0.TabIndex = 13
		Me._fraSheetColRow_0.TabStop = False
		Me._fraSheetColRow_0.Text = "Sheet"
		'
		'_cmdSheet_2
		'
		Me._cmdSheet_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdSheet_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdSheet_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdSheet_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSheet.SetIndex(Me._cmdSheet_2, CType(2, Short))
		Me._cmdSheet_2.Location = New System.Drawing.Point(188, 54)
		Me._cmdSheet_2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._cmdSheet_2.Name = "_cmdSheet_2"
		Me._cmdSheet_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdSheet_2.Size = New System.Drawing.Size(64, 20)
		Me._cmdSheet_2.TabIndex = 5
		Me._cmdSheet_2.Text = "Fonts ..."
		Me._cmdSheet_2.UseVisualStyleBackColor = False
		'
		'_cmdSheet_1
		'
		Me._cmdSheet_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdSheet_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdSheet_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdSheet_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSheet.SetIndex(Me._cmdSheet_1, CType(1, Short))
		Me._cmdSheet_1.Location = New System.Drawing.Point(110, 54)
		Me._cmdSheet_1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._cmdSheet_1.Name = "_cmdSheet_1"
		Me._cmdSheet_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdSheet_1.Size = New System.Drawing.Size(64, 20)
		Me._cmdSheet_1.TabIndex = 4
		Me._cmdSheet_1.Text = "Backcolor..."
		Me._cmdSheet_1.UseVisualStyleBackColor = False
		'
		'_cmdSheet_0
		'
		Me._cmdSheet_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdSheet_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdSheet_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdSheet_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSheet.SetIndex(Me._cmdSheet_0, CType(0, Short))
		Me._cmdSheet_0.Location = New System.Drawing.Point(23, 54)
		Me._cmdSheet_0.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._cmdSheet_0.Name = "_cmdSheet_0"
		Me._cmdSheet_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdSheet_0.Size = New System.Drawing.Size(72, 20)
		Me._cmdSheet_0.TabIndex = 3
		Me._cmdSheet_0.Text = "Forecolor..."
		Me._cmdSheet_0.UseVisualStyleBackColor = False
		'
		'cboGridLines
		'
		Me.cboGridLines.BackColor = System.Drawing.SystemColors.Window
		Me.cboGridLines.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboGridLines.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboGridLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboGridLines.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboGridLines.Items.AddRange(New Object() {"None", "Vertical Lines", "Horizontal Lines", "Both Lines"})
		Me.cboGridLines.Location = New System.Drawing.Point(95, 23)
		Me.cboGridLines.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.cboGridLines.Name = "cboGridLines"
		Me.cboGridLines.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboGridLines.Size = New System.Drawing.Size(116, 21)
		Me.cboGridLines.TabIndex = 1
		'
		'_lblSheetFormat_1
		'
		Me._lblSheetFormat_1.BackColor = System.Drawing.Color.Transparent
		Me._lblSheetFormat_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSheetFormat_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSheetFormat_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSheetFormat.SetIndex(Me._lblSheetFormat_1, CType(1, Short))
		Me._lblSheetFormat_1.Location = New System.Drawing.Point(11, 96)
		Me._lblSheetFormat_1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblSheetFormat_1.Name = "_lblSheetFormat_1"
		Me._lblSheetFormat_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSheetFormat_1.Size = New System.Drawing.Size(266, 15)
		Me._lblSheetFormat_1.TabIndex = 21
		Me._lblSheetFormat_1.Text = "Sheet Fonts, Forecolor and Backcolor"
		Me._lblSheetFormat_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblSheetFormat_0
		'
		Me._lblSheetFormat_0.BackColor = System.Drawing.SystemColors.Window
		Me._lblSheetFormat_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._lblSheetFormat_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblSheetFormat_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblSheetFormat_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblSheetFormat.SetIndex(Me._lblSheetFormat_0, CType(0, Short))
		Me._lblSheetFormat_0.Location = New System.Drawing.Point(10, 86)
		Me._lblSheetFormat_0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblSheetFormat_0.Name = "_lblSheetFormat_0"
		Me._lblSheetFormat_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblSheetFormat_0.Size = New System.Drawing.Size(268, 32)
		Me._lblSheetFormat_0.TabIndex = 15
		Me._lblSheetFormat_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblConfig_1
		'
		Me._lblConfig_1.AutoSize = True
		Me._lblConfig_1.BackColor = System.Drawing.Color.Transparent
		Me._lblConfig_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblConfig_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblConfig_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblConfig.SetIndex(Me._lblConfig_1, CType(1, Short))
		Me._lblConfig_1.Location = New System.Drawing.Point(33, 25)
		Me._lblConfig_1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblConfig_1.Name = "_lblConfig_1"
		Me._lblConfig_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblConfig_1.Size = New System.Drawing.Size(54, 13)
		Me._lblConfig_1.TabIndex = 14
		Me._lblConfig_1.Text = "Grid Lines"
		Me._lblConfig_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'fraFolders
		'
		Me.fraFolders.BackColor = System.Drawing.SystemColors.Control
		Me.fraFolders.Controls.Add(Me.txtCaseFiles)
		Me.fraFolders.Controls.Add(Me.txtCapeOpen)
		Me.fraFolders.Controls.Add(Me._cmdBrowse_0)
		Me.fraFolders.Controls.Add(Me._cmdBrowse_1)
		Me.fraFolders.Controls.Add(Me._cmdBrowse_2)
		Me.fraFolders.Controls.Add(Me.txtInstallLoc)
		Me.fraFolders.Controls.Add(Me.lblCaseFiles)
		Me.fraFolders.Controls.Add(Me.lblCapeOpen)
		Me.fraFolders.Controls.Add(Me.lblInstallLoc)
		Me.fraFolders.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraFolders.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraFolders.Location = New System.Drawing.Point(27, 55)
		Me.fraFolders.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.fraFolders.Name = "fraFolders"
		Me.fraFolders.Padding = New System.Windows.Forms.Padding(0)
		Me.fraFolders.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraFolders.Size = New System.Drawing.Size(358, 150)
		Me.fraFolders.TabIndex = 68
		Me.fraFolders.TabStop = False
		Me.fraFolders.Text = "Folders"
		'
		'txtCaseFiles
		'
		Me.txtCaseFiles.AcceptsReturn = True
		Me.txtCaseFiles.BackColor = System.Drawing.SystemColors.Window
		Me.txtCaseFiles.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCaseFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCaseFiles.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCaseFiles.Location = New System.Drawing.Point(119, 65)
		Me.txtCaseFiles.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.txtCaseFiles.MaxLength = 0
		Me.txtCaseFiles.Name = "txtCaseFiles"
		Me.txtCaseFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCaseFiles.Size = New System.Drawing.Size(156, 20)
		Me.txtCaseFiles.TabIndex = 70
		'
		'txtCapeOpen
		'
		Me.txtCapeOpen.AcceptsReturn = True
		Me.txtCapeOpen.BackColor = System.Drawing.SystemColors.Window
		Me.txtCapeOpen.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCapeOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCapeOpen.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCapeOpen.Location = New System.Drawing.Point(119, 101)
		Me.txtCapeOpen.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.txtCapeOpen.MaxLength = 0
		Me.txtCapeOpen.Name = "txtCapeOpen"
		Me.txtCapeOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCapeOpen.Size = New System.Drawing.Size(156, 20)
		Me.txtCapeOpen.TabIndex = 72
		'
		'_cmdBrowse_0
		'
		Me._cmdBrowse_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdBrowse_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdBrowse_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdBrowse_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBrowse.SetIndex(Me._cmdBrowse_0, CType(0, Short))
		Me._cmdBrowse_0.Location = New System.Drawing.Point(282, 28)
		Me._cmdBrowse_0.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._cmdBrowse_0.Name = "_cmdBrowse_0"
		Me._cmdBrowse_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdBrowse_0.Size = New System.Drawing.Size(60, 22)
		Me._cmdBrowse_0.TabIndex = 69
		Me._cmdBrowse_0.Text = "Browse..."
		Me._cmdBrowse_0.UseVisualStyleBackColor = False
		'
		'_cmdBrowse_1
		'
		Me._cmdBrowse_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdBrowse_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdBrowse_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdBrowse_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBrowse.SetIndex(Me._cmdBrowse_1, CType(1, Short))
		Me._cmdBrowse_1.Location = New System.Drawing.Point(282, 65)
		Me._cmdBrowse_1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._cmdBrowse_1.Name = "_cmdBrowse_1"
		Me._cmdBrowse_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdBrowse_1.Size = New System.Drawing.Size(60, 22)
		Me._cmdBrowse_1.TabIndex = 71
		Me._cmdBrowse_1.Text = "Browse..."
		Me._cmdBrowse_1.UseVisualStyleBackColor = False
		'
		'_cmdBrowse_2
		'
		Me._cmdBrowse_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdBrowse_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdBrowse_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdBrowse_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBrowse.SetIndex(Me._cmdBrowse_2, CType(2, Short))
		Me._cmdBrowse_2.Location = New System.Drawing.Point(282, 100)
		Me._cmdBrowse_2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._cmdBrowse_2.Name = "_cmdBrowse_2"
		Me._cmdBrowse_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdBrowse_2.Size = New System.Drawing.Size(60, 22)
		Me._cmdBrowse_2.TabIndex = 73
		Me._cmdBrowse_2.Text = "Browse..."
		Me._cmdBrowse_2.UseVisualStyleBackColor = False
		'
		'txtInstallLoc
		'
		Me.txtInstallLoc.AcceptsReturn = True
		Me.txtInstallLoc.BackColor = System.Drawing.SystemColors.Window
		Me.txtInstallLoc.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtInstallLoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtInstallLoc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtInstallLoc.Location = New System.Drawing.Point(119, 28)
		Me.txtInstallLoc.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.txtInstallLoc.MaxLength = 0
		Me.txtInstallLoc.Name = "txtInstallLoc"
		Me.txtInstallLoc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtInstallLoc.Size = New System.Drawing.Size(157, 20)
		Me.txtInstallLoc.TabIndex = 68
		'
		'lblCaseFiles
		'
		Me.lblCaseFiles.BackColor = System.Drawing.SystemColors.Control
		Me.lblCaseFiles.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCaseFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCaseFiles.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCaseFiles.Location = New System.Drawing.Point(9, 67)
		Me.lblCaseFiles.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.lblCaseFiles.Name = "lblCaseFiles"
		Me.lblCaseFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCaseFiles.Size = New System.Drawing.Size(101, 20)
		Me.lblCaseFiles.TabIndex = 76
		Me.lblCaseFiles.Text = "Problem Files (.mfl)"
		Me.lblCaseFiles.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblCapeOpen
		'
		Me.lblCapeOpen.BackColor = System.Drawing.SystemColors.Control
		Me.lblCapeOpen.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCapeOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCapeOpen.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCapeOpen.Location = New System.Drawing.Point(9, 98)
		Me.lblCapeOpen.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.lblCapeOpen.Name = "lblCapeOpen"
		Me.lblCapeOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCapeOpen.Size = New System.Drawing.Size(101, 31)
		Me.lblCapeOpen.TabIndex = 75
		Me.lblCapeOpen.Text = "CAPE-OPEN Property Packages"
		Me.lblCapeOpen.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblInstallLoc
		'
		Me.lblInstallLoc.BackColor = System.Drawing.SystemColors.Control
		Me.lblInstallLoc.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInstallLoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInstallLoc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInstallLoc.Location = New System.Drawing.Point(9, 28)
		Me.lblInstallLoc.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.lblInstallLoc.Name = "lblInstallLoc"
		Me.lblInstallLoc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInstallLoc.Size = New System.Drawing.Size(103, 30)
		Me.lblInstallLoc.TabIndex = 74
		Me.lblInstallLoc.Text = "Databank and Help Files "
		Me.lblInstallLoc.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'fraPropOut
		'
		Me.fraPropOut.BackColor = System.Drawing.SystemColors.Control
		Me.fraPropOut.Controls.Add(Me.fraTDProps)
		Me.fraPropOut.Controls.Add(Me.fraTRProps)
		Me.fraPropOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPropOut.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPropOut.Location = New System.Drawing.Point(36, 31)
		Me.fraPropOut.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.fraPropOut.Name = "fraPropOut"
		Me.fraPropOut.Padding = New System.Windows.Forms.Padding(0)
		Me.fraPropOut.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPropOut.Size = New System.Drawing.Size(292, 319)
		Me.fraPropOut.TabIndex = 78
		Me.fraPropOut.TabStop = False
		Me.fraPropOut.Text = "Physical Property Output Options"
		'
		'fraTDProps
		'
		Me.fraTDProps.BackColor = System.Drawing.SystemColors.Control
		Me.fraTDProps.Controls.Add(Me._cbxTDProp_4)
		Me.fraTDProps.Controls.Add(Me._cbxTDProp_3)
		Me.fraTDProps.Controls.Add(Me._cbxTDProp_2)
		Me.fraTDProps.Controls.Add(Me._cbxTDProp_1)
		Me.fraTDProps.Controls.Add(Me._cbxTDProp_0)
		Me.fraTDProps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTDProps.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTDProps.Location = New System.Drawing.Point(36, 15)
		Me.fraTDProps.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.fraTDProps.Name = "fraTDProps"
		Me.fraTDProps.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTDProps.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTDProps.Size = New System.Drawing.Size(235, 174)
		Me.fraTDProps.TabIndex = 81
		Me.fraTDProps.TabStop = False
		Me.fraTDProps.Text = "Thermodynamic Properties"
		'
		'_cbxTDProp_4
		'
		Me._cbxTDProp_4.BackColor = System.Drawing.SystemColors.Control
		Me._cbxTDProp_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cbxTDProp_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cbxTDProp_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxTDProp.SetIndex(Me._cbxTDProp_4, CType(4, Short))
		Me._cbxTDProp_4.Location = New System.Drawing.Point(15, 139)
		Me._cbxTDProp_4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._cbxTDProp_4.Name = "_cbxTDProp_4"
		Me._cbxTDProp_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cbxTDProp_4.Size = New System.Drawing.Size(160, 18)
		Me._cbxTDProp_4.TabIndex = 84
		Me._cbxTDProp_4.Text = "Activity coefficients"
		Me._cbxTDProp_4.UseVisualStyleBackColor = False
		'
		'_cbxTDProp_3
		'
		Me._cbxTDProp_3.BackColor = System.Drawing.SystemColors.Control
		Me._cbxTDProp_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cbxTDProp_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cbxTDProp_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxTDProp.SetIndex(Me._cbxTDProp_3, CType(3, Short))
		Me._cbxTDProp_3.Location = New System.Drawing.Point(15, 113)
		Me._cbxTDProp_3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._cbxTDProp_3.Name = "_cbxTDProp_3"
		Me._cbxTDProp_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cbxTDProp_3.Size = New System.Drawing.Size(208, 18)
		Me._cbxTDProp_3.TabIndex = 83
		Me._cbxTDProp_3.Text = "Fugacity coefficients"
		Me._cbxTDProp_3.UseVisualStyleBackColor = False
		'
		'_cbxTDProp_2
		'
		Me._cbxTDProp_2.BackColor = System.Drawing.SystemColors.Control
		Me._cbxTDProp_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cbxTDProp_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cbxTDProp_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxTDProp.SetIndex(Me._cbxTDProp_2, CType(2, Short))
		Me._cbxTDProp_2.Location = New System.Drawing.Point(15, 78)
		Me._cbxTDProp_2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._cbxTDProp_2.Name = "_cbxTDProp_2"
		Me._cbxTDProp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cbxTDProp_2.Size = New System.Drawing.Size(208, 32)
		Me._cbxTDProp_2.TabIndex = 82
		Me._cbxTDProp_2.Text = "Heat Capacity / Speed of Sound / Compressibility/ Expansivity/ JT coeff."
		Me._cbxTDProp_2.UseVisualStyleBackColor = False
		'
		'_cbxTDProp_1
		'
		Me._cbxTDProp_1.BackColor = System.Drawing.SystemColors.Control
		Me._cbxTDProp_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cbxTDProp_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cbxTDProp_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxTDProp.SetIndex(Me._cbxTDProp_1, CType(1, Short))
		Me._cbxTDProp_1.Location = New System.Drawing.Point(15, 47)
		Me._cbxTDProp_1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._cbxTDProp_1.Name = "_cbxTDProp_1"
		Me._cbxTDProp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cbxTDProp_1.Size = New System.Drawing.Size(208, 32)
		Me._cbxTDProp_1.TabIndex = 80
		Me._cbxTDProp_1.Text = "Volume / Enthalpy / Entropy / Gibbs Energy / Internal Energy"
		Me._cbxTDProp_1.UseVisualStyleBackColor = False
		'
		'_cbxTDProp_0
		'
		Me._cbxTDProp_0.BackColor = System.Drawing.SystemColors.Control
		Me._cbxTDProp_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cbxTDProp_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cbxTDProp_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxTDProp.SetIndex(Me._cbxTDProp_0, CType(0, Short))
		Me._cbxTDProp_0.Location = New System.Drawing.Point(15, 23)
		Me._cbxTDProp_0.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._cbxTDProp_0.Name = "_cbxTDProp_0"
		Me._cbxTDProp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cbxTDProp_0.Size = New System.Drawing.Size(208, 15)
		Me._cbxTDProp_0.TabIndex = 79
		Me._cbxTDProp_0.Text = "Phase amounts and compositions plus..."
		Me._cbxTDProp_0.UseVisualStyleBackColor = False
		'
		'fraTRProps
		'
		Me.fraTRProps.BackColor = System.Drawing.SystemColors.Control
		Me.fraTRProps.Controls.Add(Me._cbxTPProp_1)
		Me.fraTRProps.Controls.Add(Me._cbxTPProp_2)
		Me.fraTRProps.Controls.Add(Me.cbxDProp)
		Me.fraTRProps.Controls.Add(Me._cbxTPProp_0)
		Me.fraTRProps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTRProps.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTRProps.Location = New System.Drawing.Point(36, 194)
		Me.fraTRProps.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.fraTRProps.Name = "fraTRProps"
		Me.fraTRProps.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTRProps.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTRProps.Size = New System.Drawing.Size(235, 103)
		Me.fraTRProps.TabIndex = 78
		Me.fraTRProps.TabStop = False
		Me.fraTRProps.Text = "Transport Properties"
		'
		'_cbxTPProp_1
		'
		Me._cbxTPProp_1.BackColor = System.Drawing.SystemColors.Control
		Me._cbxTPProp_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cbxTPProp_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cbxTPProp_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxTPProp.SetIndex(Me._cbxTPProp_1, CType(1, Short))
		Me._cbxTPProp_1.Location = New System.Drawing.Point(15, 37)
		Me._cbxTPProp_1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._cbxTPProp_1.Name = "_cbxTPProp_1"
		Me._cbxTPProp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cbxTPProp_1.Size = New System.Drawing.Size(190, 21)
		Me._cbxTPProp_1.TabIndex = 86
		Me._cbxTPProp_1.Text = "Thermal Conductivity"
		Me._cbxTPProp_1.UseVisualStyleBackColor = False
		'
		'_cbxTPProp_2
		'
		Me._cbxTPProp_2.BackColor = System.Drawing.SystemColors.Control
		Me._cbxTPProp_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cbxTPProp_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cbxTPProp_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxTPProp.SetIndex(Me._cbxTPProp_2, CType(2, Short))
		Me._cbxTPProp_2.Location = New System.Drawing.Point(15, 57)
		Me._cbxTPProp_2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._cbxTPProp_2.Name = "_cbxTPProp_2"
		Me._cbxTPProp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cbxTPProp_2.Size = New System.Drawing.Size(190, 21)
		Me._cbxTPProp_2.TabIndex = 87
		Me._cbxTPProp_2.Text = "Surface Tension"
		Me._cbxTPProp_2.UseVisualStyleBackColor = False
		'
		'cbxDProp
		'
		Me.cbxDProp.BackColor = System.Drawing.SystemColors.Control
		Me.cbxDProp.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbxDProp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbxDProp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxDProp.Location = New System.Drawing.Point(15, 78)
		Me.cbxDProp.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.cbxDProp.Name = "cbxDProp"
		Me.cbxDProp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbxDProp.Size = New System.Drawing.Size(190, 21)
		Me.cbxDProp.TabIndex = 88
		Me.cbxDProp.Text = "Diffusion coefficient"
		Me.cbxDProp.UseVisualStyleBackColor = False
		'
		'_cbxTPProp_0
		'
		Me._cbxTPProp_0.BackColor = System.Drawing.SystemColors.Control
		Me._cbxTPProp_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cbxTPProp_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cbxTPProp_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxTPProp.SetIndex(Me._cbxTPProp_0, CType(0, Short))
		Me._cbxTPProp_0.Location = New System.Drawing.Point(15, 17)
		Me._cbxTPProp_0.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me._cbxTPProp_0.Name = "_cbxTPProp_0"
		Me._cbxTPProp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cbxTPProp_0.Size = New System.Drawing.Size(190, 21)
		Me._cbxTPProp_0.TabIndex = 85
		Me._cbxTPProp_0.Text = "Viscosity"
		Me._cbxTPProp_0.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(346, 415)
		Me.cmdCancel.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(64, 22)
		Me.cmdCancel.TabIndex = 80
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(265, 415)
		Me.cmdOK.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(64, 22)
		Me.cmdOK.TabIndex = 79
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'frmPreferencesSetup
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(414, 440)
		Me.Controls.Add(Me.fraPropOut)
		Me.Controls.Add(Me.fraFolders)
		Me.Controls.Add(Me.fraSheetConfig)
		Me.Controls.Add(Me.fraUnits)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.tbsPreferences)
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPreferencesSetup"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Preferences Setup"
		Me.tbsPreferences.ResumeLayout(False)
		Me.tbsUnits.ResumeLayout(False)
		Me.fraOutComp.ResumeLayout(False)
		Me.fraUnits.ResumeLayout(False)
		Me.fraUnits.PerformLayout()
		Me._picOptButtons_1.ResumeLayout(False)
		Me._picOptButtons_0.ResumeLayout(False)
		Me.fraSheetConfig.ResumeLayout(False)
		Me._fraSheetColRow_1.ResumeLayout(False)
		Me._fraSheetColRow_1.PerformLayout()
		CType(Me.NudMaxCols, System.ComponentModel.ISupportInitialize).EndInit()
		Me._fraSheetColRow_2.ResumeLayout(False)
		Me._fraSheetColRow_2.PerformLayout()
		Me._fraSheetColRow_0.ResumeLayout(False)
		Me._fraSheetColRow_0.PerformLayout()
		Me.fraFolders.ResumeLayout(False)
		Me.fraFolders.PerformLayout()
		Me.fraPropOut.ResumeLayout(False)
		Me.fraTDProps.ResumeLayout(False)
		Me.fraTRProps.ResumeLayout(False)
		CType(Me.fraSheetColRow, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cbxTDProp, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cbxTPProp, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdBrowse, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdSheet, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblConfig, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblInUnit, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblOutUnit, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblSheetFormat, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optInUnit, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picOptButtons, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optOutUnit, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optOutComp, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
