Partial Class frmLoadsXLKGT50
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents lblUnits8 As System.Windows.Forms.Label
    Public WithEvents lblUnits9 As System.Windows.Forms.Label
    Public WithEvents lblUnits10 As System.Windows.Forms.Label
    Public WithEvents lblLineName11 As System.Windows.Forms.Label
    Public WithEvents lblLineName10 As System.Windows.Forms.Label
    Public WithEvents lblLineName9 As System.Windows.Forms.Label
    Public WithEvents lblLineName8 As System.Windows.Forms.Label
    Public WithEvents lblLineName7 As System.Windows.Forms.Label
    Public WithEvents fraLiquid As System.Windows.Forms.GroupBox
    Public WithEvents txtVapViscosity4 As System.Windows.Forms.TextBox
    Public WithEvents txtVapViscosity3 As System.Windows.Forms.TextBox
    Public WithEvents txtVapViscosity2 As System.Windows.Forms.TextBox
    Public WithEvents txtVapViscosity1 As System.Windows.Forms.TextBox
    Public WithEvents txtVapViscosity0 As System.Windows.Forms.TextBox
    Public WithEvents txtVapVolRate4 As System.Windows.Forms.TextBox
    Public WithEvents txtVapVolRate3 As System.Windows.Forms.TextBox
    Public WithEvents txtVapVolRate2 As System.Windows.Forms.TextBox
    Public WithEvents txtVapVolRate1 As System.Windows.Forms.TextBox
    Public WithEvents txtVapVolRate0 As System.Windows.Forms.TextBox
    Public WithEvents txtVapMassRate4 As System.Windows.Forms.TextBox
    Public WithEvents txtVapMassRate3 As System.Windows.Forms.TextBox
    Public WithEvents txtVapMassRate2 As System.Windows.Forms.TextBox
    Public WithEvents txtVapMassRate1 As System.Windows.Forms.TextBox
    Public WithEvents txtVapMassRate0 As System.Windows.Forms.TextBox
    Public WithEvents btnGasDensCalc4 As System.Windows.Forms.Button
    Public WithEvents btnGasDensCalc3 As System.Windows.Forms.Button
    Public WithEvents btnGasDensCalc2 As System.Windows.Forms.Button
    Public WithEvents btnGasDensCalc1 As System.Windows.Forms.Button
    Public WithEvents btnGasDensCalc0 As System.Windows.Forms.Button
    Public WithEvents txtVapDensity0 As System.Windows.Forms.TextBox
    Public WithEvents txtVapDensity1 As System.Windows.Forms.TextBox
    Public WithEvents txtVapDensity2 As System.Windows.Forms.TextBox
    Public WithEvents txtVapDensity3 As System.Windows.Forms.TextBox
#End Region 
End Class
