' Turns each control and menu click on this results form into a RaiseEvent that carries numeric
' codes, so the form does no work itself and whoever handles the events does it. The five
' tray-number text boxes share one handler per event and identify themselves through their Tag,
' which becomes the index argument. Closing through cmdClose or mnuExit only hides the form and
' then raises ActivateTrays, while a real close raises EraseResults. The delegate types at the end
' give the parameter lists, by name matching the events raised here.
Partial Public Class frmTrayResults
	Inherits System.Windows.Forms.Form

	'Menu item calls

	Private Sub TrayNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrayNumber1.Enter, _
		txtTrayNumber2.Enter, txtTrayNumber3.Enter, txtTrayNumber4.Enter, txtTrayNumber0.Enter
		' The Tag of each tray-number box must hold a numeric string, because CShort throws on
		' text that cannot convert to Short.
		RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
	End Sub
	Private Sub TrayNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
		Handles txtTrayNumber1.KeyPress, txtTrayNumber2.KeyPress, txtTrayNumber3.KeyPress, txtTrayNumber4.KeyPress, txtTrayNumber0.KeyPress
		' Asc gives the character code of the typed key, so typing "5" passes 53.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' The first argument tells apart the three kinds of input from the same boxes (72 key
		' press, 73 key down, 71 leave), while 92 is shared by all three.
		RaiseEvent LoadFieldAction(72, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
	End Sub

	Private Sub TrayNumber_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) _
		Handles txtTrayNumber1.KeyDown, txtTrayNumber2.KeyDown, txtTrayNumber3.KeyDown, txtTrayNumber4.KeyDown, txtTrayNumber0.KeyDown
		' KeyCode carries the key without modifier flags, so Enter gives 13, which fits in a
		' Short.
		Dim KeyCode As Short = eventArgs.KeyCode
		RaiseEvent LoadFieldAction(73, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub

	Private Sub TrayNumber_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
		Handles txtTrayNumber1.Leave, txtTrayNumber2.Leave, txtTrayNumber3.Leave, txtTrayNumber4.Leave, txtTrayNumber0.Leave
		' Leaving a box involves no key, so 0 fills the key-code slot.
		RaiseEvent LoadFieldAction(71, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub

	Private Sub btnDes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDes.Click
		' The three buttons differ only in the code (104, 105, 106), and each passes 0 as the new
		' value.
		RaiseEvent OptChange(104, 0)
	End Sub
	Private Sub btnMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.Click
		RaiseEvent OptChange(105, 0)
	End Sub
	Private Sub btnMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMax.Click
		RaiseEvent OptChange(106, 0)
	End Sub

	Private Sub mnuUnitsEnglish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsEnglish.Click
		RaiseEvent UpdateUnits(7, "TRAY") 'English
	End Sub

	Private Sub mnuUnitsMetric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsMetric.Click
		RaiseEvent UpdateUnits(8, "TRAY") 'Metric
	End Sub

	Private Sub mnuUnitsDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsDefault.Click
		' The unit codes do not follow menu order: Default sends 10 while Custom sends 9.
		RaiseEvent UpdateUnits(10, "TRAY") 'Default
	End Sub

	Private Sub mnuUnitsCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsCustom.Click
		RaiseEvent UpdateUnits(9, "TRAY") 'Custom
	End Sub

	Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
		' Every help item on this form passes 26 as the module ID and differs only in the first
		' code.
		RaiseEvent ActivateHelp(115, 26)
	End Sub
	Private Sub mnuHelpOffices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpOffices.Click
		RaiseEvent ActivateHelp(117, 26)
	End Sub
	Private Sub mnuHelpAssistance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAssistance.Click
		RaiseEvent ActivateHelp(118, 26)
	End Sub
	Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
		RaiseEvent ActivateHelp(116, 26)
	End Sub

	Private Sub cmdRegimes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRegimes.Click
		RaiseEvent DisplayPicture(3)
	End Sub
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		' Hide keeps the form instance and its displayed results, and ActivateTrays is raised only
		' after the form is out of view.
		Me.Hide()
		RaiseEvent ActivateTrays()
	End Sub
	Private Sub btnWarning_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
		Handles btnWarning0.Click, btnWarning1.Click, btnWarning2.Click, btnWarning3.Click, btnWarning4.Click
		' As with the tray-number boxes, each warning button's Tag must convert to Short and
		' becomes the warning index.
		RaiseEvent DisplayWarning(CShort(CType(eventSender, System.Windows.Forms.Button).Tag)) 'Warning numbers
	End Sub
	Private Sub cmdWClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWClose.Click
		' This only hides the warning panel and raises no event.
		fraWarn.Visible = False
	End Sub

	Private Sub frmCVTrayRes_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Pins the form to the top of the screen, 36 pixels in from the left, each time it loads.
		Me.Top = 0
		Me.Left = 36
	End Sub

	Private Sub frmCVTrayRes_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		' Closing does not fire on Hide, so results are erased only when the form is really
		' closed, not when cmdClose or mnuExit hides it.
		RaiseEvent EraseResults()
	End Sub

	Private Sub btnTriton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriton.Click
		' The three result buttons send type codes 6, 3 and 4.
		RaiseEvent SelectHPTResult(6)
	End Sub

	Private Sub btnSF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSF.Click
		RaiseEvent SelectHPTResult(3)
	End Sub

	Private Sub btnUF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUF.Click
		RaiseEvent SelectHPTResult(4)
	End Sub

	Private Sub cmdComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComment.Click
		RaiseEvent DisplayComment()
	End Sub

	Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
		' This does the same as cmdClose, so the menu and the button leave the same state.
		Me.Hide()
		RaiseEvent ActivateTrays()
	End Sub

	Private Sub mnuLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicense.Click
		' These items reuse module ID 26 like the other help entries.
		RaiseEvent ActivateHelp(162, 26)
	End Sub
	Private Sub mnuSchool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSchool.Click
		RaiseEvent ActivateHelp(242, 26)
	End Sub
	Private Sub mnuKGWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKGWebSite.Click
		RaiseEvent ActivateHelp(241, 26)
	End Sub

	Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short, ByVal intModuleID As Short)
	Public Delegate Sub ActivateLoadingsEventHandler()
	Public Delegate Sub ActivateMeshpadEventHandler()
	Public Delegate Sub ActivatePackingsEventHandler()
	Public Delegate Sub ActivateReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean, ByVal report As CrystalDecisions.CrystalReports.Engine.ReportDocument)
	Public Delegate Sub ActivateTraysEventHandler()
	Public Delegate Sub CloseApplicationEventHandler(ByVal isExit As Boolean)
	Public Delegate Sub DisplayCommentEventHandler()
	Public Delegate Sub DisplayPictureEventHandler(ByVal intPictureIndex As Short)
	Public Delegate Sub DisplayWarningEventHandler(ByVal intIndex As Short)
	Public Delegate Sub EraseResultsEventHandler()
	''' <summary>
	''' The order is action code, field code, box index and key code, matching the arguments of the
	''' tray-number handlers.
	''' </summary>
	Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, _
								 ByVal intIndex As Short, ByVal KeyCode As Short)
	Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
	Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
	Public Delegate Sub PrintReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
	Public Delegate Sub SelectHPTResultEventHandler(ByVal intType As Short)
	Public Delegate Sub SetCursorEventHandler(ByVal intIndex As Short)
	Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short, ByVal strEqType As String)
End Class
