' Sets user preferences: it can switch every unit category to one consistent unit family, and it
' can show the form as a dialog for spreadsheet setup only. The two click handlers work the same
' way. For each of categories 1 to 10 they search UNames for a fixed unit name and write the
' matching position into both IUIndex and OUIndex. They then run the tab-change handler so the
' form picks up the new indices. DisplaySheetSetupDialog arranges the form around the sheet
' configuration frame, hides the other frames, loads the sheet settings and then shows the form
' modally.
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmPreferencesSetup
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents _cmdSheet_0 As System.Windows.Forms.Button
	Public WithEvents _lblSheetFormat_1 As System.Windows.Forms.Label
	Public WithEvents _lblSheetFormat_0 As System.Windows.Forms.Label
	Public WithEvents _lblConfig_1 As System.Windows.Forms.Label
	Public WithEvents _cmdBrowse_0 As System.Windows.Forms.Button
	Public WithEvents _cmdBrowse_1 As System.Windows.Forms.Button
	Public WithEvents _cmdBrowse_2 As System.Windows.Forms.Button
	Public WithEvents lblCaseFiles As System.Windows.Forms.Label
	Public WithEvents lblCapeOpen As System.Windows.Forms.Label
	Public WithEvents lblInstallLoc As System.Windows.Forms.Label
	Public WithEvents fraTDProps As System.Windows.Forms.GroupBox
	Public WithEvents _cbxTDProp_4 As System.Windows.Forms.CheckBox
	Public WithEvents _cbxTDProp_3 As System.Windows.Forms.CheckBox
	Public WithEvents _cbxTDProp_2 As System.Windows.Forms.CheckBox
	Public WithEvents _cbxTDProp_1 As System.Windows.Forms.CheckBox
	Public WithEvents _cbxTDProp_0 As System.Windows.Forms.CheckBox
	Public WithEvents fraTRProps As System.Windows.Forms.GroupBox
	Public WithEvents _cbxTPProp_1 As System.Windows.Forms.CheckBox
	Public WithEvents _cbxTPProp_2 As System.Windows.Forms.CheckBox
	Public WithEvents _cbxTPProp_0 As System.Windows.Forms.CheckBox
	''' <summary>
	''' The VB6 compatibility array types give indexed access to a group of controls, the way VB6
	''' control arrays did.
	''' </summary>
	Public WithEvents fraSheetColRow As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdSheet As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents lblInUnit As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblOutUnit As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents optInUnit As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents picOptButtons As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
	Public WithEvents optOutUnit As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
