' Each menu item, button and text-box handler on this form raises an event carrying numeric codes,
' so the work happens in whatever code handles those events. The tray-design menu also hides the
' form first. A shared default instance is created on demand and is built again once the previous
' one has been disposed. The zone-name, description and tray-number boxes share one handler per
' event kind, and each passes its box's Tag. Key down, key press and leave become LoadFieldAction
' with action codes 73, 72 and 71, and field codes 1, 2 and 92 tell the three kinds of box apart.
Option Strict Off
Option Explicit On

Partial Public Class frmTrayHPTResultsXL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The getter creates a form when none exists or the stored one is disposed, so a closed form
    ''' is replaced on the next read. The m_InitializingDefInstance flag is True only while that
    ''' constructor runs. The setter stores any value, and setting Nothing makes the next read build
    ''' a new form.
    ''' </summary>
    Public Shared Property DefInstance() As frmTrayHPTResultsXL
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmTrayHPTResultsXL()
                m_InitializingDefInstance = False
            End If
            ' Assigning to the property name sets the getter's return value.
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmTrayHPTResultsXL)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub mnuPrinterSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectPrinter.Click
        RaiseEvent MenuClick(18, "")
    End Sub
    Private Sub mnuPreviewResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreviewTrayResults.Click
        ' Preview and print raise the same code 27 with the same document object and differ only
        ' in the Boolean: True here for preview, False for print.
        RaiseEvent ActivateReport(27, True, TelteTia.rptDocumentClass.reportdoc)
    End Sub
    Private Sub mnuPrintResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintTrayResults.Click
        RaiseEvent ActivateReport(27, False, TelteTia.rptDocumentClass.reportdoc)
    End Sub
    Private Sub mnuWindowTrayDesign_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowTrayDesign.Click
        ' Hiding keeps the instance alive, so DefInstance returns this same form later. The hide
        ' comes before the event, so the form is already hidden when the listener runs.
        Me.Hide()
        RaiseEvent ActivateTrays()
    End Sub
    Private Sub mnuWindowLoadings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowLoadings.Click
        RaiseEvent ActivateLoadings()
    End Sub
    Private Sub mnuWindowMain_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowMain.Click
        ' The main-window menu item does not close anything here; it only raises CloseApplication
        ' with False.
        RaiseEvent CloseApplication(False)
    End Sub
    Private Sub ZoneName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName0.Enter, txtZoneName1.Enter, txtZoneName2.Enter, txtZoneName3.Enter, txtZoneName4.Enter
        ' The box's Tag is converted with CShort; a Tag that is not numeric text makes this throw
        ' before any event is raised. The three Enter handlers raise the same SetCursor call and
        ' pass only the Tag, so the listener cannot tell which kind of box gained focus.
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
    End Sub
    Private Sub ZoneName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtZoneName0.KeyDown, txtZoneName1.KeyDown, txtZoneName2.KeyDown, txtZoneName3.KeyDown, txtZoneName4.KeyDown
        ' KeyCode holds the key without modifier bits, so it fits in a Short under the implicit
        ' narrowing Option Strict Off allows.
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub
    Private Sub ZoneName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtZoneName0.KeyPress, txtZoneName1.KeyPress, txtZoneName2.KeyPress, txtZoneName3.KeyPress, txtZoneName4.KeyPress
        ' Asc gives the typed character's code. KeyDown sends the key code and KeyPress sends the
        ' character, so a key such as "a" produces two events with different values.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub
    Private Sub ZoneName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName0.Leave, txtZoneName1.Leave, txtZoneName2.Leave, txtZoneName3.Leave, txtZoneName4.Leave
        ' Leave carries no key, so 0 fills the value argument.
        RaiseEvent LoadFieldAction(71, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
    End Sub
    Private Sub Description_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription0.Enter, txtDescription1.Enter, txtDescription2.Enter, txtDescription3.Enter, txtDescription4.Enter
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
    End Sub
    Private Sub Description_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDescription0.KeyDown, txtDescription1.KeyDown, txtDescription2.KeyDown, txtDescription3.KeyDown, txtDescription4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Field code 2 marks the description boxes. Action codes 73, 72 and 71 keep the same
        ' meaning as for the zone names.
        RaiseEvent LoadFieldAction(73, 2, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub
    Private Sub Description_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription0.KeyPress, txtDescription1.KeyPress, txtDescription2.KeyPress, txtDescription3.KeyPress, txtDescription4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 2, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub
    Private Sub Description_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription0.Leave, txtDescription1.Leave, txtDescription2.Leave, txtDescription3.Leave, txtDescription4.Leave
        RaiseEvent LoadFieldAction(71, 2, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
    End Sub
    Private Sub TrayNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrayNumber0.Enter, txtTrayNumber1.Enter, txtTrayNumber2.Enter, txtTrayNumber3.Enter, txtTrayNumber4.Enter
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
    End Sub
    Private Sub TrayNumber_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTrayNumber0.KeyDown, txtTrayNumber1.KeyDown, txtTrayNumber2.KeyDown, txtTrayNumber3.KeyDown, txtTrayNumber4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Field code 92 marks the tray-number boxes.
        RaiseEvent LoadFieldAction(73, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub
    Private Sub TrayNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTrayNumber0.KeyPress, txtTrayNumber1.KeyPress, txtTrayNumber2.KeyPress, txtTrayNumber3.KeyPress, txtTrayNumber4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub
    Private Sub TrayNumber_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrayNumber0.Leave, txtTrayNumber1.Leave, txtTrayNumber2.Leave, txtTrayNumber3.Leave, txtTrayNumber4.Leave
        RaiseEvent LoadFieldAction(71, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
    End Sub
    Private Sub btnDes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDes.Click
        ' The three buttons raise OptChange with consecutive codes 104, 105 and 106, always with 0
        ' as the second argument.
        RaiseEvent OptChange(104, 0)
    End Sub
    Private Sub btnMin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMin.Click
        RaiseEvent OptChange(105, 0)
    End Sub
    Private Sub btnMax_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMax.Click
        RaiseEvent OptChange(106, 0)
    End Sub
    Private Sub mnuUnitsEnglish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsEnglish.Click
        ' All four unit menu items pass "TRAY". The codes do not follow menu order: English 7,
        ' Metric 8, Custom 9, Default 10.
        RaiseEvent UpdateUnits(7, "TRAY")
    End Sub
    Private Sub mnuUnitsMetric_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsMetric.Click
        RaiseEvent UpdateUnits(8, "TRAY")
    End Sub
    Private Sub mnuUnitsDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsDefault.Click
        RaiseEvent UpdateUnits(10, "TRAY")
    End Sub
    Private Sub mnuUnitsCustom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsCustom.Click
        RaiseEvent UpdateUnits(9, "TRAY")
    End Sub
    Private Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
        ' The help items differ only in the first code, 115, 117 or 118. The second argument, 27,
        ' matches the report events.
        RaiseEvent ActivateHelp(115, 27)
    End Sub
    Private Sub mnuHelpOffices_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpOffices.Click
        RaiseEvent ActivateHelp(117, 27)
    End Sub
    Private Sub mnuHelpAssistance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAssistance.Click
        RaiseEvent ActivateHelp(118, 27)
    End Sub

End Class
