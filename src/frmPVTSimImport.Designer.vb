<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPVTSimImport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.cmdOpenCHC = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbST = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbTHC = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbViscosity = New System.Windows.Forms.ComboBox()
        Me.chkAddWater = New System.Windows.Forms.CheckBox()
        Me.cmdImport = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.fraPhases_CHC = New System.Windows.Forms.GroupBox()
        Me._cbxPhases_CHC_Vapor = New System.Windows.Forms.CheckBox()
        Me._cbxPhases_CHC_Liquid1 = New System.Windows.Forms.CheckBox()
        Me._cbxPhases_CHC_Liquid2 = New System.Windows.Forms.CheckBox()
        Me._cbxPhases_CHC_Water = New System.Windows.Forms.CheckBox()
        Me.GroupBox_AdvOpt = New System.Windows.Forms.GroupBox()
        Me.chKGerg = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.fraPhases_CHC.SuspendLayout()
        Me.GroupBox_AdvOpt.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtFile)
        Me.GroupBox1.Controls.Add(Me.cmdOpenCHC)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(454, 62)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "CHC File to Import"
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(6, 21)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(323, 20)
        Me.txtFile.TabIndex = 1
        '
        'cmdOpenCHC
        '
        Me.cmdOpenCHC.Location = New System.Drawing.Point(340, 19)
        Me.cmdOpenCHC.Name = "cmdOpenCHC"
        Me.cmdOpenCHC.Size = New System.Drawing.Size(105, 23)
        Me.cmdOpenCHC.TabIndex = 0
        Me.cmdOpenCHC.Text = "Browse..."
        Me.cmdOpenCHC.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.cmbST)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cmbTHC)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cmbViscosity)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 71)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(271, 132)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Options for model import"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Surface tension"
        '
        'cmbST
        '
        Me.cmbST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbST.FormattingEnabled = True
        Me.cmbST.Location = New System.Drawing.Point(117, 95)
        Me.cmbST.Name = "cmbST"
        Me.cmbST.Size = New System.Drawing.Size(129, 21)
        Me.cmbST.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Thc. conductivity"
        '
        'cmbTHC
        '
        Me.cmbTHC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTHC.FormattingEnabled = True
        Me.cmbTHC.Location = New System.Drawing.Point(117, 62)
        Me.cmbTHC.Name = "cmbTHC"
        Me.cmbTHC.Size = New System.Drawing.Size(129, 21)
        Me.cmbTHC.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Viscosity"
        '
        'cmbViscosity
        '
        Me.cmbViscosity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbViscosity.FormattingEnabled = True
        Me.cmbViscosity.Location = New System.Drawing.Point(117, 30)
        Me.cmbViscosity.Name = "cmbViscosity"
        Me.cmbViscosity.Size = New System.Drawing.Size(129, 21)
        Me.cmbViscosity.TabIndex = 3
        '
        'chkAddWater
        '
        Me.chkAddWater.AutoSize = True
        Me.chkAddWater.Location = New System.Drawing.Point(22, 48)
        Me.chkAddWater.Name = "chkAddWater"
        Me.chkAddWater.Size = New System.Drawing.Size(77, 17)
        Me.chkAddWater.TabIndex = 6
        Me.chkAddWater.Text = "Add Water"
        Me.chkAddWater.UseVisualStyleBackColor = True
        '
        'cmdImport
        '
        Me.cmdImport.Location = New System.Drawing.Point(301, 240)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.Size = New System.Drawing.Size(75, 23)
        Me.cmdImport.TabIndex = 2
        Me.cmdImport.Text = "Import "
        Me.cmdImport.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(393, 240)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'fraPhases_CHC
        '
        Me.fraPhases_CHC.BackColor = System.Drawing.SystemColors.Control
        Me.fraPhases_CHC.Controls.Add(Me._cbxPhases_CHC_Vapor)
        Me.fraPhases_CHC.Controls.Add(Me._cbxPhases_CHC_Liquid1)
        Me.fraPhases_CHC.Controls.Add(Me._cbxPhases_CHC_Liquid2)
        Me.fraPhases_CHC.Controls.Add(Me._cbxPhases_CHC_Water)
        Me.fraPhases_CHC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPhases_CHC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPhases_CHC.Location = New System.Drawing.Point(319, 71)
        Me.fraPhases_CHC.Name = "fraPhases_CHC"
        Me.fraPhases_CHC.Padding = New System.Windows.Forms.Padding(0)
        Me.fraPhases_CHC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPhases_CHC.Size = New System.Drawing.Size(126, 137)
        Me.fraPhases_CHC.TabIndex = 7
        Me.fraPhases_CHC.TabStop = False
        Me.fraPhases_CHC.Text = "Phases"
        '
        '_cbxPhases_CHC_Vapor
        '
        Me._cbxPhases_CHC_Vapor.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_CHC_Vapor.Checked = True
        Me._cbxPhases_CHC_Vapor.CheckState = System.Windows.Forms.CheckState.Checked
        Me._cbxPhases_CHC_Vapor.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_CHC_Vapor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_CHC_Vapor.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cbxPhases_CHC_Vapor.Location = New System.Drawing.Point(13, 27)
        Me._cbxPhases_CHC_Vapor.Name = "_cbxPhases_CHC_Vapor"
        Me._cbxPhases_CHC_Vapor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_CHC_Vapor.Size = New System.Drawing.Size(74, 16)
        Me._cbxPhases_CHC_Vapor.TabIndex = 38
        Me._cbxPhases_CHC_Vapor.Text = "Gas"
        Me._cbxPhases_CHC_Vapor.UseVisualStyleBackColor = False
        '
        '_cbxPhases_CHC_Liquid1
        '
        Me._cbxPhases_CHC_Liquid1.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_CHC_Liquid1.Checked = True
        Me._cbxPhases_CHC_Liquid1.CheckState = System.Windows.Forms.CheckState.Checked
        Me._cbxPhases_CHC_Liquid1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_CHC_Liquid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_CHC_Liquid1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cbxPhases_CHC_Liquid1.Location = New System.Drawing.Point(12, 54)
        Me._cbxPhases_CHC_Liquid1.Name = "_cbxPhases_CHC_Liquid1"
        Me._cbxPhases_CHC_Liquid1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_CHC_Liquid1.Size = New System.Drawing.Size(74, 16)
        Me._cbxPhases_CHC_Liquid1.TabIndex = 40
        Me._cbxPhases_CHC_Liquid1.Text = "Liquid1"
        Me._cbxPhases_CHC_Liquid1.UseVisualStyleBackColor = False
        '
        '_cbxPhases_CHC_Liquid2
        '
        Me._cbxPhases_CHC_Liquid2.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_CHC_Liquid2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_CHC_Liquid2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_CHC_Liquid2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cbxPhases_CHC_Liquid2.Location = New System.Drawing.Point(12, 80)
        Me._cbxPhases_CHC_Liquid2.Name = "_cbxPhases_CHC_Liquid2"
        Me._cbxPhases_CHC_Liquid2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_CHC_Liquid2.Size = New System.Drawing.Size(74, 16)
        Me._cbxPhases_CHC_Liquid2.TabIndex = 41
        Me._cbxPhases_CHC_Liquid2.Text = "Liquid2"
        Me._cbxPhases_CHC_Liquid2.UseVisualStyleBackColor = False
        '
        '_cbxPhases_CHC_Water
        '
        Me._cbxPhases_CHC_Water.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_CHC_Water.Checked = True
        Me._cbxPhases_CHC_Water.CheckState = System.Windows.Forms.CheckState.Checked
        Me._cbxPhases_CHC_Water.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_CHC_Water.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_CHC_Water.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cbxPhases_CHC_Water.Location = New System.Drawing.Point(12, 107)
        Me._cbxPhases_CHC_Water.Name = "_cbxPhases_CHC_Water"
        Me._cbxPhases_CHC_Water.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_CHC_Water.Size = New System.Drawing.Size(74, 16)
        Me._cbxPhases_CHC_Water.TabIndex = 42
        Me._cbxPhases_CHC_Water.Text = "Water"
        Me._cbxPhases_CHC_Water.UseVisualStyleBackColor = False
        '
        'GroupBox_AdvOpt
        '
        Me.GroupBox_AdvOpt.Controls.Add(Me.chKGerg)
        Me.GroupBox_AdvOpt.Controls.Add(Me.chkAddWater)
        Me.GroupBox_AdvOpt.Location = New System.Drawing.Point(12, 209)
        Me.GroupBox_AdvOpt.Name = "GroupBox_AdvOpt"
        Me.GroupBox_AdvOpt.Size = New System.Drawing.Size(271, 76)
        Me.GroupBox_AdvOpt.TabIndex = 8
        Me.GroupBox_AdvOpt.TabStop = False
        Me.GroupBox_AdvOpt.Text = "Advanced options"
        '
        'chKGerg
        '
        Me.chKGerg.AutoSize = True
        Me.chKGerg.Location = New System.Drawing.Point(22, 25)
        Me.chKGerg.Name = "chKGerg"
        Me.chKGerg.Size = New System.Drawing.Size(197, 17)
        Me.chKGerg.TabIndex = 7
        Me.chKGerg.Text = "Use GERG model for vapour density"
        Me.chKGerg.UseVisualStyleBackColor = True
        '
        'frmPVTSimImport
        '
        Me.AcceptButton = Me.cmdImport
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(480, 297)
        Me.Controls.Add(Me.GroupBox_AdvOpt)
        Me.Controls.Add(Me.fraPhases_CHC)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdImport)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPVTSimImport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import CHC file"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.fraPhases_CHC.ResumeLayout(False)
        Me.GroupBox_AdvOpt.ResumeLayout(False)
        Me.GroupBox_AdvOpt.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdOpenCHC As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbST As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbTHC As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbViscosity As System.Windows.Forms.ComboBox
    Friend WithEvents chkAddWater As System.Windows.Forms.CheckBox
    Friend WithEvents cmdImport As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents fraPhases_CHC As System.Windows.Forms.GroupBox
    Public WithEvents _cbxPhases_CHC_Vapor As System.Windows.Forms.CheckBox
    Public WithEvents _cbxPhases_CHC_Liquid1 As System.Windows.Forms.CheckBox
    Public WithEvents _cbxPhases_CHC_Liquid2 As System.Windows.Forms.CheckBox
    Public WithEvents _cbxPhases_CHC_Water As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox_AdvOpt As System.Windows.Forms.GroupBox
    Friend WithEvents chKGerg As System.Windows.Forms.CheckBox
End Class
