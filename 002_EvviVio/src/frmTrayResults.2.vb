' Declares public, event-bound fields for the form's controls, organised as repeated groups whose
' names differ only by a trailing digit. Groups 1 and 2 each declare the same 24 controls in the
' same order: three text boxes, a button, nineteen labels and a panel. Because every field is
' WithEvents, any handler that names one in a Handles clause stays attached to whatever control
' the field currently holds. Each field is Nothing until something assigns it, so event wiring and
' member access only work after assignment.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class frmTrayResults
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' These labels and the panel below close group 0, in the same order as the matching members of
	''' groups 1 and 2.
	''' </summary>
	Public WithEvents lblCFactor0 As System.Windows.Forms.Label
	Public WithEvents lblPressureDropAbs0 As System.Windows.Forms.Label
	Public WithEvents lblPressureDrop0 As System.Windows.Forms.Label
	Public WithEvents lblDryDP0 As System.Windows.Forms.Label
	Public WithEvents lblDcmExitVelocity0 As System.Windows.Forms.Label
	Public WithEvents lblDcmBackup0 As System.Windows.Forms.Label
	Public WithEvents lblDcmFlood0 As System.Windows.Forms.Label
	Public WithEvents lblCapacity0 As System.Windows.Forms.Label
	Public WithEvents lblColumnID0 As System.Windows.Forms.Label
	Public WithEvents pnlLoad0 As System.Windows.Forms.Panel
	''' <summary>
	''' Group 1 starts with its text boxes, unlike the labels that end group 0; suffix 1 selects the
	''' group, so code reaching these by name must change only the digit.
	''' </summary>
	Public WithEvents txtTrayNumber1 As System.Windows.Forms.TextBox
	Public WithEvents txtDescription1 As System.Windows.Forms.TextBox
	Public WithEvents txtZoneName1 As System.Windows.Forms.TextBox
	''' <summary>
	''' As a WithEvents field, assigning a different Button here moves any Handles-bound Click
	''' handler onto the new control.
	''' </summary>
	Public WithEvents btnWarning1 As System.Windows.Forms.Button
	Public WithEvents lblEq13Flood1 As System.Windows.Forms.Label
	Public WithEvents lblUnitReference1 As System.Windows.Forms.Label
	Public WithEvents lblTurndown1 As System.Windows.Forms.Label
	Public WithEvents lblSystemLimit1 As System.Windows.Forms.Label
	Public WithEvents lblBlowRating1 As System.Windows.Forms.Label
	Public WithEvents lblResidenceTime1 As System.Windows.Forms.Label
	Public WithEvents lblHeadLoss1 As System.Windows.Forms.Label
	Public WithEvents lblPctDcmBackup1 As System.Windows.Forms.Label
	Public WithEvents lblCrest1 As System.Windows.Forms.Label
	Public WithEvents lblWeirLoad1 As System.Windows.Forms.Label
	Public WithEvents lblCFactor1 As System.Windows.Forms.Label
	Public WithEvents lblPressureDropAbs1 As System.Windows.Forms.Label
	Public WithEvents lblPressureDrop1 As System.Windows.Forms.Label
	Public WithEvents lblDryDP1 As System.Windows.Forms.Label
	Public WithEvents lblDcmExitVelocity1 As System.Windows.Forms.Label
	Public WithEvents lblDcmBackup1 As System.Windows.Forms.Label
	Public WithEvents lblDcmFlood1 As System.Windows.Forms.Label
	Public WithEvents lblCapacity1 As System.Windows.Forms.Label
	Public WithEvents lblColumnID1 As System.Windows.Forms.Label
	''' <summary>
	''' The panel ends each group, so group 2 begins on the next line.
	''' </summary>
	Public WithEvents pnlLoad1 As System.Windows.Forms.Panel
	Public WithEvents txtTrayNumber2 As System.Windows.Forms.TextBox
	Public WithEvents txtDescription2 As System.Windows.Forms.TextBox
	Public WithEvents txtZoneName2 As System.Windows.Forms.TextBox
	Public WithEvents btnWarning2 As System.Windows.Forms.Button
	Public WithEvents lblEq13Flood2 As System.Windows.Forms.Label
	Public WithEvents lblUnitReference2 As System.Windows.Forms.Label
	Public WithEvents lblTurndown2 As System.Windows.Forms.Label
	Public WithEvents lblSystemLimit2 As System.Windows.Forms.Label
	Public WithEvents lblBlowRating2 As System.Windows.Forms.Label
	Public WithEvents lblResidenceTime2 As System.Windows.Forms.Label
	Public WithEvents lblHeadLoss2 As System.Windows.Forms.Label
	Public WithEvents lblPctDcmBackup2 As System.Windows.Forms.Label
	Public WithEvents lblCrest2 As System.Windows.Forms.Label
	Public WithEvents lblWeirLoad2 As System.Windows.Forms.Label
	Public WithEvents lblCFactor2 As System.Windows.Forms.Label
	Public WithEvents lblPressureDropAbs2 As System.Windows.Forms.Label
	Public WithEvents lblPressureDrop2 As System.Windows.Forms.Label
	Public WithEvents lblDryDP2 As System.Windows.Forms.Label
	Public WithEvents lblDcmExitVelocity2 As System.Windows.Forms.Label
	Public WithEvents lblDcmBackup2 As System.Windows.Forms.Label
	Public WithEvents lblDcmFlood2 As System.Windows.Forms.Label
	Public WithEvents lblCapacity2 As System.Windows.Forms.Label
	Public WithEvents lblColumnID2 As System.Windows.Forms.Label
	Public WithEvents pnlLoad2 As System.Windows.Forms.Panel
	''' <summary>
	''' Group 3 uses the same suffix scheme, starting with text boxes as groups 1 and 2 do.
	''' </summary>
	Public WithEvents txtTrayNumber3 As System.Windows.Forms.TextBox
	Public WithEvents txtDescription3 As System.Windows.Forms.TextBox
End Class
