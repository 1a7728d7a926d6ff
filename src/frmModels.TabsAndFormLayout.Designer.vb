Partial Class frmModels
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()


        Me.fraModel_EOS.Controls.Add(Me._optEOS_13)
        Me.fraModel_EOS.Controls.Add(Me._optEOS_11)
        Me.fraModel_EOS.Controls.Add(Me._optEOS_10)
        Me.fraModel_EOS.Controls.Add(Me._optEOS_9)
        Me.fraModel_EOS.Controls.Add(Me._optEOS_0)
        Me.fraModel_EOS.Controls.Add(Me._optEOS_1)
        Me.fraModel_EOS.Controls.Add(Me._optEOS_2)
        Me.fraModel_EOS.Controls.Add(Me._optEOS_3)
        Me.fraModel_EOS.Controls.Add(Me._optEOS_4)
        Me.fraModel_EOS.Controls.Add(Me._optEOS_5)
        Me.fraModel_EOS.Controls.Add(Me._optEOS_6)
        Me.fraModel_EOS.Controls.Add(Me._optEOS_7)
        Me.fraModel_EOS.Controls.Add(Me._optEOS_8)
        Me.fraModel_EOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraModel_EOS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraModel_EOS.Location = New System.Drawing.Point(10, 4)
        Me.fraModel_EOS.Name = "fraModel_EOS"
        Me.fraModel_EOS.Padding = New System.Windows.Forms.Padding(0)
        Me.fraModel_EOS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraModel_EOS.Size = New System.Drawing.Size(398, 142)
        Me.fraModel_EOS.TabIndex = 2
        Me.fraModel_EOS.TabStop = False
        Me.tbsModels.Controls.Add(Me.tabEoS)
        Me.tbsModels.Controls.Add(Me.tabNCEoS)
        Me.tbsModels.Controls.Add(Me.tabCSMA)
        Me.tbsModels.Controls.Add(Me.tabAct)
        Me.tbsModels.Controls.Add(Me.tabHyd)
        Me.tbsModels.Controls.Add(Me.tabAsph)
        Me.tbsModels.Controls.Add(Me.tabWax)
        Me.tbsModels.Controls.Add(Me.tabSolids)
        Me.tbsModels.Controls.Add(Me.tabHg)
        Me.tbsModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbsModels.Location = New System.Drawing.Point(16, 6)
        Me.tbsModels.Multiline = True
        Me.tbsModels.Name = "tbsModels"
        Me.tbsModels.SelectedIndex = 0
        Me.tbsModels.Size = New System.Drawing.Size(439, 423)
        Me.tbsModels.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tbsModels.TabIndex = 3
        '
        'tabEoS
        '
        Me.tabEoS.BackColor = System.Drawing.Color.Transparent
        Me.tabEoS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabEoS.Location = New System.Drawing.Point(4, 40)
        Me.tabEoS.Name = "tabEoS"
        Me.tabEoS.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEoS.Size = New System.Drawing.Size(431, 379)
        Me.tabEoS.TabIndex = 0
        Me.tabEoS.Text = "Cubic EoS Models"
        Me.tabEoS.UseVisualStyleBackColor = True
        '
        'tabNCEoS
        '
        Me.tabNCEoS.BackColor = System.Drawing.Color.Transparent
        Me.tabNCEoS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabNCEoS.Location = New System.Drawing.Point(4, 40)
        Me.tabNCEoS.Name = "tabNCEoS"
        Me.tabNCEoS.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNCEoS.Size = New System.Drawing.Size(431, 379)
        Me.tabNCEoS.TabIndex = 1
        Me.tabNCEoS.Text = "Non-cubic EoS Models"
        Me.tabNCEoS.UseVisualStyleBackColor = True
        '
        'tabCSMA
        '
        Me.tabCSMA.Location = New System.Drawing.Point(4, 40)
        Me.tabCSMA.Name = "tabCSMA"
        Me.tabCSMA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCSMA.Size = New System.Drawing.Size(431, 379)
        Me.tabCSMA.TabIndex = 2
        Me.tabCSMA.Text = "CSMA"
        Me.tabCSMA.UseVisualStyleBackColor = True
        '
        'tabAct
        '
        Me.tabAct.BackColor = System.Drawing.Color.Transparent
        Me.tabAct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabAct.Location = New System.Drawing.Point(4, 40)
        Me.tabAct.Name = "tabAct"
        Me.tabAct.Size = New System.Drawing.Size(431, 379)
        Me.tabAct.TabIndex = 3
        Me.tabAct.Text = "Activity Models"
        Me.tabAct.UseVisualStyleBackColor = True
        '
        'tabHyd
        '
        Me.tabHyd.BackColor = System.Drawing.Color.Transparent
        Me.tabHyd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabHyd.Location = New System.Drawing.Point(4, 40)
        Me.tabHyd.Name = "tabHyd"
        Me.tabHyd.Size = New System.Drawing.Size(431, 379)
        Me.tabHyd.TabIndex = 4
        Me.tabHyd.Text = "Hydrates"
        Me.tabHyd.UseVisualStyleBackColor = True
        '
        'tabAsph
        '
        Me.tabAsph.BackColor = System.Drawing.Color.Transparent
        Me.tabAsph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabAsph.Location = New System.Drawing.Point(4, 40)
        Me.tabAsph.Name = "tabAsph"
        Me.tabAsph.Size = New System.Drawing.Size(431, 379)
        Me.tabAsph.TabIndex = 5
        Me.tabAsph.Text = "Asphaltenes"
        Me.tabAsph.UseVisualStyleBackColor = True
        '
        'tabWax
        '
        Me.tabWax.BackColor = System.Drawing.Color.Transparent
        Me.tabWax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabWax.Location = New System.Drawing.Point(4, 40)
        Me.tabWax.Name = "tabWax"
        Me.tabWax.Size = New System.Drawing.Size(431, 379)
        Me.tabWax.TabIndex = 6
        Me.tabWax.Text = "Waxes"
        Me.tabWax.UseVisualStyleBackColor = True
        '
        'tabSolids
        '
        Me.tabSolids.BackColor = System.Drawing.Color.Transparent
        Me.tabSolids.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabSolids.Location = New System.Drawing.Point(4, 40)
        Me.tabSolids.Name = "tabSolids"
        Me.tabSolids.Size = New System.Drawing.Size(431, 379)
        Me.tabSolids.TabIndex = 7
        Me.tabSolids.Text = "Combined Solids"
        Me.tabSolids.UseVisualStyleBackColor = True
        '
        'tabHg
        '
        Me.tabHg.BackColor = System.Drawing.Color.Transparent
        Me.tabHg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabHg.Location = New System.Drawing.Point(4, 40)
        Me.tabHg.Name = "tabHg"
        Me.tabHg.Size = New System.Drawing.Size(431, 379)
        Me.tabHg.TabIndex = 8
        Me.tabHg.Text = "Mercury"
        Me.tabHg.UseVisualStyleBackColor = True
        '
        'CheckBox_GERG
        '
        Me.CheckBox_GERG.AutoSize = True
        Me.CheckBox_GERG.Location = New System.Drawing.Point(85, 168)
        Me.CheckBox_GERG.Name = "CheckBox_GERG"
        Me.CheckBox_GERG.Size = New System.Drawing.Size(240, 17)
        Me.CheckBox_GERG.TabIndex = 112
        Me.CheckBox_GERG.Text = "Use GERG 2008 to estimate vapour densities"
        Me.CheckBox_GERG.UseVisualStyleBackColor = True
        '
        'frmModels
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CmdClose
        Me.ClientSize = New System.Drawing.Size(465, 483)
        Me.Controls.Add(Me._picModels_1)
        Me.Controls.Add(Me._picModels_4)
        Me.Controls.Add(Me._picModels_5)
        Me.Controls.Add(Me._picModels_6)
        Me.Controls.Add(Me._picModels_7)
        Me.Controls.Add(Me._picModels_8)
        Me.Controls.Add(Me._picModels_9)
        Me.Controls.Add(Me._picModels_3)
        Me.Controls.Add(Me._picModels_2)
        Me.Controls.Add(Me.cmdModel)
        Me.Controls.Add(Me.CmdClose)
        Me.Controls.Add(Me.cbxOwnBIPs)
        Me.Controls.Add(Me.cmdClearPreferences)
        Me.Controls.Add(Me.tbsModels)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmModels"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Model Set"
        Me._picModels_4.ResumeLayout(False)
        Me.fraTransprop_Hydrates.ResumeLayout(False)
        Me.fraPhases_Hydrates.ResumeLayout(False)
        Me.fraModel_Hydrates.ResumeLayout(False)
        Me.fraModel_NCEOS.ResumeLayout(False)
        CType(Me.cbxHydrates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbxPhases_Activity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbxPhases_Asphaltenes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraAsphaltenes.ResumeLayout(False)
        CType(Me.cbxPhases_EOS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbxPhases_HG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optHydFlModel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optLiqActivity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optNCEOS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optCSMA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optWaxModel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optGasPhase_Activity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optEOS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbxPhases_HydWaxAsphaltene, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbxPhases_Hydrates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbxPhases_NCEOS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbxPhases_CSMA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbxPhases_Waxes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraTransprop_Asphaltenes.ResumeLayout(False)
        Me._picModels_5.ResumeLayout(False)
        Me.fraHydWaxAsphaltene.ResumeLayout(False)
        Me._picModels_6.ResumeLayout(False)
        Me.fraTransprop_Wax.ResumeLayout(False)
        Me.fraWax.ResumeLayout(False)
        Me.fraWax_Phases.ResumeLayout(False)
        Me.fraModel_HG.ResumeLayout(False)
        Me._picModels_8.ResumeLayout(False)
        Me.fraTransprop_HG.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me._picModels_7.ResumeLayout(False)
        Me.fraTransprop_HydWaxAsphaltene.ResumeLayout(False)
        Me.fraActivity_Model.ResumeLayout(False)
        Me.fraTransprop_NCEOS.ResumeLayout(False)
        Me.fraPhases_NCEOS.ResumeLayout(False)
        Me._picModels_2.ResumeLayout(False)
        Me._picModels_9.ResumeLayout(False)
        Me.fraTransprop_CSMA.ResumeLayout(False)
        Me.fraPhases_CSMA.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.fraActivity_GasPhase.ResumeLayout(False)
        Me._picModels_3.ResumeLayout(False)
        Me.fraTransprop_Activity.ResumeLayout(False)
        Me.fraActivity_Phases.ResumeLayout(False)
        CType(Me.picModels, System.ComponentModel.ISupportInitialize).EndInit()
        Me._picModels_1.ResumeLayout(False)
        Me._picModels_1.PerformLayout()
        Me.fraTransprop_EOS.ResumeLayout(False)
        Me.fraPhases_EOS.ResumeLayout(False)
        Me.fraModel_EOS.ResumeLayout(False)
        Me.tbsModels.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
