' Declares, as part of a partial Windows Forms form, thirty-one public Label fields marked
' WithEvents, so event handlers elsewhere in the class can bind to them through Handles clauses.
Namespace App.Forms
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Because the field is WithEvents, assigning a different Label to it moves any Handles-bound
	''' handlers from the old control to the new one. The tower labels run from lblTower0 to
	''' lblTower26, twenty-seven fields in all.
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
	''' The four case labels, lblCase0 to lblCase3, are separate fields rather than an array, so
	''' code working through them by number must name each field.
	''' </summary>
	Public WithEvents lblCase0 As System.Windows.Forms.Label
	Public WithEvents lblCase1 As System.Windows.Forms.Label
	Public WithEvents lblCase2 As System.Windows.Forms.Label
	Public WithEvents lblCase3 As System.Windows.Forms.Label
End Class
End Namespace
