' Passes the mesh form's control and menu events on to listeners as raised events; the handlers
' here keep no state and compute nothing themselves. Each input handler reads which row or box
' raised the event from the control's Tag and sends it with a numeric field code. Every box
' follows one pattern: leaving raises LoadFieldAction with action 71 and key 0, KeyPress raises
' action 72 with the character code, and KeyDown raises action 73 with the key code. Windows Forms
' raises KeyDown before KeyPress, so a listener sees 73 and then 72 for one keystroke, and the
' leave comes later. Buttons and menu items raise command events with fixed codes.
#Region "Option Statements"
Option Strict Off
Option Explicit On
#End Region

Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmMesh
    Inherits System.Windows.Forms.Form

#Region "Declarations"
    'declare the delegates of the events this form raises
    Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short, ByVal intModuleID As Short)
    Public Delegate Sub ActivateLoadingsEventHandler()
    Public Delegate Sub ActivatePackingsEventHandler()
    ''' <summary>
    ''' Hands over a Crystal Reports ReportDocument together with the module number and a preview
    ''' flag, unlike PrintReportEventHandler, which carries only the module number and the flag.
    ''' </summary>
    Public Delegate Sub ActivateReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean, ByVal report As ReportDocument)
    Public Delegate Sub ActivateTraysEventHandler(ByVal isResultWindow As Boolean)
    ''' <summary>
    ''' The index comes from the Tag of whichever of the five area-calculation buttons was clicked.
    ''' </summary>
    Public Delegate Sub CalculateAreaEventHandler(ByVal intIndex As Short)
    ''' <summary>
    ''' The close button passes False for isExit.
    ''' </summary>
    Public Delegate Sub CloseApplicationEventHandler(ByVal isExit As Boolean)
    Public Delegate Sub DisplayCommentEventHandler()
    Public Delegate Sub DisplayEfficiencyEventHandler(ByVal intIndex As Short)
    Public Delegate Sub DisplayMeshTypeEventHandler(ByVal intIndex As Short)
    Public Delegate Sub DisplayWarningEventHandler(ByVal intIndex As Short)
    Public Delegate Sub EraseMeshEventHandler()
    ''' <summary>
    ''' intActionCode is 71 for leaving a box, 72 for a KeyPress and 73 for a KeyDown;
    ''' intLoadFieldCode names the field group, intIndex is the sending control's Tag, and KeyCode
    ''' is 0 on leave, the character code on KeyPress or the Keys value on KeyDown.
    ''' </summary>
    Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
    Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
    ''' <summary>
    ''' Menu items on the shared option handler send code 186 with their Tag as the new value, while
    ''' the three option buttons send 104, 105 or 106 with 0.
    ''' </summary>
    Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
    Public Delegate Sub PrintReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
    ''' <summary>
    ''' The index is the Tag of the text box that has just received focus.
    ''' </summary>
    Public Delegate Sub SetCursorEventHandler(ByVal intIndex As Short)
    Public Delegate Sub TestDLLEventHandler()
    Public Delegate Sub UpdatePropertyEventHandler(ByVal intCode As Short, ByVal isValue As Boolean)
    ''' <summary>
    ''' Every units menu item in this file passes the string "MPAD" with a code of 7, 8, 9 or 10.
    ''' </summary>
    Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short, ByVal strEqType As String)

    'declare the events this form raises

#End Region

#Region "Events"
#Region "Module Variables"

#End Region

#Region "SystemEvents"


#End Region

#Region "Command Button Events"

    ''' <summary>
    ''' Raises DisplayComment with no arguments, so the receiver alone decides what is shown.
    ''' </summary>
    Private Sub cmdComment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdComment.Click
        RaiseEvent DisplayComment()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        'exits application
        RaiseEvent CloseApplication(False) 'terminate the application
    End Sub

#End Region

