' Turns user actions on the quotes form into events for a listening controller. Menu items, the
' context menu, the sort button and the vertical scroll bar each raise a typed event instead of
' doing the work here. The delegates fix each event's arguments. The form's own state here is the
' sort button's Tag, which decides the sign of the next sort request. RaiseEvent runs handlers
' synchronously, so anything done around it, such as switching the cursor, lasts for the whole
' handling.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace OBDEFEN54
Partial Friend Class frmQuotes
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents btnCase As System.Windows.Forms.Button

#End Region 

    ''' <summary>
    ''' Each delegate fixes the parameter list of a matching event raised below, so listeners must
    ''' accept Short arguments where shown.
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

    Private Sub btnCase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCase.Click
        ' Tag is an Object compared late under Option Strict Off, and a Tag of Nothing compares as
        ' an empty string, so the first click goes to the Else branch. Example: Tag "1" raises -9
        ' and stores "0", then the next click raises 9 and stores "1".
        If btnCase.Tag = "1" Then
            'User wants to sort sets from a to z
            RaiseEvent TopClick(-9)
            btnCase.Tag = "0"
        Else
            'Users wants to sort from z to a
            RaiseEvent TopClick(9)
            btnCase.Tag = "1"
        End If
    End Sub

    Public Sub mnuImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuImport.Click
        ' The wait cursor stays up until every ImportFile handler has returned, because RaiseEvent
        ' does not return before then.
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        RaiseEvent ImportFile()
        Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        ' Every help entry passes 6 as the second argument and differs only in the first code.
        RaiseEvent ActivateHelp(115, 6)
    End Sub
    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        RaiseEvent ActivateHelp(116, 6)
    End Sub
    Private Sub mnuHelpOffices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOffices.Click
        RaiseEvent ActivateHelp(117, 6)
    End Sub

    Private Sub mnuHelpAssistance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAssistance.Click
        RaiseEvent ActivateHelp(118, 6)
    End Sub

    Private Sub VScroll1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VScroll1.Scroll
        ' Only EndScroll gets past this check, so dragging the thumb raises ScrollScreen once,
        ' with the final position, rather than on every intermediate move.
        Select Case eventArgs.Type
            Case Windows.Forms.ScrollEventType.EndScroll
            Case Else : Exit Sub
        End Select

        ' NewValue is an Integer narrowed implicitly to Short here, which throws if the scroll
        ' bar's range goes beyond the Short range.
        RaiseEvent ScrollScreen(eventArgs.NewValue)
    End Sub

    Private Sub VScroll1_SetCursor(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles VScroll1.MouseEnter
        Call ObdeFenMain.ActivateScroll()
    End Sub

    Private Sub mnuOptionMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptionMain.Click
        ' Point.Empty is (0,0) in txtOptions' own coordinates, so the menu opens at that control's
        ' top-left corner.
        cmnuOption.Show(txtOptions, Point.Empty)
    End Sub

    Private Sub cmnuLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuLoad.Click
        ' Passes -1 in place of a row index, and the handler decides what that selects.
        RaiseEvent LoadCase(-1)
    End Sub

    Private Sub cmnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuDelete.Click
        RaiseEvent DeleteItem()
    End Sub
    Private Sub mnuProII_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPROII.Click
        ' The same event serves both simulator menu items, and only the Boolean flag tells the
        ' handler which one was picked.
        RaiseEvent ImportSimFile(True)
    End Sub
    Private Sub mnuAspen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAspen.Click
        RaiseEvent ImportSimFile(False)
    End Sub
    ''' <summary>
    ''' Trap the forms closing event and inform the ObdeFen main form of the close down event
    ''' </summary>
    Private Sub frmQuotes_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancel is never set here, so this does not stop the form from closing.
        RaiseEvent ExitObdeFen()
    End Sub

    Private Sub mnuNewCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewCase.Click
        RaiseEvent EnterNewCase()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Raises the same event as closing the window, so both exit paths reach one handler.
        RaiseEvent ExitObdeFen()
    End Sub
    Private Sub mnuLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicense.Click
        RaiseEvent ActivateHelp(162, 6)
    End Sub
    Private Sub mnuSchool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSchool.Click
        RaiseEvent ActivateHelp(242, 6)
    End Sub
    Private Sub mnuKGWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKGWebSite.Click
        RaiseEvent ActivateHelp(241, 6)
    End Sub
End Class
End Namespace
