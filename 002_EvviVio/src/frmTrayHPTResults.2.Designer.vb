Partial Class frmTrayHPTResults
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents txtTrayNumber3 As System.Windows.Forms.TextBox
	Public WithEvents txtDescription3 As System.Windows.Forms.TextBox
	Public WithEvents txtZoneName3 As System.Windows.Forms.TextBox
	Public WithEvents btnWarning3 As System.Windows.Forms.Button
    Public WithEvents lblColumnID3 As System.Windows.Forms.Label
    'UPGRADE_WARNING: Control pnlLoad was upgraded to a container and has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="8770132E-E403-4C95-9117-CC45EF3870C7"'
    Public WithEvents pnlLoad3 As System.Windows.Forms.Panel
	Public WithEvents txtTrayNumber4 As System.Windows.Forms.TextBox
	Public WithEvents txtDescription4 As System.Windows.Forms.TextBox
	Public WithEvents txtZoneName4 As System.Windows.Forms.TextBox
	Public WithEvents btnWarning4 As System.Windows.Forms.Button
    Public WithEvents lblColumnID4 As System.Windows.Forms.Label
    'UPGRADE_WARNING: Control pnlLoad was upgraded to a container and has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="8770132E-E403-4C95-9117-CC45EF3870C7"'
    Public WithEvents pnlLoad4 As System.Windows.Forms.Panel
	Public WithEvents btnTriton As System.Windows.Forms.Button
	Public WithEvents optTriton As System.Windows.Forms.RadioButton
	Public WithEvents btnUltrafrac As System.Windows.Forms.Button
	Public WithEvents btnSuperfrac As System.Windows.Forms.Button
	Public WithEvents optUltrafrac As System.Windows.Forms.RadioButton
	Public WithEvents optSuperfrac As System.Windows.Forms.RadioButton
	Public WithEvents _lblLineName_23 As System.Windows.Forms.Label
    'UPGRADE_WARNING: Control fraMaxFrac was upgraded to a container and has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="8770132E-E403-4C95-9117-CC45EF3870C7"'
    Public WithEvents fraMaxFrac As System.Windows.Forms.Panel
	Public WithEvents _lblLineName_2 As System.Windows.Forms.Label
	Public WithEvents _lblLineName_1 As System.Windows.Forms.Label
	Public WithEvents _lblLineName_0 As System.Windows.Forms.Label
    Public WithEvents _mnuFile_11 As system.windows.Forms.MenuItem
    Public WithEvents mnuFileMain As system.windows.Forms.MenuItem
    Public WithEvents _mnuUnits_4 As system.windows.Forms.MenuItem
    Public WithEvents mnuUnitsMain As system.windows.Forms.MenuItem
    Public WithEvents _mnuWindow_2 As system.windows.Forms.MenuItem
    Public WithEvents _mnuWindow_4 As system.windows.Forms.MenuItem
    Public WithEvents _mnuHelp_2 As system.windows.Forms.MenuItem
    Public WithEvents _mnuHelp_5 As system.windows.Forms.MenuItem
    Public WithEvents mnuHelpMain As system.windows.Forms.MenuItem
	'UPGRADE_WARNING: Control fraWarnUF was upgraded to a container and has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="8770132E-E403-4C95-9117-CC45EF3870C7"'
	Public WithEvents fraWarnUF As System.Windows.Forms.Panel
    Public WithEvents lblWarnUF0 As System.Windows.Forms.Label
	Public WithEvents lblWarnUF1 As System.Windows.Forms.Label
	Public WithEvents lblMinMax As System.Windows.Forms.Label
	Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents mnuExit As System.Windows.Forms.MenuItem
	Public WithEvents lblHDPUnit2 As System.Windows.Forms.Label
	Public WithEvents lblHDPUnit1 As System.Windows.Forms.Label
	Public WithEvents lblHPTWarning As System.Windows.Forms.Label
    Public WithEvents mnuSelectPrinter As System.Windows.Forms.MenuItem
    Public WithEvents mnuPreviewTrayResults As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrintTrayResults As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpContents As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpOffices As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpAssistance As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsEnglish As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsMetric As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsDefault As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsCustom As System.Windows.Forms.MenuItem
#End Region 
End Class
