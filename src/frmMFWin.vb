' Declares the main window's state and the fixed names it uses for stored settings: section
' prefixes and value names for window placement, recent files, units, page setup and grid
' appearance. It also declares Win32 imports that read and change a window's style and system
' menu. Fields hold state such as the current row, a print page counter, a text reader and a
' closing flag. The form's other partial parts use these declarations.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmMFWin
	Inherits System.Windows.Forms.Form

	Public WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
	Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
	''' <summary>
	''' A VB6 compatibility control array, so the popup menu's items can be reached by index, as VB6
	''' menu arrays were.
	''' </summary>
	Public WithEvents mnuPopupItem As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
	Public WithEvents PopUpMenu As System.Windows.Forms.ContextMenuStrip
	Public WithEvents PrintDocument As System.Drawing.Printing.PrintDocument

	Private Const mfilekey As String = "File"
	Private Const MAXFILESTOBEDISPLAYED As Integer = 9
	
	Private mToolBarClicked As Boolean

	Private Const MAXFORM As Integer = 40

	Private mCurrentRow As Integer

    Private mPrintPageCount As Integer

	''' <summary>
	''' Each section name ends in a backslash, ready to have a value name such as MFTop appended.
	''' </summary>
	Private Const mAPPSIZE As String = "AppSize\"
	Private Const mRECENTFILELIST As String = "RecentFileList\"
	Private Const mUNITS As String = "Units\"
	Private Const mMAINWINDOW As String = "MainWindow\"
	Private Const mPAGESETUP As String = "PageSetup\"
	
	Private Const mMF_MAIN_WINDOW_TOP As String = "MFTop"
	Private Const mMF_MAIN_WINDOW_LEFT As String = "MFLeft"
	Private Const mMF_MAIN_WINDOW_WIDTH As String = "MFWidth"
	Private Const mMF_MAIN_WINDOW_HEIGHT As String = "MFHeight"
	Private Const mMF_MAIN_WINDOW_WINDOWSTATE As String = "MFWindowState"
	
	Private Const mDefHt As Integer = 547
	Private Const mDefWi As Integer = 722
	
	''' <summary>
	''' Underscore-led suffixes that keep the input-unit and output-unit preferences apart.
	''' </summary>
	Private Const mPREFERINPUT As String = "_InUnit"
	Private Const mPREFEROUTPUT As String = "_OutUnit"
	
	Private Const mFONTNAME As String = "FontName"
	Private Const mBACKCOLOR As String = "BackColor"
	Private Const mFORECOLOR As String = "ForeColor"
	Private Const mFONTSIZE As String = "FontSize"
	Private Const mFONTBOLD As String = "FontBold"
	Private Const mFONTITALIC As String = "FontItalic"
	Private Const mFONTUNDERLINE As String = "FontUnderline"
	Private Const mFONTSTRIKETHRU As String = "FontStrikethru"
	Private Const mMAXCOLS As String = "MaxCols"
	Private Const mSHOWCOLHEADERS As String = "ShowColHeaders"
	Private Const mCOLHEADERSTEXT As String = "ColHeadersText"
	Private Const mSHOWROWHEADERS As String = "ShowRowHeaders"
	Private Const mROWHEADERSTEXT As String = "RowHeadersText"
	Private Const mALLOWUSERTORESIZE As String = "AllowUserToResize"
	Private Const mALLOWUSERTORESIZEROW As String = "AllowUserToResizeRow"
	Private Const mALLOWUSERTORESIZECOL As String = "AllowUserToResizeColumn"
	Private Const mSHOWHORIZGRID As String = "ShowHorizGrid"
	Private Const mSHOWVERTGRID As String = "ShowVertGrid"
	Private Const mORIENTATION As String = "Orientation"
	Private Const mSCALINGMETHOD As String = "ScalingMethod"
	Private Const mZOOMFACTOR As String = "ZoomFactor"
	Private Const mBESTFITPAGESWIDE As String = "BestFitPagesWide"
	Private Const mBESTFITPAGESTALL As String = "BestFitPagesTall"
	Private Const mFIRSTPAGENUMBER As String = "FirstPageNumber"
	
	Private Const mTOPMARGIN As String = "TopMargin"
	Private Const mLEFTMARGIN As String = "LeftMargin"
	Private Const mRIGHTMARGIN As String = "RightMargin"
	Private Const mBOTTOMMARGIN As String = "BottomMargin"
	Private Const mCENTERONPAGEH As String = "CenterOnPageH"
	Private Const mCENTERONPAGEV As String = "CenterOnPageV"
	
	Private mAmountValid As Boolean
	Public mSpreadCurrPosition As Integer
	
#If Not STANDINS Then
	''' <summary>
	''' Compiled only when the STANDINS symbol is not defined. These calls read and replace a
	''' window's style bits and remove items from its system menu.
	''' </summary>
	Private Declare Function SetWindowLong Lib "user32.dll"  Alias "SetWindowLongA"(ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwnewlong As Integer) As Integer
	Private Declare Function GetWindowLong Lib "user32.dll"  Alias "GetWindowLongA"(ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer
	Private Declare Function GetSystemMenu Lib "user32.dll" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
	Private Declare Function DeleteMenu Lib "user32.dll" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
#End If
	
	''' <summary>
	''' Standard Win32 values: 61472 is SC_MINIMIZE (0xF020) and 61536 is SC_CLOSE (0xF060).
	''' GWL_STYLE of -16 selects the style slot for GetWindowLong and SetWindowLong.
	''' </summary>
	Private Const SC_MINIMIZE As Integer = 61472
	Private Const GWL_STYLE As Integer = (- 16)
	Private Const SC_CLOSE As Integer = 61536
	
	''' <summary>
	''' With MF_BYCOMMAND (zero), DeleteMenu reads nPosition as a command ID such as SC_CLOSE rather
	''' than as a position in the menu.
	''' </summary>
	Private Const MF_BYCOMMAND As Integer = &H0S
	
	''' <summary>
	''' Four distinct codes, 1 through 4, so a single integer can tell these cases apart.
	''' </summary>
	Private Const FSProblem As Integer = 1
	Private Const FSProblemAs As Integer = 2
	Private Const FSCOPPackage As Integer = 3
	Private Const FSResults As Integer = 4
	
	Private mMFRes_Dir As String
	Private mFluidCommentOld As String
	Private mExTextBox As System.Windows.Forms.TextBox
	
	Private IsMFClosing As Boolean
	Private streamToPrint As System.IO.StreamReader
End Class
