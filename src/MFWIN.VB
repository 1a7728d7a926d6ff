Option Explicit On 
Option Strict On
Imports System.Runtime.CompilerServices
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Module MFWin

    Public DEBUG_MF As Boolean
    Public Const MULTIFLASH As String = "Multiflash"

    Public Const MAXBIPSETS As Integer = 11
    Public Const MAXCOMPS As Integer = 200
    Public Const MAXPD As Integer = 20
    Public Const MAXPHA As Integer = 7
    Public Const gMAXCOND As Integer = 5
    Public Const CONDNAMLEN As Integer = 8

    Public Const MID_HELP_CONTENTS As Integer = 1
    Public Const MID_HELP_ERRORS As Integer = 2
    Public Const MID_HELP_UPDATES As Integer = 7
    Public Const MID_HELP_ABOUT As Integer = 6

    Public Const EGA_HEIGHT As Integer = 7000

    Public Const EmptyString As String = vbNullString
    Public Const QM As String = """"
    Public Const COMMA As String = ","
    Public Const POINT As String = "."
    Public Const SCOLON As String = ";"
    Public Const SPACE1 As String = " "
    Public Const STAR As String = "*"

    Public gUnDefinedValue As Double
    Public gFluidTitle As String

    Public Const MF_MAXVBO As Integer = 300000
    Public MFOutputText As String
    Public MFBanner As String

    Public gbPointDSep As Boolean
    Public gbCommaDSep As Boolean
    Public bCommaDSep As Boolean

    Public FileModified As Boolean = False
    Private savedProb As String = ""

    Public ProblemFileName As String
    Public ProblemFileDefName As String
    Public ProblemFileSeqNo As Integer
    Public ProblemFileExtension As String

    Public Const NDBANK_MAX As Integer = 6
    Public Const OWNINFODATA As String = "OwnInfodata"
    Public NDBANK As Integer
    Public DBank(NDBANK_MAX) As String
    Public DBankDescription(NDBANK_MAX) As String
    Public DBankT(NDBANK_MAX) As String
    Public DBankCheckName(NDBANK_MAX) As String
    Public DBankEnabled(NDBANK_MAX) As Boolean
    Public PF_DBank As Integer
    Public UDef_DBank As Integer
    Public UDef_Comp As Integer

    Public Const NPVTANAL As Integer = 2
    Public PVTAnalDescription(NPVTANAL) As String

    Public DataSourceFluid As String
    Public DataSourceCondensed As String
    Public DataSourceIndex As Integer

    Public ncomp As Integer
    Public ncurrcomp As Integer
    Public CompRowsMax As Integer
    Public RowHeight As Double
    Public UnitAmount As String
    Public CompAmount(MAXCOMPS) As String
    Public AmountValid(MAXCOMPS) As Boolean
    Public CompName(MAXCOMPS) As String
    Public CompNameValid(MAXCOMPS) As Boolean
    Public CompType(MAXCOMPS) As String
    Public CompDBIndex(MAXCOMPS) As Integer

    Public Const CT_FLUID As String = "Fluid component"
    Public Const CT_PETFRAC As String = "Petroleum fraction"
    Public Const CT_ION As String = "Ion"
    Public Const CT_COND As String = "Condensed / solid"
    Public Const CT_NORMAL As String = "Normal"
    Public Const CT_ASPHALTENE As String = "Asphaltene"
    Public Const CT_RESIN As String = "Resin"
    Public Const CT_NPARAFFIN As String = "N-paraffin"
    Public Const CT_NNPARAFFIN As String = "Non-n-paraffin"
    Public Const CT_NNPASPHALTENE As String = "Asphaltene(non-normal)"
    Public Const CT_NNPRESIN As String = "Resin(non-normal)"
    Public Const CT_USER As String = "User-defined"

    Public Const ST_ALL As Integer = 0
    Public Const ST_NAME As Integer = 1
    Public Const ST_SYNONYM As Integer = 2
    Public Const ST_FORMULA As Integer = 3
    Public Const ST_STRING As Integer = 4

    Public Const TCOND_INDEX As Integer = 0
    Public Const PCOND_INDEX As Integer = 1
    Public Const VCOND_INDEX As Integer = 2
    Public Const HCOND_INDEX As Integer = 3
    Public Const SCOND_INDEX As Integer = 4
    Public Const UCOND_INDEX As Integer = 5
    Public gCondName(gMAXCOND) As String
    Public gCondValue(gMAXCOND) As String
    Public gCondUnit(gMAXCOND) As String
    Public gCondValid(gMAXCOND) As Boolean

    Public gNPD As Integer
    Public StreamTypePDs As String
    Public CurrentActiveStrType As String
    Public gPDName(MAXPD) As String
    Public gPDPhaseType(MAXPD) As String
    Public gPDKeyComp(MAXPD) As String
    Public gPDFugModName(MAXPD) As String
    Public gPDHydType(MAXPD) As String
    Public gPDDefinition(MAXPD) As String
    Public gPDViscModName(MAXPD) As String
    Public gPDThermModName(MAXPD) As String
    Public gPDSTModName(MAXPD) As String

    Public NBIPsets As Integer
    Public BIPsetNames(MAXBIPSETS) As String
    Public NRTL As Boolean
    Public Multiplicity As Integer
    Public BipId As String
    Public BipFunc As Integer
    Public BipUnit As Integer
    Private Const BipEOS As Integer = 1
    Public gBIPSData(,) As String
    Public gNRTLData(,) As String

    Public Const gNFPFFBasis As Integer = 8
    Public Const gNFPFFSolnType As Integer = 5
    Public gFPFFBasisName(gNFPFFBasis) As String
    Public gFPFFSolnType(gNFPFFSolnType) As String
    Public Const gBasisMole As Integer = 1
    Public Const gBasisMass As Integer = 2
    Public Const gBasisVolF As Integer = 3
    Public Const gBasisNuc As Integer = 4
    Public Const gBasisH As Integer = 5
    Public Const gBasisS As Integer = 6
    Public Const gBasisV As Integer = 7
    Public Const gBasisU As Integer = 8

    Public gNLiqFugModel As Integer
    Public gLiqFugacityModel(MAXPD) As String

    Public Const NPRUNIT As Integer = 10
    Public Const MAXUNITS As Integer = 14
    Public Const A_UINDEX As Integer = 1
    Public Const T_UINDEX As Integer = 2
    Public Const P_UINDEX As Integer = 3
    Public Const V_UINDEX As Integer = 4
    Public Const H_UINDEX As Integer = 5
    Public Const S_UINDEX As Integer = 6
    Public Const VI_UINDEX As Integer = 7
    Public Const TC_UINDEX As Integer = 8
    Public Const ST_UINDEX As Integer = 9
    Public Const DC_UINDEX As Integer = 10
    Public PropUnitName(NPRUNIT) As String
    Public ChangePropUnit(NPRUNIT) As String
    Public InUnit(NPRUNIT) As String
    Public OutUnit(NPRUNIT) As String
    Public PreferInUnit(NPRUNIT) As String
    Public PreferOutUnit(NPRUNIT) As String
    Public UNames(MAXUNITS, NPRUNIT) As String
    Public NUnits(NPRUNIT) As Integer

    Public OCompDisp As Integer
    Public OHDatum As Integer
    Public OSDatum As Integer
    Public PreferOCompDisp As Integer
    Public PreferOHDatum As Integer
    Public PreferOSDatum As Integer
    Public Const OCD_FRACTIONS As Integer = 0
    Public Const OCD_AMOUNTS As Integer = 1
    Public Const OHD_COMPOUND As Integer = 0
    Public Const OHD_ELEMENTS As Integer = 1
    Public Const OSD_COMPOUND As Integer = 0
    Public Const OSD_ELEMENTS As Integer = 1
    Public Const OSD_STANDARD As Integer = 2

    Public Const gRegModelKEY As String = "Software\Telbenix\MultiflashPSE\Version 4.3\GUI\Models\"
    Public gPreferModelCtr As Integer
    Public gLoadPreferredModel As Boolean
    Public Const gMAXMODELPREFECONTROLS As Integer = 17
    Public gPreferModelEntryName(gMAXMODELPREFECONTROLS) As String
    Public gPreferModelEntryValue(gMAXMODELPREFECONTROLS) As String

    Public Const IDG_MODEL As Integer = 1
    Public Const LKP_MODEL As Integer = 4
    Public Const IDL_MODEL As Integer = 5
    Public Const UNF_MODEL As Integer = 6
    Public Const UNQ_MODEL As Integer = 7
    Public Const WIL_MODEL As Integer = 8
    Public Const NRTL_MODEL As Integer = 9
    Public Const HYD_MODEL As Integer = 11
    Public Const FRZ_MODEL As Integer = 13
    Public Const PRA_MODEL As Integer = 16
    Public Const RKSA_MODEL As Integer = 17
    Public Const COUT_MODEL As Integer = 25
    Public Const ASSOC_MODEL As Integer = 26
    Public Const CSM_MODEL As Integer = 27
    Public Const LRE_MODEL As Integer = 32
    Public Const ASP_MODEL As Integer = 33
    Public Const HOC_MODEL As Integer = 34
    Public Const BWRS_MODEL As Integer = 35
    Public Const UNFA_MODEL As Integer = 37
    Public Const SAFT_MODEL As Integer = 42
    Public Const REG_MODEL As Integer = 43
    Public Const IAPWS95_MODEL As Integer = 44
    Public Const CO2_MODEL As Integer = 47
    Public Const ZJ_MODEL As Integer = 51

    Public Const NTDepProp As Integer = 14
    Public TDepPureCompPropNames(NTDepProp) As String
    Public TDepPureCompPropCodes(NTDepProp) As String

    Public TppX As Integer
    Public TppY As Integer

    Public ResultsFileName As String
    Public ResultsFileDefName As String
    Public ResultsFileSeqNo As Integer
    Public ResultsFileExtension As String
    Public OlgaFileDefName As String
    Public OlgaFileSeqNo As Integer
    Public OlgaFileExtension As String
    Public OlgaHydrateFileDefName As String
    Public OlgaHydrateFileSeqNo As Integer
    Public OlgaHydrateFileExtension As String
    Public OlgaWaxFileDefName As String
    Public OlgaWaxFileSeqNo As Integer
    Public OlgaWaxFileExtension As String
    Public PipesimFileDefName As String
    Public PipesimFileSeqNo As Integer
    Public PipesimFileExtension As String
    Public ProsperFileDefName As String
    Public ProsperFileSeqNo As Integer
    Public ProsperFileExtension As String

    Public grPHENVYaxisData() As Double
    Public grPHENVXaxisData() As Double
    Public grPHENVSpecialPoint() As String
    Public grPHENVYaxisExpData() As Double
    Public grPHENVXaxisExpData() As Double
    Public ctr_press As Integer
    Public DeletedPlot As Integer
    Public newPoints As Integer
    Public gPhEnvGraphPresent As Boolean

    Public ButtonPressed As Integer
    Public Const PHENV_REDISPLAY As Integer = 0
    Public Const PHENV_PLOT As Integer = 1
    Public Const PHENV_AUTOPLOT As Integer = 2
    Public Const PHENV_UNITS As Integer = 3
    Public Const PHENV_NONE As Integer = 4

    Public Const PHENV_ADDEXPDATA As Integer = 5

    Public Const WAXPCURVE As Integer = 6

    Public Const LIQ_DROPOUT_CURVE As Integer = 7

    Public Const ASPHALTENEPCURVE As Integer = 8

    Public mIsError As Boolean
    Private Const MFLogFileBaseName As String = "mflash"
    Private Const MFLogFileName As String = "mflash.log"
    Public MFLogFile As String
    Public MFLogFileNo As Integer
    Public MFLogFileOK As Boolean

    Public MFFile_dir As String
    Public MFapp_path As String
    Public MFConfigFile As String
    Public FileFromCmdLine As String
    Public SaveProblemOnExit As Boolean
    Public ExcelMode As Boolean
    Public COEditMode As Boolean
    Public COMThermoMode As Boolean
    Public FileFromMenuList As String
    Public HelpFilePath As String
    Public HelpErrFilePath As String

    Public COPP_Env As String
    Public COPP_Dir As String
    Public COPP_FileName As String
    Public COPP_DefName As String
    Public COPP_SeqNo As Integer

    Public Const lvbcrlf As Integer = 2
    Public Const EM_SETREADONLY As Decimal = 1055

    Public lUnused As Integer
    Public rtnValue As Boolean
    Public ClearOptionSelected As Boolean

    Public MFDLLAlreadyLoaded As Boolean

    Public Const PHENV_TEMPERATURE As String = "Temperature"
    Public Const PHENV_PRESSURE As String = "Pressure"
    Public Const PHENV_VOLUME As String = "Volume"
    Public Const PHENV_ENTHALPY As String = "Enthalpy"
    Public Const PHENV_ENTROPY As String = "Entropy"
    Public Const PHENV_INTENERGY As String = "Internal Energy"

    Private CTPassWord As String

    Public Const TEMPERATURE As String = "Temperature"
    Public Const PRESSURE As String = "Pressure"
    Public Const VISCOSITY As String = "Total fluid viscosity"
    Public Const VISCOSITYSTO As String = "Stock tank oil viscosity"
    Public Const BUBBLEPOINT As String = "Bubble Point"
    Public Const DEWPOINT As String = "Dew Point"
    Public Const WAXPC As String = "Wax Data"
    Public Const DENSITYVOLUME As String = "Density/Volume"
    Public ctr_Points(500) As Integer
    Public gDenVolUnit As String
    Public gWFECalc As Boolean
    Public Global_usrSaltModel As Integer = 0

    Public Const SM_CYVSCROLL As Integer = 20
    Public Const SM_CXBORDER As Integer = 5

    Public gFontName As String = "Lucida Console"
    Public gBackColor As Integer = 16777215
    Public gForeColor As Integer = 0
    Public gFontSize As Integer = 10
    Public gFontBold As Integer = 0
    Public gFontItalic As Integer = 0
    Public gFontUnderline As Integer = 0
    Public gFontStrikethru As Integer = 0
    Public gMaxCols As Integer = 10
    Public gShowColHeaders As Long = -1
    Public gColHeadersAutoText As Integer = 0
    Public gShowRowHeaders As Integer = 0
    Public gRowHeadersAutoText As Integer = 0
    Public gAllowUserToResizeCol As Boolean = True
    Public gAllowUserToResizeRow As Boolean = True
    Public gShowHorizGrid As FarPoint.Win.Spread.GridLineType = Nothing
    Public gShowVertGrid As FarPoint.Win.Spread.GridLineType = Nothing
    Public Const gBIPSDEFAULTCOLWIDTH As Integer = 93
    Public gUpdateModels As Boolean
    Public gCalledFrom As Object

    Public ctr_waxpoints As Integer
    Public ctr_WaxPCurvpoints(500) As Integer
    Public grWaxPCurveYaxisData() As Object
    Public grWaxPCurveXaxisData() As Object
    Public grPressValPlot As String
    Public grPressUnitPlot As String

    Public Const gPPOUT_PHASEAMOUNT As String = "PhaseAmount"
    Public Const gPPOUT_PHASEAMOUNTIndex As Integer = 0
    Public Const gPPOUT_VOLHSGU As String = "VolHSGU"
    Public Const gPPOUT_VOLHSGUIndex As Integer = 1
    Public Const gPPOUT_CPCVSS As String = "CPCvSS"
    Public Const gPPOUT_CPCVSSIndex As Integer = 2
    Public Const gPPOUT_FUGCO As String = "Fugacity"
    Public Const gPPOUT_FUGCOIndex As Integer = 3
    Public Const gPPOUT_ACTCO As String = "Activity"
    Public Const gPPOUT_ACTCOIndex As Integer = 4
    Public Const gPPOUT_VISC As String = "Viscosity"
    Public Const gPPOUT_VISCIndex As Integer = 5
    Public Const gPPOUT_TCOND As String = "TConductivity"
    Public Const gPPOUT_TCONDIndex As Integer = 6
    Public Const gPPOUT_STENSION As String = "STension"
    Public Const gPPOUT_STENSIONIndex As Integer = 7
    Public Const gPPOUT_DIFF As String = "DiffusionCoeff"
    Public Const gPPOUT_DIFFIndex As Integer = 8
    Public Const gMaxPropOutCat As Integer = 8
    Public gPPOutputCatPref(gMaxPropOutCat) As Integer
    Public gPPOutputCat(gMaxPropOutCat) As Integer
    Public Const gPPOUT_CODE_ACTIVITY As String = "A"
    Public Const gPPOUT_CODE_FUGACITY As String = "F"
    Public Const gPPOUT_CODE_DIFFCOEFF As String = "D"
    Public Const gPPOUT_CODE_VISCOSITY As String = "V"
    Public Const gPPOUT_CODE_TCONDUCT As String = "C"
    Public Const gPPOUT_CODE_STENSION As String = "S"

    Public Const gCARN_Water As String = "007732-18-5"
    Public gCaseFileLoaded As Boolean

    Public Const BIF_STATUSTEXT As Integer = 4
    Public Const BIF_RETURNONLYFSDIRS As Short = 1
    Public Const BIF_DONTGOBELOWDOMAIN As Short = 2
    Public Const MAX_PATH As Short = 260
    Public Const WM_USER As Integer = 1024
    Public Const BFFM_INITIALIZED As Short = 1
    Public Const BFFM_SELCHANGED As Short = 2
    Public Const BFFM_SETSTATUSTEXT As Decimal = 1124
    Public Const BFFM_SETSELECTION As Decimal = 1126
    Public gCurrDirectory As String
    Public gCalledOptFrom As Object
    Public Const gMAXTICKS As Short = 20
    Public Const MODEL_PREFERENCES As String = "Models Preferences"
    Public Const SC_CLOSEARG As Integer = 61536
    Public Const WM_SYSCOMMAND As Integer = 274
    Public IsFPSFormDisposed As Boolean

    Public Const MAXPTS As Integer = 50
    Public ctr_LiqDropOutPts As Integer
    Public grLiqDropOutTCurveYaxisData(MAXPTS) As Double
    Public grLiqDropOutTCurveXaxisData(MAXPTS) As Double
    Public ctr_LiqDropOutTPts(500) As Integer
    Public ctr_asphaltenepoints As Integer
    Public ctr_asphaltenePCurvepoints(500) As Integer
    Public grAsphaltenePCurveYaxisData(MAXPTS) As Double
    Public grAsphaltenePCurveXaxisData(MAXPTS) As Double
    Public grAsphaltenePCurveIPData(MAXPTS) As Integer
    Public grTempValPlot As String
    Public grTempUnitPlot As String

#If Not STANDINS Then
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As String) As Integer
    Public Declare Function GetSystemMetrics Lib "user32" (ByVal nIndex As Integer) As Integer
    Public Declare Function SHBrowseForFolder Lib "shell32" (ByRef lpbi As BrowseInfo) As Integer
    Public Declare Function SHGetPathFromIDList Lib "shell32" (ByVal pidList As Integer, ByVal lpBuffer As String) As Integer
#End If

    Public Sub ApplicationStartup()
        Dim CmdArgs(3) As String
        DEBUG_MF = False
        My.Forms.frmMFSplash.Show()
        My.Forms.frmMFSplash.Refresh()
        If VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) < EGA_HEIGHT Then
            MsgBox("Screen resolution is too low to run Multiflash", MsgBoxStyle.Critical, MULTIFLASH)
            End
        End If
        Dim ArgIdx, NumArgs As Integer
        GetCommandLineArgs(3, NumArgs, CmdArgs)
        SaveProblemOnExit = False
        COEditMode = False
        ExcelMode = False
        COMThermoMode = False
        CTPassWord = vbNullString
        If NumArgs > 0 Then
            For ArgIdx = 1 To NumArgs
                If Mid(CmdArgs(ArgIdx), 1, 1) <> "/" Then
                    FileFromCmdLine = CmdArgs(ArgIdx)
                Else
                    Select Case CmdArgs(ArgIdx)
                        Case "/Save_Problem_On_Exit"
                            SaveProblemOnExit = True
                        Case "/Excel"
                            ExcelMode = True
                            CTPassWord = "SKED"
                        Case "/CAPEOPEN"
                            COEditMode = True
                            CTPassWord = "SKED"
                            SaveProblemOnExit = True
                        Case "/DEBUG"
                            DEBUG_MF = True
                        Case Else
                            If InStr(CmdArgs(ArgIdx), "/US") = 1 Then
                                CTPassWord = "SKED"
                                COMThermoMode = True
                            End If
                    End Select
                End If
            Next ArgIdx
        End If
    End Sub

    Public ReadOnly Property MF_INT_VERS() As String
        Get
            Dim AppVersion As System.Version = My.Application.Info.Version
            Return String.Format("{0}.{1:0}.{2:00}", AppVersion.Major, AppVersion.Minor, AppVersion.Build)
        End Get
    End Property

    Public Sub InitialiseMFGUIGlobals()
        MFDLLAlreadyLoaded = False
        Dim i As Integer
        Dim HalfText As String
        Dim HalfValue As Double = 0.5
        HalfText = CStr(HalfValue)
        i = InStr(HalfText, ",")
        gbCommaDSep = Not (i = 0)
        gbPointDSep = Not gbCommaDSep
        bCommaDSep = gbCommaDSep
        TppX = CInt(VB6.TwipsPerPixelX())
        TppY = CInt(VB6.TwipsPerPixelY())

        PropUnitName(2) = "TEMPERATURE"
        PropUnitName(3) = "PRESSURE"
        PropUnitName(5) = "ENTHALPY"
        PropUnitName(6) = "ENTROPY"
        PropUnitName(4) = "DENSITY"
        PropUnitName(1) = "AMOUNTS"
        PropUnitName(7) = "VISCOSITY"
        PropUnitName(8) = "THERMAL CONDUCTIVITY"
        PropUnitName(9) = "SURFACE TENSION"
        PropUnitName(10) = "DIFFUSION COEFFICIENTS"
        ChangePropUnit(1) = PropUnitName(1)
        ChangePropUnit(2) = PropUnitName(2)
        ChangePropUnit(3) = PropUnitName(3)
        ChangePropUnit(4) = PropUnitName(4)
        ChangePropUnit(5) = PropUnitName(5)
        ChangePropUnit(6) = PropUnitName(6)
        ChangePropUnit(7) = PropUnitName(7)
        ChangePropUnit(8) = "THCOND"
        ChangePropUnit(9) = "SURTEN"
        ChangePropUnit(10) = "DIFFUSION"

        gCondName(0) = "temperature"
        gCondName(1) = "pressure"
        gCondName(2) = "density"
        gCondName(3) = "enthalpy"
        gCondName(4) = "entropy"
        gCondName(5) = "internal energy"

        OCompDisp = 0

        ProblemFileName = vbNullString
        ProblemFileDefName = "MFProb"
        ProblemFileSeqNo = 0
        ProblemFileExtension = "mfl"
        COPP_Dir = vbNullString
        COPP_FileName = vbNullString
        COPP_DefName = "MFCOPP"
        COPP_SeqNo = 0
        ResultsFileName = vbNullString
        ResultsFileDefName = "MFRes"
        ResultsFileSeqNo = 0
        ResultsFileExtension = "out"
        OlgaFileDefName = "MFOlga"
        OlgaFileSeqNo = 0
        OlgaFileExtension = "tab"
        OlgaHydrateFileDefName = "MFOlgaHyd"
        OlgaHydrateFileSeqNo = 0
        OlgaHydrateFileExtension = "hyd"
        OlgaWaxFileDefName = "MFOlgaWax"
        OlgaWaxFileSeqNo = 0
        OlgaWaxFileExtension = "wax"
        PipesimFileDefName = "MFPSim"
        PipesimFileSeqNo = 0
        PipesimFileExtension = "pvt"
        ProsperFileDefName = "MFPros"
        ProsperFileSeqNo = 0
        ProsperFileExtension = "pvt"
        FileFromMenuList = vbNullString

        DataSourceIndex = 0
        DBankDescription(1) = "Telbenix fluids databank (Infodata)"
        DBank(1) = "INFODATA"
        DBankT(1) = CT_FLUID
        DBankCheckName(1) = "Infodata"
        DBankEnabled(1) = True
        DBankDescription(2) = "DIPPR databank"
        DBank(2) = "DIPPR INFODATA"
        DBankT(2) = CT_FLUID
        DBankCheckName(2) = "DIPPR"
        DBankEnabled(2) = False
        DBankDescription(3) = "User own databank - Infodata format"
        DBank(3) = OWNINFODATA
        DBankT(3) = CT_FLUID
        DBankCheckName(3) = "Infodata"
        DBankEnabled(3) = True
        UDef_DBank = 3
        DBankDescription(4) = "Telbenix condensed components databank"
        DBank(4) = "INFOCOND"
        DBankT(4) = CT_COND
        DBankCheckName(4) = "Infocond"
        DBankEnabled(4) = False
        DBankDescription(5) = "User-defined component"
        DBank(5) = vbNullString
        DBankT(5) = CT_USER
        DBankCheckName(5) = vbNullString
        DBankEnabled(5) = True
        UDef_Comp = 5
        DBankDescription(6) = "Telbenix petroleum fractions correlations"
        DBank(6) = "INFOCHAR"
        DBankT(6) = CT_PETFRAC
        DBankCheckName(6) = vbNullString
        DBankEnabled(6) = True
        PF_DBank = 6
        NDBANK = 6

        PVTAnalDescription(1) = "Original method (Infoanal1)"
        PVTAnalDescription(2) = "Revised method (Infoanal2)"

        gFPFFBasisName(1) = "Mole Fraction"
        gFPFFBasisName(2) = "Mass Fraction"
        gFPFFBasisName(3) = "Volume Fraction"
        gFPFFBasisName(4) = "Nucleation"
        gFPFFBasisName(5) = "Enthalpy"
        gFPFFBasisName(6) = "Entropy"
        gFPFFBasisName(7) = "Volume"
        gFPFFBasisName(8) = "Internal energy"

        gFPFFSolnType(0) = "Normal"
        gFPFFSolnType(1) = "Lower normal"
        gFPFFSolnType(2) = "Upper retrograde"
        gFPFFSolnType(3) = "Upper normal"
        gFPFFSolnType(4) = "Lower retrograde"
        gFPFFSolnType(5) = "Unspecified"

        TDepPureCompPropNames(1) = "Perfect gas heat capacity Cp"
        TDepPureCompPropNames(2) = "Vapour pressure"
        TDepPureCompPropNames(3) = "Enthapy change on evaporation (latent heat)"
        TDepPureCompPropNames(4) = "Saturated liquid density"
        TDepPureCompPropNames(5) = "Saturated liquid viscosity"
        TDepPureCompPropNames(6) = "Vapour viscosity (low pressure)"
        TDepPureCompPropNames(7) = "Saturated liquid thermal conductivity"
        TDepPureCompPropNames(8) = "Vapour thermal conductivity (low pressure)"
        TDepPureCompPropNames(9) = "Saturated liquid surface tension"
        TDepPureCompPropNames(10) = "Saturated liquid heat capacity Cp"
        TDepPureCompPropNames(11) = "Solid density (atmospheric pressure)"
        TDepPureCompPropNames(12) = "Solid heat capacity Cp (atmospheric pressure)"
        TDepPureCompPropNames(13) = "Second virial coefficient"
        TDepPureCompPropNames(14) = "Relative permittivity (dielectric constant)"
        TDepPureCompPropCodes(1) = "CPIDEAL"
        TDepPureCompPropCodes(2) = "PSAT"
        TDepPureCompPropCodes(3) = "HVAP"
        TDepPureCompPropCodes(4) = "LDENS"
        TDepPureCompPropCodes(5) = "LVISC"
        TDepPureCompPropCodes(6) = "VVISC"
        TDepPureCompPropCodes(7) = "LTHCOND"
        TDepPureCompPropCodes(8) = "VTHCOND"
        TDepPureCompPropCodes(9) = "STENSION"
        TDepPureCompPropCodes(10) = "CPLIQUID"
        TDepPureCompPropCodes(11) = "SDENS"
        TDepPureCompPropCodes(12) = "CPSOLID"
        TDepPureCompPropCodes(13) = "VIRIALCOEFF"
        TDepPureCompPropCodes(14) = "DIELECTRIC"

        HelpFilePath = vbNullString
        HelpErrFilePath = vbNullString
        gWFECalc = False
        gCaseFileLoaded = False

        gPreferModelCtr = 0
        gLoadPreferredModel = False
        For i = 1 To gMAXMODELPREFECONTROLS
            gPreferModelEntryName(i) = ""
            gPreferModelEntryValue(i) = ""
        Next i

        gPhEnvGraphPresent = False
    End Sub

    Public Sub InitialiseMFGUIConditions()
        ncomp = 0
        ncurrcomp = 0
        gNPD = 0
        Dim i As Integer
        For i = 0 To gMAXCOND
            gCondValid(i) = True
        Next i
    End Sub

End Module
