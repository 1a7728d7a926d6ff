<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSelectComp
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
	Public WithEvents CmdUnit As System.Windows.Forms.Button
	Public WithEvents cmdAdd As System.Windows.Forms.Button
	Public WithEvents cmdInsert As System.Windows.Forms.Button
	Public WithEvents cmdReplace As System.Windows.Forms.Button
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents cmdSearch As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents _optSearchFor_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optSearchFor_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optSearchFor_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optSearchFor_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optSearchFor_4 As System.Windows.Forms.RadioButton
	Public WithEvents fraSearchFor As System.Windows.Forms.GroupBox
	Public WithEvents lstDBComponents As System.Windows.Forms.ListBox
	Public WithEvents lstCompsSelected As System.Windows.Forms.ListBox
	Public WithEvents txtEnterName As System.Windows.Forms.TextBox
	Public WithEvents cboDataSource As System.Windows.Forms.ComboBox
	Public WithEvents lblDBComponents As System.Windows.Forms.Label
	Public WithEvents lblCompsSelected As System.Windows.Forms.Label
	Public WithEvents lblEnterName As System.Windows.Forms.Label
	Public WithEvents lblDataSource As System.Windows.Forms.Label
	Public WithEvents lblPFProp As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents optSearchFor As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents txtPFProp As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.lstCompsSelected = New System.Windows.Forms.ListBox
    Me.CmdUnit = New System.Windows.Forms.Button
    Me.cmdAdd = New System.Windows.Forms.Button
    Me.cmdInsert = New System.Windows.Forms.Button
    Me.cmdReplace = New System.Windows.Forms.Button
    Me.cmdDelete = New System.Windows.Forms.Button
    Me.cmdSearch = New System.Windows.Forms.Button
    Me.cmdClose = New System.Windows.Forms.Button
    Me.fraSearchFor = New System.Windows.Forms.GroupBox
    Me._optSearchFor_0 = New System.Windows.Forms.RadioButton
    Me._optSearchFor_1 = New System.Windows.Forms.RadioButton
    Me._optSearchFor_2 = New System.Windows.Forms.RadioButton
    Me._optSearchFor_3 = New System.Windows.Forms.RadioButton
    Me._optSearchFor_4 = New System.Windows.Forms.RadioButton
    Me.lstDBComponents = New System.Windows.Forms.ListBox
    Me.txtEnterName = New System.Windows.Forms.TextBox
    Me.cboDataSource = New System.Windows.Forms.ComboBox
    Me.lblDBComponents = New System.Windows.Forms.Label
    Me.lblCompsSelected = New System.Windows.Forms.Label
    Me.lblEnterName = New System.Windows.Forms.Label
    Me.lblDataSource = New System.Windows.Forms.Label
    Me.lblPFProp = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
    Me.optSearchFor = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
    Me.txtPFProp = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
    Me.cmdAddRemovePF = New System.Windows.Forms.Button
    Me.fraSearchFor.SuspendLayout()
    CType(Me.lblPFProp, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.optSearchFor, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtPFProp, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'lstCompsSelected
    '
    Me.lstCompsSelected.BackColor = System.Drawing.SystemColors.Window
    Me.lstCompsSelected.Cursor = System.Windows.Forms.Cursors.Default
    Me.lstCompsSelected.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lstCompsSelected.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lstCompsSelected.ItemHeight = 16
    Me.lstCompsSelected.Location = New System.Drawing.Point(4, 24)
    Me.lstCompsSelected.Name = "lstCompsSelected"
    Me.lstCompsSelected.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lstCompsSelected.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
    Me.lstCompsSelected.Size = New System.Drawing.Size(229, 244)
    Me.lstCompsSelected.TabIndex = 6
    Me.ToolTip1.SetToolTip(Me.lstCompsSelected, "Use Ctrl+Click to Select multiple components")
    '
    'CmdUnit
    '
    Me.CmdUnit.BackColor = System.Drawing.SystemColors.Control
    Me.CmdUnit.Cursor = System.Windows.Forms.Cursors.Default
    Me.CmdUnit.Enabled = False
    Me.CmdUnit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CmdUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CmdUnit.Location = New System.Drawing.Point(99, 304)
    Me.CmdUnit.Name = "CmdUnit"
    Me.CmdUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CmdUnit.Size = New System.Drawing.Size(65, 25)
    Me.CmdUnit.TabIndex = 13
    Me.CmdUnit.Text = "Units"
    Me.CmdUnit.UseVisualStyleBackColor = False
    '
    'cmdAdd
    '
    Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
    Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdAdd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdAdd.Location = New System.Drawing.Point(238, 156)
    Me.cmdAdd.Name = "cmdAdd"
    Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdAdd.Size = New System.Drawing.Size(69, 25)
    Me.cmdAdd.TabIndex = 7
    Me.cmdAdd.Text = "< Add     "
    Me.cmdAdd.UseVisualStyleBackColor = False
    '
    'cmdInsert
    '
    Me.cmdInsert.BackColor = System.Drawing.SystemColors.Control
    Me.cmdInsert.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdInsert.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdInsert.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdInsert.Location = New System.Drawing.Point(238, 203)
    Me.cmdInsert.Name = "cmdInsert"
    Me.cmdInsert.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdInsert.Size = New System.Drawing.Size(69, 25)
    Me.cmdInsert.TabIndex = 8
    Me.cmdInsert.Text = "< Insert   "
    Me.cmdInsert.UseVisualStyleBackColor = False
    '
    'cmdReplace
    '
    Me.cmdReplace.BackColor = System.Drawing.SystemColors.Control
    Me.cmdReplace.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdReplace.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdReplace.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdReplace.Location = New System.Drawing.Point(238, 250)
    Me.cmdReplace.Name = "cmdReplace"
    Me.cmdReplace.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdReplace.Size = New System.Drawing.Size(69, 25)
    Me.cmdReplace.TabIndex = 9
    Me.cmdReplace.Text = "< Replace"
    Me.cmdReplace.UseVisualStyleBackColor = False
    '
    'cmdDelete
    '
    Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
    Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdDelete.Enabled = False
    Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdDelete.Location = New System.Drawing.Point(4, 304)
    Me.cmdDelete.Name = "cmdDelete"
    Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdDelete.Size = New System.Drawing.Size(65, 25)
    Me.cmdDelete.TabIndex = 11
    Me.cmdDelete.Text = "Delete"
    Me.cmdDelete.UseVisualStyleBackColor = False
    '
    'cmdSearch
    '
    Me.cmdSearch.BackColor = System.Drawing.SystemColors.Control
    Me.cmdSearch.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdSearch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdSearch.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdSearch.Location = New System.Drawing.Point(556, 148)
    Me.cmdSearch.Name = "cmdSearch"
    Me.cmdSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdSearch.Size = New System.Drawing.Size(69, 25)
    Me.cmdSearch.TabIndex = 5
    Me.cmdSearch.Text = "Search"
    Me.cmdSearch.UseVisualStyleBackColor = False
    '
    'cmdClose
    '
    Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
    Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdClose.Location = New System.Drawing.Point(198, 304)
    Me.cmdClose.Name = "cmdClose"
    Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdClose.Size = New System.Drawing.Size(65, 25)
    Me.cmdClose.TabIndex = 12
    Me.cmdClose.Text = "Close"
    Me.cmdClose.UseVisualStyleBackColor = False
    '
    'fraSearchFor
    '
    Me.fraSearchFor.BackColor = System.Drawing.SystemColors.Control
    Me.fraSearchFor.Controls.Add(Me._optSearchFor_0)
    Me.fraSearchFor.Controls.Add(Me._optSearchFor_1)
    Me.fraSearchFor.Controls.Add(Me._optSearchFor_2)
    Me.fraSearchFor.Controls.Add(Me._optSearchFor_3)
    Me.fraSearchFor.Controls.Add(Me._optSearchFor_4)
    Me.fraSearchFor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.fraSearchFor.ForeColor = System.Drawing.SystemColors.ControlText
    Me.fraSearchFor.Location = New System.Drawing.Point(312, 49)
    Me.fraSearchFor.Name = "fraSearchFor"
    Me.fraSearchFor.Padding = New System.Windows.Forms.Padding(0)
    Me.fraSearchFor.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.fraSearchFor.Size = New System.Drawing.Size(313, 53)
    Me.fraSearchFor.TabIndex = 2
    Me.fraSearchFor.TabStop = False
    Me.fraSearchFor.Text = "Search for..."
    '
    '_optSearchFor_0
    '
    Me._optSearchFor_0.BackColor = System.Drawing.SystemColors.Control
    Me._optSearchFor_0.Checked = True
    Me._optSearchFor_0.Cursor = System.Windows.Forms.Cursors.Default
    Me._optSearchFor_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._optSearchFor_0.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optSearchFor.SetIndex(Me._optSearchFor_0, CType(0, Short))
    Me._optSearchFor_0.Location = New System.Drawing.Point(4, 21)
    Me._optSearchFor_0.Name = "_optSearchFor_0"
    Me._optSearchFor_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._optSearchFor_0.Size = New System.Drawing.Size(60, 21)
    Me._optSearchFor_0.TabIndex = 0
    Me._optSearchFor_0.TabStop = True
    Me._optSearchFor_0.Text = "All components"
    Me._optSearchFor_0.UseVisualStyleBackColor = False
    '
    '_optSearchFor_1
    '
    Me._optSearchFor_1.BackColor = System.Drawing.SystemColors.Control
    Me._optSearchFor_1.Cursor = System.Windows.Forms.Cursors.Default
    Me._optSearchFor_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._optSearchFor_1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optSearchFor.SetIndex(Me._optSearchFor_1, CType(1, Short))
    Me._optSearchFor_1.Location = New System.Drawing.Point(103, 12)
    Me._optSearchFor_1.Name = "_optSearchFor_1"
    Me._optSearchFor_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._optSearchFor_1.Size = New System.Drawing.Size(82, 17)
    Me._optSearchFor_1.TabIndex = 18
    Me._optSearchFor_1.Text = "Name"
    Me._optSearchFor_1.UseVisualStyleBackColor = False
    '
    '_optSearchFor_2
    '
    Me._optSearchFor_2.BackColor = System.Drawing.SystemColors.Control
    Me._optSearchFor_2.Cursor = System.Windows.Forms.Cursors.Default
    Me._optSearchFor_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._optSearchFor_2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optSearchFor.SetIndex(Me._optSearchFor_2, CType(2, Short))
    Me._optSearchFor_2.Location = New System.Drawing.Point(103, 29)
    Me._optSearchFor_2.Name = "_optSearchFor_2"
    Me._optSearchFor_2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._optSearchFor_2.Size = New System.Drawing.Size(96, 23)
    Me._optSearchFor_2.TabIndex = 22
    Me._optSearchFor_2.Text = "Synonyms"
    Me._optSearchFor_2.UseVisualStyleBackColor = False
    '
    '_optSearchFor_3
    '
    Me._optSearchFor_3.BackColor = System.Drawing.SystemColors.Control
    Me._optSearchFor_3.Cursor = System.Windows.Forms.Cursors.Default
    Me._optSearchFor_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._optSearchFor_3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optSearchFor.SetIndex(Me._optSearchFor_3, CType(3, Short))
    Me._optSearchFor_3.Location = New System.Drawing.Point(205, 12)
    Me._optSearchFor_3.Name = "_optSearchFor_3"
    Me._optSearchFor_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._optSearchFor_3.Size = New System.Drawing.Size(102, 17)
    Me._optSearchFor_3.TabIndex = 21
    Me._optSearchFor_3.Text = "Formula"
    Me._optSearchFor_3.UseVisualStyleBackColor = False
    '
    '_optSearchFor_4
    '
    Me._optSearchFor_4.BackColor = System.Drawing.SystemColors.Control
    Me._optSearchFor_4.Cursor = System.Windows.Forms.Cursors.Default
    Me._optSearchFor_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._optSearchFor_4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.optSearchFor.SetIndex(Me._optSearchFor_4, CType(4, Short))
    Me._optSearchFor_4.Location = New System.Drawing.Point(205, 32)
    Me._optSearchFor_4.Name = "_optSearchFor_4"
    Me._optSearchFor_4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._optSearchFor_4.Size = New System.Drawing.Size(102, 17)
    Me._optSearchFor_4.TabIndex = 20
    Me._optSearchFor_4.Text = "Substring"
    Me._optSearchFor_4.UseVisualStyleBackColor = False
    '
    'lstDBComponents
    '
    Me.lstDBComponents.BackColor = System.Drawing.SystemColors.Window
    Me.lstDBComponents.Cursor = System.Windows.Forms.Cursors.Default
    Me.lstDBComponents.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lstDBComponents.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lstDBComponents.ItemHeight = 16
    Me.lstDBComponents.Location = New System.Drawing.Point(312, 178)
    Me.lstDBComponents.Name = "lstDBComponents"
    Me.lstDBComponents.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lstDBComponents.Size = New System.Drawing.Size(313, 116)
    Me.lstDBComponents.TabIndex = 3
    '
    'txtEnterName
    '
    Me.txtEnterName.AcceptsReturn = True
    Me.txtEnterName.BackColor = System.Drawing.SystemColors.Window
    Me.txtEnterName.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtEnterName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtEnterName.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtEnterName.Location = New System.Drawing.Point(404, 117)
    Me.txtEnterName.MaxLength = 0
    Me.txtEnterName.Name = "txtEnterName"
    Me.txtEnterName.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtEnterName.Size = New System.Drawing.Size(221, 23)
    Me.txtEnterName.TabIndex = 0
    '
    'cboDataSource
    '
    Me.cboDataSource.BackColor = System.Drawing.SystemColors.Window
    Me.cboDataSource.Cursor = System.Windows.Forms.Cursors.Default
    Me.cboDataSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboDataSource.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cboDataSource.ForeColor = System.Drawing.SystemColors.WindowText
    Me.cboDataSource.Location = New System.Drawing.Point(312, 20)
    Me.cboDataSource.Name = "cboDataSource"
    Me.cboDataSource.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cboDataSource.Size = New System.Drawing.Size(277, 24)
    Me.cboDataSource.TabIndex = 0
    '
    'lblDBComponents
    '
    Me.lblDBComponents.BackColor = System.Drawing.Color.Transparent
    Me.lblDBComponents.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblDBComponents.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblDBComponents.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lblDBComponents.Location = New System.Drawing.Point(312, 160)
    Me.lblDBComponents.Name = "lblDBComponents"
    Me.lblDBComponents.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblDBComponents.Size = New System.Drawing.Size(149, 17)
    Me.lblDBComponents.TabIndex = 17
    Me.lblDBComponents.Text = "Components in databank:"
    '
    'lblCompsSelected
    '
    Me.lblCompsSelected.BackColor = System.Drawing.Color.Transparent
    Me.lblCompsSelected.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblCompsSelected.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblCompsSelected.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lblCompsSelected.Location = New System.Drawing.Point(4, 4)
    Me.lblCompsSelected.Name = "lblCompsSelected"
    Me.lblCompsSelected.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblCompsSelected.Size = New System.Drawing.Size(153, 13)
    Me.lblCompsSelected.TabIndex = 8
    Me.lblCompsSelected.Text = "Components selected"
    '
    'lblEnterName
    '
    Me.lblEnterName.BackColor = System.Drawing.Color.Transparent
    Me.lblEnterName.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblEnterName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblEnterName.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lblEnterName.Location = New System.Drawing.Point(312, 117)
    Me.lblEnterName.Name = "lblEnterName"
    Me.lblEnterName.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblEnterName.Size = New System.Drawing.Size(85, 17)
    Me.lblEnterName.TabIndex = 4
    Me.lblEnterName.Text = "Enter formula:"
    '
    'lblDataSource
    '
    Me.lblDataSource.BackColor = System.Drawing.Color.Transparent
    Me.lblDataSource.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblDataSource.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblDataSource.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lblDataSource.Location = New System.Drawing.Point(312, 4)
    Me.lblDataSource.Name = "lblDataSource"
    Me.lblDataSource.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblDataSource.Size = New System.Drawing.Size(81, 17)
    Me.lblDataSource.TabIndex = 10
    Me.lblDataSource.Text = "Data source:"
    '
    'cmdAddRemovePF
    '
    Me.cmdAddRemovePF.BackColor = System.Drawing.SystemColors.Control
    Me.cmdAddRemovePF.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdAddRemovePF.Location = New System.Drawing.Point(312, 304)
    Me.cmdAddRemovePF.Name = "cmdAddRemovePF"
    Me.cmdAddRemovePF.Size = New System.Drawing.Size(205, 25)
    Me.cmdAddRemovePF.TabIndex = 20
    Me.cmdAddRemovePF.Text = "Add/Remove Petroleum fractions"
    Me.cmdAddRemovePF.UseVisualStyleBackColor = False
    '
    'frmSelectComp
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.CancelButton = Me.cmdClose
    Me.ClientSize = New System.Drawing.Size(631, 345)
    Me.Controls.Add(Me.cmdAddRemovePF)
    Me.Controls.Add(Me.fraSearchFor)
    Me.Controls.Add(Me.CmdUnit)
    Me.Controls.Add(Me.cmdAdd)
    Me.Controls.Add(Me.cmdInsert)
    Me.Controls.Add(Me.cmdReplace)
    Me.Controls.Add(Me.cmdDelete)
    Me.Controls.Add(Me.cmdSearch)
    Me.Controls.Add(Me.cmdClose)
    Me.Controls.Add(Me.lstDBComponents)
    Me.Controls.Add(Me.lstCompsSelected)
    Me.Controls.Add(Me.txtEnterName)
    Me.Controls.Add(Me.cboDataSource)
    Me.Controls.Add(Me.lblDBComponents)
    Me.Controls.Add(Me.lblCompsSelected)
    Me.Controls.Add(Me.lblEnterName)
    Me.Controls.Add(Me.lblDataSource)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ForeColor = System.Drawing.SystemColors.WindowText
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Location = New System.Drawing.Point(73, 47)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmSelectComp"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "Select Components"
    Me.fraSearchFor.ResumeLayout(False)
    CType(Me.lblPFProp, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.optSearchFor, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtPFProp, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Public WithEvents cmdAddRemovePF As System.Windows.Forms.Button
#End Region 
End Class
