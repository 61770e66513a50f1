' Declares the fields of the main window, a Windows Forms Form whose code is split across partial
' class files: a main menu bar, three context menus, many menu items, two labels, a tooltip, a
' component container and two Shared fields. Apart from the container, the tooltip and the main
' menu bar, every control field is Friend WithEvents, so methods of the class can bind to their
' events with Handles clauses. Reference fields start as Nothing until some code assigns them, so
' any use before that fails. The VB alias means Microsoft.VisualBasic members must be written as
' VB.Name, which keeps them apart from Form members of the same name.
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel

Namespace App.RevisionViewer
Friend Partial Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Typed as the IContainer interface, so any container implementation can be assigned; being
    ''' Private, it is reachable only from this class's own code, across all of its partial files.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Public, but the class is Friend, so access still stops at this assembly; not being
    ''' WithEvents, its events can only be hooked with AddHandler, not Handles.
    ''' </summary>
    Public QuoteToolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Each WithEvents field acts as a property, and assigning a new MenuItem to it detaches any
    ''' Handles-bound handlers from the old item and attaches them to the new one.
    ''' </summary>
    Friend WithEvents _mnuFile_2 As System.Windows.Forms.MenuItem
    Friend WithEvents _mnuFile_4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileMain As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionMain As System.Windows.Forms.MenuItem
    Friend WithEvents _mnuHelp_2 As System.Windows.Forms.MenuItem
    Friend WithEvents _mnuHelp_5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpMain As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Like QuoteToolTip, Public but limited to this assembly by the Friend class, and not
    ''' WithEvents.
    ''' </summary>
    Public MainMenuBar As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' One of three ContextMenu fields, together with cmnuSimTwr and cmnuSimSections.
    ''' </summary>
    Friend WithEvents cmnuOption As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' The numbered items carry no role in their names, so which menu each belongs to and what it
    ''' does is fixed only by the code that creates and handles it.
    ''' </summary>
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPROII As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAspen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuSimTwr As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuSimSections As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem39 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem45 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem46 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem48 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem49 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem50 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem51 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem52 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNewCase As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuProperty As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOffices As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAssistance As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImportSimFile As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Despite the cmnu prefix, cmnuLoad and cmnuDelete are single MenuItem objects, not
    ''' ContextMenu objects.
    ''' </summary>
    Friend WithEvents cmnuLoad As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuDelete As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' txtOptions is a Label, not a TextBox, so the user cannot edit its text; Tab20 is also a
    ''' Label.
    ''' </summary>
    Friend WithEvents txtOptions As System.Windows.Forms.Label
    Friend WithEvents Tab20 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLicense As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSchool As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWebSite As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPreferences As System.Windows.Forms.MenuItem
#End Region

#Region " Code Added by the Class Wizard "
    ''' <summary>
    ''' Shared, so a single reference exists for the whole application domain however many MainForm
    ''' objects are created; it holds Nothing until code assigns it.
    ''' </summary>
    Private Shared _defaultInstance As MainForm

    ''' <summary>
    ''' A Shared Boolean that starts False; like _defaultInstance it is common to all instances, so
    ''' a value set through one form is what every other form reads.
    ''' </summary>
    Private Shared _isLoaded As Boolean

#End Region
End Class
End Namespace
