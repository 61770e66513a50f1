' Declares the controls, menu, shared fields and public events of a Windows Forms window. The
' controls include a title box, close and print buttons, warning labels, header fields with a
' group box, and numbered sets of zone entry fields. Controls declared WithEvents can have their
' events bound through Handles clauses. The public events let whatever holds the form react to
' requests such as reports, printing, help, unit changes or closing, without the form referring to
' that listener.
Partial Public Class frmMesh
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' An IContainer groups components so that they can be disposed of together.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' ToolTip1 is not declared WithEvents, so Handles clauses cannot bind to its events.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents txtTitleBar As System.Windows.Forms.TextBox
	''' <summary>
	''' Friend limits access to the same assembly, unlike the Public controls around it.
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
	''' Each suffix number groups one set of zone fields, and set 4 repeats the same members.
	''' </summary>
	Public WithEvents txtZoneName0 As System.Windows.Forms.TextBox
	Public WithEvents txtEntrainment0 As System.Windows.Forms.TextBox
	Public WithEvents txtPctEntrainment0 As System.Windows.Forms.TextBox
	Public WithEvents txtDiameter0 As System.Windows.Forms.TextBox
	Public WithEvents txtDescription0 As System.Windows.Forms.TextBox
	Public WithEvents btnWarning0 As System.Windows.Forms.Button
	Public WithEvents lblDropletSize0 As System.Windows.Forms.Label
	Public WithEvents lblKMax0 As System.Windows.Forms.Label
	Public WithEvents lblCFactor0 As System.Windows.Forms.Label
	Public WithEvents lblFFactor0 As System.Windows.Forms.Label
	Public WithEvents lblColumnID0 As System.Windows.Forms.Label
	Public WithEvents lblCategory0 As System.Windows.Forms.Label
	Public WithEvents pnlLoad0 As System.Windows.Forms.Panel
	Friend WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents txtEntrainment4 As System.Windows.Forms.TextBox
	Public WithEvents txtPctEntrainment4 As System.Windows.Forms.TextBox
	Public WithEvents txtDiameter4 As System.Windows.Forms.TextBox
	Public WithEvents txtDescription4 As System.Windows.Forms.TextBox
	Public WithEvents txtZoneName4 As System.Windows.Forms.TextBox
	Public WithEvents btnWarning4 As System.Windows.Forms.Button
	Public WithEvents lblDropletSize4 As System.Windows.Forms.Label
	Public WithEvents lblKMax4 As System.Windows.Forms.Label
	Public WithEvents lblCFactor4 As System.Windows.Forms.Label
	Public WithEvents lblFFactor4 As System.Windows.Forms.Label
	Public WithEvents lblCategory4 As System.Windows.Forms.Label
	Public WithEvents lblColumnID4 As System.Windows.Forms.Label
	Public WithEvents pnlLoad4 As System.Windows.Forms.Panel
	''' <summary>
	''' Of set 3, only the entrainment box is declared here.
	''' </summary>
	Public WithEvents txtEntrainment3 As System.Windows.Forms.TextBox
	''' <summary>
	''' The MainMenu itself has no WithEvents, while its items below do, so item clicks can still be
	''' handled.
	''' </summary>
	Public MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuLicense As System.Windows.Forms.MenuItem

	''' <summary>
	''' Shared fields belong to the type, so every instance of the form sees the same single value.
	''' </summary>
	Private Shared m_vb6FormDefInstance As frmMesh
	Private Shared m_InitializingDefInstance As Boolean

	''' <summary>
	''' Each event's handler signature comes from its delegate type, and RaiseEvent with no
	''' subscribers does nothing.
	''' </summary>
	Public Event ActivateReport As ActivateReportEventHandler
	Public Event OptChange As OptChangeEventHandler
	Public Event UpdateUnits As UpdateUnitsEventHandler
	Public Event ActivateHelp As ActivateHelpEventHandler

	Public Event DisplayComment As DisplayCommentEventHandler
	Public Event DisplayEfficiency As DisplayEfficiencyEventHandler

	Public Event DisplayWarning As DisplayWarningEventHandler
	Public Event SetCursor As SetCursorEventHandler
	Public Event LoadFieldAction As LoadFieldActionEventHandler
	Public Event DisplayMeshType As DisplayMeshTypeEventHandler
	Public Event MenuClick As MenuClickEventHandler
	Public Event CloseApplication As CloseApplicationEventHandler
	Public Event PrintReport As PrintReportEventHandler
	Public Event ActivateTrays As ActivateTraysEventHandler
	Public Event ActivatePackings As ActivatePackingsEventHandler
	Public Event ActivateLoadings As ActivateLoadingsEventHandler

	''' <summary>
	''' These events follow the same pattern, so subscribers must match each named delegate type.
	''' </summary>
	Public Event CalculateArea As CalculateAreaEventHandler
	Public Event EraseMesh As EraseMeshEventHandler
	Public Event TestDLL As TestDLLEventHandler
	Public Event UpdateProperty As UpdatePropertyEventHandler

End Class
