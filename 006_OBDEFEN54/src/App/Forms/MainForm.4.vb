' Declares the main form's menu items, labels and print dialog as WithEvents fields, so methods of
' this partial class can handle their events through Handles clauses. Option Strict Off lets code
' here use late binding and implicit narrowing conversions.
Option Strict Off
Option Explicit On

Namespace App.Forms
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Assigning a new item to a WithEvents field moves any Handles-bound handlers from the old
    ''' item to the new one.
    ''' </summary>
    Public WithEvents NewCaseMenu As System.Windows.Forms.MenuItem
    Public WithEvents ImportMenu As System.Windows.Forms.MenuItem
    Public WithEvents PropertyMenu As System.Windows.Forms.MenuItem
    Public WithEvents ExitMenu As System.Windows.Forms.MenuItem
    Public WithEvents HelpContentsMenu As System.Windows.Forms.MenuItem
    Public WithEvents OfficesMenu As System.Windows.Forms.MenuItem
    Public WithEvents AssistanceMenu As System.Windows.Forms.MenuItem
    Public WithEvents AboutMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Friend fields are reachable only from within the same assembly, unlike the Public ones
    ''' above.
    ''' </summary>
    Friend WithEvents ImportSimFileMenu As System.Windows.Forms.MenuItem
    Friend WithEvents LoadContextMenu As System.Windows.Forms.MenuItem
    Friend WithEvents DeleteContextMenu As System.Windows.Forms.MenuItem
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents OptionsLabel As System.Windows.Forms.Label
    Friend WithEvents Tab18Label As System.Windows.Forms.Label
    Friend WithEvents Tab34Label As System.Windows.Forms.Label
    Friend WithEvents Menu1 As System.Windows.Forms.MenuItem
    Friend WithEvents LicenseMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SchoolMenu As System.Windows.Forms.MenuItem
    Friend WithEvents WebSiteMenu As System.Windows.Forms.MenuItem
    Public WithEvents PreferencesMenu As System.Windows.Forms.MenuItem
End Class
End Namespace
