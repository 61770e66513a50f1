Partial Class frmTrayHPTResultsXL
	Inherits System.Windows.Forms.Form

    Public WithEvents mnuWindowLoadings As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowTrayDesign As System.Windows.Forms.MenuItem

    Public WithEvents fraMinMax As System.Windows.Forms.GroupBox
    Public WithEvents btnMax As System.Windows.Forms.Button
    Public WithEvents btnDes As System.Windows.Forms.Button
    Public WithEvents btnMin As System.Windows.Forms.Button
    Public WithEvents mnuWindowMain As System.Windows.Forms.MenuItem
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLicense As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSchool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuQuanoLin As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindow As System.Windows.Forms.MenuItem
End Class
