Namespace OBDEFEN54
Partial Class frmQuotesXL
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblCustomer21 As System.Windows.Forms.Label
    Friend WithEvents lblCustomer22 As System.Windows.Forms.Label
    Friend WithEvents lblCustomer23 As System.Windows.Forms.Label
    Friend WithEvents lblCustomer24 As System.Windows.Forms.Label
    Friend WithEvents lblCustomer25 As System.Windows.Forms.Label
    Friend WithEvents lblCustomer26 As System.Windows.Forms.Label
    Friend WithEvents lblFile0 As System.Windows.Forms.Label
    Friend WithEvents lblFile2 As System.Windows.Forms.Label
    Friend WithEvents lblFile3 As System.Windows.Forms.Label
    Friend WithEvents lblFile4 As System.Windows.Forms.Label
    Friend WithEvents lblFile5 As System.Windows.Forms.Label
    Friend WithEvents lblFile6 As System.Windows.Forms.Label
    Friend WithEvents lblFile7 As System.Windows.Forms.Label
    Friend WithEvents lblFile8 As System.Windows.Forms.Label
    Friend WithEvents lblFile9 As System.Windows.Forms.Label
    Friend WithEvents lblFile10 As System.Windows.Forms.Label
    Friend WithEvents lblFile11 As System.Windows.Forms.Label
    Friend WithEvents lblFile12 As System.Windows.Forms.Label
    Friend WithEvents lblFile13 As System.Windows.Forms.Label
    Friend WithEvents lblFile14 As System.Windows.Forms.Label
    Friend WithEvents lblFile15 As System.Windows.Forms.Label
    Friend WithEvents lblFile16 As System.Windows.Forms.Label
    Friend WithEvents lblFile17 As System.Windows.Forms.Label
    Friend WithEvents lblFile18 As System.Windows.Forms.Label
    Friend WithEvents lblFile19 As System.Windows.Forms.Label
    Friend WithEvents lblFile20 As System.Windows.Forms.Label
    Friend WithEvents lblFile21 As System.Windows.Forms.Label
    Friend WithEvents lblFile22 As System.Windows.Forms.Label
    Friend WithEvents lblFile23 As System.Windows.Forms.Label
    Friend WithEvents lblFile24 As System.Windows.Forms.Label
    Friend WithEvents lblFile25 As System.Windows.Forms.Label
End Class
End Namespace
