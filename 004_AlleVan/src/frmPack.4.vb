' Turns the form's menus, buttons and five columns of load-field controls into events; the form
' does none of the work itself, and subscribers interpret the numeric codes each handler raises.
' Load-field boxes of one kind share handlers and read the column from the sender's Tag. Entering
' a box raises SetCursor. Leaving it, pressing a key and typing a character raise LoadFieldAction
' with action codes 71, 73 and 72, plus a field code fixed per row. Option Strict Off lets the
' Object Tag and the Integer key values reach Short parameters without explicit conversions.
Option Strict Off
Option Explicit On

Partial Public Class frmPack
    Inherits System.Windows.Forms.Form

#Region "Events"

    ''' <summary>
    ''' Help requests carry a topic code and a module ID, and every help item in this form sends
    ''' module ID 1.
    ''' </summary>
    Public Delegate Sub ActivateHelpEventHandler(intCode As Short, intModuleID As Short)
    Public Delegate Sub ActivateLoadingsEventHandler()
    Public Delegate Sub ActivateMeshpadEventHandler()
    ''' <summary>
    ''' Unlike PrintReportEventHandler, this signature passes the report document object itself, so
    ''' the receiver gets the instance that the form hands over rather than looking one up.
    ''' </summary>
    Public Delegate Sub ActivateReportEventHandler(intModuleID As Short, isPreview As Boolean, report As CrystalDecisions.CrystalReports.Engine.ReportDocument)
    Public Delegate Sub ActivateTraysEventHandler(isResultWindow As Boolean)
    ''' <summary>
    ''' Every CloseApplication raised in this form passes False for isExit.
    ''' </summary>
    Public Delegate Sub CloseApplicationEventHandler(isExit As Boolean)
    Public Delegate Sub ClosePictureEventHandler(intIndex As Short)
    Public Delegate Sub DisplayCommentEventHandler()
    Public Delegate Sub DisplayEfficiencyEventHandler(intIndex As Short)
    Public Delegate Sub DisplayPackTypeEventHandler(intIndex As Short)
    Public Delegate Sub DisplayPictureEventHandler(intColumnIndex As Short, intPictureIndex As Short)
    Public Delegate Sub DisplayWarningEventHandler(intIndex As Short)
    Public Delegate Sub ErasePackingEventHandler()
    ''' <summary>
    ''' The fourth argument changes meaning with the action code: it is a key code for 73, a
    ''' code-page character code for 72 and 0 for 71. A receiver must therefore branch on
    ''' intActionCode before reading KeyCode.
    ''' </summary>
    Public Delegate Sub LoadFieldActionEventHandler(intActionCode As Short, intLoadFieldCode As Short, intIndex As Short, KeyCode As Short)
    ''' <summary>
    ''' strTxt carries extra data for a menu code; the recent-file items put a slot number from "1"
    ''' to "4" in it, and the other items send an empty string.
    ''' </summary>
    Public Delegate Sub MenuClickEventHandler(intCode As Short, strTxt As String)
    Public Delegate Sub OptChangeEventHandler(intCode As Short, intNewValue As Short)
    Public Delegate Sub PrintReportEventHandler(intModuleID As Short, isPreview As Boolean)
    Public Delegate Sub SetCursorEventHandler(intIndex As Short)
    Public Delegate Sub SetPackSizeListEventHandler(intIndex As Short)
    Public Delegate Sub TestDLLEventHandler()
    Public Delegate Sub UpdatePropertyEventHandler(intCode As Short, isValue As Boolean)
    ''' <summary>
    ''' strEqType names the equipment window whose units are changing, and this form always sends
    ''' "PACK".
    ''' </summary>
    Public Delegate Sub UpdateUnitsEventHandler(intCode As Short, strEqType As String)

