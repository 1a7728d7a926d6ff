' Builds name/value preference entries for the model tab the user is on and shows a confirmation,
' deletes the stored model preferences from the current user's registry hive and checks that they
' are gone, keeps one solid-phase checkbox and one solid model choice in step with a second
' checkbox, and closes the form. The stored entries live in the shared gPreferModelCtr,
' gPreferModelEntryName and gPreferModelEntryValue, which StoreModelsPreferences rebuilds from
' scratch on each call. Clearing works on the registry key itself, not on those shared arrays.
Option Strict Off
Option Explicit On
Partial Friend Class frmModels
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Writes the settings for tab aTab into the shared entry arrays as pairs of a fixed or
	''' caption-derived name and a value. aTransportProp is read at indexes 1 to 3, so it needs an
	''' upper bound of at least 3 on every recognised tab. Example: CEOSTab with cmdModel enabled
	''' and three phase checkboxes (UBound 2) writes TAB, THERMO MODEL, TP_VISC, TP_THC, TP_ST,
	''' DIFFUSIVITY and GERG_OPTION as entries 1 to 7, then the three checkboxes as entries 8 to 10,
	''' leaving gPreferModelCtr at 10.
	''' </summary>
	Private Sub StoreModelsPreferences(ByVal aTab As String, ByRef aTransportProp() As String, ByVal aSelectedDiff As Integer, Optional ByVal aModName As String = "", Optional ByVal aGasPhase As String = "", Optional ByVal aGERG_Flag As Boolean = False)
		
		Dim Ctr As Integer
		Dim prompt As String
		
		' Resetting the counter discards any entries from a previous call. Each step below
		' increments before writing, so entries run from index 1 to gPreferModelCtr and index 0 is
		' never written.
		gPreferModelCtr = 0
		
		' Tabs are told apart by exact string matches. A tab name that matches no branch stores
		' nothing and leaves the counter at 0, but the confirmation below is still shown.
		If (aTab = "CEOSTab") Then
			
			' Each branch writes only when cmdModel is enabled. Otherwise the counter stays 0 and
			' the call produces an empty entry list.
			If cmdModel.Enabled = True Then
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TAB"
				gPreferModelEntryValue(gPreferModelCtr) = aTab
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "THERMO MODEL"
				gPreferModelEntryValue(gPreferModelCtr) = aModName
				
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_VISC"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(1)
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_THC"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(2)
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_ST"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(3)
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "DIFFUSIVITY"
				gPreferModelEntryValue(gPreferModelCtr) = aSelectedDiff
                gPreferModelCtr = gPreferModelCtr + 1
                ' GERG_OPTION is written only in this branch, so it appears in the entries only
                ' when the tab is CEOSTab.
                gPreferModelEntryName(gPreferModelCtr) = "GERG_OPTION"
                gPreferModelEntryValue(gPreferModelCtr) = aGERG_Flag
				' The loop runs from index 0 through UBound of the checkbox control array. Each
				' box's caption becomes the entry name and its CheckState the value, so renaming a
				' checkbox caption changes the stored entry name.
				For Ctr = 0 To cbxPhases_EOS.UBound
					gPreferModelCtr = gPreferModelCtr + 1
					gPreferModelEntryName(gPreferModelCtr) = cbxPhases_EOS(Ctr).Text
					gPreferModelEntryValue(gPreferModelCtr) = cbxPhases_EOS(Ctr).CheckState
				Next Ctr
			End If
		ElseIf aTab = "NCEOSTab" Then 
			If cmdModel.Enabled = True Then
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TAB"
				gPreferModelEntryValue(gPreferModelCtr) = aTab
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "THERMO MODEL"
				gPreferModelEntryValue(gPreferModelCtr) = aModName
				
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_VISC"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(1)
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_THC"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(2)
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_ST"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(3)
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "DIFFUSIVITY"
				gPreferModelEntryValue(gPreferModelCtr) = aSelectedDiff
				' Same layout as CEOSTab, except that GERG_OPTION is left out, so the checkbox
				' entries begin one position earlier.
				For Ctr = 0 To cbxPhases_NCEOS.UBound
					gPreferModelCtr = gPreferModelCtr + 1
					gPreferModelEntryName(gPreferModelCtr) = cbxPhases_NCEOS(Ctr).Text
					gPreferModelEntryValue(gPreferModelCtr) = cbxPhases_NCEOS(Ctr).CheckState
				Next Ctr
			End If
		ElseIf aTab = "CSMATab" Then 
			If cmdModel.Enabled = True Then
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TAB"
				gPreferModelEntryValue(gPreferModelCtr) = aTab
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "THERMO MODEL"
				gPreferModelEntryValue(gPreferModelCtr) = aModName
				
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_VISC"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(1)
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_THC"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(2)
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_ST"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(3)
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "DIFFUSIVITY"
				gPreferModelEntryValue(gPreferModelCtr) = aSelectedDiff
				For Ctr = 0 To cbxPhases_CSMA.UBound
					gPreferModelCtr = gPreferModelCtr + 1
					gPreferModelEntryName(gPreferModelCtr) = cbxPhases_CSMA(Ctr).Text
					gPreferModelEntryValue(gPreferModelCtr) = cbxPhases_CSMA(Ctr).CheckState
				Next Ctr
			End If
		ElseIf aTab = "ACTTab" Then 
			If cmdModel.Enabled = True Then
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TAB"
				gPreferModelEntryValue(gPreferModelCtr) = aTab
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "THERMO MODEL"
				gPreferModelEntryValue(gPreferModelCtr) = aModName
				
				
				' GAS MODEL, taken from aGasPhase, is written only for ACTTab. It sits between
				' THERMO MODEL and the transport entries, which moves every later entry one
				' position further on.
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "GAS MODEL"
				gPreferModelEntryValue(gPreferModelCtr) = aGasPhase
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_VISC"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(1)
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_THC"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(2)
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_ST"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(3)
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "DIFFUSIVITY"
				gPreferModelEntryValue(gPreferModelCtr) = aSelectedDiff
				For Ctr = 0 To cbxPhases_Activity.UBound
					gPreferModelCtr = gPreferModelCtr + 1
					gPreferModelEntryName(gPreferModelCtr) = cbxPhases_Activity(Ctr).Text
					gPreferModelEntryValue(gPreferModelCtr) = cbxPhases_Activity(Ctr).CheckState
				Next Ctr
			End If
		ElseIf aTab = "HYDTab" Then 
			If cmdModel.Enabled = True Then
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TAB"
				gPreferModelEntryValue(gPreferModelCtr) = aTab
				
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "THERMO MODEL"
				gPreferModelEntryValue(gPreferModelCtr) = aModName
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_VISC"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(1)
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_THC"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(2)
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_ST"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(3)
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "DIFFUSIVITY"
				gPreferModelEntryValue(gPreferModelCtr) = aSelectedDiff

                ' The hydrate tab appends two checkbox groups in turn: first its phase boxes, then
                ' the cbxHydrates boxes. The total count is therefore the six fixed entries plus
                ' both groups.
                For Ctr = 0 To cbxPhases_Hydrates.UBound
                    gPreferModelCtr = gPreferModelCtr + 1
                    gPreferModelEntryName(gPreferModelCtr) = cbxPhases_Hydrates.Item(Ctr).Text
                    gPreferModelEntryValue(gPreferModelCtr) = cbxPhases_Hydrates.Item(Ctr).CheckState
                Next Ctr

                For Ctr = 0 To cbxHydrates.UBound
                    gPreferModelCtr = gPreferModelCtr + 1
                    gPreferModelEntryName(gPreferModelCtr) = cbxHydrates(Ctr).Text
                    gPreferModelEntryValue(gPreferModelCtr) = cbxHydrates(Ctr).CheckState
                Next Ctr

            End If
		ElseIf aTab = "ASPHTab" Then 
			' ASPHTab writes no THERMO MODEL entry, so aModName is ignored here and the transport
			' entries follow TAB directly.
			If cmdModel.Enabled = True Then
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TAB"
				gPreferModelEntryValue(gPreferModelCtr) = aTab
				
                gPreferModelCtr = gPreferModelCtr + 1
                gPreferModelEntryName(gPreferModelCtr) = "TP_VISC"
                gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(1)

                gPreferModelCtr = gPreferModelCtr + 1
                gPreferModelEntryName(gPreferModelCtr) = "TP_THC"
                gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(2)
                gPreferModelCtr = gPreferModelCtr + 1
                gPreferModelEntryName(gPreferModelCtr) = "TP_ST"
                gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(3)
                gPreferModelCtr = gPreferModelCtr + 1
                gPreferModelEntryName(gPreferModelCtr) = "DIFFUSIVITY"
                gPreferModelEntryValue(gPreferModelCtr) = aSelectedDiff

                For Ctr = 0 To cbxPhases_Asphaltenes.UBound
					gPreferModelCtr = gPreferModelCtr + 1
					gPreferModelEntryName(gPreferModelCtr) = cbxPhases_Asphaltenes(Ctr).Text
					gPreferModelEntryValue(gPreferModelCtr) = cbxPhases_Asphaltenes(Ctr).CheckState
				Next Ctr
			End If
		ElseIf aTab = "WAXTab" Then 
			If cmdModel.Enabled = True Then
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TAB"
				gPreferModelEntryValue(gPreferModelCtr) = aTab
				
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "THERMO MODEL"
				gPreferModelEntryValue(gPreferModelCtr) = aModName
				
                gPreferModelCtr = gPreferModelCtr + 1
                gPreferModelEntryName(gPreferModelCtr) = "TP_VISC"
                gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(1)

                gPreferModelCtr = gPreferModelCtr + 1
                gPreferModelEntryName(gPreferModelCtr) = "TP_THC"
                gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(2)
                gPreferModelCtr = gPreferModelCtr + 1
                gPreferModelEntryName(gPreferModelCtr) = "TP_ST"
                gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(3)
                gPreferModelCtr = gPreferModelCtr + 1
                gPreferModelEntryName(gPreferModelCtr) = "DIFFUSIVITY"
                gPreferModelEntryValue(gPreferModelCtr) = aSelectedDiff

                For Ctr = 0 To cbxPhases_Waxes.UBound
					gPreferModelCtr = gPreferModelCtr + 1
					gPreferModelEntryName(gPreferModelCtr) = cbxPhases_Waxes(Ctr).Text
					gPreferModelEntryValue(gPreferModelCtr) = cbxPhases_Waxes(Ctr).CheckState
				Next Ctr
			End If
		ElseIf aTab = "CSOLTab" Then 
			' Like ASPHTab, CSOLTab stores no THERMO MODEL entry. Its phase checkboxes are taken
			' from cbxPhases_HydWaxAsphaltene.
			If cmdModel.Enabled = True Then
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TAB"
				gPreferModelEntryValue(gPreferModelCtr) = aTab

                gPreferModelCtr = gPreferModelCtr + 1
                gPreferModelEntryName(gPreferModelCtr) = "TP_VISC"
                gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(1)

                gPreferModelCtr = gPreferModelCtr + 1
                gPreferModelEntryName(gPreferModelCtr) = "TP_THC"
                gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(2)
                gPreferModelCtr = gPreferModelCtr + 1
                gPreferModelEntryName(gPreferModelCtr) = "TP_ST"
                gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(3)
                gPreferModelCtr = gPreferModelCtr + 1
                gPreferModelEntryName(gPreferModelCtr) = "DIFFUSIVITY"
                gPreferModelEntryValue(gPreferModelCtr) = aSelectedDiff

                For Ctr = 0 To cbxPhases_HydWaxAsphaltene.UBound
					gPreferModelCtr = gPreferModelCtr + 1
					gPreferModelEntryName(gPreferModelCtr) = cbxPhases_HydWaxAsphaltene(Ctr).Text
					gPreferModelEntryValue(gPreferModelCtr) = cbxPhases_HydWaxAsphaltene(Ctr).CheckState
				Next Ctr
			End If
		ElseIf aTab = "HGTab" Then 
			If cmdModel.Enabled = True Then
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TAB"
				gPreferModelEntryValue(gPreferModelCtr) = aTab
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "THERMO MODEL"
				gPreferModelEntryValue(gPreferModelCtr) = aModName
				
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_VISC"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(1)
				
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_THC"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(2)
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "TP_ST"
				gPreferModelEntryValue(gPreferModelCtr) = aTransportProp(3)
				gPreferModelCtr = gPreferModelCtr + 1
				gPreferModelEntryName(gPreferModelCtr) = "DIFFUSIVITY"
				gPreferModelEntryValue(gPreferModelCtr) = aSelectedDiff
				For Ctr = 0 To cbxPhases_HG.UBound
					gPreferModelCtr = gPreferModelCtr + 1
					gPreferModelEntryName(gPreferModelCtr) = cbxPhases_HG(Ctr).Text
					gPreferModelEntryValue(gPreferModelCtr) = cbxPhases_HG(Ctr).CheckState
				Next Ctr
			End If
		End If
		
		' The message is shown in every case, including when no branch matched or cmdModel was
		' disabled and nothing was stored.
		prompt = "New model preference has been stored." 
		MsgBox(prompt, MsgBoxStyle.Information, "Multiflash")
	End Sub
	
	''' <summary>
	''' Fires for a state change in any box of the control array, but it looks only at box 9. When
	''' box 9 is not Unchecked (checked or indeterminate), box 2 is disabled; otherwise box 2 is
	''' re-enabled. Box 2's own check state is never changed here.
	''' </summary>
	Private Sub cbxPhases_HydWaxAsphaltene_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbxPhases_HydWaxAsphaltene.CheckStateChanged
        Select Case cbxPhases_HydWaxAsphaltene(9).CheckState
            Case Is <> System.Windows.Forms.CheckState.Unchecked
                cbxPhases_HydWaxAsphaltene.Item(2).Enabled = False
                ' Index 4 of CombSolSTModels is the entry the message calls LGST. It is replaced
                ' with index 2, named MCS in the message, after the warning. Setting SelectedIndex
                ' in code raises the combo box's selection-change events just as a user choice
                ' would.
                If Me.CombSolSTModels.SelectedIndex = 4 Then
                    MsgBox("The LGST model cannot be used with Asphaltene models." & ControlChars.CrLf & "The MCS model will be selected instead", MsgBoxStyle.Exclamation)
                    Me.CombSolSTModels.SelectedIndex = 2
                End If
            Case Else
                cbxPhases_HydWaxAsphaltene.Item(2).Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Removes the models preference key under the current user's registry hive, then verifies by
    ''' trying to open it. Success is reported only when the key can no longer be opened and no
    ''' runtime error was raised.
    ''' </summary>
    Private Sub cmdClearPreferences_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearPreferences.Click
        Dim prompt As String
        Dim Result As Boolean
        Dim registryKey As String

        ' Any runtime error from the delete or the verification jumps to Err_Handler, which
        ' reports Err's message instead of throwing.
        On Error GoTo Err_Handler

        ' &H80000001 is the predefined Win32 handle for HKEY_CURRENT_USER. It is the same hive
        ' that Registry.CurrentUser reads below, so both calls address the same key.
        Const HKEY_CURRENT_USER As Int32 = &H80000001

        registryKey = "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\Models\"

        ' Result is not examined. The success message appears only if the call raises no error
        ' and the key no longer exists afterwards.
        Result = RegFunctions.RegDeleteKey(HKEY_CURRENT_USER, registryKey)

        Dim remainingKey As Microsoft.Win32.RegistryKey
        ' OpenSubKey returns Nothing when the key does not exist. It opens read-only here, which
        ' is enough for the existence check.
        remainingKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(registryKey)
        If Not remainingKey Is Nothing Then
            ' The handle is closed before the message box so the key is not held open while the
            ' dialog waits for the user.
            remainingKey.Close()
            MsgBox("Error clearing preferences. The model preferences could not be removed.", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If

        prompt = "Model preferences cleared."
        MsgBox(prompt, MsgBoxStyle.Information, "Multiflash")

        ' Without this exit, the success path would fall through into the error handler and show
        ' an error message as well.
        Exit Sub

Err_Handler:
        ' ErrorToString with no argument returns the message of the current Err, which is the
        ' error that triggered the jump.
        MsgBox("Error clearing preferences. Error details are as follows:" & ControlChars.Cr & ControlChars.Cr & ErrorToString(), MsgBoxStyle.Exclamation, "Multiflash")
    End Sub


    ''' <summary>
    ''' Before hiding, cbxOwnBIPs is made visible, but only if it is currently enabled; a disabled
    ''' box keeps its current visibility. The form is then passed to HideForm.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdClose.Click
        If cbxOwnBIPs.Enabled = True Then
            cbxOwnBIPs.Visible = True
        End If
        HideForm(Me)
    End Sub
End Class
