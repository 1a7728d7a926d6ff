Imports FarPoint.Win.Spread.CellType

Partial Class frmModels
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me._picModels_4 = New System.Windows.Forms.Panel
        Me.fraTransprop_Hydrates = New System.Windows.Forms.GroupBox
        Me.cbxDiff_Hydrate = New System.Windows.Forms.CheckBox
        Me.HydrateViscModels = New System.Windows.Forms.ComboBox
        Me.HydrateTHCModels = New System.Windows.Forms.ComboBox
        Me.HydrateSTModels = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.fraPhases_Hydrates = New System.Windows.Forms.GroupBox
        Me._cbxHydrates_5 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_Hydrates_0 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_Hydrates_1 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_Hydrates_2 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_Hydrates_3 = New System.Windows.Forms.CheckBox
        Me._cbxHydrates_0 = New System.Windows.Forms.CheckBox
        Me._cbxHydrates_1 = New System.Windows.Forms.CheckBox
        Me._cbxHydrates_2 = New System.Windows.Forms.CheckBox
        Me._cbxHydrates_3 = New System.Windows.Forms.CheckBox
        Me._cbxHydrates_4 = New System.Windows.Forms.CheckBox
        Me.fraModel_Hydrates = New System.Windows.Forms.GroupBox
        Me._optHydFlModel_3 = New System.Windows.Forms.RadioButton
        Me._optHydFlModel_1 = New System.Windows.Forms.RadioButton
        Me._optHydFlModel_0 = New System.Windows.Forms.RadioButton
        Me._optHydFlModel_2 = New System.Windows.Forms.RadioButton
        Me.cbxDiff_NCEOS = New System.Windows.Forms.CheckBox
        Me.NCEoSSTModels = New System.Windows.Forms.ComboBox
        Me.NCEoSTHCModels = New System.Windows.Forms.ComboBox
        Me.NCEoSViscModels = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me._cbxPhases_NCEOS_3 = New System.Windows.Forms.CheckBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.fraModel_NCEOS = New System.Windows.Forms.GroupBox
        Me._optNCEOS_3 = New System.Windows.Forms.RadioButton
        Me._optNCEOS_4 = New System.Windows.Forms.RadioButton
        Me._optNCEOS_0 = New System.Windows.Forms.RadioButton
        Me._optNCEOS_1 = New System.Windows.Forms.RadioButton
        Me._optNCEOS_2 = New System.Windows.Forms.RadioButton
        Me.cbxHydrates = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.cbxPhases_Activity = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me._cbxPhases_Activity_2 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_Activity_0 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_Activity_1 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_Asphaltenes_0 = New System.Windows.Forms.CheckBox
        Me.cbxPhases_Asphaltenes = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me._cbxPhases_Asphaltenes_1 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_Asphaltenes_2 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_Asphaltenes_3 = New System.Windows.Forms.CheckBox
        Me.cbxDiff_Asphaltenes = New System.Windows.Forms.CheckBox
        Me.AsphaltenesSTModels = New System.Windows.Forms.ComboBox
        Me.fraAsphaltenes = New System.Windows.Forms.GroupBox
        Me.cbxPhases_EOS = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me._cbxPhases_EOS_0 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_EOS_1 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_EOS_2 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_EOS_3 = New System.Windows.Forms.CheckBox
        Me.cbxPhases_HG = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me._cbxPhases_HG_0 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_HG_1 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_HG_2 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_HG_3 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_HG_4 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_HG_5 = New System.Windows.Forms.CheckBox
        Me.optHydFlModel = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optLiqActivity = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me._optLiqActivity_10 = New System.Windows.Forms.RadioButton
        Me._optLiqActivity_9 = New System.Windows.Forms.RadioButton
        Me._optLiqActivity_8 = New System.Windows.Forms.RadioButton
        Me._optLiqActivity_7 = New System.Windows.Forms.RadioButton
        Me._optLiqActivity_0 = New System.Windows.Forms.RadioButton
        Me._optLiqActivity_1 = New System.Windows.Forms.RadioButton
        Me._optLiqActivity_2 = New System.Windows.Forms.RadioButton
        Me._optLiqActivity_3 = New System.Windows.Forms.RadioButton
        Me._optLiqActivity_4 = New System.Windows.Forms.RadioButton
        Me._optLiqActivity_5 = New System.Windows.Forms.RadioButton
        Me._optLiqActivity_6 = New System.Windows.Forms.RadioButton
        Me.optNCEOS = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optCSMA = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me._optCSMA_2 = New System.Windows.Forms.RadioButton
        Me._optCSMA_0 = New System.Windows.Forms.RadioButton
        Me._optCSMA_1 = New System.Windows.Forms.RadioButton
        Me._optCSMA_3 = New System.Windows.Forms.RadioButton
        Me._optCSMA_4 = New System.Windows.Forms.RadioButton
        Me.optWaxModel = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me._optWaxModel_0 = New System.Windows.Forms.RadioButton
        Me._optWaxModel_1 = New System.Windows.Forms.RadioButton
        Me.optGasPhase_Activity = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me._optGasPhase_Activity_1 = New System.Windows.Forms.RadioButton
        Me._optGasPhase_Activity_2 = New System.Windows.Forms.RadioButton
        Me._optGasPhase_Activity_0 = New System.Windows.Forms.RadioButton
        Me.optEOS = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me._optEOS_10 = New System.Windows.Forms.RadioButton
        Me._optEOS_9 = New System.Windows.Forms.RadioButton
        Me._optEOS_0 = New System.Windows.Forms.RadioButton
        Me._optEOS_1 = New System.Windows.Forms.RadioButton
        Me._optEOS_2 = New System.Windows.Forms.RadioButton
        Me._optEOS_3 = New System.Windows.Forms.RadioButton
        Me._optEOS_4 = New System.Windows.Forms.RadioButton
        Me._optEOS_5 = New System.Windows.Forms.RadioButton
        Me._optEOS_6 = New System.Windows.Forms.RadioButton
        Me._optEOS_7 = New System.Windows.Forms.RadioButton
        Me._optEOS_8 = New System.Windows.Forms.RadioButton
        Me._optEOS_11 = New System.Windows.Forms.RadioButton
        Me._optEOS_13 = New System.Windows.Forms.RadioButton
        Me._optEOS_12 = New System.Windows.Forms.RadioButton
        Me.cbxPhases_HydWaxAsphaltene = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me._cbxPhases_HydWaxAsphaltene_7 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_HydWaxAsphaltene_6 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_HydWaxAsphaltene_8 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_HydWaxAsphaltene_9 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_HydWaxAsphaltene_5 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_HydWaxAsphaltene_4 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_HydWaxAsphaltene_0 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_HydWaxAsphaltene_1 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_HydWaxAsphaltene_2 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_HydWaxAsphaltene_3 = New System.Windows.Forms.CheckBox
        Me.cbxPhases_Hydrates = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.cbxPhases_NCEOS = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me._cbxPhases_NCEOS_2 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_NCEOS_1 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_NCEOS_0 = New System.Windows.Forms.CheckBox
        Me.cbxPhases_CSMA = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me._cbxPhases_CSMA_0 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_CSMA_1 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_CSMA_2 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_CSMA_3 = New System.Windows.Forms.CheckBox
        Me.cbxPhases_Waxes = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me._cbxPhases_Waxes_3 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_Waxes_0 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_Waxes_1 = New System.Windows.Forms.CheckBox
        Me._cbxPhases_Waxes_2 = New System.Windows.Forms.CheckBox
        Me.AsphaltenesTHCModels = New System.Windows.Forms.ComboBox
        Me.AsphaltenesViscModels = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.fraTransprop_Asphaltenes = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me._picModels_5 = New System.Windows.Forms.Panel
        Me.CombSolTHCModels = New System.Windows.Forms.ComboBox
        Me.CombSolViscModels = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.fraHydWaxAsphaltene = New System.Windows.Forms.GroupBox
        Me.cmdModel = New System.Windows.Forms.Button
        Me.CmdClose = New System.Windows.Forms.Button
        Me.cbxOwnBIPs = New System.Windows.Forms.CheckBox
        Me.cmdClearPreferences = New System.Windows.Forms.Button
        Me._picModels_6 = New System.Windows.Forms.Panel
        Me.fraTransprop_Wax = New System.Windows.Forms.GroupBox
        Me.cbxDiff_Waxes = New System.Windows.Forms.CheckBox
        Me.WaxViscModels = New System.Windows.Forms.ComboBox
        Me.WaxTHCModels = New System.Windows.Forms.ComboBox
        Me.WaxSTModels = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.fraWax = New System.Windows.Forms.GroupBox
        Me.fraWax_Phases = New System.Windows.Forms.GroupBox
        Me.fraModel_HG = New System.Windows.Forms.GroupBox
        Me.CombSolSTModels = New System.Windows.Forms.ComboBox
        Me.cbxDiff_HydWaxAsphaltene = New System.Windows.Forms.CheckBox
        Me._picModels_8 = New System.Windows.Forms.Panel
        Me.fraTransprop_HG = New System.Windows.Forms.GroupBox
        Me.cbxDiff_HG = New System.Windows.Forms.CheckBox
        Me.HgViscModels = New System.Windows.Forms.ComboBox
        Me.HgTHCModels = New System.Windows.Forms.ComboBox
        Me.HgSTModels = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optCPAHg = New System.Windows.Forms.RadioButton
        Me.optPR78Hg = New System.Windows.Forms.RadioButton
        Me.optRKSAHg = New System.Windows.Forms.RadioButton
        Me._picModels_7 = New System.Windows.Forms.Panel
        Me.fraTransprop_HydWaxAsphaltene = New System.Windows.Forms.GroupBox
        Me.fraActivity_Model = New System.Windows.Forms.GroupBox
        Me.fraTransprop_NCEOS = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.fraPhases_NCEOS = New System.Windows.Forms.GroupBox
        Me._picModels_2 = New System.Windows.Forms.Panel
        Me._picModels_9 = New System.Windows.Forms.Panel
        Me.fraTransprop_CSMA = New System.Windows.Forms.GroupBox
        Me.cbxDiff_CSMA = New System.Windows.Forms.CheckBox
        Me.CSMASTModels = New System.Windows.Forms.ComboBox
        Me.CSMATHCModels = New System.Windows.Forms.ComboBox
        Me.CSMAViscModels = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.fraPhases_CSMA = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.fraActivity_GasPhase = New System.Windows.Forms.GroupBox
        Me._picModels_3 = New System.Windows.Forms.Panel
        Me.fraTransprop_Activity = New System.Windows.Forms.GroupBox
        Me.cbxDiff_Activity = New System.Windows.Forms.CheckBox
        Me.ActivityViscModels = New System.Windows.Forms.ComboBox
        Me.ActivityTHCModels = New System.Windows.Forms.ComboBox
        Me.ActivitySTModels = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.fraActivity_Phases = New System.Windows.Forms.GroupBox
        Me.picModels = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me._picModels_1 = New System.Windows.Forms.Panel
        Me.fraTransprop_EOS = New System.Windows.Forms.GroupBox
        Me.cbxDiff_EOS = New System.Windows.Forms.CheckBox
        Me.EoSSTModels = New System.Windows.Forms.ComboBox
        Me.EoSTHCModels = New System.Windows.Forms.ComboBox
        Me.EoSViscModels = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.fraPhases_EOS = New System.Windows.Forms.GroupBox
        Me.fraModel_EOS = New System.Windows.Forms.GroupBox
        Me.tbsModels = New System.Windows.Forms.TabControl
        Me.tabEoS = New System.Windows.Forms.TabPage
        Me.tabNCEoS = New System.Windows.Forms.TabPage
        Me.tabCSMA = New System.Windows.Forms.TabPage
        Me.tabAct = New System.Windows.Forms.TabPage
        Me.tabHyd = New System.Windows.Forms.TabPage
        Me.tabAsph = New System.Windows.Forms.TabPage
        Me.tabWax = New System.Windows.Forms.TabPage
        Me.tabSolids = New System.Windows.Forms.TabPage
        Me.tabHg = New System.Windows.Forms.TabPage
        Me.CheckBox_GERG = New System.Windows.Forms.CheckBox
        Me._picModels_4.SuspendLayout()
        Me.fraTransprop_Hydrates.SuspendLayout()
        Me.fraPhases_Hydrates.SuspendLayout()
        Me.fraModel_Hydrates.SuspendLayout()
        Me.fraModel_NCEOS.SuspendLayout()
        CType(Me.cbxHydrates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbxPhases_Activity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbxPhases_Asphaltenes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraAsphaltenes.SuspendLayout()
        CType(Me.cbxPhases_EOS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbxPhases_HG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optHydFlModel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optLiqActivity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optNCEOS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optCSMA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optWaxModel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optGasPhase_Activity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optEOS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbxPhases_HydWaxAsphaltene, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbxPhases_Hydrates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbxPhases_NCEOS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbxPhases_CSMA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbxPhases_Waxes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraTransprop_Asphaltenes.SuspendLayout()
        Me._picModels_5.SuspendLayout()
        Me.fraHydWaxAsphaltene.SuspendLayout()
        Me._picModels_6.SuspendLayout()
        Me.fraTransprop_Wax.SuspendLayout()
        Me.fraWax.SuspendLayout()
        Me.fraWax_Phases.SuspendLayout()
        Me.fraModel_HG.SuspendLayout()
        Me._picModels_8.SuspendLayout()
        Me.fraTransprop_HG.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me._picModels_7.SuspendLayout()
        Me.fraTransprop_HydWaxAsphaltene.SuspendLayout()
        Me.fraActivity_Model.SuspendLayout()
        Me.fraTransprop_NCEOS.SuspendLayout()
        Me.fraPhases_NCEOS.SuspendLayout()
        Me._picModels_2.SuspendLayout()
        Me._picModels_9.SuspendLayout()
        Me.fraTransprop_CSMA.SuspendLayout()
        Me.fraPhases_CSMA.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.fraActivity_GasPhase.SuspendLayout()
        Me._picModels_3.SuspendLayout()
        Me.fraTransprop_Activity.SuspendLayout()
        Me.fraActivity_Phases.SuspendLayout()
        CType(Me.picModels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._picModels_1.SuspendLayout()
        Me.fraTransprop_EOS.SuspendLayout()
        Me.fraPhases_EOS.SuspendLayout()
        Me.fraModel_EOS.SuspendLayout()
        Me.tbsModels.SuspendLayout()
        Me.SuspendLayout()
        '_picModels_4
        Me._picModels_4.BackColor = System.Drawing.Color.Transparent
        Me._picModels_4.Controls.Add(Me.fraTransprop_Hydrates)
        Me._picModels_4.Controls.Add(Me.fraPhases_Hydrates)
        Me._picModels_4.Controls.Add(Me.fraModel_Hydrates)
        Me._picModels_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._picModels_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picModels_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picModels.SetIndex(Me._picModels_4, CType(5, Short))
        Me._picModels_4.Location = New System.Drawing.Point(24, 80)
        Me._picModels_4.Name = "_picModels_4"
        Me._picModels_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picModels_4.Size = New System.Drawing.Size(411, 349)
        Me._picModels_4.TabIndex = 116
        Me._picModels_4.TabStop = True
        'fraTransprop_Hydrates
        Me.fraTransprop_Hydrates.BackColor = System.Drawing.SystemColors.Control
        Me.fraTransprop_Hydrates.Controls.Add(Me.cbxDiff_Hydrate)
        Me.fraTransprop_Hydrates.Controls.Add(Me.HydrateViscModels)
        Me.fraTransprop_Hydrates.Controls.Add(Me.HydrateTHCModels)
        Me.fraTransprop_Hydrates.Controls.Add(Me.HydrateSTModels)
        Me.fraTransprop_Hydrates.Controls.Add(Me.Label6)
        Me.fraTransprop_Hydrates.Controls.Add(Me.Label5)
        Me.fraTransprop_Hydrates.Controls.Add(Me.Label4)
        Me.fraTransprop_Hydrates.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTransprop_Hydrates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTransprop_Hydrates.Location = New System.Drawing.Point(37, 200)
        Me.fraTransprop_Hydrates.Name = "fraTransprop_Hydrates"
        Me.fraTransprop_Hydrates.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTransprop_Hydrates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTransprop_Hydrates.Size = New System.Drawing.Size(340, 137)
        Me.fraTransprop_Hydrates.TabIndex = 119
        Me.fraTransprop_Hydrates.TabStop = False
        Me.fraTransprop_Hydrates.Text = "Transport properties"
        'cbxDiff_Hydrate
        Me.cbxDiff_Hydrate.BackColor = System.Drawing.SystemColors.Control
        Me.cbxDiff_Hydrate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxDiff_Hydrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxDiff_Hydrate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxDiff_Hydrate.Location = New System.Drawing.Point(51, 113)
        Me.cbxDiff_Hydrate.Name = "cbxDiff_Hydrate"
        Me.cbxDiff_Hydrate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxDiff_Hydrate.Size = New System.Drawing.Size(169, 17)
        Me.cbxDiff_Hydrate.TabIndex = 126
        Me.cbxDiff_Hydrate.Text = "Include Diffusion Coefficient"
        Me.cbxDiff_Hydrate.UseVisualStyleBackColor = False
        'HydrateViscModels
        Me.HydrateViscModels.BackColor = System.Drawing.SystemColors.Window
        Me.HydrateViscModels.Cursor = System.Windows.Forms.Cursors.Default
        Me.HydrateViscModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HydrateViscModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HydrateViscModels.ForeColor = System.Drawing.SystemColors.WindowText
        Me.HydrateViscModels.Items.AddRange(New Object() {"none", "Mixing rule", "MCS", "LGST"})
        Me.HydrateViscModels.Location = New System.Drawing.Point(152, 24)
        Me.HydrateViscModels.Name = "HydrateViscModels"
        Me.HydrateViscModels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HydrateViscModels.Size = New System.Drawing.Size(137, 21)
        Me.HydrateViscModels.TabIndex = 122
        'HydrateTHCModels
        Me.HydrateTHCModels.BackColor = System.Drawing.SystemColors.Window
        Me.HydrateTHCModels.Cursor = System.Windows.Forms.Cursors.Default
        Me.HydrateTHCModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HydrateTHCModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HydrateTHCModels.ForeColor = System.Drawing.SystemColors.WindowText
        Me.HydrateTHCModels.Items.AddRange(New Object() {"none", "Mixing rule", "MCS", "LGST"})
        Me.HydrateTHCModels.Location = New System.Drawing.Point(152, 56)
        Me.HydrateTHCModels.Name = "HydrateTHCModels"
        Me.HydrateTHCModels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HydrateTHCModels.Size = New System.Drawing.Size(137, 21)
        Me.HydrateTHCModels.TabIndex = 121
        'HydrateSTModels
        Me.HydrateSTModels.BackColor = System.Drawing.SystemColors.Window
        Me.HydrateSTModels.Cursor = System.Windows.Forms.Cursors.Default
        Me.HydrateSTModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HydrateSTModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HydrateSTModels.ForeColor = System.Drawing.SystemColors.WindowText
        Me.HydrateSTModels.Items.AddRange(New Object() {"none", "Mixing rule", "MCS", "LGST"})
        Me.HydrateSTModels.Location = New System.Drawing.Point(152, 88)
        Me.HydrateSTModels.Name = "HydrateSTModels"
        Me.HydrateSTModels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HydrateSTModels.Size = New System.Drawing.Size(137, 21)
        Me.HydrateSTModels.TabIndex = 120
        'Label6
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(48, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(89, 17)
        Me.Label6.TabIndex = 125
        Me.Label6.Text = "Viscosity"
        'Label5
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(48, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(89, 27)
        Me.Label5.TabIndex = 124
        Me.Label5.Text = "Thermal conductivity"
        'Label4
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(48, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(89, 25)
        Me.Label4.TabIndex = 123
        Me.Label4.Text = "Surface tension"
        'fraPhases_Hydrates
        Me.fraPhases_Hydrates.BackColor = System.Drawing.SystemColors.Control
        Me.fraPhases_Hydrates.Controls.Add(Me._cbxHydrates_5)
        Me.fraPhases_Hydrates.Controls.Add(Me._cbxPhases_Hydrates_0)
        Me.fraPhases_Hydrates.Controls.Add(Me._cbxPhases_Hydrates_1)
        Me.fraPhases_Hydrates.Controls.Add(Me._cbxPhases_Hydrates_2)
        Me.fraPhases_Hydrates.Controls.Add(Me._cbxPhases_Hydrates_3)
        Me.fraPhases_Hydrates.Controls.Add(Me._cbxHydrates_0)
        Me.fraPhases_Hydrates.Controls.Add(Me._cbxHydrates_1)
        Me.fraPhases_Hydrates.Controls.Add(Me._cbxHydrates_2)
        Me.fraPhases_Hydrates.Controls.Add(Me._cbxHydrates_3)
        Me.fraPhases_Hydrates.Controls.Add(Me._cbxHydrates_4)
        Me.fraPhases_Hydrates.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPhases_Hydrates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPhases_Hydrates.Location = New System.Drawing.Point(37, 96)
        Me.fraPhases_Hydrates.Name = "fraPhases_Hydrates"
        Me.fraPhases_Hydrates.Padding = New System.Windows.Forms.Padding(0)
        Me.fraPhases_Hydrates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPhases_Hydrates.Size = New System.Drawing.Size(340, 90)
        Me.fraPhases_Hydrates.TabIndex = 35
        Me.fraPhases_Hydrates.TabStop = False
        Me.fraPhases_Hydrates.Text = "Phases"
        '_cbxHydrates_5
        Me._cbxHydrates_5.BackColor = System.Drawing.SystemColors.Control
        Me._cbxHydrates_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxHydrates_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxHydrates_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxHydrates.SetIndex(Me._cbxHydrates_5, CType(5, Short))
        Me._cbxHydrates_5.Location = New System.Drawing.Point(237, 10)
        Me._cbxHydrates_5.Name = "_cbxHydrates_5"
        Me._cbxHydrates_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxHydrates_5.Size = New System.Drawing.Size(100, 28)
        Me._cbxHydrates_5.TabIndex = 59
        Me._cbxHydrates_5.Text = "Halide Scales"
        Me._cbxHydrates_5.UseVisualStyleBackColor = False
        '_cbxPhases_Hydrates_0
        Me._cbxPhases_Hydrates_0.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_Hydrates_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_Hydrates_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_Hydrates_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_Hydrates.SetIndex(Me._cbxPhases_Hydrates_0, CType(0, Short))
        Me._cbxPhases_Hydrates_0.Location = New System.Drawing.Point(18, 16)
        Me._cbxPhases_Hydrates_0.Name = "_cbxPhases_Hydrates_0"
        Me._cbxPhases_Hydrates_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_Hydrates_0.Size = New System.Drawing.Size(100, 17)
        Me._cbxPhases_Hydrates_0.TabIndex = 50
        Me._cbxPhases_Hydrates_0.Text = "Gas"
        Me._cbxPhases_Hydrates_0.UseVisualStyleBackColor = False
        '_cbxPhases_Hydrates_1
        Me._cbxPhases_Hydrates_1.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_Hydrates_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_Hydrates_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_Hydrates_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_Hydrates.SetIndex(Me._cbxPhases_Hydrates_1, CType(1, Short))
        Me._cbxPhases_Hydrates_1.Location = New System.Drawing.Point(18, 34)
        Me._cbxPhases_Hydrates_1.Name = "_cbxPhases_Hydrates_1"
        Me._cbxPhases_Hydrates_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_Hydrates_1.Size = New System.Drawing.Size(100, 17)
        Me._cbxPhases_Hydrates_1.TabIndex = 51
        Me._cbxPhases_Hydrates_1.Text = "Liquid1"
        Me._cbxPhases_Hydrates_1.UseVisualStyleBackColor = False
        '_cbxPhases_Hydrates_2
        Me._cbxPhases_Hydrates_2.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_Hydrates_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_Hydrates_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_Hydrates_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_Hydrates.SetIndex(Me._cbxPhases_Hydrates_2, CType(2, Short))
        Me._cbxPhases_Hydrates_2.Location = New System.Drawing.Point(18, 52)
        Me._cbxPhases_Hydrates_2.Name = "_cbxPhases_Hydrates_2"
        Me._cbxPhases_Hydrates_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_Hydrates_2.Size = New System.Drawing.Size(100, 17)
        Me._cbxPhases_Hydrates_2.TabIndex = 52
        Me._cbxPhases_Hydrates_2.Text = "Liquid2"
        Me._cbxPhases_Hydrates_2.UseVisualStyleBackColor = False
        '_cbxPhases_Hydrates_3
        Me._cbxPhases_Hydrates_3.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_Hydrates_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_Hydrates_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_Hydrates_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_Hydrates.SetIndex(Me._cbxPhases_Hydrates_3, CType(3, Short))
        Me._cbxPhases_Hydrates_3.Location = New System.Drawing.Point(18, 70)
        Me._cbxPhases_Hydrates_3.Name = "_cbxPhases_Hydrates_3"
        Me._cbxPhases_Hydrates_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_Hydrates_3.Size = New System.Drawing.Size(100, 17)
        Me._cbxPhases_Hydrates_3.TabIndex = 53
        Me._cbxPhases_Hydrates_3.Text = "Water"
        Me._cbxPhases_Hydrates_3.UseVisualStyleBackColor = False
        '_cbxHydrates_0
        Me._cbxHydrates_0.BackColor = System.Drawing.SystemColors.Control
        Me._cbxHydrates_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxHydrates_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxHydrates_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxHydrates.SetIndex(Me._cbxHydrates_0, CType(0, Short))
        Me._cbxHydrates_0.Location = New System.Drawing.Point(134, 16)
        Me._cbxHydrates_0.Name = "_cbxHydrates_0"
        Me._cbxHydrates_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxHydrates_0.Size = New System.Drawing.Size(100, 17)
        Me._cbxHydrates_0.TabIndex = 54
        Me._cbxHydrates_0.Text = "Hydrate 1"
        Me._cbxHydrates_0.UseVisualStyleBackColor = False
        '_cbxHydrates_1
        Me._cbxHydrates_1.BackColor = System.Drawing.SystemColors.Control
        Me._cbxHydrates_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxHydrates_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxHydrates_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxHydrates.SetIndex(Me._cbxHydrates_1, CType(1, Short))
        Me._cbxHydrates_1.Location = New System.Drawing.Point(134, 34)
        Me._cbxHydrates_1.Name = "_cbxHydrates_1"
        Me._cbxHydrates_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxHydrates_1.Size = New System.Drawing.Size(100, 17)
        Me._cbxHydrates_1.TabIndex = 55
        Me._cbxHydrates_1.Text = "Hydrate 2"
        Me._cbxHydrates_1.UseVisualStyleBackColor = False
        '_cbxHydrates_2
        Me._cbxHydrates_2.BackColor = System.Drawing.SystemColors.Control
        Me._cbxHydrates_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxHydrates_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxHydrates_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxHydrates.SetIndex(Me._cbxHydrates_2, CType(2, Short))
        Me._cbxHydrates_2.Location = New System.Drawing.Point(134, 52)
        Me._cbxHydrates_2.Name = "_cbxHydrates_2"
        Me._cbxHydrates_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxHydrates_2.Size = New System.Drawing.Size(100, 17)
        Me._cbxHydrates_2.TabIndex = 56
        Me._cbxHydrates_2.Text = "Hydrate H"
        Me._cbxHydrates_2.UseVisualStyleBackColor = False
        '_cbxHydrates_3
        Me._cbxHydrates_3.BackColor = System.Drawing.SystemColors.Control
        Me._cbxHydrates_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxHydrates_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxHydrates_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxHydrates.SetIndex(Me._cbxHydrates_3, CType(3, Short))
        Me._cbxHydrates_3.Location = New System.Drawing.Point(134, 70)
        Me._cbxHydrates_3.Name = "_cbxHydrates_3"
        Me._cbxHydrates_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxHydrates_3.Size = New System.Drawing.Size(100, 17)
        Me._cbxHydrates_3.TabIndex = 57
        Me._cbxHydrates_3.Text = "Ice"
        Me._cbxHydrates_3.UseVisualStyleBackColor = False
        '_cbxHydrates_4
        Me._cbxHydrates_4.BackColor = System.Drawing.SystemColors.Control
        Me._cbxHydrates_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxHydrates_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxHydrates_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxHydrates.SetIndex(Me._cbxHydrates_4, CType(4, Short))
        Me._cbxHydrates_4.Location = New System.Drawing.Point(237, 44)
        Me._cbxHydrates_4.Name = "_cbxHydrates_4"
        Me._cbxHydrates_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxHydrates_4.Size = New System.Drawing.Size(100, 32)
        Me._cbxHydrates_4.TabIndex = 58
        Me._cbxHydrates_4.Text = "Phase Nucleation"
        Me._cbxHydrates_4.UseVisualStyleBackColor = False
        'fraModel_Hydrates
        Me.fraModel_Hydrates.BackColor = System.Drawing.SystemColors.Control
        Me.fraModel_Hydrates.Controls.Add(Me._optHydFlModel_3)
        Me.fraModel_Hydrates.Controls.Add(Me._optHydFlModel_1)
        Me.fraModel_Hydrates.Controls.Add(Me._optHydFlModel_0)
        Me.fraModel_Hydrates.Controls.Add(Me._optHydFlModel_2)
        Me.fraModel_Hydrates.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraModel_Hydrates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraModel_Hydrates.Location = New System.Drawing.Point(37, 7)
        Me.fraModel_Hydrates.Name = "fraModel_Hydrates"
        Me.fraModel_Hydrates.Padding = New System.Windows.Forms.Padding(0)
        Me.fraModel_Hydrates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraModel_Hydrates.Size = New System.Drawing.Size(340, 81)
        Me.fraModel_Hydrates.TabIndex = 47
        Me.fraModel_Hydrates.TabStop = False
        Me.fraModel_Hydrates.Text = "Fluid phase models"
        '_optHydFlModel_3
        Me._optHydFlModel_3.BackColor = System.Drawing.SystemColors.Control
        Me._optHydFlModel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optHydFlModel_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optHydFlModel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optHydFlModel.SetIndex(Me._optHydFlModel_3, CType(3, Short))
        Me._optHydFlModel_3.Location = New System.Drawing.Point(197, 25)
        Me._optHydFlModel_3.Name = "_optHydFlModel_3"
        Me._optHydFlModel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optHydFlModel_3.Size = New System.Drawing.Size(110, 31)
        Me._optHydFlModel_3.TabIndex = 71
        Me._optHydFlModel_3.TabStop = True
        Me._optHydFlModel_3.Text = "CPA-Telbenix + Electrolyte"
        Me._optHydFlModel_3.UseVisualStyleBackColor = False
        '_optHydFlModel_1
        Me._optHydFlModel_1.BackColor = System.Drawing.SystemColors.Control
        Me._optHydFlModel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optHydFlModel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optHydFlModel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optHydFlModel.SetIndex(Me._optHydFlModel_1, CType(1, Short))
        Me._optHydFlModel_1.Location = New System.Drawing.Point(39, 25)
        Me._optHydFlModel_1.Name = "_optHydFlModel_1"
        Me._optHydFlModel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optHydFlModel_1.Size = New System.Drawing.Size(110, 31)
        Me._optHydFlModel_1.TabIndex = 49
        Me._optHydFlModel_1.TabStop = True
        Me._optHydFlModel_1.Text = "CPA-Telbenix"
        Me._optHydFlModel_1.UseVisualStyleBackColor = False
        '_optHydFlModel_0
        Me._optHydFlModel_0.BackColor = System.Drawing.SystemColors.Control
        Me._optHydFlModel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optHydFlModel_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optHydFlModel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optHydFlModel.SetIndex(Me._optHydFlModel_0, CType(0, Short))
        Me._optHydFlModel_0.Location = New System.Drawing.Point(18, 14)
        Me._optHydFlModel_0.Name = "_optHydFlModel_0"
        Me._optHydFlModel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optHydFlModel_0.Size = New System.Drawing.Size(120, 27)
        Me._optHydFlModel_0.TabIndex = 48
        Me._optHydFlModel_0.TabStop = True
        Me._optHydFlModel_0.Text = "RKSA (Telbenix)"
        Me._optHydFlModel_0.UseVisualStyleBackColor = False
        Me._optHydFlModel_0.Visible = False
        '_optHydFlModel_2
        Me._optHydFlModel_2.BackColor = System.Drawing.SystemColors.Control
        Me._optHydFlModel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optHydFlModel_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optHydFlModel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optHydFlModel.SetIndex(Me._optHydFlModel_2, CType(2, Short))
        Me._optHydFlModel_2.Location = New System.Drawing.Point(18, 44)
        Me._optHydFlModel_2.Name = "_optHydFlModel_2"
        Me._optHydFlModel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optHydFlModel_2.Size = New System.Drawing.Size(120, 31)
        Me._optHydFlModel_2.TabIndex = 70
        Me._optHydFlModel_2.TabStop = True
        Me._optHydFlModel_2.Text = "RKSA (Telbenix) + Electrolyte"
        Me._optHydFlModel_2.UseVisualStyleBackColor = False
        Me._optHydFlModel_2.Visible = False
        'cbxDiff_NCEOS
        Me.cbxDiff_NCEOS.BackColor = System.Drawing.SystemColors.Control
        Me.cbxDiff_NCEOS.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbxDiff_NCEOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxDiff_NCEOS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxDiff_NCEOS.Location = New System.Drawing.Point(26, 115)
        Me.cbxDiff_NCEOS.Name = "cbxDiff_NCEOS"
        Me.cbxDiff_NCEOS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbxDiff_NCEOS.Size = New System.Drawing.Size(169, 17)
        Me.cbxDiff_NCEOS.TabIndex = 166
        Me.cbxDiff_NCEOS.Text = "Include Diffusion Coefficient"
        Me.cbxDiff_NCEOS.UseVisualStyleBackColor = False
        'NCEoSSTModels
        Me.NCEoSSTModels.BackColor = System.Drawing.SystemColors.Window
        Me.NCEoSSTModels.Cursor = System.Windows.Forms.Cursors.Default
        Me.NCEoSSTModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NCEoSSTModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NCEoSSTModels.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NCEoSSTModels.Items.AddRange(New Object() {"none", "Mixing rule", "MCS", "LGST"})
        Me.NCEoSSTModels.Location = New System.Drawing.Point(128, 88)
        Me.NCEoSSTModels.Name = "NCEoSSTModels"
        Me.NCEoSSTModels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NCEoSSTModels.Size = New System.Drawing.Size(137, 21)
        Me.NCEoSSTModels.TabIndex = 162
        'NCEoSTHCModels
        Me.NCEoSTHCModels.BackColor = System.Drawing.SystemColors.Window
        Me.NCEoSTHCModels.Cursor = System.Windows.Forms.Cursors.Default
        Me.NCEoSTHCModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NCEoSTHCModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NCEoSTHCModels.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NCEoSTHCModels.Items.AddRange(New Object() {"none", "Mixing rule", "MCS", "LGST"})
        Me.NCEoSTHCModels.Location = New System.Drawing.Point(128, 56)
        Me.NCEoSTHCModels.Name = "NCEoSTHCModels"
        Me.NCEoSTHCModels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NCEoSTHCModels.Size = New System.Drawing.Size(137, 21)
        Me.NCEoSTHCModels.TabIndex = 161
        'NCEoSViscModels
        Me.NCEoSViscModels.BackColor = System.Drawing.SystemColors.Window
        Me.NCEoSViscModels.Cursor = System.Windows.Forms.Cursors.Default
        Me.NCEoSViscModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NCEoSViscModels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NCEoSViscModels.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NCEoSViscModels.Items.AddRange(New Object() {"none", "Mixing rule", "MCS", "LGST"})
        Me.NCEoSViscModels.Location = New System.Drawing.Point(128, 24)
        Me.NCEoSViscModels.Name = "NCEoSViscModels"
        Me.NCEoSViscModels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NCEoSViscModels.Size = New System.Drawing.Size(137, 21)
        Me.NCEoSViscModels.TabIndex = 160
        'Label21
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(24, 90)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(89, 25)
        Me.Label21.TabIndex = 165
        Me.Label21.Text = "Surface tension"
        '_cbxPhases_NCEOS_3
        Me._cbxPhases_NCEOS_3.BackColor = System.Drawing.SystemColors.Control
        Me._cbxPhases_NCEOS_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cbxPhases_NCEOS_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cbxPhases_NCEOS_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbxPhases_NCEOS.SetIndex(Me._cbxPhases_NCEOS_3, CType(3, Short))
        Me._cbxPhases_NCEOS_3.Location = New System.Drawing.Point(RKS_HVPMod, 107)
        Me._cbxPhases_NCEOS_3.Name = "_cbxPhases_NCEOS_3"
        Me._cbxPhases_NCEOS_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cbxPhases_NCEOS_3.Size = New System.Drawing.Size(74, 17)
        Me._cbxPhases_NCEOS_3.TabIndex = 95
        Me._cbxPhases_NCEOS_3.Text = "Water"
        Me._cbxPhases_NCEOS_3.UseVisualStyleBackColor = False
        'Label20
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(24, 54)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(89, 27)
        Me.Label20.TabIndex = 164
        Me.Label20.Text = "Thermal conductivity"
        'fraModel_NCEOS
        Me.fraModel_NCEOS.BackColor = System.Drawing.SystemColors.Control
        Me.fraModel_NCEOS.Controls.Add(Me._optNCEOS_3)
        Me.fraModel_NCEOS.Controls.Add(Me._optNCEOS_4)
        Me.fraModel_NCEOS.Controls.Add(Me._optNCEOS_0)
        Me.fraModel_NCEOS.Controls.Add(Me._optNCEOS_1)
        Me.fraModel_NCEOS.Controls.Add(Me._optNCEOS_2)
        Me.fraModel_NCEOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraModel_NCEOS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraModel_NCEOS.Location = New System.Drawing.Point(10, 4)
        Me.fraModel_NCEOS.Name = "fraModel_NCEOS"
        Me.fraModel_NCEOS.Padding = New System.Windows.Forms.Padding(0)
        Me.fraModel_NCEOS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraModel_NCEOS.Size = New System.Drawing.Size(398, 166)
        Me.fraModel_NCEOS.TabIndex = 96
        Me.fraModel_NCEOS.TabStop = False
        '_optNCEOS_3
        Me._optNCEOS_3.BackColor = System.Drawing.SystemColors.Control
        Me._optNCEOS_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optNCEOS_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optNCEOS_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNCEOS.SetIndex(Me._optNCEOS_3, CType(3, Short))
        Me._optNCEOS_3.Location = New System.Drawing.Point(210, 55)
        Me._optNCEOS_3.Name = "_optNCEOS_3"
        Me._optNCEOS_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optNCEOS_3.Size = New System.Drawing.Size(110, 43)
        Me._optNCEOS_3.TabIndex = 85
        Me._optNCEOS_3.TabStop = True
        Me._optNCEOS_3.Text = "Simplified PC-SAFT"
        Me._optNCEOS_3.UseVisualStyleBackColor = False
        '_optNCEOS_4
        Me._optNCEOS_4.BackColor = System.Drawing.SystemColors.Control
        Me._optNCEOS_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optNCEOS_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optNCEOS_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNCEOS.SetIndex(Me._optNCEOS_4, CType(4, Short))
        Me._optNCEOS_4.Location = New System.Drawing.Point(25, 20)
        Me._optNCEOS_4.Name = "_optNCEOS_4"
        Me._optNCEOS_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optNCEOS_4.Size = New System.Drawing.Size(110, 17)
        Me._optNCEOS_4.TabIndex = 108
        Me._optNCEOS_4.TabStop = True
        Me._optNCEOS_4.Text = "LK"
        Me._optNCEOS_4.UseVisualStyleBackColor = False
        '_optNCEOS_0
        Me._optNCEOS_0.BackColor = System.Drawing.SystemColors.Control
        Me._optNCEOS_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optNCEOS_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optNCEOS_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNCEOS.SetIndex(Me._optNCEOS_0, CType(0, Short))
        Me._optNCEOS_0.Location = New System.Drawing.Point(25, 70)
        Me._optNCEOS_0.Name = "_optNCEOS_0"
        Me._optNCEOS_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optNCEOS_0.Size = New System.Drawing.Size(110, 17)
        Me._optNCEOS_0.TabIndex = RKS_HVPMod
        Me._optNCEOS_0.TabStop = True
        Me._optNCEOS_0.Text = "LKP"
        Me._optNCEOS_0.UseVisualStyleBackColor = False
        '_optNCEOS_1
        Me._optNCEOS_1.BackColor = System.Drawing.SystemColors.Control
        Me._optNCEOS_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optNCEOS_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optNCEOS_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNCEOS.SetIndex(Me._optNCEOS_1, CType(1, Short))
        Me._optNCEOS_1.Location = New System.Drawing.Point(25, 114)
        Me._optNCEOS_1.Name = "_optNCEOS_1"
        Me._optNCEOS_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optNCEOS_1.Size = New System.Drawing.Size(110, 17)
        Me._optNCEOS_1.TabIndex = 13
        Me._optNCEOS_1.TabStop = True
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()

    End Sub
#End Region
End Class
