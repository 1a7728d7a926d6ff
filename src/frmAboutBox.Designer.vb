<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAboutBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.img_Multiflash = New System.Windows.Forms.PictureBox
        Me.img_MFlogo = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Cmd_OK = New System.Windows.Forms.Button
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.lblTel = New System.Windows.Forms.Label
        Me.lblFax = New System.Windows.Forms.Label
        Me.lblMFIntVers = New System.Windows.Forms.Label
        Me.lblExpiry = New System.Windows.Forms.Label
        Me.lblLicensedTo = New System.Windows.Forms.Label
        Me.lblSerNo = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.frmFiles = New System.Windows.Forms.Label
        Me.lblInfoValues = New System.Windows.Forms.LinkLabel
        Me.lblEmail = New System.Windows.Forms.Label
        Me.lblInfoURL = New System.Windows.Forms.LinkLabel
        Me.lblVerInfo = New System.Windows.Forms.Label
        Me.lblLicInfo = New System.Windows.Forms.Label
        Me.lblContactDetails = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lblURL = New System.Windows.Forms.Label
        Me.lblInfoFax = New System.Windows.Forms.Label
        Me.lblInfoTel = New System.Windows.Forms.Label
        Me.lblNoCalc = New System.Windows.Forms.Label
        Me.txtfile = New System.Windows.Forms.TextBox
        Me.lblVersion = New System.Windows.Forms.Label
        Me.img_Telbenix = New System.Windows.Forms.PictureBox
        Me.lblInfo = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        CType(Me.img_Multiflash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_MFlogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.img_Telbenix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.img_Multiflash)
        Me.Panel1.Controls.Add(Me.img_MFlogo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Georgia", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 75)
        Me.Panel1.TabIndex = 0
        '
        'img_Multiflash
        '
        Me.img_Multiflash.BackColor = System.Drawing.Color.Transparent
        Me.img_Multiflash.Image = My.Resources.Resources.MultiFlash
        Me.img_Multiflash.Location = New System.Drawing.Point(71, 11)
        Me.img_Multiflash.Name = "img_Multiflash"
        Me.img_Multiflash.Size = New System.Drawing.Size(336, 54)
        Me.img_Multiflash.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_Multiflash.TabIndex = 9
        Me.img_Multiflash.TabStop = False
        '
        'img_MFlogo
        '
        Me.img_MFlogo.BackColor = System.Drawing.Color.Transparent
        Me.img_MFlogo.Image = My.Resources.Resources.MF_logo_Aboutus
        Me.img_MFlogo.Location = New System.Drawing.Point(9, 8)
        Me.img_MFlogo.Name = "img_MFlogo"
        Me.img_MFlogo.Size = New System.Drawing.Size(50, 57)
        Me.img_MFlogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_MFlogo.TabIndex = 8
        Me.img_MFlogo.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Cmd_OK)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 434)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(420, 35)
        Me.Panel2.TabIndex = 9
        '
        'Cmd_OK
        '
        Me.Cmd_OK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cmd_OK.Location = New System.Drawing.Point(340, 6)
        Me.Cmd_OK.Name = "Cmd_OK"
        Me.Cmd_OK.Size = New System.Drawing.Size(75, 23)
        Me.Cmd_OK.TabIndex = 3
        Me.Cmd_OK.Text = "OK"
        Me.Cmd_OK.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Silver
        Me.Panel8.Location = New System.Drawing.Point(84, 279)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel8.Size = New System.Drawing.Size(330, 1)
        Me.Panel8.TabIndex = 41
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Silver
        Me.Panel6.Location = New System.Drawing.Point(84, 189)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel6.Size = New System.Drawing.Size(330, 1)
        Me.Panel6.TabIndex = 40
        '
        'lblTel
        '
        Me.lblTel.AutoSize = True
        Me.lblTel.Location = New System.Drawing.Point(90, 288)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.Size = New System.Drawing.Size(25, 13)
        Me.lblTel.TabIndex = 37
        Me.lblTel.Text = "Tel:"
        '
        'lblFax
        '
        Me.lblFax.AutoSize = True
        Me.lblFax.Location = New System.Drawing.Point(90, 304)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(27, 13)
        Me.lblFax.TabIndex = 36
        Me.lblFax.Text = "Fax:"
        '
        'lblMFIntVers
        '
        Me.lblMFIntVers.Location = New System.Drawing.Point(90, 135)
        Me.lblMFIntVers.Name = "lblMFIntVers"
        Me.lblMFIntVers.Size = New System.Drawing.Size(267, 13)
        Me.lblMFIntVers.TabIndex = 34
        Me.lblMFIntVers.Text = "Interface version: 4.0.00"
        '
        'lblExpiry
        '
        Me.lblExpiry.AutoSize = True
        Me.lblExpiry.Location = New System.Drawing.Point(88, 228)
        Me.lblExpiry.Name = "lblExpiry"
        Me.lblExpiry.Size = New System.Drawing.Size(0, 13)
        Me.lblExpiry.TabIndex = 33
        '
        'lblLicensedTo
        '
        Me.lblLicensedTo.AutoSize = True
        Me.lblLicensedTo.Location = New System.Drawing.Point(90, 213)
        Me.lblLicensedTo.Name = "lblLicensedTo"
        Me.lblLicensedTo.Size = New System.Drawing.Size(68, 13)
        Me.lblLicensedTo.TabIndex = 32
        Me.lblLicensedTo.Text = "Licensed to: "
        '
        'lblSerNo
        '
        Me.lblSerNo.AutoSize = True
        Me.lblSerNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerNo.Location = New System.Drawing.Point(90, 198)
        Me.lblSerNo.Name = "lblSerNo"
        Me.lblSerNo.Size = New System.Drawing.Size(56, 13)
        Me.lblSerNo.TabIndex = 31
        Me.lblSerNo.Text = "Serial No: "
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.Location = New System.Drawing.Point(90, 151)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(253, 13)
        Me.lblCopyright.TabIndex = 29
        Me.lblCopyright.Text = "Copyright ©  2013 Telbenix Computer Services Ltd."
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.Location = New System.Drawing.Point(84, 377)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel3.Size = New System.Drawing.Size(330, 1)
        Me.Panel3.TabIndex = 46
        '
        'frmFiles
        '
        Me.frmFiles.AutoSize = True
        Me.frmFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmFiles.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.frmFiles.Location = New System.Drawing.Point(80, 362)
        Me.frmFiles.Name = "frmFiles"
        Me.frmFiles.Size = New System.Drawing.Size(219, 13)
        Me.frmFiles.TabIndex = 44
        Me.frmFiles.Text = "Location, Configuration and Log Files"
        '
        'lblInfoValues
        '
        Me.lblInfoValues.AutoSize = True
        Me.lblInfoValues.Location = New System.Drawing.Point(123, 320)
        Me.lblInfoValues.Name = "lblInfoValues"
        Me.lblInfoValues.Size = New System.Drawing.Size(0, 13)
        Me.lblInfoValues.TabIndex = 48
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(90, 320)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(35, 13)
        Me.lblEmail.TabIndex = 49
        Me.lblEmail.Text = "Email:"
        '
        'lblInfoURL
        '
        Me.lblInfoURL.AutoSize = True
        Me.lblInfoURL.BackColor = System.Drawing.Color.Transparent
        Me.lblInfoURL.Location = New System.Drawing.Point(123, 336)
        Me.lblInfoURL.Name = "lblInfoURL"
        Me.lblInfoURL.Size = New System.Drawing.Size(0, 13)
        Me.lblInfoURL.TabIndex = 51
        '
        'lblVerInfo
        '
        Me.lblVerInfo.AutoSize = True
        Me.lblVerInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblVerInfo.Location = New System.Drawing.Point(80, 93)
        Me.lblVerInfo.Name = "lblVerInfo"
        Me.lblVerInfo.Size = New System.Drawing.Size(75, 13)
        Me.lblVerInfo.TabIndex = 54
        Me.lblVerInfo.Text = "Version Info"
        '
        'lblLicInfo
        '
        Me.lblLicInfo.AutoSize = True
        Me.lblLicInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblLicInfo.Location = New System.Drawing.Point(80, 174)
        Me.lblLicInfo.Name = "lblLicInfo"
        Me.lblLicInfo.Size = New System.Drawing.Size(77, 13)
        Me.lblLicInfo.TabIndex = 53
        Me.lblLicInfo.Text = "License Info"
        '
        'lblContactDetails
        '
        Me.lblContactDetails.AutoSize = True
        Me.lblContactDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactDetails.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblContactDetails.Location = New System.Drawing.Point(80, 265)
        Me.lblContactDetails.Name = "lblContactDetails"
        Me.lblContactDetails.Size = New System.Drawing.Size(92, 13)
        Me.lblContactDetails.TabIndex = 52
        Me.lblContactDetails.Text = "Contact details"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Silver
        Me.Panel4.Location = New System.Drawing.Point(84, 110)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel4.Size = New System.Drawing.Size(330, 1)
        Me.Panel4.TabIndex = 55
        '
        'lblURL
        '
        Me.lblURL.AutoSize = True
        Me.lblURL.Location = New System.Drawing.Point(90, 336)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(32, 13)
        Me.lblURL.TabIndex = 56
        Me.lblURL.Text = "URL:"
        '
        'lblInfoFax
        '
        Me.lblInfoFax.AutoSize = True
        Me.lblInfoFax.Location = New System.Drawing.Point(123, 304)
        Me.lblInfoFax.Name = "lblInfoFax"
        Me.lblInfoFax.Size = New System.Drawing.Size(0, 13)
        Me.lblInfoFax.TabIndex = 85
        '
        'lblInfoTel
        '
        Me.lblInfoTel.AutoSize = True
        Me.lblInfoTel.Location = New System.Drawing.Point(123, 288)
        Me.lblInfoTel.Name = "lblInfoTel"
        Me.lblInfoTel.Size = New System.Drawing.Size(0, 13)
        Me.lblInfoTel.TabIndex = 84
        '
        'lblNoCalc
        '
        Me.lblNoCalc.AutoSize = True
        Me.lblNoCalc.Location = New System.Drawing.Point(90, 244)
        Me.lblNoCalc.Name = "lblNoCalc"
        Me.lblNoCalc.Size = New System.Drawing.Size(258, 13)
        Me.lblNoCalc.TabIndex = 88
        Me.lblNoCalc.Text = "This copy of Multiflash does not do flash calculations."
        Me.lblNoCalc.Visible = False
        '
        'txtfile
        '
        Me.txtfile.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtfile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtfile.Location = New System.Drawing.Point(90, 380)
        Me.txtfile.Multiline = True
        Me.txtfile.Name = "txtfile"
        Me.txtfile.ReadOnly = True
        Me.txtfile.Size = New System.Drawing.Size(331, 44)
        Me.txtfile.TabIndex = 8
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(90, 119)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(252, 13)
        Me.lblVersion.TabIndex = 90
        '
        'img_Telbenix
        '
        Me.img_Telbenix.BackColor = System.Drawing.Color.Transparent
        Me.img_Telbenix.Image = My.Resources.Resources.TELBENIX_Blue
        Me.img_Telbenix.Location = New System.Drawing.Point(11, 81)
        Me.img_Telbenix.Name = "img_Telbenix"
        Me.img_Telbenix.Size = New System.Drawing.Size(49, 347)
        Me.img_Telbenix.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img_Telbenix.TabIndex = 4
        Me.img_Telbenix.TabStop = False
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(90, 289)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(263, 32)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Visible = False
        '
        'frmAboutBox
        '
        Me.AcceptButton = Me.Cmd_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.Cmd_OK
        Me.ClientSize = New System.Drawing.Size(420, 469)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.txtfile)
        Me.Controls.Add(Me.lblNoCalc)
        Me.Controls.Add(Me.lblInfoFax)
        Me.Controls.Add(Me.lblInfoTel)
        Me.Controls.Add(Me.lblURL)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.lblVerInfo)
        Me.Controls.Add(Me.lblLicInfo)
        Me.Controls.Add(Me.lblContactDetails)
        Me.Controls.Add(Me.lblInfoURL)
        Me.Controls.Add(Me.lblInfoValues)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.frmFiles)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.lblTel)
        Me.Controls.Add(Me.lblFax)
        Me.Controls.Add(Me.lblMFIntVers)
        Me.Controls.Add(Me.lblExpiry)
        Me.Controls.Add(Me.lblLicensedTo)
        Me.Controls.Add(Me.lblSerNo)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.img_Telbenix)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(109, 274)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAboutBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About Multiflash"
        Me.Panel1.ResumeLayout(False)
        CType(Me.img_Multiflash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_MFlogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.img_Telbenix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents img_MFlogo As System.Windows.Forms.PictureBox
    Friend WithEvents img_Telbenix As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents lblTel As System.Windows.Forms.Label
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents lblMFIntVers As System.Windows.Forms.Label
    Friend WithEvents lblExpiry As System.Windows.Forms.Label
    Friend WithEvents lblLicensedTo As System.Windows.Forms.Label
    Friend WithEvents lblSerNo As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents frmFiles As System.Windows.Forms.Label
    Friend WithEvents lblInfoValues As System.Windows.Forms.LinkLabel
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblInfoURL As System.Windows.Forms.LinkLabel
    Friend WithEvents lblVerInfo As System.Windows.Forms.Label
    Friend WithEvents lblLicInfo As System.Windows.Forms.Label
    Friend WithEvents lblContactDetails As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents img_Multiflash As System.Windows.Forms.PictureBox
    Friend WithEvents Cmd_OK As System.Windows.Forms.Button
    Friend WithEvents lblInfoFax As System.Windows.Forms.Label
    Friend WithEvents lblInfoTel As System.Windows.Forms.Label
    Friend WithEvents lblNoCalc As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents txtfile As System.Windows.Forms.TextBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
End Class
