' Declares the public WithEvents fields that hold the tray results form's controls: its buttons,
' menu items, group box, labels and disclaimer text box. No logic runs here. Because every field
' is WithEvents, any method with a matching Handles clause is bound to whichever control is stored
' in that field, and because the fields are public, code outside the form can read or replace
' them.
#Region "Imports"
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Drawing
#End Region

''' <summary>
''' Contains code to save and show results information
''' </summary>
Partial Public Class frmTrayResults
	Inherits System.Windows.Forms.Form

    ''' <summary>
    '''  Button to show triton finder results
    ''' </summary>
    ''' <remarks></remarks>
    Public WithEvents btnTriton As System.Windows.Forms.Button

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new Button detaches the Handles methods
    ''' from the old instance and attaches them to the new one; while a field holds Nothing, its
    ''' Handles methods are bound to no control.
    ''' </summary>
    Public WithEvents btnSF As System.Windows.Forms.Button
    Public WithEvents btnUF As System.Windows.Forms.Button
    Public WithEvents txtDisclaimer As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Menu items for help options
    ''' </summary>
    ''' <remarks></remarks>
    Public WithEvents mnuHelpContents As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' These menu items are public fields, so any code holding a frmTrayResults reference can reach
    ''' or reassign them, not only the form itself.
    ''' </summary>
    Public WithEvents mnuHelpOffices As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpAssistance As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsEnglish As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsMetric As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsDefault As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsCustom As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowLoadings As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowTrayDesign As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowPacking As System.Windows.Forms.MenuItem
    Public WithEvents mnuNewCase As System.Windows.Forms.MenuItem
    Public WithEvents mnuOpenCase As System.Windows.Forms.MenuItem
    Public WithEvents mnuSave As System.Windows.Forms.MenuItem
    Public WithEvents mnuSaveCaseAs As System.Windows.Forms.MenuItem
    Public WithEvents mnuSelectPrinter As System.Windows.Forms.MenuItem
    Public WithEvents mnuPreviewMain As System.Windows.Forms.MenuItem
    Public WithEvents mnuPreviewTrayDesign As System.Windows.Forms.MenuItem
    Public WithEvents mnuPreviewTrayResults As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrintMain As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrintTrayDesign As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrintTrayResults As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The four numbered slots, mnuSavedFile1 to mnuSavedFile4, are separate fields rather than an
    ''' array, so code that works on them must name each one.
    ''' </summary>
    Public WithEvents mnuSavedFile1 As System.Windows.Forms.MenuItem
    Public WithEvents mnuSavedFile2 As System.Windows.Forms.MenuItem
    Public WithEvents mnuSavedFile3 As System.Windows.Forms.MenuItem
    Public WithEvents mnuSavedFile4 As System.Windows.Forms.MenuItem
    Public WithEvents mnuExit As System.Windows.Forms.MenuItem
    Public WithEvents fraMinMax As System.Windows.Forms.GroupBox
    Public WithEvents btnMax As System.Windows.Forms.Button
    Public WithEvents btnDes As System.Windows.Forms.Button
    Public WithEvents btnMin As System.Windows.Forms.Button
    Public WithEvents mnuWindowMain As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindow As System.Windows.Forms.MenuItem
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents lblUnits20 As System.Windows.Forms.Label
    ''' <summary>
    ''' The five maximum loading labels are numbered 0 to 4 only in their names, so a loop over them
    ''' needs its own mapping from index to field.
    ''' </summary>
    Public WithEvents lblMaxDcmLoading0 As System.Windows.Forms.Label
    Public WithEvents lblMaxDcmLoading1 As System.Windows.Forms.Label
    Public WithEvents lblMaxDcmLoading2 As System.Windows.Forms.Label
    Public WithEvents lblMaxDcmLoading3 As System.Windows.Forms.Label
    Public WithEvents lblMaxDcmLoading4 As System.Windows.Forms.Label
    Public WithEvents lblLineName18 As System.Windows.Forms.Label
End Class
