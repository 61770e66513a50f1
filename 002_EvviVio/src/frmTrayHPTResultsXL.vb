' Declares part of a Windows Forms form class: its component container, tooltip, main menu and one
' menu item, two shared fields, and a set of public events. Other code can subscribe to these
' events to act on requests from the form, such as reports, help, menus, printing, trays and
' results.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports VB = Microsoft.VisualBasic
Partial Public Class frmTrayHPTResultsXL
	Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public MainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to this menu item's events.
    ''' </summary>
    Friend WithEvents mnuKGWebSite As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Shared, so every instance of the form sees this same value.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmTrayHPTResultsXL
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' Raising any of these events when nothing has subscribed does nothing.
    ''' </summary>
    Public Event ActivateReport As ActivateReportEventHandler
    Public Event OptChange As OptChangeEventHandler
    Public Event UpdateUnits As UpdateUnitsEventHandler
    Public Event ActivateHelp As ActivateHelpEventHandler
    Public Event SetCursor As SetCursorEventHandler
    Public Event LoadFieldAction As LoadFieldActionEventHandler
    Public Event MenuClick As MenuClickEventHandler
    Public Event CloseApplication As CloseApplicationEventHandler
    Public Event PrintReport As PrintReportEventHandler
    Public Event ActivateLoadings As ActivateLoadingsEventHandler
    Public Event ActivatePackings As ActivatePackingsEventHandler
    Public Event ActivateTrays As ActivateTraysEventHandler
    Public Event SelectHPTResult As SelectHPTResultEventHandler
    Public Event EraseResults As EraseResultsEventHandler
    Public Event DisplayPicture As DisplayPictureEventHandler
End Class
