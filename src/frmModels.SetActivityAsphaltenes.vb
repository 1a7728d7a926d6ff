' Fills the models form from stored state and builds one command string. PropOutLevel turns the
' gPPOutputCat flags, the aTPModels flags and aDiffMod into a "set physprops" command.
' ReadModelsPreferences and SaveModelsPreferences move the gPreferModel name/value arrays to and
' from one registry key under HKEY_CURRENT_USER. SetActivity asks SearchModel to match model names
' and entry/value pairs against ModelsInfo, trying candidates in a fixed order and stopping at the
' first match, then marks phase check boxes. SetActivity and SetAsphaltenes both call
' SetTransportPropertyModels before marking phases from the 1-based gNPD phase arrays, and both
' only ever check boxes, never clear them.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmModels
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the command in aCmd and its failure text in aMsg, both returned by reference. The
    ''' output string is one digit followed by letters in a fixed order F, A, V, C, S, D. For
    ''' example, gPPOutputCat(1) and (3) set, only aTPModels(2) true and aDiffMod = 1 gives "set
    ''' physprops 1FCD;".
    ''' </summary>
    Private Sub PropOutLevel(ByRef aTPModels() As Boolean, ByRef aDiffMod As Integer, ByRef aCmd As String, ByRef aMsg As String)
        Dim lcl_str_OutputOptions As String

        ' Category 2 outranks category 1, so the digit is 2 whenever gPPOutputCat(2) is set,
        ' whatever gPPOutputCat(1) holds.
        If gPPOutputCat(2) Then
            lcl_str_OutputOptions = "2"
        ElseIf gPPOutputCat(1) Then
            lcl_str_OutputOptions = "1"
        Else
            lcl_str_OutputOptions = "0"
        End If
        If gPPOutputCat(3) Then lcl_str_OutputOptions = lcl_str_OutputOptions & "F"
        If gPPOutputCat(4) Then lcl_str_OutputOptions = lcl_str_OutputOptions & "A"

        ' Besides adding a letter, each of these branches writes 1 or 0 into gPPOutputCat(5) to
        ' (8), so calling this also stores the aTPModels and aDiffMod choices in the global array.
        If aTPModels(1) Then
            gPPOutputCat(5) = 1
            lcl_str_OutputOptions = lcl_str_OutputOptions & "V"
        Else
            gPPOutputCat(5) = 0
        End If
        If aTPModels(2) Then
            gPPOutputCat(6) = 1
            lcl_str_OutputOptions = lcl_str_OutputOptions & "C"
        Else
            gPPOutputCat(6) = 0
        End If
        If aTPModels(3) Then
            gPPOutputCat(7) = 1
            lcl_str_OutputOptions = lcl_str_OutputOptions & "S"
        Else
            gPPOutputCat(7) = 0
        End If
        ' Only the exact value 1 adds "D"; any other aDiffMod, including 0 or 2, stores 0.
        If (aDiffMod = 1) Then
            gPPOutputCat(8) = 1
            lcl_str_OutputOptions = lcl_str_OutputOptions & "D"
        Else
            gPPOutputCat(8) = 0
        End If
        aCmd = "set physprops " & lcl_str_OutputOptions & ";"
        aMsg = "Cannot set the physical properties output level."

    End Sub

    ''' <summary>
    ''' Appends every registry value under the models key to gPreferModelEntryName/Value, using the
    ''' value index i to walk the key. gPreferModelCtr is not reset here, so entries are added after
    ''' any already held.
    ''' </summary>
    Private Sub ReadModelsPreferences()

        Dim i As Integer, RetVal As Integer, PrefKey As Integer
        Dim lpValueName As New System.Text.StringBuilder, lpcbValueName As Integer
        Dim lpData As New System.Text.StringBuilder, EntryLength As Integer

        On Error GoTo errHandler

        RetVal = RegFunctions.RegOpenKeyEx(HKEY_CURRENT_USER, "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\Models\", 0, &H20019, PrefKey)
        If RetVal = 0 Then
            Do
                ' The enumeration call overwrites both length variables, so the capacities and
                ' lengths are reset to 255 before every call.
                lpValueName.Capacity = 255
                lpcbValueName = 255
                lpData.Capacity = 255
                EntryLength = 255
                ' Returning 259 is the only way out of this loop apart from a run-time error. Any
                ' other result still advances i to the next value.
                If RegFunctions.RegEnumValue(PrefKey, i, lpValueName, lpcbValueName, 0, 0, lpData, EntryLength) = 259 Then
                    Exit Do
                End If
                ' The data length counts the string's terminating null, so one character is
                ' dropped when copying the value. A zero length skips the value without using a
                ' slot.
                If EntryLength >= 1 Then
                    gPreferModelCtr = gPreferModelCtr + 1
                    ' The counter is raised before storing, so the arrays are filled from index 1.
                    gPreferModelEntryName(gPreferModelCtr) = VB.Left(lpValueName.ToString(), lpcbValueName)
                    gPreferModelEntryValue(gPreferModelCtr) = VB.Left(lpData.ToString(), EntryLength - 1)
                End If
                i = i + 1
            Loop
            RegFunctions.RegCloseKey(PrefKey)
        End If

        Exit Sub

' Any run-time error ends the read with a message box. Entries already appended stay in the global
' arrays.
errHandler:
        MsgBox("A run-time error has occured in ReadModelsPreferences. Error details are as follows:" & vbCr & vbCr & ErrorToString(), MsgBoxStyle.Exclamation, "Multiflash")

    End Sub

    ''' <summary>
    ''' Writes gPreferModel entries 1 to gPreferModelCtr as string values, replacing the whole key.
    ''' </summary>
    Private Sub SaveModelsPreferences()

        Dim i As Integer, RetVal As Integer, PrefKey As Integer

        On Error GoTo errHandler
        ' Deleting the key first means stored names no longer in the arrays disappear. The delete
        ' result is ignored, so a missing key still lets creation go ahead.
        RetVal = RegFunctions.RegDeleteKey(HKEY_CURRENT_USER, "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\Models\")
        RetVal = RegFunctions.RegCreateKeyEx(HKEY_CURRENT_USER, "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\Models\", 0, vbNullString, REG_OPTION_NON_VOLATILE, &H2001F, 0, PrefKey, 0)
        If RetVal = 0 Then
            For i = 1 To gPreferModelCtr
                ' Names are written in upper case, so two entries differing only by case end up as
                ' one registry value, and the later write wins.
                RetVal = RegFunctions.RegSetValueExString(PrefKey, UCase(gPreferModelEntryName(i)), 0, REG_SZ, gPreferModelEntryValue(i), Len(gPreferModelEntryValue(i)))
            Next i
            RetVal = RegFunctions.RegCloseKey(PrefKey)
        End If

        Exit Sub

errHandler:
        MsgBox("A run-time error has occured in SaveModelsPreferences. Error details are as follows:" & vbCr & vbCr & ErrorToString(), MsgBoxStyle.Exclamation, "Multiflash")

    End Sub

    ''' <summary>
    ''' Returns True when some ModelsInfo model from 1 to mNoOfModels has the same name and
    ''' satisfies all of the first mEntries criteria in ModelCompare. j counts how many criteria
    ''' found a matching entry in that model.
    ''' </summary>
    Private Function SearchModel(ByRef ModelCompare As ModelToCompare, ByVal mEntries As Integer) As Boolean

        Dim i As Integer, j As Integer, l As Integer, k As Integer
        Dim FoundEntry As Boolean

        FoundEntry = False
        For i = 1 To mNoOfModels
            j = 0
            If ModelCompare.Model = ModelsInfo(i).Model Then
                For l = 1 To mEntries
                    ' A model holding fewer entries than the criteria exits here with j = 0, so it
                    ' can only match when mEntries is also 0.
                    If mEntries > ModelsInfo(i).Entries Then Exit For
                    For k = 1 To ModelsInfo(i).Entries
                        ' Each criterion searches all entries independently and a value of "?"
                        ' accepts any value. The same stored entry can therefore satisfy two
                        ' identical criteria.
                        If ModelCompare.Entry(l) = ModelsInfo(i).Entry(k) And (ModelCompare.value(l) = ModelsInfo(i).value(k) Or ModelCompare.value(l) = "?") Then
                            j = j + 1
                            Exit For
                        End If
                    Next k
                Next l
                ' With mEntries = 0 the inner loops never run and j stays 0, so a name match alone
                ' is enough.
                If j = mEntries Then
                    FoundEntry = True
                    Exit For
                End If
            End If
        Next i

        SearchModel = FoundEntry

    End Function

    ''' <summary>
    ''' Selects the liquid and gas model option buttons for the first candidate that SearchModel
    ''' finds, trying them in a fixed order. If nothing matches, the buttons are left as they were.
    ''' It then marks phase check boxes from gPDName and gPDPhaseType.
    ''' </summary>
    Private Sub SetActivity()
        Dim Found As Boolean, mEntries As Integer
        Dim ModelCompare As ModelToCompare

        ' Entry and value are dimensioned 0 to 3; criteria use indices 1 to mEntries only, so
        ' values left from an earlier attempt beyond mEntries are ignored.
        ReDim ModelCompare.Entry(3)
        ReDim ModelCompare.value(3)

        ' IDL is tried first, so it wins over any other liquid model also present.
        mEntries = 0
        ModelCompare.Model = "IDL"
        Found = SearchModel(ModelCompare, mEntries)
        If Found Then
            optLiqActivity(0).Checked = True
        Else
            mEntries = 2
            ModelCompare.Model = "WILSON"
            ModelCompare.Entry(1) = "VARIANT" : ModelCompare.value(1) = "E"
            ModelCompare.Entry(2) = "BIP SET" : ModelCompare.value(2) = "WILSONBIP2"
            Found = SearchModel(ModelCompare, mEntries)
            If Found Then
                optLiqActivity(1).Checked = True
            Else
                ModelCompare.Model = "NRTL"
                ModelCompare.Entry(1) = "VARIANT" : ModelCompare.value(1) = "VLE"
                ModelCompare.Entry(2) = "BIP SET" : ModelCompare.value(2) = "NRTLBIP3"
                Found = SearchModel(ModelCompare, mEntries)
                If Found Then
                    optLiqActivity(2).Checked = True
                Else
                    ModelCompare.Model = "NRTL"
                    ModelCompare.Entry(1) = "VARIANT" : ModelCompare.value(1) = "LLE"
                    ModelCompare.Entry(2) = "BIP SET" : ModelCompare.value(2) = "NRTLLLEBIP3"
                    Found = SearchModel(ModelCompare, mEntries)
                    If Found Then
                        optLiqActivity(3).Checked = True
                    Else
                        ' From here only Entry(1) is compared, so the second criterion set for
                        ' NRTL stays in the arrays but has no effect.
                        mEntries = 1
                        ModelCompare.Model = "UNIFAC"
                        ModelCompare.Entry(1) = "VARIANT" : ModelCompare.value(1) = "VLE"
                        Found = SearchModel(ModelCompare, mEntries)
                        If Found Then
                            optLiqActivity(4).Checked = True
                        Else
                            ModelCompare.Model = "UNIFAC"
                            ModelCompare.Entry(1) = "VARIANT" : ModelCompare.value(1) = "LLE"
                            Found = SearchModel(ModelCompare, mEntries)
                            If Found Then
                                optLiqActivity(5).Checked = True
                            Else
                                ModelCompare.Model = "UNIQUAC"
                                ModelCompare.Entry(1) = "BIP SET" : ModelCompare.value(1) = "UNIQUACBIP2"
                                Found = SearchModel(ModelCompare, mEntries)
                                If Found Then
                                    optLiqActivity(6).Checked = True
                                Else
                                    ModelCompare.Model = "UNIQUAC"
                                    ModelCompare.Entry(1) = "BIP SET" : ModelCompare.value(1) = "UNIQUACLLEBIP2"
                                    Found = SearchModel(ModelCompare, mEntries)
                                    If Found Then
                                        optLiqActivity(7).Checked = True
                                    Else
                                        ' The two identical DORTMUND criteria are both met by a
                                        ' single stored VARIANT=DORTMUND entry. A match also needs
                                        ' a VARIANT=ORIGINAL entry and at least 3 entries in the
                                        ' model. This candidate maps to button 10, before
                                        ' REGULAR's 8 and 9.
                                        mEntries = 3
                                        ModelCompare.Model = "UNIFACA"
                                        ModelCompare.Entry(1) = "VARIANT" : ModelCompare.value(1) = "DORTMUND"
                                        ModelCompare.Entry(2) = "VARIANT" : ModelCompare.value(2) = "DORTMUND"
                                        ModelCompare.Entry(3) = "VARIANT" : ModelCompare.value(3) = "ORIGINAL"
                                        Found = SearchModel(ModelCompare, mEntries)
                                        If Found Then
                                            optLiqActivity(10).Checked = True
                                        Else
                                            mEntries = 2
                                            ModelCompare.Model = "REGULAR"
                                            ModelCompare.Entry(1) = "VARIANT" : ModelCompare.value(1) = "REGULAR"
                                            ModelCompare.Entry(2) = "BIP SET" : ModelCompare.value(2) = "REGULARBIP"
                                            Found = SearchModel(ModelCompare, mEntries)
                                            If Found Then
                                                optLiqActivity(8).Checked = True
                                            Else
                                                ModelCompare.Model = "REGULAR"
                                                ModelCompare.Entry(1) = "VARIANT" : ModelCompare.value(1) = "FH"
                                                ModelCompare.Entry(2) = "BIP SET" : ModelCompare.value(2) = "FHBIP"
                                                Found = SearchModel(ModelCompare, mEntries)
                                                If Found Then
                                                    optLiqActivity(9).Checked = True
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Gas models are searched separately, so one liquid and one gas button can both end up
        ' selected.
        mEntries = 0
        ModelCompare.Model = "IDG"
        Found = SearchModel(ModelCompare, mEntries)
        If Found Then
            optGasPhase_Activity(0).Checked = True
        Else
            ModelCompare.Model = "HOCONNELL"
            Found = SearchModel(ModelCompare, mEntries)
            If Found Then
                optGasPhase_Activity(1).Checked = True
            Else
                mEntries = 1
                ModelCompare.Model = "RKS"
                ModelCompare.Entry(1) = "VARIANT" : ModelCompare.value(1) = "RK"
                Found = SearchModel(ModelCompare, mEntries)
                If Found Then
                    optGasPhase_Activity(2).Checked = True
                End If
            End If
        End If


        Call SetTransportPropertyModels()

        Dim lcl_int_ctr As Integer, lcl_int_LiquidCtr As Integer, lcl_str_PhaseType As String
        Dim lcl_int_SysLiqCtr As Integer, lcl_int_SolidCtr As Integer, lcl_int_CompCtr As Integer

        ' The first pass checks boxes by phase name and counts phases named LIQUID1 or LIQUID2 in
        ' lcl_int_SysLiqCtr.
        lcl_int_LiquidCtr = 0 : lcl_int_SysLiqCtr = 0
        For lcl_int_CompCtr = 1 To gNPD
            lcl_str_PhaseType = gPDName(lcl_int_CompCtr)
            If lcl_str_PhaseType = "GAS" Then
                Me.cbxPhases_Activity(0).CheckState = System.Windows.Forms.CheckState.Checked
            ElseIf lcl_str_PhaseType = "LIQUID1" Then
                lcl_int_SysLiqCtr = lcl_int_SysLiqCtr + 1
                Me.cbxPhases_Activity(1).CheckState = System.Windows.Forms.CheckState.Checked
            ElseIf lcl_str_PhaseType = "LIQUID2" Then
                lcl_int_SysLiqCtr = lcl_int_SysLiqCtr + 1
                Me.cbxPhases_Activity(2).CheckState = System.Windows.Forms.CheckState.Checked
            End If
        Next lcl_int_CompCtr

        ' lcl_int_LiquidCtr stays 0, so this block runs whenever gNPD is at least 1.
        ' lcl_int_SolidCtr counts phases whose type is LIQUID.
        If lcl_int_LiquidCtr < gNPD Then
            lcl_int_SolidCtr = 0
            For lcl_int_CompCtr = 1 To gNPD
                lcl_str_PhaseType = gPDPhaseType(lcl_int_CompCtr)
                If lcl_str_PhaseType = "GAS" Then
                    Me.cbxPhases_Activity(0).CheckState = System.Windows.Forms.CheckState.Checked
                ElseIf lcl_str_PhaseType = "LIQUID" Then
                    lcl_int_SolidCtr = lcl_int_SolidCtr + 1
                End If
            Next lcl_int_CompCtr

            lcl_int_ctr = 0
            ' With no named liquid phase, the first LIQUID-type phase checks box 1, the second box
            ' 2, and any further one checks both.
            If lcl_int_SysLiqCtr = 0 Then
                For lcl_int_CompCtr = 1 To gNPD
                    lcl_str_PhaseType = gPDPhaseType(lcl_int_CompCtr)
                    If lcl_str_PhaseType = "LIQUID" Then
                        lcl_int_ctr = lcl_int_ctr + 1
                        If lcl_int_ctr = 1 Then
                            Me.cbxPhases_Activity(1).CheckState = System.Windows.Forms.CheckState.Checked
                        ElseIf lcl_int_ctr = 2 Then
                            Me.cbxPhases_Activity(2).CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            Me.cbxPhases_Activity(1).CheckState = System.Windows.Forms.CheckState.Checked
                            Me.cbxPhases_Activity(2).CheckState = System.Windows.Forms.CheckState.Checked
                        End If
                    End If
                Next lcl_int_CompCtr

            ElseIf lcl_int_SolidCtr > lcl_int_SysLiqCtr And lcl_int_SysLiqCtr = 1 Then
                ' Reached only when exactly one phase is named LIQUID1 or LIQUID2 and more phases
                ' have type LIQUID. Each LIQUID phase checks the first unchecked of boxes 1 and 2.
                ' For example, LIQUID1 plus one more liquid-type phase: box 1 is already checked,
                ' so box 2 gets checked.
                For lcl_int_CompCtr = 1 To gNPD
                    lcl_str_PhaseType = gPDPhaseType(lcl_int_CompCtr)
                    If lcl_str_PhaseType = "LIQUID" Then
                        If Me.cbxPhases_Activity(1).CheckState <> CheckState.Checked Then
                            Me.cbxPhases_Activity(1).CheckState = System.Windows.Forms.CheckState.Checked
                        ElseIf Me.cbxPhases_Activity(2).CheckState <> CheckState.Checked Then
                            Me.cbxPhases_Activity(2).CheckState = System.Windows.Forms.CheckState.Checked
                        End If
                    End If
                Next lcl_int_CompCtr
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks box 0 for a gas phase and classifies each LIQUID-type phase by its key component.
    ''' Phases of any other type are skipped.
    ''' </summary>
    Private Sub SetAsphaltenes()
        Dim lcl_int_CompPropAvailableCtr As Integer, lcl_str_PhaseType As String

        Call SetTransportPropertyModels()

        For lcl_int_CompPropAvailableCtr = 1 To gNPD
            lcl_str_PhaseType = gPDPhaseType(lcl_int_CompPropAvailableCtr)
            If lcl_str_PhaseType = "GAS" Then
                Me.cbxPhases_Asphaltenes(0).CheckState = System.Windows.Forms.CheckState.Checked
            ElseIf lcl_str_PhaseType = "LIQUID" Then
                ' An ASPHALTENE key component checks box 3. WATER or the other listed identifier
                ' checks box 2, and any other key component checks box 1.
                If gPDKeyComp(lcl_int_CompPropAvailableCtr) = "ASPHALTENE" Then
                    Me.cbxPhases_Asphaltenes(3).CheckState = System.Windows.Forms.CheckState.Checked
                ElseIf gPDKeyComp(lcl_int_CompPropAvailableCtr) = "WATER" Or gPDKeyComp(lcl_int_CompPropAvailableCtr) = "007732-18-5" Then
                    Me.cbxPhases_Asphaltenes(2).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    Me.cbxPhases_Asphaltenes(1).CheckState = System.Windows.Forms.CheckState.Checked
                End If
            End If
        Next lcl_int_CompPropAvailableCtr

    End Sub


End Class
