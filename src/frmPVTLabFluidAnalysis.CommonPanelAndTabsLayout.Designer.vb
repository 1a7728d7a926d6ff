Partial Class frmPVTLabFluidAnalysis
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
		Me.lblSaturates.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblSaturates.Location = New System.Drawing.Point(2, 25)
		Me.lblSaturates.Name = "lblSaturates"
		Me.lblSaturates.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSaturates.Size = New System.Drawing.Size(87, 17)
		Me.lblSaturates.TabIndex = 70
		Me.lblSaturates.Text = "Saturates"
		Me.lblAromatics.BackColor = System.Drawing.Color.Transparent
		Me.lblAromatics.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAromatics.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAromatics.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblAromatics.Location = New System.Drawing.Point(2, 43)
		Me.lblAromatics.Name = "lblAromatics"
		Me.lblAromatics.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAromatics.Size = New System.Drawing.Size(87, 17)
		Me.lblAromatics.TabIndex = 69
		Me.lblAromatics.Text = "Aromatics"
		Me.lblResins.BackColor = System.Drawing.Color.Transparent
		Me.lblResins.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblResins.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblResins.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblResins.Location = New System.Drawing.Point(2, 61)
		Me.lblResins.Name = "lblResins"
		Me.lblResins.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblResins.Size = New System.Drawing.Size(81, 17)
		Me.lblResins.TabIndex = 68
		Me.lblResins.Text = "Resins"
		Me._lblAsphaltenes_0.BackColor = System.Drawing.Color.Transparent
		Me._lblAsphaltenes_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblAsphaltenes_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblAsphaltenes_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblAsphaltenes.SetIndex(_lblAsphaltenes_0, CType(0, Short))
		Me._lblAsphaltenes_0.Location = New System.Drawing.Point(2, 79)
		Me._lblAsphaltenes_0.Name = "_lblAsphaltenes_0"
		Me._lblAsphaltenes_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblAsphaltenes_0.Size = New System.Drawing.Size(125, 17)
		Me._lblAsphaltenes_0.TabIndex = 67
		Me._lblAsphaltenes_0.Text = "Asphaltenes(nC7)"
		Me.lblSARAUnit.BackColor = System.Drawing.Color.Transparent
		Me.lblSARAUnit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSARAUnit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSARAUnit.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblSARAUnit.Location = New System.Drawing.Point(136, 9)
		Me.lblSARAUnit.Name = "lblSARAUnit"
		Me.lblSARAUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSARAUnit.Size = New System.Drawing.Size(55, 17)
		Me.lblSARAUnit.TabIndex = 66
		Me.lblSARAUnit.Text = "mass %"
		Me.cboAnalMethod.BackColor = System.Drawing.SystemColors.Window
		Me.cboAnalMethod.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboAnalMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboAnalMethod.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboAnalMethod.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboAnalMethod.Location = New System.Drawing.Point(512, 4)
		Me.cboAnalMethod.Name = "cboAnalMethod"
		Me.cboAnalMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboAnalMethod.Size = New System.Drawing.Size(180, 22)
		Me.cboAnalMethod.TabIndex = 1
		Me.cboAnalMethod.Visible = False
		Me.cboDataSource.BackColor = System.Drawing.SystemColors.Window
		Me.cboDataSource.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDataSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDataSource.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboDataSource.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDataSource.Location = New System.Drawing.Point(162, 4)
		Me.cboDataSource.Name = "cboDataSource"
		Me.cboDataSource.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDataSource.Size = New System.Drawing.Size(225, 22)
		Me.cboDataSource.TabIndex = 0
		Me.cmdCharacterisation.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCharacterisation.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCharacterisation.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCharacterisation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCharacterisation.Location = New System.Drawing.Point(462, 584)
		Me.cmdCharacterisation.Name = "cmdCharacterisation"
		Me.cmdCharacterisation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCharacterisation.Size = New System.Drawing.Size(156, 22)
		Me.cmdCharacterisation.TabIndex = 5
		Me.cmdCharacterisation.Text = "&Do Characterisation"
		Me.cmdCharacterisation.UseVisualStyleBackColor = False
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(638, 585)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(65, 22)
		Me.cmdClose.TabIndex = 6
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		Me.lblAnalMethod.BackColor = System.Drawing.Color.Transparent
		Me.lblAnalMethod.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAnalMethod.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAnalMethod.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblAnalMethod.Location = New System.Drawing.Point(408, 6)
		Me.lblAnalMethod.Name = "lblAnalMethod"
		Me.lblAnalMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAnalMethod.Size = New System.Drawing.Size(101, 17)
		Me.lblAnalMethod.TabIndex = 62
		Me.lblAnalMethod.Text = "Analysis method:"
		Me.lblAnalMethod.Visible = False
		Me.lblDataSource.BackColor = System.Drawing.Color.Transparent
		Me.lblDataSource.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDataSource.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDataSource.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblDataSource.Location = New System.Drawing.Point(10, 6)
		Me.lblDataSource.Name = "lblDataSource"
		Me.lblDataSource.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDataSource.Size = New System.Drawing.Size(197, 17)
		Me.lblDataSource.TabIndex = 41
		Me.lblDataSource.Text = "Defined component data:"
		Me.tbsPVTAnalysis.Controls.Add(TabPage1)
		Me.tbsPVTAnalysis.Controls.Add(TabPage2)
		Me.tbsPVTAnalysis.Controls.Add(TabPage3)
		Me.tbsPVTAnalysis.Controls.Add(TabPage4)
		Me.tbsPVTAnalysis.Location = New System.Drawing.Point(8, 28)
		Me.tbsPVTAnalysis.Name = "tbsPVTAnalysis"
		Me.tbsPVTAnalysis.SelectedIndex = 0
		Me.tbsPVTAnalysis.Size = New System.Drawing.Size(701, 551)
		Me.tbsPVTAnalysis.TabIndex = 1
		Me.TabPage1.BackColor = System.Drawing.Color.Transparent
		Me.TabPage1.Location = New System.Drawing.Point(4, 23)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(693, 524)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "Single Fluid"
		Me.TabPage2.BackColor = System.Drawing.Color.Transparent
		Me.TabPage2.Location = New System.Drawing.Point(4, 23)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage2.Size = New System.Drawing.Size(693, 524)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "Liquid + Gas"
		Me.TabPage3.BackColor = System.Drawing.Color.Transparent
		Me.TabPage3.Location = New System.Drawing.Point(4, 23)
		Me.TabPage3.Name = "TabPage3"
		Me.TabPage3.Size = New System.Drawing.Size(693, 524)
		Me.TabPage3.TabIndex = 2
		Me.TabPage3.Text = "Black Oil Analysis"
		Me.TabPage4.BackColor = System.Drawing.Color.Transparent
		Me.TabPage4.Location = New System.Drawing.Point(4, 23)
		Me.TabPage4.Name = "TabPage4"
		Me.TabPage4.Size = New System.Drawing.Size(693, 524)
		Me.TabPage4.TabIndex = 3
		Me.TabPage4.Text = "Distillation Curves"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(717, 614)
		Me.Controls.Add(_fraContainer_6)
		Me.Controls.Add(_fraContainer_5)
		Me.Controls.Add(fraCommon)
		Me.Controls.Add(_fraContainer_4)
		Me.Controls.Add(_fraContainer_3)
		Me.Controls.Add(_fraContainer_2)
		Me.Controls.Add(_fraContainer_1)
		Me.Controls.Add(cbxDisplaySCN)
		Me.Controls.Add(cboAnalMethod)
		Me.Controls.Add(cboDataSource)
		Me.Controls.Add(cmdCharacterisation)
		Me.Controls.Add(cmdClose)
		Me.Controls.Add(lblAnalMethod)
		Me.Controls.Add(lblDataSource)
		Me.Controls.Add(tbsPVTAnalysis)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(88, 86)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPVTLabFluidAnalysis"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "PVT Lab Fluid Analysis"
		_fraContainer_6.ResumeLayout(False)
		CType(Me.fpsDistillationCurves, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
		_fraContainer_5.ResumeLayout(False)
		Me.fraBlackOil1.ResumeLayout(False)
		Me.fraBlackOil1.PerformLayout()
		Me.fraBlackOil2.ResumeLayout(False)
		Me.fraBlackOil2.PerformLayout()
		Me.fraBlackOil3.ResumeLayout(False)
		Me.fraBlackOil3.PerformLayout()
		Me.fraBlackOil4.ResumeLayout(False)
		_fraContainer_3.ResumeLayout(False)
		_fraContainer_3.PerformLayout()
		CType(Me._fpsComponents_3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._fpsComponents_3_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
		_fraContainer_2.ResumeLayout(False)
		_fraContainer_2.PerformLayout()
		CType(Me._fpsComponents_2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._fpsComponents_2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
		_fraContainer_1.ResumeLayout(False)
		_fraContainer_1.PerformLayout()
		CType(Me._fpsComponents_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._fpsComponents_1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
		_fraContainer_4.ResumeLayout(False)
		_fraContainer_4.PerformLayout()
		CType(Me._fpsComponents_4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._fpsComponents_4_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraCommon.ResumeLayout(False)
		CType(Me._fpsDefCuts_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._fpsDefCuts_1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._fpsDefCuts_0, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._fpsDefCuts_0_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.frame6.ResumeLayout(False)
		Me.frame6.PerformLayout()
		Me.fraRecombFluid.ResumeLayout(False)
		Me.fraRecombFluid.PerformLayout()
		Me.frame5.ResumeLayout(False)
		Me.frame5.PerformLayout()
		CType(Me.NUpDnStartNPComp, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.NUpDnNoOfNPComp, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.NUpDnNoOfComp, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.NUpDnStartComp, System.ComponentModel.ISupportInitialize).EndInit()
		Me.frame4.ResumeLayout(False)
		Me.frame4.PerformLayout()
		Me.frame1.ResumeLayout(False)
		Me.frame1.PerformLayout()
		Me.frame2.ResumeLayout(False)
		Me.frame2.PerformLayout()
		Me.frame3.ResumeLayout(False)
		Me.frame3.PerformLayout()
		CType(Me.cboSeparatorGas, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cboSeparatorLiquid, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cbxUserDefCuts, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdDefCuts, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdDefCutsRollup, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdDelete, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdInsert, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fraContainer, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblAmountDistilled, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblAsphaltenes, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblBlackOilGas, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblBlackOilMol, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblBoilingPoint, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblComponents, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblMolecularWeight, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblParaffin, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblSeparatorGas, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblSeparatorLiquid, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblSpecificGravity, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblTotalPer, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblVol, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtBlackOilGas, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtTotPerGas, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtTotPerLiq, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtTotPerParaffin, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tbsPVTAnalysis.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
