Partial Friend Class frmPhaseEnvelope
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me._picPhaseEnvelope_3 = New System.Windows.Forms.Panel
		Me.NUpDnMaxPoints = New System.Windows.Forms.NumericUpDown
		Me.fraForCalc = New System.Windows.Forms.GroupBox
		Me.txtPminC = New System.Windows.Forms.TextBox
		Me.txtPmaxC = New System.Windows.Forms.TextBox
		Me.txtTminC = New System.Windows.Forms.TextBox
		Me.txtTmaxC = New System.Windows.Forms.TextBox
		Me.lblPCal = New System.Windows.Forms.Label
		Me.lblPMinC = New System.Windows.Forms.Label
		Me.lblPMaxC = New System.Windows.Forms.Label
		Me.lblTCal = New System.Windows.Forms.Label
		Me.lblTMaxC = New System.Windows.Forms.Label
		Me.lblTMinC = New System.Windows.Forms.Label
		Me.lblTMaxCUnit = New System.Windows.Forms.Label
		Me.lblTMinCUnit = New System.Windows.Forms.Label
		Me.lblPMaxCUnit = New System.Windows.Forms.Label
		Me.lblPMinCUnit = New System.Windows.Forms.Label
		Me.fraPlotVariables = New System.Windows.Forms.GroupBox
		Me.txtYMinP = New System.Windows.Forms.TextBox
		Me.txtYMaxP = New System.Windows.Forms.TextBox
		Me.txtXMinP = New System.Windows.Forms.TextBox
		Me.txtXMaxP = New System.Windows.Forms.TextBox
		Me.cboYaxis = New System.Windows.Forms.ComboBox
		Me.cboXaxis = New System.Windows.Forms.ComboBox
		Me.lblYMinPUnit = New System.Windows.Forms.Label
		Me.lblYMaxPUnit = New System.Windows.Forms.Label
		Me.lblXMinPUnit = New System.Windows.Forms.Label
		Me.lblXMaxPUnit = New System.Windows.Forms.Label
		Me.lblYPMin = New System.Windows.Forms.Label
		Me.lblYPMax = New System.Windows.Forms.Label
		Me.lblXPMax = New System.Windows.Forms.Label
		Me.lblXPMin = New System.Windows.Forms.Label
		Me.lblYPlot = New System.Windows.Forms.Label
		Me.lblXPlot = New System.Windows.Forms.Label
		Me.lblMaxPoints = New System.Windows.Forms.Label
		Me._picPhaseEnvelope_1 = New System.Windows.Forms.Panel
		Me.cboBasis = New System.Windows.Forms.ComboBox
		Me.txtFPFrac = New System.Windows.Forms.TextBox
		Me.cboPhases = New System.Windows.Forms.ComboBox
		Me.fraTypeOfSoln = New System.Windows.Forms.GroupBox
		Me._optSolnType_2 = New System.Windows.Forms.RadioButton
		Me._optSolnType_5 = New System.Windows.Forms.RadioButton
		Me._optSolnType_4 = New System.Windows.Forms.RadioButton
		Me._optSolnType_3 = New System.Windows.Forms.RadioButton
		Me._optSolnType_1 = New System.Windows.Forms.RadioButton
		Me._optSolnType_0 = New System.Windows.Forms.RadioButton
		Me.lblPhenvUnits = New System.Windows.Forms.Label
		Me.lblSelectBasis = New System.Windows.Forms.Label
		Me.lblSelFrac = New System.Windows.Forms.Label
		Me.lblSelPD = New System.Windows.Forms.Label
		Me._picPhaseEnvelope_2 = New System.Windows.Forms.Panel
		Me.fraStartDirection = New System.Windows.Forms.GroupBox
		Me._optUpDown_0 = New System.Windows.Forms.RadioButton
		Me._optUpDown_1 = New System.Windows.Forms.RadioButton
		Me.fraInitialValues = New System.Windows.Forms.GroupBox
		Me.txtTempInit = New System.Windows.Forms.TextBox
		Me.txtPressInit = New System.Windows.Forms.TextBox
		Me.lblTempInitUnit = New System.Windows.Forms.Label
		Me.lblPressInitUnit = New System.Windows.Forms.Label
		Me.lblTempInit = New System.Windows.Forms.Label
		Me.lblPressInit = New System.Windows.Forms.Label
		Me.cbxStartingValue = New System.Windows.Forms.CheckBox
		Me.fraStartVariable = New System.Windows.Forms.GroupBox
		Me._optTempPress_1 = New System.Windows.Forms.RadioButton
		Me._optTempPress_0 = New System.Windows.Forms.RadioButton
		Me.cmdRedisplay = New System.Windows.Forms.Button
		Me.cmdAutoPlot = New System.Windows.Forms.Button
		Me.cmdUnits = New System.Windows.Forms.Button
		Me.cmdPlot = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.optSolnType = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.optTempPress = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.optUpDown = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.picPhaseEnvelope = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
		Me.tbsPhaseEnvelope = New System.Windows.Forms.TabControl
		Me.fpff = New System.Windows.Forms.TabPage
		Me.initialvalues = New System.Windows.Forms.TabPage
		Me.ptframe = New System.Windows.Forms.TabPage
		Me._picPhaseEnvelope_3.SuspendLayout()
		CType(Me.NUpDnMaxPoints, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraForCalc.SuspendLayout()
		Me.fraPlotVariables.SuspendLayout()
		Me._picPhaseEnvelope_1.SuspendLayout()
		Me.fraTypeOfSoln.SuspendLayout()
		Me._picPhaseEnvelope_2.SuspendLayout()
		Me.fraStartDirection.SuspendLayout()
		Me.fraInitialValues.SuspendLayout()
		Me.fraStartVariable.SuspendLayout()
		CType(Me.optSolnType, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optTempPress, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picPhaseEnvelope, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tbsPhaseEnvelope.SuspendLayout()
		Me.SuspendLayout()
		'
		'_picPhaseEnvelope_3
		'
		Me._picPhaseEnvelope_3.BackColor = System.Drawing.SystemColors.Control
		Me._picPhaseEnvelope_3.Controls.Add(Me.NUpDnMaxPoints)
		Me._picPhaseEnvelope_3.Controls.Add(Me.fraForCalc)
		Me._picPhaseEnvelope_3.Controls.Add(Me.fraPlotVariables)
		Me._picPhaseEnvelope_3.Controls.Add(Me.lblMaxPoints)
		Me._picPhaseEnvelope_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._picPhaseEnvelope_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picPhaseEnvelope_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picPhaseEnvelope.SetIndex(Me._picPhaseEnvelope_3, CType(3, Short))
		Me._picPhaseEnvelope_3.Location = New System.Drawing.Point(12, 34)
		Me._picPhaseEnvelope_3.Name = "_picPhaseEnvelope_3"
		Me._picPhaseEnvelope_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picPhaseEnvelope_3.Size = New System.Drawing.Size(414, 251)
		Me._picPhaseEnvelope_3.TabIndex = 1
		Me._picPhaseEnvelope_3.TabStop = True
		Me._picPhaseEnvelope_3.Visible = False
		'
		'NUpDnMaxPoints
		'
		Me.NUpDnMaxPoints.Increment = New Decimal(New Integer() {10, 0, 0, 0})
		Me.NUpDnMaxPoints.Location = New System.Drawing.Point(215, 213)
		Me.NUpDnMaxPoints.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
		Me.NUpDnMaxPoints.Name = "NUpDnMaxPoints"
		Me.NUpDnMaxPoints.Size = New System.Drawing.Size(77, 20)
		Me.NUpDnMaxPoints.TabIndex = 2
		Me.NUpDnMaxPoints.Value = New Decimal(New Integer() {100, 0, 0, 0})
		'
		'fraForCalc
		'
		Me.fraForCalc.BackColor = System.Drawing.SystemColors.Control
		Me.fraForCalc.Controls.Add(Me.txtPminC)
		Me.fraForCalc.Controls.Add(Me.txtPmaxC)
		Me.fraForCalc.Controls.Add(Me.txtTminC)
		Me.fraForCalc.Controls.Add(Me.txtTmaxC)
		Me.fraForCalc.Controls.Add(Me.lblPCal)
		Me.fraForCalc.Controls.Add(Me.lblPMinC)
		Me.fraForCalc.Controls.Add(Me.lblPMaxC)
		Me.fraForCalc.Controls.Add(Me.lblTCal)
		Me.fraForCalc.Controls.Add(Me.lblTMaxC)
		Me.fraForCalc.Controls.Add(Me.lblTMinC)
		Me.fraForCalc.Controls.Add(Me.lblTMaxCUnit)
		Me.fraForCalc.Controls.Add(Me.lblTMinCUnit)
		Me.fraForCalc.Controls.Add(Me.lblPMaxCUnit)
		Me.fraForCalc.Controls.Add(Me.lblPMinCUnit)
		Me.fraForCalc.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraForCalc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraForCalc.Location = New System.Drawing.Point(4, 12)
		Me.fraForCalc.Name = "fraForCalc"
		Me.fraForCalc.Padding = New System.Windows.Forms.Padding(0)
		Me.fraForCalc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraForCalc.Size = New System.Drawing.Size(402, 88)
		Me.fraForCalc.TabIndex = 0
		Me.fraForCalc.TabStop = False
		Me.fraForCalc.Text = "For Calculation"
		'
		'txtPminC
		'
		Me.txtPminC.AcceptsReturn = True
		Me.txtPminC.BackColor = System.Drawing.SystemColors.Window
		Me.txtPminC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPminC.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPminC.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPminC.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPminC.Location = New System.Drawing.Point(272, 38)
		Me.txtPminC.MaxLength = 0
		Me.txtPminC.Name = "txtPminC"
		Me.txtPminC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPminC.Size = New System.Drawing.Size(67, 20)
		Me.txtPminC.TabIndex = 2
		'
		'txtPmaxC
		'
		Me.txtPmaxC.AcceptsReturn = True
		Me.txtPmaxC.BackColor = System.Drawing.SystemColors.Window
		Me.txtPmaxC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPmaxC.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPmaxC.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPmaxC.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPmaxC.Location = New System.Drawing.Point(272, 60)
		Me.txtPmaxC.MaxLength = 0
		Me.txtPmaxC.Name = "txtPmaxC"
		Me.txtPmaxC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPmaxC.Size = New System.Drawing.Size(67, 20)
		Me.txtPmaxC.TabIndex = 3
		'
		'txtTminC
		'
		Me.txtTminC.AcceptsReturn = True
		Me.txtTminC.BackColor = System.Drawing.SystemColors.Window
		Me.txtTminC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTminC.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTminC.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTminC.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTminC.Location = New System.Drawing.Point(74, 38)
		Me.txtTminC.MaxLength = 0
		Me.txtTminC.Name = "txtTminC"
		Me.txtTminC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTminC.Size = New System.Drawing.Size(67, 20)
		Me.txtTminC.TabIndex = 0
		'
		'txtTmaxC
		'
		Me.txtTmaxC.AcceptsReturn = True
		Me.txtTmaxC.BackColor = System.Drawing.SystemColors.Window
		Me.txtTmaxC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTmaxC.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTmaxC.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTmaxC.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTmaxC.Location = New System.Drawing.Point(74, 60)
		Me.txtTmaxC.MaxLength = 0
		Me.txtTmaxC.Name = "txtTmaxC"
		Me.txtTmaxC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTmaxC.Size = New System.Drawing.Size(67, 20)
		Me.txtTmaxC.TabIndex = 1
		'
		'lblPCal
		'
		Me.lblPCal.BackColor = System.Drawing.SystemColors.Control
		Me.lblPCal.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPCal.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPCal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPCal.Location = New System.Drawing.Point(195, 18)
		Me.lblPCal.Name = "lblPCal"
		Me.lblPCal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPCal.Size = New System.Drawing.Size(77, 19)
		Me.lblPCal.TabIndex = 69
		Me.lblPCal.Text = "Pressure"
		'
		'lblPMinC
		'
		Me.lblPMinC.BackColor = System.Drawing.SystemColors.Control
		Me.lblPMinC.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPMinC.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPMinC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPMinC.Location = New System.Drawing.Point(209, 40)
		Me.lblPMinC.Name = "lblPMinC"
		Me.lblPMinC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPMinC.Size = New System.Drawing.Size(77, 19)
		Me.lblPMinC.TabIndex = 68
		Me.lblPMinC.Text = "Minimum"
		'
		'lblPMaxC
		'
		Me.lblPMaxC.BackColor = System.Drawing.SystemColors.Control
		Me.lblPMaxC.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPMaxC.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPMaxC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPMaxC.Location = New System.Drawing.Point(209, 62)
		Me.lblPMaxC.Name = "lblPMaxC"
		Me.lblPMaxC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPMaxC.Size = New System.Drawing.Size(77, 19)
		Me.lblPMaxC.TabIndex = 67
		Me.lblPMaxC.Text = "Maximum"
		'
		'lblTCal
		'
		Me.lblTCal.BackColor = System.Drawing.SystemColors.Control
		Me.lblTCal.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTCal.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTCal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTCal.Location = New System.Drawing.Point(8, 18)
		Me.lblTCal.Name = "lblTCal"
		Me.lblTCal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTCal.Size = New System.Drawing.Size(91, 19)
		Me.lblTCal.TabIndex = 66
		Me.lblTCal.Text = "Temperature"
		'
		'lblTMaxC
		'
		Me.lblTMaxC.BackColor = System.Drawing.SystemColors.Control
		Me.lblTMaxC.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTMaxC.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTMaxC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTMaxC.Location = New System.Drawing.Point(12, 62)
		Me.lblTMaxC.Name = "lblTMaxC"
		Me.lblTMaxC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTMaxC.Size = New System.Drawing.Size(77, 19)
		Me.lblTMaxC.TabIndex = 1
		Me.lblTMaxC.Text = "Maximum"
		'
		'lblTMinC
		'
		Me.lblTMinC.BackColor = System.Drawing.SystemColors.Control
		Me.lblTMinC.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTMinC.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTMinC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTMinC.Location = New System.Drawing.Point(12, 40)
		Me.lblTMinC.Name = "lblTMinC"
		Me.lblTMinC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTMinC.Size = New System.Drawing.Size(77, 19)
		Me.lblTMinC.TabIndex = 0
		Me.lblTMinC.Text = "Minimum"
		'
		'lblTMaxCUnit
		'
		Me.lblTMaxCUnit.BackColor = System.Drawing.SystemColors.Control
		Me.lblTMaxCUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTMaxCUnit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTMaxCUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTMaxCUnit.Location = New System.Drawing.Point(143, 62)
		Me.lblTMaxCUnit.Name = "lblTMaxCUnit"
		Me.lblTMaxCUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTMaxCUnit.Size = New System.Drawing.Size(47, 19)
		Me.lblTMaxCUnit.TabIndex = 59
		Me.lblTMaxCUnit.Text = "degC"
		'
		'lblTMinCUnit
		'
		Me.lblTMinCUnit.BackColor = System.Drawing.SystemColors.Control
		Me.lblTMinCUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTMinCUnit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTMinCUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTMinCUnit.Location = New System.Drawing.Point(143, 40)
		Me.lblTMinCUnit.Name = "lblTMinCUnit"
		Me.lblTMinCUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTMinCUnit.Size = New System.Drawing.Size(47, 19)
		Me.lblTMinCUnit.TabIndex = 57
		Me.lblTMinCUnit.Text = "degC"
		'
		'lblPMaxCUnit
		'
		Me.lblPMaxCUnit.BackColor = System.Drawing.SystemColors.Control
		Me.lblPMaxCUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPMaxCUnit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPMaxCUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPMaxCUnit.Location = New System.Drawing.Point(341, 63)
		Me.lblPMaxCUnit.Name = "lblPMaxCUnit"
		Me.lblPMaxCUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPMaxCUnit.Size = New System.Drawing.Size(47, 19)
		Me.lblPMaxCUnit.TabIndex = 55
		Me.lblPMaxCUnit.Text = "Pa"
		'
		'lblPMinCUnit
		'
		Me.lblPMinCUnit.BackColor = System.Drawing.SystemColors.Control
		Me.lblPMinCUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPMinCUnit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPMinCUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPMinCUnit.Location = New System.Drawing.Point(341, 40)
		Me.lblPMinCUnit.Name = "lblPMinCUnit"
		Me.lblPMinCUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPMinCUnit.Size = New System.Drawing.Size(47, 19)
		Me.lblPMinCUnit.TabIndex = 53
		Me.lblPMinCUnit.Text = "Pa"
		'
		'fraPlotVariables
		'
		Me.fraPlotVariables.BackColor = System.Drawing.SystemColors.Control
		Me.fraPlotVariables.Controls.Add(Me.txtYMinP)
		Me.fraPlotVariables.Controls.Add(Me.txtYMaxP)
		Me.fraPlotVariables.Controls.Add(Me.txtXMinP)
		Me.fraPlotVariables.Controls.Add(Me.txtXMaxP)
		Me.fraPlotVariables.Controls.Add(Me.cboYaxis)
		Me.fraPlotVariables.Controls.Add(Me.cboXaxis)
		Me.fraPlotVariables.Controls.Add(Me.lblYMinPUnit)
		Me.fraPlotVariables.Controls.Add(Me.lblYMaxPUnit)
		Me.fraPlotVariables.Controls.Add(Me.lblXMinPUnit)
		Me.fraPlotVariables.Controls.Add(Me.lblXMaxPUnit)
		Me.fraPlotVariables.Controls.Add(Me.lblYPMin)
		Me.fraPlotVariables.Controls.Add(Me.lblYPMax)
		Me.fraPlotVariables.Controls.Add(Me.lblXPMax)
		Me.fraPlotVariables.Controls.Add(Me.lblXPMin)
		Me.fraPlotVariables.Controls.Add(Me.lblYPlot)
		Me.fraPlotVariables.Controls.Add(Me.lblXPlot)
		Me.fraPlotVariables.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPlotVariables.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPlotVariables.Location = New System.Drawing.Point(4, 109)
		Me.fraPlotVariables.Name = "fraPlotVariables"
		Me.fraPlotVariables.Padding = New System.Windows.Forms.Padding(0)
		Me.fraPlotVariables.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPlotVariables.Size = New System.Drawing.Size(402, 94)
		Me.fraPlotVariables.TabIndex = 1
		Me.fraPlotVariables.TabStop = False
		Me.fraPlotVariables.Text = "For Plotting"
		'
		'txtYMinP
		'
		Me.txtYMinP.AcceptsReturn = True
		Me.txtYMinP.BackColor = System.Drawing.SystemColors.Window
		Me.txtYMinP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtYMinP.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYMinP.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtYMinP.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYMinP.Location = New System.Drawing.Point(272, 42)
		Me.txtYMinP.MaxLength = 0
		Me.txtYMinP.Name = "txtYMinP"
		Me.txtYMinP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYMinP.Size = New System.Drawing.Size(67, 20)
		Me.txtYMinP.TabIndex = 4
		'
		'txtYMaxP
		'
		Me.txtYMaxP.AcceptsReturn = True
		Me.txtYMaxP.BackColor = System.Drawing.SystemColors.Window
		Me.txtYMaxP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtYMaxP.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYMaxP.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtYMaxP.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYMaxP.Location = New System.Drawing.Point(272, 64)
		Me.txtYMaxP.MaxLength = 0
		Me.txtYMaxP.Name = "txtYMaxP"
		Me.txtYMaxP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYMaxP.Size = New System.Drawing.Size(67, 20)
		Me.txtYMaxP.TabIndex = 5
		'
		'txtXMinP
		'
		Me.txtXMinP.AcceptsReturn = True
		Me.txtXMinP.BackColor = System.Drawing.SystemColors.Window
		Me.txtXMinP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtXMinP.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtXMinP.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtXMinP.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtXMinP.Location = New System.Drawing.Point(74, 42)
		Me.txtXMinP.MaxLength = 0
		Me.txtXMinP.Name = "txtXMinP"
		Me.txtXMinP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtXMinP.Size = New System.Drawing.Size(67, 20)
		Me.txtXMinP.TabIndex = 1
		'
		'txtXMaxP
		'
		Me.txtXMaxP.AcceptsReturn = True
		Me.txtXMaxP.BackColor = System.Drawing.SystemColors.Window
		Me.txtXMaxP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtXMaxP.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtXMaxP.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtXMaxP.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtXMaxP.Location = New System.Drawing.Point(74, 64)
		Me.txtXMaxP.MaxLength = 0
		Me.txtXMaxP.Name = "txtXMaxP"
		Me.txtXMaxP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtXMaxP.Size = New System.Drawing.Size(67, 20)
		Me.txtXMaxP.TabIndex = 2
		'
		'cboYaxis
		'
		Me.cboYaxis.BackColor = System.Drawing.SystemColors.Window
		Me.cboYaxis.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboYaxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboYaxis.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboYaxis.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboYaxis.Location = New System.Drawing.Point(263, 18)
		Me.cboYaxis.Name = "cboYaxis"
		Me.cboYaxis.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboYaxis.Size = New System.Drawing.Size(100, 22)
		Me.cboYaxis.TabIndex = 3
		'
		'cboXaxis
		'
		Me.cboXaxis.BackColor = System.Drawing.SystemColors.Window
		Me.cboXaxis.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboXaxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboXaxis.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboXaxis.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboXaxis.Location = New System.Drawing.Point(74, 18)
		Me.cboXaxis.Name = "cboXaxis"
		Me.cboXaxis.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboXaxis.Size = New System.Drawing.Size(100, 22)
		Me.cboXaxis.TabIndex = 0
		'
		'lblYMinPUnit
		'
		Me.lblYMinPUnit.BackColor = System.Drawing.SystemColors.Control
		Me.lblYMinPUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYMinPUnit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblYMinPUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYMinPUnit.Location = New System.Drawing.Point(341, 45)
		Me.lblYMinPUnit.Name = "lblYMinPUnit"
		Me.lblYMinPUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYMinPUnit.Size = New System.Drawing.Size(37, 19)
		Me.lblYMinPUnit.TabIndex = 47
		Me.lblYMinPUnit.Text = "Pa"
		'
		'lblYMaxPUnit
		'
		Me.lblYMaxPUnit.BackColor = System.Drawing.SystemColors.Control
		Me.lblYMaxPUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYMaxPUnit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblYMaxPUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYMaxPUnit.Location = New System.Drawing.Point(342, 67)
		Me.lblYMaxPUnit.Name = "lblYMaxPUnit"
		Me.lblYMaxPUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYMaxPUnit.Size = New System.Drawing.Size(40, 19)
		Me.lblYMaxPUnit.TabIndex = 46
		Me.lblYMaxPUnit.Text = "Pa"
		'
		'lblXMinPUnit
		'
		Me.lblXMinPUnit.BackColor = System.Drawing.SystemColors.Control
		Me.lblXMinPUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblXMinPUnit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblXMinPUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblXMinPUnit.Location = New System.Drawing.Point(143, 45)
		Me.lblXMinPUnit.Name = "lblXMinPUnit"
		Me.lblXMinPUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblXMinPUnit.Size = New System.Drawing.Size(67, 19)
		Me.lblXMinPUnit.TabIndex = 45
		Me.lblXMinPUnit.Text = "degC"
		'
		'lblXMaxPUnit
		'
		Me.lblXMaxPUnit.BackColor = System.Drawing.SystemColors.Control
		Me.lblXMaxPUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblXMaxPUnit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblXMaxPUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblXMaxPUnit.Location = New System.Drawing.Point(143, 66)
		Me.lblXMaxPUnit.Name = "lblXMaxPUnit"
		Me.lblXMaxPUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblXMaxPUnit.Size = New System.Drawing.Size(67, 18)
		Me.lblXMaxPUnit.TabIndex = 44
		Me.lblXMaxPUnit.Text = "degC"
		'
		'lblYPMin
		'
		Me.lblYPMin.BackColor = System.Drawing.SystemColors.Control
		Me.lblYPMin.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYPMin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblYPMin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYPMin.Location = New System.Drawing.Point(209, 45)
		Me.lblYPMin.Name = "lblYPMin"
		Me.lblYPMin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYPMin.Size = New System.Drawing.Size(77, 19)
		Me.lblYPMin.TabIndex = 43
		Me.lblYPMin.Text = "Minimum"
		'
		'lblYPMax
		'
		Me.lblYPMax.BackColor = System.Drawing.SystemColors.Control
		Me.lblYPMax.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYPMax.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblYPMax.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYPMax.Location = New System.Drawing.Point(209, 66)
		Me.lblYPMax.Name = "lblYPMax"
		Me.lblYPMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYPMax.Size = New System.Drawing.Size(77, 19)
		Me.lblYPMax.TabIndex = 42
		Me.lblYPMax.Text = "Maximum"
		'
		'lblXPMax
		'
		Me.lblXPMax.BackColor = System.Drawing.SystemColors.Control
		Me.lblXPMax.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblXPMax.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblXPMax.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblXPMax.Location = New System.Drawing.Point(12, 66)
		Me.lblXPMax.Name = "lblXPMax"
		Me.lblXPMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblXPMax.Size = New System.Drawing.Size(77, 19)
		Me.lblXPMax.TabIndex = 1
		Me.lblXPMax.Text = "Maximum"
		'
		'lblXPMin
		'
		Me.lblXPMin.BackColor = System.Drawing.SystemColors.Control
		Me.lblXPMin.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblXPMin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblXPMin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblXPMin.Location = New System.Drawing.Point(12, 45)
		Me.lblXPMin.Name = "lblXPMin"
		Me.lblXPMin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblXPMin.Size = New System.Drawing.Size(77, 19)
		Me.lblXPMin.TabIndex = 0
		Me.lblXPMin.Text = "Minimum"
		'
		'lblYPlot
		'
		Me.lblYPlot.BackColor = System.Drawing.SystemColors.Control
		Me.lblYPlot.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYPlot.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblYPlot.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYPlot.Location = New System.Drawing.Point(198, 22)
		Me.lblYPlot.Name = "lblYPlot"
		Me.lblYPlot.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYPlot.Size = New System.Drawing.Size(59, 14)
		Me.lblYPlot.TabIndex = 39
		Me.lblYPlot.Text = "Y-axis"
		'
		'lblXPlot
		'
		Me.lblXPlot.BackColor = System.Drawing.SystemColors.Control
		Me.lblXPlot.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblXPlot.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblXPlot.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblXPlot.Location = New System.Drawing.Point(11, 22)
		Me.lblXPlot.Name = "lblXPlot"
		Me.lblXPlot.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblXPlot.Size = New System.Drawing.Size(57, 14)
		Me.lblXPlot.TabIndex = 38
		Me.lblXPlot.Text = "X-axis"
		'
		'lblMaxPoints
		'
		Me.lblMaxPoints.BackColor = System.Drawing.SystemColors.Control
		Me.lblMaxPoints.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMaxPoints.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMaxPoints.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMaxPoints.Location = New System.Drawing.Point(35, 215)
		Me.lblMaxPoints.Name = "lblMaxPoints"
		Me.lblMaxPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMaxPoints.Size = New System.Drawing.Size(179, 17)
		Me.lblMaxPoints.TabIndex = 70
		Me.lblMaxPoints.Text = "Maximum number of points"
		'
		'_picPhaseEnvelope_1
		'
		Me._picPhaseEnvelope_1.BackColor = System.Drawing.SystemColors.Control
		Me._picPhaseEnvelope_1.Controls.Add(Me.cboBasis)
		Me._picPhaseEnvelope_1.Controls.Add(Me.txtFPFrac)
		Me._picPhaseEnvelope_1.Controls.Add(Me.cboPhases)
		Me._picPhaseEnvelope_1.Controls.Add(Me.fraTypeOfSoln)
		Me._picPhaseEnvelope_1.Controls.Add(Me.lblPhenvUnits)
		Me._picPhaseEnvelope_1.Controls.Add(Me.lblSelectBasis)
		Me._picPhaseEnvelope_1.Controls.Add(Me.lblSelFrac)
		Me._picPhaseEnvelope_1.Controls.Add(Me.lblSelPD)
		Me._picPhaseEnvelope_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._picPhaseEnvelope_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picPhaseEnvelope_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picPhaseEnvelope.SetIndex(Me._picPhaseEnvelope_1, CType(1, Short))
		Me._picPhaseEnvelope_1.Location = New System.Drawing.Point(14, 32)
		Me._picPhaseEnvelope_1.Name = "_picPhaseEnvelope_1"
		Me._picPhaseEnvelope_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picPhaseEnvelope_1.Size = New System.Drawing.Size(395, 251)
		Me._picPhaseEnvelope_1.TabIndex = 1
		Me._picPhaseEnvelope_1.TabStop = True
		'
		'cboBasis
		'
		Me.cboBasis.BackColor = System.Drawing.SystemColors.Window
		Me.cboBasis.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboBasis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBasis.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboBasis.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboBasis.Location = New System.Drawing.Point(197, 124)
		Me.cboBasis.Name = "cboBasis"
		Me.cboBasis.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboBasis.Size = New System.Drawing.Size(182, 22)
		Me.cboBasis.TabIndex = 2
		'
		'txtFPFrac
		'
		Me.txtFPFrac.AcceptsReturn = True
		Me.txtFPFrac.BackColor = System.Drawing.SystemColors.Window
		Me.txtFPFrac.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFPFrac.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFPFrac.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFPFrac.Location = New System.Drawing.Point(197, 188)
		Me.txtFPFrac.MaxLength = 0
		Me.txtFPFrac.Name = "txtFPFrac"
		Me.txtFPFrac.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFPFrac.Size = New System.Drawing.Size(101, 20)
		Me.txtFPFrac.TabIndex = 3
		'
		'cboPhases
		'
		Me.cboPhases.BackColor = System.Drawing.SystemColors.Window
		Me.cboPhases.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPhases.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPhases.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPhases.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPhases.Location = New System.Drawing.Point(197, 64)
		Me.cboPhases.Name = "cboPhases"
		Me.cboPhases.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPhases.Size = New System.Drawing.Size(182, 22)
		Me.cboPhases.TabIndex = 1
		'
		'fraTypeOfSoln
		'
		Me.fraTypeOfSoln.BackColor = System.Drawing.SystemColors.Control
		Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_2)
		Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_5)
		Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_4)
		Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_3)
		Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_1)
		Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_0)
		Me.fraTypeOfSoln.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTypeOfSoln.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTypeOfSoln.Location = New System.Drawing.Point(14, 40)
		Me.fraTypeOfSoln.Name = "fraTypeOfSoln"
		Me.fraTypeOfSoln.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTypeOfSoln.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTypeOfSoln.Size = New System.Drawing.Size(177, 174)
		Me.fraTypeOfSoln.TabIndex = 0
		Me.fraTypeOfSoln.TabStop = False
		Me.fraTypeOfSoln.Text = "Type of solution"
		'
		'_optSolnType_2
		'
		Me._optSolnType_2.BackColor = System.Drawing.SystemColors.Control
		Me._optSolnType_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSolnType_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optSolnType_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSolnType.SetIndex(Me._optSolnType_2, CType(2, Short))
		Me._optSolnType_2.Location = New System.Drawing.Point(12, 51)
		Me._optSolnType_2.Name = "_optSolnType_2"
		Me._optSolnType_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSolnType_2.Size = New System.Drawing.Size(154, 20)
		Me._optSolnType_2.TabIndex = 2
		Me._optSolnType_2.Tag = "Upper retrograde"
		Me._optSolnType_2.Text = "Upper retrograde"
		Me._optSolnType_2.UseVisualStyleBackColor = False
		'
		'_optSolnType_5
		'
		Me._optSolnType_5.BackColor = System.Drawing.SystemColors.Control
		Me._optSolnType_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSolnType_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optSolnType_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSolnType.SetIndex(Me._optSolnType_5, CType(5, Short))
		Me._optSolnType_5.Location = New System.Drawing.Point(12, 78)
		Me._optSolnType_5.Name = "_optSolnType_5"
		Me._optSolnType_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSolnType_5.Size = New System.Drawing.Size(125, 20)
		Me._optSolnType_5.TabIndex = 5
		Me._optSolnType_5.Tag = "Unspecified"
		Me._optSolnType_5.Text = "Unspecified"
		Me._optSolnType_5.UseVisualStyleBackColor = False
		'
		'_optSolnType_4
		'
		Me._optSolnType_4.BackColor = System.Drawing.SystemColors.Control
		Me._optSolnType_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSolnType_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optSolnType_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSolnType.SetIndex(Me._optSolnType_4, CType(4, Short))
		Me._optSolnType_4.Location = New System.Drawing.Point(12, 120)
		Me._optSolnType_4.Name = "_optSolnType_4"
		Me._optSolnType_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSolnType_4.Size = New System.Drawing.Size(150, 20)
		Me._optSolnType_4.TabIndex = 4
		Me._optSolnType_4.Tag = "Lower retrograde"
		Me._optSolnType_4.Text = "Lower retrograde"
		Me._optSolnType_4.UseVisualStyleBackColor = False
		Me._optSolnType_4.Visible = False
		'
		'_optSolnType_3
		'
		Me._optSolnType_3.BackColor = System.Drawing.SystemColors.Control
		Me._optSolnType_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSolnType_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optSolnType_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSolnType.SetIndex(Me._optSolnType_3, CType(3, Short))
		Me._optSolnType_3.Location = New System.Drawing.Point(12, 96)
		Me._optSolnType_3.Name = "_optSolnType_3"
		Me._optSolnType_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSolnType_3.Size = New System.Drawing.Size(150, 20)
		Me._optSolnType_3.TabIndex = 3
		Me._optSolnType_3.Tag = "Upper normal"
		Me._optSolnType_3.Text = "Upper normal"
		Me._optSolnType_3.UseVisualStyleBackColor = False
		Me._optSolnType_3.Visible = False
		'
		'_optSolnType_1
		'
		Me._optSolnType_1.BackColor = System.Drawing.SystemColors.Control
		Me._optSolnType_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSolnType_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optSolnType_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSolnType.SetIndex(Me._optSolnType_1, CType(1, Short))
		Me._optSolnType_1.Location = New System.Drawing.Point(12, 48)
		Me._optSolnType_1.Name = "_optSolnType_1"
		Me._optSolnType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSolnType_1.Size = New System.Drawing.Size(154, 20)
		Me._optSolnType_1.TabIndex = 1
		Me._optSolnType_1.Tag = "Lower normal"
		Me._optSolnType_1.Text = "Lower normal"
		Me._optSolnType_1.UseVisualStyleBackColor = False
		Me._optSolnType_1.Visible = False
		'
		'_optSolnType_0
		'
		Me._optSolnType_0.BackColor = System.Drawing.SystemColors.Control
		Me._optSolnType_0.Checked = True
		Me._optSolnType_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSolnType_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optSolnType_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSolnType.SetIndex(Me._optSolnType_0, CType(0, Short))
		Me._optSolnType_0.Location = New System.Drawing.Point(12, 24)
		Me._optSolnType_0.Name = "_optSolnType_0"
		Me._optSolnType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSolnType_0.Size = New System.Drawing.Size(125, 20)
		Me._optSolnType_0.TabIndex = 0
		Me._optSolnType_0.TabStop = True
		Me._optSolnType_0.Tag = "Normal"
		Me._optSolnType_0.Text = "Normal (default)"
		Me._optSolnType_0.UseVisualStyleBackColor = False
		'
		'lblPhenvUnits
		'
		Me.lblPhenvUnits.BackColor = System.Drawing.SystemColors.Control
		Me.lblPhenvUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPhenvUnits.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPhenvUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPhenvUnits.Location = New System.Drawing.Point(304, 188)
		Me.lblPhenvUnits.Name = "lblPhenvUnits"
		Me.lblPhenvUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPhenvUnits.Size = New System.Drawing.Size(72, 20)
		Me.lblPhenvUnits.TabIndex = 36
		'
		'lblSelectBasis
		'
		Me.lblSelectBasis.BackColor = System.Drawing.Color.Transparent
		Me.lblSelectBasis.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSelectBasis.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSelectBasis.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblSelectBasis.Location = New System.Drawing.Point(197, 104)
		Me.lblSelectBasis.Name = "lblSelectBasis"
		Me.lblSelectBasis.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSelectBasis.Size = New System.Drawing.Size(110, 17)
		Me.lblSelectBasis.TabIndex = 34
		Me.lblSelectBasis.Text = "Select basis"
		'
		'lblSelFrac
		'
		Me.lblSelFrac.BackColor = System.Drawing.Color.Transparent
		Me.lblSelFrac.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSelFrac.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSelFrac.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblSelFrac.Location = New System.Drawing.Point(197, 168)
		Me.lblSelFrac.Name = "lblSelFrac"
		Me.lblSelFrac.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSelFrac.Size = New System.Drawing.Size(192, 17)
		Me.lblSelFrac.TabIndex = 31
		Me.lblSelFrac.Text = "Enter phase fraction (0 to 1)"
		'
		'lblSelPD
		'
		Me.lblSelPD.BackColor = System.Drawing.Color.Transparent
		Me.lblSelPD.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSelPD.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSelPD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblSelPD.Location = New System.Drawing.Point(197, 44)
		Me.lblSelPD.Name = "lblSelPD"
		Me.lblSelPD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSelPD.Size = New System.Drawing.Size(89, 17)
		Me.lblSelPD.TabIndex = 30
		Me.lblSelPD.Text = "Select phase"
		'
		'_picPhaseEnvelope_2
		'
		Me._picPhaseEnvelope_2.BackColor = System.Drawing.SystemColors.Control
		Me._picPhaseEnvelope_2.Controls.Add(Me.fraStartDirection)
		Me._picPhaseEnvelope_2.Controls.Add(Me.fraInitialValues)
		Me._picPhaseEnvelope_2.Controls.Add(Me.cbxStartingValue)
		Me._picPhaseEnvelope_2.Controls.Add(Me.fraStartVariable)
		Me._picPhaseEnvelope_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._picPhaseEnvelope_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picPhaseEnvelope_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picPhaseEnvelope.SetIndex(Me._picPhaseEnvelope_2, CType(2, Short))
		Me._picPhaseEnvelope_2.Location = New System.Drawing.Point(14, 34)
		Me._picPhaseEnvelope_2.Name = "_picPhaseEnvelope_2"
		Me._picPhaseEnvelope_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picPhaseEnvelope_2.Size = New System.Drawing.Size(395, 251)
		Me._picPhaseEnvelope_2.TabIndex = 1
		Me._picPhaseEnvelope_2.TabStop = True
		Me._picPhaseEnvelope_2.Visible = False
		'
		'fraStartDirection
		'
		Me.fraStartDirection.BackColor = System.Drawing.SystemColors.Control
		Me.fraStartDirection.Controls.Add(Me._optUpDown_0)
		Me.fraStartDirection.Controls.Add(Me._optUpDown_1)
		Me.fraStartDirection.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraStartDirection.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraStartDirection.Location = New System.Drawing.Point(210, 112)
		Me.fraStartDirection.Name = "fraStartDirection"
		Me.fraStartDirection.Padding = New System.Windows.Forms.Padding(0)
		Me.fraStartDirection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraStartDirection.Size = New System.Drawing.Size(169, 71)
		Me.fraStartDirection.TabIndex = 2
		Me.fraStartDirection.TabStop = False
		Me.fraStartDirection.Text = "Initial Value to"
		'
		'_optUpDown_0
		'
		Me._optUpDown_0.BackColor = System.Drawing.SystemColors.Control
		Me._optUpDown_0.Checked = True
		Me._optUpDown_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optUpDown_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optUpDown_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUpDown.SetIndex(Me._optUpDown_0, CType(0, Short))
		Me._optUpDown_0.Location = New System.Drawing.Point(28, 24)
		Me._optUpDown_0.Name = "_optUpDown_0"
		Me._optUpDown_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optUpDown_0.Size = New System.Drawing.Size(97, 17)
		Me._optUpDown_0.TabIndex = 20
		Me._optUpDown_0.TabStop = True
		Me._optUpDown_0.Text = "Increase"
		Me._optUpDown_0.UseVisualStyleBackColor = False
		'
		'_optUpDown_1
		'
		Me._optUpDown_1.BackColor = System.Drawing.SystemColors.Control
		Me._optUpDown_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optUpDown_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optUpDown_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUpDown.SetIndex(Me._optUpDown_1, CType(1, Short))
		Me._optUpDown_1.Location = New System.Drawing.Point(28, 46)
		Me._optUpDown_1.Name = "_optUpDown_1"
		Me._optUpDown_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optUpDown_1.Size = New System.Drawing.Size(97, 17)
		Me._optUpDown_1.TabIndex = 19
		Me._optUpDown_1.TabStop = True
		Me._optUpDown_1.Text = "Decrease"
		Me._optUpDown_1.UseVisualStyleBackColor = False
		'
		'fraInitialValues
		'
		Me.fraInitialValues.BackColor = System.Drawing.SystemColors.Control
		Me.fraInitialValues.Controls.Add(Me.txtTempInit)
		Me.fraInitialValues.Controls.Add(Me.txtPressInit)
		Me.fraInitialValues.Controls.Add(Me.lblTempInitUnit)
		Me.fraInitialValues.Controls.Add(Me.lblPressInitUnit)
		Me.fraInitialValues.Controls.Add(Me.lblTempInit)
		Me.fraInitialValues.Controls.Add(Me.lblPressInit)
		Me.fraInitialValues.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraInitialValues.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraInitialValues.Location = New System.Drawing.Point(30, 22)
		Me.fraInitialValues.Name = "fraInitialValues"
		Me.fraInitialValues.Padding = New System.Windows.Forms.Padding(0)
		Me.fraInitialValues.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraInitialValues.Size = New System.Drawing.Size(349, 75)
		Me.fraInitialValues.TabIndex = 0
		Me.fraInitialValues.TabStop = False
		Me.fraInitialValues.Text = "Initial values"
		'
		'txtTempInit
		'
		Me.txtTempInit.AcceptsReturn = True
		Me.txtTempInit.BackColor = System.Drawing.SystemColors.Window
		Me.txtTempInit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTempInit.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTempInit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTempInit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTempInit.Location = New System.Drawing.Point(142, 46)
		Me.txtTempInit.MaxLength = 0
		Me.txtTempInit.Name = "txtTempInit"
		Me.txtTempInit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTempInit.Size = New System.Drawing.Size(99, 20)
		Me.txtTempInit.TabIndex = 10
		'
		'txtPressInit
		'
		Me.txtPressInit.AcceptsReturn = True
		Me.txtPressInit.BackColor = System.Drawing.SystemColors.Window
		Me.txtPressInit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPressInit.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPressInit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPressInit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPressInit.Location = New System.Drawing.Point(142, 24)
		Me.txtPressInit.MaxLength = 0
		Me.txtPressInit.Name = "txtPressInit"
		Me.txtPressInit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPressInit.Size = New System.Drawing.Size(99, 20)
		Me.txtPressInit.TabIndex = 0
		'
		'lblTempInitUnit
		'
		Me.lblTempInitUnit.BackColor = System.Drawing.SystemColors.Control
		Me.lblTempInitUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTempInitUnit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTempInitUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTempInitUnit.Location = New System.Drawing.Point(244, 46)
		Me.lblTempInitUnit.Name = "lblTempInitUnit"
		Me.lblTempInitUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTempInitUnit.Size = New System.Drawing.Size(101, 17)
		Me.lblTempInitUnit.TabIndex = 0
		Me.lblTempInitUnit.Text = "degC"
		'
		'lblPressInitUnit
		'
		Me.lblPressInitUnit.BackColor = System.Drawing.SystemColors.Control
		Me.lblPressInitUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPressInitUnit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPressInitUnit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPressInitUnit.Location = New System.Drawing.Point(244, 26)
		Me.lblPressInitUnit.Name = "lblPressInitUnit"
		Me.lblPressInitUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPressInitUnit.Size = New System.Drawing.Size(101, 17)
		Me.lblPressInitUnit.TabIndex = 13
		Me.lblPressInitUnit.Text = "Pa"
		'
		'lblTempInit
		'
		Me.lblTempInit.BackColor = System.Drawing.SystemColors.Control
		Me.lblTempInit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTempInit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTempInit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTempInit.Location = New System.Drawing.Point(32, 46)
		Me.lblTempInit.Name = "lblTempInit"
		Me.lblTempInit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTempInit.Size = New System.Drawing.Size(89, 19)
		Me.lblTempInit.TabIndex = 12
		Me.lblTempInit.Text = "Temperature"
		'
		'lblPressInit
		'
		Me.lblPressInit.BackColor = System.Drawing.SystemColors.Control
		Me.lblPressInit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPressInit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPressInit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPressInit.Location = New System.Drawing.Point(32, 26)
		Me.lblPressInit.Name = "lblPressInit"
		Me.lblPressInit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPressInit.Size = New System.Drawing.Size(89, 19)
		Me.lblPressInit.TabIndex = 11
		Me.lblPressInit.Text = "Pressure"
		'
		'cbxStartingValue
		'
		Me.cbxStartingValue.BackColor = System.Drawing.SystemColors.Control
		Me.cbxStartingValue.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbxStartingValue.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbxStartingValue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxStartingValue.Location = New System.Drawing.Point(34, 204)
		Me.cbxStartingValue.Name = "cbxStartingValue"
		Me.cbxStartingValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbxStartingValue.Size = New System.Drawing.Size(194, 27)
		Me.cbxStartingValue.TabIndex = 7
		Me.cbxStartingValue.Text = "Use starting value"
		Me.cbxStartingValue.UseVisualStyleBackColor = False
		'
		'fraStartVariable
		'
		Me.fraStartVariable.BackColor = System.Drawing.SystemColors.Control
		Me.fraStartVariable.Controls.Add(Me._optTempPress_1)
		Me.fraStartVariable.Controls.Add(Me._optTempPress_0)
		Me.fraStartVariable.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraStartVariable.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraStartVariable.Location = New System.Drawing.Point(32, 112)
		Me.fraStartVariable.Name = "fraStartVariable"
		Me.fraStartVariable.Padding = New System.Windows.Forms.Padding(0)
		Me.fraStartVariable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraStartVariable.Size = New System.Drawing.Size(171, 71)
		Me.fraStartVariable.TabIndex = 1
		Me.fraStartVariable.TabStop = False
		Me.fraStartVariable.Text = "Start off from"
		'
		'_optTempPress_1
		'
		Me._optTempPress_1.BackColor = System.Drawing.SystemColors.Control
		Me._optTempPress_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTempPress_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTempPress_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTempPress.SetIndex(Me._optTempPress_1, CType(1, Short))
		Me._optTempPress_1.Location = New System.Drawing.Point(28, 46)
		Me._optTempPress_1.Name = "_optTempPress_1"
		Me._optTempPress_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTempPress_1.Size = New System.Drawing.Size(120, 20)
		Me._optTempPress_1.TabIndex = 0
		Me._optTempPress_1.TabStop = True
		Me._optTempPress_1.Text = "Temperature"
		Me._optTempPress_1.UseVisualStyleBackColor = False
		'
		'_optTempPress_0
		'
		Me._optTempPress_0.BackColor = System.Drawing.SystemColors.Control
		Me._optTempPress_0.Checked = True
		Me._optTempPress_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTempPress_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTempPress_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTempPress.SetIndex(Me._optTempPress_0, CType(0, Short))
		Me._optTempPress_0.Location = New System.Drawing.Point(28, 24)
		Me._optTempPress_0.Name = "_optTempPress_0"
		Me._optTempPress_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTempPress_0.Size = New System.Drawing.Size(97, 17)
		Me._optTempPress_0.TabIndex = 16
		Me._optTempPress_0.TabStop = True
		Me._optTempPress_0.Text = "Pressure"
		Me._optTempPress_0.UseVisualStyleBackColor = False
		'
		'cmdRedisplay
		'
		Me.cmdRedisplay.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRedisplay.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRedisplay.Enabled = False
		Me.cmdRedisplay.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRedisplay.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRedisplay.Location = New System.Drawing.Point(197, 302)
		Me.cmdRedisplay.Name = "cmdRedisplay"
		Me.cmdRedisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRedisplay.Size = New System.Drawing.Size(81, 25)
		Me.cmdRedisplay.TabIndex = 4
		Me.cmdRedisplay.Text = "&Redisplay"
		Me.cmdRedisplay.UseVisualStyleBackColor = False
		'
		'cmdAutoPlot
		'
		Me.cmdAutoPlot.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAutoPlot.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAutoPlot.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAutoPlot.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAutoPlot.Location = New System.Drawing.Point(14, 302)
		Me.cmdAutoPlot.Name = "cmdAutoPlot"
		Me.cmdAutoPlot.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAutoPlot.Size = New System.Drawing.Size(101, 25)
		Me.cmdAutoPlot.TabIndex = 2
		Me.cmdAutoPlot.Text = "VLE &AutoPlot"
		Me.cmdAutoPlot.UseVisualStyleBackColor = False
		'
		'cmdUnits
		'
		Me.cmdUnits.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUnits.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUnits.Location = New System.Drawing.Point(281, 302)
		Me.cmdUnits.Name = "cmdUnits"
		Me.cmdUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUnits.Size = New System.Drawing.Size(71, 25)
		Me.cmdUnits.TabIndex = 5
		Me.cmdUnits.Text = "&Units"
		Me.cmdUnits.UseVisualStyleBackColor = False
		'
		'cmdPlot
		'
		Me.cmdPlot.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlot.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPlot.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlot.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlot.Location = New System.Drawing.Point(121, 302)
		Me.cmdPlot.Name = "cmdPlot"
		Me.cmdPlot.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPlot.Size = New System.Drawing.Size(73, 25)
		Me.cmdPlot.TabIndex = 3
		Me.cmdPlot.Text = "&Plot"
		Me.cmdPlot.UseVisualStyleBackColor = False
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(360, 302)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(71, 25)
		Me.cmdClose.TabIndex = 6
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'tbsPhaseEnvelope
		'
		Me.tbsPhaseEnvelope.Controls.Add(Me.fpff)
		Me.tbsPhaseEnvelope.Controls.Add(Me.initialvalues)
		Me.tbsPhaseEnvelope.Controls.Add(Me.ptframe)
		Me.tbsPhaseEnvelope.ItemSize = New System.Drawing.Size(138, 19)
		Me.tbsPhaseEnvelope.Location = New System.Drawing.Point(14, 8)
		Me.tbsPhaseEnvelope.Name = "tbsPhaseEnvelope"
		Me.tbsPhaseEnvelope.SelectedIndex = 0
		Me.tbsPhaseEnvelope.Size = New System.Drawing.Size(418, 285)
		Me.tbsPhaseEnvelope.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
		Me.tbsPhaseEnvelope.TabIndex = 0
		'
		'fpff
		'
		Me.fpff.BackColor = System.Drawing.Color.Transparent
		Me.fpff.Location = New System.Drawing.Point(4, 23)
		Me.fpff.Name = "fpff"
		Me.fpff.Size = New System.Drawing.Size(410, 258)
		Me.fpff.TabIndex = 0
		Me.fpff.Text = "Phase"
		'
		'initialvalues
		'
		Me.initialvalues.BackColor = System.Drawing.Color.Transparent
		Me.initialvalues.Location = New System.Drawing.Point(4, 23)
		Me.initialvalues.Name = "initialvalues"
		Me.initialvalues.Size = New System.Drawing.Size(410, 258)
		Me.initialvalues.TabIndex = 1
		Me.initialvalues.Text = "Initial Values"
		'
		'ptframe
		'
		Me.ptframe.BackColor = System.Drawing.Color.Transparent
		Me.ptframe.Location = New System.Drawing.Point(4, 23)
		Me.ptframe.Name = "ptframe"
		Me.ptframe.Size = New System.Drawing.Size(410, 258)
		Me.ptframe.TabIndex = 2
		Me.ptframe.Text = "Frame"
		'
		'frmPhaseEnvelope
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(447, 330)
		Me.Controls.Add(Me._picPhaseEnvelope_1)
		Me.Controls.Add(Me._picPhaseEnvelope_2)
		Me.Controls.Add(Me._picPhaseEnvelope_3)
		Me.Controls.Add(Me.cmdRedisplay)
		Me.Controls.Add(Me.cmdAutoPlot)
		Me.Controls.Add(Me.cmdUnits)
		Me.Controls.Add(Me.cmdPlot)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.tbsPhaseEnvelope)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(129, 98)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPhaseEnvelope"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Phase Envelope"
		Me._picPhaseEnvelope_3.ResumeLayout(False)
		CType(Me.NUpDnMaxPoints, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraForCalc.ResumeLayout(False)
		Me.fraForCalc.PerformLayout()
		Me.fraPlotVariables.ResumeLayout(False)
		Me.fraPlotVariables.PerformLayout()
		Me._picPhaseEnvelope_1.ResumeLayout(False)
		Me._picPhaseEnvelope_1.PerformLayout()
		Me.fraTypeOfSoln.ResumeLayout(False)
		Me._picPhaseEnvelope_2.ResumeLayout(False)
		Me.fraStartDirection.ResumeLayout(False)
		Me.fraInitialValues.ResumeLayout(False)
		Me.fraInitialValues.PerformLayout()
		Me.fraStartVariable.ResumeLayout(False)
		CType(Me.optSolnType, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optTempPress, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optUpDown, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picPhaseEnvelope, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tbsPhaseEnvelope.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
