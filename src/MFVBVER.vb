' Declares the shared constants and the native entry points the program uses to reach its
' property-calculation libraries. The constants set capacity limits for components, errors, phases
' and names, and give integer codes for component properties and component types. Registry and
' environment-variable names locate installation and user settings. Each Declare binds to a
' stdcall-decorated export in one of three DLLs. Each string argument is followed by its length
' passed ByVal, matching the Fortran CHARACTER*(*) hidden-length convention. Many calls share an
' nerr/MXERR/ierr triple for reporting errors.
Option Strict Off
Option Explicit On
''' <summary>
''' Every member here is shared project-wide without qualification; the only mutable member is the
''' public unfs array at the end, whose seven elements (indices 0 to 6) any caller can overwrite.
''' </summary>
Module MFVBVER

	' VB Wrapper for the MULTIFLASH 4.3 thermophysical properties calculation system
	' Version: 4.3.3

	Public Const MFAPPTITLE As String = "Multiflash 4.3 for gPROMS"

	''' <summary>
	''' DLARGE and DSMALL are exact reciprocals (1.0E+35 × 1.0E-35 = 1); AYNUMV below takes a Double
	''' by reference under the same name DLARGE.
	''' </summary>
	Public Const DLARGE As Double = 1.0E+35
	Public Const DSMALL As Double = 1.0E-35

	''' <summary>
	''' Equals the natural log of DLARGE: ln(1.0E+35) = 35 × 2.302585 ≈ 80.5905, so Exp of any
	''' argument up to this limit stays at or below DLARGE.
	''' </summary>
	Public Const DLTEXP As Double = 80.59047825
	'       DLTEXP = maximum value of EXP function argument

	Public Const MF_MAXCOMPS As Integer = 200
	'       MF_MAXCOMPS = max NO. of components

	Public Const MF_MXERR As Integer = 200
	'       MF_MXERR = max number of error messages

	Public Const MF_MAXPD As Integer = 20
	'       MF_MAXPD = max number of property table definitions

	Public Const MF_MAXPHA As Integer = 7
	'       MF_MAXPHA =  max number of distinct phases

	Public Const MF_MAXST As Integer = 10 '--V 4.3
	'       MF_MAXST =  max number of distinct stable phases

	Public Const MF_CNamLen As Integer = 72 '--V 4.2
	''' <summary>
	''' Stable-phase names share the 40-character width of property-table names, while paths get
	''' 256.
	''' </summary>
	Public Const MF_PDNamLen As Integer = 40
	Public Const MF_STNamLen As Integer = 40 '--V 4.3
	Public Const MF_PathNamLen As Integer = 256


	''' <summary>
	''' Property selector codes are not contiguous (4 is skipped between JPCRIT and JACNTR, then 22,
	''' 39 and 45 follow) and JKNAME is negative, so they cannot serve as dense array indices.
	''' </summary>
	Public Const JKNAME As Integer = -2
	Public Const JMOLWT As Integer = 1
	Public Const JTCRIT As Integer = 2
	Public Const JPCRIT As Integer = 3
	Public Const JACNTR As Integer = 5

	''' <summary>
	''' JPHTYP shares the value 22 with JTDEP further down; the two sets are separate code spaces,
	''' so compare a value only against codes from its own set.
	''' </summary>
	Public Const JPHTYP As Integer = 22 '--V 4.3  - Stable Phases

	Public Const JLSG60 As Integer = 39
	Public Const JCNUMB As Integer = 45 '--V 4.2


	' values of ITYPE = component type
	Public Const JTUNDF As Integer = 0 '--V4.0
	''' <summary>
	''' Component-type codes are matched by exact value; they are not grouped numerically, so a
	''' range test such as value &gt;= JTPET would not isolate paraffin sub-types (JTRES is 4, JTNNP
	''' is 13).
	''' </summary>
	Public Const JTION As Integer = 3 '--V4.0
	Public Const JTSALT As Integer = 16

	Public Const JTCOND As Integer = 2 '--V4.0

	Public Const JTNORM As Integer = 1
	Public Const JTABST As Integer = 6
	'      paraffins
	Public Const JTPET As Integer = 12
	'      paraffin sub-types 
	Public Const JTRES As Integer = 4
	''' <summary>
	''' Paraffin sub-type codes are 4, 5, 7, 8, 13, 14 and 15, interleaved with the aromatic codes 9
	''' to 11, so group membership has to be tested value by value.
	''' </summary>
	Public Const JTASP As Integer = 5
	Public Const JTNPAR As Integer = 7
	Public Const JTNNP As Integer = 13
	Public Const JTNRES As Integer = 14
	Public Const JTNASP As Integer = 15
	Public Const JTISOP As Integer = 8
	'      aromatics
	Public Const JTAROM As Integer = 9
	'      aromatic sub-types
	Public Const JTARES As Integer = 10
	''' <summary>
	''' JTAQ and JTALC (17, 18) follow JTSALT (16) numerically even though they are listed in the
	''' aromatic group, so listing order says nothing about numeric order.
	''' </summary>
	Public Const JTAASP As Integer = 11
	Public Const JTAQ As Integer = 17
	Public Const JTALC As Integer = 18

	' values of ISUBTP - pure-component sub-type
	Public Const JTCBAC As Integer = 1

	''' <summary>
	''' Sub-type values overlap the component-type range (JTCBAC is 1 like JTNORM), so an ISUBTP
	''' value must not be compared with the component-type codes above.
	''' </summary>
	Public Const JTPOLR As Integer = 20
	Public Const JTSEG As Integer = 21
	Public Const JTDEP As Integer = 22
	Public Const JTCATI As Integer = 23
	Public Const JTANI As Integer = 24
	'      JTDEP = no BACK correlation (dependent-property var.)


	Public Const MF_MODE_VBTEXT As Integer = 1

	' MFSTR
	Public Const APPENV As String = "MFPSE43APP" ' Application Pathname
	Public Const USRENV As String = "MFPSE43USR" ' Userdata Directory
	Public Const CODIR As String = "MF_CODIR" 'Application Codirectory

	' Registry Access Constants
	Public Const gRegMainKey As Integer = &H80000001
	''' <summary>
	''' &amp;H80000001 and &amp;H80000002 are the standard Windows root handles HKEY_CURRENT_USER
	''' and HKEY_LOCAL_MACHINE, giving one per-user and one machine-wide root.
	''' </summary>
	Public Const gRegMachKey As Integer = &H80000002
	''' <summary>
	''' Both subkey paths end in a backslash, so a child name such as gRegPathsKey can be appended
	''' without adding a separator.
	''' </summary>
	Public Const gRegSubKey As String = "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\"
	'MultiflashPSE Subkey of v4.2
	Public Const gRegSubKey0 As String = "Software\Telbenix\MultiflashPSE\Version 4.2\GUI\"
	Public Const gRegPathsKey As String = "Paths"
	Public Const gRegInstallVal As String = "InstallLoc"
	Public Const gRegCapeOpenVal As String = "CapeOpen"
	Public Const gRegCaseFilesVal As String = "CaseFiles"
	Public Const gRegPropOutputKey As String = "PropertyOutput"




	'Help file name
	Public Const HELPFILE As String = "MFWin43.chm"
	Public Const HELPERRFILE As String = "MFErr43.chm"

	'----------------------------------------------------------------------
	' error messages are accumulated in the array SERMES(MF_MXERR) (see Modf12.for)
	'

	Public Const MF_SSERMES As Integer = 200
	'      MF_SSERMES = max length of one message in SERMES

	' values of JPRWFE and JPRWFC in Modf12.for
	Public Const JPRWFE As Integer = 5
	''' <summary>
	''' These plain integers must stay equal to the same-named values on the native side; a mismatch
	''' compiles cleanly and only shows at run time.
	''' </summary>
	Public Const JPRWFC As Integer = 8
	Public Const JPRCOP As Integer = 9

#If Not STANDINS Then
	Declare Sub AYNUMI Lib "MFPSE43.dll" Alias "_AYNUMI@0" ()
	'-----------------------------------------------------------------------

	Declare Sub AXGTST Lib "MFPSE43.dll" Alias "_AXGTST@32" (ByRef ist As Integer, ByRef Nc As Integer, ByRef Ic As Integer, ByRef Npd As Integer, ByRef Ipd As Integer, ByRef nerr As Integer, ByRef MXERR As Integer, ByRef Ierr As Integer)

	''' <summary>
	''' If the module constant DLARGE is passed here, VB passes a temporary copy, so any value the
	''' callee writes back is lost.
	''' </summary>
	Declare Sub AYNUMV Lib "MFPSE43.dll" Alias "_AYNUMV@4" (ByRef DLARGE As Double)
	Declare Sub MFLIQDP Lib "MFPSE43.dll" Alias "_MFLIQDP@20" (ByRef Tin As Double, ByRef Npts As Integer, ByRef Pres As Double, ByRef Liqamt As Double, ByRef OKL As Integer)
	Declare Sub MFPHES Lib "MFPSE43.dll" Alias "_MFPHES@24" (ByRef TEMP As Double, ByRef PRESS As Double, ByRef ISTATUS As Integer, ByRef NPTS As Integer, ByRef OKL As Integer, ByRef Solids As Integer)
	''' <summary>
	''' Declare strings marshal as ANSI by default; ByRef lets text written by the callee be copied
	''' back into the VB string, and N carries the buffer length in the hidden-length slot.
	''' </summary>
	Declare Function MFDEMS Lib "MFPSE43.dll" Alias "_MFDEMS@12" (ByRef IErr As Integer, ByRef Text As String, ByVal N As Integer) As Integer


	''' <summary>
	''' AYPCNK returns a text value in svalue and AYPCNR a Double in rvalue for the same nc, ic and
	''' JVALUE arguments; both take the nerr/MXERR/ierr triple.
	''' </summary>
	Declare Sub AYPCNK Lib "MFPSE43.dll" Alias "_AYPCNK@32" (ByRef nc As Integer, ByRef ic As Integer, ByRef JVALUE As Integer, ByRef svalue As String, ByVal lstr As Integer, ByRef nerr As Integer, ByRef MXERR As Integer, ByRef ierr As Integer)

	Declare Sub AYPCNR Lib "MFPSE43.dll" Alias "_AYPCNR@28" (ByRef nc As Integer, ByRef ic As Integer, ByRef JVALUE As Integer, ByRef rvalue As Double, ByRef nerr As Integer, ByRef MXERR As Integer, ByRef ierr As Integer)

	Declare Function MFEND Lib "MFPSE43.dll" Alias "_MFEND@0" () As Integer

	Declare Function MFDUN Lib "MFPSE43.dll" Alias "_MFDUN@16" (ByRef iprop As Integer, ByRef iosel As Integer, ByRef uname As String, ByVal N As Integer) As Integer

	'  MF-AFCMAT ANNOTATION - MFFILE - name of directory (and file root name)

	'      CHARACTER*(*) MFFILE  [IN] Directory name and Case name [path + CASENAME];

	' Modf10.for Subroutines

	Declare Function MFFILE Lib "MFPSE43.dll" Alias "_MFFILE@8" (ByRef Text As String, ByVal N As Integer) As Integer
	Declare Function MFIN Lib "MFPSE43.dll" Alias "_MFIN@8" (ByRef Text As String, ByVal Text_len As Integer) As Integer
	Declare Function MFOUT Lib "MFPSE43.dll" Alias "_MFOUT@8" (ByRef Text As String, ByVal Text_len As Integer) As Integer


	Declare Sub MFSERN Lib "MFPSE43.dll" Alias "_MFSERN@24" (ByRef SerNo As Integer, ByRef DSerNo As Integer, ByRef UserID As String, ByVal lStr As Integer, ByRef ExDate As Integer, ByRef CuDate As Integer)


	' CHARACTER*(*) password;
	' VALUE */
	' INTEGER*4       N
	' INTEGER*4       Ierr
	' INTEGER*4       IerrLS
	' CHARACTER*(*)   Emes
	' VALUE */
	' INTEGER*4       LMes

	Declare Sub MFSINI Lib "MFPSE43.dll" Alias "_MFSINI@24" (ByRef password As String, ByVal N As Integer, ByRef Ierr As Integer, ByRef IerrLS As Integer, ByRef Emes As String, ByVal p5 As Integer)

	Declare Function MFSTR2 Lib "MFPSE43.dll" Alias "_MFSTR2@20" (ByRef imode As Integer, ByRef Apath As String, ByVal N As Integer, ByRef Upath As String, ByVal p4 As Integer) As Integer

	Declare Sub MFTIRD Lib "MFPSE43.dll" Alias "_MFTIRD@16" (ByRef MFFile As String, ByVal lStr As Integer, ByRef MFTitl As String, ByVal p3 As Integer)

	Declare Sub MFVERS Lib "MFPSE43.dll" Alias "_MFVERS@16" (ByRef MFVers As String, ByVal lStr As Integer, ByRef MFDate As String, ByVal p3 As Integer)

	Declare Sub UNDK Lib "MFPSE43.dll" Alias "_UNDK@28" (ByRef iuk As String, ByVal lStr As Integer, ByRef ouk As String, ByVal p3 As Integer, ByRef avmw As Double, ByRef D As Double, ByRef Ierror As Integer)

	''' <summary>
	''' Exported as UNGTMW but declared as UNGTMW_MF, so VB callers must use the _MF name while the
	''' alias keeps the link to the export.
	''' </summary>
	Declare Sub UNGTMW_MF Lib "MFPSE43.dll" Alias "_UNGTMW@4" (ByRef amw As Double)

	''' <summary>
	''' UNF is the only unit routine here taking integer unit codes (IU, OU) instead of unit
	''' strings, and it takes a count NC alongside MW and F.
	''' </summary>
	Declare Sub UNF Lib "MFPSE43.dll" Alias "_UNF@32" (ByRef IU As Integer, ByRef OU As Integer, ByRef NC As Integer, ByRef MW As Double, ByRef F As Double, ByRef FTOT As Double, ByRef AVMW As Double, ByRef IERROR As Integer)

	Declare Sub UNHK Lib "MFPSE43.dll" Alias "_UNHK@28" (ByRef iuk As String, ByVal lStr As Integer, ByRef ouk As String, ByVal p3 As Integer, ByRef avmw As Double, ByRef D As Double, ByRef Ierror As Integer)

	Declare Sub UNP0 Lib "MFPSE43.dll" Alias "_UNP0@12" (ByRef uk As String, ByVal lStr As Integer, ByRef D As Double)

	Declare Sub UNPK Lib "MFPSE43.dll" Alias "_UNPK@24" (ByRef iuk As String, ByVal lStr As Integer, ByRef ouk As String, ByVal p3 As Integer, ByRef D As Double, ByRef Ierror As Integer)

	Declare Sub UNSK Lib "MFPSE43.dll" Alias "_UNSK@28" (ByRef iuk As String, ByVal lStr As Integer, ByRef ouk As String, ByVal p3 As Integer, ByRef avmw As Double, ByRef D As Double, ByRef Ierror As Integer)

	Declare Sub UNT0 Lib "MFPSE43.dll" Alias "_UNT0@12" (ByRef uk As String, ByVal lStr As Integer, ByRef D As Double)
	Declare Sub UNTK Lib "MFPSE43.dll" Alias "_UNTK@24" (ByRef iuk As String, ByVal lStr As Integer, ByRef ouk As String, ByVal p3 As Integer, ByRef D As Double, ByRef Ierror As Integer)

	Declare Sub UNUK Lib "MFPSE43.dll" Alias "_UNUK@24" (ByRef iuk As String, ByVal lStr As Integer, ByRef ouk As String, ByVal p3 As Integer, ByRef D As Double, ByRef Ierror As Integer)

	Declare Sub UNVK Lib "MFPSE43.dll" Alias "_UNVK@24" (ByRef iuk As String, ByVal lStr As Integer, ByRef ouk As String, ByVal p3 As Integer, ByRef Visc As Double, ByRef Ierror As Integer)

	Declare Sub WZDAYT Lib "MFPSE43.dll" Alias "_WZDAYT@12" (ByRef ndays As Integer, ByRef sDate As String, ByVal lStr As Integer)

	Declare Sub WZRTK0 Lib "MFPSE43.dll" Alias "_WZRTK0@28" (ByRef X As Double, ByRef L As Integer, ByRef M As Integer, ByRef Remove_zero As Integer, ByRef Text As String, ByVal lStr As Integer, ByRef ios As Integer)

	Declare Sub WZRTK1 Lib "MFPSE43.dll" Alias "_WZRTK1@20" (ByRef x As Double, ByRef L As Integer, ByRef Text As String, ByVal lStr As Integer, ByRef ios As Integer)

	Declare Sub WZRTK2 Lib "MFPSE43.dll" Alias "_WZRTK2@20" (ByRef x As Double, ByRef L As Integer, ByRef Text As String, ByVal lStr As Integer, ByRef ios As Integer)

	Declare Sub WZSMOX Lib "MFPSE43.dll" Alias "_WZSMOX@12" (ByRef id As Integer, ByRef iok As Integer, ByRef IErr As Integer)

	Declare Sub WZSPRX Lib "MFPSE43.dll" Alias "_WZSPRX@12" (ByRef id As Integer, ByRef iok As Integer, ByRef IErr As Integer)

	Declare Sub WZSDBP Lib "MFPSE43.dll" Alias "_WZSDBP@16" (ByRef Text As String, ByVal lStr As Integer, ByRef iok As Integer, ByRef IErr As Integer)

	''' <summary>
	''' Taken from a second library, shared with ERFATL_X; each of the two strings carries its own
	''' ByVal length, 8 slots × 4 = 32.
	''' </summary>
	Declare Sub MF_PVTSF_Convert Lib "MFL4332.dll" Alias "_MF_PVTSF_CONVERT@32" (ByRef inputfile As String, ByVal linput As Integer, ByRef mflfile As String, ByVal lmfl As Integer, ByRef opts As Integer, ByRef nerr As Integer, ByRef mxerr As Integer, ByRef ierr As Integer)

	''' <summary>
	''' Takes the same nerr/mxerr/ierr triple as the other calls plus an isfatal reference, so an
	''' error list from one call can be passed here unchanged.
	''' </summary>
	Declare Function ERFATL_X Lib "MFL4332.dll" Alias "_ERFATL_X@16" (ByRef nerr As Integer, ByRef mxerr As Integer, ByRef ierr As Integer, ByRef isfatal As Integer) As Integer

	Declare Sub MFASPHC Lib "MFBJ01.dll" Alias "_MFASPHC@24" (ByRef Tin As Double, ByRef Npts As Integer, ByRef Pres As Double, ByRef Liqamt As Double, ByRef Ipoints As Integer, ByRef OKL As Integer)
#End If

	'-----------------------------------------------------------------------

	Public unfs() As String = New String() {"", "mol", "kmol", "kg", "lb", "lbmol", "g"}
End Module
