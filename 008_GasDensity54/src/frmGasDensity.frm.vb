Partial Public Class frmGasDensity
	Inherits System.Windows.Forms.Form

#Region "Events"
	'**************************************************************************************************
	'	Description			:	Show Help
	'	Parameters			:	intCode					Help File Identifier
	'**************************************************************************************************
	Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short)
	'**************************************************************************************************
	'	Description			:	Close Gas Density Module And Clean Up
	'	Parameters			:	None
	'**************************************************************************************************
	Public Delegate Sub CloseGasDensModuleEventHandler()
	'**************************************************************************************************
	'	Description			:	Delete Gas Button Was Clicked
	'	Parameters			:	None
	'**************************************************************************************************
	Public Delegate Sub DeleteGasEventHandler()
	'**************************************************************************************************
	'	Description			:	Manage Events on frmGasDensity
	'	Parameters			:	intActionCode			(I)	KeyPress/KeyUp/LostFocus
	'							intFieldCode			(I)	Accelerator of Field
	'							intIndex				(I)	Index of Control
	'							KeyCode					(I) The Pressed Key Code
	'**************************************************************************************************
	Public Delegate Sub InputFieldActionEventHandler(ByVal intActionCode As Short, ByVal intFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
	'**************************************************************************************************
	'	Description			:	Execute Menu Selection
	'	Parameters			:	intCode					Menu Item Index
	'							strTxt					Menu Item Text
	'**************************************************************************************************
	Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
	'**************************************************************************************************
	'	Description			:	An Option Button Has Been Selected
	'	Parameters			:	intCode					Control Index
	'							intNewValue				New Value
	'**************************************************************************************************
	Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
	'**************************************************************************************************
	'	Description			:	Print or Preview the Report
	'	Parameters			:	isPreview				True to Preview
	'***********************************************************************************************
	Public Delegate Sub PrintGasDensReportEventHandler(ByVal isPreview As Boolean)
	'**************************************************************************************************
	'	Description		:	SelectionChange Event Is Raised When The User Makes A Selection
	'	Parameters		:	intCode					Control Index
	'						intNewValue				New Value
	'**************************************************************************************************
	Public Delegate Sub SelectionChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
	'**************************************************************************************************
	'	Description			:	Set Current User Gas Values and Update Form Values
	'	Parameters			:	intIndex				Index To The User Gas File
	'**************************************************************************************************
	Public Delegate Sub SetGasIndexEventHandler(ByVal intIndex As Short, ByVal isRightButton As Boolean)
	'**************************************************************************************************
	'	Description			:	Set User Gas Values and Update Form Display Values
	'	Parameters			:	None
	'**************************************************************************************************
	Public Delegate Sub SetUserGasEventHandler()
	'**************************************************************************************************
	'	Description			:	Updates the Units According to the Code and Sets the Labels and Focus
	'	Parameters			:	intCode		Code Value Denoting Which Units To Change To
	'**************************************************************************************************
	Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short)
#End Region

#Region "Menu Event Procedures"

	''' <summary>
	''' RaiseEvent does nothing when no handler is attached, so every menu item and option on this
	''' form stays inert until the controlling module subscribes to its events.
	''' </summary>
	Private Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click
		' True requests a preview and False a printout, matching the isPreview parameter of
		' PrintGasDensReportEventHandler.
		RaiseEvent PrintGasDensReport(True)
	End Sub

	Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
		RaiseEvent PrintGasDensReport(False)
	End Sub

	Private Sub mnuUnitsMetric_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsMetric.Click
		' Each units menu item sends its own fixed code (English 7, Metric 8, Custom 9, Default
		' 10). The UpdateUnits handler must recognise these exact values, so renumbering one side
		' alone breaks the match.
		RaiseEvent UpdateUnits(8)
	End Sub

	Private Sub mnuUnitsEnglish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsEnglish.Click
		RaiseEvent UpdateUnits(7)
	End Sub

	Private Sub mnuUnitsCustom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsCustom.Click
		RaiseEvent UpdateUnits(9)
	End Sub

	Private Sub mnuUnitsDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsDefault.Click
		RaiseEvent UpdateUnits(10)
	End Sub
#End Region

#Region "Option Button Control Array Event Procedures"

	''' <summary>
	''' CheckedChanged fires both when this button becomes checked and when it is cleared. Checked
	''' is tested here, so OptChange is raised only when this button becomes checked, with the value 1.
	''' </summary>
	Private Sub optTotalRates_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTotalRates.CheckedChanged
		' 104 is the control index shared by both rate options; only the second argument, 1 for
		' total rates and 0 for dry rates, tells the receiver which option raised the event.
		If optTotalRates.Checked Then
			RaiseEvent OptChange(104, 1)
		End If
	End Sub

	''' <summary>
	''' As for optTotalRates, OptChange is raised only when this button becomes checked, with the
	''' value 0.
	''' </summary>
	Private Sub optDryRates_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDryRates.CheckedChanged
		If optDryRates.Checked Then
			RaiseEvent OptChange(104, 0)
		End If
	End Sub
#End Region

#Region "Help Event Procedures"

	Private Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
		' Help identifiers are fixed per menu item and do not follow menu order (About sends 116,
		' Offices 117, Assistance 118). The ActivateHelp handler must accept each of these codes.
		RaiseEvent ActivateHelp(115)
	End Sub

	Private Sub mnuHelpOffices_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpOffices.Click
		RaiseEvent ActivateHelp(117)
	End Sub

	Private Sub mnuHelpAssistance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAssistance.Click
		RaiseEvent ActivateHelp(118)
	End Sub

	Private Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
		RaiseEvent ActivateHelp(116)
	End Sub

	Private Sub mnuSchool_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSchool.Click
		RaiseEvent ActivateHelp(242)
	End Sub

	Private Sub mnuKGWebSite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuKGWebSite.Click
		RaiseEvent ActivateHelp(241)
	End Sub

	Private Sub mnuLicense_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLicense.Click
		RaiseEvent ActivateHelp(162)
	End Sub
#End Region

End Class  'frmGasDensity
