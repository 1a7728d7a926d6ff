<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPureCompData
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
	Public WithEvents lstComponents As System.Windows.Forms.ListBox
	Public WithEvents lstProperties As System.Windows.Forms.ListBox
	Public WithEvents lblProperty As System.Windows.Forms.Label
	Public WithEvents lblComponents As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdWriteToOutput = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lstComponents = New System.Windows.Forms.ListBox
        Me.lstProperties = New System.Windows.Forms.ListBox
        Me.lblProperty = New System.Windows.Forms.Label
        Me.lblComponents = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdWriteToOutput
        '
        Me.cmdWriteToOutput.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWriteToOutput.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWriteToOutput.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWriteToOutput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWriteToOutput.Location = New System.Drawing.Point(81, 400)
        Me.cmdWriteToOutput.Name = "cmdWriteToOutput"
        Me.cmdWriteToOutput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWriteToOutput.Size = New System.Drawing.Size(113, 25)
        Me.cmdWriteToOutput.TabIndex = 3
        Me.cmdWriteToOutput.Text = "&Write to Output"
        Me.cmdWriteToOutput.UseVisualStyleBackColor = False
        '
        'cmdEdit
        '
        Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEdit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEdit.Location = New System.Drawing.Point(6, 400)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEdit.Size = New System.Drawing.Size(69, 25)
        Me.cmdEdit.TabIndex = 2
        Me.cmdEdit.Text = "&Edit"
        Me.cmdEdit.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(200, 400)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(69, 25)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lstComponents
        '
        Me.lstComponents.BackColor = System.Drawing.SystemColors.Window
        Me.lstComponents.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstComponents.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstComponents.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstComponents.ItemHeight = 16
        Me.lstComponents.Location = New System.Drawing.Point(6, 18)
        Me.lstComponents.Name = "lstComponents"
        Me.lstComponents.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstComponents.Size = New System.Drawing.Size(269, 100)
        Me.lstComponents.TabIndex = 0
        '
        'lstProperties
        '
        Me.lstProperties.BackColor = System.Drawing.SystemColors.Window
        Me.lstProperties.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstProperties.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstProperties.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstProperties.ItemHeight = 16
        Me.lstProperties.Location = New System.Drawing.Point(6, 160)
        Me.lstProperties.Name = "lstProperties"
        Me.lstProperties.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstProperties.Size = New System.Drawing.Size(269, 228)
        Me.lstProperties.TabIndex = 1
        '
        'lblProperty
        '
        Me.lblProperty.BackColor = System.Drawing.Color.Transparent
        Me.lblProperty.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProperty.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProperty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProperty.Location = New System.Drawing.Point(8, 136)
        Me.lblProperty.Name = "lblProperty"
        Me.lblProperty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProperty.Size = New System.Drawing.Size(153, 17)
        Me.lblProperty.TabIndex = 6
        Me.lblProperty.Text = "Select Property:"
        '
        'lblComponents
        '
        Me.lblComponents.BackColor = System.Drawing.Color.Transparent
        Me.lblComponents.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComponents.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComponents.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblComponents.Location = New System.Drawing.Point(6, 4)
        Me.lblComponents.Name = "lblComponents"
        Me.lblComponents.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComponents.Size = New System.Drawing.Size(153, 17)
        Me.lblComponents.TabIndex = 5
        Me.lblComponents.Text = "Select Component:"
        '
        'frmPureCompData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(282, 434)
        Me.Controls.Add(Me.cmdWriteToOutput)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lstComponents)
        Me.Controls.Add(Me.lstProperties)
        Me.Controls.Add(Me.lblProperty)
        Me.Controls.Add(Me.lblComponents)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(88, 47)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPureCompData"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Pure Component Data"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
