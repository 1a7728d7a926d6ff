Option Strict Off
Option Explicit On
Friend Class frmBIPData
	Inherits System.Windows.Forms.Form
	'BIP data form
	
	Dim NBIPsets_old As Integer
	''' <summary>
	''' Indices 1 to 11 are used, matching the set limit checked in CmdEdit_Click.
	''' </summary>
	Dim BIPsetNames_old(11) As String 'array of BIP set names displayed in form
	
	Dim WriteToOutput As Boolean 'flag to denote writing new BIP data to output window
	
	
    Function GetRowNo(ByRef mComp As Object, ByRef mOrder As Object) As Integer
        'Get the correct row number in BIP matrix for corresponding component id number and order.
        'Input parameters:  mComp=component id number, mOrder=order for multiplicity
        'The components must be arranged in sequence in the BIP matrix

		GetRowNo = (mComp * 3 - 2) + mOrder
		
	End Function
	
    Function ReadBipSetData(ByRef mBipSet_id As String) As Boolean
        '---------------------------- -------------------------------------------------------------------------------------
        'Procedure to read and store BIP data for the given BIP set
        'Input parameters:  mBipSet_id = name of the BIP set
        'Output: BIP values in gBIPSData, NRTL values in gNRTLData
        'Called by: CmdEdit_Click
        'Routines Called: MFCmdIn, GetNewMFOutput, GetRowNo
        '---------------------------- -------------------------------------------------------------------------------------
        'Each line holds the ids of the components in its first columns, followed by the values for each multiplicity
        Const aspenunits As Integer = 4
        Const gmelcalunits As Integer = 1
        Const gKunits As Integer = 2
        Const gnonthermounits As Integer = 3
        Const gJperUnits As Integer = 0


        Dim BIPDataline As String
        Dim BIPDataOption As String
        Dim mnulin As String
        Dim BipOption As String
        Dim ComTmp As Integer
        Dim irad As Integer 'counter
        Dim jrad As Integer 'counter
        Dim iGet As Integer
        Dim mErrFlag As Integer
        Dim StatFlag As Integer
        Dim iMult As Object
        Dim STemp As String
        Dim Field1_data As Object
        Dim Field2_data As Object
        Dim BIPValue As Object
        Dim ComOK As Boolean


        'set dimensions for BIP matrix
		ReDim gBIPSData(ncomp * 3, ncomp + 2)
		' Rows run to ncomp*3. Columns 1-2 are left for the row header and partners start at
		' column 3.
		ReDim gNRTLData(ncomp * 3, ncomp + 2)

        Field1_data = Nothing
        Field2_data = Nothing
        ComOK = False
        Multiplicity = 0

        ' Starts True and is cleared on a *** line, an invalid id, or when no binary line was
        ' found.
        ReadBipSetData = True
        NRTL = False


        'get bips
        BIPDataOption = "show bipsets " & mBipSet_id & ";"
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        MFCmdIn(BIPDataOption, mErrFlag, StatFlag)
        If mErrFlag <> 0 Or StatFlag <> 0 Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            If mErrFlag <> 0 Then
                MsgBox("Error retreiving BIPs.", MsgBoxStyle.Exclamation, "Multiflash")
            Else
                'too much BIP data to process
                MsgBox("Too much BIP data to process.", MsgBoxStyle.Exclamation, "Multiflash")
            End If
            ReadBipSetData = False
            Exit Function
        End If

        'get output from MF
        Dim all As Boolean = True
        Dim clearcont As Boolean = True
        mnulin = GetNewMFOutput(all, clearcont)
        'skip header line
        iGet = InStr(mnulin, vbCrLf)
        ' Two header lines precede the data.
        mnulin = Mid(mnulin, iGet + Len(vbCrLf))
        'skip header line
        iGet = InStr(mnulin, vbCrLf)
        mnulin = Mid(mnulin, iGet + Len(vbCrLf))

        'clear bipfunc and bipunit
        BipFunc = 0
        BipUnit = 0

        Do While Len(mnulin) > 0

            iGet = InStr(mnulin, vbCrLf)
            BIPDataline = Mid(mnulin, 1, iGet - 1)
            If Trim(BIPDataline) = "" Then Exit Do

            'new tests of bipfunc
            If Mid(BIPDataline, 1, 21) = "TEMPERATURE FUNCTION:" Then
                ' Only ACTIVITY leaves the units button in the editor enabled.
                BipOption = Trim(Mid(BIPDataline, 23, 11))
                Select Case BipOption
                    Case "EOS"
                        BipFunc = 1
                        frmBIPSets.CmdUnits.Enabled = False

                    Case "EOSV"
                        BipFunc = 5
                        frmBIPSets.CmdUnits.Enabled = False

                    Case "GERGT"
                        BipFunc = 6
                        frmBIPSets.CmdUnits.Enabled = False

                    Case "GERGV"
                        BipFunc = 7
                        frmBIPSets.CmdUnits.Enabled = False

                    Case "GERGF"
                        BipFunc = 8
                        frmBIPSets.CmdUnits.Enabled = False

                    Case "ACTIVITY"
                        BipFunc = 2
                        frmBIPSets.CmdUnits.Enabled = True

                    Case "ASSOCIATION"
                        BipFunc = 3
                        frmBIPSets.CmdUnits.Enabled = False

                    Case "ELECDH"
                        BipFunc = 9
                        frmBIPSets.CmdUnits.Enabled = False

                    Case "ELECSECVI"
                        BipFunc = 10
                        frmBIPSets.CmdUnits.Enabled = False

                    Case "ELECTHIVI"
                        BipFunc = 11
                        frmBIPSets.CmdUnits.Enabled = False

                    Case Else
                        BipFunc = 0
                        frmBIPSets.CmdUnits.Enabled = False
                End Select

                'invert the stored values of the lower triangle for the GERG temperature and volume functions
                If BipFunc = 6 Or BipFunc = 7 Then
                    For irad = 1 To ncomp
                        ComTmp = GetRowNo(Str(irad), "2")
                        For jrad = 1 To irad - 1
                            Dim q As Double
                            q = gBIPSData(ComTmp, jrad + 2)
                            If Math.Abs(q) < 1.0E-35 Then
                                gBIPSData(ComTmp, jrad + 2) = vbNullString
                            Else
                                q = 1.0# / q
                                gBIPSData(ComTmp, jrad + 2) = q.ToString("G8")
                            End If
                        Next
                    Next
                End If
            End If   'units
            If Mid(BIPDataline, 36, 6) = "UNITS:" Then
                BipOption = Trim(Mid(BIPDataline, 43, 10))


                ' Every branch exits the loop, so the UNITS: line is the last one parsed. The GERG
                ' inversion above therefore applies only to values already read, and an unknown
                ' unit falls back to J/mol.
                Select Case BipOption
                    Case "J/mol"
                        BipUnit = gJperUnits
                        Exit Do

                    Case "cal/mol"
                        BipUnit = gmelcalunits
                        Exit Do

                    Case "K"
                        BipUnit = gKunits
                        Exit Do

                    Case "none"
                        BipUnit = gnonthermounits
                        Exit Do

                    Case "aspen"
                        BipUnit = aspenunits
                        Exit Do

                    Case Else
                        BipUnit = gJperUnits
                        Exit Do

                End Select
            End If

			'special bips
			If InStr(BIPDataline, "***") <> 0 Then
				ReadBipSetData = False
				Exit Do
			End If

            mnulin = Mid(mnulin, iGet + Len(vbCrLf))

            'find ids of components
            STemp = Trim(Mid(BIPDataline, 1, 3))
            ' A line with blank id columns keeps the previous pair, so continuation lines fill
            ' further orders of the same binary.
            If STemp <> "" Then
                'we are processing the binaries
                ComOK = True 'means that other tests will likely be needed
                Field1_data = STemp
                Field2_data = Trim(Mid(BIPDataline, 5, 3))
            End If

            'get multiplicity  for comp1
            iMult = Trim(Mid(BIPDataline, 10, 1))

            ' Before any id line has been read, Field1_data is Nothing, which does not compare
            ' greater than 0, so the read fails.
            If Field1_data > 0 Then ComTmp = GetRowNo(Field1_data, iMult) Else ReadBipSetData = False : Exit Do
            If ComTmp = 0 Then
                ReadBipSetData = False
                Exit Do
            End If


            'read the next value (if it exists) , i.e. this is the comp1(k) c2
            If Len(BIPDataline) > 24 Then
                BIPValue = Trim(Mid(BIPDataline, 24, 12))
                gBIPSData(ComTmp, Field2_data + 2) = BIPValue

                'set multiplicity
                If Multiplicity < 1 Then Multiplicity = 1

            Else
                BIPValue = Nothing
            End If
            'multiplicity 2
            If Field2_data > 0 Then ComTmp = GetRowNo(Field2_data, iMult) Else ReadBipSetData = False : Exit Do
            If ComTmp = 0 Then
                ReadBipSetData = False
                Exit Do
            End If
            If Len(BIPDataline) > 38 Then
                BIPValue = Trim(Mid(BIPDataline, 38, 12))
                gBIPSData(ComTmp, Field1_data + 2) = BIPValue

                'set multiplicity
                If Multiplicity < 2 Then Multiplicity = 2

            Else
                'this is for 2x2
                If Multiplicity = 1 Then
                    gBIPSData(ComTmp, Field1_data + 2) = BIPValue
                End If
            End If
            'end multiplicity 2

            'x3
            If Len(BIPDataline) > 52 Then

                ' The third value is NRTL data and is stored symmetrically in gNRTLData.
                BIPValue = Trim(Mid(BIPDataline, 52, 12))
                ComTmp = GetRowNo(Field1_data, iMult)

                'set multiplicity
                If Multiplicity < 3 Then Multiplicity = 3


                ' The listing's -1.E+35 entry is shown as blank.
                If BIPValue = "-1.E+35" Then
                    BIPValue = ""

                End If

                gNRTLData(ComTmp, Field2_data + 2) = BIPValue

                'multiplicity 2
                ComTmp = GetRowNo(Field2_data, iMult)

                gNRTLData(ComTmp, Field1_data + 2) = BIPValue

                'set flag showing that NRTL data exists
                NRTL = True
            End If

        Loop

        ' No component ids were seen, so there is nothing to edit.
        If Not ComOK Then
            ReadBipSetData = False
        End If

		Me.Cursor = System.Windows.Forms.Cursors.Default

		' end of ReadBipsetData Function
	End Function
	
    Sub UpdateBIPsets() 'Update the display of BIP sets
        'Called when the form is loaded and after editing
        'Calls  MFGetBIPSets to get BIP set names

        Dim blAddList As Boolean
        Dim I As Integer

        MFGetBIPsets()

        blAddList = False

        'check to see if the current list of BIP names is the same as the old list
        If NBIPsets = NBIPsets_old Then
			For I = 1 To NBIPsets
				If BIPsetNames(I) <> BIPsetNames_old(I) Then
					blAddList = True
					BIPsetNames_old(I) = BIPsetNames(I)
				End If
			Next 
		Else
			'total number different=> add to list
			blAddList = True
			NBIPsets_old = NBIPsets
			For I = 1 To NBIPsets
				BIPsetNames_old(I) = BIPsetNames(I)
			Next 
		End If

        If blAddList Then
            'add BIP sets, skipping old-type relator sets
            lstBIPsets.Items.Clear()
			' Relator sets are left out of the list.
			For I = 1 To NBIPsets
				If BIPsetNames(I) <> "ELECBIP" And BIPsetNames(I) <> "ELECBIP-2" And BIPsetNames(I) <> "ELECBIP-3" _
						And BIPsetNames(I) <> "LRELECTROLYTEBIP" And BIPsetNames(I) <> "LRELECTROLYTEBIP-2" And BIPsetNames(I) <> "LRELECTROLYTEBIP-3" Then
					lstBIPsets.Items.Add(BIPsetNames(I))
				End If
			Next 
            ' Selecting an item raises SelectedIndexChanged, which makes Edit the default button.
            If lstBIPsets.Items.Count > 0 Then lstBIPsets.SelectedIndex = 0 'highlight first item
        End If
    End Sub
	
	
	Public Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		UpdateInputDisplayStr()
        frmBIPSets.Close()
		' The form is hidden, not closed, so its cached set list survives.
		HideForm(Me)
		
	End Sub
	
	
    Public Sub CmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        ' shows the BIP sets first and then only pops up the BIPs in the editor
		Dim OptionStr As String
		Dim SelectedBIPSetNo As Integer
		Dim ErrStr As String
		
		SelectedBIPSetNo = 0 'position of the selected name in BIPsetNames
		If lstBIPsets.SelectedIndex >= 0 Then SelectedBIPSetNo = Array.IndexOf(BIPsetNames, lstBIPsets.SelectedItem)
		If SelectedBIPSetNo < 1 Or SelectedBIPSetNo > 11 Then
			'bad BIP set selected
			ErrStr = "You must select a BIP dataset first before you can display the BIP values."
			MsgBox(ErrStr, MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If
		If ncomp = 0 Then
			'no components defined - so there is no BIP data
			MsgBox("No components are defined  - cannot display data.", MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If
		
        ' issue the specific show bip board for selected bipset name
		
		OptionStr = "show bipset " & BIPsetNames(SelectedBIPSetNo) & ";"
        Dim StatFlag As Integer
        Dim mErrFlag As Integer
        MFCmdIn(OptionStr, mErrFlag, StatFlag)
        ' at this point mf output has the BIPs.  You could display here
        ' but there are no decimals and/or exponents displayed so you can not see the values
        ' In addition the zero names are abbreviated.
        ' So after a quick screen print it is better to have the values loaded in the BIP set array and displayed in the editor

        If WriteToOutput Then
			DispOut(OptionStr, 1, "Missing")
			WriteToOutput = False
		Else
			If ReadBipSetData(BIPsetNames(SelectedBIPSetNo)) Then
                BipId = BIPsetNames(SelectedBIPSetNo)
                ' The editor is modal and disposed afterwards. The set list is then refreshed
                ' because editing may change the sets.
                frmBIPSets.ShowDialog()
                frmBIPSets.Dispose()
                FormActivate_Routine()
            Else
                MsgBox("No BIPS to display.", MsgBoxStyle.Exclamation, "Multiflash")
            End If
        End If
		
	End Sub
	
	
	Private Sub cmdWriteToOutput_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWriteToOutput.Click
		'write BIP data to output
		WriteToOutput = True
		' Reuses the Edit path, with the flag routing it to the output window.
		CmdEdit_Click(cmdEdit, New System.EventArgs())
		WriteToOutput = False
		
	End Sub
	
	Private Sub frmBIPData_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		If ClearOptionSelected = True Then
			Exit Sub
		End If
		
		Call cmdClose_Click(cmdClose, New System.EventArgs())
		' Cancelling keeps the form alive so it can be hidden and shown again. Only
		' ClearOptionSelected lets it really close.
		e.Cancel = True 'this stops the closing event and allows you to hide the form
	End Sub
	
    Public Sub lstBIPsets_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstBIPsets.SelectedIndexChanged
        Microsoft.VisualBasic.Compatibility.VB6.Support.SetDefault(cmdEdit, True)
		
	End Sub
	
	
    Public Sub lstBIPsets_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstBIPsets.DoubleClick
        CmdEdit_Click(cmdEdit, New System.EventArgs())
		
	End Sub
	
	
    Private Sub FormLoad_Routine()
        Dim height1 As Single = Me.Height
        Dim width1 As Single = Me.Width
        Dim Left As Single
        Dim Top As Single
        PosForm(height1, width1, Top, Left)
        Me.Width = CInt(width1)
        Me.Height = CInt(height1)
        Me.Top = CInt(Top)
        Me.Left = CInt(Left)
        ' Forces the first UpdateBIPsets to rebuild the list whenever any sets exist.
        NBIPsets_old = 0
    End Sub

    Private Sub FormActivate_Routine()
        UpdateBIPsets()
    End Sub
	
	
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        FormLoad_Routine()
    End Sub
	
	Private Sub frmBIPData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Call FormActivate_Routine()
    End Sub

End Class
