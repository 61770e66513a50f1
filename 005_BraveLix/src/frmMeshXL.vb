' Declares the controls and custom events of a Windows Forms window: a tooltip, a title-bar text
' box, close and print buttons, warning and header labels, and sets of row controls whose names
' end in a digit. Fields declared WithEvents can have their events handled by methods with Handles
' clauses. Code holding a reference to the form can subscribe to its public events. The two Shared
' fields keep state for the type as a whole, not for each form instance.
#Region "frmMeshXL"
Partial Public Class frmMeshXL
    Inherits System.Windows.Forms.Form

#Region "Class-level Declarations"
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Without WithEvents, no Handles clause can bind to ToolTip1, so its events can only be wired
	''' with AddHandler.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtTitleBar As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Friend limits access to the same assembly, while the Public controls around it can be
    ''' reached by any code that holds the form.
    ''' </summary>
    Friend WithEvents cmdWClose As System.Windows.Forms.Button
    Public WithEvents lblWarning4 As System.Windows.Forms.Label
    Public WithEvents lblWarning1 As System.Windows.Forms.Label
    Public WithEvents lblWarning2 As System.Windows.Forms.Label
    Public WithEvents lblWarning0 As System.Windows.Forms.Label
	Public WithEvents lblWarning3 As System.Windows.Forms.Label
	Public WithEvents txtHeader0 As System.Windows.Forms.TextBox
	Public WithEvents txtHeader1 As System.Windows.Forms.TextBox
	Public WithEvents txtHeader2 As System.Windows.Forms.TextBox
	Friend WithEvents lblHeader0 As System.Windows.Forms.Label
	Friend WithEvents lblHeader1 As System.Windows.Forms.Label
	Friend WithEvents lblHeader2 As System.Windows.Forms.Label
	Friend WithEvents lblHeader3 As System.Windows.Forms.Label
	Friend WithEvents lblHeader4 As System.Windows.Forms.Label
	Friend WithEvents lblHeader5 As System.Windows.Forms.Label
	Friend WithEvents fraHeader As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Controls ending in 0 form one row: zone name, entrainment, percent entrainment, diameter,
    ''' description, a warning button, result labels and a panel.
    ''' </summary>
    Public WithEvents txtZoneName0 As System.Windows.Forms.TextBox
    Public WithEvents txtEntrainment0 As System.Windows.Forms.TextBox
    Public WithEvents txtPctEntrainment0 As System.Windows.Forms.TextBox
    Public WithEvents txtDiameter0 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription0 As System.Windows.Forms.TextBox
    Public WithEvents btnWarning0 As System.Windows.Forms.Button
	Public WithEvents lblPressureDrop0 As System.Windows.Forms.Label
    Public WithEvents lblKMax0 As System.Windows.Forms.Label
    Public WithEvents lblCFactor0 As System.Windows.Forms.Label
    Public WithEvents lblFFactor0 As System.Windows.Forms.Label
    Public WithEvents lblColumnID0 As System.Windows.Forms.Label
    Public WithEvents lblCategory0 As System.Windows.Forms.Label
    Public WithEvents pnlLoad0 As System.Windows.Forms.Panel
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
	''' <summary>
	''' This is the same row layout with suffix 4, declared in a different order from the suffix 0
	''' set.
	''' </summary>
	Public WithEvents txtEntrainment4 As System.Windows.Forms.TextBox
	Public WithEvents txtPctEntrainment4 As System.Windows.Forms.TextBox
	Public WithEvents txtDiameter4 As System.Windows.Forms.TextBox
	Public WithEvents txtDescription4 As System.Windows.Forms.TextBox
	Public WithEvents txtZoneName4 As System.Windows.Forms.TextBox
	Public WithEvents btnWarning4 As System.Windows.Forms.Button
	Public WithEvents lblPressureDrop4 As System.Windows.Forms.Label
	Public WithEvents lblKMax4 As System.Windows.Forms.Label
	Public WithEvents lblCFactor4 As System.Windows.Forms.Label
	Public WithEvents lblFFactor4 As System.Windows.Forms.Label
	Public WithEvents lblCategory4 As System.Windows.Forms.Label
	Public WithEvents lblColumnID4 As System.Windows.Forms.Label
	Public WithEvents pnlLoad4 As System.Windows.Forms.Panel
	''' <summary>
	''' Only the entrainment box of the suffix 3 row is declared here.
	''' </summary>
	Public WithEvents txtEntrainment3 As System.Windows.Forms.TextBox
	''' <summary>
	''' MainMenu is the older Windows Forms menu type; like ToolTip1, it lacks WithEvents.
	''' </summary>
	Public MainMenu1 As System.Windows.Forms.MainMenu

    ''' <summary>
    ''' Because it is Shared, one frmMeshXL reference is held for the whole type, and it starts as
    ''' Nothing.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmMeshXL
    ''' <summary>
    ''' This Shared flag starts as False and is shared by every instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
#End Region

#Region "Custom Events"
    ''' <summary>
    ''' Each event is typed by a named delegate, so handlers must match that delegate's signature;
    ''' raising an event with no subscribers does nothing.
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
    Public Event DisplayMeshType As DisplayMeshTypeEventHandler
    Public Event MenuClick As MenuClickEventHandler
	Public Event CloseApplication As CloseApplicationEventHandler
	Public Event PrintReport As PrintReportEventHandler
    Public Event ActivateTrays As ActivateTraysEventHandler
	Public Event ActivatePackings As ActivatePackingsEventHandler
    Public Event ActivateLoadings As ActivateLoadingsEventHandler
	Public Event CalculateArea As CalculateAreaEventHandler
    Public Event EraseMesh As EraseMeshEventHandler
    Public Event UpdateProperty As UpdatePropertyEventHandler

#End Region
End Class
#End Region
