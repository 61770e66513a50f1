' Declares the controls, menus and events of a Windows Forms form, with no methods of its own.
' Most controls come in groups of text boxes, labels or buttons whose names end in an index from 0
' to 4, and that index matches the ColumnID0 to ColumnID4 labels. Controls are held in Friend
' WithEvents fields so that methods marked with Handles can bind to their events. The sixteen
' public events let any object that holds a reference to the form subscribe and react. Two shared
' fields keep one class-wide instance reference and a Boolean flag.
Partial Public Class frmLoadsKGT50
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Public and declared without WithEvents, so other classes and other assemblies can reach it,
   ''' but no Handles clause can bind to its events; subscribing needs AddHandler.
   ''' </summary>
   Public ToolTip1 As System.Windows.Forms.ToolTip
   ''' <summary>
   ''' An IContainer can track the components added to it so that they can all be disposed together
   ''' with the form.
   ''' </summary>
   Private components As System.ComponentModel.IContainer
   ''' <summary>
   ''' WithEvents lets a method marked Handles txtSystemFactor.SomeEvent bind to this field.
   ''' Assigning a new control to the field detaches those handlers from the old control and
   ''' attaches them to the new one. Friend limits access to this assembly.
   ''' </summary>
   Friend WithEvents txtSystemFactor As System.Windows.Forms.TextBox
   ''' <summary>
   ''' The suffixes 0 to 4 repeat across the tray number, description, zone name, liquid property
   ''' and min/max groups, so one index picks the same position in every group. Adding or removing a
   ''' position means touching every group that shares the suffix.
   ''' </summary>
   Friend WithEvents txtTrayNumber4 As System.Windows.Forms.TextBox
   Friend WithEvents txtTrayNumber3 As System.Windows.Forms.TextBox
   Friend WithEvents txtTrayNumber2 As System.Windows.Forms.TextBox
   Friend WithEvents txtTrayNumber1 As System.Windows.Forms.TextBox
   Friend WithEvents txtTrayNumber0 As System.Windows.Forms.TextBox
   Friend WithEvents txtDescription4 As System.Windows.Forms.TextBox
   Friend WithEvents txtDescription3 As System.Windows.Forms.TextBox
   Friend WithEvents txtDescription2 As System.Windows.Forms.TextBox
   Friend WithEvents txtDescription1 As System.Windows.Forms.TextBox
   Friend WithEvents txtDescription0 As System.Windows.Forms.TextBox
   Friend WithEvents txtZoneName4 As System.Windows.Forms.TextBox
   Friend WithEvents txtZoneName3 As System.Windows.Forms.TextBox
   Friend WithEvents txtZoneName2 As System.Windows.Forms.TextBox
   Friend WithEvents txtZoneName1 As System.Windows.Forms.TextBox
   Friend WithEvents txtZoneName0 As System.Windows.Forms.TextBox
   ''' <summary>
   ''' cmdClose and cmdWClose are separate controls, so each needs its own handler or its own entry
   ''' in a shared Handles list.
   ''' </summary>
   Friend WithEvents cmdClose As System.Windows.Forms.Button
   Friend WithEvents cmdWClose As System.Windows.Forms.Button
   Friend WithEvents txtTitleBar As System.Windows.Forms.TextBox
   ''' <summary>
   ''' lblWarning runs only from 0 to 3, while btnWarning runs from 0 to 4, so a loop that walks
   ''' both by the same index cannot assume equal counts.
   ''' </summary>
   Friend WithEvents lblWarning3 As System.Windows.Forms.Label
   Friend WithEvents lblWarning0 As System.Windows.Forms.Label
   Friend WithEvents lblWarning2 As System.Windows.Forms.Label
   Friend WithEvents lblWarning1 As System.Windows.Forms.Label
   ''' <summary>
   ''' Controls placed in a GroupBox are its children, so hiding, disabling or moving the box does
   ''' the same to everything inside it.
   ''' </summary>
   Friend WithEvents fraWarn As System.Windows.Forms.GroupBox
   ''' <summary>
   ''' Only indexes 1 to 3 of txtLoadInfo are declared here; txtLoadInfo0 and txtLoadInfo4 are
   ''' declared further down, so all five exist even though they are split apart.
   ''' </summary>
   Friend WithEvents txtLoadInfo3 As System.Windows.Forms.TextBox
   Friend WithEvents txtLoadInfo2 As System.Windows.Forms.TextBox
   Friend WithEvents txtLoadInfo1 As System.Windows.Forms.TextBox
   Friend WithEvents cmdPacking As System.Windows.Forms.Button
   Friend WithEvents cmdTrays As System.Windows.Forms.Button
   Friend WithEvents btnWarning4 As System.Windows.Forms.Button
   Friend WithEvents btnWarning3 As System.Windows.Forms.Button
   Friend WithEvents btnWarning2 As System.Windows.Forms.Button
   Friend WithEvents btnWarning1 As System.Windows.Forms.Button
   Friend WithEvents btnWarning0 As System.Windows.Forms.Button
   Friend WithEvents txtLiqViscosity4 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqViscosity3 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqViscosity2 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqViscosity1 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqViscosity0 As System.Windows.Forms.TextBox
   Friend WithEvents txtSurfTension4 As System.Windows.Forms.TextBox
   Friend WithEvents txtSurfTension3 As System.Windows.Forms.TextBox
   Friend WithEvents txtSurfTension2 As System.Windows.Forms.TextBox
   Friend WithEvents txtSurfTension1 As System.Windows.Forms.TextBox
   Friend WithEvents txtSurfTension0 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqVolRate4 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqVolRate3 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqVolRate2 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqVolRate1 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqVolRate0 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqDensity4 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqDensity3 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqDensity2 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqDensity1 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqDensity0 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqMassRate4 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqMassRate3 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqMassRate2 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqMassRate1 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqMassRate0 As System.Windows.Forms.TextBox
   ''' <summary>
   ''' The lblUnits numbers are not contiguous (3 to 8, then 11), so code must not build these names
   ''' by counting upward from one value.
   ''' </summary>
   Friend WithEvents lblUnits11 As System.Windows.Forms.Label
   Friend WithEvents lblUnits7 As System.Windows.Forms.Label
   Friend WithEvents lblUnits8 As System.Windows.Forms.Label
   ''' <summary>
   ''' The lblLineName suffixes also skip values (0 to 6, then 12 and 13), and the same gap caution
   ''' applies.
   ''' </summary>
   Friend WithEvents lblLineName6 As System.Windows.Forms.Label
   Friend WithEvents lblLineName5 As System.Windows.Forms.Label
   Friend WithEvents lblLineName4 As System.Windows.Forms.Label
   Friend WithEvents lblLineName3 As System.Windows.Forms.Label
   Friend WithEvents lblUnits3 As System.Windows.Forms.Label
   Friend WithEvents lblUnits4 As System.Windows.Forms.Label
   Friend WithEvents lblUnits5 As System.Windows.Forms.Label
   Friend WithEvents lblUnits6 As System.Windows.Forms.Label
   Friend WithEvents fraVapor As System.Windows.Forms.GroupBox
   Friend WithEvents txtHeader2 As System.Windows.Forms.TextBox
   Friend WithEvents txtHeader1 As System.Windows.Forms.TextBox
   Friend WithEvents txtHeader0 As System.Windows.Forms.TextBox
   Friend WithEvents lblHeader5 As System.Windows.Forms.Label
   Friend WithEvents lblHeader4 As System.Windows.Forms.Label
   Friend WithEvents lblHeader3 As System.Windows.Forms.Label
   Friend WithEvents fraHeader As System.Windows.Forms.GroupBox
   Friend WithEvents cmdComment As System.Windows.Forms.Button
   ''' <summary>
   ''' This completes the txtLoadInfo set started above with indexes 1 to 3.
   ''' </summary>
   Friend WithEvents txtLoadInfo0 As System.Windows.Forms.TextBox
   Friend WithEvents txtLoadInfo4 As System.Windows.Forms.TextBox
   Friend WithEvents lblLineName13 As System.Windows.Forms.Label
   Friend WithEvents lblLineName12 As System.Windows.Forms.Label
   Friend WithEvents lblLineName2 As System.Windows.Forms.Label
   Friend WithEvents lblLineName1 As System.Windows.Forms.Label
   ''' <summary>
   ''' Five column labels, one for each index position shared by the suffixed control groups.
   ''' </summary>
   Friend WithEvents ColumnID4 As System.Windows.Forms.Label
   Friend WithEvents ColumnID3 As System.Windows.Forms.Label
   Friend WithEvents ColumnID2 As System.Windows.Forms.Label
   Friend WithEvents ColumnID1 As System.Windows.Forms.Label
   Friend WithEvents ColumnID0 As System.Windows.Forms.Label
   Friend WithEvents lblLineName0 As System.Windows.Forms.Label
   ''' <summary>
   ''' The numbering of these menu items has gaps (2, 4, 7, 11, 16). MenuItem belongs to the older
   ''' MainMenu model rather than MenuStrip, so any item added to these menus must also be a
   ''' MenuItem.
   ''' </summary>
   Friend WithEvents _mnuFile_2 As System.Windows.Forms.MenuItem
   Friend WithEvents _mnuFile_4 As System.Windows.Forms.MenuItem
   Friend WithEvents _mnuFile_7 As System.Windows.Forms.MenuItem
   Friend WithEvents _mnuFile_11 As System.Windows.Forms.MenuItem
   Friend WithEvents _mnuFile_16 As System.Windows.Forms.MenuItem
   Friend WithEvents mnuFileMain As System.Windows.Forms.MenuItem
   Friend WithEvents mnuEditMain As System.Windows.Forms.MenuItem
   Friend WithEvents _mnuUnits_4 As System.Windows.Forms.MenuItem
   Friend WithEvents mnuUnitsMain As System.Windows.Forms.MenuItem
   Friend WithEvents _mnuWindow_2 As System.Windows.Forms.MenuItem
   Friend WithEvents _mnuHelp_2 As System.Windows.Forms.MenuItem
   Friend WithEvents _mnuHelp_5 As System.Windows.Forms.MenuItem
   Friend WithEvents mnuHelpMain As System.Windows.Forms.MenuItem
   ''' <summary>
   ''' Public and without WithEvents; a MainMenu only appears on the form once it is assigned to the
   ''' form's Menu property.
   ''' </summary>
   Public MainMenu1 As System.Windows.Forms.MainMenu
   Friend WithEvents lblHeader0 As System.Windows.Forms.Label
   Friend WithEvents lblHeader1 As System.Windows.Forms.Label
   Friend WithEvents lblHeader2 As System.Windows.Forms.Label
   Friend WithEvents lblDate As System.Windows.Forms.Label
   ''' <summary>
   ''' These generic labels carry no index that ties them to the 0 to 4 column groups.
   ''' </summary>
   Friend WithEvents Label1 As System.Windows.Forms.Label
   Friend WithEvents Label2 As System.Windows.Forms.Label
   Friend WithEvents Label3 As System.Windows.Forms.Label
   Friend WithEvents Label4 As System.Windows.Forms.Label
   Friend WithEvents Label5 As System.Windows.Forms.Label
   Friend WithEvents Label6 As System.Windows.Forms.Label
   Friend WithEvents Label7 As System.Windows.Forms.Label
   Friend WithEvents Label8 As System.Windows.Forms.Label
   ''' <summary>
   ''' The liquid and vapor min and max groups follow the same 0 to 4 indexing, so each column has
   ''' one value per bound.
   ''' </summary>
   Friend WithEvents txtLiqMax4 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqMax3 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqMax2 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqMax1 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqMax0 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqMin4 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqMin3 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqMin2 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqMin1 As System.Windows.Forms.TextBox
   Friend WithEvents txtLiqMin0 As System.Windows.Forms.TextBox
   Friend WithEvents txtVapMax4 As System.Windows.Forms.TextBox
   Friend WithEvents txtVapMax3 As System.Windows.Forms.TextBox
   Friend WithEvents txtVapMax2 As System.Windows.Forms.TextBox
   Friend WithEvents txtVapMax1 As System.Windows.Forms.TextBox
   Friend WithEvents txtVapMax0 As System.Windows.Forms.TextBox
   Friend WithEvents txtVapMin4 As System.Windows.Forms.TextBox
   Friend WithEvents txtVapMin3 As System.Windows.Forms.TextBox
   Friend WithEvents txtVapMin2 As System.Windows.Forms.TextBox
   Friend WithEvents txtVapMin1 As System.Windows.Forms.TextBox
   Friend WithEvents txtVapMin0 As System.Windows.Forms.TextBox
   Friend WithEvents txtHeader4 As System.Windows.Forms.TextBox
   Friend WithEvents txtHeader3 As System.Windows.Forms.TextBox
   ''' <summary>
   ''' These named menu items sit alongside the numbered _mnu items, so both naming styles have to
   ''' be checked when locating a menu command.
   ''' </summary>
   Friend WithEvents mnuCopyLoads As System.Windows.Forms.MenuItem
   Friend WithEvents mnuDeleteLoads As System.Windows.Forms.MenuItem
   Friend WithEvents mnuNewCase As System.Windows.Forms.MenuItem
   Friend WithEvents mnuOpenCase As System.Windows.Forms.MenuItem
   Friend WithEvents mnuSaveCaseAs As System.Windows.Forms.MenuItem
   Friend WithEvents mnuPrintPreview As System.Windows.Forms.MenuItem
   Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
   Friend WithEvents mnuUnitsEnglish As System.Windows.Forms.MenuItem
   Friend WithEvents mnuUnitsMetric As System.Windows.Forms.MenuItem
   Friend WithEvents mnuUnitsDefault As System.Windows.Forms.MenuItem
   Friend WithEvents mnuUnitsCustom As System.Windows.Forms.MenuItem
   Friend WithEvents mnuWindowTrayDesign As System.Windows.Forms.MenuItem
   Friend WithEvents mnuWindowPacking As System.Windows.Forms.MenuItem
   Friend WithEvents fraMinMax As System.Windows.Forms.GroupBox
   ''' <summary>
   ''' Three separate buttons, each with its own Click event, so a shared action needs either a
   ''' Handles list that names all three or one handler per button.
   ''' </summary>
   Friend WithEvents btnMax As System.Windows.Forms.Button
   Friend WithEvents btnDes As System.Windows.Forms.Button
   Friend WithEvents btnMin As System.Windows.Forms.Button
   Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
   Friend WithEvents mnuPreviewPacking As System.Windows.Forms.MenuItem

   ''' <summary>
   ''' Shared, so a single reference is held for the whole class however many forms are created. It
   ''' stays Nothing until something assigns it.
   ''' </summary>
   Private Shared m_vb6FormDefInstance As frmLoadsKGT50
   ''' <summary>
   ''' A shared Boolean, False by default, held once for the class rather than once per form.
   ''' </summary>
   Private Shared m_InitializingDefInstance As Boolean

#Region "   Events"

   ''' <summary>
   ''' Each event is typed by its own delegate, so a handler must match that delegate's signature.
   ''' Raising an event that has no subscribers does nothing and throws nothing.
   ''' </summary>
   Public Event ActivateReport As ActivateReportEventHandler
   Public Event ActivatePackings As ActivatePackingsEventHandler
   Public Event ActivateTrays As ActivateTraysEventHandler
   Public Event ActivateMeshpad As ActivateMeshpadEventHandler
   Public Event DisplayComment As DisplayCommentEventHandler
   Public Event CalculateGasDensity As CalculateGasDensityEventHandler
   Public Event ActivateHelp As ActivateHelpEventHandler
   Public Event EditLoads As EditLoadsEventHandler
   Public Event CloseApplication As CloseApplicationEventHandler
   Public Event OptChange As OptChangeEventHandler
   Public Event MenuClick As MenuClickEventHandler
   Public Event SetCursor As SetCursorEventHandler
   Public Event LoadFieldAction As LoadFieldActionEventHandler
   Public Event PrintReport As PrintReportEventHandler
   Public Event UpdateUnits As UpdateUnitsEventHandler
   ''' <summary>
   ''' The last of the sixteen public events. Handlers run on the thread that raises the event,
   ''' which for a form is normally the UI thread.
   ''' </summary>
   Public Event UpdateProperty As UpdatePropertyEventHandler

#End Region

End Class
