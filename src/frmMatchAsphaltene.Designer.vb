<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmMatchAsphaltene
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
	Public WithEvents cmdClear As System.Windows.Forms.Button
	Public WithEvents txtHeptane As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdUnits As System.Windows.Forms.Button
	Public WithEvents cmdMatch As System.Windows.Forms.Button
	Public WithEvents _txtInputPress_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtInputTemp_0 As System.Windows.Forms.TextBox
	Public WithEvents lblMultipleBP As System.Windows.Forms.Label
	Public WithEvents lblPressure As System.Windows.Forms.Label
	Public WithEvents lblTemperature As System.Windows.Forms.Label
	Public WithEvents _lblPCondUnit_0 As System.Windows.Forms.Label
	Public WithEvents _lblTCondUnit_0 As System.Windows.Forms.Label
	Public WithEvents frmExpData As System.Windows.Forms.GroupBox
	Public WithEvents lblTCondUnit As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblPCondUnit As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents txtInputPress As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents txtInputTemp As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtHeptane = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdUnits = New System.Windows.Forms.Button()
        Me.cmdMatch = New System.Windows.Forms.Button()
        Me.frmExpData = New System.Windows.Forms.GroupBox()
        Me._txtInputPress_0 = New System.Windows.Forms.TextBox()
        Me._txtInputTemp_0 = New System.Windows.Forms.TextBox()
        Me.lblMultipleBP = New System.Windows.Forms.Label()
        Me.lblPressure = New System.Windows.Forms.Label()
        Me.lblTemperature = New System.Windows.Forms.Label()
        Me._lblPCondUnit_0 = New System.Windows.Forms.Label()
        Me._lblTCondUnit_0 = New System.Windows.Forms.Label()
        Me.lblTCondUnit = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me._lblTCondUnit_2 = New System.Windows.Forms.Label()
        Me._lblTCondUnit_1 = New System.Windows.Forms.Label()
        Me.lblPCondUnit = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me._lblPCondUnit_2 = New System.Windows.Forms.Label()
        Me._lblPCondUnit_1 = New System.Windows.Forms.Label()
        Me.txtInputPress = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me._txtInputPress_1 = New System.Windows.Forms.TextBox()
        Me._txtInputPress_3 = New System.Windows.Forms.TextBox()
        Me._txtInputPress_2 = New System.Windows.Forms.TextBox()
        Me.txtInputTemp = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me._txtInputTemp_1 = New System.Windows.Forms.TextBox()
        Me._txtInputTemp_3 = New System.Windows.Forms.TextBox()
        Me._txtInputTemp_2 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.frmExpData.SuspendLayout()
        CType(Me.lblTCondUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPCondUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInputPress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInputTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClear.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClear.Location = New System.Drawing.Point(23, 450)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClear.Size = New System.Drawing.Size(69, 22)
        Me.cmdClear.TabIndex = 2
        Me.cmdClear.Text = "&Clear"
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtHeptane)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(15, 131)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(417, 62)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Asphaltene onset titration ( Stock tank oil conditions )"
        '
        'txtHeptane
        '
        Me.txtHeptane.AcceptsReturn = True
        Me.txtHeptane.BackColor = System.Drawing.SystemColors.Window
        Me.txtHeptane.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHeptane.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeptane.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHeptane.Location = New System.Drawing.Point(197, 24)
        Me.txtHeptane.MaxLength = 0
        Me.txtHeptane.Name = "txtHeptane"
        Me.txtHeptane.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeptane.Size = New System.Drawing.Size(91, 20)
        Me.txtHeptane.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(300, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(114, 20)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "g heptane / g oil"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(3, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(197, 33)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Amount of Heptane required for onset of asphaltene precipitation"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(371, 450)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(69, 22)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdUnits
        '
        Me.cmdUnits.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUnits.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUnits.Location = New System.Drawing.Point(255, 450)
        Me.cmdUnits.Name = "cmdUnits"
        Me.cmdUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUnits.Size = New System.Drawing.Size(69, 22)
        Me.cmdUnits.TabIndex = 4
        Me.cmdUnits.Text = "&Units"
        Me.cmdUnits.UseVisualStyleBackColor = False
        '
        'cmdMatch
        '
        Me.cmdMatch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMatch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMatch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMatch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMatch.Location = New System.Drawing.Point(139, 450)
        Me.cmdMatch.Name = "cmdMatch"
        Me.cmdMatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMatch.Size = New System.Drawing.Size(69, 22)
        Me.cmdMatch.TabIndex = 3
        Me.cmdMatch.Text = "&Match"
        Me.cmdMatch.UseVisualStyleBackColor = False
        '
        'frmExpData
        '
        Me.frmExpData.BackColor = System.Drawing.SystemColors.Control
        Me.frmExpData.Controls.Add(Me._txtInputPress_0)
        Me.frmExpData.Controls.Add(Me._txtInputTemp_0)
        Me.frmExpData.Controls.Add(Me.lblMultipleBP)
        Me.frmExpData.Controls.Add(Me.lblPressure)
        Me.frmExpData.Controls.Add(Me.lblTemperature)
        Me.frmExpData.Controls.Add(Me._lblPCondUnit_0)
        Me.frmExpData.Controls.Add(Me._lblTCondUnit_0)
        Me.frmExpData.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmExpData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmExpData.Location = New System.Drawing.Point(8, 12)
        Me.frmExpData.Name = "frmExpData"
        Me.frmExpData.Padding = New System.Windows.Forms.Padding(0)
        Me.frmExpData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmExpData.Size = New System.Drawing.Size(448, 107)
        Me.frmExpData.TabIndex = 0
        Me.frmExpData.TabStop = False
        Me.frmExpData.Text = "Bubble point"
        '
        '_txtInputPress_0
        '
        Me._txtInputPress_0.AcceptsReturn = True
        Me._txtInputPress_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtInputPress_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInputPress_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInputPress_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInputPress.SetIndex(Me._txtInputPress_0, CType(0, Short))
        Me._txtInputPress_0.Location = New System.Drawing.Point(299, 28)
        Me._txtInputPress_0.MaxLength = 0
        Me._txtInputPress_0.Name = "_txtInputPress_0"
        Me._txtInputPress_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInputPress_0.Size = New System.Drawing.Size(67, 20)
        Me._txtInputPress_0.TabIndex = 4
        '
        '_txtInputTemp_0
        '
        Me._txtInputTemp_0.AcceptsReturn = True
        Me._txtInputTemp_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtInputTemp_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInputTemp_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInputTemp_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInputTemp.SetIndex(Me._txtInputTemp_0, CType(0, Short))
        Me._txtInputTemp_0.Location = New System.Drawing.Point(116, 28)
        Me._txtInputTemp_0.MaxLength = 0
        Me._txtInputTemp_0.Name = "_txtInputTemp_0"
        Me._txtInputTemp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInputTemp_0.Size = New System.Drawing.Size(67, 20)
        Me._txtInputTemp_0.TabIndex = 0
        '
        'lblMultipleBP
        '
        Me.lblMultipleBP.BackColor = System.Drawing.SystemColors.Control
        Me.lblMultipleBP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMultipleBP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMultipleBP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMultipleBP.Location = New System.Drawing.Point(15, 62)
        Me.lblMultipleBP.Name = "lblMultipleBP"
        Me.lblMultipleBP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMultipleBP.Size = New System.Drawing.Size(417, 34)
        Me.lblMultipleBP.TabIndex = 24
        Me.lblMultipleBP.Text = "For more than one bubble point use the Matching/Bubble Point option in the main w" & _
            "indow before matching asphaltene data."
        '
        'lblPressure
        '
        Me.lblPressure.BackColor = System.Drawing.SystemColors.Control
        Me.lblPressure.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPressure.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPressure.Location = New System.Drawing.Point(220, 31)
        Me.lblPressure.Name = "lblPressure"
        Me.lblPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPressure.Size = New System.Drawing.Size(33, 17)
        Me.lblPressure.TabIndex = 7
        Me.lblPressure.Text = "P /"
        Me.lblPressure.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTemperature
        '
        Me.lblTemperature.BackColor = System.Drawing.SystemColors.Control
        Me.lblTemperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTemperature.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemperature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTemperature.Location = New System.Drawing.Point(37, 31)
        Me.lblTemperature.Name = "lblTemperature"
        Me.lblTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTemperature.Size = New System.Drawing.Size(33, 17)
        Me.lblTemperature.TabIndex = 6
        Me.lblTemperature.Text = "T /"
        Me.lblTemperature.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblPCondUnit_0
        '
        Me._lblPCondUnit_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblPCondUnit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPCondUnit_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPCondUnit_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPCondUnit.SetIndex(Me._lblPCondUnit_0, CType(0, Short))
        Me._lblPCondUnit_0.Location = New System.Drawing.Point(256, 31)
        Me._lblPCondUnit_0.Name = "_lblPCondUnit_0"
        Me._lblPCondUnit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPCondUnit_0.Size = New System.Drawing.Size(47, 20)
        Me._lblPCondUnit_0.TabIndex = 5
        Me._lblPCondUnit_0.Text = "Input unit for T"
        '
        '_lblTCondUnit_0
        '
        Me._lblTCondUnit_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblTCondUnit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTCondUnit_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTCondUnit_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTCondUnit.SetIndex(Me._lblTCondUnit_0, CType(0, Short))
        Me._lblTCondUnit_0.Location = New System.Drawing.Point(73, 31)
        Me._lblTCondUnit_0.Name = "_lblTCondUnit_0"
        Me._lblTCondUnit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTCondUnit_0.Size = New System.Drawing.Size(50, 20)
        Me._lblTCondUnit_0.TabIndex = 4
        Me._lblTCondUnit_0.Text = "Input unit for T"
        '
        '_lblTCondUnit_2
        '
        Me._lblTCondUnit_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblTCondUnit_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTCondUnit_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTCondUnit_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTCondUnit.SetIndex(Me._lblTCondUnit_2, CType(2, Short))
        Me._lblTCondUnit_2.Location = New System.Drawing.Point(58, 28)
        Me._lblTCondUnit_2.Name = "_lblTCondUnit_2"
        Me._lblTCondUnit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTCondUnit_2.Size = New System.Drawing.Size(50, 20)
        Me._lblTCondUnit_2.TabIndex = 7
        Me._lblTCondUnit_2.Text = "Input unit for T"
        '
        '_lblTCondUnit_1
        '
        Me._lblTCondUnit_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblTCondUnit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTCondUnit_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTCondUnit_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTCondUnit.SetIndex(Me._lblTCondUnit_1, CType(1, Short))
        Me._lblTCondUnit_1.Location = New System.Drawing.Point(172, 15)
        Me._lblTCondUnit_1.Name = "_lblTCondUnit_1"
        Me._lblTCondUnit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTCondUnit_1.Size = New System.Drawing.Size(50, 20)
        Me._lblTCondUnit_1.TabIndex = 8
        Me._lblTCondUnit_1.Text = "Input unit for T"
        '
        '_lblPCondUnit_2
        '
        Me._lblPCondUnit_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblPCondUnit_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPCondUnit_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPCondUnit_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPCondUnit.SetIndex(Me._lblPCondUnit_2, CType(2, Short))
        Me._lblPCondUnit_2.Location = New System.Drawing.Point(241, 28)
        Me._lblPCondUnit_2.Name = "_lblPCondUnit_2"
        Me._lblPCondUnit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPCondUnit_2.Size = New System.Drawing.Size(47, 20)
        Me._lblPCondUnit_2.TabIndex = 9
        Me._lblPCondUnit_2.Text = "Input unit for T"
        '
        '_lblPCondUnit_1
        '
        Me._lblPCondUnit_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblPCondUnit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPCondUnit_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPCondUnit_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPCondUnit.SetIndex(Me._lblPCondUnit_1, CType(1, Short))
        Me._lblPCondUnit_1.Location = New System.Drawing.Point(251, 15)
        Me._lblPCondUnit_1.Name = "_lblPCondUnit_1"
        Me._lblPCondUnit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPCondUnit_1.Size = New System.Drawing.Size(50, 20)
        Me._lblPCondUnit_1.TabIndex = 11
        Me._lblPCondUnit_1.Text = "Input unit for T"
        '
        '_txtInputPress_1
        '
        Me._txtInputPress_1.AcceptsReturn = True
        Me._txtInputPress_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtInputPress_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInputPress_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInputPress_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInputPress.SetIndex(Me._txtInputPress_1, CType(1, Short))
        Me._txtInputPress_1.Location = New System.Drawing.Point(284, 28)
        Me._txtInputPress_1.MaxLength = 0
        Me._txtInputPress_1.Name = "_txtInputPress_1"
        Me._txtInputPress_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInputPress_1.Size = New System.Drawing.Size(67, 20)
        Me._txtInputPress_1.TabIndex = 11
        '
        '_txtInputPress_3
        '
        Me._txtInputPress_3.AcceptsReturn = True
        Me._txtInputPress_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtInputPress_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInputPress_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInputPress_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInputPress.SetIndex(Me._txtInputPress_3, CType(3, Short))
        Me._txtInputPress_3.Location = New System.Drawing.Point(221, 69)
        Me._txtInputPress_3.MaxLength = 0
        Me._txtInputPress_3.Name = "_txtInputPress_3"
        Me._txtInputPress_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInputPress_3.Size = New System.Drawing.Size(67, 20)
        Me._txtInputPress_3.TabIndex = 14
        '
        '_txtInputPress_2
        '
        Me._txtInputPress_2.AcceptsReturn = True
        Me._txtInputPress_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtInputPress_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInputPress_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInputPress_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInputPress.SetIndex(Me._txtInputPress_2, CType(2, Short))
        Me._txtInputPress_2.Location = New System.Drawing.Point(221, 36)
        Me._txtInputPress_2.MaxLength = 0
        Me._txtInputPress_2.Name = "_txtInputPress_2"
        Me._txtInputPress_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInputPress_2.Size = New System.Drawing.Size(67, 20)
        Me._txtInputPress_2.TabIndex = 13
        '
        '_txtInputTemp_1
        '
        Me._txtInputTemp_1.AcceptsReturn = True
        Me._txtInputTemp_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtInputTemp_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInputTemp_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInputTemp_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInputTemp.SetIndex(Me._txtInputTemp_1, CType(1, Short))
        Me._txtInputTemp_1.Location = New System.Drawing.Point(111, 28)
        Me._txtInputTemp_1.MaxLength = 0
        Me._txtInputTemp_1.Name = "_txtInputTemp_1"
        Me._txtInputTemp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInputTemp_1.Size = New System.Drawing.Size(67, 20)
        Me._txtInputTemp_1.TabIndex = 1
        '
        '_txtInputTemp_3
        '
        Me._txtInputTemp_3.AcceptsReturn = True
        Me._txtInputTemp_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtInputTemp_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInputTemp_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInputTemp_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInputTemp.SetIndex(Me._txtInputTemp_3, CType(3, Short))
        Me._txtInputTemp_3.Location = New System.Drawing.Point(142, 69)
        Me._txtInputTemp_3.MaxLength = 0
        Me._txtInputTemp_3.Name = "_txtInputTemp_3"
        Me._txtInputTemp_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInputTemp_3.Size = New System.Drawing.Size(67, 20)
        Me._txtInputTemp_3.TabIndex = 10
        '
        '_txtInputTemp_2
        '
        Me._txtInputTemp_2.AcceptsReturn = True
        Me._txtInputTemp_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtInputTemp_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtInputTemp_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtInputTemp_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInputTemp.SetIndex(Me._txtInputTemp_2, CType(2, Short))
        Me._txtInputTemp_2.Location = New System.Drawing.Point(142, 35)
        Me._txtInputTemp_2.MaxLength = 0
        Me._txtInputTemp_2.Name = "_txtInputTemp_2"
        Me._txtInputTemp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtInputTemp_2.Size = New System.Drawing.Size(67, 20)
        Me._txtInputTemp_2.TabIndex = 7
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._txtInputPress_1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me._lblPCondUnit_2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me._lblTCondUnit_2)
        Me.GroupBox1.Controls.Add(Me._txtInputTemp_1)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 207)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(417, 66)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Rerservoir condition"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(205, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(33, 17)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "P /"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(22, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(33, 17)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "T /"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.Frame1)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 142)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(448, 290)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Asphaltene data"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me._txtInputPress_3)
        Me.GroupBox3.Controls.Add(Me._txtInputPress_2)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me._lblPCondUnit_1)
        Me.GroupBox3.Controls.Add(Me._txtInputTemp_3)
        Me.GroupBox3.Controls.Add(Me._txtInputTemp_2)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me._lblTCondUnit_1)
        Me.GroupBox3.Location = New System.Drawing.Point(15, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(417, 100)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ashaltene upper onset points"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(28, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(111, 14)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Experimental point (2)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 14)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Experimental point (1)"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(215, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(33, 17)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "P /"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(136, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(33, 17)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "T /"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmMatchAsphaltene
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(465, 488)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdUnits)
        Me.Controls.Add(Me.cmdMatch)
        Me.Controls.Add(Me.frmExpData)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(144, 161)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMatchAsphaltene"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Asphaltene matching"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.frmExpData.ResumeLayout(False)
        Me.frmExpData.PerformLayout()
        CType(Me.lblTCondUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPCondUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInputPress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInputTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents _txtInputPress_1 As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents _lblPCondUnit_2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents _lblTCondUnit_2 As System.Windows.Forms.Label
    Public WithEvents _txtInputTemp_1 As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents _txtInputPress_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtInputPress_2 As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents _lblPCondUnit_1 As System.Windows.Forms.Label
    Public WithEvents _txtInputTemp_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtInputTemp_2 As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents _lblTCondUnit_1 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
#End Region
End Class
