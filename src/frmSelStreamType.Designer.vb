<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSelStreamType
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	Public WithEvents cmdSelectStreamType As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents lstStreamTypes As System.Windows.Forms.ListBox
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdSelectStreamType = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lstStreamTypes = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'cmdSelectStreamType
        '
        Me.cmdSelectStreamType.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectStreamType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectStreamType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelectStreamType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectStreamType.Location = New System.Drawing.Point(42, 180)
        Me.cmdSelectStreamType.Name = "cmdSelectStreamType"
        Me.cmdSelectStreamType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectStreamType.Size = New System.Drawing.Size(127, 22)
        Me.cmdSelectStreamType.TabIndex = 4
        Me.cmdSelectStreamType.Text = "&Select Stream Type"
        Me.cmdSelectStreamType.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(176, 180)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(55, 22)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lstStreamTypes
        '
        Me.lstStreamTypes.BackColor = System.Drawing.SystemColors.Window
        Me.lstStreamTypes.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstStreamTypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstStreamTypes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstStreamTypes.Location = New System.Drawing.Point(10, 8)
        Me.lstStreamTypes.Name = "lstStreamTypes"
        Me.lstStreamTypes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstStreamTypes.Size = New System.Drawing.Size(253, 160)
        Me.lstStreamTypes.TabIndex = 3
        '
        'frmSelStreamType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(275, 209)
        Me.Controls.Add(Me.cmdSelectStreamType)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lstStreamTypes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelStreamType"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Select Active Stream Type"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
