' Checks the water model chosen on a salinity input tab, prepares the stream for it, and sends a
' salinity command built from the tab's data to the calculation engine. AddSalts drives the work
' in a fixed order: DetermineSaltModel reads the tab's radio buttons, IsCompatible_withSaltModel
' checks the choice against the currently defined model, Clean_Salt_Stream erases components that
' belong to the other salt models, Define_Salts defines the ions or salt component the choice
' needs, and PrepareSalinityCommand builds the command text. The helpers report failure as 1,
' either through a ByRef Err or as a return value, and AddSalts stops at the first nonzero result.
' The chosen model is also kept in Global_usrSaltModel. The output form opens only after the
' engine command runs and CheckError reports no error.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmInhibitorCalc
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Local aliases for the SaltModels values so the Select Case blocks below can name the models.
    ''' The rest of this code treats 0 as "no model selected", so DetermineSaltModel's default of 0
    ''' is never taken for one of these.
    ''' </summary>
    Private Const eConSaltModel As Integer = SaltModels.SaltComponent, eElecNaClModel As Integer = SaltModels.NaCl, eIonFullModel As Integer = SaltModels.FullElectrolyte

    ''' <summary>
    ''' Maps a tab number to a model by checking that tab's radio buttons in order. Tab 2 has no
    ''' full electrolyte option. If no button is checked, or iTab is not 1 to 3, ModelIndex keeps
    ''' its default 0, and AddSalts treats that as failure.
    ''' </summary>
    Private Function DetermineSaltModel(ByVal iTab As Integer) As Integer
        Dim ModelIndex As Integer

        ' Tab 1 feeds the ion analysis grid, tab 2 the total dissolved solids boxes and tab 3 the
        ' salt analysis grid (see PrepareSalinityCommand).
        Select Case iTab
            Case 1
                If _optIonsOutput_0.Checked = True Then
                    ModelIndex = eIonFullModel
                ElseIf _optIonsOutput_1.Checked = True Then
                    ModelIndex = eElecNaClModel
                ElseIf _optIonsOutput_SC_pic1.Checked = True Then
                    ModelIndex = eConSaltModel
                End If
            Case 2
                If _optIonsOutput_NaCl_pic2.Checked = True Then
                    ModelIndex = eElecNaClModel
                ElseIf _optIonsOutput_SC_pic2.Checked = True Then
                    ModelIndex = eConSaltModel
                End If
            Case 3
                If _optIonsOutput_3.Checked = True Then
                    ModelIndex = eIonFullModel
                ElseIf _optIonsOutput_2.Checked = True Then
                    ModelIndex = eElecNaClModel
                ElseIf _optIonsOutput_SC_pic3.Checked = True Then
                    ModelIndex = eConSaltModel
                End If
        End Select

        DetermineSaltModel = ModelIndex

    End Function

    ''' <summary>
    ''' Returns True when the selected tab is the first one or when the salt model fits the id
    ''' returned by ModelExists. Otherwise it warns the user and returns False. The tab test reads
    ''' the form's selected tab, not an iTab argument. Example: id 4 accepts both ion models but
    ''' rejects the salt component model, while id 7 accepts the salt component model but rejects
    ''' both ion models.
    ''' </summary>
    Private Function IsCompatible_withSaltModel(ByVal mySaltModel As Integer) As Boolean
        Dim Id_ModelExists As Integer
        Dim ActiveTabIndex As Integer
        Dim Msg As String = Nothing


        Id_ModelExists = ModelExists()
        ' SelectedIndex is 0-based. Adding 1 puts it on the same 1-based numbering as iTab.
        ActiveTabIndex = tbsInhibitorCalc.SelectedIndex + 1
        If ActiveTabIndex = 1 Then
            IsCompatible_withSaltModel = True
            Exit Function
        End If

        ' Starts as True, so a call that passes every check below, including mySaltModel 0,
        ' returns compatible.
        IsCompatible_withSaltModel = True

        If Id_ModelExists >= 0 Then
            If mySaltModel = eConSaltModel Then
                If (Id_ModelExists >= 2 And Id_ModelExists <= 6) Then
                    Msg = "Current defined model is not compatible " & vbCrLf
                    Msg = Msg & "with the Salt Component model."
                    MsgBox(Msg, vbExclamation, "Multiflash")
                    IsCompatible_withSaltModel = False
                    Exit Function
                End If
            ElseIf mySaltModel <> 0 Then
                ' Both the NaCl and the full electrolyte models need an id from 3 to 5. Any id
                ' outside that range is refused.
                If Id_ModelExists < 3 Or Id_ModelExists > 5 Then
                    Msg = "The model currently defined is not compatible with the ions." & vbCrLf
                    Msg = Msg & "Calculated results may be not valid."
                    MsgBox(Msg, vbExclamation, "Multiflash")
                    IsCompatible_withSaltModel = False
                    Exit Function
                End If
            End If

        ElseIf mySaltModel <> 0 Then

            Msg = "The model currently defined is not compatible with the ions or Salt Component." & vbCrLf
            Msg = Msg & "Calculated results may be not valid."
            MsgBox(Msg, vbExclamation, "Multiflash")

            IsCompatible_withSaltModel = False
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Sends an erase command for one component to the engine and returns the engine's status.
    ''' Callers treat any value above 0 as failure. ErrCode is not read.
    ''' </summary>
    Private Function RemoveComponent(ByRef CompName As String) As Integer
        Dim CmdLine As String
        Dim ErrCode, RtnSt As Integer

        ' The name goes in exactly as given, so callers must add quotes when the name needs them.
        CmdLine = "components " & CompName & " erase;" ' Creating the command line
        RtnSt = 0

        MFCmdIn(CmdLine, RtnSt, ErrCode)
        RemoveComponent = RtnSt
    End Function


    ''' <summary>
    ''' Builds "salinity &lt;selector&gt; &lt;data&gt;;" in cmd and sets Err to 1 on any validation
    ''' failure, after showing a message. Example for tab 2 with the salt component model, TDS 35000
    ''' and SG 1.02: "salinity saltcomp TDS  35000 SPGRAVITY  1.02;". The double spaces come from
    ''' Str, which adds a leading space to non-negative numbers.
    ''' </summary>
    Private Sub PrepareSalinityCommand(ByVal mySaltModel As Integer, ByVal iTab As Integer, ByRef cmd As String, ByRef Err As Integer)
        Dim ionvaleurs As String
        Dim Val_PhysQtty As Double
        Dim convFactor As Double
        Dim iLigne As Integer
        Dim arguments As String
        Dim labelobjet As String

        Err = 0
        ' Err is cleared first, so a caller sees 0 whenever the method reaches its end.
        cmd = "salinity "

        ' Find the model selector argument
        Select Case mySaltModel
            Case eConSaltModel
                cmd = cmd & "saltcomp "
            Case eElecNaClModel
                cmd = cmd & "elecnacl "
            Case eIonFullModel
                cmd = cmd & "electrolyte "
            ' Reached when the model is 0 or unknown. In that case no data is read.
            Case Else
                Err = 1
                MsgBox("Unidentified model_seelctor for SALINITY command.", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
        End Select

        ionvaleurs = Nothing
        Val_PhysQtty = 0

        ' Find the getItemList
        Select Case iTab
            ' Scans rows 0 to MAXSALTS of the ion grid. Column 1 holds the value and column 0 the
            ' label used in messages. The engine name comes from SignLessIon(row + 1), not from
            ' the label.
            Case 1 ' Electrolyte
                iLigne = 0
                arguments = Nothing
                labelobjet = Nothing
                ionvaleurs = Nothing
                Do
                    Dim tmp As String
                    arguments = fpsIonAnalysis.ActiveSheet.GetText(iLigne, 1)
                    ' In VB a string compared with Nothing is compared as an empty string, so
                    ' blank cells are skipped and leave no entry.
                    If arguments <> Nothing Then
                        labelobjet = fpsIonAnalysis.ActiveSheet.GetText(iLigne, 0)
                        If Not MF_IsNumeric(arguments) Then
                            MsgBox("Please enter numeric value for " & labelobjet, vbExclamation, "Multiflash")
                            Err = 1
                            Exit Sub
                        End If
                        Val_PhysQtty = MF_CDbl(arguments)
                        ' Only negative values are refused. A zero is still appended to the
                        ' command as a pair.
                        If Val_PhysQtty < 0 Then
                            MsgBox("Value for " & labelobjet & " must be positive.", MsgBoxStyle.Exclamation, "Multiflash")
                            Err = 1
                            Exit Sub
                        End If
                        ' Str always writes a period as the decimal separator, whatever the user's
                        ' culture, so the engine receives the same number format on every machine.
                        tmp = SignLessIon(iLigne + 1) & " " & Str(Val_PhysQtty) & " "
                        ionvaleurs = ionvaleurs & tmp
                    End If
                    iLigne = iLigne + 1
                Loop Until iLigne > MAXSALTS
                ' Density is optional. When it is given, it is appended after the ion pairs as
                ' SPGRAVITY.
                If Trim(txtDensity.Text) <> Nothing Then
                    If MF_IsNumeric(txtDensity.Text) Then
                        Val_PhysQtty = MF_CDbl(txtDensity.Text)
                        If Val_PhysQtty < 0 Then
                            MsgBox("Value for the density(SG) of solution must be positive.", MsgBoxStyle.Exclamation, "Multiflash")
                            Err = 1
                            Exit Sub
                        Else
                            ionvaleurs = Trim(ionvaleurs) & " SPGRAVITY " & Str(Val_PhysQtty)
                        End If
                    Else
                        MsgBox("Please enter a numeric value for density (SG) of solution.", MsgBoxStyle.Exclamation, "Multiflash")
                        Err = 1
                        Exit Sub
                    End If
                End If
                ' This fails only when every ion cell is blank and no density was given. A density
                ' alone, or zeros alone, produce a non-empty list.
                If Trim(ionvaleurs) = Nothing Then
                    MsgBox("Please ensure that at least one non-zero value is present and then re-try", MsgBoxStyle.Exclamation, "Multiflash")
                    Err = 1
                    Exit Sub
                Else
                    cmd = cmd & "ionconcentrations " & Trim(ionvaleurs) & ";"
                End If
            Case 2 'Conventional model
                ' TDS is always required here and always comes first in the data. The specific
                ' gravity that follows is optional, as on tab 1.
                Val_PhysQtty = MF_CDbl((txtTDS.Text))
                If Not MF_IsNumeric((txtTDS.Text)) Then
                    MsgBox("Value of Total dissolved solid must be numeric.", MsgBoxStyle.Exclamation, "Multiflash")
                    Err = 1
                    Exit Sub
                ElseIf Val_PhysQtty < 0 Then
                    MsgBox("Value of the Total dissolved solid must be positive.", MsgBoxStyle.Exclamation, "Multiflash")
                    Err = 1
                    Exit Sub
                End If
                ionvaleurs = "TDS " & Str(Val_PhysQtty)
                If Trim(txtSgOfSolution.Text) <> Nothing Then
                    If MF_IsNumeric(txtSgOfSolution.Text) Then
                        Val_PhysQtty = MF_CDbl(txtSgOfSolution.Text)
                        If Val_PhysQtty < 0 Then
                            MsgBox("Value for the density(SG) of solution must be positive.", MsgBoxStyle.Exclamation, "Multiflash")
                            Err = 1
                            Exit Sub
                        Else
                            ionvaleurs = ionvaleurs & " SPGRAVITY " & Str(Val_PhysQtty)
                        End If
                    Else
                        MsgBox("Value for the density(SG) of solution must be numeric.", MsgBoxStyle.Exclamation, "Multiflash")
                        Err = 1
                        Exit Sub
                    End If
                End If
                cmd = cmd & Trim(ionvaleurs) & ";"
            Case 3 ' Electrolyte
                ' Mass and mole fractions are typed as percentages and divided by 100, so 3.5
                ' becomes 0.035. Molalities pass through unchanged. If none of the three options
                ' is checked, no keyword is added and the factor stays 1.
                convFactor = 1 ' Initializes the conversion factor; indeed, conc in SC model is given in percentage 
                If OptMass.Checked Then
                    cmd = cmd & "saltmassfractions "
                    convFactor = 100
                ElseIf OptMolality.Checked Then
                    cmd = cmd & "saltmolalities "
                ElseIf OptMole.Checked Then
                    cmd = cmd & "saltmolefractions "
                    convFactor = 100
                End If
                iLigne = 0
                arguments = Nothing
                labelobjet = Nothing
                ionvaleurs = Nothing
                ' Scans rows 0 to 9 of the salt grid. Unlike tab 1, the row label in column 0 is
                ' written into the command as the salt name.
                Do
                    Dim tmp As String
                    arguments = fpsSaltAnalysis.ActiveSheet.GetText(iLigne, 1)
                    If arguments <> Nothing Then
                        labelobjet = fpsSaltAnalysis.ActiveSheet.GetText(iLigne, 0)
                        If MF_IsNumeric(arguments) Then
                            Val_PhysQtty = MF_CDbl(arguments) / convFactor
                            If Val_PhysQtty < 0 Then
                                MsgBox("Value for " & labelobjet & " must be positive.", MsgBoxStyle.Exclamation, "Multiflash")
                                Err = 1
                                Exit Sub
                            End If
                            tmp = ionvaleurs & labelobjet & " " & Str(Val_PhysQtty) & " "
                            ionvaleurs = tmp
                        Else
                            MsgBox("Please enter a numeric value for " & labelobjet, MsgBoxStyle.Exclamation, "Multiflash")
                            Err = 1
                            Exit Sub
                        End If
                    End If
                    iLigne = iLigne + 1
                Loop Until iLigne > 9
                If Trim(ionvaleurs) = Nothing Then
                    MsgBox("Please ensure that at least one non-zero value is present and then re-try", MsgBoxStyle.Exclamation, "Multiflash")
                    Err = 1
                    Exit Sub
                Else
                    cmd = cmd & Trim(ionvaleurs) & ";"
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Returns 0 when the ion is usable and 1 after showing a message. An ion that FormulaExists
    ''' already finds is added to the active stream type under the name it returns. A missing ion is
    ''' defined and then added, except with databank index 2, where the user is only asked to choose
    ''' another databank.
    ''' </summary>
    Private Function CheckIonDefinition(ByVal CompName As String, ByVal Id_DataBank As Integer) As Integer
        Dim RtnStatus As Integer
        Dim IoName As String
        Dim ActiveTypeName As String
        Dim ErrorCode As Integer

        RtnStatus = 0
        IoName = Nothing
        ActiveTypeName = Nothing


        ErrorCode = 0
        If Not FormulaExists(CompName, RtnStatus, IoName) Then
            If Id_DataBank = 2 Then
                MsgBox("The " & CompName & " ion not present in the " & DBankDescription(Id_DataBank) & "." & vbCrLf & "Please select the Infodata databank.", vbExclamation, "Multiflash")
                ErrorCode = 1
            ElseIf Not DefineComponent(CompName) Then
                MsgBox("Could not define " & CompName & ".", MsgBoxStyle.Information, "Multiflash")
                ErrorCode = 1
            Else
                If GetActiveStreamType(ActiveTypeName) Then
                    AddCompToCurrStreamType(CompName)
                End If
            End If
        Else
            If GetActiveStreamType(ActiveTypeName) Then
                ' A single space in IoName is treated as "no name returned", so nothing is added.
                If (IoName <> Space(1)) Then AddCompToCurrStreamType(IoName)
            End If
        End If
        ' If the ion is defined correctly in the current databank, it needs to be added to the current stream type
        CheckIonDefinition = ErrorCode

    End Function

    ''' <summary>
    ''' Runs the whole salinity request for one tab. The order matters: the stream is cleaned of the
    ''' other models' components before this model's components are defined, and both happen before
    ''' the command is built, so that when the command runs the stream matches the chosen model.
    ''' Global_usrSaltModel is set before the compatibility check, so it holds the selection even
    ''' when the check rejects it.
    ''' </summary>
    Private Sub AddSalts(ByVal iTab As Integer, ByRef Err As Integer)
        Dim cmd As String
        Dim RtnSt, ErrCode As Integer
        Dim myModel As Integer = 0

        Err = 0
        ' Identify output type (theory/pic) from iTab index raised from tab panel
        myModel = DetermineSaltModel(iTab)
        If myModel = 0 Then
            Err = 1
            Exit Sub
        End If

        Global_usrSaltModel = myModel
        ' Clean from the data stream any components associated to the wrong model
        If Not IsCompatible_withSaltModel(myModel) Then
            Err = 1
            Exit Sub
        End If

        ' Clean_Salt_Stream and Define_Salts reset Err themselves. A value above 0 means they
        ' already showed their own message.
        Clean_Salt_Stream(iTab, myModel, Err)
        If Err > 0 Then
            Exit Sub
        End If
        ' Cleaned the stream from possible different model definition. 
        ' Now verify if component is already in model and define the gruop if needed
        Define_Salts(iTab, myModel, Err)
        If Err > 0 Then
            Exit Sub
        End If

        cmd = Nothing
        ' Prepares the cmd to be executed by MultiflashCore
        Call PrepareSalinityCommand(myModel, iTab, cmd, Err)
        If Err > 0 Then
            Exit Sub
        End If
        ' All salts should have been defined by now and the stream should be cleaned
        ' MultiFlash command should be executed with the proper command line and check for errors 
        Cursor = Cursors.WaitCursor
        RtnSt = 0
        ErrCode = 0
        ' The outcome is judged by CheckError below, not by RtnSt or ErrCode.
        MFCmdIn(cmd, RtnSt, ErrCode)
        Cursor = Cursors.Default

        If Not CheckError() Then
            ' The output form opens modally, owned by this form, only when the engine reported no
            ' error.
            VB6.ShowForm(frmSalinityOutput, VB6.FormShowConstants.Modal, Me)
        Else
            Err = 1
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Erases the components that the chosen model does not use. The full electrolyte model erases
    ''' only the salt component. The NaCl model erases the salt component plus K+, Ca++ and Br-. The
    ''' salt component model erases Na+, K+, Ca++, Cl- and Br-. The first failed erase stops the
    ''' work and names that component in a message.
    ''' </summary>
    Private Sub Clean_Salt_Stream(ByVal iTab As Integer, ByVal mySaltModel As Integer, ByRef Err As Integer)
        Dim tmpName As String = Nothing
        Dim newComponent As String = Nothing
        Dim RtnSt As Integer

        Err = 0
        ' there exists a salt model: "SALT" OR "ELECNACL" OR "ION"
        ' different from this, clean all of the salt components from the stream
        Select Case mySaltModel
            Case eIonFullModel
                If SaltComponentExists(RtnSt, newComponent) Then
                    ' The name found is wrapped in double quotes before the erase, because it can
                    ' contain a space, as with "Salt Component" defined in Define_Salts.
                    newComponent = Chr(34) & newComponent & Chr(34)     'Add "" to the components name
                    Err = RemoveComponent(newComponent)
                End If
                ' When no salt component exists, Err keeps the 0 set above, and the check passes.
                If Err > 0 Then
                    Exit Select
                End If
            Case eElecNaClModel
                If SaltComponentExists(RtnSt, newComponent) Then
                    newComponent = Chr(34) & newComponent & Chr(34)     'Add "" to the components name
                    Err = RemoveComponent(newComponent)
                End If
                If Err > 0 Then
                    Exit Select
                End If

                tmpName = "K+"
                ' FormulaExists puts the stream's own name for the formula into newComponent. That
                ' name is what gets erased, and what the failure message shows.
                If FormulaExists(tmpName, RtnSt, newComponent) Then
                    Err = RemoveComponent(newComponent)
                    If Err > 0 Then
                        Exit Select
                    End If
                End If
                tmpName = "Ca++"
                If FormulaExists(tmpName, RtnSt, newComponent) Then
                    Err = RemoveComponent(newComponent)
                    If Err > 0 Then
                        Exit Select
                    End If
                End If
                tmpName = "Br-"
                If FormulaExists(tmpName, RtnSt, newComponent) Then
                    Err = RemoveComponent(newComponent)
                    If Err > 0 Then
                        Exit Select
                    End If
                End If
            Case eConSaltModel

                tmpName = "Na+"
                If FormulaExists(tmpName, RtnSt, newComponent) Then
                    Err = RemoveComponent(newComponent)
                    If Err > 0 Then
                        Exit Select
                    End If
                End If
                tmpName = "K+"
                If FormulaExists(tmpName, RtnSt, newComponent) Then
                    Err = RemoveComponent(newComponent)
                    If Err > 0 Then
                        Exit Select
                    End If
                End If
                tmpName = "Ca++"
                If FormulaExists(tmpName, RtnSt, newComponent) Then
                    Err = RemoveComponent(newComponent)
                    If Err > 0 Then
                        Exit Select
                    End If
                End If

                tmpName = "Cl-"
                If FormulaExists(tmpName, RtnSt, newComponent) Then
                    Err = RemoveComponent(newComponent)
                    If Err > 0 Then
                        Exit Select
                    End If
                End If
                tmpName = "Br-"
                If FormulaExists(tmpName, RtnSt, newComponent) Then
                    Err = RemoveComponent(newComponent)
                    If Err > 0 Then
                        Exit Select
                    End If
                End If
            Case Else
                Err = 1
                MsgBox("The salt model selected is not recognized ", MsgBoxStyle.Exclamation, "Multiflash")
                Exit Sub
        End Select

        If Err > 0 Then
            ' newComponent still holds the name of the component whose erase returned a nonzero
            ' status.
            MsgBox("The following component could not be removed from the stream: " & newComponent, MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Defines the components the chosen model needs and adds them to the active stream type. It
    ''' relies on Clean_Salt_Stream having already removed the other models' components. Err is 1
    ''' when any definition fails or the model is unknown.
    ''' </summary>
    Private Sub Define_Salts(ByVal iTab As Integer, ByVal mySaltModel As Integer, ByRef Err As Integer)

        Dim newCompName, ActiveTypeName As String
        Dim ca, k As Boolean
        Dim iSalt, Id_DataBank As Integer
        Dim br As Boolean
        Dim IoName As String = Nothing
        Dim countComp As Integer = 0
        Dim value As String = Nothing

        ActiveTypeName = Nothing

        ' This function is called already after having checked that the right model is activated. If no model is activated yet...
        ' ...now it will activated and components defined
        ' at this point the model should be activated
        Id_DataBank = cboDataBank.SelectedIndex + 1
        ' With nothing selected, SelectedIndex is -1, so Id_DataBank stays 0. Otherwise it becomes
        ' the position of the combo text in DBankDescription, or -1 if that text is not in the
        ' array.
        If Id_DataBank > 0 Then Id_DataBank = Array.IndexOf(DBankDescription, cboDataBank.Text)
        ca = False : k = False : br = False

        ' Na+ and Cl- are defined for the full electrolyte model whatever the entered values.
        ' Ca++, K+ and Br- are defined only when their grid rows hold a positive value.
        Select Case mySaltModel
            Case eIonFullModel

                Err = CheckIonDefinition("Na+", Id_DataBank)
                If Err > 0 Then
                    Exit Sub
                End If
                Err = CheckIonDefinition("Cl-", Id_DataBank)
                If Err > 0 Then
                    Exit Sub
                End If
                If iTab = 1 Then
                    ' Any positive value in rows 1, 2, 4, 5 or 6 sets ca, and a positive value in
                    ' row 3 sets k. Example: row 3 = 200 with the other rows blank leads only K+
                    ' to be defined. Br- is read from row MAXSALTS on tab 1 and from row 9 on tab
                    ' 3.
                    For iSalt = 1 To 6
                        If iSalt <> 3 Then
                            value = fpsIonAnalysis.ActiveSheet.GetText(iSalt, 1)
                            If MF_CDbl(value) > 0 Then ca = True
                        Else
                            value = fpsIonAnalysis.ActiveSheet.GetText(iSalt, 1)
                            If MF_CDbl(value) > 0 Then k = True
                        End If
                    Next

                    value = fpsIonAnalysis.ActiveSheet.GetText(MAXSALTS, 1)
                    br = (MF_CDbl(value) > 0)

                ElseIf iTab = 3 Then
                    For iSalt = 1 To 6
                        If iSalt <> 3 Then
                            value = fpsSaltAnalysis.ActiveSheet.GetText(iSalt, 1)
                            If MF_CDbl(value) > 0 Then ca = True
                        Else
                            value = fpsSaltAnalysis.ActiveSheet.GetText(iSalt, 1)
                            If MF_CDbl(value) > 0 Then k = True
                        End If
                    Next

                    value = fpsSaltAnalysis.ActiveSheet.GetText(9, 1)
                    br = (MF_CDbl(value) > 0)
                End If

                If ca Then
                    Err = CheckIonDefinition("Ca++", Id_DataBank)
                    If Err > 0 Then
                        Exit Sub
                    End If
                End If
                If k Then
                    Err = CheckIonDefinition("K+", Id_DataBank)
                    If Err > 0 Then
                        Exit Sub
                    End If
                End If
                If br Then
                    Err = CheckIonDefinition("Br-", Id_DataBank)
                    If Err > 0 Then
                        Exit Sub
                    End If
                End If

            Case eElecNaClModel
                Err = CheckIonDefinition("Na+", Id_DataBank)
                If Err > 0 Then
                    Exit Sub
                End If
                Err = CheckIonDefinition("Cl-", Id_DataBank)
                If Err > 0 Then
                    Exit Sub
                End If

            Case eConSaltModel
                ' Defines a new "Salt Component" only when none exists. Otherwise the existing
                ' component's name is added to the active stream type, unless that name is a
                ' single space.
                If Not SaltComponentExists(countComp, IoName) Then
                    newCompName = "Salt Component"
                    If Not DefineComponent(newCompName) Then
                        MsgBox("Could not define salt component", MsgBoxStyle.Information, "Multiflash")
                        Err = 1
                        Exit Sub
                    Else
                        If GetActiveStreamType(ActiveTypeName) Then
                            AddCompToCurrStreamType("Salt Component")
                        End If
                    End If
                Else
                    If GetActiveStreamType(ActiveTypeName) Then
                        If (IoName <> Space(1)) Then AddCompToCurrStreamType(IoName)
                    End If
                End If
            ' An unknown model fails here without a message.
            Case Else
                ' Default error
                Err = 1
                Exit Sub
        End Select

    End Sub

End Class
