' Shows one pure component's data from the Multiflash engine and writes the user's edits back.
' Each read sends a "show components" command through MFCmdIn and parses the fixed-column text
' from GetNewMFOutput into a grid or text box. Each write builds a "components amend" command. The
' selected index of frmPureCompData.lstProperties picks the panel in FormActivate_Routine and the
' update routine in cmdOK_Click: 0 for constants, 15 for UNIFAC, 16 for SAFT bond fractions, any
' other for a temperature dependent property. The change events set AnyChange, and activation
' clears it after loading, so only user edits trigger the UNIFAC, SAFT and temperature updates.
Option Explicit On
Friend Class frmCompData
    Inherits System.Windows.Forms.Form
    ' Module name: frmCompData
    ' Description: Form displays properties of pure components for input or editing

    'Local variables
    Const MAXSUBGROUPS As Integer = 10
    ''' <summary>
    ''' Number of SAFT segments. The SAFT grid has this many rows plus one name column. It is also
    ''' the last field index (4) of the BegPos/EndPos tables in ReadTempProperties.
    ''' </summary>
    Const MAXSEGMENTS As Integer = 4
    ''' <summary>
    ''' Number of coefficients for the current equation, set by ReadTempProperties and
    ''' txtEquationNo_TextChanged. It sets the coefficient grid's row count and how many values
    ''' UpdateTempProperties sends.
    ''' </summary>
    Dim NoOfCoeffs As Integer
    ''' <summary>
    ''' Set by the grid change, paste and text box events and cleared at the end of
    ''' FormActivate_Routine. While it is False, UpdateTempProperties, UpdateUnifac and UpdateSaftBF
    ''' send nothing. UpdateConstProperties ignores it.
    ''' </summary>
    Dim AnyChange As Boolean
    ''' <summary>
    ''' ComponentName keeps the name as loaded so cmdOK_Click can detect a rename. propertycode is
    ''' the code that txtEquationNo_TextChanged passes to GetNoOfCoefficients.
    ''' </summary>
    Dim ComponentName, PropertyName, propertycode As String
    ''' <summary>
    ''' Holds the value column of fpsConstants as loaded, indexed from 1 (element 0 is unused).
    ''' UpdateConstProperties sends only rows whose text differs from it.
    ''' </summary>
    Dim OldConstPropValue() As String

    ''' <summary>
    ''' Returns 0 after a message when the engine reports an error. Otherwise Val reads the number
    ''' after the label, so a reply of "NUMBER OF COEFFICIENTS:   5" gives 5, and a reply without
    ''' the label gives Val("") = 0.
    ''' </summary>
    Public Function GetNoOfCoefficients(ByRef mProperty As String, ByRef mEqNo As Integer) As Integer
        ' Get the number of coefficients for a property
        ' Parameters in: the property
        '     equation number
        ' Returns: the number of coefficinets and sets up the coefficient grid

        Dim Cmd As String
        Dim s As String
        Dim pos As Integer
        Dim err, nDigits As Integer
        Dim NoCoeffs As String

        ' For example, property "cpideal" and equation 3 give the command: show nocoeffs cpideal
        ' 3;
        Cmd = "show nocoeffs " & mProperty & " " & mEqNo & ";"
        MFCmdIn(Cmd, err, nDigits)

        If err Then
            MsgBox("Invalid equation number", MsgBoxStyle.Exclamation, "Multiflash")
            GetNoOfCoefficients = 0
            Exit Function
        End If

        ' The specified equation exists - get the number of coefficients
        s = GetNewMFOutput(True, True)
        pos = InStr(s, "NUMBER OF COEFFICIENTS:")
        NoCoeffs = ""
        If pos > 0 Then NoCoeffs = Mid(s, pos + Len("NUMBER OF COEFFICIENTS:"))
        GetNoOfCoefficients = Val(NoCoeffs)
    End Function

    ''' <summary>
    ''' Blanks only cell text, not row counts, so values from a previously shown component cannot
    ''' survive in rows that ReadUnifac or ReadSaftBF leave unfilled.
    ''' </summary>
    Public Sub InitialisePureCompData()
        ' Initialise the pure component interface
        ' Parameters in: none
        '     out none

        Dim RowNo, ColNo As Integer

        ' Clear all the cells in the UNIFAC spread sheet

        For RowNo = 1 To MAXSUBGROUPS
            fpsUnifac.ActiveSheet.SetText(RowNo - 1, 0, "")
            fpsUnifac.ActiveSheet.SetText(RowNo - 1, 1, "")
        Next RowNo

        ' Clear all the cells in the SAFT bond fraction spread sheet

        For RowNo = 1 To MAXSEGMENTS
            fpsSaftBF.ActiveSheet.SetText(RowNo - 1, 0, "")
            ' ColNo 2 to 5 maps to sheet columns 1 to 4, the fraction columns next to the name in
            ' column 0.
            For ColNo = 2 To 5
                fpsSaftBF.ActiveSheet.SetText(RowNo - 1, ColNo - 1, "")
            Next ColNo
        Next RowNo
    End Sub


    ''' <summary>
    ''' Each listing line is fixed width: name in characters 1-23, value in 25-36, units in 38-55.
    ''' Every line is added until a cpideal, cpsolid or saftbond line appears. After that only
    ''' carnumber, formula, familycode, polarizability and quadrupolemoment lines are added.
    ''' </summary>
    Public Sub ReadConstProperties(ByRef mComponent As String)
        ' Reads the constant properties of a component
        ' Parameters in: name of the component
        '     out none

        Dim s, Cmd As String
        Dim pos, nrow As Integer
        Dim Output, [property], value As String
        Dim nValues, err, FirstTime, nDigits As Integer

        ' Issue the command

        Cmd = "show components """ & mComponent & """ data;"
        MFCmdIn(Cmd, err, nDigits)

        ' Skip over the header

        s = GetNewMFOutput(True, True)
        pos = InStr(s, vbCrLf)
        s = Mid(s, pos + Len(vbCrLf))

        ' Set variables in the spread sheet

        FirstTime = True
        ' Starting from zero rows lets each kept line be appended, so the grid holds only this
        ' component's rows.
        fpsConstants.ActiveSheet.RowCount = 0
        Do While Len(s) > 0
            ' Extract current line
            pos = InStr(s, vbCrLf)
            Output = Mid(s, 1, pos - 1)
            s = Mid(s, pos + Len(vbCrLf))

            ' Extract the current property
            [property] = Trim(Mid(Output, 1, 23))

            ' Ignore the thermodynamic properties 
            If LCase([property]) = "cpideal" Or LCase([property]) = "cpsolid" Or LCase([property]) = "saftbond" Then
                FirstTime = False
            End If
            If FirstTime Then
                fpsConstants.ActiveSheet.RowCount = fpsConstants.ActiveSheet.RowCount + 1
                nrow = fpsConstants.ActiveSheet.RowCount - 1
                fpsConstants.ActiveSheet.SetText(nrow, 0, [property])
                value = Trim(Mid(Output, 25, 12))
                fpsConstants.ActiveSheet.SetText(nrow, 1, MF_CStr(value))
                fpsConstants.ActiveSheet.SetText(nrow, 2, Trim(Mid(Output, 38, 18)))
            Else
                If [property] <> "" Then
                    If LCase([property]) = "carnumber" Then
                        ' The size values act only as a flag: any nonzero nValues keeps the row,
                        ' and 12 and 20 are otherwise unused.
                        nValues = 12
                    ElseIf LCase([property]) = "formula" Or LCase([property]) = "familycode" Then
                        nValues = 20
                    ElseIf LCase([property]) = "polarizability" Or LCase([property]) = "quadrupolemoment" Then
                        nValues = 20
                    Else
                        nValues = 0
                    End If
                    If nValues > 0 Then
                        fpsConstants.ActiveSheet.RowCount = fpsConstants.ActiveSheet.RowCount + 1
                        nrow = fpsConstants.ActiveSheet.RowCount - 1
                        fpsConstants.ActiveSheet.SetText(nrow, 0, [property])
                        value = Trim(Mid(Output, 25, 12))
                        fpsConstants.ActiveSheet.SetText(nrow, 1, MF_CStr(value))
                        fpsConstants.ActiveSheet.SetText(nrow, 2, Trim(Mid(Output, 38, 18)))
                    End If
                End If
            End If
        Loop

    End Sub

    Public Sub ReadTempProperties(ByRef mComponent As String, ByRef mProperty As String)
        ' Reads the coefficients for a temperature dependent property property
        ' Parameters in: name of the component
        '     in mProperty property to query
        '     out none

        Dim s, Cmd As String
        Dim pos, CoeffNo, propNo, err, nDigits As Integer
        Dim Output, val As String
        Dim BegPos(4), EndPos(4), Temp As Integer
        Dim CoeffIndex As Integer
        Dim ID As Integer

        ' Define the start and end positions of the coefficients in the listing

        BegPos(1) = 25 : EndPos(1) = 36
        BegPos(2) = 38 : EndPos(2) = 49
        BegPos(3) = 51 : EndPos(3) = 62
        BegPos(4) = 64 : EndPos(4) = 75

        Cmd = "show components """ & mComponent & """ data " & mProperty & ";"
        MFCmdIn(Cmd, err, nDigits)

        ' Skip over the header

        s = GetNewMFOutput(True, True)
        pos = InStr(s, vbCrLf)
        ' 2 is the length of vbCrLf.
        s = Mid(s, pos + 2)

        ' Set the equation number and the number of coefficients
        val = Mid(s, BegPos(1), EndPos(1) - BegPos(1) + 1)
        ' Setting txtEquationNo.Text below fires txtEquationNo_TextChanged, which also calls
        ' GetNoOfCoefficients with propertycode and sets AnyChange. FormActivate_Routine sets
        ' propertycode first and clears AnyChange afterwards.
        ID = MF_CDbl(val)
        ' An equation number below 1 means no equation: the coefficient grid gets zero rows and no
        ' values are filled.
        If ID < 1 Then
            txtEquationNo.Text = vbNullString
            fpsCoefficients.ActiveSheet.RowCount = 0
            NoOfCoeffs = 0
        Else
            txtEquationNo.Text = CStr(ID)
            NoOfCoeffs = GetNoOfCoefficients(mProperty, ID)
            fpsCoefficients.ActiveSheet.RowCount = NoOfCoeffs
        End If

        ' Assign the coefficient values

        If LCase(mProperty) = "cpideal" Then
            propNo = 4
        Else
            propNo = 2
        End If
        CoeffNo = 1
        Temp = 1
        Do While Len(s) > 0
            ' Extract current line
            pos = InStr(s, vbCrLf)
            Output = Mid(s, 1, pos - 1)
            s = Mid(s, pos + 2)

            ' Loop over the coefficients
            For CoeffIndex = propNo To MAXSEGMENTS
                ' Each field goes to the next coefficient row until NoOfCoeffs are filled. Temp
                ' then decides whether the field is Tmin (1) or Tmax (2).
                If CoeffNo <= NoOfCoeffs Then
                    val = Trim(Mid(Output, BegPos(CoeffIndex), EndPos(CoeffIndex) - BegPos(CoeffIndex) + 1))
                    fpsCoefficients.ActiveSheet.SetText(CoeffNo - 1, 0, MF_CStr(val))
                    CoeffNo = CoeffNo + 1
                ElseIf Temp = 1 Then
                    val = Trim(Mid(Output, BegPos(CoeffIndex), EndPos(CoeffIndex) - BegPos(CoeffIndex) + 1))
                    txtTmin.Text = MF_CStr(val)
                    Temp = Temp + 1
                ElseIf Temp = 2 Then
                    val = Trim(Mid(Output, BegPos(CoeffIndex), EndPos(CoeffIndex) - BegPos(CoeffIndex) + 1))
                    txtTmax.Text = MF_CStr(val)
                    ' Exit Do leaves both loops once Tmax is read, and any remaining lines are
                    ' ignored.
                    Exit Do
                End If
            Next CoeffIndex
            ' Lines after the first are read from field 1.
            propNo = 1
        Loop

        ' Blank any remaining coefficient fields
        For CoeffIndex = CoeffNo To NoOfCoeffs
            fpsCoefficients.ActiveSheet.SetText(CoeffIndex - 1, 0, vbNullString)
        Next CoeffIndex
    End Sub

    ''' <summary>
    ''' Each listing line holds up to two subgroup/abundance pairs, in fields 1-2 and 3-4, and each
    ''' pair fills one grid row.
    ''' </summary>
    Public Sub ReadUnifac(ByRef mComponent As String)
        ' Reads the UNIFAC structure of a component
        ' Parameters in: name of the component
        '     out none

        Dim s, Cmd As String
        Dim pos, err, nDigits As Integer
        Dim Output As String
        Dim BegPos(4), EndPos(4) As Integer
        Dim RowIndex, CoeffIndex As Integer

        ' Define the start and end positions of the data in the listing

        BegPos(1) = 25 : EndPos(1) = 36
        BegPos(2) = 38 : EndPos(2) = 49
        BegPos(3) = 51 : EndPos(3) = 62
        BegPos(4) = 64 : EndPos(4) = 75

        Cmd = "show components """ & mComponent & """ data UNIFAC;"
        MFCmdIn(Cmd, err, nDigits)

        ' Skip over the header

        s = GetNewMFOutput(True, True)
        pos = InStr(s, vbCrLf)
        s = Mid(s, pos + Len(vbCrLf))

        ' The header is skipped before this check. On error the grid keeps the blanks set by
        ' InitialisePureCompData.
        If err Then Exit Sub

        RowIndex = 1
        Do While Len(s) > 0
            ' Extract current line
            pos = InStr(s, vbCrLf)
            Output = Mid(s, 1, pos - 1)
            s = Mid(s, pos + Len(vbCrLf))

            ' Extract the structure - subgroup and abundance pairs
            For CoeffIndex = 1 To 3
                ' Stops after MAXSUBGROUPS rows, the number of rows InitialisePureCompData clears.
                If RowIndex > MAXSUBGROUPS Then Exit Sub
                fpsUnifac.ActiveSheet.SetText(RowIndex - 1, 0, Trim(Mid(Output, BegPos(CoeffIndex), EndPos(CoeffIndex) - BegPos(CoeffIndex) + 1)))
                CoeffIndex = CoeffIndex + 1
                fpsUnifac.ActiveSheet.SetText(RowIndex - 1, 1, Trim(Mid(Output, BegPos(CoeffIndex), EndPos(CoeffIndex) - BegPos(CoeffIndex) + 1)))
                RowIndex = RowIndex + 1
            Next CoeffIndex
        Loop
    End Sub


    ''' <summary>
    ''' The listing alternates a name line (characters 25-96) and a values line. Segment n gets n
    ''' fractions in columns 1 to n, giving a lower triangular table. For example, segment 3 fills
    ''' columns 1-3.
    ''' </summary>
    Public Sub ReadSaftBF(ByRef mComponent As String)
        ' Reads the SAFT bond fractions of a component
        ' Parameters in: name of the component
        '     out none

        Dim s, Cmd As String
        Dim pos, err, nDigits As Integer
        Dim Output As String
        Dim BegPos(4), EndPos(4) As Integer
        Dim NameBeg, NameEnd As Integer
        Dim RowIndex, CoeffIndex As Integer

        ' Define the start and end positions of the data in the listing

        NameBeg = 25 : NameEnd = 96
        BegPos(1) = 25 : EndPos(1) = 36
        BegPos(2) = 38 : EndPos(2) = 49
        BegPos(3) = 51 : EndPos(3) = 62
        BegPos(4) = 64 : EndPos(4) = 75

        Cmd = "show components """ & mComponent & """ data SAFTBOND;"
        MFCmdIn(Cmd, err, nDigits)

        ' Skip over the header

        s = GetNewMFOutput(True, True)
        pos = InStr(s, vbCrLf)
        s = Mid(s, pos + Len(vbCrLf))

        If err Then Exit Sub

        RowIndex = 1

        ' The first name line is read before the loop. With no complete line there is nothing to
        ' show.
        pos = InStr(s, vbCrLf)
        If pos = 0 Then Exit Sub
        Output = Mid(s, 1, pos - 1)
        s = Mid(s, pos + Len(vbCrLf))

        ' Each pass writes the pending name, consumes its values line, then reads the next name
        ' line. It stops at MAXSEGMENTS rows or when no line break remains.
        Do While Len(s) > 0
            If RowIndex > MAXSEGMENTS Then Exit Do

            ' Extract the segment name
            fpsSaftBF.ActiveSheet.SetText(RowIndex - 1, 0, Trim(Mid(Output, NameBeg, NameEnd - NameBeg + 1)))

            pos = InStr(s, vbCrLf)
            Output = Mid(s, 1, pos - 1)
            s = Mid(s, pos + Len(vbCrLf))

            For CoeffIndex = 1 To RowIndex
                fpsSaftBF.ActiveSheet.SetText(RowIndex - 1, CoeffIndex, Trim(Mid(Output, BegPos(CoeffIndex), EndPos(CoeffIndex) - BegPos(CoeffIndex) + 1)))

            Next CoeffIndex
            RowIndex = RowIndex + 1

            pos = InStr(s, vbCrLf)
            If pos = 0 Then Exit Do
            Output = Mid(s, 1, pos - 1)
            s = Mid(s, pos + Len(vbCrLf))

        Loop

    End Sub

    ''' <summary>
    ''' An engine error is only reported. cmdOK_Click goes on to use the new name either way.
    ''' </summary>
    Public Sub UpdateComponentName(ByRef OldCompName As String, ByRef NewCompName As String)
        ' Change the name of a pure component
        ' Parameters in: old component name
        '     in new component name
        '     out none

        Dim Cmd As String
        Dim err, i1 As Integer

        ' Old name A and new name B produce: components amend "A" & "B";
        Cmd = "components amend """ & OldCompName & """ & """ & NewCompName & """;"
        MFCmdIn(Cmd, err, i1)
        If err Then
            MsgBox("Error changing component name", MsgBoxStyle.Exclamation, "Multiflash Error")
        End If

    End Sub

    ''' <summary>
    ''' Sends one command per changed row. A changed blank cell sends "*". A changed nonblank value,
    ''' except for the text properties, goes through CDbl then Str, so "1.5e3" becomes " 1500" with
    ''' Str's period decimal separator. A non-numeric value stops the loop, and rows already sent
    ''' stay sent.
    ''' </summary>
    Public Sub UpdateConstProperties(ByRef mComponent As String)
        ' Update the constant properties of a component if any have been changed
        ' Parameters in: name of the component
        ' Parameters out: none

        Dim Cmd, s, [property] As String
        Dim err, RowIndex, nDigits As Integer
        Dim value As Double

        For RowIndex = 1 To fpsConstants.ActiveSheet.RowCount
            [property] = fpsConstants.ActiveSheet.GetText(RowIndex - 1, 0)
            ' Requires OldConstPropValue to be sized for the current rows, which
            ' FormActivate_Routine does only for index 0. CmdUnit is enabled only in that case.
            If OldConstPropValue(RowIndex) <> fpsConstants.ActiveSheet.Cells(RowIndex - 1, 1).Text Then
                s = fpsConstants.ActiveSheet.GetText(RowIndex - 1, 1)
                If Len(s) Then
                    ' The comparison is case-sensitive, so these names skip the numeric check only
                    ' when the grid holds them in uppercase.
                    If [property] <> "FAMILYCODE" And [property] <> "FORMULA" And [property] <> "CARNUMBER" Then
                        If IsNumeric(s) Then
                            value = CDbl(s)
                            s = Str(value)
                        Else
                            MsgBox(fpsConstants.ActiveSheet.Cells(RowIndex - 1, 1).Text & " is not a numeric value  for the property " & [property] & " of " & mComponent, MsgBoxStyle.Exclamation, "Multiflash")
                            Exit Sub
                        End If
                    End If
                    Cmd = "components amend """ & mComponent & """ data " & fpsConstants.ActiveSheet.Cells(RowIndex - 1, 0).Text & " " & s & ";;"
                    MFCmdIn(Cmd, err, nDigits)
                    If err Then
                        MsgBox("Error setting constant property " & fpsConstants.ActiveSheet.Cells(RowIndex - 1, 0).Text & " for " & mComponent, MsgBoxStyle.Exclamation, "Multiflash")
                    End If
                Else
                    Cmd = "components amend """ & mComponent & """ data " & fpsConstants.ActiveSheet.Cells(RowIndex - 1, 0).Text & " * ;;"
                    MFCmdIn(Cmd, err, nDigits)
                    If err Then
                        MsgBox("Error setting constant property " & fpsConstants.ActiveSheet.Cells(RowIndex - 1, 0).Text & " for " & mComponent, MsgBoxStyle.Exclamation, "Multiflash")
                    End If
                End If
            End If
        Next RowIndex
    End Sub


    ''' <summary>
    ''' Builds a single command: the property, the equation number, NoOfCoeffs values with "*" for
    ''' blanks, then Tmin and Tmax in the same way. For example, equation 3 with coefficients 1,
    ''' blank and 2.5, Tmin 200 and a blank Tmax gives: data cpideal 3  1 * 2.5  200 *;; (Str adds a
    ''' leading space to positive numbers). Any non-numeric entry aborts before anything is sent.
    ''' </summary>
    Public Sub UpdateTempProperties(ByRef mComponent As String, ByRef mProperty As String)
        ' Change the temperature dependent properties of a component to the
        ' current values of the fields in the data entry form
        ' Parameters in: mComponent     the name of the component to edit
        '     in mProperty      the name of the property to edit
        '     out none

        Dim Cmd, s As String
        Dim value As Double
        Dim RowIndex, err, nDigits As Integer

        If AnyChange Then
            ' Update the database
            Cmd = "components amend """ & mComponent & """ data " & mProperty & " " & Trim(txtEquationNo.Text)
            For RowIndex = 1 To NoOfCoeffs
                s = Trim(fpsCoefficients.ActiveSheet.GetText(RowIndex - 1, 0))
                If Len(s) = 0 Then
                    Cmd = Cmd & " *"
                Else
                    If IsNumeric(s) Then
                        value = CDbl(s)
                        s = Str(value)
                    Else
                        MsgBox("The coefficients must be numeric value.", MsgBoxStyle.Exclamation, "Multiflash")
                        Exit Sub
                    End If
                    Cmd = Cmd & " " & s
                End If
            Next
            ' Temperature limits are left out for cpsolid (an exact, case-sensitive match) or when
            ' there is no equation number.
            If mProperty <> "cpsolid" And Trim(txtEquationNo.Text) <> vbNullString Then
                s = Trim(txtTmin.Text)
                If Len(s) Then
                    If IsNumeric(s) Then
                        value = CDbl(s)
                    Else
                        MsgBox("Tmin must be a numeric value.", MsgBoxStyle.Exclamation, "Multiflash")
                        Exit Sub
                    End If
                    s = Str(value)
                    Cmd = Cmd & " " & s
                Else
                    Cmd = Cmd & " *"
                End If
                s = Trim(txtTmax.Text)
                If Len(s) Then
                    If IsNumeric(s) Then
                        value = CDbl(s)
                    Else
                        MsgBox("Tmax must be a numeric value.", MsgBoxStyle.Exclamation, "Multiflash")
                        Exit Sub
                    End If
                    s = Str(value)
                    Cmd = Cmd & " " & s
                Else
                    Cmd = Cmd & " *"
                End If
            Else
                ' The entries are only warned about. The command is still sent without them.
                If Trim(txtTmin.Text) <> vbNullString Or Trim(txtTmax.Text) <> vbNullString Then
                    MsgBox("Tmax and Tmin cannot not be entered for this option - They will be ignored", MsgBoxStyle.Exclamation, "Multiflash")
                End If
            End If
            Cmd = Cmd & ";;"
            MFCmdIn(Cmd, err, nDigits)
            If err Then
                MsgBox("Error setting temperature dependent property " & mProperty & " for " & mComponent, MsgBoxStyle.Exclamation, "Multiflash")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rows missing either the subgroup or the value are left out of the command. The whole
    ''' structure goes in one command.
    ''' </summary>
    Public Sub UpdateUnifac(ByRef mComponent As String)
        ' Change the UNIFAC structure of a component if any changes have been made
        ' Parameters in: name of the component
        ' Parameters out: none

        Dim Cmd As String
        Dim RowIndex As Integer
        Dim subgroup, value As String
        Dim err, nDigits As Integer

        If AnyChange Then
            ' Update the database

            Cmd = "components amend """ & mComponent & """ data UNIFAC"

            For RowIndex = 1 To MAXSUBGROUPS
                subgroup = fpsUnifac.ActiveSheet.Cells(RowIndex - 1, 0).Text
                value = fpsUnifac.ActiveSheet.Cells(RowIndex - 1, 1).Text
                If subgroup <> "" And value <> "" Then
                    Cmd = Cmd & " " & subgroup & " " & value
                End If
            Next RowIndex
            Cmd = Cmd & ";;"
            MFCmdIn(Cmd, err, nDigits)
            ' A positive err is a failure. A negative err is a warning after which the engine has
            ' still taken the command.
            If err > 0 Then
                MsgBox("Error setting UNIFAC structure for " & mComponent, MsgBoxStyle.Exclamation, "Multiflash")
            ElseIf err < 0 Then
                MsgBox("Warning UNIFAC subgroup not recognised - treated as a new user-defined subgroup", MsgBoxStyle.Exclamation, "Multiflash")
            End If
        End If
    End Sub

    ''' <summary>
    ''' A segment row is sent only when its name and all of its row-number values are filled. A
    ''' partly filled row is dropped without a message.
    ''' </summary>
    Public Sub UpdateSaftBF(ByRef mComponent As String)
        ' Change the SAFT bond fractions of a component if any changes have been made
        ' Parameters in: name of the component
        ' Parameters out: none

        Dim Cmd As String
        Dim RowIndex, iCount As Integer
        Dim value(4) As String
        Dim err, nDigits As Integer

        If AnyChange Then
            ' Update the database

            Cmd = "components amend """ & mComponent & """ data SAFTBOND"

            For RowIndex = 1 To MAXSEGMENTS
                ' Declared with an initialiser inside the loop, so it is reset for each row.
                Dim Valid As Boolean = Len(fpsSaftBF.ActiveSheet.Cells(RowIndex - 1, 0).Text) <> 0
                For iCount = 1 To RowIndex
                    value(iCount) = fpsSaftBF.ActiveSheet.GetText(RowIndex - 1, iCount)
                    If value(iCount) = "" Then Valid = False
                Next
                If Valid Then
                    Cmd = Cmd & " " & fpsSaftBF.ActiveSheet.Cells(RowIndex - 1, 0).Text
                    For iCount = 1 To RowIndex
                        Cmd = Cmd & " " & value(iCount)
                    Next
                End If
            Next RowIndex
            Cmd = Cmd & ";;"
            MFCmdIn(Cmd, err, nDigits)
            If err Then
                MsgBox("Error setting SAFT bond fractions for " & mComponent, MsgBoxStyle.Exclamation, "Multiflash")
            End If
        End If
    End Sub

    Private Sub CmdUnit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUnit.Click
        ' Sends edited constants before the units form opens. OldConstPropValue is not refreshed,
        ' so those rows are sent again on OK.
        UpdateConstProperties(ComponentName)
        DisplayUnitsForm()
    End Sub

    ''' <summary>
    ''' Hides the form instead of closing it and sends nothing. Hiding all four frames lets the next
    ''' FormActivate_Routine show only the one it needs.
    ''' </summary>
    Public Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        HideForm(Me)
        fraConstants.Visible = False
        fraTemperature.Visible = False
        fraUnifac.Visible = False
        fraSaftBF.Visible = False
    End Sub

    ''' <summary>
    ''' Validates the name and renames the component if it changed, then saves the current panel
    ''' using the same index mapping as FormActivate_Routine, then hides the form. Any error message
    ''' in validation stops before saving.
    ''' </summary>
    Public Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Save the component name and data
        ' Parameters in: none
        '     out none

        Dim PropNo As Integer

        If Len(Trim(txtComponentName.Text)) Then
            If Not ValidateCompName(txtComponentName.Text) Then
                MsgBox("The specified component name is not valid. It must start with a letter or number.", MsgBoxStyle.Exclamation, "Multiflash")
                txtComponentName.Focus()
                txtComponentName.Select(0, txtComponentName.Text.Length)
                Exit Sub
            End If
            ' The comparison ignores case, so changing only the letter case of the name sends no
            ' rename.
            If LCase(ComponentName) <> LCase(Trim(txtComponentName.Text)) Then
                UpdateComponentName(ComponentName, Trim(txtComponentName.Text))
                ComponentName = Trim(txtComponentName.Text)
            End If
        Else
            MsgBox("Component name is not specified.", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If

        ' Save the current property

        PropNo = frmPureCompData.lstProperties.SelectedIndex

        Select Case PropNo
            Case 0
                UpdateConstProperties(ComponentName)
            Case 15
                UpdateUnifac(ComponentName)
            Case 16
                UpdateSaftBF(ComponentName)
            Case Else
                UpdateTempProperties(ComponentName, TDepPureCompPropCodes(PropNo))
        End Select

        cmdCancel_Click(cmdCancel, New System.EventArgs())

    End Sub

    Private Sub fpsCoefficients_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsCoefficients.Change
        AnyChange = True
    End Sub

    Private Sub fpsCoefficients_MouseUp(ByVal eventSender As System.Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsCoefficients.MouseUp
        If EventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            Me.fpsCoefficients.Focus()
            ShowPopupMenu(eventSender, EventArgs)
        End If
    End Sub

    Private Sub fpsSaftBF_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsSaftBF.Change
        AnyChange = True
    End Sub

    ''' <summary>
    ''' Keeps the SAFT grid triangular: row r (from 0) may reach column r + 1 at most. Moving to row
    ''' 1, column 3 redirects to row 1, column 2 and cancels the move.
    ''' </summary>
    Private Sub fpsSaftBF_LeaveCell(ByVal sender As Object, ByVal eventArgs As FarPoint.Win.Spread.LeaveCellEventArgs) Handles fpsSaftBF.LeaveCell
        If eventArgs.NewColumn > eventArgs.NewRow + 1 Then
            fpsSaftBF.ActiveSheet.SetActiveCell(eventArgs.NewRow, eventArgs.NewRow + 1)
            eventArgs.Cancel = True
        End If
    End Sub

    Private Sub fpsSaftBF_MouseUp(ByVal eventSender As System.Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsSaftBF.MouseUp
        If EventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            Me.fpsSaftBF.Focus()
            ShowPopupMenu(eventSender, EventArgs)
        End If
    End Sub

    Private Sub fpsUnifac_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles fpsUnifac.Change
        AnyChange = True
    End Sub

    Private Sub fpsUnifac_MouseUp(ByVal eventSender As System.Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsUnifac.MouseUp
        If EventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            Me.fpsUnifac.Focus()
            ShowPopupMenu(eventSender, EventArgs)
        End If
    End Sub

    Private Sub fpsConstants_MouseUp(ByVal eventSender As System.Object, ByVal EventArgs As System.Windows.Forms.MouseEventArgs) Handles fpsConstants.MouseUp
        If EventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            Me.fpsConstants.Focus()
            ShowPopupMenu(eventSender, EventArgs)
        End If
    End Sub

    Private Sub frmCompData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormActivate_Routine()
    End Sub

    ' Use formClosing event to hide rather then close this form
    ' This prevents possible memory leaks
    Private Sub frmCompData_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' When ClearOptionSelected is set, the close goes ahead. Otherwise it becomes a hide via
        ' cmdCancel_Click, and the form object stays alive for reuse.
        If ClearOptionSelected Then
            Exit Sub
        End If
        cmdCancel_Click(cmdCancel, New System.EventArgs())
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Runs on every edit, including the assignment in ReadTempProperties. Each numeric value
    ''' queries the engine, so an unknown equation number shows GetNoOfCoefficients' message while
    ''' typing.
    ''' </summary>
    Private Sub txtEquationNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEquationNo.TextChanged
        ' Gets the number of coefficients needed for this equation number
        ' Sets fpsCoefficients accordingly

        If Not IsNumeric(txtEquationNo.Text) And txtEquationNo.Text <> "" Then
            MsgBox("Equation number must be an integer value.", MsgBoxStyle.Critical, "Multiflash")
            txtEquationNo.Focus()
            ' Selects the whole text so the user can retype it.
            SendKeys.Send("{HOME}+{END}")
            Exit Sub
        End If

        AnyChange = True
        ' Clearing the field marks a change but leaves the grid's row count as it was.
        If Trim(txtEquationNo.Text) = vbNullString Then Exit Sub
        ' CInt rounds numeric text to even, so "2.5" queries equation 2.
        NoOfCoeffs = GetNoOfCoefficients(propertycode, CInt(txtEquationNo.Text))
        fpsCoefficients.ActiveSheet.RowCount = NoOfCoeffs
    End Sub

    Private Sub txtTmax_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTmax.TextChanged
        ' Only Tmax is gated on visibility. FormActivate_Routine clears AnyChange after loading in
        ' any case.
        If Me.Visible Then AnyChange = True
    End Sub

    Private Sub txtTmin_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTmin.TextChanged
        AnyChange = True
    End Sub

    ''' <summary>
    ''' Sizes and places the form through PosForm, sets the UNIFAC and SAFT grid sizes to the MAX
    ''' constants, and makes Enter move down a row in three grids.
    ''' </summary>
    Private Sub FormLoad_Routine()
        ' Routine to initialise the form
        Dim FormLeft, FormTop As Single
        Dim FormHeight, FormWidth As Single

        FormHeight = Me.Height
        FormWidth = Me.Width
        PosForm(FormHeight, FormWidth, FormTop, FormLeft)
        Me.Width = FormWidth
        Me.Height = FormHeight
        Me.Top = FormTop
        Me.Left = FormLeft

        ' Resize the unifac spreadsheet
        fpsUnifac.ActiveSheet.RowCount = MAXSUBGROUPS

        ' Resize the saft2 bond frac spread sheet
        fpsSaftBF.ActiveSheet.ColumnCount = MAXSEGMENTS + 1
        fpsSaftBF.ActiveSheet.RowCount = MAXSEGMENTS

        MapEnterKey(fpsCoefficients, FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        MapEnterKey(fpsConstants, FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
        MapEnterKey(fpsUnifac, FarPoint.Win.Spread.SpreadActions.MoveToNextRow)

    End Sub

    ''' <summary>
    ''' The order matters: clear the grids, read from the engine, show the matching frame, and only
    ''' then clear AnyChange, so text set while loading does not count as a user edit.
    ''' </summary>
    Public Sub FormActivate_Routine()
        ' Routine called when form is activated
        Dim NewProp As Integer

        NewProp = frmPureCompData.lstProperties.SelectedIndex

        ' Set the properties

        InitialisePureCompData()

        ' Set various local variables
        ComponentName = frmPureCompData.lstComponents.Text
        PropertyName = frmPureCompData.lstProperties.Text

        txtComponentName.Text = ComponentName
        Select Case NewProp

            'Special cases
            Case 0
                lblproptype.Text = "Constant properties:"
                lblproptype.Visible = True
                fraConstants.Visible = True
                CmdUnit.Enabled = True

                ReadConstProperties(ComponentName)

                ' Expand the last column to fill the window
                Dim NoOfRows As Integer
                ExtendRightColumn(Me.fpsConstants)
                NoOfRows = Me.fpsConstants.ActiveSheet.RowCount
                If NoOfRows > 0 Then
                    fpsConstants.ActiveSheet.SetActiveCell(0, 1)
                End If

                ' Store the current property values so that we can tell if any are changed
                ReDim OldConstPropValue(NoOfRows)
                For iCount As Integer = 1 To NoOfRows
                    OldConstPropValue(iCount) = fpsConstants.ActiveSheet.GetText(iCount - 1, 1)
                Next iCount
            Case Else
                lblproptype.Visible = False
                CmdUnit.Enabled = False
                If NewProp = 15 Then ' UniFac structure
                    lblUnifacPropertyName.Text = PropertyName
                    fraUnifac.Text = "UNIFAC Structure"
                    fraUnifac.Visible = True

                    ReadUnifac(ComponentName)
                    ExtendRightColumn(Me.fpsUnifac)

                ElseIf NewProp = 16 Then 'SAFTBOND
                    lblSaftBFPropertyName.Text = PropertyName
                    fraSaftBF.Text = "SAFT bond fractions"
                    fraSaftBF.Visible = True

                    ReadSaftBF(ComponentName)
                    ExtendRightColumn(Me.fpsSaftBF)

                Else ' temperature dependent property

                    ' propertycode is set before ReadTempProperties because its write to
                    ' txtEquationNo fires the handler that uses it.
                    propertycode = TDepPureCompPropCodes(NewProp)
                    fraTemperature.Text = TDepPureCompPropNames(NewProp)

                    lblPropertyCode.Text = propertycode
                    fraTemperature.Visible = True
                    ReadTempProperties(ComponentName, TDepPureCompPropCodes(NewProp))

                    ' Expand the last column to fill this grid if necessary
                    ExtendRightColumn(Me.fpsCoefficients)
                End If
        End Select

        AnyChange = False
    End Sub

    ''' <summary>
    ''' A paste counts as an edit for these three grids. fpsConstants is not listed because
    ''' UpdateConstProperties compares against OldConstPropValue instead.
    ''' </summary>
    Private Sub ClipboardPasted(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles fpsSaftBF.ClipboardPasted, fpsUnifac.ClipboardPasted, fpsCoefficients.ClipboardPasted
        AnyChange = True
    End Sub

End Class
