Namespace OBDEFEN54
Partial Class frmQuotesXL
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblFile26 As System.Windows.Forms.Label
    Friend WithEvents lblFile1 As System.Windows.Forms.Label
    Friend WithEvents lblRevision0 As System.Windows.Forms.Label
    Friend WithEvents lblRevision1 As System.Windows.Forms.Label
    Friend WithEvents lblRevision2 As System.Windows.Forms.Label
    Friend WithEvents lblRevision3 As System.Windows.Forms.Label
    Friend WithEvents lblRevision4 As System.Windows.Forms.Label
    Friend WithEvents lblRevision5 As System.Windows.Forms.Label
    Friend WithEvents lblRevision6 As System.Windows.Forms.Label
    Friend WithEvents lblRevision7 As System.Windows.Forms.Label
    Friend WithEvents lblRevision8 As System.Windows.Forms.Label
    Friend WithEvents lblRevision9 As System.Windows.Forms.Label
    Friend WithEvents lblRevision10 As System.Windows.Forms.Label
    Friend WithEvents lblRevision11 As System.Windows.Forms.Label
    Friend WithEvents lblRevision12 As System.Windows.Forms.Label
    Friend WithEvents lblRevision13 As System.Windows.Forms.Label
    Friend WithEvents lblRevision14 As System.Windows.Forms.Label
    Friend WithEvents lblRevision15 As System.Windows.Forms.Label
    Friend WithEvents lblRevision16 As System.Windows.Forms.Label
    Friend WithEvents lblRevision17 As System.Windows.Forms.Label
    Friend WithEvents lblRevision18 As System.Windows.Forms.Label
    Friend WithEvents lblRevision19 As System.Windows.Forms.Label
    Friend WithEvents lblRevision20 As System.Windows.Forms.Label
    Friend WithEvents lblRevision21 As System.Windows.Forms.Label
    Friend WithEvents lblRevision22 As System.Windows.Forms.Label
    Friend WithEvents lblRevision23 As System.Windows.Forms.Label
    Friend WithEvents lblRevision24 As System.Windows.Forms.Label
    Friend WithEvents lblRevision25 As System.Windows.Forms.Label
    Friend WithEvents lblRevision26 As System.Windows.Forms.Label
    Friend WithEvents lblTower0 As System.Windows.Forms.Label
    Friend WithEvents lblTower1 As System.Windows.Forms.Label

End Class
End Namespace
