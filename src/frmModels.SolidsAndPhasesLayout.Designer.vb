Option Strict Off
Option Explicit On
Partial Friend Class frmModels
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Me._optEOS_12.TabIndex = 111
        Me._optEOS_12.TabStop = True
		Me._optEOS_12.Text = "RKS-HVP"
        Me._optEOS_12.UseVisualStyleBackColor = False
        Me._cbxPhases_HydWaxAsphaltene_7.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_HydWaxAsphaltene_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_HydWaxAsphaltene_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_HydWaxAsphaltene_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_HydWaxAsphaltene.SetIndex(Me._cbxPhases_HydWaxAsphaltene_7, CType(7, Short))
        Me._cbxPhases_HydWaxAsphaltene_7.Location = New System.Drawing.Point(120, 96)
        Me._cbxPhases_HydWaxAsphaltene_7.Name = "_cbxPhases_HydWaxAsphaltene_7"
        Me._cbxPhases_HydWaxAsphaltene_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_HydWaxAsphaltene_7.Size = New System.Drawing.Size(55, 17)
        Me._cbxPhases_HydWaxAsphaltene_7.TabIndex = 81
        Me._cbxPhases_HydWaxAsphaltene_7.Text = "Ice"
        Me._cbxPhases_HydWaxAsphaltene_7.UseVisualStyleBackColor = False
        Me._cbxPhases_HydWaxAsphaltene_6.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_HydWaxAsphaltene_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_HydWaxAsphaltene_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_HydWaxAsphaltene_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_HydWaxAsphaltene.SetIndex(Me._cbxPhases_HydWaxAsphaltene_6, CType(6, Short))
        Me._cbxPhases_HydWaxAsphaltene_6.Location = New System.Drawing.Point(120, 72)
        Me._cbxPhases_HydWaxAsphaltene_6.Name = "_cbxPhases_HydWaxAsphaltene_6"
        Me._cbxPhases_HydWaxAsphaltene_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_HydWaxAsphaltene_6.Size = New System.Drawing.Size(87, 17)
        Me._cbxPhases_HydWaxAsphaltene_6.TabIndex = 80
        Me._cbxPhases_HydWaxAsphaltene_6.Text = "Hydrate H"
        Me._cbxPhases_HydWaxAsphaltene_6.UseVisualStyleBackColor = False
        Me._cbxPhases_HydWaxAsphaltene_8.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_HydWaxAsphaltene_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_HydWaxAsphaltene_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_HydWaxAsphaltene_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_HydWaxAsphaltene.SetIndex(Me._cbxPhases_HydWaxAsphaltene_8, CType(8, Short))
        Me._cbxPhases_HydWaxAsphaltene_8.Location = New System.Drawing.Point(232, 24)
        Me._cbxPhases_HydWaxAsphaltene_8.Name = "_cbxPhases_HydWaxAsphaltene_8"
        Me._cbxPhases_HydWaxAsphaltene_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_HydWaxAsphaltene_8.Size = New System.Drawing.Size(119, 17)
        Me._cbxPhases_HydWaxAsphaltene_8.TabIndex = 82
        Me._cbxPhases_HydWaxAsphaltene_8.Text = "Wax ( Coutinho )"
        Me._cbxPhases_HydWaxAsphaltene_8.UseVisualStyleBackColor = False
        Me._cbxPhases_HydWaxAsphaltene_9.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_HydWaxAsphaltene_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_HydWaxAsphaltene_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_HydWaxAsphaltene_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_HydWaxAsphaltene.SetIndex(Me._cbxPhases_HydWaxAsphaltene_9, CType(9, Short))
        Me._cbxPhases_HydWaxAsphaltene_9.Location = New System.Drawing.Point(232, 48)
        Me._cbxPhases_HydWaxAsphaltene_9.Name = "_cbxPhases_HydWaxAsphaltene_9"
        Me._cbxPhases_HydWaxAsphaltene_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_HydWaxAsphaltene_9.Size = New System.Drawing.Size(95, 17)
        Me._cbxPhases_HydWaxAsphaltene_9.TabIndex = 83
        Me._cbxPhases_HydWaxAsphaltene_9.Text = "Asphaltene"
        Me._cbxPhases_HydWaxAsphaltene_9.UseVisualStyleBackColor = False
        Me._cbxPhases_HydWaxAsphaltene_5.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_HydWaxAsphaltene_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_HydWaxAsphaltene_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_HydWaxAsphaltene_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_HydWaxAsphaltene.SetIndex(Me._cbxPhases_HydWaxAsphaltene_5, CType(5, Short))
        Me._cbxPhases_HydWaxAsphaltene_5.Location = New System.Drawing.Point(120, 48)
        Me._cbxPhases_HydWaxAsphaltene_5.Name = "_cbxPhases_HydWaxAsphaltene_5"
        Me._cbxPhases_HydWaxAsphaltene_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_HydWaxAsphaltene_5.Size = New System.Drawing.Size(87, 17)
        Me._cbxPhases_HydWaxAsphaltene_5.TabIndex = 79
        Me._cbxPhases_HydWaxAsphaltene_5.Text = "Hydrate 2"
        Me._cbxPhases_HydWaxAsphaltene_5.UseVisualStyleBackColor = False
        Me._cbxPhases_HydWaxAsphaltene_4.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_HydWaxAsphaltene_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_HydWaxAsphaltene_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_HydWaxAsphaltene_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_HydWaxAsphaltene.SetIndex(Me._cbxPhases_HydWaxAsphaltene_4, CType(4, Short))
        Me._cbxPhases_HydWaxAsphaltene_4.Location = New System.Drawing.Point(120, 24)
        Me._cbxPhases_HydWaxAsphaltene_4.Name = "_cbxPhases_HydWaxAsphaltene_4"
        Me._cbxPhases_HydWaxAsphaltene_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_HydWaxAsphaltene_4.Size = New System.Drawing.Size(87, 17)
        Me._cbxPhases_HydWaxAsphaltene_4.TabIndex = 78
        Me._cbxPhases_HydWaxAsphaltene_4.Text = "Hydrate 1"
        Me._cbxPhases_HydWaxAsphaltene_4.UseVisualStyleBackColor = False
        Me._cbxPhases_HydWaxAsphaltene_0.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_HydWaxAsphaltene_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_HydWaxAsphaltene_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_HydWaxAsphaltene_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_HydWaxAsphaltene.SetIndex(Me._cbxPhases_HydWaxAsphaltene_0, CType(0, Short))
        Me._cbxPhases_HydWaxAsphaltene_0.Location = New System.Drawing.Point(16, 24)
        Me._cbxPhases_HydWaxAsphaltene_0.Name = "_cbxPhases_HydWaxAsphaltene_0"
        Me._cbxPhases_HydWaxAsphaltene_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_HydWaxAsphaltene_0.Size = New System.Drawing.Size(71, 17)
        Me._cbxPhases_HydWaxAsphaltene_0.TabIndex = 43
        Me._cbxPhases_HydWaxAsphaltene_0.Text = "Gas"
        Me._cbxPhases_HydWaxAsphaltene_0.UseVisualStyleBackColor = False
        Me._cbxPhases_HydWaxAsphaltene_1.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_HydWaxAsphaltene_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_HydWaxAsphaltene_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_HydWaxAsphaltene_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_HydWaxAsphaltene.SetIndex(Me._cbxPhases_HydWaxAsphaltene_1, CType(1, Short))
        Me._cbxPhases_HydWaxAsphaltene_1.Location = New System.Drawing.Point(16, 48)
        Me._cbxPhases_HydWaxAsphaltene_1.Name = "_cbxPhases_HydWaxAsphaltene_1"
        Me._cbxPhases_HydWaxAsphaltene_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_HydWaxAsphaltene_1.Size = New System.Drawing.Size(71, 17)
        Me._cbxPhases_HydWaxAsphaltene_1.TabIndex = 44
        Me._cbxPhases_HydWaxAsphaltene_1.Text = "Liquid1"
        Me._cbxPhases_HydWaxAsphaltene_1.UseVisualStyleBackColor = False
        Me._cbxPhases_HydWaxAsphaltene_2.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_HydWaxAsphaltene_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_HydWaxAsphaltene_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_HydWaxAsphaltene_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_HydWaxAsphaltene.SetIndex(Me._cbxPhases_HydWaxAsphaltene_2, CType(2, Short))
        Me._cbxPhases_HydWaxAsphaltene_2.Location = New System.Drawing.Point(16, 72)
        Me._cbxPhases_HydWaxAsphaltene_2.Name = "_cbxPhases_HydWaxAsphaltene_2"
        Me._cbxPhases_HydWaxAsphaltene_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_HydWaxAsphaltene_2.Size = New System.Drawing.Size(63, 17)
        Me._cbxPhases_HydWaxAsphaltene_2.TabIndex = 45
        Me._cbxPhases_HydWaxAsphaltene_2.Text = "Liquid2"
        Me._cbxPhases_HydWaxAsphaltene_2.UseVisualStyleBackColor = False
        Me._cbxPhases_HydWaxAsphaltene_3.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_HydWaxAsphaltene_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_HydWaxAsphaltene_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_HydWaxAsphaltene_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_HydWaxAsphaltene.SetIndex(Me._cbxPhases_HydWaxAsphaltene_3, CType(3, Short))
        Me._cbxPhases_HydWaxAsphaltene_3.Location = New System.Drawing.Point(16, 96)
        Me._cbxPhases_HydWaxAsphaltene_3.Name = "_cbxPhases_HydWaxAsphaltene_3"
        Me._cbxPhases_HydWaxAsphaltene_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_HydWaxAsphaltene_3.Size = New System.Drawing.Size(87, 17)
        Me._cbxPhases_HydWaxAsphaltene_3.TabIndex = 46
        Me._cbxPhases_HydWaxAsphaltene_3.Text = "Water"
        Me._cbxPhases_HydWaxAsphaltene_3.UseVisualStyleBackColor = False
        Me._cbxPhases_NCEOS_2.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_NCEOS_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_NCEOS_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_NCEOS_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_NCEOS.SetIndex(Me._cbxPhases_NCEOS_2, CType(2, Short))
        Me._cbxPhases_NCEOS_2.Location = New System.Drawing.Point(RKS_HVPMod, 80)
        Me._cbxPhases_NCEOS_2.Name = "_cbxPhases_NCEOS_2"
        Me._cbxPhases_NCEOS_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_NCEOS_2.Size = New System.Drawing.Size(74, 17)
        Me._cbxPhases_NCEOS_2.TabIndex = 94
        Me._cbxPhases_NCEOS_2.Text = "Liquid2"
        Me._cbxPhases_NCEOS_2.UseVisualStyleBackColor = False
        Me._cbxPhases_NCEOS_1.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_NCEOS_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_NCEOS_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_NCEOS_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_NCEOS.SetIndex(Me._cbxPhases_NCEOS_1, CType(1, Short))
        Me._cbxPhases_NCEOS_1.Location = New System.Drawing.Point(RKS_HVPMod, 54)
        Me._cbxPhases_NCEOS_1.Name = "_cbxPhases_NCEOS_1"
        Me._cbxPhases_NCEOS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_NCEOS_1.Size = New System.Drawing.Size(74, 17)
        Me._cbxPhases_NCEOS_1.TabIndex = 93
        Me._cbxPhases_NCEOS_1.Text = "Liquid1"
        Me._cbxPhases_NCEOS_1.UseVisualStyleBackColor = False
        Me._cbxPhases_NCEOS_0.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_NCEOS_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_NCEOS_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_NCEOS_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_NCEOS.SetIndex(Me._cbxPhases_NCEOS_0, CType(0, Short))
        Me._cbxPhases_NCEOS_0.Location = New System.Drawing.Point(RKS_HVPMod, 27)
        Me._cbxPhases_NCEOS_0.Name = "_cbxPhases_NCEOS_0"
        Me._cbxPhases_NCEOS_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_NCEOS_0.Size = New System.Drawing.Size(74, 17)
        Me._cbxPhases_NCEOS_0.TabIndex = 92
        Me._cbxPhases_NCEOS_0.Text = "Gas"
        Me._cbxPhases_NCEOS_0.UseVisualStyleBackColor = False
        Me._cbxPhases_CSMA_0.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_CSMA_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_CSMA_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_CSMA_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_CSMA.SetIndex(Me._cbxPhases_CSMA_0, CType(0, Short))
        Me._cbxPhases_CSMA_0.Location = New System.Drawing.Point(RKS_HVPMod, 27)
        Me._cbxPhases_CSMA_0.Name = "_cbxPhases_CSMA_0"
        Me._cbxPhases_CSMA_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_CSMA_0.Size = New System.Drawing.Size(74, 17)
        Me._cbxPhases_CSMA_0.TabIndex = 92
        Me._cbxPhases_CSMA_0.Text = "Gas"
        Me._cbxPhases_CSMA_0.UseVisualStyleBackColor = False
        Me._cbxPhases_CSMA_1.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_CSMA_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_CSMA_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_CSMA_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_CSMA.SetIndex(Me._cbxPhases_CSMA_1, CType(1, Short))
        Me._cbxPhases_CSMA_1.Location = New System.Drawing.Point(RKS_HVPMod, 54)
        Me._cbxPhases_CSMA_1.Name = "_cbxPhases_CSMA_1"
        Me._cbxPhases_CSMA_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_CSMA_1.Size = New System.Drawing.Size(74, 17)
        Me._cbxPhases_CSMA_1.TabIndex = 93
        Me._cbxPhases_CSMA_1.Text = "Liquid1"
        Me._cbxPhases_CSMA_1.UseVisualStyleBackColor = False
        Me._cbxPhases_CSMA_2.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_CSMA_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_CSMA_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_CSMA_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_CSMA.SetIndex(Me._cbxPhases_CSMA_2, CType(2, Short))
        Me._cbxPhases_CSMA_2.Location = New System.Drawing.Point(RKS_HVPMod, 80)
        Me._cbxPhases_CSMA_2.Name = "_cbxPhases_CSMA_2"
        Me._cbxPhases_CSMA_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_CSMA_2.Size = New System.Drawing.Size(74, 17)
        Me._cbxPhases_CSMA_2.TabIndex = 94
        Me._cbxPhases_CSMA_2.Text = "Liquid2"
        Me._cbxPhases_CSMA_2.UseVisualStyleBackColor = False
        Me._cbxPhases_CSMA_3.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_CSMA_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_CSMA_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_CSMA_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_CSMA.SetIndex(Me._cbxPhases_CSMA_3, CType(3, Short))
        Me._cbxPhases_CSMA_3.Location = New System.Drawing.Point(RKS_HVPMod, 107)
        Me._cbxPhases_CSMA_3.Name = "_cbxPhases_CSMA_3"
        Me._cbxPhases_CSMA_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_CSMA_3.Size = New System.Drawing.Size(74, 17)
        Me._cbxPhases_CSMA_3.TabIndex = 95
        Me._cbxPhases_CSMA_3.Text = "Water"
        Me._cbxPhases_CSMA_3.UseVisualStyleBackColor = False
        Me._cbxPhases_Waxes_3.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_Waxes_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_Waxes_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_Waxes_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_Waxes.SetIndex(Me._cbxPhases_Waxes_3, CType(3, Short))
        Me._cbxPhases_Waxes_3.Location = New System.Drawing.Point(184, 48)
        Me._cbxPhases_Waxes_3.Name = "_cbxPhases_Waxes_3"
        Me._cbxPhases_Waxes_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_Waxes_3.Size = New System.Drawing.Size(134, 17)
        Me._cbxPhases_Waxes_3.TabIndex = 66
        Me._cbxPhases_Waxes_3.Text = "Wax"
        Me._cbxPhases_Waxes_3.UseVisualStyleBackColor = False
        Me._cbxPhases_Waxes_0.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_Waxes_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_Waxes_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_Waxes_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_Waxes.SetIndex(Me._cbxPhases_Waxes_0, CType(0, Short))
        Me._cbxPhases_Waxes_0.Location = New System.Drawing.Point(18, 24)
        Me._cbxPhases_Waxes_0.Name = "_cbxPhases_Waxes_0"
        Me._cbxPhases_Waxes_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_Waxes_0.Size = New System.Drawing.Size(134, 15)
        Me._cbxPhases_Waxes_0.TabIndex = 63
        Me._cbxPhases_Waxes_0.Text = "Gas"
        Me._cbxPhases_Waxes_0.UseVisualStyleBackColor = False
        Me._cbxPhases_Waxes_1.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_Waxes_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_Waxes_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_Waxes_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_Waxes.SetIndex(Me._cbxPhases_Waxes_1, CType(1, Short))
        Me._cbxPhases_Waxes_1.Location = New System.Drawing.Point(18, 48)
        Me._cbxPhases_Waxes_1.Name = "_cbxPhases_Waxes_1"
        Me._cbxPhases_Waxes_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_Waxes_1.Size = New System.Drawing.Size(134, 17)
        Me._cbxPhases_Waxes_1.TabIndex = 64
        Me._cbxPhases_Waxes_1.Text = "Liquid1"
        Me._cbxPhases_Waxes_1.UseVisualStyleBackColor = False
        Me._cbxPhases_Waxes_2.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_Waxes_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_Waxes_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_Waxes_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_Waxes.SetIndex(Me._cbxPhases_Waxes_2, CType(2, Short))
        Me._cbxPhases_Waxes_2.Location = New System.Drawing.Point(184, 24)
        Me._cbxPhases_Waxes_2.Name = "_cbxPhases_Waxes_2"
        Me._cbxPhases_Waxes_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_Waxes_2.Size = New System.Drawing.Size(134, 15)
        Me._cbxPhases_Waxes_2.TabIndex = 65
        Me._cbxPhases_Waxes_2.Text = "Water"
        Me._cbxPhases_Waxes_2.UseVisualStyleBackColor = False
        Me.AsphaltenesTHCModels.BackColor = System.Drawing.SystemColors.Window
        Me.AsphaltenesTHCModels.Cursor = System.Windows.Forms.Cursors.Default
        Me.AsphaltenesTHCModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AsphaltenesTHCModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AsphaltenesTHCModels.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AsphaltenesTHCModels.Items.AddRange(New Object() {"none", "Mixing rule", "MCS", "LGST"})
        Me.AsphaltenesTHCModels.Location = New System.Drawing.Point(128, 56)
        Me.AsphaltenesTHCModels.Name = "AsphaltenesTHCModels"
        Me.AsphaltenesTHCModels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AsphaltenesTHCModels.Size = New System.Drawing.Size(137, 21)
        Me.AsphaltenesTHCModels.TabIndex = 129
        Me.AsphaltenesViscModels.BackColor = System.Drawing.SystemColors.Window
        Me.AsphaltenesViscModels.Cursor = System.Windows.Forms.Cursors.Default
        Me.AsphaltenesViscModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AsphaltenesViscModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AsphaltenesViscModels.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AsphaltenesViscModels.Items.AddRange(New Object() {"none", "Mixing rule", "MCS", "LGST"})
        Me.AsphaltenesViscModels.Location = New System.Drawing.Point(128, 24)
        Me.AsphaltenesViscModels.Name = "AsphaltenesViscModels"
        Me.AsphaltenesViscModels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AsphaltenesViscModels.Size = New System.Drawing.Size(137, 21)
        Me.AsphaltenesViscModels.TabIndex = 128
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(24, 90)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(89, 25)
        Me.Label9.TabIndex = 133
        Me.Label9.Text = "Surface tension"
        Me.fraTransprop_Asphaltenes.BackColor = System.Drawing.SystemColors.Control
        Me.fraTransprop_Asphaltenes.Controls.Add(Me.cbxDiff_Asphaltenes)
        Me.fraTransprop_Asphaltenes.Controls.Add(Me.AsphaltenesSTModels)
        Me.fraTransprop_Asphaltenes.Controls.Add(Me.AsphaltenesTHCModels)
        Me.fraTransprop_Asphaltenes.Controls.Add(Me.AsphaltenesViscModels)
        Me.fraTransprop_Asphaltenes.Controls.Add(Me.Label9)
        Me.fraTransprop_Asphaltenes.Controls.Add(Me.Label8)
        Me.fraTransprop_Asphaltenes.Controls.Add(Me.Label7)
        Me.fraTransprop_Asphaltenes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTransprop_Asphaltenes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTransprop_Asphaltenes.Location = New System.Drawing.Point(52, 120)
        Me.fraTransprop_Asphaltenes.Name = "fraTransprop_Asphaltenes"
        Me.fraTransprop_Asphaltenes.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTransprop_Asphaltenes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTransprop_Asphaltenes.Size = New System.Drawing.Size(309, 137)
        Me.fraTransprop_Asphaltenes.TabIndex = 127
        Me.fraTransprop_Asphaltenes.TabStop = False
        Me.fraTransprop_Asphaltenes.Text = "Transport properties"
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(24, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(89, 27)
        Me.Label8.TabIndex = 132
        Me.Label8.Text = "Thermal conductivity"
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(24, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(89, 17)
        Me.Label7.TabIndex = 131
        Me.Label7.Text = "Viscosity"
        Me._picModels_5.BackColor = System.Drawing.Color.Transparent
        Me._picModels_5.Controls.Add(Me.fraAsphaltenes)
        Me._picModels_5.Controls.Add(Me.fraTransprop_Asphaltenes)
        Me._picModels_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._picModels_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picModels_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picModels.SetIndex(Me._picModels_5, CType(6, Short))
        Me._picModels_5.Location = New System.Drawing.Point(14, 46)
        Me._picModels_5.Name = "_picModels_5"
        Me._picModels_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picModels_5.Size = New System.Drawing.Size(411, 281)
        Me._picModels_5.TabIndex = 112
        Me._picModels_5.TabStop = True
        Me.CombSolTHCModels.BackColor = System.Drawing.SystemColors.Window
        Me.CombSolTHCModels.Cursor = System.Windows.Forms.Cursors.Default
        Me.CombSolTHCModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CombSolTHCModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CombSolTHCModels.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CombSolTHCModels.Items.AddRange(New Object() {"none", "Mixing rule", "MCS", "LGST"})
        Me.CombSolTHCModels.Location = New System.Drawing.Point(168, 56)
        Me.CombSolTHCModels.Name = "CombSolTHCModels"
        Me.CombSolTHCModels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CombSolTHCModels.Size = New System.Drawing.Size(137, 21)
        Me.CombSolTHCModels.TabIndex = 145
        Me.CombSolViscModels.BackColor = System.Drawing.SystemColors.Window
        Me.CombSolViscModels.Cursor = System.Windows.Forms.Cursors.Default
        Me.CombSolViscModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CombSolViscModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CombSolViscModels.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CombSolViscModels.Items.AddRange(New Object() {"none", "Mixing rule", "MCS", "LGST"})
        Me.CombSolViscModels.Location = New System.Drawing.Point(168, 24)
        Me.CombSolViscModels.Name = "CombSolViscModels"
        Me.CombSolViscModels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CombSolViscModels.Size = New System.Drawing.Size(137, 21)
        Me.CombSolViscModels.TabIndex = 144
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(56, 89)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(89, 25)
        Me.Label15.TabIndex = 149
        Me.Label15.Text = "Surface tension"
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(56, 53)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(89, 27)
        Me.Label14.TabIndex = 148
        Me.Label14.Text = "Thermal conductivity"
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(56, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(89, 18)
        Me.Label13.TabIndex = 147
        Me.Label13.Text = "Viscosity"
        Me.fraHydWaxAsphaltene.BackColor = System.Drawing.SystemColors.Control
        Me.fraHydWaxAsphaltene.Controls.Add(Me._cbxPhases_HydWaxAsphaltene_9)
        Me.fraHydWaxAsphaltene.Controls.Add(Me._cbxPhases_HydWaxAsphaltene_8)
        Me.fraHydWaxAsphaltene.Controls.Add(Me._cbxPhases_HydWaxAsphaltene_7)
        Me.fraHydWaxAsphaltene.Controls.Add(Me._cbxPhases_HydWaxAsphaltene_6)
        Me.fraHydWaxAsphaltene.Controls.Add(Me._cbxPhases_HydWaxAsphaltene_5)
        Me.fraHydWaxAsphaltene.Controls.Add(Me._cbxPhases_HydWaxAsphaltene_4)
        Me.fraHydWaxAsphaltene.Controls.Add(Me._cbxPhases_HydWaxAsphaltene_0)
        Me.fraHydWaxAsphaltene.Controls.Add(Me._cbxPhases_HydWaxAsphaltene_1)
        Me.fraHydWaxAsphaltene.Controls.Add(Me._cbxPhases_HydWaxAsphaltene_2)
        Me.fraHydWaxAsphaltene.Controls.Add(Me._cbxPhases_HydWaxAsphaltene_3)
        Me.fraHydWaxAsphaltene.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraHydWaxAsphaltene.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraHydWaxAsphaltene.Location = New System.Drawing.Point(20, 8)
        Me.fraHydWaxAsphaltene.Name = "fraHydWaxAsphaltene"
        Me.fraHydWaxAsphaltene.Padding = New System.Windows.Forms.Padding(0)
        Me.fraHydWaxAsphaltene.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraHydWaxAsphaltene.Size = New System.Drawing.Size(373, 125)
        Me.fraHydWaxAsphaltene.TabIndex = 39
        Me.fraHydWaxAsphaltene.TabStop = False
        Me.fraHydWaxAsphaltene.Text = "Phases for Fluid and Solids"
        Me.cmdModel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModel.Location = New System.Drawing.Point(226, 448)
        Me.cmdModel.Name = "cmdModel"
        Me.cmdModel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModel.Size = New System.Drawing.Size(101, 21)
        Me.cmdModel.TabIndex = 68
        Me.cmdModel.Text = "&Define Model"
        Me.cmdModel.UseVisualStyleBackColor = False
        Me.CmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.CmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdClose.Location = New System.Drawing.Point(354, 448)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdClose.Size = New System.Drawing.Size(101, 21)
        Me.CmdClose.TabIndex = 69
        Me.CmdClose.Text = "&Close"
        Me.CmdClose.UseVisualStyleBackColor = False
        Me.cbxOwnBIPs.BackColor = System.Drawing.SystemColors.Control
        Me.cbxOwnBIPs.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxOwnBIPs.Enabled = False
        Me.cbxOwnBIPs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxOwnBIPs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxOwnBIPs.Location = New System.Drawing.Point(10, 440)
        Me.cbxOwnBIPs.Name = "cbxOwnBIPs"
        Me.cbxOwnBIPs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxOwnBIPs.Size = New System.Drawing.Size(121, 33)
        Me.cbxOwnBIPs.TabIndex = 109
        Me.cbxOwnBIPs.Text = "Use own BIP bank"
        Me.cbxOwnBIPs.UseVisualStyleBackColor = False
        Me.cbxOwnBIPs.Visible = False
        Me.cmdClearPreferences.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearPreferences.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClearPreferences.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClearPreferences.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearPreferences.Location = New System.Drawing.Point(98, 448)
        Me.cmdClearPreferences.Name = "cmdClearPreferences"
        Me.cmdClearPreferences.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClearPreferences.Size = New System.Drawing.Size(110, 21)
        Me.cmdClearPreferences.TabIndex = 110
        Me.cmdClearPreferences.Text = "C&lear Preferences"
        Me.cmdClearPreferences.UseVisualStyleBackColor = False
        Me._picModels_6.BackColor = System.Drawing.Color.Transparent
        Me._picModels_6.Controls.Add(Me.fraTransprop_Wax)
        Me._picModels_6.Controls.Add(Me.fraWax)
        Me._picModels_6.Controls.Add(Me.fraWax_Phases)
        Me._picModels_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._picModels_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picModels_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picModels.SetIndex(Me._picModels_6, CType(7, Short))
        Me._picModels_6.Location = New System.Drawing.Point(14, 48)
        Me._picModels_6.Name = "_picModels_6"
        Me._picModels_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picModels_6.Size = New System.Drawing.Size(411, 301)
        Me._picModels_6.TabIndex = 113
        Me._picModels_6.TabStop = True
        Me.fraTransprop_Wax.BackColor = System.Drawing.SystemColors.Control
        Me.fraTransprop_Wax.Controls.Add(Me.cbxDiff_Waxes)
        Me.fraTransprop_Wax.Controls.Add(Me.WaxViscModels)
        Me.fraTransprop_Wax.Controls.Add(Me.WaxTHCModels)
        Me.fraTransprop_Wax.Controls.Add(Me.WaxSTModels)
        Me.fraTransprop_Wax.Controls.Add(Me.Label12)
        Me.fraTransprop_Wax.Controls.Add(Me.Label11)
        Me.fraTransprop_Wax.Controls.Add(Me.Label10)
        Me.fraTransprop_Wax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTransprop_Wax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTransprop_Wax.Location = New System.Drawing.Point(40, 120)
        Me.fraTransprop_Wax.Name = "fraTransprop_Wax"
        Me.fraTransprop_Wax.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTransprop_Wax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTransprop_Wax.Size = New System.Drawing.Size(331, 137)
        Me.fraTransprop_Wax.TabIndex = 135
        Me.fraTransprop_Wax.TabStop = False
        Me.fraTransprop_Wax.Text = "Transport properties"
        Me.cbxDiff_Waxes.BackColor = System.Drawing.SystemColors.Control
        Me.cbxDiff_Waxes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxDiff_Waxes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxDiff_Waxes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxDiff_Waxes.Location = New System.Drawing.Point(43, 115)
        Me.cbxDiff_Waxes.Name = "cbxDiff_Waxes"
        Me.cbxDiff_Waxes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxDiff_Waxes.Size = New System.Drawing.Size(169, 17)
        Me.cbxDiff_Waxes.TabIndex = 142
        Me.cbxDiff_Waxes.Text = "Include Diffusion Coefficient"
        Me.cbxDiff_Waxes.UseVisualStyleBackColor = False
        Me.WaxViscModels.BackColor = System.Drawing.SystemColors.Window
        Me.WaxViscModels.Cursor = System.Windows.Forms.Cursors.Default
        Me.WaxViscModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WaxViscModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaxViscModels.ForeColor = System.Drawing.SystemColors.WindowText
        Me.WaxViscModels.Items.AddRange(New Object() {"none", "Mixing rule", "MCS", "LGST"})
        Me.WaxViscModels.Location = New System.Drawing.Point(144, 24)
        Me.WaxViscModels.Name = "WaxViscModels"
        Me.WaxViscModels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WaxViscModels.Size = New System.Drawing.Size(137, 21)
        Me.WaxViscModels.TabIndex = 138
        Me.WaxTHCModels.BackColor = System.Drawing.SystemColors.Window
        Me.WaxTHCModels.Cursor = System.Windows.Forms.Cursors.Default
        Me.WaxTHCModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WaxTHCModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaxTHCModels.ForeColor = System.Drawing.SystemColors.WindowText
        Me.WaxTHCModels.Items.AddRange(New Object() {"none", "Mixing rule", "MCS", "LGST"})
        Me.WaxTHCModels.Location = New System.Drawing.Point(144, 56)
        Me.WaxTHCModels.Name = "WaxTHCModels"
        Me.WaxTHCModels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WaxTHCModels.Size = New System.Drawing.Size(137, 21)
        Me.WaxTHCModels.TabIndex = 137
        Me.WaxSTModels.BackColor = System.Drawing.SystemColors.Window
        Me.WaxSTModels.Cursor = System.Windows.Forms.Cursors.Default
        Me.WaxSTModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WaxSTModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaxSTModels.ForeColor = System.Drawing.SystemColors.WindowText
        Me.WaxSTModels.Items.AddRange(New Object() {"none", "Mixing rule", "MCS", "LGST"})
        Me.WaxSTModels.Location = New System.Drawing.Point(144, 88)
        Me.WaxSTModels.Name = "WaxSTModels"
        Me.WaxSTModels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WaxSTModels.Size = New System.Drawing.Size(137, 21)
        Me.WaxSTModels.TabIndex = 136
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(40, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(89, 19)
        Me.Label12.TabIndex = 141
        Me.Label12.Text = "Viscosity"
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(40, 53)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(89, 27)
        Me.Label11.TabIndex = 140
        Me.Label11.Text = "Thermal conductivity"
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(40, 89)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(89, 25)
        Me.Label10.TabIndex = 139
        Me.Label10.Text = "Surface tension"
        Me.fraWax.BackColor = System.Drawing.SystemColors.Control
        Me.fraWax.Controls.Add(Me._optWaxModel_0)
        Me.fraWax.Controls.Add(Me._optWaxModel_1)
        Me.fraWax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraWax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraWax.Location = New System.Drawing.Point(40, 10)
        Me.fraWax.Name = "fraWax"
        Me.fraWax.Padding = New System.Windows.Forms.Padding(0)
        Me.fraWax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraWax.Size = New System.Drawing.Size(331, 47)
        Me.fraWax.TabIndex = 60
        Me.fraWax.TabStop = False
        Me.fraWax.Text = "Wax model"
        Me.fraWax.Visible = False
        Me.fraWax_Phases.BackColor = System.Drawing.SystemColors.Control
        Me.fraWax_Phases.Controls.Add(Me._cbxPhases_Waxes_3)
        Me.fraWax_Phases.Controls.Add(Me._cbxPhases_Waxes_0)
        Me.fraWax_Phases.Controls.Add(Me._cbxPhases_Waxes_1)
        Me.fraWax_Phases.Controls.Add(Me._cbxPhases_Waxes_2)
        Me.fraWax_Phases.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraWax_Phases.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraWax_Phases.Location = New System.Drawing.Point(40, 20)
        Me.fraWax_Phases.Name = "fraWax_Phases"
        Me.fraWax_Phases.Padding = New System.Windows.Forms.Padding(0)
        Me.fraWax_Phases.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraWax_Phases.Size = New System.Drawing.Size(331, 80)
        Me.fraWax_Phases.TabIndex = 67
        Me.fraWax_Phases.TabStop = False
        Me.fraWax_Phases.Text = "Phases"
        Me.fraModel_HG.BackColor = System.Drawing.SystemColors.Control
        Me.fraModel_HG.Controls.Add(Me._cbxPhases_HG_0)
        Me.fraModel_HG.Controls.Add(Me._cbxPhases_HG_1)
        Me.fraModel_HG.Controls.Add(Me._cbxPhases_HG_2)
        Me.fraModel_HG.Controls.Add(Me._cbxPhases_HG_3)
        Me.fraModel_HG.Controls.Add(Me._cbxPhases_HG_4)
        Me.fraModel_HG.Controls.Add(Me._cbxPhases_HG_5)
        Me.fraModel_HG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraModel_HG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraModel_HG.Location = New System.Drawing.Point(181, 8)
        Me.fraModel_HG.Name = "fraModel_HG"
        Me.fraModel_HG.Padding = New System.Windows.Forms.Padding(0)
        Me.fraModel_HG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraModel_HG.Size = New System.Drawing.Size(212, 125)
        Me.fraModel_HG.TabIndex = 98
        Me.fraModel_HG.TabStop = False
        Me.fraModel_HG.Text = "Phases for Fluid and Solids"
        Me.CombSolSTModels.BackColor = System.Drawing.SystemColors.Window
        Me.CombSolSTModels.Cursor = System.Windows.Forms.Cursors.Default
        Me.CombSolSTModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CombSolSTModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CombSolSTModels.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CombSolSTModels.Items.AddRange(New Object() {"none", "Mixing rule", "MCS", "LGST"})
        Me.CombSolSTModels.Location = New System.Drawing.Point(168, 88)
        Me.CombSolSTModels.Name = "CombSolSTModels"
        Me.CombSolSTModels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CombSolSTModels.Size = New System.Drawing.Size(137, 21)
        Me.CombSolSTModels.TabIndex = 146
        Me.cbxDiff_HydWaxAsphaltene.BackColor = System.Drawing.SystemColors.Control
        Me.cbxDiff_HydWaxAsphaltene.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxDiff_HydWaxAsphaltene.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxDiff_HydWaxAsphaltene.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxDiff_HydWaxAsphaltene.Location = New System.Drawing.Point(59, 115)
        Me.cbxDiff_HydWaxAsphaltene.Name = "cbxDiff_HydWaxAsphaltene"
        Me.cbxDiff_HydWaxAsphaltene.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxDiff_HydWaxAsphaltene.Size = New System.Drawing.Size(169, 17)
        Me.cbxDiff_HydWaxAsphaltene.TabIndex = 150
        Me.cbxDiff_HydWaxAsphaltene.Text = "Include Diffusion Coefficient"
        Me.cbxDiff_HydWaxAsphaltene.UseVisualStyleBackColor = False
        Me._picModels_8.BackColor = System.Drawing.Color.Transparent
        Me._picModels_8.Controls.Add(Me.fraTransprop_HG)
        Me._picModels_8.Controls.Add(Me.GroupBox1)
        Me._picModels_8.Controls.Add(Me.fraModel_HG)
        Me._picModels_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._picModels_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picModels_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picModels.SetIndex(Me._picModels_8, CType(9, Short))
        Me._picModels_8.Location = New System.Drawing.Point(24, 56)
        Me._picModels_8.Name = "_picModels_8"
        Me._picModels_8.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub
#End Region 
End Class
