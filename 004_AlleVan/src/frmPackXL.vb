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
    ''' These events are Public, as on frmPack, so the host's Handles clauses can bind to them.
    ''' Because events are per instance, a handler attached on one frmPackXL receives nothing
    ''' from another instance, including the shared one above. RaiseEvent with no handler attached
    ''' does nothing and does not throw.
    ''' </summary>
    Public Event ActivateReport As ActivateReportEventHandler
    Public Event OptChange As OptChangeEventHandler
    Public Event UpdateUnits As UpdateUnitsEventHandler
    Public Event ActivateHelp As ActivateHelpEventHandler
    Public Event DisplayComment As DisplayCommentEventHandler
    Public Event DisplayEfficiency As DisplayEfficiencyEventHandler
    Public Event DisplayWarning As DisplayWarningEventHandler
    Public Event DisplayPicture As DisplayPictureEventHandler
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
    Public Event UpdateProperty As UpdatePropertyEventHandler

End Class
