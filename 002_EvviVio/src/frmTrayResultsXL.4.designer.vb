Partial Class frmTrayResultsXL
    Inherits System.Windows.Forms.Form

    Public WithEvents btnTriton As Button
    Public WithEvents btnSF As Button
    Public WithEvents btnUF As Button
    Public WithEvents txtDisclaimer As TextBox
    Public WithEvents mnuHelpContents As MenuItem
    Public WithEvents mnuHelpOffices As MenuItem
    Public WithEvents mnuHelpAssistance As MenuItem
    Public WithEvents mnuHelpAbout As MenuItem
    Public WithEvents mnuUnitsEnglish As MenuItem
    Public WithEvents mnuUnitsMetric As MenuItem
    Public WithEvents mnuUnitsDefault As MenuItem
    Public WithEvents mnuUnitsCustom As MenuItem
    Public WithEvents mnuWindowLoadings As MenuItem
    Public WithEvents mnuWindowTrayDesign As MenuItem
    Public WithEvents mnuWindowPacking As MenuItem
    Public WithEvents mnuNewCase As MenuItem
    Public WithEvents mnuOpenCase As MenuItem
    Public WithEvents mnuSave As MenuItem
    Public WithEvents mnuSaveCaseAs As MenuItem
    Public WithEvents mnuSelectPrinter As MenuItem
    Public WithEvents mnuPreviewMain As MenuItem
    Public WithEvents mnuPreviewTrayDesign As MenuItem
    Public WithEvents mnuPreviewTrayResults As MenuItem
    Public WithEvents mnuPrintMain As MenuItem
    Public WithEvents mnuPrintTrayDesign As MenuItem
    Public WithEvents mnuPrintTrayResults As MenuItem
    Public WithEvents mnuSavedFile1 As MenuItem
    Public WithEvents mnuSavedFile2 As MenuItem
    Public WithEvents mnuSavedFile3 As MenuItem
    Public WithEvents mnuSavedFile4 As MenuItem
    Public WithEvents mnuExit As MenuItem
    Public WithEvents fraMinMax As GroupBox
    Public WithEvents btnMax As Button
    Public WithEvents btnDes As Button
    Public WithEvents btnMin As Button
    Public WithEvents mnuWindowMain As MenuItem
    Public WithEvents mnuWindow As MenuItem
    Public WithEvents cmdClose As Button
    Public WithEvents lblLineName18 As Label
    Public WithEvents lblUnits20 As Label
    Public WithEvents lblMaxDcmLoading0 As Label
    Public WithEvents lblMaxDcmLoading1 As Label
    Public WithEvents lblMaxDcmLoading2 As Label
    Public WithEvents lblMaxDcmLoading3 As Label
    Friend WithEvents MenuItem1 As MenuItem
    Friend WithEvents mnuLicense As MenuItem
    Friend WithEvents mnuSchool As MenuItem
    Friend WithEvents mnuKGWebSite As MenuItem
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents MenuItem2 As MenuItem
    Friend WithEvents mnuWindowMeshpad As MenuItem
    Public WithEvents lblMaxDcmLoading4 As Label

End Class