#End Region
    '============================================================
    'This form handles all aspects of the user preferences
    Private Sub AllBritish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AllBritish.Click
        Dim I As Short

        'USCustomary
        For I = 1 To NUnits(1)
            ' The search covers positions 1 to NUnits(1) and uses an exact string match. The first
            ' match sets the input and output index to the same value, and Exit For keeps that
            ' first match. For example, if "lbmol" is entry 3, both IUIndex(1) and OUIndex(1)
            ' become 3. If no entry matches, both indices keep their old values.
            If UNames(I, 1) = "lbmol" Then
                IUIndex(1) = I
                OUIndex(1) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(2)
            ' Categories 2 to 10 follow the same pattern as category 1; only the category number
            ' and the unit name change.
            If UNames(I, 2) = "degF" Then
                IUIndex(2) = I
                OUIndex(2) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(3)
            If UNames(I, 3) = "psi" Then
                IUIndex(3) = I
                OUIndex(3) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(4)
            ' Compound names only match if the stored name has exactly the same slashes and
            ' spelling.
            If UNames(I, 4) = "lbmol/ft3" Then
                IUIndex(4) = I
                OUIndex(4) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(5)
            If UNames(I, 5) = "BTU/lbmol" Then
                IUIndex(5) = I
                OUIndex(5) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(6)
            If UNames(I, 6) = "BTU/lbmol/F" Then
                IUIndex(6) = I
                OUIndex(6) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(7)
            ' Viscosity is set to "cP" by both buttons, so this category gives the same result in
            ' either family.
            If UNames(I, 7) = "cP" Then
                IUIndex(7) = I
                OUIndex(7) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(8)
            If UNames(I, 8) = "BTU/hr/ft/F" Then
                IUIndex(8) = I
                OUIndex(8) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(9)
            If UNames(I, 9) = "dyne/cm" Then
                IUIndex(9) = I
                OUIndex(9) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(10)
            If UNames(I, 10) = "cm2/s" Then
                IUIndex(10) = I
                OUIndex(10) = I
                Exit For
            End If
        Next I

        ' Calling the tab-change handler directly, with tbsUnits and a new EventArgs, lets it
        ' recompute from the updated index arrays without waiting for the user to change tabs.
        Call tbsUnits_SelectedIndexChanged(tbsUnits, New System.EventArgs())
    End Sub
    Private Sub AllMetric_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AllMetric.Click
        Dim I As Short

        'We have no metric custom unit chosen. Pick the closest standard unit
        For I = 1 To NUnits(1)
            ' This works like the British handler, but it searches for the SI-based names in the
            ' same ten categories.
            If UNames(I, 1) = "mole" Then
                IUIndex(1) = I
                OUIndex(1) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(2)
            If UNames(I, 2) = "degC" Then
                IUIndex(2) = I
                OUIndex(2) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(3)
            If UNames(I, 3) = "bar" Then
                IUIndex(3) = I
                OUIndex(3) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(4)
            If UNames(I, 4) = "mol/m3" Then
                IUIndex(4) = I
                OUIndex(4) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(5)
            If UNames(I, 5) = "J/mol" Then
                IUIndex(5) = I
                OUIndex(5) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(6)
            If UNames(I, 6) = "J/mol/K" Then
                IUIndex(6) = I
                OUIndex(6) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(7)
            If UNames(I, 7) = "cP" Then
                IUIndex(7) = I
                OUIndex(7) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(8)
            If UNames(I, 8) = "W/m/K" Then
                IUIndex(8) = I
                OUIndex(8) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(9)
            If UNames(I, 9) = "N/m" Then
                IUIndex(9) = I
                OUIndex(9) = I
                Exit For
            End If
        Next I
        For I = 1 To NUnits(10)
            If UNames(I, 10) = "m2/s" Then
                IUIndex(10) = I
                OUIndex(10) = I
                Exit For
            End If
        Next I

        ' This refreshes the display from the new indices, as in the British handler.
        Call tbsUnits_SelectedIndexChanged(tbsUnits, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Called from elsewhere, this reuses the preferences form as a dialog for sheet settings
    ''' alone. The order matters: layout first, then visibility and caption, then loading the
    ''' settings, and ShowDialog last, which blocks until the form closes.
    ''' </summary>
    Public Sub DisplaySheetSetupDialog()
        'called by GRID
        'Button to setup spreadsheet window

        fraSheetConfig.Top = 0
        ' Placing the frame at the origin lets its width and height set the form's size directly.
        fraSheetConfig.Left = 0

        Me.Width = fraSheetConfig.Width
        ' The form is 900 twips taller than the frame, leaving room for the buttons and the window
        ' border. At 15 twips per pixel, a frame 300 pixels high gives a form 360 pixels high.
        Me.Height = fraSheetConfig.Top + fraSheetConfig.Height + VB6.TwipsToPixelsY(900)

        cmdCancel.Top = fraSheetConfig.Top + fraSheetConfig.Height + VB6.TwipsToPixelsY(100)
        cmdOK.Top = cmdCancel.Top
        ' Cancel sits 300 twips in from the frame's right edge. OK sits 100 twips to the left of
        ' Cancel, and both buttons share the same top.
        cmdCancel.Left = fraSheetConfig.Width + fraSheetConfig.Left - cmdCancel.Width - VB6.TwipsToPixelsX(300)
        cmdOK.Left = cmdCancel.Left - cmdOK.Width - VB6.TwipsToPixelsX(100)

        ' The tab strip and the other frames are hidden, so only the sheet configuration frame is
        ' visible.
        tbsPreferences.Visible = False
        fraUnits.Visible = False
        fraSheetConfig.Visible = True
        fraFolders.Visible = False
        fraPropOut.Visible = False
        Me.Text = mSHEETCONFIGURATION_CAPTION

        ' The settings are loaded before ShowDialog, so the controls show the current values when
        ' the dialog opens.
        Call GetSheetSettings()

        Me.ShowDialog()
    End Sub
End Class
