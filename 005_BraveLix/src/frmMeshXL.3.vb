' Routes the mesh pad form's control input to form-level events, so the code listening to the form
' does the work. Each text box group raises SetCursor on Enter. On KeyDown, KeyPress and Leave it
' raises LoadFieldAction with a field code for the group, the control's Tag as its index and a key
' value. Leave is reported as the Unload action with a key value of 0. Buttons and menu items
' raise events for rate option, units, help, area calculation, comments, closing and switching
' windows, and the delegates at the end set the parameter lists listeners receive.
Option Strict Off
Option Explicit On

Imports VelteRio
Imports AlleRio
Imports QualaNex
Imports QuanoTro

Partial Public Class frmMeshXL
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Only txtHeader3 and txtHeader4 are wired here; their Tag is converted to Short under Option
	''' Strict Off, so each Tag must hold a distinct number for the listener to tell the headers
	''' apart.
	''' </summary>
	Private Sub txtHeader_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtHeader3.KeyDown, txtHeader4.KeyDown
		
		' KeyCode carries the key without modifier flags, so the value stays small enough for a
		' Short.
		Dim KeyCode As Short
		KeyCode = eventArgs.KeyCode
		RaiseEvent LoadFieldAction(E_LoadFieldAction.KeyDown, E_txtLoad.HeaderText, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyCode)
		
	End Sub
	''' <summary>
	''' Sends the character code from Asc rather than a key code; KeyAscii is a local copy and is
	''' never written back to eventArgs, so the listener cannot replace or cancel the typed
	''' character through it.
	''' </summary>
	Private Sub txtHeader_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHeader3.KeyPress, txtHeader4.KeyPress
		
		Dim KeyAscii As Short
		KeyAscii = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(E_LoadFieldAction.KeyPress, E_txtLoad.HeaderText, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyAscii)
		
	End Sub
	''' <summary>
	''' Leave is sent as the Unload action with 0, since no key is involved when focus moves away.
	''' </summary>
	Private Sub txtHeader_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHeader3.Leave, txtHeader4.Leave
		
		RaiseEvent LoadFieldAction(E_LoadFieldAction.Unload, E_txtLoad.HeaderText, CType(eventSender, System.Windows.Forms.TextBox).Tag, 0)
		
	End Sub
	
	''' <summary>
	''' The three zone name boxes share these handlers; the Tag passed to SetCursor tells the
	''' listener which box now has focus.
	''' </summary>
	Private Sub ZoneName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName3.Enter, txtZoneName2.Enter, txtZoneName1.Enter
		
		RaiseEvent SetCursor(CType(eventSender, System.Windows.Forms.TextBox).Tag)
		
	End Sub
	''' <summary>
	''' Zone names are reported under the Cell field code, not a code of their own.
	''' </summary>
	Private Sub ZoneName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtZoneName3.KeyDown, txtZoneName2.KeyDown, txtZoneName1.KeyDown
		
		Dim KeyCode As Short
		KeyCode = eventArgs.KeyCode
		RaiseEvent LoadFieldAction(E_LoadFieldAction.KeyDown, E_txtLoad.Cell, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyCode)
		
	End Sub
	''' <summary>
	''' Same character-code path as the header KeyPress, tagged as Cell.
	''' </summary>
	Private Sub ZoneName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtZoneName3.KeyPress, txtZoneName2.KeyPress, txtZoneName1.KeyPress
		
		Dim KeyAscii As Short
		KeyAscii = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(E_LoadFieldAction.KeyPress, E_txtLoad.Cell, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyAscii)
		
	End Sub
	Private Sub ZoneName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName3.Leave, txtZoneName2.Leave, txtZoneName1.Leave
		
		RaiseEvent LoadFieldAction(E_LoadFieldAction.Unload, E_txtLoad.Cell, CType(eventSender, System.Windows.Forms.TextBox).Tag, 0)
		
	End Sub
	
	''' <summary>
	''' Description boxes 1 to 3 follow the same Enter, KeyDown, KeyPress and Leave pattern under
	''' the Description field code.
	''' </summary>
	Private Sub Description_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription3.Enter, txtDescription2.Enter, txtDescription1.Enter
		
		RaiseEvent SetCursor(CType(eventSender, System.Windows.Forms.TextBox).Tag)
		
	End Sub
	Private Sub Description_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDescription3.KeyDown, txtDescription2.KeyDown, txtDescription1.KeyDown
		
		Dim KeyCode As Short
		KeyCode = eventArgs.KeyCode
		RaiseEvent LoadFieldAction(E_LoadFieldAction.KeyDown, E_txtLoad.Description, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyCode)
		
	End Sub
	Private Sub Description_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription3.KeyPress, txtDescription2.KeyPress, txtDescription1.KeyPress
		
		Dim KeyAscii As Short
		KeyAscii = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(E_LoadFieldAction.KeyPress, E_txtLoad.Description, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyAscii)
		
	End Sub
	''' <summary>
	''' Unload with 0 marks the end of editing a description box.
	''' </summary>
	Private Sub Description_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription3.Leave, txtDescription2.Leave, txtDescription1.Leave
		
		RaiseEvent LoadFieldAction(E_LoadFieldAction.Unload, E_txtLoad.Description, CType(eventSender, System.Windows.Forms.TextBox).Tag, 0)
		
	End Sub

    ''' <summary>
    ''' The sender is cast to Label, so any control added to this Handles list must be a Label or
    ''' the cast fails at run time.
    ''' </summary>
    Private Sub lblCategory_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblCategory3.Click, lblCategory2.Click, lblCategory1.Click

        RaiseEvent DisplayMeshType(CType(eventSender, System.Windows.Forms.Label).Tag)

    End Sub
	
	''' <summary>
	''' Diameter boxes 1 to 3 report under the Diameter field code.
	''' </summary>
	Private Sub Diameter_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDiameter3.Enter, txtDiameter2.Enter, txtDiameter1.Enter
		
		RaiseEvent SetCursor(CType(eventSender, System.Windows.Forms.TextBox).Tag)
		
	End Sub
	Private Sub Diameter_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDiameter3.KeyDown, txtDiameter2.KeyDown, txtDiameter1.KeyDown
		
		Dim KeyCode As Short
		KeyCode = eventArgs.KeyCode
		RaiseEvent LoadFieldAction(E_LoadFieldAction.KeyDown, E_txtLoad.Diameter, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyCode)
		
	End Sub
	''' <summary>
	''' KeyPress for diameters passes the Asc value, as the other groups do.
	''' </summary>
	Private Sub Diameter_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDiameter3.KeyPress, txtDiameter2.KeyPress, txtDiameter1.KeyPress
		
		Dim KeyAscii As Short
		KeyAscii = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(E_LoadFieldAction.KeyPress, E_txtLoad.Diameter, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyAscii)
		
	End Sub
	Private Sub Diameter_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDiameter3.Leave, txtDiameter2.Leave, txtDiameter1.Leave
		
		RaiseEvent LoadFieldAction(E_LoadFieldAction.Unload, E_txtLoad.Diameter, CType(eventSender, System.Windows.Forms.TextBox).Tag, 0)
		
	End Sub
	
	
	''' <summary>
	''' The txtArea0 to txtArea4 boxes report under the Layers field code, and this group is
	''' numbered 0 to 4, unlike the 1-to-3 zone, description and diameter groups.
	''' </summary>
	Private Sub txtLayers_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtArea0.Enter, txtArea1.Enter, txtArea2.Enter, txtArea3.Enter, txtArea4.Enter
		
		RaiseEvent SetCursor(CType(eventSender, System.Windows.Forms.TextBox).Tag)
		
	End Sub
	Private Sub txtLayers_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtArea0.KeyDown, txtArea1.KeyDown, txtArea2.KeyDown, txtArea3.KeyDown, txtArea4.KeyDown
		
		Dim KeyCode As Short
		KeyCode = eventArgs.KeyCode
		RaiseEvent LoadFieldAction(E_LoadFieldAction.KeyDown, E_txtLoad.Layers, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyCode)
	End Sub
	Private Sub txtLayers_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtArea0.KeyPress, txtArea1.KeyPress, txtArea2.KeyPress, txtArea3.KeyPress, txtArea4.KeyPress
		
		Dim KeyAscii As Short
		KeyAscii = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(E_LoadFieldAction.KeyPress, E_txtLoad.Layers, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyAscii)
	End Sub
	''' <summary>
	''' Unload with 0 for the txtArea boxes, still tagged as Layers.
	''' </summary>
	Private Sub txtLayers_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtArea0.Leave, txtArea1.Leave, txtArea2.Leave, txtArea3.Leave, txtArea4.Leave
		
		RaiseEvent LoadFieldAction(E_LoadFieldAction.Unload, E_txtLoad.Layers, CType(eventSender, System.Windows.Forms.TextBox).Tag, 0)
	End Sub
	
	''' <summary>
	''' Mesh thickness boxes 0 to 4 report under MeshPadThk, matching the five-entry numbering of
	''' the txtArea group.
	''' </summary>
	Private Sub txtMeshThk_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMeshThk0.Enter, txtMeshThk1.Enter, txtMeshThk2.Enter, txtMeshThk3.Enter, txtMeshThk4.Enter
		
		RaiseEvent SetCursor(CType(eventSender, System.Windows.Forms.TextBox).Tag)
	End Sub
	Private Sub txtMeshThk_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtMeshThk0.KeyDown, txtMeshThk1.KeyDown, txtMeshThk2.KeyDown, txtMeshThk3.KeyDown, txtMeshThk4.KeyDown
		
		Dim KeyCode As Short
		KeyCode = eventArgs.KeyCode
		RaiseEvent LoadFieldAction(E_LoadFieldAction.KeyDown, E_txtLoad.MeshPadThk, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyCode)
	End Sub
	Private Sub txtMeshThk_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMeshThk0.KeyPress, txtMeshThk1.KeyPress, txtMeshThk2.KeyPress, txtMeshThk3.KeyPress, txtMeshThk4.KeyPress
		
		Dim KeyAscii As Short
		KeyAscii = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(E_LoadFieldAction.KeyPress, E_txtLoad.MeshPadThk, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyAscii)
	End Sub
	Private Sub txtMeshThk_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMeshThk0.Leave, txtMeshThk1.Leave, txtMeshThk2.Leave, txtMeshThk3.Leave, txtMeshThk4.Leave
		
		RaiseEvent LoadFieldAction(E_LoadFieldAction.Unload, E_txtLoad.MeshPadThk, CType(eventSender, System.Windows.Forms.TextBox).Tag, 0)
	End Sub
	
	
	''' <summary>
	''' Percent entrainment boxes 1 to 3 report under PctEntrain.
	''' </summary>
	Private Sub PctEntrainment_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPctEntrainment3.Enter, txtPctEntrainment2.Enter, txtPctEntrainment1.Enter
		
		RaiseEvent SetCursor(CType(eventSender, System.Windows.Forms.TextBox).Tag)
	End Sub
	Private Sub PctEntrainment_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtPctEntrainment3.KeyDown, txtPctEntrainment2.KeyDown, txtPctEntrainment1.KeyDown
		
		Dim KeyCode As Short
		KeyCode = eventArgs.KeyCode
		RaiseEvent LoadFieldAction(E_LoadFieldAction.KeyDown, E_txtLoad.PctEntrain, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyCode)
	End Sub
	Private Sub PctEntrainment_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPctEntrainment3.KeyPress, txtPctEntrainment2.KeyPress, txtPctEntrainment1.KeyPress
		
		Dim KeyAscii As Short
		KeyAscii = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(E_LoadFieldAction.KeyPress, E_txtLoad.PctEntrain, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyAscii)
	End Sub
	Private Sub PctEntrainment_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPctEntrainment3.Leave, txtPctEntrainment2.Leave, txtPctEntrainment1.Leave
		
		RaiseEvent LoadFieldAction(E_LoadFieldAction.Unload, E_txtLoad.PctEntrain, CType(eventSender, System.Windows.Forms.TextBox).Tag, 0)
	End Sub
	
	
	''' <summary>
	''' Only two entrainment load boxes are wired, both reporting under EntrainLoad.
	''' </summary>
	Private Sub EntrainmentLoad_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEntrainment2.Enter, txtEntrainment1.Enter
		
		RaiseEvent SetCursor(CType(eventSender, System.Windows.Forms.TextBox).Tag)
	End Sub
	Private Sub EntrainmentLoad_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtEntrainment2.KeyDown, txtEntrainment1.KeyDown
		
		Dim KeyCode As Short
		KeyCode = eventArgs.KeyCode
		RaiseEvent LoadFieldAction(E_LoadFieldAction.KeyDown, E_txtLoad.EntrainLoad, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyCode)
	End Sub
	Private Sub EntrainmentLoad_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtEntrainment2.KeyPress, txtEntrainment1.KeyPress
		
		Dim KeyAscii As Short
		KeyAscii = Asc(eventArgs.KeyChar)
		RaiseEvent LoadFieldAction(E_LoadFieldAction.KeyPress, E_txtLoad.EntrainLoad, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyAscii)
	End Sub
	Private Sub EntrainmentLoad_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEntrainment2.Leave, txtEntrainment1.Leave
		
		RaiseEvent LoadFieldAction(E_LoadFieldAction.Unload, E_txtLoad.EntrainLoad, CType(eventSender, System.Windows.Forms.TextBox).Tag, 0)
	End Sub
	
	''' <summary>
	''' DisplayComment carries no arguments, so the listener decides what comment to show.
	''' </summary>
	Private Sub cmdComment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdComment.Click
		
		RaiseEvent DisplayComment()
	End Sub
	
	''' <summary>
	''' Passes False, so listeners receive isExit as False from this button.
	''' </summary>
	Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
		
		RaiseEvent CloseApplication(False)
		
	End Sub
	
	''' <summary>
	''' Each rate button raises OptChange with its E_Opt code and 0 as the new value, so the code
	''' alone tells the listener which rate was chosen.
	''' </summary>
	Private Sub btnDes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDes.Click
		
		RaiseEvent OptChange(E_Opt.Design, 0)
	End Sub
	Private Sub btnMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.Click
		
		RaiseEvent OptChange(E_Opt.MinRate, 0)
	End Sub
	Private Sub btnMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMax.Click
		
		RaiseEvent OptChange(E_Opt.MaxRate, 0)
	End Sub
	
	
	''' <summary>
	''' Each units item passes its E_WBCode choice together with the equipment tag "MPAD", which
	''' listeners receive as strEqType.
	''' </summary>
	Private Sub mnuUnitsEnglish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsEnglish.Click
		
		RaiseEvent UpdateUnits(E_WBCode.English, "MPAD")
	End Sub
	Private Sub mnuUnitsMetric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsMetric.Click
		
		RaiseEvent UpdateUnits(E_WBCode.Metric, "MPAD")
	End Sub
	Private Sub mnuUnitsDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsDefault.Click
		
		RaiseEvent UpdateUnits(E_WBCode.DefUnits, "MPAD")
	End Sub
	Private Sub mnuUnitsCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsCustom.Click
		
		RaiseEvent UpdateUnits(E_WBCode.CustomUnits, "MPAD")
	End Sub
	
    ''' <summary>
    ''' Every help item but the license passes module ID 15; the E_CodeHelp code picks which help is
    ''' shown.
    ''' </summary>
    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click

        RaiseEvent ActivateHelp(E_CodeHelp.NoCode, 15)

    End Sub
    Private Sub mnuHelpOffices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpOffices.Click

        RaiseEvent ActivateHelp(E_CodeHelp.Offices, 15)

    End Sub
	Private Sub mnuHelpAssistance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAssistance.Click

        RaiseEvent ActivateHelp(E_CodeHelp.Assistance, 15)

    End Sub
    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click

        RaiseEvent ActivateHelp(E_CodeHelp.Form, 15)

    End Sub
    ''' <summary>
    ''' License help passes module ID 6, not the 15 used by the other help items.
    ''' </summary>
    Private Sub mnuLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicense.Click
        RaiseEvent ActivateHelp(E_CodeHelp.License, 6)
    End Sub
	
	''' <summary>
	''' Area buttons 0 to 4 share this handler; the sender is cast to Button, and its Tag becomes
	''' the Short index for CalculateArea.
	''' </summary>
	Private Sub btnAreaCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAreaCalc0.Click, btnAreaCalc1.Click, btnAreaCalc2.Click, btnAreaCalc3.Click, btnAreaCalc4.Click
		
		RaiseEvent CalculateArea(CType(sender, System.Windows.Forms.Button).Tag)
	End Sub
	
	''' <summary>
	''' ActivatePackings takes no arguments.
	''' </summary>
	Private Sub mnuWindowPacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowPacking.Click
		
		RaiseEvent ActivatePackings()
	End Sub

	''' <summary>
	''' These delegates set the parameter lists of the form's events. For
	''' LoadFieldActionEventHandler, the handlers above show that KeyCode carries a key code for
	''' KeyDown, an Asc character code for KeyPress and 0 for Unload.
	''' </summary>
	Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short, ByVal intModuleID As Short)
	Public Delegate Sub ActivateLoadingsEventHandler()
	Public Delegate Sub ActivatePackingsEventHandler()
	''' <summary>
	''' The report delegate hands listeners a Crystal Reports ReportDocument along with the module
	''' ID and preview flag.
	''' </summary>
	Public Delegate Sub ActivateReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean, ByVal report As CrystalDecisions.CrystalReports.Engine.ReportDocument)
	Public Delegate Sub ActivateTraysEventHandler(ByVal isResultWindow As Boolean)
	Public Delegate Sub CalculateAreaEventHandler(ByVal intIndex As Short)
	Public Delegate Sub CloseApplicationEventHandler(ByVal isExit As Boolean)
	Public Delegate Sub DisplayCommentEventHandler()
	Public Delegate Sub DisplayEfficiencyEventHandler(ByVal intIndex As Short)
	Public Delegate Sub DisplayMeshTypeEventHandler(ByVal intIndex As Short)
	Public Delegate Sub DisplayPictureEventHandler(ByVal intColumnIndex As Short, ByVal intPictureIndex As Short)
	Public Delegate Sub DisplayWarningEventHandler(ByVal intIndex As Short)
	Public Delegate Sub EraseMeshEventHandler()
	Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
	Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
	Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
	Public Delegate Sub PrintReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
	Public Delegate Sub SetCursorEventHandler(ByVal intIndex As Short)
	Public Delegate Sub UpdatePropertyEventHandler(ByVal intCode As Short, ByVal isValue As Boolean)
	Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short, ByVal strEqType As String)

End Class
