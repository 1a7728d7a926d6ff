<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMatchBubble
#Region "Windows Form Designer generated code "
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
	Public WithEvents cmdClear As System.Windows.Forms.Button
	Public WithEvents txtXMin As System.Windows.Forms.TextBox
	Public WithEvents txtXMax As System.Windows.Forms.TextBox
	Public WithEvents txtYMin As System.Windows.Forms.TextBox
	Public WithEvents txtYMax As System.Windows.Forms.TextBox
	Public WithEvents lblXPMax As System.Windows.Forms.Label
	Public WithEvents lblXPMin As System.Windows.Forms.Label
	Public WithEvents lblTemp As System.Windows.Forms.Label
	Public WithEvents lblPress As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdUnits As System.Windows.Forms.Button
	Public WithEvents cmdMatch As System.Windows.Forms.Button
	Public WithEvents txtGOR As System.Windows.Forms.TextBox
	Public WithEvents cboGORUnits As System.Windows.Forms.ComboBox
	Public WithEvents lblGOR As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdClear = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.txtXMin = New System.Windows.Forms.TextBox
		Me.txtXMax = New System.Windows.Forms.TextBox
		Me.txtYMin = New System.Windows.Forms.TextBox
		Me.txtYMax = New System.Windows.Forms.TextBox
		Me.lblXPMax = New System.Windows.Forms.Label
		Me.lblXPMin = New System.Windows.Forms.Label
		Me.lblTemp = New System.Windows.Forms.Label
		Me.lblPress = New System.Windows.Forms.Label
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdUnits = New System.Windows.Forms.Button
		Me.cmdMatch = New System.Windows.Forms.Button
		Me.txtGOR = New System.Windows.Forms.TextBox
		Me.cboGORUnits = New System.Windows.Forms.ComboBox
		Me.lblGOR = New System.Windows.Forms.Label
		Me.fpsData = New FarPoint.Win.Spread.FpSpread
		Me.fpsData_Sheet1 = New FarPoint.Win.Spread.SheetView
		Me.Frame1.SuspendLayout()
		CType(Me.fpsData, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fpsData_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClear.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClear.Location = New System.Drawing.Point(24, 379)
		Me.cmdClear.Name = "cmdClear"
		Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClear.Size = New System.Drawing.Size(69, 22)
		Me.cmdClear.TabIndex = 2
		Me.cmdClear.Text = "&Clear"
		Me.cmdClear.UseVisualStyleBackColor = False
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.txtXMin)
		Me.Frame1.Controls.Add(Me.txtXMax)
		Me.Frame1.Controls.Add(Me.txtYMin)
		Me.Frame1.Controls.Add(Me.txtYMax)
		Me.Frame1.Controls.Add(Me.lblXPMax)
		Me.Frame1.Controls.Add(Me.lblXPMin)
		Me.Frame1.Controls.Add(Me.lblTemp)
		Me.Frame1.Controls.Add(Me.lblPress)
		Me.Frame1.Controls.Add(Me.txtGOR)
		Me.Frame1.Controls.Add(Me.cboGORUnits)
		Me.Frame1.Controls.Add(Me.lblGOR)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 240)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(412, 122)
		Me.Frame1.TabIndex = 1
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Bubble point plotting and GOR"
		Me.txtXMin.AcceptsReturn = True
		Me.txtXMin.BackColor = System.Drawing.SystemColors.Window
		Me.txtXMin.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtXMin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtXMin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtXMin.Location = New System.Drawing.Point(104, 40)
		Me.txtXMin.MaxLength = 0
		Me.txtXMin.Name = "txtXMin"
		Me.txtXMin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtXMin.Size = New System.Drawing.Size(67, 23)
		Me.txtXMin.TabIndex = 0
		Me.txtXMax.AcceptsReturn = True
		Me.txtXMax.BackColor = System.Drawing.SystemColors.Window
		Me.txtXMax.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtXMax.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtXMax.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtXMax.Location = New System.Drawing.Point(104, 64)
		Me.txtXMax.MaxLength = 0
		Me.txtXMax.Name = "txtXMax"
		Me.txtXMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtXMax.Size = New System.Drawing.Size(67, 23)
		Me.txtXMax.TabIndex = 1
		Me.txtYMin.AcceptsReturn = True
		Me.txtYMin.BackColor = System.Drawing.SystemColors.Window
		Me.txtYMin.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYMin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtYMin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYMin.Location = New System.Drawing.Point(224, 40)
		Me.txtYMin.MaxLength = 0
		Me.txtYMin.Name = "txtYMin"
		Me.txtYMin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYMin.Size = New System.Drawing.Size(67, 23)
		Me.txtYMin.TabIndex = 2
		Me.txtYMax.AcceptsReturn = True
		Me.txtYMax.BackColor = System.Drawing.SystemColors.Window
		Me.txtYMax.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYMax.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtYMax.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYMax.Location = New System.Drawing.Point(224, 64)
		Me.txtYMax.MaxLength = 0
		Me.txtYMax.Name = "txtYMax"
		Me.txtYMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYMax.Size = New System.Drawing.Size(67, 23)
		Me.txtYMax.TabIndex = 3
		Me.lblXPMax.BackColor = System.Drawing.SystemColors.Control
		Me.lblXPMax.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblXPMax.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblXPMax.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblXPMax.Location = New System.Drawing.Point(7, 64)
		Me.lblXPMax.Name = "lblXPMax"
		Me.lblXPMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblXPMax.Size = New System.Drawing.Size(90, 19)
		Me.lblXPMax.TabIndex = 11
		Me.lblXPMax.Text = "Maximum"
		Me.lblXPMin.BackColor = System.Drawing.SystemColors.Control
		Me.lblXPMin.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblXPMin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblXPMin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblXPMin.Location = New System.Drawing.Point(7, 43)
		Me.lblXPMin.Name = "lblXPMin"
		Me.lblXPMin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblXPMin.Size = New System.Drawing.Size(90, 19)
		Me.lblXPMin.TabIndex = 10
		Me.lblXPMin.Text = "Minimum"
		Me.lblTemp.BackColor = System.Drawing.SystemColors.Control
		Me.lblTemp.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTemp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTemp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTemp.Location = New System.Drawing.Point(104, 22)
		Me.lblTemp.Name = "lblTemp"
		Me.lblTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTemp.Size = New System.Drawing.Size(67, 19)
		Me.lblTemp.TabIndex = 9
		Me.lblTemp.Text = "T /"
		Me.lblTemp.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblPress.BackColor = System.Drawing.SystemColors.Control
		Me.lblPress.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPress.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPress.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPress.Location = New System.Drawing.Point(224, 22)
		Me.lblPress.Name = "lblPress"
		Me.lblPress.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPress.Size = New System.Drawing.Size(67, 19)
		Me.lblPress.TabIndex = 8
		Me.lblPress.Text = "P /"
		Me.lblPress.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.txtGOR.AcceptsReturn = True
		Me.txtGOR.BackColor = System.Drawing.SystemColors.Window
		Me.txtGOR.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGOR.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtGOR.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGOR.Location = New System.Drawing.Point(104, 92)
		Me.txtGOR.MaxLength = 0
		Me.txtGOR.Name = "txtGOR"
		Me.txtGOR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGOR.Size = New System.Drawing.Size(67, 23)
		Me.txtGOR.TabIndex = 12
		Me.lblGOR.BackColor = System.Drawing.SystemColors.Control
		Me.lblGOR.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblGOR.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblGOR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblGOR.Location = New System.Drawing.Point(7, 95)
		Me.lblGOR.Name = "lblGOR"
		Me.lblGOR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblGOR.Size = New System.Drawing.Size(90, 19)
		Me.lblGOR.TabIndex = 14
		Me.lblGOR.Text = "GOR"
		Me.cboGORUnits.BackColor = System.Drawing.SystemColors.Window
		Me.cboGORUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboGORUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboGORUnits.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboGORUnits.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboGORUnits.Items.AddRange(New Object() {"scf/stb", "m3/m3"})
		Me.cboGORUnits.Location = New System.Drawing.Point(224, 92)
		Me.cboGORUnits.Name = "cboGORUnits"
		Me.cboGORUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboGORUnits.Size = New System.Drawing.Size(85, 24)
		Me.cboGORUnits.TabIndex = 13
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(328, 379)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(69, 22)
		Me.cmdClose.TabIndex = 5
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		Me.cmdUnits.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUnits.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUnits.Location = New System.Drawing.Point(227, 379)
		Me.cmdUnits.Name = "cmdUnits"
		Me.cmdUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUnits.Size = New System.Drawing.Size(69, 22)
		Me.cmdUnits.TabIndex = 4
		Me.cmdUnits.Text = "&Units"
		Me.cmdUnits.UseVisualStyleBackColor = False
		Me.cmdMatch.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMatch.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdMatch.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdMatch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMatch.Location = New System.Drawing.Point(125, 379)
		Me.cmdMatch.Name = "cmdMatch"
		Me.cmdMatch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMatch.Size = New System.Drawing.Size(69, 22)
		Me.cmdMatch.TabIndex = 3
		Me.cmdMatch.Text = "&Match"
		Me.cmdMatch.UseVisualStyleBackColor = False
		Me.fpsData.AllowUndo = False
		Me.fpsData.BackColor = System.Drawing.Color.White
		Me.fpsData.EditModeReplace = True
		Me.fpsData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fpsData.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
		Me.fpsData.Location = New System.Drawing.Point(33, 16)
		Me.fpsData.Name = "fpsData"
		Me.fpsData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsData_Sheet1})
		Me.fpsData.Size = New System.Drawing.Size(357, 171)
		Me.fpsData.TabIndex = 6
		Me.fpsData.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
		Me.fpsData_Sheet1.Reset()
		Me.fpsData_Sheet1.SheetName = "Sheet1"
		Me.fpsData_Sheet1.ColumnCount = 3
		Me.fpsData_Sheet1.ColumnHeader.RowCount = 2
		Me.fpsData_Sheet1.RowCount = 21
		Me.fpsData_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 3
		Me.fpsData_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Experimental data"
		Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "Temperature"
		Me.fpsData_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "Pressure"
		Me.fpsData_Sheet1.Columns.Get(0).Width = 34.0!
		Me.fpsData_Sheet1.Columns.Get(1).Label = "Temperature"
		Me.fpsData_Sheet1.Columns.Get(1).Width = 120.0!
		Me.fpsData_Sheet1.Columns.Get(2).Label = "Pressure"
		Me.fpsData_Sheet1.Columns.Get(2).Width = 120.0!
		Me.fpsData_Sheet1.FrozenRowCount = 1
		Me.fpsData_Sheet1.RowHeader.Visible = False
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(433, 423)
		Me.Controls.Add(Me.fpsData)
		Me.Controls.Add(Me.cmdClear)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdUnits)
		Me.Controls.Add(Me.cmdMatch)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmMatchBubble"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Match Bubble Point / GOR Data"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me.fpsData, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fpsData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents fpsData As FarPoint.Win.Spread.FpSpread
	Friend WithEvents fpsData_Sheet1 As FarPoint.Win.Spread.SheetView
#End Region 
End Class
