' Declares, within a partial Windows Forms form class, public label fields for towers numbered 2
' through 26 and cases numbered 0 through 5, each declared WithEvents so that methods with a
' Handles clause for a field receive that label's events.
Namespace OBDEFEN54
Partial Friend Class frmQuotesXL
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Because these fields are public and WithEvents, code outside the form can replace a label,
    ''' and assigning a new Label moves any Handles-bound handlers from the old instance to the new
    ''' one.
    ''' </summary>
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
    ''' Case labels start at 0 while tower labels start at 2, and each number is part of a field
    ''' name, so each label must be referenced by its own name.
    ''' </summary>
    Public WithEvents lblCase0 As System.Windows.Forms.Label
    Public WithEvents lblCase1 As System.Windows.Forms.Label
    Public WithEvents lblCase2 As System.Windows.Forms.Label
    Public WithEvents lblCase3 As System.Windows.Forms.Label
    Public WithEvents lblCase4 As System.Windows.Forms.Label
    Public WithEvents lblCase5 As System.Windows.Forms.Label
End Class
End Namespace
