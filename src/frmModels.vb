' Partial designer form class that holds fixed index constants for the form's nine tabs and for
' the positions of models in several selection lists, with a few fields of form state. Each group
' of index constants has a companion constant prefixed with N that holds the group's highest
' index, so loops over a group can run from 0 (or 1) to that value.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmModels
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents tabCSMA As System.Windows.Forms.TabPage
	Friend WithEvents CheckBox_GERG As System.Windows.Forms.CheckBox
#End Region
	
	''' <summary>
	''' The tab indices below are 1-based and run from CEOSTab (1) to HGTab (9), so NumTabs equals
	''' the last tab index.
	''' </summary>
	Private Const NumTabs As Integer = 9
	
	'Indices to Tabs
	Private Const CEOSTab As Integer = 1
	Private Const NCEOSTab As Integer = 2
	Private Const CSMATab As Integer = 3
	Private Const ACTTab As Integer = 4
	Private Const HYDTab As Integer = 5
	Private Const ASPHTab As Integer = 6
	Private Const WAXTab As Integer = 7
	Private Const CSOLTab As Integer = 8
	Private Const HGTab As Integer = 9
	
	'Indices to Compound List
	Private Const NCEOSMod As Integer = 13
	
	''' <summary>
	''' The model list indices are 0-based and run from RKSMod (0) to PR_HVPMod (13), so NCEOSMod
	''' (13) is the last index, not a count of the fourteen entries.
	''' </summary>
	Private Const RKSMod As Integer = 0
	Private Const RKSAPIMod As Integer = 1
	Private Const RKSAMod As Integer = 2
	Private Const RKSAIMod As Integer = 3
	Private Const PRMod As Integer = 4
	Private Const PRAMod As Integer = 5
	Private Const PSRKMod As Integer = 6
	Private Const CPAMod As Integer = 7
	Private Const PSRKNRTLMod As Integer = 8
	Private Const PR78Mod As Integer = 9
	Private Const PR78AMod As Integer = 10
	Private Const ZJMod As Integer = 11
	Private Const RKS_HVPMod As Integer = 12
	Private Const PR_HVPMod As Integer = 13
	
	Private Const NCEOSPhases As Integer = 3
	
	''' <summary>
	''' The VISC, THC and ST groups each number from 1, with None_TP (0) shared as the empty choice.
	''' The same value therefore means a different model in each group, and NVISCModels (5),
	''' NTHCModels (3) and NSTModels (4) each equal that group's highest value.
	''' </summary>
	Private Const None_TP As Integer = 0
	Private Const VISC_MIX As Integer = 1
	Private Const VISC_PDV As Integer = 2
	Private Const VISC_TWU As Integer = 3
	Private Const VISC_LBC As Integer = 4
	Private Const VISC_TRAPP As Integer = 5
	Private Const THC_MIX As Integer = 1
	Private Const THC_CLS As Integer = 2
	Private Const THC_TRAPP As Integer = 3
	Private Const ST_MIX As Integer = 1
	Private Const ST_MCS As Integer = 2
	Private Const ST_MCS2 As Integer = 3
	Private Const ST_LGST As Integer = 4
	
	Private Const NSTModels As Short = 4
	Private Const NTHCModels As Short = 3
	Private Const NVISCModels As Short = 5
	
	'Indices to NCEOS Models
	
	Private Const NNCEOSMod As Integer = 4
	''' <summary>
	''' NNCEOSMod (4) equals LKMod, the last of the five indices 0 to 4, so it bounds a loop and is
	''' not a count.
	''' </summary>
	Private Const LKPMod As Integer = 0
	Private Const BWRSMod As Integer = 1
	Private Const SAFTMod As Integer = 2
	Private Const SAFTLMod As Integer = 3
	Private Const LKMod As Integer = 4
	
	Private Const NNCEOSPhases As Integer = 3
	
	'Indices to Model Lists
	Private Const NCSMAMod As Integer = 4
	Private Const GERGMod As Integer = 0
	Private Const CSMAMod As Integer = 1
	Private Const CSMA_GERGMod As Integer = 2
	Private Const IAPWSMod As Integer = 3
	Private Const CO2Mod As Integer = 4
	Private Const NCSMAPhases As Integer = 3
	
	Private Const NHydFlMod As Integer = 3
	''' <summary>
	''' These indices are not declared in numeric order: the CPA model takes 1 and the RKSAI
	''' electrolyte variant takes 2.
	''' </summary>
	Private Const HydFlRKSAIMod As Integer = 0
	Private Const HydFlRKSAIElecMod As Integer = 2
	Private Const HydFlCPAMod As Integer = 1
	Private Const HydFlCPAElecMod As Integer = 3
	
	Private Const NWaxMod As Integer = 1
	Private Const GFPMod As Integer = 0
	Private Const COUTMod As Integer = 1
	
	Private Const NHWAPhases As Integer = 9
	
	Private Const NActMod As Integer = 10
	Private Const IDLMod As Integer = 0
	Private Const WILMod As Integer = 1
	Private Const NRTLVLEMod As Integer = 2
	Private Const NRTLLLEMod As Integer = 3
	Private Const UNIFACVLEMod As Integer = 4
	Private Const UNIFACLLEMod As Integer = 5
	Private Const UNIQUACVLEMod As Integer = 6
	Private Const UNIQUACLLEMod As Integer = 7
	Private Const REGSOLMod As Integer = 8
	Private Const FLORYHMod As Integer = 9
	Private Const UNIFACDORTMod As Integer = 10
	
	Private Const NACTPhases As Integer = 2
	
	'Indices to Activity Models with EoS
	Private Const NActModEOS As Integer = 2
	
	''' <summary>
	''' These run from 0 to 2, matching NActModEOS (2) above as the highest index.
	''' </summary>
	Private Const IDGMod As Integer = 0
	Private Const HOCMod As Integer = 1
	Private Const RKMod As Integer = 2
	
	Private mFromDefine As Boolean
	Private mFirst As Boolean
	Private mSelectedTab As Integer
	Private mNoOfModels As Integer
	
	''' <summary>
	''' Declared without bounds, so ModelsInfo is Nothing until it is given a size with ReDim.
	''' </summary>
	Dim ModelsInfo() As ModelEntry
	
	Const MAXCMDTP As Integer = 9
	
End Class