#Region "Loadfield Events"
    ''' <summary>
    ''' Zone-name boxes use field code 1 and raise only actions 71 and 72; they raise no SetCursor
    ''' on Enter and no action 73 on KeyDown.
    ''' </summary>
    Private Sub ZoneName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName1.Leave, txtZoneName2.Leave, txtZoneName3.Leave
        'evaluates the input on leave and updates the loadfield
        RaiseEvent LoadFieldAction(71, 1, CShort(DirectCast(eventSender, TextBox).Tag), 0)
    End Sub
    ''' <summary>
    ''' Asc turns the typed character into its character code, which becomes the key argument; under
    ''' Option Strict Off the Integer result narrows to Short without a cast.
    ''' </summary>
    Private Sub ZoneName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtZoneName1.KeyPress, txtZoneName2.KeyPress, txtZoneName3.KeyPress
        'evaluates keys as they are entered
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The Tag must hold a number or numeric text that CShort can convert, or the conversion
        ' throws before the event is raised; the same holds for every Tag-based handler here.
        RaiseEvent LoadFieldAction(72, 1, CShort(DirectCast(eventSender, TextBox).Tag), KeyAscii)
    End Sub
    ''' <summary>
    ''' Description boxes use field code 2 and, unlike zone names, also raise SetCursor on Enter and
    ''' action 73 on KeyDown.
    ''' </summary>
    Private Sub Description_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription1.Leave, txtDescription2.Leave, txtDescription3.Leave
        'evaluates the input on leave and updates the loadfield
        RaiseEvent LoadFieldAction(71, 2, CShort(DirectCast(eventSender, TextBox).Tag), 0)
    End Sub
    Private Sub Description_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription1.Enter, txtDescription2.Enter, txtDescription3.Enter
        RaiseEvent SetCursor(CShort(DirectCast(eventSender, TextBox).Tag))
    End Sub
    ''' <summary>
    ''' eventArgs.KeyCode is the key without modifier flags, so holding Shift or Ctrl does not
    ''' change the value passed; Option Strict Off lets the Keys value narrow to Short.
    ''' </summary>
    Private Sub Description_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDescription1.KeyDown, txtDescription2.KeyDown, txtDescription3.KeyDown
        'evaluates keys as they are entered
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 2, CShort(DirectCast(eventSender, TextBox).Tag), KeyCode)
    End Sub
    ''' <summary>
    ''' For example, typing a lowercase a in a description box with Tag 1 first raises (73, 2, 1,
    ''' 65) from KeyDown, since Keys.A is 65, and then (72, 2, 1, 97) here, since Asc("a") is 97.
    ''' </summary>
    Private Sub Description_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription1.KeyPress, txtDescription2.KeyPress, txtDescription3.KeyPress
        'evaluates keys as they are entered
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 2, CShort(DirectCast(eventSender, TextBox).Tag), KeyAscii)
    End Sub


    ''' <summary>
    ''' Only header boxes 3 and 4 are wired here, under field code 93, and they raise no SetCursor
    ''' on Enter.
    ''' </summary>
    Private Sub txtHeader_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHeader3.Leave, txtHeader4.Leave
        'evaluates the input on leave and updates the loadfield
        RaiseEvent LoadFieldAction(71, 93, CShort(DirectCast(eventSender, TextBox).Tag), 0)
    End Sub
    Private Sub txtHeader_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtHeader3.KeyDown, txtHeader4.KeyDown
        'evaluates keys as they are entered
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 93, CShort(DirectCast(eventSender, TextBox).Tag), KeyCode)
    End Sub
    Private Sub txtHeader_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHeader3.KeyPress, txtHeader4.KeyPress
        'evaluates keys as they are entered
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 93, CShort(DirectCast(eventSender, TextBox).Tag), KeyAscii)
    End Sub

    ''' <summary>
    ''' Clicking a category label raises DisplayMeshType with the label's Tag rather than a
    ''' LoadFieldAction.
    ''' </summary>
    Private Sub lblCategory_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblCategory1.Click, lblCategory2.Click, lblCategory3.Click
        ' DirectCast requires the sender to be a Label, which holds for the three handled labels.
        RaiseEvent DisplayMeshType(CShort(DirectCast(eventSender, Label).Tag))
    End Sub

    ''' <summary>
    ''' Diameter boxes use field code 13 and raise all four kinds of event: leave, enter, key-down
    ''' and key-press.
    ''' </summary>
    Private Sub Diameter_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDiameter1.Leave, txtDiameter2.Leave, txtDiameter3.Leave
        'evaluates the input on leave and updates the loadfield
        RaiseEvent LoadFieldAction(71, 13, CShort(DirectCast(eventSender, TextBox).Tag), 0)
    End Sub
    Private Sub Diameter_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDiameter1.Enter, txtDiameter2.Enter, txtDiameter3.Enter
        RaiseEvent SetCursor(CShort(DirectCast(eventSender, TextBox).Tag))
    End Sub
    Private Sub Diameter_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDiameter1.KeyDown, txtDiameter2.KeyDown, txtDiameter3.KeyDown
        'evaluates keys as they are entered
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 13, CShort(DirectCast(eventSender, TextBox).Tag), KeyCode)
    End Sub
    Private Sub Diameter_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDiameter1.KeyPress, txtDiameter2.KeyPress, txtDiameter3.KeyPress
        'evaluates keys as they are entered
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 13, CShort(DirectCast(eventSender, TextBox).Tag), KeyAscii)
    End Sub


    ''' <summary>
    ''' Although named for layers, this handler is wired to the five area boxes, numbered 0 to 4,
    ''' and raises SetCursor for them.
    ''' </summary>
    Private Sub txtLayers_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtArea0.Enter, txtArea1.Enter, txtArea2.Enter, txtArea3.Enter, txtArea4.Enter
        RaiseEvent SetCursor(CShort(DirectCast(eventSender, TextBox).Tag))
    End Sub
    ''' <summary>
    ''' Area boxes use field code 38 and come in a group of five, numbered 0 to 4, unlike the
    ''' three-box groups.
    ''' </summary>
    Private Sub txtArea_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtArea0.Leave, txtArea1.Leave, txtArea2.Leave, txtArea3.Leave, txtArea4.Leave
        'evaluates the input on leave and updates the loadfield
        RaiseEvent LoadFieldAction(71, 38, CShort(DirectCast(eventSender, TextBox).Tag), 0)
    End Sub
    Private Sub txtArea_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtArea0.KeyDown, txtArea1.KeyDown, txtArea2.KeyDown, txtArea3.KeyDown, txtArea4.KeyDown
        'evaluates keys as they are entered
        Dim KeyCode As Short = eventArgs.KeyCode
        ' For example, pressing Delete in an area box with Tag 2 raises LoadFieldAction(73, 38, 2,
        ' 46), because Keys.Delete is 46.
        RaiseEvent LoadFieldAction(73, 38, CShort(DirectCast(eventSender, TextBox).Tag), KeyCode)
    End Sub
    Private Sub txtArea_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtArea0.KeyPress, txtArea1.KeyPress, txtArea2.KeyPress, txtArea3.KeyPress, txtArea4.KeyPress
        'evaluates keys as they are entered
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 38, CShort(DirectCast(eventSender, TextBox).Tag), KeyAscii)
    End Sub


    ''' <summary>
    ''' Mesh-thickness boxes use field code 89 and, like the area boxes, come as five boxes numbered
    ''' 0 to 4.
    ''' </summary>
    Private Sub txtMeshThk_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMeshThk0.Leave, txtMeshThk1.Leave, txtMeshThk2.Leave, txtMeshThk3.Leave, txtMeshThk4.Leave
        'evaluates the input on leave and updates the loadfield
        RaiseEvent LoadFieldAction(71, 89, CShort(DirectCast(eventSender, TextBox).Tag), 0)
    End Sub
    Private Sub txtMeshThk_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMeshThk0.Enter, txtMeshThk1.Enter, txtMeshThk2.Enter, txtMeshThk3.Enter, txtMeshThk4.Enter
        RaiseEvent SetCursor(CShort(DirectCast(eventSender, TextBox).Tag))
    End Sub
    Private Sub txtMeshThk_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtMeshThk0.KeyDown, txtMeshThk1.KeyDown, txtMeshThk2.KeyDown, txtMeshThk3.KeyDown, txtMeshThk4.KeyDown
        'evaluates keys as they are entered
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 89, CShort(DirectCast(eventSender, TextBox).Tag), KeyCode)
    End Sub
    Private Sub txtMeshThk_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMeshThk0.KeyPress, txtMeshThk1.KeyPress, txtMeshThk2.KeyPress, txtMeshThk3.KeyPress, txtMeshThk4.KeyPress
        'evaluates keys as they are entered
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 89, CShort(DirectCast(eventSender, TextBox).Tag), KeyAscii)
    End Sub


    ''' <summary>
    ''' Percent-entrainment boxes use field code 154 over three boxes.
    ''' </summary>
    Private Sub PctEntrainment_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPctEntrainment1.Leave, txtPctEntrainment2.Leave, txtPctEntrainment3.Leave
        'evaluates the input on leave and updates the loadfield
        RaiseEvent LoadFieldAction(71, 154, CShort(DirectCast(eventSender, TextBox).Tag), 0)
    End Sub
    Private Sub PctEntrainment_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPctEntrainment1.Enter, txtPctEntrainment2.Enter, txtPctEntrainment3.Enter
        RaiseEvent SetCursor(CShort(DirectCast(eventSender, TextBox).Tag))
    End Sub
    Private Sub PctEntrainment_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtPctEntrainment1.KeyDown, txtPctEntrainment2.KeyDown, txtPctEntrainment3.KeyDown
        'evaluates keys as they are entered
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 154, CShort(DirectCast(eventSender, TextBox).Tag), KeyCode)
    End Sub
    Private Sub PctEntrainment_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPctEntrainment1.KeyPress, txtPctEntrainment2.KeyPress, txtPctEntrainment3.KeyPress
        'evaluates keys as they are entered
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 154, CShort(DirectCast(eventSender, TextBox).Tag), KeyAscii)
    End Sub


    ''' <summary>
    ''' Entrainment-load boxes use field code 155, and only two boxes are wired.
    ''' </summary>
    Private Sub EntrainmentLoad_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEntrainment1.Leave, txtEntrainment2.Leave
        'evaluates the input on leave and updates the loadfield
        RaiseEvent LoadFieldAction(71, 155, CShort(DirectCast(eventSender, TextBox).Tag), 0)
    End Sub
    Private Sub EntrainmentLoad_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEntrainment1.Enter, txtEntrainment2.Enter
        RaiseEvent SetCursor(CShort(DirectCast(eventSender, TextBox).Tag))
    End Sub
    Private Sub EntrainmentLoad_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtEntrainment1.KeyDown, txtEntrainment2.KeyDown
        'evaluates keys as they are entered
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 155, CShort(DirectCast(eventSender, TextBox).Tag), KeyCode)
    End Sub
    Private Sub EntrainmentLoad_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtEntrainment1.KeyPress, txtEntrainment2.KeyPress
        'evaluates keys as they are entered
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Pressing Enter in an entrainment box with Tag 1 gives a KeyChar of carriage return, so
        ' KeyAscii is 13 and the event is LoadFieldAction(72, 155, 1, 13).
        RaiseEvent LoadFieldAction(72, 155, CShort(DirectCast(eventSender, TextBox).Tag), KeyAscii)
    End Sub

    ''' <summary>
    ''' Raises CalculateArea rather than a field action, so the area calculation is requested by
    ''' button, separately from leaving an area box.
    ''' </summary>
    Private Sub btnAreaCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAreaCalc0.Click, btnAreaCalc1.Click, btnAreaCalc2.Click, btnAreaCalc3.Click, btnAreaCalc4.Click
        RaiseEvent CalculateArea(CShort(DirectCast(sender, Button).Tag))
    End Sub

