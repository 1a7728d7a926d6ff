Partial Friend Class frmMFWin
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents mnuPVTSim As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _mnuRecentlyUsedFile_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuRecentlyUsedFile_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuRecentlyUsedFile_3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuRecentlyUsedFile_4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuRecentlyUsedFile_5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuRecentlyUsedFile_6 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuRecentlyUsedFile_7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuRecentlyUsedFile_8 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuEditItem_5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDelump As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCalcPhaseEnvelopeforSolids As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCalcLiquidDropCurve As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCalcAsphaltenePrecipitationCurve As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuReidVP As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuHelpSelection_7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fpsOutput As FarPoint.Win.Spread.FpSpread
    Public WithEvents fpsOutput_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents fpsComposition As FarPoint.Win.Spread.FpSpread
    Public WithEvents fpsComposition_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ID_OPEN As System.Windows.Forms.ToolStripButton
    Public WithEvents ID_SAVE As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ID_PRINT As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ID_CUT As System.Windows.Forms.ToolStripButton
    Public WithEvents ID_COPY As System.Windows.Forms.ToolStripButton
    Public WithEvents ID_PASTE As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents TDew_Retro As System.Windows.Forms.ToolStripButton
    Public WithEvents LDC As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ASPHPC As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents PhEnvSolids As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ID_Delump As System.Windows.Forms.ToolStripButton
    Public WithEvents _mnuPopupItem_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuPopupItem_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuPopupItem_3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuPopupItem_4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuPopupItem_5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuPopupItem_7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuPopupItem_8 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuPopupItem_9 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuPopupItem_11 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuPopupItem_13 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuPopupItem_14 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuPopupItem_15 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuPopupItem_16 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuPopupItem_1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _mnuPopupItem_6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _mnuPopupItem_10 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _mnuPopupItem_12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents cdbFont As System.Windows.Forms.FontDialog
    Public WithEvents cdbColor As System.Windows.Forms.ColorDialog
    Public WithEvents cdbFileOpen As System.Windows.Forms.OpenFileDialog
    Public WithEvents cdbFileSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents cdbFilePrint As System.Windows.Forms.PrintDialog
    Public WithEvents cdbPageSetup As System.Windows.Forms.PageSetupDialog
