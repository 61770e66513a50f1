' Turns menu and button clicks on the form into raised events, so each handler only forwards a
' fixed numeric code to whatever listener is subscribed, plus the "PACK" equipment-type string for
' unit choices. The form keeps no state of its own here, and the delegates at the end fix the
' argument lists those events carry.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmLoadsKGT50
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The four unit items differ only in their code: English 7, Metric 8, Custom 9 and Default 10,
    ''' so the order of the menu items does not follow the numbers.
    ''' </summary>
    Private Sub mnuUnitsEnglish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsEnglish.Click
        RaiseEvent UpdateUnits(7, "PACK")
    End Sub

    Private Sub mnuUnitsMetric_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsMetric.Click
        RaiseEvent UpdateUnits(8, "PACK")
    End Sub

    Private Sub mnuUnitsDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsDefault.Click
        RaiseEvent UpdateUnits(10, "PACK")
    End Sub

    Private Sub mnuUnitsCustom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsCustom.Click
        RaiseEvent UpdateUnits(9, "PACK")
    End Sub
    ''' <summary>
    ''' Raises CloseApplication with True on every close and leaves eventArgs.Cancel untouched, so a
    ''' listener cannot stop the close through this handler.
    ''' </summary>
    Private Sub frmLoadingsMILATRA40_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        RaiseEvent CloseApplication(True)
    End Sub

    ''' <summary>
    ''' btnStd and btnAct share property code 24, and only the Boolean tells the listener which
    ''' button was pressed: True here, False below.
    ''' </summary>
    Private Sub cmdStd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnStd.Click
        RaiseEvent UpdateProperty(24, True)
    End Sub

    Private Sub cmdAct_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAct.Click
        RaiseEvent UpdateProperty(24, False)
    End Sub
    ''' <summary>
    ''' Passes help code 162 first and module ID 6 second, in the argument order
    ''' ActivateHelpEventHandler declares.
    ''' </summary>
    Private Sub mnuLicense_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLicense.Click
        RaiseEvent ActivateHelp(162, 6)
    End Sub

#Region "Events"
    Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short, ByVal intModuleID As Short)
    Public Delegate Sub ActivateMeshpadEventHandler()
    Public Delegate Sub ActivatePackingsEventHandler()
    ''' <summary>
    ''' Unlike PrintReportEventHandler, this signature also carries a Crystal Reports ReportDocument
    ''' alongside the module ID and preview flag.
    ''' </summary>
    Public Delegate Sub ActivateReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean, ByVal report As ReportDocument)
    Public Delegate Sub ActivateTraysEventHandler(ByVal isResultWindow As Boolean)
    Public Delegate Sub CalculateGasDensityEventHandler(ByVal intZoneIndex As Short)
    Public Delegate Sub CloseApplicationEventHandler(ByVal isExit As Boolean)
    Public Delegate Sub DisplayCommentEventHandler()
    Public Delegate Sub EditLoadsEventHandler(ByVal intCode As Short)
    ''' <summary>
    ''' Takes four Short arguments in this order: action code, load-field code, index, key code.
    ''' </summary>
    Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
    Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
    Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
    Public Delegate Sub PrintReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
    Public Delegate Sub SetCursorEventHandler(ByVal intIndex As Short)
    Public Delegate Sub UpdatePropertyEventHandler(ByVal intPropertyCode As Short, ByVal isPropertyValue As Boolean)
    Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short, ByVal strEqType As String)

#End Region

End Class
