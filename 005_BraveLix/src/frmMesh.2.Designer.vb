Partial Class frmMesh
    Inherits System.Windows.Forms.Form

    Public WithEvents mnu931 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu371 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents HighCapacityStylesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu194 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu172 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu709 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu708 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu215 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWindowPacking As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindow As System.Windows.Forms.MenuItem
End Class
