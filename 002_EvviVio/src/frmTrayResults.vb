' Declares the controls of a Windows Forms window as one part of a partial class: a tooltip
' provider, a classic main menu with several menu items and two buttons, all reachable from the
' class's other parts.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmTrayResults
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public MainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' WithEvents lets methods of this class bind to these menu items' and buttons' events through
    ''' Handles clauses, and rebinds those handlers whenever a field is assigned a new control.
    ''' </summary>
    Friend WithEvents mnuLine5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLicense As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSchool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuKGWebSite As System.Windows.Forms.MenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWindowMeshpad As System.Windows.Forms.MenuItem
#End Region

#Region " Form Events "

#End Region
End Class