#End Region

#Region "Menu Items"
    ''' <summary>
    ''' Each units item raises UpdateUnits with its own code and "MPAD": metric 8, English 7, custom
    ''' 9 and default 10.
    ''' </summary>
    Private Sub mnuUnitsMetric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsMetric.Click
        RaiseEvent UpdateUnits(8, "MPAD")
    End Sub
    Private Sub mnuUnitsEnglish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsEnglish.Click
        RaiseEvent UpdateUnits(7, "MPAD")
    End Sub
    Private Sub mnuUnitsDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsDefault.Click
        RaiseEvent UpdateUnits(10, "MPAD")
    End Sub
    Private Sub mnuUnitsCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsCustom.Click
        RaiseEvent UpdateUnits(9, "MPAD")
    End Sub

    ''' <summary>
    ''' The help items all pass module 1 and differ only in their code: contents 115, about 116,
    ''' offices 117 and assistance 118.
    ''' </summary>
    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        'raise an event to open the help file
        RaiseEvent ActivateHelp(115, 1)
    End Sub
    Private Sub mnuHelpOffices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpOffices.Click
        'raise an event to open the help file
        RaiseEvent ActivateHelp(117, 1)
    End Sub
    Private Sub mnuHelpAssistance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAssistance.Click
        'raise an event to open the help file
        RaiseEvent ActivateHelp(118, 1)
    End Sub
    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        'raise an event to open the help file
        RaiseEvent ActivateHelp(116, 1)
    End Sub

    ''' <summary>
    ''' Uses code 162 with module 6, the only help request in this file outside module 1.
    ''' </summary>
    Private Sub mnuLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicense.Click
        'raise an event to open the help file
        RaiseEvent ActivateHelp(162, 6)
    End Sub

    ''' <summary>
    ''' One handler serves ten menu items, and each raises OptChange with the fixed code 186 and its
    ''' own Tag as the new value, so an item added to this group needs a numeric Tag and a place in
    ''' the Handles list.
    ''' </summary>
    Private Sub mnu326_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu215.Click, mnu172.Click, mnu371.Click, mnu931.Click, mnu421.Click, mnu431.Click, mnu326.Click, mnu708.Click, mnu709.Click, mnu194.Click
        ' DirectCast requires every handled sender to be a ToolStripMenuItem; any other sender
        ' type throws InvalidCastException.
        RaiseEvent OptChange(186, CShort(DirectCast(sender, ToolStripMenuItem).Tag))
    End Sub

    ''' <summary>
    ''' Raises ActivatePackings with no arguments.
    ''' </summary>
    Private Sub mnuWindowPacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowPacking.Click
        RaiseEvent ActivatePackings()
    End Sub


#End Region

#Region "OptionControls"
    ''' <summary>
    ''' The three option buttons raise OptChange with codes 104, 105 and 106 and always a value of
    ''' 0, so the code alone tells the receiver which button was pressed.
    ''' </summary>
    Private Sub btnDes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDes.Click
        RaiseEvent OptChange(104, 0)
    End Sub

    Private Sub btnMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.Click
        RaiseEvent OptChange(105, 0)
    End Sub

    Private Sub btnMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMax.Click
        RaiseEvent OptChange(106, 0)
    End Sub

#End Region

#End Region

End Class
