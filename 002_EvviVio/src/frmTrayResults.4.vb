' Turns clicks on menus and buttons, and focus and key events in the zone-name and description
' text boxes, into events carrying numeric codes, and does none of the work itself. Whatever
' subscribes to those events decides what each code means. DefInstance hands out one shared form,
' creating it when none exists or the last one was disposed. The text box handlers read each box's
' Tag as a Short index, so every wired box needs a Tag that converts to Short, or the conversion
' throws.
Imports KGCrystalReport

Partial Public Class frmTrayResults
    Inherits System.Windows.Forms.Form

    Private Shared m_vb6FormDefInstance As frmTrayResults
    ''' <summary>
    ''' Set to True only while DefInstance is running the constructor, then reset to False.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Public Shared Property DefInstance() As frmTrayResults
        Get
            ' A disposed form cannot be shown again, so it is replaced the same way as a missing
            ' one. The next Get after a Close therefore returns a fresh form with empty fields.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmTrayResults()
                m_InitializingDefInstance = False
            End If
            ' Assigning to the property name inside Get sets the value it returns.
            DefInstance = m_vb6FormDefInstance
        End Get
        Set
            ' Setting Nothing here makes the next Get build a new form.
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' Subscribers receive the codes, flags and indices raised by the handlers below.
    ''' </summary>
    Public Event ActivateReport As ActivateReportEventHandler
    Public Event OptChange As OptChangeEventHandler
    Public Event UpdateUnits As UpdateUnitsEventHandler
    Public Event ActivateHelp As ActivateHelpEventHandler
    Public Event SetCursor As SetCursorEventHandler
    Public Event LoadFieldAction As LoadFieldActionEventHandler
    Public Event MenuClick As MenuClickEventHandler
    Public Event DisplayWarning As DisplayWarningEventHandler
    Public Event CloseApplication As CloseApplicationEventHandler
    Public Event PrintReport As PrintReportEventHandler
    Public Event ActivateLoadings As ActivateLoadingsEventHandler
    Public Event ActivatePackings As ActivatePackingsEventHandler
    Public Event ActivateMeshpad As ActivateMeshpadEventHandler
    Public Event DisplayComment As DisplayCommentEventHandler
    Public Event EraseResults As EraseResultsEventHandler
    Public Event ActivateTrays As ActivateTraysEventHandler
    Public Event SelectHPTResult As SelectHPTResultEventHandler
    Public Event DisplayPicture As DisplayPictureEventHandler

    Private Sub mnuNewCase_Click(sender As Object, e As EventArgs) Handles mnuNewCase.Click
        ' New Case and the four saved-file items all raise code 12. They differ only in the
        ' string: it is empty here and "1" to "4" for the saved-file slots.
        RaiseEvent MenuClick(12, "")
    End Sub

    Private Sub mnuSaveCaseAs_Click(sender As Object, e As EventArgs) Handles mnuSaveCaseAs.Click
        RaiseEvent MenuClick(15, "")
    End Sub

    Private Sub mnuOpenCase_Click(sender As Object, e As EventArgs) Handles mnuOpenCase.Click
        ' Raises CloseApplication with False, the same event the main-window item raises.
        RaiseEvent CloseApplication(False)
    End Sub

    Private Sub mnuSave_Click(sender As Object, e As EventArgs) Handles mnuSave.Click
        RaiseEvent MenuClick(17, "")
    End Sub

    Private Sub mnuPrinterSetup_Click(sender As Object, e As EventArgs) Handles mnuSelectPrinter.Click
        RaiseEvent MenuClick(18, "")
    End Sub

    Private Sub mnuSavedFile1_Click(sender As Object, e As EventArgs) Handles mnuSavedFile1.Click
        ' The slot number is passed as text, so mnuSavedFile3 sends code 12 with "3".
        RaiseEvent MenuClick(12, "1")
    End Sub

    Private Sub mnuSavedFile2_Click(sender As Object, e As EventArgs) Handles mnuSavedFile2.Click
        RaiseEvent MenuClick(12, "2")
    End Sub

    Private Sub mnuSavedFile3_Click(sender As Object, e As EventArgs) Handles mnuSavedFile3.Click
        RaiseEvent MenuClick(12, "3")
    End Sub

    Private Sub mnuSavedFile4_Click(sender As Object, e As EventArgs) Handles mnuSavedFile4.Click
        RaiseEvent MenuClick(12, "4")
    End Sub

    Private Sub mnuPreviewDesign_Click(sender As Object, e As EventArgs) Handles mnuPreviewTrayDesign.Click
        ' Preview and print share report number 11 and rptDocumentClass.reportdoc. The Boolean
        ' separates them: True for preview, False for print.
        RaiseEvent ActivateReport(11, True, rptDocumentClass.reportdoc)
    End Sub

    ''' <summary>
    ''' The cmdPrintRep button and the print menu item share this handler, so both send the same
    ''' request.
    ''' </summary>
    Private Sub mnuPrintDesign_Click(sender As Object, e As EventArgs) Handles cmdPrintRep.Click, mnuPrintTrayDesign.Click
        RaiseEvent ActivateReport(11, False, rptDocumentClass.reportdoc)
    End Sub

    Private Sub mnuPreviewResults_Click(sender As Object, e As EventArgs) Handles mnuPreviewTrayResults.Click
        ' Results use report number 26, with the same True-for-preview, False-for-print flag as
        ' the design items.
        RaiseEvent ActivateReport(26, True, rptDocumentClass.reportdoc)
    End Sub

    Private Sub mnuPrintResults_Click(sender As Object, e As EventArgs) Handles cmdPrintRes.Click, mnuPrintTrayResults.Click
        RaiseEvent ActivateReport(26, False, rptDocumentClass.reportdoc)
    End Sub

    Private Sub mnuWindowPacking_Click(sender As Object, e As EventArgs) Handles mnuWindowPacking.Click
        RaiseEvent ActivatePackings()
    End Sub

    Private Sub mnuWindowMeshpad_Click(sender As Object, e As EventArgs) Handles mnuWindowMeshpad.Click
        RaiseEvent ActivateMeshpad()
    End Sub

    Private Sub mnuWindowTrayDesign_Click(sender As Object, e As EventArgs) Handles mnuWindowTrayDesign.Click
        RaiseEvent ActivateTrays()
    End Sub

    Private Sub mnuWindowLoadings_Click(sender As Object, e As EventArgs) Handles mnuWindowLoadings.Click
        RaiseEvent ActivateLoadings()
    End Sub

    Private Sub mnuWindowMain_Click(sender As Object, e As EventArgs) Handles mnuWindowMain.Click
        RaiseEvent CloseApplication(False)
    End Sub

    Private Sub ZoneName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName0.Enter, txtZoneName4.Enter, txtZoneName3.Enter, txtZoneName2.Enter, txtZoneName1.Enter
        ' Entering any zone-name box sends its Tag as the index. For a box tagged "2" that is
        ' SetCursor(2).
        RaiseEvent SetCursor(CType(CType(eventSender, TextBox).Tag, Short))
    End Sub

    Private Sub ZoneName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtZoneName0.KeyDown, txtZoneName4.KeyDown, txtZoneName3.KeyDown, txtZoneName2.KeyDown, txtZoneName1.KeyDown
        ' KeyCode holds only the key, without modifier bits, so its values fit in a Short.
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Arguments are action, field, index and key. Field 1 marks zone names, and 73 is the code
        ' sent from KeyDown.
        RaiseEvent LoadFieldAction(73, 1, CType(CType(eventSender, TextBox).Tag, Short), KeyCode)
    End Sub

    Private Sub ZoneName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtZoneName0.KeyPress, txtZoneName4.KeyPress, txtZoneName3.KeyPress, txtZoneName2.KeyPress, txtZoneName1.KeyPress
        ' Asc gives the character code, so typing "A" sends 65.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' KeyPress uses action 72, so subscribers can tell it apart from KeyDown's 73 for the same
        ' key.
        RaiseEvent LoadFieldAction(72, 1, CType(CType(eventSender, TextBox).Tag, Short), KeyAscii)
    End Sub

    Private Sub ZoneName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName0.Leave, txtZoneName4.Leave, txtZoneName3.Leave, txtZoneName2.Leave, txtZoneName1.Leave
        ' Leaving a box sends action 71 with 0 in the key argument, because no key is involved.
        RaiseEvent LoadFieldAction(71, 1, CType(CType(eventSender, TextBox).Tag, Short), 0)
    End Sub

    Private Sub Description_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription0.Enter, txtDescription4.Enter, txtDescription3.Enter, txtDescription2.Enter, txtDescription1.Enter
        RaiseEvent SetCursor(CType(CType(eventSender, TextBox).Tag, Short))
    End Sub

    Private Sub Description_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDescription0.KeyDown, txtDescription4.KeyDown, txtDescription3.KeyDown, txtDescription2.KeyDown, txtDescription1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Descriptions follow the same scheme as zone names, but with field 2. A KeyDown in the
        ' box tagged 4 sends (73, 2, 4, key).
        RaiseEvent LoadFieldAction(73, 2, CType(CType(eventSender, TextBox).Tag, Short), KeyCode)
    End Sub

    Private Sub Description_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription0.KeyPress, txtDescription4.KeyPress, txtDescription3.KeyPress, txtDescription2.KeyPress, txtDescription1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 2, CType(CType(eventSender, TextBox).Tag, Short), KeyAscii)
    End Sub

    Private Sub Description_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription0.Leave, txtDescription4.Leave, txtDescription3.Leave, txtDescription2.Leave, txtDescription1.Leave
        ' Leave sends (71, 2, index, 0), matching the zone-name Leave apart from the field number.
        RaiseEvent LoadFieldAction(71, 2, CType(CType(eventSender, TextBox).Tag, Short), 0)
    End Sub

End Class
