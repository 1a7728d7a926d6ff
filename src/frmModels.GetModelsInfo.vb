' Reads the current model setup back from the calculation engine and moves the models form to the
' tab that suits it. Each query sends a command through MFCmdIn, then GetNewMFOutput returns the
' text it produced, and the code pulls values out by finding a label and reading to the next CRLF.
' The model list is turned into ModelsInfo by GetModelEntries, and Select Case rules on the model
' names choose the tab and its setup routine. The field declarations at the end hold the CSMA
' phase and mercury option controls.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmModels
	Inherits System.Windows.Forms.Form
	

	''' <summary>
	''' Routing rules: a mix of at least two of hydrate, wax and asphaltene goes to tab 7. Otherwise
	''' the first model that matches a routing case picks tab 1 to 6. If none matches, the
	''' pure-component list decides between tab 8 (mercury) and tab 0 (EOS).
	''' </summary>
	Private Sub GetModelsInfo()
		
		Dim BinaryType As String
		Dim OptBIPs As Boolean
        Dim NCmds As Integer, cmd As String, NErrs As Integer
        Dim OneOfEosAlone As Boolean
        Dim resultString As String
        Dim FoundString As Boolean, FoundPosition As Integer
        Dim L As Integer, k As Integer
        Dim StringPosition As Integer, EndStringPosition As Integer
        Dim NoOfModelsInModelEntries As Integer
        Dim models() As String
        Dim ModelsFound As Boolean
        Dim i As Integer, NHydrateModels As Integer, NAsphalteneModels As Integer, NWaxModels As Integer
        Dim ncFoundInEos As Boolean
        Dim modelName As String
        Dim HGFound As Boolean

        ' this logic should run if there is a new set of models from an update file
        If cbxOwnBIPs.Enabled Then
            ' Cleared first so the box ends up checked only when the report names OWNINFOBIPS as
            ' the binary data type.
            cbxOwnBIPs.CheckState = System.Windows.Forms.CheckState.Unchecked
            cmd = "show bipdata;"
            Call MFCmdIn(cmd, NErrs, NCmds)

            resultString = GetNewMFOutput(True, True)

            StringPosition = InStr(resultString, "BINARY DATA TYPE:")

            If StringPosition > 0 Then
                EndStringPosition = StringPosition + Len("BINARY DATA TYPE:")
                ' This needs a CRLF after the label. The value is the trimmed text between the
                ' label and that line end.
                FoundPosition = InStr(EndStringPosition, resultString, vbCrLf)
                BinaryType = Trim(Mid(resultString, EndStringPosition, FoundPosition - EndStringPosition))
                If BinaryType = "OWNINFOBIPS" Then cbxOwnBIPs.CheckState = System.Windows.Forms.CheckState.Checked
            End If
        End If


        ' Reset so that a report without the count label is treated as having no models.
        mNoOfModels = 0

        cmd = "show setmodels;"
        Call MFCmdIn(cmd, NErrs, NCmds)

        resultString = GetNewMFOutput(True, True)

        StringPosition = InStr(resultString, "NO. OF MODELS        =")
        If StringPosition > 0 Then
            EndStringPosition = StringPosition + Len("NO. OF MODELS        =")
            FoundPosition = InStr(EndStringPosition, resultString, vbCrLf)
            ' Under Option Strict Off the trimmed text is converted to the Integer field
            ' implicitly.
            mNoOfModels = Trim(Mid(resultString, EndStringPosition, FoundPosition - EndStringPosition))
            ' Skips past the count line and its two-character CRLF, so the model lines are what
            ' remains.
            resultString = Mid(resultString, FoundPosition + 2)
        End If

        Call MFGetPDsEx()

        ' Controls are initialised on the first run, and again after an update has flagged new
        ' models.
        If mFirst Or gUpdateModels Then
            Call InitialiseAllControls()
            mFirst = False
            gUpdateModels = False
        End If

        ' With no models, preferences are applied and the method returns early, so SetDefaults is
        ' not called.
        If mNoOfModels = 0 Then
            Call SetModelsPreferences()
            Exit Sub
        End If

        ' Both arrays are used from index 1, so slot 0 stays empty.
        ReDim models(mNoOfModels)
        ReDim ModelsInfo(mNoOfModels)
        For i = 1 To mNoOfModels
            ' Finds the index number as text in the remaining output, and the rest of that line
            ' becomes the entry. For example, remaining text "  1  RKS" + CRLF + "  2  HYDRATE" +
            ' CRLF gives models(1) = "RKS", leaving the "2" line for the next pass.
            StringPosition = InStr(resultString, CStr(i))
            If StringPosition > 0 Then
                EndStringPosition = StringPosition + Len(CStr(i))
                FoundPosition = InStr(EndStringPosition, resultString, vbCrLf)
                models(i) = Trim(Mid(resultString, EndStringPosition, FoundPosition - EndStringPosition))
                resultString = Mid(resultString, FoundPosition + 2)
            End If
        Next i

        GetModelEntries(mNoOfModels, models, ModelsInfo)

        OneOfEosAlone = True

        NHydrateModels = 0
        NAsphalteneModels = 0
        NWaxModels = 0
        ' Counts hydrate, asphaltene and wax models for the combined-tab test. GFP is not counted
        ' here, although it later routes to the wax tab.
        For i = 1 To mNoOfModels

            ' first see if we have Hydrate or Asphaltene models with any of the EOS models in Models
            Select Case ModelsInfo(i).Model
                Case "HYDRATE"
                    NHydrateModels = NHydrateModels + 1
                Case "RAEQUIL", "ASPHALTENE"
                    NAsphalteneModels = NAsphalteneModels + 1
                Case "COUTINHO"
                    NWaxModels = NWaxModels + 1
                Case Else
            End Select
        Next i

        ' For example, 2 hydrate plus 1 wax gives tab 7. A lone wax with 2 asphaltene models fails
        ' every term, because asphaltene must equal 1 and no hydrate is present.
        If (NHydrateModels > 0 And NWaxModels = 1) Or (NHydrateModels > 0 And NAsphalteneModels = 1) Or (NWaxModels = 1 And NAsphalteneModels = 1) Then

            tbsModels.SelectedIndex = 7
            OneOfEosAlone = False
            Call SetHydWaxAsphaltene()

        Else

            ' Becomes False when any cubic, association or ZJ model is present, in either listed
            ' spelling. This gates the CSMA-family route below.
            ncFoundInEos = True
            For i = 1 To mNoOfModels

                Select Case ModelsInfo(i).Model
                    Case "rks", "rksa", "pr", "pra", "assoc", "RKS", "RKSA", "PR", "PRA", "ASSOC", "zj", "ZJ"
                        ncFoundInEos = False
                        Exit For
                    Case Else
                End Select
            Next i
            ' this is the new gui replacing the old one,we now have different types
            ' of models(eoss, hydrate, asphaltene, properties,... and in these 
            ' checks we will say where in the gui we need to go for what model
            For i = 1 To mNoOfModels
                modelName = ModelsInfo(i).Model
                Select Case modelName
                    Case "HYDRATE"
                        tbsModels.SelectedIndex = 4
                        OneOfEosAlone = False
                        Call SetHydrates()
                        Exit For
                    Case "RAEQUIL", "ASPHALTENE"
                        tbsModels.SelectedIndex = 5
                        OneOfEosAlone = False
                        Call SetAsphaltenes()
                        Exit For
                    Case "COUTINHO", "GFP"
                        tbsModels.SelectedIndex = 6
                        OneOfEosAlone = False
                        Call SetWaxes()
                        Exit For

                    Case "UNIFAC", "UNIFACA"
                        ' A UNIFAC paired with PSRK or LCVM does not select the activity tab. The
                        ' loop goes on to later models instead.
                        Select Case ModelsInfo(i).value(1)
                            Case "PSRK", "LCVM"
                            Case Else
                                tbsModels.SelectedIndex = 3
                                OneOfEosAlone = False
                                Call SetActivity()
                                Exit For
                        End Select

                    Case "NRTL"
                        ' An NRTL whose second value is empty does not select a tab, and scanning
                        ' continues.
                        Select Case ModelsInfo(i).value(2)
                            Case vbNullString

                            Case Else
                                tbsModels.SelectedIndex = 3
                                OneOfEosAlone = False
                                Call SetActivity()
                                Exit For
                        End Select

                    Case "IDL", "WILSON", "UNIQUAC", "REGULAR"
                        tbsModels.SelectedIndex = 3
                        OneOfEosAlone = False
                        Call SetActivity()
                        Exit For
                    Case "LK", "LKP", "BWRS", "SAFT"
                        tbsModels.SelectedIndex = 1
                        OneOfEosAlone = False
                        Call SetNCEOS()
                        Exit For
                    Case "GERG", "CSMA", "IAPWS95", "CSM", "HACO2"
                        ' GERG-family models take tab 2 only when no cubic or association model
                        ' was found. Otherwise the loop moves on.
                        If ncFoundInEos Then
                            tbsModels.SelectedIndex = 2
                            OneOfEosAlone = False
                            Call SetCSMA()
                            Exit For
                        End If
                    Case Else
                End Select
            Next i
        End If
        ' Reached only when no earlier rule set a tab.
        If OneOfEosAlone Then
            ' here we need to figure out if other models besides EOS,NC EOS and Activity models are in MODELS
            ' there shoul be another cases for other tabSperades to be selected
            HGFound = False
            ' Scans the pure-component names and key components for mercury. Any match stops the
            ' search and selects the mercury tab.
            For i = 1 To gNPD
                If gPDName(i) = "MERCURY" Then
                    HGFound = True
                    Exit For
                End If
                If gPDName(i) = "SOLIDHG" Then
                    HGFound = True
                    Exit For
                End If
                ' The key component is accepted as either this identifier or the plain name.
                If gPDKeyComp(i) = "007439-97-6" Or gPDKeyComp(i) = "MERCURY" Then
                    HGFound = True
                    Exit For
                End If
            Next i
            If HGFound Then
                tbsModels.SelectedIndex = 8 : Call SetHg()
            Else
                tbsModels.SelectedIndex = 0
                Call SetEOS()
            End If

        End If

        ' Runs after every tab choice. It is skipped only by the no-models early exit.
        Call SetDefaults()
		
	End Sub

    ''' <summary>
    ''' Declared WithEvents, so event handlers elsewhere in the partial class can attach to these
    ''' controls with Handles.
    ''' </summary>
    Public WithEvents fraPhases_CSMA As System.Windows.Forms.GroupBox
    Public WithEvents _cbxPhases_CSMA_0 As System.Windows.Forms.CheckBox
    Public WithEvents _cbxPhases_CSMA_1 As System.Windows.Forms.CheckBox
    Public WithEvents _cbxPhases_CSMA_2 As System.Windows.Forms.CheckBox
    Public WithEvents _cbxPhases_CSMA_3 As System.Windows.Forms.CheckBox
    Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents _optCSMA_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optCSMA_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optCSMA_3 As System.Windows.Forms.RadioButton
    Public WithEvents _optCSMA_4 As System.Windows.Forms.RadioButton
    Public WithEvents _optCSMA_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optEOS_11 As System.Windows.Forms.RadioButton
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents optCPAHg As System.Windows.Forms.RadioButton
    Public WithEvents optPR78Hg As System.Windows.Forms.RadioButton
    Public WithEvents optRKSAHg As System.Windows.Forms.RadioButton
    Public WithEvents _optEOS_13 As System.Windows.Forms.RadioButton
    Public WithEvents _optEOS_12 As System.Windows.Forms.RadioButton
End Class