#End Region

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim Defaultchartlibraryrenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultchartlibraryRenderer As FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultchartlibraryRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim DefaultNamedStyle12 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Color603634393278218460857", "DataAreaDefault")
        Dim DefaultNamedStyle As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("Text722634393278219242107", "DataAreaDefault")
        Dim DefaultNamedStyle1 As FarPoint.Win.Spread.NamedStyle
        Dim DefaultNamedStyle2 As FarPoint.Win.Spread.NamedStyle
        Dim DefaultNamedStyle3 As FarPoint.Win.Spread.NamedStyle
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim Fs1_Grid1Cell1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Fs1_Grid1Cell2 As FarPoint.Win.Spread.CellType.TextCellType
        Dim TextTipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        DefaultchartlibraryRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        DefaultchartlibraryRenderer3 = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        DefaultNamedStyle1 = New FarPoint.Win.Spread.NamedStyle("Color409634395207670508410", "DataAreaDefault")
        DefaultNamedStyle2 = New FarPoint.Win.Spread.NamedStyle("Text517634395207671445922", "DataAreaDefault")
        Fs1_Grid1Cell2 = New FarPoint.Win.Spread.CellType.TextCellType()
        DefaultNamedStyle3 = New FarPoint.Win.Spread.NamedStyle("Style1")
        Dim TextTipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim DefaultchartlibraryRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        resources = New System.ComponentModel.ComponentResourceManager(GetType(frmMFWin))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveProblem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveProblemAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrintProblem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilesep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExportCOTPP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilesep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileSaveResults = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrintResults = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilesep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPVTSim = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilesep2 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuRecentlyUsedFile_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuRecentlyUsedFile_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuRecentlyUsedFile_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuRecentlyUsedFile_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuRecentlyUsedFile_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuRecentlyUsedFile_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuRecentlyUsedFile_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuRecentlyUsedFile_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuRecentlyUsedFile_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilesep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_3 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuEditItem_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuEditItem_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectComp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectFreezeout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectPVTLAB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectPVTLABNParaffin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectsep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSelectModel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectPropOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectStreamTypes = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuSelectStreamTypesItem_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuSelectStreamTypesItem_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuSelectStreamTypesItem_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectUnits = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectUseStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsCommand = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsPureData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsShowBIPs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsInhibitorCalc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsMatching = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsMatchingItem_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsMatchingItem_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsMatchingItem_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsMatchingItem_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsMatchingItem_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsMatchingItem_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsMatchingItem_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBlendFluids = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelump = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsPreferencesUnits = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsPreferencesModels = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsShow = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsShowItems_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsShowItems_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsShowItems_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsShowItems_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsShowItems_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsShowItems_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsShowItems_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsShowItems_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsShowItems_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsShowItems_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsShowItems_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuToolsShowItems_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalculate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalcFlash = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcFlashItem_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcFlashItem_1 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuCalcFlashItem_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcFlashItem_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcFlashItem_4 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuCalcFlashItem_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcFlashItem_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcFlashItem_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcFlashItem_8 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuCalcFlashItem_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcFlashItem_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcFlashItem_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcFlashItem_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcFlashItem_13 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuCalcFlashItem_14 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcFlashItem_15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalcsep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCalcBubDew = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcBDewItem_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcBDewItem_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcBDewItem_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcBDewItem_2 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuCalcBDewItem_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcBDewItem_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalcsep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCalcPFrac = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalcTFrac = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalcsep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCalcTolerance = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalcsep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCalcPhaseEnvelope = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalcPhaseEnvelopeforSolids = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalcsep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCalcHydrates = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcHydItem_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcHydItem_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalcWax = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcWaxItem_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcWaxItem_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalcLiquidDropCurve = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalcAsphaltenePrecipitationCurve = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalcsep6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCalcChemEqm = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcCEItem_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcCEItem_1 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuCalcCEItem_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcCEItem_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcCEItem_4 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuCalcCEItem_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuCalcCEItem_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuReidVP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTablePipesim = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTableOLGA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTableProsper = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuHelpSelection_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuHelpSelection_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuHelpSelection_5 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuHelpSelection_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuHelpSelection_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FraBackground = New System.Windows.Forms.Panel()
        Me.fraFluidComments = New System.Windows.Forms.GroupBox()
        Me.txtFluidComments = New System.Windows.Forms.TextBox()
        Me.fpsOutput = New FarPoint.Win.Spread.FpSpread()
        Me.fpsOutput_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.fpsComposition = New FarPoint.Win.Spread.FpSpread()
        Me.fpsComposition_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.tbrToolbar = New System.Windows.Forms.ToolStrip()
        Me.imlToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ID_OPEN = New System.Windows.Forms.ToolStripButton()
        Me.ID_SAVE = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ID_PRINT = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ID_CUT = New System.Windows.Forms.ToolStripButton()
        Me.ID_COPY = New System.Windows.Forms.ToolStripButton()
        Me.ID_PASTE = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.PTFlash = New System.Windows.Forms.ToolStripButton()
        Me.PHFlash = New System.Windows.Forms.ToolStripButton()
        Me.PSFlash = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.PBub = New System.Windows.Forms.ToolStripButton()
        Me.TBub = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.PDew = New System.Windows.Forms.ToolStripButton()
        Me.TDew = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.FPFP = New System.Windows.Forms.ToolStripButton()
        Me.FPFT = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.WAT = New System.Windows.Forms.ToolStripButton()
        Me.WPC = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TDew_Retro = New System.Windows.Forms.ToolStripButton()
        Me.LDC = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ASPHPC = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.HydP = New System.Windows.Forms.ToolStripButton()
        Me.HydT = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.PhaseEnv = New System.Windows.Forms.ToolStripButton()
        Me.PhEnvSolids = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.UnitCh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ID_SelComp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ID_SelPVTLab = New System.Windows.Forms.ToolStripButton()
        Me.ID_SelPVTNP = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ID_BlendFluids = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ID_Delump = New System.Windows.Forms.ToolStripButton()
        Me.fraConditions = New System.Windows.Forms.GroupBox()
        Me._txtCondIn_5 = New System.Windows.Forms.TextBox()
        Me._txtCondIn_4 = New System.Windows.Forms.TextBox()
        Me._txtCondIn_3 = New System.Windows.Forms.TextBox()
        Me._txtCondIn_6 = New System.Windows.Forms.TextBox()
        Me._txtCondIn_0 = New System.Windows.Forms.TextBox()
        Me._txtCondIn_1 = New System.Windows.Forms.TextBox()
        Me._txtCondIn_2 = New System.Windows.Forms.TextBox()
        Me._lblCondUnit_0 = New System.Windows.Forms.Label()
        Me._lblCondUnit_1 = New System.Windows.Forms.Label()
        Me._lblCondUnit_2 = New System.Windows.Forms.Label()
        Me._lblCondUnit_3 = New System.Windows.Forms.Label()
        Me._lblCondUnit_4 = New System.Windows.Forms.Label()
        Me._lblCondUnit_5 = New System.Windows.Forms.Label()
        Me._lblCondIn_0 = New System.Windows.Forms.Label()
        Me._lblCondIn_1 = New System.Windows.Forms.Label()
        Me._lblCondIn_2 = New System.Windows.Forms.Label()
        Me._lblCondIn_3 = New System.Windows.Forms.Label()
        Me._lblCondIn_4 = New System.Windows.Forms.Label()
        Me._lblCondIn_5 = New System.Windows.Forms.Label()
        Me.cmdCompRollup = New System.Windows.Forms.Button()
        Me.cmdComposition = New System.Windows.Forms.Button()
        Me.cmdPreviewButtons = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.lblCondIn = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblCondUnit = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.mnuCalcBDewItem = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuCalcCEItem = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuCalcFlashItem = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuCalcHydItem = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuCalcWaxItem = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuEditItem = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuHelpSelection = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuRecentlyUsedFile = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuSelectStreamTypesItem = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuToolsMatchingItem = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuToolsShowItems = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.txtCondIn = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.mnuPopupItem = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me._mnuPopupItem_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuPopupItem_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuPopupItem_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuPopupItem_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuPopupItem_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuPopupItem_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuPopupItem_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuPopupItem_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuPopupItem_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuPopupItem_13 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuPopupItem_14 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuPopupItem_15 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuPopupItem_16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopUpMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._mnuPopupItem_1 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuPopupItem_6 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuPopupItem_10 = New System.Windows.Forms.ToolStripSeparator()
        Me._mnuPopupItem_12 = New System.Windows.Forms.ToolStripSeparator()
        Me.cdbFont = New System.Windows.Forms.FontDialog()
        Me.cdbColor = New System.Windows.Forms.ColorDialog()
        Me.cdbFileOpen = New System.Windows.Forms.OpenFileDialog()
        Me.cdbFileSave = New System.Windows.Forms.SaveFileDialog()
        Me.cdbFilePrint = New System.Windows.Forms.PrintDialog()
        Me.cdbPageSetup = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.MainMenu1.SuspendLayout()
        Me.FraBackground.SuspendLayout()
        Me.fraFluidComments.SuspendLayout()
        CType(Me.fpsOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsOutput_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsComposition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpsComposition_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbrToolbar.SuspendLayout()
        Me.fraConditions.SuspendLayout()
        CType(Me.cmdPreviewButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCondIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCondUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuCalcBDewItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuCalcCEItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuCalcFlashItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuCalcHydItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuCalcWaxItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuEditItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuHelpSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuRecentlyUsedFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuSelectStreamTypesItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuToolsMatchingItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuToolsShowItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCondIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuPopupItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PopUpMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuSelect, Me.mnuTools, Me.mnuCalculate, Me.mnuTable, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(793, 24)
        Me.MainMenu1.TabIndex = 26
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileLoad, Me.mnuFileClear, Me.mnuFileSaveProblem, Me.mnuFileSaveProblemAs, Me.mnuFilePrintProblem, Me.mnuFilesep1, Me.mnuFileExportCOTPP, Me.mnuFilesep5, Me.mnuFileSaveResults, Me.mnuFilePrintResults, Me.mnuFilesep3, Me.mnuPVTSim, Me.ToolStripSeparator17, Me.mnuFilePageSetup, Me.mnuFilesep2, Me._mnuRecentlyUsedFile_0, Me._mnuRecentlyUsedFile_1, Me._mnuRecentlyUsedFile_2, Me._mnuRecentlyUsedFile_3, Me._mnuRecentlyUsedFile_4, Me._mnuRecentlyUsedFile_5, Me._mnuRecentlyUsedFile_6, Me._mnuRecentlyUsedFile_7, Me._mnuRecentlyUsedFile_8, Me.mnuFilesep4, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuFileLoad
        '
        Me.mnuFileLoad.Name = "mnuFileLoad"
        Me.mnuFileLoad.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuFileLoad.Size = New System.Drawing.Size(281, 22)
        Me.mnuFileLoad.Text = "&Load Problem Setup..."
        '
        'mnuFileClear
        '
        Me.mnuFileClear.Name = "mnuFileClear"
        Me.mnuFileClear.Size = New System.Drawing.Size(281, 22)
        Me.mnuFileClear.Text = "&Clear Problem Setup"
        '
        'mnuFileSaveProblem
        '
        Me.mnuFileSaveProblem.Name = "mnuFileSaveProblem"
        Me.mnuFileSaveProblem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSaveProblem.Size = New System.Drawing.Size(281, 22)
        Me.mnuFileSaveProblem.Text = "Save &Problem Setup"
        '
        'mnuFileSaveProblemAs
        '
        Me.mnuFileSaveProblemAs.Name = "mnuFileSaveProblemAs"
        Me.mnuFileSaveProblemAs.Size = New System.Drawing.Size(281, 22)
        Me.mnuFileSaveProblemAs.Text = "&Save Problem Setup As..."
        '
        'mnuFilePrintProblem
        '
        Me.mnuFilePrintProblem.Name = "mnuFilePrintProblem"
        Me.mnuFilePrintProblem.Size = New System.Drawing.Size(281, 22)
        Me.mnuFilePrintProblem.Text = "&Print Problem Setup..."
        '
        'mnuFilesep1
        '
        Me.mnuFilesep1.Name = "mnuFilesep1"
        Me.mnuFilesep1.Size = New System.Drawing.Size(278, 6)
        '
        'mnuFileExportCOTPP
        '
        Me.mnuFileExportCOTPP.Name = "mnuFileExportCOTPP"
        Me.mnuFileExportCOTPP.Size = New System.Drawing.Size(281, 22)
        Me.mnuFileExportCOTPP.Text = "&Export CO Property Package..."
        '
        'mnuFilesep5
        '
        Me.mnuFilesep5.Name = "mnuFilesep5"
        Me.mnuFilesep5.Size = New System.Drawing.Size(278, 6)
        '
        'mnuFileSaveResults
        '
        Me.mnuFileSaveResults.Name = "mnuFileSaveResults"
        Me.mnuFileSaveResults.Size = New System.Drawing.Size(281, 22)
        Me.mnuFileSaveResults.Text = "Sa&ve Results..."
        '
        'mnuFilePrintResults
        '
        Me.mnuFilePrintResults.Name = "mnuFilePrintResults"
        Me.mnuFilePrintResults.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFilePrintResults.Size = New System.Drawing.Size(281, 22)
        Me.mnuFilePrintResults.Text = "P&rint Results..."
        '
        'mnuFilesep3
        '
        Me.mnuFilesep3.Name = "mnuFilesep3"
        Me.mnuFilesep3.Size = New System.Drawing.Size(278, 6)
        '
        'mnuPVTSim
        '
        Me.mnuPVTSim.Name = "mnuPVTSim"
        Me.mnuPVTSim.Size = New System.Drawing.Size(281, 22)
        Me.mnuPVTSim.Text = "&Import PVTSim CHC file..."
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(278, 6)
        '
        'mnuFilePageSetup
        '
        Me.mnuFilePageSetup.Name = "mnuFilePageSetup"
        Me.mnuFilePageSetup.Size = New System.Drawing.Size(281, 22)
        Me.mnuFilePageSetup.Text = "Page Set&up..."
        '
        'mnuFilesep2
        '
        Me.mnuFilesep2.Name = "mnuFilesep2"
        Me.mnuFilesep2.Size = New System.Drawing.Size(278, 6)
        Me.mnuFilesep2.Visible = False
        '
        '_mnuRecentlyUsedFile_0
        '
        Me.mnuRecentlyUsedFile.SetIndex(Me._mnuRecentlyUsedFile_0, CType(0, Short))
        Me._mnuRecentlyUsedFile_0.Name = "_mnuRecentlyUsedFile_0"
        Me._mnuRecentlyUsedFile_0.Size = New System.Drawing.Size(281, 22)
        Me._mnuRecentlyUsedFile_0.Text = "Used to display most recently used files"
        '
        '_mnuRecentlyUsedFile_1
        '
        Me.mnuRecentlyUsedFile.SetIndex(Me._mnuRecentlyUsedFile_1, CType(1, Short))
        Me._mnuRecentlyUsedFile_1.Name = "_mnuRecentlyUsedFile_1"
        Me._mnuRecentlyUsedFile_1.Size = New System.Drawing.Size(281, 22)
        Me._mnuRecentlyUsedFile_1.Text = "Used to display most recently used files"
        '
        '_mnuRecentlyUsedFile_2
        '
        Me.mnuRecentlyUsedFile.SetIndex(Me._mnuRecentlyUsedFile_2, CType(2, Short))
        Me._mnuRecentlyUsedFile_2.Name = "_mnuRecentlyUsedFile_2"
        Me._mnuRecentlyUsedFile_2.Size = New System.Drawing.Size(281, 22)
        Me._mnuRecentlyUsedFile_2.Text = "Used to display most recently used files"
        '
        '_mnuRecentlyUsedFile_3
        '
        Me.mnuRecentlyUsedFile.SetIndex(Me._mnuRecentlyUsedFile_3, CType(3, Short))
        Me._mnuRecentlyUsedFile_3.Name = "_mnuRecentlyUsedFile_3"
        Me._mnuRecentlyUsedFile_3.Size = New System.Drawing.Size(281, 22)
        Me._mnuRecentlyUsedFile_3.Text = "Used to display most recently used files"
        '
        '_mnuRecentlyUsedFile_4
        '
        Me.mnuRecentlyUsedFile.SetIndex(Me._mnuRecentlyUsedFile_4, CType(4, Short))
        Me._mnuRecentlyUsedFile_4.Name = "_mnuRecentlyUsedFile_4"
        Me._mnuRecentlyUsedFile_4.Size = New System.Drawing.Size(281, 22)
        Me._mnuRecentlyUsedFile_4.Text = "Used to display most recently used files"
        '
        '_mnuRecentlyUsedFile_5
        '
        Me.mnuRecentlyUsedFile.SetIndex(Me._mnuRecentlyUsedFile_5, CType(5, Short))
        Me._mnuRecentlyUsedFile_5.Name = "_mnuRecentlyUsedFile_5"
        Me._mnuRecentlyUsedFile_5.Size = New System.Drawing.Size(281, 22)
        Me._mnuRecentlyUsedFile_5.Text = "Used to display most recently used files"
        '
        '_mnuRecentlyUsedFile_6
        '
        Me.mnuRecentlyUsedFile.SetIndex(Me._mnuRecentlyUsedFile_6, CType(6, Short))
        Me._mnuRecentlyUsedFile_6.Name = "_mnuRecentlyUsedFile_6"
        Me._mnuRecentlyUsedFile_6.Size = New System.Drawing.Size(281, 22)
        Me._mnuRecentlyUsedFile_6.Text = "Used to display most recently used files"
        '
        '_mnuRecentlyUsedFile_7
        '
        Me.mnuRecentlyUsedFile.SetIndex(Me._mnuRecentlyUsedFile_7, CType(7, Short))
        Me._mnuRecentlyUsedFile_7.Name = "_mnuRecentlyUsedFile_7"
        Me._mnuRecentlyUsedFile_7.Size = New System.Drawing.Size(281, 22)
        Me._mnuRecentlyUsedFile_7.Text = "Used to display most recently used files"
        '
        '_mnuRecentlyUsedFile_8
        '
        Me.mnuRecentlyUsedFile.SetIndex(Me._mnuRecentlyUsedFile_8, CType(8, Short))
        Me._mnuRecentlyUsedFile_8.Name = "_mnuRecentlyUsedFile_8"
        Me._mnuRecentlyUsedFile_8.Size = New System.Drawing.Size(281, 22)
        Me._mnuRecentlyUsedFile_8.Text = "Used to display most recently used files"
        '
        'mnuFilesep4
        '
        Me.mnuFilesep4.Name = "mnuFilesep4"
        Me.mnuFilesep4.Size = New System.Drawing.Size(278, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuFileExit.Size = New System.Drawing.Size(281, 22)
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuEditItem_0, Me._mnuEditItem_1, Me._mnuEditItem_2, Me._mnuEditItem_3, Me._mnuEditItem_4, Me._mnuEditItem_5})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(39, 20)
        Me.mnuEdit.Text = "&Edit"
        '
        '_mnuEditItem_0
        '
        Me.mnuEditItem.SetIndex(Me._mnuEditItem_0, CType(0, Short))
        Me._mnuEditItem_0.Name = "_mnuEditItem_0"
        Me._mnuEditItem_0.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me._mnuEditItem_0.Size = New System.Drawing.Size(164, 22)
        Me._mnuEditItem_0.Text = "Cu&t"
        '
        '_mnuEditItem_1
        '
        Me.mnuEditItem.SetIndex(Me._mnuEditItem_1, CType(1, Short))
        Me._mnuEditItem_1.Name = "_mnuEditItem_1"
        Me._mnuEditItem_1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me._mnuEditItem_1.Size = New System.Drawing.Size(164, 22)
        Me._mnuEditItem_1.Text = "&Copy"
        '
        '_mnuEditItem_2
        '
        Me.mnuEditItem.SetIndex(Me._mnuEditItem_2, CType(2, Short))
        Me._mnuEditItem_2.Name = "_mnuEditItem_2"
        Me._mnuEditItem_2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me._mnuEditItem_2.Size = New System.Drawing.Size(164, 22)
        Me._mnuEditItem_2.Text = "&Paste"
        '
        '_mnuEditItem_3
        '
        Me._mnuEditItem_3.Name = "_mnuEditItem_3"
        Me._mnuEditItem_3.Size = New System.Drawing.Size(161, 6)
        '
        '_mnuEditItem_4
        '
        Me.mnuEditItem.SetIndex(Me._mnuEditItem_4, CType(4, Short))
        Me._mnuEditItem_4.Name = "_mnuEditItem_4"
        Me._mnuEditItem_4.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me._mnuEditItem_4.Size = New System.Drawing.Size(164, 22)
        Me._mnuEditItem_4.Text = "Select &All"
        '
        '_mnuEditItem_5
        '
        Me.mnuEditItem.SetIndex(Me._mnuEditItem_5, CType(5, Short))
        Me._mnuEditItem_5.Name = "_mnuEditItem_5"
        Me._mnuEditItem_5.Size = New System.Drawing.Size(164, 22)
        Me._mnuEditItem_5.Text = "C&lear All"
        Me._mnuEditItem_5.Visible = False
        '
        'mnuSelect
        '
        Me.mnuSelect.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSelectComp, Me.mnuSelectFreezeout, Me.mnuSelectPVTLAB, Me.mnuSelectPVTLABNParaffin, Me.mnuSelectsep1, Me.mnuSelectModel, Me.mnuSelectPropOut, Me.mnuSelectStreamTypes, Me.mnuSelectUnits, Me.mnuSelectUseStart})
        Me.mnuSelect.Name = "mnuSelect"
        Me.mnuSelect.Size = New System.Drawing.Size(50, 20)
        Me.mnuSelect.Text = "&Select"
        '
        'mnuSelectComp
        '
        Me.mnuSelectComp.Name = "mnuSelectComp"
        Me.mnuSelectComp.Size = New System.Drawing.Size(217, 22)
        Me.mnuSelectComp.Text = "&Components..."
        '
        'mnuSelectFreezeout
        '
        Me.mnuSelectFreezeout.Name = "mnuSelectFreezeout"
        Me.mnuSelectFreezeout.Size = New System.Drawing.Size(217, 22)
        Me.mnuSelectFreezeout.Text = "&Freeze-out Components..."
        '
        'mnuSelectPVTLAB
        '
        Me.mnuSelectPVTLAB.Name = "mnuSelectPVTLAB"
        Me.mnuSelectPVTLAB.Size = New System.Drawing.Size(217, 22)
        Me.mnuSelectPVTLAB.Text = "PVT &Lab. Input..."
        '
        'mnuSelectPVTLABNParaffin
        '
        Me.mnuSelectPVTLABNParaffin.Name = "mnuSelectPVTLABNParaffin"
        Me.mnuSelectPVTLABNParaffin.Size = New System.Drawing.Size(217, 22)
        Me.mnuSelectPVTLABNParaffin.Text = "PVT Input with &n-paraffin..."
        '
        'mnuSelectsep1
        '
        Me.mnuSelectsep1.Name = "mnuSelectsep1"
        Me.mnuSelectsep1.Size = New System.Drawing.Size(214, 6)
        '
        'mnuSelectModel
        '
        Me.mnuSelectModel.Name = "mnuSelectModel"
        Me.mnuSelectModel.Size = New System.Drawing.Size(217, 22)
        Me.mnuSelectModel.Text = "&Model set..."
        '
        'mnuSelectPropOut
        '
        Me.mnuSelectPropOut.Name = "mnuSelectPropOut"
        Me.mnuSelectPropOut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuSelectPropOut.Size = New System.Drawing.Size(217, 22)
        Me.mnuSelectPropOut.Text = "&Property Output..."
        '
        'mnuSelectStreamTypes
        '
        Me.mnuSelectStreamTypes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuSelectStreamTypesItem_0, Me._mnuSelectStreamTypesItem_1, Me._mnuSelectStreamTypesItem_2})
        Me.mnuSelectStreamTypes.Name = "mnuSelectStreamTypes"
        Me.mnuSelectStreamTypes.Size = New System.Drawing.Size(217, 22)
        Me.mnuSelectStreamTypes.Text = "&Stream Types"
        '
        '_mnuSelectStreamTypesItem_0
        '
        Me.mnuSelectStreamTypesItem.SetIndex(Me._mnuSelectStreamTypesItem_0, CType(0, Short))
        Me._mnuSelectStreamTypesItem_0.Name = "_mnuSelectStreamTypesItem_0"
        Me._mnuSelectStreamTypesItem_0.Size = New System.Drawing.Size(150, 22)
        Me._mnuSelectStreamTypesItem_0.Text = "&Define..."
        '
        '_mnuSelectStreamTypesItem_1
        '
        Me.mnuSelectStreamTypesItem.SetIndex(Me._mnuSelectStreamTypesItem_1, CType(1, Short))
        Me._mnuSelectStreamTypesItem_1.Name = "_mnuSelectStreamTypesItem_1"
        Me._mnuSelectStreamTypesItem_1.Size = New System.Drawing.Size(150, 22)
        Me._mnuSelectStreamTypesItem_1.Text = "&Select Active..."
        '
        '_mnuSelectStreamTypesItem_2
        '
        Me.mnuSelectStreamTypesItem.SetIndex(Me._mnuSelectStreamTypesItem_2, CType(2, Short))
        Me._mnuSelectStreamTypesItem_2.Name = "_mnuSelectStreamTypesItem_2"
        Me._mnuSelectStreamTypesItem_2.Size = New System.Drawing.Size(150, 22)
        Me._mnuSelectStreamTypesItem_2.Text = "&Delete..."
        '
        'mnuSelectUnits
        '
        Me.mnuSelectUnits.Name = "mnuSelectUnits"
        Me.mnuSelectUnits.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mnuSelectUnits.Size = New System.Drawing.Size(217, 22)
        Me.mnuSelectUnits.Text = "&Units..."
        '
        'mnuSelectUseStart
        '
        Me.mnuSelectUseStart.Name = "mnuSelectUseStart"
        Me.mnuSelectUseStart.Size = New System.Drawing.Size(217, 22)
        Me.mnuSelectUseStart.Text = "Use &Starting Values"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsCommand, Me.mnuToolsPureData, Me.mnuToolsShowBIPs, Me.mnuToolsInhibitorCalc, Me.mnuToolsMatching, Me.mnuBlendFluids, Me.mnuDelump, Me.mnuToolsPreferences, Me.mnuToolsShow})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(48, 20)
        Me.mnuTools.Text = "&Tools"
        '
        'mnuToolsCommand
        '
        Me.mnuToolsCommand.Name = "mnuToolsCommand"
        Me.mnuToolsCommand.Size = New System.Drawing.Size(201, 22)
        Me.mnuToolsCommand.Text = "&Command..."
        '
        'mnuToolsPureData
        '
        Me.mnuToolsPureData.Name = "mnuToolsPureData"
        Me.mnuToolsPureData.Size = New System.Drawing.Size(201, 22)
        Me.mnuToolsPureData.Text = "Pure Component &Data..."
        '
        'mnuToolsShowBIPs
        '
        Me.mnuToolsShowBIPs.Name = "mnuToolsShowBIPs"
        Me.mnuToolsShowBIPs.Size = New System.Drawing.Size(201, 22)
        Me.mnuToolsShowBIPs.Text = "&BIPs..."
        '
        'mnuToolsInhibitorCalc
        '
        Me.mnuToolsInhibitorCalc.Name = "mnuToolsInhibitorCalc"
        Me.mnuToolsInhibitorCalc.Size = New System.Drawing.Size(201, 22)
        Me.mnuToolsInhibitorCalc.Text = "&Inhibitor Calculator..."
        '
        'mnuToolsMatching
        '
        Me.mnuToolsMatching.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuToolsMatchingItem_0, Me._mnuToolsMatchingItem_1, Me._mnuToolsMatchingItem_2, Me._mnuToolsMatchingItem_3, Me._mnuToolsMatchingItem_4, Me._mnuToolsMatchingItem_5, Me._mnuToolsMatchingItem_6})
        Me.mnuToolsMatching.Name = "mnuToolsMatching"
        Me.mnuToolsMatching.Size = New System.Drawing.Size(201, 22)
        Me.mnuToolsMatching.Text = "&Matching"
        '
        '_mnuToolsMatchingItem_0
        '
        Me.mnuToolsMatchingItem.SetIndex(Me._mnuToolsMatchingItem_0, CType(0, Short))
        Me._mnuToolsMatchingItem_0.Name = "_mnuToolsMatchingItem_0"
        Me._mnuToolsMatchingItem_0.Size = New System.Drawing.Size(189, 22)
        Me._mnuToolsMatchingItem_0.Text = "&Dew Point..."
        '
        '_mnuToolsMatchingItem_1
        '
        Me.mnuToolsMatchingItem.SetIndex(Me._mnuToolsMatchingItem_1, CType(1, Short))
        Me._mnuToolsMatchingItem_1.Name = "_mnuToolsMatchingItem_1"
        Me._mnuToolsMatchingItem_1.Size = New System.Drawing.Size(189, 22)
        Me._mnuToolsMatchingItem_1.Text = "&Bubble Point / GOR ..."
        '
        '_mnuToolsMatchingItem_2
        '
        Me.mnuToolsMatchingItem.SetIndex(Me._mnuToolsMatchingItem_2, CType(2, Short))
        Me._mnuToolsMatchingItem_2.Name = "_mnuToolsMatchingItem_2"
        Me._mnuToolsMatchingItem_2.Size = New System.Drawing.Size(189, 22)
        Me._mnuToolsMatchingItem_2.Text = "&Asphaltene Phase..."
        '
        '_mnuToolsMatchingItem_3
        '
        Me.mnuToolsMatchingItem.SetIndex(Me._mnuToolsMatchingItem_3, CType(3, Short))
        Me._mnuToolsMatchingItem_3.Name = "_mnuToolsMatchingItem_3"
        Me._mnuToolsMatchingItem_3.Size = New System.Drawing.Size(189, 22)
        Me._mnuToolsMatchingItem_3.Text = "&Wax Phase..."
        '
        '_mnuToolsMatchingItem_4
        '
        Me.mnuToolsMatchingItem.SetIndex(Me._mnuToolsMatchingItem_4, CType(4, Short))
        Me._mnuToolsMatchingItem_4.Name = "_mnuToolsMatchingItem_4"
        Me._mnuToolsMatchingItem_4.Size = New System.Drawing.Size(189, 22)
        Me._mnuToolsMatchingItem_4.Text = "&Other Phases..."
        '
        '_mnuToolsMatchingItem_5
        '
        Me.mnuToolsMatchingItem.SetIndex(Me._mnuToolsMatchingItem_5, CType(5, Short))
        Me._mnuToolsMatchingItem_5.Name = "_mnuToolsMatchingItem_5"
        Me._mnuToolsMatchingItem_5.Size = New System.Drawing.Size(189, 22)
        Me._mnuToolsMatchingItem_5.Text = "&Viscosity..."
        '
        '_mnuToolsMatchingItem_6
        '
        Me.mnuToolsMatchingItem.SetIndex(Me._mnuToolsMatchingItem_6, CType(6, Short))
        Me._mnuToolsMatchingItem_6.Name = "_mnuToolsMatchingItem_6"
        Me._mnuToolsMatchingItem_6.Size = New System.Drawing.Size(189, 22)
        Me._mnuToolsMatchingItem_6.Text = "D&ensity/Volume..."
        '
        'mnuBlendFluids
        '
        Me.mnuBlendFluids.Name = "mnuBlendFluids"
        Me.mnuBlendFluids.Size = New System.Drawing.Size(201, 22)
        Me.mnuBlendFluids.Text = "&Blend Fluids..."
        '
        'mnuDelump
        '
        Me.mnuDelump.Name = "mnuDelump"
        Me.mnuDelump.Size = New System.Drawing.Size(201, 22)
        Me.mnuDelump.Text = "De&lump Fluid..."
        '
        'mnuToolsPreferences
        '
        Me.mnuToolsPreferences.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsPreferencesUnits, Me.mnuToolsPreferencesModels})
        Me.mnuToolsPreferences.Name = "mnuToolsPreferences"
        Me.mnuToolsPreferences.Size = New System.Drawing.Size(201, 22)
        Me.mnuToolsPreferences.Text = "&Preferences"
        '
        'mnuToolsPreferencesUnits
        '
        Me.mnuToolsPreferencesUnits.Name = "mnuToolsPreferencesUnits"
        Me.mnuToolsPreferencesUnits.Size = New System.Drawing.Size(123, 22)
        Me.mnuToolsPreferencesUnits.Text = "&General..."
        '
        'mnuToolsPreferencesModels
        '
        Me.mnuToolsPreferencesModels.Name = "mnuToolsPreferencesModels"
        Me.mnuToolsPreferencesModels.Size = New System.Drawing.Size(123, 22)
        Me.mnuToolsPreferencesModels.Text = "&Models..."
        '
        'mnuToolsShow
        '
        Me.mnuToolsShow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuToolsShowItems_0, Me._mnuToolsShowItems_1, Me._mnuToolsShowItems_2, Me._mnuToolsShowItems_3, Me._mnuToolsShowItems_4, Me._mnuToolsShowItems_5, Me._mnuToolsShowItems_6, Me._mnuToolsShowItems_7, Me._mnuToolsShowItems_8, Me._mnuToolsShowItems_9, Me._mnuToolsShowItems_10, Me._mnuToolsShowItems_11})
        Me.mnuToolsShow.Name = "mnuToolsShow"
        Me.mnuToolsShow.Size = New System.Drawing.Size(201, 22)
        Me.mnuToolsShow.Text = "&Show"
        '
        '_mnuToolsShowItems_0
        '
        Me.mnuToolsShowItems.SetIndex(Me._mnuToolsShowItems_0, CType(0, Short))
        Me._mnuToolsShowItems_0.Name = "_mnuToolsShowItems_0"
        Me._mnuToolsShowItems_0.Size = New System.Drawing.Size(215, 22)
        Me._mnuToolsShowItems_0.Text = "&Amounts"
        Me._mnuToolsShowItems_0.Visible = False
        '
        '_mnuToolsShowItems_1
        '
        Me.mnuToolsShowItems.SetIndex(Me._mnuToolsShowItems_1, CType(1, Short))
        Me._mnuToolsShowItems_1.Name = "_mnuToolsShowItems_1"
        Me._mnuToolsShowItems_1.Size = New System.Drawing.Size(215, 22)
        Me._mnuToolsShowItems_1.Text = "&BIP databank"
        '
        '_mnuToolsShowItems_2
        '
        Me.mnuToolsShowItems.SetIndex(Me._mnuToolsShowItems_2, CType(2, Short))
        Me._mnuToolsShowItems_2.Name = "_mnuToolsShowItems_2"
        Me._mnuToolsShowItems_2.Size = New System.Drawing.Size(215, 22)
        Me._mnuToolsShowItems_2.Text = "B&lackoil Analysis"
        Me._mnuToolsShowItems_2.Visible = False
        '
        '_mnuToolsShowItems_3
        '
        Me.mnuToolsShowItems.SetIndex(Me._mnuToolsShowItems_3, CType(3, Short))
        Me._mnuToolsShowItems_3.Name = "_mnuToolsShowItems_3"
        Me._mnuToolsShowItems_3.Size = New System.Drawing.Size(215, 22)
        Me._mnuToolsShowItems_3.Text = "&Characterisation method"
        Me._mnuToolsShowItems_3.Visible = False
        '
        '_mnuToolsShowItems_4
        '
        Me.mnuToolsShowItems.SetIndex(Me._mnuToolsShowItems_4, CType(4, Short))
        Me._mnuToolsShowItems_4.Name = "_mnuToolsShowItems_4"
        Me._mnuToolsShowItems_4.Size = New System.Drawing.Size(215, 22)
        Me._mnuToolsShowItems_4.Text = "C&omponents"
        Me._mnuToolsShowItems_4.Visible = False
        '
        '_mnuToolsShowItems_5
        '
        Me.mnuToolsShowItems.SetIndex(Me._mnuToolsShowItems_5, CType(5, Short))
        Me._mnuToolsShowItems_5.Name = "_mnuToolsShowItems_5"
        Me._mnuToolsShowItems_5.Size = New System.Drawing.Size(215, 22)
        Me._mnuToolsShowItems_5.Text = "&Models"
        '
        '_mnuToolsShowItems_6
        '
        Me.mnuToolsShowItems.SetIndex(Me._mnuToolsShowItems_6, CType(6, Short))
        Me._mnuToolsShowItems_6.Name = "_mnuToolsShowItems_6"
        Me._mnuToolsShowItems_6.Size = New System.Drawing.Size(215, 22)
        Me._mnuToolsShowItems_6.Text = "Phase &descriptors"
        '
        '_mnuToolsShowItems_7
        '
        Me.mnuToolsShowItems.SetIndex(Me._mnuToolsShowItems_7, CType(7, Short))
        Me._mnuToolsShowItems_7.Name = "_mnuToolsShowItems_7"
        Me._mnuToolsShowItems_7.Size = New System.Drawing.Size(215, 22)
        Me._mnuToolsShowItems_7.Text = "&Problem"
        '
        '_mnuToolsShowItems_8
        '
        Me.mnuToolsShowItems.SetIndex(Me._mnuToolsShowItems_8, CType(8, Short))
        Me._mnuToolsShowItems_8.Name = "_mnuToolsShowItems_8"
        Me._mnuToolsShowItems_8.Size = New System.Drawing.Size(215, 22)
        Me._mnuToolsShowItems_8.Text = "P&ure component databank"
        '
        '_mnuToolsShowItems_9
        '
        Me.mnuToolsShowItems.SetIndex(Me._mnuToolsShowItems_9, CType(9, Short))
        Me._mnuToolsShowItems_9.Name = "_mnuToolsShowItems_9"
        Me._mnuToolsShowItems_9.Size = New System.Drawing.Size(215, 22)
        Me._mnuToolsShowItems_9.Text = "P&VT Analysis"
        Me._mnuToolsShowItems_9.Visible = False
        '
        '_mnuToolsShowItems_10
        '
        Me.mnuToolsShowItems.SetIndex(Me._mnuToolsShowItems_10, CType(10, Short))
        Me._mnuToolsShowItems_10.Name = "_mnuToolsShowItems_10"
        Me._mnuToolsShowItems_10.Size = New System.Drawing.Size(215, 22)
        Me._mnuToolsShowItems_10.Text = "&Results"
        '
        '_mnuToolsShowItems_11
        '
        Me.mnuToolsShowItems.SetIndex(Me._mnuToolsShowItems_11, CType(11, Short))
        Me._mnuToolsShowItems_11.Name = "_mnuToolsShowItems_11"
        Me._mnuToolsShowItems_11.Size = New System.Drawing.Size(215, 22)
        Me._mnuToolsShowItems_11.Text = "&Stream types"
        '
        'mnuCalculate
        '
        Me.mnuCalculate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCalcFlash, Me.mnuCalcsep1, Me.mnuCalcBubDew, Me.mnuCalcsep2, Me.mnuCalcPFrac, Me.mnuCalcTFrac, Me.mnuCalcsep3, Me.mnuCalcTolerance, Me.mnuCalcsep4, Me.mnuCalcPhaseEnvelope, Me.mnuCalcPhaseEnvelopeforSolids, Me.mnuCalcsep5, Me.mnuCalcHydrates, Me.mnuCalcWax, Me.mnuCalcLiquidDropCurve, Me.mnuCalcAsphaltenePrecipitationCurve, Me.mnuCalcsep6, Me.mnuCalcChemEqm, Me.ToolStripSeparator19, Me.mnuReidVP})
        Me.mnuCalculate.Name = "mnuCalculate"
        Me.mnuCalculate.Size = New System.Drawing.Size(68, 20)
        Me.mnuCalculate.Text = "&Calculate"
        '
        'mnuCalcFlash
        '
        Me.mnuCalcFlash.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuCalcFlashItem_0, Me._mnuCalcFlashItem_1, Me._mnuCalcFlashItem_2, Me._mnuCalcFlashItem_3, Me._mnuCalcFlashItem_4, Me._mnuCalcFlashItem_5, Me._mnuCalcFlashItem_6, Me._mnuCalcFlashItem_7, Me._mnuCalcFlashItem_8, Me._mnuCalcFlashItem_9, Me._mnuCalcFlashItem_10, Me._mnuCalcFlashItem_11, Me._mnuCalcFlashItem_12, Me._mnuCalcFlashItem_13, Me._mnuCalcFlashItem_14, Me._mnuCalcFlashItem_15})
        Me.mnuCalcFlash.Name = "mnuCalcFlash"
        Me.mnuCalcFlash.Size = New System.Drawing.Size(237, 22)
        Me.mnuCalcFlash.Text = "Standard Flashes"
        '
        '_mnuCalcFlashItem_0
        '
        Me.mnuCalcFlashItem.SetIndex(Me._mnuCalcFlashItem_0, CType(0, Short))
        Me._mnuCalcFlashItem_0.Name = "_mnuCalcFlashItem_0"
        Me._mnuCalcFlashItem_0.Size = New System.Drawing.Size(123, 22)
        Me._mnuCalcFlashItem_0.Tag = "PT"
        Me._mnuCalcFlashItem_0.Text = "P,T Flash"
        '
        '_mnuCalcFlashItem_1
        '
        Me._mnuCalcFlashItem_1.Name = "_mnuCalcFlashItem_1"
        Me._mnuCalcFlashItem_1.Size = New System.Drawing.Size(120, 6)
        '
        '_mnuCalcFlashItem_2
        '
        Me.mnuCalcFlashItem.SetIndex(Me._mnuCalcFlashItem_2, CType(2, Short))
        Me._mnuCalcFlashItem_2.Name = "_mnuCalcFlashItem_2"
        Me._mnuCalcFlashItem_2.Size = New System.Drawing.Size(123, 22)
        Me._mnuCalcFlashItem_2.Tag = "PH"
        Me._mnuCalcFlashItem_2.Text = "P,H Flash"
        '
        '_mnuCalcFlashItem_3
        '
        Me.mnuCalcFlashItem.SetIndex(Me._mnuCalcFlashItem_3, CType(3, Short))
        Me._mnuCalcFlashItem_3.Name = "_mnuCalcFlashItem_3"
        Me._mnuCalcFlashItem_3.Size = New System.Drawing.Size(123, 22)
        Me._mnuCalcFlashItem_3.Tag = "TH"
        Me._mnuCalcFlashItem_3.Text = "T,H Flash"
        '
        '_mnuCalcFlashItem_4
        '
        Me._mnuCalcFlashItem_4.Name = "_mnuCalcFlashItem_4"
        Me._mnuCalcFlashItem_4.Size = New System.Drawing.Size(120, 6)
        '
        '_mnuCalcFlashItem_5
        '
        Me.mnuCalcFlashItem.SetIndex(Me._mnuCalcFlashItem_5, CType(5, Short))
        Me._mnuCalcFlashItem_5.Name = "_mnuCalcFlashItem_5"
        Me._mnuCalcFlashItem_5.Size = New System.Drawing.Size(123, 22)
        Me._mnuCalcFlashItem_5.Tag = "PS"
        Me._mnuCalcFlashItem_5.Text = "P,S Flash"
        '
        '_mnuCalcFlashItem_6
        '
        Me.mnuCalcFlashItem.SetIndex(Me._mnuCalcFlashItem_6, CType(6, Short))
        Me._mnuCalcFlashItem_6.Name = "_mnuCalcFlashItem_6"
        Me._mnuCalcFlashItem_6.Size = New System.Drawing.Size(123, 22)
        Me._mnuCalcFlashItem_6.Tag = "TS"
        Me._mnuCalcFlashItem_6.Text = "T,S Flash"
        '
        '_mnuCalcFlashItem_7
        '
        Me.mnuCalcFlashItem.SetIndex(Me._mnuCalcFlashItem_7, CType(7, Short))
        Me._mnuCalcFlashItem_7.Name = "_mnuCalcFlashItem_7"
        Me._mnuCalcFlashItem_7.Size = New System.Drawing.Size(123, 22)
        Me._mnuCalcFlashItem_7.Tag = "HS"
        Me._mnuCalcFlashItem_7.Text = "H,S Flash"
        '
        '_mnuCalcFlashItem_8
        '
        Me._mnuCalcFlashItem_8.Name = "_mnuCalcFlashItem_8"
        Me._mnuCalcFlashItem_8.Size = New System.Drawing.Size(120, 6)
        '
        '_mnuCalcFlashItem_9
        '
        Me.mnuCalcFlashItem.SetIndex(Me._mnuCalcFlashItem_9, CType(9, Short))
        Me._mnuCalcFlashItem_9.Name = "_mnuCalcFlashItem_9"
        Me._mnuCalcFlashItem_9.Size = New System.Drawing.Size(123, 22)
        Me._mnuCalcFlashItem_9.Tag = "PV"
        Me._mnuCalcFlashItem_9.Text = "P,V Flash"
        '
        '_mnuCalcFlashItem_10
        '
        Me.mnuCalcFlashItem.SetIndex(Me._mnuCalcFlashItem_10, CType(10, Short))
        Me._mnuCalcFlashItem_10.Name = "_mnuCalcFlashItem_10"
        Me._mnuCalcFlashItem_10.Size = New System.Drawing.Size(123, 22)
        Me._mnuCalcFlashItem_10.Tag = "SV"
        Me._mnuCalcFlashItem_10.Text = "S,V Flash"
        '
        '_mnuCalcFlashItem_11
        '
        Me.mnuCalcFlashItem.SetIndex(Me._mnuCalcFlashItem_11, CType(11, Short))
        Me._mnuCalcFlashItem_11.Name = "_mnuCalcFlashItem_11"
        Me._mnuCalcFlashItem_11.Size = New System.Drawing.Size(123, 22)
        Me._mnuCalcFlashItem_11.Tag = "TV"
        Me._mnuCalcFlashItem_11.Text = "T,V Flash"
        '
        '_mnuCalcFlashItem_12
        '
        Me.mnuCalcFlashItem.SetIndex(Me._mnuCalcFlashItem_12, CType(12, Short))
        Me._mnuCalcFlashItem_12.Name = "_mnuCalcFlashItem_12"
        Me._mnuCalcFlashItem_12.Size = New System.Drawing.Size(123, 22)
        Me._mnuCalcFlashItem_12.Tag = "UV"
        Me._mnuCalcFlashItem_12.Text = "U,V Flash"
        '
        '_mnuCalcFlashItem_13
        '
        Me._mnuCalcFlashItem_13.Name = "_mnuCalcFlashItem_13"
        Me._mnuCalcFlashItem_13.Size = New System.Drawing.Size(120, 6)
        '
        '_mnuCalcFlashItem_14
        '
        Me.mnuCalcFlashItem.SetIndex(Me._mnuCalcFlashItem_14, CType(14, Short))
        Me._mnuCalcFlashItem_14.Name = "_mnuCalcFlashItem_14"
        Me._mnuCalcFlashItem_14.Size = New System.Drawing.Size(123, 22)
        Me._mnuCalcFlashItem_14.Tag = "PU"
        Me._mnuCalcFlashItem_14.Text = "P,U Flash"
        '
        '_mnuCalcFlashItem_15
        '
        Me.mnuCalcFlashItem.SetIndex(Me._mnuCalcFlashItem_15, CType(15, Short))
        Me._mnuCalcFlashItem_15.Name = "_mnuCalcFlashItem_15"
        Me._mnuCalcFlashItem_15.Size = New System.Drawing.Size(123, 22)
        Me._mnuCalcFlashItem_15.Tag = "TU"
        Me._mnuCalcFlashItem_15.Text = "T,U Flash"
        '
        'mnuCalcsep1
        '
        Me.mnuCalcsep1.Name = "mnuCalcsep1"
        Me.mnuCalcsep1.Size = New System.Drawing.Size(234, 6)
        '
        'mnuCalcBubDew
        '
        Me.mnuCalcBubDew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuCalcBDewItem_0, Me._mnuCalcBDewItem_1, Me._mnuCalcBDewItem_5, Me._mnuCalcBDewItem_2, Me._mnuCalcBDewItem_3, Me._mnuCalcBDewItem_4})
        Me.mnuCalcBubDew.Name = "mnuCalcBubDew"
        Me.mnuCalcBubDew.Size = New System.Drawing.Size(237, 22)
        Me.mnuCalcBubDew.Text = "Bubble and Dew Point Flashes"
        '
        '_mnuCalcBDewItem_0
        '
        Me.mnuCalcBDewItem.SetIndex(Me._mnuCalcBDewItem_0, CType(0, Short))
        Me._mnuCalcBDewItem_0.Name = "_mnuCalcBDewItem_0"
        Me._mnuCalcBDewItem_0.Size = New System.Drawing.Size(232, 22)
        Me._mnuCalcBDewItem_0.Tag = "PDew"
        Me._mnuCalcBDewItem_0.Text = "P, Dew Point Flash"
        '
        '_mnuCalcBDewItem_1
        '
        Me.mnuCalcBDewItem.SetIndex(Me._mnuCalcBDewItem_1, CType(1, Short))
        Me._mnuCalcBDewItem_1.Name = "_mnuCalcBDewItem_1"
        Me._mnuCalcBDewItem_1.Size = New System.Drawing.Size(232, 22)
        Me._mnuCalcBDewItem_1.Tag = "TDew"
        Me._mnuCalcBDewItem_1.Text = "T, Dew Point Flash"
        '
        '_mnuCalcBDewItem_5
        '
        Me.mnuCalcBDewItem.SetIndex(Me._mnuCalcBDewItem_5, CType(5, Short))
        Me._mnuCalcBDewItem_5.Name = "_mnuCalcBDewItem_5"
        Me._mnuCalcBDewItem_5.Size = New System.Drawing.Size(232, 22)
        Me._mnuCalcBDewItem_5.Tag = "TDew_Retro"
        Me._mnuCalcBDewItem_5.Text = "T, Retrograde Dew Point Flash"
        '
        '_mnuCalcBDewItem_2
        '
        Me._mnuCalcBDewItem_2.Name = "_mnuCalcBDewItem_2"
        Me._mnuCalcBDewItem_2.Size = New System.Drawing.Size(229, 6)
        '
        '_mnuCalcBDewItem_3
        '
        Me.mnuCalcBDewItem.SetIndex(Me._mnuCalcBDewItem_3, CType(3, Short))
        Me._mnuCalcBDewItem_3.Name = "_mnuCalcBDewItem_3"
        Me._mnuCalcBDewItem_3.Size = New System.Drawing.Size(232, 22)
        Me._mnuCalcBDewItem_3.Tag = "PBub"
        Me._mnuCalcBDewItem_3.Text = "P, Bubble Point Flash"
        '
        '_mnuCalcBDewItem_4
        '
        Me.mnuCalcBDewItem.SetIndex(Me._mnuCalcBDewItem_4, CType(4, Short))
        Me._mnuCalcBDewItem_4.Name = "_mnuCalcBDewItem_4"
        Me._mnuCalcBDewItem_4.Size = New System.Drawing.Size(232, 22)
        Me._mnuCalcBDewItem_4.Tag = "TBub"
        Me._mnuCalcBDewItem_4.Text = "T, Bubble Point Flash "
        '
        'mnuCalcsep2
        '
        Me.mnuCalcsep2.Name = "mnuCalcsep2"
        Me.mnuCalcsep2.Size = New System.Drawing.Size(234, 6)
        '
        'mnuCalcPFrac
        '
        Me.mnuCalcPFrac.Name = "mnuCalcPFrac"
        Me.mnuCalcPFrac.Size = New System.Drawing.Size(237, 22)
        Me.mnuCalcPFrac.Text = "P, Fixed Phase Fraction Flash..."
        '
        'mnuCalcTFrac
        '
        Me.mnuCalcTFrac.Name = "mnuCalcTFrac"
        Me.mnuCalcTFrac.Size = New System.Drawing.Size(237, 22)
        Me.mnuCalcTFrac.Text = "T, Fixed Phase Fraction Flash..."
        '
        'mnuCalcsep3
        '
        Me.mnuCalcsep3.Name = "mnuCalcsep3"
        Me.mnuCalcsep3.Size = New System.Drawing.Size(234, 6)
        '
        'mnuCalcTolerance
        '
        Me.mnuCalcTolerance.Name = "mnuCalcTolerance"
        Me.mnuCalcTolerance.Size = New System.Drawing.Size(237, 22)
        Me.mnuCalcTolerance.Text = "Tolerance Calculation..."
        '
        'mnuCalcsep4
        '
        Me.mnuCalcsep4.Name = "mnuCalcsep4"
        Me.mnuCalcsep4.Size = New System.Drawing.Size(234, 6)
        '
        'mnuCalcPhaseEnvelope
        '
        Me.mnuCalcPhaseEnvelope.Name = "mnuCalcPhaseEnvelope"
        Me.mnuCalcPhaseEnvelope.Size = New System.Drawing.Size(237, 22)
        Me.mnuCalcPhaseEnvelope.Text = "Phase Envelope..."
        '
        'mnuCalcPhaseEnvelopeforSolids
        '
        Me.mnuCalcPhaseEnvelopeforSolids.Name = "mnuCalcPhaseEnvelopeforSolids"
        Me.mnuCalcPhaseEnvelopeforSolids.Size = New System.Drawing.Size(237, 22)
        Me.mnuCalcPhaseEnvelopeforSolids.Text = "Phase Envelopes for Solids"
        '
        'mnuCalcsep5
        '
        Me.mnuCalcsep5.Name = "mnuCalcsep5"
        Me.mnuCalcsep5.Size = New System.Drawing.Size(234, 6)
        '
        'mnuCalcHydrates
        '
        Me.mnuCalcHydrates.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuCalcHydItem_0, Me._mnuCalcHydItem_1})
        Me.mnuCalcHydrates.Name = "mnuCalcHydrates"
        Me.mnuCalcHydrates.Size = New System.Drawing.Size(237, 22)
        Me.mnuCalcHydrates.Text = "Hydrates"
        '
        '_mnuCalcHydItem_0
        '
        Me.mnuCalcHydItem.SetIndex(Me._mnuCalcHydItem_0, CType(0, Short))
        Me._mnuCalcHydItem_0.Name = "_mnuCalcHydItem_0"
        Me._mnuCalcHydItem_0.Size = New System.Drawing.Size(199, 22)
        Me._mnuCalcHydItem_0.Tag = "HydT"
        Me._mnuCalcHydItem_0.Text = "Dissociation T at fixed P"
        '
        '_mnuCalcHydItem_1
        '
        Me.mnuCalcHydItem.SetIndex(Me._mnuCalcHydItem_1, CType(1, Short))
        Me._mnuCalcHydItem_1.Name = "_mnuCalcHydItem_1"
        Me._mnuCalcHydItem_1.Size = New System.Drawing.Size(199, 22)
        Me._mnuCalcHydItem_1.Tag = "HydP"
        Me._mnuCalcHydItem_1.Text = "Dissociation P at fixed T"
        '
        'mnuCalcWax
        '
        Me.mnuCalcWax.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuCalcWaxItem_0, Me._mnuCalcWaxItem_1})
        Me.mnuCalcWax.Name = "mnuCalcWax"
        Me.mnuCalcWax.Size = New System.Drawing.Size(237, 22)
        Me.mnuCalcWax.Text = "Wax"
        '
        '_mnuCalcWaxItem_0
        '
        Me.mnuCalcWaxItem.SetIndex(Me._mnuCalcWaxItem_0, CType(0, Short))
        Me._mnuCalcWaxItem_0.Name = "_mnuCalcWaxItem_0"
        Me._mnuCalcWaxItem_0.Size = New System.Drawing.Size(233, 22)
        Me._mnuCalcWaxItem_0.Tag = "WAT"
        Me._mnuCalcWaxItem_0.Text = "Wax Appearance Temperature"
        '
        '_mnuCalcWaxItem_1
        '
        Me.mnuCalcWaxItem.SetIndex(Me._mnuCalcWaxItem_1, CType(1, Short))
        Me._mnuCalcWaxItem_1.Name = "_mnuCalcWaxItem_1"
        Me._mnuCalcWaxItem_1.Size = New System.Drawing.Size(233, 22)
        Me._mnuCalcWaxItem_1.Tag = "WaxDep"
        Me._mnuCalcWaxItem_1.Text = "Wax precipitation curve"
        '
        'mnuCalcLiquidDropCurve
        '
        Me.mnuCalcLiquidDropCurve.Name = "mnuCalcLiquidDropCurve"
        Me.mnuCalcLiquidDropCurve.Size = New System.Drawing.Size(237, 22)
        Me.mnuCalcLiquidDropCurve.Text = "Liquid Dropout Curve"
        '
        'mnuCalcAsphaltenePrecipitationCurve
        '
        Me.mnuCalcAsphaltenePrecipitationCurve.Name = "mnuCalcAsphaltenePrecipitationCurve"
        Me.mnuCalcAsphaltenePrecipitationCurve.Size = New System.Drawing.Size(237, 22)
        Me.mnuCalcAsphaltenePrecipitationCurve.Text = "Asphaltene Precipitation Curve"
        '
        'mnuCalcsep6
        '
        Me.mnuCalcsep6.Name = "mnuCalcsep6"
        Me.mnuCalcsep6.Size = New System.Drawing.Size(234, 6)
        '
        'mnuCalcChemEqm
        '
        Me.mnuCalcChemEqm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuCalcCEItem_0, Me._mnuCalcCEItem_1, Me._mnuCalcCEItem_2, Me._mnuCalcCEItem_3, Me._mnuCalcCEItem_4, Me._mnuCalcCEItem_5, Me._mnuCalcCEItem_6})
        Me.mnuCalcChemEqm.Name = "mnuCalcChemEqm"
        Me.mnuCalcChemEqm.Size = New System.Drawing.Size(237, 22)
        Me.mnuCalcChemEqm.Text = "Chemical Equilibria"
        '
        '_mnuCalcCEItem_0
        '
        Me.mnuCalcCEItem.SetIndex(Me._mnuCalcCEItem_0, CType(0, Short))
        Me._mnuCalcCEItem_0.Name = "_mnuCalcCEItem_0"
        Me._mnuCalcCEItem_0.Size = New System.Drawing.Size(272, 22)
        Me._mnuCalcCEItem_0.Tag = "PT"
        Me._mnuCalcCEItem_0.Text = "P,T Chemical Equilibrium"
        '
        '_mnuCalcCEItem_1
        '
        Me._mnuCalcCEItem_1.Name = "_mnuCalcCEItem_1"
        Me._mnuCalcCEItem_1.Size = New System.Drawing.Size(269, 6)
        '
        '_mnuCalcCEItem_2
        '
        Me.mnuCalcCEItem.SetIndex(Me._mnuCalcCEItem_2, CType(2, Short))
        Me._mnuCalcCEItem_2.Name = "_mnuCalcCEItem_2"
        Me._mnuCalcCEItem_2.Size = New System.Drawing.Size(272, 22)
        Me._mnuCalcCEItem_2.Tag = "PDew"
        Me._mnuCalcCEItem_2.Text = "P, Dew Point Chemical Equilibrium"
        '
        '_mnuCalcCEItem_3
        '
        Me.mnuCalcCEItem.SetIndex(Me._mnuCalcCEItem_3, CType(3, Short))
        Me._mnuCalcCEItem_3.Name = "_mnuCalcCEItem_3"
        Me._mnuCalcCEItem_3.Size = New System.Drawing.Size(272, 22)
        Me._mnuCalcCEItem_3.Tag = "TDew"
        Me._mnuCalcCEItem_3.Text = "T, Dew Point Chemical Equilibrium"
        '
        '_mnuCalcCEItem_4
        '
        Me._mnuCalcCEItem_4.Name = "_mnuCalcCEItem_4"
        Me._mnuCalcCEItem_4.Size = New System.Drawing.Size(269, 6)
        '
        '_mnuCalcCEItem_5
        '
        Me.mnuCalcCEItem.SetIndex(Me._mnuCalcCEItem_5, CType(5, Short))
        Me._mnuCalcCEItem_5.Name = "_mnuCalcCEItem_5"
        Me._mnuCalcCEItem_5.Size = New System.Drawing.Size(272, 22)
        Me._mnuCalcCEItem_5.Tag = "PBub"
        Me._mnuCalcCEItem_5.Text = "P, Bubble Point Chemical Equilibrium"
        '
        '_mnuCalcCEItem_6
        '
        Me.mnuCalcCEItem.SetIndex(Me._mnuCalcCEItem_6, CType(6, Short))
        Me._mnuCalcCEItem_6.Name = "_mnuCalcCEItem_6"
        Me._mnuCalcCEItem_6.Size = New System.Drawing.Size(272, 22)
        Me._mnuCalcCEItem_6.Tag = "TBub"
        Me._mnuCalcCEItem_6.Text = "T, Bubble Point Chemical Equilibrium"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(234, 6)
        '
        'mnuReidVP
        '
        Me.mnuReidVP.Name = "mnuReidVP"
        Me.mnuReidVP.Size = New System.Drawing.Size(237, 22)
        Me.mnuReidVP.Text = "Reid Vapour pressure"
        '
        'mnuTable
        '
        Me.mnuTable.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTablePipesim, Me.mnuTableOLGA, Me.mnuTableProsper})
        Me.mnuTable.Name = "mnuTable"
        Me.mnuTable.Size = New System.Drawing.Size(48, 20)
        Me.mnuTable.Text = "Ta&ble"
        '
        'mnuTablePipesim
        '
        Me.mnuTablePipesim.Name = "mnuTablePipesim"
        Me.mnuTablePipesim.Size = New System.Drawing.Size(125, 22)
        Me.mnuTablePipesim.Text = "Pipesim..."
        '
        'mnuTableOLGA
        '
        Me.mnuTableOLGA.Name = "mnuTableOLGA"
        Me.mnuTableOLGA.Size = New System.Drawing.Size(125, 22)
        Me.mnuTableOLGA.Text = "OLGA..."
        '
        'mnuTableProsper
        '
        Me.mnuTableProsper.Name = "mnuTableProsper"
        Me.mnuTableProsper.Size = New System.Drawing.Size(125, 22)
        Me.mnuTableProsper.Text = "Prosper..."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuHelpSelection_1, Me._mnuHelpSelection_2, Me._mnuHelpSelection_5, Me._mnuHelpSelection_7, Me._mnuHelpSelection_6})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        '_mnuHelpSelection_1
        '
        Me.mnuHelpSelection.SetIndex(Me._mnuHelpSelection_1, CType(1, Short))
        Me._mnuHelpSelection_1.Name = "_mnuHelpSelection_1"
        Me._mnuHelpSelection_1.Size = New System.Drawing.Size(191, 22)
        Me._mnuHelpSelection_1.Text = "&Help Topics"
        '
        '_mnuHelpSelection_2
        '
        Me.mnuHelpSelection.SetIndex(Me._mnuHelpSelection_2, CType(2, Short))
        Me._mnuHelpSelection_2.Name = "_mnuHelpSelection_2"
        Me._mnuHelpSelection_2.Size = New System.Drawing.Size(191, 22)
        Me._mnuHelpSelection_2.Text = "Multiflash &Error Codes"
        '
        '_mnuHelpSelection_5
        '
        Me._mnuHelpSelection_5.Name = "_mnuHelpSelection_5"
        Me._mnuHelpSelection_5.Size = New System.Drawing.Size(188, 6)
        '
        '_mnuHelpSelection_7
        '
        Me.mnuHelpSelection.SetIndex(Me._mnuHelpSelection_7, CType(7, Short))
        Me._mnuHelpSelection_7.Name = "_mnuHelpSelection_7"
        Me._mnuHelpSelection_7.Size = New System.Drawing.Size(191, 22)
        Me._mnuHelpSelection_7.Text = "Check for &Updates..."
        '
        '_mnuHelpSelection_6
        '
        Me.mnuHelpSelection.SetIndex(Me._mnuHelpSelection_6, CType(6, Short))
        Me._mnuHelpSelection_6.Name = "_mnuHelpSelection_6"
        Me._mnuHelpSelection_6.Size = New System.Drawing.Size(191, 22)
        Me._mnuHelpSelection_6.Text = "&About Multiflash ..."
        '
        'FraBackground
        '
        Me.FraBackground.BackColor = System.Drawing.SystemColors.Control
        Me.FraBackground.Controls.Add(Me.fraFluidComments)
        Me.FraBackground.Controls.Add(Me.fpsOutput)
        Me.FraBackground.Controls.Add(Me.fpsComposition)
        Me.FraBackground.Controls.Add(Me.MainMenu1)
        Me.FraBackground.Controls.Add(Me.cmdOK)
        Me.FraBackground.Controls.Add(Me.cmdCancel)
        Me.FraBackground.Controls.Add(Me.tbrToolbar)
        Me.FraBackground.Controls.Add(Me.fraConditions)
        Me.FraBackground.Controls.Add(Me.cmdCompRollup)
        Me.FraBackground.Controls.Add(Me.cmdComposition)
        Me.FraBackground.Cursor = System.Windows.Forms.Cursors.Default
        Me.FraBackground.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FraBackground.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FraBackground.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FraBackground.Location = New System.Drawing.Point(0, 0)
        Me.FraBackground.Name = "FraBackground"
        Me.FraBackground.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FraBackground.Size = New System.Drawing.Size(793, 628)
        Me.FraBackground.TabIndex = 17
        '
        'fraFluidComments
        '
        Me.fraFluidComments.BackColor = System.Drawing.SystemColors.Control
        Me.fraFluidComments.Controls.Add(Me.txtFluidComments)
        Me.fraFluidComments.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraFluidComments.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraFluidComments.Location = New System.Drawing.Point(456, 103)
        Me.fraFluidComments.Name = "fraFluidComments"
        Me.fraFluidComments.Padding = New System.Windows.Forms.Padding(0)
        Me.fraFluidComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraFluidComments.Size = New System.Drawing.Size(257, 85)
        Me.fraFluidComments.TabIndex = 1
        Me.fraFluidComments.TabStop = False
        Me.fraFluidComments.Text = "Fluid identification"
        '
        'txtFluidComments
        '
        Me.txtFluidComments.AcceptsReturn = True
        Me.txtFluidComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtFluidComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFluidComments.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFluidComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFluidComments.Location = New System.Drawing.Point(12, 24)
        Me.txtFluidComments.MaxLength = 0
        Me.txtFluidComments.Multiline = True
        Me.txtFluidComments.Name = "txtFluidComments"
        Me.txtFluidComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFluidComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFluidComments.Size = New System.Drawing.Size(233, 47)
        Me.txtFluidComments.TabIndex = 0
        '
        'fpsOutput
        '
        Me.fpsOutput.AccessibleDescription = "fpsOutput, Sheet1, Row 0, Column 0, "
        Me.fpsOutput.AllowCellOverflow = True
        Me.fpsOutput.AllowDrop = True
        Me.fpsOutput.AllowEditOverflow = True
        Me.fpsOutput.AllowUndo = False
        Me.fpsOutput.BackColor = System.Drawing.Color.White
        Me.fpsOutput.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.fpsOutput.ClipboardOptions = CType(FarPoint.Win.Spread.ClipboardOptions.NoHeaders, FarPoint.Win.Spread.ClipboardOptions)
        Me.fpsOutput.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsOutput.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsOutput.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpsOutput.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsOutput.HorizontalScrollBar.Name = ""
        Me.fpsOutput.HorizontalScrollBar.Renderer = Defaultchartlibraryrenderer4
        Me.fpsOutput.HorizontalScrollBar.TabIndex = 32
        Me.fpsOutput.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpsOutput.Location = New System.Drawing.Point(0, 165)
        Me.fpsOutput.Name = "fpsOutput"
        DefaultNamedStyle12.Font = New System.Drawing.Font("Lucida Console", 9.0!)
        DefaultNamedStyle12.NoteIndicatorColor = System.Drawing.Color.Red
        DefaultNamedStyle12.Parent = "DataAreaDefault"
        DefaultNamedStyle.BackColor = System.Drawing.Color.White
        Fs1_Grid1Cell1.MaxLength = 32000
        DefaultNamedStyle.CellType = Fs1_Grid1Cell1
        DefaultNamedStyle.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DefaultNamedStyle.ForeColor = System.Drawing.Color.Black
        DefaultNamedStyle.NoteIndicatorColor = System.Drawing.Color.Red
        DefaultNamedStyle.Parent = "DataAreaDefault"
        DefaultNamedStyle.Renderer = Fs1_Grid1Cell1
        Me.fpsOutput.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {DefaultNamedStyle12, DefaultNamedStyle})
        Me.fpsOutput.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsOutput.ScrollBarTrackPolicy = CType((FarPoint.Win.Spread.ScrollBarTrackPolicy.Horizontal Or FarPoint.Win.Spread.ScrollBarTrackPolicy.Vertical), FarPoint.Win.Spread.ScrollBarTrackPolicy)
        Me.fpsOutput.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsOutput_Sheet1})
        Me.fpsOutput.Size = New System.Drawing.Size(728, 375)
        Me.fpsOutput.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsOutput.TabIndex = 4
        Me.fpsOutput.TabStripRatio = 0.6R
        TextTipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TextTipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TextTipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpsOutput.TextTipAppearance = TextTipAppearance1
        Me.fpsOutput.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsOutput.VerticalScrollBar.Name = ""
        Me.fpsOutput.VerticalScrollBar.Renderer = DefaultchartlibraryRenderer
        Me.fpsOutput.VerticalScrollBar.TabIndex = 33
        Me.fpsOutput.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'fpsOutput_Sheet1
        '
        Me.fpsOutput_Sheet1.Reset()
        Me.fpsOutput_Sheet1.SheetName = "Sheet1"
        Me.fpsOutput_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsOutput_Sheet1.ColumnCount = 10
        Me.fpsOutput_Sheet1.RowCount = 25
        Me.fpsOutput_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.fpsOutput_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me.fpsOutput_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsOutput_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsOutput_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsOutput_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpsOutput_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsOutput_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.fpsOutput_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsOutput_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsOutput_Sheet1.ColumnHeader.Rows.Get(0).Height = 21.0!
        Me.fpsOutput_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.fpsOutput_Sheet1.Columns.Default.Width = 64.0!
        Me.fpsOutput_Sheet1.Columns.Get(0).Width = 121.0!
        Me.fpsOutput_Sheet1.Columns.Get(1).Width = 121.0!
        Me.fpsOutput_Sheet1.Columns.Get(2).Width = 121.0!
        Me.fpsOutput_Sheet1.Columns.Get(3).Width = 121.0!
        Me.fpsOutput_Sheet1.Columns.Get(4).Width = 121.0!
        Me.fpsOutput_Sheet1.Columns.Get(5).Width = 121.0!
        Me.fpsOutput_Sheet1.Columns.Get(6).Width = 121.0!
        Me.fpsOutput_Sheet1.Columns.Get(7).Width = 121.0!
        Me.fpsOutput_Sheet1.Columns.Get(8).Width = 121.0!
        Me.fpsOutput_Sheet1.Columns.Get(9).Width = 121.0!
        Me.fpsOutput_Sheet1.DefaultStyleName = "Text722634393278219242107"
        Me.fpsOutput_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.fpsOutput_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.fpsOutput_Sheet1.PrintInfo.ColEnd = 0
        Me.fpsOutput_Sheet1.PrintInfo.ColStart = 0
        Me.fpsOutput_Sheet1.PrintInfo.JobName = "Over V&ertical Lines Only"
        Me.fpsOutput_Sheet1.PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Portrait
        Me.fpsOutput_Sheet1.PrintInfo.PageEnd = 1
        Me.fpsOutput_Sheet1.PrintInfo.PageStart = 1
        Me.fpsOutput_Sheet1.PrintInfo.RowEnd = 0
        Me.fpsOutput_Sheet1.PrintInfo.RowStart = 0
        Me.fpsOutput_Sheet1.PrintInfo.ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Show
        Me.fpsOutput_Sheet1.PrintInfo.ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Show
        Me.fpsOutput_Sheet1.PrintInfo.ZoomFactor = 1.0!
        Me.fpsOutput_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsOutput_Sheet1.RowHeader.Columns.Get(0).Width = 33.0!
        Me.fpsOutput_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsOutput_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpsOutput_Sheet1.RowHeader.Visible = False
        Me.fpsOutput_Sheet1.Rows.Default.Height = 15.0!
        Me.fpsOutput_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.fpsOutput_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsOutput_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpsOutput_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        Me.fpsOutput_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'fpsComposition
        '
        Me.fpsComposition.AccessibleDescription = "fpsComposition, Sheet1, Row 0, Column 0, "
        Me.fpsComposition.AllowUndo = False
        Me.fpsComposition.AutoClipboard = False
        Me.fpsComposition.BackColor = System.Drawing.Color.White
        Me.fpsComposition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.fpsComposition.ClipboardOptions = CType(FarPoint.Win.Spread.ClipboardOptions.NoHeaders, FarPoint.Win.Spread.ClipboardOptions)
        Me.fpsComposition.EditModeReplace = True
        Me.fpsComposition.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.fpsComposition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpsComposition.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsComposition.HorizontalScrollBar.Name = ""
        Me.fpsComposition.HorizontalScrollBar.Renderer = DefaultchartlibraryRenderer3
        Me.fpsComposition.HorizontalScrollBar.TabIndex = 0
        Me.fpsComposition.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.fpsComposition.Location = New System.Drawing.Point(437, 82)
        Me.fpsComposition.Name = "fpsComposition"
        DefaultNamedStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        DefaultNamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        DefaultNamedStyle1.Parent = "DataAreaDefault"
        Fs1_Grid1Cell2.MaxLength = 32000
        DefaultNamedStyle2.CellType = Fs1_Grid1Cell2
        DefaultNamedStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        DefaultNamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        DefaultNamedStyle2.Parent = "DataAreaDefault"
        DefaultNamedStyle2.Renderer = Fs1_Grid1Cell2
        DefaultNamedStyle3.Locked = True
        DefaultNamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsComposition.NamedStyles.AddRange(New FarPoint.Win.Spread.NamedStyle() {DefaultNamedStyle1, DefaultNamedStyle2, DefaultNamedStyle3})
        Me.fpsComposition.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.fpsComposition.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpsComposition_Sheet1})
        Me.fpsComposition.Size = New System.Drawing.Size(245, 63)
        Me.fpsComposition.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.fpsComposition.TabIndex = 3
        Me.fpsComposition.TabStripRatio = 0.6R
        TextTipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TextTipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TextTipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.fpsComposition.TextTipAppearance = TextTipAppearance2
        Me.fpsComposition.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.fpsComposition.VerticalScrollBar.Name = ""
        Me.fpsComposition.VerticalScrollBar.Renderer = DefaultchartlibraryRenderer2
        Me.fpsComposition.VerticalScrollBar.TabIndex = 31
        Me.fpsComposition.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.fpsComposition.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'fpsComposition_Sheet1
        '
        Me.fpsComposition_Sheet1.Reset()
        Me.fpsComposition_Sheet1.SheetName = "Sheet1"
        Me.fpsComposition_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.fpsComposition_Sheet1.ColumnCount = 2
        Me.fpsComposition_Sheet1.RowCount = 1
        Me.fpsComposition_Sheet1.AutoCalculation = False
        Me.fpsComposition_Sheet1.ColumnFooter.Columns.Default.Resizable = False
        Me.fpsComposition_Sheet1.ColumnFooter.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.fpsComposition_Sheet1.ColumnFooter.Columns.Default.Width = 64.0!
        Me.fpsComposition_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsComposition_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsComposition_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsComposition_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.fpsComposition_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.fpsComposition_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Component"
        Me.fpsComposition_Sheet1.ColumnHeader.Columns.Default.Resizable = False
        Me.fpsComposition_Sheet1.ColumnHeader.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.fpsComposition_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsComposition_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.fpsComposition_Sheet1.ColumnHeader.Rows.Get(0).Height = 18.0!
        Me.fpsComposition_Sheet1.Columns.Default.Resizable = False
        Me.fpsComposition_Sheet1.Columns.Default.SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.fpsComposition_Sheet1.Columns.Default.Width = 64.0!
        Me.fpsComposition_Sheet1.Columns.Get(0).Label = "Component"
        Me.fpsComposition_Sheet1.Columns.Get(0).StyleName = "Style1"
        Me.fpsComposition_Sheet1.Columns.Get(1).Width = 65.0!
        Me.fpsComposition_Sheet1.DefaultStyleName = "Text517634395207671445922"
        Me.fpsComposition_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.fpsComposition_Sheet1.RowHeader.Columns.Get(0).Width = 32.0!
        Me.fpsComposition_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsComposition_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.fpsComposition_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.fpsComposition_Sheet1.RowHeader.Visible = False
        Me.fpsComposition_Sheet1.Rows.Default.Height = 15.0!
        Me.fpsComposition_Sheet1.Rows.Default.Resizable = False
        Me.fpsComposition_Sheet1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.fpsComposition_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.fpsComposition_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.fpsComposition_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(496, 546)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(62, 23)
        Me.cmdOK.TabIndex = 36
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        Me.cmdOK.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(564, 546)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(62, 23)
        Me.cmdCancel.TabIndex = 35
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        Me.cmdCancel.Visible = False
        '
        'tbrToolbar
        '
        Me.tbrToolbar.Dock = System.Windows.Forms.DockStyle.None
        Me.tbrToolbar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbrToolbar.ImageList = Me.imlToolbar
        Me.tbrToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator14, Me.ID_OPEN, Me.ID_SAVE, Me.ToolStripSeparator1, Me.ID_PRINT, Me.ToolStripSeparator2, Me.ID_CUT, Me.ID_COPY, Me.ID_PASTE, Me.ToolStripSeparator3, Me.PTFlash, Me.PHFlash, Me.PSFlash, Me.ToolStripSeparator4, Me.PBub, Me.TBub, Me.ToolStripSeparator5, Me.PDew, Me.TDew, Me.ToolStripSeparator6, Me.FPFP, Me.FPFT, Me.ToolStripSeparator7, Me.WAT, Me.WPC, Me.ToolStripSeparator8, Me.TDew_Retro, Me.LDC, Me.ToolStripSeparator18, Me.ASPHPC, Me.ToolStripSeparator16, Me.HydP, Me.HydT, Me.ToolStripSeparator9, Me.PhaseEnv, Me.PhEnvSolids, Me.ToolStripSeparator10, Me.UnitCh, Me.ToolStripSeparator11, Me.ID_SelComp, Me.ToolStripSeparator12, Me.ID_SelPVTLab, Me.ID_SelPVTNP, Me.ToolStripSeparator13, Me.ID_BlendFluids, Me.ToolStripSeparator15, Me.ID_Delump})
        Me.tbrToolbar.Location = New System.Drawing.Point(0, 24)
        Me.tbrToolbar.Name = "tbrToolbar"
        Me.tbrToolbar.Size = New System.Drawing.Size(814, 25)
        Me.tbrToolbar.TabIndex = 16
        '
        'imlToolbar
        '
        Me.imlToolbar.ImageStream = CType(resources.GetObject("imlToolbar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolbar.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imlToolbar.Images.SetKeyName(0, "")
        Me.imlToolbar.Images.SetKeyName(1, "")
        Me.imlToolbar.Images.SetKeyName(2, "")
        Me.imlToolbar.Images.SetKeyName(3, "")
        Me.imlToolbar.Images.SetKeyName(4, "")
        Me.imlToolbar.Images.SetKeyName(5, "")
        Me.imlToolbar.Images.SetKeyName(6, "")
        Me.imlToolbar.Images.SetKeyName(7, "")
        Me.imlToolbar.Images.SetKeyName(8, "")
        Me.imlToolbar.Images.SetKeyName(9, "")
        Me.imlToolbar.Images.SetKeyName(10, "")
        Me.imlToolbar.Images.SetKeyName(11, "")
        Me.imlToolbar.Images.SetKeyName(12, "")
        Me.imlToolbar.Images.SetKeyName(13, "")
        Me.imlToolbar.Images.SetKeyName(14, "")
        Me.imlToolbar.Images.SetKeyName(15, "")
        Me.imlToolbar.Images.SetKeyName(16, "")
        Me.imlToolbar.Images.SetKeyName(17, "")
        Me.imlToolbar.Images.SetKeyName(18, "")
        Me.imlToolbar.Images.SetKeyName(19, "")
        Me.imlToolbar.Images.SetKeyName(20, "")
        Me.imlToolbar.Images.SetKeyName(21, "")
        Me.imlToolbar.Images.SetKeyName(22, "")
        Me.imlToolbar.Images.SetKeyName(23, "")
        Me.imlToolbar.Images.SetKeyName(24, "")
        Me.imlToolbar.Images.SetKeyName(25, "")
        Me.imlToolbar.Images.SetKeyName(26, "")
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.AutoSize = False
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 1)
        '
        'ID_OPEN
        '
        Me.ID_OPEN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ID_OPEN.Image = CType(resources.GetObject("ID_OPEN.Image"), System.Drawing.Image)
        Me.ID_OPEN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ID_OPEN.Name = "ID_OPEN"
        Me.ID_OPEN.Size = New System.Drawing.Size(23, 22)
        Me.ID_OPEN.Text = "&Open"
        Me.ID_OPEN.ToolTipText = "Load problem setup file"
        '
        'ID_SAVE
        '
        Me.ID_SAVE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ID_SAVE.Image = CType(resources.GetObject("ID_SAVE.Image"), System.Drawing.Image)
        Me.ID_SAVE.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ID_SAVE.Name = "ID_SAVE"
        Me.ID_SAVE.Size = New System.Drawing.Size(23, 22)
        Me.ID_SAVE.Text = "&Save"
        Me.ID_SAVE.ToolTipText = "Save problem setup"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ID_PRINT
        '
        Me.ID_PRINT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ID_PRINT.Image = CType(resources.GetObject("ID_PRINT.Image"), System.Drawing.Image)
        Me.ID_PRINT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ID_PRINT.Name = "ID_PRINT"
        Me.ID_PRINT.Size = New System.Drawing.Size(23, 22)
        Me.ID_PRINT.Text = "&Print"
        Me.ID_PRINT.ToolTipText = "Print results"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ID_CUT
        '
        Me.ID_CUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ID_CUT.Image = CType(resources.GetObject("ID_CUT.Image"), System.Drawing.Image)
        Me.ID_CUT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ID_CUT.Name = "ID_CUT"
        Me.ID_CUT.Size = New System.Drawing.Size(23, 22)
        Me.ID_CUT.Text = "C&ut"
        '
        'ID_COPY
        '
        Me.ID_COPY.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ID_COPY.Image = CType(resources.GetObject("ID_COPY.Image"), System.Drawing.Image)
        Me.ID_COPY.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ID_COPY.Name = "ID_COPY"
        Me.ID_COPY.Size = New System.Drawing.Size(23, 22)
        Me.ID_COPY.Text = "&Copy"
        '
        'ID_PASTE
        '
        Me.ID_PASTE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ID_PASTE.Image = CType(resources.GetObject("ID_PASTE.Image"), System.Drawing.Image)
        Me.ID_PASTE.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ID_PASTE.Name = "ID_PASTE"
        Me.ID_PASTE.Size = New System.Drawing.Size(23, 22)
        Me.ID_PASTE.Text = "&Paste"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'PTFlash
        '
        Me.PTFlash.AutoSize = False
        Me.PTFlash.ImageIndex = 6
        Me.PTFlash.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PTFlash.Name = "PTFlash"
        Me.PTFlash.Size = New System.Drawing.Size(24, 22)
        Me.PTFlash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PTFlash.ToolTipText = "Flash at fixed P and T"
        '
        'PHFlash
        '
        Me.PHFlash.AutoSize = False
        Me.PHFlash.ImageIndex = 7
        Me.PHFlash.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PHFlash.Name = "PHFlash"
        Me.PHFlash.Size = New System.Drawing.Size(24, 22)
        Me.PHFlash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PHFlash.ToolTipText = "Flash at fixed P and H"
        '
        'PSFlash
        '
        Me.PSFlash.AutoSize = False
        Me.PSFlash.ImageIndex = 8
        Me.PSFlash.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PSFlash.Name = "PSFlash"
        Me.PSFlash.Size = New System.Drawing.Size(24, 22)
        Me.PSFlash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PSFlash.ToolTipText = "Flash at fixed P and S"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'PBub
        '
        Me.PBub.AutoSize = False
        Me.PBub.ImageIndex = 9
        Me.PBub.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PBub.Name = "PBub"
        Me.PBub.Size = New System.Drawing.Size(24, 22)
        Me.PBub.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PBub.ToolTipText = "Bubble point at fixed P"
        '
        'TBub
        '
        Me.TBub.AutoSize = False
        Me.TBub.ImageIndex = 10
        Me.TBub.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TBub.Name = "TBub"
        Me.TBub.Size = New System.Drawing.Size(24, 22)
        Me.TBub.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TBub.ToolTipText = "Bubble point at fixed T"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'PDew
        '
        Me.PDew.AutoSize = False
        Me.PDew.ImageIndex = 11
        Me.PDew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PDew.Name = "PDew"
        Me.PDew.Size = New System.Drawing.Size(24, 22)
        Me.PDew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PDew.ToolTipText = "Dew point at fixed P"
        '
        'TDew
        '
        Me.TDew.AutoSize = False
        Me.TDew.ImageIndex = 12
        Me.TDew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TDew.Name = "TDew"
        Me.TDew.Size = New System.Drawing.Size(24, 22)
        Me.TDew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TDew.ToolTipText = "Dew point at fixed T"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'FPFP
        '
        Me.FPFP.AutoSize = False
        Me.FPFP.ImageIndex = 13
        Me.FPFP.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FPFP.Name = "FPFP"
        Me.FPFP.Size = New System.Drawing.Size(24, 22)
        Me.FPFP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FPFP.ToolTipText = "Flash at fixed phase fraction and P"
        '
        'FPFT
        '
        Me.FPFT.AutoSize = False
        Me.FPFT.ImageIndex = 14
        Me.FPFT.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FPFT.Name = "FPFT"
        Me.FPFT.Size = New System.Drawing.Size(24, 22)
        Me.FPFT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FPFT.ToolTipText = "Flash at fixed phase fraction and T"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'WAT
        '
        Me.WAT.AutoSize = False
        Me.WAT.ImageIndex = 15
        Me.WAT.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WAT.Name = "WAT"
        Me.WAT.Size = New System.Drawing.Size(24, 22)
        Me.WAT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.WAT.ToolTipText = "Wax appearance temperature"
        '
        'WPC
        '
        Me.WPC.AutoSize = False
        Me.WPC.ImageIndex = 16
        Me.WPC.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WPC.Name = "WPC"
        Me.WPC.Size = New System.Drawing.Size(24, 22)
        Me.WPC.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.WPC.ToolTipText = "Wax precipitation curve"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'TDew_Retro
        '
        Me.TDew_Retro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TDew_Retro.Image = CType(resources.GetObject("TDew_Retro.Image"), System.Drawing.Image)
        Me.TDew_Retro.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.TDew_Retro.Name = "TDew_Retro"
        Me.TDew_Retro.Size = New System.Drawing.Size(23, 22)
        Me.TDew_Retro.Text = "Retrograde Dew Point"
        '
        'LDC
        '
        Me.LDC.AutoSize = False
        Me.LDC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.LDC.Image = CType(resources.GetObject("LDC.Image"), System.Drawing.Image)
        Me.LDC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LDC.Name = "LDC"
        Me.LDC.Size = New System.Drawing.Size(23, 22)
        Me.LDC.ToolTipText = "Liquid dropout curve"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 25)
        '
        'ASPHPC
        '
        Me.ASPHPC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ASPHPC.Image = CType(resources.GetObject("ASPHPC.Image"), System.Drawing.Image)
        Me.ASPHPC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ASPHPC.Name = "ASPHPC"
        Me.ASPHPC.Size = New System.Drawing.Size(23, 22)
        Me.ASPHPC.Text = "Asphaltene precipitation curve"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 25)
        '
        'HydP
        '
        Me.HydP.AutoSize = False
        Me.HydP.ImageIndex = 17
        Me.HydP.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HydP.Name = "HydP"
        Me.HydP.Size = New System.Drawing.Size(24, 22)
        Me.HydP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.HydP.ToolTipText = "Hydrate dissociation T at fixed P"
        '
        'HydT
        '
        Me.HydT.AutoSize = False
        Me.HydT.ImageIndex = 18
        Me.HydT.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HydT.Name = "HydT"
        Me.HydT.Size = New System.Drawing.Size(24, 22)
        Me.HydT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.HydT.ToolTipText = "Hydrate dissociation P at fixed T"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'PhaseEnv
        '
        Me.PhaseEnv.AutoSize = False
        Me.PhaseEnv.ImageIndex = 26
        Me.PhaseEnv.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PhaseEnv.Name = "PhaseEnv"
        Me.PhaseEnv.Size = New System.Drawing.Size(24, 22)
        Me.PhaseEnv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.PhaseEnv.ToolTipText = "Phase envelope"
        '
        'PhEnvSolids
        '
        Me.PhEnvSolids.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PhEnvSolids.Image = CType(resources.GetObject("PhEnvSolids.Image"), System.Drawing.Image)
        Me.PhEnvSolids.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PhEnvSolids.Name = "PhEnvSolids"
        Me.PhEnvSolids.Size = New System.Drawing.Size(23, 22)
        Me.PhEnvSolids.Text = "Phase Envelopes for Solids"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'UnitCh
        '
        Me.UnitCh.AutoSize = False
        Me.UnitCh.ImageIndex = 21
        Me.UnitCh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.UnitCh.Name = "UnitCh"
        Me.UnitCh.Size = New System.Drawing.Size(24, 22)
        Me.UnitCh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.UnitCh.ToolTipText = "Select input and output units"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'ID_SelComp
        '
        Me.ID_SelComp.AutoSize = False
        Me.ID_SelComp.ImageIndex = 22
        Me.ID_SelComp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ID_SelComp.Name = "ID_SelComp"
        Me.ID_SelComp.Size = New System.Drawing.Size(24, 22)
        Me.ID_SelComp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ID_SelComp.ToolTipText = "Select components"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'ID_SelPVTLab
        '
        Me.ID_SelPVTLab.AutoSize = False
        Me.ID_SelPVTLab.ImageIndex = 23
        Me.ID_SelPVTLab.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ID_SelPVTLab.Name = "ID_SelPVTLab"
        Me.ID_SelPVTLab.Size = New System.Drawing.Size(24, 22)
        Me.ID_SelPVTLab.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ID_SelPVTLab.ToolTipText = "PVT analysis"
        '
        'ID_SelPVTNP
        '
        Me.ID_SelPVTNP.AutoSize = False
        Me.ID_SelPVTNP.ImageIndex = 24
        Me.ID_SelPVTNP.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ID_SelPVTNP.Name = "ID_SelPVTNP"
        Me.ID_SelPVTNP.Size = New System.Drawing.Size(24, 22)
        Me.ID_SelPVTNP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ID_SelPVTNP.ToolTipText = "PVT analysis with n-paraffins"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'ID_BlendFluids
        '
        Me.ID_BlendFluids.AutoSize = False
        Me.ID_BlendFluids.ImageIndex = 25
        Me.ID_BlendFluids.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ID_BlendFluids.Name = "ID_BlendFluids"
        Me.ID_BlendFluids.Size = New System.Drawing.Size(24, 22)
        Me.ID_BlendFluids.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ID_BlendFluids.ToolTipText = "Blend fluids"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 25)
        '
        'ID_Delump
        '
        Me.ID_Delump.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ID_Delump.Image = CType(resources.GetObject("ID_Delump.Image"), System.Drawing.Image)
        Me.ID_Delump.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ID_Delump.Name = "ID_Delump"
        Me.ID_Delump.Size = New System.Drawing.Size(23, 22)
        Me.ID_Delump.ToolTipText = "Delump Fluid"
        '
        'fraConditions
        '
        Me.fraConditions.BackColor = System.Drawing.SystemColors.Control
        Me.fraConditions.Controls.Add(Me._txtCondIn_5)
        Me.fraConditions.Controls.Add(Me._txtCondIn_4)
        Me.fraConditions.Controls.Add(Me._txtCondIn_3)
        Me.fraConditions.Controls.Add(Me._txtCondIn_6)
        Me.fraConditions.Controls.Add(Me._txtCondIn_0)
        Me.fraConditions.Controls.Add(Me._txtCondIn_1)
        Me.fraConditions.Controls.Add(Me._txtCondIn_2)
        Me.fraConditions.Controls.Add(Me._lblCondUnit_0)
        Me.fraConditions.Controls.Add(Me._lblCondUnit_1)
        Me.fraConditions.Controls.Add(Me._lblCondUnit_2)
        Me.fraConditions.Controls.Add(Me._lblCondUnit_3)
        Me.fraConditions.Controls.Add(Me._lblCondUnit_4)
        Me.fraConditions.Controls.Add(Me._lblCondUnit_5)
        Me.fraConditions.Controls.Add(Me._lblCondIn_0)
        Me.fraConditions.Controls.Add(Me._lblCondIn_1)
        Me.fraConditions.Controls.Add(Me._lblCondIn_2)
        Me.fraConditions.Controls.Add(Me._lblCondIn_3)
        Me.fraConditions.Controls.Add(Me._lblCondIn_4)
        Me.fraConditions.Controls.Add(Me._lblCondIn_5)
        Me.fraConditions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraConditions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraConditions.Location = New System.Drawing.Point(-4, 55)
        Me.fraConditions.Name = "fraConditions"
        Me.fraConditions.Padding = New System.Windows.Forms.Padding(0)
        Me.fraConditions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraConditions.Size = New System.Drawing.Size(433, 97)
        Me.fraConditions.TabIndex = 0
        Me.fraConditions.TabStop = False
        Me.fraConditions.Text = "Conditions"
        '
        '_txtCondIn_5
        '
        Me._txtCondIn_5.AcceptsReturn = True
        Me._txtCondIn_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtCondIn_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtCondIn_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCondIn_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCondIn_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCondIn.SetIndex(Me._txtCondIn_5, CType(5, Short))
        Me._txtCondIn_5.Location = New System.Drawing.Point(285, 68)
        Me._txtCondIn_5.MaxLength = 0
        Me._txtCondIn_5.Name = "_txtCondIn_5"
        Me._txtCondIn_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCondIn_5.Size = New System.Drawing.Size(69, 20)
        Me._txtCondIn_5.TabIndex = 5
        '
        '_txtCondIn_4
        '
        Me._txtCondIn_4.AcceptsReturn = True
        Me._txtCondIn_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtCondIn_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtCondIn_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCondIn_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCondIn_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCondIn.SetIndex(Me._txtCondIn_4, CType(4, Short))
        Me._txtCondIn_4.Location = New System.Drawing.Point(285, 44)
        Me._txtCondIn_4.MaxLength = 0
        Me._txtCondIn_4.Name = "_txtCondIn_4"
        Me._txtCondIn_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCondIn_4.Size = New System.Drawing.Size(69, 20)
        Me._txtCondIn_4.TabIndex = 4
        '
        '_txtCondIn_3
        '
        Me._txtCondIn_3.AcceptsReturn = True
        Me._txtCondIn_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtCondIn_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtCondIn_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCondIn_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCondIn_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCondIn.SetIndex(Me._txtCondIn_3, CType(3, Short))
        Me._txtCondIn_3.Location = New System.Drawing.Point(285, 20)
        Me._txtCondIn_3.MaxLength = 0
        Me._txtCondIn_3.Name = "_txtCondIn_3"
        Me._txtCondIn_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCondIn_3.Size = New System.Drawing.Size(69, 20)
        Me._txtCondIn_3.TabIndex = 3
        '
        '_txtCondIn_6
        '
        Me._txtCondIn_6.AcceptsReturn = True
        Me._txtCondIn_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtCondIn_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtCondIn_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCondIn_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCondIn_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCondIn.SetIndex(Me._txtCondIn_6, CType(6, Short))
        Me._txtCondIn_6.Location = New System.Drawing.Point(285, 88)
        Me._txtCondIn_6.MaxLength = 0
        Me._txtCondIn_6.Name = "_txtCondIn_6"
        Me._txtCondIn_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCondIn_6.Size = New System.Drawing.Size(69, 20)
        Me._txtCondIn_6.TabIndex = 20
        Me._txtCondIn_6.Visible = False
        '
        '_txtCondIn_0
        '
        Me._txtCondIn_0.AcceptsReturn = True
        Me._txtCondIn_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtCondIn_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtCondIn_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCondIn_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCondIn_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCondIn.SetIndex(Me._txtCondIn_0, CType(0, Short))
        Me._txtCondIn_0.Location = New System.Drawing.Point(83, 20)
        Me._txtCondIn_0.MaxLength = 0
        Me._txtCondIn_0.Name = "_txtCondIn_0"
        Me._txtCondIn_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCondIn_0.Size = New System.Drawing.Size(69, 20)
        Me._txtCondIn_0.TabIndex = 0
        '
        '_txtCondIn_1
        '
        Me._txtCondIn_1.AcceptsReturn = True
        Me._txtCondIn_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtCondIn_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtCondIn_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCondIn_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCondIn_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCondIn.SetIndex(Me._txtCondIn_1, CType(1, Short))
        Me._txtCondIn_1.Location = New System.Drawing.Point(83, 44)
        Me._txtCondIn_1.MaxLength = 0
        Me._txtCondIn_1.Name = "_txtCondIn_1"
        Me._txtCondIn_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCondIn_1.Size = New System.Drawing.Size(69, 20)
        Me._txtCondIn_1.TabIndex = 1
        '
        '_txtCondIn_2
        '
        Me._txtCondIn_2.AcceptsReturn = True
        Me._txtCondIn_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtCondIn_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtCondIn_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCondIn_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCondIn_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCondIn.SetIndex(Me._txtCondIn_2, CType(2, Short))
        Me._txtCondIn_2.Location = New System.Drawing.Point(83, 68)
        Me._txtCondIn_2.MaxLength = 0
        Me._txtCondIn_2.Name = "_txtCondIn_2"
        Me._txtCondIn_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCondIn_2.Size = New System.Drawing.Size(69, 20)
        Me._txtCondIn_2.TabIndex = 2
        '
        '_lblCondUnit_0
        '
        Me._lblCondUnit_0.AutoSize = True
        Me._lblCondUnit_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblCondUnit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCondUnit_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCondUnit_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCondUnit.SetIndex(Me._lblCondUnit_0, CType(0, Short))
        Me._lblCondUnit_0.Location = New System.Drawing.Point(156, 24)
        Me._lblCondUnit_0.Name = "_lblCondUnit_0"
        Me._lblCondUnit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCondUnit_0.Size = New System.Drawing.Size(0, 14)
        Me._lblCondUnit_0.TabIndex = 3
        '
        '_lblCondUnit_1
        '
        Me._lblCondUnit_1.AutoSize = True
        Me._lblCondUnit_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblCondUnit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCondUnit_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCondUnit_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCondUnit.SetIndex(Me._lblCondUnit_1, CType(1, Short))
        Me._lblCondUnit_1.Location = New System.Drawing.Point(156, 48)
        Me._lblCondUnit_1.Name = "_lblCondUnit_1"
        Me._lblCondUnit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCondUnit_1.Size = New System.Drawing.Size(0, 14)
        Me._lblCondUnit_1.TabIndex = 4
        '
        '_lblCondUnit_2
        '
        Me._lblCondUnit_2.AutoSize = True
        Me._lblCondUnit_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblCondUnit_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCondUnit_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCondUnit_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCondUnit.SetIndex(Me._lblCondUnit_2, CType(2, Short))
        Me._lblCondUnit_2.Location = New System.Drawing.Point(156, 72)
        Me._lblCondUnit_2.Name = "_lblCondUnit_2"
        Me._lblCondUnit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCondUnit_2.Size = New System.Drawing.Size(0, 14)
        Me._lblCondUnit_2.TabIndex = 5
        '
        '_lblCondUnit_3
        '
        Me._lblCondUnit_3.AutoSize = True
        Me._lblCondUnit_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblCondUnit_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCondUnit_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCondUnit_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCondUnit.SetIndex(Me._lblCondUnit_3, CType(3, Short))
        Me._lblCondUnit_3.Location = New System.Drawing.Point(356, 24)
        Me._lblCondUnit_3.Name = "_lblCondUnit_3"
        Me._lblCondUnit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCondUnit_3.Size = New System.Drawing.Size(0, 14)
        Me._lblCondUnit_3.TabIndex = 6
        '
        '_lblCondUnit_4
        '
        Me._lblCondUnit_4.AutoSize = True
        Me._lblCondUnit_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblCondUnit_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCondUnit_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCondUnit_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCondUnit.SetIndex(Me._lblCondUnit_4, CType(4, Short))
        Me._lblCondUnit_4.Location = New System.Drawing.Point(356, 48)
        Me._lblCondUnit_4.Name = "_lblCondUnit_4"
        Me._lblCondUnit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCondUnit_4.Size = New System.Drawing.Size(0, 14)
        Me._lblCondUnit_4.TabIndex = 7
        '
        '_lblCondUnit_5
        '
        Me._lblCondUnit_5.AutoSize = True
        Me._lblCondUnit_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblCondUnit_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCondUnit_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCondUnit_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCondUnit.SetIndex(Me._lblCondUnit_5, CType(5, Short))
        Me._lblCondUnit_5.Location = New System.Drawing.Point(356, 72)
        Me._lblCondUnit_5.Name = "_lblCondUnit_5"
        Me._lblCondUnit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCondUnit_5.Size = New System.Drawing.Size(0, 14)
        Me._lblCondUnit_5.TabIndex = 8
        '
        '_lblCondIn_0
        '
        Me._lblCondIn_0.AutoSize = True
        Me._lblCondIn_0.BackColor = System.Drawing.Color.Transparent
        Me._lblCondIn_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCondIn_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCondIn_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCondIn.SetIndex(Me._lblCondIn_0, CType(0, Short))
        Me._lblCondIn_0.Location = New System.Drawing.Point(12, 24)
        Me._lblCondIn_0.Name = "_lblCondIn_0"
        Me._lblCondIn_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCondIn_0.Size = New System.Drawing.Size(67, 14)
        Me._lblCondIn_0.TabIndex = 9
        Me._lblCondIn_0.Text = "Temperature"
        Me._lblCondIn_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblCondIn_1
        '
        Me._lblCondIn_1.AutoSize = True
        Me._lblCondIn_1.BackColor = System.Drawing.Color.Transparent
        Me._lblCondIn_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCondIn_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCondIn_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCondIn.SetIndex(Me._lblCondIn_1, CType(1, Short))
        Me._lblCondIn_1.Location = New System.Drawing.Point(28, 48)
        Me._lblCondIn_1.Name = "_lblCondIn_1"
        Me._lblCondIn_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCondIn_1.Size = New System.Drawing.Size(51, 14)
        Me._lblCondIn_1.TabIndex = 10
        Me._lblCondIn_1.Text = "Pressure"
        Me._lblCondIn_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblCondIn_2
        '
        Me._lblCondIn_2.AutoSize = True
        Me._lblCondIn_2.BackColor = System.Drawing.Color.Transparent
        Me._lblCondIn_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCondIn_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCondIn_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCondIn.SetIndex(Me._lblCondIn_2, CType(2, Short))
        Me._lblCondIn_2.Location = New System.Drawing.Point(15, 72)
        Me._lblCondIn_2.Name = "_lblCondIn_2"
        Me._lblCondIn_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCondIn_2.Size = New System.Drawing.Size(64, 14)
        Me._lblCondIn_2.TabIndex = 11
        Me._lblCondIn_2.Text = "Density/Vol."
        Me._lblCondIn_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblCondIn_3
        '
        Me._lblCondIn_3.AutoSize = True
        Me._lblCondIn_3.BackColor = System.Drawing.Color.Transparent
        Me._lblCondIn_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCondIn_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCondIn_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCondIn.SetIndex(Me._lblCondIn_3, CType(3, Short))
        Me._lblCondIn_3.Location = New System.Drawing.Point(235, 24)
        Me._lblCondIn_3.Name = "_lblCondIn_3"
        Me._lblCondIn_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCondIn_3.Size = New System.Drawing.Size(48, 14)
        Me._lblCondIn_3.TabIndex = 12
        Me._lblCondIn_3.Text = "Enthalpy"
        Me._lblCondIn_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblCondIn_4
        '
        Me._lblCondIn_4.AutoSize = True
        Me._lblCondIn_4.BackColor = System.Drawing.Color.Transparent
        Me._lblCondIn_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCondIn_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCondIn_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCondIn.SetIndex(Me._lblCondIn_4, CType(4, Short))
        Me._lblCondIn_4.Location = New System.Drawing.Point(239, 48)
        Me._lblCondIn_4.Name = "_lblCondIn_4"
        Me._lblCondIn_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCondIn_4.Size = New System.Drawing.Size(44, 14)
        Me._lblCondIn_4.TabIndex = 13
        Me._lblCondIn_4.Text = "Entropy"
        Me._lblCondIn_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblCondIn_5
        '
        Me._lblCondIn_5.AutoSize = True
        Me._lblCondIn_5.BackColor = System.Drawing.Color.Transparent
        Me._lblCondIn_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCondIn_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCondIn_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCondIn.SetIndex(Me._lblCondIn_5, CType(5, Short))
        Me._lblCondIn_5.Location = New System.Drawing.Point(225, 72)
        Me._lblCondIn_5.Name = "_lblCondIn_5"
        Me._lblCondIn_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCondIn_5.Size = New System.Drawing.Size(58, 14)
        Me._lblCondIn_5.TabIndex = 14
        Me._lblCondIn_5.Text = "Int. energy"
        Me._lblCondIn_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdCompRollup
        '
        Me.cmdCompRollup.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCompRollup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCompRollup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCompRollup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCompRollup.Image = CType(resources.GetObject("cmdCompRollup.Image"), System.Drawing.Image)
        Me.cmdCompRollup.Location = New System.Drawing.Point(646, 61)
        Me.cmdCompRollup.Name = "cmdCompRollup"
        Me.cmdCompRollup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCompRollup.Size = New System.Drawing.Size(23, 21)
        Me.cmdCompRollup.TabIndex = 2
        Me.cmdCompRollup.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCompRollup.UseVisualStyleBackColor = False
        '
        'cmdComposition
        '
        Me.cmdComposition.BackColor = System.Drawing.SystemColors.Control
        Me.cmdComposition.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdComposition.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdComposition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdComposition.Location = New System.Drawing.Point(436, 61)
        Me.cmdComposition.Name = "cmdComposition"
        Me.cmdComposition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdComposition.Size = New System.Drawing.Size(245, 21)
        Me.cmdComposition.TabIndex = 2
        Me.cmdComposition.Text = "Compositions..."
        Me.cmdComposition.UseVisualStyleBackColor = False
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        '_mnuPopupItem_0
        '
        Me.mnuPopupItem.SetIndex(Me._mnuPopupItem_0, CType(0, Short))
        Me._mnuPopupItem_0.Name = "_mnuPopupItem_0"
        Me._mnuPopupItem_0.ShowShortcutKeys = False
        Me._mnuPopupItem_0.Size = New System.Drawing.Size(157, 22)
        Me._mnuPopupItem_0.Text = "Sheet Configuration..."
        Me._mnuPopupItem_0.Visible = False
        '
        '_mnuPopupItem_2
        '
        Me.mnuPopupItem.SetIndex(Me._mnuPopupItem_2, CType(2, Short))
        Me._mnuPopupItem_2.Name = "_mnuPopupItem_2"
        Me._mnuPopupItem_2.ShowShortcutKeys = False
        Me._mnuPopupItem_2.Size = New System.Drawing.Size(157, 22)
        Me._mnuPopupItem_2.Text = "Select All"
        Me._mnuPopupItem_2.Visible = False
        '
        '_mnuPopupItem_3
        '
        Me.mnuPopupItem.SetIndex(Me._mnuPopupItem_3, CType(3, Short))
        Me._mnuPopupItem_3.Name = "_mnuPopupItem_3"
        Me._mnuPopupItem_3.ShowShortcutKeys = False
        Me._mnuPopupItem_3.Size = New System.Drawing.Size(157, 22)
        Me._mnuPopupItem_3.Text = "Cut"
        Me._mnuPopupItem_3.Visible = False
        '
        '_mnuPopupItem_4
        '
        Me.mnuPopupItem.SetIndex(Me._mnuPopupItem_4, CType(4, Short))
        Me._mnuPopupItem_4.Name = "_mnuPopupItem_4"
        Me._mnuPopupItem_4.ShowShortcutKeys = False
        Me._mnuPopupItem_4.Size = New System.Drawing.Size(157, 22)
        Me._mnuPopupItem_4.Text = "Copy"
        Me._mnuPopupItem_4.Visible = False
        '
        '_mnuPopupItem_5
        '
        Me.mnuPopupItem.SetIndex(Me._mnuPopupItem_5, CType(5, Short))
        Me._mnuPopupItem_5.Name = "_mnuPopupItem_5"
        Me._mnuPopupItem_5.ShowShortcutKeys = False
        Me._mnuPopupItem_5.Size = New System.Drawing.Size(157, 22)
        Me._mnuPopupItem_5.Text = "Paste"
        Me._mnuPopupItem_5.Visible = False
        '
        '_mnuPopupItem_7
        '
        Me.mnuPopupItem.SetIndex(Me._mnuPopupItem_7, CType(7, Short))
        Me._mnuPopupItem_7.Name = "_mnuPopupItem_7"
        Me._mnuPopupItem_7.ShowShortcutKeys = False
        Me._mnuPopupItem_7.Size = New System.Drawing.Size(157, 22)
        Me._mnuPopupItem_7.Text = "Insert Row"
        Me._mnuPopupItem_7.Visible = False
        '
        '_mnuPopupItem_8
        '
        Me.mnuPopupItem.SetIndex(Me._mnuPopupItem_8, CType(8, Short))
        Me._mnuPopupItem_8.Name = "_mnuPopupItem_8"
        Me._mnuPopupItem_8.ShowShortcutKeys = False
        Me._mnuPopupItem_8.Size = New System.Drawing.Size(157, 22)
        Me._mnuPopupItem_8.Text = "Delete Selected Rows"
        Me._mnuPopupItem_8.Visible = False
        '
        '_mnuPopupItem_9
        '
        Me.mnuPopupItem.SetIndex(Me._mnuPopupItem_9, CType(9, Short))
        Me._mnuPopupItem_9.Name = "_mnuPopupItem_9"
        Me._mnuPopupItem_9.ShowShortcutKeys = False
        Me._mnuPopupItem_9.Size = New System.Drawing.Size(157, 22)
        Me._mnuPopupItem_9.Text = "Clear All"
        Me._mnuPopupItem_9.Visible = False
        '
        '_mnuPopupItem_11
        '
        Me.mnuPopupItem.SetIndex(Me._mnuPopupItem_11, CType(11, Short))
        Me._mnuPopupItem_11.Name = "_mnuPopupItem_11"
        Me._mnuPopupItem_11.ShowShortcutKeys = False
        Me._mnuPopupItem_11.Size = New System.Drawing.Size(157, 22)
        Me._mnuPopupItem_11.Text = "Save As..."
        Me._mnuPopupItem_11.Visible = False
        '
        '_mnuPopupItem_13
        '
        Me.mnuPopupItem.SetIndex(Me._mnuPopupItem_13, CType(13, Short))
        Me._mnuPopupItem_13.Name = "_mnuPopupItem_13"
        Me._mnuPopupItem_13.ShowShortcutKeys = False
        Me._mnuPopupItem_13.Size = New System.Drawing.Size(157, 22)
        Me._mnuPopupItem_13.Text = "Page Setup..."
        Me._mnuPopupItem_13.Visible = False
        '
        '_mnuPopupItem_14
        '
        Me.mnuPopupItem.SetIndex(Me._mnuPopupItem_14, CType(14, Short))
        Me._mnuPopupItem_14.Name = "_mnuPopupItem_14"
        Me._mnuPopupItem_14.ShowShortcutKeys = False
        Me._mnuPopupItem_14.Size = New System.Drawing.Size(157, 22)
        Me._mnuPopupItem_14.Text = "Print Preview"
        Me._mnuPopupItem_14.Visible = False
        '
        '_mnuPopupItem_15
        '
        Me.mnuPopupItem.SetIndex(Me._mnuPopupItem_15, CType(15, Short))
        Me._mnuPopupItem_15.Name = "_mnuPopupItem_15"
        Me._mnuPopupItem_15.ShowShortcutKeys = False
        Me._mnuPopupItem_15.Size = New System.Drawing.Size(157, 22)
        Me._mnuPopupItem_15.Text = "Print"
        Me._mnuPopupItem_15.Visible = False
        '
        '_mnuPopupItem_16
        '
        Me.mnuPopupItem.SetIndex(Me._mnuPopupItem_16, CType(16, Short))
        Me._mnuPopupItem_16.Name = "_mnuPopupItem_16"
        Me._mnuPopupItem_16.Size = New System.Drawing.Size(157, 22)
        Me._mnuPopupItem_16.Text = "Add Row"
        '
        'PopUpMenu
        '
        Me.PopUpMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuPopupItem_0, Me._mnuPopupItem_1, Me._mnuPopupItem_2, Me._mnuPopupItem_3, Me._mnuPopupItem_4, Me._mnuPopupItem_5, Me._mnuPopupItem_6, Me._mnuPopupItem_7, Me._mnuPopupItem_8, Me._mnuPopupItem_9, Me._mnuPopupItem_10, Me._mnuPopupItem_11, Me._mnuPopupItem_12, Me._mnuPopupItem_13, Me._mnuPopupItem_14, Me._mnuPopupItem_15, Me._mnuPopupItem_16})
        Me.PopUpMenu.Name = "ContextMenuStrip1"
        Me.PopUpMenu.ShowImageMargin = False
        Me.PopUpMenu.Size = New System.Drawing.Size(158, 314)
        '
        '_mnuPopupItem_1
        '
        Me._mnuPopupItem_1.Name = "_mnuPopupItem_1"
        Me._mnuPopupItem_1.Size = New System.Drawing.Size(154, 6)
        Me._mnuPopupItem_1.Visible = False
        '
        '_mnuPopupItem_6
        '
        Me._mnuPopupItem_6.Name = "_mnuPopupItem_6"
        Me._mnuPopupItem_6.Size = New System.Drawing.Size(154, 6)
        Me._mnuPopupItem_6.Visible = False
        '
        '_mnuPopupItem_10
        '
        Me._mnuPopupItem_10.Name = "_mnuPopupItem_10"
        Me._mnuPopupItem_10.Size = New System.Drawing.Size(154, 6)
        Me._mnuPopupItem_10.Visible = False
        '
        '_mnuPopupItem_12
        '
        Me._mnuPopupItem_12.Name = "_mnuPopupItem_12"
        Me._mnuPopupItem_12.Size = New System.Drawing.Size(154, 6)
        Me._mnuPopupItem_12.Visible = False
        '
        'cdbFont
        '
        Me.cdbFont.MaxSize = 72
        Me.cdbFont.MinSize = 1
        '
        'cdbFilePrint
        '
        Me.cdbFilePrint.UseEXDialog = True
        '
        'frmMFWin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(793, 628)
        Me.Controls.Add(Me.FraBackground)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(102, 148)
        Me.Name = "frmMFWin"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Multiflash"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.FraBackground.ResumeLayout(False)
        Me.FraBackground.PerformLayout()
        Me.fraFluidComments.ResumeLayout(False)
        Me.fraFluidComments.PerformLayout()
        CType(Me.fpsOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsOutput_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsComposition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpsComposition_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbrToolbar.ResumeLayout(False)
        Me.tbrToolbar.PerformLayout()
        Me.fraConditions.ResumeLayout(False)
        Me.fraConditions.PerformLayout()
        CType(Me.cmdPreviewButtons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCondIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCondUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuCalcBDewItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuCalcCEItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuCalcFlashItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuCalcHydItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuCalcWaxItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuEditItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuHelpSelection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuRecentlyUsedFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuSelectStreamTypesItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuToolsMatchingItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuToolsShowItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCondIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuPopupItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PopUpMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
