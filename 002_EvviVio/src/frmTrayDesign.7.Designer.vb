Partial Class frmTrayDesign
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuWindowMeshpad As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Public WithEvents lbl4Pass As System.Windows.Forms.Label
End Class
