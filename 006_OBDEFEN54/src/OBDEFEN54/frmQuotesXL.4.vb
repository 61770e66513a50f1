' The form turns button, menu, scrollbar and closing actions into raised events, so subscribers do
' the real work. The form itself keeps only the on/off state of the Tower and Case buttons, stored
' as strings in their Tag properties. Toggling raises TopClick with a positive id when a button
' turns on and the negated id when it turns off. Scrolling is reported once, when the scroll ends,
' rather than at every step. Closing the window and choosing Exit both raise ExitObdeFen.
Namespace OBDEFEN54
Partial Friend Class frmQuotesXL
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Raises TopClick with 5 on every click and keeps no state, unlike the Tower and Case toggles
    ''' below.
    ''' </summary>
    Private Sub btnProject_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnProject.Click
        RaiseEvent TopClick(5)
    End Sub

    Private Sub btnTower_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnTower.Click
        ' Tag holds "1" when the button is on; any other value, including an unset Tag, counts as
        ' off. The first click therefore raises TopClick(8) and stores "1", and the next click
        ' raises TopClick(-8) and stores "0".
        If btnTower.Tag = "1" Then 'ACTIVE
            RaiseEvent TopClick(-8)
            btnTower.Tag = "0"
        Else 'INACTIVE
            RaiseEvent TopClick(8)
            btnTower.Tag = "1"
        End If

    End Sub

    Private Sub btnCase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCase.Click
        ' Uses the same toggle pattern as Tower, with id 9: an off button raises 9 and becomes
        ' "1", and an on button raises -9 and becomes "0".
        If btnCase.Tag = "1" Then 'ACTIVE
            RaiseEvent TopClick(-9)
            btnCase.Tag = "0"
        Else 'INACTIVE
            RaiseEvent TopClick(9)
            btnCase.Tag = "1"
        End If

    End Sub

    Overloads Sub mnuImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImport.Click
        ' RaiseEvent returns only after every handler has run, so the wait cursor stays up for the
        ' whole import before Default is restored.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        RaiseEvent ImportFile()

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click

        ' Every help menu item here raises ActivateHelp with its own code and the same second
        ' argument, 6.
        RaiseEvent ActivateHelp(115, 6)

    End Sub

	Private Sub mnuHelpAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        RaiseEvent ActivateHelp(116, 6)
	End Sub


	Private Sub mnuHelpOffices_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOffices.Click
        RaiseEvent ActivateHelp(117, 6)
	End Sub


    Private Sub mnuHelpAssistance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAssistance.Click
        RaiseEvent ActivateHelp(118, 6)
    End Sub

    Private Sub VScroll1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VScroll1.Scroll

        ' Only EndScroll raises ScrollScreen, so dragging the thumb sends one event with the final
        ' position. CShort throws if NewValue falls outside the Short range.
        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                RaiseEvent ScrollScreen(CShort(eventArgs.NewValue))
        End Select

    End Sub


    ''' <summary>
    ''' Runs on MouseEnter, not on a cursor change. It calls ObdeFenMain.ActivateScroll directly
    ''' instead of raising an event.
    ''' </summary>
    Private Sub VScroll1_SetCursor(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles VScroll1.MouseEnter
        Call ObdeFenMain.ActivateScroll()
    End Sub

    Private Sub mnuOptionMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionMain.Click
        ' The point is relative to txtOptions, so the context menu opens at that control's
        ' top-left corner.
        cmnuOption.Show(txtOptions, New System.Drawing.Point(0, 0))
    End Sub

    Private Sub cmnuLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLoad.Click
        ' Passes -1 as the row index instead of a row taken from any selection.
        RaiseEvent LoadCase(-1)
    End Sub

    Private Sub cmnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuDelete.Click
        RaiseEvent DeleteItem()
    End Sub

    Private Sub mnuProII_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPROII.Click
        ' The Boolean selects the import kind: True for the PRO/II item, False for the Aspen item
        ' below.
        RaiseEvent ImportSimFile(True)
    End Sub

    Private Sub mnuAspen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAspen.Click
        RaiseEvent ImportSimFile(False)
    End Sub

    ''' <summary>
    ''' Cancel is never set here, so closing goes ahead. Handlers get ExitObdeFen from both this and
    ''' the Exit menu.
    ''' </summary>
    Private Sub frmQuotes_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        RaiseEvent ExitObdeFen()
    End Sub

    Private Sub mnuNewCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewCase.Click
        RaiseEvent EnterNewCase()
    End Sub


    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        RaiseEvent ExitObdeFen()
    End Sub

    Private Sub mnuLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicense.Click
        ' Uses the same ActivateHelp pattern as the Help menu, with a different code.
        RaiseEvent ActivateHelp(162, 6)
    End Sub

    Private Sub mnuSchool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSchool.Click
        RaiseEvent ActivateHelp(242, 6)
    End Sub

    Private Sub mnuKGWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKGWebSite.Click
        RaiseEvent ActivateHelp(241, 6)
    End Sub

    ''' <summary>
    ''' These delegates set the parameter lists that subscribers must match. Numeric arguments
    ''' travel as Short, which is why the scroll value is narrowed before it is raised.
    ''' </summary>
    Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short, ByVal intHelpIndex As Short)
    Public Delegate Sub ChangeDirectoryEventHandler()
    Public Delegate Sub DeleteItemEventHandler()
    Public Delegate Sub DisplaySelectionOptionsEventHandler(ByVal intCallID As Short)
    Public Delegate Sub EnterNewCaseEventHandler()
    Public Delegate Sub ExitObdeFenEventHandler()
    Public Delegate Sub GetPreferencesEventHandler()
    Public Delegate Sub ImportFileEventHandler()
    Public Delegate Sub ImportSimFileEventHandler(ByVal isProIIFile As Boolean)
    Public Delegate Sub KeyActionEventHandler(ByVal KeyCode As Short)
    Public Delegate Sub LoadAndRefreshQuotesEventHandler()
    Public Delegate Sub LoadCaseEventHandler(ByVal intRowIndex As Short)
    Public Delegate Sub ScrollScreenEventHandler(ByVal intScrollValue As Short)
    Public Delegate Sub SelectLineEventHandler(ByVal intColIndex As Short, ByVal intRowIndex As Short)
    Public Delegate Sub TopClickEventHandler(ByVal intSortRuleID As Short)

End Class
End Namespace
