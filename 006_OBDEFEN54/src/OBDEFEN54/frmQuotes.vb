' Declares the controls and events of a Windows Forms window that shows quotes: command buttons, a
' vertical scroll bar, a panel with a label, and parallel columns of labels with suffixes 0 to 26
' for customer, file, revision and tower, plus seven case labels. The control fields are declared
' WithEvents, so handlers bound with Handles clauses follow whatever control is currently stored
' in each field. The public events let other objects subscribe to actions on the form. The shared
' fields hold one form reference and one Boolean that are common to every instance of the class.
Namespace OBDEFEN54
Partial Friend Class frmQuotes
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' ToolTip1 is public and not WithEvents, so it cannot appear in a Handles clause, and any code
	''' holding a form reference can replace it; a Windows Forms ToolTip shows text for a control
	''' only after SetToolTip has been called for that control.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' The buttons are Friend, so any code in the same assembly can reach them. Because they are
	''' WithEvents, assigning a different Button to one of these fields detaches Handles-bound
	''' handlers from the old button and attaches them to the new one.
	''' </summary>
	Friend WithEvents cmdChangeDir As System.Windows.Forms.Button
	Friend WithEvents btnProject As System.Windows.Forms.Button
	Friend WithEvents lblNoQuote As System.Windows.Forms.Label
	''' <summary>
	''' A Panel hides, disables and moves its child controls along with itself, so whatever is
	''' placed inside fraNoQuote follows its Visible setting.
	''' </summary>
	Friend WithEvents fraNoQuote As System.Windows.Forms.Panel
	Friend WithEvents cmdExit As System.Windows.Forms.Button
	Friend WithEvents cmdNewQuote As System.Windows.Forms.Button
	Friend WithEvents btnFile As System.Windows.Forms.Button
	Friend WithEvents btnRev As System.Windows.Forms.Button
	Friend WithEvents btnBy As System.Windows.Forms.Button
	Friend WithEvents btnTower As System.Windows.Forms.Button
	Friend WithEvents btnCreated As System.Windows.Forms.Button
	Friend WithEvents btnModified As System.Windows.Forms.Button
	''' <summary>
	''' A VScrollBar's Value stays between Minimum and Maximum, but dragging the thumb reaches only
	''' Maximum minus LargeChange plus one. For example, with Maximum 100 and LargeChange 27 the
	''' highest Value a user can reach is 74, which matters for any code that maps Value to a
	''' starting row.
	''' </summary>
	Friend WithEvents VScroll1 As System.Windows.Forms.VScrollBar
	''' <summary>
	''' The customer, file, revision and tower columns each have 27 labels with matching suffixes 0
	''' to 26. Each label is a separate field, not an array element, so an index cannot select one
	''' directly, and changing the number of positions means adding or removing a field in every
	''' column.
	''' </summary>
	Friend WithEvents lblCustomer0 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer1 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer2 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer3 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer4 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer5 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer6 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer7 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer8 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer9 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer10 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer11 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer12 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer13 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer14 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer15 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer16 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer17 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer18 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer19 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer20 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer21 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer22 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer23 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer24 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer25 As System.Windows.Forms.Label
	Friend WithEvents lblCustomer26 As System.Windows.Forms.Label
	''' <summary>
	''' lblFile1 is declared after lblFile26; the order of field declarations does not affect which
	''' label is which, only the name does.
	''' </summary>
	Friend WithEvents lblFile0 As System.Windows.Forms.Label
	Friend WithEvents lblFile2 As System.Windows.Forms.Label
	Friend WithEvents lblFile3 As System.Windows.Forms.Label
	Friend WithEvents lblFile4 As System.Windows.Forms.Label
	Friend WithEvents lblFile5 As System.Windows.Forms.Label
	Friend WithEvents lblFile6 As System.Windows.Forms.Label
	Friend WithEvents lblFile7 As System.Windows.Forms.Label
	Friend WithEvents lblFile8 As System.Windows.Forms.Label
	Friend WithEvents lblFile9 As System.Windows.Forms.Label
	Friend WithEvents lblFile10 As System.Windows.Forms.Label
	Friend WithEvents lblFile11 As System.Windows.Forms.Label
	Friend WithEvents lblFile12 As System.Windows.Forms.Label
	Friend WithEvents lblFile13 As System.Windows.Forms.Label
	Friend WithEvents lblFile14 As System.Windows.Forms.Label
	Friend WithEvents lblFile15 As System.Windows.Forms.Label
	Friend WithEvents lblFile16 As System.Windows.Forms.Label
	Friend WithEvents lblFile17 As System.Windows.Forms.Label
	Friend WithEvents lblFile18 As System.Windows.Forms.Label
	Friend WithEvents lblFile19 As System.Windows.Forms.Label
	Friend WithEvents lblFile20 As System.Windows.Forms.Label
	Friend WithEvents lblFile21 As System.Windows.Forms.Label
	Friend WithEvents lblFile22 As System.Windows.Forms.Label
	Friend WithEvents lblFile23 As System.Windows.Forms.Label
	Friend WithEvents lblFile24 As System.Windows.Forms.Label
	Friend WithEvents lblFile25 As System.Windows.Forms.Label
	Friend WithEvents lblFile26 As System.Windows.Forms.Label
	Friend WithEvents lblFile1 As System.Windows.Forms.Label
	''' <summary>
	''' Holds the same 27 positions as the customer and file columns, with suffixes 0 to 26.
	''' </summary>
	Friend WithEvents lblRevision0 As System.Windows.Forms.Label
	Friend WithEvents lblRevision1 As System.Windows.Forms.Label
	Friend WithEvents lblRevision2 As System.Windows.Forms.Label
	Friend WithEvents lblRevision3 As System.Windows.Forms.Label
	Friend WithEvents lblRevision4 As System.Windows.Forms.Label
	Friend WithEvents lblRevision5 As System.Windows.Forms.Label
	Friend WithEvents lblRevision6 As System.Windows.Forms.Label
	Friend WithEvents lblRevision7 As System.Windows.Forms.Label
	Friend WithEvents lblRevision8 As System.Windows.Forms.Label
	Friend WithEvents lblRevision9 As System.Windows.Forms.Label
	Friend WithEvents lblRevision10 As System.Windows.Forms.Label
	Friend WithEvents lblRevision11 As System.Windows.Forms.Label
	Friend WithEvents lblRevision12 As System.Windows.Forms.Label
	Friend WithEvents lblRevision13 As System.Windows.Forms.Label
	Friend WithEvents lblRevision14 As System.Windows.Forms.Label
	Friend WithEvents lblRevision15 As System.Windows.Forms.Label
	Friend WithEvents lblRevision16 As System.Windows.Forms.Label
	Friend WithEvents lblRevision17 As System.Windows.Forms.Label
	Friend WithEvents lblRevision18 As System.Windows.Forms.Label
	Friend WithEvents lblRevision19 As System.Windows.Forms.Label
	Friend WithEvents lblRevision20 As System.Windows.Forms.Label
	Friend WithEvents lblRevision21 As System.Windows.Forms.Label
	Friend WithEvents lblRevision22 As System.Windows.Forms.Label
	Friend WithEvents lblRevision23 As System.Windows.Forms.Label
	Friend WithEvents lblRevision24 As System.Windows.Forms.Label
	Friend WithEvents lblRevision25 As System.Windows.Forms.Label
	Friend WithEvents lblRevision26 As System.Windows.Forms.Label
	''' <summary>
	''' Also 27 labels, suffixes 0 to 26, matching the other three columns.
	''' </summary>
	Friend WithEvents lblTower0 As System.Windows.Forms.Label
	Friend WithEvents lblTower1 As System.Windows.Forms.Label
	Friend WithEvents lblTower2 As System.Windows.Forms.Label
	Friend WithEvents lblTower3 As System.Windows.Forms.Label
	Friend WithEvents lblTower4 As System.Windows.Forms.Label
	Friend WithEvents lblTower5 As System.Windows.Forms.Label
	Friend WithEvents lblTower6 As System.Windows.Forms.Label
	Friend WithEvents lblTower7 As System.Windows.Forms.Label
	Friend WithEvents lblTower8 As System.Windows.Forms.Label
	Friend WithEvents lblTower9 As System.Windows.Forms.Label
	Friend WithEvents lblTower10 As System.Windows.Forms.Label
	Friend WithEvents lblTower11 As System.Windows.Forms.Label
	Friend WithEvents lblTower12 As System.Windows.Forms.Label
	Friend WithEvents lblTower13 As System.Windows.Forms.Label
	Friend WithEvents lblTower14 As System.Windows.Forms.Label
	Friend WithEvents lblTower15 As System.Windows.Forms.Label
	Friend WithEvents lblTower16 As System.Windows.Forms.Label
	Friend WithEvents lblTower17 As System.Windows.Forms.Label
	Friend WithEvents lblTower18 As System.Windows.Forms.Label
	Friend WithEvents lblTower19 As System.Windows.Forms.Label
	Friend WithEvents lblTower20 As System.Windows.Forms.Label
	Friend WithEvents lblTower21 As System.Windows.Forms.Label
	Friend WithEvents lblTower22 As System.Windows.Forms.Label
	Friend WithEvents lblTower23 As System.Windows.Forms.Label
	Friend WithEvents lblTower24 As System.Windows.Forms.Label
	Friend WithEvents lblTower25 As System.Windows.Forms.Label
	Friend WithEvents lblTower26 As System.Windows.Forms.Label
	''' <summary>
	''' Only seven case labels exist, with suffixes 0 to 6, so an index that is valid for the
	''' 27-label columns is not necessarily valid here; for example, there is no lblCase10.
	''' </summary>
	Friend WithEvents lblCase0 As System.Windows.Forms.Label
	Friend WithEvents lblCase1 As System.Windows.Forms.Label
	Friend WithEvents lblCase2 As System.Windows.Forms.Label
	Friend WithEvents lblCase3 As System.Windows.Forms.Label
	Friend WithEvents lblCase4 As System.Windows.Forms.Label
	Friend WithEvents lblCase5 As System.Windows.Forms.Label
	Friend WithEvents lblCase6 As System.Windows.Forms.Label
	''' <summary>
	''' MainMenu1 is public and not WithEvents. A Windows Forms MainMenu appears on a form only when
	''' it is assigned to the form's Menu property.
	''' </summary>
	Public MainMenu1 As System.Windows.Forms.MainMenu

#Region "Instance Factory"
	''REF: http://support.microsoft.com/kb/311365
	''' <summary>
	''' Used by VB6 Compatability Layer to implment the default instance and VB6 Form Factory in VB2005
	''' </summary>
	''' <remarks></remarks>
	Private Shared m_vb6FormDefInstance As frmQuotes
	''' <summary>
	''' Used to determine if the default instance is being intialized (circular initialization occurs because we are creating an instance of the Form within
	''' the Forms constructor which requires that an instance of the form exists (the default instance))
	''' </summary>
	''' <remarks>This variable is necessary to avoid infinite recursion during Form initalization, do not remove it!</remarks>
	Private Shared m_InitializingDefInstance As Boolean