#End Region
#Region "Menu Clicks"

    Private Sub mnuPrinterSetup_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuSelectPrinter.Click
        ' MenuClick codes must match the receiver's handling. This form raises 18, 14, 17 and 12,
        ' and only code 12 carries text.
        RaiseEvent MenuClick(18, "")
    End Sub

    Private Sub mnuSaveCaseAs_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuSaveCaseAs.Click
        ' Save As raises code 14 and plain Save raises code 17, both with empty text, so the code
        ' alone tells them apart.
        RaiseEvent MenuClick(14, "")
    End Sub

    Private Sub mnuOpenCase_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuOpenCase.Click
        RaiseEvent CloseApplication(False)
    End Sub

    Private Sub mnuSave_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuSave.Click
        RaiseEvent MenuClick(17, "")
    End Sub

    Private Sub mnuSavedFile1_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuSavedFile1.Click
        ' All four recent-file items raise code 12 and differ only in the slot string, so the
        ' receiver must read the text to know which entry was picked.
        RaiseEvent MenuClick(12, "1")
    End Sub

    Private Sub mnuSavedFile2_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuSavedFile2.Click
        RaiseEvent MenuClick(12, "2")
    End Sub

    Private Sub mnuSavedFile3_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuSavedFile3.Click
        RaiseEvent MenuClick(12, "3")
    End Sub

    Private Sub mnuSavedFile4_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuSavedFile4.Click
        RaiseEvent MenuClick(12, "4")
    End Sub

    Private Sub mnuPrintPreview_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuPrintPreview.Click

        ' Preview and print raise the same event with the same module ID and the same shared
        ' report document. They differ only in the isPreview flag, which is True here.
        RaiseEvent ActivateReport(1, True, KGCrystalReport.rptDocumentClass.reportdoc)

    End Sub

    Private Sub mnuPrintPacking_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuPrint.Click
        ' Same as the preview item but with isPreview False; the cmdPrint button raises an
        ' identical event.
        RaiseEvent ActivateReport(1, False, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub


#End Region

#Region "Command Button Clicks"

    Private Sub cmdPrint_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdPrint.Click

        ' Identical to the Print menu item, so the button and the menu reach the same printing
        ' path.
        RaiseEvent ActivateReport(1, False, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

#End Region

#Region "Main Window Clicks"
    Private Sub mnuWindowTrayDesign_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuWindowTrayDesign.Click
        ' False asks the tray window to open in its non-result mode.
        RaiseEvent ActivateTrays(False)
    End Sub

    Private Sub mnuWindowMeshpad_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuWindowMeshpad.Click
        ' Raises ActivateMeshpad with no arguments, so the receiver alone decides how that window
        ' is shown.
        RaiseEvent ActivateMeshpad()
    End Sub

    Private Sub mnuWindowLoadings_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuWindowLoadings.Click
        RaiseEvent ActivateLoadings()
    End Sub

    Private Sub mnuWindowMain_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuWindowMain.Click
        RaiseEvent CloseApplication(False)
    End Sub

#End Region

#Region "Load fields events"
    'Load fields routines - only set cursor when they come on screen

    Private Sub ZoneName_Enter(eventSender As Object, eventArgs As EventArgs) Handles txtZoneName0.Enter, txtZoneName4.Enter, txtZoneName3.Enter, txtZoneName2.Enter, txtZoneName1.Enter

        ' The shared handler learns which column was entered from the sender's Tag. The Tag must
        ' hold something convertible to Short, such as 3 or "3", or the implicit conversion throws
        ' at run time.
        RaiseEvent SetCursor(CType(eventSender, TextBox).Tag)

    End Sub

    Private Sub ZoneName_Leave(eventSender As Object, eventArgs As EventArgs) Handles txtZoneName0.Leave, txtZoneName4.Leave, txtZoneName3.Leave, txtZoneName2.Leave, txtZoneName1.Leave
        ' Leave sends action 71 with field code 1 and a key value of 0 because no key is involved.
        ' Each row below repeats this pattern with its own field code.
        RaiseEvent LoadFieldAction(71, 1, CType(eventSender, TextBox).Tag, 0)
    End Sub

    Private Sub ZoneName_KeyDown(eventSender As Object, eventArgs As Windows.Forms.KeyEventArgs) Handles txtZoneName0.KeyDown, txtZoneName4.KeyDown, txtZoneName3.KeyDown, txtZoneName2.KeyDown, txtZoneName1.KeyDown
        ' KeyCode is the Keys value without modifier flags, narrowed implicitly to Short; for
        ' example, pressing Enter yields 13.
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 1, CType(eventSender, TextBox).Tag, KeyCode)
    End Sub


    Private Sub ZoneName_KeyPress(eventSender As Object, eventArgs As Windows.Forms.KeyPressEventArgs) Handles txtZoneName0.KeyPress, txtZoneName4.KeyPress, txtZoneName3.KeyPress, txtZoneName2.KeyPress, txtZoneName1.KeyPress
        ' Asc returns the character's code in the current code page rather than its Unicode value,
        ' so typing "A" gives 65. Characters outside that code page may map to other values.
        Dim KeyChar As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 1, CType(eventSender, TextBox).Tag, KeyChar)
    End Sub


    Private Sub Description_Enter(eventSender As Object, eventArgs As EventArgs) Handles txtDescription0.Enter, txtDescription4.Enter, txtDescription3.Enter, txtDescription2.Enter, txtDescription1.Enter
        RaiseEvent SetCursor(CType(eventSender, TextBox).Tag)

    End Sub


    Private Sub Description_Leave(eventSender As Object, eventArgs As EventArgs) Handles txtDescription0.Leave, txtDescription4.Leave, txtDescription3.Leave, txtDescription2.Leave, txtDescription1.Leave
        RaiseEvent LoadFieldAction(71, 2, CType(eventSender, TextBox).Tag, 0)
    End Sub


    Private Sub Description_KeyDown(eventSender As Object, eventArgs As Windows.Forms.KeyEventArgs) Handles txtDescription0.KeyDown, txtDescription4.KeyDown, txtDescription3.KeyDown, txtDescription2.KeyDown, txtDescription1.KeyDown
        ' Description boxes send field code 2 with the same 71/73/72 action scheme as the zone
        ' name row.
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 2, CType(eventSender, TextBox).Tag, KeyCode)
    End Sub


    Private Sub Description_KeyPress(eventSender As Object, eventArgs As Windows.Forms.KeyPressEventArgs) Handles txtDescription0.KeyPress, txtDescription4.KeyPress, txtDescription3.KeyPress, txtDescription2.KeyPress, txtDescription1.KeyPress
        Dim KeyChar As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 2, CType(eventSender, TextBox).Tag, KeyChar)
    End Sub


    Private Sub TrayNumber_Enter(eventSender As Object, eventArgs As EventArgs) Handles txtTrayNumber0.Enter, txtTrayNumber4.Enter, txtTrayNumber3.Enter, txtTrayNumber2.Enter, txtTrayNumber1.Enter
        RaiseEvent SetCursor(CType(eventSender, TextBox).Tag)

    End Sub
    Private Sub TrayNumber_Leave(eventSender As Object, eventArgs As EventArgs) Handles txtTrayNumber0.Leave, txtTrayNumber4.Leave, txtTrayNumber3.Leave, txtTrayNumber2.Leave, txtTrayNumber1.Leave
        ' Tray number boxes use field code 92 for every action, so the field code stays constant
        ' while the action code varies.
        RaiseEvent LoadFieldAction(71, 92, CType(eventSender, TextBox).Tag, 0)
    End Sub


    Private Sub TrayNumber_KeyDown(eventSender As Object, eventArgs As Windows.Forms.KeyEventArgs) Handles txtTrayNumber0.KeyDown, txtTrayNumber4.KeyDown, txtTrayNumber3.KeyDown, txtTrayNumber2.KeyDown, txtTrayNumber1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 92, CType(eventSender, TextBox).Tag, KeyCode)
    End Sub


    Private Sub TrayNumber_KeyPress(eventSender As Object, eventArgs As Windows.Forms.KeyPressEventArgs) Handles txtTrayNumber0.KeyPress, txtTrayNumber4.KeyPress, txtTrayNumber3.KeyPress, txtTrayNumber2.KeyPress, txtTrayNumber1.KeyPress
        Dim KeyChar As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 92, CType(eventSender, TextBox).Tag, KeyChar)
    End Sub


    Private Sub txtHeader_Leave(eventSender As Object, eventArgs As EventArgs) Handles txtHeader0.Leave, txtHeader1.Leave, txtHeader2.Leave, txtHeader3.Leave, txtHeader4.Leave
        ' Header boxes use field code 93 with the same 71/73/72 action scheme as the other rows.
        RaiseEvent LoadFieldAction(71, 93, CType(eventSender, TextBox).Tag, 0)
    End Sub


    Private Sub txtHeader_KeyDown(eventSender As Object, eventArgs As Windows.Forms.KeyEventArgs) Handles txtHeader0.KeyDown, txtHeader1.KeyDown, txtHeader2.KeyDown, txtHeader3.KeyDown, txtHeader4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 93, CType(eventSender, TextBox).Tag, KeyCode)
    End Sub


    Private Sub txtHeader_KeyPress(eventSender As Object, eventArgs As Windows.Forms.KeyPressEventArgs) Handles txtHeader0.KeyPress, txtHeader1.KeyPress, txtHeader2.KeyPress, txtHeader3.KeyPress, txtHeader4.KeyPress
        Dim KeyChar As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 93, CType(eventSender, TextBox).Tag, KeyChar)
    End Sub


    Private Sub lblSize_Click(eventSender As Object, eventArgs As EventArgs) Handles lblSize0.Click, lblSize4.Click, lblSize3.Click, lblSize2.Click, lblSize1.Click
        ' Clicking a size label passes only its column index. The label's Tag must convert to
        ' Short, just like the text boxes' tags.
        RaiseEvent SetPackSizeList(CType(eventSender, Label).Tag)
    End Sub


    Private Sub lblCategory_Click(eventSender As Object, eventArgs As EventArgs) Handles lblCategory0.Click, lblCategory4.Click, lblCategory3.Click, lblCategory2.Click, lblCategory1.Click
        ' The category label's column index is the only value passed to DisplayPackType, so the
        ' receiver must look up everything else itself.
        RaiseEvent DisplayPackType(CType(eventSender, Label).Tag)
    End Sub


    Private Sub Diameter_Enter(eventSender As Object, eventArgs As EventArgs) Handles txtDiameter0.Enter, txtDiameter4.Enter, txtDiameter3.Enter, txtDiameter2.Enter, txtDiameter1.Enter
        RaiseEvent SetCursor(CType(eventSender, TextBox).Tag)

    End Sub


    Private Sub Diameter_Leave(eventSender As Object, eventArgs As EventArgs) Handles txtDiameter0.Leave, txtDiameter4.Leave, txtDiameter3.Leave, txtDiameter2.Leave, txtDiameter1.Leave
        ' Diameter uses field code 13. For a box whose Tag is 2, leaving it raises
        ' LoadFieldAction(71, 13, 2, 0).
        RaiseEvent LoadFieldAction(71, 13, CType(eventSender, TextBox).Tag, 0)
    End Sub


    Private Sub Diameter_KeyDown(eventSender As Object, eventArgs As Windows.Forms.KeyEventArgs) Handles txtDiameter0.KeyDown, txtDiameter4.KeyDown, txtDiameter3.KeyDown, txtDiameter2.KeyDown, txtDiameter1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 13, CType(eventSender, TextBox).Tag, KeyCode)
    End Sub


    Private Sub Diameter_KeyPress(eventSender As Object, eventArgs As Windows.Forms.KeyPressEventArgs) Handles txtDiameter0.KeyPress, txtDiameter4.KeyPress, txtDiameter3.KeyPress, txtDiameter2.KeyPress, txtDiameter1.KeyPress
        Dim KeyChar As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 13, CType(eventSender, TextBox).Tag, KeyChar)
    End Sub


    Private Sub txtLayers_Enter(eventSender As Object, eventArgs As EventArgs) Handles txtLayers0.Enter, txtLayers1.Enter, txtLayers2.Enter, txtLayers3.Enter, txtLayers4.Enter
        RaiseEvent SetCursor(CType(eventSender, TextBox).Tag)

    End Sub


    Private Sub txtLayers_Leave(eventSender As Object, eventArgs As EventArgs) Handles txtLayers0.Leave, txtLayers1.Leave, txtLayers2.Leave, txtLayers3.Leave, txtLayers4.Leave
        ' Layer boxes use field code 17 for all three actions.
        RaiseEvent LoadFieldAction(71, 17, CType(eventSender, TextBox).Tag, 0)
    End Sub


    Private Sub txtLayers_KeyDown(eventSender As Object, eventArgs As Windows.Forms.KeyEventArgs) Handles txtLayers0.KeyDown, txtLayers1.KeyDown, txtLayers2.KeyDown, txtLayers3.KeyDown, txtLayers4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 17, CType(eventSender, TextBox).Tag, KeyCode)
    End Sub


    Private Sub txtLayers_KeyPress(eventSender As Object, eventArgs As Windows.Forms.KeyPressEventArgs) Handles txtLayers0.KeyPress, txtLayers1.KeyPress, txtLayers2.KeyPress, txtLayers3.KeyPress, txtLayers4.KeyPress
        Dim KeyChar As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 17, CType(eventSender, TextBox).Tag, KeyChar)
    End Sub


    Private Sub txtPackHeight_Enter(eventSender As Object, eventArgs As EventArgs) Handles txtPackHeight0.Enter, txtPackHeight1.Enter, txtPackHeight2.Enter, txtPackHeight3.Enter, txtPackHeight4.Enter
        RaiseEvent SetCursor(CType(eventSender, TextBox).Tag)

    End Sub

    Private Sub txtPackHeight_Leave(eventSender As Object, eventArgs As EventArgs) Handles txtPackHeight0.Leave, txtPackHeight1.Leave, txtPackHeight2.Leave, txtPackHeight3.Leave, txtPackHeight4.Leave
        ' Pack height boxes use field code 14.
        RaiseEvent LoadFieldAction(71, 14, CType(eventSender, TextBox).Tag, 0)
    End Sub


    Private Sub txtPackHeight_KeyDown(eventSender As Object, eventArgs As Windows.Forms.KeyEventArgs) Handles txtPackHeight0.KeyDown, txtPackHeight1.KeyDown, txtPackHeight2.KeyDown, txtPackHeight3.KeyDown, txtPackHeight4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 14, CType(eventSender, TextBox).Tag, KeyCode)
    End Sub


    Private Sub txtPackHeight_KeyPress(eventSender As Object, eventArgs As Windows.Forms.KeyPressEventArgs) Handles txtPackHeight0.KeyPress, txtPackHeight1.KeyPress, txtPackHeight2.KeyPress, txtPackHeight3.KeyPress, txtPackHeight4.KeyPress
        Dim KeyChar As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 14, CType(eventSender, TextBox).Tag, KeyChar)
    End Sub


    Private Sub Capacity_Enter(eventSender As Object, eventArgs As EventArgs) Handles txtCapacity0.Enter, txtCapacity4.Enter, txtCapacity3.Enter, txtCapacity2.Enter, txtCapacity1.Enter
        RaiseEvent SetCursor(CType(eventSender, TextBox).Tag)

    End Sub

    Private Sub Capacity_Leave(eventSender As Object, eventArgs As EventArgs) Handles txtCapacity0.Leave, txtCapacity4.Leave, txtCapacity3.Leave, txtCapacity2.Leave, txtCapacity1.Leave
        ' Capacity boxes use field code 4.
        RaiseEvent LoadFieldAction(71, 4, CType(eventSender, TextBox).Tag, 0)
    End Sub


    Private Sub Capacity_KeyDown(eventSender As Object, eventArgs As Windows.Forms.KeyEventArgs) Handles txtCapacity0.KeyDown, txtCapacity4.KeyDown, txtCapacity3.KeyDown, txtCapacity2.KeyDown, txtCapacity1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 4, CType(eventSender, TextBox).Tag, KeyCode)
    End Sub


    Private Sub Capacity_KeyPress(eventSender As Object, eventArgs As Windows.Forms.KeyPressEventArgs) Handles txtCapacity0.KeyPress, txtCapacity4.KeyPress, txtCapacity3.KeyPress, txtCapacity2.KeyPress, txtCapacity1.KeyPress
        Dim KeyChar As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 4, CType(eventSender, TextBox).Tag, KeyChar)
    End Sub


    Private Sub SystemLimit_Enter(eventSender As Object, eventArgs As EventArgs) Handles txtSystemLimit0.Enter, txtSystemLimit4.Enter, txtSystemLimit3.Enter, txtSystemLimit2.Enter, txtSystemLimit1.Enter
        RaiseEvent SetCursor(CType(eventSender, TextBox).Tag)

    End Sub


    Private Sub SystemLimit_Leave(eventSender As Object, eventArgs As EventArgs) Handles txtSystemLimit0.Leave, txtSystemLimit4.Leave, txtSystemLimit3.Leave, txtSystemLimit2.Leave, txtSystemLimit1.Leave
        ' System limit boxes use field code 6. The field codes across the rows (1, 2, 92, 93, 13,
        ' 17, 14, 4, 6) are all distinct, so the receiver can tell the rows apart by code alone.
        RaiseEvent LoadFieldAction(71, 6, CType(eventSender, TextBox).Tag, 0)
    End Sub


    Private Sub SystemLimit_KeyDown(eventSender As Object, eventArgs As Windows.Forms.KeyEventArgs) Handles txtSystemLimit0.KeyDown, txtSystemLimit4.KeyDown, txtSystemLimit3.KeyDown, txtSystemLimit2.KeyDown, txtSystemLimit1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 6, CType(eventSender, TextBox).Tag, KeyCode)
    End Sub


    Private Sub SystemLimit_KeyPress(eventSender As Object, eventArgs As Windows.Forms.KeyPressEventArgs) Handles txtSystemLimit0.KeyPress, txtSystemLimit4.KeyPress, txtSystemLimit3.KeyPress, txtSystemLimit2.KeyPress, txtSystemLimit1.KeyPress
        Dim KeyChar As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 6, CType(eventSender, TextBox).Tag, KeyChar)
    End Sub

