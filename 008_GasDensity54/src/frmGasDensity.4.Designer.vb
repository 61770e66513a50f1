Partial Class frmGasDensity
    Inherits System.Windows.Forms.Form


    Public WithEvents lblWMassUnit As System.Windows.Forms.Label
    Friend WithEvents fraCalcMode As System.Windows.Forms.GroupBox
    Public WithEvents optDryRate As System.Windows.Forms.RadioButton
    Public WithEvents optWeightFrac As System.Windows.Forms.RadioButton
    Public WithEvents optMoleFrac As System.Windows.Forms.RadioButton
    Public WithEvents lblDryMassUnit As System.Windows.Forms.Label
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpAssistance As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLicense As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKGWebSite As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSchool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpOffices As System.Windows.Forms.MenuItem
End Class
