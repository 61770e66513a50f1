Partial Class frmGlobalMenus
	Inherits System.Windows.Forms.Form
	Public WithEvents cmnuFPS2 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuFPS3 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuFPS4 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuFPS5 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuFPS6 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuFPS7 As System.Windows.Forms.MenuItem
	Private WithEvents cmnuWireGauze As System.Windows.Forms.MenuItem
	Public WithEvents cmnuKatamax As System.Windows.Forms.MenuItem

	Public WithEvents cmnuGPMain As System.Windows.Forms.MenuItem
	Public WithEvents cmnuGP0 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuGP1 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuGP2 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuGP3 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuGP4 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuGP5 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuGP6 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuGP7 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuGP8 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuGP9 As System.Windows.Forms.MenuItem

	Public WithEvents cmnuFGridMain As System.Windows.Forms.MenuItem
	Public WithEvents cmnuFGrid0 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuFGrid1 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuFGrid2 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuFGrid3 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuFGrid4 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuFGrid5 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuGGridMain As System.Windows.Forms.MenuItem


	Public WithEvents cmnuEF25A As System.Windows.Forms.MenuItem
	Public WithEvents cmnuEF300 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuGGrid0 As System.Windows.Forms.MenuItem

	Public WithEvents cmnuIMTPMain As System.Windows.Forms.MenuItem
	Public WithEvents cmnuIMTP0 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuIMTP1 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuIMTP2 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuIMTP3 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuIMTP4 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuIMTP5 As System.Windows.Forms.MenuItem

	Public WithEvents cmnuCMRMain As System.Windows.Forms.MenuItem
	Public WithEvents cmnuCMRMetal As System.Windows.Forms.MenuItem
	Public WithEvents cmnuCMR0 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuCMR1 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuCMR2 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuCMR3 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuCMR4 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuCMR5 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuCMR6 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuCMR7 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuCMR8 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuCMRPlastic As System.Windows.Forms.MenuItem
	Public WithEvents cmnuCMR9 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuCMR10 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuCMR11 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuCMR12 As System.Windows.Forms.MenuItem
	Public WithEvents cmnuCMR13 As System.Windows.Forms.MenuItem

End Class
