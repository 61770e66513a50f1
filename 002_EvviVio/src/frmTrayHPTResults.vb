' Windows Forms form class that holds a tooltip, a classic main menu and shared fields for one
' default instance, and declares public events, each typed by its own delegate, for other code to
' handle.
Partial Public Class frmTrayHPTResults
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public MainMenu1 As System.Windows.Forms.MainMenu
#End Region

#Region "Upgrade Support "
    ''' <summary>
    ''' Shared, so every form object sees the same default instance.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmTrayHPTResults
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' Handlers attach with AddHandler or Handles and must match this event's delegate signature.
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

#End Region
End Class
