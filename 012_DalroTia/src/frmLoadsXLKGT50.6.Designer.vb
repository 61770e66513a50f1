Partial Class frmLoadsXLKGT50
    Inherits System.Windows.Forms.Form


    Public WithEvents mnuSave As System.Windows.Forms.MenuItem
    Public WithEvents mnuPreviewPacking As System.Windows.Forms.MenuItem
    Public WithEvents mnuPreviewTrayDesign As System.Windows.Forms.MenuItem
    Public WithEvents mnuPreviewTrayResults As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrintPacking As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrintTrayDesign As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrintTrayResults As System.Windows.Forms.MenuItem
    Public WithEvents mnuSavedFile1 As System.Windows.Forms.MenuItem
    Public WithEvents mnuSavedFile2 As System.Windows.Forms.MenuItem
    Public WithEvents mnuSavedFile3 As System.Windows.Forms.MenuItem
    Public WithEvents mnuSavedFile4 As System.Windows.Forms.MenuItem
    Public WithEvents mnuSelectPrinter As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpContents As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpOffices As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpAssistance As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Public WithEvents lblMinMax As System.Windows.Forms.Label
    Public WithEvents mnuWindowMain As System.Windows.Forms.MenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents btnAct As System.Windows.Forms.Button
    Public WithEvents btnStd As System.Windows.Forms.Button
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLicense As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSchool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKGWebSite As System.Windows.Forms.MenuItem
    Public WithEvents cmdDemister As System.Windows.Forms.Button
    Friend WithEvents mnuPreviewMeshpad As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintMeshpad As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWindowMeshpad As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindow As System.Windows.Forms.MenuItem

End Class
