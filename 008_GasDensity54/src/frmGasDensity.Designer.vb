Partial Class frmGasDensity
    Inherits System.Windows.Forms.Form

    Public WithEvents txtWeightFrac2 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac3 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac4 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac5 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac6 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac7 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac8 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac9 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac10 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac11 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac12 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac13 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac14 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac15 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac16 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac17 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac18 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac0 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac1 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac2 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac3 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac4 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac5 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac6 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac7 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac8 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac9 As System.Windows.Forms.TextBox
End Class
