<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPhEnvLegend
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents txtColor As System.Windows.Forms.TextBox
	Public WithEvents cboPointStyle As System.Windows.Forms.ComboBox
	Public WithEvents cmdColor As System.Windows.Forms.Button
	Public WithEvents cmdApply As System.Windows.Forms.Button
	Public WithEvents cboLineStyle As System.Windows.Forms.ComboBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents CmdOk As System.Windows.Forms.Button
	Public WithEvents txtLegend As System.Windows.Forms.TextBox
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents lblStyle As System.Windows.Forms.Label
	Public WithEvents lblColor As System.Windows.Forms.Label
	Public WithEvents lblLegend As System.Windows.Forms.Label
	Public WithEvents lblGraphNo As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtColor = New System.Windows.Forms.TextBox()
        Me.cboPointStyle = New System.Windows.Forms.ComboBox()
        Me.cmdColor = New System.Windows.Forms.Button()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cboLineStyle = New System.Windows.Forms.ComboBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.txtLegend = New System.Windows.Forms.TextBox()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblStyle = New System.Windows.Forms.Label()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.lblLegend = New System.Windows.Forms.Label()
        Me.lblGraphNo = New System.Windows.Forms.Label()
        Me.NUpDnGraphNo = New System.Windows.Forms.NumericUpDown()
        Me.NUpDnLineWidth = New System.Windows.Forms.NumericUpDown()
        CType(Me.NUpDnGraphNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnLineWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtColor
        '
        Me.txtColor.AcceptsReturn = True
        Me.txtColor.BackColor = System.Drawing.SystemColors.Window
        Me.txtColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtColor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtColor.Enabled = False
        Me.txtColor.Font = New System.Drawing.Font("Arial", 2.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtColor.Location = New System.Drawing.Point(156, 97)
        Me.txtColor.MaxLength = 0
        Me.txtColor.Name = "txtColor"
        Me.txtColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtColor.Size = New System.Drawing.Size(36, 11)
        Me.txtColor.TabIndex = 0
        '
        'cboPointStyle
        '
        Me.cboPointStyle.BackColor = System.Drawing.SystemColors.Window
        Me.cboPointStyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPointStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPointStyle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPointStyle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPointStyle.Location = New System.Drawing.Point(110, 120)
        Me.cboPointStyle.Name = "cboPointStyle"
        Me.cboPointStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPointStyle.Size = New System.Drawing.Size(93, 22)
        Me.cboPointStyle.TabIndex = 3
        '
        'cmdColor
        '
        Me.cmdColor.BackColor = System.Drawing.SystemColors.Control
        Me.cmdColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdColor.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColor.Location = New System.Drawing.Point(110, 93)
        Me.cmdColor.Name = "cmdColor"
        Me.cmdColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdColor.Size = New System.Drawing.Size(91, 20)
        Me.cmdColor.TabIndex = 2
        Me.cmdColor.Text = " . . .            "
        Me.cmdColor.UseVisualStyleBackColor = False
        '
        'cmdApply
        '
        Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApply.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApply.Location = New System.Drawing.Point(294, 84)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(75, 22)
        Me.cmdApply.TabIndex = 7
        Me.cmdApply.Text = "&Apply"
        Me.cmdApply.UseVisualStyleBackColor = False
        '
        'cboLineStyle
        '
        Me.cboLineStyle.BackColor = System.Drawing.SystemColors.Window
        Me.cboLineStyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLineStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineStyle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLineStyle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLineStyle.Location = New System.Drawing.Point(110, 120)
        Me.cboLineStyle.Name = "cboLineStyle"
        Me.cboLineStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLineStyle.Size = New System.Drawing.Size(93, 22)
        Me.cboLineStyle.TabIndex = 3
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(294, 48)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(75, 22)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'CmdOk
        '
        Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOk.Location = New System.Drawing.Point(294, 14)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOk.Size = New System.Drawing.Size(75, 22)
        Me.CmdOk.TabIndex = 5
        Me.CmdOk.Text = "OK"
        Me.CmdOk.UseVisualStyleBackColor = False
        '
        'txtLegend
        '
        Me.txtLegend.AcceptsReturn = True
        Me.txtLegend.BackColor = System.Drawing.SystemColors.Window
        Me.txtLegend.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLegend.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLegend.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLegend.Location = New System.Drawing.Point(110, 36)
        Me.txtLegend.MaxLength = 80
        Me.txtLegend.Multiline = True
        Me.txtLegend.Name = "txtLegend"
        Me.txtLegend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLegend.Size = New System.Drawing.Size(171, 49)
        Me.txtLegend.TabIndex = 1
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(294, 116)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(75, 22)
        Me.cmdDelete.TabIndex = 8
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(208, 124)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Width"
        '
        'lblStyle
        '
        Me.lblStyle.BackColor = System.Drawing.SystemColors.Control
        Me.lblStyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStyle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStyle.Location = New System.Drawing.Point(19, 124)
        Me.lblStyle.Name = "lblStyle"
        Me.lblStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStyle.Size = New System.Drawing.Size(87, 17)
        Me.lblStyle.TabIndex = 16
        Me.lblStyle.Text = "Style"
        Me.lblStyle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColor
        '
        Me.lblColor.BackColor = System.Drawing.SystemColors.Control
        Me.lblColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColor.Location = New System.Drawing.Point(19, 95)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColor.Size = New System.Drawing.Size(87, 17)
        Me.lblColor.TabIndex = 14
        Me.lblColor.Text = "Colour"
        Me.lblColor.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLegend
        '
        Me.lblLegend.BackColor = System.Drawing.SystemColors.Control
        Me.lblLegend.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLegend.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLegend.Location = New System.Drawing.Point(21, 39)
        Me.lblLegend.Name = "lblLegend"
        Me.lblLegend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLegend.Size = New System.Drawing.Size(85, 17)
        Me.lblLegend.TabIndex = 13
        Me.lblLegend.Text = "Legend"
        Me.lblLegend.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblGraphNo
        '
        Me.lblGraphNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblGraphNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGraphNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGraphNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGraphNo.Location = New System.Drawing.Point(19, 14)
        Me.lblGraphNo.Name = "lblGraphNo"
        Me.lblGraphNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGraphNo.Size = New System.Drawing.Size(87, 17)
        Me.lblGraphNo.TabIndex = 12
        Me.lblGraphNo.Text = "Graph number"
        Me.lblGraphNo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NUpDnGraphNo
        '
        Me.NUpDnGraphNo.Location = New System.Drawing.Point(110, 12)
        Me.NUpDnGraphNo.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnGraphNo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnGraphNo.Name = "NUpDnGraphNo"
        Me.NUpDnGraphNo.Size = New System.Drawing.Size(44, 20)
        Me.NUpDnGraphNo.TabIndex = 0
        Me.NUpDnGraphNo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUpDnLineWidth
        '
        Me.NUpDnLineWidth.Location = New System.Drawing.Point(240, 120)
        Me.NUpDnLineWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnLineWidth.Name = "NUpDnLineWidth"
        Me.NUpDnLineWidth.Size = New System.Drawing.Size(42, 20)
        Me.NUpDnLineWidth.TabIndex = 4
        Me.NUpDnLineWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'frmPhEnvLegend
        '
        Me.AcceptButton = Me.CmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(382, 156)
        Me.ControlBox = False
        Me.Controls.Add(Me.NUpDnLineWidth)
        Me.Controls.Add(Me.NUpDnGraphNo)
        Me.Controls.Add(Me.txtColor)
        Me.Controls.Add(Me.cboPointStyle)
        Me.Controls.Add(Me.cmdColor)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.cboLineStyle)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.txtLegend)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblStyle)
        Me.Controls.Add(Me.lblColor)
        Me.Controls.Add(Me.lblLegend)
        Me.Controls.Add(Me.lblGraphNo)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(236, 154)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPhEnvLegend"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Options"
        CType(Me.NUpDnGraphNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnLineWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NUpDnGraphNo As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUpDnLineWidth As System.Windows.Forms.NumericUpDown
#End Region 
End Class
