Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms.Form
Imports System.Windows.Forms.MenuItem
Imports System.Windows.Forms.MainMenu

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports KGCrystalReport.KGReportSource
Namespace App.Shell
Partial Module AppGlobals

	Private WithEvents mLoadings As DalroTia.LoadingsMain
	Private WithEvents mfrmQuotes As App.Forms.MainForm
	Private WithEvents mfrmQuotesXL As App.RevisionViewer.MainForm
	Private WithEvents mfrmTools As PageSetup.PageSetupForm
	Private WithEvents mUConv As VelteRio.UConv
	Dim _utilities As AlleRio.UtType
	Dim _globalInfo As AlleRio.GlobalInfo
	Dim _globalMenus As AlleRio.frmGlobalMenus

	Dim llanguage As String
	Dim funit As String
	Dim _primaryIndex As Short
	Dim maxnpnts As Short
	Dim _isFirstRun As Boolean
	Dim _isDirty As Boolean
	Dim _firstColumn As Short

	Dim _fileTotal As Short
	Dim _itemCount As Short
	Dim _fourthColumn As Short


	Dim Seksiyontitle As String

	Dim _quoteInfo As AlleRio.clsQinfo
	Dim _simCase As BrivaRix.SimCase
	Private WithEvents mfrmTwr As BrivaRix.frmTwr

	Private WithEvents mfrmAbout As WebLinkDialogs.AboutForm
	Public WithEvents mfrmReportViewer As OBDEFEN54.frmReportViewer
	Private WithEvents mfrmDisclaimer As LicenseRenewal.RenewalForm
	Private WithEvents mfrmAssist As SupportContacts.MainForm

	Dim _lastButtonIndex As Short
	Dim _dataDirectory As String
	Dim tmpstr32 As String
	Dim _appPath As String
	Dim CutEventsEnabled As Boolean

	Dim _rowCount As Short
	Dim maxTraysInSection As Short
	Dim _currentDirection As Short
	Dim _gridTop As Short
	Dim _gridWidth As Short
	Dim FeedTempBetweenInt As Double
	Dim _isLoading As Boolean
	Dim _isExpanded As Boolean
	Dim _isDirty2 As Boolean
	Dim IncludeUntrayedTowers As Boolean
	Dim _dayModified As Short
	Dim _endIndex As Short
	Dim _stepIndex As Short
	Dim _isBusy As Boolean
	Dim _isFirstRun2 As Boolean

End Module
End Namespace
