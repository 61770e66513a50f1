Namespace App.RevisionViewer
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Public WithEvents lblFile25 As System.Windows.Forms.Label
    Public WithEvents lblFile26 As System.Windows.Forms.Label
    Public WithEvents lblFile1 As System.Windows.Forms.Label
    Public WithEvents lblRevision0 As System.Windows.Forms.Label
    Public WithEvents lblRevision1 As System.Windows.Forms.Label
    Public WithEvents lblRevision2 As System.Windows.Forms.Label
    Public WithEvents lblRevision3 As System.Windows.Forms.Label
    Public WithEvents lblRevision4 As System.Windows.Forms.Label
    Public WithEvents lblRevision5 As System.Windows.Forms.Label
    Public WithEvents lblRevision6 As System.Windows.Forms.Label
    Public WithEvents lblRevision7 As System.Windows.Forms.Label
    Public WithEvents lblRevision8 As System.Windows.Forms.Label
    Public WithEvents lblRevision9 As System.Windows.Forms.Label
    Public WithEvents lblRevision10 As System.Windows.Forms.Label
    Public WithEvents lblRevision11 As System.Windows.Forms.Label
    Public WithEvents lblRevision12 As System.Windows.Forms.Label
    Public WithEvents lblRevision13 As System.Windows.Forms.Label
    Public WithEvents lblRevision14 As System.Windows.Forms.Label
    Public WithEvents lblRevision15 As System.Windows.Forms.Label
    Public WithEvents lblRevision16 As System.Windows.Forms.Label
    Public WithEvents lblRevision17 As System.Windows.Forms.Label
    Public WithEvents lblRevision18 As System.Windows.Forms.Label
    Public WithEvents lblRevision19 As System.Windows.Forms.Label
    Public WithEvents lblRevision20 As System.Windows.Forms.Label
    Public WithEvents lblRevision21 As System.Windows.Forms.Label
    Public WithEvents lblRevision22 As System.Windows.Forms.Label
    Public WithEvents lblRevision23 As System.Windows.Forms.Label
    Public WithEvents lblRevision24 As System.Windows.Forms.Label
    Public WithEvents lblRevision25 As System.Windows.Forms.Label
    Public WithEvents lblRevision26 As System.Windows.Forms.Label
End Class
End Namespace
