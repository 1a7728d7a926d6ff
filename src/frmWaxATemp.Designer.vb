<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmWaxATemp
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
    Public WithEvents cboPercent As System.Windows.Forms.ComboBox
    Public WithEvents lblComment As System.Windows.Forms.Label
    Public WithEvents frmDefaults As System.Windows.Forms.GroupBox
    Public WithEvents txtWATFrac As System.Windows.Forms.TextBox
    Public WithEvents cmdCalculate As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents lblSelFrac As Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cboPercent = New System.Windows.Forms.ComboBox()
        Me.frmDefaults = New System.Windows.Forms.GroupBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.txtWATFrac = New System.Windows.Forms.TextBox()
        Me.cmdCalculate = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblSelFrac = New System.Windows.Forms.Label()
        Me.frmDefaults.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboPercent
        '
        Me.cboPercent.BackColor = System.Drawing.SystemColors.Window
        Me.cboPercent.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPercent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPercent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPercent.Location = New System.Drawing.Point(128, 55)
        Me.cboPercent.Name = "cboPercent"
        Me.cboPercent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPercent.Size = New System.Drawing.Size(93, 24)
        Me.cboPercent.TabIndex = 1
        Me.cboPercent.Text = "Mass percent"
        '
        'frmDefaults
        '
        Me.frmDefaults.BackColor = System.Drawing.SystemColors.Control
        Me.frmDefaults.Controls.Add(Me.lblComment)
        Me.frmDefaults.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmDefaults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmDefaults.Location = New System.Drawing.Point(8, 92)
        Me.frmDefaults.Name = "frmDefaults"
        Me.frmDefaults.Padding = New System.Windows.Forms.Padding(0)
        Me.frmDefaults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmDefaults.Size = New System.Drawing.Size(371, 65)
        Me.frmDefaults.TabIndex = 2
        Me.frmDefaults.TabStop = False
        '
        'lblComment
        '
        Me.lblComment.BackColor = System.Drawing.Color.Transparent
        Me.lblComment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComment.Location = New System.Drawing.Point(1, 12)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComment.Size = New System.Drawing.Size(346, 56)
        Me.lblComment.TabIndex = 0
        Me.lblComment.Text = "Suggested defaults are ...."
        '
        'txtWATFrac
        '
        Me.txtWATFrac.AcceptsReturn = True
        Me.txtWATFrac.BackColor = System.Drawing.SystemColors.Window
        Me.txtWATFrac.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWATFrac.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWATFrac.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWATFrac.Location = New System.Drawing.Point(8, 56)
        Me.txtWATFrac.MaxLength = 0
        Me.txtWATFrac.Name = "txtWATFrac"
        Me.txtWATFrac.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWATFrac.Size = New System.Drawing.Size(109, 23)
        Me.txtWATFrac.TabIndex = 0
        Me.txtWATFrac.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdCalculate
        '
        Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalculate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalculate.Location = New System.Drawing.Point(178, 163)
        Me.cmdCalculate.Name = "cmdCalculate"
        Me.cmdCalculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalculate.Size = New System.Drawing.Size(89, 23)
        Me.cmdCalculate.TabIndex = 3
        Me.cmdCalculate.Text = "Calculate WAT"
        Me.cmdCalculate.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(290, 163)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(89, 23)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lblSelFrac
        '
        Me.lblSelFrac.BackColor = System.Drawing.Color.Transparent
        Me.lblSelFrac.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelFrac.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelFrac.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSelFrac.Location = New System.Drawing.Point(8, 12)
        Me.lblSelFrac.Name = "lblSelFrac"
        Me.lblSelFrac.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelFrac.Size = New System.Drawing.Size(371, 35)
        Me.lblSelFrac.TabIndex = 3
        Me.lblSelFrac.Text = "Percent of wax phase to liquid (+wax) corresponding to observed WAT."
        '
        'frmWaxATemp
        '
        Me.AcceptButton = Me.cmdCalculate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(389, 196)
        Me.Controls.Add(Me.cboPercent)
        Me.Controls.Add(Me.frmDefaults)
        Me.Controls.Add(Me.txtWATFrac)
        Me.Controls.Add(Me.cmdCalculate)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblSelFrac)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(143, 103)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWaxATemp"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Wax Appearance Temperature Calculator"
        Me.frmDefaults.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
