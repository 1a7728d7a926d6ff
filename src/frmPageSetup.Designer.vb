<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPageSetup
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents _cbxCenterPage_1 As System.Windows.Forms.CheckBox
	Public WithEvents _cbxCenterPage_0 As System.Windows.Forms.CheckBox
	Public WithEvents _lblHeading_9 As System.Windows.Forms.Label
	Public WithEvents imgPage As System.Windows.Forms.PictureBox
	Public WithEvents _lblHeading_8 As System.Windows.Forms.Label
	Public WithEvents _lblHeading_7 As System.Windows.Forms.Label
	Public WithEvents _lblHeading_5 As System.Windows.Forms.Label
	Public WithEvents _lblHeading_4 As System.Windows.Forms.Label
	Public WithEvents _fraPage_2 As System.Windows.Forms.Panel
	Public WithEvents _optOrientation_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optOrientation_1 As System.Windows.Forms.RadioButton
	Public WithEvents _imgOrientation_0 As System.Windows.Forms.PictureBox
	Public WithEvents _imgOrientation_1 As System.Windows.Forms.PictureBox
	Public WithEvents fraOrientation As System.Windows.Forms.Panel
	Public WithEvents _optScaling_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optScaling_1 As System.Windows.Forms.RadioButton
	Public WithEvents _lblHeading_0 As System.Windows.Forms.Label
	Public WithEvents _lblHeading_1 As System.Windows.Forms.Label
	Public WithEvents _lblHeading_2 As System.Windows.Forms.Label
	Public WithEvents _lblHeading_3 As System.Windows.Forms.Label
	Public WithEvents _fraPage_1 As System.Windows.Forms.Panel
	Public WithEvents CmdPreview As System.Windows.Forms.Button
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents CmdOk As System.Windows.Forms.Button
	Public WithEvents CmdCancel As System.Windows.Forms.Button
	Public WithEvents cbxCenterPage As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents fraLine As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
	Public WithEvents fraPage As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
	Public WithEvents imgOrientation As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents lblHeading As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents optOrientation As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optScaling As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPageSetup))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._fraPage_2 = New System.Windows.Forms.Panel
        Me.nudMarginBottom = New System.Windows.Forms.NumericUpDown
        Me.lblUnitBottom = New System.Windows.Forms.Label
        Me.nudMarginLeft = New System.Windows.Forms.NumericUpDown
        Me.nudMarginRight = New System.Windows.Forms.NumericUpDown
        Me.lblUnitRight = New System.Windows.Forms.Label
        Me.nudMarginTop = New System.Windows.Forms.NumericUpDown
        Me.lblUnitTop = New System.Windows.Forms.Label
        Me._cbxCenterPage_1 = New System.Windows.Forms.CheckBox
        Me._cbxCenterPage_0 = New System.Windows.Forms.CheckBox
        Me._lblHeading_9 = New System.Windows.Forms.Label
        Me.imgPage = New System.Windows.Forms.PictureBox
        Me._lblHeading_8 = New System.Windows.Forms.Label
        Me._lblHeading_7 = New System.Windows.Forms.Label
        Me._lblHeading_5 = New System.Windows.Forms.Label
        Me.lblUnitLeft = New System.Windows.Forms.Label
        Me._lblHeading_4 = New System.Windows.Forms.Label
        Me._fraPage_1 = New System.Windows.Forms.Panel
        Me.nudScaling3 = New System.Windows.Forms.NumericUpDown
        Me.nudScaling2 = New System.Windows.Forms.NumericUpDown
        Me.nudScaling1 = New System.Windows.Forms.NumericUpDown
        Me.fraOrientation = New System.Windows.Forms.Panel
        Me._optOrientation_0 = New System.Windows.Forms.RadioButton
        Me._optOrientation_1 = New System.Windows.Forms.RadioButton
        Me._imgOrientation_0 = New System.Windows.Forms.PictureBox
        Me._imgOrientation_1 = New System.Windows.Forms.PictureBox
        Me._optScaling_0 = New System.Windows.Forms.RadioButton
        Me._optScaling_1 = New System.Windows.Forms.RadioButton
        Me._lblHeading_0 = New System.Windows.Forms.Label
        Me._lblHeading_1 = New System.Windows.Forms.Label
        Me._lblHeading_2 = New System.Windows.Forms.Label
        Me._lblHeading_3 = New System.Windows.Forms.Label
        Me.CmdPreview = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.CmdOk = New System.Windows.Forms.Button
        Me.CmdCancel = New System.Windows.Forms.Button
        Me.cbxCenterPage = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.fraLine = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.fraPage = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.imgOrientation = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.lblHeading = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optOrientation = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optScaling = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.tbsPageSetup = New System.Windows.Forms.TabControl
        Me.Page = New System.Windows.Forms.TabPage
        Me.Margins = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me._fraPage_2.SuspendLayout()
        CType(Me.nudMarginBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarginLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarginRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarginTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._fraPage_1.SuspendLayout()
        CType(Me.nudScaling3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudScaling2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudScaling1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraOrientation.SuspendLayout()
        CType(Me._imgOrientation_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgOrientation_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbxCenterPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fraLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fraPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgOrientation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHeading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optOrientation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optScaling, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbsPageSetup.SuspendLayout()
        Me.SuspendLayout()
        '
        '_fraPage_2
        '
        Me._fraPage_2.BackColor = System.Drawing.SystemColors.Control
        Me._fraPage_2.Controls.Add(Me.nudMarginBottom)
        Me._fraPage_2.Controls.Add(Me.lblUnitBottom)
        Me._fraPage_2.Controls.Add(Me.nudMarginLeft)
        Me._fraPage_2.Controls.Add(Me.nudMarginRight)
        Me._fraPage_2.Controls.Add(Me.lblUnitRight)
        Me._fraPage_2.Controls.Add(Me.nudMarginTop)
        Me._fraPage_2.Controls.Add(Me.lblUnitTop)
        Me._fraPage_2.Controls.Add(Me._cbxCenterPage_1)
        Me._fraPage_2.Controls.Add(Me._cbxCenterPage_0)
        Me._fraPage_2.Controls.Add(Me._lblHeading_9)
        Me._fraPage_2.Controls.Add(Me.imgPage)
        Me._fraPage_2.Controls.Add(Me._lblHeading_8)
        Me._fraPage_2.Controls.Add(Me._lblHeading_7)
        Me._fraPage_2.Controls.Add(Me._lblHeading_5)
        Me._fraPage_2.Controls.Add(Me.lblUnitLeft)
        Me._fraPage_2.Controls.Add(Me._lblHeading_4)
        Me._fraPage_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraPage_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraPage_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPage.SetIndex(Me._fraPage_2, CType(2, Short))
        Me._fraPage_2.Location = New System.Drawing.Point(10, 30)
        Me._fraPage_2.Name = "_fraPage_2"
        Me._fraPage_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraPage_2.Size = New System.Drawing.Size(335, 270)
        Me._fraPage_2.TabIndex = 1
        Me._fraPage_2.Visible = False
        '
        'nudMarginBottom
        '
        Me.nudMarginBottom.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudMarginBottom.InterceptArrowKeys = False
        Me.nudMarginBottom.Location = New System.Drawing.Point(142, 184)
        Me.nudMarginBottom.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudMarginBottom.Name = "nudMarginBottom"
        Me.nudMarginBottom.Size = New System.Drawing.Size(56, 23)
        Me.nudMarginBottom.TabIndex = 3
        Me.nudMarginBottom.Tag = "3"
        '
        'lblUnitBottom
        '
        Me.lblUnitBottom.AutoSize = True
        Me.lblUnitBottom.BackColor = System.Drawing.Color.Transparent
        Me.lblUnitBottom.Location = New System.Drawing.Point(197, 186)
        Me.lblUnitBottom.Name = "lblUnitBottom"
        Me.lblUnitBottom.Size = New System.Drawing.Size(29, 16)
        Me.lblUnitBottom.TabIndex = 49
        Me.lblUnitBottom.Text = "(in)"
        '
        'nudMarginLeft
        '
        Me.nudMarginLeft.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudMarginLeft.InterceptArrowKeys = False
        Me.nudMarginLeft.Location = New System.Drawing.Point(27, 97)
        Me.nudMarginLeft.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudMarginLeft.Name = "nudMarginLeft"
        Me.nudMarginLeft.Size = New System.Drawing.Size(56, 23)
        Me.nudMarginLeft.TabIndex = 1
        Me.nudMarginLeft.Tag = "1"
        '
        'nudMarginRight
        '
        Me.nudMarginRight.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudMarginRight.InterceptArrowKeys = False
        Me.nudMarginRight.Location = New System.Drawing.Point(250, 96)
        Me.nudMarginRight.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudMarginRight.Name = "nudMarginRight"
        Me.nudMarginRight.Size = New System.Drawing.Size(56, 23)
        Me.nudMarginRight.TabIndex = 2
        Me.nudMarginRight.Tag = "2"
        '
        'lblUnitRight
        '
        Me.lblUnitRight.AutoSize = True
        Me.lblUnitRight.BackColor = System.Drawing.Color.Transparent
        Me.lblUnitRight.Location = New System.Drawing.Point(305, 99)
        Me.lblUnitRight.Name = "lblUnitRight"
        Me.lblUnitRight.Size = New System.Drawing.Size(29, 16)
        Me.lblUnitRight.TabIndex = 45
        Me.lblUnitRight.Text = "(in)"
        '
        'nudMarginTop
        '
        Me.nudMarginTop.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudMarginTop.InterceptArrowKeys = False
        Me.nudMarginTop.Location = New System.Drawing.Point(134, 18)
        Me.nudMarginTop.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudMarginTop.Name = "nudMarginTop"
        Me.nudMarginTop.Size = New System.Drawing.Size(56, 23)
        Me.nudMarginTop.TabIndex = 0
        Me.nudMarginTop.Tag = "0"
        '
        'lblUnitTop
        '
        Me.lblUnitTop.AutoSize = True
        Me.lblUnitTop.BackColor = System.Drawing.Color.Transparent
        Me.lblUnitTop.Location = New System.Drawing.Point(189, 20)
        Me.lblUnitTop.Name = "lblUnitTop"
        Me.lblUnitTop.Size = New System.Drawing.Size(29, 16)
        Me.lblUnitTop.TabIndex = 43
        Me.lblUnitTop.Text = "(in)"
        '
        '_cbxCenterPage_1
        '
        Me._cbxCenterPage_1.BackColor = System.Drawing.SystemColors.Control
        Me._cbxCenterPage_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxCenterPage_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxCenterPage_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxCenterPage.SetIndex(Me._cbxCenterPage_1, CType(1, Short))
        Me._cbxCenterPage_1.Location = New System.Drawing.Point(137, 240)
        Me._cbxCenterPage_1.Name = "_cbxCenterPage_1"
        Me._cbxCenterPage_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxCenterPage_1.Size = New System.Drawing.Size(113, 20)
        Me._cbxCenterPage_1.TabIndex = 5
        Me._cbxCenterPage_1.Text = "&Vertically"
        Me._cbxCenterPage_1.UseVisualStyleBackColor = False
        '
        '_cbxCenterPage_0
        '
        Me._cbxCenterPage_0.BackColor = System.Drawing.SystemColors.Control
        Me._cbxCenterPage_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxCenterPage_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxCenterPage_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxCenterPage.SetIndex(Me._cbxCenterPage_0, CType(0, Short))
        Me._cbxCenterPage_0.Location = New System.Drawing.Point(26, 240)
        Me._cbxCenterPage_0.Name = "_cbxCenterPage_0"
        Me._cbxCenterPage_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxCenterPage_0.Size = New System.Drawing.Size(105, 20)
        Me._cbxCenterPage_0.TabIndex = 4
        Me._cbxCenterPage_0.Text = "Hori&zontally"
        Me._cbxCenterPage_0.UseVisualStyleBackColor = False
        '
        '_lblHeading_9
        '
        Me._lblHeading_9.AutoSize = True
        Me._lblHeading_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblHeading_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeading_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeading_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeading.SetIndex(Me._lblHeading_9, CType(9, Short))
        Me._lblHeading_9.Location = New System.Drawing.Point(10, 217)
        Me._lblHeading_9.Name = "_lblHeading_9"
        Me._lblHeading_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeading_9.Size = New System.Drawing.Size(107, 16)
        Me._lblHeading_9.TabIndex = 33
        Me._lblHeading_9.Text = "Center on page"
        '
        'imgPage
        '
        Me.imgPage.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgPage.Image = CType(resources.GetObject("imgPage.Image"), System.Drawing.Image)
        Me.imgPage.Location = New System.Drawing.Point(105, 42)
        Me.imgPage.Name = "imgPage"
        Me.imgPage.Size = New System.Drawing.Size(110, 135)
        Me.imgPage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgPage.TabIndex = 36
        Me.imgPage.TabStop = False
        '
        '_lblHeading_8
        '
        Me._lblHeading_8.AutoSize = True
        Me._lblHeading_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblHeading_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeading_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeading_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeading.SetIndex(Me._lblHeading_8, CType(8, Short))
        Me._lblHeading_8.Location = New System.Drawing.Point(103, 186)
        Me._lblHeading_8.Name = "_lblHeading_8"
        Me._lblHeading_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeading_8.Size = New System.Drawing.Size(56, 16)
        Me._lblHeading_8.TabIndex = 20
        Me._lblHeading_8.Text = "Bottom:"
        '
        '_lblHeading_7
        '
        Me._lblHeading_7.AutoSize = True
        Me._lblHeading_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblHeading_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeading_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeading_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeading.SetIndex(Me._lblHeading_7, CType(7, Short))
        Me._lblHeading_7.Location = New System.Drawing.Point(109, 20)
        Me._lblHeading_7.Name = "_lblHeading_7"
        Me._lblHeading_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeading_7.Size = New System.Drawing.Size(35, 16)
        Me._lblHeading_7.TabIndex = 19
        Me._lblHeading_7.Text = "Top:"
        '
        '_lblHeading_5
        '
        Me._lblHeading_5.AutoSize = True
        Me._lblHeading_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblHeading_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeading_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeading_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeading.SetIndex(Me._lblHeading_5, CType(5, Short))
        Me._lblHeading_5.Location = New System.Drawing.Point(219, 99)
        Me._lblHeading_5.Name = "_lblHeading_5"
        Me._lblHeading_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeading_5.Size = New System.Drawing.Size(45, 16)
        Me._lblHeading_5.TabIndex = 18
        Me._lblHeading_5.Text = "Right:"
        '
        'lblUnitLeft
        '
        Me.lblUnitLeft.AutoSize = True
        Me.lblUnitLeft.BackColor = System.Drawing.Color.Transparent
        Me.lblUnitLeft.Location = New System.Drawing.Point(82, 100)
        Me.lblUnitLeft.Name = "lblUnitLeft"
        Me.lblUnitLeft.Size = New System.Drawing.Size(29, 16)
        Me.lblUnitLeft.TabIndex = 47
        Me.lblUnitLeft.Text = "(in)"
        '
        '_lblHeading_4
        '
        Me._lblHeading_4.AutoSize = True
        Me._lblHeading_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblHeading_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeading_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeading_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeading.SetIndex(Me._lblHeading_4, CType(4, Short))
        Me._lblHeading_4.Location = New System.Drawing.Point(2, 100)
        Me._lblHeading_4.Name = "_lblHeading_4"
        Me._lblHeading_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeading_4.Size = New System.Drawing.Size(36, 16)
        Me._lblHeading_4.TabIndex = 17
        Me._lblHeading_4.Text = "Left:"
        '
        '_fraPage_1
        '
        Me._fraPage_1.BackColor = System.Drawing.SystemColors.Control
        Me._fraPage_1.Controls.Add(Me.Label1)
        Me._fraPage_1.Controls.Add(Me.nudScaling3)
        Me._fraPage_1.Controls.Add(Me.nudScaling2)
        Me._fraPage_1.Controls.Add(Me.nudScaling1)
        Me._fraPage_1.Controls.Add(Me.fraOrientation)
        Me._fraPage_1.Controls.Add(Me._optScaling_0)
        Me._fraPage_1.Controls.Add(Me._optScaling_1)
        Me._fraPage_1.Controls.Add(Me._lblHeading_0)
        Me._fraPage_1.Controls.Add(Me._lblHeading_1)
        Me._fraPage_1.Controls.Add(Me._lblHeading_2)
        Me._fraPage_1.Controls.Add(Me._lblHeading_3)
        Me._fraPage_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._fraPage_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraPage_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPage.SetIndex(Me._fraPage_1, CType(1, Short))
        Me._fraPage_1.Location = New System.Drawing.Point(12, 35)
        Me._fraPage_1.Name = "_fraPage_1"
        Me._fraPage_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraPage_1.Size = New System.Drawing.Size(332, 255)
        Me._fraPage_1.TabIndex = 2
        '
        'nudScaling3
        '
        Me.nudScaling3.Location = New System.Drawing.Point(246, 201)
        Me.nudScaling3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudScaling3.Name = "nudScaling3"
        Me.nudScaling3.Size = New System.Drawing.Size(54, 23)
        Me.nudScaling3.TabIndex = 7
        Me.nudScaling3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudScaling2
        '
        Me.nudScaling2.Location = New System.Drawing.Point(76, 201)
        Me.nudScaling2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudScaling2.Name = "nudScaling2"
        Me.nudScaling2.Size = New System.Drawing.Size(54, 23)
        Me.nudScaling2.TabIndex = 6
        Me.nudScaling2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudScaling1
        '
        Me.nudScaling1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudScaling1.Location = New System.Drawing.Point(95, 155)
        Me.nudScaling1.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudScaling1.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudScaling1.Name = "nudScaling1"
        Me.nudScaling1.Size = New System.Drawing.Size(54, 23)
        Me.nudScaling1.TabIndex = 4
        Me.nudScaling1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'fraOrientation
        '
        Me.fraOrientation.BackColor = System.Drawing.SystemColors.Control
        Me.fraOrientation.Controls.Add(Me._optOrientation_0)
        Me.fraOrientation.Controls.Add(Me._optOrientation_1)
        Me.fraOrientation.Controls.Add(Me._imgOrientation_0)
        Me.fraOrientation.Controls.Add(Me._imgOrientation_1)
        Me.fraOrientation.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraOrientation.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOrientation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOrientation.Location = New System.Drawing.Point(22, 50)
        Me.fraOrientation.Name = "fraOrientation"
        Me.fraOrientation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraOrientation.Size = New System.Drawing.Size(294, 57)
        Me.fraOrientation.TabIndex = 1
        '
        '_optOrientation_0
        '
        Me._optOrientation_0.BackColor = System.Drawing.SystemColors.Control
        Me._optOrientation_0.Checked = True
        Me._optOrientation_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOrientation_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOrientation_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOrientation.SetIndex(Me._optOrientation_0, CType(0, Short))
        Me._optOrientation_0.Location = New System.Drawing.Point(41, 24)
        Me._optOrientation_0.Name = "_optOrientation_0"
        Me._optOrientation_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOrientation_0.Size = New System.Drawing.Size(85, 20)
        Me._optOrientation_0.TabIndex = 1
        Me._optOrientation_0.TabStop = True
        Me._optOrientation_0.Text = "&Portrait"
        Me._optOrientation_0.UseVisualStyleBackColor = False
        '
        '_optOrientation_1
        '
        Me._optOrientation_1.BackColor = System.Drawing.SystemColors.Control
        Me._optOrientation_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOrientation_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOrientation_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOrientation.SetIndex(Me._optOrientation_1, CType(1, Short))
        Me._optOrientation_1.Location = New System.Drawing.Point(172, 24)
        Me._optOrientation_1.Name = "_optOrientation_1"
        Me._optOrientation_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOrientation_1.Size = New System.Drawing.Size(110, 20)
        Me._optOrientation_1.TabIndex = 1
        Me._optOrientation_1.TabStop = True
        Me._optOrientation_1.Text = "&Landscape"
        Me._optOrientation_1.UseVisualStyleBackColor = False
        '
        '_imgOrientation_0
        '
        Me._imgOrientation_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgOrientation_0.Image = CType(resources.GetObject("_imgOrientation_0.Image"), System.Drawing.Image)
        Me.imgOrientation.SetIndex(Me._imgOrientation_0, CType(0, Short))
        Me._imgOrientation_0.Location = New System.Drawing.Point(7, 14)
        Me._imgOrientation_0.Name = "_imgOrientation_0"
        Me._imgOrientation_0.Size = New System.Drawing.Size(27, 32)
        Me._imgOrientation_0.TabIndex = 24
        Me._imgOrientation_0.TabStop = False
        '
        '_imgOrientation_1
        '
        Me._imgOrientation_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgOrientation_1.Image = CType(resources.GetObject("_imgOrientation_1.Image"), System.Drawing.Image)
        Me.imgOrientation.SetIndex(Me._imgOrientation_1, CType(1, Short))
        Me._imgOrientation_1.Location = New System.Drawing.Point(132, 19)
        Me._imgOrientation_1.Name = "_imgOrientation_1"
        Me._imgOrientation_1.Size = New System.Drawing.Size(33, 26)
        Me._imgOrientation_1.TabIndex = 25
        Me._imgOrientation_1.TabStop = False
        '
        '_optScaling_0
        '
        Me._optScaling_0.BackColor = System.Drawing.SystemColors.Control
        Me._optScaling_0.Checked = True
        Me._optScaling_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optScaling_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optScaling_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optScaling.SetIndex(Me._optScaling_0, CType(0, Short))
        Me._optScaling_0.Location = New System.Drawing.Point(24, 156)
        Me._optScaling_0.Name = "_optScaling_0"
        Me._optScaling_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optScaling_0.Size = New System.Drawing.Size(71, 18)
        Me._optScaling_0.TabIndex = 3
        Me._optScaling_0.TabStop = True
        Me._optScaling_0.Text = "&Adjust to:"
        Me._optScaling_0.UseVisualStyleBackColor = False
        '
        '_optScaling_1
        '
        Me._optScaling_1.BackColor = System.Drawing.SystemColors.Control
        Me._optScaling_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optScaling_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optScaling_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optScaling.SetIndex(Me._optScaling_1, CType(1, Short))
        Me._optScaling_1.Location = New System.Drawing.Point(24, 202)
        Me._optScaling_1.Name = "_optScaling_1"
        Me._optScaling_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optScaling_1.Size = New System.Drawing.Size(56, 17)
        Me._optScaling_1.TabIndex = 5
        Me._optScaling_1.TabStop = True
        Me._optScaling_1.Text = "&Fit to:"
        Me._optScaling_1.UseVisualStyleBackColor = False
        '
        '_lblHeading_0
        '
        Me._lblHeading_0.AutoSize = True
        Me._lblHeading_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblHeading_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeading_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeading_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeading.SetIndex(Me._lblHeading_0, CType(0, Short))
        Me._lblHeading_0.Location = New System.Drawing.Point(9, 25)
        Me._lblHeading_0.Name = "_lblHeading_0"
        Me._lblHeading_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeading_0.Size = New System.Drawing.Size(78, 16)
        Me._lblHeading_0.TabIndex = 2
        Me._lblHeading_0.Text = "Orientation"
        '
        '_lblHeading_1
        '
        Me._lblHeading_1.AutoSize = True
        Me._lblHeading_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblHeading_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeading_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeading_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeading.SetIndex(Me._lblHeading_1, CType(1, Short))
        Me._lblHeading_1.Location = New System.Drawing.Point(10, 126)
        Me._lblHeading_1.Name = "_lblHeading_1"
        Me._lblHeading_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeading_1.Size = New System.Drawing.Size(54, 16)
        Me._lblHeading_1.TabIndex = 9
        Me._lblHeading_1.Text = "Scaling"
        '
        '_lblHeading_2
        '
        Me._lblHeading_2.AutoSize = True
        Me._lblHeading_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblHeading_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeading_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeading_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeading.SetIndex(Me._lblHeading_2, CType(2, Short))
        Me._lblHeading_2.Location = New System.Drawing.Point(153, 158)
        Me._lblHeading_2.Name = "_lblHeading_2"
        Me._lblHeading_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeading_2.Size = New System.Drawing.Size(95, 16)
        Me._lblHeading_2.TabIndex = 8
        Me._lblHeading_2.Text = "% normal size"
        '
        '_lblHeading_3
        '
        Me._lblHeading_3.AutoSize = True
        Me._lblHeading_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblHeading_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeading_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeading_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeading.SetIndex(Me._lblHeading_3, CType(3, Short))
        Me._lblHeading_3.Location = New System.Drawing.Point(140, 204)
        Me._lblHeading_3.Name = "_lblHeading_3"
        Me._lblHeading_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeading_3.Size = New System.Drawing.Size(108, 16)
        Me._lblHeading_3.TabIndex = 7
        Me._lblHeading_3.Text = "page(s) wide by"
        '
        'CmdPreview
        '
        Me.CmdPreview.BackColor = System.Drawing.SystemColors.Control
        Me.CmdPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdPreview.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdPreview.Location = New System.Drawing.Point(347, 86)
        Me.CmdPreview.Name = "CmdPreview"
        Me.CmdPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdPreview.Size = New System.Drawing.Size(101, 23)
        Me.CmdPreview.TabIndex = 6
        Me.CmdPreview.Text = "Print Previe&w"
        Me.CmdPreview.UseVisualStyleBackColor = False
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(347, 54)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(101, 23)
        Me.cmdPrint.TabIndex = 5
        Me.cmdPrint.Text = "&Print..."
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'CmdOk
        '
        Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOk.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOk.Location = New System.Drawing.Point(296, 313)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOk.Size = New System.Drawing.Size(74, 25)
        Me.CmdOk.TabIndex = 3
        Me.CmdOk.Text = "OK"
        Me.CmdOk.UseVisualStyleBackColor = False
        '
        'CmdCancel
        '
        Me.CmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancel.Location = New System.Drawing.Point(382, 313)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCancel.Size = New System.Drawing.Size(74, 25)
        Me.CmdCancel.TabIndex = 4
        Me.CmdCancel.Text = "Cancel"
        Me.CmdCancel.UseVisualStyleBackColor = False
        '
        'tbsPageSetup
        '
        Me.tbsPageSetup.Controls.Add(Me.Page)
        Me.tbsPageSetup.Controls.Add(Me.Margins)
        Me.tbsPageSetup.Location = New System.Drawing.Point(5, 6)
        Me.tbsPageSetup.Name = "tbsPageSetup"
        Me.tbsPageSetup.SelectedIndex = 0
        Me.tbsPageSetup.Size = New System.Drawing.Size(451, 301)
        Me.tbsPageSetup.TabIndex = 0
        '
        'Page
        '
        Me.Page.BackColor = System.Drawing.Color.Transparent
        Me.Page.Location = New System.Drawing.Point(4, 25)
        Me.Page.Name = "Page"
        Me.Page.Padding = New System.Windows.Forms.Padding(3)
        Me.Page.Size = New System.Drawing.Size(443, 272)
        Me.Page.TabIndex = 0
        Me.Page.Text = "Page"
        '
        'Margins
        '
        Me.Margins.BackColor = System.Drawing.Color.Transparent
        Me.Margins.Location = New System.Drawing.Point(4, 25)
        Me.Margins.Name = "Margins"
        Me.Margins.Padding = New System.Windows.Forms.Padding(3)
        Me.Margins.Size = New System.Drawing.Size(443, 266)
        Me.Margins.TabIndex = 1
        Me.Margins.Text = "Margins"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(303, 204)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "tall"
        '
        'frmPageSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.CmdCancel
        Me.ClientSize = New System.Drawing.Size(463, 346)
        Me.Controls.Add(Me._fraPage_1)
        Me.Controls.Add(Me._fraPage_2)
        Me.Controls.Add(Me.CmdPreview)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me.tbsPageSetup)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(110, 146)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPageSetup"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Page Setup"
        Me._fraPage_2.ResumeLayout(False)
        Me._fraPage_2.PerformLayout()
        CType(Me.nudMarginBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarginLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarginRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarginTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me._fraPage_1.ResumeLayout(False)
        Me._fraPage_1.PerformLayout()
        CType(Me.nudScaling3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudScaling2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudScaling1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraOrientation.ResumeLayout(False)
        CType(Me._imgOrientation_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgOrientation_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbxCenterPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fraLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fraPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgOrientation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHeading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optOrientation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optScaling, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbsPageSetup.ResumeLayout(False)
        Me.ResumeLayout(False)

	End Sub
    Friend WithEvents nudMarginTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnitTop As System.Windows.Forms.Label
    Friend WithEvents nudMarginRight As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnitRight As System.Windows.Forms.Label
    Friend WithEvents nudMarginLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnitLeft As System.Windows.Forms.Label
    Friend WithEvents nudMarginBottom As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnitBottom As System.Windows.Forms.Label
    Friend WithEvents nudScaling1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudScaling2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudScaling3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbsPageSetup As System.Windows.Forms.TabControl
    Friend WithEvents Page As System.Windows.Forms.TabPage
    Friend WithEvents Margins As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
#End Region 
End Class
