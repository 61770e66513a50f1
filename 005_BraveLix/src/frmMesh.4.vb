' Turns this mesh form's clicks, key presses and menu choices into raised events, so other code
' handling those events does the actual work. Most handlers pass a numeric code, and sometimes a
' control's Tag, with no logic of their own. DefInstance gives callers one shared form and
' rebuilds it after it has been disposed. The warning frame is hidden locally, and closing the
' form raises two events in a fixed order.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports KGCrystalReport.rptDocumentClass

Partial Public Class frmMesh
    Inherits System.Windows.Forms.Form

    Public WithEvents fraWarn As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Builds a new form on first use or after the old one is disposed, so callers never get a dead
    ''' instance; m_InitializingDefInstance stays True only while the constructor runs.
    ''' </summary>
    Public Shared Property DefInstance() As frmMesh
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmMesh()
                m_InitializingDefInstance = False
            End If
            Return m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmMesh)
            ' Setting replaces the shared instance with no checks, and a Nothing value makes the
            ' next Get build a fresh form.
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub btnEfficiency_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The button's Tag must hold a whole number that fits in a Short, or CShort throws before
        ' the event is raised.
        RaiseEvent DisplayEfficiency(CShort(CType(eventSender, System.Windows.Forms.Button).Tag))
    End Sub
    Private Sub btnWarning_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWarning1.Click, btnWarning2.Click, btnWarning3.Click
        ' All three warning buttons share this handler, and each button's Tag gives the warning
        ' number to display.
        RaiseEvent DisplayWarning(CShort(CType(eventSender, System.Windows.Forms.Button).Tag))
    End Sub
    Private Sub cmdWClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWClose.Click
        ' Hides the warning frame only; the frame is not disposed, so it can be shown again.
        fraWarn.Visible = False
    End Sub
    Private Sub frmMesh_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Top = 0 : Left = 28
        Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' CloseApplication(True) is raised before EraseMesh, and the close is never cancelled here.
    ''' </summary>
    Private Sub frmMesh_Closing(ByVal eventSender As System.Object, ByVal eventArgs As CancelEventArgs) Handles MyBase.Closing
        RaiseEvent CloseApplication(True)
        RaiseEvent EraseMesh()
    End Sub
    Private Sub mnuNewCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewCase.Click
        ' New case uses code 12, the same code as the saved-file entries, and differs only in the
        ' second argument.
        RaiseEvent MenuClick(12, "")



    End Sub
    Private Sub mnuSaveCaseAs_Click(sender As Object, e As EventArgs) Handles mnuSaveCaseAs.Click

        RaiseEvent MenuClick(122, "")

    End Sub
    Private Sub mnuOpenCase_Click(sender As Object, e As EventArgs) Handles mnuOpenCase.Click

        ' Opening a case raises the same event as the Main window menu below.
        RaiseEvent CloseApplication(False)

    End Sub
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click


        RaiseEvent MenuClick(17, "")

    End Sub
    Private Sub mnuPrinterSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectPrinter.Click

        RaiseEvent MenuClick(18, "")

    End Sub
    Private Sub mnuSavedFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile1.Click


        ' Recent-file entries pass their slot number, "1" to "4", as a string together with code
        ' 12.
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
    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        ' Preview and print both use report code 15; only the Boolean differs, True for preview.
        RaiseEvent ActivateReport(15, True, reportdoc)
    End Sub
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        RaiseEvent ActivateReport(15, False, reportdoc)


    End Sub
    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        ' The Print button behaves exactly like the Print menu item.
        RaiseEvent ActivateReport(15, False, reportdoc)


    End Sub
    Private Sub mnuWindowTrayDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowTrayDesign.Click


        RaiseEvent ActivateTrays(False)
    End Sub

    Private Sub mnuWindowLoadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowLoadings.Click

        RaiseEvent ActivateLoadings()

    End Sub
    Private Sub mnuWindowMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowMain.Click
        RaiseEvent CloseApplication(False)
    End Sub

    Private Sub ZoneName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName1.Enter, txtZoneName2.Enter, txtZoneName3.Enter
        ' The text box Tag identifies the zone, so it must be a number that fits in a Short.
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
    End Sub
    Private Sub ZoneName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtZoneName1.KeyDown, txtZoneName2.KeyDown, txtZoneName3.KeyDown
        ' KeyCode leaves out modifier bits, so the key value fits in a Short.
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        RaiseEvent LoadFieldAction(73, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub
End Class
