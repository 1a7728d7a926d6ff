' Shows the results of a water-and-inhibitor flash: the amount of water and, for up to five
' inhibitors, each name and amount added, parsed from the text returned by GetNewMFOutput. The
' constructor records the initial form height and close-button position in twips. Each Load
' restores them, picks a molar or mass unit code from UnitAmount, calls ReadValues to fill the
' label rows, then shrinks the form by one row for each unused slot. Closing is routed through the
' close-button handler.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmInhibitorOutput
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Slots 1 to 5 are used and slot 0 stays empty; slot n is shown in label index n - 1.
	''' </summary>
	Dim InhibitValueF(5) As String
	Dim InhibitValueT(5) As String
	Dim InhibitNames(5) As String
    ''' <summary>
    ''' 1 for a molar unit, 2 for a mass unit, 0 when UnitAmount matches neither; it must be set
    ''' before ReadValues runs, because it picks which per-water label is searched for.
    ''' </summary>
    Dim AmountUnitWater As Integer
	
	''' <summary>
	''' Number of filled slots, at most 5, which drives how much the form shrinks.
	''' </summary>
	Dim nTotalInh As Integer
	
	''' <summary>
	''' Baseline height and close-button top in twips, saved once in FormLoad_Routine and restored
	''' on every load.
	''' </summary>
	Dim FormHeight As Integer
	Dim CloseTop As Integer
	
	''' <summary>
	''' Walks the output line by line after the first water-amount label. Each non-blank line is
	''' taken as an inhibitor name, then its per-water value and total amount are read. The loop
	''' stops at a line starting with the water-amount label.
	''' </summary>
	Sub ReadValues()
		Dim i As Integer
		Dim j As Integer
		Dim k As Integer
		Dim l As Integer
		Dim InputString As String
		Dim OutputString As String
		Dim MessageText As String
		Dim ReturnedChar As Integer
		Dim iStartTerm As Integer
		Dim strLine As String
        Dim n As Integer
        Dim i2 As Integer
        Dim EndOfOutputFile As Boolean
        Dim blnOption As Boolean

        blnOption = True
        strLine = GetNewMFOutput(blnOption, True)

        i = InStr(strLine, "AMOUNT OF WATER PRESENT =")

        n = 0
        i2 = 0
        EndOfOutputFile = False
        If i > 0 Then
            Do While EndOfOutputFile = False
                j = InStr(strLine, vbNewLine)
                ' A line break at position 1 or 2 means a line of at most one character, which is
                ' skipped rather than read as a name.
                If j > 2 Then
                    InputString = Mid(strLine, 1, j - 1)
                    strLine = Mid(strLine, j + 2)
                    l = Len(InputString)
                    If Trim(InputString) <> "" Then
                        i2 = i2 + 1
                        ' From the sixth inhibitor on, n stays 5, so slot 5 is overwritten by each
                        ' later one; i2 keeps the true count for the warning below.
                        If (i2 <= 5) Then
                            n = i2       'in case of total # of the input inhibitor is greater than 5
                        Else
                            n = 5
                        End If
                        InhibitNames(n) = InputString
                        'Find T value(moles of the inhibitor added per mole of water)
                        If AmountUnitWater = 1 Then
                            i = InStr(strLine, "MOLES OF INHIBITOR ADDED PER MOLE OF WATER =")
                            ' 44 and 48 are the label lengths, so i + iStartTerm + 1 skips the
                            ' label and the space after it.
                            iStartTerm = 44
                            'Find T value(mass of the inhibitor added per unit mass of water)
                        ElseIf AmountUnitWater = 2 Then
                            i = InStr(strLine, "MASS OF INHIBITOR ADDED PER UNIT MASS OF WATER =")
                            iStartTerm = 48
                        End If
                        k = InStr(strLine, vbNewLine)
                        If i > 0 And k > 0 Then
                            InputString = Mid(strLine, (i + iStartTerm + 1), (k - i - iStartTerm))
                            strLine = Mid(strLine, k + 2)
                            InhibitValueF(n) = InputString
                        Else
                            InhibitValueF(n) = ""
                        End If
                        'Read T value(amount of inhibitor added)
                        k = InStr(strLine, "AMOUNT OF INHIBITOR ADDED =")
                        l = InStr(strLine, UnitAmount)
                        iStartTerm = 27
                        If k > 0 And l > 0 Then
                            ' With the label at k = 1 the value starts at 29. If the unit starts
                            ' at l = 40, the length is 40 - 1 - 27 - 1 = 11, taking characters 29
                            ' to 39.
                            InhibitValueT(n) = Mid(strLine, (k + iStartTerm + 1), (l - k - iStartTerm - 1))
                        Else
                            InhibitValueT(n) = ""
                        End If
                    End If
                End If
                ' Moves to the next line and stops when it begins with the water label, leaving
                ' that line at the front of strLine for the read below.
                k = InStr(strLine, vbNewLine)
                strLine = Mid(strLine, k + 2)
                k = InStr(strLine, "AMOUNT OF WATER PRESENT =")
                If k = 1 Then EndOfOutputFile = True
            Loop
            'Read amount of water present
            k = InStr(strLine, "AMOUNT OF WATER PRESENT =")
            If k > 0 Then
                l = InStr(strLine, UnitAmount)
                ' k + 25 is just past the 25-character label, and the length ends before the unit
                ' text.
                InputString = Mid(strLine, (k + 25), l - k - 26)
                lblAmountWater.Text = InputString
            End If
        End If
        'total #  of the inputed inhibitor
        nTotalInh = n

        'non existence part
        For i = 1 To n
            ' The label control arrays are zero-based, while the value slots start at 1.
            lblNameList(i - 1).Text = InhibitNames(i)
            lblOutput(i - 1).Text = InhibitValueT(i)
        Next
        ' Rows beyond the count are hidden; FormActivate_Routine shows all five again before the
        ' next read.
        For i = n + 1 To 5
            lblNameList(i - 1).Visible = False
            lblOutput(i - 1).Visible = False
        Next

        ' i2 counts every inhibitor found, so this warns when later ones were folded into slot 5.
        If (i2 > 5) Then
            MessageText = "The total number of the inhibitors exceeds the limit, " & vbNewLine
            MessageText = MessageText & "please check the input and output results."
            MsgBox(MessageText, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Multiflash Error")
        End If
    End Sub
	
	Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdClose.Click
		HideForm(Me)
	End Sub
	
	Public Sub frmInhibitorOutput_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		FormActivate_Routine()
	End Sub
	
	
	''' <summary>
	''' Unless ClearOptionSelected is True, the close is cancelled, so the form is not disposed and
	''' only the close handler's hiding takes effect.
	''' </summary>
	Private Sub frmInhibitorOutput_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		cmdClose_Click(CmdClose, New System.EventArgs())
		If ClearOptionSelected = False Then
			e.Cancel = True
		End If
	End Sub
    Private Sub FormActivate_Routine()
        ' Restores the saved size and button position, undoing any shrink from an earlier load.
        Me.Height = VB6.TwipsToPixelsY(CSng(CStr(FormHeight)))
		CmdClose.Top = VB6.TwipsToPixelsY(CSng(CStr(CloseTop)))

		Dim index As Single
		' All rows are shown again because ReadValues hides the unused ones.
		For index = 1 To 5
			lblNameList(index - 1).Visible = True
			lblOutput(index - 1).Visible = True
		Next index

        AmountUnitWater = 0
        'Set unit marks when the flash type is "Water and inhibitors"
        If UnitAmount = "mol" Or UnitAmount = "mole" Or UnitAmount = "kmol" Or UnitAmount = "lbmol" Then
            'Molar unit for Water
            AmountUnitWater = 1
        ElseIf UnitAmount = "kg" Or UnitAmount = "lb" Or UnitAmount = "g" Then
            'Mass unit for Water
            AmountUnitWater = 2
        End If
        lblWaterAmountUnit.Text = UnitAmount
        lblInhibitorAmountUnit.Text = UnitAmount

        ' ReadValues relies on AmountUnitWater and UnitAmount as set above.
        Call ReadValues()
        'A proper Window height for the different numbers of the inputed inhibitors
        Dim Xpos As Single
        Dim Ypos As Single
        Dim NewFormHeight As Integer
        Dim CmdCloseHeight As Integer
        Dim CmdCloseTop As Integer

        ' Each missing row takes 320 twips off the form height and the button top. For three
        ' inhibitors, both move up by (5 - 3) * 320 = 640 twips, and the form is then repositioned
        ' by PosForm.
        If (nTotalInh < 5) Then
            Ypos = CSng(VB6.PixelsToTwipsY(Me.Height))
            NewFormHeight = CShort(Ypos)
            NewFormHeight = NewFormHeight - (5 - nTotalInh) * 320
            Me.Height = VB6.TwipsToPixelsY(CSng(CStr(NewFormHeight)))
            'set up space between CmdClose and label
            CmdCloseHeight = CShort(VB6.PixelsToTwipsY(CmdClose.Height))
            CmdCloseTop = CShort(VB6.PixelsToTwipsY(CmdClose.Top))
            CmdCloseTop = CmdCloseTop - (5 - nTotalInh) * 320
            CmdClose.Top = VB6.TwipsToPixelsY(CSng(CStr(CmdCloseTop)))
            'Set the position of the window on the screen
            PosForm(Me.Height, Me.Width, Ypos, Xpos)
            Me.Top = Ypos
            Me.Left = Xpos
        End If
    End Sub
	
	Public Sub New()
		MyBase.New()
		InitializeComponent()
        FormLoad_Routine()
	End Sub
    ''' <summary>
    ''' Positions the form with PosForm and saves the initial height and close-button top, in twips,
    ''' as the baseline that each load restores.
    ''' </summary>
    Private Sub FormLoad_Routine()
        Dim xpos As Single
        Dim ypos As Single
        PosForm(Me.Height, Me.Width, ypos, xpos)
        Me.Top = ypos
        Me.Left = xpos
        FormHeight = CShort(VB6.PixelsToTwipsY(Me.Height))
        CloseTop = CShort(VB6.PixelsToTwipsY(CmdClose.Top))
    End Sub
End Class
