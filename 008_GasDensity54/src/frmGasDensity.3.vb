' Forwards each user action on the gas density window to listeners as a small set of coded events,
' keeping almost no logic of its own. Text inputs all report through InputFieldAction with four
' values: an action code (73 from KeyDown, 72 from KeyPress, 71 from Leave), a field code, a row
' index, and the key value. The row index is read from the control's Tag for the 19-box dry rate,
' mole fraction and weight fraction groups, and is 0 for single fields. List, combo and option
' changes go out through SelectionChange and OptChange, and the close button, File Exit and the
' form's Closing event all raise CloseGasDensModule. The only handlers that change controls
' directly are the two panel Cancel buttons and the Leave handlers of the gas list and the user
' gas name box.
Partial Public Class frmGasDensity
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns one shared form, creating it on first use and again whenever the stored form has
    ''' been disposed. Setting the property replaces the stored form directly, so assigning Nothing
    ''' makes the next Get build a new one.
    ''' </summary>
    Public Shared Property DefInstance() As frmGasDensity
        Get
            ' IsDisposed is checked because a closed form keeps its reference but can no longer be
            ' shown, so reusing it would fail.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is True only while the constructor runs, so code that reads it during
                ' construction can tell that the default instance is being built.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmGasDensity()
                m_InitializingDefInstance = False
            End If
            ' Assigning to the property name sets the Get's return value.
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmGasDensity)
            m_vb6FormDefInstance = Value
        End Set
    End Property

#Region "Event Declarations"

#End Region

#Region "Control Event Handlers"

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrint.Click
        ' The argument is always True from this button.
        RaiseEvent PrintGasDensReport(True)
    End Sub

    Private Sub cboCalcModel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCalcModel.SelectedIndexChanged
        ' SelectedIndex is -1 when the combo has no selection, so listeners can receive -1 as well
        ' as 0-based indexes.
        RaiseEvent SelectionChange(125, CShort(cboCalcModel.SelectedIndex))
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click
        ' The same event comes from this button, from File Exit and from the form's Closing event,
        ' so a listener receives the same notice whichever way the window is closed.
        RaiseEvent CloseGasDensModule()
    End Sub

    Private Sub frmGasDensity_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The CancelEventArgs is not touched, so this handler never stops the form from closing.
        RaiseEvent CloseGasDensModule()
    End Sub

    Private Sub lstGasNames_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstGasNames.DoubleClick
        ' A double click and the Enter key in the list raise the identical event, so both mean
        ' "accept the selected gas".
        RaiseEvent SelectionChange(126, 0)
    End Sub

    Private Sub lstGasNames_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstGasNames.Leave
        ' The list is hidden as soon as it loses focus, so it stays visible only while the user is
        ' working in it.
        lstGasNames.Visible = False
    End Sub

    Private Sub lstGasNames_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lstGasNames.KeyDown
        ' KeyCode has modifier bits removed, so its value fits in a Short.
        Dim KeyCode As Short = eventArgs.KeyCode
        Select Case KeyCode
            ' Keys.Enter and Keys.Return have the same value (13), so this range matches exactly
            ' one key and all other keys are ignored.
            Case System.Windows.Forms.Keys.Enter To System.Windows.Forms.Keys.Return
                RaiseEvent SelectionChange(126, 0)

        End Select
    End Sub

    Private Sub lblGasName_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblGasName0.MouseDown, lblGasName1.MouseDown, lblGasName10.MouseDown, lblGasName11.MouseDown, lblGasName12.MouseDown, lblGasName13.MouseDown, lblGasName14.MouseDown, lblGasName15.MouseDown, lblGasName16.MouseDown, lblGasName17.MouseDown, lblGasName18.MouseDown, lblGasName2.MouseDown, lblGasName3.MouseDown, lblGasName4.MouseDown, lblGasName5.MouseDown, lblGasName6.MouseDown, lblGasName7.MouseDown, lblGasName8.MouseDown, lblGasName9.MouseDown
        ' The label's Tag is converted with CShort, so every label handled here needs a numeric
        ' Tag or the conversion throws. The second argument is True only for a right-button press;
        ' left and middle presses both send False.
        RaiseEvent SetGasIndex(CShort(CType(eventSender, System.Windows.Forms.Label).Tag), eventArgs.Button = System.Windows.Forms.MouseButtons.Right)
    End Sub

    Private Sub cmdUserGasCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnUserGasCancel.Click
        ' Hides the user gas panel without raising an event, so values typed into it stay in its
        ' fields and no listener learns of the cancel.
        fraUGas.Visible = False
    End Sub

    Private Sub cmdDelCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDelCancel.Click
        ' Hides the delete confirmation panel and raises nothing, so no deletion takes place.
        fraDelete.Visible = False
    End Sub


    Private Sub cmdUserGasOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnUserGasOK.Click
        ' Reads nothing from the panel here; listeners must take the name and other values from
        ' the panel's controls themselves.
        RaiseEvent SetUserGas()
    End Sub

    Private Sub cmdDelOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDelOK.Click
        ' The gas to delete is not passed, so listeners must rely on their own current selection.
        RaiseEvent DeleteGas()
    End Sub

    Private Sub mskHumidity_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtHumidity.KeyDown
        ' Humidity uses field code 71, the same number as the Leave action code; the two are told
        ' apart by their position in the argument list.
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent InputFieldAction(73, 71, 0, KeyCode)
    End Sub

    Private Sub mskHumidity_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHumidity.KeyPress
        ' Asc gives the character code in the current ANSI code page, so Backspace arrives as 8.
        ' Handled is never set, so whatever a listener does with KeyAscii, the character still
        ' reaches the text box.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent InputFieldAction(72, 71, 0, KeyAscii)
    End Sub

    Private Sub mskHumidity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHumidity.Leave
        ' Leave passes 0 as the key value because no key is involved; for a field like this one,
        ' the action code 71 is the only sign that focus moved away.
        RaiseEvent InputFieldAction(71, 71, 0, 0)
    End Sub

    Private Sub txtWaterRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtWaterMassRate.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The water mass rate box uses field code 153; its three handlers follow the same KeyDown,
        ' KeyPress and Leave pattern as humidity.
        RaiseEvent InputFieldAction(73, 153, 0, KeyCode)
    End Sub

    Private Sub txtWaterRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtWaterMassRate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent InputFieldAction(72, 153, 0, KeyAscii)
    End Sub

    Private Sub txtWaterRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWaterMassRate.Leave
        RaiseEvent InputFieldAction(71, 153, 0, 0)
    End Sub

    Private Sub mskPressure_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtPressure.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Pressure is field code 28; only the field code differs from the other single-field
        ' handlers.
        RaiseEvent InputFieldAction(73, 28, 0, KeyCode)
    End Sub

    Private Sub mskPressure_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPressure.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent InputFieldAction(72, 28, 0, KeyAscii)
    End Sub

    Private Sub mskPressure_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPressure.Leave
        RaiseEvent InputFieldAction(71, 28, 0, 0)
    End Sub

    Private Sub mskTemp_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTemperature.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Temperature is field code 27.
        RaiseEvent InputFieldAction(73, 27, 0, KeyCode)
    End Sub

    Private Sub mskTemp_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTemperature.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent InputFieldAction(72, 27, 0, KeyAscii)
    End Sub

    Private Sub mskTemp_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTemperature.Leave
        RaiseEvent InputFieldAction(71, 27, 0, 0)
    End Sub

    Private Sub txtCompresFact_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtCompressFact.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The compressibility factor box is field code 72, so a KeyPress here sends 72 as both the
        ' action code and the field code.
        RaiseEvent InputFieldAction(73, 72, 0, KeyCode)
    End Sub

    Private Sub txtCompressFact_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCompressFact.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent InputFieldAction(72, 72, 0, KeyAscii)
    End Sub

    Private Sub txtCompressFact_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCompressFact.Leave
        RaiseEvent InputFieldAction(71, 72, 0, 0)
    End Sub

    Private Sub txtMassRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtMassRate.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Mass rate is field code 20.
        RaiseEvent InputFieldAction(73, 20, 0, KeyCode)
    End Sub

    Private Sub txtMassRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMassRate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent InputFieldAction(72, 20, 0, KeyAscii)
    End Sub

    Private Sub txtMassRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMassRate.Leave
        RaiseEvent InputFieldAction(71, 20, 0, 0)
    End Sub

    Private Sub txtStandardRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtStandardRate.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Standard rate is field code 24.
        RaiseEvent InputFieldAction(73, 24, 0, KeyCode)
    End Sub

    Private Sub txtStandardRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtStandardRate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent InputFieldAction(72, 24, 0, KeyAscii)
    End Sub

    Private Sub txtStandardRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStandardRate.Leave
        RaiseEvent InputFieldAction(71, 24, 0, 0)
    End Sub

    Private Sub txtVolumeRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtVolumeRate.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Volume rate is field code 22.
        RaiseEvent InputFieldAction(73, 22, 0, KeyCode)
    End Sub

    Private Sub txtVolumeRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtVolumeRate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent InputFieldAction(72, 22, 0, KeyAscii)
    End Sub

    Private Sub txtVolumeRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVolumeRate.Leave
        RaiseEvent InputFieldAction(71, 22, 0, 0)
    End Sub

    Private Sub txtTotalDryRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTotalDryRate.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Total dry rate is field code 29.
        RaiseEvent InputFieldAction(73, 29, 0, KeyCode)
    End Sub

    Private Sub txtTotalDryRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalDryRate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent InputFieldAction(72, 29, 0, KeyAscii)
    End Sub

    Private Sub txtTotalDryRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotalDryRate.Leave
        RaiseEvent InputFieldAction(71, 29, 0, 0)
    End Sub

    Private Sub txtDryMassRate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDryRate0.KeyDown, txtDryRate1.KeyDown, txtDryRate10.KeyDown, txtDryRate11.KeyDown, txtDryRate12.KeyDown, txtDryRate13.KeyDown, txtDryRate14.KeyDown, txtDryRate15.KeyDown, txtDryRate16.KeyDown, txtDryRate17.KeyDown, txtDryRate18.KeyDown, txtDryRate2.KeyDown, txtDryRate3.KeyDown, txtDryRate4.KeyDown, txtDryRate5.KeyDown, txtDryRate6.KeyDown, txtDryRate7.KeyDown, txtDryRate8.KeyDown, txtDryRate9.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' One handler serves the 19 boxes, and each box's Tag supplies the row, so a Tag of 5
        ' makes the call (73, 73, 5, key). A non-numeric Tag makes CShort throw.
        RaiseEvent InputFieldAction(73, 73, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub

    Private Sub txtDryMassRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDryRate0.KeyPress, txtDryRate1.KeyPress, txtDryRate10.KeyPress, txtDryRate11.KeyPress, txtDryRate12.KeyPress, txtDryRate13.KeyPress, txtDryRate14.KeyPress, txtDryRate15.KeyPress, txtDryRate16.KeyPress, txtDryRate17.KeyPress, txtDryRate18.KeyPress, txtDryRate2.KeyPress, txtDryRate3.KeyPress, txtDryRate4.KeyPress, txtDryRate5.KeyPress, txtDryRate6.KeyPress, txtDryRate7.KeyPress, txtDryRate8.KeyPress, txtDryRate9.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Keystrokes in any dry rate box share field code 73 and are told apart only by the row
        ' taken from Tag.
        RaiseEvent InputFieldAction(72, 73, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub

    Private Sub txtDryMassRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDryRate0.Leave, txtDryRate1.Leave, txtDryRate10.Leave, txtDryRate11.Leave, txtDryRate12.Leave, txtDryRate13.Leave, txtDryRate14.Leave, txtDryRate15.Leave, txtDryRate16.Leave, txtDryRate17.Leave, txtDryRate18.Leave, txtDryRate2.Leave, txtDryRate3.Leave, txtDryRate4.Leave, txtDryRate5.Leave, txtDryRate6.Leave, txtDryRate7.Leave, txtDryRate8.Leave, txtDryRate9.Leave
        ' Leave on a dry rate box passes its row so listeners can validate or recalculate just
        ' that entry.
        RaiseEvent InputFieldAction(71, 73, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
    End Sub

    Private Sub txtMoleFrac_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtMoleFrac0.KeyDown, txtMoleFrac1.KeyDown, txtMoleFrac10.KeyDown, txtMoleFrac11.KeyDown, txtMoleFrac12.KeyDown, txtMoleFrac13.KeyDown, txtMoleFrac14.KeyDown, txtMoleFrac15.KeyDown, txtMoleFrac16.KeyDown, txtMoleFrac17.KeyDown, txtMoleFrac18.KeyDown, txtMoleFrac2.KeyDown, txtMoleFrac3.KeyDown, txtMoleFrac4.KeyDown, txtMoleFrac5.KeyDown, txtMoleFrac6.KeyDown, txtMoleFrac7.KeyDown, txtMoleFrac8.KeyDown, txtMoleFrac9.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Mole fraction boxes use field code 74, again with the row taken from the box's Tag.
        RaiseEvent InputFieldAction(73, 74, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub

    Private Sub txtMoleFrac_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMoleFrac0.KeyPress, txtMoleFrac1.KeyPress, txtMoleFrac10.KeyPress, txtMoleFrac11.KeyPress, txtMoleFrac12.KeyPress, txtMoleFrac13.KeyPress, txtMoleFrac14.KeyPress, txtMoleFrac15.KeyPress, txtMoleFrac16.KeyPress, txtMoleFrac17.KeyPress, txtMoleFrac18.KeyPress, txtMoleFrac2.KeyPress, txtMoleFrac3.KeyPress, txtMoleFrac4.KeyPress, txtMoleFrac5.KeyPress, txtMoleFrac6.KeyPress, txtMoleFrac7.KeyPress, txtMoleFrac8.KeyPress, txtMoleFrac9.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent InputFieldAction(72, 74, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub

    Private Sub txtMoleFrac_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMoleFrac0.Leave, txtMoleFrac1.Leave, txtMoleFrac10.Leave, txtMoleFrac11.Leave, txtMoleFrac12.Leave, txtMoleFrac13.Leave, txtMoleFrac14.Leave, txtMoleFrac15.Leave, txtMoleFrac16.Leave, txtMoleFrac17.Leave, txtMoleFrac18.Leave, txtMoleFrac2.Leave, txtMoleFrac3.Leave, txtMoleFrac4.Leave, txtMoleFrac5.Leave, txtMoleFrac6.Leave, txtMoleFrac7.Leave, txtMoleFrac8.Leave, txtMoleFrac9.Leave
        ' Leave from row 0 of the mole fraction grid sends (71, 74, 0, 0).
        RaiseEvent InputFieldAction(71, 74, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
    End Sub

    Private Sub txtWeightFrac_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtWeightFrac0.KeyDown, txtWeightFrac1.KeyDown, txtWeightFrac10.KeyDown, txtWeightFrac11.KeyDown, txtWeightFrac12.KeyDown, txtWeightFrac13.KeyDown, txtWeightFrac14.KeyDown, txtWeightFrac15.KeyDown, txtWeightFrac16.KeyDown, txtWeightFrac17.KeyDown, txtWeightFrac18.KeyDown, txtWeightFrac2.KeyDown, txtWeightFrac3.KeyDown, txtWeightFrac4.KeyDown, txtWeightFrac5.KeyDown, txtWeightFrac6.KeyDown, txtWeightFrac7.KeyDown, txtWeightFrac8.KeyDown, txtWeightFrac9.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Weight fraction boxes use field code 75, with the row from Tag as for the other grids.
        RaiseEvent InputFieldAction(73, 75, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub

    Private Sub txtWeightFrac_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtWeightFrac0.KeyPress, txtWeightFrac1.KeyPress, txtWeightFrac10.KeyPress, txtWeightFrac11.KeyPress, txtWeightFrac12.KeyPress, txtWeightFrac13.KeyPress, txtWeightFrac14.KeyPress, txtWeightFrac15.KeyPress, txtWeightFrac16.KeyPress, txtWeightFrac17.KeyPress, txtWeightFrac18.KeyPress, txtWeightFrac2.KeyPress, txtWeightFrac3.KeyPress, txtWeightFrac4.KeyPress, txtWeightFrac5.KeyPress, txtWeightFrac6.KeyPress, txtWeightFrac7.KeyPress, txtWeightFrac8.KeyPress, txtWeightFrac9.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent InputFieldAction(72, 75, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub

    Private Sub txtWeightFrac_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWeightFrac0.Leave, txtWeightFrac1.Leave, txtWeightFrac10.Leave, txtWeightFrac11.Leave, txtWeightFrac12.Leave, txtWeightFrac13.Leave, txtWeightFrac14.Leave, txtWeightFrac15.Leave, txtWeightFrac16.Leave, txtWeightFrac17.Leave, txtWeightFrac18.Leave, txtWeightFrac2.Leave, txtWeightFrac3.Leave, txtWeightFrac4.Leave, txtWeightFrac5.Leave, txtWeightFrac6.Leave, txtWeightFrac7.Leave, txtWeightFrac8.Leave, txtWeightFrac9.Leave
        ' Leave from the last weight fraction box, whose Tag is 18, sends (71, 75, 18, 0).
        RaiseEvent InputFieldAction(71, 75, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
    End Sub

    Private Sub txtUserGasName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUserGasName.Leave
        ' Whenever the name box loses focus, focus is moved to the molecular weight box, whatever
        ' control the user moved to.
        mskUserGasMW.Focus()

    End Sub


    Private Sub optMoleFrac_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMoleFrac.CheckedChanged
        ' CheckedChanged fires both when an option gains its check and when it loses it, and the
        ' state is not passed. Switching from mole fraction to weight fraction therefore raises
        ' both OptChange(127, 1) and OptChange(127, 2), and listeners must read the option buttons
        ' to learn which one is now set.
        RaiseEvent OptChange(127, 1)

    End Sub

    Private Sub optWeightFrac_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optWeightFrac.CheckedChanged
        ' Code 2 is sent whether optWeightFrac became checked or unchecked.
        RaiseEvent OptChange(127, 2)

    End Sub

    Private Sub optDryRate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDryRate.CheckedChanged
        ' Code 3 is sent whether optDryRate became checked or unchecked.
        RaiseEvent OptChange(127, 3)

    End Sub

#End Region

    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        ' The menu exit raises the same close event as the Close button and does not close the
        ' form itself.
        RaiseEvent CloseGasDensModule()
    End Sub

End Class
