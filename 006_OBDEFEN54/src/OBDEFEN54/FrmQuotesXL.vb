Option Explicit On
Option Strict On

Namespace OBDEFEN54
Partial Friend Class frmQuotesXL
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' This field is not WithEvents, so no Handles clause can attach to it. Being Public, it can be
    ''' reached by any code in the assembly.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' MainMenu, ContextMenu and MenuItem are the older Windows Forms menu classes. Moving to
    ''' MenuStrip types means rewiring every Handles clause that names these items.
    ''' </summary>
    Public MainMenu1 As System.Windows.Forms.MainMenu

#Region "DEFAULT INSTANCE DECLARATION CODE FOR VB FORMS SUPPORT IN VB.NET"
    ''' <summary>
    ''' This is Shared, so one stored form instance is common to every frmQuotesXL. It stays
    ''' referenced until it is replaced or set to Nothing.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmQuotesXL
    ''' <summary>
    ''' This is Shared and starts as False. It is a single flag for the whole type, not one per form
    ''' instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
#End Region

    ''' <summary>
    ''' RaiseEvent on any of these events does nothing when no handler is attached, so an action on
    ''' this screen only takes effect if the main form has subscribed to the matching event. The
    ''' class is Friend, so these Public events can only be handled from inside this assembly.
    ''' </summary>
    Public Event ExitObdeFen As ExitObdeFenEventHandler 'Raises Exit event to Main form to exit ObdeFen
    Public Event TopClick As TopClickEventHandler ' raises TopClick event to main form for screen activation
    Public Event ActivateHelp As ActivateHelpEventHandler
    Public Event LoadCase As LoadCaseEventHandler 'to call the function in main form to load the file name sent
    Public Event EnterNewCase As EnterNewCaseEventHandler
    Public Event SelectLine As SelectLineEventHandler 'Raises event to main form to enter screen where selected line is the default
    Public Event DeleteItem As DeleteItemEventHandler 'Raises event to main form to delete file.
    Public Event ScrollScreen As ScrollScreenEventHandler
    Public Event ImportSimFile As ImportSimFileEventHandler 'Raises event to main form to import a simulation results file
    Public Event DisplaySelectionOptions As DisplaySelectionOptionsEventHandler 'Raises event to main form to display the loading selection options
    Public Event ImportFile As ImportFileEventHandler 'show the form for the file import
    Public Event ChangeDirectory As ChangeDirectoryEventHandler 'change the directory as shown in Current directory
    Public Event LoadAndRefreshQuotes As LoadAndRefreshQuotesEventHandler 'signal the loading of files information in the scroll bar
    Public Event KeyAction As KeyActionEventHandler         'to reset the time out of main form mnuKeyTimer
    Public Event GetPreferences As GetPreferencesEventHandler 'raise this event to save settings in Preferences
End Class
End Namespace
