<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmBIPData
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
	Public WithEvents cmdWriteToOutput As System.Windows.Forms.Button
	Public WithEvents cmdEdit As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents lstBIPsets As System.Windows.Forms.ListBox
	Public WithEvents lblBIPsets As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdWriteToOutput = New System.Windows.Forms.Button
		Me.cmdEdit = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.lstBIPsets = New System.Windows.Forms.ListBox
		Me.lblBIPsets = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.cmdWriteToOutput.BackColor = System.Drawing.SystemColors.Control
		Me.cmdWriteToOutput.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdWriteToOutput.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdWriteToOutput.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdWriteToOutput.Location = New System.Drawing.Point(94, 97)
		Me.cmdWriteToOutput.Name = "cmdWriteToOutput"
		Me.cmdWriteToOutput.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdWriteToOutput.Size = New System.Drawing.Size(125, 25)
		Me.cmdWriteToOutput.TabIndex = 2
		Me.cmdWriteToOutput.Text = "&Write to Output"
		Me.cmdWriteToOutput.UseVisualStyleBackColor = False
		Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEdit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEdit.Location = New System.Drawing.Point(11, 97)
		Me.cmdEdit.Name = "cmdEdit"
		Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEdit.Size = New System.Drawing.Size(73, 25)
		Me.cmdEdit.TabIndex = 1
		Me.cmdEdit.Text = "&Edit"
		Me.cmdEdit.UseVisualStyleBackColor = False
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(229, 97)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(73, 25)
		Me.cmdClose.TabIndex = 3
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		Me.lstBIPsets.BackColor = System.Drawing.SystemColors.Window
		Me.lstBIPsets.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lstBIPsets.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstBIPsets.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstBIPsets.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstBIPsets.ItemHeight = 14
		Me.lstBIPsets.Location = New System.Drawing.Point(12, 20)
		Me.lstBIPsets.Name = "lstBIPsets"
		Me.lstBIPsets.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstBIPsets.Size = New System.Drawing.Size(290, 58)
		Me.lstBIPsets.TabIndex = 0
		Me.lblBIPsets.BackColor = System.Drawing.Color.Transparent
		Me.lblBIPsets.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBIPsets.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBIPsets.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblBIPsets.Location = New System.Drawing.Point(4, 4)
		Me.lblBIPsets.Name = "lblBIPsets"
		Me.lblBIPsets.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBIPsets.Size = New System.Drawing.Size(153, 17)
		Me.lblBIPsets.TabIndex = 4
		Me.lblBIPsets.Text = "Select BIP dataset:"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(314, 140)
		Me.Controls.Add(Me.cmdWriteToOutput)
		Me.Controls.Add(Me.cmdEdit)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.lstBIPsets)
		Me.Controls.Add(Me.lblBIPsets)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(173, 136)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmBIPData"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Show BIP Values"
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
