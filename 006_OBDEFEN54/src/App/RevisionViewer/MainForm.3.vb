' Declares, in one part of a partial Form class, thirty public Label fields in two numbered
' series: tower labels 0 through 26 and case labels 0 through 2. The fields are only declared
' here, so each holds Nothing until some code assigns a Label to it.
Namespace App.RevisionViewer
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Because each field is declared WithEvents, any Handles clause naming it attaches to
    ''' whichever Label the field currently holds, and assigning a new Label moves those handlers to
    ''' it. The tower suffixes run without gaps from 0 to 26, which makes twenty-seven fields.
    ''' </summary>
    Public WithEvents lblTower0 As System.Windows.Forms.Label
    Public WithEvents lblTower1 As System.Windows.Forms.Label
    Public WithEvents lblTower2 As System.Windows.Forms.Label
    Public WithEvents lblTower3 As System.Windows.Forms.Label
    Public WithEvents lblTower4 As System.Windows.Forms.Label
    Public WithEvents lblTower5 As System.Windows.Forms.Label
    Public WithEvents lblTower6 As System.Windows.Forms.Label
    Public WithEvents lblTower7 As System.Windows.Forms.Label
    Public WithEvents lblTower8 As System.Windows.Forms.Label
    Public WithEvents lblTower9 As System.Windows.Forms.Label
    Public WithEvents lblTower10 As System.Windows.Forms.Label
    Public WithEvents lblTower11 As System.Windows.Forms.Label
    Public WithEvents lblTower12 As System.Windows.Forms.Label
    Public WithEvents lblTower13 As System.Windows.Forms.Label
    Public WithEvents lblTower14 As System.Windows.Forms.Label
    Public WithEvents lblTower15 As System.Windows.Forms.Label
    Public WithEvents lblTower16 As System.Windows.Forms.Label
    Public WithEvents lblTower17 As System.Windows.Forms.Label
    Public WithEvents lblTower18 As System.Windows.Forms.Label
    Public WithEvents lblTower19 As System.Windows.Forms.Label
    Public WithEvents lblTower20 As System.Windows.Forms.Label
    Public WithEvents lblTower21 As System.Windows.Forms.Label
    Public WithEvents lblTower22 As System.Windows.Forms.Label
    Public WithEvents lblTower23 As System.Windows.Forms.Label
    Public WithEvents lblTower24 As System.Windows.Forms.Label
    Public WithEvents lblTower25 As System.Windows.Forms.Label
    Public WithEvents lblTower26 As System.Windows.Forms.Label
    ''' <summary>
    ''' The case labels form a separate series of three fields, numbered 0 to 2.
    ''' </summary>
    Public WithEvents lblCase0 As System.Windows.Forms.Label
    Public WithEvents lblCase1 As System.Windows.Forms.Label
    Public WithEvents lblCase2 As System.Windows.Forms.Label
#End Region
End Class
End Namespace
