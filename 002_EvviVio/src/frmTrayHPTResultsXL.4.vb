' Shows a results window whose controls mostly pass user actions to the owner by raising events,
' with 27 as the module ID for help and printing. The form itself only places itself on load and
' shows or hides the warning panel. Close and Exit hide it and raise ActivateTrays, so the
' instance stays available. A real close raises EraseResults instead. Option Strict Off allows the
' late-bound Tag arithmetic and Checked lookup on the untyped sender below.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class frmTrayHPTResultsXL
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Signatures of the events this form raises; codes and module IDs travel as Short values.
	''' </summary>
	Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short, ByVal intModuleID As Short)
	Public Delegate Sub ActivateLoadingsEventHandler()
	Public Delegate Sub ActivatePackingsEventHandler()
	Public Delegate Sub ActivateReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean, ByVal report As CrystalDecisions.CrystalReports.Engine.ReportDocument)
	Public Delegate Sub ActivateTraysEventHandler()
	Public Delegate Sub CloseApplicationEventHandler(ByVal isExit As Boolean)
	Public Delegate Sub DisplayPictureEventHandler(ByVal intPictureIndex As Short)
	Public Delegate Sub EraseResultsEventHandler()
	Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
	Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
	Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
	Public Delegate Sub PrintReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
	Public Delegate Sub SelectHPTResultEventHandler(ByVal intType As Short)
	Public Delegate Sub SetCursorEventHandler(ByVal intIndex As Short)
	Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short, ByVal strEqType As String)
		
	Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
		RaiseEvent ActivateHelp(116, 27)
	End Sub
	
	
	Private Sub cmdPrintRep_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintRep.Click
		RaiseEvent PrintReport(27, False)
	End Sub
	
	
	''' <summary>
	''' One handler serves all five warning buttons; each button's Tag holds a zero-based load
	''' index.
	''' </summary>
	Private Sub btnWarning_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWarning0.Click, btnWarning1.Click, btnWarning2.Click, btnWarning3.Click, btnWarning4.Click
		With fraWarn
			.BringToFront()
			.Visible = True
			' Tag + 1 gives the one-based load number, and Str puts a leading space before
			' non-negative numbers, so Tag 0 yields "WARNINGS for Load 1".
			txtTitleBar.Text = "WARNINGS for Load" & Str(CType(eventSender, System.Windows.Forms.Button).Tag + 1)
		End With
	End Sub
	
	Private Sub cmdWClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWClose.Click
		fraWarn.Visible = False
	End Sub

	''' <summary>
	''' Places the form at the top of the screen, 72 pixels from the left edge.
	''' </summary>
	Private Sub frmCVTrayHPTRes_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Top = 0
		Left = 72
	End Sub
	
	Private Sub frmCVTrayHPTRes_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		RaiseEvent EraseResults()
	End Sub
	
	''' <summary>
	''' CheckedChanged fires both for the radio being cleared and for the one being set, so only the
	''' newly checked button raises an event.
	''' </summary>
	Public Sub optTypes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTriton.CheckedChanged, optUltrafrac.CheckedChanged, optSuperfrac.CheckedChanged
		Dim intIndex As Short = CShort(CType(eventSender, System.Windows.Forms.RadioButton).Tag)
		If eventSender.checked Then
			' Maps Tag to result type: 0 gives 3, 1 gives 4, 2 gives 6, and any other Tag raises
			' nothing.
			Select Case intIndex
				Case 2
					RaiseEvent SelectHPTResult(6)

				Case 0
					RaiseEvent SelectHPTResult(3)

				Case 1
					RaiseEvent SelectHPTResult(4)
			End Select
		End If
	End Sub
	
	''' <summary>
	''' Hides instead of closing, so Closing and its EraseResults do not run here.
	''' </summary>
	Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
		Me.Visible = False
		RaiseEvent ActivateTrays()
	End Sub
	
	Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
		Me.Visible = False
		RaiseEvent ActivateTrays()
	End Sub
	
	
	''' <summary>
	''' Each button's Tag goes straight through as the picture index; a Tag that is not numeric
	''' makes CShort throw.
	''' </summary>
	Private Sub btnPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegimes.Click, btnTriton.Click, btnUltrafrac.Click, btnSuperfrac.Click
		RaiseEvent DisplayPicture(CShort(CType(sender, System.Windows.Forms.Button).Tag))
	End Sub
	
	Private Sub mnuLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicense.Click
		RaiseEvent ActivateHelp(162, 27)
	End Sub
	
	Private Sub mnuSchool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSchool.Click
		RaiseEvent ActivateHelp(242, 27)
	End Sub
	
	Private Sub mnuKGWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKGWebSite.Click
		RaiseEvent ActivateHelp(241, 27)
	End Sub

End Class
