Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility.VB6
Public Class frmDelStreamType
	Inherits System.Windows.Forms.Form
	
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
	
	Private Sub cmdDeleteStreamType_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteStreamType.Click
		
		Dim StreamTypeName, MFCmdStr As String
		Dim NumberOfOutputLines, Code As Integer
        Dim someChange As Boolean
        Dim strmTypeName As String
		
		
		If lstStreamTypes.SelectedIndex = -1 Then
            MsgBox("No stream type selected.", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
		End If
		
        ' GET THE CURRENT STREAM TYPE
        strmTypeName = "" ' initialize
        ' OK, get the current stream type
        If Not GetActiveStreamType(strmTypeName) Then
            ' The active type is read before the erase so it can be compared with the deleted name
            ' afterwards.
            Exit Sub ' alert in GetStreamType function
        End If

        ' NOW GET STRMTYPE BEING DELETED
		StreamTypeName = lstStreamTypes.Text
		
		'Build the erase command for the selected stream type.
		MFCmdStr = "streamtype " & Chr(34) & StreamTypeName & Chr(34) & " erase;"
		
		'Add the purge command...
		MFCmdStr = MFCmdStr & "purge all;"

        ' Erase and purge go to the engine as one command string. A nonzero Code means failure,
        ' and the list is left unchanged.
        MFCmdIn(MFCmdStr, Code, NumberOfOutputLines)

        If Code <> 0 Then
            someChange = False
            MsgBox(Trim(GetNewMFOutput(someChange, True)), MsgBoxStyle.Exclamation, "Multiflash")
            Exit Sub
        End If

        ' If the current stream type is being deleted set it to blank
        ' as the message from Lahey is no longer current stream type
        If CurrentActiveStrType = StreamTypeName Then
            CurrentActiveStrType = ""
        End If

        ' REMOVE FROM LIST OF STREAM TYPES
        lstStreamTypes.Items.RemoveAt(lstStreamTypes.SelectedIndex)

        ' TELL USER WHAT STRM TYPE DELETED
        MsgBox(StreamTypeName & " stream type now deleted.", MsgBoxStyle.Information, "Multiflash")


        ' IF THE STRM TYPE DELETED WAS THE CURR STRMTYP
        If StreamTypeName = strmTypeName Then
            ' AND STRMTYPE LIST NOT EMPTY
            If lstStreamTypes.Items.Count > 0 Then
                 ' TAKE FIRST STRM TYPE IN LIST AND BECOME CURRENT ACTIVE
                MFCmdStr = "set streamtype " & Chr(34) & GetItemString(lstStreamTypes, 0) & Chr(34) & ";"
                ' Index 0 is read after the removal, so the first remaining type becomes active.
                ' This only happens when the deleted type was the active one.
                MFCmdIn(MFCmdStr, Code, NumberOfOutputLines)
                If Code <> 0 Then
                    someChange = False
                    MsgBox(Trim(GetNewMFOutput(someChange, True)), MsgBoxStyle.Exclamation, "Multiflash")
                    ' Refresh the display before leaving, and the form stays open.
                    UpdateInputDisplayStr()
                    Exit Sub
                End If
            End If
        End If

        ' Update the input stream type
        UpdateInputDisplayStr()

        ' IF LIST NOW EMPTY CLOSE THIS FORM
        If lstStreamTypes.Items.Count = 0 Then cmdClose_Click(cmdClose, New System.EventArgs())
    End Sub
	
	Private Sub FormActivate_Routine()
		'This routine fills the list box with the names of the StreamTypes.
		
		Dim NumberOfStreamTypes, i As Integer
		Dim StreamTypeNames() As String
		
		Dim defined As Boolean
        defined = True
        ' If the fetch fails, the list keeps whatever it held before.
        If Not GetStreamTypes(NumberOfStreamTypes, defined, StreamTypeNames) Then Exit Sub
		lstStreamTypes.Items.Clear()
		
		' The names array is read from index 1, so element 0 is never shown.
		For i = 1 To NumberOfStreamTypes
            lstStreamTypes.Items.Add(StreamTypeNames(i))
        Next i

    End Sub

    Private Sub frmDelStreamType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The list is filled only when the form loads.
        Call FormActivate_Routine()
    End Sub
End Class
