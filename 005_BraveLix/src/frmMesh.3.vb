' Declares the form's menu items, buttons, text boxes, labels and a context menu as WithEvents
' fields, so event handlers elsewhere in the partial class can bind to them with Handles clauses.
' Option Strict Off applies to this file only, and it permits late binding and implicit narrowing
' conversions here.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Math
Imports BraveLix.modMainSub
Imports System.Drawing.Printing
Imports System

Partial Public Class frmMesh
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' A WithEvents field re-wires its Handles-bound handlers whenever a new control is assigned to
	''' it, so replacing one of these menu items at run time keeps its handlers attached.
	''' </summary>
	Public WithEvents mnuSavedFile1 As System.Windows.Forms.MenuItem
	Public WithEvents mnuSavedFile2 As System.Windows.Forms.MenuItem
	Public WithEvents mnuSavedFile3 As System.Windows.Forms.MenuItem
	Public WithEvents mnuSavedFile4 As System.Windows.Forms.MenuItem
	Public WithEvents mnuExit As System.Windows.Forms.MenuItem
	Public WithEvents mnuUnitsEnglish As System.Windows.Forms.MenuItem
	Public WithEvents mnuUnitsMetric As System.Windows.Forms.MenuItem
	Public WithEvents mnuUnitsDefault As System.Windows.Forms.MenuItem
	Public WithEvents mnuUnitsCustom As System.Windows.Forms.MenuItem
	Public WithEvents mnuWindowLoadings As System.Windows.Forms.MenuItem
	Public WithEvents mnuWindowTrayDesign As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelpContents As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelpOffices As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelpAssistance As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
	Public WithEvents fraMinMax As System.Windows.Forms.GroupBox
	Public WithEvents btnMax As System.Windows.Forms.Button
	Public WithEvents btnDes As System.Windows.Forms.Button
	Public WithEvents btnMin As System.Windows.Forms.Button
	Public WithEvents mnuWindowMain As System.Windows.Forms.MenuItem
	''' <summary>
	''' These three text boxes are separate fields rather than an array, so any loop over them must
	''' name each one.
	''' </summary>
	Public WithEvents _mskZone_1 As System.Windows.Forms.TextBox
	Public WithEvents _mskZone_2 As System.Windows.Forms.TextBox
	Public WithEvents _mskZone_3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The suffixes 0 to 4 repeat across these buttons and the three label groups below, but
    ''' nothing here links them; each one is an independent field.
    ''' </summary>
    Public WithEvents btnAreaCalc0 As Button
    Public WithEvents btnAreaCalc4 As Button
    Public WithEvents btnAreaCalc3 As Button
    Public WithEvents btnAreaCalc2 As Button
    Public WithEvents btnAreaCalc1 As Button
    Public WithEvents lblUnits1 As Label
    Public WithEvents lblPressureDrop0 As Label
    Public WithEvents lblCapacity0 As Label
    Public WithEvents lblVelocity0 As Label
    Public WithEvents lblPressureDrop4 As Label
    Public WithEvents lblCapacity4 As Label
    Public WithEvents lblVelocity4 As Label
    Public WithEvents lblPressureDrop3 As Label
    Public WithEvents lblCapacity3 As Label
    Public WithEvents lblVelocity3 As Label
    Public WithEvents lblPressureDrop2 As Label
    Public WithEvents lblCapacity2 As Label
    Public WithEvents lblVelocity2 As Label
    Public WithEvents lblPressureDrop1 As Label
    Public WithEvents lblCapacity1 As Label
    Public WithEvents lblVelocity1 As Label
    Public WithEvents lblUnits8 As Label
    Public WithEvents Label5 As Label
    Public WithEvents lblUnits9 As Label
    Public WithEvents Label7 As Label
    Public WithEvents Label8 As Label
    Public WithEvents Label9 As Label
    Public WithEvents Label10 As Label
    Public WithEvents Label11 As Label
    Public WithEvents Label12 As Label
    ''' <summary>
    ''' The context menu uses the ToolStrip classes, unlike the MenuItem fields above, so its
    ''' entries must be ToolStripMenuItem objects and cannot be MenuItem instances.
    ''' </summary>
    Public WithEvents mnuStylesMain As ContextMenuStrip
    Public WithEvents TraditionalStylesToolStripMenuItem As ToolStripMenuItem
    Public WithEvents mnu326 As ToolStripMenuItem
    Public WithEvents mnu431 As ToolStripMenuItem
    Public WithEvents mnu421 As ToolStripMenuItem
End Class
