' Acts as a results view that does no work itself: each user action is passed on as an event for
' an outside handler to act on. Closing the form raises EraseResults, and choosing a radio option
' raises SelectHPTResult with a type code taken from the button's Tag. Close and Exit hide the
' form and hand control back through ActivateTrays. Option Strict Off is needed for the late-bound
' Checked read and the implicit Tag-to-Short conversions.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmTrayHPTResults
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These delegate types give the signatures of the events the form raises.
    ''' </summary>
    Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short, ByVal intModuleID As Short)
    Public Delegate Sub ActivateLoadingsEventHandler()
    Public Delegate Sub ActivatePackingsEventHandler()
    Public Delegate Sub ActivateReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean, ByVal report As ReportDocument)
    Public Delegate Sub ActivateTraysEventHandler()
    Public Delegate Sub CloseApplicationEventHandler(ByVal isExit As Boolean)
    Public Delegate Sub DisplayPictureEventHandler(ByVal intPictureIndex As Short)
    Public Delegate Sub EraseResultsEventHandler()
    Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
    Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
    Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
    Public Delegate Sub PrintReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
    Public Delegate Sub SelectHPTResultEventHandler(ByVal intType As Short)
    Public Delegate Sub SetCursorEventHandler(ByVal intIndex As Short)
    Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short, ByVal strEqType As String)

    ''' <summary>
    ''' Raised with no option to cancel, so results are erased whenever the form really closes.
    ''' </summary>
    Private Sub frmCVTrayHPTRes_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        RaiseEvent EraseResults()
    End Sub
    Public Sub optTypes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTriton.CheckedChanged, optUltrafrac.CheckedChanged, optSuperfrac.CheckedChanged
        ' The Tag is converted implicitly, so a missing or non-numeric Tag throws here.
        Dim Index As Short = CType(eventSender, System.Windows.Forms.RadioButton).Tag
        ' CheckedChanged fires for both the button being cleared and the one being set, so this
        ' test raises a single event per switch. For example, Tag 2 raises SelectHPTResult(6).
        If eventSender.checked Then
            Select Case Index
                Case 2
                    RaiseEvent SelectHPTResult(6)
                Case 0
                    RaiseEvent SelectHPTResult(3)
                Case 1
                    RaiseEvent SelectHPTResult(4)
            End Select
        End If
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The form is hidden rather than closed, so Closing and EraseResults do not fire and the
        ' instance stays reusable.
        Me.Visible = False
        RaiseEvent ActivateTrays()
    End Sub
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Visible = False
        RaiseEvent ActivateTrays()
    End Sub
    Private Sub btnPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegimes.Click, btnTriton.Click, btnUltrafrac.Click, btnSuperfrac.Click
        ' The button's Tag becomes the picture index through an implicit conversion.
        RaiseEvent DisplayPicture(CType(sender, System.Windows.Forms.Button).Tag)
    End Sub
    Private Sub mnuLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicense.Click
        ' All three help items pass module ID 27 and differ only in the help code.
        RaiseEvent ActivateHelp(162, 27)
    End Sub
    Private Sub mnuSchool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSchool.Click
        RaiseEvent ActivateHelp(242, 27)
    End Sub
    Private Sub mnuKGWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKGWebSite.Click
        RaiseEvent ActivateHelp(241, 27)
    End Sub
End Class
