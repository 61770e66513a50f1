' Turns the form's raw control events into the form's own events, so that whatever listens to the
' form decides what each keystroke, focus change, menu pick or button press means. Each data row
' of five text boxes shares one Enter, KeyDown, KeyPress and Leave handler. The handler passes the
' box's Tag as the column and adds a fixed numeric code for the row, so a LoadFieldAction listener
' receives the action, the row code, the column and the key. Menu items and buttons raise report,
' window, option, file and help events with fixed arguments. No handler reads or changes any text,
' field or shared state, so all interpretation and storage sit with the listener; if nothing
' subscribes, RaiseEvent does nothing and the boxes behave as plain text boxes.
Option Strict Off
Option Explicit On

Partial Public Class frmLoadsKGT50
    Inherits System.Windows.Forms.Form

#Region "Private Events Processing and Support"

    ''' <summary>
    ''' WinForms raises Enter when a box gains focus, before any key events for it, so the listener
    ''' learns the active column first. The Tag is converted with CType. A Tag left as Nothing
    ''' becomes 0, and a numeric string such as "3" becomes 3. A Tag that can't be read as a number
    ''' throws InvalidCastException during the focus change.
    ''' </summary>
    Private Sub TrayNumber_Enter(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtTrayNumber0.Enter, txtTrayNumber1.Enter, txtTrayNumber2.Enter, txtTrayNumber3.Enter, txtTrayNumber4.Enter
        RaiseEvent SetCursor(CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short))
    End Sub
    ''' <summary>
    ''' KeyDown fires for every key, including arrows, Delete and function keys that never produce a
    ''' KeyPress. It is therefore the only route by which the listener sees those keys for this row.
    ''' </summary>
    Private Sub TrayNumber_KeyDown(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTrayNumber0.KeyDown, txtTrayNumber1.KeyDown, txtTrayNumber2.KeyDown, txtTrayNumber3.KeyDown, txtTrayNumber4.KeyDown
        ' KeyCode is an Integer-backed Keys value. Assigning it to a Short compiles only because
        ' Option Strict is Off at the top of the file, and the narrowing is then checked at run
        ' time.
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The fixed 92 tags the event as coming from the txtTrayNumber row. For example, pressing
        ' Enter in a box whose Tag is 1 raises LoadFieldAction(grfKeyDown, 92, 1, 13), since
        ' Keys.Enter is 13.
        RaiseEvent LoadFieldAction(eGREnum.grfKeyDown, 92, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyCode)
    End Sub
    ''' <summary>
    ''' KeyPress follows KeyDown only for keys that yield a character. For one keystroke of a digit,
    ''' the listener therefore gets two events in order: first the key code, then the character
    ''' code.
    ''' </summary>
    Private Sub TrayNumber_KeyPress(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTrayNumber0.KeyPress, txtTrayNumber1.KeyPress, txtTrayNumber2.KeyPress, txtTrayNumber3.KeyPress, txtTrayNumber4.KeyPress
        ' Asc returns the character code as an Integer, narrowed to Short here. Typing "5" gives
        ' 53 and Backspace gives 8. For characters outside ASCII, Asc uses the system's ANSI code
        ' page, so the value can differ between machines.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Nothing sets eventArgs.Handled or writes KeyAscii back into eventArgs.KeyChar. Whatever
        ' the listener does with the value, the text box still receives and displays the original
        ' character.
        RaiseEvent LoadFieldAction(eGREnum.grfKeyPress, 92, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyAscii)
    End Sub
    ''' <summary>
    ''' Leave fires as focus moves off the box, after its key events. It is the last event the
    ''' listener gets for that column and row until the box is entered again.
    ''' </summary>
    Private Sub TrayNumber_Leave(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtTrayNumber0.Leave, txtTrayNumber1.Leave, txtTrayNumber2.Leave, txtTrayNumber3.Leave, txtTrayNumber4.Leave
        ' A focus change has no key, so 0 fills the key argument. A listener has to recognise a
        ' Leave by the grfLeave action, not by the zero.
        RaiseEvent LoadFieldAction(eGREnum.grfLeave, 92, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), 0)
    End Sub

    ''' <summary>
    ''' The vapour mass-rate row repeats the four-handler pattern with row code 20. The vapour rows
    ''' in this file use 20 to 23 for the four property rows, and 25 and 26 for the max and min
    ''' rows.
    ''' </summary>
    Private Sub VaporMassRate_Enter(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtVapMassRate0.Enter, txtVapMassRate1.Enter, txtVapMassRate2.Enter, txtVapMassRate3.Enter, txtVapMassRate4.Enter
        RaiseEvent SetCursor(CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short))
    End Sub
    ''' <summary>
    ''' The column index 0 to 4 repeats in every row, so the row code is the only thing that tells
    ''' the listener which row a key belongs to. Changing 20 here means changing it in all four
    ''' handlers of this row and wherever the listener checks for it.
    ''' </summary>
    Private Sub VaporMassRate_KeyDown(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtVapMassRate0.KeyDown, txtVapMassRate1.KeyDown, txtVapMassRate2.KeyDown, txtVapMassRate3.KeyDown, txtVapMassRate4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(eGREnum.grfKeyDown, 20, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyCode)
    End Sub
    Private Sub VaporMassRate_KeyPress(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtVapMassRate0.KeyPress, txtVapMassRate1.KeyPress, txtVapMassRate2.KeyPress, txtVapMassRate3.KeyPress, txtVapMassRate4.KeyPress
        ' Typing "." into txtVapMassRate3, with a Tag of 3, raises LoadFieldAction(grfKeyPress,
        ' 20, 3, 46), because "." has character code 46.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(eGREnum.grfKeyPress, 20, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyAscii)
    End Sub
    ''' <summary>
    ''' Like every Leave handler here, this one sends 0 as the key and the same row code as its
    ''' Enter, KeyDown and KeyPress siblings. All four must agree for the listener to see one
    ''' consistent row.
    ''' </summary>
    Private Sub VaporMassRate_Leave(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtVapMassRate0.Leave, txtVapMassRate1.Leave, txtVapMassRate2.Leave, txtVapMassRate3.Leave, txtVapMassRate4.Leave
        RaiseEvent LoadFieldAction(eGREnum.grfLeave, 20, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), 0)
    End Sub

    ''' <summary>
    ''' Row code 21. As in every Enter handler, SetCursor carries only the column, so it can't tell
    ''' the listener which row gained focus. Only the later LoadFieldAction events carry the row
    ''' code.
    ''' </summary>
    Private Sub VaporDensity_Enter(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtVapDensity0.Enter, txtVapDensity1.Enter, txtVapDensity2.Enter, txtVapDensity3.Enter, txtVapDensity4.Enter
        RaiseEvent SetCursor(CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short))
    End Sub
    ''' <summary>
    ''' Same KeyDown forwarding with row code 21. The Handles clause lists all five density boxes,
    ''' so a sixth box would need adding here and to the other three density handlers.
    ''' </summary>
    Private Sub VaporDensity_KeyDown(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtVapDensity0.KeyDown, txtVapDensity1.KeyDown, txtVapDensity2.KeyDown, txtVapDensity3.KeyDown, txtVapDensity4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(eGREnum.grfKeyDown, 21, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyCode)
    End Sub
    ''' <summary>
    ''' Row code 21 again. The character code goes through Asc exactly as in the other KeyPress
    ''' handlers.
    ''' </summary>
    Private Sub VaporDensity_KeyPress(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtVapDensity0.KeyPress, txtVapDensity1.KeyPress, txtVapDensity2.KeyPress, txtVapDensity3.KeyPress, txtVapDensity4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(eGREnum.grfKeyPress, 21, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyAscii)
    End Sub
    ''' <summary>
    ''' Reports leaving a density box with row code 21 and key 0.
    ''' </summary>
    Private Sub VaporDensity_Leave(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtVapDensity0.Leave, txtVapDensity1.Leave, txtVapDensity2.Leave, txtVapDensity3.Leave, txtVapDensity4.Leave
        RaiseEvent LoadFieldAction(eGREnum.grfLeave, 21, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), 0)
    End Sub

    ''' <summary>
    ''' Vapour volume-rate row, code 22. Its structure is identical to the rows above, so the row
    ''' code is the only difference to keep right.
    ''' </summary>
    Private Sub VaporVolumeRate_Enter(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtVapVolRate0.Enter, txtVapVolRate1.Enter, txtVapVolRate2.Enter, txtVapVolRate3.Enter, txtVapVolRate4.Enter
        RaiseEvent SetCursor(CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short))
    End Sub
    ''' <summary>
    ''' If KeyCode ever exceeded the Short range, the implicit conversion would throw an
    ''' OverflowException before the event is raised, and the listener would not see that key.
    ''' </summary>
    Private Sub VaporVolumeRate_KeyDown(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtVapVolRate0.KeyDown, txtVapVolRate1.KeyDown, txtVapVolRate2.KeyDown, txtVapVolRate3.KeyDown, txtVapVolRate4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(eGREnum.grfKeyDown, 22, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyCode)
    End Sub
    ''' <summary>
    ''' Row code 22. Digits, the decimal point and Backspace all arrive here as character codes,
    ''' because the form itself filters nothing.
    ''' </summary>
    Private Sub VaporVolumeRate_KeyPress(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtVapVolRate0.KeyPress, txtVapVolRate1.KeyPress, txtVapVolRate2.KeyPress, txtVapVolRate3.KeyPress, txtVapVolRate4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(eGREnum.grfKeyPress, 22, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyAscii)
    End Sub
    ''' <summary>
    ''' Leave for the volume-rate row, code 22.
    ''' </summary>
    Private Sub VaporVolumeRate_Leave(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtVapVolRate0.Leave, txtVapVolRate1.Leave, txtVapVolRate2.Leave, txtVapVolRate3.Leave, txtVapVolRate4.Leave
        RaiseEvent LoadFieldAction(eGREnum.grfLeave, 22, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), 0)
    End Sub

    ''' <summary>
    ''' Vapour viscosity row, code 23, the last of the four consecutive vapour property codes 20 to
    ''' 23.
    ''' </summary>
    Private Sub VaporViscosity_Enter(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtVapViscosity0.Enter, txtVapViscosity1.Enter, txtVapViscosity2.Enter, txtVapViscosity3.Enter, txtVapViscosity4.Enter
        RaiseEvent SetCursor(CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short))
    End Sub
    ''' <summary>
    ''' KeyDown for row 23, with the same Tag conversion and the same failure on a non-numeric Tag
    ''' as above.
    ''' </summary>
    Private Sub VaporViscosity_KeyDown(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtVapViscosity0.KeyDown, txtVapViscosity1.KeyDown, txtVapViscosity2.KeyDown, txtVapViscosity3.KeyDown, txtVapViscosity4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(eGREnum.grfKeyDown, 23, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyCode)
    End Sub
    ''' <summary>
    ''' KeyPress for row 23.
    ''' </summary>
    Private Sub VaporViscosity_KeyPress(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtVapViscosity0.KeyPress, txtVapViscosity1.KeyPress, txtVapViscosity2.KeyPress, txtVapViscosity3.KeyPress, txtVapViscosity4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(eGREnum.grfKeyPress, 23, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyAscii)
    End Sub
    ''' <summary>
    ''' Leave for row 23.
    ''' </summary>
    Private Sub VaporViscosity_Leave(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtVapViscosity0.Leave, txtVapViscosity1.Leave, txtVapViscosity2.Leave, txtVapViscosity3.Leave, txtVapViscosity4.Leave
        RaiseEvent LoadFieldAction(eGREnum.grfLeave, 23, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), 0)
    End Sub

    ''' <summary>
    ''' Vapour min row, code 26. This is one above the max row's 25, even though the min handlers
    ''' come first in the file, so the order in the file says nothing about the codes.
    ''' </summary>
    Private Sub VapMin_Enter(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtVapMin0.Enter, txtVapMin1.Enter, txtVapMin2.Enter, txtVapMin3.Enter, txtVapMin4.Enter
        RaiseEvent SetCursor(CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short))
    End Sub
    ''' <summary>
    ''' KeyDown for the min row, code 26.
    ''' </summary>
    Private Sub VapMin_KeyDown(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtVapMin0.KeyDown, txtVapMin1.KeyDown, txtVapMin2.KeyDown, txtVapMin3.KeyDown, txtVapMin4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(eGREnum.grfKeyDown, 26, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyCode)
    End Sub
    ''' <summary>
    ''' KeyPress for the min row, code 26.
    ''' </summary>
    Private Sub VapMin_KeyPress(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtVapMin0.KeyPress, txtVapMin1.KeyPress, txtVapMin2.KeyPress, txtVapMin3.KeyPress, txtVapMin4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(eGREnum.grfKeyPress, 26, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyAscii)
    End Sub
    ''' <summary>
    ''' Leave for the min row, code 26.
    ''' </summary>
    Private Sub VapMin_Leave(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtVapMin0.Leave, txtVapMin1.Leave, txtVapMin2.Leave, txtVapMin3.Leave, txtVapMin4.Leave
        RaiseEvent LoadFieldAction(eGREnum.grfLeave, 26, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), 0)
    End Sub

    ''' <summary>
    ''' Vapour max row, code 25.
    ''' </summary>
    Private Sub VapMax_Enter(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtVapMax0.Enter, txtVapMax1.Enter, txtVapMax2.Enter, txtVapMax3.Enter, txtVapMax4.Enter
        RaiseEvent SetCursor(CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short))
    End Sub
    ''' <summary>
    ''' KeyDown for the max row, code 25.
    ''' </summary>
    Private Sub VapMax_KeyDown(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtVapMax0.KeyDown, txtVapMax1.KeyDown, txtVapMax2.KeyDown, txtVapMax3.KeyDown, txtVapMax4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(eGREnum.grfKeyDown, 25, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyCode)
    End Sub
    ''' <summary>
    ''' KeyPress for the max row, code 25.
    ''' </summary>
    Private Sub VapMax_KeyPress(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtVapMax0.KeyPress, txtVapMax1.KeyPress, txtVapMax2.KeyPress, txtVapMax3.KeyPress, txtVapMax4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(eGREnum.grfKeyPress, 25, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyAscii)
    End Sub
    ''' <summary>
    ''' Leave for the max row, code 25.
    ''' </summary>
    Private Sub VapMax_Leave(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtVapMax0.Leave, txtVapMax1.Leave, txtVapMax2.Leave, txtVapMax3.Leave, txtVapMax4.Leave
        RaiseEvent LoadFieldAction(eGREnum.grfLeave, 25, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), 0)
    End Sub

    ''' <summary>
    ''' Liquid rows begin here with code 30 for mass rate. The liquid codes are 30, 31 and 32 for
    ''' mass rate, density and volume rate, 33 for viscosity, 34 for surface tension, and 35 and 36
    ''' for max and min.
    ''' </summary>
    Private Sub LiquidMassRate_Enter(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtLiqMassRate0.Enter, txtLiqMassRate1.Enter, txtLiqMassRate2.Enter, txtLiqMassRate3.Enter, txtLiqMassRate4.Enter
        RaiseEvent SetCursor(CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short))
    End Sub
    ''' <summary>
    ''' KeyDown for liquid mass rate, code 30. A key in txtLiqMassRate0 and the same key in
    ''' txtVapMassRate0 give the same column and key code, so only the 30 versus 20 separates them.
    ''' </summary>
    Private Sub LiquidMassRate_KeyDown(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLiqMassRate0.KeyDown, txtLiqMassRate1.KeyDown, txtLiqMassRate2.KeyDown, txtLiqMassRate3.KeyDown, txtLiqMassRate4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(eGREnum.grfKeyDown, 30, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyCode)
    End Sub
    ''' <summary>
    ''' KeyPress for liquid mass rate, code 30.
    ''' </summary>
    Private Sub LiquidMassRate_KeyPress(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLiqMassRate0.KeyPress, txtLiqMassRate1.KeyPress, txtLiqMassRate2.KeyPress, txtLiqMassRate3.KeyPress, txtLiqMassRate4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(eGREnum.grfKeyPress, 30, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyAscii)
    End Sub
    ''' <summary>
    ''' Leave for liquid mass rate, code 30.
    ''' </summary>
    Private Sub LiquidMassRate_Leave(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtLiqMassRate0.Leave, txtLiqMassRate1.Leave, txtLiqMassRate2.Leave, txtLiqMassRate3.Leave, txtLiqMassRate4.Leave
        RaiseEvent LoadFieldAction(eGREnum.grfLeave, 30, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), 0)
    End Sub

    ''' <summary>
    ''' Liquid density row, code 31.
    ''' </summary>
    Private Sub LiquidDensity_Enter(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtLiqDensity0.Enter, txtLiqDensity1.Enter, txtLiqDensity2.Enter, txtLiqDensity3.Enter, txtLiqDensity4.Enter
        RaiseEvent SetCursor(CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short))
    End Sub
    ''' <summary>
    ''' KeyDown for code 31.
    ''' </summary>
    Private Sub LiquidDensity_KeyDown(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLiqDensity0.KeyDown, txtLiqDensity1.KeyDown, txtLiqDensity2.KeyDown, txtLiqDensity3.KeyDown, txtLiqDensity4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(eGREnum.grfKeyDown, 31, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyCode)
    End Sub
    ''' <summary>
    ''' KeyPress for code 31.
    ''' </summary>
    Private Sub LiquidDensity_KeyPress(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLiqDensity0.KeyPress, txtLiqDensity1.KeyPress, txtLiqDensity2.KeyPress, txtLiqDensity3.KeyPress, txtLiqDensity4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(eGREnum.grfKeyPress, 31, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyAscii)
    End Sub
    ''' <summary>
    ''' Leave for code 31.
    ''' </summary>
    Private Sub LiquidDensity_Leave(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtLiqDensity0.Leave, txtLiqDensity1.Leave, txtLiqDensity2.Leave, txtLiqDensity3.Leave, txtLiqDensity4.Leave
        RaiseEvent LoadFieldAction(eGREnum.grfLeave, 31, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), 0)
    End Sub

    ''' <summary>
    ''' Liquid volume-rate row, code 32.
    ''' </summary>
    Private Sub LiquidVolumeRate_Enter(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtLiqVolRate0.Enter, txtLiqVolRate1.Enter, txtLiqVolRate2.Enter, txtLiqVolRate3.Enter, txtLiqVolRate4.Enter
        RaiseEvent SetCursor(CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short))
    End Sub
    ''' <summary>
    ''' KeyDown for code 32.
    ''' </summary>
    Private Sub LiquidVolumeRate_KeyDown(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLiqVolRate0.KeyDown, txtLiqVolRate1.KeyDown, txtLiqVolRate2.KeyDown, txtLiqVolRate3.KeyDown, txtLiqVolRate4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(eGREnum.grfKeyDown, 32, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyCode)
    End Sub
    ''' <summary>
    ''' KeyPress for code 32.
    ''' </summary>
    Private Sub LiquidVolumeRate_KeyPress(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLiqVolRate0.KeyPress, txtLiqVolRate1.KeyPress, txtLiqVolRate2.KeyPress, txtLiqVolRate3.KeyPress, txtLiqVolRate4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(eGREnum.grfKeyPress, 32, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyAscii)
    End Sub
    ''' <summary>
    ''' Leave for code 32.
    ''' </summary>
    Private Sub LiquidVolumeRate_Leave(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtLiqVolRate0.Leave, txtLiqVolRate1.Leave, txtLiqVolRate2.Leave, txtLiqVolRate3.Leave, txtLiqVolRate4.Leave
        RaiseEvent LoadFieldAction(eGREnum.grfLeave, 32, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), 0)
    End Sub

    ''' <summary>
    ''' Surface-tension row, code 34. It sits before the viscosity handlers in the file but takes
    ''' the code after viscosity's 33.
    ''' </summary>
    Private Sub SurfaceTension_Enter(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtSurfTension0.Enter, txtSurfTension1.Enter, txtSurfTension2.Enter, txtSurfTension3.Enter, txtSurfTension4.Enter
        RaiseEvent SetCursor(CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short))
    End Sub
    ''' <summary>
    ''' KeyDown for code 34.
    ''' </summary>
    Private Sub SurfaceTension_KeyDown(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSurfTension0.KeyDown, txtSurfTension1.KeyDown, txtSurfTension2.KeyDown, txtSurfTension3.KeyDown, txtSurfTension4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(eGREnum.grfKeyDown, 34, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyCode)
    End Sub
    ''' <summary>
    ''' KeyPress for code 34.
    ''' </summary>
    Private Sub SurfaceTension_KeyPress(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSurfTension0.KeyPress, txtSurfTension1.KeyPress, txtSurfTension2.KeyPress, txtSurfTension3.KeyPress, txtSurfTension4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(eGREnum.grfKeyPress, 34, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyAscii)
    End Sub
    ''' <summary>
    ''' Leave for code 34.
    ''' </summary>
    Private Sub SurfaceTension_Leave(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtSurfTension0.Leave, txtSurfTension1.Leave, txtSurfTension2.Leave, txtSurfTension3.Leave, txtSurfTension4.Leave
        RaiseEvent LoadFieldAction(eGREnum.grfLeave, 34, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), 0)
    End Sub

    ''' <summary>
    ''' Liquid viscosity row, code 33.
    ''' </summary>
    Private Sub LiquidViscosity_Enter(ByVal eventSender As System.Object, _
                    ByVal eventArgs As System.EventArgs) Handles txtLiqViscosity0.Enter, txtLiqViscosity1.Enter, txtLiqViscosity2.Enter, txtLiqViscosity3.Enter, txtLiqViscosity4.Enter
        RaiseEvent SetCursor(CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short))
    End Sub
    ''' <summary>
    ''' This Handles clause lists the boxes from 4 down to 0. The order has no effect: the event
    ''' fires only for the box that raised it, and the Tag still supplies the column.
    ''' </summary>
    Private Sub LiquidViscosity_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLiqViscosity4.KeyDown, txtLiqViscosity3.KeyDown, txtLiqViscosity2.KeyDown, txtLiqViscosity1.KeyDown, txtLiqViscosity0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(eGREnum.grfKeyDown, 33, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyCode)
    End Sub
    ''' <summary>
    ''' KeyPress for code 33, with the same reversed Handles order and the same forwarding as the
    ''' other rows.
    ''' </summary>
    Private Sub LiquidViscosity_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLiqViscosity4.KeyPress, txtLiqViscosity3.KeyPress, txtLiqViscosity2.KeyPress, txtLiqViscosity1.KeyPress, txtLiqViscosity0.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(eGREnum.grfKeyPress, 33, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyAscii)
    End Sub
    ''' <summary>
    ''' Leave for code 33.
    ''' </summary>
    Private Sub LiquidViscosity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLiqViscosity4.Leave, txtLiqViscosity3.Leave, txtLiqViscosity2.Leave, txtLiqViscosity1.Leave, txtLiqViscosity0.Leave
        RaiseEvent LoadFieldAction(eGREnum.grfLeave, 33, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), 0)
    End Sub

    ''' <summary>
    ''' Liquid min row, code 36. As with the vapour pair, min takes the code one above max, here 35.
    ''' </summary>
    Private Sub LiqMin_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLiqMin0.Enter, txtLiqMin1.Enter, txtLiqMin2.Enter, txtLiqMin3.Enter, txtLiqMin4.Enter
        RaiseEvent SetCursor(CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short))
    End Sub
    ''' <summary>
    ''' KeyDown for code 36.
    ''' </summary>
    Private Sub LiqMin_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLiqMin0.KeyDown, txtLiqMin1.KeyDown, txtLiqMin2.KeyDown, txtLiqMin3.KeyDown, txtLiqMin4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(eGREnum.grfKeyDown, 36, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyCode)
    End Sub
    ''' <summary>
    ''' KeyPress for code 36.
    ''' </summary>
    Private Sub LiqMin_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLiqMin0.KeyPress, txtLiqMin1.KeyPress, txtLiqMin2.KeyPress, txtLiqMin3.KeyPress, txtLiqMin4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(eGREnum.grfKeyPress, 36, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyAscii)
    End Sub
    ''' <summary>
    ''' Leave for code 36.
    ''' </summary>
    Private Sub LiqMin_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLiqMin0.Leave, txtLiqMin1.Leave, txtLiqMin2.Leave, txtLiqMin3.Leave, txtLiqMin4.Leave
        RaiseEvent LoadFieldAction(eGREnum.grfLeave, 36, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), 0)
    End Sub

    ''' <summary>
    ''' Liquid max row, code 35.
    ''' </summary>
    Private Sub LiqMax_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLiqMax0.Enter, txtLiqMax1.Enter, txtLiqMax2.Enter, txtLiqMax3.Enter, txtLiqMax4.Enter
        RaiseEvent SetCursor(CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short))
    End Sub
    ''' <summary>
    ''' KeyDown for code 35.
    ''' </summary>
    Private Sub LiqMax_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtLiqMax0.KeyDown, txtLiqMax1.KeyDown, txtLiqMax2.KeyDown, txtLiqMax3.KeyDown, txtLiqMax4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(eGREnum.grfKeyDown, 35, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyCode)
    End Sub
    ''' <summary>
    ''' KeyPress for code 35.
    ''' </summary>
    Private Sub LiqMax_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLiqMax0.KeyPress, txtLiqMax1.KeyPress, txtLiqMax2.KeyPress, txtLiqMax3.KeyPress, txtLiqMax4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(eGREnum.grfKeyPress, 35, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyAscii)
    End Sub
    ''' <summary>
    ''' Leave for code 35, the last row handler. Adding a row means writing four handlers like these
    ''' with a new code that the listener also knows.
    ''' </summary>
    Private Sub LiqMax_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLiqMax0.Leave, txtLiqMax1.Leave, txtLiqMax2.Leave, txtLiqMax3.Leave, txtLiqMax4.Leave
        RaiseEvent LoadFieldAction(eGREnum.grfLeave, 35, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), 0)
    End Sub

    ''' <summary>
    ''' The empty second argument separates New Case from the recent-file items further down. Those
    ''' raise the same mnuNew value with a slot number as text.
    ''' </summary>
    Private Sub mnuNewCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewCase.Click
        RaiseEvent MenuClick(eMenuClickEnum.mnuNew, "")
    End Sub
    ''' <summary>
    ''' Preview items pass True and the matching Print items pass False, with the same report kind
    ''' and document. The report document is taken through its type name rather than from anything
    ''' the form holds.
    ''' </summary>
    Private Sub mnuPreviewPacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreviewPacking.Click
        RaiseEvent ActivateReport(eResultsDisplayEnum.rdPackingSR, True, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

    ''' <summary>
    ''' Print counterpart of the packing preview: same report kind, False instead of True.
    ''' </summary>
    Private Sub mnuPrintPacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPacking.Click
        RaiseEvent ActivateReport(eResultsDisplayEnum.rdPackingSR, False, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

    ''' <summary>
    ''' Mesh-pad preview, report kind rdMeshPadSR, True.
    ''' </summary>
    Private Sub mnuPreviewMeshpad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreviewMeshpad.Click
        RaiseEvent ActivateReport(eResultsDisplayEnum.rdMeshPadSR, True, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

    ''' <summary>
    ''' Mesh-pad print, rdMeshPadSR, False.
    ''' </summary>
    Private Sub mnuPrintMeshpad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintMeshpad.Click
        RaiseEvent ActivateReport(eResultsDisplayEnum.rdMeshPadSR, False, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

    ''' <summary>
    ''' Tray design and tray results use different report kinds, rdTraySR and rdTrayRatingLR. Both
    ''' follow the same True for preview and False for print split.
    ''' </summary>
    Private Sub mnuPreviewTrayDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreviewTrayDesign.Click
        RaiseEvent ActivateReport(eResultsDisplayEnum.rdTraySR, True, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub
    ''' <summary>
    ''' Results preview, rdTrayRatingLR, True.
    ''' </summary>
    Private Sub mnuPreviewTrayResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreviewTrayResults.Click
        RaiseEvent ActivateReport(eResultsDisplayEnum.rdTrayRatingLR, True, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub
    ''' <summary>
    ''' Design print, rdTraySR, False.
    ''' </summary>
    Private Sub mnuPrintTrayDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintTrayDesign.Click
        RaiseEvent ActivateReport(eResultsDisplayEnum.rdTraySR, False, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub
    ''' <summary>
    ''' Results print, rdTrayRatingLR, False.
    ''' </summary>
    Private Sub mnuPrintTrayResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintTrayResults.Click
        RaiseEvent ActivateReport(eResultsDisplayEnum.rdTrayRatingLR, False, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

    ''' <summary>
    ''' This item raises ActivateTrays with False. The handler just below raises it with True.
    ''' </summary>
    Private Sub mnuWindowTrayDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowTrayDesign.Click
        RaiseEvent ActivateTrays(False)
    End Sub
    Private Sub mnuWindowTrayResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RaiseEvent ActivateTrays(True)
    End Sub
    ''' <summary>
    ''' ActivatePackings and ActivateMeshpad take no arguments, unlike ActivateTrays, which carries
    ''' a Boolean.
    ''' </summary>
    Private Sub mnuWindowPacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowPacking.Click
        RaiseEvent ActivatePackings()
    End Sub

    Private Sub mnuWindowMeshpad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowMeshpad.Click
        RaiseEvent ActivateMeshpad()
    End Sub

    ''' <summary>
    ''' CloseApplication(False) is raised here and by Open Case. Only Exit passes True, so the
    ''' listener has to treat Open Case and this item alike.
    ''' </summary>
    Private Sub mnuWindowMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowMain.Click
        RaiseEvent CloseApplication(False)
    End Sub


    ''' <summary>
    ''' The three buttons raise OptChange with consecutive codes 104, 105 and 106 and a fixed second
    ''' argument of 0. The listener tells them apart only by the first value.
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
    ''' Save As and Save raise distinct menu values, each with an empty string.
    ''' </summary>
    Private Sub mnuSaveCaseAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveCaseAs.Click
        RaiseEvent MenuClick(eMenuClickEnum.mnuSaveAs, "")
    End Sub

    ''' <summary>
    ''' Open Case raises the same event and argument as the main-window item above, so the two are
    ''' indistinguishable to the listener.
    ''' </summary>
    Private Sub mnuOpenCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenCase.Click
        RaiseEvent CloseApplication(False)
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        RaiseEvent MenuClick(eMenuClickEnum.mnuSave, "")
    End Sub

    ''' <summary>
    ''' The method name says PrinterSetup, but the Handles clause wires it to mnuSelectPrinter.
    ''' Renaming the menu item means updating that clause, or the click stops reaching this handler.
    ''' </summary>
    Private Sub mnuPrinterSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectPrinter.Click
        RaiseEvent MenuClick(eMenuClickEnum.mnuPrinterSetup, "")
    End Sub

    ''' <summary>
    ''' The recent-file items share the mnuNew value used by New Case and differ only in the slot
    ''' text, "1" to "4".
    ''' </summary>
    Private Sub mnuSavedFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile1.Click
        RaiseEvent MenuClick(eMenuClickEnum.mnuNew, "1")
    End Sub

    Private Sub mnuSavedFile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile2.Click
        RaiseEvent MenuClick(eMenuClickEnum.mnuNew, "2")
    End Sub

    Private Sub mnuSavedFile3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile3.Click
        RaiseEvent MenuClick(eMenuClickEnum.mnuNew, "3")
    End Sub

    Private Sub mnuSavedFile4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile4.Click
        RaiseEvent MenuClick(eMenuClickEnum.mnuNew, "4")
    End Sub

    ''' <summary>
    ''' Exit is the only item that raises CloseApplication with True.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        RaiseEvent CloseApplication(True)
    End Sub

    ''' <summary>
    ''' Each help item raises ActivateHelp with its own fixed code and the same ctxtLoadsCommon
    ''' context. The codes don't follow menu order (Contents 115, About 116, Offices 117, Assistance
    ''' 118), so change an item by its number, not its position.
    ''' </summary>
    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        RaiseEvent ActivateHelp(115, KG47Forms.eFormContext.ctxtLoadsCommon)
    End Sub

    Private Sub mnuHelpOffices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpOffices.Click
        RaiseEvent ActivateHelp(117, KG47Forms.eFormContext.ctxtLoadsCommon)
    End Sub

    Private Sub mnuHelpAssistance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAssistance.Click
        RaiseEvent ActivateHelp(118, KG47Forms.eFormContext.ctxtLoadsCommon)
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        RaiseEvent ActivateHelp(116, KG47Forms.eFormContext.ctxtLoadsCommon)
    End Sub

    ''' <summary>
    ''' This item and the next use 242 and 241, outside the 115 to 118 block, with the same
    ''' ctxtLoadsCommon context.
    ''' </summary>
    Private Sub mnuSchool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSchool.Click
        RaiseEvent ActivateHelp(242, KG47Forms.eFormContext.ctxtLoadsCommon)
    End Sub

    ''' <summary>
    ''' Help code 241, same context as every other help item in this form.
    ''' </summary>
    Private Sub mnuKGWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKGWebSite.Click
        RaiseEvent ActivateHelp(241, KG47Forms.eFormContext.ctxtLoadsCommon)
    End Sub

#End Region

End Class
