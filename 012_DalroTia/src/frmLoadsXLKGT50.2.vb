' Relays user actions on this loads form to the outside as events and leaves all the work to
' whatever handles them. Clicks, keystrokes and focus changes on the per-zone text boxes and
' buttons are turned into event arguments, and the sender's Tag picks which zone the action is
' for. Zone boxes and buttons come in five numbered copies that share one handler each. The only
' state kept here is the lazily created shared default instance and the visibility of the warning
' frame.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmLoadsXLKGT50
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public Shared Property DefInstance() As frmLoadsXLKGT50
        Get
            ' A new form is built when none exists or the last one was disposed, so closing the
            ' form never leaves a dead instance in use.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is True only while the constructor runs from this getter.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmLoadsXLKGT50()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set
            ' Assigning Nothing makes the next Get build a fresh form.
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    Friend Sub cmdPacking_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPacking.Click
        ' RaiseEvent runs the handlers synchronously, so the wait cursor shows for as long as they
        ' take and is reset afterwards.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        RaiseEvent ActivatePackings()
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    Friend Sub cmdTrays_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrays.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' The False argument is the only difference from the other two button handlers here.
        RaiseEvent ActivateTrays(False)
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    Friend Sub cmdDemister_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDemister.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        RaiseEvent ActivateMeshpad()
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    Private Sub btnGasDensCalc_Click(sender As System.Object, e As System.EventArgs) Handles btnGasDensCalc4.Click, btnGasDensCalc3.Click, btnGasDensCalc2.Click, btnGasDensCalc1.Click, btnGasDensCalc0.Click
        ' CShort of the Tag raises an error if the Tag is empty or not a number.
        RaiseEvent CalculateGasDensity(CShort(CType(sender, System.Windows.Forms.Button).Tag))
    End Sub
    Private Sub btnWarning_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWarning4.Click, btnWarning3.Click, btnWarning2.Click, btnWarning1.Click, btnWarning0.Click
        ' Str of a non-negative number puts a space before it, so Tag 3 is passed on as " 3", not
        ' "3".
        RaiseEvent MenuClick(162, Str(CType(eventSender, System.Windows.Forms.Button).Tag))

    End Sub

    Private Sub cmdWClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWClose.Click
        ' This only hides the warning frame; nothing is raised to the handlers.
        fraWarn.Visible = False

    End Sub

    Private Sub frmLoadingsKGT40_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The form is placed at the top-left corner of the screen each time it loads.
        Me.Top = 0
        Me.Left = 0
    End Sub

    Friend Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        RaiseEvent CloseApplication(False)

    End Sub

    Private Sub txtHeader_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtHeader2.KeyDown, txtHeader1.KeyDown, txtHeader0.KeyDown, txtHeader4.KeyDown, txtHeader3.KeyDown
        ' KeyCode excludes the modifier bits, so the value fits in a Short.
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The first argument depends on the event kind: 73 from KeyDown, 72 from KeyPress and 71
        ' from Leave, as with the other boxes. The second argument, 93, is shared by all five
        ' header boxes. The Tag picks the zone.
        RaiseEvent LoadFieldAction(73, 93, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)

    End Sub
    Private Sub txtHeader_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHeader2.KeyPress, txtHeader1.KeyPress, txtHeader0.KeyPress, txtHeader4.KeyPress, txtHeader3.KeyPress
        ' Asc gives the character's code in the current code page, which is then passed on as a
        ' Short.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 93, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)

    End Sub
    Private Sub txtHeader_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHeader2.Leave, txtHeader1.Leave, txtHeader0.Leave, txtHeader4.Leave, txtHeader3.Leave
        ' Leave has no key, so 0 fills the last argument.
        RaiseEvent LoadFieldAction(71, 93, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)

    End Sub

    Private Sub txtSystemFactor_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSystemFactor.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' There is only one system factor box, so the zone index is always 0 and only the field
        ' number 16 sets it apart.
        RaiseEvent LoadFieldAction(73, 16, 0, KeyCode)

    End Sub
    Private Sub txtSystemFactor_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSystemFactor.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 16, 0, KeyAscii)

    End Sub
    Private Sub txtSystemFactor_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSystemFactor.Leave
        RaiseEvent LoadFieldAction(71, 16, 0, 0)

    End Sub

    Private Sub mnuCopyLoads_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyLoads.Click
        ' Copy and delete share one event and differ only in the code passed, 22 or 23.
        RaiseEvent EditLoads(22)
    End Sub
    Private Sub mnuDeleteLoads_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteLoads.Click
        RaiseEvent EditLoads(23)
    End Sub
    Private Sub cmdComment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdComment.Click
        RaiseEvent DisplayComment()

    End Sub

    Private Sub ZoneName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName4.Enter, txtZoneName3.Enter, txtZoneName2.Enter, txtZoneName1.Enter, txtZoneName0.Enter
        ' Entering a zone name or description box raises SetCursor with that box's Tag, just
        ' before any key events for it.
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))

    End Sub
    Private Sub ZoneName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtZoneName4.KeyDown, txtZoneName3.KeyDown, txtZoneName2.KeyDown, txtZoneName1.KeyDown, txtZoneName0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Zone name boxes use field number 1 with the same 73/72/71 event codes as the header
        ' boxes.
        RaiseEvent LoadFieldAction(73, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)

    End Sub
    Private Sub ZoneName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtZoneName4.KeyPress, txtZoneName3.KeyPress, txtZoneName2.KeyPress, txtZoneName1.KeyPress, txtZoneName0.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)

    End Sub
    Private Sub ZoneName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName4.Leave, txtZoneName3.Leave, txtZoneName2.Leave, txtZoneName1.Leave, txtZoneName0.Leave
        RaiseEvent LoadFieldAction(71, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)

    End Sub
    Private Sub Description_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription4.Enter, txtDescription3.Enter, txtDescription2.Enter, txtDescription1.Enter, txtDescription0.Enter
        ' Descriptions raise SetCursor only; no key or Leave handlers for them are shown.
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))

    End Sub
End Class
