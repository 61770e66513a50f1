Namespace App.Forms
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Public WithEvents lblCase4 As System.Windows.Forms.Label
    Public WithEvents lblCase5 As System.Windows.Forms.Label
    Public WithEvents lblCase6 As System.Windows.Forms.Label
    Public WithEvents lblCase7 As System.Windows.Forms.Label
    Public WithEvents lblCase8 As System.Windows.Forms.Label
    Public WithEvents lblCase9 As System.Windows.Forms.Label
    Public WithEvents lblCase10 As System.Windows.Forms.Label
    Public WithEvents lblCase11 As System.Windows.Forms.Label
    Public WithEvents lblCase12 As System.Windows.Forms.Label
    Public WithEvents lblCase13 As System.Windows.Forms.Label
    Public WithEvents lblCase14 As System.Windows.Forms.Label
    Public WithEvents lblCase15 As System.Windows.Forms.Label
    Public WithEvents lblCase16 As System.Windows.Forms.Label
    Public WithEvents lblCase17 As System.Windows.Forms.Label
    Public WithEvents lblCase18 As System.Windows.Forms.Label
    Public WithEvents lblCase19 As System.Windows.Forms.Label
    Public WithEvents lblCase20 As System.Windows.Forms.Label
    Public WithEvents lblCase21 As System.Windows.Forms.Label
    Public WithEvents lblCase22 As System.Windows.Forms.Label
    Public WithEvents lblCase23 As System.Windows.Forms.Label
    Public WithEvents lblCase24 As System.Windows.Forms.Label
    Public WithEvents lblCase25 As System.Windows.Forms.Label
    Public WithEvents lblCase26 As System.Windows.Forms.Label
    Public WithEvents lblUserID0 As System.Windows.Forms.Label
    Public WithEvents lblUserID1 As System.Windows.Forms.Label
    Public WithEvents lblUserID2 As System.Windows.Forms.Label
    Public WithEvents lblUserID3 As System.Windows.Forms.Label
    Public WithEvents lblUserID4 As System.Windows.Forms.Label
    Public WithEvents lblUserID5 As System.Windows.Forms.Label
    Public WithEvents lblUserID6 As System.Windows.Forms.Label
    Public WithEvents lblUserID7 As System.Windows.Forms.Label
    Public WithEvents lblUserID8 As System.Windows.Forms.Label
    Public WithEvents lblUserID9 As System.Windows.Forms.Label
    Public WithEvents lblUserID10 As System.Windows.Forms.Label
    Public WithEvents lblUserID11 As System.Windows.Forms.Label
    Public WithEvents lblUserID12 As System.Windows.Forms.Label
    Public WithEvents lblUserID13 As System.Windows.Forms.Label
    Public WithEvents lblUserID14 As System.Windows.Forms.Label
    Public WithEvents lblUserID15 As System.Windows.Forms.Label
    Public WithEvents lblUserID16 As System.Windows.Forms.Label
    Public WithEvents lblUserID17 As System.Windows.Forms.Label
    Public WithEvents lblUserID18 As System.Windows.Forms.Label
    Public WithEvents lblUserID19 As System.Windows.Forms.Label
End Class
End Namespace
