<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompData
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		FormLoad_Routine()
	End Sub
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
	Public WithEvents lblSaftBFPropertyName As System.Windows.Forms.Label
	Public WithEvents lblSaftBFName As System.Windows.Forms.Label
	Public WithEvents fraSaftBF As System.Windows.Forms.GroupBox
	Public WithEvents txtEquationNo As System.Windows.Forms.TextBox
	Public WithEvents txtTmin As System.Windows.Forms.TextBox
	Public WithEvents txtTmax As System.Windows.Forms.TextBox
	Public WithEvents lblCoefficients As System.Windows.Forms.Label
	Public WithEvents lblPropCode As System.Windows.Forms.Label
	Public WithEvents lblPropertyCode As System.Windows.Forms.Label
	Public WithEvents lblEquationNo As System.Windows.Forms.Label
	Public WithEvents lblTmin As System.Windows.Forms.Label
	Public WithEvents lblTmax As System.Windows.Forms.Label
	Public WithEvents fraTemperature As System.Windows.Forms.GroupBox
	Public WithEvents fraConstants As System.Windows.Forms.Panel
	Public WithEvents lblUnifacPropertyName As System.Windows.Forms.Label
	Public WithEvents lblUnifacName As System.Windows.Forms.Label
	Public WithEvents fraUnifac As System.Windows.Forms.GroupBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents CmdUnit As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents txtComponentName As System.Windows.Forms.TextBox
	Public WithEvents lblComponentName As System.Windows.Forms.Label
	Public WithEvents lblproptype As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color400634443595215602143", "DataAreaDefault")
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text508634443595215602143", "DataAreaDefault")
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color400634443592676852143", "DataAreaDefault")
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text490634443592676852143", "DataAreaDefault")
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DefaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim DefaultScrollBarRenderer5 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim NamedStyle5 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color400634443583505758393", "DataAreaDefault")
        Dim NamedStyle6 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text508634443583505914643", "DataAreaDefault")
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DefaultScrollBarRenderer6 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer7 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim NamedStyle7 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color400634443566518102143", "DataAreaDefault")
        Dim NamedStyle8 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text508634443566519352143", "DataAreaDefault")
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NamedStyle9 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Style1")
        Dim TipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DefaultScrollBarRenderer8 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Me.fraSaftBF = New System.Windows.Forms.GroupBox()
        Me.lblSaftBFPropertyName = New System.Windows.Forms.Label()
        Me.lblSaftBFName = New System.Windows.Forms.Label()
        Me.fraTemperature = New System.Windows.Forms.GroupBox()
        Me.txtEquationNo = New System.Windows.Forms.TextBox()
        Me.txtTmin = New System.Windows.Forms.TextBox()
        Me.txtTmax = New System.Windows.Forms.TextBox()
        Me.lblCoefficients = New System.Windows.Forms.Label()
        Me.lblPropCode = New System.Windows.Forms.Label()
        Me.lblPropertyCode = New System.Windows.Forms.Label()
        Me.lblEquationNo = New System.Windows.Forms.Label()
        Me.lblTmin = New System.Windows.Forms.Label()
        Me.lblTmax = New System.Windows.Forms.Label()
        Me.fraConstants = New System.Windows.Forms.Panel()
        Me.fraUnifac = New System.Windows.Forms.GroupBox()
        Me.lblUnifacPropertyName = New System.Windows.Forms.Label()
        Me.lblUnifacName = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.CmdUnit = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.txtComponentName = New System.Windows.Forms.TextBox()
        Me.lblComponentName = New System.Windows.Forms.Label()
        Me.lblproptype = New System.Windows.Forms.Label()
        Me.fpsUnifac = New FarPoint.Win.Spread.FpSpread()
        Me.fpsUnifac_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpsCoefficients = New FarPoint.Win.Spread.FpSpread()
        Me.fpsCoefficients_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpsSaftBF = New FarPoint.Win.Spread.FpSpread()
        Me.fpsSaftBF_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpsConstants = New FarPoint.Win.Spread.FpSpread()
        Me.fpsConstants_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fraSaftBF.SuspendLayout()
        Me.fraTemperature.SuspendLayout()
        Me.fraConstants.SuspendLayout()
        Me.fraUnifac.SuspendLayout()
        CType(Me.fpsUnifac, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsUnifac_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsCoefficients, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsCoefficients_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsSaftBF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsSaftBF_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsConstants, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsConstants_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraSaftBF
        '
        Me.fraSaftBF.BackColor = System.Drawing.SystemColors.Control
        Me.fraSaftBF.Controls.Add(Me.fpsSaftBF)
        Me.fraSaftBF.Controls.Add(Me.lblSaftBFPropertyName)
        Me.fraSaftBF.Controls.Add(Me.lblSaftBFName)
        Me.fraSaftBF.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSaftBF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSaftBF.Location = New System.Drawing.Point(6, 42)
        Me.fraSaftBF.Name = "fraSaftBF"
        Me.fraSaftBF.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSaftBF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSaftBF.Size = New System.Drawing.Size(353, 239)
        Me.fraSaftBF.TabIndex = 21
        Me.fraSaftBF.TabStop = False
        Me.fraSaftBF.Text = "Temperature dependent property"
        Me.fraSaftBF.Visible = False
        '
        'lblSaftBFPropertyName
        '
        Me.lblSaftBFPropertyName.BackColor = System.Drawing.SystemColors.Control
        Me.lblSaftBFPropertyName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaftBFPropertyName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSaftBFPropertyName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaftBFPropertyName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSaftBFPropertyName.Location = New System.Drawing.Point(182, 30)
        Me.lblSaftBFPropertyName.Name = "lblSaftBFPropertyName"
        Me.lblSaftBFPropertyName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSaftBFPropertyName.Size = New System.Drawing.Size(121, 19)
        Me.lblSaftBFPropertyName.TabIndex = 22
        Me.lblSaftBFPropertyName.Text = "cpideal"
        '
        'lblSaftBFName
        '
        Me.lblSaftBFName.BackColor = System.Drawing.SystemColors.Control
        Me.lblSaftBFName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSaftBFName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaftBFName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSaftBFName.Location = New System.Drawing.Point(66, 30)
        Me.lblSaftBFName.Name = "lblSaftBFName"
        Me.lblSaftBFName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSaftBFName.Size = New System.Drawing.Size(103, 17)
        Me.lblSaftBFName.TabIndex = 23
        Me.lblSaftBFName.Text = "Name of property"
        Me.lblSaftBFName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraTemperature
        '
        Me.fraTemperature.BackColor = System.Drawing.SystemColors.Control
        Me.fraTemperature.Controls.Add(Me.fpsCoefficients)
        Me.fraTemperature.Controls.Add(Me.txtEquationNo)
        Me.fraTemperature.Controls.Add(Me.txtTmin)
        Me.fraTemperature.Controls.Add(Me.txtTmax)
        Me.fraTemperature.Controls.Add(Me.lblCoefficients)
        Me.fraTemperature.Controls.Add(Me.lblPropCode)
        Me.fraTemperature.Controls.Add(Me.lblPropertyCode)
        Me.fraTemperature.Controls.Add(Me.lblEquationNo)
        Me.fraTemperature.Controls.Add(Me.lblTmin)
        Me.fraTemperature.Controls.Add(Me.lblTmax)
        Me.fraTemperature.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTemperature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTemperature.Location = New System.Drawing.Point(6, 42)
        Me.fraTemperature.Name = "fraTemperature"
        Me.fraTemperature.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTemperature.Size = New System.Drawing.Size(353, 239)
        Me.fraTemperature.TabIndex = 2
        Me.fraTemperature.TabStop = False
        Me.fraTemperature.Text = "Temperature dependent property"
        Me.fraTemperature.Visible = False
        '
        'txtEquationNo
        '
        Me.txtEquationNo.AcceptsReturn = True
        Me.txtEquationNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtEquationNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEquationNo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEquationNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEquationNo.Location = New System.Drawing.Point(166, 48)
        Me.txtEquationNo.MaxLength = 1
        Me.txtEquationNo.Name = "txtEquationNo"
        Me.txtEquationNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEquationNo.Size = New System.Drawing.Size(51, 20)
        Me.txtEquationNo.TabIndex = 11
        '
        'txtTmin
        '
        Me.txtTmin.AcceptsReturn = True
        Me.txtTmin.BackColor = System.Drawing.SystemColors.Window
        Me.txtTmin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTmin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTmin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTmin.Location = New System.Drawing.Point(166, 187)
        Me.txtTmin.MaxLength = 0
        Me.txtTmin.Name = "txtTmin"
        Me.txtTmin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTmin.Size = New System.Drawing.Size(101, 20)
        Me.txtTmin.TabIndex = 13
        '
        'txtTmax
        '
        Me.txtTmax.AcceptsReturn = True
        Me.txtTmax.BackColor = System.Drawing.SystemColors.Window
        Me.txtTmax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTmax.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTmax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTmax.Location = New System.Drawing.Point(166, 209)
        Me.txtTmax.MaxLength = 0
        Me.txtTmax.Name = "txtTmax"
        Me.txtTmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTmax.Size = New System.Drawing.Size(101, 20)
        Me.txtTmax.TabIndex = 14
        '
        'lblCoefficients
        '
        Me.lblCoefficients.BackColor = System.Drawing.SystemColors.Control
        Me.lblCoefficients.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCoefficients.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoefficients.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCoefficients.Location = New System.Drawing.Point(50, 72)
        Me.lblCoefficients.Name = "lblCoefficients"
        Me.lblCoefficients.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCoefficients.Size = New System.Drawing.Size(103, 21)
        Me.lblCoefficients.TabIndex = 8
        Me.lblCoefficients.Text = "Coefficients"
        Me.lblCoefficients.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPropCode
        '
        Me.lblPropCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblPropCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPropCode.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPropCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPropCode.Location = New System.Drawing.Point(50, 26)
        Me.lblPropCode.Name = "lblPropCode"
        Me.lblPropCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPropCode.Size = New System.Drawing.Size(103, 17)
        Me.lblPropCode.TabIndex = 11
        Me.lblPropCode.Text = "Property ID code"
        Me.lblPropCode.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPropertyCode
        '
        Me.lblPropertyCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblPropertyCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPropertyCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPropertyCode.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPropertyCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPropertyCode.Location = New System.Drawing.Point(166, 26)
        Me.lblPropertyCode.Name = "lblPropertyCode"
        Me.lblPropertyCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPropertyCode.Size = New System.Drawing.Size(101, 19)
        Me.lblPropertyCode.TabIndex = 10
        Me.lblPropertyCode.Text = "cpideal"
        '
        'lblEquationNo
        '
        Me.lblEquationNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblEquationNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEquationNo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEquationNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEquationNo.Location = New System.Drawing.Point(50, 48)
        Me.lblEquationNo.Name = "lblEquationNo"
        Me.lblEquationNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEquationNo.Size = New System.Drawing.Size(103, 19)
        Me.lblEquationNo.TabIndex = 9
        Me.lblEquationNo.Text = "Equation number"
        Me.lblEquationNo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTmin
        '
        Me.lblTmin.BackColor = System.Drawing.SystemColors.Control
        Me.lblTmin.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTmin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTmin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTmin.Location = New System.Drawing.Point(50, 191)
        Me.lblTmin.Name = "lblTmin"
        Me.lblTmin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTmin.Size = New System.Drawing.Size(103, 15)
        Me.lblTmin.TabIndex = 7
        Me.lblTmin.Text = "Tmin"
        Me.lblTmin.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTmax
        '
        Me.lblTmax.BackColor = System.Drawing.SystemColors.Control
        Me.lblTmax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTmax.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTmax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTmax.Location = New System.Drawing.Point(50, 211)
        Me.lblTmax.Name = "lblTmax"
        Me.lblTmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTmax.Size = New System.Drawing.Size(103, 17)
        Me.lblTmax.TabIndex = 6
        Me.lblTmax.Text = "Tmax"
        Me.lblTmax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraConstants
        '
        Me.fraConstants.BackColor = System.Drawing.SystemColors.Control
        Me.fraConstants.Controls.Add(Me.fpsConstants)
        Me.fraConstants.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraConstants.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraConstants.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraConstants.Location = New System.Drawing.Point(6, 56)
        Me.fraConstants.Name = "fraConstants"
        Me.fraConstants.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraConstants.Size = New System.Drawing.Size(353, 227)
        Me.fraConstants.TabIndex = 1
        Me.fraConstants.Text = "Title"
        Me.fraConstants.Visible = False
        '
        'fraUnifac
        '
        Me.fraUnifac.BackColor = System.Drawing.SystemColors.Control
        Me.fraUnifac.Controls.Add(Me.fpsUnifac)
        Me.fraUnifac.Controls.Add(Me.lblUnifacPropertyName)
        Me.fraUnifac.Controls.Add(Me.lblUnifacName)
        Me.fraUnifac.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraUnifac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraUnifac.Location = New System.Drawing.Point(6, 42)
        Me.fraUnifac.Name = "fraUnifac"
        Me.fraUnifac.Padding = New System.Windows.Forms.Padding(0)
        Me.fraUnifac.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraUnifac.Size = New System.Drawing.Size(353, 239)
        Me.fraUnifac.TabIndex = 12
        Me.fraUnifac.TabStop = False
        Me.fraUnifac.Text = "Temperature dependent property"
        Me.fraUnifac.Visible = False
        '
        'lblUnifacPropertyName
        '
        Me.lblUnifacPropertyName.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnifacPropertyName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUnifacPropertyName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnifacPropertyName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnifacPropertyName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnifacPropertyName.Location = New System.Drawing.Point(182, 30)
        Me.lblUnifacPropertyName.Name = "lblUnifacPropertyName"
        Me.lblUnifacPropertyName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnifacPropertyName.Size = New System.Drawing.Size(101, 19)
        Me.lblUnifacPropertyName.TabIndex = 24
        Me.lblUnifacPropertyName.Text = "cpideal"
        '
        'lblUnifacName
        '
        Me.lblUnifacName.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnifacName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnifacName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnifacName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnifacName.Location = New System.Drawing.Point(66, 30)
        Me.lblUnifacName.Name = "lblUnifacName"
        Me.lblUnifacName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnifacName.Size = New System.Drawing.Size(103, 17)
        Me.lblUnifacName.TabIndex = 13
        Me.lblUnifacName.Text = "Name of property"
        Me.lblUnifacName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(149, 290)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(67, 23)
        Me.cmdCancel.TabIndex = 19
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'CmdUnit
        '
        Me.CmdUnit.BackColor = System.Drawing.SystemColors.Control
        Me.CmdUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdUnit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdUnit.Location = New System.Drawing.Point(231, 290)
        Me.CmdUnit.Name = "CmdUnit"
        Me.CmdUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdUnit.Size = New System.Drawing.Size(67, 22)
        Me.CmdUnit.TabIndex = 20
        Me.CmdUnit.Text = "Units"
        Me.CmdUnit.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(67, 290)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(67, 22)
        Me.cmdOK.TabIndex = 18
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'txtComponentName
        '
        Me.txtComponentName.AcceptsReturn = True
        Me.txtComponentName.BackColor = System.Drawing.SystemColors.Window
        Me.txtComponentName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComponentName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComponentName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComponentName.Location = New System.Drawing.Point(132, 16)
        Me.txtComponentName.MaxLength = 72
        Me.txtComponentName.Name = "txtComponentName"
        Me.txtComponentName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComponentName.Size = New System.Drawing.Size(223, 20)
        Me.txtComponentName.TabIndex = 16
        '
        'lblComponentName
        '
        Me.lblComponentName.BackColor = System.Drawing.Color.Transparent
        Me.lblComponentName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComponentName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComponentName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComponentName.Location = New System.Drawing.Point(10, 18)
        Me.lblComponentName.Name = "lblComponentName"
        Me.lblComponentName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComponentName.Size = New System.Drawing.Size(118, 13)
        Me.lblComponentName.TabIndex = 15
        Me.lblComponentName.Text = "Name of Component:"
        '
        'lblproptype
        '
        Me.lblproptype.AutoSize = True
        Me.lblproptype.BackColor = System.Drawing.Color.Transparent
        Me.lblproptype.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblproptype.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblproptype.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblproptype.Location = New System.Drawing.Point(10, 40)
        Me.lblproptype.Name = "lblproptype"
        Me.lblproptype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblproptype.Size = New System.Drawing.Size(77, 14)
        Me.lblproptype.TabIndex = 0
        Me.lblproptype.Text = "Constant data:"
        '
        'fpsUnifac
        '
        Me.fpsUnifac.AccessibleDescription = ""
        Me.fpsUnifac.AllowUndo = False
        Me.fpsUnifac.ClipboardOptions = CType(0, FarPoint.Win.Spread.ClipboardOptions)
        Me.fpsUnifac.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsUnifac.EditModeReplace = True
        Me.fpsUnifac.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsUnifac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpsUnifac.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsUnifac.HorizontalScrollBar.Name = ""
        Me.fpsUnifac.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.fpsUnifac.HorizontalScrollBar.TabIndex = 6
        Me.fpsUnifac.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsUnifac.Location = New System.Drawing.Point(70, 56)
        Me.fpsUnifac.Name = "fpsUnifac"
        NamedStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle1.Parent = "DataAreaDefault"
        TextCellType1.MaxLength = 32000
        NamedStyle2.CellType = TextCellType1
        NamedStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle2.Parent = "DataAreaDefault"
        NamedStyle2.Renderer = TextCellType1
        Me.fpsUnifac.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle1, NamedStyle2})
        Me.fpsUnifac.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsUnifac.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsUnifac_Sheet1})
        Me.fpsUnifac.Size = New System.Drawing.Size(214, 167)
        Me.fpsUnifac.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsUnifac.TabIndex = 27
        Me.fpsUnifac.TabStripRatio = 0.6R
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpsUnifac.TextTipAppearance = TipAppearance1
        Me.fpsUnifac.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsUnifac.VerticalScrollBar.Name = ""
        Me.fpsUnifac.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.fpsUnifac.VerticalScrollBar.TabIndex = 7
        Me.fpsUnifac.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpsUnifac.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'fpsUnifac_Sheet1
        '
        Me.fpsUnifac_Sheet1.Reset()
        Me.fpsUnifac_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsUnifac_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsUnifac_Sheet1.ColumnCount = 2
        Me.fpsUnifac_Sheet1.RowCount = 1
        Me.fpsUnifac_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.fpsUnifac_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsUnifac_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me.fpsUnifac_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsUnifac_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsUnifac_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsUnifac_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpsUnifac_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsUnifac_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Subgroup"
        Me.fpsUnifac_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Abundance"
        Me.fpsUnifac_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.fpsUnifac_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsUnifac_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsUnifac_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsUnifac_Sheet1.Columns.Default.Resizable = False
        Me.fpsUnifac_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsUnifac_Sheet1.Columns.Default.Width = 64.0!
        Me.fpsUnifac_Sheet1.Columns.Get(0).Label = "Subgroup"
        Me.fpsUnifac_Sheet1.Columns.Get(0).Width = 123.0!
        Me.fpsUnifac_Sheet1.Columns.Get(1).Label = "Abundance"
        Me.fpsUnifac_Sheet1.Columns.Get(1).Width = 87.0!
        Me.fpsUnifac_Sheet1.DefaultStyleName = "Text508634443595215602143"
        Me.fpsUnifac_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsUnifac_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsUnifac_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpsUnifac_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.fpsUnifac_Sheet1.RowHeader.Visible = False
        Me.fpsUnifac_Sheet1.Rows.Default.Height = 15.0!
        Me.fpsUnifac_Sheet1.Rows.Default.Resizable = False
        Me.fpsUnifac_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.fpsUnifac_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsUnifac_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpsUnifac_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'fpsCoefficients
        '
        Me.fpsCoefficients.AccessibleDescription = ""
        Me.fpsCoefficients.AllowUndo = False
        Me.fpsCoefficients.BackColor = System.Drawing.Color.White
        Me.fpsCoefficients.ClipboardOptions = CType(0, FarPoint.Win.Spread.ClipboardOptions)
        Me.fpsCoefficients.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsCoefficients.EditModeReplace = True
        Me.fpsCoefficients.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsCoefficients.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpsCoefficients.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsCoefficients.HorizontalScrollBar.Name = ""
        Me.fpsCoefficients.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.fpsCoefficients.HorizontalScrollBar.TabIndex = 8
        Me.fpsCoefficients.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsCoefficients.Location = New System.Drawing.Point(166, 69)
        Me.fpsCoefficients.Name = "fpsCoefficients"
        NamedStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle3.Parent = "DataAreaDefault"
        TextCellType2.MaxLength = 32000
        NamedStyle4.CellType = TextCellType2
        NamedStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle4.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle4.Parent = "DataAreaDefault"
        NamedStyle4.Renderer = TextCellType2
        Me.fpsCoefficients.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle3, NamedStyle4})
        Me.fpsCoefficients.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsCoefficients.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsCoefficients_Sheet1})
        Me.fpsCoefficients.Size = New System.Drawing.Size(101, 115)
        Me.fpsCoefficients.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsCoefficients.TabIndex = 16
        Me.fpsCoefficients.TabStripRatio = 0.6R
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpsCoefficients.TextTipAppearance = TipAppearance2
        Me.fpsCoefficients.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsCoefficients.VerticalScrollBar.Name = ""
        Me.fpsCoefficients.VerticalScrollBar.Renderer = DefaultScrollBarRenderer4
        Me.fpsCoefficients.VerticalScrollBar.TabIndex = 9
        Me.fpsCoefficients.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpsCoefficients.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'fpsCoefficients_Sheet1
        '
        Me.fpsCoefficients_Sheet1.Reset()
        Me.fpsCoefficients_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsCoefficients_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsCoefficients_Sheet1.ColumnCount = 1
        Me.fpsCoefficients_Sheet1.RowCount = 1
        Me.fpsCoefficients_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.fpsCoefficients_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsCoefficients_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me.fpsCoefficients_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsCoefficients_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsCoefficients_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsCoefficients_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpsCoefficients_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.fpsCoefficients_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsCoefficients_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsCoefficients_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsCoefficients_Sheet1.ColumnHeader.Visible = False
        Me.fpsCoefficients_Sheet1.Columns.Default.Resizable = False
        Me.fpsCoefficients_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsCoefficients_Sheet1.Columns.Default.Width = 64.0!
        Me.fpsCoefficients_Sheet1.Columns.Get(0).Width = 100.0!
        Me.fpsCoefficients_Sheet1.DefaultStyleName = "Text490634443592676852143"
        Me.fpsCoefficients_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsCoefficients_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsCoefficients_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpsCoefficients_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.fpsCoefficients_Sheet1.RowHeader.Visible = False
        Me.fpsCoefficients_Sheet1.Rows.Default.Height = 15.0!
        Me.fpsCoefficients_Sheet1.Rows.Default.Resizable = False
        Me.fpsCoefficients_Sheet1.Rows.Get(0).Height = 14.0!
        Me.fpsCoefficients_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.fpsCoefficients_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsCoefficients_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpsCoefficients_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'fpsSaftBF
        '
        Me.fpsSaftBF.AccessibleDescription = "fpsSaftBF, Sheet1, Row 0, Column 0, "
        Me.fpsSaftBF.AllowUndo = False
        Me.fpsSaftBF.BackColor = System.Drawing.Color.White
        Me.fpsSaftBF.ClipboardOptions = CType(0, FarPoint.Win.Spread.ClipboardOptions)
        Me.fpsSaftBF.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsSaftBF.EditModeReplace = True
        Me.fpsSaftBF.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsSaftBF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpsSaftBF.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsSaftBF.HorizontalScrollBar.Name = ""
        Me.fpsSaftBF.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer5
        Me.fpsSaftBF.HorizontalScrollBar.TabIndex = 0
        Me.fpsSaftBF.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsSaftBF.Location = New System.Drawing.Point(9, 56)
        Me.fpsSaftBF.Name = "fpsSaftBF"
        NamedStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle5.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle5.Parent = "DataAreaDefault"
        TextCellType3.MaxLength = 32000
        NamedStyle6.CellType = TextCellType3
        NamedStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        NamedStyle6.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle6.Parent = "DataAreaDefault"
        NamedStyle6.Renderer = TextCellType3
        Me.fpsSaftBF.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle5, NamedStyle6})
        Me.fpsSaftBF.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsSaftBF.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsSaftBF_Sheet1})
        Me.fpsSaftBF.Size = New System.Drawing.Size(337, 169)
        Me.fpsSaftBF.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsSaftBF.TabIndex = 25
        Me.fpsSaftBF.TabStripRatio = 0.6R
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpsSaftBF.TextTipAppearance = TipAppearance3
        Me.fpsSaftBF.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsSaftBF.VerticalScrollBar.Name = ""
        Me.fpsSaftBF.VerticalScrollBar.Renderer = DefaultScrollBarRenderer6
        Me.fpsSaftBF.VerticalScrollBar.TabIndex = 1
        Me.fpsSaftBF.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpsSaftBF.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'fpsSaftBF_Sheet1
        '
        Me.fpsSaftBF_Sheet1.Reset()
        Me.fpsSaftBF_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsSaftBF_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsSaftBF_Sheet1.ColumnCount = 5
        Me.fpsSaftBF_Sheet1.RowCount = 1
        Me.fpsSaftBF_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.fpsSaftBF_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsSaftBF_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me.fpsSaftBF_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsSaftBF_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsSaftBF_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsSaftBF_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpsSaftBF_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsSaftBF_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Segment"
        Me.fpsSaftBF_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Bond Fracs"
        Me.fpsSaftBF_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.fpsSaftBF_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsSaftBF_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsSaftBF_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsSaftBF_Sheet1.Columns.Default.Resizable = False
        Me.fpsSaftBF_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsSaftBF_Sheet1.Columns.Default.Width = 64.0!
        Me.fpsSaftBF_Sheet1.Columns.Get(0).Label = "Segment"
        Me.fpsSaftBF_Sheet1.Columns.Get(0).Width = 66.0!
        Me.fpsSaftBF_Sheet1.Columns.Get(1).Label = "Bond Fracs"
        Me.fpsSaftBF_Sheet1.Columns.Get(1).Width = 66.0!
        Me.fpsSaftBF_Sheet1.Columns.Get(2).Width = 66.0!
        Me.fpsSaftBF_Sheet1.Columns.Get(3).Width = 66.0!
        Me.fpsSaftBF_Sheet1.Columns.Get(4).Width = 66.0!
        Me.fpsSaftBF_Sheet1.DefaultStyleName = "Text508634443583505914643"
        Me.fpsSaftBF_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsSaftBF_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsSaftBF_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpsSaftBF_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.fpsSaftBF_Sheet1.RowHeader.Visible = False
        Me.fpsSaftBF_Sheet1.Rows.Default.Height = 15.0!
        Me.fpsSaftBF_Sheet1.Rows.Default.Resizable = False
        Me.fpsSaftBF_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.fpsSaftBF_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsSaftBF_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpsSaftBF_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'fpsConstants
        '
        Me.fpsConstants.AccessibleDescription = ""
        Me.fpsConstants.AllowUndo = False
        Me.fpsConstants.BackColor = System.Drawing.Color.White
        Me.fpsConstants.ClipboardOptions = CType(0, FarPoint.Win.Spread.ClipboardOptions)
        Me.fpsConstants.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsConstants.EditModeReplace = True
        Me.fpsConstants.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsConstants.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpsConstants.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsConstants.HorizontalScrollBar.Name = ""
        Me.fpsConstants.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer7
        Me.fpsConstants.HorizontalScrollBar.TabIndex = 6
        Me.fpsConstants.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.fpsConstants.Location = New System.Drawing.Point(2, 2)
        Me.fpsConstants.Name = "fpsConstants"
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
        Me.fpsConstants.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {NamedStyle7, NamedStyle8, NamedStyle9})
        Me.fpsConstants.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsConstants.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsConstants_Sheet1})
        Me.fpsConstants.Size = New System.Drawing.Size(349, 223)
        Me.fpsConstants.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsConstants.TabIndex = 26
        Me.fpsConstants.TabStripRatio = 0.6R
        TipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpsConstants.TextTipAppearance = TipAppearance4
        Me.fpsConstants.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsConstants.VerticalScrollBar.Name = ""
        Me.fpsConstants.VerticalScrollBar.Renderer = DefaultScrollBarRenderer8
        Me.fpsConstants.VerticalScrollBar.TabIndex = 7
        Me.fpsConstants.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpsConstants.VisualStyles = FarPoint.Win.VisualStyles.On
        '
        'fpsConstants_Sheet1
        '
        Me.fpsConstants_Sheet1.Reset()
        Me.fpsConstants_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.fpsConstants_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsConstants_Sheet1.ColumnCount = 3
        Me.fpsConstants_Sheet1.RowCount = 1
        Me.fpsConstants_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.fpsConstants_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsConstants_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me.fpsConstants_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsConstants_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsConstants_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsConstants_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpsConstants_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Property Name"
        Me.fpsConstants_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Value"
        Me.fpsConstants_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Unit"
        Me.fpsConstants_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.fpsConstants_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsConstants_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsConstants_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsConstants_Sheet1.ColumnHeader.Rows.Get(0).Height = 27.0!
        Me.fpsConstants_Sheet1.Columns.Default.Resizable = False
        Me.fpsConstants_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.None
        Me.fpsConstants_Sheet1.Columns.Default.Width = 64.0!
        Me.fpsConstants_Sheet1.Columns.Get(0).Label = "Property Name"
        Me.fpsConstants_Sheet1.Columns.Get(0).StyleName = "Style1"
        Me.fpsConstants_Sheet1.Columns.Get(0).Width = 150.0!
        Me.fpsConstants_Sheet1.Columns.Get(1).Label = "Value"
        Me.fpsConstants_Sheet1.Columns.Get(1).Width = 85.0!
        Me.fpsConstants_Sheet1.Columns.Get(2).Label = "Unit"
        Me.fpsConstants_Sheet1.Columns.Get(2).StyleName = "Style1"
        Me.fpsConstants_Sheet1.Columns.Get(2).Width = 89.0!
        Me.fpsConstants_Sheet1.DefaultStyleName = "Text508634443566519352143"
        Me.fpsConstants_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsConstants_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsConstants_Sheet1.RowHeader.Columns.Get(0).Width = 19.0!
        Me.fpsConstants_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsConstants_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpsConstants_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.fpsConstants_Sheet1.RowHeader.Visible = False
        Me.fpsConstants_Sheet1.Rows.Default.Height = 15.0!
        Me.fpsConstants_Sheet1.Rows.Default.Resizable = False
        Me.fpsConstants_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.fpsConstants_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsConstants_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpsConstants_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmCompData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(365, 323)
        Me.Controls.Add(Me.fraConstants)
        Me.Controls.Add(Me.fraSaftBF)
        Me.Controls.Add(Me.fraTemperature)
        Me.Controls.Add(Me.fraUnifac)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.CmdUnit)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtComponentName)
        Me.Controls.Add(Me.lblComponentName)
        Me.Controls.Add(Me.lblproptype)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(166, 122)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCompData"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Pure Component Data"
        Me.fraSaftBF.ResumeLayout(False)
        Me.fraTemperature.ResumeLayout(False)
        Me.fraTemperature.PerformLayout()
        Me.fraConstants.ResumeLayout(False)
        Me.fraUnifac.ResumeLayout(False)
        CType(Me.fpsUnifac, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsUnifac_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsCoefficients, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsCoefficients_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsSaftBF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsSaftBF_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsConstants, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsConstants_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fpsUnifac As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsUnifac_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents fpsCoefficients As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsCoefficients_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents fpsSaftBF As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsSaftBF_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents fpsConstants As FarPoint.Win.Spread.FpSpread
    Friend WithEvents fpsConstants_Sheet1 As FarPoint.Win.Spread.SheetView
#End Region
End Class
