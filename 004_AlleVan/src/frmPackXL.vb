Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmPackXL
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' This region is marked as designer-generated, so hand edits to these declarations may be
    ''' overwritten when the form is next changed in the designer. Every control here is Friend, so
    ''' any code in the assembly can reach it by name, and a rename has to be carried to every such
    ''' reference.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' MainMenu1 is Public and not WithEvents, so no Handles clause can bind to it. Menu clicks are
    ''' bound through the individual MenuItem fields, which are WithEvents.
    ''' </summary>
    Public MainMenu1 As System.Windows.Forms.MainMenu
#End Region
    '''''''''''''''''''''''''''''''''
#Region "VB6 Compatibility Layer"
#Region "Default Instance"
    ''' <summary>
    ''' Shared, so one value serves every frmPackXL in the application. It is Nothing until
    ''' something assigns it.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmPackXL
    ''' <summary>
    ''' Shared, and False until set.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
#End Region
#End Region

    ''' <summary>
    ''' These events are Private, so only code inside frmPackXL can attach handlers to them or raise
    ''' them. Because events are per instance, a handler attached on one frmPackXL receives nothing
    ''' from another instance, including the shared one above. RaiseEvent with no handler attached
    ''' does nothing and does not throw.
    ''' </summary>
    Private Event ActivateReport As ActivateReportEventHandler
    Private Event OptChange As OptChangeEventHandler
    Private Event UpdateUnits As UpdateUnitsEventHandler
    Private Event ActivateHelp As ActivateHelpEventHandler
    Private Event DisplayComment As DisplayCommentEventHandler
    Private Event DisplayEfficiency As DisplayEfficiencyEventHandler
    Private Event DisplayWarning As DisplayWarningEventHandler
    Private Event DisplayPicture As DisplayPictureEventHandler
    Private Event SetCursor As SetCursorEventHandler
    Private Event LoadFieldAction As LoadFieldActionEventHandler
    Private Event SetPackSizeList As SetPackSizeListEventHandler
    Private Event DisplayPackType As DisplayPackTypeEventHandler
    Private Event MenuClick As MenuClickEventHandler
    Private Event CloseApplication As CloseApplicationEventHandler
    Private Event PrintReport As PrintReportEventHandler
    Private Event ActivateTrays As ActivateTraysEventHandler
    Private Event ActivateMeshpad As ActivateMeshpadEventHandler
    Private Event ActivateLoadings As ActivateLoadingsEventHandler
    Private Event ErasePacking As ErasePackingEventHandler
    Private Event UpdateProperty As UpdatePropertyEventHandler

End Class
