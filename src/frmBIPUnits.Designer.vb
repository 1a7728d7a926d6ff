<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmBIPUnits
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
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
	Public WithEvents CmdCancel As System.Windows.Forms.Button
	Public WithEvents CmdOK As System.Windows.Forms.Button
	Public WithEvents _optUnit_4 As System.Windows.Forms.RadioButton
	Public WithEvents _optUnit_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optUnit_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optUnit_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optUnit_0 As System.Windows.Forms.RadioButton
	Public WithEvents optUnit As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.CmdCancel = New System.Windows.Forms.Button
		Me.CmdOK = New System.Windows.Forms.Button
		Me._optUnit_4 = New System.Windows.Forms.RadioButton
		Me._optUnit_3 = New System.Windows.Forms.RadioButton
		Me._optUnit_2 = New System.Windows.Forms.RadioButton
		Me._optUnit_1 = New System.Windows.Forms.RadioButton
		Me._optUnit_0 = New System.Windows.Forms.RadioButton
		Me.optUnit = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		CType(Me.optUnit, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'CmdCancel
		'
		Me.CmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.CmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdCancel.Location = New System.Drawing.Point(164, 160)
		Me.CmdCancel.Name = "CmdCancel"
		Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdCancel.Size = New System.Drawing.Size(73, 25)
		Me.CmdCancel.TabIndex = 6
		Me.CmdCancel.Text = "Cancel"
		Me.CmdCancel.UseVisualStyleBackColor = False
		'
		'CmdOK
		'
		Me.CmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOK.Location = New System.Drawing.Point(28, 160)
		Me.CmdOK.Name = "CmdOK"
		Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOK.Size = New System.Drawing.Size(73, 25)
		Me.CmdOK.TabIndex = 5
		Me.CmdOK.Text = "OK"
		Me.CmdOK.UseVisualStyleBackColor = False
		'
		'_optUnit_4
		'
		Me._optUnit_4.BackColor = System.Drawing.SystemColors.Control
		Me._optUnit_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optUnit_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optUnit_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUnit.SetIndex(Me._optUnit_4, CType(4, Short))
		Me._optUnit_4.Location = New System.Drawing.Point(56, 111)
		Me._optUnit_4.Name = "_optUnit_4"
		Me._optUnit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optUnit_4.Size = New System.Drawing.Size(144, 18)
		Me._optUnit_4.TabIndex = 4
		Me._optUnit_4.TabStop = True
		Me._optUnit_4.Text = """Aspen"" format"
		Me._optUnit_4.UseVisualStyleBackColor = False
		'
		'_optUnit_3
		'
		Me._optUnit_3.BackColor = System.Drawing.SystemColors.Control
		Me._optUnit_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optUnit_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optUnit_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUnit.SetIndex(Me._optUnit_3, CType(3, Short))
		Me._optUnit_3.Location = New System.Drawing.Point(56, 87)
		Me._optUnit_3.Name = "_optUnit_3"
		Me._optUnit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optUnit_3.Size = New System.Drawing.Size(165, 18)
		Me._optUnit_3.TabIndex = 3
		Me._optUnit_3.TabStop = True
		Me._optUnit_3.Text = "dimensionless"
		Me._optUnit_3.UseVisualStyleBackColor = False
		'
		'_optUnit_2
		'
		Me._optUnit_2.BackColor = System.Drawing.SystemColors.Control
		Me._optUnit_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optUnit_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optUnit_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUnit.SetIndex(Me._optUnit_2, CType(2, Short))
		Me._optUnit_2.Location = New System.Drawing.Point(56, 64)
		Me._optUnit_2.Name = "_optUnit_2"
		Me._optUnit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optUnit_2.Size = New System.Drawing.Size(65, 17)
		Me._optUnit_2.TabIndex = 2
		Me._optUnit_2.TabStop = True
		Me._optUnit_2.Text = "K"
		Me._optUnit_2.UseVisualStyleBackColor = False
		'
		'_optUnit_1
		'
		Me._optUnit_1.BackColor = System.Drawing.SystemColors.Control
		Me._optUnit_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optUnit_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optUnit_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUnit.SetIndex(Me._optUnit_1, CType(1, Short))
		Me._optUnit_1.Location = New System.Drawing.Point(56, 40)
		Me._optUnit_1.Name = "_optUnit_1"
		Me._optUnit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optUnit_1.Size = New System.Drawing.Size(120, 18)
		Me._optUnit_1.TabIndex = 1
		Me._optUnit_1.TabStop = True
		Me._optUnit_1.Text = "cal/mol"
		Me._optUnit_1.UseVisualStyleBackColor = False
		'
		'_optUnit_0
		'
		Me._optUnit_0.BackColor = System.Drawing.SystemColors.Control
		Me._optUnit_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optUnit_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optUnit_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUnit.SetIndex(Me._optUnit_0, CType(0, Short))
		Me._optUnit_0.Location = New System.Drawing.Point(56, 16)
		Me._optUnit_0.Name = "_optUnit_0"
		Me._optUnit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optUnit_0.Size = New System.Drawing.Size(120, 18)
		Me._optUnit_0.TabIndex = 0
		Me._optUnit_0.TabStop = True
		Me._optUnit_0.Text = "J/mol"
		Me._optUnit_0.UseVisualStyleBackColor = False
		'
		'frmBIPUnits
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.CmdCancel
		Me.ClientSize = New System.Drawing.Size(265, 191)
		Me.Controls.Add(CmdCancel)
		Me.Controls.Add(CmdOK)
		Me.Controls.Add(_optUnit_4)
		Me.Controls.Add(_optUnit_3)
		Me.Controls.Add(_optUnit_2)
		Me.Controls.Add(_optUnit_1)
		Me.Controls.Add(_optUnit_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmBIPUnits"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.Text = "Activity Coefficient BIP Units"
		CType(Me.optUnit, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
