' Declares the fields of a Windows Forms main window and imports the Crystal Reports namespaces.
' The fields cover a main menu bar with file, option and help items, three context menus, many
' numbered menu items, folder-browser and print dialogs, labels, a tooltip and two shared fields.
' Every field holds Nothing until it is assigned. Because most fields are WithEvents, any method
' whose Handles clause names one of them receives that control's events, and assigning a new
' object to the field moves those handlers to the new object.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace App.Forms
Partial Friend Class MainForm
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An IContainer can collect components so they are disposed together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
	''' <summary>
	''' This field is Public but not WithEvents, so no Handles clause can bind to it, and code
	''' outside the class can replace the tooltip.
	''' </summary>
	Public ToolTipHelp As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The underscore-and-number names follow the item's position within its menu group, and they
    ''' are used as they stand.
    ''' </summary>
    Friend WithEvents _mnuFile_2 As System.Windows.Forms.MenuItem
    Friend WithEvents _mnuFile_4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileMain As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionMain As System.Windows.Forms.MenuItem
    Friend WithEvents _mnuHelp_2 As System.Windows.Forms.MenuItem
    Friend WithEvents _mnuHelp_5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpMain As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MainMenu appears on a window only once it is set as that form's Menu property, and Public
    ''' access lets other classes change it.
    ''' </summary>
    Public MainMenuBar As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' A ContextMenu shows its items when it is attached to a control or shown at a point, and the
    ''' items are added to its MenuItems collection.
    ''' </summary>
    Friend WithEvents cmnuOption As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents mnuPROII As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAspen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' This and the next context menu are separate objects, so each needs its own items, and one
    ''' MenuItem can belong to only one menu at a time.
    ''' </summary>
    Friend WithEvents cmnuSimTwr As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuSimSections As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem45 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem46 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem48 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem49 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem50 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem51 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNewCase As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuProperty As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOffices As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAssistance As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImportSimFile As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Despite the prefix, this field and the next are single MenuItem objects, not ContextMenu
    ''' objects.
    ''' </summary>
    Friend WithEvents cmnuLoad As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuDelete As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A PrintDialog's ShowDialog call fails unless its Document or PrinterSettings property is set
    ''' first.
    ''' </summary>
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' These three labels are WithEvents, so a Handles clause can react to events such as Click on
    ''' them.
    ''' </summary>
    Friend WithEvents txtOptions As System.Windows.Forms.Label
    Friend WithEvents Tab18 As System.Windows.Forms.Label
    Friend WithEvents Tab34 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLicense As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSchool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKGWebSite As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPreferences As System.Windows.Forms.MenuItem

	''' <summary>
	''' Shared, so the whole application has one slot that is not tied to any one form object, and
	''' it stays Nothing until code assigns it.
	''' </summary>
	Private Shared Instance As MainForm
	''' <summary>
	''' Shared and starts False, and it stays False until code sets it, no matter how many forms are
	''' created.
	''' </summary>
	Private Shared IsInitialized As Boolean

End Class
End Namespace
