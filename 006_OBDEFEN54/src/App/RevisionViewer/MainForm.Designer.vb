Namespace App.RevisionViewer
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents lblCustomer21 As System.Windows.Forms.Label
    Public WithEvents lblCustomer22 As System.Windows.Forms.Label
    Public WithEvents lblCustomer23 As System.Windows.Forms.Label
    Public WithEvents lblCustomer24 As System.Windows.Forms.Label
    Public WithEvents lblCustomer25 As System.Windows.Forms.Label
    Public WithEvents lblCustomer26 As System.Windows.Forms.Label
    Public WithEvents lblFile0 As System.Windows.Forms.Label
    Public WithEvents lblFile2 As System.Windows.Forms.Label
    Public WithEvents lblFile3 As System.Windows.Forms.Label
    Public WithEvents lblFile4 As System.Windows.Forms.Label
    Public WithEvents lblFile5 As System.Windows.Forms.Label
    Public WithEvents lblFile6 As System.Windows.Forms.Label
    Public WithEvents lblFile7 As System.Windows.Forms.Label
    Public WithEvents lblFile8 As System.Windows.Forms.Label
    Public WithEvents lblFile9 As System.Windows.Forms.Label
    Public WithEvents lblFile10 As System.Windows.Forms.Label
    Public WithEvents lblFile11 As System.Windows.Forms.Label
    Public WithEvents lblFile12 As System.Windows.Forms.Label
    Public WithEvents lblFile13 As System.Windows.Forms.Label
    Public WithEvents lblFile14 As System.Windows.Forms.Label
    Public WithEvents lblFile15 As System.Windows.Forms.Label
    Public WithEvents lblFile16 As System.Windows.Forms.Label
    Public WithEvents lblFile17 As System.Windows.Forms.Label
    Public WithEvents lblFile18 As System.Windows.Forms.Label
    Public WithEvents lblFile19 As System.Windows.Forms.Label
    Public WithEvents lblFile20 As System.Windows.Forms.Label
    Public WithEvents lblFile21 As System.Windows.Forms.Label
    Public WithEvents lblFile22 As System.Windows.Forms.Label
    Public WithEvents lblFile23 As System.Windows.Forms.Label
    Public WithEvents lblFile24 As System.Windows.Forms.Label
#End Region
End Class
End Namespace
