' Turns the tray design window's user actions into numeric-coded events, so the work happens in
' whatever code listens to those events rather than in the form. Menu items and buttons each raise
' one fixed event with fixed arguments. Groups of text boxes share handlers and pass the sender's
' Tag as the field index. Every input group reports the same three stages: key down and key press
' are forwarded through LoadFieldAction, and leaving the box goes out as a commit event. Apart
' from those events, the form only positions itself on load and swaps a few controls' visibility
' itself.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports KGCrystalReport
Partial Public Class frmTrayDesignXL
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' The delegate signatures fix what each notification carries, mostly Short codes. The handlers
	''' below pass plain integer literals and Object-typed Tags, which Option Strict Off converts to
	''' Short implicitly.
	''' </summary>
	Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short, ByVal intModuleID As Short)
	Public Delegate Sub ActivateLoadingsEventHandler()
	Public Delegate Sub ActivateMeshpadEventHandler()
	Public Delegate Sub ActivateNetRiseFieldEventHandler()
	Public Delegate Sub ActivateOCPositionEventHandler()
	Public Delegate Sub ActivatePackingsEventHandler()
	''' <summary>
	''' The report argument lets a listener receive a ReportDocument along with the module code. The
	''' preview and print menu items both hand over the same rptDocumentClass.reportdoc object and
	''' differ only in the isPreview flag.
	''' </summary>
	Public Delegate Sub ActivateReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean, ByVal report As ReportDocument)
	Public Delegate Sub ActivateTrayDetailsEventHandler()
	Public Delegate Sub ActivateTraysEventHandler(ByVal isResultWindow As Boolean)
	''' <summary>
	''' The form's own Closing handler raises this with True. The menu items and the close button
	''' all raise it with False, so a listener can tell a window close from a menu or button
	''' request.
	''' </summary>
	Public Delegate Sub CloseApplicationEventHandler(ByVal isExit As Boolean)
	Public Delegate Sub DisplayCommentEventHandler()
	Public Delegate Sub DisplayPictureEventHandler(ByVal intPictureIndex As Short)
	Public Delegate Sub EraseTraysEventHandler()
	Public Delegate Sub InputFromDcmEventHandler(ByVal intDCType As Short, ByVal intFieldIndex As Short)
	Public Delegate Sub InputFromTrayEventHandler(ByVal intFieldIndex As Short)
	''' <summary>
	''' The action code is the key stage: 71 for leave, 72 for key press and 73 for key down. The
	''' load field code names the input group: 93 for headers, 7 for tray fields, 8 for side, 9 for
	''' center and 10 for off-center. The index is the text box Tag, and the last argument is the
	''' key value, or 0 on leave.
	''' </summary>
	Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
	Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
	Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
	Public Delegate Sub PrintReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
	Public Delegate Sub SetCursorEventHandler(ByVal intIndex As Short)
	Public Delegate Sub UpdatePropertyEventHandler(ByVal intCode As Short, ByVal isValue As Boolean)
	Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short, ByVal strEqType As String)
	
	''' <summary>
	''' The new-case item and the four recent-file items all raise code 12. An empty string marks a
	''' new case, while "1" to "4" carry the slot number, so the listener must branch on the text.
	''' </summary>
	Private Sub mnuNewCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewCase.Click
		RaiseEvent MenuClick(12, "")
	End Sub
	
	Private Sub mnuSaveCaseAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveCaseAs.Click
		RaiseEvent MenuClick(15, "")
	End Sub
	
	''' <summary>
	''' Opening a case raises the same CloseApplication(False) as the main-window item, the close
	''' button and Exit. This form gives the listener nothing to tell these four apart.
	''' </summary>
	Private Sub mnuOpenCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenCase.Click
		RaiseEvent CloseApplication(False)
	End Sub
	
	Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
		RaiseEvent MenuClick(17, "")
	End Sub
	
	Private Sub mnuPrinterSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectPrinter.Click
		RaiseEvent MenuClick(18, "")
	End Sub
	
	Private Sub mnuSavedFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile1.Click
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
	
	''' <summary>
	''' Module 11 is used for the design report and 26 for the results report. Preview passes True
	''' and print passes False, both with the shared report document.
	''' </summary>
	Private Sub mnuPreviewDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreviewTrayDesign.Click
		RaiseEvent ActivateReport(11, True, rptDocumentClass.reportdoc)
	End Sub
	
	Private Sub mnuPrintDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintTrayDesign.Click
		RaiseEvent ActivateReport(11, False, rptDocumentClass.reportdoc)
	End Sub
	
	Private Sub mnuPreviewResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreviewTrayResults.Click
		RaiseEvent ActivateReport(26, True, rptDocumentClass.reportdoc)
	End Sub
	
	Private Sub mnuPrintResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintTrayResults.Click
		RaiseEvent ActivateReport(26, False, rptDocumentClass.reportdoc)
	End Sub
	
	Private Sub mnuWindowPacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowPacking.Click
		RaiseEvent ActivatePackings()
	End Sub
	
	Private Sub mnuWindowMeshpad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowMeshpad.Click
		RaiseEvent ActivateMeshpad()
	End Sub
	
	''' <summary>
	''' The results menu item and the public cmdResults_Click both raise ActivateTrays(True), so
	''' either route opens the same view.
	''' </summary>
	Private Sub mnuWindowTrayResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowTrayResults.Click
		RaiseEvent ActivateTrays(True)
	End Sub
	
	Private Sub mnuWindowLoadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowLoadings.Click
		RaiseEvent ActivateLoadings()
	End Sub
	
	Private Sub mnuWindowMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowMain.Click
		RaiseEvent CloseApplication(False)
	End Sub
	
	Private Sub txtHeader_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtHeader0.KeyDown, txtHeader1.KeyDown, txtHeader2.KeyDown, txtHeader3.KeyDown, txtHeader4.KeyDown
        ' KeyEventArgs.KeyCode drops the Shift, Ctrl and Alt bits, so the listener cannot tell Tab
        ' from Shift+Tab. Plain key codes fit in a Short.
        Dim KeyCode As Short = (eventArgs.KeyCode)
		RaiseEvent LoadFieldAction(73, 93, CType(eventSender, TextBox).Tag, KeyCode)
	End Sub
	
	Private Sub txtHeader_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHeader0.KeyPress, txtHeader1.KeyPress, txtHeader2.KeyPress, txtHeader3.KeyPress, txtHeader4.KeyPress
		
        ' Asc maps the character through the system code page, so typing '5' forwards 53. Handled
        ' is never set here, so the character still reaches the text box whatever the listener
        ' does with the code.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(72, 93, CType(eventSender, TextBox).Tag, KeyAscii)
	End Sub
	
	Private Sub txtHeader_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHeader0.Leave, txtHeader1.Leave, txtHeader2.Leave, txtHeader3.Leave, txtHeader4.Leave
		' Leaving a header box sends stage 71 with key 0, because no keystroke is involved.
		RaiseEvent LoadFieldAction(71, 93, CType(eventSender, TextBox).Tag, 0)
	End Sub
	
	Private Sub cmdComment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdComment.Click
		RaiseEvent DisplayComment()
	End Sub
	
	Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
		RaiseEvent CloseApplication(False)
	End Sub
	
	''' <summary>
	''' The unit codes are not in menu order: English is 7, metric 8, custom 9 and default 10. All
	''' four pass the equipment type "TRAY".
	''' </summary>
	Private Sub mnuUnitsEnglish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsEnglish.Click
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
	
	''' <summary>
	''' Every help item passes module 11. Only the first code differs: 115 for contents, 116 for
	''' about, 117 for offices, 118 for assistance, 162 for license, 241 for the web site and 242
	''' for the school item.
	''' </summary>
	Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
		RaiseEvent ActivateHelp(115, 11)
	End Sub
	
	Private Sub mnuHelpOffices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpOffices.Click
		RaiseEvent ActivateHelp(117, 11)
	End Sub
	
	Private Sub mnuHelpAssistance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAssistance.Click
		RaiseEvent ActivateHelp(118, 11)
	End Sub
	
	Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
		RaiseEvent ActivateHelp(116, 11)
	End Sub
	
	Private Sub cmdNetRise_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNetRise.Click
		RaiseEvent ActivateNetRiseField()
	End Sub
	
	''' <summary>
	''' This handler is Public, unlike its neighbours, so other code can call it directly to open
	''' the results view.
	''' </summary>
	Public Sub cmdResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdResults.Click
		RaiseEvent ActivateTrays(True)
	End Sub
	
	Private Sub cmdSketch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSketch.Click
		' The sketch button always asks for picture 4. That index sits below the ranges the
		' tray-type and valve-type buttons produce.
		RaiseEvent DisplayPicture(CShort(4))
	End Sub
	
	Private Sub btnTrayType_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnTrayType0.Click, btnTrayType1.Click, btnTrayType2.Click
		' The picture index is the button Tag plus 8, added late-bound under Option Strict Off.
		' Tags 0 to 2 give pictures 8 to 10, so for example btnTrayType2 with Tag 2 asks for
		' picture 10.
		RaiseEvent DisplayPicture(CType(eventSender, Button).Tag + 8)
	End Sub
	
	Private Sub btnValveType_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnValveType0.Click, btnValveType1.Click, btnValveType2.Click, btnValveType3.Click, btnValveType4.Click, btnValveType5.Click, btnValveType6.Click, btnValveType7.Click
		' The valve buttons add 11 to their Tag, so Tags 0 to 7 map to pictures 11 to 18. For
		' example, Tag 3 gives 14, which stays clear of the tray-type range 8 to 10.
		RaiseEvent DisplayPicture(CType(eventSender, Button).Tag + 11)
	End Sub
	
	Private Sub frmCVTrayDesign_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Each time the form loads, it is pinned to the top edge and 24 pixels in from the left.
		Me.Top = 0
		Me.Left = 24
		
	End Sub
	
	''' <summary>
	''' Closing raises CloseApplication(True) before EraseTrays, so listeners see the close notice
	''' first. Cancel is never set here, so this handler never stops the window from closing.
	''' </summary>
	Private Sub frmCVTrayDesign_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		RaiseEvent CloseApplication(True)
		RaiseEvent EraseTrays()
	End Sub
	
	
	Private Sub cboTrayType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTrayType.SelectedIndexChanged
		' SelectedIndex is forwarded unchanged, so a cleared combo box sends -1. Codes 107, 108
		' and 119 identify the tray-type, valve-type and net-rise lists.
		RaiseEvent OptChange(107, CShort(cboTrayType.SelectedIndex))
	End Sub
	
	Private Sub cboValveType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboValveType.SelectedIndexChanged
		RaiseEvent OptChange(108, CShort(cboValveType.SelectedIndex))
	End Sub
	
	Private Sub cboNetRise_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNetRise.SelectedIndexChanged
		RaiseEvent OptChange(119, CShort(cboNetRise.SelectedIndex))
	End Sub
	
	Private Sub cboNetRise_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNetRise.Leave
		' When focus leaves the net-rise list, the list hides and cmdNetRise shows again. Clicking
		' that button raises ActivateNetRiseField, so the two controls take turns in the same
		' spot.
		cboNetRise.Visible = False
		cmdNetRise.Visible = True
	End Sub
	
	Private Sub cmdOCPos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOCPos.Click
		RaiseEvent ActivateOCPosition()
	End Sub
	
	Private Sub cboPasses_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPasses.SelectedIndexChanged
		' Passes is sent as a one-based count: index 0 sends 1 and index 2 sends 3. A cleared
		' selection (-1) sends 0.
		RaiseEvent OptChange(110, CShort(cboPasses.SelectedIndex + 1))
	End Sub
	
	Private Sub cmdWarning_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWarning.Click
		' BringToFront keeps the warning frame above any controls it overlaps. The warning button
		' hides while the frame is open and comes back in cmdWClose_Click.
		With fraWarn
			.BringToFront()
			.Visible = True
		End With
		cmdWarning.Visible = False
	End Sub
	
	Private Sub cmdWClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWClose.Click
		fraWarn.Visible = False
		cmdWarning.Visible = True
		' Focus moves to txtTray0 after the frame closes. When the user later leaves that box,
		' txtTray_Leave fires for it and raises InputFromTray.
		txtTray0.Focus()
	End Sub
	
	Private Sub cmdTrayDet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrayDet.Click
		RaiseEvent ActivateTrayDetails()
	End Sub
	
	'signals that user has committed to entry in the input field
	Private Sub txtDcmSide_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDcmSide0.Leave, txtDcmSide1.Leave, txtDcmSide2.Leave, txtDcmSide3.Leave, txtDcmSide5.Leave, txtDcmSide6.Leave, txtDcmSide7.Leave, txtDcmSide8.Leave, txtDcmSide9.Leave, txtDcmSide16.Leave, txtDcmSide17.Leave, txtDcmSide19.Leave, txtDcmSide20.Leave, txtDcmSide21.Leave, txtDcmSide22.Leave
		' The first argument tells the listener which column committed: 1 for side, 2 for center
		' and 3 for off-center. The second is the box Tag.
		RaiseEvent InputFromDcm(1, CType(sender, TextBox).Tag)
	End Sub
	
	Private Sub txtDcmSide_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDcmSide0.KeyDown, txtDcmSide1.KeyDown, txtDcmSide2.KeyDown, txtDcmSide3.KeyDown, txtDcmSide5.KeyDown, txtDcmSide6.KeyDown, txtDcmSide7.KeyDown, txtDcmSide8.KeyDown, txtDcmSide9.KeyDown, txtDcmSide16.KeyDown, txtDcmSide17.KeyDown, txtDcmSide19.KeyDown, txtDcmSide20.KeyDown, txtDcmSide21.KeyDown, txtDcmSide22.KeyDown
        Dim KeyCode As Short = (eventArgs.KeyCode)
		RaiseEvent LoadFieldAction(73, 8, CType(eventSender, TextBox).Tag, KeyCode)
	End Sub
	
    Private Sub txtDcmSide_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDcmSide0.KeyPress, txtDcmSide1.KeyPress, txtDcmSide2.KeyPress, txtDcmSide3.KeyPress, txtDcmSide5.KeyPress, txtDcmSide6.KeyPress, txtDcmSide7.KeyPress, txtDcmSide8.KeyPress, txtDcmSide9.KeyPress, txtDcmSide16.KeyPress, txtDcmSide17.KeyPress, txtDcmSide19.KeyPress, txtDcmSide20.KeyPress, txtDcmSide21.KeyPress, txtDcmSide22.KeyPress
		
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(72, 8, CType(eventSender, TextBox).Tag, KeyAscii)
	End Sub
	
	'signals that user has committed to entry in the input field
	Private Sub txtDcmCenter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDcmCenter0.Leave, txtDcmCenter1.Leave, txtDcmCenter2.Leave, txtDcmCenter3.Leave, txtDcmCenter5.Leave, txtDcmCenter6.Leave, txtDcmCenter7.Leave, txtDcmCenter8.Leave, txtDcmCenter9.Leave, txtDcmCenter16.Leave, txtDcmCenter17.Leave, txtDcmCenter19.Leave, txtDcmCenter20.Leave, txtDcmCenter21.Leave, txtDcmCenter22.Leave
		RaiseEvent InputFromDcm(2, CType(sender, TextBox).Tag)
	End Sub
	
	Private Sub txtDcmCenter_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDcmCenter0.KeyDown, txtDcmCenter1.KeyDown, txtDcmCenter2.KeyDown, txtDcmCenter3.KeyDown, txtDcmCenter5.KeyDown, txtDcmCenter6.KeyDown, txtDcmCenter7.KeyDown, txtDcmCenter8.KeyDown, txtDcmCenter9.KeyDown, txtDcmCenter16.KeyDown, txtDcmCenter17.KeyDown, txtDcmCenter19.KeyDown, txtDcmCenter20.KeyDown, txtDcmCenter21.KeyDown, txtDcmCenter22.KeyDown
        Dim KeyCode As Short = (eventArgs.KeyCode)
		RaiseEvent LoadFieldAction(73, 9, CType(eventSender, TextBox).Tag, KeyCode)
	End Sub
	
    Private Sub txtDcmCenter_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDcmCenter0.KeyPress, txtDcmCenter1.KeyPress, txtDcmCenter2.KeyPress, txtDcmCenter3.KeyPress, txtDcmCenter5.KeyPress, txtDcmCenter6.KeyPress, txtDcmCenter7.KeyPress, txtDcmCenter8.KeyPress, txtDcmCenter9.KeyPress, txtDcmCenter16.KeyPress, txtDcmCenter17.KeyPress, txtDcmCenter19.KeyPress, txtDcmCenter20.KeyPress, txtDcmCenter21.KeyPress, txtDcmCenter22.KeyPress
		
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(72, 9, CType(eventSender, TextBox).Tag, KeyAscii)
	End Sub
	
	'signals that user has committed to entry in the input field
	Private Sub txtDcmOffCenter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDcmOffcenter0.Leave, txtDcmOffcenter1.Leave, txtDcmOffcenter2.Leave, txtDcmOffcenter3.Leave, txtDcmOffcenter5.Leave, txtDcmOffcenter6.Leave, txtDcmOffcenter7.Leave, txtDcmOffcenter8.Leave, txtDcmOffcenter9.Leave, txtDcmOffcenter16.Leave, txtDcmOffcenter17.Leave, txtDcmOffcenter19.Leave, txtDcmOffcenter20.Leave, txtDcmOffcenter21.Leave, txtDcmOffcenter22.Leave, txtDcmOffcenter33.Leave, txtDcmOffcenter34.Leave, txtDcmOffcenter35.Leave, txtDcmOffcenter38.Leave, txtDcmOffcenter39.Leave, txtDcmOffcenter41.Leave, txtDcmOffcenter42.Leave, txtDcmOffcenter43.Leave
		' The off-center group wires more boxes than the side and center groups, including indices
		' 33 to 43. Leaving those extra boxes reports only through type 3.
		RaiseEvent InputFromDcm(3, CType(sender, TextBox).Tag)
	End Sub
	
	Private Sub txtDcmOffCenter_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDcmOffcenter0.KeyDown, txtDcmOffcenter1.KeyDown, txtDcmOffcenter2.KeyDown, txtDcmOffcenter3.KeyDown, txtDcmOffcenter5.KeyDown, txtDcmOffcenter6.KeyDown, txtDcmOffcenter7.KeyDown, txtDcmOffcenter8.KeyDown, txtDcmOffcenter9.KeyDown, txtDcmOffcenter16.KeyDown, txtDcmOffcenter17.KeyDown, txtDcmOffcenter19.KeyDown, txtDcmOffcenter20.KeyDown, txtDcmOffcenter21.KeyDown, txtDcmOffcenter22.KeyDown, txtDcmOffcenter33.KeyDown, txtDcmOffcenter34.KeyDown, txtDcmOffcenter35.KeyDown, txtDcmOffcenter38.KeyDown, txtDcmOffcenter39.KeyDown, txtDcmOffcenter41.KeyDown, txtDcmOffcenter42.KeyDown, txtDcmOffcenter43.KeyDown
        Dim KeyCode As Short = (eventArgs.KeyCode)
		RaiseEvent LoadFieldAction(73, 10, CType(eventSender, TextBox).Tag, KeyCode)
	End Sub
	
    Private Sub txtDcmOffCenter_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDcmOffcenter0.KeyPress, txtDcmOffcenter1.KeyPress, txtDcmOffcenter2.KeyPress, txtDcmOffcenter3.KeyPress, txtDcmOffcenter5.KeyPress, txtDcmOffcenter6.KeyPress, txtDcmOffcenter7.KeyPress, txtDcmOffcenter8.KeyPress, txtDcmOffcenter9.KeyPress, txtDcmOffcenter16.KeyPress, txtDcmOffcenter17.KeyPress, txtDcmOffcenter19.KeyPress, txtDcmOffcenter20.KeyPress, txtDcmOffcenter21.KeyPress, txtDcmOffcenter22.KeyPress, txtDcmOffcenter33.KeyPress, txtDcmOffcenter34.KeyPress, txtDcmOffcenter35.KeyPress, txtDcmOffcenter38.KeyPress, txtDcmOffcenter39.KeyPress, txtDcmOffcenter41.KeyPress, txtDcmOffcenter42.KeyPress, txtDcmOffcenter43.KeyPress
		
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(72, 10, CType(eventSender, TextBox).Tag, KeyAscii)
	End Sub
	
	'signals that user has committed to entry in the input field
	Private Sub txtTray_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTray0.Leave, txtTray1.Leave, txtTray2.Leave, txtTray3.Leave, txtTray4.Leave, txtTray5.Leave, txtTray6.Leave, txtTray7.Leave, txtTray8.Leave, txtTray9.Leave, txtTray10.Leave, txtTray11.Leave
		' The tray fields commit through their own event, which carries only the Tag and no type
		' code, unlike the downcomer groups.
		RaiseEvent InputFromTray(CType(eventSender, TextBox).Tag)
	End Sub
	
	''' <summary>
	''' These handlers serve the txtTray boxes and report load field code 7. Key down sends 73 and
	''' key press sends 72, like every other input group.
	''' </summary>
	Private Sub mskTrayDes_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTray0.KeyDown, txtTray1.KeyDown, txtTray2.KeyDown, txtTray3.KeyDown, txtTray4.KeyDown, txtTray5.KeyDown, txtTray6.KeyDown, txtTray7.KeyDown, txtTray8.KeyDown, txtTray9.KeyDown, txtTray10.KeyDown, txtTray11.KeyDown
        Dim KeyCode As Short = (eventArgs.KeyCode)
		RaiseEvent LoadFieldAction(73, 7, CType(eventSender, TextBox).Tag, KeyCode)
	End Sub
	
    Private Sub mskTrayDes_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTray0.KeyPress, txtTray1.KeyPress, txtTray2.KeyPress, txtTray3.KeyPress, txtTray4.KeyPress, txtTray5.KeyPress, txtTray6.KeyPress, txtTray7.KeyPress, txtTray8.KeyPress, txtTray9.KeyPress, txtTray10.KeyPress, txtTray11.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(72, 7, CType(eventSender, TextBox).Tag, KeyAscii)
	End Sub
	
	
	Private Sub mnuEstimateDiameter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEstimateDiameter.Click
		' Codes 40 and 41 both come from the estimate menu: 40 for the diameter item and 41 for
		' the downcomer item.
		RaiseEvent MenuClick(40, "")
	End Sub
	
	Private Sub mnuEstimateDowncomers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEstimateDowncomers.Click
	    RaiseEvent MenuClick(41, "")
	End Sub
	
	Private Sub chkPunch_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPunch.CheckStateChanged
		' CheckState becomes a Boolean through implicit conversion. Unchecked (0) gives False, and
		' both Checked and Indeterminate give True.
		RaiseEvent UpdateProperty(21, chkPunch.CheckState)
	End Sub
	
	Private Sub mnuLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicense.Click
		RaiseEvent ActivateHelp(162, 11)
	End Sub
	
	Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
		' Exit raises the same CloseApplication(False) as the close button. It passes True only
		' when the window itself is closing.
		RaiseEvent CloseApplication(False)
	End Sub
	
	Private Sub mnuSchool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSchool.Click
		RaiseEvent ActivateHelp(242, 11)
	End Sub
	
	Private Sub mnuKGWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKGWebSite.Click
		RaiseEvent ActivateHelp(241, 11)
	End Sub
End Class
