''' <summary>
''' A dialog that collects a CHC file path, the viscosity, thermal conductivity and surface tension
''' models, and the fluid phases to import, and stores the choices as integer codes in opts. The
''' constructor fills each combo box from a pair of matching arrays, so a combo box position picks
''' both the label shown and the code stored. Choosing a file sets txtFile and outputfile. Import
''' validates the input, fills opts slot by slot, sets DialogResult to OK and hides the form, so the
''' caller can still read inputfile, outputfile and opts. Cancel closes the form instead.
''' </summary>
Public Class frmPVTSimImport

    ''' <summary>
    ''' Each member is a slot index into opts, and the values 0 to 7 match its eight elements.
    ''' </summary>
    Private Enum OptIndex
        viscosity = 0
        thermal_cond = 1
        surface_tension = 2
        add_water = 3
        vapour = 4
        liquid1 = 5
        liquid2 = 6
        water = 7
    End Enum

    Private ViscModels() As Integer = {0, 50, 28, 14} ' CHC tags of the viscosity models.
    ''' <summary>
    ''' Each label array must keep the same length and order as its code array, because the combo
    ''' box index selects from both.
    ''' </summary>
    Private ViscModelsStr() As String = {"None", "SuperTRAPP", "Pedersen", "LBC"}
    Private THCModels() As Integer = {0, 45, 22}
    Private THCModelsStr() As String = {"None", "SuperTRAPP", "CLS"}
    Private STModels() As Integer = {0, 15, 48, 53}
    Private STModelsStr() As String = {"None", "McLeod-Sugden", "Linear Gradient", "2-phase McLeod-Sugden"}


    Public outputfile As String
    Public inputfile As String
    Public opts(7) As Integer  ' to be used to import parts of a CHC file.
    Const NCHCPhases = 3

    Public Sub New()
        Dim i, j, k As Integer
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        '
        For i = 0 To ViscModels.Length - 1
            cmbViscosity.Items.Add(ViscModelsStr(i))
        Next
        For j = 0 To THCModels.Length - 1
            cmbTHC.Items.Add(THCModelsStr(j))
        Next
        For k = 0 To STModels.Length - 1
            cmbST.Items.Add(STModelsStr(k))
        Next
        '
        cmbST.SelectedIndex = 2
        cmbTHC.SelectedIndex = 1
        cmbViscosity.SelectedIndex = 1
    End Sub


    Private Sub cmdOpenCHC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenCHC.Click
        Dim openDlg As New OpenFileDialog
        With openDlg
            .InitialDirectory = MFFile_dir
            .Filter = "PVTSim CHC files (*.CHC)|*.chc|All files (*.*)|*.*"
            .Multiselect = False
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtFile.Text = .FileName
            Else
                openDlg.Dispose()
                Exit Sub
            End If
        End With

        ' GetTempFileName creates an empty file and returns its path. A path typed straight into
        ' txtFile leaves outputfile unchanged.
        outputfile = System.IO.Path.GetTempFileName      ' not allowed under MSSP1, and we are not sure it is allowed elsewhere.
        openDlg.Dispose()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        Dim isok As Boolean
        inputfile = txtFile.Text
        ' In VB, comparing a string with Nothing using = treats Nothing as an empty string, so an
        ' empty box is caught here.
        If txtFile.Text = Nothing Then
            MsgBox("Please provide filename.", MsgBoxStyle.Critical, "Multiflash")
            txtFile.Focus()
            Exit Sub
        End If
        If Not System.IO.File.Exists(inputfile) Then
            MsgBox("File '" & inputfile & "' does not exist.", MsgBoxStyle.Critical, "Multiflash")
            Exit Sub
        End If

        ' store options
        opts(OptIndex.viscosity) = ViscModels(cmbViscosity.SelectedIndex)
        opts(OptIndex.thermal_cond) = THCModels(cmbTHC.SelectedIndex)
        opts(OptIndex.surface_tension) = STModels(cmbST.SelectedIndex)
        If chkAddWater.Checked Then
            opts(OptIndex.add_water) = 1
        Else
            opts(OptIndex.add_water) = 0
        End If
        isok = ((_cbxPhases_CHC_Vapor.Checked Or _cbxPhases_CHC_Liquid1.Checked) Or _cbxPhases_CHC_Liquid2.Checked) Or _cbxPhases_CHC_Water.Checked
        If Not isok Then
            MsgBox("At least one fluid phase must be selected.", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If
        ' The vapour slot stores 0 when the phase is off, 1 when it is on, and 2 when it is on and
        ' chKGerg is checked.
        If _cbxPhases_CHC_Vapor.Checked Then
            If chKGerg.Checked Then
                opts(OptIndex.vapour) = 2
            Else
                opts(OptIndex.vapour) = 1
            End If
        Else
            opts(OptIndex.vapour) = 0
        End If
        If _cbxPhases_CHC_Liquid1.Checked Then
            opts(OptIndex.liquid1) = 1
        Else
            opts(OptIndex.liquid1) = 0
        End If
        If _cbxPhases_CHC_Liquid2.Checked Then
            opts(OptIndex.liquid2) = 1
        Else
            opts(OptIndex.liquid2) = 0
        End If
        If _cbxPhases_CHC_Water.Checked Then
            opts(OptIndex.water) = 1
        Else
            opts(OptIndex.water) = 0
        End If

        ' Setting DialogResult ends a ShowDialog call, and hiding keeps the instance and its
        ' fields alive.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub


    ''' <summary>
    ''' Adding water forces the water phase on and locks it. Unchecking unlocks it but leaves it
    ''' checked.
    ''' </summary>
    Private Sub chkAddWater_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAddWater.CheckedChanged
        If chkAddWater.Checked Then
            _cbxPhases_CHC_Water.Checked = True
            _cbxPhases_CHC_Water.Enabled = False
        Else
            _cbxPhases_CHC_Water.Enabled = True
        End If

    End Sub

End Class
