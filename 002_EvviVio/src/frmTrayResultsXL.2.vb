' Implements a results window that does no work of its own: every menu item, print button and
' zone-name text box handler turns the user action into one of the public events, with numeric
' codes, for the owning code to handle. A single shared instance is reached through DefInstance,
' which builds a fresh form whenever the stored one is missing or disposed. The five zone-name
' boxes share one handler per event type and tell themselves apart by their Tag value, so
' listeners get the same event with a different index. No state is kept beyond the shared instance
' reference.
Partial Class frmTrayResultsXL
    Inherits System.Windows.Forms.Form

    Public Shared Property DefInstance() As frmTrayResultsXL
        Get
            ' A closed form is disposed, so checking IsDisposed as well as Nothing lets callers
            ' keep using DefInstance after the window has been closed and get a new form.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is True only while the constructor runs and is reset straight
                ' afterwards.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmTrayResultsXL()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal value As frmTrayResultsXL)
            ' Storing Nothing here makes the next Get build a new form.
            m_vb6FormDefInstance = Value
        End Set
    End Property
    ''' <summary>
    ''' These events are raised only from the handlers below; a listener must be attached for a
    ''' click or keystroke to have any effect.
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


    Private Sub mnuNewCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewCase.Click
        ' The numeric first argument is an action code that is passed through unchanged; the
        ' second argument is an empty string here.
        RaiseEvent MenuClick(12, "")
    End Sub

    Private Sub mnuSaveCaseAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveCaseAs.Click
        RaiseEvent MenuClick(15, "")
    End Sub

    Private Sub mnuOpenCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenCase.Click
        RaiseEvent CloseApplication(False)
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        RaiseEvent MenuClick(17, "")
    End Sub

    Private Sub mnuPrinterSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectPrinter.Click
        RaiseEvent MenuClick(18, "")
    End Sub

    Private Sub mnuSavedFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile1.Click
        ' The four recent-file items send the same code as New Case and differ only in the string
        ' "1" to "4", which identifies the chosen entry.
        RaiseEvent MenuClick(12, "1")
    End Sub

    Private Sub mnuSavedFile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile2.Click
        RaiseEvent MenuClick(12, "2")
    End Sub

    Private Sub mnuSavedFile3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile3.Click
        RaiseEvent MenuClick(12, "3")
    End Sub

    Private Sub mnuSavedFile4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile4.Click
        RaiseEvent MenuClick(12, "4")
    End Sub

    Private Sub mnuPreviewDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreviewTrayDesign.Click
        ' Preview of the design raises PrintReport, while the print button and print menu item
        ' raise ActivateReport with the same code 11 and False.
        RaiseEvent PrintReport(11, True)
    End Sub

    Private Sub mnuPrintDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintRep.Click, mnuPrintTrayDesign.Click
        ' One handler serves both the toolbar button and the menu item, so both send identical
        ' arguments.
        RaiseEvent ActivateReport(11, False, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

    Private Sub mnuPreviewResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreviewTrayResults.Click
        RaiseEvent ActivateReport(26, True, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

    Private Sub mnuPrintResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintRes.Click, mnuPrintTrayResults.Click
        RaiseEvent ActivateReport(26, False, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

    Private Sub mnuWindowPacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowPacking.Click
        RaiseEvent ActivatePackings()
    End Sub

    Private Sub mnuWindowMeshpad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowMeshpad.Click
        RaiseEvent ActivateMeshpad()
    End Sub

    Private Sub mnuWindowTrayDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowTrayDesign.Click
        RaiseEvent ActivateTrays()
    End Sub

    Private Sub mnuWindowLoadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowLoadings.Click
        RaiseEvent ActivateLoadings()
    End Sub

    Private Sub mnuWindowMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowMain.Click
        RaiseEvent CloseApplication(False)
    End Sub

    Private Sub ZoneName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName0.Enter, txtZoneName1.Enter, txtZoneName2.Enter, txtZoneName3.Enter, txtZoneName4.Enter
        ' The Tag of each zone box holds its index; for a box whose Tag is "3", CShort gives 3 and
        ' listeners receive SetCursor(3).
        RaiseEvent SetCursor(CShort(CType(eventSender, TextBox).Tag))
    End Sub
    Private Sub ZoneName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtZoneName0.KeyDown, txtZoneName1.KeyDown, txtZoneName2.KeyDown, txtZoneName3.KeyDown, txtZoneName4.KeyDown
        ' KeyCode drops the Shift, Ctrl and Alt bits, so Ctrl+A and A both send the same key
        ' value.
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        RaiseEvent LoadFieldAction(73, 1, CShort(CType(eventSender, TextBox).Tag), KeyCode)
    End Sub
    Private Sub ZoneName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtZoneName0.KeyPress, txtZoneName1.KeyPress, txtZoneName2.KeyPress, txtZoneName3.KeyPress, txtZoneName4.KeyPress

        ' KeyAscii is a local copy and is never written back to eventArgs, so listeners cannot
        ' change or suppress the character typed into the box.
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        RaiseEvent LoadFieldAction(72, 1, CShort(CType(eventSender, TextBox).Tag), KeyAscii)
    End Sub
    Private Sub ZoneName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName0.Leave, txtZoneName1.Leave, txtZoneName2.Leave, txtZoneName3.Leave, txtZoneName4.Leave
        ' Leaving a box involves no key, so 0 is sent in the key position, with the same second
        ' argument and Tag index as the key events.
        RaiseEvent LoadFieldAction(71, 1, CShort(CType(eventSender, TextBox).Tag), 0)
    End Sub

End Class
