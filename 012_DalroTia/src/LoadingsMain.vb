' Holds the state shared across the partial LoadingsMain class: event-bound references to forms
' and support objects, change and definition flags, project and case text, creation date parts,
' and the events it raises. Every other part of LoadingsMain can read and set these fields.
Imports CrystalDecisions.CrystalReports.Engine
Imports AlleRio.TrayFunc
Imports AlleRio.Constants
Imports AlleRio.UtType
Partial Public Class LoadingsMain
    ''' <summary>
    ''' Declared WithEvents so methods of this class can handle its events through Handles clauses;
    ''' assigning a new object moves those handlers to it.
    ''' </summary>
    Private WithEvents mLoading As QuanoTro.clsLoadings
    Private FileSupport As AlleRio.UtType
    Private WithEvents mUConv As VelteRio.UConv
    Private WithEvents mfrmGlobalMenus As AlleRio.frmGlobalMenus
    Private WithEvents mGasDensity As GasDensity54.GasDensityMain
    Private WithEvents mfrmComment As AlleRio.frmComments
    Private WithEvents mfrmLoadings As frmLoadsKGT50
    Private WithEvents mfrmLoadingsXL As frmLoadsXLKGT50
    Private WithEvents mfrmEditLoads As frmCVEditLoads
    ''' <summary>
    ''' Not declared WithEvents, unlike most objects here, so no Handles clause can bind to its
    ''' events.
    ''' </summary>
    Private mTrayMain As EvviVio.TraySupport
    Private WithEvents mPackMain As AlleVan.PackSupport
    Private WithEvents mMeshMain As BraveLix.MeshSupport
    Private WithEvents mfrmOCPosition As EvviVio.frmOCPosition
    Private WithEvents mfrmOpt As EvviVio.frmOpt

    Private mintMenuID As Short
    ''' <summary>
    ''' None of these fields has an initializer, so each flag starts False and each numeric field
    ''' starts at zero until assigned.
    ''' </summary>
    Private isUsersInput As Boolean
    Private misChange As Boolean
    Private misOptimization As Boolean
    Private isLoadChange As Boolean
    Private isHeaderChange As Boolean
    Private isPackDesignChange As Boolean
    Private isTrayDesignChange As Boolean
    Private isGasDensityDefined As Boolean
    Private isEditMode As Boolean
    Private intPackPictIndex As Short
    Private misOptFloods As Boolean
    Private misTwrDiaEstimation As Boolean
    Private misPackSelectionOn As Boolean
    Private mPctDCSlope As Double
    Private mintScreenIndex As Short
    Private mintLeftIndex As Short
    Private isMinRate As Boolean
    Private isMaxRate As Boolean
    Private isQuestionOver As Boolean
    Private isPackingDefined As Boolean
    Private isMeshDefined As Boolean
    Private isTrayDefined As Boolean
    Private isTrayResultsDefined As Boolean
    Private isTrayHPTResultsDefined As Boolean
    Private isPackEffDefined As Boolean
    Private isPackPicturesDefined As Boolean
    Private isTraySketchDefined As Boolean
    Private isTrayDetailsDefined As Boolean
    Private isOCPositionDefined As Boolean
    Private isOptimizationDefined As Boolean
    ''' <summary>
    ''' The creation date is kept as three separate Short parts rather than one date value.
    ''' </summary>
    Private mYearCreated As Short
    Private mMonthCreated As Short
    Private mDayCreated As Short
    ''' <summary>
    ''' These strings are Nothing until assigned.
    ''' </summary>
    Private strProjectName As String
    Private strTwrName As String
    Private strCaseName As String
    Private strUserID As String
    Private strRevision As String
    Private mstrTextFilesPath As String

    ''' <summary>
    ''' Only code inside LoadingsMain can raise these events, each typed by its own delegate.
    ''' </summary>
    Public Event ActivateHelp As ActivateHelpEventHandler
    Public Event ActivateReport As ActivateReportEventHandler
    Public Event SelectPrinter As SelectPrinterEventHandler
    Public Event RefreshQuotes As RefreshQuotesEventHandler
    Public Event ModuleReturn As ModuleReturnEventHandler
End Class
