' Turns this packing form's menu clicks, button clicks and per-bed text box input into raised
' events, so the subscriber does the actual work and these handlers keep no logic or state of
' their own. Each handler reads at most the sender's Tag, used as a bed index, and the key from
' the event args. It then raises one event with fixed numeric codes that tell the subscriber which
' field, action, option, unit system or help topic is meant. Most field groups follow one pattern:
' Enter raises SetCursor, while KeyDown, KeyPress and Leave raise LoadFieldAction with action
' codes 73, 72 and 71 plus a per-field code. The delegates at the end fix the argument lists those
' events carry.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports KGCrystalReport

Partial Public Class frmPackXL
    Inherits System.Windows.Forms.Form
	
#Region "frmPackMain Panel Events"
#Region "Printer Events"
	
    ''' <summary>
    ''' Preview and both print commands raise ActivateReport with module ID 1 and whatever
    ''' rptDocumentClass.reportdoc holds at click time; only the isPreview flag differs, and it is
    ''' True here.
    ''' </summary>
    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
		
		RaiseEvent ActivateReport(1, True, rptDocumentClass.reportdoc)
		
	End Sub
	
    ''' <summary>
    ''' This handler is wired to mnuPrint, not to a menu item named after it, so trace it by its
    ''' Handles clause; it raises exactly what cmdPrint raises, so the subscriber cannot tell the
    ''' two apart.
    ''' </summary>
    Private Sub mnuPrintPacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
		
		RaiseEvent ActivateReport(1, False, rptDocumentClass.reportdoc)
		
	End Sub
	
    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
		
		RaiseEvent ActivateReport(1, False, rptDocumentClass.reportdoc)
		
	End Sub
	
#End Region 
	
#Region "Window Menu Events"
	
    ''' <summary>
    ''' isResultWindow is passed as False, so this menu item never asks the subscriber for the
    ''' results form of the tray window.
    ''' </summary>
    Private Sub mnuWindowTrayDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowTrayDesign.Click
		
		RaiseEvent ActivateTrays(False)
		
	End Sub
	
    ''' <summary>
    ''' ActivateMeshpad and ActivateLoadings carry no arguments, so any context the subscriber needs
    ''' must come from its own state.
    ''' </summary>
    Private Sub mnuWindowMeshpad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowMeshpad.Click
		
		RaiseEvent ActivateMeshpad()
		
	End Sub

    Private Sub mnuWindowLoadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowLoadings.Click
		
		RaiseEvent ActivateLoadings()
		
	End Sub
	
    Private Sub mnuWindowMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowMain.Click
		
		' This raises the same CloseApplication(False) as cmdClose and mnuExit, so the host
		' cannot tell these three apart from the event alone.
		RaiseEvent CloseApplication(False)
		
	End Sub
	
#End Region 
	
