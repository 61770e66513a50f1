Partial Class frmPack
    Inherits System.Windows.Forms.Form

    Public WithEvents btnC4Picture15 As System.Windows.Forms.Button
    Public WithEvents btnC4Picture18 As System.Windows.Forms.Button
    Public WithEvents btnC4Picture2 As System.Windows.Forms.Button
    Public WithEvents btnC4Picture17 As System.Windows.Forms.Button
    Public WithEvents btnC4Picture1 As System.Windows.Forms.Button
    Public WithEvents btnC4Picture16 As System.Windows.Forms.Button
    Public WithEvents btnC4Picture7 As System.Windows.Forms.Button
    Public WithEvents btnC4Picture6 As System.Windows.Forms.Button
    Public WithEvents btnC4Picture13 As System.Windows.Forms.Button
    Public WithEvents btnC4Picture10 As System.Windows.Forms.Button
    Public WithEvents btnC4Picture8 As System.Windows.Forms.Button
    Public WithEvents btnC4Picture11 As System.Windows.Forms.Button
    Public WithEvents btnC4Picture12 As System.Windows.Forms.Button
    Public WithEvents btnC4Picture9 As System.Windows.Forms.Button
    Public WithEvents btnC4Picture5 As System.Windows.Forms.Button
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLicense As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSchool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKGWebSite As System.Windows.Forms.MenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents btnC2Picture9 As System.Windows.Forms.Button
    Friend WithEvents mnuWindowMeshpad As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindow As System.Windows.Forms.MenuItem
End Class
