' Turns user input on this form into raised events and holds no logic of its own: each handler
' only packs numbers and raises an event for whatever object listens. Fifteen input columns of
' five text boxes each share one KeyDown, one KeyPress and one Leave handler per column. Each of
' these raises LoadFieldAction with an action code (73 key down, 72 key press, 71 leave), a field
' code naming the column, the box index read from its Tag, and a key value. Every column but the
' description column also has an Enter handler that raises SetCursor with the index alone. Menus
' and buttons raise MenuClick, ActivateReport, ActivateTrays, ActivatePackings, ActivateMeshpad,
' CloseApplication or OptChange with fixed codes.
Imports KGGasDensity54.GasDensity
Imports BraveLix.MeshApplication
Imports AlleVan.PackApplication
Imports KGTrayObjects47.KGTrayObjects
Imports KGTrayCalcDesign47.TrayCalcDesign
Imports KGKOYSupport47.KGKOYFieldBoundsSupport
Imports KGUnitConversion47.KGUnitConversion
Imports EvviVio.TrayApplication
Imports QualaNex47.QualaNexulations
Partial Public Class frmLoadsXLKGT50
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Forwards key-down in any of the five description boxes as action 73 on field code 2. For a
    ''' character key, WinForms raises KeyDown before KeyPress, so the listener sees 73 and then 72
    ''' for one keystroke. Keys that produce no character, such as arrows or Delete, reach it only
    ''' as 73.
    ''' </summary>
    Private Sub Description_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles _
			txtDescription0.KeyDown, _
			txtDescription1.KeyDown, _
			txtDescription2.KeyDown, _
			txtDescription3.KeyDown, _
			txtDescription4.KeyDown
        ' KeyCode carries the key alone, with the Shift, Ctrl and Alt bits masked off. Shift+A and
        ' A therefore both arrive as 65, and Enter arrives as 13.
        Dim value As Short = CShort(eventArgs.KeyCode)
        ' The index comes from the Tag, not from the digit in the control name, so each box's Tag
        ' must hold a number or numeric string that fits a Short. For example, Tag "3" gives 3. A
        ' Tag of Nothing converts to 0, and non-numeric text throws. The CType also requires the
        ' sender to be a TextBox.
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        ' Pressing Delete in the box whose Tag is "4" raises LoadFieldAction(73, 2, 4, 46).
        RaiseEvent LoadFieldAction(73, 2, index, value)
    End Sub

    ''' <summary>
    ''' Forwards typed characters in the description boxes as action 72 on field code 2. Neither
    ''' this handler nor the listener, which receives only numbers, can set Handled, so the
    ''' character is not suppressed through this path.
    ''' </summary>
    Private Sub Description_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
			txtDescription0.KeyPress, _
			txtDescription1.KeyPress, _
			txtDescription2.KeyPress, _
			txtDescription3.KeyPress, _
			txtDescription4.KeyPress
        ' Asc gives the character code, so '7' becomes 55 and Backspace becomes 8. Characters
        ' above 127 are mapped through the current code page by Asc.
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        ' Typing 'x' in the box tagged "1" raises LoadFieldAction(72, 2, 1, 120).
        RaiseEvent LoadFieldAction(72, 2, index, KeyAscii)
    End Sub

    ''' <summary>
    ''' Fires when focus leaves a description box and reports action 71 on field code 2. The
    ''' description column has no Enter handler here, so focusing one of these boxes does not raise
    ''' SetCursor.
    ''' </summary>
    Private Sub Description_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtDescription0.Leave, _
			txtDescription1.Leave, _
			txtDescription2.Leave, _
			txtDescription3.Leave, _
			txtDescription4.Leave
        ' Same Tag-to-index rule as the key handlers, so a box keeps one index across its key,
        ' leave and enter events.
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        ' The value is fixed at 0 because no key is involved, so listeners must not read it as a
        ' key code on action 71.
        RaiseEvent LoadFieldAction(71, 2, index, 0)
    End Sub

    ''' <summary>
    ''' Focus entering a tray-number box raises SetCursor with the row index only. No field code is
    ''' sent, so the listener learns which of the five rows has focus, not which column.
    ''' </summary>
    Private Sub TrayNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtTrayNumber0.Enter, _
			txtTrayNumber1.Enter, _
			txtTrayNumber2.Enter, _
			txtTrayNumber3.Enter, _
			txtTrayNumber4.Enter
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        ' The extra parentheses make the argument an expression. If the event's parameter were
        ' ByRef, this handler's local index could still not be changed by a listener.
        RaiseEvent SetCursor((index))
    End Sub

    ''' <summary>
    ''' Tray-number key-down uses field code 92, which sits far from the 20s and 30s used by the
    ''' vapour and liquid columns.
    ''' </summary>
    Private Sub TrayNumber_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles _
			txtTrayNumber0.KeyDown, _
			txtTrayNumber1.KeyDown, _
			txtTrayNumber2.KeyDown, _
			txtTrayNumber3.KeyDown, _
			txtTrayNumber4.KeyDown
        Dim value As Short = CShort(eventArgs.KeyCode)
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        ' Pressing the Up arrow in the tray-number box tagged "0" raises LoadFieldAction(73, 92,
        ' 0, 38).
        RaiseEvent LoadFieldAction(73, 92, index, value)
    End Sub

    ''' <summary>
    ''' Character entry for the tray-number column, field code 92. Digits arrive as 48 to 57, so '1'
    ''' is 49.
    ''' </summary>
    Private Sub TrayNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
			txtTrayNumber0.KeyPress, _
			txtTrayNumber1.KeyPress, _
			txtTrayNumber2.KeyPress, _
			txtTrayNumber3.KeyPress, _
			txtTrayNumber4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        ' The key code is passed unchanged, with no filtering, so any restriction to digits has to
        ' happen in the listener.
        RaiseEvent LoadFieldAction(72, 92, index, KeyAscii)
    End Sub

    ''' <summary>
    ''' Leave for tray-number boxes reports action 71 with value 0 on field code 92.
    ''' </summary>
    Private Sub TrayNumber_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtTrayNumber0.Leave, _
			txtTrayNumber1.Leave, _
			txtTrayNumber2.Leave, _
			txtTrayNumber3.Leave, _
			txtTrayNumber4.Leave
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(71, 92, index, 0)
    End Sub

    ''' <summary>
    ''' Focus handler for the vapour mass-rate boxes. Like every Enter handler here, it raises
    ''' SetCursor with only the Tag index.
    ''' </summary>
    Private Sub VaporMassRate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtVapMassRate0.Enter, _
			txtVapMassRate1.Enter, _
			txtVapMassRate2.Enter, _
			txtVapMassRate3.Enter, _
			txtVapMassRate4.Enter
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent SetCursor((index))
    End Sub

    ''' <summary>
    ''' Vapour mass-rate key-down is field code 20, the first of the vapour block 20 to 26.
    ''' </summary>
    Private Sub VaporMassRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles _
			txtVapMassRate0.KeyDown, _
			txtVapMassRate1.KeyDown, _
			txtVapMassRate2.KeyDown, _
			txtVapMassRate3.KeyDown, _
			txtVapMassRate4.KeyDown
        Dim value As Short = CShort(eventArgs.KeyCode)
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        ' Enter (13) in the box tagged "2" raises LoadFieldAction(73, 20, 2, 13).
        RaiseEvent LoadFieldAction(73, 20, index, value)
    End Sub

    ''' <summary>
    ''' Vapour mass-rate character entry, field code 20. Typing '.' sends 46, the same number Delete
    ''' sends as a key code on action 73, so the action code is what tells the two apart.
    ''' </summary>
    Private Sub VaporMassRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
			txtVapMassRate0.KeyPress, _
			txtVapMassRate1.KeyPress, _
			txtVapMassRate2.KeyPress, _
			txtVapMassRate3.KeyPress, _
			txtVapMassRate4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        ' The same four-argument layout as every other column: action, field, index, key.
        RaiseEvent LoadFieldAction(72, 20, index, KeyAscii)
    End Sub

    ''' <summary>
    ''' Leaving a vapour mass-rate box reports action 71 on field 20.
    ''' </summary>
    Private Sub VaporMassRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtVapMassRate0.Leave, _
			txtVapMassRate1.Leave, _
			txtVapMassRate2.Leave, _
			txtVapMassRate3.Leave, _
			txtVapMassRate4.Leave
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(71, 20, index, 0)
    End Sub

    ''' <summary>
    ''' Focus handler for the vapour density boxes, raising SetCursor with the Tag index.
    ''' </summary>
    Private Sub VaporDensity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtVapDensity0.Enter, _
			txtVapDensity1.Enter, _
			txtVapDensity2.Enter, _
			txtVapDensity3.Enter, _
			txtVapDensity4.Enter
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent SetCursor((index))
    End Sub

    ''' <summary>
    ''' Vapour density uses field code 21 for all three actions.
    ''' </summary>
    Private Sub VaporDensity_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles _
			txtVapDensity0.KeyDown, _
			txtVapDensity1.KeyDown, _
			txtVapDensity2.KeyDown, _
			txtVapDensity3.KeyDown, _
			txtVapDensity4.KeyDown
        Dim value As Short = CShort(eventArgs.KeyCode)
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        ' Key-down in the box tagged "3" with Shift+Tab held would still carry Tab's code 9,
        ' because modifiers are masked from KeyCode.
        RaiseEvent LoadFieldAction(73, 21, index, value)
    End Sub

    ''' <summary>
    ''' Vapour density character entry, field code 21.
    ''' </summary>
    Private Sub VaporDensity_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
			txtVapDensity0.KeyPress, _
			txtVapDensity1.KeyPress, _
			txtVapDensity2.KeyPress, _
			txtVapDensity3.KeyPress, _
			txtVapDensity4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(72, 21, index, KeyAscii)
    End Sub

    ''' <summary>
    ''' Vapour density leave, action 71 on field 21 with value 0.
    ''' </summary>
    Private Sub VaporDensity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtVapDensity0.Leave, _
			txtVapDensity1.Leave, _
			txtVapDensity2.Leave, _
			txtVapDensity3.Leave, _
			txtVapDensity4.Leave
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(71, 21, index, 0)
    End Sub

    ''' <summary>
    ''' Focus handler for the vapour volume-rate boxes.
    ''' </summary>
    Private Sub VaporVolumeRate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtVapVolRate0.Enter, _
			txtVapVolRate1.Enter, _
			txtVapVolRate2.Enter, _
			txtVapVolRate3.Enter, _
			txtVapVolRate4.Enter
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent SetCursor((index))
    End Sub

    ''' <summary>
    ''' Vapour volume rate is field code 22.
    ''' </summary>
    Private Sub VaporVolumeRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles _
			txtVapVolRate0.KeyDown, _
			txtVapVolRate1.KeyDown, _
			txtVapVolRate2.KeyDown, _
			txtVapVolRate3.KeyDown, _
			txtVapVolRate4.KeyDown
        Dim value As Short = CShort(eventArgs.KeyCode)
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        ' For example, Backspace in the box tagged "0" raises LoadFieldAction(73, 22, 0, 8), and
        ' the matching KeyPress then raises 72 with 8.
        RaiseEvent LoadFieldAction(73, 22, index, value)
    End Sub

    ''' <summary>
    ''' Vapour volume-rate character entry, field code 22.
    ''' </summary>
    Private Sub VaporVolumeRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
			txtVapVolRate0.KeyPress, _
			txtVapVolRate1.KeyPress, _
			txtVapVolRate2.KeyPress, _
			txtVapVolRate3.KeyPress, _
			txtVapVolRate4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(72, 22, index, KeyAscii)
    End Sub

    ''' <summary>
    ''' Vapour volume-rate leave, action 71 on field 22.
    ''' </summary>
    Private Sub VaporVolumeRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtVapVolRate0.Leave, _
			txtVapVolRate1.Leave, _
			txtVapVolRate2.Leave, _
			txtVapVolRate3.Leave, _
			txtVapVolRate4.Leave
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(71, 22, index, 0)
    End Sub

    ''' <summary>
    ''' Focus handler for the vapour viscosity boxes.
    ''' </summary>
    Private Sub VaporViscosity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtVapViscosity0.Enter, _
			txtVapViscosity1.Enter, _
			txtVapViscosity2.Enter, _
			txtVapViscosity3.Enter, _
			txtVapViscosity4.Enter
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent SetCursor((index))
    End Sub

    ''' <summary>
    ''' Vapour viscosity is field code 23. Code 24 is not used by any handler in this file.
    ''' </summary>
    Private Sub VaporViscosity_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles _
			txtVapViscosity0.KeyDown, _
			txtVapViscosity1.KeyDown, _
			txtVapViscosity2.KeyDown, _
			txtVapViscosity3.KeyDown, _
			txtVapViscosity4.KeyDown
        Dim value As Short = CShort(eventArgs.KeyCode)
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(73, 23, index, value)
    End Sub

    ''' <summary>
    ''' Vapour viscosity character entry, field code 23.
    ''' </summary>
    Private Sub VaporViscosity_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
			txtVapViscosity0.KeyPress, _
			txtVapViscosity1.KeyPress, _
			txtVapViscosity2.KeyPress, _
			txtVapViscosity3.KeyPress, _
			txtVapViscosity4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(72, 23, index, KeyAscii)
    End Sub

    ''' <summary>
    ''' Vapour viscosity leave, action 71 on field 23.
    ''' </summary>
    Private Sub VaporViscosity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtVapViscosity0.Leave, _
			txtVapViscosity1.Leave, _
			txtVapViscosity2.Leave, _
			txtVapViscosity3.Leave, _
			txtVapViscosity4.Leave
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(71, 23, index, 0)
    End Sub

    ''' <summary>
    ''' Focus handler for the vapour minimum boxes.
    ''' </summary>
    Private Sub VapMin_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtVapMin0.Enter, _
			txtVapMin1.Enter, _
			txtVapMin2.Enter, _
			txtVapMin3.Enter, _
			txtVapMin4.Enter
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent SetCursor((index))
    End Sub

    ''' <summary>
    ''' The vapour minimum column sends field code 26, one above the vapour maximum column's 25, so
    ''' the codes do not follow the on-screen min-then-max order.
    ''' </summary>
    Private Sub VapMin_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles _
			txtVapMin0.KeyDown, _
			txtVapMin1.KeyDown, _
			txtVapMin2.KeyDown, _
			txtVapMin3.KeyDown, _
			txtVapMin4.KeyDown
        Dim value As Short = CShort(eventArgs.KeyCode)
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        ' Pressing '5' on the top row in the box tagged "1" raises LoadFieldAction(73, 26, 1, 53)
        ' before the KeyPress handler sends 72.
        RaiseEvent LoadFieldAction(73, 26, index, value)
    End Sub

    ''' <summary>
    ''' Vapour minimum character entry, field code 26.
    ''' </summary>
    Private Sub VapMin_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
			txtVapMin0.KeyPress, _
			txtVapMin1.KeyPress, _
			txtVapMin2.KeyPress, _
			txtVapMin3.KeyPress, _
			txtVapMin4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(72, 26, index, KeyAscii)
    End Sub

    ''' <summary>
    ''' Vapour minimum leave, action 71 on field 26.
    ''' </summary>
    Private Sub VapMin_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtVapMin0.Leave, _
			txtVapMin1.Leave, _
			txtVapMin2.Leave, _
			txtVapMin3.Leave, _
			txtVapMin4.Leave
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(71, 26, index, 0)
    End Sub

    ''' <summary>
    ''' Focus handler for the vapour maximum boxes.
    ''' </summary>
    Private Sub VapMax_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtVapMax0.Enter, _
			txtVapMax1.Enter, _
			txtVapMax2.Enter, _
			txtVapMax3.Enter, _
			txtVapMax4.Enter
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent SetCursor((index))
    End Sub

    ''' <summary>
    ''' Vapour maximum is field code 25. The listener must distinguish it from the minimum's 26 by
    ''' code, not by position.
    ''' </summary>
    Private Sub VapMax_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles _
			txtVapMax0.KeyDown, _
			txtVapMax1.KeyDown, _
			txtVapMax2.KeyDown, _
			txtVapMax3.KeyDown, _
			txtVapMax4.KeyDown
        Dim value As Short = CShort(eventArgs.KeyCode)
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(73, 25, index, value)
    End Sub

    ''' <summary>
    ''' Vapour maximum character entry, field code 25.
    ''' </summary>
    Private Sub VapMax_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
			txtVapMax0.KeyPress, _
			txtVapMax1.KeyPress, _
			txtVapMax2.KeyPress, _
			txtVapMax3.KeyPress, _
			txtVapMax4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(72, 25, index, KeyAscii)
    End Sub

    ''' <summary>
    ''' Vapour maximum leave, action 71 on field 25.
    ''' </summary>
    Private Sub VapMax_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtVapMax0.Leave, _
			txtVapMax1.Leave, _
			txtVapMax2.Leave, _
			txtVapMax3.Leave, _
			txtVapMax4.Leave
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(71, 25, index, 0)
    End Sub

    ''' <summary>
    ''' Focus handler for the liquid mass-rate boxes, the first of the liquid block.
    ''' </summary>
    Private Sub LiquidMassRate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtLiqMassRate0.Enter, _
			txtLiqMassRate1.Enter, _
			txtLiqMassRate2.Enter, _
			txtLiqMassRate3.Enter, _
			txtLiqMassRate4.Enter
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent SetCursor((index))
    End Sub

    ''' <summary>
    ''' Liquid mass rate is field code 30, the start of the liquid codes 30 to 36, which mirror the
    ''' vapour codes 20 to 26 shifted by ten.
    ''' </summary>
    Private Sub LiquidMassRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles _
			txtLiqMassRate0.KeyDown, _
			txtLiqMassRate1.KeyDown, _
			txtLiqMassRate2.KeyDown, _
			txtLiqMassRate3.KeyDown, _
			txtLiqMassRate4.KeyDown
        Dim value As Short = CShort(eventArgs.KeyCode)
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        ' For example, the vapour mass rate's 20 corresponds to this column's 30.
        RaiseEvent LoadFieldAction(73, 30, index, value)
    End Sub

    ''' <summary>
    ''' Liquid mass-rate character entry, field code 30.
    ''' </summary>
    Private Sub LiquidMassRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
			txtLiqMassRate0.KeyPress, _
			txtLiqMassRate1.KeyPress, _
			txtLiqMassRate2.KeyPress, _
			txtLiqMassRate3.KeyPress, _
			txtLiqMassRate4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(72, 30, index, KeyAscii)
    End Sub

    ''' <summary>
    ''' Liquid mass-rate leave, action 71 on field 30.
    ''' </summary>
    Private Sub LiquidMassRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtLiqMassRate0.Leave, _
			txtLiqMassRate1.Leave, _
			txtLiqMassRate2.Leave, _
			txtLiqMassRate3.Leave, _
			txtLiqMassRate4.Leave
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(71, 30, index, 0)
    End Sub

    ''' <summary>
    ''' Focus handler for the liquid density boxes.
    ''' </summary>
    Private Sub LiquidDensity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtLiqDensity0.Enter, _
			txtLiqDensity1.Enter, _
			txtLiqDensity2.Enter, _
			txtLiqDensity3.Enter, _
			txtLiqDensity4.Enter
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent SetCursor((index))
    End Sub

    ''' <summary>
    ''' Liquid density is field code 31, matching vapour density's 21 plus ten.
    ''' </summary>
    Private Sub LiquidDensity_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles _
			txtLiqDensity0.KeyDown, _
			txtLiqDensity1.KeyDown, _
			txtLiqDensity2.KeyDown, _
			txtLiqDensity3.KeyDown, _
			txtLiqDensity4.KeyDown
        Dim value As Short = CShort(eventArgs.KeyCode)
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(73, 31, index, value)
    End Sub

    ''' <summary>
    ''' Liquid density character entry, field code 31.
    ''' </summary>
    Private Sub LiquidDensity_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
			txtLiqDensity0.KeyPress, _
			txtLiqDensity1.KeyPress, _
			txtLiqDensity2.KeyPress, _
			txtLiqDensity3.KeyPress, _
			txtLiqDensity4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(72, 31, index, KeyAscii)
    End Sub

    ''' <summary>
    ''' Liquid density leave, action 71 on field 31.
    ''' </summary>
    Private Sub LiquidDensity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtLiqDensity0.Leave, _
			txtLiqDensity1.Leave, _
			txtLiqDensity2.Leave, _
			txtLiqDensity3.Leave, _
			txtLiqDensity4.Leave
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(71, 31, index, 0)
    End Sub

    ''' <summary>
    ''' Focus handler for the liquid volume-rate boxes.
    ''' </summary>
    Private Sub LiquidVolumeRate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtLiqVolRate0.Enter, _
			txtLiqVolRate1.Enter, _
			txtLiqVolRate2.Enter, _
			txtLiqVolRate3.Enter, _
			txtLiqVolRate4.Enter
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent SetCursor((index))
    End Sub

    ''' <summary>
    ''' Liquid volume rate is field code 32.
    ''' </summary>
    Private Sub LiquidVolumeRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles _
			txtLiqVolRate0.KeyDown, _
			txtLiqVolRate1.KeyDown, _
			txtLiqVolRate2.KeyDown, _
			txtLiqVolRate3.KeyDown, _
			txtLiqVolRate4.KeyDown
        Dim value As Short = CShort(eventArgs.KeyCode)
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(73, 32, index, value)
    End Sub

    ''' <summary>
    ''' Liquid volume-rate character entry, field code 32.
    ''' </summary>
    Private Sub LiquidVolumeRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
			txtLiqVolRate0.KeyPress, _
			txtLiqVolRate1.KeyPress, _
			txtLiqVolRate2.KeyPress, _
			txtLiqVolRate3.KeyPress, _
			txtLiqVolRate4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(72, 32, index, KeyAscii)
    End Sub

    ''' <summary>
    ''' Liquid volume-rate leave, action 71 on field 32.
    ''' </summary>
    Private Sub LiquidVolumeRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtLiqVolRate0.Leave, _
			txtLiqVolRate1.Leave, _
			txtLiqVolRate2.Leave, _
			txtLiqVolRate3.Leave, _
			txtLiqVolRate4.Leave
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(71, 32, index, 0)
    End Sub

    ''' <summary>
    ''' Focus handler for the surface-tension boxes.
    ''' </summary>
    Private Sub SurfaceTension_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtSurfTension0.Enter, _
			txtSurfTension1.Enter, _
			txtSurfTension2.Enter, _
			txtSurfTension3.Enter, _
			txtSurfTension4.Enter
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent SetCursor((index))
    End Sub

    ''' <summary>
    ''' Surface tension sends field code 34. This slot has no vapour counterpart, since vapour code
    ''' 24 is never raised here.
    ''' </summary>
    Private Sub SurfaceTension_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles _
			txtSurfTension0.KeyDown, _
			txtSurfTension1.KeyDown, _
			txtSurfTension2.KeyDown, _
			txtSurfTension3.KeyDown, _
			txtSurfTension4.KeyDown
        Dim value As Short = CShort(eventArgs.KeyCode)
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        ' A key-down in the box tagged "4" produces LoadFieldAction(73, 34, 4, keycode).
        RaiseEvent LoadFieldAction(73, 34, index, value)
    End Sub

    ''' <summary>
    ''' Surface-tension character entry, field code 34.
    ''' </summary>
    Private Sub SurfaceTension_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
			txtSurfTension0.KeyPress, _
			txtSurfTension1.KeyPress, _
			txtSurfTension2.KeyPress, _
			txtSurfTension3.KeyPress, _
			txtSurfTension4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(72, 34, index, KeyAscii)
    End Sub

    ''' <summary>
    ''' Surface-tension leave, action 71 on field 34.
    ''' </summary>
    Private Sub SurfaceTension_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtSurfTension0.Leave, _
			txtSurfTension1.Leave, _
			txtSurfTension2.Leave, _
			txtSurfTension3.Leave, _
			txtSurfTension4.Leave
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(71, 34, index, 0)
    End Sub

    ''' <summary>
    ''' Focus handler for the liquid viscosity boxes.
    ''' </summary>
    Private Sub LiquidViscosity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtLiqViscosity0.Enter, _
			txtLiqViscosity1.Enter, _
			txtLiqViscosity2.Enter, _
			txtLiqViscosity3.Enter, _
			txtLiqViscosity4.Enter
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent SetCursor((index))
    End Sub

    ''' <summary>
    ''' Liquid viscosity is field code 33, which is vapour viscosity's 23 plus ten, even though its
    ''' handlers follow surface tension's 34 in this file.
    ''' </summary>
    Private Sub LiquidViscosity_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles _
			txtLiqViscosity0.KeyDown, _
			txtLiqViscosity1.KeyDown, _
			txtLiqViscosity2.KeyDown, _
			txtLiqViscosity3.KeyDown, _
			txtLiqViscosity4.KeyDown
        Dim value As Short = CShort(eventArgs.KeyCode)
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(73, 33, index, value)
    End Sub

    ''' <summary>
    ''' Liquid viscosity character entry, field code 33.
    ''' </summary>
    Private Sub LiquidViscosity_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
			txtLiqViscosity0.KeyPress, _
			txtLiqViscosity1.KeyPress, _
			txtLiqViscosity2.KeyPress, _
			txtLiqViscosity3.KeyPress, _
			txtLiqViscosity4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(72, 33, index, KeyAscii)
    End Sub

    ''' <summary>
    ''' Liquid viscosity leave, action 71 on field 33.
    ''' </summary>
    Private Sub LiquidViscosity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtLiqViscosity0.Leave, _
			txtLiqViscosity1.Leave, _
			txtLiqViscosity2.Leave, _
			txtLiqViscosity3.Leave, _
			txtLiqViscosity4.Leave
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(71, 33, index, 0)
    End Sub

    ''' <summary>
    ''' Focus handler for the liquid minimum boxes.
    ''' </summary>
    Private Sub LiqMin_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtLiqMin0.Enter, _
			txtLiqMin1.Enter, _
			txtLiqMin2.Enter, _
			txtLiqMin3.Enter, _
			txtLiqMin4.Enter
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent SetCursor((index))
    End Sub

    ''' <summary>
    ''' Liquid minimum sends field code 36 and liquid maximum sends 35, repeating the vapour pattern
    ''' of 26 for minimum and 25 for maximum.
    ''' </summary>
    Private Sub LiqMin_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles _
			txtLiqMin0.KeyDown, _
			txtLiqMin1.KeyDown, _
			txtLiqMin2.KeyDown, _
			txtLiqMin3.KeyDown, _
			txtLiqMin4.KeyDown
        Dim value As Short = CShort(eventArgs.KeyCode)
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(73, 36, index, value)
    End Sub

    ''' <summary>
    ''' Liquid minimum character entry, field code 36.
    ''' </summary>
    Private Sub LiqMin_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
			txtLiqMin0.KeyPress, _
			txtLiqMin1.KeyPress, _
			txtLiqMin2.KeyPress, _
			txtLiqMin3.KeyPress, _
			txtLiqMin4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(72, 36, index, KeyAscii)
    End Sub

    ''' <summary>
    ''' Liquid minimum leave, action 71 on field 36.
    ''' </summary>
    Private Sub LiqMin_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtLiqMin0.Leave, _
			txtLiqMin1.Leave, _
			txtLiqMin2.Leave, _
			txtLiqMin3.Leave, _
			txtLiqMin4.Leave
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(71, 36, index, 0)
    End Sub

    ''' <summary>
    ''' Focus handler for the liquid maximum boxes.
    ''' </summary>
    Private Sub LiqMax_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtLiqMax0.Enter, _
			txtLiqMax1.Enter, _
			txtLiqMax2.Enter, _
			txtLiqMax3.Enter, _
			txtLiqMax4.Enter
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent SetCursor((index))
    End Sub

    ''' <summary>
    ''' Liquid maximum is field code 35.
    ''' </summary>
    Private Sub LiqMax_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles _
			txtLiqMax0.KeyDown, _
			txtLiqMax1.KeyDown, _
			txtLiqMax2.KeyDown, _
			txtLiqMax3.KeyDown, _
			txtLiqMax4.KeyDown
        Dim value As Short = CShort(eventArgs.KeyCode)
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(73, 35, index, value)
    End Sub

    ''' <summary>
    ''' Liquid maximum character entry, field code 35.
    ''' </summary>
    Private Sub LiqMax_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles _
			txtLiqMax0.KeyPress, _
			txtLiqMax1.KeyPress, _
			txtLiqMax2.KeyPress, _
			txtLiqMax3.KeyPress, _
			txtLiqMax4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(72, 35, index, KeyAscii)
    End Sub

    ''' <summary>
    ''' Liquid maximum leave, action 71 on field 35, the last of the column handlers.
    ''' </summary>
    Private Sub LiqMax_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _
			txtLiqMax0.Leave, _
			txtLiqMax1.Leave, _
			txtLiqMax2.Leave, _
			txtLiqMax3.Leave, _
			txtLiqMax4.Leave
        Dim index As Short = CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag)
        RaiseEvent LoadFieldAction(71, 35, index, 0)
    End Sub

    ''' <summary>
    ''' New case raises MenuClick code 12 with an empty string. The three saved-file items below
    ''' reuse code 12 with "1", "2" or "3", so the text argument is what separates a new case from
    ''' reopening a listed file.
    ''' </summary>
    Private Sub mnuNewCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewCase.Click
        RaiseEvent MenuClick(12, "")
    End Sub

    ''' <summary>
    ''' Report requests take a report number, a flag and the shared report document. Every Preview
    ''' item here passes True and every Print item passes False, with report 1 for packing.
    ''' </summary>
    Private Sub mnuPreviewPacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreviewPacking.Click
        RaiseEvent ActivateReport(1, True, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

    Private Sub mnuPrintPacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPacking.Click
        RaiseEvent ActivateReport(1, False, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

    ''' <summary>
    ''' Meshpad reports use number 15 in both the preview and print items.
    ''' </summary>
    Private Sub mnuPreviewMeshpad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreviewMeshpad.Click
        RaiseEvent ActivateReport(15, True, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

    Private Sub mnuPrintMeshpad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintMeshpad.Click
        RaiseEvent ActivateReport(15, False, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

    ''' <summary>
    ''' Tray design uses report 11 and tray results use 26. Only the True or False flag differs
    ''' between each Preview item and its Print partner.
    ''' </summary>
    Private Sub mnuPreviewTrayDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreviewTrayDesign.Click
        RaiseEvent ActivateReport(11, True, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

    Private Sub mnuPreviewTrayResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreviewTrayResults.Click
        RaiseEvent ActivateReport(26, True, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

    Private Sub mnuPrintTrayDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintTrayDesign.Click
        RaiseEvent ActivateReport(11, False, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

    Private Sub mnuPrintTrayResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintTrayResults.Click
        RaiseEvent ActivateReport(26, False, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

    ''' <summary>
    ''' The tray window event takes a flag: False here for design, True for results.
    ''' </summary>
    Private Sub mnuWindowTrayDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowTrayDesign.Click
        RaiseEvent ActivateTrays(False)
    End Sub

    ''' <summary>
    ''' This method has no Handles clause, so it runs only if it is attached with AddHandler.
    ''' </summary>
    Private Sub mnuWindowTrayResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RaiseEvent ActivateTrays(True)
    End Sub

    ''' <summary>
    ''' Packing and meshpad window items raise parameterless events, unlike the tray item.
    ''' </summary>
    Private Sub mnuWindowPacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowPacking.Click
        RaiseEvent ActivatePackings()
    End Sub

    Private Sub mnuWindowMeshpad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowMeshpad.Click
        RaiseEvent ActivateMeshpad()
    End Sub

    ''' <summary>
    ''' Both this item and Open Case raise CloseApplication(False), so a listener cannot tell them
    ''' apart.
    ''' </summary>
    Private Sub mnuWindowMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowMain.Click
        RaiseEvent CloseApplication(False)
    End Sub

    ''' <summary>
    ''' The three buttons raise OptChange with codes 104, 105 and 106 for Des, Min and Max, always
    ''' with 0 as the second argument.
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


    ''' <summary>
    ''' Save As is MenuClick 14, Save is 17 and printer selection is 18, all with an empty string.
    ''' </summary>
    Private Sub mnuSaveCaseAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveCaseAs.Click
        RaiseEvent MenuClick(14, "")
    End Sub


    ''' <summary>
    ''' Open Case does not raise a MenuClick code. It raises the same CloseApplication(False) as the
    ''' main-window item.
    ''' </summary>
    Private Sub mnuOpenCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenCase.Click
        RaiseEvent CloseApplication(False)
    End Sub


    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        RaiseEvent MenuClick(17, "")
    End Sub

    ''' <summary>
    ''' The handler name says PrinterSetup, but it is wired to mnuSelectPrinter.Click.
    ''' </summary>
    Private Sub mnuPrinterSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectPrinter.Click
        RaiseEvent MenuClick(18, "")
    End Sub

    ''' <summary>
    ''' Each numbered saved-file item passes its number as text, which the listener must parse; for
    ''' example, this one sends "1" with code 12.
    ''' </summary>
    Private Sub mnuSavedFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile1.Click
        RaiseEvent MenuClick(12, "1")
    End Sub

    Private Sub mnuSavedFile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile2.Click
        RaiseEvent MenuClick(12, "2")
    End Sub

    Private Sub mnuSavedFile3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile3.Click
        RaiseEvent MenuClick(12, "3")
    End Sub

End Class