#Region "Header Name Events"
	
    ''' <summary>
    ''' Header boxes report field code 93. The bed index comes from the sender's Tag, not from the
    ''' control name, so each box's Tag must hold a value CShort can convert; an unset Tag (Nothing)
    ''' converts to 0 and reports as bed 0.
    ''' </summary>
    Private Sub txtHeader_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtHeader0.KeyDown, txtHeader4.KeyDown, txtHeader3.KeyDown, txtHeader2.KeyDown, txtHeader1.KeyDown
        ' KeyCode excludes modifier flags, so the value fits in a Short, and the Shift, Ctrl and
        ' Alt state is not passed on.
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        RaiseEvent LoadFieldAction(73, 93, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub
	
    ''' <summary>
    ''' KeyPress follows KeyDown only for keys that produce a character, so the subscriber sees 73
    ''' then 72 for typed characters and only 73 for keys such as arrows or Delete.
    ''' </summary>
    Private Sub txtHeader_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHeader0.KeyPress, txtHeader4.KeyPress, txtHeader3.KeyPress, txtHeader2.KeyPress, txtHeader1.KeyPress
        ' Asc returns the character's code in the current ANSI code page, not its Unicode code
        ' point, so values for non-ASCII characters depend on the system locale.
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        ' KeyAscii is passed ByVal and eventArgs.Handled is never set, so the subscriber cannot
        ' suppress or replace the typed character through this event; the TextBox applies it
        ' either way.
        RaiseEvent LoadFieldAction(72, 93, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
	End Sub
	
    ''' <summary>
    ''' Leave passes 0 in the key slot, so for action 71 the subscriber must not read that argument
    ''' as a real key.
    ''' </summary>
    Private Sub txtHeader_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHeader0.Leave, txtHeader4.Leave, txtHeader3.Leave, txtHeader2.Leave, txtHeader1.Leave
        RaiseEvent LoadFieldAction(71, 93, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub
	
#End Region 
	
#Region "Zone Name Events"
	
    ''' <summary>
    ''' Zone name boxes use field code 1 for their key and Leave events.
    ''' </summary>
    Private Sub ZoneName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName0.Enter, txtZoneName4.Enter, txtZoneName3.Enter, txtZoneName2.Enter, txtZoneName1.Enter
        ' Enter passes only the Tag index and no field code, so every box for the same bed raises
        ' the same call. The header boxes have no Enter handler and raise no SetCursor.
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
	End Sub
	
    ''' <summary>
    ''' The cast to TextBox means every control listed in this Handles clause must be a TextBox, or
    ''' the handler throws InvalidCastException.
    ''' </summary>
    Private Sub ZoneName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtZoneName0.KeyDown, txtZoneName4.KeyDown, txtZoneName3.KeyDown, txtZoneName2.KeyDown, txtZoneName1.KeyDown
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        RaiseEvent LoadFieldAction(73, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub
	
    Private Sub ZoneName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtZoneName0.KeyPress, txtZoneName4.KeyPress, txtZoneName3.KeyPress, txtZoneName2.KeyPress, txtZoneName1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        RaiseEvent LoadFieldAction(72, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
	End Sub
	
    Private Sub ZoneName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName0.Leave, txtZoneName4.Leave, txtZoneName3.Leave, txtZoneName2.Leave, txtZoneName1.Leave
        RaiseEvent LoadFieldAction(71, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub

    ''' <summary>
    ''' Description boxes use field code 2, so they share the bed index with zone names and differ
    ''' from them only by that code.
    ''' </summary>
    Private Sub Description_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription0.Enter, txtDescription4.Enter, txtDescription3.Enter, txtDescription2.Enter, txtDescription1.Enter
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
	End Sub
	
    Private Sub Description_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDescription0.KeyDown, txtDescription4.KeyDown, txtDescription3.KeyDown, txtDescription2.KeyDown, txtDescription1.KeyDown
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        RaiseEvent LoadFieldAction(73, 2, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub
	
    Private Sub Description_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription0.KeyPress, txtDescription4.KeyPress, txtDescription3.KeyPress, txtDescription2.KeyPress, txtDescription1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        RaiseEvent LoadFieldAction(72, 2, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
	End Sub
	
    Private Sub Description_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription0.Leave, txtDescription4.Leave, txtDescription3.Leave, txtDescription2.Leave, txtDescription1.Leave
        RaiseEvent LoadFieldAction(71, 2, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub
	
    ''' <summary>
    ''' Tray number boxes use field code 92, close to the header's 93, so do not confuse the two
    ''' codes when editing.
    ''' </summary>
    Private Sub TrayNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrayNumber0.Enter, txtTrayNumber4.Enter, txtTrayNumber3.Enter, txtTrayNumber2.Enter, txtTrayNumber1.Enter
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
	End Sub
	
    Private Sub TrayNumber_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTrayNumber0.KeyDown, txtTrayNumber4.KeyDown, txtTrayNumber3.KeyDown, txtTrayNumber2.KeyDown, txtTrayNumber1.KeyDown
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        RaiseEvent LoadFieldAction(73, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub
	
    Private Sub TrayNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTrayNumber0.KeyPress, txtTrayNumber4.KeyPress, txtTrayNumber3.KeyPress, txtTrayNumber2.KeyPress, txtTrayNumber1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        RaiseEvent LoadFieldAction(72, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
	End Sub
	
    Private Sub TrayNumber_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrayNumber0.Leave, txtTrayNumber4.Leave, txtTrayNumber3.Leave, txtTrayNumber2.Leave, txtTrayNumber1.Leave
        RaiseEvent LoadFieldAction(71, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub
	
    ''' <summary>
    ''' Size and category labels have no key handlers. A click passes only the label's Tag as the
    ''' index, and the cast to Label means these Handles lists must contain Labels only.
    ''' </summary>
    Private Sub lblSize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblSize0.Click, lblSize4.Click, lblSize3.Click, lblSize2.Click, lblSize1.Click
        RaiseEvent SetPackSizeList(CShort(CType(eventSender, System.Windows.Forms.Label).Tag))
	End Sub
	
    ''' <summary>
    ''' DisplayPackType gets the same kind of Tag index that SetPackSizeList gets, so the subscriber
    ''' chooses the bed by index alone.
    ''' </summary>
    Private Sub lblCategory_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblCategory0.Click, lblCategory4.Click, lblCategory3.Click, lblCategory2.Click, lblCategory1.Click
        RaiseEvent DisplayPackType(CShort(CType(eventSender, System.Windows.Forms.Label).Tag))
	End Sub
#End Region

#Region "Size Events"

    ''' <summary>
    ''' Diameter boxes use field code 13.
    ''' </summary>
    Private Sub Diameter_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDiameter0.Enter, txtDiameter4.Enter, txtDiameter3.Enter, txtDiameter2.Enter, txtDiameter1.Enter
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
	End Sub
	
    ''' <summary>
    ''' Example: typing 5 in the diameter box whose Tag is 2 raises LoadFieldAction(73, 13, 2, 53)
    ''' from KeyDown, because Keys.D5 is 53, and then (72, 13, 2, 53) from KeyPress, because
    ''' Asc("5") is 53. The two key values match for digits but not always: a lowercase a gives
    ''' KeyCode 65 and KeyAscii 97.
    ''' </summary>
    Private Sub Diameter_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDiameter0.KeyDown, txtDiameter4.KeyDown, txtDiameter3.KeyDown, txtDiameter2.KeyDown, txtDiameter1.KeyDown
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        RaiseEvent LoadFieldAction(73, 13, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub
	
    Private Sub Diameter_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDiameter0.KeyPress, txtDiameter4.KeyPress, txtDiameter3.KeyPress, txtDiameter2.KeyPress, txtDiameter1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        RaiseEvent LoadFieldAction(72, 13, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
	End Sub
	
    Private Sub Diameter_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDiameter0.Leave, txtDiameter4.Leave, txtDiameter3.Leave, txtDiameter2.Leave, txtDiameter1.Leave
        RaiseEvent LoadFieldAction(71, 13, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub

    ''' <summary>
    ''' Layer boxes use field code 17. Their Handles lists run 0 to 4 rather than 4 to 1, which
    ''' makes no difference, because the index comes from Tag.
    ''' </summary>
    Private Sub txtLayers_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLayers0.Enter, txtLayers1.Enter, txtLayers2.Enter, txtLayers3.Enter, txtLayers4.Enter
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
	End Sub
	
    Private Sub txtLayers_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLayers0.KeyDown, txtLayers1.KeyDown, txtLayers2.KeyDown, txtLayers3.KeyDown, txtLayers4.KeyDown
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        RaiseEvent LoadFieldAction(73, 17, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub
	
    Private Sub txtLayers_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLayers0.KeyPress, txtLayers1.KeyPress, txtLayers2.KeyPress, txtLayers3.KeyPress, txtLayers4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        RaiseEvent LoadFieldAction(72, 17, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
	End Sub
	
    Private Sub txtLayers_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLayers0.Leave, txtLayers1.Leave, txtLayers2.Leave, txtLayers3.Leave, txtLayers4.Leave
        RaiseEvent LoadFieldAction(71, 17, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub

    ''' <summary>
    ''' Pack height boxes use field code 14, next to diameter's 13 but not next to layers' 17.
    ''' </summary>
    Private Sub txtPackHeight_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPackHeight0.Enter, txtPackHeight1.Enter, txtPackHeight2.Enter, txtPackHeight3.Enter, txtPackHeight4.Enter
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
	End Sub
	
    Private Sub txtPackHeight_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtPackHeight0.KeyDown, txtPackHeight1.KeyDown, txtPackHeight2.KeyDown, txtPackHeight3.KeyDown, txtPackHeight4.KeyDown
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        RaiseEvent LoadFieldAction(73, 14, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
	End Sub
	
    Private Sub txtPackHeight_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPackHeight0.KeyPress, txtPackHeight1.KeyPress, txtPackHeight2.KeyPress, txtPackHeight3.KeyPress, txtPackHeight4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        RaiseEvent LoadFieldAction(72, 14, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
	End Sub
	
    Private Sub txtPackHeight_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPackHeight0.Leave, txtPackHeight1.Leave, txtPackHeight2.Leave, txtPackHeight3.Leave, txtPackHeight4.Leave
        RaiseEvent LoadFieldAction(71, 14, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub

#End Region

#Region "Capacity Events"
    ''' <summary>
    ''' Capacity boxes use field code 4.
    ''' </summary>
    Private Sub Capacity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCapacity0.Enter, txtCapacity4.Enter, txtCapacity3.Enter, txtCapacity2.Enter, txtCapacity1.Enter
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
    End Sub

    Private Sub Capacity_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtCapacity0.KeyDown, txtCapacity4.KeyDown, txtCapacity3.KeyDown, txtCapacity2.KeyDown, txtCapacity1.KeyDown
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        RaiseEvent LoadFieldAction(73, 4, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub

    Private Sub Capacity_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCapacity0.KeyPress, txtCapacity4.KeyPress, txtCapacity3.KeyPress, txtCapacity2.KeyPress, txtCapacity1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        RaiseEvent LoadFieldAction(72, 4, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub

    Private Sub Capacity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCapacity0.Leave, txtCapacity4.Leave, txtCapacity3.Leave, txtCapacity2.Leave, txtCapacity1.Leave
        RaiseEvent LoadFieldAction(71, 4, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
    End Sub

    ''' <summary>
    ''' System limit boxes use field code 6; like every group here, Enter sends only the index and
    ''' the subscriber works out the field from later key or Leave events.
    ''' </summary>
    Private Sub SystemLimit_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSystemLimit0.Enter, txtSystemLimit4.Enter, txtSystemLimit3.Enter, txtSystemLimit2.Enter, txtSystemLimit1.Enter
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
    End Sub

    Private Sub SystemLimit_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSystemLimit0.KeyDown, txtSystemLimit4.KeyDown, txtSystemLimit3.KeyDown, txtSystemLimit2.KeyDown, txtSystemLimit1.KeyDown
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        RaiseEvent LoadFieldAction(73, 6, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub

    Private Sub SystemLimit_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSystemLimit0.KeyPress, txtSystemLimit4.KeyPress, txtSystemLimit3.KeyPress, txtSystemLimit2.KeyPress, txtSystemLimit1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        RaiseEvent LoadFieldAction(72, 6, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub

    Private Sub SystemLimit_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSystemLimit0.Leave, txtSystemLimit4.Leave, txtSystemLimit3.Leave, txtSystemLimit2.Leave, txtSystemLimit1.Leave
        RaiseEvent LoadFieldAction(71, 6, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
    End Sub

#End Region 
	
	'Note Button
    Private Sub cmdComment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdComment.Click
		' DisplayComment carries no bed index or field code, so the subscriber gets no context
		' from the event itself.
		RaiseEvent DisplayComment()
	End Sub
	
#End Region 
	
#Region "Actuator Click Events"
	
	Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
		
		RaiseEvent CloseApplication(False)
		
	End Sub
	
	Private Sub btnDes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDes.Click
		
		' The new-value argument is 0 for all three buttons, so only the codes 104, 105 and 106
		' tell btnDes, btnMin and btnMax apart.
		RaiseEvent OptChange(104, 0)
		
	End Sub
	
	Private Sub btnMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.Click
		
		RaiseEvent OptChange(105, 0)
		
	End Sub
	
	Private Sub btnMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMax.Click
		
		RaiseEvent OptChange(106, 0)
		
	End Sub
	
#End Region 
	
#Region "Setup Menu Events"
	
	Private Sub mnuConstLV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConstLV.Click
		
		' Both constant menu items send code 7, and only the Boolean tells them apart: False here,
		' True for mnuConstLiq. This 7 belongs to UpdateProperty and is separate from UpdateUnits'
		' code 7.
		RaiseEvent UpdateProperty(7, False)
		
	End Sub
	
	Private Sub mnuConstLiq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConstLiq.Click
		
		RaiseEvent UpdateProperty(7, True)
		
	End Sub
	
	Private Sub mnuUnitsEnglish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsEnglish.Click
		
		' UpdateUnits codes do not follow menu order: English 7, Metric 8, Custom 9, Default 10.
		' Every item passes "PACK" as strEqType, so a change here must keep that string the same
		' in all four.
		RaiseEvent UpdateUnits(7, "PACK")
		
	End Sub
	
	Private Sub mnuUnitsMetric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsMetric.Click
		
		RaiseEvent UpdateUnits(8, "PACK")
		
	End Sub
	
	Private Sub mnuUnitsDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsDefault.Click
		
		' Default sends 10 and Custom sends 9, the reverse of their position in this region, so
		' check the code and not the order when moving items.
		RaiseEvent UpdateUnits(10, "PACK")
		
	End Sub
	
	Private Sub mnuUnitsCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsCustom.Click
		
		RaiseEvent UpdateUnits(9, "PACK")
		
	End Sub
	
#End Region 
	
#Region "Help Menu Events"
	
	Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
		
		' Each help item passes its own topic code with module ID 1, the same module ID
		' ActivateReport uses. The codes 115 to 118, 162, 241 and 242 do not follow menu order, so
		' edit them item by item.
		RaiseEvent ActivateHelp(115, 1)
		
	End Sub
	
	Private Sub mnuHelpOffices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpOffices.Click
		
		RaiseEvent ActivateHelp(117, 1)
		
	End Sub
	
	Private Sub mnuHelpAssistance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAssistance.Click
		
		RaiseEvent ActivateHelp(118, 1)
		
	End Sub
	
	Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
		
		RaiseEvent ActivateHelp(116, 1)
		
	End Sub
	
	Private Sub mnuLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicense.Click
		
		' The license item uses code 162 through the same ActivateHelp event as the help topics,
		' so the subscriber must handle it there too.
		RaiseEvent ActivateHelp(162, 1)
		
	End Sub
	
	Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
		
		RaiseEvent CloseApplication(False)
		
	End Sub
	
	Private Sub mnuSchool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSchool.Click
		
		RaiseEvent ActivateHelp(242, 1)
		
	End Sub
	
	Private Sub mnuKGWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKGWebSite.Click
		
		RaiseEvent ActivateHelp(241, 1)
		
	End Sub
	
#End Region 
	
    ''' <summary>
    ''' Each delegate's parameter list matches the arguments the handlers above raise. The codes and
    ''' indexes are all Short, so any new code or Tag value must stay within the Short range.
    ''' </summary>
    Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short, ByVal intModuleID As Short)
    Public Delegate Sub ActivateLoadingsEventHandler()
    Public Delegate Sub ActivateMeshpadEventHandler()
    ''' <summary>
    ''' ReportDocument is the Crystal Reports engine type imported at the top, and it is why
    ''' ActivateReport can hand the document itself to the subscriber.
    ''' </summary>
    Public Delegate Sub ActivateReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean, ByVal report As ReportDocument)
    ''' <summary>
    ''' isResultWindow is the flag mnuWindowTrayDesign sets to False.
    ''' </summary>
    Public Delegate Sub ActivateTraysEventHandler(ByVal isResultWindow As Boolean)
    ''' <summary>
    ''' isExit is the flag that every close path in this file sets to False.
    ''' </summary>
    Public Delegate Sub CloseApplicationEventHandler(ByVal isExit As Boolean)
    Public Delegate Sub DisplayCommentEventHandler()
    Public Delegate Sub DisplayEfficiencyEventHandler(ByVal intIndex As Short)
    Public Delegate Sub DisplayPackTypeEventHandler(ByVal intIndex As Short)
    Public Delegate Sub DisplayPictureEventHandler(ByVal intColumnIndex As Short, ByVal intPictureIndex As Short)
    Public Delegate Sub DisplayWarningEventHandler(ByVal intIndex As Short)
    Public Delegate Sub ErasePackingEventHandler()
    ''' <summary>
    ''' intActionCode is 73 for KeyDown, 72 for KeyPress and 71 for Leave. intLoadFieldCode is 93
    ''' for header, 1 for zone name, 2 for description, 92 for tray number, 13 for diameter, 17 for
    ''' layers, 14 for pack height, 4 for capacity and 6 for system limit. KeyCode holds a Keys
    ''' value, an ANSI character code or 0, depending on the action.
    ''' </summary>
    Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
    Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
    ''' <summary>
    ''' intNewValue is 0 for every OptChange raised here; intCode alone selects the option.
    ''' </summary>
    Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
    Public Delegate Sub PrintReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
    ''' <summary>
    ''' SetCursor carries only the bed index from Tag, with no field code.
    ''' </summary>
    Public Delegate Sub SetCursorEventHandler(ByVal intIndex As Short)
    Public Delegate Sub SetPackSizeListEventHandler(ByVal intIndex As Short)
    ''' <summary>
    ''' isValue is the Boolean that separates the two constant menu items sharing code 7.
    ''' </summary>
    Public Delegate Sub UpdatePropertyEventHandler(ByVal intCode As Short, ByVal isValue As Boolean)
    ''' <summary>
    ''' strEqType names the equipment type the new units apply to; every call here passes "PACK".
    ''' </summary>
    Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short, ByVal strEqType As String)

End Class
