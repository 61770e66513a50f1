' Declares the form's labels, text boxes, a button and menu items as public WithEvents fields of
' this partial class. Event handlers can bind to them through Handles clauses, and other code can
' read or change them. Option Strict Off lets code in this file use implicit narrowing conversions
' and late binding.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Public Class frmMesh
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Each field is Nothing until a control is assigned to it. Because the fields are WithEvents,
    ''' assigning a new control detaches Handles-bound handlers from the old one and attaches them
    ''' to the new one.
    ''' </summary>
    Public WithEvents _lblLineName_11 As System.Windows.Forms.Label
    Public WithEvents _lblLineName_10 As System.Windows.Forms.Label
    Public WithEvents lblUnits2 As System.Windows.Forms.Label
    Public WithEvents lblUnits0 As System.Windows.Forms.Label
    Public WithEvents _lblLineName_7 As System.Windows.Forms.Label
    Public WithEvents _lblLineName_5 As System.Windows.Forms.Label
    Public WithEvents _lblLineName_0 As System.Windows.Forms.Label
    Public WithEvents _lblLineName_1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The numbered menu items are separate fields, not an array. A handler must name each item it
    ''' serves in its Handles list.
    ''' </summary>
    Public WithEvents _mnuFile_2 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFile_4 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFile_7 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFile_11 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFile_16 As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileMain As System.Windows.Forms.MenuItem
    Public WithEvents _mnuUnits_4 As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsMain As System.Windows.Forms.MenuItem
    Public WithEvents _mnuWindow_2 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuWindow_4 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuHelp_2 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuHelp_5 As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpMain As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The five numbered thickness boxes are independent fields. Code that loops over an index from
    ''' 0 to 4 must map each number to its field by hand.
    ''' </summary>
    Public WithEvents txtMeshThk0 As System.Windows.Forms.TextBox
    Public WithEvents txtMeshThk1 As System.Windows.Forms.TextBox
    Public WithEvents txtMeshThk2 As System.Windows.Forms.TextBox
    Public WithEvents txtMeshThk3 As System.Windows.Forms.TextBox
    Public WithEvents txtMeshThk4 As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblUnits7 As System.Windows.Forms.Label
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents lblWarning5 As System.Windows.Forms.Label
    Public WithEvents lblWarning7 As System.Windows.Forms.Label
    Public WithEvents lblWarning6 As System.Windows.Forms.Label
    Public WithEvents lblDate As System.Windows.Forms.Label
    Public WithEvents lblMinMax As System.Windows.Forms.Label
    Public WithEvents txtHeader3 As System.Windows.Forms.TextBox
    Public WithEvents txtHeader4 As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' The area boxes use the same 0 to 4 numbering as the thickness boxes, so code can pair them
    ''' by that shared index.
    ''' </summary>
    Public WithEvents txtArea0 As System.Windows.Forms.TextBox
    Public WithEvents txtArea1 As System.Windows.Forms.TextBox
    Public WithEvents txtArea2 As System.Windows.Forms.TextBox
    Public WithEvents txtArea3 As System.Windows.Forms.TextBox
    Public WithEvents txtArea4 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These menu items have no numeric suffix, so their handlers refer to them directly by name.
    ''' </summary>
    Public WithEvents mnuNewCase As System.Windows.Forms.MenuItem
    Public WithEvents mnuOpenCase As System.Windows.Forms.MenuItem
    Public WithEvents mnuSave As System.Windows.Forms.MenuItem
    Public WithEvents mnuSaveCaseAs As System.Windows.Forms.MenuItem
    Public WithEvents mnuSelectPrinter As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrintPreview As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrint As System.Windows.Forms.MenuItem
End Class
