Namespace SupportContacts
    Partial Friend Class MainForm
    	Inherits System.Windows.Forms.Form
    #Region "Windows Form Designer generated code "
    	Public WithEvents btnTerr10 As System.Windows.Forms.Button
    	Public WithEvents btnTerr11 As System.Windows.Forms.Button
    	Public WithEvents fraTerr As System.Windows.Forms.Panel
    	Public WithEvents _txtLoc1_3 As System.Windows.Forms.TextBox
    	Public WithEvents fraMidEast As System.Windows.Forms.GroupBox
    	Public WithEvents picMailItaly As System.Windows.Forms.PictureBox
    	Public WithEvents _txtLoc1_14 As System.Windows.Forms.TextBox
    	Public WithEvents picMailCIS As System.Windows.Forms.PictureBox
    	Public WithEvents _txtLoc1_13 As System.Windows.Forms.TextBox
    	Public WithEvents picMailArles0 As System.Windows.Forms.PictureBox
    	Public WithEvents _txtLoc1_16 As System.Windows.Forms.TextBox
    	Public WithEvents picMailBrno As System.Windows.Forms.PictureBox
    	Public WithEvents _txtLoc1_12 As System.Windows.Forms.TextBox
    	Public WithEvents picMailSpain As System.Windows.Forms.PictureBox
    	Public WithEvents _txtLoc1_15 As System.Windows.Forms.TextBox
    	Public WithEvents picMailGermany As System.Windows.Forms.PictureBox
    	Public WithEvents _txtLoc1_10 As System.Windows.Forms.TextBox
    	Public WithEvents picMailUK1 As System.Windows.Forms.PictureBox
    	Public WithEvents _txtLoc1_11 As System.Windows.Forms.TextBox
    	Public WithEvents fraEurope As System.Windows.Forms.GroupBox
    	Public WithEvents btnCountry0 As System.Windows.Forms.Button
    	Public WithEvents btnCountry1 As System.Windows.Forms.Button
    	Public WithEvents btnCountry2 As System.Windows.Forms.Button
    	Public WithEvents btnCountry3 As System.Windows.Forms.Button
    	Public WithEvents btnCountry4 As System.Windows.Forms.Button
    	Public WithEvents btnCountry5 As System.Windows.Forms.Button
    	Public WithEvents btnCountry6 As System.Windows.Forms.Button
    	Public WithEvents btnCountry7 As System.Windows.Forms.Button
    	Public WithEvents btnCountry8 As System.Windows.Forms.Button
    	Friend WithEvents picAssist As System.Windows.Forms.PictureBox
    	Public WithEvents fraTerrEur As System.Windows.Forms.Panel
    	Public WithEvents btnTerrEur11 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur10 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur8 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur7 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur6 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur5 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur4 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur3 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur2 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur1 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur0 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur12 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur13 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur14 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur15 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur16 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur17 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur9 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur18 As System.Windows.Forms.Button
    	Public WithEvents btnTerrEur19 As System.Windows.Forms.Button
    	Public WithEvents btnCountry9 As System.Windows.Forms.Button
    	Public WithEvents fraPakistan As System.Windows.Forms.GroupBox
    #End Region
    End Class
End Namespace
