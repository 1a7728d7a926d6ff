<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmFixPhase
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
    Public WithEvents cboBasis As System.Windows.Forms.ComboBox
    Public WithEvents _optSolnType_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optSolnType_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optSolnType_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optSolnType_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optSolnType_4 As System.Windows.Forms.RadioButton
    Public WithEvents _optSolnType_5 As System.Windows.Forms.RadioButton
    Public WithEvents fraTypeOfSoln As System.Windows.Forms.GroupBox
    Public WithEvents txtFPFrac As System.Windows.Forms.TextBox
    Public WithEvents cmdDoFlash As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cboPhases As System.Windows.Forms.ComboBox
    Public WithEvents lblSelectBasis As System.Windows.Forms.Label
    Public WithEvents lblSelPD As System.Windows.Forms.Label
    Public WithEvents lblSelFrac As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cboBasis = New System.Windows.Forms.ComboBox
        Me.fraTypeOfSoln = New System.Windows.Forms.GroupBox
        Me._optSolnType_0 = New System.Windows.Forms.RadioButton
        Me._optSolnType_1 = New System.Windows.Forms.RadioButton
        Me._optSolnType_2 = New System.Windows.Forms.RadioButton
        Me._optSolnType_3 = New System.Windows.Forms.RadioButton
        Me._optSolnType_4 = New System.Windows.Forms.RadioButton
        Me._optSolnType_5 = New System.Windows.Forms.RadioButton
        Me.txtFPFrac = New System.Windows.Forms.TextBox
        Me.cmdDoFlash = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cboPhases = New System.Windows.Forms.ComboBox
        Me.lblSelectBasis = New System.Windows.Forms.Label
        Me.lblSelPD = New System.Windows.Forms.Label
        Me.lblSelFrac = New System.Windows.Forms.Label
        Me.optSolnType = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.fraTypeOfSoln.SuspendLayout()
        CType(Me.optSolnType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboBasis
        '
        Me.cboBasis.BackColor = System.Drawing.SystemColors.Window
        Me.cboBasis.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBasis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBasis.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBasis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBasis.Location = New System.Drawing.Point(165, 69)
        Me.cboBasis.Name = "cboBasis"
        Me.cboBasis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBasis.Size = New System.Drawing.Size(201, 22)
        Me.cboBasis.TabIndex = 2
        '
        'fraTypeOfSoln
        '
        Me.fraTypeOfSoln.BackColor = System.Drawing.SystemColors.Control
        Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_5)
        Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_2)
        Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_0)
        Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_1)
        Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_3)
        Me.fraTypeOfSoln.Controls.Add(Me._optSolnType_4)
        Me.fraTypeOfSoln.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTypeOfSoln.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTypeOfSoln.Location = New System.Drawing.Point(6, 4)
        Me.fraTypeOfSoln.Name = "fraTypeOfSoln"
        Me.fraTypeOfSoln.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTypeOfSoln.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTypeOfSoln.Size = New System.Drawing.Size(153, 167)
        Me.fraTypeOfSoln.TabIndex = 0
        Me.fraTypeOfSoln.TabStop = False
        Me.fraTypeOfSoln.Text = "Type of solution"
        '
        '_optSolnType_0
        '
        Me._optSolnType_0.BackColor = System.Drawing.SystemColors.Control
        Me._optSolnType_0.Checked = True
        Me._optSolnType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSolnType_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSolnType_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSolnType.SetIndex(Me._optSolnType_0, CType(0, Short))
        Me._optSolnType_0.Location = New System.Drawing.Point(9, 24)
        Me._optSolnType_0.Name = "_optSolnType_0"
        Me._optSolnType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSolnType_0.Size = New System.Drawing.Size(117, 18)
        Me._optSolnType_0.TabIndex = 0
        Me._optSolnType_0.TabStop = True
        Me._optSolnType_0.Tag = "Normal"
        Me._optSolnType_0.Text = "Normal"
        Me._optSolnType_0.UseVisualStyleBackColor = False
        '
        '_optSolnType_1
        '
        Me._optSolnType_1.BackColor = System.Drawing.SystemColors.Control
        Me._optSolnType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSolnType_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSolnType_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSolnType.SetIndex(Me._optSolnType_1, CType(1, Short))
        Me._optSolnType_1.Location = New System.Drawing.Point(4, 48)
        Me._optSolnType_1.Name = "_optSolnType_1"
        Me._optSolnType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSolnType_1.Size = New System.Drawing.Size(121, 17)
        Me._optSolnType_1.TabIndex = 1
        Me._optSolnType_1.TabStop = True
        Me._optSolnType_1.Tag = "Lower normal"
        Me._optSolnType_1.Text = "Lower normal"
        Me._optSolnType_1.UseVisualStyleBackColor = False
        Me._optSolnType_1.Visible = False
        '
        '_optSolnType_2
        '
        Me._optSolnType_2.BackColor = System.Drawing.SystemColors.Control
        Me._optSolnType_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSolnType_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSolnType_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSolnType.SetIndex(Me._optSolnType_2, CType(2, Short))
        Me._optSolnType_2.Location = New System.Drawing.Point(9, 54)
        Me._optSolnType_2.Name = "_optSolnType_2"
        Me._optSolnType_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSolnType_2.Size = New System.Drawing.Size(138, 20)
        Me._optSolnType_2.TabIndex = 2
        Me._optSolnType_2.TabStop = True
        Me._optSolnType_2.Tag = "Upper retrograde"
        Me._optSolnType_2.Text = "Upper retrograde"
        Me._optSolnType_2.UseVisualStyleBackColor = False
        '
        '_optSolnType_3
        '
        Me._optSolnType_3.BackColor = System.Drawing.SystemColors.Control
        Me._optSolnType_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSolnType_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSolnType_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSolnType.SetIndex(Me._optSolnType_3, CType(3, Short))
        Me._optSolnType_3.Location = New System.Drawing.Point(4, 96)
        Me._optSolnType_3.Name = "_optSolnType_3"
        Me._optSolnType_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSolnType_3.Size = New System.Drawing.Size(121, 18)
        Me._optSolnType_3.TabIndex = 3
        Me._optSolnType_3.TabStop = True
        Me._optSolnType_3.Tag = "Upper normal"
        Me._optSolnType_3.Text = "Upper normal"
        Me._optSolnType_3.UseVisualStyleBackColor = False
        Me._optSolnType_3.Visible = False
        '
        '_optSolnType_4
        '
        Me._optSolnType_4.BackColor = System.Drawing.SystemColors.Control
        Me._optSolnType_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSolnType_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSolnType_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSolnType.SetIndex(Me._optSolnType_4, CType(4, Short))
        Me._optSolnType_4.Location = New System.Drawing.Point(4, 120)
        Me._optSolnType_4.Name = "_optSolnType_4"
        Me._optSolnType_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSolnType_4.Size = New System.Drawing.Size(138, 18)
        Me._optSolnType_4.TabIndex = 4
        Me._optSolnType_4.TabStop = True
        Me._optSolnType_4.Tag = "Lower retrograde"
        Me._optSolnType_4.Text = "Lower retrograde"
        Me._optSolnType_4.UseVisualStyleBackColor = False
        Me._optSolnType_4.Visible = False
        '
        '_optSolnType_5
        '
        Me._optSolnType_5.BackColor = System.Drawing.SystemColors.Control
        Me._optSolnType_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSolnType_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optSolnType_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSolnType.SetIndex(Me._optSolnType_5, CType(5, Short))
        Me._optSolnType_5.Location = New System.Drawing.Point(9, 84)
        Me._optSolnType_5.Name = "_optSolnType_5"
        Me._optSolnType_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSolnType_5.Size = New System.Drawing.Size(109, 17)
        Me._optSolnType_5.TabIndex = 5
        Me._optSolnType_5.TabStop = True
        Me._optSolnType_5.Tag = "Unspecified"
        Me._optSolnType_5.Text = "Unspecified"
        Me._optSolnType_5.UseVisualStyleBackColor = False
        '
        'txtFPFrac
        '
        Me.txtFPFrac.AcceptsReturn = True
        Me.txtFPFrac.BackColor = System.Drawing.SystemColors.Window
        Me.txtFPFrac.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFPFrac.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFPFrac.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFPFrac.Location = New System.Drawing.Point(165, 116)
        Me.txtFPFrac.MaxLength = 0
        Me.txtFPFrac.Name = "txtFPFrac"
        Me.txtFPFrac.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFPFrac.Size = New System.Drawing.Size(201, 20)
        Me.txtFPFrac.TabIndex = 3
        '
        'cmdDoFlash
        '
        Me.cmdDoFlash.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDoFlash.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDoFlash.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDoFlash.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDoFlash.Location = New System.Drawing.Point(165, 148)
        Me.cmdDoFlash.Name = "cmdDoFlash"
        Me.cmdDoFlash.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDoFlash.Size = New System.Drawing.Size(89, 23)
        Me.cmdDoFlash.TabIndex = 4
        Me.cmdDoFlash.Text = "Do flash"
        Me.cmdDoFlash.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(277, 148)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(89, 23)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cboPhases
        '
        Me.cboPhases.BackColor = System.Drawing.SystemColors.Window
        Me.cboPhases.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPhases.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPhases.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPhases.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPhases.Location = New System.Drawing.Point(165, 22)
        Me.cboPhases.Name = "cboPhases"
        Me.cboPhases.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPhases.Size = New System.Drawing.Size(201, 22)
        Me.cboPhases.TabIndex = 1
        '
        'lblSelectBasis
        '
        Me.lblSelectBasis.BackColor = System.Drawing.Color.Transparent
        Me.lblSelectBasis.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelectBasis.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectBasis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSelectBasis.Location = New System.Drawing.Point(165, 53)
        Me.lblSelectBasis.Name = "lblSelectBasis"
        Me.lblSelectBasis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelectBasis.Size = New System.Drawing.Size(233, 17)
        Me.lblSelectBasis.TabIndex = 12
        Me.lblSelectBasis.Text = "Select basis"
        '
        'lblSelPD
        '
        Me.lblSelPD.BackColor = System.Drawing.Color.Transparent
        Me.lblSelPD.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelPD.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelPD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSelPD.Location = New System.Drawing.Point(165, 4)
        Me.lblSelPD.Name = "lblSelPD"
        Me.lblSelPD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelPD.Size = New System.Drawing.Size(137, 19)
        Me.lblSelPD.TabIndex = 11
        Me.lblSelPD.Text = "Select phase"
        '
        'lblSelFrac
        '
        Me.lblSelFrac.BackColor = System.Drawing.Color.Transparent
        Me.lblSelFrac.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelFrac.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelFrac.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSelFrac.Location = New System.Drawing.Point(165, 98)
        Me.lblSelFrac.Name = "lblSelFrac"
        Me.lblSelFrac.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelFrac.Size = New System.Drawing.Size(233, 17)
        Me.lblSelFrac.TabIndex = 13
        Me.lblSelFrac.Text = "Enter phase fraction (0 to 1)"
        '
        'frmFixPhase
        '
        Me.AcceptButton = Me.cmdDoFlash
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(394, 179)
        Me.Controls.Add(Me.cboBasis)
        Me.Controls.Add(Me.fraTypeOfSoln)
        Me.Controls.Add(Me.txtFPFrac)
        Me.Controls.Add(Me.cmdDoFlash)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cboPhases)
        Me.Controls.Add(Me.lblSelectBasis)
        Me.Controls.Add(Me.lblSelPD)
        Me.Controls.Add(Me.lblSelFrac)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(143, 103)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFixPhase"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Fixed Phase Fraction Flash - at specified X"
        Me.fraTypeOfSoln.ResumeLayout(False)
        CType(Me.optSolnType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents optSolnType As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
#End Region
End Class
