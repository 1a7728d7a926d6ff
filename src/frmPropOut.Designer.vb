<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPropOut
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
        Me.components = New System.ComponentModel.Container
        Me.cmdCancel = New System.Windows.Forms.Button
        Me._cbxTDProp_4 = New System.Windows.Forms.CheckBox
        Me._cbxTDProp_3 = New System.Windows.Forms.CheckBox
        Me._cbxTDProp_2 = New System.Windows.Forms.CheckBox
        Me.cbxTDProp = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me._cbxTDProp_1 = New System.Windows.Forms.CheckBox
        Me._cbxTDProp_0 = New System.Windows.Forms.CheckBox
        Me.fraTRProps = New System.Windows.Forms.GroupBox
        Me._cbxTPProp_0 = New System.Windows.Forms.CheckBox
        Me.cbxDProp = New System.Windows.Forms.CheckBox
        Me._cbxTPProp_2 = New System.Windows.Forms.CheckBox
        Me._cbxTPProp_1 = New System.Windows.Forms.CheckBox
        Me.fraTDProps = New System.Windows.Forms.GroupBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cbxTPProp = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        CType(Me.cbxTDProp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraTRProps.SuspendLayout()
        Me.fraTDProps.SuspendLayout()
        CType(Me.cbxTPProp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(170, 368)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(71, 23)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        '_cbxTDProp_4
        '
        Me._cbxTDProp_4.BackColor = System.Drawing.SystemColors.Control
        Me._cbxTDProp_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxTDProp_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxTDProp_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxTDProp.SetIndex(Me._cbxTDProp_4, CType(4, Short))
        Me._cbxTDProp_4.Location = New System.Drawing.Point(20, 162)
        Me._cbxTDProp_4.Name = "_cbxTDProp_4"
        Me._cbxTDProp_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxTDProp_4.Size = New System.Drawing.Size(137, 26)
        Me._cbxTDProp_4.TabIndex = 5
        Me._cbxTDProp_4.Text = "Activity coefficients"
        Me._cbxTDProp_4.UseVisualStyleBackColor = False
        '
        '_cbxTDProp_3
        '
        Me._cbxTDProp_3.BackColor = System.Drawing.SystemColors.Control
        Me._cbxTDProp_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxTDProp_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxTDProp_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxTDProp.SetIndex(Me._cbxTDProp_3, CType(3, Short))
        Me._cbxTDProp_3.Location = New System.Drawing.Point(20, 130)
        Me._cbxTDProp_3.Name = "_cbxTDProp_3"
        Me._cbxTDProp_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxTDProp_3.Size = New System.Drawing.Size(145, 26)
        Me._cbxTDProp_3.TabIndex = 4
        Me._cbxTDProp_3.Text = "Fugacity coefficients"
        Me._cbxTDProp_3.UseVisualStyleBackColor = False
        '
        '_cbxTDProp_2
        '
        Me._cbxTDProp_2.BackColor = System.Drawing.SystemColors.Control
        Me._cbxTDProp_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxTDProp_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxTDProp_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxTDProp.SetIndex(Me._cbxTDProp_2, CType(2, Short))
        Me._cbxTDProp_2.Location = New System.Drawing.Point(20, 89)
        Me._cbxTDProp_2.Name = "_cbxTDProp_2"
        Me._cbxTDProp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxTDProp_2.Size = New System.Drawing.Size(253, 43)
        Me._cbxTDProp_2.TabIndex = 3
        Me._cbxTDProp_2.Text = "Heat Capacity / Speed of Sound / Compressibility / Expansivity / JT Coefficients"
        Me._cbxTDProp_2.UseVisualStyleBackColor = False
        '
        '_cbxTDProp_1
        '
        Me._cbxTDProp_1.BackColor = System.Drawing.SystemColors.Control
        Me._cbxTDProp_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxTDProp_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxTDProp_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxTDProp.SetIndex(Me._cbxTDProp_1, CType(1, Short))
        Me._cbxTDProp_1.Location = New System.Drawing.Point(20, 55)
        Me._cbxTDProp_1.Name = "_cbxTDProp_1"
        Me._cbxTDProp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxTDProp_1.Size = New System.Drawing.Size(253, 38)
        Me._cbxTDProp_1.TabIndex = 2
        Me._cbxTDProp_1.Text = "Volume / Enthalpy / Entropy / Gibbs Energy / Internal Energy"
        Me._cbxTDProp_1.UseVisualStyleBackColor = False
        '
        '_cbxTDProp_0
        '
        Me._cbxTDProp_0.BackColor = System.Drawing.SystemColors.Control
        Me._cbxTDProp_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxTDProp_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxTDProp_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxTDProp.SetIndex(Me._cbxTDProp_0, CType(0, Short))
        Me._cbxTDProp_0.Location = New System.Drawing.Point(20, 29)
        Me._cbxTDProp_0.Name = "_cbxTDProp_0"
        Me._cbxTDProp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxTDProp_0.Size = New System.Drawing.Size(253, 20)
        Me._cbxTDProp_0.TabIndex = 1
        Me._cbxTDProp_0.Text = "Phase amounts and compositions plus..."
        Me._cbxTDProp_0.UseVisualStyleBackColor = False
        '
        'fraTRProps
        '
        Me.fraTRProps.BackColor = System.Drawing.SystemColors.Control
        Me.fraTRProps.Controls.Add(Me._cbxTPProp_0)
        Me.fraTRProps.Controls.Add(Me.cbxDProp)
        Me.fraTRProps.Controls.Add(Me._cbxTPProp_2)
        Me.fraTRProps.Controls.Add(Me._cbxTPProp_1)
        Me.fraTRProps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTRProps.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTRProps.Location = New System.Drawing.Point(8, 214)
        Me.fraTRProps.Name = "fraTRProps"
        Me.fraTRProps.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTRProps.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTRProps.Size = New System.Drawing.Size(285, 140)
        Me.fraTRProps.TabIndex = 1
        Me.fraTRProps.TabStop = False
        Me.fraTRProps.Text = "Transport Properties"
        '
        '_cbxTPProp_0
        '
        Me._cbxTPProp_0.BackColor = System.Drawing.SystemColors.Control
        Me._cbxTPProp_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxTPProp_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxTPProp_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxTPProp.SetIndex(Me._cbxTPProp_0, CType(0, Short))
        Me._cbxTPProp_0.Location = New System.Drawing.Point(20, 22)
        Me._cbxTPProp_0.Name = "_cbxTPProp_0"
        Me._cbxTPProp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxTPProp_0.Size = New System.Drawing.Size(253, 29)
        Me._cbxTPProp_0.TabIndex = 0
        Me._cbxTPProp_0.Text = "Viscosity"
        Me._cbxTPProp_0.UseVisualStyleBackColor = False
        '
        'cbxDProp
        '
        Me.cbxDProp.BackColor = System.Drawing.SystemColors.Control
        Me.cbxDProp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxDProp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxDProp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxDProp.Location = New System.Drawing.Point(20, 100)
        Me.cbxDProp.Name = "cbxDProp"
        Me.cbxDProp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxDProp.Size = New System.Drawing.Size(253, 29)
        Me.cbxDProp.TabIndex = 3
        Me.cbxDProp.Text = "Diffusion coefficients"
        Me.cbxDProp.UseVisualStyleBackColor = False
        '
        '_cbxTPProp_2
        '
        Me._cbxTPProp_2.BackColor = System.Drawing.SystemColors.Control
        Me._cbxTPProp_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxTPProp_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxTPProp_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxTPProp.SetIndex(Me._cbxTPProp_2, CType(2, Short))
        Me._cbxTPProp_2.Location = New System.Drawing.Point(20, 74)
        Me._cbxTPProp_2.Name = "_cbxTPProp_2"
        Me._cbxTPProp_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxTPProp_2.Size = New System.Drawing.Size(253, 29)
        Me._cbxTPProp_2.TabIndex = 2
        Me._cbxTPProp_2.Text = "Surface Tension"
        Me._cbxTPProp_2.UseVisualStyleBackColor = False
        '
        '_cbxTPProp_1
        '
        Me._cbxTPProp_1.BackColor = System.Drawing.SystemColors.Control
        Me._cbxTPProp_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxTPProp_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxTPProp_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxTPProp.SetIndex(Me._cbxTPProp_1, CType(1, Short))
        Me._cbxTPProp_1.Location = New System.Drawing.Point(20, 48)
        Me._cbxTPProp_1.Name = "_cbxTPProp_1"
        Me._cbxTPProp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxTPProp_1.Size = New System.Drawing.Size(253, 29)
        Me._cbxTPProp_1.TabIndex = 1
        Me._cbxTPProp_1.Text = "Thermal Conductivity"
        Me._cbxTPProp_1.UseVisualStyleBackColor = False
        '
        'fraTDProps
        '
        Me.fraTDProps.BackColor = System.Drawing.SystemColors.Control
        Me.fraTDProps.Controls.Add(Me._cbxTDProp_4)
        Me.fraTDProps.Controls.Add(Me._cbxTDProp_3)
        Me.fraTDProps.Controls.Add(Me._cbxTDProp_2)
        Me.fraTDProps.Controls.Add(Me._cbxTDProp_1)
        Me.fraTDProps.Controls.Add(Me._cbxTDProp_0)
        Me.fraTDProps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTDProps.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTDProps.Location = New System.Drawing.Point(8, 8)
        Me.fraTDProps.Name = "fraTDProps"
        Me.fraTDProps.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTDProps.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTDProps.Size = New System.Drawing.Size(285, 200)
        Me.fraTDProps.TabIndex = 0
        Me.fraTDProps.TabStop = False
        Me.fraTDProps.Text = "Thermodynamic Properties"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(70, 368)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(71, 23)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'frmPropOut
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(303, 403)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.fraTRProps)
        Me.Controls.Add(Me.fraTDProps)
        Me.Controls.Add(Me.cmdOK)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(391, 123)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPropOut"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Physical Property Output Options"
        CType(Me.cbxTDProp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraTRProps.ResumeLayout(False)
        Me.fraTDProps.ResumeLayout(False)
        CType(Me.cbxTPProp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents _cbxTDProp_4 As System.Windows.Forms.CheckBox
    Public WithEvents _cbxTDProp_3 As System.Windows.Forms.CheckBox
    Public WithEvents _cbxTDProp_2 As System.Windows.Forms.CheckBox
    Public WithEvents cbxTDProp As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents _cbxTDProp_1 As System.Windows.Forms.CheckBox
    Public WithEvents _cbxTDProp_0 As System.Windows.Forms.CheckBox
    Public WithEvents fraTRProps As System.Windows.Forms.GroupBox
    Public WithEvents _cbxTPProp_0 As System.Windows.Forms.CheckBox
    Public WithEvents cbxDProp As System.Windows.Forms.CheckBox
    Public WithEvents _cbxTPProp_2 As System.Windows.Forms.CheckBox
    Public WithEvents _cbxTPProp_1 As System.Windows.Forms.CheckBox
    Public WithEvents fraTDProps As System.Windows.Forms.GroupBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cbxTPProp As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
End Class
