<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDelump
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
        Dim DataGridViewCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.gridComponents = New System.Windows.Forms.DataGridView
        Me.Component = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdRevert = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lblResult = New System.Windows.Forms.Label
        Me.txtDelump = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.txtAsph = New System.Windows.Forms.TextBox
        Me.txtNcomp = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtNRes = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNIso = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNNPar = New System.Windows.Forms.TextBox
        Me.txtNPet = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdPVT = New System.Windows.Forms.Button
        Me.cmdDelump = New System.Windows.Forms.Button
        Me.cbxNPar = New System.Windows.Forms.CheckBox
        CType(Me.gridComponents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gridComponents
        '
        Me.gridComponents.AllowUserToAddRows = False
        Me.gridComponents.AllowUserToDeleteRows = False
        Me.gridComponents.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridComponents.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle
        Me.gridComponents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridComponents.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Component, Me.Amount})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridComponents.DefaultCellStyle = DataGridViewCellStyle4
        Me.gridComponents.GridColor = System.Drawing.SystemColors.ControlLight
        Me.gridComponents.Location = New System.Drawing.Point(4, 19)
        Me.gridComponents.Name = "gridComponents"
        Me.gridComponents.ReadOnly = True
        Me.gridComponents.RowHeadersVisible = False
        Me.gridComponents.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gridComponents.RowTemplate.Height = 24
        Me.gridComponents.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridComponents.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.gridComponents.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridComponents.ShowCellToolTips = False
        Me.gridComponents.ShowEditingIcon = False
        Me.gridComponents.Size = New System.Drawing.Size(240, 346)
        Me.gridComponents.TabIndex = 0
        '
        'Component
        '
        Me.Component.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Component.HeaderText = "Component"
        Me.Component.Name = "Component"
        Me.Component.ReadOnly = True
        Me.Component.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Component.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Component.Width = 120
        '
        'Amount
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle6
        Me.Amount.HeaderText = "Amount"
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = True
        Me.Amount.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Amount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Amount.Width = 117
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.gridComponents)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 371)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Current Fluid"
        '
        'cmdRevert
        '
        Me.cmdRevert.Location = New System.Drawing.Point(8, 408)
        Me.cmdRevert.Name = "cmdRevert"
        Me.cmdRevert.Size = New System.Drawing.Size(95, 26)
        Me.cmdRevert.TabIndex = 4
        Me.cmdRevert.Text = "Revert"
        Me.cmdRevert.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(330, 408)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(96, 26)
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblResult
        '
        Me.lblResult.AutoSize = True
        Me.lblResult.Location = New System.Drawing.Point(266, 31)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(91, 13)
        Me.lblResult.TabIndex = 4
        Me.lblResult.Text = "Delumping status:"
        '
        'txtDelump
        '
        Me.txtDelump.BackColor = System.Drawing.SystemColors.Control
        Me.txtDelump.Location = New System.Drawing.Point(353, 24)
        Me.txtDelump.Name = "txtDelump"
        Me.txtDelump.ReadOnly = True
        Me.txtDelump.Size = New System.Drawing.Size(83, 20)
        Me.txtDelump.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox2.Location = New System.Drawing.Point(264, 60)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(172, 323)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fluid summary"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtAsph, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.txtNcomp, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.txtNRes, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtNIso, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtNNPar, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtNPet, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 4)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 14)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 12
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(157, 303)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'txtAsph
        '
        Me.txtAsph.BackColor = System.Drawing.SystemColors.Control
        Me.txtAsph.Location = New System.Drawing.Point(3, 278)
        Me.txtAsph.Name = "txtAsph"
        Me.txtAsph.ReadOnly = True
        Me.txtAsph.Size = New System.Drawing.Size(98, 20)
        Me.txtAsph.TabIndex = 5
        '
        'txtNcomp
        '
        Me.txtNcomp.BackColor = System.Drawing.SystemColors.Control
        Me.txtNcomp.Location = New System.Drawing.Point(3, 28)
        Me.txtNcomp.Name = "txtNcomp"
        Me.txtNcomp.ReadOnly = True
        Me.txtNcomp.Size = New System.Drawing.Size(98, 20)
        Me.txtNcomp.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 250)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.Label6.Size = New System.Drawing.Size(104, 20)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Asphaltene (amount)"
        '
        'txtNRes
        '
        Me.txtNRes.BackColor = System.Drawing.SystemColors.Control
        Me.txtNRes.Location = New System.Drawing.Point(3, 228)
        Me.txtNRes.Name = "txtNRes"
        Me.txtNRes.ReadOnly = True
        Me.txtNRes.Size = New System.Drawing.Size(98, 20)
        Me.txtNRes.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Real components"
        '
        'txtNIso
        '
        Me.txtNIso.BackColor = System.Drawing.SystemColors.Control
        Me.txtNIso.Location = New System.Drawing.Point(3, 178)
        Me.txtNIso.Name = "txtNIso"
        Me.txtNIso.ReadOnly = True
        Me.txtNIso.Size = New System.Drawing.Size(98, 20)
        Me.txtNIso.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(80, 20)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Resin Fractions"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(97, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Petroleum fractions"
        '
        'txtNNPar
        '
        Me.txtNNPar.BackColor = System.Drawing.SystemColors.Control
        Me.txtNNPar.Location = New System.Drawing.Point(3, 128)
        Me.txtNNPar.Name = "txtNNPar"
        Me.txtNNPar.ReadOnly = True
        Me.txtNNPar.Size = New System.Drawing.Size(98, 20)
        Me.txtNNPar.TabIndex = 2
        '
        'txtNPet
        '
        Me.txtNPet.BackColor = System.Drawing.SystemColors.Control
        Me.txtNPet.Location = New System.Drawing.Point(3, 78)
        Me.txtNPet.Name = "txtNPet"
        Me.txtNPet.ReadOnly = True
        Me.txtNPet.Size = New System.Drawing.Size(98, 20)
        Me.txtNPet.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 150)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(103, 20)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Iso-Paraffin fractions"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(122, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Normal Paraffin fractions"
        '
        'cmdPVT
        '
        Me.cmdPVT.Location = New System.Drawing.Point(109, 408)
        Me.cmdPVT.Name = "cmdPVT"
        Me.cmdPVT.Size = New System.Drawing.Size(112, 26)
        Me.cmdPVT.TabIndex = 5
        Me.cmdPVT.Text = "Open PVT tool..."
        Me.cmdPVT.UseVisualStyleBackColor = True
        '
        'cmdDelump
        '
        Me.cmdDelump.Location = New System.Drawing.Point(227, 408)
        Me.cmdDelump.Name = "cmdDelump"
        Me.cmdDelump.Size = New System.Drawing.Size(94, 26)
        Me.cmdDelump.TabIndex = 6
        Me.cmdDelump.Text = "Delump"
        Me.cmdDelump.UseVisualStyleBackColor = True
        '
        'cbxNPar
        '
        Me.cbxNPar.AutoSize = True
        Me.cbxNPar.Location = New System.Drawing.Point(109, 388)
        Me.cbxNPar.Name = "cbxNPar"
        Me.cbxNPar.Size = New System.Drawing.Size(133, 17)
        Me.cbxNPar.TabIndex = 3
        Me.cbxNPar.Text = "Add n-Paraffin analysis"
        Me.cbxNPar.UseVisualStyleBackColor = True
        '
        'frmDelump
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(430, 435)
        Me.Controls.Add(Me.cbxNPar)
        Me.Controls.Add(Me.cmdDelump)
        Me.Controls.Add(Me.cmdPVT)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtDelump)
        Me.Controls.Add(Me.lblResult)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdRevert)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(446, 473)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(446, 473)
        Me.Name = "frmDelump"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Delump Fluid"
        Me.TopMost = True
        CType(Me.gridComponents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gridComponents As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRevert As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblResult As System.Windows.Forms.Label
    Friend WithEvents txtDelump As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAsph As System.Windows.Forms.TextBox
    Friend WithEvents txtNRes As System.Windows.Forms.TextBox
    Friend WithEvents txtNIso As System.Windows.Forms.TextBox
    Friend WithEvents txtNNPar As System.Windows.Forms.TextBox
    Friend WithEvents txtNPet As System.Windows.Forms.TextBox
    Friend WithEvents txtNcomp As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdPVT As System.Windows.Forms.Button
    Friend WithEvents cmdDelump As System.Windows.Forms.Button
    Friend WithEvents cbxNPar As System.Windows.Forms.CheckBox
    Friend WithEvents Component As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
