' Turns the tray design form's control and menu events into the form's own public events, so the
' form itself does no calculation, validation or navigation and leaves all of that to whatever
' subscribes. Most handlers raise one event with fixed numeric codes. Text boxes and buttons that
' share a handler pass along the index stored in their Tag, so one handler can serve a whole row
' of fields. The form keeps a little state of its own: the warning frame and warning button swap
' visibility, the net-rise combo hands back to its button, and closing raises two events in a set
' order. Option Strict Off allows the implicit narrowing used throughout: Keys, Integer and
' CheckState values become Short or Boolean, and an Object Tag is added to an Integer.
Option Strict Off
Option Explicit On

Imports KGCrystalReport.rptDocumentClass
Imports CrystalDecisions.CrystalReports.Engine
Imports KGTrayCalcDesign47
Imports VB = Microsoft.VisualBasic

Partial Public Class frmTrayDesign
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

#Region "Event Declarations"
	''' <summary>
	''' Raised only when focus leaves one of the txtTray boxes, carrying that box's Tag as the field
	''' index.
	''' </summary>
	Public Event InputFromTray As InputFromTrayEventHandler

	''' <summary>
	''' Each handler in this form raises the matching event and passes values through unchanged. Any
	''' meaning given to the numeric codes belongs to the subscriber.
	''' </summary>
	Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short, ByVal intModuleID As Short)
	Public Delegate Sub ActivateLoadingsEventHandler()
	Public Delegate Sub ActivateMeshpadEventHandler()
	Public Delegate Sub ActivateNetRiseFieldEventHandler()
	Public Delegate Sub ActivateOCPositionEventHandler()
	Public Delegate Sub ActivatePackingsEventHandler()
	''' <summary>
	''' The report events send the form's reportdoc field itself along with the module code and a
	''' preview flag. Design reports use module 11 and results reports use module 26.
	''' </summary>
	Public Delegate Sub ActivateReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean, ByVal report As ReportDocument)
	Public Delegate Sub ActivateTrayDetailsEventHandler()
	''' <summary>
	''' The Results button and the Tray Results window menu both pass True here.
	''' </summary>
	Public Delegate Sub ActivateTraysEventHandler(ByVal isResultWindow As Boolean)
	''' <summary>
	''' The form's Closing handler is the only caller that passes True. The Close button, Exit, Main
	''' window and Open Case all pass False.
	''' </summary>
	Public Delegate Sub CloseApplicationEventHandler(ByVal isExit As Boolean)
	Public Delegate Sub DisplayCommentEventHandler()
	Public Delegate Sub DisplayPictureEventHandler(ByVal intPictureIndex As Short)
	Public Delegate Sub EraseTraysEventHandler()
	Public Delegate Sub InputFromDcmEventHandler(ByVal intDCType As Short, ByVal intFieldIndex As Short)
	Public Delegate Sub InputFromTrayEventHandler(ByVal intFieldIndex As Short)
	''' <summary>
	''' The action code tells the subscriber how the event arose: 71 on Leave with a key of 0, 72 on
	''' KeyPress with the character code, and 73 on KeyDown with the key code. The load field code
	''' names the group: 93 for headers, 7 for tray fields, 8 for side, 9 for center and 10 for
	''' off-center. The index comes from the control's Tag.
	''' </summary>
	Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
	Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
	''' <summary>
	''' Values passed are raw combo indices, except passes, which is shifted up by one.
	''' </summary>
	Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
	Public Delegate Sub PrintReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
	Public Delegate Sub SetCursorEventHandler(ByVal intIndex As Short)
	Public Delegate Sub TestDLLEventHandler()
	''' <summary>
	''' The Boolean comes from a CheckState converted implicitly, so Checked and Indeterminate both
	''' arrive as True.
	''' </summary>
	Public Delegate Sub UpdatePropertyEventHandler(ByVal intCode As Short, ByVal isValue As Boolean)
	''' <summary>
	''' Every units menu item passes the equipment type "TRAY" together with its own code.
	''' </summary>
	Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short, ByVal strEqType As String)
#End Region

#Region " Standard Menu Events " 
	Private Sub mnuNewCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewCase.Click
		' New Case uses the same code, 12, as the saved file entries. Only the empty text tells
		' the two apart.
		RaiseEvent MenuClick(12, "")
	End Sub
	Private Sub mnuSaveCaseAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveCaseAs.Click
		RaiseEvent MenuClick(15, "")
	End Sub
	Private Sub mnuOpenCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenCase.Click
		' Open Case does not raise MenuClick. It raises the same CloseApplication(False) as the
		' Main window menu, the Close button and Exit.
		RaiseEvent CloseApplication(False)
	End Sub
	Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
		RaiseEvent MenuClick(17, "")
	End Sub
	Private Sub mnuPrinterSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectPrinter.Click
		RaiseEvent MenuClick(18, "")
	End Sub
	Private Sub mnuSavedFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile1.Click
		' The recent file slots all use code 12 and differ only in text, so clicking mnuSavedFile3
		' raises MenuClick(12, "3").
		RaiseEvent MenuClick(12, "1")
	End Sub
	Private Sub mnuSavedFile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile2.Click
		RaiseEvent MenuClick(12, "2")
	End Sub
	Private Sub mnuSavedFile3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile3.Click
		RaiseEvent MenuClick(12, "3")
	End Sub
	Private Sub mnuSavedFile4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile4.Click
		RaiseEvent MenuClick(12, "4")
	End Sub
	Private Sub mnuPreviewDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreviewTrayDesign.Click
		' The preview and print items differ only in the Boolean. The report object is whatever
		' reportdoc holds at the moment of the click.
		RaiseEvent ActivateReport(11, True, reportdoc)
	End Sub
	Private Sub mnuPrintDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintTrayDesign.Click
		RaiseEvent ActivateReport(11, False, reportdoc)
	End Sub
	Private Sub mnuPreviewResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreviewTrayResults.Click
		RaiseEvent ActivateReport(26, True, reportdoc)
	End Sub
	Private Sub mnuPrintResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintTrayResults.Click
		RaiseEvent ActivateReport(26, False, reportdoc)
	End Sub
	Private Sub mnuWindowPacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowPacking.Click
		' These window menu items raise events with no arguments. Which form opens is up to the
		' subscriber.
		RaiseEvent ActivatePackings()
	End Sub
	Private Sub mnuWindowMeshpad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowMeshpad.Click
		RaiseEvent ActivateMeshpad()
	End Sub
	Private Sub mnuWindowTrayResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowTrayResults.Click
		' Passing True here matches cmdResults_Click, so the menu and the button behave the same
		' way.
		RaiseEvent ActivateTrays(True)
	End Sub
	Private Sub mnuWindowLoadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowLoadings.Click
		RaiseEvent ActivateLoadings()
	End Sub
	Private Sub mnuWindowMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowMain.Click
		RaiseEvent CloseApplication(False)
	End Sub
#End Region

#Region " Standard Button / Textbox Events "
	Private Sub txtHeader_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtHeader1.KeyDown, txtHeader0.KeyDown, txtHeader4.KeyDown, txtHeader3.KeyDown, txtHeader2.KeyDown
		' The Keys value is narrowed to Short implicitly. KeyCode carries no modifier bits, so it
		' fits.
		Dim KeyCode As Short = eventArgs.KeyCode
		' CShort on the Tag requires every header box to hold a numeric Tag. An empty or
		' non-numeric Tag makes the conversion throw before the event is raised.
		RaiseEvent LoadFieldAction(73, 93, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub

	Private Sub txtHeader_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHeader1.KeyPress, txtHeader0.KeyPress, txtHeader4.KeyPress, txtHeader3.KeyPress, txtHeader2.KeyPress
		' Asc gives the character's code. Nothing here sets Handled, so this handler does not
		' decide whether the key reaches the text box.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(72, 93, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
	End Sub
	Private Sub txtHeader_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHeader1.Leave, txtHeader0.Leave, txtHeader4.Leave, txtHeader3.Leave, txtHeader2.Leave
		' Leave has no key, so 0 fills the key argument so that all three header actions can share
		' one event signature.
		RaiseEvent LoadFieldAction(71, 93, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub

	Private Sub cmdComment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdComment.Click
		' The comment button only signals the subscriber. No comment text is read or passed from
		' here.
		RaiseEvent DisplayComment()
	End Sub

	Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
		RaiseEvent CloseApplication(False)
	End Sub
#End Region

#Region " Standard Menu Events (Units) "
	Private Sub mnuUnitsEnglish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsEnglish.Click
		' Unit codes as mapped here are English 7, Metric 8, Custom 9 and Default 10. The menu
		' order is not the same as the numeric order.
		RaiseEvent UpdateUnits(7, "TRAY")
	End Sub
	Private Sub mnuUnitsMetric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsMetric.Click
        RaiseEvent UpdateUnits(8, "TRAY")
	End Sub
	Private Sub mnuUnitsDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsDefault.Click
        RaiseEvent UpdateUnits(10, "TRAY")
	End Sub
	Private Sub mnuUnitsCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsCustom.Click
        RaiseEvent UpdateUnits(9, "TRAY")
	End Sub

#End Region

#Region " Standard Menu Events (Help) "
	Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
		' Every help item passes module ID 11, the same number used for the design report. Only
		' the first argument differs between items.
		RaiseEvent ActivateHelp(115, 11)
	End Sub
	Private Sub mnuHelpOffices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpOffices.Click
		RaiseEvent ActivateHelp(117, 11)
	End Sub
	Private Sub mnuHelpAssistance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAssistance.Click
		RaiseEvent ActivateHelp(118, 11)
	End Sub
	Private Sub mnuSchool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSchool.Click
		RaiseEvent ActivateHelp(242, 11)
	End Sub
	Private Sub mnuKGWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKGWebSite.Click
		RaiseEvent ActivateHelp(241, 11)
	End Sub
	Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
		RaiseEvent ActivateHelp(116, 11)
	End Sub
#End Region

#Region " Other Form Events "
	Private Sub cmdNetRise_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNetRise.Click
		' The button only raises the event. The net-rise combo's own Leave handler is what swaps
		' the button back into view.
		RaiseEvent ActivateNetRiseField()
	End Sub
	''' <summary>
	''' This handler is Public, unlike its neighbours, so other code can call it directly to get the
	''' same ActivateTrays(True) as the menu.
	''' </summary>
	Public Sub cmdResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdResults.Click
		RaiseEvent ActivateTrays(True)
	End Sub
	Private Sub cmdSketch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSketch.Click
		' The sketch uses picture index 4, outside both of the Tag-based ranges below.
		RaiseEvent DisplayPicture(4)
	End Sub
	Private Sub btnTrayType_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnTrayType0.Click, btnTrayType1.Click, btnTrayType2.Click
		' With Option Strict Off, Tag + 8 is evaluated late-bound. A Tag of "2" becomes the number
		' 2, giving picture 10. Tags 0 to 2 would give pictures 8 to 10.
		RaiseEvent DisplayPicture(CShort(CType(eventSender, System.Windows.Forms.Button).Tag + 8))
	End Sub
	Private Sub btnValveType_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnValveType0.Click, btnValveType1.Click, btnValveType2.Click, btnValveType3.Click, btnValveType4.Click, btnValveType5.Click, btnValveType6.Click, btnValveType7.Click
		' Valve buttons use an offset of 11. Tags 0 to 7 would give pictures 11 to 18, just past
		' the tray-type range, so the two sets do not overlap.
		RaiseEvent DisplayPicture(CShort(CType(eventSender, System.Windows.Forms.Button).Tag + 11))
	End Sub
	Private Sub frmCVTrayDesign_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' The form is pinned to the top edge, 24 pixels from the left, each time it loads,
		' overriding any designer position.
		Me.Top = 0
		Me.Left = 24
	End Sub
	Private Sub frmCVTrayDesign_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		' CloseApplication(True) is raised before EraseTrays, so subscribers see the exit request
		' while tray data still exists. Cancel is not set here, so this handler never stops the
		' close.
		RaiseEvent CloseApplication(True)
		RaiseEvent EraseTrays()
	End Sub
	Private Sub cboTrayType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTrayType.SelectedIndexChanged
		' SelectedIndex is -1 when the selection is cleared, and that value is passed on unchanged
		' as the new option value.
		RaiseEvent OptChange(107, cboTrayType.SelectedIndex)
	End Sub
	Private Sub cboValveType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboValveType.SelectedIndexChanged
		' This is the same pattern as tray type, with option code 108.
		RaiseEvent OptChange(108, cboValveType.SelectedIndex)
	End Sub
	Private Sub cboNetRise_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNetRise.SelectedIndexChanged
		' Option code 119 carries the net-rise selection index as is.
		RaiseEvent OptChange(119, cboNetRise.SelectedIndex)
	End Sub
	Private Sub cboNetRise_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNetRise.Leave
		' Hiding the combo and showing the button when focus leaves keeps only one of the pair on
		' screen.
		cboNetRise.Visible = False
		cmdNetRise.Visible = True
	End Sub
	Private Sub cmdOCPos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOCPos.Click
		' This raises the OC position event with no arguments.
		RaiseEvent ActivateOCPosition()
	End Sub
	Private Sub cboPasses_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPasses.SelectedIndexChanged
		' The index is shifted so the first entry means 1 pass. Index 2 sends 3, and a cleared
		' selection (-1) sends 0.
		RaiseEvent OptChange(110, cboPasses.SelectedIndex + 1)
	End Sub
	Private Sub cmdWarning_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWarning.Click
		With fraWarn
			' BringToFront runs before the frame is made visible, so it appears above any controls
			' it overlaps rather than behind them.
			.BringToFront()
			.Visible = True
		End With
		' The warning button hides while the frame is open, and cmdWClose_Click reverses both
		' steps.
		cmdWarning.Visible = False
	End Sub
	Private Sub cmdWClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWClose.Click
		fraWarn.Visible = False
		cmdWarning.Visible = True
		' After the frame closes, focus goes to the first tray field so the user can keep typing.
		txtTray0.Focus()
	End Sub
	Private Sub cmdTrayDet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrayDet.Click
		' This raises the tray details event with no arguments.
		RaiseEvent ActivateTrayDetails()
	End Sub
#End Region

#Region " Standard Dcm/Tray Events "
	Private Sub txtDcmSide_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDcmSide0.Leave, txtDcmSide1.Leave, txtDcmSide2.Leave, txtDcmSide3.Leave, txtDcmSide5.Leave, txtDcmSide6.Leave, txtDcmSide7.Leave, txtDcmSide8.Leave, txtDcmSide9.Leave, txtDcmSide16.Leave, txtDcmSide17.Leave, txtDcmSide19.Leave, txtDcmSide20.Leave, txtDcmSide21.Leave, txtDcmSide22.Leave
		' DC type 1 marks the side group; center uses 2 and off-center uses 3. The index passed is
		' the box's Tag, not the number in its name, so the two must agree for the right field to
		' be updated.
		RaiseEvent InputFromDcm(1, CShort(CType(sender, System.Windows.Forms.TextBox).Tag))
	End Sub
	Private Sub txtDcmSide_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDcmSide0.KeyDown, txtDcmSide1.KeyDown, txtDcmSide2.KeyDown, txtDcmSide3.KeyDown, txtDcmSide5.KeyDown, txtDcmSide6.KeyDown, txtDcmSide7.KeyDown, txtDcmSide8.KeyDown, txtDcmSide9.KeyDown, txtDcmSide16.KeyDown, txtDcmSide17.KeyDown, txtDcmSide19.KeyDown, txtDcmSide20.KeyDown, txtDcmSide21.KeyDown, txtDcmSide22.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
        ' Side fields use load field code 8 for both key events. The Leave event goes through
        ' InputFromDcm rather than LoadFieldAction.
        RaiseEvent LoadFieldAction(73, 8, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub
    Private Sub txtDcmSide_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDcmSide0.KeyPress, txtDcmSide1.KeyPress, txtDcmSide2.KeyPress, txtDcmSide3.KeyPress, txtDcmSide5.KeyPress, txtDcmSide6.KeyPress, txtDcmSide7.KeyPress, txtDcmSide8.KeyPress, txtDcmSide9.KeyPress, txtDcmSide16.KeyPress, txtDcmSide17.KeyPress, txtDcmSide19.KeyPress, txtDcmSide20.KeyPress, txtDcmSide21.KeyPress, txtDcmSide22.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' This is the same character path as the header boxes, tagged with group 8.
        RaiseEvent LoadFieldAction(72, 8, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
	End Sub

    Private Sub txtDcmCenter_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDcmCenter0.Leave, txtDcmCenter1.Leave, txtDcmCenter2.Leave, txtDcmCenter3.Leave, txtDcmCenter5.Leave, txtDcmCenter6.Leave, txtDcmCenter7.Leave, txtDcmCenter8.Leave, txtDcmCenter9.Leave, txtDcmCenter16.Leave, txtDcmCenter17.Leave, txtDcmCenter19.Leave, txtDcmCenter20.Leave, txtDcmCenter21.Leave, txtDcmCenter22.Leave
        ' The center boxes follow the side boxes' wiring, with DC type 2.
        RaiseEvent InputFromDcm(2, CShort(CType(sender, System.Windows.Forms.TextBox).Tag))
    End Sub

    Private Sub txtDcmCenter_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDcmCenter0.KeyDown, txtDcmCenter1.KeyDown, txtDcmCenter2.KeyDown, txtDcmCenter3.KeyDown, txtDcmCenter5.KeyDown, txtDcmCenter6.KeyDown, txtDcmCenter7.KeyDown, txtDcmCenter8.KeyDown, txtDcmCenter9.KeyDown, txtDcmCenter16.KeyDown, txtDcmCenter17.KeyDown, txtDcmCenter19.KeyDown, txtDcmCenter20.KeyDown, txtDcmCenter21.KeyDown, txtDcmCenter22.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Center fields use load field code 9.
        RaiseEvent LoadFieldAction(73, 9, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub
    Private Sub txtDcmCenter_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDcmCenter0.KeyPress, txtDcmCenter1.KeyPress, txtDcmCenter2.KeyPress, txtDcmCenter3.KeyPress, txtDcmCenter5.KeyPress, txtDcmCenter6.KeyPress, txtDcmCenter7.KeyPress, txtDcmCenter8.KeyPress, txtDcmCenter9.KeyPress, txtDcmCenter16.KeyPress, txtDcmCenter17.KeyPress, txtDcmCenter19.KeyPress, txtDcmCenter20.KeyPress, txtDcmCenter21.KeyPress, txtDcmCenter22.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The KeyPress path for center fields also uses code 9 with the character code.
        RaiseEvent LoadFieldAction(72, 9, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub

    Private Sub txtDcmOffCenter_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDcmOffcenter0.Leave, txtDcmOffcenter1.Leave, txtDcmOffcenter2.Leave, txtDcmOffcenter3.Leave, txtDcmOffcenter5.Leave, txtDcmOffcenter6.Leave, txtDcmOffcenter7.Leave, txtDcmOffcenter8.Leave, txtDcmOffcenter9.Leave, txtDcmOffcenter16.Leave, txtDcmOffcenter17.Leave, txtDcmOffcenter19.Leave, txtDcmOffcenter20.Leave, txtDcmOffcenter21.Leave, txtDcmOffcenter22.Leave, txtDcmOffcenter33.Leave, txtDcmOffcenter34.Leave, txtDcmOffcenter35.Leave, txtDcmOffcenter38.Leave, txtDcmOffcenter39.Leave, txtDcmOffcenter41.Leave, txtDcmOffcenter42.Leave, txtDcmOffcenter43.Leave
        ' Off-center covers more boxes than side or center (33 to 43 in addition). Each box still
        ' needs a numeric Tag for CShort.
        RaiseEvent InputFromDcm(3, CShort(CType(sender, System.Windows.Forms.TextBox).Tag))
    End Sub

    Private Sub txtDcmOffCenter_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDcmOffcenter0.KeyDown, txtDcmOffcenter1.KeyDown, txtDcmOffcenter2.KeyDown, txtDcmOffcenter3.KeyDown, txtDcmOffcenter5.KeyDown, txtDcmOffcenter6.KeyDown, txtDcmOffcenter7.KeyDown, txtDcmOffcenter8.KeyDown, txtDcmOffcenter9.KeyDown, txtDcmOffcenter16.KeyDown, txtDcmOffcenter17.KeyDown, txtDcmOffcenter19.KeyDown, txtDcmOffcenter20.KeyDown, txtDcmOffcenter21.KeyDown, txtDcmOffcenter22.KeyDown, txtDcmOffcenter33.KeyDown, txtDcmOffcenter34.KeyDown, txtDcmOffcenter35.KeyDown, txtDcmOffcenter38.KeyDown, txtDcmOffcenter39.KeyDown, txtDcmOffcenter41.KeyDown, txtDcmOffcenter42.KeyDown, txtDcmOffcenter43.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Off-center fields use load field code 10.
        RaiseEvent LoadFieldAction(73, 10, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub
    Private Sub txtDcmOffCenter_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDcmOffcenter0.KeyPress, txtDcmOffcenter1.KeyPress, txtDcmOffcenter2.KeyPress, txtDcmOffcenter3.KeyPress, txtDcmOffcenter5.KeyPress, txtDcmOffcenter6.KeyPress, txtDcmOffcenter7.KeyPress, txtDcmOffcenter8.KeyPress, txtDcmOffcenter9.KeyPress, txtDcmOffcenter16.KeyPress, txtDcmOffcenter17.KeyPress, txtDcmOffcenter19.KeyPress, txtDcmOffcenter20.KeyPress, txtDcmOffcenter21.KeyPress, txtDcmOffcenter22.KeyPress, txtDcmOffcenter33.KeyPress, txtDcmOffcenter34.KeyPress, txtDcmOffcenter35.KeyPress, txtDcmOffcenter38.KeyPress, txtDcmOffcenter39.KeyPress, txtDcmOffcenter41.KeyPress, txtDcmOffcenter42.KeyPress, txtDcmOffcenter43.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The KeyPress path for off-center fields uses code 10 with the character code.
        RaiseEvent LoadFieldAction(72, 10, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub

    Private Sub txtTray_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTray0.Leave, txtTray1.Leave, txtTray2.Leave, txtTray3.Leave, txtTray4.Leave, txtTray5.Leave, txtTray6.Leave, txtTray7.Leave, txtTray8.Leave, txtTray9.Leave, txtTray10.Leave, txtTray11.Leave
        ' Tray fields report Leave through InputFromTray, which carries only the index and no
        ' group code.
        RaiseEvent InputFromTray(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
    End Sub
    Private Sub mskTrayDes_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTray0.KeyDown, txtTray1.KeyDown, txtTray2.KeyDown, txtTray3.KeyDown, txtTray4.KeyDown, txtTray5.KeyDown, txtTray6.KeyDown, txtTray7.KeyDown, txtTray8.KeyDown, txtTray9.KeyDown, txtTray10.KeyDown, txtTray11.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Although named mskTrayDes, this handler is wired to the txtTray boxes and reports them
        ' under load field code 7.
        RaiseEvent LoadFieldAction(73, 7, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub

    Private Sub mskTrayDes_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTray0.KeyPress, txtTray1.KeyPress, txtTray2.KeyPress, txtTray3.KeyPress, txtTray4.KeyPress, txtTray5.KeyPress, txtTray6.KeyPress, txtTray7.KeyPress, txtTray8.KeyPress, txtTray9.KeyPress, txtTray10.KeyPress, txtTray11.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The KeyPress path for tray fields uses code 7 with the character code.
        RaiseEvent LoadFieldAction(72, 7, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub

#End Region

#Region " Standard Menu Events (Calculate) "
	Private Sub mnuEstimateDiameter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEstimateDiameter.Click
		' Estimate Diameter and Estimate Downcomers use MenuClick codes 40 and 41 with empty text.
		RaiseEvent MenuClick(40, "")
	End Sub
	Private Sub mnuEstimateDowncomers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEstimateDowncomers.Click
		RaiseEvent MenuClick(41, "")
	End Sub

    Private Sub chkPunch_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPunch.CheckStateChanged
        ' CheckState converts implicitly to Boolean: Unchecked (0) gives False, while Checked (1)
        ' and Indeterminate (2) both give True.
        RaiseEvent UpdateProperty(21, chkPunch.CheckState)
    End Sub
    Private Sub cmdTestDll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTestDll.Click
        ' This raises TestDLL with no arguments and no other work.
        RaiseEvent TestDLL()
    End Sub

    Private Sub mnuLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicense.Click
        ' The license item goes through the help event with code 162 and the same module ID 11.
        RaiseEvent ActivateHelp(162, 11)
    End Sub

#End Region

#Region " Import Export Transfer "
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Exit passes False like the Close button. Only the form's own Closing handler passes
        ' True.
        RaiseEvent CloseApplication(False)
    End Sub
#End Region

End Class
