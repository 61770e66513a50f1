' Declares part of a Windows Forms form class: public tooltip and main menu fields, two shared
' fields holding one instance of this form and a flag, and a set of public events. Each event
' takes its own delegate type, so handler signatures are fixed by those delegates rather than
' here.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports KGTrayCalcDesign47.clsTypes
Imports KGTrayCalcDesign47.MClas
Partial Public Class frmTrayDesignXL
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' MainMenu is the older Windows Forms menu class, attached through the form's Menu property
    ''' rather than as a control.
    ''' </summary>
    Public MainMenu1 As System.Windows.Forms.MainMenu

    ''' <summary>
    ''' Shared, so one reference serves the whole class rather than each form object.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmTrayDesignXL
    ''' <summary>
    ''' Shared Boolean that stays False until code assigns it.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Outside code can attach handlers to these events, but only code inside this class can raise
    ''' them.
    ''' </summary>
    Public Event ActivateReport As ActivateReportEventHandler
    Public Event ActivateHelp As ActivateHelpEventHandler
    Public Event ActivateLoadings As ActivateLoadingsEventHandler
    Public Event ActivatePackings As ActivatePackingsEventHandler
    Public Event ActivateMeshpad As ActivateMeshpadEventHandler
    Public Event ActivateTrays As ActivateTraysEventHandler
    Public Event CloseApplication As CloseApplicationEventHandler
    Public Event DisplayComment As DisplayCommentEventHandler
    Public Event LoadFieldAction As LoadFieldActionEventHandler
    Public Event MenuClick As MenuClickEventHandler
    Public Event OptChange As OptChangeEventHandler
    Public Event PrintReport As PrintReportEventHandler
    Public Event SetCursor As SetCursorEventHandler
    Public Event UpdateProperty As UpdatePropertyEventHandler
    Public Event UpdateUnits As UpdateUnitsEventHandler
    Public Event EraseTrays As EraseTraysEventHandler
    Public Event ActivateNetRiseField As ActivateNetRiseFieldEventHandler
    Public Event DisplayPicture As DisplayPictureEventHandler
    Public Event ActivateOCPosition As ActivateOCPositionEventHandler
    Public Event ActivateTrayDetails As ActivateTrayDetailsEventHandler
    Public Event InputFromDcm As InputFromDcmEventHandler
    Public Event InputFromTray As InputFromTrayEventHandler
End Class