#End Region
#Region "EventArgs"
	''Define events
	Public Event ExitObdeFen As ExitObdeFenEventHandler
	''' <summary>
	''' Each event uses its own delegate type. RaiseEvent with no subscribed handler does nothing,
	''' and subscribed handlers run one after another on the raising thread, in the order they were
	''' added, before RaiseEvent returns.
	''' </summary>
	Public Event TopClick As TopClickEventHandler
	Public Event ActivateHelp As ActivateHelpEventHandler
	Public Event LoadCase As LoadCaseEventHandler
	Public Event EnterNewCase As EnterNewCaseEventHandler
	Public Event SelectLine As SelectLineEventHandler
	Public Event DeleteItem As DeleteItemEventHandler
	''' <summary>
	''' A handler that throws stops the handlers after it from running, and the exception propagates
	''' to the code that raised the event.
	''' </summary>
	Public Event ScrollScreen As ScrollScreenEventHandler
	Public Event ImportSimFile As ImportSimFileEventHandler
	Public Event DisplaySelectionOptions As DisplaySelectionOptionsEventHandler
	Public Event ImportFile As ImportFileEventHandler
	Public Event ChangeDirectory As ChangeDirectoryEventHandler
	''' <summary>
	''' These are instance events, so a handler added with AddHandler to one form object is not
	''' called when a different instance of the form raises the same event.
	''' </summary>
	Public Event LoadAndRefreshQuotes As LoadAndRefreshQuotesEventHandler
	Public Event KeyAction As KeyActionEventHandler
	Public Event GetPreferences As GetPreferencesEventHandler

#End Region
End Class
End Namespace
