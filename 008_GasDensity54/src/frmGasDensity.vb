' Partial Windows Forms class holding the form's component container, tooltip and main menu, a
' shared default-instance field with its initialising flag, and the events it exposes to
' listeners.
Option Strict Off
Option Explicit On

Partial Public Class frmGasDensity
    Inherits System.Windows.Forms.Form
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public MainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' Shared default form instance; it and the flag below belong to the class, not to any one
    ''' form.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmGasDensity
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Listeners attach through AddHandler or a WithEvents field; raising one of these events with
    ''' no listener attached does nothing.
    ''' </summary>
    Public Event ActivateHelp As ActivateHelpEventHandler
    Public Event UpdateUnits As UpdateUnitsEventHandler
    Public Event PrintGasDensReport As PrintGasDensReportEventHandler
    Public Event DeleteGas As DeleteGasEventHandler
    Public Event SetUserGas As SetUserGasEventHandler
    Public Event CloseGasDensModule As CloseGasDensModuleEventHandler
    Public Event SetGasIndex As SetGasIndexEventHandler
    Public Event SelectionChange As SelectionChangeEventHandler
    Public Event MenuClick As MenuClickEventHandler
    Public Event InputFieldAction As InputFieldActionEventHandler
    Public Event OptChange As OptChangeEventHandler
End Class
