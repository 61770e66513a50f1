' Acts as a thin input layer for the tray results window. Each control handler turns a user action
' into one of the form's events, passing fixed numeric codes and a row index read from the sending
' control's Tag. Whatever subscribes to these events does all the work. The five description
' boxes, five tray-number boxes and five warning buttons share handlers, which is why the index
' comes from Tag rather than from the control's name. Closing through the close button or the Exit
' menu only hides the form, while a real close raises EraseResults first.
Partial Public Class frmTrayResultsXL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Defines the delegate signatures for the form's events. Every argument is a Short code or a
    ''' flag, so subscribers must know the meaning of each numeric code raised below.
    ''' </summary>
    Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short, ByVal intModuleID As Short)
    Public Delegate Sub ActivateLoadingsEventHandler()
    Public Delegate Sub ActivateMeshpadEventHandler()
    Public Delegate Sub ActivatePackingsEventHandler()
    Public Delegate Sub ActivateReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean, ByVal report As CrystalDecisions.CrystalReports.Engine.ReportDocument)
    Public Delegate Sub ActivateTraysEventHandler()
    Public Delegate Sub CloseApplicationEventHandler(ByVal isExit As Boolean)
    Public Delegate Sub DisplayCommentEventHandler()
    Public Delegate Sub DisplayPictureEventHandler(ByVal intPictureIndex As Short)
    Public Delegate Sub DisplayWarningEventHandler(ByVal intIndex As Short)
    Public Delegate Sub EraseResultsEventHandler()
    Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
    Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
    Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
    Public Delegate Sub PrintReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
    Public Delegate Sub SelectHPTResultEventHandler(ByVal intType As Short)
    Public Delegate Sub SetCursorEventHandler(ByVal intIndex As Short)
    Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short, ByVal strEqType As String)

    Private Sub Description_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription0.Enter, txtDescription1.Enter, txtDescription2.Enter, txtDescription3.Enter, txtDescription4.Enter
        ' Tag must hold a value convertible to Short, otherwise CType throws. The value becomes
        ' the row index sent to subscribers.
        RaiseEvent SetCursor(CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short))
    End Sub

    ''' <summary>
    ''' Across these handlers, action code 73 means key down, 72 means key press and 71 means
    ''' leaving the field. Field code 2 marks the description boxes and 92 the tray-number boxes.
    ''' </summary>
    Private Sub Description_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDescription0.KeyDown, txtDescription1.KeyDown, txtDescription2.KeyDown, txtDescription3.KeyDown, txtDescription4.KeyDown
        ' Keys converts to Short here. The key is passed by value, and eventArgs.Handled is not
        ' set, so a subscriber cannot suppress the keystroke.
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 2, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyCode)
    End Sub

    Private Sub Description_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription0.KeyPress, txtDescription1.KeyPress, txtDescription2.KeyPress, txtDescription3.KeyPress, txtDescription4.KeyPress
        ' Asc gives the character's code in the current ANSI code page, not its Unicode value.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 2, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyAscii)
    End Sub

    Private Sub Description_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription0.Leave, txtDescription1.Leave, txtDescription2.Leave, txtDescription3.Leave, txtDescription4.Leave
        ' Passes 0 in the key slot because leaving a field involves no key.
        RaiseEvent LoadFieldAction(71, 2, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), 0)
    End Sub

    Private Sub TrayNumber_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrayNumber0.Enter, txtTrayNumber1.Enter, txtTrayNumber2.Enter, txtTrayNumber3.Enter, txtTrayNumber4.Enter
        RaiseEvent SetCursor(CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short))
    End Sub

    Private Sub TrayNumber_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTrayNumber0.KeyDown, txtTrayNumber1.KeyDown, txtTrayNumber2.KeyDown, txtTrayNumber3.KeyDown, txtTrayNumber4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Differs from the description handler only in field code 92, so subscribers tell the two
        ' box groups apart by that code.
        RaiseEvent LoadFieldAction(73, 92, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyCode)
    End Sub

    Private Sub TrayNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTrayNumber0.KeyPress, txtTrayNumber1.KeyPress, txtTrayNumber2.KeyPress, txtTrayNumber3.KeyPress, txtTrayNumber4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 92, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), KeyAscii)
    End Sub

    Private Sub TrayNumber_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrayNumber0.Leave, txtTrayNumber1.Leave, txtTrayNumber2.Leave, txtTrayNumber3.Leave, txtTrayNumber4.Leave
        RaiseEvent LoadFieldAction(71, 92, CType(CType(eventSender, System.Windows.Forms.TextBox).Tag, Short), 0)
    End Sub

    Private Sub btnDes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDes.Click
        ' The three buttons send option codes 104, 105 and 106 with a new value of 0, so the code
        ' alone identifies the choice.
        RaiseEvent OptChange(104, 0)
    End Sub

    Private Sub btnMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.Click
        RaiseEvent OptChange(105, 0)
    End Sub

    Private Sub btnMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMax.Click
        RaiseEvent OptChange(106, 0)
    End Sub

    Private Sub mnuUnitsEnglish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsEnglish.Click
        ' The unit codes are not in menu order: English is 7, Metric 8, Custom 9 and Default 10.
        ' "TRAY" names the equation set whose units are updated.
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

    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        ' Every help request from this form passes 26 as the module ID, while the first argument
        ' picks the topic or page.
        RaiseEvent ActivateHelp(115, 26)
    End Sub

    Private Sub mnuHelpOffices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpOffices.Click
        RaiseEvent ActivateHelp(117, 26)
    End Sub

    Private Sub mnuHelpAssistance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAssistance.Click
        RaiseEvent ActivateHelp(118, 26)
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        RaiseEvent ActivateHelp(116, 26)
    End Sub

    Private Sub cmdRegimes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRegimes.Click
        ' Requests picture 3, which is shown by the event's subscriber and not by this form.
        RaiseEvent DisplayPicture(3)
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' Hide does not raise Closing, so EraseResults is skipped and the form instance stays
        ' alive to be shown again. The tray screen is activated only after this form is hidden.
        Me.Hide()
        RaiseEvent ActivateTrays()
    End Sub

    Private Sub btnWarning_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWarning0.Click, btnWarning1.Click, btnWarning2.Click, btnWarning3.Click, btnWarning4.Click
        ' The button's Tag supplies the warning index, just as the text boxes' Tag supplies the
        ' row index.
        RaiseEvent DisplayWarning(CType(CType(eventSender, System.Windows.Forms.Button).Tag, Short))
    End Sub

    Private Sub cmdWClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWClose.Click
        ' Only hides the warning panel inside this form and raises no event.
        fraWarn.Visible = False
    End Sub

    Private Sub frmCVTrayRes_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Places the form at a fixed spot on every load, 0 pixels from the top and 36 from the
        ' left, overriding the designer position.
        Me.Top = 0
        Me.Left = 36
    End Sub

    Private Sub frmCVTrayRes_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Raised from Closing, before the form closes, for any real close such as the title-bar
        ' button. Hiding through Close or Exit does not trigger it.
        RaiseEvent EraseResults()
    End Sub

    Private Sub btnTriton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriton.Click
        ' Result type codes are 6 for this button, 3 for SF and 4 for UF.
        RaiseEvent SelectHPTResult(6)
    End Sub

    Private Sub btnSF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSF.Click
        RaiseEvent SelectHPTResult(3)
    End Sub

    Private Sub btnUF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUF.Click
        RaiseEvent SelectHPTResult(4)
    End Sub

    Private Sub cmdComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComment.Click
        RaiseEvent DisplayComment()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Behaves the same as the close button: the form is hidden, not closed, and the tray
        ' screen is reactivated.
        Me.Hide()
        RaiseEvent ActivateTrays()
    End Sub

    Private Sub mnuLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicense.Click
        ' Uses the same help event and module ID 26 as the Help menu items, with topic codes 162,
        ' 242 and 241.
        RaiseEvent ActivateHelp(162, 26)
    End Sub

    Private Sub mnuSchool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSchool.Click
        RaiseEvent ActivateHelp(242, 26)
    End Sub

    Private Sub mnuKGWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKGWebSite.Click
        RaiseEvent ActivateHelp(241, 26)
    End Sub

End Class
