Partial Public Class frmGlobalMenus
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public WithEvents cmnuCA1 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu2CC As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCA2 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu2CH As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCA3 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCA4 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCA5 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu2CM As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCA6 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCA7 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCA8 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCA9 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCA10 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCA11 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCA12 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCA13 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCA14 As System.Windows.Forms.MenuItem
    Public WithEvents cmnu2CU As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCA15 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuCA16 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuS23 As System.Windows.Forms.ContextMenu
    Public WithEvents cmnuS0 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuS1 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuS2 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuS3 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuS4 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuS5 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuS6 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuS7 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuS8 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuS9 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuS10 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuS11 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuNames As System.Windows.Forms.ContextMenu
    Public WithEvents cmnuN0 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN1 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN2 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN3 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN4 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN5 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN6 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN7 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN8 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN9 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN10 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN11 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN12 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuN13 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuWashOpt As System.Windows.Forms.ContextMenu
    Public WithEvents cmnuW0 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuW1 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuW2 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuW3 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuW4 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFGDProducts As System.Windows.Forms.ContextMenu
    Public WithEvents cmnuFG1 As System.Windows.Forms.MenuItem
#End Region
End Class
