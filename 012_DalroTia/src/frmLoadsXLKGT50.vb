' Declares a Windows form class holding a tooltip, a main menu, two shared fields typed to the
' form itself, and sixteen public events, each typed by its own delegate, for other objects to
' subscribe to.
#Region "Imports Statements"

Imports System.ComponentModel
Imports AlleVan
Imports BraveLix

#End Region

Partial Public Class frmLoadsXLKGT50
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public MainMenu1 As System.Windows.Forms.MainMenu
#End Region

    ''' <summary>
    ''' Shared, so one reference is kept for the whole class rather than per form instance, and it
    ''' starts as Nothing.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmLoadsXLKGT50
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' Listeners attach with AddHandler or WithEvents, and raising an event with no subscribers
    ''' does nothing.
    ''' </summary>
    Public Event ActivateReport As ActivateReportEventHandler
    Public Event ActivatePackings As ActivatePackingsEventHandler
    Public Event ActivateTrays As ActivateTraysEventHandler
    Public Event ActivateMeshpad As ActivateMeshpadEventHandler
    Public Event DisplayComment As DisplayCommentEventHandler
    Public Event CalculateGasDensity As CalculateGasDensityEventHandler
    Public Event ActivateHelp As ActivateHelpEventHandler
    Public Event EditLoads As EditLoadsEventHandler
    Public Event CloseApplication As CloseApplicationEventHandler
    Public Event OptChange As OptChangeEventHandler
    Public Event MenuClick As MenuClickEventHandler
    Public Event SetCursor As SetCursorEventHandler
    Public Event LoadFieldAction As LoadFieldActionEventHandler
    Public Event PrintReport As PrintReportEventHandler
    Public Event UpdateUnits As UpdateUnitsEventHandler
    Public Event UpdateProperty As UpdatePropertyEventHandler
End Class
