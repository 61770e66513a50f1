Partial Class frmMesh
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    Public WithEvents txtPctEntrainment3 As System.Windows.Forms.TextBox
    Public WithEvents txtDiameter3 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription3 As System.Windows.Forms.TextBox
    Public WithEvents txtZoneName3 As System.Windows.Forms.TextBox
    Public WithEvents btnWarning3 As System.Windows.Forms.Button
    Public WithEvents lblDropletSize3 As System.Windows.Forms.Label
    Public WithEvents lblKMax3 As System.Windows.Forms.Label
    Public WithEvents lblCFactor3 As System.Windows.Forms.Label
    Public WithEvents lblFFactor3 As System.Windows.Forms.Label
    Public WithEvents lblCategory3 As System.Windows.Forms.Label
    Public WithEvents lblColumnID3 As System.Windows.Forms.Label
    Public WithEvents pnlLoad3 As System.Windows.Forms.Panel
    Public WithEvents txtEntrainment2 As System.Windows.Forms.TextBox
    Public WithEvents txtPctEntrainment2 As System.Windows.Forms.TextBox
    Public WithEvents txtDiameter2 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription2 As System.Windows.Forms.TextBox
    Public WithEvents txtZoneName2 As System.Windows.Forms.TextBox
    Public WithEvents btnWarning2 As System.Windows.Forms.Button
    Public WithEvents lblDropletSize2 As System.Windows.Forms.Label
    Public WithEvents lblKMax2 As System.Windows.Forms.Label
    Public WithEvents lblCFactor2 As System.Windows.Forms.Label
    Public WithEvents lblFFactor2 As System.Windows.Forms.Label
    Public WithEvents lblCategory2 As System.Windows.Forms.Label
    Public WithEvents lblColumnID2 As System.Windows.Forms.Label
    Public WithEvents pnlLoad2 As System.Windows.Forms.Panel
    Public WithEvents txtEntrainment1 As System.Windows.Forms.TextBox
    Public WithEvents txtPctEntrainment1 As System.Windows.Forms.TextBox
    Public WithEvents txtDiameter1 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription1 As System.Windows.Forms.TextBox
    Public WithEvents txtZoneName1 As System.Windows.Forms.TextBox
    Public WithEvents btnWarning1 As System.Windows.Forms.Button
    Public WithEvents lblDropletSize1 As System.Windows.Forms.Label
    Public WithEvents lblKMax1 As System.Windows.Forms.Label
    Public WithEvents lblCFactor1 As System.Windows.Forms.Label
    Public WithEvents lblFFactor1 As System.Windows.Forms.Label
    Public WithEvents lblCategory1 As System.Windows.Forms.Label
    Public WithEvents lblColumnID1 As System.Windows.Forms.Label
    Public WithEvents pnlLoad1 As System.Windows.Forms.Panel
    Public WithEvents cmdComment As System.Windows.Forms.Button
    Public WithEvents _lblLineName_8 As System.Windows.Forms.Label
    Public WithEvents lblUnits6 As System.Windows.Forms.Label
    Public WithEvents lblUnits5 As System.Windows.Forms.Label
    Public WithEvents lblUnits4 As System.Windows.Forms.Label
    Public WithEvents lblUnits3 As System.Windows.Forms.Label
    Public WithEvents _lblLineName_13 As System.Windows.Forms.Label
    Public WithEvents _lblLineName_12 As System.Windows.Forms.Label
#End Region
End Class