#End Region


    Private Sub cmdComment_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdComment.Click
        ' Raises DisplayComment with no arguments, leaving the receiver to decide what comment
        ' content to show.
        RaiseEvent DisplayComment()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Raises TestDLL with no arguments, so the button passes on no column or code.
        RaiseEvent TestDLL()

    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        RaiseEvent CloseApplication(False)

    End Sub

    Private Sub btnDes_Click(sender As Object, e As EventArgs) Handles btnDes.Click
        ' The three option buttons send codes 104, 105 and 106, each with the value 0, so the code
        ' alone selects the option.
        RaiseEvent OptChange(104, 0)
    End Sub

    Private Sub btnMin_Click(sender As Object, e As EventArgs) Handles btnMin.Click
        RaiseEvent OptChange(105, 0)
    End Sub

    Private Sub btnMax_Click(sender As Object, e As EventArgs) Handles btnMax.Click
        RaiseEvent OptChange(106, 0)
    End Sub

    Private Sub mnuConstLV_Click(sender As Object, e As EventArgs) Handles mnuConstLV.Click
        ' The two constant items share property code 7 and are told apart only by the Boolean,
        ' which is False here and True for the liquid item.
        RaiseEvent UpdateProperty(7, False)
    End Sub

    Private Sub mnuConstLiq_Click(sender As Object, e As EventArgs) Handles mnuConstLiq.Click
        RaiseEvent UpdateProperty(7, True)
    End Sub

    Private Sub mnuUnitsEnglish_Click(sender As Object, e As EventArgs) Handles mnuUnitsEnglish.Click
        ' The units codes are 7 for English, 8 for metric, 9 for custom and 10 for default, each
        ' paired with "PACK". Code 7 is also used by UpdateProperty, so these numbers only have
        ' meaning within their own event.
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

    Private Sub mnuHelpContents_Click(sender As Object, e As EventArgs) Handles mnuHelpContents.Click
        ' Each help item raises ActivateHelp with its own topic code (115, 116, 117, 118, 162, 241
        ' or 242) and module ID 1.
        RaiseEvent ActivateHelp(115, 1)
    End Sub

    Private Sub mnuHelpOffices_Click(sender As Object, e As EventArgs) Handles mnuHelpOffices.Click
        RaiseEvent ActivateHelp(117, 1)

    End Sub

    Private Sub mnuHelpAssistance_Click(sender As Object, e As EventArgs) Handles mnuHelpAssistance.Click
        RaiseEvent ActivateHelp(118, 1)
    End Sub

    Private Sub mnuSchool_Click(sender As Object, e As EventArgs) Handles mnuSchool.Click
        RaiseEvent ActivateHelp(242, 1)
    End Sub

    Private Sub mnuKGWebSite_Click(sender As Object, e As EventArgs) Handles mnuKGWebSite.Click
        RaiseEvent ActivateHelp(241, 1)
    End Sub

    Private Sub mnuHelpAbout_Click(sender As Object, e As EventArgs) Handles mnuHelpAbout.Click
        RaiseEvent ActivateHelp(116, 1)
    End Sub

    Private Sub mnuLicense_Click(sender As Object, e As EventArgs) Handles mnuLicense.Click
        RaiseEvent ActivateHelp(162, 1)
    End Sub

    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click
        ' The Exit item, the Close button, the Main window item and the Open case item all raise
        ' CloseApplication(False), so the receiver cannot tell these sources apart.
        RaiseEvent CloseApplication(False)
    End Sub

End Class
