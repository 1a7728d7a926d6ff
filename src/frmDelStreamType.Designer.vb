<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDelStreamType
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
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
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents cmdDeleteStreamType As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents lstStreamTypes As System.Windows.Forms.ListBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdDeleteStreamType = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lstStreamTypes = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'cmdDeleteStreamType
        '
        Me.cmdDeleteStreamType.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteStreamType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteStreamType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteStreamType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteStreamType.Location = New System.Drawing.Point(39, 179)
        Me.cmdDeleteStreamType.Name = "cmdDeleteStreamType"
        Me.cmdDeleteStreamType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteStreamType.Size = New System.Drawing.Size(127, 22)
        Me.cmdDeleteStreamType.TabIndex = 1
        Me.cmdDeleteStreamType.Text = "&Delete Stream Type"
        Me.cmdDeleteStreamType.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(175, 179)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(55, 22)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lstStreamTypes
        '
        Me.lstStreamTypes.BackColor = System.Drawing.SystemColors.Window
        Me.lstStreamTypes.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstStreamTypes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstStreamTypes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstStreamTypes.Location = New System.Drawing.Point(11, 9)
        Me.lstStreamTypes.Name = "lstStreamTypes"
        Me.lstStreamTypes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstStreamTypes.Size = New System.Drawing.Size(253, 160)
        Me.lstStreamTypes.TabIndex = 0
        '
        'frmDelStreamType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(275, 209)
        Me.Controls.Add(Me.cmdDeleteStreamType)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lstStreamTypes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(281, 113)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDelStreamType"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Delete Stream Type"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
