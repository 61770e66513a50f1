Partial Class frmLoadsKGT50
    Inherits System.Windows.Forms.Form

    Public WithEvents txtLiqMin3 As System.Windows.Forms.TextBox
    Public WithEvents txtLiqMin2 As System.Windows.Forms.TextBox
    Public WithEvents txtLiqMin1 As System.Windows.Forms.TextBox
    Public WithEvents txtLiqMin0 As System.Windows.Forms.TextBox
    Public WithEvents txtVapMax4 As System.Windows.Forms.TextBox
    Public WithEvents txtVapMax3 As System.Windows.Forms.TextBox
    Public WithEvents txtVapMax2 As System.Windows.Forms.TextBox
    Public WithEvents txtVapMax1 As System.Windows.Forms.TextBox
    Public WithEvents txtVapMax0 As System.Windows.Forms.TextBox
    Public WithEvents txtVapMin4 As System.Windows.Forms.TextBox
    Public WithEvents txtVapMin3 As System.Windows.Forms.TextBox
    Public WithEvents txtVapMin2 As System.Windows.Forms.TextBox
    Public WithEvents txtVapMin1 As System.Windows.Forms.TextBox
    Public WithEvents txtVapMin0 As System.Windows.Forms.TextBox
    Public WithEvents txtHeader4 As System.Windows.Forms.TextBox
    Public WithEvents txtHeader3 As System.Windows.Forms.TextBox
    Public WithEvents mnuCopyLoads As System.Windows.Forms.MenuItem
    Public WithEvents mnuDeleteLoads As System.Windows.Forms.MenuItem
    Public WithEvents mnuNewCase As System.Windows.Forms.MenuItem
    Public WithEvents mnuOpenCase As System.Windows.Forms.MenuItem
    Public WithEvents mnuSaveCaseAs As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrintPreview As System.Windows.Forms.MenuItem
    Public WithEvents mnuExit As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsEnglish As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsMetric As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsDefault As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsCustom As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowTrayDesign As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowPacking As System.Windows.Forms.MenuItem
    Friend WithEvents fraMinMax As System.Windows.Forms.GroupBox
    Public WithEvents btnMax As System.Windows.Forms.Button
    Public WithEvents btnDes As System.Windows.Forms.Button
    Public WithEvents btnMin As System.Windows.Forms.Button
    Public WithEvents mnuSave As System.Windows.Forms.MenuItem
    Public WithEvents mnuPreviewPacking As System.Windows.Forms.MenuItem
End Class
