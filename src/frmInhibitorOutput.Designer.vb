<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInhibitorOutput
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
	Public WithEvents CmdClose As System.Windows.Forms.Button
	Public WithEvents lblNames As System.Windows.Forms.Label
	Public WithEvents lblAmountWater As System.Windows.Forms.Label
	Public WithEvents lblInhibitorAmount As System.Windows.Forms.Label
	Public WithEvents lblInhibitorAmountUnit As System.Windows.Forms.Label
	Public WithEvents lblWaterAmount As System.Windows.Forms.Label
	Public WithEvents lblWaterAmountUnit As System.Windows.Forms.Label
	Public WithEvents _lblOutput_4 As System.Windows.Forms.Label
	Public WithEvents _lblOutput_3 As System.Windows.Forms.Label
	Public WithEvents _lblOutput_2 As System.Windows.Forms.Label
	Public WithEvents _lblOutput_1 As System.Windows.Forms.Label
	Public WithEvents _lblOutput_0 As System.Windows.Forms.Label
	Public WithEvents _lblNameList_4 As System.Windows.Forms.Label
	Public WithEvents _lblNameList_3 As System.Windows.Forms.Label
	Public WithEvents _lblNameList_2 As System.Windows.Forms.Label
	Public WithEvents _lblNameList_1 As System.Windows.Forms.Label
	Public WithEvents _lblNameList_0 As System.Windows.Forms.Label
	Public WithEvents lblNameList As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblOutput As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CmdClose = New System.Windows.Forms.Button
        Me.lblNames = New System.Windows.Forms.Label
        Me.lblAmountWater = New System.Windows.Forms.Label
        Me.lblInhibitorAmount = New System.Windows.Forms.Label
        Me.lblInhibitorAmountUnit = New System.Windows.Forms.Label
        Me.lblWaterAmount = New System.Windows.Forms.Label
        Me.lblWaterAmountUnit = New System.Windows.Forms.Label
        Me._lblOutput_4 = New System.Windows.Forms.Label
        Me._lblOutput_3 = New System.Windows.Forms.Label
        Me._lblOutput_2 = New System.Windows.Forms.Label
        Me._lblOutput_1 = New System.Windows.Forms.Label
        Me._lblOutput_0 = New System.Windows.Forms.Label
        Me._lblNameList_4 = New System.Windows.Forms.Label
        Me._lblNameList_3 = New System.Windows.Forms.Label
        Me._lblNameList_2 = New System.Windows.Forms.Label
        Me._lblNameList_1 = New System.Windows.Forms.Label
        Me._lblNameList_0 = New System.Windows.Forms.Label
        Me.lblNameList = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblOutput = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        CType(Me.lblNameList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdClose
        '
        Me.CmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.CmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdClose.Location = New System.Drawing.Point(156, 220)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdClose.Size = New System.Drawing.Size(71, 23)
        Me.CmdClose.TabIndex = 13
        Me.CmdClose.Text = "&Close"
        Me.CmdClose.UseVisualStyleBackColor = False
        '
        'lblNames
        '
        Me.lblNames.BackColor = System.Drawing.SystemColors.Control
        Me.lblNames.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNames.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNames.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNames.Location = New System.Drawing.Point(64, 48)
        Me.lblNames.Name = "lblNames"
        Me.lblNames.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNames.Size = New System.Drawing.Size(73, 25)
        Me.lblNames.TabIndex = 1
        Me.lblNames.Text = "Inhibitors"
        Me.lblNames.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblAmountWater
        '
        Me.lblAmountWater.BackColor = System.Drawing.Color.White
        Me.lblAmountWater.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAmountWater.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAmountWater.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmountWater.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAmountWater.Location = New System.Drawing.Point(160, 8)
        Me.lblAmountWater.Name = "lblAmountWater"
        Me.lblAmountWater.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAmountWater.Size = New System.Drawing.Size(91, 21)
        Me.lblAmountWater.TabIndex = 0
        '
        'lblInhibitorAmount
        '
        Me.lblInhibitorAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblInhibitorAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInhibitorAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInhibitorAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInhibitorAmount.Location = New System.Drawing.Point(220, 48)
        Me.lblInhibitorAmount.Name = "lblInhibitorAmount"
        Me.lblInhibitorAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInhibitorAmount.Size = New System.Drawing.Size(117, 17)
        Me.lblInhibitorAmount.TabIndex = 2
        Me.lblInhibitorAmount.Text = "Amount added"
        Me.lblInhibitorAmount.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblInhibitorAmountUnit
        '
        Me.lblInhibitorAmountUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblInhibitorAmountUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInhibitorAmountUnit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInhibitorAmountUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInhibitorAmountUnit.Location = New System.Drawing.Point(280, 8)
        Me.lblInhibitorAmountUnit.Name = "lblInhibitorAmountUnit"
        Me.lblInhibitorAmountUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInhibitorAmountUnit.Size = New System.Drawing.Size(43, 21)
        Me.lblInhibitorAmountUnit.TabIndex = 2
        '
        'lblWaterAmount
        '
        Me.lblWaterAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblWaterAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWaterAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaterAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWaterAmount.Location = New System.Drawing.Point(16, 10)
        Me.lblWaterAmount.Name = "lblWaterAmount"
        Me.lblWaterAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWaterAmount.Size = New System.Drawing.Size(130, 17)
        Me.lblWaterAmount.TabIndex = 1
        Me.lblWaterAmount.Text = "Amount of water present"
        Me.lblWaterAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWaterAmountUnit
        '
        Me.lblWaterAmountUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblWaterAmountUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWaterAmountUnit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaterAmountUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWaterAmountUnit.Location = New System.Drawing.Point(260, 64)
        Me.lblWaterAmountUnit.Name = "lblWaterAmountUnit"
        Me.lblWaterAmountUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWaterAmountUnit.Size = New System.Drawing.Size(43, 15)
        Me.lblWaterAmountUnit.TabIndex = 1
        Me.lblWaterAmountUnit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblOutput_4
        '
        Me._lblOutput_4.BackColor = System.Drawing.Color.White
        Me._lblOutput_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblOutput_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOutput_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOutput_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutput.SetIndex(Me._lblOutput_4, CType(4, Short))
        Me._lblOutput_4.Location = New System.Drawing.Point(236, 188)
        Me._lblOutput_4.Name = "_lblOutput_4"
        Me._lblOutput_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOutput_4.Size = New System.Drawing.Size(91, 21)
        Me._lblOutput_4.TabIndex = 12
        '
        '_lblOutput_3
        '
        Me._lblOutput_3.BackColor = System.Drawing.Color.White
        Me._lblOutput_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblOutput_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOutput_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOutput_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutput.SetIndex(Me._lblOutput_3, CType(3, Short))
        Me._lblOutput_3.Location = New System.Drawing.Point(236, 164)
        Me._lblOutput_3.Name = "_lblOutput_3"
        Me._lblOutput_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOutput_3.Size = New System.Drawing.Size(91, 21)
        Me._lblOutput_3.TabIndex = 11
        '
        '_lblOutput_2
        '
        Me._lblOutput_2.BackColor = System.Drawing.Color.White
        Me._lblOutput_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblOutput_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOutput_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOutput_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutput.SetIndex(Me._lblOutput_2, CType(2, Short))
        Me._lblOutput_2.Location = New System.Drawing.Point(236, 140)
        Me._lblOutput_2.Name = "_lblOutput_2"
        Me._lblOutput_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOutput_2.Size = New System.Drawing.Size(91, 21)
        Me._lblOutput_2.TabIndex = 10
        '
        '_lblOutput_1
        '
        Me._lblOutput_1.BackColor = System.Drawing.Color.White
        Me._lblOutput_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblOutput_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOutput_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOutput_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutput.SetIndex(Me._lblOutput_1, CType(1, Short))
        Me._lblOutput_1.Location = New System.Drawing.Point(236, 116)
        Me._lblOutput_1.Name = "_lblOutput_1"
        Me._lblOutput_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOutput_1.Size = New System.Drawing.Size(91, 21)
        Me._lblOutput_1.TabIndex = 9
        '
        '_lblOutput_0
        '
        Me._lblOutput_0.BackColor = System.Drawing.Color.White
        Me._lblOutput_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblOutput_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblOutput_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOutput_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutput.SetIndex(Me._lblOutput_0, CType(0, Short))
        Me._lblOutput_0.Location = New System.Drawing.Point(236, 92)
        Me._lblOutput_0.Name = "_lblOutput_0"
        Me._lblOutput_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblOutput_0.Size = New System.Drawing.Size(91, 21)
        Me._lblOutput_0.TabIndex = 8
        '
        '_lblNameList_4
        '
        Me._lblNameList_4.BackColor = System.Drawing.Color.White
        Me._lblNameList_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNameList_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNameList_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNameList_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNameList.SetIndex(Me._lblNameList_4, CType(4, Short))
        Me._lblNameList_4.Location = New System.Drawing.Point(56, 188)
        Me._lblNameList_4.Name = "_lblNameList_4"
        Me._lblNameList_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNameList_4.Size = New System.Drawing.Size(91, 21)
        Me._lblNameList_4.TabIndex = 7
        '
        '_lblNameList_3
        '
        Me._lblNameList_3.BackColor = System.Drawing.Color.White
        Me._lblNameList_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNameList_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNameList_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNameList_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNameList.SetIndex(Me._lblNameList_3, CType(3, Short))
        Me._lblNameList_3.Location = New System.Drawing.Point(56, 164)
        Me._lblNameList_3.Name = "_lblNameList_3"
        Me._lblNameList_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNameList_3.Size = New System.Drawing.Size(91, 21)
        Me._lblNameList_3.TabIndex = 6
        '
        '_lblNameList_2
        '
        Me._lblNameList_2.BackColor = System.Drawing.Color.White
        Me._lblNameList_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNameList_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNameList_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNameList_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNameList.SetIndex(Me._lblNameList_2, CType(2, Short))
        Me._lblNameList_2.Location = New System.Drawing.Point(56, 140)
        Me._lblNameList_2.Name = "_lblNameList_2"
        Me._lblNameList_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNameList_2.Size = New System.Drawing.Size(91, 21)
        Me._lblNameList_2.TabIndex = 5
        '
        '_lblNameList_1
        '
        Me._lblNameList_1.BackColor = System.Drawing.Color.White
        Me._lblNameList_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNameList_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNameList_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNameList_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNameList.SetIndex(Me._lblNameList_1, CType(1, Short))
        Me._lblNameList_1.Location = New System.Drawing.Point(56, 116)
        Me._lblNameList_1.Name = "_lblNameList_1"
        Me._lblNameList_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNameList_1.Size = New System.Drawing.Size(91, 21)
        Me._lblNameList_1.TabIndex = 4
        '
        '_lblNameList_0
        '
        Me._lblNameList_0.BackColor = System.Drawing.Color.White
        Me._lblNameList_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNameList_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNameList_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNameList_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNameList.SetIndex(Me._lblNameList_0, CType(0, Short))
        Me._lblNameList_0.Location = New System.Drawing.Point(56, 92)
        Me._lblNameList_0.Name = "_lblNameList_0"
        Me._lblNameList_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNameList_0.Size = New System.Drawing.Size(91, 21)
        Me._lblNameList_0.TabIndex = 3
        '
        'frmInhibitorOutput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.CmdClose
        Me.ClientSize = New System.Drawing.Size(394, 255)
        Me.Controls.Add(Me.CmdClose)
        Me.Controls.Add(Me.lblNames)
        Me.Controls.Add(Me.lblAmountWater)
        Me.Controls.Add(Me.lblInhibitorAmount)
        Me.Controls.Add(Me.lblInhibitorAmountUnit)
        Me.Controls.Add(Me.lblWaterAmount)
        Me.Controls.Add(Me.lblWaterAmountUnit)
        Me.Controls.Add(Me._lblOutput_4)
        Me.Controls.Add(Me._lblOutput_3)
        Me.Controls.Add(Me._lblOutput_2)
        Me.Controls.Add(Me._lblOutput_1)
        Me.Controls.Add(Me._lblOutput_0)
        Me.Controls.Add(Me._lblNameList_4)
        Me.Controls.Add(Me._lblNameList_3)
        Me.Controls.Add(Me._lblNameList_2)
        Me.Controls.Add(Me._lblNameList_1)
        Me.Controls.Add(Me._lblNameList_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(95, 110)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInhibitorOutput"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Output of the calculated inhibitors"
        CType(Me.lblNameList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOutput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
