Partial Class frmPackXL
    Inherits System.Windows.Forms.Form

    Public WithEvents lblUnits7 As System.Windows.Forms.Label
    Public WithEvents lblUnits8 As System.Windows.Forms.Label
    Public WithEvents lblTotalDP As System.Windows.Forms.Label
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents lblWarning5 As System.Windows.Forms.Label
    Public WithEvents lblWarning7 As System.Windows.Forms.Label
    Public WithEvents lblWarning6 As System.Windows.Forms.Label
    Public WithEvents lblDate As System.Windows.Forms.Label
    Public WithEvents lblMinMax As System.Windows.Forms.Label
    Public WithEvents mnuConstLV As System.Windows.Forms.MenuItem
    Public WithEvents mnuConstLiq As System.Windows.Forms.MenuItem
    Public WithEvents mnuOptions As System.Windows.Forms.MenuItem
    Public WithEvents lblTotalDPName As System.Windows.Forms.Label
    Public WithEvents lblNoteTxt As System.Windows.Forms.Label
    Public WithEvents lblNote As System.Windows.Forms.Label
    Public WithEvents txtHeader3 As System.Windows.Forms.TextBox
    Public WithEvents txtHeader4 As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtLayers0 As System.Windows.Forms.TextBox
    Public WithEvents txtLayers1 As System.Windows.Forms.TextBox
    Public WithEvents txtLayers2 As System.Windows.Forms.TextBox
    Public WithEvents txtLayers3 As System.Windows.Forms.TextBox
    Public WithEvents txtLayers4 As System.Windows.Forms.TextBox
    Public WithEvents mnuNewCase As System.Windows.Forms.MenuItem
    Public WithEvents mnuOpenCase As System.Windows.Forms.MenuItem
    Public WithEvents mnuSave As System.Windows.Forms.MenuItem
    Public WithEvents mnuSaveCaseAs As System.Windows.Forms.MenuItem
    Public WithEvents mnuSelectPrinter As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrintPreview As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Public WithEvents mnuSavedFile1 As System.Windows.Forms.MenuItem
    Public WithEvents mnuSavedFile2 As System.Windows.Forms.MenuItem
    Public WithEvents mnuSavedFile3 As System.Windows.Forms.MenuItem
    Public WithEvents mnuSavedFile4 As System.Windows.Forms.MenuItem
    Public WithEvents mnuExit As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsEnglish As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsMetric As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsDefault As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsCustom As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowLoadings As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowTrayDesign As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpContents As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpOffices As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpAssistance As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Public WithEvents fraMinMax As System.Windows.Forms.GroupBox
    Public WithEvents btnMax As System.Windows.Forms.Button

End Class
