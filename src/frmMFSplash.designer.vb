<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMFSplash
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
        Me.lblRightsRes = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.lblLoading = New System.Windows.Forms.Label
        Me.lblVers = New System.Windows.Forms.Label
        Me.lblMultiflash = New System.Windows.Forms.Label
        Me.imgTelbenix = New System.Windows.Forms.PictureBox
        Me.imgMFlogo = New System.Windows.Forms.PictureBox
        Me.imgTelbenixBG = New System.Windows.Forms.PictureBox
        CType(Me.imgTelbenix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMFlogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTelbenixBG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblRightsRes
        '
        Me.lblRightsRes.AutoSize = True
        Me.lblRightsRes.BackColor = System.Drawing.Color.Transparent
        Me.lblRightsRes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRightsRes.ForeColor = System.Drawing.Color.Black
        Me.lblRightsRes.Location = New System.Drawing.Point(232, 225)
        Me.lblRightsRes.Name = "lblRightsRes"
        Me.lblRightsRes.Size = New System.Drawing.Size(99, 14)
        Me.lblRightsRes.TabIndex = 29
        Me.lblRightsRes.Text = "All rights reserved."
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyright.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.ForeColor = System.Drawing.Color.Black
        Me.lblCopyright.Location = New System.Drawing.Point(232, 208)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(257, 14)
        Me.lblCopyright.TabIndex = 26
        Me.lblCopyright.Text = "Copyright ©  2013 Telbenix Computer Services Ltd."
        '
        'lblLoading
        '
        Me.lblLoading.AutoSize = True
        Me.lblLoading.BackColor = System.Drawing.Color.Transparent
        Me.lblLoading.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoading.ForeColor = System.Drawing.Color.Black
        Me.lblLoading.Location = New System.Drawing.Point(232, 156)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(61, 15)
        Me.lblLoading.TabIndex = 25
        Me.lblLoading.Text = "Loading..."
        '
        'lblVers
        '
        Me.lblVers.AutoSize = True
        Me.lblVers.BackColor = System.Drawing.Color.Transparent
        Me.lblVers.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVers.ForeColor = System.Drawing.Color.Black
        Me.lblVers.Location = New System.Drawing.Point(232, 112)
        Me.lblVers.Name = "lblVers"
        Me.lblVers.Size = New System.Drawing.Size(100, 20)
        Me.lblVers.TabIndex = 24
        Me.lblVers.Text = "Version 4.0"
        '
        'lblMultiflash
        '
        Me.lblMultiflash.AutoSize = True
        Me.lblMultiflash.BackColor = System.Drawing.Color.Transparent
        Me.lblMultiflash.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMultiflash.ForeColor = System.Drawing.Color.Black
        Me.lblMultiflash.Location = New System.Drawing.Point(225, 64)
        Me.lblMultiflash.Name = "lblMultiflash"
        Me.lblMultiflash.Size = New System.Drawing.Size(175, 39)
        Me.lblMultiflash.TabIndex = 23
        Me.lblMultiflash.Text = "Multiflash"
        '
        'imgTelbenix
        '
        Me.imgTelbenix.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.imgTelbenix.Image = My.Resources.Resources.TELBENIX
        Me.imgTelbenix.Location = New System.Drawing.Point(13, 5)
        Me.imgTelbenix.Name = "imgTelbenix"
        Me.imgTelbenix.Size = New System.Drawing.Size(44, 240)
        Me.imgTelbenix.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgTelbenix.TabIndex = 22
        Me.imgTelbenix.TabStop = False
        '
        'imgMFlogo
        '
        Me.imgMFlogo.BackColor = System.Drawing.Color.Transparent
        Me.imgMFlogo.Image = My.Resources.Resources.MF_logo
        Me.imgMFlogo.Location = New System.Drawing.Point(102, 68)
        Me.imgMFlogo.Name = "imgMFlogo"
        Me.imgMFlogo.Size = New System.Drawing.Size(106, 115)
        Me.imgMFlogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgMFlogo.TabIndex = 28
        Me.imgMFlogo.TabStop = False
        '
        'imgTelbenixBG
        '
        Me.imgTelbenixBG.Image = My.Resources.Resources.Left_Edge
        Me.imgTelbenixBG.Location = New System.Drawing.Point(-1, 0)
        Me.imgTelbenixBG.Name = "imgTelbenixBG"
        Me.imgTelbenixBG.Size = New System.Drawing.Size(87, 276)
        Me.imgTelbenixBG.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgTelbenixBG.TabIndex = 0
        Me.imgTelbenixBG.TabStop = False
        '
        'frmMFSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(498, 249)
        Me.ControlBox = False
        Me.Controls.Add(Me.imgTelbenix)
        Me.Controls.Add(Me.lblRightsRes)
        Me.Controls.Add(Me.imgMFlogo)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblLoading)
        Me.Controls.Add(Me.lblVers)
        Me.Controls.Add(Me.lblMultiflash)
        Me.Controls.Add(Me.imgTelbenixBG)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(258, 171)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMFSplash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.imgTelbenix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMFlogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTelbenixBG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents imgTelbenixBG As System.Windows.Forms.PictureBox
    Friend WithEvents lblRightsRes As System.Windows.Forms.Label
    Friend WithEvents imgMFlogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblLoading As System.Windows.Forms.Label
    Friend WithEvents lblVers As System.Windows.Forms.Label
    Friend WithEvents lblMultiflash As System.Windows.Forms.Label
    Friend WithEvents imgTelbenix As System.Windows.Forms.PictureBox
End Class
