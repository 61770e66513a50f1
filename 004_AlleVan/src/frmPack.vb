' Declares a form class with shared class-level fields, menu and tooltip holders, and public
' events, each typed by its own delegate; Option Strict Off permits late binding and implicit
' narrowing conversions, while Option Explicit On still requires declared variables.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmPack
	Inherits System.Windows.Forms.Form

	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public MainMenu1 As System.Windows.Forms.MainMenu
	''' <summary>
	''' WithEvents lets methods handle this menu item's events through Handles clauses.
	''' </summary>
	Friend WithEvents mnuQuanoLin As System.Windows.Forms.MenuItem
	''' <summary>
	''' Shared, so one reference serves the whole class rather than each form object; it starts as
	''' Nothing.
	''' </summary>
	Private Shared m_vb6FormDefInstance As frmPack
	''' <summary>
	''' Shared flag that starts False.
	''' </summary>
	Private Shared m_InitializingDefInstance As Boolean

	''' <summary>
	''' A subscriber's handler must match the event's delegate signature; raising an event with no
	''' subscribers does nothing.
	''' </summary>
	Public Event ActivateReport As ActivateReportEventHandler
	Public Event OptChange As OptChangeEventHandler
	Public Event UpdateUnits As UpdateUnitsEventHandler
	Public Event ActivateHelp As ActivateHelpEventHandler
	Public Event DisplayComment As DisplayCommentEventHandler
	Public Event DisplayEfficiency As DisplayEfficiencyEventHandler
	Public Event DisplayWarning As DisplayWarningEventHandler
	Public Event DisplayPicture As DisplayPictureEventHandler
	Public Event ClosePicture As ClosePictureEventHandler
	Public Event SetCursor As SetCursorEventHandler
	Public Event LoadFieldAction As LoadFieldActionEventHandler
	Public Event SetPackSizeList As SetPackSizeListEventHandler
	Public Event DisplayPackType As DisplayPackTypeEventHandler
	Public Event MenuClick As MenuClickEventHandler
	Public Event CloseApplication As CloseApplicationEventHandler
	Public Event PrintReport As PrintReportEventHandler
	Public Event ActivateTrays As ActivateTraysEventHandler
	Public Event ActivateMeshpad As ActivateMeshpadEventHandler
	Public Event ActivateLoadings As ActivateLoadingsEventHandler
	Public Event ErasePacking As ErasePackingEventHandler
	Public Event TestDLL As TestDLLEventHandler
	Public Event UpdateProperty As UpdatePropertyEventHandler
End Class
