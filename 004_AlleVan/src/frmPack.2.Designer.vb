Partial Class frmPack
    Inherits System.Windows.Forms.Form

    Public WithEvents btnC4Picture0 As System.Windows.Forms.Button
    Public WithEvents btnWarning4 As System.Windows.Forms.Button
    Public WithEvents txtPressureDrop4 As System.Windows.Forms.Label
    Public WithEvents txtLiquidLoad4 As System.Windows.Forms.Label
    Public WithEvents txtCFactor4 As System.Windows.Forms.Label
    Public WithEvents txtFFactor4 As System.Windows.Forms.Label
    Public WithEvents lblSize4 As System.Windows.Forms.Label
    Public WithEvents lblCategory4 As System.Windows.Forms.Label
    Public WithEvents lblColumnID4 As System.Windows.Forms.Label
    Public WithEvents pnlLoad4 As System.Windows.Forms.Panel
    Public WithEvents txtSystemLimit3 As System.Windows.Forms.TextBox
    Public WithEvents txtCapacity3 As System.Windows.Forms.TextBox
    Public WithEvents txtDiameter3 As System.Windows.Forms.TextBox
    Public WithEvents txtTrayNumber3 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription3 As System.Windows.Forms.TextBox
    Public WithEvents txtZoneName3 As System.Windows.Forms.TextBox
    Public WithEvents btnEfficiency3 As System.Windows.Forms.Button
    Public WithEvents btnC3Picture4 As System.Windows.Forms.Button
    Public WithEvents btnC3Picture0 As System.Windows.Forms.Button
    Public WithEvents btnWarning3 As System.Windows.Forms.Button
    Public WithEvents txtPressureDrop3 As System.Windows.Forms.Label
    Public WithEvents txtLiquidLoad3 As System.Windows.Forms.Label
    Public WithEvents txtCFactor3 As System.Windows.Forms.Label
    Public WithEvents txtFFactor3 As System.Windows.Forms.Label
    Public WithEvents lblSize3 As System.Windows.Forms.Label
    Public WithEvents lblCategory3 As System.Windows.Forms.Label
    Public WithEvents lblColumnID3 As System.Windows.Forms.Label
    Public WithEvents pnlLoad3 As System.Windows.Forms.Panel
    Public WithEvents txtSystemLimit2 As System.Windows.Forms.TextBox
    Public WithEvents txtCapacity2 As System.Windows.Forms.TextBox
    Public WithEvents txtDiameter2 As System.Windows.Forms.TextBox
    Public WithEvents txtTrayNumber2 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription2 As System.Windows.Forms.TextBox
    Public WithEvents txtZoneName2 As System.Windows.Forms.TextBox
    Public WithEvents btnEfficiency2 As System.Windows.Forms.Button
    Public WithEvents btnWarning2 As System.Windows.Forms.Button
    Public WithEvents txtPressureDrop2 As System.Windows.Forms.Label
    Public WithEvents txtLiquidLoad2 As System.Windows.Forms.Label
    Public WithEvents txtCFactor2 As System.Windows.Forms.Label
    Public WithEvents txtFFactor2 As System.Windows.Forms.Label
    Public WithEvents lblSize2 As System.Windows.Forms.Label
    Public WithEvents lblCategory2 As System.Windows.Forms.Label
    Public WithEvents lblColumnID2 As System.Windows.Forms.Label
    Public WithEvents pnlLoad2 As System.Windows.Forms.Panel
End Class
