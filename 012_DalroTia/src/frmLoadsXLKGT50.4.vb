' Turns this form's menu items, buttons and window closing into events, so that listeners outside
' the form do the actual work. Each handler only raises an event with fixed numeric codes, and
' sometimes a string or a flag, taken from the delegate signatures declared here. The form keeps
' no state, and the handlers need no particular order. What each code means is left to whichever
' code subscribes to the events.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmLoadsXLKGT50
#Region "Interface definitions"

#Region "Event declarations"
	''' <summary>
	''' These delegates fix the argument lists of the events the form raises; most carry Short codes
	''' that listeners must interpret, so changing a signature breaks every subscriber.
	''' </summary>
	Public Delegate Sub ActivateHelpEventHandler(intCode As Short, intModuleID As Short)
	Public Delegate Sub ActivateMeshpadEventHandler()
	Public Delegate Sub ActivatePackingsEventHandler()
	''' <summary>
	''' The ReportDocument parameter comes from the Crystal Reports engine, which is why that
	''' namespace is imported.
	''' </summary>
	Public Delegate Sub ActivateReportEventHandler(intModuleID As Short, isPreview As Boolean, report As ReportDocument)
	Public Delegate Sub ActivateTraysEventHandler(isResultWindow As Boolean)
	Public Delegate Sub CalculateGasDensityEventHandler(intZoneIndex As Short)
	Public Delegate Sub CloseApplicationEventHandler(isExit As Boolean)
	Public Delegate Sub DisplayCommentEventHandler()
	Public Delegate Sub EditLoadsEventHandler(intCode As Short)
	Public Delegate Sub LoadFieldActionEventHandler(intActionCode As Short, intLoadFieldCode As Short, intIndex As Short, KeyCode As Short)
	Public Delegate Sub MenuClickEventHandler(intCode As Short, strTxt As String)
	Public Delegate Sub OptChangeEventHandler(intCode As Short, intNewValue As Short)
	Public Delegate Sub PrintReportEventHandler(intModuleID As Short, isPreview As Boolean)
	Public Delegate Sub SetCursorEventHandler(intIndex As Short)
	Public Delegate Sub UpdatePropertyEventHandler(intPropertyCode As Short, isPropertyValue As Boolean)
	Public Delegate Sub UpdateUnitsEventHandler(intCode As Short, strEqType As String)
#End Region

#End Region

#Region "Controls"

    ''' <summary>
    ''' The saved-file entry passes code 12 together with its position as the text "4", not as a
    ''' number.
    ''' </summary>
    Private Sub mnuSavedFile4_Click(sender As Object, e As EventArgs) Handles mnuSavedFile4.Click
        RaiseEvent MenuClick(12, "4")
    End Sub
	''' <summary>
	''' Exit raises the same CloseApplication(True) as closing the window, so listeners cannot tell
	''' the two apart.
	''' </summary>
	Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click
        RaiseEvent CloseApplication(True)
	End Sub

	''' <summary>
	''' Every help item passes module 28 and differs only in the first code; the license item uses
	''' module 6 instead.
	''' </summary>
	Private Sub mnuHelpContents_Click(sender As Object, e As EventArgs) Handles mnuHelpContents.Click
        RaiseEvent ActivateHelp(115, 28)
	End Sub

	Private Sub mnuHelpOffices_Click(sender As Object, e As EventArgs) Handles mnuHelpOffices.Click
        RaiseEvent ActivateHelp(117, 28)
	End Sub

	Private Sub mnuHelpAssistance_Click(sender As Object, e As EventArgs) Handles mnuHelpAssistance.Click
        RaiseEvent ActivateHelp(118, 28)
	End Sub

	Private Sub mnuSchool_Click(sender As Object, e As EventArgs) Handles mnuSchool.Click
        RaiseEvent ActivateHelp(242, 28)
	End Sub

	Private Sub mnuKGWebSite_Click(sender As Object, e As EventArgs) Handles mnuKGWebSite.Click
        RaiseEvent ActivateHelp(241, 28)
	End Sub

	Private Sub mnuHelpAbout_Click(sender As Object, e As EventArgs) Handles mnuHelpAbout.Click
        RaiseEvent ActivateHelp(116, 28)
	End Sub

	''' <summary>
	''' The four unit items differ only in their codes: 7 for English, 8 for metric, 10 for default
	''' and 9 for custom; each passes "PACK" as the equipment type.
	''' </summary>
	Private Sub mnuUnitsEnglish_Click(sender As Object, e As EventArgs) Handles mnuUnitsEnglish.Click
		RaiseEvent UpdateUnits(7, "PACK")
	End Sub

	Private Sub mnuUnitsMetric_Click(sender As Object, e As EventArgs) Handles mnuUnitsMetric.Click
		RaiseEvent UpdateUnits(8, "PACK")
	End Sub

	Private Sub mnuUnitsDefault_Click(sender As Object, e As EventArgs) Handles mnuUnitsDefault.Click
		RaiseEvent UpdateUnits(10, "PACK")
	End Sub

	Private Sub mnuUnitsCustom_Click(sender As Object, e As EventArgs) Handles mnuUnitsCustom.Click
		RaiseEvent UpdateUnits(9, "PACK")
	End Sub

	''' <summary>
	''' The CancelEventArgs is not passed on, so listeners cannot cancel the close through this
	''' event.
	''' </summary>
	Private Sub frmLoadingsKGT40_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        RaiseEvent CloseApplication(True)
	End Sub

	''' <summary>
	''' Both buttons send property code 24; True comes from the standard button and False from the
	''' actual button.
	''' </summary>
	Private Sub cmdStd_Click(sender As Object, e As EventArgs) Handles btnStd.Click
        RaiseEvent UpdateProperty(24, True)
	End Sub

	Private Sub cmdAct_Click(sender As Object, e As EventArgs) Handles btnAct.Click
        RaiseEvent UpdateProperty(24, False)
	End Sub
	
	Private Sub mnuLicense_Click(sender As Object, e As EventArgs) Handles mnuLicense.Click
        RaiseEvent ActivateHelp(162, 6)
	End Sub
#End Region

End Class
