Partial Friend Class frmModels
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
		Me._picModels_8.Size = New System.Drawing.Size(411, 293)
		Me._picModels_8.TabIndex = 120
		Me._picModels_8.TabStop = True
		Me.fraTransprop_HG.BackColor = System.Drawing.SystemColors.Control
		Me.fraTransprop_HG.Controls.Add(cbxDiff_HG)
		Me.fraTransprop_HG.Controls.Add(HgViscModels)
		Me.fraTransprop_HG.Controls.Add(HgTHCModels)
		Me.fraTransprop_HG.Controls.Add(HgSTModels)
		Me.fraTransprop_HG.Controls.Add(Label18)
		Me.fraTransprop_HG.Controls.Add(Label17)
		Me.fraTransprop_HG.Controls.Add(Label16)
		Me.fraTransprop_HG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTransprop_HG.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTransprop_HG.Location = New System.Drawing.Point(20, 144)
		Me.fraTransprop_HG.Name = "fraTransprop_HG"
		Me.fraTransprop_HG.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTransprop_HG.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTransprop_HG.Size = New System.Drawing.Size(373, 137)
		Me.fraTransprop_HG.TabIndex = 151
		Me.fraTransprop_HG.TabStop = False
		Me.fraTransprop_HG.Text = "Transport properties"
		Me.cbxDiff_HG.BackColor = System.Drawing.SystemColors.Control
		Me.cbxDiff_HG.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbxDiff_HG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbxDiff_HG.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxDiff_HG.Location = New System.Drawing.Point(59, 115)
		Me.cbxDiff_HG.Name = "cbxDiff_HG"
		Me.cbxDiff_HG.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbxDiff_HG.Size = New System.Drawing.Size(169, 17)
		Me.cbxDiff_HG.TabIndex = 158
		Me.cbxDiff_HG.Text = "Include Diffusion Coefficient"
		Me.cbxDiff_HG.UseVisualStyleBackColor = False
		Me.HgViscModels.BackColor = System.Drawing.SystemColors.Window
		Me.HgViscModels.Cursor = System.Windows.Forms.Cursors.Default
		Me.HgViscModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.HgViscModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.HgViscModels.ForeColor = System.Drawing.SystemColors.WindowText
		Me.HgViscModels.Items.AddRange(New Object(){"none", "Mixing rule", "MCS", "LGST"})
		Me.HgViscModels.Location = New System.Drawing.Point(168, 24)
		Me.HgViscModels.Name = "HgViscModels"
		Me.HgViscModels.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HgViscModels.Size = New System.Drawing.Size(137, 21)
		Me.HgViscModels.TabIndex = 154
		Me.HgTHCModels.BackColor = System.Drawing.SystemColors.Window
		Me.HgTHCModels.Cursor = System.Windows.Forms.Cursors.Default
		Me.HgTHCModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.HgTHCModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.HgTHCModels.ForeColor = System.Drawing.SystemColors.WindowText
		Me.HgTHCModels.Items.AddRange(New Object(){"none", "Mixing rule", "MCS", "LGST"})
		Me.HgTHCModels.Location = New System.Drawing.Point(168, 56)
		Me.HgTHCModels.Name = "HgTHCModels"
		Me.HgTHCModels.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HgTHCModels.Size = New System.Drawing.Size(137, 21)
		Me.HgTHCModels.TabIndex = 153
		Me.HgSTModels.BackColor = System.Drawing.SystemColors.Window
		Me.HgSTModels.Cursor = System.Windows.Forms.Cursors.Default
		Me.HgSTModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.HgSTModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.HgSTModels.ForeColor = System.Drawing.SystemColors.WindowText
		Me.HgSTModels.Items.AddRange(New Object(){"none", "Mixing rule", "MCS", "LGST"})
		Me.HgSTModels.Location = New System.Drawing.Point(168, 88)
		Me.HgSTModels.Name = "HgSTModels"
		Me.HgSTModels.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HgSTModels.Size = New System.Drawing.Size(137, 21)
		Me.HgSTModels.TabIndex = 152
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(56, 26)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(89, 18)
		Me.Label18.TabIndex = 157
		Me.Label18.Text = "Viscosity"
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(56, 53)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(89, 28)
		Me.Label17.TabIndex = 156
		Me.Label17.Text = "Thermal conductivity"
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(56, 89)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(89, 25)
		Me.Label16.TabIndex = 155
		Me.Label16.Text = "Surface tension"
		Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox1.Controls.Add(optCPAHg)
		Me.GroupBox1.Controls.Add(optPR78Hg)
		Me.GroupBox1.Controls.Add(optRKSAHg)
		Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox1.Location = New System.Drawing.Point(24, 8)
		Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
		Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox1.Size = New System.Drawing.Size(138, 123)
		Me.GroupBox1.TabIndex = 152
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Fluid models"
		Me.optCPAHg.AutoSize = True
		Me.optCPAHg.Location = New System.Drawing.Point(14, 75)
		Me.optCPAHg.Margin = New System.Windows.Forms.Padding(2)
		Me.optCPAHg.Name = "optCPAHg"
		Me.optCPAHg.Size = New System.Drawing.Size(99, 17)
		Me.optCPAHg.TabIndex = 2
		Me.optCPAHg.Text = "CPA - Telbenix"
		Me.optCPAHg.UseVisualStyleBackColor = True
		Me.optPR78Hg.AutoSize = True
		Me.optPR78Hg.Location = New System.Drawing.Point(14, 48)
		Me.optPR78Hg.Margin = New System.Windows.Forms.Padding(2)
		Me.optPR78Hg.Name = "optPR78Hg"
		Me.optPR78Hg.Size = New System.Drawing.Size(110, 17)
		Me.optPR78Hg.TabIndex = 1
		Me.optPR78Hg.Text = "PR78 (Advanced)"
		Me.optPR78Hg.UseVisualStyleBackColor = True
		Me.optRKSAHg.AutoSize = True
		Me.optRKSAHg.Location = New System.Drawing.Point(14, 21)
		Me.optRKSAHg.Margin = New System.Windows.Forms.Padding(2)
		Me.optRKSAHg.Name = "optRKSAHg"
		Me.optRKSAHg.Size = New System.Drawing.Size(105, 17)
		Me.optRKSAHg.TabIndex = 0
		Me.optRKSAHg.Text = "RKS (Advanced)"
		Me.optRKSAHg.UseVisualStyleBackColor = True
		Me._picModels_7.BackColor = System.Drawing.Color.Transparent
		Me._picModels_7.Controls.Add(fraTransprop_HydWaxAsphaltene)
		Me._picModels_7.Controls.Add(fraHydWaxAsphaltene)
		Me._picModels_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._picModels_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picModels_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picModels.SetIndex(Me._picModels_7, CType(8, Short))
		Me._picModels_7.Location = New System.Drawing.Point(16, 72)
		Me._picModels_7.Name = "_picModels_7"
		Me._picModels_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picModels_7.Size = New System.Drawing.Size(411, 297)
		Me._picModels_7.TabIndex = 114
		Me._picModels_7.TabStop = True
		Me.fraTransprop_HydWaxAsphaltene.BackColor = System.Drawing.SystemColors.Control
		Me.fraTransprop_HydWaxAsphaltene.Controls.Add(cbxDiff_HydWaxAsphaltene)
		Me.fraTransprop_HydWaxAsphaltene.Controls.Add(CombSolSTModels)
		Me.fraTransprop_HydWaxAsphaltene.Controls.Add(CombSolTHCModels)
		Me.fraTransprop_HydWaxAsphaltene.Controls.Add(CombSolViscModels)
		Me.fraTransprop_HydWaxAsphaltene.Controls.Add(Label15)
		Me.fraTransprop_HydWaxAsphaltene.Controls.Add(Label14)
		Me.fraTransprop_HydWaxAsphaltene.Controls.Add(Label13)
		Me.fraTransprop_HydWaxAsphaltene.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTransprop_HydWaxAsphaltene.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTransprop_HydWaxAsphaltene.Location = New System.Drawing.Point(20, 144)
		Me.fraTransprop_HydWaxAsphaltene.Name = "fraTransprop_HydWaxAsphaltene"
		Me.fraTransprop_HydWaxAsphaltene.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTransprop_HydWaxAsphaltene.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTransprop_HydWaxAsphaltene.Size = New System.Drawing.Size(373, 137)
		Me.fraTransprop_HydWaxAsphaltene.TabIndex = 143
		Me.fraTransprop_HydWaxAsphaltene.TabStop = False
		Me.fraTransprop_HydWaxAsphaltene.Text = "Transport properties"
		Me.fraActivity_Model.BackColor = System.Drawing.SystemColors.Control
		Me.fraActivity_Model.Controls.Add(_optLiqActivity_10)
		Me.fraActivity_Model.Controls.Add(_optLiqActivity_9)
		Me.fraActivity_Model.Controls.Add(_optLiqActivity_8)
		Me.fraActivity_Model.Controls.Add(_optLiqActivity_7)
		Me.fraActivity_Model.Controls.Add(_optLiqActivity_0)
		Me.fraActivity_Model.Controls.Add(_optLiqActivity_1)
		Me.fraActivity_Model.Controls.Add(_optLiqActivity_2)
		Me.fraActivity_Model.Controls.Add(_optLiqActivity_3)
		Me.fraActivity_Model.Controls.Add(_optLiqActivity_4)
		Me.fraActivity_Model.Controls.Add(_optLiqActivity_5)
		Me.fraActivity_Model.Controls.Add(_optLiqActivity_6)
		Me.fraActivity_Model.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraActivity_Model.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraActivity_Model.Location = New System.Drawing.Point(8, RKS_HVPMod)
		Me.fraActivity_Model.Name = "fraActivity_Model"
		Me.fraActivity_Model.Padding = New System.Windows.Forms.Padding(0)
		Me.fraActivity_Model.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraActivity_Model.Size = New System.Drawing.Size(267, 155)
		Me.fraActivity_Model.TabIndex = 19
		Me.fraActivity_Model.TabStop = False
		Me.fraActivity_Model.Text = "Liquid  phase"
		Me.fraTransprop_NCEOS.BackColor = System.Drawing.SystemColors.Control
		Me.fraTransprop_NCEOS.Controls.Add(cbxDiff_NCEOS)
		Me.fraTransprop_NCEOS.Controls.Add(NCEoSSTModels)
		Me.fraTransprop_NCEOS.Controls.Add(NCEoSTHCModels)
		Me.fraTransprop_NCEOS.Controls.Add(NCEoSViscModels)
		Me.fraTransprop_NCEOS.Controls.Add(Label21)
		Me.fraTransprop_NCEOS.Controls.Add(Label20)
		Me.fraTransprop_NCEOS.Controls.Add(Label19)
		Me.fraTransprop_NCEOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTransprop_NCEOS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTransprop_NCEOS.Location = New System.Drawing.Point(8, 180)
		Me.fraTransprop_NCEOS.Name = "fraTransprop_NCEOS"
		Me.fraTransprop_NCEOS.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTransprop_NCEOS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTransprop_NCEOS.Size = New System.Drawing.Size(281, 137)
		Me.fraTransprop_NCEOS.TabIndex = 159
		Me.fraTransprop_NCEOS.TabStop = False
		Me.fraTransprop_NCEOS.Text = "Transport properties"
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(24, 26)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(89, 17)
		Me.Label19.TabIndex = 163
		Me.Label19.Text = "Viscosity"
		Me.fraPhases_NCEOS.BackColor = System.Drawing.SystemColors.Control
		Me.fraPhases_NCEOS.Controls.Add(_cbxPhases_NCEOS_0)
		Me.fraPhases_NCEOS.Controls.Add(_cbxPhases_NCEOS_1)
		Me.fraPhases_NCEOS.Controls.Add(_cbxPhases_NCEOS_2)
		Me.fraPhases_NCEOS.Controls.Add(_cbxPhases_NCEOS_3)
		Me.fraPhases_NCEOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPhases_NCEOS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPhases_NCEOS.Location = New System.Drawing.Point(301, 180)
		Me.fraPhases_NCEOS.Name = "fraPhases_NCEOS"
		Me.fraPhases_NCEOS.Padding = New System.Windows.Forms.Padding(0)
		Me.fraPhases_NCEOS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPhases_NCEOS.Size = New System.Drawing.Size(107, 137)
		Me.fraPhases_NCEOS.TabIndex = 91
		Me.fraPhases_NCEOS.TabStop = False
		Me.fraPhases_NCEOS.Text = "Phases"
		Me._picModels_2.BackColor = System.Drawing.Color.Transparent
		Me._picModels_2.Controls.Add(fraTransprop_NCEOS)
		Me._picModels_2.Controls.Add(fraPhases_NCEOS)
		Me._picModels_2.Controls.Add(fraModel_NCEOS)
		Me._picModels_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._picModels_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picModels_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picModels.SetIndex(Me._picModels_2, CType(2, Short))
		Me._picModels_2.Location = New System.Drawing.Point(16, 64)
		Me._picModels_2.Name = "_picModels_2"
		Me._picModels_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picModels_2.Size = New System.Drawing.Size(411, 333)
		Me._picModels_2.TabIndex = 119
		Me._picModels_2.TabStop = True
		Me._picModels_9.BackColor = System.Drawing.Color.Transparent
		Me._picModels_9.Controls.Add(fraTransprop_CSMA)
		Me._picModels_9.Controls.Add(fraPhases_CSMA)
		Me._picModels_9.Controls.Add(GroupBox3)
		Me._picModels_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._picModels_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picModels_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picModels.SetIndex(Me._picModels_9, CType(3, Short))
		Me._picModels_9.Location = New System.Drawing.Point(10, 68)
		Me._picModels_9.Name = "_picModels_9"
		Me._picModels_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picModels_9.Size = New System.Drawing.Size(411, 333)
		Me._picModels_9.TabIndex = 121
		Me._picModels_9.TabStop = True
		Me.fraTransprop_CSMA.BackColor = System.Drawing.SystemColors.Control
		Me.fraTransprop_CSMA.Controls.Add(cbxDiff_CSMA)
		Me.fraTransprop_CSMA.Controls.Add(CSMASTModels)
		Me.fraTransprop_CSMA.Controls.Add(CSMATHCModels)
		Me.fraTransprop_CSMA.Controls.Add(CSMAViscModels)
		Me.fraTransprop_CSMA.Controls.Add(Label25)
		Me.fraTransprop_CSMA.Controls.Add(Label26)
		Me.fraTransprop_CSMA.Controls.Add(Label27)
		Me.fraTransprop_CSMA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTransprop_CSMA.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTransprop_CSMA.Location = New System.Drawing.Point(8, 180)
		Me.fraTransprop_CSMA.Name = "fraTransprop_CSMA"
		Me.fraTransprop_CSMA.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTransprop_CSMA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTransprop_CSMA.Size = New System.Drawing.Size(281, 137)
		Me.fraTransprop_CSMA.TabIndex = 159
		Me.fraTransprop_CSMA.TabStop = False
		Me.fraTransprop_CSMA.Text = "Transport properties"
		Me.cbxDiff_CSMA.BackColor = System.Drawing.SystemColors.Control
		Me.cbxDiff_CSMA.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbxDiff_CSMA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbxDiff_CSMA.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxDiff_CSMA.Location = New System.Drawing.Point(26, 115)
		Me.cbxDiff_CSMA.Name = "cbxDiff_CSMA"
		Me.cbxDiff_CSMA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbxDiff_CSMA.Size = New System.Drawing.Size(169, 17)
		Me.cbxDiff_CSMA.TabIndex = 166
		Me.cbxDiff_CSMA.Text = "Include Diffusion Coefficient"
		Me.cbxDiff_CSMA.UseVisualStyleBackColor = False
		Me.CSMASTModels.BackColor = System.Drawing.SystemColors.Window
		Me.CSMASTModels.Cursor = System.Windows.Forms.Cursors.Default
		Me.CSMASTModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CSMASTModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CSMASTModels.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CSMASTModels.Items.AddRange(New Object(){"none", "Mixing rule", "MCS", "LGST"})
		Me.CSMASTModels.Location = New System.Drawing.Point(128, 88)
		Me.CSMASTModels.Name = "CSMASTModels"
		Me.CSMASTModels.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CSMASTModels.Size = New System.Drawing.Size(137, 21)
		Me.CSMASTModels.TabIndex = 162
		Me.CSMATHCModels.BackColor = System.Drawing.SystemColors.Window
		Me.CSMATHCModels.Cursor = System.Windows.Forms.Cursors.Default
		Me.CSMATHCModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CSMATHCModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CSMATHCModels.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CSMATHCModels.Items.AddRange(New Object(){"none", "Mixing rule", "MCS", "LGST"})
		Me.CSMATHCModels.Location = New System.Drawing.Point(128, 56)
		Me.CSMATHCModels.Name = "CSMATHCModels"
		Me.CSMATHCModels.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CSMATHCModels.Size = New System.Drawing.Size(137, 21)
		Me.CSMATHCModels.TabIndex = 161
		Me.CSMAViscModels.BackColor = System.Drawing.SystemColors.Window
		Me.CSMAViscModels.Cursor = System.Windows.Forms.Cursors.Default
		Me.CSMAViscModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CSMAViscModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CSMAViscModels.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CSMAViscModels.Items.AddRange(New Object(){"none", "Mixing rule", "MCS", "LGST"})
		Me.CSMAViscModels.Location = New System.Drawing.Point(128, 24)
		Me.CSMAViscModels.Name = "CSMAViscModels"
		Me.CSMAViscModels.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CSMAViscModels.Size = New System.Drawing.Size(137, 21)
		Me.CSMAViscModels.TabIndex = 160
		Me.Label25.BackColor = System.Drawing.SystemColors.Control
		Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label25.Location = New System.Drawing.Point(24, 90)
		Me.Label25.Name = "Label25"
		Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label25.Size = New System.Drawing.Size(89, 25)
		Me.Label25.TabIndex = 165
		Me.Label25.Text = "Surface tension"
		Me.Label26.BackColor = System.Drawing.SystemColors.Control
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label26.Location = New System.Drawing.Point(24, 54)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(89, 27)
		Me.Label26.TabIndex = 164
		Me.Label26.Text = "Thermal conductivity"
		Me.Label27.BackColor = System.Drawing.SystemColors.Control
		Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.Location = New System.Drawing.Point(24, 26)
		Me.Label27.Name = "Label27"
		Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label27.Size = New System.Drawing.Size(89, 17)
		Me.Label27.TabIndex = 163
		Me.Label27.Text = "Viscosity"
		Me.fraPhases_CSMA.BackColor = System.Drawing.SystemColors.Control
		Me.fraPhases_CSMA.Controls.Add(_cbxPhases_CSMA_0)
		Me.fraPhases_CSMA.Controls.Add(_cbxPhases_CSMA_1)
		Me.fraPhases_CSMA.Controls.Add(_cbxPhases_CSMA_2)
		Me.fraPhases_CSMA.Controls.Add(_cbxPhases_CSMA_3)
		Me.fraPhases_CSMA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPhases_CSMA.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPhases_CSMA.Location = New System.Drawing.Point(301, 180)
		Me.fraPhases_CSMA.Name = "fraPhases_CSMA"
		Me.fraPhases_CSMA.Padding = New System.Windows.Forms.Padding(0)
		Me.fraPhases_CSMA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPhases_CSMA.Size = New System.Drawing.Size(107, 137)
		Me.fraPhases_CSMA.TabIndex = 91
		Me.fraPhases_CSMA.TabStop = False
		Me.fraPhases_CSMA.Text = "Phases"
		Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox3.Controls.Add(_optCSMA_2)
		Me.GroupBox3.Controls.Add(_optCSMA_0)
		Me.GroupBox3.Controls.Add(_optCSMA_1)
		Me.GroupBox3.Controls.Add(_optCSMA_3)
		Me.GroupBox3.Controls.Add(_optCSMA_4)
		Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox3.Location = New System.Drawing.Point(10, 4)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Padding = New System.Windows.Forms.Padding(0)
		Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox3.Size = New System.Drawing.Size(398, 166)
		Me.GroupBox3.TabIndex = 96
		Me.GroupBox3.TabStop = False
		Me.fraActivity_GasPhase.BackColor = System.Drawing.SystemColors.Control
		Me.fraActivity_GasPhase.Controls.Add(_optGasPhase_Activity_1)
		Me.fraActivity_GasPhase.Controls.Add(_optGasPhase_Activity_2)
		Me.fraActivity_GasPhase.Controls.Add(_optGasPhase_Activity_0)
		Me.fraActivity_GasPhase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraActivity_GasPhase.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraActivity_GasPhase.Location = New System.Drawing.Point(280, RKS_HVPMod)
		Me.fraActivity_GasPhase.Name = "fraActivity_GasPhase"
		Me.fraActivity_GasPhase.Padding = New System.Windows.Forms.Padding(0)
		Me.fraActivity_GasPhase.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraActivity_GasPhase.Size = New System.Drawing.Size(121, 155)
		Me.fraActivity_GasPhase.TabIndex = 37
		Me.fraActivity_GasPhase.TabStop = False
		Me.fraActivity_GasPhase.Text = "Gas phase"
		Me._picModels_3.BackColor = System.Drawing.Color.Transparent
		Me._picModels_3.Controls.Add(fraTransprop_Activity)
		Me._picModels_3.Controls.Add(fraActivity_Phases)
		Me._picModels_3.Controls.Add(fraActivity_GasPhase)
		Me._picModels_3.Controls.Add(fraActivity_Model)
		Me._picModels_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._picModels_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picModels_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picModels.SetIndex(Me._picModels_3, CType(4, Short))
		Me._picModels_3.Location = New System.Drawing.Point(10, 56)
		Me._picModels_3.Name = "_picModels_3"
		Me._picModels_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picModels_3.Size = New System.Drawing.Size(433, 341)
		Me._picModels_3.TabIndex = 115
		Me._picModels_3.TabStop = True
		Me.fraTransprop_Activity.BackColor = System.Drawing.SystemColors.Control
		Me.fraTransprop_Activity.Controls.Add(cbxDiff_Activity)
		Me.fraTransprop_Activity.Controls.Add(ActivityViscModels)
		Me.fraTransprop_Activity.Controls.Add(ActivityTHCModels)
		Me.fraTransprop_Activity.Controls.Add(ActivitySTModels)
		Me.fraTransprop_Activity.Controls.Add(Label24)
		Me.fraTransprop_Activity.Controls.Add(Label23)
		Me.fraTransprop_Activity.Controls.Add(Label22)
		Me.fraTransprop_Activity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTransprop_Activity.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTransprop_Activity.Location = New System.Drawing.Point(8, 180)
		Me.fraTransprop_Activity.Name = "fraTransprop_Activity"
		Me.fraTransprop_Activity.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTransprop_Activity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTransprop_Activity.Size = New System.Drawing.Size(267, 137)
		Me.fraTransprop_Activity.TabIndex = 167
		Me.fraTransprop_Activity.TabStop = False
		Me.fraTransprop_Activity.Text = "Transport properties"
		Me.cbxDiff_Activity.BackColor = System.Drawing.SystemColors.Control
		Me.cbxDiff_Activity.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbxDiff_Activity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbxDiff_Activity.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxDiff_Activity.Location = New System.Drawing.Point(26, 115)
		Me.cbxDiff_Activity.Name = "cbxDiff_Activity"
		Me.cbxDiff_Activity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbxDiff_Activity.Size = New System.Drawing.Size(169, 17)
		Me.cbxDiff_Activity.TabIndex = 174
		Me.cbxDiff_Activity.Text = "Include Diffusion Coefficient"
		Me.cbxDiff_Activity.UseVisualStyleBackColor = False
		Me.ActivityViscModels.BackColor = System.Drawing.SystemColors.Window
		Me.ActivityViscModels.Cursor = System.Windows.Forms.Cursors.Default
		Me.ActivityViscModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ActivityViscModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ActivityViscModels.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ActivityViscModels.Items.AddRange(New Object(){"none", "Mixing rule", "MCS", "LGST"})
		Me.ActivityViscModels.Location = New System.Drawing.Point(112, 24)
		Me.ActivityViscModels.Name = "ActivityViscModels"
		Me.ActivityViscModels.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ActivityViscModels.Size = New System.Drawing.Size(137, 21)
		Me.ActivityViscModels.TabIndex = 170
		Me.ActivityTHCModels.BackColor = System.Drawing.SystemColors.Window
		Me.ActivityTHCModels.Cursor = System.Windows.Forms.Cursors.Default
		Me.ActivityTHCModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ActivityTHCModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ActivityTHCModels.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ActivityTHCModels.Items.AddRange(New Object(){"none", "Mixing rule", "MCS", "LGST"})
		Me.ActivityTHCModels.Location = New System.Drawing.Point(112, 56)
		Me.ActivityTHCModels.Name = "ActivityTHCModels"
		Me.ActivityTHCModels.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ActivityTHCModels.Size = New System.Drawing.Size(137, 21)
		Me.ActivityTHCModels.TabIndex = 169
		Me.ActivitySTModels.BackColor = System.Drawing.SystemColors.Window
		Me.ActivitySTModels.Cursor = System.Windows.Forms.Cursors.Default
		Me.ActivitySTModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ActivitySTModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ActivitySTModels.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ActivitySTModels.Items.AddRange(New Object(){"none", "Mixing rule", "MCS", "LGST"})
		Me.ActivitySTModels.Location = New System.Drawing.Point(112, 88)
		Me.ActivitySTModels.Name = "ActivitySTModels"
		Me.ActivitySTModels.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ActivitySTModels.Size = New System.Drawing.Size(137, 21)
		Me.ActivitySTModels.TabIndex = 168
		Me.Label24.BackColor = System.Drawing.SystemColors.Control
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label24.Location = New System.Drawing.Point(24, 26)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(89, 17)
		Me.Label24.TabIndex = 173
		Me.Label24.Text = "Viscosity"
		Me.Label23.BackColor = System.Drawing.SystemColors.Control
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(24, 54)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(89, 28)
		Me.Label23.TabIndex = 172
		Me.Label23.Text = "Thermal conductivity"
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(24, 90)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(89, 25)
		Me.Label22.TabIndex = 171
		Me.Label22.Text = "Surface tension"
		Me.fraActivity_Phases.BackColor = System.Drawing.SystemColors.Control
		Me.fraActivity_Phases.Controls.Add(_cbxPhases_Activity_2)
		Me.fraActivity_Phases.Controls.Add(_cbxPhases_Activity_1)
		Me.fraActivity_Phases.Controls.Add(_cbxPhases_Activity_0)
		Me.fraActivity_Phases.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraActivity_Phases.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraActivity_Phases.Location = New System.Drawing.Point(280, 180)
		Me.fraActivity_Phases.Name = "fraActivity_Phases"
		Me.fraActivity_Phases.Padding = New System.Windows.Forms.Padding(0)
		Me.fraActivity_Phases.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraActivity_Phases.Size = New System.Drawing.Size(121, 137)
		Me.fraActivity_Phases.TabIndex = 36
		Me.fraActivity_Phases.TabStop = False
		Me.fraActivity_Phases.Text = "Phases"
		Me._picModels_1.BackColor = System.Drawing.Color.Transparent
		Me._picModels_1.Controls.Add(CheckBox_GERG)
		Me._picModels_1.Controls.Add(fraTransprop_EOS)
		Me._picModels_1.Controls.Add(fraPhases_EOS)
		Me._picModels_1.Controls.Add(fraModel_EOS)
		Me._picModels_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._picModels_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._picModels_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picModels.SetIndex(Me._picModels_1, CType(1, Short))
		Me._picModels_1.Location = New System.Drawing.Point(24, 56)
		Me._picModels_1.Name = "_picModels_1"
		Me._picModels_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picModels_1.Size = New System.Drawing.Size(411, 333)
		Me._picModels_1.TabIndex = 111
		Me._picModels_1.TabStop = True
		Me.fraTransprop_EOS.BackColor = System.Drawing.SystemColors.Control
		Me.fraTransprop_EOS.Controls.Add(cbxDiff_EOS)
		Me.fraTransprop_EOS.Controls.Add(EoSSTModels)
		Me.fraTransprop_EOS.Controls.Add(EoSTHCModels)
		Me.fraTransprop_EOS.Controls.Add(EoSViscModels)
		Me.fraTransprop_EOS.Controls.Add(Label3)
		Me.fraTransprop_EOS.Controls.Add(Label2)
		Me.fraTransprop_EOS.Controls.Add(Label1)
		Me.fraTransprop_EOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTransprop_EOS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTransprop_EOS.Location = New System.Drawing.Point(8, 206)
		Me.fraTransprop_EOS.Name = "fraTransprop_EOS"
		Me.fraTransprop_EOS.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTransprop_EOS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTransprop_EOS.Size = New System.Drawing.Size(281, 137)
		Me.fraTransprop_EOS.TabIndex = 111
		Me.fraTransprop_EOS.TabStop = False
		Me.fraTransprop_EOS.Text = "Transport properties"
		Me.cbxDiff_EOS.BackColor = System.Drawing.SystemColors.Control
		Me.cbxDiff_EOS.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbxDiff_EOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbxDiff_EOS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbxDiff_EOS.Location = New System.Drawing.Point(27, 115)
		Me.cbxDiff_EOS.Name = "cbxDiff_EOS"
		Me.cbxDiff_EOS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cbxDiff_EOS.Size = New System.Drawing.Size(169, 16)
		Me.cbxDiff_EOS.TabIndex = 118
		Me.cbxDiff_EOS.Text = "Include Diffusion Coefficient"
		Me.cbxDiff_EOS.UseVisualStyleBackColor = False
		Me.EoSSTModels.BackColor = System.Drawing.SystemColors.Window
		Me.EoSSTModels.Cursor = System.Windows.Forms.Cursors.Default
		Me.EoSSTModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.EoSSTModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EoSSTModels.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EoSSTModels.Items.AddRange(New Object(){"none", "Mixing rule", "MCS", "LGST", "MCSA"})
		Me.EoSSTModels.Location = New System.Drawing.Point(128, 88)
		Me.EoSSTModels.Name = "EoSSTModels"
		Me.EoSSTModels.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EoSSTModels.Size = New System.Drawing.Size(137, 21)
		Me.EoSSTModels.TabIndex = 114
		Me.EoSTHCModels.BackColor = System.Drawing.SystemColors.Window
		Me.EoSTHCModels.Cursor = System.Windows.Forms.Cursors.Default
		Me.EoSTHCModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.EoSTHCModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EoSTHCModels.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EoSTHCModels.Items.AddRange(New Object(){"none", "Mixing rule", "MCS", "LGST"})
		Me.EoSTHCModels.Location = New System.Drawing.Point(128, 56)
		Me.EoSTHCModels.Name = "EoSTHCModels"
		Me.EoSTHCModels.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EoSTHCModels.Size = New System.Drawing.Size(137, 21)
		Me.EoSTHCModels.TabIndex = 113
		Me.EoSViscModels.BackColor = System.Drawing.SystemColors.Window
		Me.EoSViscModels.Cursor = System.Windows.Forms.Cursors.Default
		Me.EoSViscModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.EoSViscModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EoSViscModels.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EoSViscModels.Items.AddRange(New Object(){"none", "Mixing rule", "MCS", "LGST"})
		Me.EoSViscModels.Location = New System.Drawing.Point(128, 24)
		Me.EoSViscModels.Name = "EoSViscModels"
		Me.EoSViscModels.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EoSViscModels.Size = New System.Drawing.Size(137, 21)
		Me.EoSViscModels.TabIndex = 112
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(24, 90)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(89, 25)
		Me.Label3.TabIndex = 117
		Me.Label3.Text = "Surface tension"
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(24, 54)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(89, 27)
		Me.Label2.TabIndex = 116
		Me.Label2.Text = "Thermal conductivity"
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(24, 26)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(89, 17)
		Me.Label1.TabIndex = 115
		Me.Label1.Text = "Viscosity"
		Me.fraPhases_EOS.BackColor = System.Drawing.SystemColors.Control
		Me.fraPhases_EOS.Controls.Add(_cbxPhases_EOS_0)
		Me.fraPhases_EOS.Controls.Add(_cbxPhases_EOS_1)
		Me.fraPhases_EOS.Controls.Add(_cbxPhases_EOS_2)
		Me.fraPhases_EOS.Controls.Add(_cbxPhases_EOS_3)
		Me.fraPhases_EOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPhases_EOS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPhases_EOS.Location = New System.Drawing.Point(307, 206)
		Me.fraPhases_EOS.Name = "fraPhases_EOS"
		Me.fraPhases_EOS.Padding = New System.Windows.Forms.Padding(0)
		Me.fraPhases_EOS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPhases_EOS.Size = New System.Drawing.Size(107, 137)
		Me.fraPhases_EOS.TabIndex = 0
		Me.fraPhases_EOS.TabStop = False
		Me.fraPhases_EOS.Text = "Phases"
		Me.fraModel_EOS.BackColor = System.Drawing.SystemColors.Control
		Me.fraModel_EOS.Controls.Add(_optEOS_12)
	End Sub
#End Region
End Class
