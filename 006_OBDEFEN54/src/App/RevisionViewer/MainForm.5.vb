' Declares, as Friend WithEvents fields, the menu items and two context menus this form works
' with, using the older MenuItem and ContextMenu classes rather than ToolStrip controls. Being
' WithEvents lets handler methods bind to their events through Handles clauses.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports AlleRio47.Constants
Imports AlleRio47.Basic_Definitions
Imports AlleRio47.Definitions
Imports AlleRio47.Basic_Definitions.ApplSetting
Imports AlleRio47.Global_Modul
Imports KGCrystalReport.CrystalReportsMduel

Namespace App.RevisionViewer
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form
	
#Region "Windows Form Designer generated code "
	
	''' <summary>
	''' A WithEvents field holds Nothing until something assigns it, and any member access before
	''' then throws NullReferenceException. Assigning a new MenuItem moves every Handles-bound
	''' handler from the old instance to the new one.
	''' </summary>
	Friend WithEvents _proMenuItem As System.Windows.Forms.MenuItem
	Friend WithEvents _aspenMenuItem As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The numbered names say nothing about caption or position. A menu shows items in the order of
    ''' its MenuItems collection, not in the order they are declared here, so tie handlers to items
    ''' by field name alone.
    ''' </summary>
    Friend WithEvents _menuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem4 As System.Windows.Forms.MenuItem
	Friend WithEvents _menuItem5 As System.Windows.Forms.MenuItem
	Friend WithEvents _menuItem6 As System.Windows.Forms.MenuItem
	Friend WithEvents _menuItem7 As System.Windows.Forms.MenuItem
	Friend WithEvents _menuItem8 As System.Windows.Forms.MenuItem
	Friend WithEvents _menuItem9 As System.Windows.Forms.MenuItem
	Friend WithEvents _menuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem22 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ContextMenu raises Popup just before it appears, which gives Handles-bound code a chance
    ''' to enable, check or hide items to suit the current selection.
    ''' </summary>
    Friend WithEvents _simTowerContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents _simSectionsContextMenu As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' Numbering picks up at 23 after the two context menus. The gap in the list means nothing to
    ''' how the menus behave.
    ''' </summary>
    Friend WithEvents _menuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem45 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem46 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem48 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem49 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItem50 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A Handles clause accepts only WithEvents fields, so any new item that needs a Handles-bound
    ''' handler must be declared with WithEvents like the ones above.
    ''' </summary>
    Friend WithEvents _menuItem51 As System.Windows.Forms.MenuItem
#End Region 
End Class
End Namespace
