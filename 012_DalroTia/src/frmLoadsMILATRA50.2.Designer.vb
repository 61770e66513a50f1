Partial Class frmLoadsKGT50
	Inherits System.Windows.Forms.Form

	Public WithEvents txtLiqViscosity3 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqViscosity2 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqViscosity1 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqViscosity0 As System.Windows.Forms.TextBox
	Public WithEvents txtSurfTension4 As System.Windows.Forms.TextBox
	Public WithEvents txtSurfTension3 As System.Windows.Forms.TextBox
	Public WithEvents txtSurfTension2 As System.Windows.Forms.TextBox
	Public WithEvents txtSurfTension1 As System.Windows.Forms.TextBox
	Public WithEvents txtSurfTension0 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqVolRate4 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqVolRate3 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqVolRate2 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqVolRate1 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqVolRate0 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqDensity4 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqDensity3 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqDensity2 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqDensity1 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqDensity0 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqMassRate4 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqMassRate3 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqMassRate2 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqMassRate1 As System.Windows.Forms.TextBox
	Public WithEvents txtLiqMassRate0 As System.Windows.Forms.TextBox
	Public WithEvents lblUnits11 As System.Windows.Forms.Label
	Public WithEvents lblUnits7 As System.Windows.Forms.Label
	Public WithEvents lblUnits8 As System.Windows.Forms.Label
End Class
